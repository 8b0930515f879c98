<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dokugruppe
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dokugruppe))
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
        Me.cmdkopieren = New System.Windows.Forms.Button()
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
        Me.txtid_1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtspalte5 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtspalte2 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtspalte1 = New System.Windows.Forms.TextBox()
        Me.lblIdentnumme = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.txtmrechte = New System.Windows.Forms.TextBox()
        Me.txtModus = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtspalte3 = New System.Windows.Forms.TextBox()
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
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 839)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1484, 22)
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
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(1169, 17)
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
        Me.SplitContainer1.Size = New System.Drawing.Size(1484, 839)
        Me.SplitContainer1.SplitterDistance = 57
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
        Me.SplitContainer3.Panel1.Controls.Add(Me.cmdzeigen)
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnvorwaerts)
        Me.SplitContainer3.Panel1.Controls.Add(Me.cmdschließen)
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnrueckwaerts)
        Me.SplitContainer3.Panel1.Controls.Add(Me.cmdändern)
        Me.SplitContainer3.Panel1.Controls.Add(Me.cmdspeichern)
        Me.SplitContainer3.Panel1.Controls.Add(Me.cmdkopieren)
        Me.SplitContainer3.Panel1.Controls.Add(Me.cmdlöschen)
        Me.SplitContainer3.Panel1.Controls.Add(Me.cmdneu)
        Me.SplitContainer3.Panel1.Controls.Add(Me.txtModus)
        Me.SplitContainer3.Panel1.Controls.Add(Me.txtmrechte)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.lblInfo)
        Me.SplitContainer3.Size = New System.Drawing.Size(1484, 57)
        Me.SplitContainer3.SplitterDistance = 641
        Me.SplitContainer3.TabIndex = 0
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1480, 774)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.SplitContainer2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1472, 748)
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
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtdatensätze1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label98)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.DGVForm1)
        Me.SplitContainer2.Size = New System.Drawing.Size(1466, 742)
        Me.SplitContainer2.SplitterDistance = 49
        Me.SplitContainer2.TabIndex = 0
        '
        'txtdatensätze1
        '
        Me.txtdatensätze1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdatensätze1.Location = New System.Drawing.Point(1315, 6)
        Me.txtdatensätze1.Name = "txtdatensätze1"
        Me.txtdatensätze1.ReadOnly = True
        Me.txtdatensätze1.Size = New System.Drawing.Size(70, 21)
        Me.txtdatensätze1.TabIndex = 1038
        Me.txtdatensätze1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(1155, 10)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(122, 13)
        Me.Label98.TabIndex = 1039
        Me.Label98.Text = "Anzahl Datensätze :"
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
        Me.DGVForm1.Size = New System.Drawing.Size(1462, 685)
        Me.DGVForm1.TabIndex = 5
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.txtspalte3)
        Me.TabPage2.Controls.Add(Me.txtid_1)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.txtspalte5)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.txtspalte2)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.txtspalte1)
        Me.TabPage2.Controls.Add(Me.lblIdentnumme)
        Me.TabPage2.Controls.Add(Me.txtID)
        Me.TabPage2.Controls.Add(Me.ComboBox3)
        Me.TabPage2.Controls.Add(Me.ComboBox4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1472, 748)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Allgemein"
        '
        'txtid_1
        '
        Me.txtid_1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtid_1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtid_1.Location = New System.Drawing.Point(442, 87)
        Me.txtid_1.MaxLength = 10
        Me.txtid_1.Name = "txtid_1"
        Me.txtid_1.Size = New System.Drawing.Size(76, 21)
        Me.txtid_1.TabIndex = 1060
        Me.txtid_1.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(10, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 13)
        Me.Label4.TabIndex = 340
        Me.Label4.Text = "DB-Feld(KEY)"
        '
        'txtspalte5
        '
        Me.txtspalte5.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte5.Location = New System.Drawing.Point(125, 87)
        Me.txtspalte5.MaxLength = 30
        Me.txtspalte5.Name = "txtspalte5"
        Me.txtspalte5.Size = New System.Drawing.Size(270, 21)
        Me.txtspalte5.TabIndex = 336
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 339
        Me.Label2.Text = "Bereich"
        '
        'txtspalte2
        '
        Me.txtspalte2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte2.Location = New System.Drawing.Point(125, 60)
        Me.txtspalte2.MaxLength = 30
        Me.txtspalte2.Name = "txtspalte2"
        Me.txtspalte2.Size = New System.Drawing.Size(270, 21)
        Me.txtspalte2.TabIndex = 334
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 338
        Me.Label1.Text = "Beschreibung"
        '
        'txtspalte1
        '
        Me.txtspalte1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte1.Location = New System.Drawing.Point(125, 33)
        Me.txtspalte1.MaxLength = 254
        Me.txtspalte1.Name = "txtspalte1"
        Me.txtspalte1.Size = New System.Drawing.Size(650, 21)
        Me.txtspalte1.TabIndex = 333
        '
        'lblIdentnumme
        '
        Me.lblIdentnumme.AutoSize = True
        Me.lblIdentnumme.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdentnumme.Location = New System.Drawing.Point(10, 9)
        Me.lblIdentnumme.Name = "lblIdentnumme"
        Me.lblIdentnumme.Size = New System.Drawing.Size(85, 13)
        Me.lblIdentnumme.TabIndex = 337
        Me.lblIdentnumme.Text = "Identnummer"
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID.Location = New System.Drawing.Point(125, 6)
        Me.txtID.MaxLength = 10
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(76, 21)
        Me.txtID.TabIndex = 332
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"Alphanumerisch", "Integer", "Decimal(2)", "Datum(TT.MM.JJJJ)"})
        Me.ComboBox3.Location = New System.Drawing.Point(125, 60)
        Me.ComboBox3.MaxDropDownItems = 16
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(289, 21)
        Me.ComboBox3.TabIndex = 335
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"Alphanumerisch", "Integer", "Decimal(2)", "Datum(TT.MM.JJJJ)"})
        Me.ComboBox4.Location = New System.Drawing.Point(125, 87)
        Me.ComboBox4.MaxDropDownItems = 16
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(289, 21)
        Me.ComboBox4.TabIndex = 341
        '
        'txtmrechte
        '
        Me.txtmrechte.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtmrechte.Location = New System.Drawing.Point(457, 37)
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
        Me.txtModus.Location = New System.Drawing.Point(457, 10)
        Me.txtModus.Name = "txtModus"
        Me.txtModus.ReadOnly = True
        Me.txtModus.Size = New System.Drawing.Size(141, 21)
        Me.txtModus.TabIndex = 46
        Me.txtModus.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(10, 117)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 1062
        Me.Label3.Text = "Sortierung"
        '
        'txtspalte3
        '
        Me.txtspalte3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte3.Location = New System.Drawing.Point(125, 114)
        Me.txtspalte3.MaxLength = 5
        Me.txtspalte3.Name = "txtspalte3"
        Me.txtspalte3.Size = New System.Drawing.Size(84, 21)
        Me.txtspalte3.TabIndex = 1061
        '
        'dokugruppe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1484, 861)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dokugruppe"
        Me.Text = "dokugruppe"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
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
        Me.TabPage2.PerformLayout()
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
    Friend WithEvents txtdatensätze1 As System.Windows.Forms.TextBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtspalte5 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtspalte2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtspalte1 As System.Windows.Forms.TextBox
    Friend WithEvents lblIdentnumme As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents txtid_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtspalte3 As System.Windows.Forms.TextBox
End Class
