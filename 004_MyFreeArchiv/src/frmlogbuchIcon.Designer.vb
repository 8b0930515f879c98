<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmlogbuchIcon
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmlogbuchIcon))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnrefresh = New System.Windows.Forms.Button()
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
        Me.txtdatensätze = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtsfunktion = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtsdatum = New System.Windows.Forms.TextBox()
        Me.lblsdatum = New System.Windows.Forms.Label()
        Me.txtsdatensatz = New System.Windows.Forms.TextBox()
        Me.lblsdatensatz = New System.Windows.Forms.Label()
        Me.txtsbenutzer = New System.Windows.Forms.TextBox()
        Me.lblsbenutzer = New System.Windows.Forms.Label()
        Me.DGVForm1 = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtart = New System.Windows.Forms.TextBox()
        Me.lblfunktion = New System.Windows.Forms.Label()
        Me.txtanmeldung = New System.Windows.Forms.TextBox()
        Me.lbluseranmeldung = New System.Windows.Forms.Label()
        Me.txtbenutzer = New System.Windows.Forms.TextBox()
        Me.lblbenutzer = New System.Windows.Forms.Label()
        Me.txtbenutzerid = New System.Windows.Forms.TextBox()
        Me.lblbenutzerid = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.lblIdentnumme = New System.Windows.Forms.Label()
        Me.txtmrechte = New System.Windows.Forms.TextBox()
        Me.txtkeyjn = New System.Windows.Forms.TextBox()
        Me.txtModus = New System.Windows.Forms.TextBox()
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
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 744)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(992, 22)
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
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(677, 17)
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
        Me.SplitContainer1.Size = New System.Drawing.Size(992, 744)
        Me.SplitContainer1.SplitterDistance = 51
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
        Me.SplitContainer3.Panel1.Controls.Add(Me.Button1)
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnrefresh)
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
        Me.SplitContainer3.Size = New System.Drawing.Size(992, 51)
        Me.SplitContainer3.SplitterDistance = 580
        Me.SplitContainer3.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(349, 13)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1012
        Me.Button1.Text = "mich"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'btnrefresh
        '
        Me.btnrefresh.Image = CType(resources.GetObject("btnrefresh.Image"), System.Drawing.Image)
        Me.btnrefresh.Location = New System.Drawing.Point(285, 5)
        Me.btnrefresh.Name = "btnrefresh"
        Me.btnrefresh.Size = New System.Drawing.Size(40, 40)
        Me.btnrefresh.TabIndex = 1011
        Me.ToolTip1.SetToolTip(Me.btnrefresh, "Refresh")
        Me.btnrefresh.UseVisualStyleBackColor = True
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
        Me.btnvorwaerts.Location = New System.Drawing.Point(481, 5)
        Me.btnvorwaerts.Name = "btnvorwaerts"
        Me.btnvorwaerts.Size = New System.Drawing.Size(40, 40)
        Me.btnvorwaerts.TabIndex = 55
        Me.btnvorwaerts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnvorwaerts, "Datensatz vorwärts")
        Me.btnvorwaerts.UseVisualStyleBackColor = True
        Me.btnvorwaerts.Visible = False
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
        Me.btnrueckwaerts.Location = New System.Drawing.Point(441, 5)
        Me.btnrueckwaerts.Name = "btnrueckwaerts"
        Me.btnrueckwaerts.Size = New System.Drawing.Size(40, 40)
        Me.btnrueckwaerts.TabIndex = 54
        Me.btnrueckwaerts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnrueckwaerts, "Datensatz zurück")
        Me.btnrueckwaerts.UseVisualStyleBackColor = True
        Me.btnrueckwaerts.Visible = False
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
        Me.TabControl1.Size = New System.Drawing.Size(988, 685)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.SplitContainer2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(980, 659)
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
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtdatensätze)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label50)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtsfunktion)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtsdatum)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblsdatum)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtsdatensatz)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblsdatensatz)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtsbenutzer)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblsbenutzer)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.DGVForm1)
        Me.SplitContainer2.Size = New System.Drawing.Size(974, 653)
        Me.SplitContainer2.SplitterDistance = 107
        Me.SplitContainer2.TabIndex = 0
        '
        'txtdatensätze
        '
        Me.txtdatensätze.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdatensätze.Location = New System.Drawing.Point(895, 0)
        Me.txtdatensätze.Name = "txtdatensätze"
        Me.txtdatensätze.ReadOnly = True
        Me.txtdatensätze.Size = New System.Drawing.Size(70, 21)
        Me.txtdatensätze.TabIndex = 76
        Me.txtdatensätze.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(735, 4)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(122, 13)
        Me.Label50.TabIndex = 77
        Me.Label50.Text = "Anzahl Datensätze :"
        '
        'txtsfunktion
        '
        Me.txtsfunktion.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtsfunktion.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsfunktion.Location = New System.Drawing.Point(105, 51)
        Me.txtsfunktion.Name = "txtsfunktion"
        Me.txtsfunktion.Size = New System.Drawing.Size(365, 21)
        Me.txtsfunktion.TabIndex = 61
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 60
        Me.Label1.Text = "Funktion"
        '
        'txtsdatum
        '
        Me.txtsdatum.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtsdatum.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsdatum.Location = New System.Drawing.Point(105, 74)
        Me.txtsdatum.Name = "txtsdatum"
        Me.txtsdatum.Size = New System.Drawing.Size(235, 21)
        Me.txtsdatum.TabIndex = 59
        '
        'lblsdatum
        '
        Me.lblsdatum.AutoSize = True
        Me.lblsdatum.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsdatum.Location = New System.Drawing.Point(11, 78)
        Me.lblsdatum.Name = "lblsdatum"
        Me.lblsdatum.Size = New System.Drawing.Size(45, 13)
        Me.lblsdatum.TabIndex = 58
        Me.lblsdatum.Text = "Datum"
        '
        'txtsdatensatz
        '
        Me.txtsdatensatz.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtsdatensatz.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsdatensatz.Location = New System.Drawing.Point(105, 28)
        Me.txtsdatensatz.Name = "txtsdatensatz"
        Me.txtsdatensatz.Size = New System.Drawing.Size(365, 21)
        Me.txtsdatensatz.TabIndex = 57
        '
        'lblsdatensatz
        '
        Me.lblsdatensatz.AutoSize = True
        Me.lblsdatensatz.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsdatensatz.Location = New System.Drawing.Point(11, 32)
        Me.lblsdatensatz.Name = "lblsdatensatz"
        Me.lblsdatensatz.Size = New System.Drawing.Size(64, 13)
        Me.lblsdatensatz.TabIndex = 56
        Me.lblsdatensatz.Text = "Datensatz"
        '
        'txtsbenutzer
        '
        Me.txtsbenutzer.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtsbenutzer.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsbenutzer.Location = New System.Drawing.Point(105, 5)
        Me.txtsbenutzer.Name = "txtsbenutzer"
        Me.txtsbenutzer.Size = New System.Drawing.Size(235, 21)
        Me.txtsbenutzer.TabIndex = 55
        '
        'lblsbenutzer
        '
        Me.lblsbenutzer.AutoSize = True
        Me.lblsbenutzer.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsbenutzer.Location = New System.Drawing.Point(11, 9)
        Me.lblsbenutzer.Name = "lblsbenutzer"
        Me.lblsbenutzer.Size = New System.Drawing.Size(58, 13)
        Me.lblsbenutzer.TabIndex = 54
        Me.lblsbenutzer.Text = "Benutzer"
        '
        'DGVForm1
        '
        Me.DGVForm1.AllowUserToAddRows = False
        Me.DGVForm1.AllowUserToDeleteRows = False
        Me.DGVForm1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DGVForm1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVForm1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVForm1.Location = New System.Drawing.Point(0, 0)
        Me.DGVForm1.Name = "DGVForm1"
        Me.DGVForm1.ReadOnly = True
        Me.DGVForm1.Size = New System.Drawing.Size(970, 538)
        Me.DGVForm1.TabIndex = 5
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.txtart)
        Me.TabPage2.Controls.Add(Me.lblfunktion)
        Me.TabPage2.Controls.Add(Me.txtanmeldung)
        Me.TabPage2.Controls.Add(Me.lbluseranmeldung)
        Me.TabPage2.Controls.Add(Me.txtbenutzer)
        Me.TabPage2.Controls.Add(Me.lblbenutzer)
        Me.TabPage2.Controls.Add(Me.txtbenutzerid)
        Me.TabPage2.Controls.Add(Me.lblbenutzerid)
        Me.TabPage2.Controls.Add(Me.txtID)
        Me.TabPage2.Controls.Add(Me.lblIdentnumme)
        Me.TabPage2.Controls.Add(Me.txtmrechte)
        Me.TabPage2.Controls.Add(Me.txtkeyjn)
        Me.TabPage2.Controls.Add(Me.txtModus)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(980, 659)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Allgemein"
        '
        'txtart
        '
        Me.txtart.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtart.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtart.Location = New System.Drawing.Point(105, 110)
        Me.txtart.Name = "txtart"
        Me.txtart.Size = New System.Drawing.Size(385, 21)
        Me.txtart.TabIndex = 65
        Me.txtart.Visible = False
        '
        'lblfunktion
        '
        Me.lblfunktion.AutoSize = True
        Me.lblfunktion.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfunktion.Location = New System.Drawing.Point(11, 113)
        Me.lblfunktion.Name = "lblfunktion"
        Me.lblfunktion.Size = New System.Drawing.Size(55, 13)
        Me.lblfunktion.TabIndex = 64
        Me.lblfunktion.Text = "Funktion"
        Me.lblfunktion.Visible = False
        '
        'txtanmeldung
        '
        Me.txtanmeldung.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtanmeldung.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtanmeldung.Location = New System.Drawing.Point(105, 85)
        Me.txtanmeldung.Name = "txtanmeldung"
        Me.txtanmeldung.Size = New System.Drawing.Size(145, 21)
        Me.txtanmeldung.TabIndex = 63
        Me.txtanmeldung.Visible = False
        '
        'lbluseranmeldung
        '
        Me.lbluseranmeldung.AutoSize = True
        Me.lbluseranmeldung.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbluseranmeldung.Location = New System.Drawing.Point(11, 88)
        Me.lbluseranmeldung.Name = "lbluseranmeldung"
        Me.lbluseranmeldung.Size = New System.Drawing.Size(71, 13)
        Me.lbluseranmeldung.TabIndex = 62
        Me.lbluseranmeldung.Text = "Anmeldung"
        Me.lbluseranmeldung.Visible = False
        '
        'txtbenutzer
        '
        Me.txtbenutzer.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtbenutzer.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbenutzer.Location = New System.Drawing.Point(105, 60)
        Me.txtbenutzer.Name = "txtbenutzer"
        Me.txtbenutzer.Size = New System.Drawing.Size(385, 21)
        Me.txtbenutzer.TabIndex = 61
        Me.txtbenutzer.Visible = False
        '
        'lblbenutzer
        '
        Me.lblbenutzer.AutoSize = True
        Me.lblbenutzer.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbenutzer.Location = New System.Drawing.Point(11, 63)
        Me.lblbenutzer.Name = "lblbenutzer"
        Me.lblbenutzer.Size = New System.Drawing.Size(58, 13)
        Me.lblbenutzer.TabIndex = 60
        Me.lblbenutzer.Text = "Benutzer"
        Me.lblbenutzer.Visible = False
        '
        'txtbenutzerid
        '
        Me.txtbenutzerid.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtbenutzerid.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbenutzerid.Location = New System.Drawing.Point(105, 35)
        Me.txtbenutzerid.Name = "txtbenutzerid"
        Me.txtbenutzerid.Size = New System.Drawing.Size(75, 21)
        Me.txtbenutzerid.TabIndex = 59
        Me.txtbenutzerid.Visible = False
        '
        'lblbenutzerid
        '
        Me.lblbenutzerid.AutoSize = True
        Me.lblbenutzerid.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbenutzerid.Location = New System.Drawing.Point(11, 38)
        Me.lblbenutzerid.Name = "lblbenutzerid"
        Me.lblbenutzerid.Size = New System.Drawing.Size(68, 13)
        Me.lblbenutzerid.TabIndex = 58
        Me.lblbenutzerid.Text = "Benutzerid"
        Me.lblbenutzerid.Visible = False
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID.Location = New System.Drawing.Point(105, 10)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(76, 21)
        Me.txtID.TabIndex = 57
        Me.txtID.Visible = False
        '
        'lblIdentnumme
        '
        Me.lblIdentnumme.AutoSize = True
        Me.lblIdentnumme.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdentnumme.Location = New System.Drawing.Point(11, 13)
        Me.lblIdentnumme.Name = "lblIdentnumme"
        Me.lblIdentnumme.Size = New System.Drawing.Size(85, 13)
        Me.lblIdentnumme.TabIndex = 56
        Me.lblIdentnumme.Text = "Identnummer"
        Me.lblIdentnumme.Visible = False
        '
        'txtmrechte
        '
        Me.txtmrechte.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtmrechte.Location = New System.Drawing.Point(640, 590)
        Me.txtmrechte.Name = "txtmrechte"
        Me.txtmrechte.ReadOnly = True
        Me.txtmrechte.ShortcutsEnabled = False
        Me.txtmrechte.Size = New System.Drawing.Size(100, 20)
        Me.txtmrechte.TabIndex = 55
        Me.txtmrechte.Visible = False
        '
        'txtkeyjn
        '
        Me.txtkeyjn.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtkeyjn.Location = New System.Drawing.Point(640, 555)
        Me.txtkeyjn.Name = "txtkeyjn"
        Me.txtkeyjn.ReadOnly = True
        Me.txtkeyjn.ShortcutsEnabled = False
        Me.txtkeyjn.Size = New System.Drawing.Size(100, 20)
        Me.txtkeyjn.TabIndex = 54
        Me.txtkeyjn.Visible = False
        '
        'txtModus
        '
        Me.txtModus.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtModus.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtModus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModus.Location = New System.Drawing.Point(640, 525)
        Me.txtModus.Name = "txtModus"
        Me.txtModus.ReadOnly = True
        Me.txtModus.Size = New System.Drawing.Size(141, 21)
        Me.txtModus.TabIndex = 53
        Me.txtModus.Visible = False
        '
        'frmlogbuchIcon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(992, 766)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmlogbuchIcon"
        Me.Text = "frmlogbuchIcon"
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
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents btnvorwaerts As System.Windows.Forms.Button
    Friend WithEvents btnrueckwaerts As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents cmdzeigen As System.Windows.Forms.Button
    Friend WithEvents txtsfunktion As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtsdatum As System.Windows.Forms.TextBox
    Friend WithEvents lblsdatum As System.Windows.Forms.Label
    Friend WithEvents txtsdatensatz As System.Windows.Forms.TextBox
    Friend WithEvents lblsdatensatz As System.Windows.Forms.Label
    Friend WithEvents txtsbenutzer As System.Windows.Forms.TextBox
    Friend WithEvents lblsbenutzer As System.Windows.Forms.Label
    Friend WithEvents txtart As System.Windows.Forms.TextBox
    Friend WithEvents lblfunktion As System.Windows.Forms.Label
    Friend WithEvents txtanmeldung As System.Windows.Forms.TextBox
    Friend WithEvents lbluseranmeldung As System.Windows.Forms.Label
    Friend WithEvents txtbenutzer As System.Windows.Forms.TextBox
    Friend WithEvents lblbenutzer As System.Windows.Forms.Label
    Friend WithEvents txtbenutzerid As System.Windows.Forms.TextBox
    Friend WithEvents lblbenutzerid As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents lblIdentnumme As System.Windows.Forms.Label
    Friend WithEvents txtmrechte As System.Windows.Forms.TextBox
    Friend WithEvents txtkeyjn As System.Windows.Forms.TextBox
    Friend WithEvents txtModus As System.Windows.Forms.TextBox
    Friend WithEvents txtdatensätze As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents btnrefresh As System.Windows.Forms.Button
    Friend WithEvents Button1 As Button
End Class
