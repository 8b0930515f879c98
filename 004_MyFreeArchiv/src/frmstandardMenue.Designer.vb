<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmstandardMenue
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmstandardMenue))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.btn_dokumentenart = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.cmdzeigen = New System.Windows.Forms.Button()
        Me.cmdschließen = New System.Windows.Forms.Button()
        Me.cmdändern = New System.Windows.Forms.Button()
        Me.cmdspeichern = New System.Windows.Forms.Button()
        Me.cmdkopieren = New System.Windows.Forms.Button()
        Me.cmdlöschen = New System.Windows.Forms.Button()
        Me.cmdneu = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.txtsuch = New System.Windows.Forms.TextBox()
        Me.btnvorwaerts = New System.Windows.Forms.Button()
        Me.txtid = New System.Windows.Forms.TextBox()
        Me.txtmrechte = New System.Windows.Forms.TextBox()
        Me.btnrueckwaerts = New System.Windows.Forms.Button()
        Me.txtModus = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.ablage = New System.Windows.Forms.ComboBox()
        Me.txtdatensätze1 = New System.Windows.Forms.TextBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.DGVForm1 = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.SplitContainer7 = New System.Windows.Forms.SplitContainer()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.txtselectfolder = New System.Windows.Forms.TextBox()
        Me.xsplittcount = New System.Windows.Forms.TextBox()
        Me.xtreenamealles = New System.Windows.Forms.TextBox()
        Me.btn_rename = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtablage = New System.Windows.Forms.TextBox()
        Me.cmdkopieren2 = New System.Windows.Forms.Button()
        Me.txttreeviewname = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblordner = New System.Windows.Forms.Label()
        Me.btn_insert = New System.Windows.Forms.Button()
        Me.btn_deleted = New System.Windows.Forms.Button()
        Me.btn_up = New System.Windows.Forms.Button()
        Me.btn_down = New System.Windows.Forms.Button()
        Me.txtneuerregister = New System.Windows.Forms.TextBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.txttreekey = New System.Windows.Forms.TextBox()
        Me.txtebene = New System.Windows.Forms.TextBox()
        Me.txtanzzeilen = New System.Windows.Forms.TextBox()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.txtmaxnummer = New System.Windows.Forms.TextBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.txtstdmenue = New System.Windows.Forms.TextBox()
        Me.txtstdmenueneu = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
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
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer7.Panel1.SuspendLayout()
        Me.SplitContainer7.Panel2.SuspendLayout()
        Me.SplitContainer7.SuspendLayout()
        Me.SuspendLayout()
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
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.ToolStripStatusLabel3.Spring = True
        Me.ToolStripStatusLabel3.Text = "ToolStripStatusLabel3"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.SplitContainer1.SplitterDistance = 69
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
        Me.SplitContainer3.Panel1.Controls.Add(Me.btn_dokumentenart)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Button4)
        Me.SplitContainer3.Panel1.Controls.Add(Me.cmdzeigen)
        Me.SplitContainer3.Panel1.Controls.Add(Me.cmdschließen)
        Me.SplitContainer3.Panel1.Controls.Add(Me.cmdändern)
        Me.SplitContainer3.Panel1.Controls.Add(Me.cmdspeichern)
        Me.SplitContainer3.Panel1.Controls.Add(Me.cmdkopieren)
        Me.SplitContainer3.Panel1.Controls.Add(Me.cmdlöschen)
        Me.SplitContainer3.Panel1.Controls.Add(Me.cmdneu)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.lblInfo)
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtsuch)
        Me.SplitContainer3.Panel2.Controls.Add(Me.btnvorwaerts)
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtid)
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtmrechte)
        Me.SplitContainer3.Panel2.Controls.Add(Me.btnrueckwaerts)
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtModus)
        Me.SplitContainer3.Size = New System.Drawing.Size(1924, 69)
        Me.SplitContainer3.SplitterDistance = 830
        Me.SplitContainer3.SplitterWidth = 5
        Me.SplitContainer3.TabIndex = 0
        '
        'btn_dokumentenart
        '
        Me.btn_dokumentenart.AutoSize = True
        Me.btn_dokumentenart.Location = New System.Drawing.Point(441, 6)
        Me.btn_dokumentenart.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btn_dokumentenart.Name = "btn_dokumentenart"
        Me.btn_dokumentenart.Size = New System.Drawing.Size(153, 49)
        Me.btn_dokumentenart.TabIndex = 1099
        Me.btn_dokumentenart.Text = "Dokumentenart"
        Me.btn_dokumentenart.UseVisualStyleBackColor = True
        Me.btn_dokumentenart.Visible = False
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Image = My.Resources.Resources.Find
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.Location = New System.Drawing.Point(380, 6)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(53, 49)
        Me.Button4.TabIndex = 124
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Button4, "Ordner suchen")
        Me.Button4.UseVisualStyleBackColor = True
        '
        'cmdzeigen
        '
        Me.cmdzeigen.Image = CType(resources.GetObject("cmdzeigen.Image"), System.Drawing.Image)
        Me.cmdzeigen.Location = New System.Drawing.Point(220, 6)
        Me.cmdzeigen.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdzeigen.Name = "cmdzeigen"
        Me.cmdzeigen.Size = New System.Drawing.Size(53, 49)
        Me.cmdzeigen.TabIndex = 56
        Me.ToolTip1.SetToolTip(Me.cmdzeigen, "Zeigen")
        Me.cmdzeigen.UseVisualStyleBackColor = True
        '
        'cmdschließen
        '
        Me.cmdschließen.Image = CType(resources.GetObject("cmdschließen.Image"), System.Drawing.Image)
        Me.cmdschließen.Location = New System.Drawing.Point(60, 6)
        Me.cmdschließen.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdschließen.Name = "cmdschließen"
        Me.cmdschließen.Size = New System.Drawing.Size(53, 49)
        Me.cmdschließen.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.cmdschließen, "Schließen")
        Me.cmdschließen.UseVisualStyleBackColor = True
        '
        'cmdändern
        '
        Me.cmdändern.Image = CType(resources.GetObject("cmdändern.Image"), System.Drawing.Image)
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
        Me.cmdspeichern.Image = CType(resources.GetObject("cmdspeichern.Image"), System.Drawing.Image)
        Me.cmdspeichern.Location = New System.Drawing.Point(7, 6)
        Me.cmdspeichern.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdspeichern.Name = "cmdspeichern"
        Me.cmdspeichern.Size = New System.Drawing.Size(53, 49)
        Me.cmdspeichern.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmdspeichern, "Speichern")
        Me.cmdspeichern.UseVisualStyleBackColor = True
        '
        'cmdkopieren
        '
        Me.cmdkopieren.Image = CType(resources.GetObject("cmdkopieren.Image"), System.Drawing.Image)
        Me.cmdkopieren.Location = New System.Drawing.Point(167, 6)
        Me.cmdkopieren.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdkopieren.Name = "cmdkopieren"
        Me.cmdkopieren.Size = New System.Drawing.Size(53, 49)
        Me.cmdkopieren.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmdkopieren, "Kopieren")
        Me.cmdkopieren.UseVisualStyleBackColor = True
        '
        'cmdlöschen
        '
        Me.cmdlöschen.Image = CType(resources.GetObject("cmdlöschen.Image"), System.Drawing.Image)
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
        Me.cmdneu.Image = CType(resources.GetObject("cmdneu.Image"), System.Drawing.Image)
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
        Me.lblInfo.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(13, 21)
        Me.lblInfo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(86, 25)
        Me.lblInfo.TabIndex = 0
        Me.lblInfo.Text = "Label1"
        '
        'txtsuch
        '
        Me.txtsuch.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtsuch.Location = New System.Drawing.Point(271, 34)
        Me.txtsuch.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtsuch.Name = "txtsuch"
        Me.txtsuch.ReadOnly = True
        Me.txtsuch.ShortcutsEnabled = False
        Me.txtsuch.Size = New System.Drawing.Size(92, 22)
        Me.txtsuch.TabIndex = 123
        Me.txtsuch.Visible = False
        '
        'btnvorwaerts
        '
        Me.btnvorwaerts.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnvorwaerts.Image = CType(resources.GetObject("btnvorwaerts.Image"), System.Drawing.Image)
        Me.btnvorwaerts.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnvorwaerts.Location = New System.Drawing.Point(173, 4)
        Me.btnvorwaerts.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnvorwaerts.Name = "btnvorwaerts"
        Me.btnvorwaerts.Size = New System.Drawing.Size(53, 49)
        Me.btnvorwaerts.TabIndex = 55
        Me.btnvorwaerts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnvorwaerts, "Datensatz vorwärts")
        Me.btnvorwaerts.UseVisualStyleBackColor = True
        '
        'txtid
        '
        Me.txtid.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtid.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtid.Location = New System.Drawing.Point(375, 6)
        Me.txtid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtid.MaxLength = 10
        Me.txtid.Name = "txtid"
        Me.txtid.Size = New System.Drawing.Size(92, 24)
        Me.txtid.TabIndex = 122
        Me.txtid.Visible = False
        '
        'txtmrechte
        '
        Me.txtmrechte.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtmrechte.Location = New System.Drawing.Point(272, 6)
        Me.txtmrechte.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtmrechte.Name = "txtmrechte"
        Me.txtmrechte.ReadOnly = True
        Me.txtmrechte.ShortcutsEnabled = False
        Me.txtmrechte.Size = New System.Drawing.Size(92, 22)
        Me.txtmrechte.TabIndex = 47
        Me.txtmrechte.Visible = False
        '
        'btnrueckwaerts
        '
        Me.btnrueckwaerts.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrueckwaerts.Image = CType(resources.GetObject("btnrueckwaerts.Image"), System.Drawing.Image)
        Me.btnrueckwaerts.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnrueckwaerts.Location = New System.Drawing.Point(119, 4)
        Me.btnrueckwaerts.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnrueckwaerts.Name = "btnrueckwaerts"
        Me.btnrueckwaerts.Size = New System.Drawing.Size(53, 49)
        Me.btnrueckwaerts.TabIndex = 54
        Me.btnrueckwaerts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnrueckwaerts, "Datensatz zurück")
        Me.btnrueckwaerts.UseVisualStyleBackColor = True
        '
        'txtModus
        '
        Me.txtModus.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtModus.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtModus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModus.Location = New System.Drawing.Point(375, 34)
        Me.txtModus.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtModus.Name = "txtModus"
        Me.txtModus.ReadOnly = True
        Me.txtModus.Size = New System.Drawing.Size(92, 24)
        Me.txtModus.TabIndex = 46
        Me.txtModus.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1920, 955)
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
        Me.TabPage1.Size = New System.Drawing.Size(1912, 926)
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
        Me.SplitContainer2.Panel1.Controls.Add(Me.ablage)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtdatensätze1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label98)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.DGVForm1)
        Me.SplitContainer2.Size = New System.Drawing.Size(1904, 918)
        Me.SplitContainer2.SplitterDistance = 59
        Me.SplitContainer2.SplitterWidth = 5
        Me.SplitContainer2.TabIndex = 0
        '
        'ablage
        '
        Me.ablage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ablage.FormattingEnabled = True
        Me.ablage.Items.AddRange(New Object() {"Aktuell", "Gesperrt", "Beides"})
        Me.ablage.Location = New System.Drawing.Point(12, 11)
        Me.ablage.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ablage.Name = "ablage"
        Me.ablage.Size = New System.Drawing.Size(160, 24)
        Me.ablage.TabIndex = 1043
        '
        'txtdatensätze1
        '
        Me.txtdatensätze1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdatensätze1.Location = New System.Drawing.Point(1559, 15)
        Me.txtdatensätze1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtdatensätze1.Name = "txtdatensätze1"
        Me.txtdatensätze1.ReadOnly = True
        Me.txtdatensätze1.Size = New System.Drawing.Size(92, 24)
        Me.txtdatensätze1.TabIndex = 1036
        Me.txtdatensätze1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(1345, 20)
        Me.Label98.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(151, 17)
        Me.Label98.TabIndex = 1037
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
        Me.DGVForm1.Size = New System.Drawing.Size(1900, 850)
        Me.DGVForm1.TabIndex = 5
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.SplitContainer7)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage2.Size = New System.Drawing.Size(1912, 926)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Allgemein"
        '
        'SplitContainer7
        '
        Me.SplitContainer7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer7.Location = New System.Drawing.Point(4, 4)
        Me.SplitContainer7.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SplitContainer7.Name = "SplitContainer7"
        '
        'SplitContainer7.Panel1
        '
        Me.SplitContainer7.Panel1.Controls.Add(Me.TreeView1)
        '
        'SplitContainer7.Panel2
        '
        Me.SplitContainer7.Panel2.Controls.Add(Me.txtselectfolder)
        Me.SplitContainer7.Panel2.Controls.Add(Me.xsplittcount)
        Me.SplitContainer7.Panel2.Controls.Add(Me.xtreenamealles)
        Me.SplitContainer7.Panel2.Controls.Add(Me.btn_rename)
        Me.SplitContainer7.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer7.Panel2.Controls.Add(Me.txtablage)
        Me.SplitContainer7.Panel2.Controls.Add(Me.cmdkopieren2)
        Me.SplitContainer7.Panel2.Controls.Add(Me.txttreeviewname)
        Me.SplitContainer7.Panel2.Controls.Add(Me.Button1)
        Me.SplitContainer7.Panel2.Controls.Add(Me.lblordner)
        Me.SplitContainer7.Panel2.Controls.Add(Me.btn_insert)
        Me.SplitContainer7.Panel2.Controls.Add(Me.btn_deleted)
        Me.SplitContainer7.Panel2.Controls.Add(Me.btn_up)
        Me.SplitContainer7.Panel2.Controls.Add(Me.btn_down)
        Me.SplitContainer7.Panel2.Controls.Add(Me.txtneuerregister)
        Me.SplitContainer7.Panel2.Controls.Add(Me.Button12)
        Me.SplitContainer7.Panel2.Controls.Add(Me.txttreekey)
        Me.SplitContainer7.Panel2.Controls.Add(Me.txtebene)
        Me.SplitContainer7.Panel2.Controls.Add(Me.txtanzzeilen)
        Me.SplitContainer7.Panel2.Controls.Add(Me.Button13)
        Me.SplitContainer7.Panel2.Controls.Add(Me.txtmaxnummer)
        Me.SplitContainer7.Panel2.Controls.Add(Me.Button10)
        Me.SplitContainer7.Panel2.Controls.Add(Me.Button9)
        Me.SplitContainer7.Panel2.Controls.Add(Me.txtstdmenue)
        Me.SplitContainer7.Panel2.Controls.Add(Me.txtstdmenueneu)
        Me.SplitContainer7.Size = New System.Drawing.Size(1904, 918)
        Me.SplitContainer7.SplitterDistance = 594
        Me.SplitContainer7.SplitterWidth = 5
        Me.SplitContainer7.TabIndex = 3
        '
        'TreeView1
        '
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Size = New System.Drawing.Size(590, 914)
        Me.TreeView1.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Folder.ico")
        Me.ImageList1.Images.SetKeyName(1, "Close folder.ico")
        Me.ImageList1.Images.SetKeyName(2, "Scenario.ico")
        '
        'txtselectfolder
        '
        Me.txtselectfolder.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtselectfolder.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtselectfolder.Location = New System.Drawing.Point(41, 274)
        Me.txtselectfolder.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtselectfolder.Name = "txtselectfolder"
        Me.txtselectfolder.ReadOnly = True
        Me.txtselectfolder.Size = New System.Drawing.Size(613, 24)
        Me.txtselectfolder.TabIndex = 1098
        Me.txtselectfolder.Visible = False
        '
        'xsplittcount
        '
        Me.xsplittcount.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.xsplittcount.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xsplittcount.Location = New System.Drawing.Point(43, 240)
        Me.xsplittcount.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.xsplittcount.Name = "xsplittcount"
        Me.xsplittcount.ReadOnly = True
        Me.xsplittcount.Size = New System.Drawing.Size(136, 24)
        Me.xsplittcount.TabIndex = 1097
        Me.xsplittcount.Visible = False
        '
        'xtreenamealles
        '
        Me.xtreenamealles.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.xtreenamealles.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xtreenamealles.Location = New System.Drawing.Point(41, 315)
        Me.xtreenamealles.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.xtreenamealles.Name = "xtreenamealles"
        Me.xtreenamealles.ReadOnly = True
        Me.xtreenamealles.Size = New System.Drawing.Size(685, 24)
        Me.xtreenamealles.TabIndex = 1096
        Me.xtreenamealles.Visible = False
        '
        'btn_rename
        '
        Me.btn_rename.Image = CType(resources.GetObject("btn_rename.Image"), System.Drawing.Image)
        Me.btn_rename.Location = New System.Drawing.Point(283, 9)
        Me.btn_rename.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btn_rename.Name = "btn_rename"
        Me.btn_rename.Size = New System.Drawing.Size(53, 49)
        Me.btn_rename.TabIndex = 1095
        Me.ToolTip1.SetToolTip(Me.btn_rename, "Ordnername ändern")
        Me.btn_rename.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(359, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(228, 17)
        Me.Label1.TabIndex = 1094
        Me.Label1.Text = "Selektierte Akte / Aktenplan-ID"
        '
        'txtablage
        '
        Me.txtablage.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtablage.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtablage.Location = New System.Drawing.Point(728, 511)
        Me.txtablage.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtablage.Name = "txtablage"
        Me.txtablage.ReadOnly = True
        Me.txtablage.Size = New System.Drawing.Size(132, 24)
        Me.txtablage.TabIndex = 1093
        Me.txtablage.Visible = False
        '
        'cmdkopieren2
        '
        Me.cmdkopieren2.Image = CType(resources.GetObject("cmdkopieren2.Image"), System.Drawing.Image)
        Me.cmdkopieren2.Location = New System.Drawing.Point(229, 9)
        Me.cmdkopieren2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdkopieren2.Name = "cmdkopieren2"
        Me.cmdkopieren2.Size = New System.Drawing.Size(53, 49)
        Me.cmdkopieren2.TabIndex = 124
        Me.ToolTip1.SetToolTip(Me.cmdkopieren2, "Kopieren in Clipboard")
        Me.cmdkopieren2.UseVisualStyleBackColor = True
        '
        'txttreeviewname
        '
        Me.txttreeviewname.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txttreeviewname.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttreeviewname.Location = New System.Drawing.Point(359, 32)
        Me.txttreeviewname.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txttreeviewname.Name = "txttreeviewname"
        Me.txttreeviewname.ReadOnly = True
        Me.txttreeviewname.Size = New System.Drawing.Size(729, 24)
        Me.txttreeviewname.TabIndex = 1092
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(871, 121)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(47, 28)
        Me.Button1.TabIndex = 1091
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'lblordner
        '
        Me.lblordner.AutoSize = True
        Me.lblordner.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblordner.Location = New System.Drawing.Point(16, 97)
        Me.lblordner.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblordner.Name = "lblordner"
        Me.lblordner.Size = New System.Drawing.Size(133, 17)
        Me.lblordner.TabIndex = 1089
        Me.lblordner.Text = "Neuer Aktenname"
        Me.lblordner.Visible = False
        '
        'btn_insert
        '
        Me.btn_insert.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_insert.Image = My.Resources.Resources.Add
        Me.btn_insert.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_insert.Location = New System.Drawing.Point(176, 9)
        Me.btn_insert.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btn_insert.Name = "btn_insert"
        Me.btn_insert.Size = New System.Drawing.Size(53, 49)
        Me.btn_insert.TabIndex = 1088
        Me.btn_insert.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btn_insert, "Menüeintrag einfügen")
        Me.btn_insert.UseVisualStyleBackColor = True
        '
        'btn_deleted
        '
        Me.btn_deleted.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_deleted.Image = My.Resources.Resources.Delete
        Me.btn_deleted.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_deleted.Location = New System.Drawing.Point(123, 9)
        Me.btn_deleted.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btn_deleted.Name = "btn_deleted"
        Me.btn_deleted.Size = New System.Drawing.Size(53, 49)
        Me.btn_deleted.TabIndex = 1087
        Me.btn_deleted.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btn_deleted, "Menüeintrag löschen")
        Me.btn_deleted.UseVisualStyleBackColor = True
        '
        'btn_up
        '
        Me.btn_up.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_up.Image = My.Resources.Resources.Go_up
        Me.btn_up.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_up.Location = New System.Drawing.Point(69, 9)
        Me.btn_up.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btn_up.Name = "btn_up"
        Me.btn_up.Size = New System.Drawing.Size(53, 49)
        Me.btn_up.TabIndex = 1086
        Me.btn_up.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btn_up, "Menüeintrag UP")
        Me.btn_up.UseVisualStyleBackColor = True
        '
        'btn_down
        '
        Me.btn_down.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_down.Image = My.Resources.Resources.Go_down
        Me.btn_down.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_down.Location = New System.Drawing.Point(16, 9)
        Me.btn_down.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btn_down.Name = "btn_down"
        Me.btn_down.Size = New System.Drawing.Size(53, 49)
        Me.btn_down.TabIndex = 124
        Me.btn_down.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btn_down, "Menüeintrag DOWN")
        Me.btn_down.UseVisualStyleBackColor = True
        '
        'txtneuerregister
        '
        Me.txtneuerregister.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtneuerregister.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtneuerregister.Location = New System.Drawing.Point(16, 122)
        Me.txtneuerregister.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtneuerregister.Name = "txtneuerregister"
        Me.txtneuerregister.Size = New System.Drawing.Size(845, 24)
        Me.txtneuerregister.TabIndex = 1085
        Me.txtneuerregister.Visible = False
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(872, 374)
        Me.Button12.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(136, 28)
        Me.Button12.TabIndex = 1084
        Me.Button12.Text = "Hinzu"
        Me.Button12.UseVisualStyleBackColor = True
        Me.Button12.Visible = False
        '
        'txttreekey
        '
        Me.txttreekey.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txttreekey.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttreekey.Location = New System.Drawing.Point(359, 65)
        Me.txttreekey.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txttreekey.Name = "txttreekey"
        Me.txttreekey.Size = New System.Drawing.Size(132, 24)
        Me.txttreekey.TabIndex = 1083
        '
        'txtebene
        '
        Me.txtebene.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtebene.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtebene.Location = New System.Drawing.Point(915, 495)
        Me.txtebene.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtebene.Name = "txtebene"
        Me.txtebene.Size = New System.Drawing.Size(132, 24)
        Me.txtebene.TabIndex = 1082
        Me.txtebene.Visible = False
        '
        'txtanzzeilen
        '
        Me.txtanzzeilen.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtanzzeilen.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtanzzeilen.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtanzzeilen.Location = New System.Drawing.Point(915, 443)
        Me.txtanzzeilen.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtanzzeilen.Name = "txtanzzeilen"
        Me.txtanzzeilen.ReadOnly = True
        Me.txtanzzeilen.Size = New System.Drawing.Size(132, 24)
        Me.txtanzzeilen.TabIndex = 124
        Me.txtanzzeilen.Visible = False
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(871, 342)
        Me.Button13.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(136, 28)
        Me.Button13.TabIndex = 1081
        Me.Button13.Text = "Weg"
        Me.Button13.UseVisualStyleBackColor = True
        Me.Button13.Visible = False
        '
        'txtmaxnummer
        '
        Me.txtmaxnummer.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtmaxnummer.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmaxnummer.Location = New System.Drawing.Point(915, 469)
        Me.txtmaxnummer.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtmaxnummer.Name = "txtmaxnummer"
        Me.txtmaxnummer.Size = New System.Drawing.Size(132, 24)
        Me.txtmaxnummer.TabIndex = 1072
        Me.txtmaxnummer.Visible = False
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(871, 282)
        Me.Button10.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(136, 28)
        Me.Button10.TabIndex = 1080
        Me.Button10.Text = "MoveUP"
        Me.Button10.UseVisualStyleBackColor = True
        Me.Button10.Visible = False
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(871, 313)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(136, 28)
        Me.Button9.TabIndex = 1079
        Me.Button9.Text = "MoveDown"
        Me.Button9.UseVisualStyleBackColor = True
        Me.Button9.Visible = False
        '
        'txtstdmenue
        '
        Me.txtstdmenue.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtstdmenue.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstdmenue.Location = New System.Drawing.Point(715, 2)
        Me.txtstdmenue.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtstdmenue.Multiline = True
        Me.txtstdmenue.Name = "txtstdmenue"
        Me.txtstdmenue.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtstdmenue.Size = New System.Drawing.Size(692, 885)
        Me.txtstdmenue.TabIndex = 1078
        Me.txtstdmenue.Visible = False
        '
        'txtstdmenueneu
        '
        Me.txtstdmenueneu.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtstdmenueneu.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstdmenueneu.Location = New System.Drawing.Point(21, 135)
        Me.txtstdmenueneu.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtstdmenueneu.Multiline = True
        Me.txtstdmenueneu.Name = "txtstdmenueneu"
        Me.txtstdmenueneu.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtstdmenueneu.Size = New System.Drawing.Size(672, 712)
        Me.txtstdmenueneu.TabIndex = 1090
        Me.txtstdmenueneu.Visible = False
        '
        'frmstandardMenue
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1924, 1055)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmstandardMenue"
        Me.Text = "frmstandardMenue"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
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
        Me.SplitContainer7.Panel1.ResumeLayout(False)
        Me.SplitContainer7.Panel2.ResumeLayout(False)
        Me.SplitContainer7.Panel2.PerformLayout()
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer7.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents cmdspeichern As System.Windows.Forms.Button
    Friend WithEvents cmdschließen As System.Windows.Forms.Button
    Friend WithEvents cmdändern As System.Windows.Forms.Button
    Friend WithEvents cmdlöschen As System.Windows.Forms.Button
    Friend WithEvents cmdneu As System.Windows.Forms.Button
    Friend WithEvents cmdkopieren As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents DGVForm1 As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtmrechte As System.Windows.Forms.TextBox
    Friend WithEvents txtModus As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents btnvorwaerts As System.Windows.Forms.Button
    Friend WithEvents btnrueckwaerts As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents cmdzeigen As System.Windows.Forms.Button
    Friend WithEvents txtid As System.Windows.Forms.TextBox
    Friend WithEvents SplitContainer7 As System.Windows.Forms.SplitContainer
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents txtstdmenue As System.Windows.Forms.TextBox
    Friend WithEvents txtdatensätze1 As System.Windows.Forms.TextBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents txtsuch As System.Windows.Forms.TextBox
    Friend WithEvents txtanzzeilen As System.Windows.Forms.TextBox
    Friend WithEvents txtmaxnummer As System.Windows.Forms.TextBox
    Friend WithEvents ablage As System.Windows.Forms.ComboBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents txtebene As System.Windows.Forms.TextBox
    Friend WithEvents txttreekey As System.Windows.Forms.TextBox
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents txtneuerregister As System.Windows.Forms.TextBox
    Friend WithEvents btn_down As System.Windows.Forms.Button
    Friend WithEvents btn_up As System.Windows.Forms.Button
    Friend WithEvents btn_deleted As System.Windows.Forms.Button
    Friend WithEvents btn_insert As System.Windows.Forms.Button
    Friend WithEvents lblordner As System.Windows.Forms.Label
    Friend WithEvents txtstdmenueneu As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txttreeviewname As System.Windows.Forms.TextBox
    Friend WithEvents cmdkopieren2 As System.Windows.Forms.Button
    Friend WithEvents txtablage As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_rename As System.Windows.Forms.Button
    Friend WithEvents xtreenamealles As System.Windows.Forms.TextBox
    Friend WithEvents xsplittcount As System.Windows.Forms.TextBox
    Friend WithEvents txtselectfolder As System.Windows.Forms.TextBox
    Friend WithEvents btn_dokumentenart As System.Windows.Forms.Button
End Class
