Partial Class frmdokrechte
   Inherits System.Windows.Forms.Form

   'ACHTUNG: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
   'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
   'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
   <System.Diagnostics.DebuggerStepThrough()>
   Private Sub InitializeComponent()
      Me.components = New System.ComponentModel.Container()
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmdokrechte))
      Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
      Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
      Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
      Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
      Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
      Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
      Me.cmdzeigen = New System.Windows.Forms.Button()
      Me.btnvorwaerts = New System.Windows.Forms.Button()
      Me.cmdschließen = New System.Windows.Forms.Button()
      Me.btnrueckwaerts = New System.Windows.Forms.Button()
      Me.cmdändern = New System.Windows.Forms.Button()
      Me.cmdspeichern = New System.Windows.Forms.Button()
      Me.txtmrechte = New System.Windows.Forms.TextBox()
      Me.cmdkopieren = New System.Windows.Forms.Button()
      Me.txtModus = New System.Windows.Forms.TextBox()
      Me.cmdlöschen = New System.Windows.Forms.Button()
      Me.cmdneu = New System.Windows.Forms.Button()
      Me.lblInfo = New System.Windows.Forms.Label()
      Me.TabControl1 = New System.Windows.Forms.TabControl()
      Me.TabPage1 = New System.Windows.Forms.TabPage()
      Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
      Me.txtdatensätze1 = New System.Windows.Forms.TextBox()
      Me.Label98 = New System.Windows.Forms.Label()
      Me.DGVForm1 = New System.Windows.Forms.DataGridView()
      Me.TabPage2 = New System.Windows.Forms.TabPage()
      Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
      Me.cmdallebenutzer = New System.Windows.Forms.Button()
      Me.cmdloeschenbenutzer = New System.Windows.Forms.Button()
      Me.txtbenutzername = New System.Windows.Forms.TextBox()
      Me.cmdspeichernbenutzer = New System.Windows.Forms.Button()
      Me.txtbenutzer = New System.Windows.Forms.TextBox()
      Me.Label1 = New System.Windows.Forms.Label()
      Me.txtspalte1 = New System.Windows.Forms.TextBox()
      Me.lblBezeichnung = New System.Windows.Forms.Label()
      Me.txtsuch = New System.Windows.Forms.TextBox()
      Me.lblSuchwort = New System.Windows.Forms.Label()
      Me.txtid = New System.Windows.Forms.TextBox()
      Me.lblIdentnumme = New System.Windows.Forms.Label()
      Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
      Me.DGVForm2 = New System.Windows.Forms.DataGridView()
      Me.tblidkopf = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.tbliddb = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.tblidbenutzer = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.tblbenutzer = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.tblanzeigen = New System.Windows.Forms.DataGridViewCheckBoxColumn()
      Me.tblbearbeiten = New System.Windows.Forms.DataGridViewCheckBoxColumn()
      Me.tblloeschen = New System.Windows.Forms.DataGridViewCheckBoxColumn()
      Me.tblkz = New System.Windows.Forms.DataGridViewCheckBoxColumn()
      Me.tblmenue = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
      Me.ZeileLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.ZeileLöschenAufhebenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.TabPage3 = New System.Windows.Forms.TabPage()
      Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
      Me.btnvorwaertstabelle = New System.Windows.Forms.Button()
      Me.btnrueckwaertstabelle = New System.Windows.Forms.Button()
      Me.txtbidbenutzer = New System.Windows.Forms.TextBox()
      Me.txtbbenutzer = New System.Windows.Forms.TextBox()
      Me.Label2 = New System.Windows.Forms.Label()
      Me.txtbid = New System.Windows.Forms.TextBox()
      Me.Label5 = New System.Windows.Forms.Label()
      Me.DGVForm3 = New System.Windows.Forms.DataGridView()
      Me.tblidkopf3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.tbliddb3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.tbliddbk3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.tblidbenutzer3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.tblbenutzer3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.tblmenue3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.tblsperren3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
      Me.tblanzeigen3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
      Me.tblbearbeiten3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
      Me.tblloeschen3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
      Me.tblkz3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
      Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
      Me.ZeileLöschenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
      Me.ZeileLöschenAufhebenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
      Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
      Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
      Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
      Me.StatusStrip1.SuspendLayout()
      CType(Me.SplitContainer1,System.ComponentModel.ISupportInitialize).BeginInit
      Me.SplitContainer1.Panel1.SuspendLayout
      Me.SplitContainer1.Panel2.SuspendLayout
      Me.SplitContainer1.SuspendLayout
      CType(Me.SplitContainer3,System.ComponentModel.ISupportInitialize).BeginInit
      Me.SplitContainer3.Panel1.SuspendLayout
      Me.SplitContainer3.Panel2.SuspendLayout
      Me.SplitContainer3.SuspendLayout
      Me.TabControl1.SuspendLayout
      Me.TabPage1.SuspendLayout
      CType(Me.SplitContainer2,System.ComponentModel.ISupportInitialize).BeginInit
      Me.SplitContainer2.Panel1.SuspendLayout
      Me.SplitContainer2.Panel2.SuspendLayout
      Me.SplitContainer2.SuspendLayout
      CType(Me.DGVForm1,System.ComponentModel.ISupportInitialize).BeginInit
      Me.TabPage2.SuspendLayout
      CType(Me.SplitContainer4,System.ComponentModel.ISupportInitialize).BeginInit
      Me.SplitContainer4.Panel1.SuspendLayout
      Me.SplitContainer4.Panel2.SuspendLayout
      Me.SplitContainer4.SuspendLayout
      CType(Me.DGVForm2,System.ComponentModel.ISupportInitialize).BeginInit
      Me.ContextMenuStrip1.SuspendLayout
      Me.TabPage3.SuspendLayout
      CType(Me.SplitContainer5,System.ComponentModel.ISupportInitialize).BeginInit
      Me.SplitContainer5.Panel1.SuspendLayout
      Me.SplitContainer5.Panel2.SuspendLayout
      Me.SplitContainer5.SuspendLayout
      CType(Me.DGVForm3,System.ComponentModel.ISupportInitialize).BeginInit
      Me.ContextMenuStrip2.SuspendLayout
      Me.SuspendLayout
      '
      'StatusStrip1
      '
      Me.StatusStrip1.BackColor = System.Drawing.Color.CornflowerBlue
      Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
      Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel2})
      Me.StatusStrip1.Location = New System.Drawing.Point(0, 1033)
      Me.StatusStrip1.Name = "StatusStrip1"
      Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
      Me.StatusStrip1.Size = New System.Drawing.Size(1924, 22)
      Me.StatusStrip1.TabIndex = 87
      Me.StatusStrip1.Text = "StatusStrip1"
      '
      'ToolStripStatusLabel1
      '
      Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
      Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.Black
      Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
      Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(179, 17)
      Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
      '
      'ToolStripStatusLabel3
      '
      Me.ToolStripStatusLabel3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
      Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
      Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(1546, 17)
      Me.ToolStripStatusLabel3.Spring = true
      Me.ToolStripStatusLabel3.Text = "ToolStripStatusLabel3"
      '
      'ToolStripStatusLabel2
      '
      Me.ToolStripStatusLabel2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
      Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
      Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(179, 17)
      Me.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
      Me.ToolStripStatusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
      '
      'SplitContainer1
      '
      Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
      Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
      Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.SplitContainer1.Name = "SplitContainer1"
      Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
      '
      'SplitContainer1.Panel1
      '
      Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer3)
      '
      'SplitContainer1.Panel2
      '
      Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
      Me.SplitContainer1.Size = New System.Drawing.Size(1924, 1033)
      Me.SplitContainer1.SplitterDistance = 70
      Me.SplitContainer1.SplitterWidth = 5
      Me.SplitContainer1.TabIndex = 88
      '
      'SplitContainer3
      '
      Me.SplitContainer3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
      Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
      Me.SplitContainer3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.SplitContainer3.Name = "SplitContainer3"
      '
      'SplitContainer3.Panel1
      '
      Me.SplitContainer3.Panel1.Controls.Add(Me.cmdzeigen)
      Me.SplitContainer3.Panel1.Controls.Add(Me.btnvorwaerts)
      Me.SplitContainer3.Panel1.Controls.Add(Me.cmdschließen)
      Me.SplitContainer3.Panel1.Controls.Add(Me.btnrueckwaerts)
      Me.SplitContainer3.Panel1.Controls.Add(Me.cmdändern)
      Me.SplitContainer3.Panel1.Controls.Add(Me.cmdspeichern)
      Me.SplitContainer3.Panel1.Controls.Add(Me.txtmrechte)
      Me.SplitContainer3.Panel1.Controls.Add(Me.cmdkopieren)
      Me.SplitContainer3.Panel1.Controls.Add(Me.txtModus)
      Me.SplitContainer3.Panel1.Controls.Add(Me.cmdlöschen)
      Me.SplitContainer3.Panel1.Controls.Add(Me.cmdneu)
      '
      'SplitContainer3.Panel2
      '
      Me.SplitContainer3.Panel2.Controls.Add(Me.lblInfo)
      Me.SplitContainer3.Size = New System.Drawing.Size(1924, 70)
      Me.SplitContainer3.SplitterDistance = 831
      Me.SplitContainer3.SplitterWidth = 5
      Me.SplitContainer3.TabIndex = 0
      '
      'cmdzeigen
      '
      Me.cmdzeigen.Image = CType(resources.GetObject("cmdzeigen.Image"),System.Drawing.Image)
      Me.cmdzeigen.Location = New System.Drawing.Point(220, 6)
      Me.cmdzeigen.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.cmdzeigen.Name = "cmdzeigen"
      Me.cmdzeigen.Size = New System.Drawing.Size(53, 49)
      Me.cmdzeigen.TabIndex = 56
      Me.ToolTip1.SetToolTip(Me.cmdzeigen, "Zeigen")
      Me.cmdzeigen.UseVisualStyleBackColor = True
      '
      'btnvorwaerts
      '
      Me.btnvorwaerts.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
      Me.btnvorwaerts.Image = CType(resources.GetObject("btnvorwaerts.Image"),System.Drawing.Image)
      Me.btnvorwaerts.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
      Me.btnvorwaerts.Location = New System.Drawing.Point(433, 6)
      Me.btnvorwaerts.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.btnvorwaerts.Name = "btnvorwaerts"
      Me.btnvorwaerts.Size = New System.Drawing.Size(53, 49)
      Me.btnvorwaerts.TabIndex = 55
      Me.btnvorwaerts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
      Me.ToolTip1.SetToolTip(Me.btnvorwaerts, "Datensatz vorwärts")
      Me.btnvorwaerts.UseVisualStyleBackColor = True
      '
      'cmdschließen
      '
      Me.cmdschließen.Image = CType(resources.GetObject("cmdschließen.Image"),System.Drawing.Image)
      Me.cmdschließen.Location = New System.Drawing.Point(60, 6)
      Me.cmdschließen.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.cmdschließen.Name = "cmdschließen"
      Me.cmdschließen.Size = New System.Drawing.Size(53, 49)
      Me.cmdschließen.TabIndex = 9
      Me.ToolTip1.SetToolTip(Me.cmdschließen, "Schließen")
      Me.cmdschließen.UseVisualStyleBackColor = True
      '
      'btnrueckwaerts
      '
      Me.btnrueckwaerts.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
      Me.btnrueckwaerts.Image = CType(resources.GetObject("btnrueckwaerts.Image"),System.Drawing.Image)
      Me.btnrueckwaerts.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
      Me.btnrueckwaerts.Location = New System.Drawing.Point(380, 6)
      Me.btnrueckwaerts.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.btnrueckwaerts.Name = "btnrueckwaerts"
      Me.btnrueckwaerts.Size = New System.Drawing.Size(53, 49)
      Me.btnrueckwaerts.TabIndex = 54
      Me.btnrueckwaerts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      Me.ToolTip1.SetToolTip(Me.btnrueckwaerts, "Datensatz zurück")
      Me.btnrueckwaerts.UseVisualStyleBackColor = True
      '
      'cmdändern
      '
      Me.cmdändern.Image = CType(resources.GetObject("cmdändern.Image"),System.Drawing.Image)
      Me.cmdändern.Location = New System.Drawing.Point(273, 6)
      Me.cmdändern.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.cmdändern.Name = "cmdändern"
      Me.cmdändern.Size = New System.Drawing.Size(53, 49)
      Me.cmdändern.TabIndex = 8
      Me.ToolTip1.SetToolTip(Me.cmdändern, "Bearbeiten")
      Me.cmdändern.UseVisualStyleBackColor = True
      '
      'cmdspeichern
      '
      Me.cmdspeichern.Image = CType(resources.GetObject("cmdspeichern.Image"),System.Drawing.Image)
      Me.cmdspeichern.Location = New System.Drawing.Point(7, 6)
      Me.cmdspeichern.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.cmdspeichern.Name = "cmdspeichern"
      Me.cmdspeichern.Size = New System.Drawing.Size(53, 49)
      Me.cmdspeichern.TabIndex = 3
      Me.ToolTip1.SetToolTip(Me.cmdspeichern, "Speichern")
      Me.cmdspeichern.UseVisualStyleBackColor = True
      '
      'txtmrechte
      '
      Me.txtmrechte.BackColor = System.Drawing.SystemColors.InactiveBorder
      Me.txtmrechte.Location = New System.Drawing.Point(623, 39)
      Me.txtmrechte.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.txtmrechte.Name = "txtmrechte"
      Me.txtmrechte.ReadOnly = True
      Me.txtmrechte.ShortcutsEnabled = False
      Me.txtmrechte.Size = New System.Drawing.Size(48, 22)
      Me.txtmrechte.TabIndex = 47
      Me.txtmrechte.Visible = False
      '
      'cmdkopieren
      '
      Me.cmdkopieren.Image = CType(resources.GetObject("cmdkopieren.Image"),System.Drawing.Image)
      Me.cmdkopieren.Location = New System.Drawing.Point(167, 6)
      Me.cmdkopieren.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.cmdkopieren.Name = "cmdkopieren"
      Me.cmdkopieren.Size = New System.Drawing.Size(53, 49)
      Me.cmdkopieren.TabIndex = 5
      Me.ToolTip1.SetToolTip(Me.cmdkopieren, "Kopieren")
      Me.cmdkopieren.UseVisualStyleBackColor = True
      '
      'txtModus
      '
      Me.txtModus.BackColor = System.Drawing.SystemColors.InactiveBorder
      Me.txtModus.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
      Me.txtModus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
      Me.txtModus.Location = New System.Drawing.Point(623, 9)
      Me.txtModus.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.txtModus.Name = "txtModus"
      Me.txtModus.ReadOnly = True
      Me.txtModus.Size = New System.Drawing.Size(49, 24)
      Me.txtModus.TabIndex = 46
      Me.txtModus.Visible = False
      '
      'cmdlöschen
      '
      Me.cmdlöschen.Image = CType(resources.GetObject("cmdlöschen.Image"),System.Drawing.Image)
      Me.cmdlöschen.Location = New System.Drawing.Point(327, 6)
      Me.cmdlöschen.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.cmdlöschen.Name = "cmdlöschen"
      Me.cmdlöschen.Size = New System.Drawing.Size(53, 49)
      Me.cmdlöschen.TabIndex = 7
      Me.ToolTip1.SetToolTip(Me.cmdlöschen, "Löschen")
      Me.cmdlöschen.UseVisualStyleBackColor = True
      '
      'cmdneu
      '
      Me.cmdneu.Image = CType(resources.GetObject("cmdneu.Image"),System.Drawing.Image)
      Me.cmdneu.Location = New System.Drawing.Point(113, 6)
      Me.cmdneu.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.cmdneu.Name = "cmdneu"
      Me.cmdneu.Size = New System.Drawing.Size(53, 49)
      Me.cmdneu.TabIndex = 6
      Me.ToolTip1.SetToolTip(Me.cmdneu, "Neu")
      Me.cmdneu.UseVisualStyleBackColor = True
      '
      'lblInfo
      '
      Me.lblInfo.AutoSize = True
      Me.lblInfo.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
      Me.lblInfo.Location = New System.Drawing.Point(13, 21)
      Me.lblInfo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
      Me.lblInfo.Name = "lblInfo"
      Me.lblInfo.Size = New System.Drawing.Size(86, 25)
      Me.lblInfo.TabIndex = 0
      Me.lblInfo.Text = "Label1"
      '
      'TabControl1
      '
      Me.TabControl1.Controls.Add(Me.TabPage1)
      Me.TabControl1.Controls.Add(Me.TabPage2)
      Me.TabControl1.Controls.Add(Me.TabPage3)
      Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
      Me.TabControl1.Location = New System.Drawing.Point(0, 0)
      Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.TabControl1.Name = "TabControl1"
      Me.TabControl1.SelectedIndex = 0
      Me.TabControl1.Size = New System.Drawing.Size(1920, 954)
      Me.TabControl1.TabIndex = 2
      '
      'TabPage1
      '
      Me.TabPage1.BackColor = System.Drawing.Color.Transparent
      Me.TabPage1.Controls.Add(Me.SplitContainer2)
      Me.TabPage1.Location = New System.Drawing.Point(4, 25)
      Me.TabPage1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.TabPage1.Name = "TabPage1"
      Me.TabPage1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.TabPage1.Size = New System.Drawing.Size(1912, 925)
      Me.TabPage1.TabIndex = 0
      Me.TabPage1.Text = "Filter"
      '
      'SplitContainer2
      '
      Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
      Me.SplitContainer2.Location = New System.Drawing.Point(4, 4)
      Me.SplitContainer2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.SplitContainer2.Name = "SplitContainer2"
      Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
      '
      'SplitContainer2.Panel1
      '
      Me.SplitContainer2.Panel1.Controls.Add(Me.txtdatensätze1)
      Me.SplitContainer2.Panel1.Controls.Add(Me.Label98)
      '
      'SplitContainer2.Panel2
      '
      Me.SplitContainer2.Panel2.Controls.Add(Me.DGVForm1)
      Me.SplitContainer2.Size = New System.Drawing.Size(1904, 917)
      Me.SplitContainer2.SplitterDistance = 74
      Me.SplitContainer2.SplitterWidth = 5
      Me.SplitContainer2.TabIndex = 0
      '
      'txtdatensätze1
      '
      Me.txtdatensätze1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
      Me.txtdatensätze1.Location = New System.Drawing.Point(1533, 12)
      Me.txtdatensätze1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.txtdatensätze1.Name = "txtdatensätze1"
      Me.txtdatensätze1.ReadOnly = True
      Me.txtdatensätze1.Size = New System.Drawing.Size(92, 24)
      Me.txtdatensätze1.TabIndex = 1034
      Me.txtdatensätze1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
      '
      'Label98
      '
      Me.Label98.AutoSize = True
      Me.Label98.Font = New System.Drawing.Font("Verdana", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
      Me.Label98.Location = New System.Drawing.Point(1320, 17)
      Me.Label98.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
      Me.Label98.Name = "Label98"
      Me.Label98.Size = New System.Drawing.Size(151, 17)
      Me.Label98.TabIndex = 1035
      Me.Label98.Text = "Anzahl Datensätze :"
      '
      'DGVForm1
      '
      Me.DGVForm1.AllowUserToAddRows = False
      Me.DGVForm1.AllowUserToDeleteRows = False
      Me.DGVForm1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
      Me.DGVForm1.Dock = System.Windows.Forms.DockStyle.Fill
      Me.DGVForm1.Location = New System.Drawing.Point(0, 0)
      Me.DGVForm1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.DGVForm1.Name = "DGVForm1"
      Me.DGVForm1.ReadOnly = True
      Me.DGVForm1.Size = New System.Drawing.Size(1900, 834)
      Me.DGVForm1.TabIndex = 5
      '
      'TabPage2
      '
      Me.TabPage2.BackColor = System.Drawing.Color.Transparent
      Me.TabPage2.Controls.Add(Me.SplitContainer4)
      Me.TabPage2.Location = New System.Drawing.Point(4, 25)
      Me.TabPage2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.TabPage2.Name = "TabPage2"
      Me.TabPage2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.TabPage2.Size = New System.Drawing.Size(1912, 925)
      Me.TabPage2.TabIndex = 1
      Me.TabPage2.Text = "Allgemein"
      '
      'SplitContainer4
      '
      Me.SplitContainer4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
      Me.SplitContainer4.Location = New System.Drawing.Point(4, 4)
      Me.SplitContainer4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.SplitContainer4.Name = "SplitContainer4"
      Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
      '
      'SplitContainer4.Panel1
      '
      Me.SplitContainer4.Panel1.Controls.Add(Me.cmdallebenutzer)
      Me.SplitContainer4.Panel1.Controls.Add(Me.cmdloeschenbenutzer)
      Me.SplitContainer4.Panel1.Controls.Add(Me.txtbenutzername)
      Me.SplitContainer4.Panel1.Controls.Add(Me.cmdspeichernbenutzer)
      Me.SplitContainer4.Panel1.Controls.Add(Me.txtbenutzer)
      Me.SplitContainer4.Panel1.Controls.Add(Me.Label1)
      Me.SplitContainer4.Panel1.Controls.Add(Me.txtspalte1)
      Me.SplitContainer4.Panel1.Controls.Add(Me.lblBezeichnung)
      Me.SplitContainer4.Panel1.Controls.Add(Me.txtsuch)
      Me.SplitContainer4.Panel1.Controls.Add(Me.lblSuchwort)
      Me.SplitContainer4.Panel1.Controls.Add(Me.txtid)
      Me.SplitContainer4.Panel1.Controls.Add(Me.lblIdentnumme)
      Me.SplitContainer4.Panel1.Controls.Add(Me.ShapeContainer1)
      '
      'SplitContainer4.Panel2
      '
      Me.SplitContainer4.Panel2.Controls.Add(Me.DGVForm2)
      Me.SplitContainer4.Size = New System.Drawing.Size(1904, 917)
      Me.SplitContainer4.SplitterDistance = 313
      Me.SplitContainer4.SplitterWidth = 5
      Me.SplitContainer4.TabIndex = 1
      '
      'cmdallebenutzer
      '
      Me.cmdallebenutzer.Location = New System.Drawing.Point(263, 196)
      Me.cmdallebenutzer.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.cmdallebenutzer.Name = "cmdallebenutzer"
      Me.cmdallebenutzer.Size = New System.Drawing.Size(335, 37)
      Me.cmdallebenutzer.TabIndex = 1062
      Me.cmdallebenutzer.Text = "Alle Benutzer laden"
      Me.cmdallebenutzer.UseVisualStyleBackColor = True
      '
      'cmdloeschenbenutzer
      '
      Me.cmdloeschenbenutzer.Image = CType(resources.GetObject("cmdloeschenbenutzer.Image"),System.Drawing.Image)
      Me.cmdloeschenbenutzer.Location = New System.Drawing.Point(211, 196)
      Me.cmdloeschenbenutzer.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.cmdloeschenbenutzer.Name = "cmdloeschenbenutzer"
      Me.cmdloeschenbenutzer.Size = New System.Drawing.Size(40, 37)
      Me.cmdloeschenbenutzer.TabIndex = 50
      Me.cmdloeschenbenutzer.UseVisualStyleBackColor = True
      '
      'txtbenutzername
      '
      Me.txtbenutzername.BackColor = System.Drawing.SystemColors.InactiveBorder
      Me.txtbenutzername.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
      Me.txtbenutzername.Location = New System.Drawing.Point(279, 258)
      Me.txtbenutzername.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.txtbenutzername.MaxLength = 10
      Me.txtbenutzername.Name = "txtbenutzername"
      Me.txtbenutzername.Size = New System.Drawing.Size(860, 24)
      Me.txtbenutzername.TabIndex = 70
      '
      'cmdspeichernbenutzer
      '
      Me.cmdspeichernbenutzer.Image = CType(resources.GetObject("cmdspeichernbenutzer.Image"),System.Drawing.Image)
      Me.cmdspeichernbenutzer.Location = New System.Drawing.Point(171, 196)
      Me.cmdspeichernbenutzer.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.cmdspeichernbenutzer.Name = "cmdspeichernbenutzer"
      Me.cmdspeichernbenutzer.Size = New System.Drawing.Size(40, 37)
      Me.cmdspeichernbenutzer.TabIndex = 40
      Me.cmdspeichernbenutzer.UseVisualStyleBackColor = True
      '
      'txtbenutzer
      '
      Me.txtbenutzer.BackColor = System.Drawing.SystemColors.InactiveBorder
      Me.txtbenutzer.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
      Me.txtbenutzer.Location = New System.Drawing.Point(171, 258)
      Me.txtbenutzer.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.txtbenutzer.MaxLength = 10
      Me.txtbenutzer.Name = "txtbenutzer"
      Me.txtbenutzer.Size = New System.Drawing.Size(100, 24)
      Me.txtbenutzer.TabIndex = 60
      '
      'Label1
      '
      Me.Label1.AutoSize = True
      Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
      Me.Label1.Location = New System.Drawing.Point(171, 242)
      Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
      Me.Label1.Name = "Label1"
      Me.Label1.Size = New System.Drawing.Size(72, 17)
      Me.Label1.TabIndex = 124
      Me.Label1.Text = "Benutzer"
      '
      'txtspalte1
      '
      Me.txtspalte1.BackColor = System.Drawing.SystemColors.InactiveBorder
      Me.txtspalte1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
      Me.txtspalte1.Location = New System.Drawing.Point(171, 90)
      Me.txtspalte1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.txtspalte1.MaxLength = 254
      Me.txtspalte1.Multiline = True
      Me.txtspalte1.Name = "txtspalte1"
      Me.txtspalte1.Size = New System.Drawing.Size(701, 68)
      Me.txtspalte1.TabIndex = 30
      '
      'lblBezeichnung
      '
      Me.lblBezeichnung.AutoSize = True
      Me.lblBezeichnung.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
      Me.lblBezeichnung.Location = New System.Drawing.Point(5, 95)
      Me.lblBezeichnung.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
      Me.lblBezeichnung.Name = "lblBezeichnung"
      Me.lblBezeichnung.Size = New System.Drawing.Size(97, 17)
      Me.lblBezeichnung.TabIndex = 122
      Me.lblBezeichnung.Text = "Bezeichnung"
      '
      'txtsuch
      '
      Me.txtsuch.BackColor = System.Drawing.SystemColors.InactiveBorder
      Me.txtsuch.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
      Me.txtsuch.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
      Me.txtsuch.Location = New System.Drawing.Point(471, 12)
      Me.txtsuch.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.txtsuch.MaxLength = 50
      Me.txtsuch.Name = "txtsuch"
      Me.txtsuch.Size = New System.Drawing.Size(401, 24)
      Me.txtsuch.TabIndex = 20
      '
      'lblSuchwort
      '
      Me.lblSuchwort.AutoSize = True
      Me.lblSuchwort.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
      Me.lblSuchwort.Location = New System.Drawing.Point(348, 16)
      Me.lblSuchwort.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
      Me.lblSuchwort.Name = "lblSuchwort"
      Me.lblSuchwort.Size = New System.Drawing.Size(75, 17)
      Me.lblSuchwort.TabIndex = 121
      Me.lblSuchwort.Text = "Suchwort"
      '
      'txtid
      '
      Me.txtid.BackColor = System.Drawing.SystemColors.InactiveBorder
      Me.txtid.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
      Me.txtid.Location = New System.Drawing.Point(171, 12)
      Me.txtid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.txtid.MaxLength = 10
      Me.txtid.Name = "txtid"
      Me.txtid.Size = New System.Drawing.Size(100, 24)
      Me.txtid.TabIndex = 10
      '
      'lblIdentnumme
      '
      Me.lblIdentnumme.AutoSize = True
      Me.lblIdentnumme.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
      Me.lblIdentnumme.Location = New System.Drawing.Point(5, 16)
      Me.lblIdentnumme.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
      Me.lblIdentnumme.Name = "lblIdentnumme"
      Me.lblIdentnumme.Size = New System.Drawing.Size(103, 17)
      Me.lblIdentnumme.TabIndex = 120
      Me.lblIdentnumme.Text = "Identnummer"
      '
      'ShapeContainer1
      '
      Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
      Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
      Me.ShapeContainer1.Name = "ShapeContainer1"
      Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
      Me.ShapeContainer1.Size = New System.Drawing.Size(1900, 309)
      Me.ShapeContainer1.TabIndex = 125
      Me.ShapeContainer1.TabStop = false
      '
      'DGVForm2
      '
      Me.DGVForm2.AllowUserToAddRows = False
      Me.DGVForm2.AllowUserToDeleteRows = False
      Me.DGVForm2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
      Me.DGVForm2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tblidkopf, Me.tbliddb, Me.tblidbenutzer, Me.tblbenutzer, Me.tblanzeigen, Me.tblbearbeiten, Me.tblloeschen, Me.tblkz, Me.tblmenue})
      Me.DGVForm2.ContextMenuStrip = Me.ContextMenuStrip1
      Me.DGVForm2.Dock = System.Windows.Forms.DockStyle.Fill
      Me.DGVForm2.Location = New System.Drawing.Point(0, 0)
      Me.DGVForm2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.DGVForm2.Name = "DGVForm2"
      Me.DGVForm2.ReadOnly = True
      Me.DGVForm2.Size = New System.Drawing.Size(1900, 595)
      Me.DGVForm2.TabIndex = 5
      '
      'tblidkopf
      '
      Me.tblidkopf.HeaderText = "tblidkopf"
      Me.tblidkopf.Name = "tblidkopf"
      Me.tblidkopf.ReadOnly = True
      '
      'tbliddb
      '
      Me.tbliddb.HeaderText = "tbliddb"
      Me.tbliddb.Name = "tbliddb"
      Me.tbliddb.ReadOnly = True
      '
      'tblidbenutzer
      '
      Me.tblidbenutzer.HeaderText = "tblidbenutzer"
      Me.tblidbenutzer.Name = "tblidbenutzer"
      Me.tblidbenutzer.ReadOnly = True
      '
      'tblbenutzer
      '
      Me.tblbenutzer.HeaderText = "tblbenutzer"
      Me.tblbenutzer.Name = "tblbenutzer"
      Me.tblbenutzer.ReadOnly = True
      '
      'tblanzeigen
      '
      Me.tblanzeigen.HeaderText = "tblanzeigen"
      Me.tblanzeigen.Name = "tblanzeigen"
      Me.tblanzeigen.ReadOnly = True
      '
      'tblbearbeiten
      '
      Me.tblbearbeiten.HeaderText = "tblbearbeiten"
      Me.tblbearbeiten.Name = "tblbearbeiten"
      Me.tblbearbeiten.ReadOnly = True
      '
      'tblloeschen
      '
      Me.tblloeschen.HeaderText = "tblloeschen"
      Me.tblloeschen.Name = "tblloeschen"
      Me.tblloeschen.ReadOnly = True
      '
      'tblkz
      '
      Me.tblkz.HeaderText = "tblkz"
      Me.tblkz.Name = "tblkz"
      Me.tblkz.ReadOnly = True
      '
      'tblmenue
      '
      Me.tblmenue.HeaderText = "tblmenue"
      Me.tblmenue.Name = "tblmenue"
      Me.tblmenue.ReadOnly = True
      '
      'ContextMenuStrip1
      '
      Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
      Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZeileLöschenToolStripMenuItem, Me.ZeileLöschenAufhebenToolStripMenuItem})
      Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
      Me.ContextMenuStrip1.Size = New System.Drawing.Size(232, 52)
      '
      'ZeileLöschenToolStripMenuItem
      '
      Me.ZeileLöschenToolStripMenuItem.Name = "ZeileLöschenToolStripMenuItem"
      Me.ZeileLöschenToolStripMenuItem.Size = New System.Drawing.Size(231, 24)
      Me.ZeileLöschenToolStripMenuItem.Text = "Zeile löschen"
      '
      'ZeileLöschenAufhebenToolStripMenuItem
      '
      Me.ZeileLöschenAufhebenToolStripMenuItem.Name = "ZeileLöschenAufhebenToolStripMenuItem"
      Me.ZeileLöschenAufhebenToolStripMenuItem.Size = New System.Drawing.Size(231, 24)
      Me.ZeileLöschenAufhebenToolStripMenuItem.Text = "Zeile löschen aufheben"
      '
      'TabPage3
      '
      Me.TabPage3.BackColor = System.Drawing.Color.Transparent
      Me.TabPage3.Controls.Add(Me.SplitContainer5)
      Me.TabPage3.Location = New System.Drawing.Point(4, 25)
      Me.TabPage3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.TabPage3.Name = "TabPage3"
      Me.TabPage3.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.TabPage3.Size = New System.Drawing.Size(1912, 925)
      Me.TabPage3.TabIndex = 2
      Me.TabPage3.Text = "User-Rechte"
      '
      'SplitContainer5
      '
      Me.SplitContainer5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
      Me.SplitContainer5.Location = New System.Drawing.Point(4, 4)
      Me.SplitContainer5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.SplitContainer5.Name = "SplitContainer5"
      Me.SplitContainer5.Orientation = System.Windows.Forms.Orientation.Horizontal
      '
      'SplitContainer5.Panel1
      '
      Me.SplitContainer5.Panel1.Controls.Add(Me.btnvorwaertstabelle)
      Me.SplitContainer5.Panel1.Controls.Add(Me.btnrueckwaertstabelle)
      Me.SplitContainer5.Panel1.Controls.Add(Me.txtbidbenutzer)
      Me.SplitContainer5.Panel1.Controls.Add(Me.txtbbenutzer)
      Me.SplitContainer5.Panel1.Controls.Add(Me.Label2)
      Me.SplitContainer5.Panel1.Controls.Add(Me.txtbid)
      Me.SplitContainer5.Panel1.Controls.Add(Me.Label5)
      '
      'SplitContainer5.Panel2
      '
      Me.SplitContainer5.Panel2.Controls.Add(Me.DGVForm3)
      Me.SplitContainer5.Size = New System.Drawing.Size(1904, 917)
      Me.SplitContainer5.SplitterDistance = 105
      Me.SplitContainer5.SplitterWidth = 5
      Me.SplitContainer5.TabIndex = 2
      '
      'btnvorwaertstabelle
      '
      Me.btnvorwaertstabelle.Image = CType(resources.GetObject("btnvorwaertstabelle.Image"),System.Drawing.Image)
      Me.btnvorwaertstabelle.Location = New System.Drawing.Point(1101, 12)
      Me.btnvorwaertstabelle.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.btnvorwaertstabelle.Name = "btnvorwaertstabelle"
      Me.btnvorwaertstabelle.Size = New System.Drawing.Size(40, 37)
      Me.btnvorwaertstabelle.TabIndex = 1074
      Me.btnvorwaertstabelle.UseVisualStyleBackColor = True
      '
      'btnrueckwaertstabelle
      '
      Me.btnrueckwaertstabelle.Image = CType(resources.GetObject("btnrueckwaertstabelle.Image"),System.Drawing.Image)
      Me.btnrueckwaertstabelle.Location = New System.Drawing.Point(1061, 12)
      Me.btnrueckwaertstabelle.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.btnrueckwaertstabelle.Name = "btnrueckwaertstabelle"
      Me.btnrueckwaertstabelle.Size = New System.Drawing.Size(40, 37)
      Me.btnrueckwaertstabelle.TabIndex = 1073
      Me.btnrueckwaertstabelle.UseVisualStyleBackColor = True
      '
      'txtbidbenutzer
      '
      Me.txtbidbenutzer.BackColor = System.Drawing.SystemColors.InactiveBorder
      Me.txtbidbenutzer.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
      Me.txtbidbenutzer.Location = New System.Drawing.Point(376, 12)
      Me.txtbidbenutzer.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.txtbidbenutzer.MaxLength = 10
      Me.txtbidbenutzer.Name = "txtbidbenutzer"
      Me.txtbidbenutzer.Size = New System.Drawing.Size(196, 24)
      Me.txtbidbenutzer.TabIndex = 123
      '
      'txtbbenutzer
      '
      Me.txtbbenutzer.BackColor = System.Drawing.SystemColors.InactiveBorder
      Me.txtbbenutzer.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
      Me.txtbbenutzer.Location = New System.Drawing.Point(171, 46)
      Me.txtbbenutzer.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.txtbbenutzer.MaxLength = 10
      Me.txtbbenutzer.Name = "txtbbenutzer"
      Me.txtbbenutzer.Size = New System.Drawing.Size(675, 24)
      Me.txtbbenutzer.TabIndex = 121
      '
      'Label2
      '
      Me.Label2.AutoSize = True
      Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
      Me.Label2.Location = New System.Drawing.Point(5, 49)
      Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
      Me.Label2.Name = "Label2"
      Me.Label2.Size = New System.Drawing.Size(72, 17)
      Me.Label2.TabIndex = 122
      Me.Label2.Text = "Benutzer"
      '
      'txtbid
      '
      Me.txtbid.BackColor = System.Drawing.SystemColors.InactiveBorder
      Me.txtbid.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
      Me.txtbid.Location = New System.Drawing.Point(171, 12)
      Me.txtbid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.txtbid.MaxLength = 10
      Me.txtbid.Name = "txtbid"
      Me.txtbid.Size = New System.Drawing.Size(196, 24)
      Me.txtbid.TabIndex = 10
      '
      'Label5
      '
      Me.Label5.AutoSize = True
      Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
      Me.Label5.Location = New System.Drawing.Point(5, 16)
      Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
      Me.Label5.Name = "Label5"
      Me.Label5.Size = New System.Drawing.Size(103, 17)
      Me.Label5.TabIndex = 120
      Me.Label5.Text = "Identnummer"
      '
      'DGVForm3
      '
      Me.DGVForm3.AllowUserToAddRows = False
      Me.DGVForm3.AllowUserToDeleteRows = False
      Me.DGVForm3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
      Me.DGVForm3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tblidkopf3, Me.tbliddb3, Me.tbliddbk3, Me.tblidbenutzer3, Me.tblbenutzer3, Me.tblmenue3, Me.tblsperren3, Me.tblanzeigen3, Me.tblbearbeiten3, Me.tblloeschen3, Me.tblkz3})
      Me.DGVForm3.ContextMenuStrip = Me.ContextMenuStrip2
      Me.DGVForm3.Dock = System.Windows.Forms.DockStyle.Fill
      Me.DGVForm3.Location = New System.Drawing.Point(0, 0)
      Me.DGVForm3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.DGVForm3.Name = "DGVForm3"
      Me.DGVForm3.ReadOnly = True
      Me.DGVForm3.Size = New System.Drawing.Size(1900, 803)
      Me.DGVForm3.TabIndex = 5
      '
      'tblidkopf3
      '
      Me.tblidkopf3.HeaderText = "tblidkopf3"
      Me.tblidkopf3.Name = "tblidkopf3"
      Me.tblidkopf3.ReadOnly = True
      '
      'tbliddb3
      '
      Me.tbliddb3.HeaderText = "tbliddb3"
      Me.tbliddb3.Name = "tbliddb3"
      Me.tbliddb3.ReadOnly = True
      '
      'tbliddbk3
      '
      Me.tbliddbk3.HeaderText = "tbliddbk3"
      Me.tbliddbk3.Name = "tbliddbk3"
      Me.tbliddbk3.ReadOnly = True
      '
      'tblidbenutzer3
      '
      Me.tblidbenutzer3.HeaderText = "tblidbenutzer3"
      Me.tblidbenutzer3.Name = "tblidbenutzer3"
      Me.tblidbenutzer3.ReadOnly = True
      '
      'tblbenutzer3
      '
      Me.tblbenutzer3.HeaderText = "tblbenutzer3"
      Me.tblbenutzer3.Name = "tblbenutzer3"
      Me.tblbenutzer3.ReadOnly = True
      '
      'tblmenue3
      '
      Me.tblmenue3.HeaderText = "tblmenue3"
      Me.tblmenue3.Name = "tblmenue3"
      Me.tblmenue3.ReadOnly = True
      '
      'tblsperren3
      '
      Me.tblsperren3.HeaderText = "tblsperren3"
      Me.tblsperren3.Name = "tblsperren3"
      Me.tblsperren3.ReadOnly = True
      '
      'tblanzeigen3
      '
      Me.tblanzeigen3.HeaderText = "tblanzeigen3"
      Me.tblanzeigen3.Name = "tblanzeigen3"
      Me.tblanzeigen3.ReadOnly = True
      '
      'tblbearbeiten3
      '
      Me.tblbearbeiten3.HeaderText = "tblbearbeiten3"
      Me.tblbearbeiten3.Name = "tblbearbeiten3"
      Me.tblbearbeiten3.ReadOnly = True
      '
      'tblloeschen3
      '
      Me.tblloeschen3.HeaderText = "tblloeschen3"
      Me.tblloeschen3.Name = "tblloeschen3"
      Me.tblloeschen3.ReadOnly = True
      '
      'tblkz3
      '
      Me.tblkz3.HeaderText = "tblkz3"
      Me.tblkz3.Name = "tblkz3"
      Me.tblkz3.ReadOnly = True
      '
      'ContextMenuStrip2
      '
      Me.ContextMenuStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
      Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZeileLöschenToolStripMenuItem1, Me.ZeileLöschenAufhebenToolStripMenuItem1})
      Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
      Me.ContextMenuStrip2.Size = New System.Drawing.Size(232, 80)
      '
      'ZeileLöschenToolStripMenuItem1
      '
      Me.ZeileLöschenToolStripMenuItem1.Name = "ZeileLöschenToolStripMenuItem1"
      Me.ZeileLöschenToolStripMenuItem1.Size = New System.Drawing.Size(231, 24)
      Me.ZeileLöschenToolStripMenuItem1.Text = "Zeile löschen"
      '
      'ZeileLöschenAufhebenToolStripMenuItem1
      '
      Me.ZeileLöschenAufhebenToolStripMenuItem1.Name = "ZeileLöschenAufhebenToolStripMenuItem1"
      Me.ZeileLöschenAufhebenToolStripMenuItem1.Size = New System.Drawing.Size(231, 24)
      Me.ZeileLöschenAufhebenToolStripMenuItem1.Text = "Zeile löschen aufheben"
      '
      'LineShape1
      '
      Me.LineShape1.BorderColor = System.Drawing.SystemColors.InactiveCaption
      Me.LineShape1.BorderWidth = 10
      Me.LineShape1.Enabled = false
      Me.LineShape1.Name = "LineShape1"
      Me.LineShape1.X1 = -169
      Me.LineShape1.X2 = 1631
      Me.LineShape1.Y1 = 148
      Me.LineShape1.Y2 = 148
      '
      'frmdokrechte
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 16!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.ClientSize = New System.Drawing.Size(1924, 1055)
      Me.Controls.Add(Me.SplitContainer1)
      Me.Controls.Add(Me.StatusStrip1)
      Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
      Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
      Me.Name = "frmdokrechte"
      Me.Text = "frmdokrechte"
      Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
      Me.StatusStrip1.ResumeLayout(false)
      Me.StatusStrip1.PerformLayout
      Me.SplitContainer1.Panel1.ResumeLayout(false)
      Me.SplitContainer1.Panel2.ResumeLayout(false)
      CType(Me.SplitContainer1,System.ComponentModel.ISupportInitialize).EndInit
      Me.SplitContainer1.ResumeLayout(false)
      Me.SplitContainer3.Panel1.ResumeLayout(false)
      Me.SplitContainer3.Panel1.PerformLayout
      Me.SplitContainer3.Panel2.ResumeLayout(false)
      Me.SplitContainer3.Panel2.PerformLayout
      CType(Me.SplitContainer3,System.ComponentModel.ISupportInitialize).EndInit
      Me.SplitContainer3.ResumeLayout(false)
      Me.TabControl1.ResumeLayout(false)
      Me.TabPage1.ResumeLayout(false)
      Me.SplitContainer2.Panel1.ResumeLayout(false)
      Me.SplitContainer2.Panel1.PerformLayout
      Me.SplitContainer2.Panel2.ResumeLayout(false)
      CType(Me.SplitContainer2,System.ComponentModel.ISupportInitialize).EndInit
      Me.SplitContainer2.ResumeLayout(false)
      CType(Me.DGVForm1,System.ComponentModel.ISupportInitialize).EndInit
      Me.TabPage2.ResumeLayout(false)
      Me.SplitContainer4.Panel1.ResumeLayout(false)
      Me.SplitContainer4.Panel1.PerformLayout
      Me.SplitContainer4.Panel2.ResumeLayout(false)
      CType(Me.SplitContainer4,System.ComponentModel.ISupportInitialize).EndInit
      Me.SplitContainer4.ResumeLayout(false)
      CType(Me.DGVForm2,System.ComponentModel.ISupportInitialize).EndInit
      Me.ContextMenuStrip1.ResumeLayout(false)
      Me.TabPage3.ResumeLayout(false)
      Me.SplitContainer5.Panel1.ResumeLayout(false)
      Me.SplitContainer5.Panel1.PerformLayout
      Me.SplitContainer5.Panel2.ResumeLayout(false)
      CType(Me.SplitContainer5,System.ComponentModel.ISupportInitialize).EndInit
      Me.SplitContainer5.ResumeLayout(false)
      CType(Me.DGVForm3,System.ComponentModel.ISupportInitialize).EndInit
      Me.ContextMenuStrip2.ResumeLayout(false)
      Me.ResumeLayout(false)
      Me.PerformLayout

End Sub
End Class
