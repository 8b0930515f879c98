Partial Class frmimportsynchro
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmimportsynchro))
        Me.SourceGridTwo = New System.Windows.Forms.DataGridView()
        Me.datum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.textdatei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocumentGrid = New System.Windows.Forms.DataGridView()
        Me.txtfilenurname = New System.Windows.Forms.TextBox()
        Me.txtaufbauanleitung = New System.Windows.Forms.TextBox()
        Me.txtdateiart = New System.Windows.Forms.TextBox()
        Me.ImagePathBox = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button6 = New System.Windows.Forms.Button()
        Me.txtorgdatei = New System.Windows.Forms.TextBox()
        Me.ArchiveGrid = New System.Windows.Forms.DataGridView()
        Me.txtbildid1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tpos1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtartid1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtabasid1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnbildsuchen1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ImageShowColumnOne = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ImagePathColumnOne = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ArtColumnOne = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ImageNumberColumnOne = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.bildart1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.bildbesch1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LinkFlagColumnOne = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ApprovalOneColumnOne = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ApprovalTwoColumnOne = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ApprovalThreeColumnOne = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tldateilength1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tlastwritedatum1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbldateinamesuffix = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tlfilename1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tlfileart1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbldmsid1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PathOnlyColumnOne = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblordnerstruktur1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblordnerstrukturorginal1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.XpwIdColumnOne = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblanzeigen1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tblbearbeiten1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tblloeschen1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tblichbins = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tblanzgruppe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblbearbgruppe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblloegruppe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbltreekey = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CompareFileColumnOne = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.LinkFlagColumnTwo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.LinkFlagColumnThree = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DbField40Text = New System.Windows.Forms.TextBox()
        Me.DbField39Text = New System.Windows.Forms.TextBox()
        Me.DbField38Text = New System.Windows.Forms.TextBox()
        Me.DbField37Text = New System.Windows.Forms.TextBox()
        Me.DbField36Text = New System.Windows.Forms.TextBox()
        Me.DbField35Text = New System.Windows.Forms.TextBox()
        Me.DbField34Text = New System.Windows.Forms.TextBox()
        Me.DbField33Text = New System.Windows.Forms.TextBox()
        Me.DbField32Text = New System.Windows.Forms.TextBox()
        Me.DbField31Text = New System.Windows.Forms.TextBox()
        Me.DbIdBoxThirtyValue = New System.Windows.Forms.TextBox()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.DbColumnBox = New System.Windows.Forms.TextBox()
        Me.txttest = New System.Windows.Forms.TextBox()
        Me.CompareFileBox = New System.Windows.Forms.TextBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtdateiende = New System.Windows.Forms.TextBox()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.SourceGridTwo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DocumentGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArchiveGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SourceGridTwo
        '
        Me.SourceGridTwo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SourceGridTwo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.datum, Me.textdatei})
        Me.SourceGridTwo.Location = New System.Drawing.Point(10, 11)
        Me.SourceGridTwo.Name = "DGVForm2"
        Me.SourceGridTwo.Size = New System.Drawing.Size(347, 60)
        Me.SourceGridTwo.TabIndex = 1036
        '
        'datum
        '
        Me.datum.HeaderText = "datum"
        Me.datum.Name = "datum"
        '
        'textdatei
        '
        Me.textdatei.HeaderText = "textdatei"
        Me.textdatei.Name = "textdatei"
        '
        'DocumentGrid
        '
        Me.DocumentGrid.AllowUserToAddRows = False
        Me.DocumentGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DocumentGrid.Location = New System.Drawing.Point(10, 91)
        Me.DocumentGrid.Name = "DGVForm4"
        Me.DocumentGrid.ReadOnly = True
        Me.DocumentGrid.Size = New System.Drawing.Size(1125, 230)
        Me.DocumentGrid.TabIndex = 1057
        '
        'txtfilenurname
        '
        Me.txtfilenurname.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtfilenurname.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfilenurname.Location = New System.Drawing.Point(500, 327)
        Me.txtfilenurname.Name = "txtfilenurname"
        Me.txtfilenurname.ReadOnly = True
        Me.txtfilenurname.Size = New System.Drawing.Size(480, 20)
        Me.txtfilenurname.TabIndex = 1064
        '
        'txtaufbauanleitung
        '
        Me.txtaufbauanleitung.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtaufbauanleitung.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtaufbauanleitung.Location = New System.Drawing.Point(10, 367)
        Me.txtaufbauanleitung.Name = "txtaufbauanleitung"
        Me.txtaufbauanleitung.ReadOnly = True
        Me.txtaufbauanleitung.Size = New System.Drawing.Size(480, 20)
        Me.txtaufbauanleitung.TabIndex = 1063
        '
        'txtdateiart
        '
        Me.txtdateiart.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdateiart.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdateiart.Location = New System.Drawing.Point(10, 347)
        Me.txtdateiart.Name = "txtdateiart"
        Me.txtdateiart.ReadOnly = True
        Me.txtdateiart.Size = New System.Drawing.Size(480, 20)
        Me.txtdateiart.TabIndex = 1062
        '
        'ImagePathBox
        '
        Me.ImagePathBox.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ImagePathBox.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImagePathBox.Location = New System.Drawing.Point(10, 327)
        Me.ImagePathBox.Name = "txtbildpfad"
        Me.ImagePathBox.ReadOnly = True
        Me.ImagePathBox.Size = New System.Drawing.Size(480, 20)
        Me.ImagePathBox.TabIndex = 1061
        '
        'Timer1
        '
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(1027, 31)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 1068
        Me.Button6.Text = "VELTELOR"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'txtorgdatei
        '
        Me.txtorgdatei.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtorgdatei.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtorgdatei.Location = New System.Drawing.Point(500, 347)
        Me.txtorgdatei.Name = "txtorgdatei"
        Me.txtorgdatei.ReadOnly = True
        Me.txtorgdatei.Size = New System.Drawing.Size(480, 20)
        Me.txtorgdatei.TabIndex = 1069
        '
        'ArchiveGrid
        '
        Me.ArchiveGrid.AllowDrop = True
        Me.ArchiveGrid.AllowUserToAddRows = False
        Me.ArchiveGrid.AllowUserToDeleteRows = False
        Me.ArchiveGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ArchiveGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.txtbildid1, Me.tpos1, Me.txtartid1, Me.txtabasid1, Me.btnbildsuchen1, Me.ImageShowColumnOne, Me.ImagePathColumnOne, Me.ArtColumnOne, Me.ImageNumberColumnOne, Me.bildart1, Me.bildbesch1, Me.LinkFlagColumnOne, Me.ApprovalOneColumnOne, Me.ApprovalTwoColumnOne, Me.ApprovalThreeColumnOne, Me.tldateilength1, Me.tlastwritedatum1, Me.tbldateinamesuffix, Me.tlfilename1, Me.tlfileart1, Me.tbldmsid1, Me.PathOnlyColumnOne, Me.tblordnerstruktur1, Me.tblordnerstrukturorginal1, Me.XpwIdColumnOne, Me.tblanzeigen1, Me.tblbearbeiten1, Me.tblloeschen1, Me.tblichbins, Me.tblanzgruppe, Me.tblbearbgruppe, Me.tblloegruppe, Me.tbltreekey, Me.CompareFileColumnOne, Me.tbl1bildid, Me.tblhash, Me.spalte30, Me.spalte31, Me.spalte32, Me.spalte33, Me.spalte34, Me.spalte35, Me.spalte36, Me.spalte37, Me.spalte38, Me.spalte39, Me.spalte40, Me.LinkFlagColumnTwo, Me.LinkFlagColumnThree})
        Me.ArchiveGrid.Location = New System.Drawing.Point(10, 410)
        Me.ArchiveGrid.Name = "DGVForm1"
        Me.ArchiveGrid.Size = New System.Drawing.Size(1425, 147)
        Me.ArchiveGrid.TabIndex = 1070
        '
        'txtbildid1
        '
        Me.txtbildid1.HeaderText = "ID"
        Me.txtbildid1.Name = "txtbildid1"
        Me.txtbildid1.Width = 43
        '
        'tpos1
        '
        Me.tpos1.HeaderText = "Pos"
        Me.tpos1.Name = "tpos1"
        Me.tpos1.Width = 50
        '
        'txtartid1
        '
        Me.txtartid1.HeaderText = "ArtID"
        Me.txtartid1.Name = "txtartid1"
        Me.txtartid1.Width = 56
        '
        'txtabasid1
        '
        Me.txtabasid1.HeaderText = "abasID"
        Me.txtabasid1.Name = "txtabasid1"
        Me.txtabasid1.Width = 66
        '
        'btnbildsuchen1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.btnbildsuchen1.DefaultCellStyle = DataGridViewCellStyle1
        Me.btnbildsuchen1.HeaderText = "V"
        Me.btnbildsuchen1.Name = "btnbildsuchen1"
        Me.btnbildsuchen1.Width = 20
        '
        'ImageShowColumnOne
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.ImageShowColumnOne.DefaultCellStyle = DataGridViewCellStyle2
        Me.ImageShowColumnOne.HeaderText = "Z"
        Me.ImageShowColumnOne.Name = "btnbildzeigen1"
        Me.ImageShowColumnOne.Width = 20
        '
        'ImagePathColumnOne
        '
        Me.ImagePathColumnOne.HeaderText = "Dateipfad"
        Me.ImagePathColumnOne.Name = "txtbildpfad1"
        Me.ImagePathColumnOne.Width = 78
        '
        'ArtColumnOne
        '
        Me.ArtColumnOne.HeaderText = "Art"
        Me.ArtColumnOne.Items.AddRange(New Object() {"", "Bild", "Montageanleitung", "Datenblatt", "Skizze", "Farbkachel", "Icon"})
        Me.ArtColumnOne.Name = "art1"
        Me.ArtColumnOne.Width = 26
        '
        'ImageNumberColumnOne
        '
        Me.ImageNumberColumnOne.HeaderText = "BildNr."
        Me.ImageNumberColumnOne.Items.AddRange(New Object() {"", "Bild 1", "Bild 2", "Bild 3", "Bild 4", "Bild 5"})
        Me.ImageNumberColumnOne.Name = "bildnr1"
        Me.ImageNumberColumnOne.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ImageNumberColumnOne.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ImageNumberColumnOne.Width = 63
        '
        'bildart1
        '
        Me.bildart1.HeaderText = "Bildart"
        Me.bildart1.Items.AddRange(New Object() {"", "normal", "data_sheet"})
        Me.bildart1.Name = "bildart1"
        Me.bildart1.Width = 42
        '
        'bildbesch1
        '
        Me.bildbesch1.HeaderText = "Schlagworte"
        Me.bildbesch1.Name = "bildbesch1"
        Me.bildbesch1.Width = 91
        '
        'LinkFlagColumnOne
        '
        Me.LinkFlagColumnOne.HeaderText = "L"
        Me.LinkFlagColumnOne.Name = "lkz1"
        Me.LinkFlagColumnOne.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.LinkFlagColumnOne.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.LinkFlagColumnOne.ToolTipText = "Löschen Zeile"
        Me.LinkFlagColumnOne.Width = 38
        '
        'ApprovalOneColumnOne
        '
        Me.ApprovalOneColumnOne.HeaderText = "K"
        Me.ApprovalOneColumnOne.Name = "aw11"
        Me.ApprovalOneColumnOne.Width = 20
        '
        'ApprovalTwoColumnOne
        '
        Me.ApprovalTwoColumnOne.HeaderText = "M"
        Me.ApprovalTwoColumnOne.Name = "aw21"
        Me.ApprovalTwoColumnOne.Width = 22
        '
        'ApprovalThreeColumnOne
        '
        Me.ApprovalThreeColumnOne.HeaderText = "WE"
        Me.ApprovalThreeColumnOne.Name = "aw31"
        Me.ApprovalThreeColumnOne.Width = 31
        '
        'tldateilength1
        '
        Me.tldateilength1.HeaderText = "Dateigröße"
        Me.tldateilength1.Name = "tldateilength1"
        Me.tldateilength1.Width = 84
        '
        'tlastwritedatum1
        '
        Me.tlastwritedatum1.HeaderText = "Dateidatum"
        Me.tlastwritedatum1.Name = "tlastwritedatum1"
        Me.tlastwritedatum1.Width = 86
        '
        'tbldateinamesuffix
        '
        Me.tbldateinamesuffix.HeaderText = "Dateiname"
        Me.tbldateinamesuffix.Name = "tbldateinamesuffix"
        Me.tbldateinamesuffix.Width = 83
        '
        'tlfilename1
        '
        Me.tlfilename1.HeaderText = "Dateiname"
        Me.tlfilename1.Name = "tlfilename1"
        Me.tlfilename1.Width = 83
        '
        'tlfileart1
        '
        Me.tlfileart1.HeaderText = "Dateiart"
        Me.tlfileart1.Name = "tlfileart1"
        Me.tlfileart1.Width = 69
        '
        'tbldmsid1
        '
        Me.tbldmsid1.HeaderText = "DMSID"
        Me.tbldmsid1.Name = "tbldmsid1"
        Me.tbldmsid1.Width = 67
        '
        'PathOnlyColumnOne
        '
        Me.PathOnlyColumnOne.HeaderText = "tblnurpfad1"
        Me.PathOnlyColumnOne.Name = "tblnurpfad1"
        Me.PathOnlyColumnOne.Width = 85
        '
        'tblordnerstruktur1
        '
        Me.tblordnerstruktur1.HeaderText = "tblordnerstruktur1"
        Me.tblordnerstruktur1.Name = "tblordnerstruktur1"
        Me.tblordnerstruktur1.Width = 114
        '
        'tblordnerstrukturorginal1
        '
        Me.tblordnerstrukturorginal1.HeaderText = "tblordnerstrukturorginal1"
        Me.tblordnerstrukturorginal1.Name = "tblordnerstrukturorginal1"
        Me.tblordnerstrukturorginal1.Width = 145
        '
        'XpwIdColumnOne
        '
        Me.XpwIdColumnOne.HeaderText = "tblxpwid1"
        Me.XpwIdColumnOne.Name = "tblxpwid1"
        Me.XpwIdColumnOne.Width = 76
        '
        'tblanzeigen1
        '
        Me.tblanzeigen1.HeaderText = "tblanzeigen1"
        Me.tblanzeigen1.Name = "tblanzeigen1"
        Me.tblanzeigen1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tblanzeigen1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.tblanzeigen1.Width = 92
        '
        'tblbearbeiten1
        '
        Me.tblbearbeiten1.HeaderText = "tblbearbeiten1"
        Me.tblbearbeiten1.Name = "tblbearbeiten1"
        Me.tblbearbeiten1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tblbearbeiten1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.tblbearbeiten1.Width = 99
        '
        'tblloeschen1
        '
        Me.tblloeschen1.HeaderText = "tblloeschen1"
        Me.tblloeschen1.Name = "tblloeschen1"
        Me.tblloeschen1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tblloeschen1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.tblloeschen1.Width = 92
        '
        'tblichbins
        '
        Me.tblichbins.HeaderText = "tblichbins"
        Me.tblichbins.Name = "tblichbins"
        Me.tblichbins.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tblichbins.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.tblichbins.Width = 76
        '
        'tblanzgruppe
        '
        Me.tblanzgruppe.HeaderText = "tblanzgruppe"
        Me.tblanzgruppe.Name = "tblanzgruppe"
        Me.tblanzgruppe.Width = 93
        '
        'tblbearbgruppe
        '
        Me.tblbearbgruppe.HeaderText = "tblbearbgruppe"
        Me.tblbearbgruppe.Name = "tblbearbgruppe"
        Me.tblbearbgruppe.Width = 103
        '
        'tblloegruppe
        '
        Me.tblloegruppe.HeaderText = "tblloegruppe"
        Me.tblloegruppe.Name = "tblloegruppe"
        Me.tblloegruppe.Width = 90
        '
        'tbltreekey
        '
        Me.tbltreekey.HeaderText = "tbltreekey"
        Me.tbltreekey.Name = "tbltreekey"
        '
        'CompareFileColumnOne
        '
        Me.CompareFileColumnOne.HeaderText = "tbl1vgldatei"
        Me.CompareFileColumnOne.Name = "tbl1vgldatei"
        '
        'tbl1bildid
        '
        Me.tbl1bildid.HeaderText = "tbl1bildid"
        Me.tbl1bildid.Name = "tbl1bildid"
        '
        'tblhash
        '
        Me.tblhash.HeaderText = "tblhash"
        Me.tblhash.Name = "tblhash"
        '
        'spalte30
        '
        Me.spalte30.HeaderText = "spalte30"
        Me.spalte30.Name = "spalte30"
        '
        'spalte31
        '
        Me.spalte31.HeaderText = "spalte31"
        Me.spalte31.Name = "spalte31"
        '
        'spalte32
        '
        Me.spalte32.HeaderText = "spalte32"
        Me.spalte32.Name = "spalte32"
        '
        'spalte33
        '
        Me.spalte33.HeaderText = "spalte33"
        Me.spalte33.Name = "spalte33"
        '
        'spalte34
        '
        Me.spalte34.HeaderText = "spalte34"
        Me.spalte34.Name = "spalte34"
        '
        'spalte35
        '
        Me.spalte35.HeaderText = "spalte35"
        Me.spalte35.Name = "spalte35"
        '
        'spalte36
        '
        Me.spalte36.HeaderText = "spalte36"
        Me.spalte36.Name = "spalte36"
        '
        'spalte37
        '
        Me.spalte37.HeaderText = "spalte37"
        Me.spalte37.Name = "spalte37"
        '
        'spalte38
        '
        Me.spalte38.HeaderText = "spalte38"
        Me.spalte38.Name = "spalte38"
        '
        'spalte39
        '
        Me.spalte39.HeaderText = "spalte39"
        Me.spalte39.Name = "spalte39"
        '
        'spalte40
        '
        Me.spalte40.HeaderText = "spalte40"
        Me.spalte40.Name = "spalte40"
        '
        'LinkFlagColumnTwo
        '
        Me.LinkFlagColumnTwo.HeaderText = "lkz2"
        Me.LinkFlagColumnTwo.Name = "lkz2"
        '
        'LinkFlagColumnThree
        '
        Me.LinkFlagColumnThree.HeaderText = "lkz3"
        Me.LinkFlagColumnThree.Name = "lkz3"
        '
        'DbField40Text
        '
        Me.DbField40Text.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DbField40Text.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbField40Text.Location = New System.Drawing.Point(761, 43)
        Me.DbField40Text.MaxLength = 20
        Me.DbField40Text.Name = "txtdbid40"
        Me.DbField40Text.Size = New System.Drawing.Size(120, 21)
        Me.DbField40Text.TabIndex = 1081
        '
        'DbField39Text
        '
        Me.DbField39Text.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DbField39Text.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbField39Text.Location = New System.Drawing.Point(761, 22)
        Me.DbField39Text.MaxLength = 20
        Me.DbField39Text.Name = "txtdbid39"
        Me.DbField39Text.Size = New System.Drawing.Size(120, 21)
        Me.DbField39Text.TabIndex = 1080
        '
        'DbField38Text
        '
        Me.DbField38Text.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DbField38Text.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbField38Text.Location = New System.Drawing.Point(761, 2)
        Me.DbField38Text.MaxLength = 20
        Me.DbField38Text.Name = "txtdbid38"
        Me.DbField38Text.Size = New System.Drawing.Size(120, 21)
        Me.DbField38Text.TabIndex = 1079
        '
        'DbField37Text
        '
        Me.DbField37Text.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DbField37Text.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbField37Text.Location = New System.Drawing.Point(635, 65)
        Me.DbField37Text.MaxLength = 20
        Me.DbField37Text.Name = "txtdbid37"
        Me.DbField37Text.Size = New System.Drawing.Size(120, 21)
        Me.DbField37Text.TabIndex = 1078
        '
        'DbField36Text
        '
        Me.DbField36Text.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DbField36Text.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbField36Text.Location = New System.Drawing.Point(635, 44)
        Me.DbField36Text.MaxLength = 20
        Me.DbField36Text.Name = "txtdbid36"
        Me.DbField36Text.Size = New System.Drawing.Size(120, 21)
        Me.DbField36Text.TabIndex = 1077
        '
        'DbField35Text
        '
        Me.DbField35Text.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DbField35Text.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbField35Text.Location = New System.Drawing.Point(635, 23)
        Me.DbField35Text.MaxLength = 20
        Me.DbField35Text.Name = "txtdbid35"
        Me.DbField35Text.Size = New System.Drawing.Size(120, 21)
        Me.DbField35Text.TabIndex = 1076
        '
        'DbField34Text
        '
        Me.DbField34Text.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DbField34Text.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbField34Text.Location = New System.Drawing.Point(635, 2)
        Me.DbField34Text.MaxLength = 20
        Me.DbField34Text.Name = "txtdbid34"
        Me.DbField34Text.Size = New System.Drawing.Size(120, 21)
        Me.DbField34Text.TabIndex = 1075
        '
        'DbField33Text
        '
        Me.DbField33Text.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DbField33Text.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbField33Text.Location = New System.Drawing.Point(509, 65)
        Me.DbField33Text.MaxLength = 20
        Me.DbField33Text.Name = "txtdbid33"
        Me.DbField33Text.Size = New System.Drawing.Size(120, 21)
        Me.DbField33Text.TabIndex = 1074
        '
        'DbField32Text
        '
        Me.DbField32Text.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DbField32Text.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbField32Text.Location = New System.Drawing.Point(509, 44)
        Me.DbField32Text.MaxLength = 20
        Me.DbField32Text.Name = "txtdbid32"
        Me.DbField32Text.Size = New System.Drawing.Size(120, 21)
        Me.DbField32Text.TabIndex = 1073
        '
        'DbField31Text
        '
        Me.DbField31Text.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DbField31Text.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbField31Text.Location = New System.Drawing.Point(509, 23)
        Me.DbField31Text.MaxLength = 20
        Me.DbField31Text.Name = "txtdbid31"
        Me.DbField31Text.Size = New System.Drawing.Size(120, 21)
        Me.DbField31Text.TabIndex = 1072
        '
        'DbIdBoxThirtyValue
        '
        Me.DbIdBoxThirtyValue.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DbIdBoxThirtyValue.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbIdBoxThirtyValue.Location = New System.Drawing.Point(509, 2)
        Me.DbIdBoxThirtyValue.MaxLength = 20
        Me.DbIdBoxThirtyValue.Name = "txtdbid30"
        Me.DbIdBoxThirtyValue.Size = New System.Drawing.Size(120, 21)
        Me.DbIdBoxThirtyValue.TabIndex = 1071
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID.Location = New System.Drawing.Point(886, 2)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(109, 21)
        Me.txtID.TabIndex = 1082
        '
        'DbColumnBox
        '
        Me.DbColumnBox.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DbColumnBox.Location = New System.Drawing.Point(886, 22)
        Me.DbColumnBox.Name = "txtdbspalte"
        Me.DbColumnBox.ReadOnly = True
        Me.DbColumnBox.ShortcutsEnabled = False
        Me.DbColumnBox.Size = New System.Drawing.Size(109, 20)
        Me.DbColumnBox.TabIndex = 1085
        '
        'txttest
        '
        Me.txttest.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txttest.Location = New System.Drawing.Point(12, 563)
        Me.txttest.Multiline = True
        Me.txttest.Name = "txttest"
        Me.txttest.ReadOnly = True
        Me.txttest.ShortcutsEnabled = False
        Me.txttest.Size = New System.Drawing.Size(1212, 186)
        Me.txttest.TabIndex = 1086
        '
        'CompareFileBox
        '
        Me.CompareFileBox.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.CompareFileBox.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompareFileBox.Location = New System.Drawing.Point(500, 367)
        Me.CompareFileBox.Name = "vgldatei"
        Me.CompareFileBox.ReadOnly = True
        Me.CompareFileBox.Size = New System.Drawing.Size(480, 20)
        Me.CompareFileBox.TabIndex = 1087
        '
        'Timer2
        '
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(1027, 60)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1088
        Me.Button1.Text = "VELTELOR Timer"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(1027, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 1089
        Me.Button2.Text = "JPLPDF"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtdateiende
        '
        Me.txtdateiende.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdateiende.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdateiende.Location = New System.Drawing.Point(10, 384)
        Me.txtdateiende.Name = "txtdateiende"
        Me.txtdateiende.ReadOnly = True
        Me.txtdateiende.Size = New System.Drawing.Size(480, 20)
        Me.txtdateiende.TabIndex = 1090
        '
        'Timer3
        '
        '
        'frmimportsynchro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1484, 761)
        Me.Controls.Add(Me.txtdateiende)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CompareFileBox)
        Me.Controls.Add(Me.txttest)
        Me.Controls.Add(Me.DbColumnBox)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.DbField40Text)
        Me.Controls.Add(Me.DbField39Text)
        Me.Controls.Add(Me.DbField38Text)
        Me.Controls.Add(Me.DbField37Text)
        Me.Controls.Add(Me.DbField36Text)
        Me.Controls.Add(Me.DbField35Text)
        Me.Controls.Add(Me.DbField34Text)
        Me.Controls.Add(Me.DbField33Text)
        Me.Controls.Add(Me.DbField32Text)
        Me.Controls.Add(Me.DbField31Text)
        Me.Controls.Add(Me.DbIdBoxThirtyValue)
        Me.Controls.Add(Me.ArchiveGrid)
        Me.Controls.Add(Me.txtorgdatei)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.txtfilenurname)
        Me.Controls.Add(Me.txtaufbauanleitung)
        Me.Controls.Add(Me.txtdateiart)
        Me.Controls.Add(Me.ImagePathBox)
        Me.Controls.Add(Me.DocumentGrid)
        Me.Controls.Add(Me.SourceGridTwo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "frmimportsynchro"
        Me.Text = "frmimportsynchro"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CType(Me.SourceGridTwo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DocumentGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArchiveGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
