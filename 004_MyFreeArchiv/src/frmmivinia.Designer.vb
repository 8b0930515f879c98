Partial Class frmmivinia
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmmivinia))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.btnneumenue = New System.Windows.Forms.Button()
        Me.btnzuordnungobjekt = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.btnzuordnung = New System.Windows.Forms.Button()
        Me.cmdzeigen = New System.Windows.Forms.Button()
        Me.cmdschließen = New System.Windows.Forms.Button()
        Me.cmdändern = New System.Windows.Forms.Button()
        Me.cmdspeichern = New System.Windows.Forms.Button()
        Me.cmdkopieren = New System.Windows.Forms.Button()
        Me.cmdlöschen = New System.Windows.Forms.Button()
        Me.cmdneu = New System.Windows.Forms.Button()
        Me.txtdbspalte = New System.Windows.Forms.TextBox()
        Me.txtkdlang = New System.Windows.Forms.TextBox()
        Me.txtkdkurz = New System.Windows.Forms.TextBox()
        Me.txtzuordnung = New System.Windows.Forms.TextBox()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnhilfe = New System.Windows.Forms.Button()
        Me.txtspalte14 = New System.Windows.Forms.TextBox()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.txtgruppe = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtdatum = New System.Windows.Forms.TextBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.txtdatensätze2 = New System.Windows.Forms.TextBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.txtpfad = New System.Windows.Forms.TextBox()
        Me.btndatei = New System.Windows.Forms.Button()
        Me.btnvorwaerts = New System.Windows.Forms.Button()
        Me.btnrueckwaerts = New System.Windows.Forms.Button()
        Me.txtmrechte = New System.Windows.Forms.TextBox()
        Me.DGVFormDokumente = New System.Windows.Forms.DataGridView()
        Me.txtbildid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tpos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtartid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtabasid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnbildsuchen = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnbildzeigen = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.txtbildpfad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.art = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.bildnr = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.bildart = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.bildbesch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lkz = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.aw1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.aw2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.aw3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tldateilength = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tlastwritedatum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tlfilename = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tlfileart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbldmsid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblnurpfad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblordnerstruktur = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblordnerstrukturorginal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblornerstrukturid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtspalte2 = New System.Windows.Forms.TextBox()
        Me.txtspalte10 = New System.Windows.Forms.TextBox()
        Me.txtspalte11 = New System.Windows.Forms.TextBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.txtspalte5 = New System.Windows.Forms.TextBox()
        Me.txtModus = New System.Windows.Forms.TextBox()
        Me.btnexcel1 = New System.Windows.Forms.Button()
        Me.btnvorwaerts4 = New System.Windows.Forms.Button()
        Me.btnrueckwaerts4 = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.SplitContainer7 = New System.Windows.Forms.SplitContainer()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainer8 = New System.Windows.Forms.SplitContainer()
        Me.txtdbid40 = New System.Windows.Forms.TextBox()
        Me.txtdbid39 = New System.Windows.Forms.TextBox()
        Me.txtdbid38 = New System.Windows.Forms.TextBox()
        Me.txtdbid37 = New System.Windows.Forms.TextBox()
        Me.txtdbid36 = New System.Windows.Forms.TextBox()
        Me.txtdbid35 = New System.Windows.Forms.TextBox()
        Me.txtdbid34 = New System.Windows.Forms.TextBox()
        Me.txtdbid33 = New System.Windows.Forms.TextBox()
        Me.txtdbid32 = New System.Windows.Forms.TextBox()
        Me.txtdbid31 = New System.Windows.Forms.TextBox()
        Me.txtdbid30 = New System.Windows.Forms.TextBox()
        Me.txttreekey = New System.Windows.Forms.TextBox()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.ylennodes = New System.Windows.Forms.TextBox()
        Me.txttreeviewname = New System.Windows.Forms.TextBox()
        Me.txtmarkzeile = New System.Windows.Forms.TextBox()
        Me.txtzuohne = New System.Windows.Forms.TextBox()
        Me.txtdatensätze4 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtstatusbar2 = New System.Windows.Forms.TextBox()
        Me.DGVForm1 = New System.Windows.Forms.DataGridView()
        Me.txtbildid1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tpos1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtartid1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtabasid1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnbildsuchen1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnbildzeigen1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.txtbildpfad1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.art1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.bildnr1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.bildart1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.bildbesch1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lkz1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.aw11 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.aw21 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.aw31 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tldateilength1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tlastwritedatum1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbldateinamesuffix = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tlfilename1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tlfileart1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbldmsid1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblnurpfad1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblordnerstruktur1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblordnerstrukturorginal1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblxpwid1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblanzeigen1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tblbearbeiten1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tblloeschen1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tblichbins = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tblanzgruppe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblbearbgruppe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblloegruppe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbltreekey = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl1vgldatei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl1bildid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblhash = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spalte30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spalte31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spalte32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spalte33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spalte34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spalte35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spalte36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spalte37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spalte38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spalte39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spalte40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lkz2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.lkz3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ZeileLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZeileLöschenAufhebenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BGruppeÄndernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ZuordnungDokumentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.txttreeview1String = New System.Windows.Forms.TextBox()
        Me.DGVForm4 = New System.Windows.Forms.DataGridView()
        Me.tbl4spalte1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl4spalte2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtstdmenueneu = New System.Windows.Forms.TextBox()
        Me.txtstdmenue = New System.Windows.Forms.TextBox()
        Me.DGVForm3 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2spalte2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2spalte3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2spalte4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2spalte5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2spalte6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2spalte7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2spalte8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2spalte9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2spalte10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2spalte11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2spalte12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2spalte13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2spalte14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2spalte15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVForm2 = New System.Windows.Forms.DataGridView()
        Me.tbl2spalte1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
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
        CType(Me.DGVFormDokumente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer7.Panel1.SuspendLayout()
        Me.SplitContainer7.Panel2.SuspendLayout()
        Me.SplitContainer7.SuspendLayout()
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer8.Panel1.SuspendLayout()
        Me.SplitContainer8.Panel2.SuspendLayout()
        Me.SplitContainer8.SuspendLayout()
        CType(Me.DGVForm1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.DGVForm4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVForm3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVForm2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 835)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1443, 22)
        Me.StatusStrip1.TabIndex = 87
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
        Me.SplitContainer1.Size = New System.Drawing.Size(1443, 835)
        Me.SplitContainer1.SplitterDistance = 58
        Me.SplitContainer1.TabIndex = 88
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
        Me.SplitContainer3.Panel1.Controls.Add(Me.Button7)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Button2)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Button1)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Button8)
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnneumenue)
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnzuordnungobjekt)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Button4)
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnzuordnung)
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
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtdbspalte)
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtkdlang)
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtkdkurz)
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtzuordnung)
        Me.SplitContainer3.Panel2.Controls.Add(Me.lblInfo)
        Me.SplitContainer3.Panel2.Controls.Add(Me.btnhilfe)
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtspalte14)
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtID)
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtgruppe)
        Me.SplitContainer3.Size = New System.Drawing.Size(1443, 58)
        Me.SplitContainer3.SplitterDistance = 726
        Me.SplitContainer3.TabIndex = 0
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button7.Location = New System.Drawing.Point(364, 5)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(40, 40)
        Me.Button7.TabIndex = 1058
        Me.Button7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Button7, "Datei suchen")
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(560, 22)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(16, 17)
        Me.Button2.TabIndex = 1057
        Me.Button2.Text = "Neues " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Register"
        Me.ToolTip1.SetToolTip(Me.Button2, "Neues Register einügen")
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.Location = New System.Drawing.Point(432, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(40, 40)
        Me.Button1.TabIndex = 1056
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Button1, "Datei suchen")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(582, 6)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(89, 40)
        Me.Button8.TabIndex = 1055
        Me.Button8.Text = "Dokument" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "anhängen"
        Me.ToolTip1.SetToolTip(Me.Button8, "Dokument anhängen")
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'btnneumenue
        '
        Me.btnneumenue.Location = New System.Drawing.Point(465, 5)
        Me.btnneumenue.Name = "btnneumenue"
        Me.btnneumenue.Size = New System.Drawing.Size(89, 40)
        Me.btnneumenue.TabIndex = 1054
        Me.btnneumenue.Text = "Neues " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Register"
        Me.ToolTip1.SetToolTip(Me.btnneumenue, "Neues Register einügen")
        Me.btnneumenue.UseVisualStyleBackColor = True
        '
        'btnzuordnungobjekt
        '
        Me.btnzuordnungobjekt.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnzuordnungobjekt.Image = My.Resources.Resources.Move
        Me.btnzuordnungobjekt.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnzuordnungobjekt.Location = New System.Drawing.Point(675, 10)
        Me.btnzuordnungobjekt.Name = "btnzuordnungobjekt"
        Me.btnzuordnungobjekt.Size = New System.Drawing.Size(40, 40)
        Me.btnzuordnungobjekt.TabIndex = 95
        Me.btnzuordnungobjekt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnzuordnungobjekt, "Objekt-Zuordnung ändern")
        Me.btnzuordnungobjekt.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.Location = New System.Drawing.Point(324, 5)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(40, 40)
        Me.Button4.TabIndex = 94
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Button4, "Ordner suchen")
        Me.Button4.UseVisualStyleBackColor = True
        '
        'btnzuordnung
        '
        Me.btnzuordnung.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnzuordnung.Image = CType(resources.GetObject("btnzuordnung.Image"), System.Drawing.Image)
        Me.btnzuordnung.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnzuordnung.Location = New System.Drawing.Point(284, 5)
        Me.btnzuordnung.Name = "btnzuordnung"
        Me.btnzuordnung.Size = New System.Drawing.Size(40, 40)
        Me.btnzuordnung.TabIndex = 93
        Me.btnzuordnung.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnzuordnung, "Register-Zuordnung ändern")
        Me.btnzuordnung.UseVisualStyleBackColor = True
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
        'txtdbspalte
        '
        Me.txtdbspalte.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbspalte.Location = New System.Drawing.Point(129, 26)
        Me.txtdbspalte.Name = "txtdbspalte"
        Me.txtdbspalte.ReadOnly = True
        Me.txtdbspalte.ShortcutsEnabled = False
        Me.txtdbspalte.Size = New System.Drawing.Size(109, 20)
        Me.txtdbspalte.TabIndex = 61
        Me.txtdbspalte.Visible = False
        '
        'txtkdlang
        '
        Me.txtkdlang.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtkdlang.Location = New System.Drawing.Point(252, 7)
        Me.txtkdlang.Name = "txtkdlang"
        Me.txtkdlang.ReadOnly = True
        Me.txtkdlang.ShortcutsEnabled = False
        Me.txtkdlang.Size = New System.Drawing.Size(109, 20)
        Me.txtkdlang.TabIndex = 60
        Me.txtkdlang.Visible = False
        '
        'txtkdkurz
        '
        Me.txtkdkurz.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtkdkurz.Location = New System.Drawing.Point(252, 28)
        Me.txtkdkurz.Name = "txtkdkurz"
        Me.txtkdkurz.ReadOnly = True
        Me.txtkdkurz.ShortcutsEnabled = False
        Me.txtkdkurz.Size = New System.Drawing.Size(109, 20)
        Me.txtkdkurz.TabIndex = 59
        Me.txtkdkurz.Visible = False
        '
        'txtzuordnung
        '
        Me.txtzuordnung.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtzuordnung.Location = New System.Drawing.Point(499, 28)
        Me.txtzuordnung.Name = "txtzuordnung"
        Me.txtzuordnung.ReadOnly = True
        Me.txtzuordnung.ShortcutsEnabled = False
        Me.txtzuordnung.Size = New System.Drawing.Size(109, 20)
        Me.txtzuordnung.TabIndex = 58
        Me.txtzuordnung.Visible = False
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(10, 5)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(66, 18)
        Me.lblInfo.TabIndex = 0
        Me.lblInfo.Text = "Label1"
        '
        'btnhilfe
        '
        Me.btnhilfe.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnhilfe.Image = CType(resources.GetObject("btnhilfe.Image"), System.Drawing.Image)
        Me.btnhilfe.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnhilfe.Location = New System.Drawing.Point(72, 1)
        Me.btnhilfe.Name = "btnhilfe"
        Me.btnhilfe.Size = New System.Drawing.Size(40, 40)
        Me.btnhilfe.TabIndex = 57
        Me.btnhilfe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnhilfe, "Hilfe")
        Me.btnhilfe.UseVisualStyleBackColor = True
        Me.btnhilfe.Visible = False
        '
        'txtspalte14
        '
        Me.txtspalte14.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte14.Location = New System.Drawing.Point(129, 6)
        Me.txtspalte14.Name = "txtspalte14"
        Me.txtspalte14.ReadOnly = True
        Me.txtspalte14.ShortcutsEnabled = False
        Me.txtspalte14.Size = New System.Drawing.Size(109, 20)
        Me.txtspalte14.TabIndex = 49
        Me.txtspalte14.Visible = False
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID.Location = New System.Drawing.Point(367, 27)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(76, 21)
        Me.txtID.TabIndex = 45
        Me.txtID.Visible = False
        '
        'txtgruppe
        '
        Me.txtgruppe.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtgruppe.Location = New System.Drawing.Point(367, 6)
        Me.txtgruppe.Name = "txtgruppe"
        Me.txtgruppe.ReadOnly = True
        Me.txtgruppe.ShortcutsEnabled = False
        Me.txtgruppe.Size = New System.Drawing.Size(100, 20)
        Me.txtgruppe.TabIndex = 49
        Me.txtgruppe.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1439, 769)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.SplitContainer2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1431, 743)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Objekte"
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
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button5)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button3)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtdatum)
        Me.SplitContainer2.Panel1.Controls.Add(Me.ProgressBar1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtdatensätze2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label98)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtpfad)
        Me.SplitContainer2.Panel1.Controls.Add(Me.btndatei)
        Me.SplitContainer2.Panel1.Controls.Add(Me.btnvorwaerts)
        Me.SplitContainer2.Panel1.Controls.Add(Me.btnrueckwaerts)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtmrechte)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.DGVFormDokumente)
        Me.SplitContainer2.Size = New System.Drawing.Size(1425, 737)
        Me.SplitContainer2.SplitterDistance = 101
        Me.SplitContainer2.TabIndex = 0
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(704, 32)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(58, 30)
        Me.Button5.TabIndex = 1059
        Me.Button5.Text = "Neues " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Register"
        Me.ToolTip1.SetToolTip(Me.Button5, "Neues Register einügen")
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(648, 10)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(58, 30)
        Me.Button3.TabIndex = 1058
        Me.Button3.Text = "Neues " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Register"
        Me.ToolTip1.SetToolTip(Me.Button3, "Neues Register einügen")
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txtdatum
        '
        Me.txtdatum.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdatum.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdatum.Location = New System.Drawing.Point(5, 34)
        Me.txtdatum.Name = "txtdatum"
        Me.txtdatum.ReadOnly = True
        Me.txtdatum.Size = New System.Drawing.Size(625, 20)
        Me.txtdatum.TabIndex = 1049
        Me.txtdatum.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(-85, 5)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(465, 23)
        Me.ProgressBar1.TabIndex = 1048
        '
        'txtdatensätze2
        '
        Me.txtdatensätze2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdatensätze2.Location = New System.Drawing.Point(1027, 7)
        Me.txtdatensätze2.Name = "txtdatensätze2"
        Me.txtdatensätze2.ReadOnly = True
        Me.txtdatensätze2.Size = New System.Drawing.Size(70, 21)
        Me.txtdatensätze2.TabIndex = 1032
        Me.txtdatensätze2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(867, 11)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(122, 13)
        Me.Label98.TabIndex = 1033
        Me.Label98.Text = "Anzahl Datensätze :"
        '
        'txtpfad
        '
        Me.txtpfad.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtpfad.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpfad.Location = New System.Drawing.Point(264, 71)
        Me.txtpfad.Name = "txtpfad"
        Me.txtpfad.ReadOnly = True
        Me.txtpfad.Size = New System.Drawing.Size(625, 20)
        Me.txtpfad.TabIndex = 1031
        '
        'btndatei
        '
        Me.btndatei.Image = CType(resources.GetObject("btndatei.Image"), System.Drawing.Image)
        Me.btndatei.Location = New System.Drawing.Point(895, 66)
        Me.btndatei.Name = "btndatei"
        Me.btndatei.Size = New System.Drawing.Size(30, 30)
        Me.btndatei.TabIndex = 1030
        Me.ToolTip1.SetToolTip(Me.btndatei, "Ordner wählen ...")
        Me.btndatei.UseVisualStyleBackColor = True
        '
        'btnvorwaerts
        '
        Me.btnvorwaerts.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnvorwaerts.Image = CType(resources.GetObject("btnvorwaerts.Image"), System.Drawing.Image)
        Me.btnvorwaerts.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnvorwaerts.Location = New System.Drawing.Point(143, 68)
        Me.btnvorwaerts.Name = "btnvorwaerts"
        Me.btnvorwaerts.Size = New System.Drawing.Size(40, 40)
        Me.btnvorwaerts.TabIndex = 55
        Me.btnvorwaerts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnvorwaerts, "Datensatz vorwärts")
        Me.btnvorwaerts.UseVisualStyleBackColor = True
        '
        'btnrueckwaerts
        '
        Me.btnrueckwaerts.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrueckwaerts.Image = CType(resources.GetObject("btnrueckwaerts.Image"), System.Drawing.Image)
        Me.btnrueckwaerts.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnrueckwaerts.Location = New System.Drawing.Point(99, 66)
        Me.btnrueckwaerts.Name = "btnrueckwaerts"
        Me.btnrueckwaerts.Size = New System.Drawing.Size(40, 40)
        Me.btnrueckwaerts.TabIndex = 54
        Me.btnrueckwaerts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnrueckwaerts, "Datensatz zurück")
        Me.btnrueckwaerts.UseVisualStyleBackColor = True
        '
        'txtmrechte
        '
        Me.txtmrechte.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtmrechte.Location = New System.Drawing.Point(726, 6)
        Me.txtmrechte.Name = "txtmrechte"
        Me.txtmrechte.ReadOnly = True
        Me.txtmrechte.ShortcutsEnabled = False
        Me.txtmrechte.Size = New System.Drawing.Size(100, 20)
        Me.txtmrechte.TabIndex = 47
        Me.txtmrechte.Visible = False
        '
        'DGVFormDokumente
        '
        Me.DGVFormDokumente.AllowUserToAddRows = False
        Me.DGVFormDokumente.AllowUserToDeleteRows = False
        Me.DGVFormDokumente.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVFormDokumente.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.txtbildid, Me.tpos, Me.txtartid, Me.txtabasid, Me.btnbildsuchen, Me.btnbildzeigen, Me.txtbildpfad, Me.art, Me.bildnr, Me.bildart, Me.bildbesch, Me.lkz, Me.aw1, Me.aw2, Me.aw3, Me.tldateilength, Me.tlastwritedatum, Me.tlfilename, Me.tlfileart, Me.tbldmsid, Me.tblnurpfad, Me.tblordnerstruktur, Me.tblordnerstrukturorginal, Me.tblornerstrukturid})
        Me.DGVFormDokumente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVFormDokumente.Location = New System.Drawing.Point(0, 0)
        Me.DGVFormDokumente.Name = "DGVFormDokumente"
        Me.DGVFormDokumente.ReadOnly = True
        Me.DGVFormDokumente.Size = New System.Drawing.Size(1421, 628)
        Me.DGVFormDokumente.TabIndex = 6
        '
        'txtbildid
        '
        Me.txtbildid.HeaderText = "ID"
        Me.txtbildid.Name = "txtbildid"
        Me.txtbildid.ReadOnly = True
        Me.txtbildid.Width = 43
        '
        'tpos
        '
        Me.tpos.HeaderText = "Pos"
        Me.tpos.Name = "tpos"
        Me.tpos.ReadOnly = True
        Me.tpos.Width = 50
        '
        'txtartid
        '
        Me.txtartid.HeaderText = "ArtID"
        Me.txtartid.Name = "txtartid"
        Me.txtartid.ReadOnly = True
        Me.txtartid.Width = 56
        '
        'txtabasid
        '
        Me.txtabasid.HeaderText = "abasID"
        Me.txtabasid.Name = "txtabasid"
        Me.txtabasid.ReadOnly = True
        Me.txtabasid.Width = 66
        '
        'btnbildsuchen
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.btnbildsuchen.DefaultCellStyle = DataGridViewCellStyle1
        Me.btnbildsuchen.HeaderText = "V"
        Me.btnbildsuchen.Name = "btnbildsuchen"
        Me.btnbildsuchen.ReadOnly = True
        Me.btnbildsuchen.Width = 20
        '
        'btnbildzeigen
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.btnbildzeigen.DefaultCellStyle = DataGridViewCellStyle2
        Me.btnbildzeigen.HeaderText = "Z"
        Me.btnbildzeigen.Name = "btnbildzeigen"
        Me.btnbildzeigen.ReadOnly = True
        Me.btnbildzeigen.Width = 20
        '
        'txtbildpfad
        '
        Me.txtbildpfad.HeaderText = "Dateipfad"
        Me.txtbildpfad.Name = "txtbildpfad"
        Me.txtbildpfad.ReadOnly = True
        Me.txtbildpfad.Width = 78
        '
        'art
        '
        Me.art.HeaderText = "Art"
        Me.art.Items.AddRange(New Object() {"", "Bild", "Montageanleitung", "Datenblatt", "Skizze", "Farbkachel", "Icon"})
        Me.art.Name = "art"
        Me.art.ReadOnly = True
        Me.art.Width = 26
        '
        'bildnr
        '
        Me.bildnr.HeaderText = "BildNr."
        Me.bildnr.Items.AddRange(New Object() {"", "Bild 1", "Bild 2", "Bild 3", "Bild 4", "Bild 5"})
        Me.bildnr.Name = "bildnr"
        Me.bildnr.ReadOnly = True
        Me.bildnr.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.bildnr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.bildnr.Width = 63
        '
        'bildart
        '
        Me.bildart.HeaderText = "Bildart"
        Me.bildart.Items.AddRange(New Object() {"", "normal", "data_sheet"})
        Me.bildart.Name = "bildart"
        Me.bildart.ReadOnly = True
        Me.bildart.Width = 42
        '
        'bildbesch
        '
        Me.bildbesch.HeaderText = "Schlagworte"
        Me.bildbesch.Name = "bildbesch"
        Me.bildbesch.ReadOnly = True
        Me.bildbesch.Width = 91
        '
        'lkz
        '
        Me.lkz.HeaderText = "L"
        Me.lkz.Name = "lkz"
        Me.lkz.ReadOnly = True
        Me.lkz.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lkz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.lkz.ToolTipText = "Löschen Zeile"
        Me.lkz.Width = 38
        '
        'aw1
        '
        Me.aw1.HeaderText = "K"
        Me.aw1.Name = "aw1"
        Me.aw1.ReadOnly = True
        Me.aw1.Width = 20
        '
        'aw2
        '
        Me.aw2.HeaderText = "M"
        Me.aw2.Name = "aw2"
        Me.aw2.ReadOnly = True
        Me.aw2.Width = 22
        '
        'aw3
        '
        Me.aw3.HeaderText = "WE"
        Me.aw3.Name = "aw3"
        Me.aw3.ReadOnly = True
        Me.aw3.Width = 31
        '
        'tldateilength
        '
        Me.tldateilength.HeaderText = "Dateigröße"
        Me.tldateilength.Name = "tldateilength"
        Me.tldateilength.ReadOnly = True
        Me.tldateilength.Width = 84
        '
        'tlastwritedatum
        '
        Me.tlastwritedatum.HeaderText = "Dateidatum"
        Me.tlastwritedatum.Name = "tlastwritedatum"
        Me.tlastwritedatum.ReadOnly = True
        Me.tlastwritedatum.Width = 86
        '
        'tlfilename
        '
        Me.tlfilename.HeaderText = "Dateiname"
        Me.tlfilename.Name = "tlfilename"
        Me.tlfilename.ReadOnly = True
        Me.tlfilename.Width = 83
        '
        'tlfileart
        '
        Me.tlfileart.HeaderText = "Dateiart"
        Me.tlfileart.Name = "tlfileart"
        Me.tlfileart.ReadOnly = True
        Me.tlfileart.Width = 69
        '
        'tbldmsid
        '
        Me.tbldmsid.HeaderText = "DMSID"
        Me.tbldmsid.Name = "tbldmsid"
        Me.tbldmsid.ReadOnly = True
        Me.tbldmsid.Width = 67
        '
        'tblnurpfad
        '
        Me.tblnurpfad.HeaderText = "tblnurpfad"
        Me.tblnurpfad.Name = "tblnurpfad"
        Me.tblnurpfad.ReadOnly = True
        Me.tblnurpfad.Width = 79
        '
        'tblordnerstruktur
        '
        Me.tblordnerstruktur.HeaderText = "tblordnerstruktur"
        Me.tblordnerstruktur.Name = "tblordnerstruktur"
        Me.tblordnerstruktur.ReadOnly = True
        Me.tblordnerstruktur.Width = 108
        '
        'tblordnerstrukturorginal
        '
        Me.tblordnerstrukturorginal.HeaderText = "tblordnerstrukturorginal"
        Me.tblordnerstrukturorginal.Name = "tblordnerstrukturorginal"
        Me.tblordnerstrukturorginal.ReadOnly = True
        Me.tblordnerstrukturorginal.Width = 139
        '
        'tblornerstrukturid
        '
        Me.tblornerstrukturid.HeaderText = "tblornerstrukturid"
        Me.tblornerstrukturid.Name = "tblornerstrukturid"
        Me.tblornerstrukturid.ReadOnly = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.txtspalte2)
        Me.TabPage2.Controls.Add(Me.txtspalte10)
        Me.TabPage2.Controls.Add(Me.txtspalte11)
        Me.TabPage2.Controls.Add(Me.Button12)
        Me.TabPage2.Controls.Add(Me.Button11)
        Me.TabPage2.Controls.Add(Me.Button10)
        Me.TabPage2.Controls.Add(Me.txtspalte5)
        Me.TabPage2.Controls.Add(Me.txtModus)
        Me.TabPage2.Controls.Add(Me.btnexcel1)
        Me.TabPage2.Controls.Add(Me.btnvorwaerts4)
        Me.TabPage2.Controls.Add(Me.btnrueckwaerts4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1431, 743)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Allgemein"
        '
        'txtspalte2
        '
        Me.txtspalte2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte2.Location = New System.Drawing.Point(13, 506)
        Me.txtspalte2.MaxLength = 30000
        Me.txtspalte2.Name = "txtspalte2"
        Me.txtspalte2.Size = New System.Drawing.Size(937, 21)
        Me.txtspalte2.TabIndex = 1077
        Me.txtspalte2.Text = "txtspalte2"
        '
        'txtspalte10
        '
        Me.txtspalte10.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte10.Location = New System.Drawing.Point(14, 483)
        Me.txtspalte10.MaxLength = 254
        Me.txtspalte10.Name = "txtspalte10"
        Me.txtspalte10.Size = New System.Drawing.Size(428, 21)
        Me.txtspalte10.TabIndex = 1076
        Me.txtspalte10.Text = "txtspalte10"
        '
        'txtspalte11
        '
        Me.txtspalte11.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte11.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtspalte11.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte11.Location = New System.Drawing.Point(9, 115)
        Me.txtspalte11.Multiline = True
        Me.txtspalte11.Name = "txtspalte11"
        Me.txtspalte11.ReadOnly = True
        Me.txtspalte11.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtspalte11.Size = New System.Drawing.Size(1165, 351)
        Me.txtspalte11.TabIndex = 1048
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(150, 4)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(113, 42)
        Me.Button12.TabIndex = 1047
        Me.Button12.Text = "Objekte Bild"
        Me.Button12.UseVisualStyleBackColor = True
        Me.Button12.Visible = False
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(200, 51)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(185, 56)
        Me.Button11.TabIndex = 1043
        Me.Button11.Text = "Objekte mit Zuordnung" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "laden"
        Me.Button11.UseVisualStyleBackColor = True
        Me.Button11.Visible = False
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(8, 51)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(185, 56)
        Me.Button10.TabIndex = 1042
        Me.Button10.Text = "Objekte ohne Zuordnung" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "laden"
        Me.Button10.UseVisualStyleBackColor = True
        Me.Button10.Visible = False
        '
        'txtspalte5
        '
        Me.txtspalte5.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte5.Location = New System.Drawing.Point(647, 30)
        Me.txtspalte5.Name = "txtspalte5"
        Me.txtspalte5.ReadOnly = True
        Me.txtspalte5.ShortcutsEnabled = False
        Me.txtspalte5.Size = New System.Drawing.Size(100, 20)
        Me.txtspalte5.TabIndex = 48
        '
        'txtModus
        '
        Me.txtModus.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtModus.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtModus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModus.Location = New System.Drawing.Point(645, 5)
        Me.txtModus.Name = "txtModus"
        Me.txtModus.ReadOnly = True
        Me.txtModus.Size = New System.Drawing.Size(141, 21)
        Me.txtModus.TabIndex = 46
        '
        'btnexcel1
        '
        Me.btnexcel1.Image = My.Resources.Resources.Excel_32
        Me.btnexcel1.Location = New System.Drawing.Point(87, 7)
        Me.btnexcel1.Name = "btnexcel1"
        Me.btnexcel1.Size = New System.Drawing.Size(40, 40)
        Me.btnexcel1.TabIndex = 1046
        Me.ToolTip1.SetToolTip(Me.btnexcel1, "Ausgabe CSV")
        Me.btnexcel1.UseVisualStyleBackColor = True
        Me.btnexcel1.Visible = False
        '
        'btnvorwaerts4
        '
        Me.btnvorwaerts4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnvorwaerts4.Image = CType(resources.GetObject("btnvorwaerts4.Image"), System.Drawing.Image)
        Me.btnvorwaerts4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnvorwaerts4.Location = New System.Drawing.Point(47, 7)
        Me.btnvorwaerts4.Name = "btnvorwaerts4"
        Me.btnvorwaerts4.Size = New System.Drawing.Size(40, 40)
        Me.btnvorwaerts4.TabIndex = 1045
        Me.btnvorwaerts4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnvorwaerts4, "Datensatz vorwärts")
        Me.btnvorwaerts4.UseVisualStyleBackColor = True
        Me.btnvorwaerts4.Visible = False
        '
        'btnrueckwaerts4
        '
        Me.btnrueckwaerts4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrueckwaerts4.Image = CType(resources.GetObject("btnrueckwaerts4.Image"), System.Drawing.Image)
        Me.btnrueckwaerts4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnrueckwaerts4.Location = New System.Drawing.Point(7, 7)
        Me.btnrueckwaerts4.Name = "btnrueckwaerts4"
        Me.btnrueckwaerts4.Size = New System.Drawing.Size(40, 40)
        Me.btnrueckwaerts4.TabIndex = 1044
        Me.btnrueckwaerts4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnrueckwaerts4, "Datensatz zurück")
        Me.btnrueckwaerts4.UseVisualStyleBackColor = True
        Me.btnrueckwaerts4.Visible = False
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.Controls.Add(Me.SplitContainer7)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1431, 743)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Register"
        '
        'SplitContainer7
        '
        Me.SplitContainer7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer7.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer7.Name = "SplitContainer7"
        '
        'SplitContainer7.Panel1
        '
        Me.SplitContainer7.Panel1.Controls.Add(Me.TreeView1)
        '
        'SplitContainer7.Panel2
        '
        Me.SplitContainer7.Panel2.Controls.Add(Me.SplitContainer8)
        Me.SplitContainer7.Size = New System.Drawing.Size(1425, 737)
        Me.SplitContainer7.SplitterDistance = 341
        Me.SplitContainer7.TabIndex = 1
        '
        'TreeView1
        '
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Size = New System.Drawing.Size(337, 733)
        Me.TreeView1.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.TreeView1, "Ordnerauswahl für die Dokumentenselektion.")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Folder.ico")
        Me.ImageList1.Images.SetKeyName(1, "Close folder.ico")
        Me.ImageList1.Images.SetKeyName(2, "Scenario.ico")
        '
        'SplitContainer8
        '
        Me.SplitContainer8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer8.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer8.Name = "SplitContainer8"
        Me.SplitContainer8.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer8.Panel1
        '
        Me.SplitContainer8.Panel1.Controls.Add(Me.txtdbid40)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txtdbid39)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txtdbid38)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txtdbid37)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txtdbid36)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txtdbid35)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txtdbid34)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txtdbid33)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txtdbid32)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txtdbid31)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txtdbid30)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txttreekey)
        Me.SplitContainer8.Panel1.Controls.Add(Me.ProgressBar2)
        Me.SplitContainer8.Panel1.Controls.Add(Me.ylennodes)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txttreeviewname)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txtmarkzeile)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txtzuohne)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txtdatensätze4)
        Me.SplitContainer8.Panel1.Controls.Add(Me.Label12)
        '
        'SplitContainer8.Panel2
        '
        Me.SplitContainer8.Panel2.Controls.Add(Me.txtstatusbar2)
        Me.SplitContainer8.Panel2.Controls.Add(Me.DGVForm1)
        Me.SplitContainer8.Size = New System.Drawing.Size(1080, 737)
        Me.SplitContainer8.SplitterDistance = 118
        Me.SplitContainer8.TabIndex = 0
        '
        'txtdbid40
        '
        Me.txtdbid40.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbid40.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbid40.Location = New System.Drawing.Point(891, 46)
        Me.txtdbid40.MaxLength = 20
        Me.txtdbid40.Name = "txtdbid40"
        Me.txtdbid40.Size = New System.Drawing.Size(120, 21)
        Me.txtdbid40.TabIndex = 1061
        Me.txtdbid40.Visible = False
        '
        'txtdbid39
        '
        Me.txtdbid39.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbid39.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbid39.Location = New System.Drawing.Point(891, 25)
        Me.txtdbid39.MaxLength = 20
        Me.txtdbid39.Name = "txtdbid39"
        Me.txtdbid39.Size = New System.Drawing.Size(120, 21)
        Me.txtdbid39.TabIndex = 1060
        Me.txtdbid39.Visible = False
        '
        'txtdbid38
        '
        Me.txtdbid38.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbid38.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbid38.Location = New System.Drawing.Point(891, 5)
        Me.txtdbid38.MaxLength = 20
        Me.txtdbid38.Name = "txtdbid38"
        Me.txtdbid38.Size = New System.Drawing.Size(120, 21)
        Me.txtdbid38.TabIndex = 1059
        Me.txtdbid38.Visible = False
        '
        'txtdbid37
        '
        Me.txtdbid37.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbid37.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbid37.Location = New System.Drawing.Point(765, 68)
        Me.txtdbid37.MaxLength = 20
        Me.txtdbid37.Name = "txtdbid37"
        Me.txtdbid37.Size = New System.Drawing.Size(120, 21)
        Me.txtdbid37.TabIndex = 1058
        Me.txtdbid37.Visible = False
        '
        'txtdbid36
        '
        Me.txtdbid36.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbid36.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbid36.Location = New System.Drawing.Point(765, 47)
        Me.txtdbid36.MaxLength = 20
        Me.txtdbid36.Name = "txtdbid36"
        Me.txtdbid36.Size = New System.Drawing.Size(120, 21)
        Me.txtdbid36.TabIndex = 1057
        Me.txtdbid36.Visible = False
        '
        'txtdbid35
        '
        Me.txtdbid35.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbid35.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbid35.Location = New System.Drawing.Point(765, 26)
        Me.txtdbid35.MaxLength = 20
        Me.txtdbid35.Name = "txtdbid35"
        Me.txtdbid35.Size = New System.Drawing.Size(120, 21)
        Me.txtdbid35.TabIndex = 1056
        Me.txtdbid35.Visible = False
        '
        'txtdbid34
        '
        Me.txtdbid34.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbid34.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbid34.Location = New System.Drawing.Point(765, 5)
        Me.txtdbid34.MaxLength = 20
        Me.txtdbid34.Name = "txtdbid34"
        Me.txtdbid34.Size = New System.Drawing.Size(120, 21)
        Me.txtdbid34.TabIndex = 1055
        Me.txtdbid34.Visible = False
        '
        'txtdbid33
        '
        Me.txtdbid33.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbid33.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbid33.Location = New System.Drawing.Point(639, 68)
        Me.txtdbid33.MaxLength = 20
        Me.txtdbid33.Name = "txtdbid33"
        Me.txtdbid33.Size = New System.Drawing.Size(120, 21)
        Me.txtdbid33.TabIndex = 1054
        Me.txtdbid33.Visible = False
        '
        'txtdbid32
        '
        Me.txtdbid32.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbid32.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbid32.Location = New System.Drawing.Point(639, 47)
        Me.txtdbid32.MaxLength = 20
        Me.txtdbid32.Name = "txtdbid32"
        Me.txtdbid32.Size = New System.Drawing.Size(120, 21)
        Me.txtdbid32.TabIndex = 1053
        Me.txtdbid32.Visible = False
        '
        'txtdbid31
        '
        Me.txtdbid31.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbid31.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbid31.Location = New System.Drawing.Point(639, 26)
        Me.txtdbid31.MaxLength = 20
        Me.txtdbid31.Name = "txtdbid31"
        Me.txtdbid31.Size = New System.Drawing.Size(120, 21)
        Me.txtdbid31.TabIndex = 1052
        Me.txtdbid31.Visible = False
        '
        'txtdbid30
        '
        Me.txtdbid30.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbid30.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbid30.Location = New System.Drawing.Point(639, 5)
        Me.txtdbid30.MaxLength = 20
        Me.txtdbid30.Name = "txtdbid30"
        Me.txtdbid30.Size = New System.Drawing.Size(120, 21)
        Me.txtdbid30.TabIndex = 1051
        Me.txtdbid30.Visible = False
        '
        'txttreekey
        '
        Me.txttreekey.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txttreekey.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttreekey.Location = New System.Drawing.Point(28, 54)
        Me.txttreekey.Name = "txttreekey"
        Me.txttreekey.Size = New System.Drawing.Size(104, 21)
        Me.txttreekey.TabIndex = 1050
        Me.txttreekey.Visible = False
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(6, 5)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(394, 23)
        Me.ProgressBar2.TabIndex = 1049
        '
        'ylennodes
        '
        Me.ylennodes.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ylennodes.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ylennodes.Location = New System.Drawing.Point(28, 28)
        Me.ylennodes.Name = "ylennodes"
        Me.ylennodes.Size = New System.Drawing.Size(76, 21)
        Me.ylennodes.TabIndex = 1041
        Me.ylennodes.Visible = False
        '
        'txttreeviewname
        '
        Me.txttreeviewname.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txttreeviewname.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttreeviewname.Location = New System.Drawing.Point(28, 77)
        Me.txttreeviewname.Name = "txttreeviewname"
        Me.txttreeviewname.ReadOnly = True
        Me.txttreeviewname.Size = New System.Drawing.Size(864, 20)
        Me.txttreeviewname.TabIndex = 258
        Me.txttreeviewname.Visible = False
        '
        'txtmarkzeile
        '
        Me.txtmarkzeile.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtmarkzeile.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmarkzeile.Location = New System.Drawing.Point(152, 55)
        Me.txtmarkzeile.Name = "txtmarkzeile"
        Me.txtmarkzeile.Size = New System.Drawing.Size(76, 21)
        Me.txtmarkzeile.TabIndex = 1040
        Me.txtmarkzeile.Visible = False
        '
        'txtzuohne
        '
        Me.txtzuohne.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtzuohne.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtzuohne.Location = New System.Drawing.Point(152, 28)
        Me.txtzuohne.Name = "txtzuohne"
        Me.txtzuohne.Size = New System.Drawing.Size(76, 21)
        Me.txtzuohne.TabIndex = 1037
        Me.txtzuohne.Visible = False
        '
        'txtdatensätze4
        '
        Me.txtdatensätze4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdatensätze4.Location = New System.Drawing.Point(563, 5)
        Me.txtdatensätze4.Name = "txtdatensätze4"
        Me.txtdatensätze4.ReadOnly = True
        Me.txtdatensätze4.Size = New System.Drawing.Size(70, 21)
        Me.txtdatensätze4.TabIndex = 275
        Me.txtdatensätze4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(403, 9)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(122, 13)
        Me.Label12.TabIndex = 276
        Me.Label12.Text = "Anzahl Datensätze :"
        '
        'txtstatusbar2
        '
        Me.txtstatusbar2.BackColor = System.Drawing.Color.PaleGreen
        Me.txtstatusbar2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstatusbar2.Location = New System.Drawing.Point(63, 124)
        Me.txtstatusbar2.Multiline = True
        Me.txtstatusbar2.Name = "txtstatusbar2"
        Me.txtstatusbar2.Size = New System.Drawing.Size(802, 147)
        Me.txtstatusbar2.TabIndex = 1050
        Me.txtstatusbar2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtstatusbar2.Visible = False
        '
        'DGVForm1
        '
        Me.DGVForm1.AllowDrop = True
        Me.DGVForm1.AllowUserToAddRows = False
        Me.DGVForm1.AllowUserToDeleteRows = False
        Me.DGVForm1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVForm1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.txtbildid1, Me.tpos1, Me.txtartid1, Me.txtabasid1, Me.btnbildsuchen1, Me.btnbildzeigen1, Me.txtbildpfad1, Me.art1, Me.bildnr1, Me.bildart1, Me.bildbesch1, Me.lkz1, Me.aw11, Me.aw21, Me.aw31, Me.tldateilength1, Me.tlastwritedatum1, Me.tbldateinamesuffix, Me.tlfilename1, Me.tlfileart1, Me.tbldmsid1, Me.tblnurpfad1, Me.tblordnerstruktur1, Me.tblordnerstrukturorginal1, Me.tblxpwid1, Me.tblanzeigen1, Me.tblbearbeiten1, Me.tblloeschen1, Me.tblichbins, Me.tblanzgruppe, Me.tblbearbgruppe, Me.tblloegruppe, Me.tbltreekey, Me.tbl1vgldatei, Me.tbl1bildid, Me.tblhash, Me.spalte30, Me.spalte31, Me.spalte32, Me.spalte33, Me.spalte34, Me.spalte35, Me.spalte36, Me.spalte37, Me.spalte38, Me.spalte39, Me.spalte40, Me.lkz2, Me.lkz3})
        Me.DGVForm1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGVForm1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVForm1.Location = New System.Drawing.Point(0, 0)
        Me.DGVForm1.Name = "DGVForm1"
        Me.DGVForm1.ReadOnly = True
        Me.DGVForm1.Size = New System.Drawing.Size(1076, 611)
        Me.DGVForm1.TabIndex = 7
        '
        'txtbildid1
        '
        Me.txtbildid1.HeaderText = "ID"
        Me.txtbildid1.Name = "txtbildid1"
        Me.txtbildid1.ReadOnly = True
        Me.txtbildid1.Width = 43
        '
        'tpos1
        '
        Me.tpos1.HeaderText = "Pos"
        Me.tpos1.Name = "tpos1"
        Me.tpos1.ReadOnly = True
        Me.tpos1.Width = 50
        '
        'txtartid1
        '
        Me.txtartid1.HeaderText = "ArtID"
        Me.txtartid1.Name = "txtartid1"
        Me.txtartid1.ReadOnly = True
        Me.txtartid1.Width = 56
        '
        'txtabasid1
        '
        Me.txtabasid1.HeaderText = "abasID"
        Me.txtabasid1.Name = "txtabasid1"
        Me.txtabasid1.ReadOnly = True
        Me.txtabasid1.Width = 66
        '
        'btnbildsuchen1
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.btnbildsuchen1.DefaultCellStyle = DataGridViewCellStyle3
        Me.btnbildsuchen1.HeaderText = "V"
        Me.btnbildsuchen1.Name = "btnbildsuchen1"
        Me.btnbildsuchen1.ReadOnly = True
        Me.btnbildsuchen1.Width = 20
        '
        'btnbildzeigen1
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.btnbildzeigen1.DefaultCellStyle = DataGridViewCellStyle4
        Me.btnbildzeigen1.HeaderText = "Z"
        Me.btnbildzeigen1.Name = "btnbildzeigen1"
        Me.btnbildzeigen1.ReadOnly = True
        Me.btnbildzeigen1.Width = 20
        '
        'txtbildpfad1
        '
        Me.txtbildpfad1.HeaderText = "Dateipfad"
        Me.txtbildpfad1.Name = "txtbildpfad1"
        Me.txtbildpfad1.ReadOnly = True
        Me.txtbildpfad1.Width = 78
        '
        'art1
        '
        Me.art1.HeaderText = "Art"
        Me.art1.Items.AddRange(New Object() {"", "Bild", "Montageanleitung", "Datenblatt", "Skizze", "Farbkachel", "Icon"})
        Me.art1.Name = "art1"
        Me.art1.ReadOnly = True
        Me.art1.Width = 26
        '
        'bildnr1
        '
        Me.bildnr1.HeaderText = "BildNr."
        Me.bildnr1.Items.AddRange(New Object() {"", "Bild 1", "Bild 2", "Bild 3", "Bild 4", "Bild 5"})
        Me.bildnr1.Name = "bildnr1"
        Me.bildnr1.ReadOnly = True
        Me.bildnr1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.bildnr1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.bildnr1.Width = 63
        '
        'bildart1
        '
        Me.bildart1.HeaderText = "Bildart"
        Me.bildart1.Items.AddRange(New Object() {"", "normal", "data_sheet"})
        Me.bildart1.Name = "bildart1"
        Me.bildart1.ReadOnly = True
        Me.bildart1.Width = 42
        '
        'bildbesch1
        '
        Me.bildbesch1.HeaderText = "Schlagworte"
        Me.bildbesch1.Name = "bildbesch1"
        Me.bildbesch1.ReadOnly = True
        Me.bildbesch1.Width = 91
        '
        'lkz1
        '
        Me.lkz1.HeaderText = "L"
        Me.lkz1.Name = "lkz1"
        Me.lkz1.ReadOnly = True
        Me.lkz1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lkz1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.lkz1.ToolTipText = "Löschen Zeile"
        Me.lkz1.Width = 38
        '
        'aw11
        '
        Me.aw11.HeaderText = "K"
        Me.aw11.Name = "aw11"
        Me.aw11.ReadOnly = True
        Me.aw11.Width = 20
        '
        'aw21
        '
        Me.aw21.HeaderText = "M"
        Me.aw21.Name = "aw21"
        Me.aw21.ReadOnly = True
        Me.aw21.Width = 22
        '
        'aw31
        '
        Me.aw31.HeaderText = "WE"
        Me.aw31.Name = "aw31"
        Me.aw31.ReadOnly = True
        Me.aw31.Width = 31
        '
        'tldateilength1
        '
        Me.tldateilength1.HeaderText = "Dateigröße"
        Me.tldateilength1.Name = "tldateilength1"
        Me.tldateilength1.ReadOnly = True
        Me.tldateilength1.Width = 84
        '
        'tlastwritedatum1
        '
        Me.tlastwritedatum1.HeaderText = "Dateidatum"
        Me.tlastwritedatum1.Name = "tlastwritedatum1"
        Me.tlastwritedatum1.ReadOnly = True
        Me.tlastwritedatum1.Width = 86
        '
        'tbldateinamesuffix
        '
        Me.tbldateinamesuffix.HeaderText = "Dateiname"
        Me.tbldateinamesuffix.Name = "tbldateinamesuffix"
        Me.tbldateinamesuffix.ReadOnly = True
        Me.tbldateinamesuffix.Width = 83
        '
        'tlfilename1
        '
        Me.tlfilename1.HeaderText = "Dateiname"
        Me.tlfilename1.Name = "tlfilename1"
        Me.tlfilename1.ReadOnly = True
        Me.tlfilename1.Width = 83
        '
        'tlfileart1
        '
        Me.tlfileart1.HeaderText = "Dateiart"
        Me.tlfileart1.Name = "tlfileart1"
        Me.tlfileart1.ReadOnly = True
        Me.tlfileart1.Width = 69
        '
        'tbldmsid1
        '
        Me.tbldmsid1.HeaderText = "DMSID"
        Me.tbldmsid1.Name = "tbldmsid1"
        Me.tbldmsid1.ReadOnly = True
        Me.tbldmsid1.Width = 67
        '
        'tblnurpfad1
        '
        Me.tblnurpfad1.HeaderText = "tblnurpfad1"
        Me.tblnurpfad1.Name = "tblnurpfad1"
        Me.tblnurpfad1.ReadOnly = True
        Me.tblnurpfad1.Width = 85
        '
        'tblordnerstruktur1
        '
        Me.tblordnerstruktur1.HeaderText = "tblordnerstruktur1"
        Me.tblordnerstruktur1.Name = "tblordnerstruktur1"
        Me.tblordnerstruktur1.ReadOnly = True
        Me.tblordnerstruktur1.Width = 114
        '
        'tblordnerstrukturorginal1
        '
        Me.tblordnerstrukturorginal1.HeaderText = "tblordnerstrukturorginal1"
        Me.tblordnerstrukturorginal1.Name = "tblordnerstrukturorginal1"
        Me.tblordnerstrukturorginal1.ReadOnly = True
        Me.tblordnerstrukturorginal1.Width = 145
        '
        'tblxpwid1
        '
        Me.tblxpwid1.HeaderText = "tblxpwid1"
        Me.tblxpwid1.Name = "tblxpwid1"
        Me.tblxpwid1.ReadOnly = True
        Me.tblxpwid1.Width = 76
        '
        'tblanzeigen1
        '
        Me.tblanzeigen1.HeaderText = "tblanzeigen1"
        Me.tblanzeigen1.Name = "tblanzeigen1"
        Me.tblanzeigen1.ReadOnly = True
        Me.tblanzeigen1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tblanzeigen1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.tblanzeigen1.Width = 92
        '
        'tblbearbeiten1
        '
        Me.tblbearbeiten1.HeaderText = "tblbearbeiten1"
        Me.tblbearbeiten1.Name = "tblbearbeiten1"
        Me.tblbearbeiten1.ReadOnly = True
        Me.tblbearbeiten1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tblbearbeiten1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.tblbearbeiten1.Width = 99
        '
        'tblloeschen1
        '
        Me.tblloeschen1.HeaderText = "tblloeschen1"
        Me.tblloeschen1.Name = "tblloeschen1"
        Me.tblloeschen1.ReadOnly = True
        Me.tblloeschen1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tblloeschen1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.tblloeschen1.Width = 92
        '
        'tblichbins
        '
        Me.tblichbins.HeaderText = "tblichbins"
        Me.tblichbins.Name = "tblichbins"
        Me.tblichbins.ReadOnly = True
        Me.tblichbins.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tblichbins.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.tblichbins.Width = 76
        '
        'tblanzgruppe
        '
        Me.tblanzgruppe.HeaderText = "tblanzgruppe"
        Me.tblanzgruppe.Name = "tblanzgruppe"
        Me.tblanzgruppe.ReadOnly = True
        Me.tblanzgruppe.Width = 93
        '
        'tblbearbgruppe
        '
        Me.tblbearbgruppe.HeaderText = "tblbearbgruppe"
        Me.tblbearbgruppe.Name = "tblbearbgruppe"
        Me.tblbearbgruppe.ReadOnly = True
        Me.tblbearbgruppe.Width = 103
        '
        'tblloegruppe
        '
        Me.tblloegruppe.HeaderText = "tblloegruppe"
        Me.tblloegruppe.Name = "tblloegruppe"
        Me.tblloegruppe.ReadOnly = True
        Me.tblloegruppe.Width = 90
        '
        'tbltreekey
        '
        Me.tbltreekey.HeaderText = "tbltreekey"
        Me.tbltreekey.Name = "tbltreekey"
        Me.tbltreekey.ReadOnly = True
        '
        'tbl1vgldatei
        '
        Me.tbl1vgldatei.HeaderText = "tbl1vgldatei"
        Me.tbl1vgldatei.Name = "tbl1vgldatei"
        Me.tbl1vgldatei.ReadOnly = True
        '
        'tbl1bildid
        '
        Me.tbl1bildid.HeaderText = "tbl1bildid"
        Me.tbl1bildid.Name = "tbl1bildid"
        Me.tbl1bildid.ReadOnly = True
        '
        'tblhash
        '
        Me.tblhash.HeaderText = "tblhash"
        Me.tblhash.Name = "tblhash"
        Me.tblhash.ReadOnly = True
        '
        'spalte30
        '
        Me.spalte30.HeaderText = "spalte30"
        Me.spalte30.Name = "spalte30"
        Me.spalte30.ReadOnly = True
        '
        'spalte31
        '
        Me.spalte31.HeaderText = "spalte31"
        Me.spalte31.Name = "spalte31"
        Me.spalte31.ReadOnly = True
        '
        'spalte32
        '
        Me.spalte32.HeaderText = "spalte32"
        Me.spalte32.Name = "spalte32"
        Me.spalte32.ReadOnly = True
        '
        'spalte33
        '
        Me.spalte33.HeaderText = "spalte33"
        Me.spalte33.Name = "spalte33"
        Me.spalte33.ReadOnly = True
        '
        'spalte34
        '
        Me.spalte34.HeaderText = "spalte34"
        Me.spalte34.Name = "spalte34"
        Me.spalte34.ReadOnly = True
        '
        'spalte35
        '
        Me.spalte35.HeaderText = "spalte35"
        Me.spalte35.Name = "spalte35"
        Me.spalte35.ReadOnly = True
        '
        'spalte36
        '
        Me.spalte36.HeaderText = "spalte36"
        Me.spalte36.Name = "spalte36"
        Me.spalte36.ReadOnly = True
        '
        'spalte37
        '
        Me.spalte37.HeaderText = "spalte37"
        Me.spalte37.Name = "spalte37"
        Me.spalte37.ReadOnly = True
        '
        'spalte38
        '
        Me.spalte38.HeaderText = "spalte38"
        Me.spalte38.Name = "spalte38"
        Me.spalte38.ReadOnly = True
        '
        'spalte39
        '
        Me.spalte39.HeaderText = "spalte39"
        Me.spalte39.Name = "spalte39"
        Me.spalte39.ReadOnly = True
        '
        'spalte40
        '
        Me.spalte40.HeaderText = "spalte40"
        Me.spalte40.Name = "spalte40"
        Me.spalte40.ReadOnly = True
        '
        'lkz2
        '
        Me.lkz2.HeaderText = "lkz2"
        Me.lkz2.Name = "lkz2"
        Me.lkz2.ReadOnly = True
        '
        'lkz3
        '
        Me.lkz3.HeaderText = "lkz3"
        Me.lkz3.Name = "lkz3"
        Me.lkz3.ReadOnly = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZeileLöschenToolStripMenuItem, Me.ZeileLöschenAufhebenToolStripMenuItem, Me.ToolStripSeparator1, Me.BGruppeÄndernToolStripMenuItem, Me.ToolStripSeparator2, Me.ZuordnungDokumentToolStripMenuItem, Me.ToolStripSeparator3})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(197, 110)
        '
        'ZeileLöschenToolStripMenuItem
        '
        Me.ZeileLöschenToolStripMenuItem.Name = "ZeileLöschenToolStripMenuItem"
        Me.ZeileLöschenToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ZeileLöschenToolStripMenuItem.Text = "Zeile löschen"
        '
        'ZeileLöschenAufhebenToolStripMenuItem
        '
        Me.ZeileLöschenAufhebenToolStripMenuItem.Name = "ZeileLöschenAufhebenToolStripMenuItem"
        Me.ZeileLöschenAufhebenToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ZeileLöschenAufhebenToolStripMenuItem.Text = "Zeile löschen aufheben"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(193, 6)
        '
        'BGruppeÄndernToolStripMenuItem
        '
        Me.BGruppeÄndernToolStripMenuItem.Name = "BGruppeÄndernToolStripMenuItem"
        Me.BGruppeÄndernToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.BGruppeÄndernToolStripMenuItem.Text = "B-Gruppe ändern"
        Me.BGruppeÄndernToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(193, 6)
        '
        'ZuordnungDokumentToolStripMenuItem
        '
        Me.ZuordnungDokumentToolStripMenuItem.Name = "ZuordnungDokumentToolStripMenuItem"
        Me.ZuordnungDokumentToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ZuordnungDokumentToolStripMenuItem.Text = "Zuordnung Dokument"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(193, 6)
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.Button6)
        Me.TabPage4.Controls.Add(Me.txttreeview1String)
        Me.TabPage4.Controls.Add(Me.DGVForm4)
        Me.TabPage4.Controls.Add(Me.txtstdmenueneu)
        Me.TabPage4.Controls.Add(Me.txtstdmenue)
        Me.TabPage4.Controls.Add(Me.DGVForm3)
        Me.TabPage4.Controls.Add(Me.DGVForm2)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1431, 743)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Sonder"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(189, 150)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(89, 40)
        Me.Button6.TabIndex = 1058
        Me.Button6.Text = "Test Menüsperre"
        Me.ToolTip1.SetToolTip(Me.Button6, "Dokument anhängen")
        Me.Button6.UseVisualStyleBackColor = True
        '
        'txttreeview1String
        '
        Me.txttreeview1String.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txttreeview1String.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttreeview1String.Location = New System.Drawing.Point(197, 722)
        Me.txttreeview1String.Name = "txttreeview1String"
        Me.txttreeview1String.ReadOnly = True
        Me.txttreeview1String.Size = New System.Drawing.Size(864, 20)
        Me.txttreeview1String.TabIndex = 1093
        '
        'DGVForm4
        '
        Me.DGVForm4.AllowUserToAddRows = False
        Me.DGVForm4.AllowUserToDeleteRows = False
        Me.DGVForm4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVForm4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tbl4spalte1, Me.tbl4spalte2})
        Me.DGVForm4.Location = New System.Drawing.Point(13, 150)
        Me.DGVForm4.Name = "DGVForm4"
        Me.DGVForm4.ReadOnly = True
        Me.DGVForm4.Size = New System.Drawing.Size(170, 117)
        Me.DGVForm4.TabIndex = 1092
        '
        'tbl4spalte1
        '
        Me.tbl4spalte1.HeaderText = "tbl4spalte1"
        Me.tbl4spalte1.Name = "tbl4spalte1"
        Me.tbl4spalte1.ReadOnly = True
        '
        'tbl4spalte2
        '
        Me.tbl4spalte2.HeaderText = "tbl4spalte2"
        Me.tbl4spalte2.Name = "tbl4spalte2"
        Me.tbl4spalte2.ReadOnly = True
        '
        'txtstdmenueneu
        '
        Me.txtstdmenueneu.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtstdmenueneu.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstdmenueneu.Location = New System.Drawing.Point(194, 527)
        Me.txtstdmenueneu.Multiline = True
        Me.txtstdmenueneu.Name = "txtstdmenueneu"
        Me.txtstdmenueneu.Size = New System.Drawing.Size(505, 181)
        Me.txtstdmenueneu.TabIndex = 1091
        '
        'txtstdmenue
        '
        Me.txtstdmenue.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtstdmenue.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstdmenue.Location = New System.Drawing.Point(716, 527)
        Me.txtstdmenue.Multiline = True
        Me.txtstdmenue.Name = "txtstdmenue"
        Me.txtstdmenue.Size = New System.Drawing.Size(520, 172)
        Me.txtstdmenue.TabIndex = 1079
        '
        'DGVForm3
        '
        Me.DGVForm3.AllowUserToAddRows = False
        Me.DGVForm3.AllowUserToDeleteRows = False
        Me.DGVForm3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVForm3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.tbl2spalte2, Me.tbl2spalte3, Me.tbl2spalte4, Me.tbl2spalte5, Me.tbl2spalte6, Me.tbl2spalte7, Me.tbl2spalte8, Me.tbl2spalte9, Me.tbl2spalte10, Me.tbl2spalte11, Me.tbl2spalte12, Me.tbl2spalte13, Me.tbl2spalte14, Me.tbl2spalte15})
        Me.DGVForm3.Location = New System.Drawing.Point(295, 14)
        Me.DGVForm3.Name = "DGVForm3"
        Me.DGVForm3.ReadOnly = True
        Me.DGVForm3.Size = New System.Drawing.Size(1450, 493)
        Me.DGVForm3.TabIndex = 1055
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "tbl2spalte1"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'tbl2spalte2
        '
        Me.tbl2spalte2.HeaderText = "tbl2spalte2"
        Me.tbl2spalte2.Name = "tbl2spalte2"
        Me.tbl2spalte2.ReadOnly = True
        '
        'tbl2spalte3
        '
        Me.tbl2spalte3.HeaderText = "tbl2spalte3"
        Me.tbl2spalte3.Name = "tbl2spalte3"
        Me.tbl2spalte3.ReadOnly = True
        '
        'tbl2spalte4
        '
        Me.tbl2spalte4.HeaderText = "tbl2spalte4"
        Me.tbl2spalte4.Name = "tbl2spalte4"
        Me.tbl2spalte4.ReadOnly = True
        '
        'tbl2spalte5
        '
        Me.tbl2spalte5.HeaderText = "tbl2spalte5"
        Me.tbl2spalte5.Name = "tbl2spalte5"
        Me.tbl2spalte5.ReadOnly = True
        '
        'tbl2spalte6
        '
        Me.tbl2spalte6.HeaderText = "tbl2spalte6"
        Me.tbl2spalte6.Name = "tbl2spalte6"
        Me.tbl2spalte6.ReadOnly = True
        '
        'tbl2spalte7
        '
        Me.tbl2spalte7.HeaderText = "tbl2spalte7"
        Me.tbl2spalte7.Name = "tbl2spalte7"
        Me.tbl2spalte7.ReadOnly = True
        '
        'tbl2spalte8
        '
        Me.tbl2spalte8.HeaderText = "tbl2spalte8"
        Me.tbl2spalte8.Name = "tbl2spalte8"
        Me.tbl2spalte8.ReadOnly = True
        '
        'tbl2spalte9
        '
        Me.tbl2spalte9.HeaderText = "tbl2spalte9"
        Me.tbl2spalte9.Name = "tbl2spalte9"
        Me.tbl2spalte9.ReadOnly = True
        '
        'tbl2spalte10
        '
        Me.tbl2spalte10.HeaderText = "tbl2spalte10"
        Me.tbl2spalte10.Name = "tbl2spalte10"
        Me.tbl2spalte10.ReadOnly = True
        '
        'tbl2spalte11
        '
        Me.tbl2spalte11.HeaderText = "tbl2spalte11"
        Me.tbl2spalte11.Name = "tbl2spalte11"
        Me.tbl2spalte11.ReadOnly = True
        '
        'tbl2spalte12
        '
        Me.tbl2spalte12.HeaderText = "tbl2spalte12"
        Me.tbl2spalte12.Name = "tbl2spalte12"
        Me.tbl2spalte12.ReadOnly = True
        '
        'tbl2spalte13
        '
        Me.tbl2spalte13.HeaderText = "tbl2spalte13"
        Me.tbl2spalte13.Name = "tbl2spalte13"
        Me.tbl2spalte13.ReadOnly = True
        '
        'tbl2spalte14
        '
        Me.tbl2spalte14.HeaderText = "tbl2spalte14"
        Me.tbl2spalte14.Name = "tbl2spalte14"
        Me.tbl2spalte14.ReadOnly = True
        '
        'tbl2spalte15
        '
        Me.tbl2spalte15.HeaderText = "tbl2spalte15"
        Me.tbl2spalte15.Name = "tbl2spalte15"
        Me.tbl2spalte15.ReadOnly = True
        '
        'DGVForm2
        '
        Me.DGVForm2.AllowUserToAddRows = False
        Me.DGVForm2.AllowUserToDeleteRows = False
        Me.DGVForm2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVForm2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tbl2spalte1})
        Me.DGVForm2.Location = New System.Drawing.Point(13, 12)
        Me.DGVForm2.Name = "DGVForm2"
        Me.DGVForm2.ReadOnly = True
        Me.DGVForm2.Size = New System.Drawing.Size(170, 117)
        Me.DGVForm2.TabIndex = 1054
        '
        'tbl2spalte1
        '
        Me.tbl2spalte1.HeaderText = "tbl2spalte1"
        Me.tbl2spalte1.Name = "tbl2spalte1"
        Me.tbl2spalte1.ReadOnly = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        '
        'frmmivinia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1443, 857)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmmivinia"
        Me.Text = "frmmivinia"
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
        CType(Me.DGVFormDokumente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.SplitContainer7.Panel1.ResumeLayout(False)
        Me.SplitContainer7.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer7.ResumeLayout(False)
        Me.SplitContainer8.Panel1.ResumeLayout(False)
        Me.SplitContainer8.Panel1.PerformLayout()
        Me.SplitContainer8.Panel2.ResumeLayout(False)
        Me.SplitContainer8.Panel2.PerformLayout()
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer8.ResumeLayout(False)
        CType(Me.DGVForm1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.DGVForm4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVForm3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVForm2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
