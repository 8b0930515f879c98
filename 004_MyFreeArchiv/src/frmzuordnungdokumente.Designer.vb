<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmzuordnungdokumente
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmzuordnungdokumente))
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
        Me.txtmrechte = New System.Windows.Forms.TextBox()
        Me.txtModus = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtdbformat40 = New System.Windows.Forms.TextBox()
        Me.txtdbformat39 = New System.Windows.Forms.TextBox()
        Me.txtdbformat38 = New System.Windows.Forms.TextBox()
        Me.txtdbformat37 = New System.Windows.Forms.TextBox()
        Me.txtdbformat36 = New System.Windows.Forms.TextBox()
        Me.txtdbformat35 = New System.Windows.Forms.TextBox()
        Me.txtdbformat34 = New System.Windows.Forms.TextBox()
        Me.txtdbformat33 = New System.Windows.Forms.TextBox()
        Me.txtdbformat32 = New System.Windows.Forms.TextBox()
        Me.txtdbformat31 = New System.Windows.Forms.TextBox()
        Me.txtdbformat30 = New System.Windows.Forms.TextBox()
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
        Me.cbgruppe38 = New System.Windows.Forms.ComboBox()
        Me.cbgruppe40 = New System.Windows.Forms.ComboBox()
        Me.txtspalte40 = New System.Windows.Forms.TextBox()
        Me.lbl40 = New System.Windows.Forms.Label()
        Me.txtspalte39 = New System.Windows.Forms.TextBox()
        Me.lbl39 = New System.Windows.Forms.Label()
        Me.txtspalte38 = New System.Windows.Forms.TextBox()
        Me.lbl38 = New System.Windows.Forms.Label()
        Me.txtspalte37 = New System.Windows.Forms.TextBox()
        Me.lbl37 = New System.Windows.Forms.Label()
        Me.txtspalte36 = New System.Windows.Forms.TextBox()
        Me.lbl36 = New System.Windows.Forms.Label()
        Me.txtspalte35 = New System.Windows.Forms.TextBox()
        Me.lbl35 = New System.Windows.Forms.Label()
        Me.txtspalte34 = New System.Windows.Forms.TextBox()
        Me.lbl34 = New System.Windows.Forms.Label()
        Me.txtspalte33 = New System.Windows.Forms.TextBox()
        Me.lbl33 = New System.Windows.Forms.Label()
        Me.txtspalte32 = New System.Windows.Forms.TextBox()
        Me.lbl32 = New System.Windows.Forms.Label()
        Me.txtspalte31 = New System.Windows.Forms.TextBox()
        Me.lbl31 = New System.Windows.Forms.Label()
        Me.txtugru = New System.Windows.Forms.TextBox()
        Me.txtgru = New System.Windows.Forms.TextBox()
        Me.txtspalte30 = New System.Windows.Forms.TextBox()
        Me.lbl30 = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.DGVForm1 = New System.Windows.Forms.DataGridView()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TabPage2.SuspendLayout()
        CType(Me.DGVForm1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdzeigen
        '
        Me.cmdzeigen.Image = CType(resources.GetObject("cmdzeigen.Image"), System.Drawing.Image)
        Me.cmdzeigen.Location = New System.Drawing.Point(115, 6)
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
        Me.btnvorwaerts.Visible = False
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
        Me.btnrueckwaerts.Visible = False
        '
        'cmdändern
        '
        Me.cmdändern.Image = CType(resources.GetObject("cmdändern.Image"), System.Drawing.Image)
        Me.cmdändern.Location = New System.Drawing.Point(168, 6)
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
        Me.cmdkopieren.Location = New System.Drawing.Point(561, 9)
        Me.cmdkopieren.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdkopieren.Name = "cmdkopieren"
        Me.cmdkopieren.Size = New System.Drawing.Size(53, 49)
        Me.cmdkopieren.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmdkopieren, "Kopieren")
        Me.cmdkopieren.UseVisualStyleBackColor = True
        Me.cmdkopieren.Visible = False
        '
        'cmdlöschen
        '
        Me.cmdlöschen.Image = CType(resources.GetObject("cmdlöschen.Image"), System.Drawing.Image)
        Me.cmdlöschen.Location = New System.Drawing.Point(721, 9)
        Me.cmdlöschen.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdlöschen.Name = "cmdlöschen"
        Me.cmdlöschen.Size = New System.Drawing.Size(53, 49)
        Me.cmdlöschen.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.cmdlöschen, "Löschen")
        Me.cmdlöschen.UseVisualStyleBackColor = True
        Me.cmdlöschen.Visible = False
        '
        'cmdneu
        '
        Me.cmdneu.Image = CType(resources.GetObject("cmdneu.Image"), System.Drawing.Image)
        Me.cmdneu.Location = New System.Drawing.Point(508, 9)
        Me.cmdneu.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdneu.Name = "cmdneu"
        Me.cmdneu.Size = New System.Drawing.Size(53, 49)
        Me.cmdneu.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.cmdneu, "Neu")
        Me.cmdneu.UseVisualStyleBackColor = True
        Me.cmdneu.Visible = False
        '
        'txtmrechte
        '
        Me.txtmrechte.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtmrechte.Location = New System.Drawing.Point(1335, 598)
        Me.txtmrechte.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtmrechte.Name = "txtmrechte"
        Me.txtmrechte.ReadOnly = True
        Me.txtmrechte.ShortcutsEnabled = False
        Me.txtmrechte.Size = New System.Drawing.Size(132, 22)
        Me.txtmrechte.TabIndex = 47
        '
        'txtModus
        '
        Me.txtModus.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtModus.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtModus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModus.Location = New System.Drawing.Point(1335, 567)
        Me.txtModus.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtModus.Name = "txtModus"
        Me.txtModus.ReadOnly = True
        Me.txtModus.Size = New System.Drawing.Size(187, 24)
        Me.txtModus.TabIndex = 46
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.txtdbformat40)
        Me.TabPage2.Controls.Add(Me.txtdbformat39)
        Me.TabPage2.Controls.Add(Me.txtdbformat38)
        Me.TabPage2.Controls.Add(Me.txtdbformat37)
        Me.TabPage2.Controls.Add(Me.txtdbformat36)
        Me.TabPage2.Controls.Add(Me.txtdbformat35)
        Me.TabPage2.Controls.Add(Me.txtdbformat34)
        Me.TabPage2.Controls.Add(Me.txtdbformat33)
        Me.TabPage2.Controls.Add(Me.txtdbformat32)
        Me.TabPage2.Controls.Add(Me.txtdbformat31)
        Me.TabPage2.Controls.Add(Me.txtdbformat30)
        Me.TabPage2.Controls.Add(Me.txtdbid40)
        Me.TabPage2.Controls.Add(Me.txtdbid39)
        Me.TabPage2.Controls.Add(Me.txtdbid38)
        Me.TabPage2.Controls.Add(Me.txtdbid37)
        Me.TabPage2.Controls.Add(Me.txtdbid36)
        Me.TabPage2.Controls.Add(Me.txtdbid35)
        Me.TabPage2.Controls.Add(Me.txtdbid34)
        Me.TabPage2.Controls.Add(Me.txtdbid33)
        Me.TabPage2.Controls.Add(Me.txtdbid32)
        Me.TabPage2.Controls.Add(Me.txtdbid31)
        Me.TabPage2.Controls.Add(Me.txtdbid30)
        Me.TabPage2.Controls.Add(Me.txttreekey)
        Me.TabPage2.Controls.Add(Me.cbgruppe38)
        Me.TabPage2.Controls.Add(Me.cbgruppe40)
        Me.TabPage2.Controls.Add(Me.txtspalte40)
        Me.TabPage2.Controls.Add(Me.lbl40)
        Me.TabPage2.Controls.Add(Me.txtspalte39)
        Me.TabPage2.Controls.Add(Me.lbl39)
        Me.TabPage2.Controls.Add(Me.txtspalte38)
        Me.TabPage2.Controls.Add(Me.lbl38)
        Me.TabPage2.Controls.Add(Me.txtspalte37)
        Me.TabPage2.Controls.Add(Me.lbl37)
        Me.TabPage2.Controls.Add(Me.txtspalte36)
        Me.TabPage2.Controls.Add(Me.lbl36)
        Me.TabPage2.Controls.Add(Me.txtspalte35)
        Me.TabPage2.Controls.Add(Me.lbl35)
        Me.TabPage2.Controls.Add(Me.txtspalte34)
        Me.TabPage2.Controls.Add(Me.lbl34)
        Me.TabPage2.Controls.Add(Me.txtspalte33)
        Me.TabPage2.Controls.Add(Me.lbl33)
        Me.TabPage2.Controls.Add(Me.txtspalte32)
        Me.TabPage2.Controls.Add(Me.lbl32)
        Me.TabPage2.Controls.Add(Me.txtspalte31)
        Me.TabPage2.Controls.Add(Me.lbl31)
        Me.TabPage2.Controls.Add(Me.txtugru)
        Me.TabPage2.Controls.Add(Me.txtgru)
        Me.TabPage2.Controls.Add(Me.txtspalte30)
        Me.TabPage2.Controls.Add(Me.lbl30)
        Me.TabPage2.Controls.Add(Me.txtmrechte)
        Me.TabPage2.Controls.Add(Me.txtModus)
        Me.TabPage2.Controls.Add(Me.txtID)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage2.Size = New System.Drawing.Size(2020, 716)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Allgemein"
        '
        'txtdbformat40
        '
        Me.txtdbformat40.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbformat40.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbformat40.Location = New System.Drawing.Point(1692, 341)
        Me.txtdbformat40.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtdbformat40.MaxLength = 20
        Me.txtdbformat40.Name = "txtdbformat40"
        Me.txtdbformat40.Size = New System.Drawing.Size(252, 24)
        Me.txtdbformat40.TabIndex = 160
        '
        'txtdbformat39
        '
        Me.txtdbformat39.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbformat39.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbformat39.Location = New System.Drawing.Point(1692, 308)
        Me.txtdbformat39.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtdbformat39.MaxLength = 20
        Me.txtdbformat39.Name = "txtdbformat39"
        Me.txtdbformat39.Size = New System.Drawing.Size(252, 24)
        Me.txtdbformat39.TabIndex = 159
        '
        'txtdbformat38
        '
        Me.txtdbformat38.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbformat38.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbformat38.Location = New System.Drawing.Point(1692, 274)
        Me.txtdbformat38.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtdbformat38.MaxLength = 20
        Me.txtdbformat38.Name = "txtdbformat38"
        Me.txtdbformat38.Size = New System.Drawing.Size(252, 24)
        Me.txtdbformat38.TabIndex = 158
        '
        'txtdbformat37
        '
        Me.txtdbformat37.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbformat37.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbformat37.Location = New System.Drawing.Point(1692, 240)
        Me.txtdbformat37.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtdbformat37.MaxLength = 20
        Me.txtdbformat37.Name = "txtdbformat37"
        Me.txtdbformat37.Size = New System.Drawing.Size(252, 24)
        Me.txtdbformat37.TabIndex = 157
        '
        'txtdbformat36
        '
        Me.txtdbformat36.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbformat36.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbformat36.Location = New System.Drawing.Point(1692, 207)
        Me.txtdbformat36.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtdbformat36.MaxLength = 20
        Me.txtdbformat36.Name = "txtdbformat36"
        Me.txtdbformat36.Size = New System.Drawing.Size(252, 24)
        Me.txtdbformat36.TabIndex = 156
        '
        'txtdbformat35
        '
        Me.txtdbformat35.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbformat35.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbformat35.Location = New System.Drawing.Point(1692, 174)
        Me.txtdbformat35.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtdbformat35.MaxLength = 20
        Me.txtdbformat35.Name = "txtdbformat35"
        Me.txtdbformat35.Size = New System.Drawing.Size(252, 24)
        Me.txtdbformat35.TabIndex = 155
        '
        'txtdbformat34
        '
        Me.txtdbformat34.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbformat34.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbformat34.Location = New System.Drawing.Point(1692, 140)
        Me.txtdbformat34.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtdbformat34.MaxLength = 20
        Me.txtdbformat34.Name = "txtdbformat34"
        Me.txtdbformat34.Size = New System.Drawing.Size(252, 24)
        Me.txtdbformat34.TabIndex = 154
        '
        'txtdbformat33
        '
        Me.txtdbformat33.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbformat33.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbformat33.Location = New System.Drawing.Point(1692, 107)
        Me.txtdbformat33.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtdbformat33.MaxLength = 20
        Me.txtdbformat33.Name = "txtdbformat33"
        Me.txtdbformat33.Size = New System.Drawing.Size(252, 24)
        Me.txtdbformat33.TabIndex = 153
        '
        'txtdbformat32
        '
        Me.txtdbformat32.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbformat32.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbformat32.Location = New System.Drawing.Point(1692, 74)
        Me.txtdbformat32.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtdbformat32.MaxLength = 20
        Me.txtdbformat32.Name = "txtdbformat32"
        Me.txtdbformat32.Size = New System.Drawing.Size(252, 24)
        Me.txtdbformat32.TabIndex = 152
        '
        'txtdbformat31
        '
        Me.txtdbformat31.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbformat31.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbformat31.Location = New System.Drawing.Point(1692, 41)
        Me.txtdbformat31.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtdbformat31.MaxLength = 20
        Me.txtdbformat31.Name = "txtdbformat31"
        Me.txtdbformat31.Size = New System.Drawing.Size(252, 24)
        Me.txtdbformat31.TabIndex = 151
        '
        'txtdbformat30
        '
        Me.txtdbformat30.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbformat30.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbformat30.Location = New System.Drawing.Point(1692, 7)
        Me.txtdbformat30.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtdbformat30.MaxLength = 20
        Me.txtdbformat30.Name = "txtdbformat30"
        Me.txtdbformat30.Size = New System.Drawing.Size(252, 24)
        Me.txtdbformat30.TabIndex = 150
        '
        'txtdbid40
        '
        Me.txtdbid40.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbid40.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbid40.Location = New System.Drawing.Point(1564, 341)
        Me.txtdbid40.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtdbid40.MaxLength = 20
        Me.txtdbid40.Name = "txtdbid40"
        Me.txtdbid40.Size = New System.Drawing.Size(119, 24)
        Me.txtdbid40.TabIndex = 149
        '
        'txtdbid39
        '
        Me.txtdbid39.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbid39.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbid39.Location = New System.Drawing.Point(1564, 308)
        Me.txtdbid39.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtdbid39.MaxLength = 20
        Me.txtdbid39.Name = "txtdbid39"
        Me.txtdbid39.Size = New System.Drawing.Size(119, 24)
        Me.txtdbid39.TabIndex = 148
        '
        'txtdbid38
        '
        Me.txtdbid38.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbid38.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbid38.Location = New System.Drawing.Point(1564, 274)
        Me.txtdbid38.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtdbid38.MaxLength = 20
        Me.txtdbid38.Name = "txtdbid38"
        Me.txtdbid38.Size = New System.Drawing.Size(119, 24)
        Me.txtdbid38.TabIndex = 147
        '
        'txtdbid37
        '
        Me.txtdbid37.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbid37.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbid37.Location = New System.Drawing.Point(1564, 240)
        Me.txtdbid37.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtdbid37.MaxLength = 20
        Me.txtdbid37.Name = "txtdbid37"
        Me.txtdbid37.Size = New System.Drawing.Size(119, 24)
        Me.txtdbid37.TabIndex = 146
        '
        'txtdbid36
        '
        Me.txtdbid36.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbid36.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbid36.Location = New System.Drawing.Point(1564, 207)
        Me.txtdbid36.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtdbid36.MaxLength = 20
        Me.txtdbid36.Name = "txtdbid36"
        Me.txtdbid36.Size = New System.Drawing.Size(119, 24)
        Me.txtdbid36.TabIndex = 145
        '
        'txtdbid35
        '
        Me.txtdbid35.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbid35.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbid35.Location = New System.Drawing.Point(1564, 174)
        Me.txtdbid35.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtdbid35.MaxLength = 20
        Me.txtdbid35.Name = "txtdbid35"
        Me.txtdbid35.Size = New System.Drawing.Size(119, 24)
        Me.txtdbid35.TabIndex = 144
        '
        'txtdbid34
        '
        Me.txtdbid34.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbid34.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbid34.Location = New System.Drawing.Point(1564, 140)
        Me.txtdbid34.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtdbid34.MaxLength = 20
        Me.txtdbid34.Name = "txtdbid34"
        Me.txtdbid34.Size = New System.Drawing.Size(119, 24)
        Me.txtdbid34.TabIndex = 143
        '
        'txtdbid33
        '
        Me.txtdbid33.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbid33.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbid33.Location = New System.Drawing.Point(1564, 107)
        Me.txtdbid33.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtdbid33.MaxLength = 20
        Me.txtdbid33.Name = "txtdbid33"
        Me.txtdbid33.Size = New System.Drawing.Size(119, 24)
        Me.txtdbid33.TabIndex = 142
        '
        'txtdbid32
        '
        Me.txtdbid32.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbid32.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbid32.Location = New System.Drawing.Point(1564, 74)
        Me.txtdbid32.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtdbid32.MaxLength = 20
        Me.txtdbid32.Name = "txtdbid32"
        Me.txtdbid32.Size = New System.Drawing.Size(119, 24)
        Me.txtdbid32.TabIndex = 141
        '
        'txtdbid31
        '
        Me.txtdbid31.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbid31.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbid31.Location = New System.Drawing.Point(1564, 41)
        Me.txtdbid31.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtdbid31.MaxLength = 20
        Me.txtdbid31.Name = "txtdbid31"
        Me.txtdbid31.Size = New System.Drawing.Size(119, 24)
        Me.txtdbid31.TabIndex = 140
        '
        'txtdbid30
        '
        Me.txtdbid30.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtdbid30.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbid30.Location = New System.Drawing.Point(1564, 7)
        Me.txtdbid30.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtdbid30.MaxLength = 20
        Me.txtdbid30.Name = "txtdbid30"
        Me.txtdbid30.Size = New System.Drawing.Size(119, 24)
        Me.txtdbid30.TabIndex = 139
        '
        'txttreekey
        '
        Me.txttreekey.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txttreekey.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttreekey.Location = New System.Drawing.Point(295, 372)
        Me.txttreekey.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txttreekey.Name = "txttreekey"
        Me.txttreekey.Size = New System.Drawing.Size(187, 24)
        Me.txttreekey.TabIndex = 138
        '
        'cbgruppe38
        '
        Me.cbgruppe38.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbgruppe38.DropDownWidth = 350
        Me.cbgruppe38.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbgruppe38.FormattingEnabled = True
        Me.cbgruppe38.Items.AddRange(New Object() {"VERKAUF", "EINKAUF", "MITARBEITER"})
        Me.cbgruppe38.Location = New System.Drawing.Point(1511, 503)
        Me.cbgruppe38.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbgruppe38.MaxDropDownItems = 20
        Me.cbgruppe38.Name = "cbgruppe38"
        Me.cbgruppe38.Size = New System.Drawing.Size(76, 26)
        Me.cbgruppe38.TabIndex = 137
        Me.cbgruppe38.Visible = False
        '
        'cbgruppe40
        '
        Me.cbgruppe40.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbgruppe40.DropDownWidth = 350
        Me.cbgruppe40.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbgruppe40.FormattingEnabled = True
        Me.cbgruppe40.Items.AddRange(New Object() {"KUNDE", "LIEFERANT", "KUNDE/LIEFARANT"})
        Me.cbgruppe40.Location = New System.Drawing.Point(1596, 503)
        Me.cbgruppe40.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbgruppe40.MaxDropDownItems = 20
        Me.cbgruppe40.Name = "cbgruppe40"
        Me.cbgruppe40.Size = New System.Drawing.Size(76, 26)
        Me.cbgruppe40.TabIndex = 136
        Me.cbgruppe40.Visible = False
        '
        'txtspalte40
        '
        Me.txtspalte40.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte40.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte40.Location = New System.Drawing.Point(296, 340)
        Me.txtspalte40.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtspalte40.MaxLength = 30
        Me.txtspalte40.Name = "txtspalte40"
        Me.txtspalte40.Size = New System.Drawing.Size(1257, 24)
        Me.txtspalte40.TabIndex = 134
        '
        'lbl40
        '
        Me.lbl40.AutoSize = True
        Me.lbl40.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl40.Location = New System.Drawing.Point(7, 343)
        Me.lbl40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl40.Name = "lbl40"
        Me.lbl40.Size = New System.Drawing.Size(41, 17)
        Me.lbl40.TabIndex = 135
        Me.lbl40.Text = "lbl40"
        '
        'txtspalte39
        '
        Me.txtspalte39.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte39.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte39.Location = New System.Drawing.Point(297, 306)
        Me.txtspalte39.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtspalte39.MaxLength = 20
        Me.txtspalte39.Name = "txtspalte39"
        Me.txtspalte39.Size = New System.Drawing.Size(1257, 24)
        Me.txtspalte39.TabIndex = 100
        '
        'lbl39
        '
        Me.lbl39.AutoSize = True
        Me.lbl39.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl39.Location = New System.Drawing.Point(9, 310)
        Me.lbl39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl39.Name = "lbl39"
        Me.lbl39.Size = New System.Drawing.Size(41, 17)
        Me.lbl39.TabIndex = 133
        Me.lbl39.Text = "lbl39"
        '
        'txtspalte38
        '
        Me.txtspalte38.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte38.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte38.Location = New System.Drawing.Point(297, 273)
        Me.txtspalte38.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtspalte38.MaxLength = 20
        Me.txtspalte38.Name = "txtspalte38"
        Me.txtspalte38.Size = New System.Drawing.Size(1257, 24)
        Me.txtspalte38.TabIndex = 90
        '
        'lbl38
        '
        Me.lbl38.AutoSize = True
        Me.lbl38.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl38.Location = New System.Drawing.Point(9, 277)
        Me.lbl38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl38.Name = "lbl38"
        Me.lbl38.Size = New System.Drawing.Size(41, 17)
        Me.lbl38.TabIndex = 131
        Me.lbl38.Text = "lbl38"
        '
        'txtspalte37
        '
        Me.txtspalte37.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte37.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte37.Location = New System.Drawing.Point(297, 240)
        Me.txtspalte37.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtspalte37.MaxLength = 20
        Me.txtspalte37.Name = "txtspalte37"
        Me.txtspalte37.Size = New System.Drawing.Size(1257, 24)
        Me.txtspalte37.TabIndex = 80
        '
        'lbl37
        '
        Me.lbl37.AutoSize = True
        Me.lbl37.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl37.Location = New System.Drawing.Point(9, 244)
        Me.lbl37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl37.Name = "lbl37"
        Me.lbl37.Size = New System.Drawing.Size(41, 17)
        Me.lbl37.TabIndex = 129
        Me.lbl37.Text = "lbl37"
        '
        'txtspalte36
        '
        Me.txtspalte36.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte36.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte36.Location = New System.Drawing.Point(297, 207)
        Me.txtspalte36.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtspalte36.MaxLength = 20
        Me.txtspalte36.Name = "txtspalte36"
        Me.txtspalte36.Size = New System.Drawing.Size(1257, 24)
        Me.txtspalte36.TabIndex = 70
        '
        'lbl36
        '
        Me.lbl36.AutoSize = True
        Me.lbl36.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl36.Location = New System.Drawing.Point(9, 210)
        Me.lbl36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl36.Name = "lbl36"
        Me.lbl36.Size = New System.Drawing.Size(41, 17)
        Me.lbl36.TabIndex = 127
        Me.lbl36.Text = "lbl36"
        '
        'txtspalte35
        '
        Me.txtspalte35.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte35.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte35.Location = New System.Drawing.Point(297, 174)
        Me.txtspalte35.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtspalte35.MaxLength = 20
        Me.txtspalte35.Name = "txtspalte35"
        Me.txtspalte35.Size = New System.Drawing.Size(1257, 24)
        Me.txtspalte35.TabIndex = 60
        '
        'lbl35
        '
        Me.lbl35.AutoSize = True
        Me.lbl35.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl35.Location = New System.Drawing.Point(9, 177)
        Me.lbl35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl35.Name = "lbl35"
        Me.lbl35.Size = New System.Drawing.Size(41, 17)
        Me.lbl35.TabIndex = 125
        Me.lbl35.Text = "lbl35"
        '
        'txtspalte34
        '
        Me.txtspalte34.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte34.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte34.Location = New System.Drawing.Point(297, 140)
        Me.txtspalte34.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtspalte34.MaxLength = 20
        Me.txtspalte34.Name = "txtspalte34"
        Me.txtspalte34.Size = New System.Drawing.Size(1257, 24)
        Me.txtspalte34.TabIndex = 50
        '
        'lbl34
        '
        Me.lbl34.AutoSize = True
        Me.lbl34.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl34.Location = New System.Drawing.Point(9, 144)
        Me.lbl34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl34.Name = "lbl34"
        Me.lbl34.Size = New System.Drawing.Size(41, 17)
        Me.lbl34.TabIndex = 123
        Me.lbl34.Text = "lbl34"
        '
        'txtspalte33
        '
        Me.txtspalte33.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte33.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte33.Location = New System.Drawing.Point(297, 107)
        Me.txtspalte33.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtspalte33.MaxLength = 30
        Me.txtspalte33.Name = "txtspalte33"
        Me.txtspalte33.Size = New System.Drawing.Size(1257, 24)
        Me.txtspalte33.TabIndex = 40
        '
        'lbl33
        '
        Me.lbl33.AutoSize = True
        Me.lbl33.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl33.Location = New System.Drawing.Point(9, 111)
        Me.lbl33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl33.Name = "lbl33"
        Me.lbl33.Size = New System.Drawing.Size(41, 17)
        Me.lbl33.TabIndex = 121
        Me.lbl33.Text = "lbl33"
        '
        'txtspalte32
        '
        Me.txtspalte32.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte32.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte32.Location = New System.Drawing.Point(297, 74)
        Me.txtspalte32.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtspalte32.MaxLength = 254
        Me.txtspalte32.Name = "txtspalte32"
        Me.txtspalte32.Size = New System.Drawing.Size(1257, 24)
        Me.txtspalte32.TabIndex = 30
        '
        'lbl32
        '
        Me.lbl32.AutoSize = True
        Me.lbl32.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl32.Location = New System.Drawing.Point(9, 78)
        Me.lbl32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl32.Name = "lbl32"
        Me.lbl32.Size = New System.Drawing.Size(41, 17)
        Me.lbl32.TabIndex = 119
        Me.lbl32.Text = "lbl32"
        '
        'txtspalte31
        '
        Me.txtspalte31.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte31.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte31.Location = New System.Drawing.Point(297, 41)
        Me.txtspalte31.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtspalte31.MaxLength = 254
        Me.txtspalte31.Name = "txtspalte31"
        Me.txtspalte31.Size = New System.Drawing.Size(1257, 24)
        Me.txtspalte31.TabIndex = 20
        '
        'lbl31
        '
        Me.lbl31.AutoSize = True
        Me.lbl31.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl31.Location = New System.Drawing.Point(9, 44)
        Me.lbl31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl31.Name = "lbl31"
        Me.lbl31.Size = New System.Drawing.Size(41, 17)
        Me.lbl31.TabIndex = 117
        Me.lbl31.Text = "lbl31"
        '
        'txtugru
        '
        Me.txtugru.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtugru.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtugru.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtugru.Location = New System.Drawing.Point(687, 372)
        Me.txtugru.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtugru.Name = "txtugru"
        Me.txtugru.ReadOnly = True
        Me.txtugru.Size = New System.Drawing.Size(187, 24)
        Me.txtugru.TabIndex = 115
        '
        'txtgru
        '
        Me.txtgru.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtgru.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtgru.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtgru.Location = New System.Drawing.Point(491, 372)
        Me.txtgru.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtgru.Name = "txtgru"
        Me.txtgru.ReadOnly = True
        Me.txtgru.Size = New System.Drawing.Size(187, 24)
        Me.txtgru.TabIndex = 114
        '
        'txtspalte30
        '
        Me.txtspalte30.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtspalte30.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspalte30.Location = New System.Drawing.Point(297, 7)
        Me.txtspalte30.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtspalte30.MaxLength = 20
        Me.txtspalte30.Name = "txtspalte30"
        Me.txtspalte30.Size = New System.Drawing.Size(1257, 24)
        Me.txtspalte30.TabIndex = 10
        '
        'lbl30
        '
        Me.lbl30.AutoSize = True
        Me.lbl30.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl30.Location = New System.Drawing.Point(9, 11)
        Me.lbl30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl30.Name = "lbl30"
        Me.lbl30.Size = New System.Drawing.Size(41, 17)
        Me.lbl30.TabIndex = 112
        Me.lbl30.Text = "lbl30"
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID.Location = New System.Drawing.Point(1335, 629)
        Me.txtID.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(100, 24)
        Me.txtID.TabIndex = 45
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
        Me.DGVForm1.Size = New System.Drawing.Size(2008, 656)
        Me.DGVForm1.TabIndex = 5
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
        Me.SplitContainer2.Size = New System.Drawing.Size(2012, 708)
        Me.SplitContainer2.SplitterDistance = 43
        Me.SplitContainer2.SplitterWidth = 5
        Me.SplitContainer2.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.SplitContainer2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage1.Size = New System.Drawing.Size(2020, 716)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Filter"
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
        Me.TabControl1.Size = New System.Drawing.Size(2028, 745)
        Me.TabControl1.TabIndex = 2
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(13, 6)
        Me.lblInfo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(86, 25)
        Me.lblInfo.TabIndex = 0
        Me.lblInfo.Text = "Label1"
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
        Me.SplitContainer3.Size = New System.Drawing.Size(2032, 97)
        Me.SplitContainer3.SplitterDistance = 870
        Me.SplitContainer3.SplitterWidth = 5
        Me.SplitContainer3.TabIndex = 0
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
        Me.SplitContainer1.Size = New System.Drawing.Size(2032, 851)
        Me.SplitContainer1.SplitterDistance = 97
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 90
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(179, 17)
        Me.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(1654, 17)
        Me.ToolStripStatusLabel3.Spring = True
        Me.ToolStripStatusLabel3.Text = "ToolStripStatusLabel3"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.Black
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(179, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 851)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(2032, 22)
        Me.StatusStrip1.TabIndex = 89
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'frmzuordnungdokumente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(2032, 873)
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmzuordnungdokumente"
        Me.Text = "frmzuordnungdokumente"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.DGVForm1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdzeigen As System.Windows.Forms.Button
    Friend WithEvents btnvorwaerts As System.Windows.Forms.Button
    Friend WithEvents cmdschließen As System.Windows.Forms.Button
    Friend WithEvents btnrueckwaerts As System.Windows.Forms.Button
    Friend WithEvents cmdändern As System.Windows.Forms.Button
    Friend WithEvents cmdspeichern As System.Windows.Forms.Button
    Friend WithEvents cmdlöschen As System.Windows.Forms.Button
    Friend WithEvents cmdkopieren As System.Windows.Forms.Button
    Friend WithEvents cmdneu As System.Windows.Forms.Button
    Friend WithEvents txtmrechte As System.Windows.Forms.TextBox
    Friend WithEvents txtModus As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents DGVForm1 As System.Windows.Forms.DataGridView
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents txtugru As System.Windows.Forms.TextBox
    Friend WithEvents txtgru As System.Windows.Forms.TextBox
    Friend WithEvents txtspalte30 As System.Windows.Forms.TextBox
    Friend WithEvents lbl30 As System.Windows.Forms.Label
    Friend WithEvents txtspalte39 As System.Windows.Forms.TextBox
    Friend WithEvents lbl39 As System.Windows.Forms.Label
    Friend WithEvents txtspalte38 As System.Windows.Forms.TextBox
    Friend WithEvents lbl38 As System.Windows.Forms.Label
    Friend WithEvents txtspalte37 As System.Windows.Forms.TextBox
    Friend WithEvents lbl37 As System.Windows.Forms.Label
    Friend WithEvents txtspalte36 As System.Windows.Forms.TextBox
    Friend WithEvents lbl36 As System.Windows.Forms.Label
    Friend WithEvents txtspalte35 As System.Windows.Forms.TextBox
    Friend WithEvents lbl35 As System.Windows.Forms.Label
    Friend WithEvents txtspalte34 As System.Windows.Forms.TextBox
    Friend WithEvents lbl34 As System.Windows.Forms.Label
    Friend WithEvents txtspalte33 As System.Windows.Forms.TextBox
    Friend WithEvents lbl33 As System.Windows.Forms.Label
    Friend WithEvents txtspalte32 As System.Windows.Forms.TextBox
    Friend WithEvents lbl32 As System.Windows.Forms.Label
    Friend WithEvents txtspalte31 As System.Windows.Forms.TextBox
    Friend WithEvents lbl31 As System.Windows.Forms.Label
    Friend WithEvents txtspalte40 As System.Windows.Forms.TextBox
    Friend WithEvents lbl40 As System.Windows.Forms.Label
    Friend WithEvents cbgruppe40 As System.Windows.Forms.ComboBox
    Friend WithEvents cbgruppe38 As System.Windows.Forms.ComboBox
    Friend WithEvents txttreekey As System.Windows.Forms.TextBox
    Friend WithEvents txtdbid33 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbid32 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbid31 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbid30 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbid40 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbid39 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbid38 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbid37 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbid36 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbid35 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbid34 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbformat40 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbformat39 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbformat38 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbformat37 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbformat36 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbformat35 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbformat34 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbformat33 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbformat32 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbformat31 As System.Windows.Forms.TextBox
    Friend WithEvents txtdbformat30 As System.Windows.Forms.TextBox
End Class
