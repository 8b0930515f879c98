<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmordnerstrukturneuTV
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmordnerstrukturneuTV))
        Me.SplitContainer7 = New System.Windows.Forms.SplitContainer()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainer8 = New System.Windows.Forms.SplitContainer()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txttreffer1 = New System.Windows.Forms.TextBox()
        Me.txttreffer = New System.Windows.Forms.TextBox()
        Me.txtcell1 = New System.Windows.Forms.TextBox()
        Me.btnzeilenachunten = New System.Windows.Forms.Button()
        Me.btnzeilenachoben = New System.Windows.Forms.Button()
        Me.cbebene = New System.Windows.Forms.CheckBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtstruktur = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtcell = New System.Windows.Forms.TextBox()
        Me.txtmaxnummer = New System.Windows.Forms.TextBox()
        Me.txtebene = New System.Windows.Forms.TextBox()
        Me.txttreekey = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.txtfunktion = New System.Windows.Forms.TextBox()
        Me.btnloereg = New System.Windows.Forms.Button()
        Me.cmdlöschen = New System.Windows.Forms.Button()
        Me.btnnreg = New System.Windows.Forms.Button()
        Me.cmdschließen = New System.Windows.Forms.Button()
        Me.txtmodus = New System.Windows.Forms.TextBox()
        Me.cmdspeichern = New System.Windows.Forms.Button()
        Me.cmdändern = New System.Windows.Forms.Button()
        Me.txtneuerregister = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtstdmenue = New System.Windows.Forms.TextBox()
        Me.DGVForm3 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2spalte5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2spalte6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVForm2 = New System.Windows.Forms.DataGridView()
        Me.tbl2spalte1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2spalte2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2spalte3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbl2spalte4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ylennodes = New System.Windows.Forms.TextBox()
        Me.DGVForm1 = New System.Windows.Forms.DataGridView()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.OK = New System.Windows.Forms.Button()
        Me.txtid = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer7.Panel1.SuspendLayout()
        Me.SplitContainer7.Panel2.SuspendLayout()
        Me.SplitContainer7.SuspendLayout()
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer8.Panel1.SuspendLayout()
        Me.SplitContainer8.Panel2.SuspendLayout()
        Me.SplitContainer8.SuspendLayout()
        CType(Me.DGVForm3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVForm2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVForm1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer7
        '
        Me.SplitContainer7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer7.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer7.Name = "SplitContainer7"
        '
        'SplitContainer7.Panel1
        '
        Me.SplitContainer7.Panel1.Controls.Add(Me.TreeView1)
        '
        'SplitContainer7.Panel2
        '
        Me.SplitContainer7.Panel2.Controls.Add(Me.SplitContainer8)
        Me.SplitContainer7.Size = New System.Drawing.Size(1588, 627)
        Me.SplitContainer7.SplitterDistance = 579
        Me.SplitContainer7.TabIndex = 2
        '
        'TreeView1
        '
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.HideSelection = False
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.LabelEdit = True
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Size = New System.Drawing.Size(575, 623)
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
        Me.SplitContainer8.Panel1.Controls.Add(Me.Button3)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txttreffer1)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txttreffer)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txtcell1)
        Me.SplitContainer8.Panel1.Controls.Add(Me.btnzeilenachunten)
        Me.SplitContainer8.Panel1.Controls.Add(Me.btnzeilenachoben)
        Me.SplitContainer8.Panel1.Controls.Add(Me.cbebene)
        Me.SplitContainer8.Panel1.Controls.Add(Me.Label53)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txtstruktur)
        Me.SplitContainer8.Panel1.Controls.Add(Me.Button2)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txtcell)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txtmaxnummer)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txtebene)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txttreekey)
        Me.SplitContainer8.Panel1.Controls.Add(Me.Button1)
        Me.SplitContainer8.Panel1.Controls.Add(Me.TextBox1)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txtfunktion)
        Me.SplitContainer8.Panel1.Controls.Add(Me.btnloereg)
        Me.SplitContainer8.Panel1.Controls.Add(Me.cmdlöschen)
        Me.SplitContainer8.Panel1.Controls.Add(Me.btnnreg)
        Me.SplitContainer8.Panel1.Controls.Add(Me.cmdschließen)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txtmodus)
        Me.SplitContainer8.Panel1.Controls.Add(Me.cmdspeichern)
        Me.SplitContainer8.Panel1.Controls.Add(Me.cmdändern)
        Me.SplitContainer8.Panel1.Controls.Add(Me.txtneuerregister)
        Me.SplitContainer8.Panel1.Controls.Add(Me.Label1)
        '
        'SplitContainer8.Panel2
        '
        Me.SplitContainer8.Panel2.Controls.Add(Me.txtstdmenue)
        Me.SplitContainer8.Panel2.Controls.Add(Me.DGVForm3)
        Me.SplitContainer8.Panel2.Controls.Add(Me.DGVForm2)
        Me.SplitContainer8.Panel2.Controls.Add(Me.ylennodes)
        Me.SplitContainer8.Panel2.Controls.Add(Me.DGVForm1)
        Me.SplitContainer8.Panel2.Controls.Add(Me.Cancel)
        Me.SplitContainer8.Panel2.Controls.Add(Me.OK)
        Me.SplitContainer8.Panel2.Controls.Add(Me.txtid)
        Me.SplitContainer8.Panel2.Controls.Add(Me.Label50)
        Me.SplitContainer8.Size = New System.Drawing.Size(1005, 627)
        Me.SplitContainer8.SplitterDistance = 142
        Me.SplitContainer8.TabIndex = 0
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(370, 44)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 1090
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txttreffer1
        '
        Me.txttreffer1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txttreffer1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttreffer1.Location = New System.Drawing.Point(646, 100)
        Me.txttreffer1.Name = "txttreffer1"
        Me.txttreffer1.Size = New System.Drawing.Size(56, 21)
        Me.txttreffer1.TabIndex = 1089
        '
        'txttreffer
        '
        Me.txttreffer.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txttreffer.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttreffer.Location = New System.Drawing.Point(579, 95)
        Me.txttreffer.Name = "txttreffer"
        Me.txttreffer.Size = New System.Drawing.Size(56, 21)
        Me.txttreffer.TabIndex = 1088
        '
        'txtcell1
        '
        Me.txtcell1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtcell1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcell1.Location = New System.Drawing.Point(647, 72)
        Me.txtcell1.Name = "txtcell1"
        Me.txtcell1.Size = New System.Drawing.Size(56, 21)
        Me.txtcell1.TabIndex = 1087
        '
        'btnzeilenachunten
        '
        Me.btnzeilenachunten.Image = CType(resources.GetObject("btnzeilenachunten.Image"), System.Drawing.Image)
        Me.btnzeilenachunten.Location = New System.Drawing.Point(408, 12)
        Me.btnzeilenachunten.Name = "btnzeilenachunten"
        Me.btnzeilenachunten.Size = New System.Drawing.Size(30, 30)
        Me.btnzeilenachunten.TabIndex = 1086
        Me.btnzeilenachunten.UseVisualStyleBackColor = True
        '
        'btnzeilenachoben
        '
        Me.btnzeilenachoben.Image = CType(resources.GetObject("btnzeilenachoben.Image"), System.Drawing.Image)
        Me.btnzeilenachoben.Location = New System.Drawing.Point(373, 13)
        Me.btnzeilenachoben.Name = "btnzeilenachoben"
        Me.btnzeilenachoben.Size = New System.Drawing.Size(30, 30)
        Me.btnzeilenachoben.TabIndex = 1085
        Me.btnzeilenachoben.UseVisualStyleBackColor = True
        '
        'cbebene
        '
        Me.cbebene.AutoSize = True
        Me.cbebene.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbebene.Location = New System.Drawing.Point(306, 13)
        Me.cbebene.Name = "cbebene"
        Me.cbebene.Size = New System.Drawing.Size(15, 14)
        Me.cbebene.TabIndex = 1076
        Me.cbebene.UseVisualStyleBackColor = True
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(151, 13)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(123, 14)
        Me.Label53.TabIndex = 1075
        Me.Label53.Text = "1-Ebene darunter"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtstruktur
        '
        Me.txtstruktur.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtstruktur.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstruktur.Location = New System.Drawing.Point(533, 68)
        Me.txtstruktur.Name = "txtstruktur"
        Me.txtstruktur.Size = New System.Drawing.Size(102, 21)
        Me.txtstruktur.TabIndex = 1074
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(271, 33)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 1073
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtcell
        '
        Me.txtcell.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtcell.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcell.Location = New System.Drawing.Point(646, 47)
        Me.txtcell.Name = "txtcell"
        Me.txtcell.Size = New System.Drawing.Size(56, 21)
        Me.txtcell.TabIndex = 1072
        '
        'txtmaxnummer
        '
        Me.txtmaxnummer.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtmaxnummer.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmaxnummer.Location = New System.Drawing.Point(645, 23)
        Me.txtmaxnummer.Name = "txtmaxnummer"
        Me.txtmaxnummer.Size = New System.Drawing.Size(56, 21)
        Me.txtmaxnummer.TabIndex = 1071
        '
        'txtebene
        '
        Me.txtebene.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtebene.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtebene.Location = New System.Drawing.Point(576, 21)
        Me.txtebene.Name = "txtebene"
        Me.txtebene.Size = New System.Drawing.Size(61, 21)
        Me.txtebene.TabIndex = 1070
        '
        'txttreekey
        '
        Me.txttreekey.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txttreekey.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttreekey.Location = New System.Drawing.Point(578, 44)
        Me.txttreekey.Name = "txttreekey"
        Me.txttreekey.Size = New System.Drawing.Size(56, 21)
        Me.txttreekey.TabIndex = 1065
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(757, 71)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(40, 21)
        Me.Button1.TabIndex = 1069
        Me.Button1.Text = "..."
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(17, 98)
        Me.TextBox1.MaxLength = 254
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(497, 21)
        Me.TextBox1.TabIndex = 1068
        Me.TextBox1.Text = "2"
        Me.TextBox1.Visible = False
        '
        'txtfunktion
        '
        Me.txtfunktion.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtfunktion.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfunktion.Location = New System.Drawing.Point(918, 96)
        Me.txtfunktion.Name = "txtfunktion"
        Me.txtfunktion.Size = New System.Drawing.Size(76, 21)
        Me.txtfunktion.TabIndex = 1067
        Me.txtfunktion.Visible = False
        '
        'btnloereg
        '
        Me.btnloereg.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnloereg.Location = New System.Drawing.Point(713, 19)
        Me.btnloereg.Name = "btnloereg"
        Me.btnloereg.Size = New System.Drawing.Size(195, 30)
        Me.btnloereg.TabIndex = 1066
        Me.btnloereg.Text = "Register löschen"
        '
        'cmdlöschen
        '
        Me.cmdlöschen.Image = CType(resources.GetObject("cmdlöschen.Image"), System.Drawing.Image)
        Me.cmdlöschen.Location = New System.Drawing.Point(105, 5)
        Me.cmdlöschen.Name = "cmdlöschen"
        Me.cmdlöschen.Size = New System.Drawing.Size(30, 30)
        Me.cmdlöschen.TabIndex = 1065
        Me.ToolTip1.SetToolTip(Me.cmdlöschen, "Schließen")
        Me.cmdlöschen.UseVisualStyleBackColor = True
        Me.cmdlöschen.Visible = False
        '
        'btnnreg
        '
        Me.btnnreg.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnnreg.Location = New System.Drawing.Point(511, 20)
        Me.btnnreg.Name = "btnnreg"
        Me.btnnreg.Size = New System.Drawing.Size(195, 30)
        Me.btnnreg.TabIndex = 1063
        Me.btnnreg.Text = "Neuen Register anlegen"
        '
        'cmdschließen
        '
        Me.cmdschließen.Image = CType(resources.GetObject("cmdschließen.Image"), System.Drawing.Image)
        Me.cmdschließen.Location = New System.Drawing.Point(76, 5)
        Me.cmdschließen.Name = "cmdschließen"
        Me.cmdschließen.Size = New System.Drawing.Size(30, 30)
        Me.cmdschließen.TabIndex = 1064
        Me.ToolTip1.SetToolTip(Me.cmdschließen, "Schließen")
        Me.cmdschließen.UseVisualStyleBackColor = True
        '
        'txtmodus
        '
        Me.txtmodus.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtmodus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmodus.Location = New System.Drawing.Point(918, 72)
        Me.txtmodus.Name = "txtmodus"
        Me.txtmodus.Size = New System.Drawing.Size(76, 21)
        Me.txtmodus.TabIndex = 1063
        Me.txtmodus.Visible = False
        '
        'cmdspeichern
        '
        Me.cmdspeichern.Image = CType(resources.GetObject("cmdspeichern.Image"), System.Drawing.Image)
        Me.cmdspeichern.Location = New System.Drawing.Point(16, 5)
        Me.cmdspeichern.Name = "cmdspeichern"
        Me.cmdspeichern.Size = New System.Drawing.Size(30, 30)
        Me.cmdspeichern.TabIndex = 1063
        Me.cmdspeichern.UseVisualStyleBackColor = True
        '
        'cmdändern
        '
        Me.cmdändern.Image = CType(resources.GetObject("cmdändern.Image"), System.Drawing.Image)
        Me.cmdändern.Location = New System.Drawing.Point(46, 5)
        Me.cmdändern.Name = "cmdändern"
        Me.cmdändern.Size = New System.Drawing.Size(30, 30)
        Me.cmdändern.TabIndex = 1062
        Me.cmdändern.UseVisualStyleBackColor = True
        '
        'txtneuerregister
        '
        Me.txtneuerregister.BackColor = System.Drawing.SystemColors.Control
        Me.txtneuerregister.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtneuerregister.Location = New System.Drawing.Point(16, 71)
        Me.txtneuerregister.MaxLength = 254
        Me.txtneuerregister.Name = "txtneuerregister"
        Me.txtneuerregister.Size = New System.Drawing.Size(497, 21)
        Me.txtneuerregister.TabIndex = 1060
        Me.txtneuerregister.Text = "1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(234, 13)
        Me.Label1.TabIndex = 1061
        Me.Label1.Text = "Neues Register anlegen (Stammdaten):"
        '
        'txtstdmenue
        '
        Me.txtstdmenue.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtstdmenue.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstdmenue.Location = New System.Drawing.Point(9, 14)
        Me.txtstdmenue.Multiline = True
        Me.txtstdmenue.Name = "txtstdmenue"
        Me.txtstdmenue.Size = New System.Drawing.Size(459, 405)
        Me.txtstdmenue.TabIndex = 1077
        Me.txtstdmenue.Visible = False
        '
        'DGVForm3
        '
        Me.DGVForm3.AllowUserToAddRows = False
        Me.DGVForm3.AllowUserToDeleteRows = False
        Me.DGVForm3.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCellsExceptHeader
        Me.DGVForm3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVForm3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.tbl2spalte5, Me.tbl2spalte6})
        Me.DGVForm3.Location = New System.Drawing.Point(6, 4)
        Me.DGVForm3.Name = "DGVForm3"
        Me.DGVForm3.ReadOnly = True
        Me.DGVForm3.Size = New System.Drawing.Size(481, 700)
        Me.DGVForm3.TabIndex = 1065
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "tbl2spalte1"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 5
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "tbl2spalte2"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 5
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "tbl2spalte3"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 5
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "tbl2spalte4"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 5
        '
        'tbl2spalte5
        '
        Me.tbl2spalte5.HeaderText = "tbl2spalte5"
        Me.tbl2spalte5.Name = "tbl2spalte5"
        Me.tbl2spalte5.ReadOnly = True
        Me.tbl2spalte5.Width = 5
        '
        'tbl2spalte6
        '
        Me.tbl2spalte6.HeaderText = "tbl2spalte6"
        Me.tbl2spalte6.Name = "tbl2spalte6"
        Me.tbl2spalte6.ReadOnly = True
        Me.tbl2spalte6.Width = 5
        '
        'DGVForm2
        '
        Me.DGVForm2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVForm2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tbl2spalte1, Me.tbl2spalte2, Me.tbl2spalte3, Me.tbl2spalte4})
        Me.DGVForm2.Location = New System.Drawing.Point(178, 145)
        Me.DGVForm2.Name = "DGVForm2"
        Me.DGVForm2.ReadOnly = True
        Me.DGVForm2.Size = New System.Drawing.Size(334, 75)
        Me.DGVForm2.TabIndex = 1064
        Me.DGVForm2.Visible = False
        '
        'tbl2spalte1
        '
        Me.tbl2spalte1.HeaderText = "Nummer"
        Me.tbl2spalte1.Name = "tbl2spalte1"
        Me.tbl2spalte1.ReadOnly = True
        '
        'tbl2spalte2
        '
        Me.tbl2spalte2.HeaderText = "Reihenfolge"
        Me.tbl2spalte2.Name = "tbl2spalte2"
        Me.tbl2spalte2.ReadOnly = True
        '
        'tbl2spalte3
        '
        Me.tbl2spalte3.HeaderText = "Name"
        Me.tbl2spalte3.Name = "tbl2spalte3"
        Me.tbl2spalte3.ReadOnly = True
        '
        'tbl2spalte4
        '
        Me.tbl2spalte4.HeaderText = "Pfad"
        Me.tbl2spalte4.Name = "tbl2spalte4"
        Me.tbl2spalte4.ReadOnly = True
        '
        'ylennodes
        '
        Me.ylennodes.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ylennodes.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ylennodes.Location = New System.Drawing.Point(649, 70)
        Me.ylennodes.Name = "ylennodes"
        Me.ylennodes.Size = New System.Drawing.Size(76, 21)
        Me.ylennodes.TabIndex = 1042
        Me.ylennodes.Visible = False
        '
        'DGVForm1
        '
        Me.DGVForm1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVForm1.Location = New System.Drawing.Point(11, 119)
        Me.DGVForm1.Name = "DGVForm1"
        Me.DGVForm1.Size = New System.Drawing.Size(868, 150)
        Me.DGVForm1.TabIndex = 1062
        Me.DGVForm1.Visible = False
        '
        'Cancel
        '
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.Location = New System.Drawing.Point(259, 80)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(105, 30)
        Me.Cancel.TabIndex = 1061
        Me.Cancel.Text = "&Abbrechen"
        '
        'OK
        '
        Me.OK.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK.Location = New System.Drawing.Point(14, 80)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(105, 30)
        Me.OK.TabIndex = 1060
        Me.OK.Text = "&OK"
        '
        'txtid
        '
        Me.txtid.BackColor = System.Drawing.SystemColors.Control
        Me.txtid.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtid.Location = New System.Drawing.Point(16, 34)
        Me.txtid.MaxLength = 254
        Me.txtid.Name = "txtid"
        Me.txtid.Size = New System.Drawing.Size(727, 21)
        Me.txtid.TabIndex = 1058
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(16, 10)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(111, 13)
        Me.Label50.TabIndex = 1059
        Me.Label50.Text = "Neue Zuordnung :"
        '
        'frmordnerstrukturneuTV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1588, 627)
        Me.Controls.Add(Me.SplitContainer7)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmordnerstrukturneuTV"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmordnerstrukturneuTV"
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
        CType(Me.DGVForm3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVForm2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVForm1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer7 As System.Windows.Forms.SplitContainer
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents SplitContainer8 As System.Windows.Forms.SplitContainer
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents txtid As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents ylennodes As System.Windows.Forms.TextBox
    Friend WithEvents DGVForm1 As System.Windows.Forms.DataGridView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents txtneuerregister As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdändern As System.Windows.Forms.Button
    Friend WithEvents cmdspeichern As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtmodus As System.Windows.Forms.TextBox
    Friend WithEvents cmdschließen As System.Windows.Forms.Button
    Friend WithEvents btnnreg As System.Windows.Forms.Button
    Friend WithEvents cmdlöschen As System.Windows.Forms.Button
    Friend WithEvents btnloereg As System.Windows.Forms.Button
    Friend WithEvents txtfunktion As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DGVForm2 As System.Windows.Forms.DataGridView
    Friend WithEvents tbl2spalte1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbl2spalte2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbl2spalte3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbl2spalte4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txttreekey As System.Windows.Forms.TextBox
    Friend WithEvents txtebene As System.Windows.Forms.TextBox
    Friend WithEvents DGVForm3 As System.Windows.Forms.DataGridView
    Friend WithEvents txtmaxnummer As System.Windows.Forms.TextBox
    Friend WithEvents txtcell As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtstruktur As System.Windows.Forms.TextBox
    Friend WithEvents cbebene As System.Windows.Forms.CheckBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txtstdmenue As System.Windows.Forms.TextBox
    Friend WithEvents btnzeilenachunten As System.Windows.Forms.Button
    Friend WithEvents btnzeilenachoben As System.Windows.Forms.Button
    Friend WithEvents txtcell1 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbl2spalte5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbl2spalte6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txttreffer As System.Windows.Forms.TextBox
    Friend WithEvents txttreffer1 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
