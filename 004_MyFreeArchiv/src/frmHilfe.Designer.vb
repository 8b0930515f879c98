<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHilfe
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHilfe))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Beschreibung")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Beschreibung Prozesshandbuch")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Hinweis")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lizenzarten")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lizenzvertrag")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Installation")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Deinstallation")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Genereller Maskenaufbau")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Erste Schritte")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Programmoberfläche")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Paßwort")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Berechtigung")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Menüleiste Paßwort", New System.Windows.Forms.TreeNode() {TreeNode11, TreeNode12})
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("User verwalten")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Logbuch")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Betriebsdaten")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lizenzschlüssel")
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Betriebssystem")
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dokumenten-Rechte")
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Aktenplan")
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Wertemengen")
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Erweiterte Eigenschaften")
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dokumentenart")
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Menüleiste Administrator", New System.Windows.Forms.TreeNode() {TreeNode13, TreeNode14, TreeNode15, TreeNode16, TreeNode17, TreeNode18, TreeNode19, TreeNode20, TreeNode21, TreeNode22, TreeNode23})
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Archivierte Objekte aufrufen")
        Dim TreeNode26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dokumenten-Archivierung und Verwaltung")
        Dim TreeNode27 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Archivierte Objekte", New System.Windows.Forms.TreeNode() {TreeNode25, TreeNode26})
        Dim TreeNode28 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Archivierte Objekte", New System.Windows.Forms.TreeNode() {TreeNode27})
        Dim TreeNode29 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Menüleiste Dokumentenarchiv", New System.Windows.Forms.TreeNode() {TreeNode28})
        Dim TreeNode30 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MyFreeArchiv Funktionen", New System.Windows.Forms.TreeNode() {TreeNode24, TreeNode29})
        Dim TreeNode31 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Schnittstelle zu anderen Systemen")
        Dim TreeNode32 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MyFreeArchiv-Schnittstellen", New System.Windows.Forms.TreeNode() {TreeNode31})
        Dim TreeNode33 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Preisliste")
        Dim TreeNode34 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Freeware")
        Dim TreeNode35 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MyFreeArchiv® Handbuch", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode6, TreeNode7, TreeNode8, TreeNode9, TreeNode10, TreeNode30, TreeNode32, TreeNode33, TreeNode34})
        Me.txttreeviewname = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.txthtmx = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.txtzahl = New System.Windows.Forms.TextBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.txtid = New System.Windows.Forms.TextBox()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txthash = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtdbpath = New System.Windows.Forms.TextBox()
        Me.btn01 = New System.Windows.Forms.Button()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.txthtml = New System.Windows.Forms.RichTextBox()
        Me.txthtmx1 = New System.Windows.Forms.TextBox()
        Me.txthtmx2 = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.txthtmx3 = New System.Windows.Forms.TextBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txttreeviewname
        '
        Me.txttreeviewname.Location = New System.Drawing.Point(659, 10)
        Me.txttreeviewname.Margin = New System.Windows.Forms.Padding(4)
        Me.txttreeviewname.Name = "txttreeviewname"
        Me.txttreeviewname.Size = New System.Drawing.Size(416, 22)
        Me.txttreeviewname.TabIndex = 89
        Me.txttreeviewname.Visible = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(460, 10)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(191, 28)
        Me.Button6.TabIndex = 87
        Me.Button6.Text = "DB speichern"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(240, 10)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(191, 28)
        Me.Button5.TabIndex = 86
        Me.Button5.Text = "Hilfe starten DB"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'txthtmx
        '
        Me.txthtmx.Location = New System.Drawing.Point(1172, 1)
        Me.txthtmx.Margin = New System.Windows.Forms.Padding(4)
        Me.txthtmx.Multiline = True
        Me.txthtmx.Name = "txthtmx"
        Me.txthtmx.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txthtmx.Size = New System.Drawing.Size(756, 163)
        Me.txthtmx.TabIndex = 85
        '
        'Button4
        '
        Me.Button4.Image = My.Resources.Resources.Delete
        Me.Button4.Location = New System.Drawing.Point(1092, 39)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(72, 53)
        Me.Button4.TabIndex = 84
        Me.Button4.Text = "..."
        Me.Button4.UseVisualStyleBackColor = True
        '
        'txtzahl
        '
        Me.txtzahl.Location = New System.Drawing.Point(659, 68)
        Me.txtzahl.Margin = New System.Windows.Forms.Padding(4)
        Me.txtzahl.Name = "txtzahl"
        Me.txtzahl.Size = New System.Drawing.Size(199, 22)
        Me.txtzahl.TabIndex = 83
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Folder.ico")
        Me.ImageList1.Images.SetKeyName(1, "Close folder.ico")
        Me.ImageList1.Images.SetKeyName(2, "Scenario.ico")
        '
        'txtid
        '
        Me.txtid.Location = New System.Drawing.Point(867, 68)
        Me.txtid.Margin = New System.Windows.Forms.Padding(4)
        Me.txtid.Name = "txtid"
        Me.txtid.Size = New System.Drawing.Size(57, 22)
        Me.txtid.TabIndex = 88
        '
        'TreeView1
        '
        Me.TreeView1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(7, 348)
        Me.TreeView1.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView1.Name = "TreeView1"
        TreeNode1.Name = "2"
        TreeNode1.Tag = "1001"
        TreeNode1.Text = "Beschreibung"
        TreeNode2.Name = "2"
        TreeNode2.Tag = "500"
        TreeNode2.Text = "Beschreibung Prozesshandbuch"
        TreeNode3.Name = "2"
        TreeNode3.Tag = "1010"
        TreeNode3.Text = "Hinweis"
        TreeNode4.Name = "2"
        TreeNode4.Tag = "1020"
        TreeNode4.Text = "Lizenzarten"
        TreeNode5.Name = "2"
        TreeNode5.Tag = "1030"
        TreeNode5.Text = "Lizenzvertrag"
        TreeNode6.Name = "2"
        TreeNode6.Tag = "1040"
        TreeNode6.Text = "Installation"
        TreeNode7.Name = "2"
        TreeNode7.Tag = "1050"
        TreeNode7.Text = "Deinstallation"
        TreeNode8.Name = "2"
        TreeNode8.Tag = "1060"
        TreeNode8.Text = "Genereller Maskenaufbau"
        TreeNode9.Name = "2"
        TreeNode9.Tag = "1070"
        TreeNode9.Text = "Erste Schritte"
        TreeNode10.Name = "2"
        TreeNode10.Tag = "1080"
        TreeNode10.Text = "Programmoberfläche"
        TreeNode11.Name = "2"
        TreeNode11.Tag = "3110"
        TreeNode11.Text = "Paßwort"
        TreeNode12.Name = "2"
        TreeNode12.Tag = "3120"
        TreeNode12.Text = "Berechtigung"
        TreeNode13.Name = "0"
        TreeNode13.Tag = "3100"
        TreeNode13.Text = "Menüleiste Paßwort"
        TreeNode14.Name = "2"
        TreeNode14.Tag = "3130"
        TreeNode14.Text = "User verwalten"
        TreeNode15.Name = "2"
        TreeNode15.Tag = "3140"
        TreeNode15.Text = "Logbuch"
        TreeNode16.Name = "2"
        TreeNode16.Tag = "3150"
        TreeNode16.Text = "Betriebsdaten"
        TreeNode17.Name = "2"
        TreeNode17.Tag = "3160"
        TreeNode17.Text = "Lizenzschlüssel"
        TreeNode18.Name = "2"
        TreeNode18.Tag = "3170"
        TreeNode18.Text = "Betriebssystem"
        TreeNode19.Name = "2"
        TreeNode19.Tag = "3180"
        TreeNode19.Text = "Dokumenten-Rechte"
        TreeNode20.Name = "2"
        TreeNode20.Tag = "4120"
        TreeNode20.Text = "Aktenplan"
        TreeNode21.Name = "2"
        TreeNode21.Tag = "3190"
        TreeNode21.Text = "Wertemengen"
        TreeNode22.Name = "2"
        TreeNode22.Tag = "3200"
        TreeNode22.Text = "Erweiterte Eigenschaften"
        TreeNode23.Name = "2"
        TreeNode23.Tag = "3210"
        TreeNode23.Text = "Dokumentenart"
        TreeNode24.Name = "0"
        TreeNode24.Tag = "3000"
        TreeNode24.Text = "Menüleiste Administrator"
        TreeNode25.Name = "2"
        TreeNode25.Tag = "4220"
        TreeNode25.Text = "Archivierte Objekte aufrufen"
        TreeNode26.Name = "2"
        TreeNode26.Tag = "4230"
        TreeNode26.Text = "Dokumenten-Archivierung und Verwaltung"
        TreeNode27.Name = "0"
        TreeNode27.Tag = "4210"
        TreeNode27.Text = "Archivierte Objekte"
        TreeNode28.Name = "0"
        TreeNode28.Tag = "4200"
        TreeNode28.Text = "Archivierte Objekte"
        TreeNode29.Name = "0"
        TreeNode29.Tag = "4000"
        TreeNode29.Text = "Menüleiste Dokumentenarchiv"
        TreeNode30.Name = "0"
        TreeNode30.Tag = "2000"
        TreeNode30.Text = "MyFreeArchiv Funktionen"
        TreeNode31.Name = "2"
        TreeNode31.Tag = "5100"
        TreeNode31.Text = "Schnittstelle zu anderen Systemen"
        TreeNode32.Name = "0"
        TreeNode32.Tag = "5000"
        TreeNode32.Text = "MyFreeArchiv-Schnittstellen"
        TreeNode33.Name = "2"
        TreeNode33.Tag = "6000"
        TreeNode33.Text = "Preisliste"
        TreeNode34.Name = "2"
        TreeNode34.Tag = "9999"
        TreeNode34.Text = "Freeware"
        TreeNode35.Name = "0"
        TreeNode35.Tag = "1000"
        TreeNode35.Text = "MyFreeArchiv® Handbuch"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode35})
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Size = New System.Drawing.Size(496, 738)
        Me.TreeView1.TabIndex = 82
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(512, 348)
        Me.WebBrowser1.Margin = New System.Windows.Forms.Padding(4)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(27, 25)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(1539, 738)
        Me.WebBrowser1.TabIndex = 81
        Me.WebBrowser1.TabStop = False
        Me.WebBrowser1.Url = New System.Uri("http://Verschlüsseln", System.UriKind.Absolute)
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(8, 142)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(150, 28)
        Me.Button3.TabIndex = 79
        Me.Button3.Text = "Hilfe starten"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txthash
        '
        Me.txthash.Location = New System.Drawing.Point(4, 97)
        Me.txthash.Margin = New System.Windows.Forms.Padding(4)
        Me.txthash.Name = "txthash"
        Me.txthash.Size = New System.Drawing.Size(592, 22)
        Me.txthash.TabIndex = 78
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(604, 97)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 28)
        Me.Button1.TabIndex = 77
        Me.Button1.Text = "Hash"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(604, 66)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(47, 28)
        Me.Button2.TabIndex = 76
        Me.Button2.Text = "..."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtdbpath
        '
        Me.txtdbpath.Location = New System.Drawing.Point(4, 68)
        Me.txtdbpath.Margin = New System.Windows.Forms.Padding(4)
        Me.txtdbpath.Name = "txtdbpath"
        Me.txtdbpath.Size = New System.Drawing.Size(592, 22)
        Me.txtdbpath.TabIndex = 75
        '
        'btn01
        '
        Me.btn01.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn01.ForeColor = System.Drawing.Color.Black
        Me.btn01.Location = New System.Drawing.Point(4, 5)
        Me.btn01.Margin = New System.Windows.Forms.Padding(4)
        Me.btn01.Name = "btn01"
        Me.btn01.Size = New System.Drawing.Size(140, 37)
        Me.btn01.TabIndex = 74
        Me.btn01.Text = "Excel starten"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "C:\Users\Benutzer\Documents\BookME\MyFreeArchiv-Prozesshandbuch.chm"
        '
        'txthtml
        '
        Me.txthtml.Location = New System.Drawing.Point(7, 1007)
        Me.txthtml.Margin = New System.Windows.Forms.Padding(4)
        Me.txthtml.Name = "txthtml"
        Me.txthtml.Size = New System.Drawing.Size(1633, 11)
        Me.txthtml.TabIndex = 80
        Me.txthtml.Text = ""
        Me.txthtml.Visible = False
        '
        'txthtmx1
        '
        Me.txthtmx1.Location = New System.Drawing.Point(9, 177)
        Me.txthtmx1.Margin = New System.Windows.Forms.Padding(4)
        Me.txthtmx1.Multiline = True
        Me.txthtmx1.Name = "txthtmx1"
        Me.txthtmx1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txthtmx1.Size = New System.Drawing.Size(756, 163)
        Me.txthtmx1.TabIndex = 90
        '
        'txthtmx2
        '
        Me.txthtmx2.Location = New System.Drawing.Point(775, 177)
        Me.txthtmx2.Margin = New System.Windows.Forms.Padding(4)
        Me.txthtmx2.Multiline = True
        Me.txthtmx2.Name = "txthtmx2"
        Me.txthtmx2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txthtmx2.Size = New System.Drawing.Size(756, 163)
        Me.txthtmx2.TabIndex = 91
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(158, 142)
        Me.Button7.Margin = New System.Windows.Forms.Padding(4)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(191, 28)
        Me.Button7.TabIndex = 92
        Me.Button7.Text = "Verschlüsseln"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(349, 142)
        Me.Button8.Margin = New System.Windows.Forms.Padding(4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(150, 28)
        Me.Button8.TabIndex = 93
        Me.Button8.Text = "Entschlüsseln"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'txthtmx3
        '
        Me.txthtmx3.Location = New System.Drawing.Point(1540, 177)
        Me.txthtmx3.Margin = New System.Windows.Forms.Padding(4)
        Me.txthtmx3.Multiline = True
        Me.txthtmx3.Name = "txthtmx3"
        Me.txthtmx3.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txthtmx3.Size = New System.Drawing.Size(756, 163)
        Me.txthtmx3.TabIndex = 94
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(499, 142)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(150, 28)
        Me.Button9.TabIndex = 95
        Me.Button9.Text = "HTML entschlüsselt"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(649, 142)
        Me.Button10.Margin = New System.Windows.Forms.Padding(4)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(150, 28)
        Me.Button10.TabIndex = 96
        Me.Button10.Text = "Datei schreiben"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(799, 142)
        Me.Button11.Margin = New System.Windows.Forms.Padding(4)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(150, 28)
        Me.Button11.TabIndex = 97
        Me.Button11.Text = "Prozess"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'frmHilfe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1924, 1055)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.txthtmx3)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.txthtmx2)
        Me.Controls.Add(Me.txthtmx1)
        Me.Controls.Add(Me.txttreeviewname)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.txthtmx)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.txtzahl)
        Me.Controls.Add(Me.txtid)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.txthash)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.txtdbpath)
        Me.Controls.Add(Me.btn01)
        Me.Controls.Add(Me.txthtml)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmHilfe"
        Me.Text = "frmHilfe"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txttreeviewname As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents txthtmx As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents txtzahl As System.Windows.Forms.TextBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents txtid As System.Windows.Forms.TextBox
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents txthash As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtdbpath As System.Windows.Forms.TextBox
    Friend WithEvents btn01 As System.Windows.Forms.Button
    Private WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents txthtml As System.Windows.Forms.RichTextBox
    Friend WithEvents txthtmx1 As System.Windows.Forms.TextBox
    Friend WithEvents txthtmx2 As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents txthtmx3 As System.Windows.Forms.TextBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
End Class
