Partial Class frmdokumentenart
    Inherits System.Windows.Forms.Form

    'WICHTIG: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmdokumentenart))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdzeigen = New System.Windows.Forms.Button()
        Me.btnvorwaerts = New System.Windows.Forms.Button()
        Me.cmdschließen = New System.Windows.Forms.Button()
        Me.btnrueckwaerts = New System.Windows.Forms.Button()
        Me.cmdändern = New System.Windows.Forms.Button()
        Me.cmdspeichern = New System.Windows.Forms.Button()
        Me.cmdkopieren = New System.Windows.Forms.Button()
        Me.cmdlöschen = New System.Windows.Forms.Button()
        Me.cmdneu = New System.Windows.Forms.Button()
        Me.btnzeilenachunten = New System.Windows.Forms.Button()
        Me.btnzeilenachoben = New System.Windows.Forms.Button()
        Me.btntabelleZeileEinfuegen = New System.Windows.Forms.Button()
        Me.cmdlöschentabelle = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.txtmrechte = New System.Windows.Forms.TextBox()
        Me.txtModus = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.ysuchen = New System.Windows.Forms.TextBox()
        Me.lblsbenutzer = New System.Windows.Forms.Label()
        Me.DGVForm1 = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtspalte13 = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtspalte12 = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtspalte11 = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtspalte10 = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtspalte9_1 = New System.Windows.Forms.CheckBox()
        Me.txtspalte5 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.txtspalte9 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtspalte7 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtspalte6 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtspalte2_1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtspalte1_1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtid_1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblIdentnumme = New System.Windows.Forms.Label()
        Me.txtspalte3 = New System.Windows.Forms.TextBox()
        Me.txtspalte1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtspalte2 = New System.Windows.Forms.TextBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.DGVForm2 = New System.Windows.Forms.DataGridView()
        Me.tbl2dbid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2kopfid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2pos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2gruppe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2feldid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2feldname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2feldgruppe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2datentyp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2dbfeld = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2feldl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lkz1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tbl2spalte10 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tbl2spalte11 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tbl2spalte12 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tbl2spalte13 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tbl2spalte14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ZeileLöschenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZeileLöschenAufhebenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.DGVForm1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.DGVForm2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 700)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1443, 22)
        Me.StatusStrip1.TabIndex = 92
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.Black
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(150, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(1128, 17)
        Me.ToolStripStatusLabel3.Spring = True
        Me.ToolStripStatusLabel3.Text = "ToolStripStatusLabel3"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(150, 17)
        Me.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdzeigen
        '
        Me.cmdzeigen.Image = CType(resources.GetObject("cmdzeigen.Image"), System.Drawing.Image)
        Me.cmdzeigen.Location = New System.Drawing.Point(165, 5)
        Me.cmdzeigen.Name = "cmdzeigen"
        Me.cmdzeigen.Size = New System.Drawing.Size(40, 40)
        Me.cmdzeigen.TabIndex = 56
        Me.ToolTip1.SetToolTip(Me.cmdzeigen, "Zeigen")
        Me.cmdzeigen.UseVisualStyleBackColor = True
        '
        'btnvorwaerts
        '
        Me.btnvorwaerts.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnvorwaerts.Image = CType(resources.GetObject("btnvorwaerts.Image"), System.Drawing.Image)
        Me.btnvorwaerts.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnvorwaerts.Location = New System.Drawing.Point(325, 5)
        Me.btnvorwaerts.Name = "btnvorwaerts"
        Me.btnvorwaerts.Size = New System.Drawing.Size(40, 40)
        Me.btnvorwaerts.TabIndex = 55
        Me.btnvorwaerts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnvorwaerts, "Datensatz vorwärts")
        Me.btnvorwaerts.UseVisualStyleBackColor = True
        '
        'cmdschließen
        '
        Me.cmdschließen.Image = CType(resources.GetObject("cmdschließen.Image"), System.Drawing.Image)
        Me.cmdschließen.Location = New System.Drawing.Point(45, 5)
        Me.cmdschließen.Name = "cmdschließen"
        Me.cmdschließen.Size = New System.Drawing.Size(40, 40)
        Me.cmdschließen.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.cmdschließen, "Schließen")
        Me.cmdschließen.UseVisualStyleBackColor = True
        '
        'btnrueckwaerts
        '
        Me.btnrueckwaerts.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrueckwaerts.Image = CType(resources.GetObject("btnrueckwaerts.Image"), System.Drawing.Image)
        Me.btnrueckwaerts.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnrueckwaerts.Location = New System.Drawing.Point(285, 5)
        Me.btnrueckwaerts.Name = "btnrueckwaerts"
        Me.btnrueckwaerts.Size = New System.Drawing.Size(40, 40)
        Me.btnrueckwaerts.TabIndex = 54
        Me.btnrueckwaerts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnrueckwaerts, "Datensatz zurück")
        Me.btnrueckwaerts.UseVisualStyleBackColor = True
        '
        'cmdändern
        '
        Me.cmdändern.Image = CType(resources.GetObject("cmdändern.Image"), System.Drawing.Image)
        Me.cmdändern.Location = New System.Drawing.Point(205, 5)
        Me.cmdändern.Name = "cmdändern"
        Me.cmdändern.Size = New System.Drawing.Size(40, 40)
        Me.cmdändern.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.cmdändern, "Bearbeiten")
        Me.cmdändern.UseVisualStyleBackColor = True
        '
        'cmdspeichern
        '
        Me.cmdspeichern.Image = CType(resources.GetObject("cmdspeichern.Image"), System.Drawing.Image)
        Me.cmdspeichern.Location = New System.Drawing.Point(5, 5)
        Me.cmdspeichern.Name = "cmdspeichern"
        Me.cmdspeichern.Size = New System.Drawing.Size(40, 40)
        Me.cmdspeichern.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmdspeichern, "Speichern")
        Me.cmdspeichern.UseVisualStyleBackColor = True
        '
        'cmdkopieren
        '
        Me.cmdkopieren.Image = CType(resources.GetObject("cmdkopieren.Image"), System.Drawing.Image)
        Me.cmdkopieren.Location = New System.Drawing.Point(125, 5)
        Me.cmdkopieren.Name = "cmdkopieren"
        Me.cmdkopieren.Size = New System.Drawing.Size(40, 40)
        Me.cmdkopieren.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmdkopieren, "Kopieren")
        Me.cmdkopieren.UseVisualStyleBackColor = True
        '
        'cmdlöschen
        '
        Me.cmdlöschen.Image = CType(resources.GetObject("cmdlöschen.Image"), System.Drawing.Image)
        Me.cmdlöschen.Location = New System.Drawing.Point(245, 5)
        Me.cmdlöschen.Name = "cmdlöschen"
        Me.cmdlöschen.Size = New System.Drawing.Size(40, 40)
        Me.cmdlöschen.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.cmdlöschen, "Löschen")
        Me.cmdlöschen.UseVisualStyleBackColor = True
        '
        'cmdneu
        '
        Me.cmdneu.Image = CType(resources.GetObject("cmdneu.Image"), System.Drawing.Image)
        Me.cmdneu.Location = New System.Drawing.Point(85, 5)
        Me.cmdneu.Name = "cmdneu"
        Me.cmdneu.Size = New System.Drawing.Size(40, 40)
        Me.cmdneu.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.cmdneu, "Neu")
        Me.cmdneu.UseVisualStyleBackColor = True
        '
        'btnzeilenachunten
        '
        Me.btnzeilenachunten.Image = CType(resources.GetObject("btnzeilenachunten.Image"), System.Drawing.Image)
        Me.btnzeilenachunten.Location = New System.Drawing.Point(98, 148)
        Me.btnzeilenachunten.Name = "btnzeilenachunten"
        Me.btnzeilenachunten.Size = New System.Drawing.Size(30, 30)
        Me.btnzeilenachunten.TabIndex = 1086
        Me.ToolTip1.SetToolTip(Me.btnzeilenachunten, "Zeile nach unten")
        Me.btnzeilenachunten.UseVisualStyleBackColor = True
        '
        'btnzeilenachoben
        '
        Me.btnzeilenachoben.Image = CType(resources.GetObject("btnzeilenachoben.Image"), System.Drawing.Image)
        Me.btnzeilenachoben.Location = New System.Drawing.Point(68, 148)
        Me.btnzeilenachoben.Name = "btnzeilenachoben"
        Me.btnzeilenachoben.Size = New System.Drawing.Size(30, 30)
        Me.btnzeilenachoben.TabIndex = 1085
        Me.ToolTip1.SetToolTip(Me.btnzeilenachoben, "Zeile nach oben")
        Me.btnzeilenachoben.UseVisualStyleBackColor = True
        '
        'btntabelleZeileEinfuegen
        '
        Me.btntabelleZeileEinfuegen.Image = CType(resources.GetObject("btntabelleZeileEinfuegen.Image"), System.Drawing.Image)
        Me.btntabelleZeileEinfuegen.Location = New System.Drawing.Point(38, 148)
        Me.btntabelleZeileEinfuegen.Name = "btntabelleZeileEinfuegen"
        Me.btntabelleZeileEinfuegen.Size = New System.Drawing.Size(30, 30)
        Me.btntabelleZeileEinfuegen.TabIndex = 1083
        Me.ToolTip1.SetToolTip(Me.btntabelleZeileEinfuegen, "Zeile einfügen")
        Me.btntabelleZeileEinfuegen.UseVisualStyleBackColor = True
        '
        'cmdlöschentabelle
        '
        Me.cmdlöschentabelle.Image = CType(resources.GetObject("cmdlöschentabelle.Image"), System.Drawing.Image)
        Me.cmdlöschentabelle.Location = New System.Drawing.Point(8, 148)
        Me.cmdlöschentabelle.Name = "cmdlöschentabelle"
        Me.cmdlöschentabelle.Size = New System.Drawing.Size(30, 30)
        Me.cmdlöschentabelle.TabIndex = 1097
        Me.ToolTip1.SetToolTip(Me.cmdlöschentabelle, "Eintragung löschen")
        Me.cmdlöschentabelle.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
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
        Me.SplitContainer1.Size = New System.Drawing.Size(1443, 700)
        Me.SplitContainer1.SplitterDistance = 52
        Me.SplitContainer1.TabIndex = 93
        '
        'SplitContainer3
        '
        Me.SplitContainer3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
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
        Me.SplitContainer3.Panel1.Controls.Add(Me.cmdkopieren)
        Me.SplitContainer3.Panel1.Controls.Add(Me.cmdlöschen)
        Me.SplitContainer3.Panel1.Controls.Add(Me.cmdneu)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.lblInfo)
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtmrechte)
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtModus)
        Me.SplitContainer3.Size = New System.Drawing.Size(1443, 52)
        Me.SplitContainer3.SplitterDistance = 592
        Me.SplitContainer3.TabIndex = 0
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(10, 17)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(66, 18)
        Me.lblInfo.TabIndex = 0
        Me.lblInfo.Text = "Label1"
        '
        'txtmrechte
        '
        Me.txtmrechte.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtmrechte.Location = New System.Drawing.Point(318, 28)
        Me.txtmrechte.Name = "txtmrechte"
        Me.txtmrechte.ReadOnly = True
        Me.txtmrechte.ShortcutsEnabled = False
        Me.txtmrechte.Size = New System.Drawing.Size(100, 20)
        Me.txtmrechte.TabIndex = 47
        Me.txtmrechte.Visible = False
        '
        'txtModus
        '
        Me.txtModus.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtModus.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtModus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModus.Location = New System.Drawing.Point(318, 3)
        Me.txtModus.Name = "txtModus"
        Me.txtModus.ReadOnly = True
        Me.txtModus.Size = New System.Drawing.Size(141, 21)
        Me.txtModus.TabIndex = 46
        Me.txtModus.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1439, 640)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.SplitContainer2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1431, 614)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Filter"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.ysuchen)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblsbenutzer)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.DGVForm1)
        Me.SplitContainer2.Size = New System.Drawing.Size(1425, 608)
        Me.SplitContainer2.SplitterDistance = 161
        Me.SplitContainer2.TabIndex = 0
        '
        'ysuchen
        '
        Me.ysuchen.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ysuchen.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ysuchen.Location = New System.Drawing.Point(116, 13)
        Me.ysuchen.Name = "ysuchen"
        Me.ysuchen.Size = New System.Drawing.Size(235, 21)
        Me.ysuchen.TabIndex = 57
        '
        'lblsbenutzer
        '
        Me.lblsbenutzer.AutoSize = True
        Me.lblsbenutzer.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsbenutzer.Location = New System.Drawing.Point(9, 16)
        Me.lblsbenutzer.Name = "lblsbenutzer"
        Me.lblsbenutzer.Size = New System.Drawing.Size(85, 13)
        Me.lblsbenutzer.TabIndex = 56
        Me.lblsbenutzer.Text = "Suchen nach:"
        '
        'DGVForm1
        '
        Me.DGVForm1.AllowUserToAddRows = False
        Me.DGVForm1.AllowUserToDeleteRows = False
        Me.DGVForm1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVForm1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVForm1.Location = New System.Drawing.Point(0, 0)
        Me.DGVForm1.Name = "DGVForm1"
        Me.DGVForm1.ReadOnly = True
        Me.DGVForm1.Size = New System.Drawing.Size(1421, 439)
        Me.DGVForm1.TabIndex = 5
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.SplitContainer4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1431, 614)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Allgemein"
        '
        'SplitContainer4
        '
        Me.SplitContainer4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.cmdlöschentabelle)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label16)
        Me.SplitContainer4.Panel1.Controls.Add(Me.txtspalte13)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label15)
        Me.SplitContainer4.Panel1.Controls.Add(Me.txtspalte12)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label14)
        Me.SplitContainer4.Panel1.Controls.Add(Me.txtspalte11)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label13)
        Me.SplitContainer4.Panel1.Controls.Add(Me.txtspalte10)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label12)
        Me.SplitContainer4.Panel1.Controls.Add(Me.txtspalte9_1)
        Me.SplitContainer4.Panel1.Controls.Add(Me.btnzeilenachunten)
        Me.SplitContainer4.Panel1.Controls.Add(Me.btnzeilenachoben)
        Me.SplitContainer4.Panel1.Controls.Add(Me.txtspalte5)
        Me.SplitContainer4.Panel1.Controls.Add(Me.btntabelleZeileEinfuegen)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label11)
        Me.SplitContainer4.Panel1.Controls.Add(Me.ComboBox4)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label10)
        Me.SplitContainer4.Panel1.Controls.Add(Me.ComboBox3)
        Me.SplitContainer4.Panel1.Controls.Add(Me.txtspalte9)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer4.Panel1.Controls.Add(Me.txtspalte7)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label6)
        Me.SplitContainer4.Panel1.Controls.Add(Me.txtspalte6)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label7)
        Me.SplitContainer4.Panel1.Controls.Add(Me.txtspalte2_1)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label8)
        Me.SplitContainer4.Panel1.Controls.Add(Me.txtspalte1_1)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label9)
        Me.SplitContainer4.Panel1.Controls.Add(Me.txtid_1)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainer4.Panel1.Controls.Add(Me.txtID)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer4.Panel1.Controls.Add(Me.lblIdentnumme)
        Me.SplitContainer4.Panel1.Controls.Add(Me.txtspalte3)
        Me.SplitContainer4.Panel1.Controls.Add(Me.txtspalte1)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer4.Panel1.Controls.Add(Me.txtspalte2)
        Me.SplitContainer4.Panel1.Controls.Add(Me.ComboBox1)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.DGVForm2)
        Me.SplitContainer4.Size = New System.Drawing.Size(1425, 608)
        Me.SplitContainer4.SplitterDistance = 415
        Me.SplitContainer4.TabIndex = 109
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(1, 410)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(75, 13)
        Me.Label16.TabIndex = 1096
        Me.Label16.Text = "Löschschutz"
        '
        'txtspalte13
        '
        Me.txtspalte13.AutoSize = True
        Me.txtspalte13.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtspalte13.Location = New System.Drawing.Point(116, 410)
        Me.txtspalte13.Name = "txtspalte13"
        Me.txtspalte13.Size = New System.Drawing.Size(15, 14)
        Me.txtspalte13.TabIndex = 1095
        Me.txtspalte13.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.txtspalte13.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(1, 389)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(50, 13)
        Me.Label15.TabIndex = 1094
        Me.Label15.Text = "Bereich"
        '
        'txtspalte12
        '
        Me.txtspalte12.AutoSize = True
        Me.txtspalte12.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtspalte12.Location = New System.Drawing.Point(116, 389)
        Me.txtspalte12.Name = "txtspalte12"
        Me.txtspalte12.Size = New System.Drawing.Size(15, 14)
        Me.txtspalte12.TabIndex = 1093
        Me.txtspalte12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtspalte12.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(1, 370)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 13)
        Me.Label14.TabIndex = 1092
        Me.Label14.Text = "Selektion"
        '
        'txtspalte11
        '
        Me.txtspalte11.AutoSize = True
        Me.txtspalte11.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtspalte11.Location = New System.Drawing.Point(116, 370)
        Me.txtspalte11.Name = "txtspalte11"
        Me.txtspalte11.Size = New System.Drawing.Size(15, 14)
        Me.txtspalte11.TabIndex = 1091
        Me.txtspalte11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtspalte11.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(1, 352)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(51, 13)
        Me.Label13.TabIndex = 1090
        Me.Label13.Text = "Key-DB"
        '
        'txtspalte10
        '
        Me.txtspalte10.AutoSize = True
        Me.txtspalte10.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtspalte10.Location = New System.Drawing.Point(116, 352)
        Me.txtspalte10.Name = "txtspalte10"
        Me.txtspalte10.Size = New System.Drawing.Size(15, 14)
        Me.txtspalte10.TabIndex = 1089
        Me.txtspalte10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtspalte10.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(828, 33)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 13)
        Me.Label12.TabIndex = 1088
        Me.Label12.Text = "Löschschutz"
        '
        'txtspalte9_1
        '
        Me.txtspalte9_1.AutoSize = True
        Me.txtspalte9_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtspalte9_1.Location = New System.Drawing.Point(918, 33)
        Me.txtspalte9_1.Name = "txtspalte9_1"
        Me.txtspalte9_1.Size = New System.Drawing.Size(15, 14)
        Me.txtspalte9_1.TabIndex = 1087
        Me.txtspalte9_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtspalte9_1.UseVisualStyleBackColor = True
        '
        'txtspalte5
        '
        Me.txtspalte5.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte5.Location = New System.Drawing.Point(381, 325)
        Me.txtspalte5.MaxLength = 254
        Me.txtspalte5.Name = "txtspalte5"
        Me.txtspalte5.Size = New System.Drawing.Size(127, 21)
        Me.txtspalte5.TabIndex = 1084
        Me.txtspalte5.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(440, 193)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(199, 13)
        Me.Label11.TabIndex = 1074
        Me.Label11.Text = "Auswahl Erweiterte Eigenschaften"
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(443, 210)
        Me.ComboBox4.MaxDropDownItems = 16
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(401, 21)
        Me.ComboBox4.TabIndex = 1073
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(4, 193)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(137, 13)
        Me.Label10.TabIndex = 1072
        Me.Label10.Text = "Auswahl Wertemengen"
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(8, 210)
        Me.ComboBox3.MaxDropDownItems = 16
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(401, 21)
        Me.ComboBox3.TabIndex = 1071
        '
        'txtspalte9
        '
        Me.txtspalte9.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte9.Location = New System.Drawing.Point(249, 326)
        Me.txtspalte9.MaxLength = 254
        Me.txtspalte9.Name = "txtspalte9"
        Me.txtspalte9.Size = New System.Drawing.Size(127, 21)
        Me.txtspalte9.TabIndex = 1070
        Me.txtspalte9.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(1, 329)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 1069
        Me.Label4.Text = "Länge"
        '
        'txtspalte7
        '
        Me.txtspalte7.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte7.Location = New System.Drawing.Point(116, 326)
        Me.txtspalte7.MaxLength = 254
        Me.txtspalte7.Name = "txtspalte7"
        Me.txtspalte7.Size = New System.Drawing.Size(127, 21)
        Me.txtspalte7.TabIndex = 1064
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(1, 302)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 13)
        Me.Label6.TabIndex = 1068
        Me.Label6.Text = "DB-Feld"
        '
        'txtspalte6
        '
        Me.txtspalte6.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte6.Location = New System.Drawing.Point(116, 299)
        Me.txtspalte6.MaxLength = 254
        Me.txtspalte6.Name = "txtspalte6"
        Me.txtspalte6.Size = New System.Drawing.Size(650, 21)
        Me.txtspalte6.TabIndex = 1063
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(1, 275)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 13)
        Me.Label7.TabIndex = 1067
        Me.Label7.Text = "Datentyp:"
        '
        'txtspalte2_1
        '
        Me.txtspalte2_1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte2_1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte2_1.Location = New System.Drawing.Point(116, 272)
        Me.txtspalte2_1.MaxLength = 254
        Me.txtspalte2_1.Name = "txtspalte2_1"
        Me.txtspalte2_1.Size = New System.Drawing.Size(650, 21)
        Me.txtspalte2_1.TabIndex = 1061
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(1, 248)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 13)
        Me.Label8.TabIndex = 1066
        Me.Label8.Text = "Bezeichnung:"
        '
        'txtspalte1_1
        '
        Me.txtspalte1_1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte1_1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte1_1.Location = New System.Drawing.Point(116, 245)
        Me.txtspalte1_1.MaxLength = 254
        Me.txtspalte1_1.Name = "txtspalte1_1"
        Me.txtspalte1_1.Size = New System.Drawing.Size(650, 21)
        Me.txtspalte1_1.TabIndex = 1060
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(574, 332)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 13)
        Me.Label9.TabIndex = 1065
        Me.Label9.Text = "Identnummer"
        Me.Label9.Visible = False
        '
        'txtid_1
        '
        Me.txtid_1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtid_1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtid_1.Location = New System.Drawing.Point(690, 329)
        Me.txtid_1.MaxLength = 10
        Me.txtid_1.Name = "txtid_1"
        Me.txtid_1.Size = New System.Drawing.Size(76, 21)
        Me.txtid_1.TabIndex = 1059
        Me.txtid_1.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(0, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(200, 15)
        Me.Label5.TabIndex = 1058
        Me.Label5.Text = "Label5"
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID.Location = New System.Drawing.Point(120, 3)
        Me.txtID.MaxLength = 10
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(76, 21)
        Me.txtID.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 108
        Me.Label3.Text = "Lebensdauer"
        '
        'lblIdentnumme
        '
        Me.lblIdentnumme.AutoSize = True
        Me.lblIdentnumme.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdentnumme.Location = New System.Drawing.Point(5, 6)
        Me.lblIdentnumme.Name = "lblIdentnumme"
        Me.lblIdentnumme.Size = New System.Drawing.Size(85, 13)
        Me.lblIdentnumme.TabIndex = 100
        Me.lblIdentnumme.Text = "Identnummer"
        '
        'txtspalte3
        '
        Me.txtspalte3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte3.Location = New System.Drawing.Point(120, 84)
        Me.txtspalte3.MaxLength = 254
        Me.txtspalte3.Name = "txtspalte3"
        Me.txtspalte3.Size = New System.Drawing.Size(650, 21)
        Me.txtspalte3.TabIndex = 40
        '
        'txtspalte1
        '
        Me.txtspalte1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte1.Location = New System.Drawing.Point(120, 30)
        Me.txtspalte1.MaxLength = 254
        Me.txtspalte1.Name = "txtspalte1"
        Me.txtspalte1.Size = New System.Drawing.Size(650, 21)
        Me.txtspalte1.TabIndex = 20
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 106
        Me.Label2.Text = "Kürzel"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 104
        Me.Label1.Text = "Name"
        '
        'txtspalte2
        '
        Me.txtspalte2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtspalte2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte2.Location = New System.Drawing.Point(120, 57)
        Me.txtspalte2.MaxLength = 254
        Me.txtspalte2.Name = "txtspalte2"
        Me.txtspalte2.Size = New System.Drawing.Size(650, 21)
        Me.txtspalte2.TabIndex = 30
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Standard (50 Jahre)", "1  Jahr", "5  Jahre", "10 Jahre"})
        Me.ComboBox1.Location = New System.Drawing.Point(120, 84)
        Me.ComboBox1.MaxDropDownItems = 16
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(666, 21)
        Me.ComboBox1.TabIndex = 109
        '
        'DGVForm2
        '
        Me.DGVForm2.AllowUserToAddRows = False
        Me.DGVForm2.AllowUserToDeleteRows = False
        Me.DGVForm2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DGVForm2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVForm2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tbl2dbid, Me.tbl2kopfid, Me.tbl2pos, Me.tbl2gruppe, Me.tbl2feldid, Me.tbl2feldname, Me.tbl2feldgruppe, Me.tbl2datentyp, Me.tbl2dbfeld, Me.tbl2feldl, Me.lkz1, Me.tbl2spalte10, Me.tbl2spalte11, Me.tbl2spalte12, Me.tbl2spalte13, Me.tbl2spalte14})
        Me.DGVForm2.ContextMenuStrip = Me.ContextMenuStrip2
        Me.DGVForm2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVForm2.Location = New System.Drawing.Point(0, 0)
        Me.DGVForm2.Name = "DGVForm2"
        Me.DGVForm2.Size = New System.Drawing.Size(1421, 185)
        Me.DGVForm2.TabIndex = 6
        '
        'tbl2dbid
        '
        Me.tbl2dbid.HeaderText = "tbl2dbid"
        Me.tbl2dbid.Name = "tbl2dbid"
        Me.tbl2dbid.ReadOnly = True
        Me.tbl2dbid.Width = 69
        '
        'tbl2kopfid
        '
        Me.tbl2kopfid.HeaderText = "tbl2kopfid"
        Me.tbl2kopfid.Name = "tbl2kopfid"
        Me.tbl2kopfid.ReadOnly = True
        Me.tbl2kopfid.Width = 78
        '
        'tbl2pos
        '
        Me.tbl2pos.HeaderText = "tbl2pos"
        Me.tbl2pos.Name = "tbl2pos"
        Me.tbl2pos.ReadOnly = True
        Me.tbl2pos.Width = 66
        '
        'tbl2gruppe
        '
        Me.tbl2gruppe.HeaderText = "tbl2gruppe"
        Me.tbl2gruppe.Name = "tbl2gruppe"
        Me.tbl2gruppe.ReadOnly = True
        Me.tbl2gruppe.Width = 82
        '
        'tbl2feldid
        '
        Me.tbl2feldid.HeaderText = "tbl2feldid"
        Me.tbl2feldid.Name = "tbl2feldid"
        Me.tbl2feldid.ReadOnly = True
        Me.tbl2feldid.Width = 74
        '
        'tbl2feldname
        '
        Me.tbl2feldname.HeaderText = "tbl2feldname"
        Me.tbl2feldname.Name = "tbl2feldname"
        Me.tbl2feldname.ReadOnly = True
        Me.tbl2feldname.Width = 92
        '
        'tbl2feldgruppe
        '
        Me.tbl2feldgruppe.HeaderText = "tbl2feldgruppe"
        Me.tbl2feldgruppe.Name = "tbl2feldgruppe"
        Me.tbl2feldgruppe.ReadOnly = True
        Me.tbl2feldgruppe.Width = 99
        '
        'tbl2datentyp
        '
        Me.tbl2datentyp.HeaderText = "tbl2datentyp"
        Me.tbl2datentyp.Name = "tbl2datentyp"
        Me.tbl2datentyp.ReadOnly = True
        Me.tbl2datentyp.Width = 90
        '
        'tbl2dbfeld
        '
        Me.tbl2dbfeld.HeaderText = "tbl2dbfeld"
        Me.tbl2dbfeld.Name = "tbl2dbfeld"
        Me.tbl2dbfeld.ReadOnly = True
        Me.tbl2dbfeld.Width = 78
        '
        'tbl2feldl
        '
        Me.tbl2feldl.HeaderText = "tbl2feldl"
        Me.tbl2feldl.Name = "tbl2feldl"
        Me.tbl2feldl.ReadOnly = True
        Me.tbl2feldl.Width = 68
        '
        'lkz1
        '
        Me.lkz1.HeaderText = "lkz1"
        Me.lkz1.Name = "lkz1"
        Me.lkz1.ReadOnly = True
        Me.lkz1.Width = 32
        '
        'tbl2spalte10
        '
        Me.tbl2spalte10.HeaderText = "tbl2spalte10"
        Me.tbl2spalte10.Name = "tbl2spalte10"
        Me.tbl2spalte10.ReadOnly = True
        Me.tbl2spalte10.Width = 70
        '
        'tbl2spalte11
        '
        Me.tbl2spalte11.HeaderText = "tbl2spalte11"
        Me.tbl2spalte11.Name = "tbl2spalte11"
        Me.tbl2spalte11.ReadOnly = True
        Me.tbl2spalte11.Width = 70
        '
        'tbl2spalte12
        '
        Me.tbl2spalte12.HeaderText = "tbl2spalte12"
        Me.tbl2spalte12.Name = "tbl2spalte12"
        Me.tbl2spalte12.ReadOnly = True
        Me.tbl2spalte12.Width = 70
        '
        'tbl2spalte13
        '
        Me.tbl2spalte13.HeaderText = "tbl2spalte13"
        Me.tbl2spalte13.Name = "tbl2spalte13"
        Me.tbl2spalte13.ReadOnly = True
        Me.tbl2spalte13.Width = 70
        '
        'tbl2spalte14
        '
        Me.tbl2spalte14.HeaderText = "tbl2spalte14"
        Me.tbl2spalte14.Name = "tbl2spalte14"
        Me.tbl2spalte14.ReadOnly = True
        Me.tbl2spalte14.Width = 89
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZeileLöschenToolStripMenuItem1, Me.ZeileLöschenAufhebenToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(197, 48)
        '
        'ZeileLöschenToolStripMenuItem1
        '
        Me.ZeileLöschenToolStripMenuItem1.Name = "ZeileLöschenToolStripMenuItem1"
        Me.ZeileLöschenToolStripMenuItem1.Size = New System.Drawing.Size(196, 22)
        Me.ZeileLöschenToolStripMenuItem1.Text = "Zeile löschen"
        '
        'ZeileLöschenAufhebenToolStripMenuItem1
        '
        Me.ZeileLöschenAufhebenToolStripMenuItem1.Name = "ZeileLöschenAufhebenToolStripMenuItem1"
        Me.ZeileLöschenAufhebenToolStripMenuItem1.Size = New System.Drawing.Size(196, 22)
        Me.ZeileLöschenAufhebenToolStripMenuItem1.Text = "Zeile löschen aufheben"
        '
        'frmdokumentenart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1443, 722)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmdokumentenart"
        Me.Text = "frmdokumentenart"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.DGVForm1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.PerformLayout()
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        CType(Me.DGVForm2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
