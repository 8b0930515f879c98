<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRechteIcon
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRechteIcon))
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
        Me.txtModus = New System.Windows.Forms.TextBox()
        Me.txtkeyjn = New System.Windows.Forms.TextBox()
        Me.txtmrechte = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.DGVForm1 = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtrechte6 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.mask5 = New System.Windows.Forms.TextBox()
        Me.cb5_N = New System.Windows.Forms.CheckBox()
        Me.cb5_B = New System.Windows.Forms.CheckBox()
        Me.cb5_A = New System.Windows.Forms.CheckBox()
        Me.cb5_L = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtrechte5 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.mask4 = New System.Windows.Forms.TextBox()
        Me.cb4_N = New System.Windows.Forms.CheckBox()
        Me.cb4_B = New System.Windows.Forms.CheckBox()
        Me.cb4_A = New System.Windows.Forms.CheckBox()
        Me.cb4_L = New System.Windows.Forms.CheckBox()
        Me.txtrechte4 = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.cb3_N = New System.Windows.Forms.CheckBox()
        Me.cb3_B = New System.Windows.Forms.CheckBox()
        Me.cb3_A = New System.Windows.Forms.CheckBox()
        Me.cb3_L = New System.Windows.Forms.CheckBox()
        Me.cb2_N = New System.Windows.Forms.CheckBox()
        Me.cb2_B = New System.Windows.Forms.CheckBox()
        Me.cb2_A = New System.Windows.Forms.CheckBox()
        Me.cb2_L = New System.Windows.Forms.CheckBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.cb1_L = New System.Windows.Forms.CheckBox()
        Me.cb1_N = New System.Windows.Forms.CheckBox()
        Me.cb1_B = New System.Windows.Forms.CheckBox()
        Me.cb1_A = New System.Windows.Forms.CheckBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtrechte3 = New System.Windows.Forms.CheckBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtrechte2 = New System.Windows.Forms.CheckBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.mask39 = New System.Windows.Forms.TextBox()
        Me.txtrechte38 = New System.Windows.Forms.TextBox()
        Me.mask2 = New System.Windows.Forms.TextBox()
        Me.mask1 = New System.Windows.Forms.TextBox()
        Me.txtrechte1 = New System.Windows.Forms.TextBox()
        Me.lblpasswort = New System.Windows.Forms.Label()
        Me.txtrechte = New System.Windows.Forms.TextBox()
        Me.lblbetriebsdaten = New System.Windows.Forms.Label()
        Me.txtrechte99 = New System.Windows.Forms.TextBox()
        Me.lblgenerellerechte = New System.Windows.Forms.Label()
        Me.txtname = New System.Windows.Forms.TextBox()
        Me.lblBezeichnung = New System.Windows.Forms.Label()
        Me.txtsuch = New System.Windows.Forms.TextBox()
        Me.lblSuchwort = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.lblIdentnumme = New System.Windows.Forms.Label()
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
        Me.SplitContainer1.SplitterDistance = 66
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
        Me.SplitContainer3.Panel1.Controls.Add(Me.cmdkopieren)
        Me.SplitContainer3.Panel1.Controls.Add(Me.cmdlöschen)
        Me.SplitContainer3.Panel1.Controls.Add(Me.cmdneu)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.lblInfo)
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtModus)
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtkeyjn)
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtmrechte)
        Me.SplitContainer3.Size = New System.Drawing.Size(1924, 66)
        Me.SplitContainer3.SplitterDistance = 825
        Me.SplitContainer3.SplitterWidth = 5
        Me.SplitContainer3.TabIndex = 0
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
        'btnvorwaerts
        '
        Me.btnvorwaerts.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnvorwaerts.Image = CType(resources.GetObject("btnvorwaerts.Image"), System.Drawing.Image)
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
        Me.cmdschließen.Image = CType(resources.GetObject("cmdschließen.Image"), System.Drawing.Image)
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
        Me.btnrueckwaerts.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrueckwaerts.Image = CType(resources.GetObject("btnrueckwaerts.Image"), System.Drawing.Image)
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
        'txtModus
        '
        Me.txtModus.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtModus.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtModus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModus.Location = New System.Drawing.Point(145, 5)
        Me.txtModus.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtModus.Name = "txtModus"
        Me.txtModus.ReadOnly = True
        Me.txtModus.Size = New System.Drawing.Size(52, 24)
        Me.txtModus.TabIndex = 112
        Me.txtModus.Visible = False
        '
        'txtkeyjn
        '
        Me.txtkeyjn.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtkeyjn.Location = New System.Drawing.Point(145, 42)
        Me.txtkeyjn.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtkeyjn.Name = "txtkeyjn"
        Me.txtkeyjn.ReadOnly = True
        Me.txtkeyjn.ShortcutsEnabled = False
        Me.txtkeyjn.Size = New System.Drawing.Size(63, 22)
        Me.txtkeyjn.TabIndex = 113
        Me.txtkeyjn.Visible = False
        '
        'txtmrechte
        '
        Me.txtmrechte.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtmrechte.Location = New System.Drawing.Point(223, 4)
        Me.txtmrechte.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtmrechte.Name = "txtmrechte"
        Me.txtmrechte.ReadOnly = True
        Me.txtmrechte.ShortcutsEnabled = False
        Me.txtmrechte.Size = New System.Drawing.Size(23, 22)
        Me.txtmrechte.TabIndex = 114
        Me.txtmrechte.Visible = False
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
        Me.TabControl1.Size = New System.Drawing.Size(1920, 958)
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
        Me.TabPage1.Size = New System.Drawing.Size(1912, 929)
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
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.DGVForm1)
        Me.SplitContainer2.Size = New System.Drawing.Size(1904, 921)
        Me.SplitContainer2.SplitterDistance = 59
        Me.SplitContainer2.SplitterWidth = 5
        Me.SplitContainer2.TabIndex = 0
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
        Me.DGVForm1.Size = New System.Drawing.Size(1900, 853)
        Me.DGVForm1.TabIndex = 5
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.txtrechte6)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.mask5)
        Me.TabPage2.Controls.Add(Me.cb5_N)
        Me.TabPage2.Controls.Add(Me.cb5_B)
        Me.TabPage2.Controls.Add(Me.cb5_A)
        Me.TabPage2.Controls.Add(Me.cb5_L)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.txtrechte5)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.mask4)
        Me.TabPage2.Controls.Add(Me.cb4_N)
        Me.TabPage2.Controls.Add(Me.cb4_B)
        Me.TabPage2.Controls.Add(Me.cb4_A)
        Me.TabPage2.Controls.Add(Me.cb4_L)
        Me.TabPage2.Controls.Add(Me.txtrechte4)
        Me.TabPage2.Controls.Add(Me.Label48)
        Me.TabPage2.Controls.Add(Me.cb3_N)
        Me.TabPage2.Controls.Add(Me.cb3_B)
        Me.TabPage2.Controls.Add(Me.cb3_A)
        Me.TabPage2.Controls.Add(Me.cb3_L)
        Me.TabPage2.Controls.Add(Me.cb2_N)
        Me.TabPage2.Controls.Add(Me.cb2_B)
        Me.TabPage2.Controls.Add(Me.cb2_A)
        Me.TabPage2.Controls.Add(Me.cb2_L)
        Me.TabPage2.Controls.Add(Me.Label47)
        Me.TabPage2.Controls.Add(Me.cb1_L)
        Me.TabPage2.Controls.Add(Me.cb1_N)
        Me.TabPage2.Controls.Add(Me.cb1_B)
        Me.TabPage2.Controls.Add(Me.cb1_A)
        Me.TabPage2.Controls.Add(Me.Label45)
        Me.TabPage2.Controls.Add(Me.CheckBox10)
        Me.TabPage2.Controls.Add(Me.Label44)
        Me.TabPage2.Controls.Add(Me.CheckBox9)
        Me.TabPage2.Controls.Add(Me.Label43)
        Me.TabPage2.Controls.Add(Me.txtrechte3)
        Me.TabPage2.Controls.Add(Me.Label42)
        Me.TabPage2.Controls.Add(Me.txtrechte2)
        Me.TabPage2.Controls.Add(Me.Label41)
        Me.TabPage2.Controls.Add(Me.CheckBox6)
        Me.TabPage2.Controls.Add(Me.Label40)
        Me.TabPage2.Controls.Add(Me.mask39)
        Me.TabPage2.Controls.Add(Me.txtrechte38)
        Me.TabPage2.Controls.Add(Me.mask2)
        Me.TabPage2.Controls.Add(Me.mask1)
        Me.TabPage2.Controls.Add(Me.txtrechte1)
        Me.TabPage2.Controls.Add(Me.lblpasswort)
        Me.TabPage2.Controls.Add(Me.txtrechte)
        Me.TabPage2.Controls.Add(Me.lblbetriebsdaten)
        Me.TabPage2.Controls.Add(Me.txtrechte99)
        Me.TabPage2.Controls.Add(Me.lblgenerellerechte)
        Me.TabPage2.Controls.Add(Me.txtname)
        Me.TabPage2.Controls.Add(Me.lblBezeichnung)
        Me.TabPage2.Controls.Add(Me.txtsuch)
        Me.TabPage2.Controls.Add(Me.lblSuchwort)
        Me.TabPage2.Controls.Add(Me.txtID)
        Me.TabPage2.Controls.Add(Me.lblIdentnumme)
        Me.TabPage2.Controls.Add(Me.ShapeContainer1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage2.Size = New System.Drawing.Size(1912, 929)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Allgemein"
        '
        'txtrechte6
        '
        Me.txtrechte6.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtrechte6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtrechte6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrechte6.Location = New System.Drawing.Point(1460, 240)
        Me.txtrechte6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtrechte6.Name = "txtrechte6"
        Me.txtrechte6.Size = New System.Drawing.Size(113, 24)
        Me.txtrechte6.TabIndex = 315
        Me.txtrechte6.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(901, 245)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 17)
        Me.Label3.TabIndex = 314
        Me.Label3.Text = "Wertemenge"
        Me.Label3.Visible = False
        '
        'mask5
        '
        Me.mask5.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.mask5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.mask5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mask5.Location = New System.Drawing.Point(1153, 240)
        Me.mask5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mask5.Name = "mask5"
        Me.mask5.Size = New System.Drawing.Size(53, 24)
        Me.mask5.TabIndex = 313
        Me.mask5.Visible = False
        '
        'cb5_N
        '
        Me.cb5_N.AutoSize = True
        Me.cb5_N.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb5_N.Location = New System.Drawing.Point(1353, 244)
        Me.cb5_N.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cb5_N.Name = "cb5_N"
        Me.cb5_N.Size = New System.Drawing.Size(18, 17)
        Me.cb5_N.TabIndex = 312
        Me.cb5_N.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb5_N.UseVisualStyleBackColor = True
        Me.cb5_N.Visible = False
        '
        'cb5_B
        '
        Me.cb5_B.AutoSize = True
        Me.cb5_B.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb5_B.Location = New System.Drawing.Point(1312, 244)
        Me.cb5_B.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cb5_B.Name = "cb5_B"
        Me.cb5_B.Size = New System.Drawing.Size(18, 17)
        Me.cb5_B.TabIndex = 311
        Me.cb5_B.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb5_B.UseVisualStyleBackColor = True
        Me.cb5_B.Visible = False
        '
        'cb5_A
        '
        Me.cb5_A.AutoSize = True
        Me.cb5_A.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb5_A.Location = New System.Drawing.Point(1268, 244)
        Me.cb5_A.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cb5_A.Name = "cb5_A"
        Me.cb5_A.Size = New System.Drawing.Size(18, 17)
        Me.cb5_A.TabIndex = 310
        Me.cb5_A.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb5_A.UseVisualStyleBackColor = True
        Me.cb5_A.Visible = False
        '
        'cb5_L
        '
        Me.cb5_L.AutoSize = True
        Me.cb5_L.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb5_L.Location = New System.Drawing.Point(1395, 244)
        Me.cb5_L.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cb5_L.Name = "cb5_L"
        Me.cb5_L.Size = New System.Drawing.Size(18, 17)
        Me.cb5_L.TabIndex = 309
        Me.cb5_L.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb5_L.UseVisualStyleBackColor = True
        Me.cb5_L.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 325)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(170, 17)
        Me.Label2.TabIndex = 308
        Me.Label2.Text = "DMS - Objekte löschen"
        '
        'txtrechte5
        '
        Me.txtrechte5.AutoSize = True
        Me.txtrechte5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtrechte5.Location = New System.Drawing.Point(265, 325)
        Me.txtrechte5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtrechte5.Name = "txtrechte5"
        Me.txtrechte5.Size = New System.Drawing.Size(18, 17)
        Me.txtrechte5.TabIndex = 307
        Me.txtrechte5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtrechte5.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(901, 219)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 17)
        Me.Label1.TabIndex = 306
        Me.Label1.Text = "Standard-Menü"
        Me.Label1.Visible = False
        '
        'mask4
        '
        Me.mask4.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.mask4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.mask4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mask4.Location = New System.Drawing.Point(1153, 214)
        Me.mask4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mask4.Name = "mask4"
        Me.mask4.Size = New System.Drawing.Size(53, 24)
        Me.mask4.TabIndex = 305
        Me.mask4.Visible = False
        '
        'cb4_N
        '
        Me.cb4_N.AutoSize = True
        Me.cb4_N.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb4_N.Location = New System.Drawing.Point(1353, 218)
        Me.cb4_N.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cb4_N.Name = "cb4_N"
        Me.cb4_N.Size = New System.Drawing.Size(18, 17)
        Me.cb4_N.TabIndex = 304
        Me.cb4_N.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb4_N.UseVisualStyleBackColor = True
        Me.cb4_N.Visible = False
        '
        'cb4_B
        '
        Me.cb4_B.AutoSize = True
        Me.cb4_B.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb4_B.Location = New System.Drawing.Point(1312, 218)
        Me.cb4_B.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cb4_B.Name = "cb4_B"
        Me.cb4_B.Size = New System.Drawing.Size(18, 17)
        Me.cb4_B.TabIndex = 303
        Me.cb4_B.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb4_B.UseVisualStyleBackColor = True
        Me.cb4_B.Visible = False
        '
        'cb4_A
        '
        Me.cb4_A.AutoSize = True
        Me.cb4_A.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb4_A.Location = New System.Drawing.Point(1268, 218)
        Me.cb4_A.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cb4_A.Name = "cb4_A"
        Me.cb4_A.Size = New System.Drawing.Size(18, 17)
        Me.cb4_A.TabIndex = 302
        Me.cb4_A.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb4_A.UseVisualStyleBackColor = True
        Me.cb4_A.Visible = False
        '
        'cb4_L
        '
        Me.cb4_L.AutoSize = True
        Me.cb4_L.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb4_L.Location = New System.Drawing.Point(1395, 218)
        Me.cb4_L.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cb4_L.Name = "cb4_L"
        Me.cb4_L.Size = New System.Drawing.Size(18, 17)
        Me.cb4_L.TabIndex = 301
        Me.cb4_L.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb4_L.UseVisualStyleBackColor = True
        Me.cb4_L.Visible = False
        '
        'txtrechte4
        '
        Me.txtrechte4.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtrechte4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtrechte4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrechte4.Location = New System.Drawing.Point(1460, 214)
        Me.txtrechte4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtrechte4.Name = "txtrechte4"
        Me.txtrechte4.Size = New System.Drawing.Size(113, 24)
        Me.txtrechte4.TabIndex = 300
        Me.txtrechte4.Visible = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(569, 133)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(301, 17)
        Me.Label48.TabIndex = 299
        Me.Label48.Text = "A(nzeige), B(earbeiten), N(eu), L(öschen)"
        '
        'cb3_N
        '
        Me.cb3_N.AutoSize = True
        Me.cb3_N.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb3_N.Location = New System.Drawing.Point(467, 213)
        Me.cb3_N.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cb3_N.Name = "cb3_N"
        Me.cb3_N.Size = New System.Drawing.Size(18, 17)
        Me.cb3_N.TabIndex = 298
        Me.cb3_N.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb3_N.UseVisualStyleBackColor = True
        '
        'cb3_B
        '
        Me.cb3_B.AutoSize = True
        Me.cb3_B.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb3_B.Location = New System.Drawing.Point(425, 213)
        Me.cb3_B.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cb3_B.Name = "cb3_B"
        Me.cb3_B.Size = New System.Drawing.Size(18, 17)
        Me.cb3_B.TabIndex = 297
        Me.cb3_B.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb3_B.UseVisualStyleBackColor = True
        '
        'cb3_A
        '
        Me.cb3_A.AutoSize = True
        Me.cb3_A.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb3_A.Location = New System.Drawing.Point(381, 213)
        Me.cb3_A.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cb3_A.Name = "cb3_A"
        Me.cb3_A.Size = New System.Drawing.Size(18, 17)
        Me.cb3_A.TabIndex = 296
        Me.cb3_A.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb3_A.UseVisualStyleBackColor = True
        '
        'cb3_L
        '
        Me.cb3_L.AutoSize = True
        Me.cb3_L.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb3_L.Location = New System.Drawing.Point(508, 213)
        Me.cb3_L.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cb3_L.Name = "cb3_L"
        Me.cb3_L.Size = New System.Drawing.Size(18, 17)
        Me.cb3_L.TabIndex = 295
        Me.cb3_L.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb3_L.UseVisualStyleBackColor = True
        '
        'cb2_N
        '
        Me.cb2_N.AutoSize = True
        Me.cb2_N.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb2_N.Location = New System.Drawing.Point(467, 187)
        Me.cb2_N.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cb2_N.Name = "cb2_N"
        Me.cb2_N.Size = New System.Drawing.Size(18, 17)
        Me.cb2_N.TabIndex = 294
        Me.cb2_N.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb2_N.UseVisualStyleBackColor = True
        '
        'cb2_B
        '
        Me.cb2_B.AutoSize = True
        Me.cb2_B.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb2_B.Location = New System.Drawing.Point(425, 187)
        Me.cb2_B.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cb2_B.Name = "cb2_B"
        Me.cb2_B.Size = New System.Drawing.Size(18, 17)
        Me.cb2_B.TabIndex = 293
        Me.cb2_B.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb2_B.UseVisualStyleBackColor = True
        '
        'cb2_A
        '
        Me.cb2_A.AutoSize = True
        Me.cb2_A.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb2_A.Location = New System.Drawing.Point(381, 187)
        Me.cb2_A.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cb2_A.Name = "cb2_A"
        Me.cb2_A.Size = New System.Drawing.Size(18, 17)
        Me.cb2_A.TabIndex = 292
        Me.cb2_A.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb2_A.UseVisualStyleBackColor = True
        '
        'cb2_L
        '
        Me.cb2_L.AutoSize = True
        Me.cb2_L.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb2_L.Location = New System.Drawing.Point(508, 187)
        Me.cb2_L.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cb2_L.Name = "cb2_L"
        Me.cb2_L.Size = New System.Drawing.Size(18, 17)
        Me.cb2_L.TabIndex = 291
        Me.cb2_L.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb2_L.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(381, 133)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(136, 17)
        Me.Label47.TabIndex = 290
        Me.Label47.Text = "A      B      N      L"
        '
        'cb1_L
        '
        Me.cb1_L.AutoSize = True
        Me.cb1_L.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb1_L.Location = New System.Drawing.Point(508, 161)
        Me.cb1_L.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cb1_L.Name = "cb1_L"
        Me.cb1_L.Size = New System.Drawing.Size(18, 17)
        Me.cb1_L.TabIndex = 289
        Me.cb1_L.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb1_L.UseVisualStyleBackColor = True
        '
        'cb1_N
        '
        Me.cb1_N.AutoSize = True
        Me.cb1_N.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb1_N.Location = New System.Drawing.Point(467, 161)
        Me.cb1_N.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cb1_N.Name = "cb1_N"
        Me.cb1_N.Size = New System.Drawing.Size(18, 17)
        Me.cb1_N.TabIndex = 288
        Me.cb1_N.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb1_N.UseVisualStyleBackColor = True
        '
        'cb1_B
        '
        Me.cb1_B.AutoSize = True
        Me.cb1_B.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb1_B.Location = New System.Drawing.Point(425, 161)
        Me.cb1_B.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cb1_B.Name = "cb1_B"
        Me.cb1_B.Size = New System.Drawing.Size(18, 17)
        Me.cb1_B.TabIndex = 287
        Me.cb1_B.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb1_B.UseVisualStyleBackColor = True
        '
        'cb1_A
        '
        Me.cb1_A.AutoSize = True
        Me.cb1_A.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb1_A.Location = New System.Drawing.Point(381, 161)
        Me.cb1_A.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cb1_A.Name = "cb1_A"
        Me.cb1_A.Size = New System.Drawing.Size(18, 17)
        Me.cb1_A.TabIndex = 286
        Me.cb1_A.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cb1_A.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(1129, 471)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(225, 17)
        Me.Label45.TabIndex = 282
        Me.Label45.Text = "Kompletten Ordner Archivieren"
        Me.Label45.Visible = False
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox10.Location = New System.Drawing.Point(1493, 470)
        Me.CheckBox10.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(18, 17)
        Me.CheckBox10.TabIndex = 281
        Me.CheckBox10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox10.UseVisualStyleBackColor = True
        Me.CheckBox10.Visible = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(1129, 443)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(139, 17)
        Me.Label44.TabIndex = 280
        Me.Label44.Text = "Schlagwort Import"
        Me.Label44.Visible = False
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox9.Location = New System.Drawing.Point(1493, 442)
        Me.CheckBox9.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(18, 17)
        Me.CheckBox9.TabIndex = 279
        Me.CheckBox9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox9.UseVisualStyleBackColor = True
        Me.CheckBox9.Visible = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(15, 283)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(173, 34)
        Me.Label43.TabIndex = 278
        Me.Label43.Text = "Berechtigungs-Gruppe " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in Dokumenten ändern"
        '
        'txtrechte3
        '
        Me.txtrechte3.AutoSize = True
        Me.txtrechte3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtrechte3.Location = New System.Drawing.Point(265, 283)
        Me.txtrechte3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtrechte3.Name = "txtrechte3"
        Me.txtrechte3.Size = New System.Drawing.Size(18, 17)
        Me.txtrechte3.TabIndex = 277
        Me.txtrechte3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtrechte3.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(15, 245)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(199, 34)
        Me.Label42.TabIndex = 276
        Me.Label42.Text = "Zuordnung in Dokumenten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ändern"
        '
        'txtrechte2
        '
        Me.txtrechte2.AutoSize = True
        Me.txtrechte2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtrechte2.Location = New System.Drawing.Point(265, 245)
        Me.txtrechte2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtrechte2.Name = "txtrechte2"
        Me.txtrechte2.Size = New System.Drawing.Size(18, 17)
        Me.txtrechte2.TabIndex = 275
        Me.txtrechte2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtrechte2.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(1120, 368)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(278, 17)
        Me.Label41.TabIndex = 274
        Me.Label41.Text = "Wiederherstellung archivierter Objekte"
        Me.Label41.Visible = False
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox6.Location = New System.Drawing.Point(1484, 367)
        Me.CheckBox6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(18, 17)
        Me.CheckBox6.TabIndex = 273
        Me.CheckBox6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox6.UseVisualStyleBackColor = True
        Me.CheckBox6.Visible = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(15, 214)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(139, 17)
        Me.Label40.TabIndex = 272
        Me.Label40.Text = "Dokumentenarchiv"
        '
        'mask39
        '
        Me.mask39.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.mask39.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.mask39.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mask39.Location = New System.Drawing.Point(267, 209)
        Me.mask39.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mask39.Name = "mask39"
        Me.mask39.Size = New System.Drawing.Size(53, 24)
        Me.mask39.TabIndex = 257
        '
        'txtrechte38
        '
        Me.txtrechte38.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtrechte38.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtrechte38.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrechte38.Location = New System.Drawing.Point(573, 209)
        Me.txtrechte38.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtrechte38.Name = "txtrechte38"
        Me.txtrechte38.Size = New System.Drawing.Size(113, 24)
        Me.txtrechte38.TabIndex = 244
        Me.txtrechte38.Visible = False
        '
        'mask2
        '
        Me.mask2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.mask2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.mask2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mask2.Location = New System.Drawing.Point(267, 183)
        Me.mask2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mask2.Name = "mask2"
        Me.mask2.Size = New System.Drawing.Size(53, 24)
        Me.mask2.TabIndex = 192
        '
        'mask1
        '
        Me.mask1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.mask1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.mask1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mask1.Location = New System.Drawing.Point(267, 158)
        Me.mask1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mask1.Name = "mask1"
        Me.mask1.Size = New System.Drawing.Size(53, 24)
        Me.mask1.TabIndex = 191
        '
        'txtrechte1
        '
        Me.txtrechte1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtrechte1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtrechte1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrechte1.Location = New System.Drawing.Point(573, 183)
        Me.txtrechte1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtrechte1.Name = "txtrechte1"
        Me.txtrechte1.Size = New System.Drawing.Size(113, 24)
        Me.txtrechte1.TabIndex = 142
        Me.txtrechte1.Visible = False
        '
        'lblpasswort
        '
        Me.lblpasswort.AutoSize = True
        Me.lblpasswort.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpasswort.Location = New System.Drawing.Point(15, 188)
        Me.lblpasswort.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblpasswort.Name = "lblpasswort"
        Me.lblpasswort.Size = New System.Drawing.Size(65, 17)
        Me.lblpasswort.TabIndex = 141
        Me.lblpasswort.Text = "Paßwort"
        '
        'txtrechte
        '
        Me.txtrechte.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtrechte.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtrechte.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrechte.Location = New System.Drawing.Point(573, 158)
        Me.txtrechte.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtrechte.Name = "txtrechte"
        Me.txtrechte.Size = New System.Drawing.Size(113, 24)
        Me.txtrechte.TabIndex = 140
        Me.txtrechte.Visible = False
        '
        'lblbetriebsdaten
        '
        Me.lblbetriebsdaten.AutoSize = True
        Me.lblbetriebsdaten.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbetriebsdaten.Location = New System.Drawing.Point(15, 162)
        Me.lblbetriebsdaten.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblbetriebsdaten.Name = "lblbetriebsdaten"
        Me.lblbetriebsdaten.Size = New System.Drawing.Size(106, 17)
        Me.lblbetriebsdaten.TabIndex = 139
        Me.lblbetriebsdaten.Text = "Betriebsdaten"
        '
        'txtrechte99
        '
        Me.txtrechte99.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtrechte99.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrechte99.Location = New System.Drawing.Point(420, 972)
        Me.txtrechte99.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtrechte99.Name = "txtrechte99"
        Me.txtrechte99.Size = New System.Drawing.Size(492, 24)
        Me.txtrechte99.TabIndex = 138
        Me.txtrechte99.Visible = False
        '
        'lblgenerellerechte
        '
        Me.lblgenerellerechte.AutoSize = True
        Me.lblgenerellerechte.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblgenerellerechte.Location = New System.Drawing.Point(293, 978)
        Me.lblgenerellerechte.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblgenerellerechte.Name = "lblgenerellerechte"
        Me.lblgenerellerechte.Size = New System.Drawing.Size(94, 17)
        Me.lblgenerellerechte.TabIndex = 137
        Me.lblgenerellerechte.Text = "Gen. Rechte"
        Me.lblgenerellerechte.Visible = False
        '
        'txtname
        '
        Me.txtname.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtname.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtname.Location = New System.Drawing.Point(165, 55)
        Me.txtname.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(492, 24)
        Me.txtname.TabIndex = 132
        '
        'lblBezeichnung
        '
        Me.lblBezeichnung.AutoSize = True
        Me.lblBezeichnung.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBezeichnung.Location = New System.Drawing.Point(15, 59)
        Me.lblBezeichnung.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBezeichnung.Name = "lblBezeichnung"
        Me.lblBezeichnung.Size = New System.Drawing.Size(97, 17)
        Me.lblBezeichnung.TabIndex = 131
        Me.lblBezeichnung.Text = "Bezeichnung"
        '
        'txtsuch
        '
        Me.txtsuch.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtsuch.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtsuch.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsuch.Location = New System.Drawing.Point(440, 12)
        Me.txtsuch.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtsuch.Name = "txtsuch"
        Me.txtsuch.Size = New System.Drawing.Size(187, 24)
        Me.txtsuch.TabIndex = 111
        '
        'lblSuchwort
        '
        Me.lblSuchwort.AutoSize = True
        Me.lblSuchwort.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSuchwort.Location = New System.Drawing.Point(317, 16)
        Me.lblSuchwort.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSuchwort.Name = "lblSuchwort"
        Me.lblSuchwort.Size = New System.Drawing.Size(75, 17)
        Me.lblSuchwort.TabIndex = 110
        Me.lblSuchwort.Text = "Suchwort"
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID.Location = New System.Drawing.Point(165, 12)
        Me.txtID.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(100, 24)
        Me.txtID.TabIndex = 109
        '
        'lblIdentnumme
        '
        Me.lblIdentnumme.AutoSize = True
        Me.lblIdentnumme.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdentnumme.Location = New System.Drawing.Point(15, 16)
        Me.lblIdentnumme.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblIdentnumme.Name = "lblIdentnumme"
        Me.lblIdentnumme.Size = New System.Drawing.Size(103, 17)
        Me.lblIdentnumme.TabIndex = 108
        Me.lblIdentnumme.Text = "Identnummer"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(4, 4)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1883, 988)
        Me.ShapeContainer1.TabIndex = 226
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
        Me.LineShape1.Y1 = 96
        Me.LineShape1.Y2 = 96
        '
        'frmRechteIcon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1924, 1055)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmRechteIcon"
        Me.Text = "frmRechteIcon"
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
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents btnvorwaerts As System.Windows.Forms.Button
    Friend WithEvents btnrueckwaerts As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents cmdzeigen As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtrechte99 As System.Windows.Forms.TextBox
    Friend WithEvents lblgenerellerechte As System.Windows.Forms.Label
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents lblBezeichnung As System.Windows.Forms.Label
    Friend WithEvents txtmrechte As System.Windows.Forms.TextBox
    Friend WithEvents txtkeyjn As System.Windows.Forms.TextBox
    Friend WithEvents txtModus As System.Windows.Forms.TextBox
    Friend WithEvents txtsuch As System.Windows.Forms.TextBox
    Friend WithEvents lblSuchwort As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents lblIdentnumme As System.Windows.Forms.Label
    Friend WithEvents lblpasswort As System.Windows.Forms.Label
    Friend WithEvents txtrechte As System.Windows.Forms.TextBox
    Friend WithEvents lblbetriebsdaten As System.Windows.Forms.Label
    Friend WithEvents mask1 As System.Windows.Forms.TextBox
    Friend WithEvents txtrechte38 As System.Windows.Forms.TextBox
    Friend WithEvents mask39 As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtrechte2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtrechte3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents cb1_L As System.Windows.Forms.CheckBox
    Friend WithEvents cb1_N As System.Windows.Forms.CheckBox
    Friend WithEvents cb1_B As System.Windows.Forms.CheckBox
    Friend WithEvents cb1_A As System.Windows.Forms.CheckBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents cb2_N As System.Windows.Forms.CheckBox
    Friend WithEvents cb2_B As System.Windows.Forms.CheckBox
    Friend WithEvents cb2_A As System.Windows.Forms.CheckBox
    Friend WithEvents cb2_L As System.Windows.Forms.CheckBox
    Friend WithEvents cb3_N As System.Windows.Forms.CheckBox
    Friend WithEvents cb3_B As System.Windows.Forms.CheckBox
    Friend WithEvents cb3_A As System.Windows.Forms.CheckBox
    Friend WithEvents cb3_L As System.Windows.Forms.CheckBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents mask2 As System.Windows.Forms.TextBox
    Friend WithEvents txtrechte1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mask4 As System.Windows.Forms.TextBox
    Friend WithEvents cb4_N As System.Windows.Forms.CheckBox
    Friend WithEvents cb4_B As System.Windows.Forms.CheckBox
    Friend WithEvents cb4_A As System.Windows.Forms.CheckBox
    Friend WithEvents cb4_L As System.Windows.Forms.CheckBox
    Friend WithEvents txtrechte4 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtrechte5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mask5 As System.Windows.Forms.TextBox
    Friend WithEvents cb5_N As System.Windows.Forms.CheckBox
    Friend WithEvents cb5_B As System.Windows.Forms.CheckBox
    Friend WithEvents cb5_A As System.Windows.Forms.CheckBox
    Friend WithEvents cb5_L As System.Windows.Forms.CheckBox
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents txtrechte6 As System.Windows.Forms.TextBox
End Class
