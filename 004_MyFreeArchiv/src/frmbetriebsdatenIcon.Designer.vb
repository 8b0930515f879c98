<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmbetriebsdatenIcon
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmbetriebsdatenIcon))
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
        Me.DGVForm1 = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtspalte74 = New System.Windows.Forms.TextBox()
        Me.txtgesperrt = New System.Windows.Forms.TextBox()
        Me.txtans3 = New System.Windows.Forms.TextBox()
        Me.txtans2 = New System.Windows.Forms.TextBox()
        Me.txtans1 = New System.Windows.Forms.TextBox()
        Me.lblland = New System.Windows.Forms.Label()
        Me.txtlakenn = New System.Windows.Forms.TextBox()
        Me.lblstrasse = New System.Windows.Forms.Label()
        Me.lblanschrift = New System.Windows.Forms.Label()
        Me.txtmrechte = New System.Windows.Forms.TextBox()
        Me.txtModus = New System.Windows.Forms.TextBox()
        Me.txtname = New System.Windows.Forms.TextBox()
        Me.txtnort = New System.Windows.Forms.TextBox()
        Me.txtplz = New System.Windows.Forms.TextBox()
        Me.txtstr = New System.Windows.Forms.TextBox()
        Me.lblbezeichnung = New System.Windows.Forms.Label()
        Me.lblsuchwort = New System.Windows.Forms.Label()
        Me.txtid = New System.Windows.Forms.TextBox()
        Me.txtsuch12 = New System.Windows.Forms.TextBox()
        Me.lblid = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtspalte75 = New System.Windows.Forms.CheckBox()
        Me.txtlizenzlaufzeit_1 = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtspalte59 = New System.Windows.Forms.CheckBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtiban = New System.Windows.Forms.TextBox()
        Me.lblIBANNummer = New System.Windows.Forms.Label()
        Me.txtilnum = New System.Windows.Forms.TextBox()
        Me.lblILNNummer = New System.Windows.Forms.Label()
        Me.txtgesf = New System.Windows.Forms.TextBox()
        Me.lblGesellschaftsform = New System.Windows.Forms.Label()
        Me.txtustid = New System.Windows.Forms.TextBox()
        Me.lblustd = New System.Windows.Forms.Label()
        Me.txtsteunr = New System.Windows.Forms.TextBox()
        Me.lblsteuernummer = New System.Windows.Forms.Label()
        Me.txtfinlakenn = New System.Windows.Forms.TextBox()
        Me.Label1lblbunfinanzamt = New System.Windows.Forms.Label()
        Me.txtfinamt = New System.Windows.Forms.TextBox()
        Me.lblfinanzamt = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.txtspalte63 = New System.Windows.Forms.TextBox()
        Me.txtsoftwareart = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtlizenzlaufzeit = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtlizenzanzahl = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtgdatum = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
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
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.DGVForm1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 815)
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
        Me.SplitContainer1.Size = New System.Drawing.Size(1484, 815)
        Me.SplitContainer1.SplitterDistance = 65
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
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.lblInfo)
        Me.SplitContainer3.Size = New System.Drawing.Size(1484, 65)
        Me.SplitContainer3.SplitterDistance = 969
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
        Me.lblInfo.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(10, 17)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(63, 18)
        Me.lblInfo.TabIndex = 0
        Me.lblInfo.Text = "Label1"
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
        Me.TabControl1.Size = New System.Drawing.Size(1480, 742)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.SplitContainer2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1472, 716)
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
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.DGVForm1)
        Me.SplitContainer2.Size = New System.Drawing.Size(1466, 710)
        Me.SplitContainer2.SplitterDistance = 47
        Me.SplitContainer2.TabIndex = 0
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
        Me.DGVForm1.Size = New System.Drawing.Size(1462, 655)
        Me.DGVForm1.TabIndex = 5
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.txtspalte74)
        Me.TabPage2.Controls.Add(Me.txtgesperrt)
        Me.TabPage2.Controls.Add(Me.txtans3)
        Me.TabPage2.Controls.Add(Me.txtans2)
        Me.TabPage2.Controls.Add(Me.txtans1)
        Me.TabPage2.Controls.Add(Me.lblland)
        Me.TabPage2.Controls.Add(Me.txtlakenn)
        Me.TabPage2.Controls.Add(Me.lblstrasse)
        Me.TabPage2.Controls.Add(Me.lblanschrift)
        Me.TabPage2.Controls.Add(Me.txtmrechte)
        Me.TabPage2.Controls.Add(Me.txtModus)
        Me.TabPage2.Controls.Add(Me.txtname)
        Me.TabPage2.Controls.Add(Me.txtnort)
        Me.TabPage2.Controls.Add(Me.txtplz)
        Me.TabPage2.Controls.Add(Me.txtstr)
        Me.TabPage2.Controls.Add(Me.lblbezeichnung)
        Me.TabPage2.Controls.Add(Me.lblsuchwort)
        Me.TabPage2.Controls.Add(Me.txtid)
        Me.TabPage2.Controls.Add(Me.txtsuch12)
        Me.TabPage2.Controls.Add(Me.lblid)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1472, 716)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Anschrift"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(170, 225)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 505
        Me.Label1.Text = "Gruppen"
        '
        'txtspalte74
        '
        Me.txtspalte74.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte74.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte74.Location = New System.Drawing.Point(170, 247)
        Me.txtspalte74.Multiline = True
        Me.txtspalte74.Name = "txtspalte74"
        Me.txtspalte74.ReadOnly = True
        Me.txtspalte74.Size = New System.Drawing.Size(658, 236)
        Me.txtspalte74.TabIndex = 504
        Me.ToolTip1.SetToolTip(Me.txtspalte74, "Hier können zusätzlich Gruppen für die Auswahl der Dokumente angelegt werden.")
        '
        'txtgesperrt
        '
        Me.txtgesperrt.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtgesperrt.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtgesperrt.Location = New System.Drawing.Point(890, 58)
        Me.txtgesperrt.MaxLength = 50
        Me.txtgesperrt.Name = "txtgesperrt"
        Me.txtgesperrt.ReadOnly = True
        Me.txtgesperrt.Size = New System.Drawing.Size(80, 20)
        Me.txtgesperrt.TabIndex = 254
        Me.txtgesperrt.Visible = False
        '
        'txtans3
        '
        Me.txtans3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtans3.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtans3.Location = New System.Drawing.Point(170, 130)
        Me.txtans3.MaxLength = 100
        Me.txtans3.Name = "txtans3"
        Me.txtans3.ReadOnly = True
        Me.txtans3.Size = New System.Drawing.Size(450, 20)
        Me.txtans3.TabIndex = 251
        '
        'txtans2
        '
        Me.txtans2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtans2.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtans2.Location = New System.Drawing.Point(170, 105)
        Me.txtans2.MaxLength = 100
        Me.txtans2.Name = "txtans2"
        Me.txtans2.ReadOnly = True
        Me.txtans2.Size = New System.Drawing.Size(450, 20)
        Me.txtans2.TabIndex = 250
        '
        'txtans1
        '
        Me.txtans1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtans1.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtans1.Location = New System.Drawing.Point(170, 80)
        Me.txtans1.MaxLength = 100
        Me.txtans1.Name = "txtans1"
        Me.txtans1.ReadOnly = True
        Me.txtans1.Size = New System.Drawing.Size(450, 20)
        Me.txtans1.TabIndex = 249
        '
        'lblland
        '
        Me.lblland.AutoSize = True
        Me.lblland.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblland.Location = New System.Drawing.Point(5, 185)
        Me.lblland.Name = "lblland"
        Me.lblland.Size = New System.Drawing.Size(83, 13)
        Me.lblland.TabIndex = 248
        Me.lblland.Text = "Land/PLZ/Ort"
        '
        'txtlakenn
        '
        Me.txtlakenn.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtlakenn.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlakenn.Location = New System.Drawing.Point(170, 181)
        Me.txtlakenn.MaxLength = 50
        Me.txtlakenn.Name = "txtlakenn"
        Me.txtlakenn.ReadOnly = True
        Me.txtlakenn.Size = New System.Drawing.Size(80, 20)
        Me.txtlakenn.TabIndex = 247
        '
        'lblstrasse
        '
        Me.lblstrasse.AutoSize = True
        Me.lblstrasse.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstrasse.Location = New System.Drawing.Point(5, 160)
        Me.lblstrasse.Name = "lblstrasse"
        Me.lblstrasse.Size = New System.Drawing.Size(50, 13)
        Me.lblstrasse.TabIndex = 246
        Me.lblstrasse.Text = "Strasse"
        '
        'lblanschrift
        '
        Me.lblanschrift.AutoSize = True
        Me.lblanschrift.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblanschrift.Location = New System.Drawing.Point(5, 84)
        Me.lblanschrift.Name = "lblanschrift"
        Me.lblanschrift.Size = New System.Drawing.Size(57, 13)
        Me.lblanschrift.TabIndex = 245
        Me.lblanschrift.Text = "Anschrift"
        '
        'txtmrechte
        '
        Me.txtmrechte.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtmrechte.Location = New System.Drawing.Point(611, 579)
        Me.txtmrechte.Name = "txtmrechte"
        Me.txtmrechte.ReadOnly = True
        Me.txtmrechte.ShortcutsEnabled = False
        Me.txtmrechte.Size = New System.Drawing.Size(100, 20)
        Me.txtmrechte.TabIndex = 244
        Me.txtmrechte.Visible = False
        '
        'txtModus
        '
        Me.txtModus.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtModus.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtModus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModus.Location = New System.Drawing.Point(610, 554)
        Me.txtModus.Name = "txtModus"
        Me.txtModus.ReadOnly = True
        Me.txtModus.Size = New System.Drawing.Size(141, 21)
        Me.txtModus.TabIndex = 243
        Me.txtModus.Visible = False
        '
        'txtname
        '
        Me.txtname.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtname.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtname.Location = New System.Drawing.Point(170, 45)
        Me.txtname.MaxLength = 100
        Me.txtname.Name = "txtname"
        Me.txtname.ReadOnly = True
        Me.txtname.Size = New System.Drawing.Size(450, 20)
        Me.txtname.TabIndex = 242
        '
        'txtnort
        '
        Me.txtnort.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtnort.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnort.Location = New System.Drawing.Point(334, 181)
        Me.txtnort.MaxLength = 100
        Me.txtnort.Name = "txtnort"
        Me.txtnort.ReadOnly = True
        Me.txtnort.Size = New System.Drawing.Size(589, 20)
        Me.txtnort.TabIndex = 241
        '
        'txtplz
        '
        Me.txtplz.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtplz.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtplz.Location = New System.Drawing.Point(252, 181)
        Me.txtplz.MaxLength = 50
        Me.txtplz.Name = "txtplz"
        Me.txtplz.ReadOnly = True
        Me.txtplz.Size = New System.Drawing.Size(80, 20)
        Me.txtplz.TabIndex = 240
        '
        'txtstr
        '
        Me.txtstr.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtstr.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstr.Location = New System.Drawing.Point(170, 156)
        Me.txtstr.MaxLength = 100
        Me.txtstr.Name = "txtstr"
        Me.txtstr.ReadOnly = True
        Me.txtstr.Size = New System.Drawing.Size(450, 20)
        Me.txtstr.TabIndex = 239
        '
        'lblbezeichnung
        '
        Me.lblbezeichnung.AutoSize = True
        Me.lblbezeichnung.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbezeichnung.Location = New System.Drawing.Point(5, 49)
        Me.lblbezeichnung.Name = "lblbezeichnung"
        Me.lblbezeichnung.Size = New System.Drawing.Size(79, 13)
        Me.lblbezeichnung.TabIndex = 236
        Me.lblbezeichnung.Text = "Bezeichnung"
        '
        'lblsuchwort
        '
        Me.lblsuchwort.AutoSize = True
        Me.lblsuchwort.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsuchwort.Location = New System.Drawing.Point(410, 10)
        Me.lblsuchwort.Name = "lblsuchwort"
        Me.lblsuchwort.Size = New System.Drawing.Size(60, 13)
        Me.lblsuchwort.TabIndex = 235
        Me.lblsuchwort.Text = "Suchwort"
        '
        'txtid
        '
        Me.txtid.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtid.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtid.Location = New System.Drawing.Point(170, 6)
        Me.txtid.MaxLength = 10
        Me.txtid.Name = "txtid"
        Me.txtid.ReadOnly = True
        Me.txtid.Size = New System.Drawing.Size(100, 20)
        Me.txtid.TabIndex = 237
        '
        'txtsuch12
        '
        Me.txtsuch12.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtsuch12.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsuch12.Location = New System.Drawing.Point(505, 6)
        Me.txtsuch12.MaxLength = 30
        Me.txtsuch12.Name = "txtsuch12"
        Me.txtsuch12.ReadOnly = True
        Me.txtsuch12.Size = New System.Drawing.Size(230, 20)
        Me.txtsuch12.TabIndex = 238
        '
        'lblid
        '
        Me.lblid.AutoSize = True
        Me.lblid.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblid.Location = New System.Drawing.Point(5, 10)
        Me.lblid.Name = "lblid"
        Me.lblid.Size = New System.Drawing.Size(21, 13)
        Me.lblid.TabIndex = 234
        Me.lblid.Text = "ID"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.txtspalte75)
        Me.TabPage3.Controls.Add(Me.txtlizenzlaufzeit_1)
        Me.TabPage3.Controls.Add(Me.Label54)
        Me.TabPage3.Controls.Add(Me.txtspalte59)
        Me.TabPage3.Controls.Add(Me.Label53)
        Me.TabPage3.Controls.Add(Me.txtiban)
        Me.TabPage3.Controls.Add(Me.lblIBANNummer)
        Me.TabPage3.Controls.Add(Me.txtilnum)
        Me.TabPage3.Controls.Add(Me.lblILNNummer)
        Me.TabPage3.Controls.Add(Me.txtgesf)
        Me.TabPage3.Controls.Add(Me.lblGesellschaftsform)
        Me.TabPage3.Controls.Add(Me.txtustid)
        Me.TabPage3.Controls.Add(Me.lblustd)
        Me.TabPage3.Controls.Add(Me.txtsteunr)
        Me.TabPage3.Controls.Add(Me.lblsteuernummer)
        Me.TabPage3.Controls.Add(Me.txtfinlakenn)
        Me.TabPage3.Controls.Add(Me.Label1lblbunfinanzamt)
        Me.TabPage3.Controls.Add(Me.txtfinamt)
        Me.TabPage3.Controls.Add(Me.lblfinanzamt)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1472, 716)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Finanzamt"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 250)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 13)
        Me.Label4.TabIndex = 509
        Me.Label4.Text = "Verdeckt starten"
        Me.Label4.Visible = False
        '
        'txtspalte75
        '
        Me.txtspalte75.AutoSize = True
        Me.txtspalte75.Location = New System.Drawing.Point(241, 249)
        Me.txtspalte75.Name = "txtspalte75"
        Me.txtspalte75.Size = New System.Drawing.Size(15, 14)
        Me.txtspalte75.TabIndex = 508
        Me.txtspalte75.UseVisualStyleBackColor = True
        Me.txtspalte75.Visible = False
        '
        'txtlizenzlaufzeit_1
        '
        Me.txtlizenzlaufzeit_1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtlizenzlaufzeit_1.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlizenzlaufzeit_1.Location = New System.Drawing.Point(241, 201)
        Me.txtlizenzlaufzeit_1.Name = "txtlizenzlaufzeit_1"
        Me.txtlizenzlaufzeit_1.ReadOnly = True
        Me.txtlizenzlaufzeit_1.Size = New System.Drawing.Size(115, 20)
        Me.txtlizenzlaufzeit_1.TabIndex = 506
        Me.txtlizenzlaufzeit_1.Visible = False
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(5, 205)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(103, 13)
        Me.Label54.TabIndex = 505
        Me.Label54.Text = "Lizenzlaufzeit bis"
        Me.Label54.Visible = False
        '
        'txtspalte59
        '
        Me.txtspalte59.AutoSize = True
        Me.txtspalte59.Location = New System.Drawing.Point(241, 228)
        Me.txtspalte59.Name = "txtspalte59"
        Me.txtspalte59.Size = New System.Drawing.Size(15, 14)
        Me.txtspalte59.TabIndex = 504
        Me.txtspalte59.UseVisualStyleBackColor = True
        Me.txtspalte59.Visible = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(5, 229)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(137, 13)
        Me.Label53.TabIndex = 503
        Me.Label53.Text = "MyFreeArchivInfo Stop"
        Me.Label53.Visible = False
        '
        'txtiban
        '
        Me.txtiban.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtiban.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtiban.Location = New System.Drawing.Point(241, 175)
        Me.txtiban.MaxLength = 100
        Me.txtiban.Name = "txtiban"
        Me.txtiban.ReadOnly = True
        Me.txtiban.Size = New System.Drawing.Size(380, 20)
        Me.txtiban.TabIndex = 246
        '
        'lblIBANNummer
        '
        Me.lblIBANNummer.AutoSize = True
        Me.lblIBANNummer.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIBANNummer.Location = New System.Drawing.Point(5, 179)
        Me.lblIBANNummer.Name = "lblIBANNummer"
        Me.lblIBANNummer.Size = New System.Drawing.Size(90, 13)
        Me.lblIBANNummer.TabIndex = 245
        Me.lblIBANNummer.Text = "IBAN-Nummer"
        '
        'txtilnum
        '
        Me.txtilnum.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtilnum.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtilnum.Location = New System.Drawing.Point(241, 147)
        Me.txtilnum.MaxLength = 100
        Me.txtilnum.Name = "txtilnum"
        Me.txtilnum.ReadOnly = True
        Me.txtilnum.Size = New System.Drawing.Size(380, 20)
        Me.txtilnum.TabIndex = 244
        '
        'lblILNNummer
        '
        Me.lblILNNummer.AutoSize = True
        Me.lblILNNummer.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblILNNummer.Location = New System.Drawing.Point(5, 151)
        Me.lblILNNummer.Name = "lblILNNummer"
        Me.lblILNNummer.Size = New System.Drawing.Size(80, 13)
        Me.lblILNNummer.TabIndex = 243
        Me.lblILNNummer.Text = "ILN-Nummer"
        '
        'txtgesf
        '
        Me.txtgesf.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtgesf.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtgesf.Location = New System.Drawing.Point(241, 119)
        Me.txtgesf.MaxLength = 100
        Me.txtgesf.Name = "txtgesf"
        Me.txtgesf.ReadOnly = True
        Me.txtgesf.Size = New System.Drawing.Size(380, 20)
        Me.txtgesf.TabIndex = 242
        '
        'lblGesellschaftsform
        '
        Me.lblGesellschaftsform.AutoSize = True
        Me.lblGesellschaftsform.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGesellschaftsform.Location = New System.Drawing.Point(5, 123)
        Me.lblGesellschaftsform.Name = "lblGesellschaftsform"
        Me.lblGesellschaftsform.Size = New System.Drawing.Size(145, 13)
        Me.lblGesellschaftsform.TabIndex = 241
        Me.lblGesellschaftsform.Text = "Gesellschaftsform         "
        '
        'txtustid
        '
        Me.txtustid.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtustid.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtustid.Location = New System.Drawing.Point(241, 91)
        Me.txtustid.MaxLength = 100
        Me.txtustid.Name = "txtustid"
        Me.txtustid.ReadOnly = True
        Me.txtustid.Size = New System.Drawing.Size(380, 20)
        Me.txtustid.TabIndex = 240
        '
        'lblustd
        '
        Me.lblustd.AutoSize = True
        Me.lblustd.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblustd.Location = New System.Drawing.Point(5, 95)
        Me.lblustd.Name = "lblustd"
        Me.lblustd.Size = New System.Drawing.Size(64, 13)
        Me.lblustd.TabIndex = 239
        Me.lblustd.Text = "USt-ID-Nr"
        '
        'txtsteunr
        '
        Me.txtsteunr.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtsteunr.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsteunr.Location = New System.Drawing.Point(241, 63)
        Me.txtsteunr.MaxLength = 100
        Me.txtsteunr.Name = "txtsteunr"
        Me.txtsteunr.ReadOnly = True
        Me.txtsteunr.Size = New System.Drawing.Size(380, 20)
        Me.txtsteunr.TabIndex = 238
        '
        'lblsteuernummer
        '
        Me.lblsteuernummer.AutoSize = True
        Me.lblsteuernummer.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsteuernummer.Location = New System.Drawing.Point(5, 67)
        Me.lblsteuernummer.Name = "lblsteuernummer"
        Me.lblsteuernummer.Size = New System.Drawing.Size(93, 13)
        Me.lblsteuernummer.TabIndex = 237
        Me.lblsteuernummer.Text = "Steuernummer"
        '
        'txtfinlakenn
        '
        Me.txtfinlakenn.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtfinlakenn.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfinlakenn.Location = New System.Drawing.Point(241, 35)
        Me.txtfinlakenn.MaxLength = 100
        Me.txtfinlakenn.Name = "txtfinlakenn"
        Me.txtfinlakenn.ReadOnly = True
        Me.txtfinlakenn.Size = New System.Drawing.Size(380, 20)
        Me.txtfinlakenn.TabIndex = 236
        '
        'Label1lblbunfinanzamt
        '
        Me.Label1lblbunfinanzamt.AutoSize = True
        Me.Label1lblbunfinanzamt.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1lblbunfinanzamt.Location = New System.Drawing.Point(5, 39)
        Me.Label1lblbunfinanzamt.Name = "Label1lblbunfinanzamt"
        Me.Label1lblbunfinanzamt.Size = New System.Drawing.Size(172, 13)
        Me.Label1lblbunfinanzamt.TabIndex = 235
        Me.Label1lblbunfinanzamt.Text = "Bundesland des Finanzamtes"
        '
        'txtfinamt
        '
        Me.txtfinamt.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtfinamt.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfinamt.Location = New System.Drawing.Point(241, 7)
        Me.txtfinamt.MaxLength = 100
        Me.txtfinamt.Name = "txtfinamt"
        Me.txtfinamt.ReadOnly = True
        Me.txtfinamt.Size = New System.Drawing.Size(380, 20)
        Me.txtfinamt.TabIndex = 234
        '
        'lblfinanzamt
        '
        Me.lblfinanzamt.AutoSize = True
        Me.lblfinanzamt.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfinanzamt.Location = New System.Drawing.Point(5, 11)
        Me.lblfinanzamt.Name = "lblfinanzamt"
        Me.lblfinanzamt.Size = New System.Drawing.Size(65, 13)
        Me.lblfinanzamt.TabIndex = 233
        Me.lblfinanzamt.Text = "Finanzamt"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.txtspalte63)
        Me.TabPage4.Controls.Add(Me.txtsoftwareart)
        Me.TabPage4.Controls.Add(Me.Label33)
        Me.TabPage4.Controls.Add(Me.txtlizenzlaufzeit)
        Me.TabPage4.Controls.Add(Me.Label32)
        Me.TabPage4.Controls.Add(Me.txtlizenzanzahl)
        Me.TabPage4.Controls.Add(Me.Label30)
        Me.TabPage4.Controls.Add(Me.txtgdatum)
        Me.TabPage4.Controls.Add(Me.Label2)
        Me.TabPage4.Controls.Add(Me.ShapeContainer1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(1472, 716)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Allgemein"
        '
        'txtspalte63
        '
        Me.txtspalte63.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte63.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte63.Location = New System.Drawing.Point(629, 74)
        Me.txtspalte63.Name = "txtspalte63"
        Me.txtspalte63.ReadOnly = True
        Me.txtspalte63.Size = New System.Drawing.Size(252, 20)
        Me.txtspalte63.TabIndex = 501
        Me.txtspalte63.Visible = False
        '
        'txtsoftwareart
        '
        Me.txtsoftwareart.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtsoftwareart.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsoftwareart.Location = New System.Drawing.Point(165, 81)
        Me.txtsoftwareart.Name = "txtsoftwareart"
        Me.txtsoftwareart.ReadOnly = True
        Me.txtsoftwareart.Size = New System.Drawing.Size(329, 20)
        Me.txtsoftwareart.TabIndex = 500
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(6, 85)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(74, 13)
        Me.Label33.TabIndex = 499
        Me.Label33.Text = "Softwareart"
        '
        'txtlizenzlaufzeit
        '
        Me.txtlizenzlaufzeit.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtlizenzlaufzeit.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlizenzlaufzeit.Location = New System.Drawing.Point(165, 57)
        Me.txtlizenzlaufzeit.Name = "txtlizenzlaufzeit"
        Me.txtlizenzlaufzeit.ReadOnly = True
        Me.txtlizenzlaufzeit.Size = New System.Drawing.Size(115, 20)
        Me.txtlizenzlaufzeit.TabIndex = 498
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(6, 61)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(103, 13)
        Me.Label32.TabIndex = 497
        Me.Label32.Text = "Lizenzlaufzeit bis"
        '
        'txtlizenzanzahl
        '
        Me.txtlizenzanzahl.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtlizenzanzahl.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlizenzanzahl.Location = New System.Drawing.Point(165, 32)
        Me.txtlizenzanzahl.Name = "txtlizenzanzahl"
        Me.txtlizenzanzahl.ReadOnly = True
        Me.txtlizenzanzahl.Size = New System.Drawing.Size(115, 20)
        Me.txtlizenzanzahl.TabIndex = 496
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(6, 36)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(79, 13)
        Me.Label30.TabIndex = 495
        Me.Label30.Text = "Lizenzanzahl"
        '
        'txtgdatum
        '
        Me.txtgdatum.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtgdatum.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtgdatum.Location = New System.Drawing.Point(165, 7)
        Me.txtgdatum.Name = "txtgdatum"
        Me.txtgdatum.ReadOnly = True
        Me.txtgdatum.Size = New System.Drawing.Size(555, 20)
        Me.txtgdatum.TabIndex = 248
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 13)
        Me.Label2.TabIndex = 247
        Me.Label2.Text = "Lizenzschlüssel"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 3)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1466, 710)
        Me.ShapeContainer1.TabIndex = 494
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.LineShape1.BorderWidth = 10
        Me.LineShape1.Enabled = False
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 0
        Me.LineShape1.X2 = 1800
        Me.LineShape1.Y1 = 115
        Me.LineShape1.Y2 = 115
        '
        'frmbetriebsdatenIcon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1484, 837)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmbetriebsdatenIcon"
        Me.Text = "frmbetriebsdatenIcon"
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
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.DGVForm1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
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
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents btnvorwaerts As System.Windows.Forms.Button
    Friend WithEvents btnrueckwaerts As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents cmdzeigen As System.Windows.Forms.Button
    Friend WithEvents txtans3 As System.Windows.Forms.TextBox
    Friend WithEvents txtans2 As System.Windows.Forms.TextBox
    Friend WithEvents txtans1 As System.Windows.Forms.TextBox
    Friend WithEvents lblland As System.Windows.Forms.Label
    Friend WithEvents txtlakenn As System.Windows.Forms.TextBox
    Friend WithEvents lblstrasse As System.Windows.Forms.Label
    Friend WithEvents lblanschrift As System.Windows.Forms.Label
    Friend WithEvents txtmrechte As System.Windows.Forms.TextBox
    Friend WithEvents txtModus As System.Windows.Forms.TextBox
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents txtnort As System.Windows.Forms.TextBox
    Friend WithEvents txtplz As System.Windows.Forms.TextBox
    Friend WithEvents txtstr As System.Windows.Forms.TextBox
    Friend WithEvents lblbezeichnung As System.Windows.Forms.Label
    Friend WithEvents lblsuchwort As System.Windows.Forms.Label
    Friend WithEvents txtid As System.Windows.Forms.TextBox
    Friend WithEvents txtsuch12 As System.Windows.Forms.TextBox
    Friend WithEvents lblid As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents txtiban As System.Windows.Forms.TextBox
    Friend WithEvents lblIBANNummer As System.Windows.Forms.Label
    Friend WithEvents txtilnum As System.Windows.Forms.TextBox
    Friend WithEvents lblILNNummer As System.Windows.Forms.Label
    Friend WithEvents txtgesf As System.Windows.Forms.TextBox
    Friend WithEvents lblGesellschaftsform As System.Windows.Forms.Label
    Friend WithEvents txtustid As System.Windows.Forms.TextBox
    Friend WithEvents lblustd As System.Windows.Forms.Label
    Friend WithEvents txtsteunr As System.Windows.Forms.TextBox
    Friend WithEvents lblsteuernummer As System.Windows.Forms.Label
    Friend WithEvents txtfinlakenn As System.Windows.Forms.TextBox
    Friend WithEvents Label1lblbunfinanzamt As System.Windows.Forms.Label
    Friend WithEvents txtfinamt As System.Windows.Forms.TextBox
    Friend WithEvents lblfinanzamt As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents txtgdatum As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtlizenzlaufzeit As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtlizenzanzahl As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtsoftwareart As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtgesperrt As System.Windows.Forms.TextBox
    Friend WithEvents txtspalte59 As System.Windows.Forms.CheckBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txtlizenzlaufzeit_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents txtspalte63 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtspalte74 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtspalte75 As System.Windows.Forms.CheckBox
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
End Class
