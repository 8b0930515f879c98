<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmhilfe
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmhilfe))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Beschreibung")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Hinweis")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lizenzarten")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lizenzvertrag")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Installation")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Deinstallation")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Genereller Maskenaufbau")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Erste Schritte")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Programmoberfläche")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Paßwort")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Berechtigung")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Menüleiste Paßwort", New System.Windows.Forms.TreeNode() {TreeNode10, TreeNode11})
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("User verwalten")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Logbuch")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Betriebsdaten")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lizenzschlüssel")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Betriebssystem")
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dokumenten-Rechte")
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Aktenplan")
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Wertemengen")
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Erweiterte Eigenschaften")
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dokumentenart")
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Menüleiste Administrator", New System.Windows.Forms.TreeNode() {TreeNode12, TreeNode13, TreeNode14, TreeNode15, TreeNode16, TreeNode17, TreeNode18, TreeNode19, TreeNode20, TreeNode21, TreeNode22})
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Archivierte Objekte aufrufen")
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dokumenten-Archivierung und Verwaltung")
        Dim TreeNode26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Archivierte Objekte", New System.Windows.Forms.TreeNode() {TreeNode24, TreeNode25})
        Dim TreeNode27 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Archivierte Objekte", New System.Windows.Forms.TreeNode() {TreeNode26})
        Dim TreeNode28 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Menüleiste Dokumentenarchiv", New System.Windows.Forms.TreeNode() {TreeNode27})
        Dim TreeNode29 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MyFreeArchiv Funktionen", New System.Windows.Forms.TreeNode() {TreeNode23, TreeNode28})
        Dim TreeNode30 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Schnittstelle zu anderen Systemen")
        Dim TreeNode31 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MyFreeArchiv-Schnittstellen", New System.Windows.Forms.TreeNode() {TreeNode30})
        Dim TreeNode32 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MyFreeArchiv® Handbuch", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode6, TreeNode7, TreeNode8, TreeNode9, TreeNode29, TreeNode31})
        Dim TreeNode33 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Beschreibung")
        Dim TreeNode34 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Hinweis")
        Dim TreeNode35 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lizenzarten")
        Dim TreeNode36 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Installation")
        Dim TreeNode37 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Deinstallation")
        Dim TreeNode38 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Genereller Maskenaufbau")
        Dim TreeNode39 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Erste Schritte")
        Dim TreeNode40 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Programmoberfläche")
        Dim TreeNode41 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Paßwort")
        Dim TreeNode42 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Berechtigung")
        Dim TreeNode43 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Menüleiste Paßwort", New System.Windows.Forms.TreeNode() {TreeNode41, TreeNode42})
        Dim TreeNode44 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("User verwalten")
        Dim TreeNode45 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Logbuch")
        Dim TreeNode46 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Betriebsdaten")
        Dim TreeNode47 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lizenzschlüssel")
        Dim TreeNode48 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Betriebssystem")
        Dim TreeNode49 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dokumenten-Rechte")
        Dim TreeNode50 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Aktenplan")
        Dim TreeNode51 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Wertemengen")
        Dim TreeNode52 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Erweiterte Eigenschaften")
        Dim TreeNode53 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dokumentenart")
        Dim TreeNode54 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Menüleiste Administrator", New System.Windows.Forms.TreeNode() {TreeNode43, TreeNode44, TreeNode45, TreeNode46, TreeNode47, TreeNode48, TreeNode49, TreeNode50, TreeNode51, TreeNode52, TreeNode53})
        Dim TreeNode55 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Archivierte Objekte aufrufen")
        Dim TreeNode56 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dokumenten-Archivierung und Verwaltung")
        Dim TreeNode57 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Archivierte Objekte", New System.Windows.Forms.TreeNode() {TreeNode55, TreeNode56})
        Dim TreeNode58 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Archivierte Objekte", New System.Windows.Forms.TreeNode() {TreeNode57})
        Dim TreeNode59 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Menüleiste Dokumentenarchiv", New System.Windows.Forms.TreeNode() {TreeNode58})
        Dim TreeNode60 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MyFreeArchiv Funktionen", New System.Windows.Forms.TreeNode() {TreeNode54, TreeNode59})
        Dim TreeNode61 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Schnittstelle zu anderen Systemen")
        Dim TreeNode62 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MyFreeArchiv Schnittstellen", New System.Windows.Forms.TreeNode() {TreeNode61})
        Dim TreeNode63 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Preisliste")
        Dim TreeNode64 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MyFreeArchiv® Handbuch", New System.Windows.Forms.TreeNode() {TreeNode33, TreeNode34, TreeNode35, TreeNode36, TreeNode37, TreeNode38, TreeNode39, TreeNode40, TreeNode60, TreeNode62, TreeNode63})
        Dim TreeNode65 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Beschreibung")
        Dim TreeNode66 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Hinweis")
        Dim TreeNode67 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lizenzarten")
        Dim TreeNode68 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Installation")
        Dim TreeNode69 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Deinstallation")
        Dim TreeNode70 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Genereller Maskenaufbau")
        Dim TreeNode71 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Erste Schritte")
        Dim TreeNode72 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Programmoberfläche")
        Dim TreeNode73 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Preisliste")
        Dim TreeNode74 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MyFreeArchiv® Installationshandbuch", New System.Windows.Forms.TreeNode() {TreeNode65, TreeNode66, TreeNode67, TreeNode68, TreeNode69, TreeNode70, TreeNode71, TreeNode72, TreeNode73})
        Dim TreeNode75 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Beschreibung")
        Dim TreeNode76 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Hinweis")
        Dim TreeNode77 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lizenzarten")
        Dim TreeNode78 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lizenzvertrag")
        Dim TreeNode79 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Installation")
        Dim TreeNode80 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Deinstallation")
        Dim TreeNode81 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Genereller Maskenaufbau")
        Dim TreeNode82 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Erste Schritte")
        Dim TreeNode83 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Programmoberfläche")
        Dim TreeNode84 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Preisliste")
        Dim TreeNode85 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MyFreeArchiv® Installationshandbuch", New System.Windows.Forms.TreeNode() {TreeNode75, TreeNode76, TreeNode77, TreeNode78, TreeNode79, TreeNode80, TreeNode81, TreeNode82, TreeNode83, TreeNode84})
        Dim TreeNode86 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Beschreibung")
        Dim TreeNode87 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Hinweis")
        Dim TreeNode88 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lizenzarten")
        Dim TreeNode89 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lizenzvertrag")
        Dim TreeNode90 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Installation")
        Dim TreeNode91 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Deinstallation")
        Dim TreeNode92 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Genereller Maskenaufbau")
        Dim TreeNode93 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Erste Schritte")
        Dim TreeNode94 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Programmoberfläche")
        Dim TreeNode95 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Paßwort")
        Dim TreeNode96 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Berechtigung")
        Dim TreeNode97 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Menüleiste Paßwort", New System.Windows.Forms.TreeNode() {TreeNode95, TreeNode96})
        Dim TreeNode98 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("User verwalten")
        Dim TreeNode99 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Logbuch")
        Dim TreeNode100 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Betriebsdaten")
        Dim TreeNode101 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lizenzschlüssel")
        Dim TreeNode102 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Betriebssystem")
        Dim TreeNode103 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dokumenten-Rechte")
        Dim TreeNode104 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Menüleiste Administrator", New System.Windows.Forms.TreeNode() {TreeNode97, TreeNode98, TreeNode99, TreeNode100, TreeNode101, TreeNode102, TreeNode103})
        Dim TreeNode105 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Datenarchiv Strukturbaum - Bearbeiten -")
        Dim TreeNode106 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Datenarchiv-Strukturbaum", New System.Windows.Forms.TreeNode() {TreeNode105})
        Dim TreeNode107 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Stammdaten", New System.Windows.Forms.TreeNode() {TreeNode106})
        Dim TreeNode108 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Archivierte Objekte aufrufen")
        Dim TreeNode109 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dokumenten-Archivierung und Verwaltung")
        Dim TreeNode110 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Archivierte Objekte", New System.Windows.Forms.TreeNode() {TreeNode108, TreeNode109})
        Dim TreeNode111 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Archivierte Objekte", New System.Windows.Forms.TreeNode() {TreeNode110})
        Dim TreeNode112 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Menüleiste Dokumentenarchiv", New System.Windows.Forms.TreeNode() {TreeNode107, TreeNode111})
        Dim TreeNode113 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MyFreeArchiv Funktionen", New System.Windows.Forms.TreeNode() {TreeNode104, TreeNode112})
        Dim TreeNode114 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Schnittstelle zu anderen Systemen")
        Dim TreeNode115 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MyFreeArchiv Schnittstellen", New System.Windows.Forms.TreeNode() {TreeNode114})
        Dim TreeNode116 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Preisliste")
        Dim TreeNode117 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MyFreeArchiv® Handbuch", New System.Windows.Forms.TreeNode() {TreeNode86, TreeNode87, TreeNode88, TreeNode89, TreeNode90, TreeNode91, TreeNode92, TreeNode93, TreeNode94, TreeNode113, TreeNode115, TreeNode116})
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.txtzahl = New System.Windows.Forms.TextBox()
        Me.txthtmx = New System.Windows.Forms.TextBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.TreeView5 = New System.Windows.Forms.TreeView()
        Me.TreeView2 = New System.Windows.Forms.TreeView()
        Me.txthtmx2 = New System.Windows.Forms.TextBox()
        Me.txthtmx1 = New System.Windows.Forms.TextBox()
        Me.TreeView4 = New System.Windows.Forms.TreeView()
        Me.TreeView3 = New System.Windows.Forms.TreeView()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "C:\Users\Max Mustermann\Documents\BookME\MyFreeArchiv-Prozesshandbuch.chm"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(1067, 757)
        Me.WebBrowser1.TabIndex = 65
        Me.WebBrowser1.TabStop = False
        Me.WebBrowser1.WebBrowserShortcutsEnabled = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Folder.ico")
        Me.ImageList1.Images.SetKeyName(1, "Close folder.ico")
        Me.ImageList1.Images.SetKeyName(2, "Scenario.ico")
        '
        'txtzahl
        '
        Me.txtzahl.Location = New System.Drawing.Point(401, 217)
        Me.txtzahl.Name = "txtzahl"
        Me.txtzahl.Size = New System.Drawing.Size(150, 20)
        Me.txtzahl.TabIndex = 67
        '
        'txthtmx
        '
        Me.txthtmx.Location = New System.Drawing.Point(558, 213)
        Me.txthtmx.Multiline = True
        Me.txthtmx.Name = "txthtmx"
        Me.txthtmx.Size = New System.Drawing.Size(568, 133)
        Me.txthtmx.TabIndex = 69
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TreeView5)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TreeView2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txthtmx2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txthtmx1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TreeView4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TreeView3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.WebBrowser1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1443, 761)
        Me.SplitContainer1.SplitterDistance = 368
        Me.SplitContainer1.TabIndex = 70
        '
        'TreeView1
        '
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        TreeNode1.Name = "2"
        TreeNode1.Tag = "1001"
        TreeNode1.Text = "Beschreibung"
        TreeNode2.Name = "2"
        TreeNode2.Tag = "1010"
        TreeNode2.Text = "Hinweis"
        TreeNode3.Name = "2"
        TreeNode3.Tag = "1020"
        TreeNode3.Text = "Lizenzarten"
        TreeNode4.Name = "2"
        TreeNode4.Tag = "1030"
        TreeNode4.Text = "Lizenzvertrag"
        TreeNode5.Name = "2"
        TreeNode5.Tag = "1040"
        TreeNode5.Text = "Installation"
        TreeNode6.Name = "2"
        TreeNode6.Tag = "1050"
        TreeNode6.Text = "Deinstallation"
        TreeNode7.Name = "2"
        TreeNode7.Tag = "1060"
        TreeNode7.Text = "Genereller Maskenaufbau"
        TreeNode8.Name = "2"
        TreeNode8.Tag = "1070"
        TreeNode8.Text = "Erste Schritte"
        TreeNode9.Name = "2"
        TreeNode9.Tag = "1080"
        TreeNode9.Text = "Programmoberfläche"
        TreeNode10.Name = "2"
        TreeNode10.Tag = "3110"
        TreeNode10.Text = "Paßwort"
        TreeNode11.Name = "2"
        TreeNode11.Tag = "3120"
        TreeNode11.Text = "Berechtigung"
        TreeNode12.Name = "0"
        TreeNode12.Tag = "3100"
        TreeNode12.Text = "Menüleiste Paßwort"
        TreeNode13.Name = "2"
        TreeNode13.Tag = "3130"
        TreeNode13.Text = "User verwalten"
        TreeNode14.Name = "2"
        TreeNode14.Tag = "3140"
        TreeNode14.Text = "Logbuch"
        TreeNode15.Name = "2"
        TreeNode15.Tag = "3150"
        TreeNode15.Text = "Betriebsdaten"
        TreeNode16.Name = "2"
        TreeNode16.Tag = "3160"
        TreeNode16.Text = "Lizenzschlüssel"
        TreeNode17.Name = "2"
        TreeNode17.Tag = "3170"
        TreeNode17.Text = "Betriebssystem"
        TreeNode18.Name = "2"
        TreeNode18.Tag = "3180"
        TreeNode18.Text = "Dokumenten-Rechte"
        TreeNode19.Name = "2"
        TreeNode19.Tag = "4120"
        TreeNode19.Text = "Aktenplan"
        TreeNode20.Name = "2"
        TreeNode20.Tag = "3190"
        TreeNode20.Text = "Wertemengen"
        TreeNode21.Name = "2"
        TreeNode21.Tag = "3200"
        TreeNode21.Text = "Erweiterte Eigenschaften"
        TreeNode22.Name = "2"
        TreeNode22.Tag = "3210"
        TreeNode22.Text = "Dokumentenart"
        TreeNode23.Name = "0"
        TreeNode23.Tag = "3000"
        TreeNode23.Text = "Menüleiste Administrator"
        TreeNode24.Name = "2"
        TreeNode24.Tag = "4220"
        TreeNode24.Text = "Archivierte Objekte aufrufen"
        TreeNode25.Name = "2"
        TreeNode25.Tag = "4230"
        TreeNode25.Text = "Dokumenten-Archivierung und Verwaltung"
        TreeNode26.Name = "0"
        TreeNode26.Tag = "4210"
        TreeNode26.Text = "Archivierte Objekte"
        TreeNode27.Name = "0"
        TreeNode27.Tag = "4200"
        TreeNode27.Text = "Archivierte Objekte"
        TreeNode28.Name = "0"
        TreeNode28.Tag = "4000"
        TreeNode28.Text = "Menüleiste Dokumentenarchiv"
        TreeNode29.Name = "0"
        TreeNode29.Tag = "2000"
        TreeNode29.Text = "MyFreeArchiv Funktionen"
        TreeNode30.Name = "2"
        TreeNode30.Tag = "5100"
        TreeNode30.Text = "Schnittstelle zu anderen Systemen"
        TreeNode31.Name = "0"
        TreeNode31.Tag = "5000"
        TreeNode31.Text = "MyFreeArchiv-Schnittstellen"
        TreeNode32.Name = "0"
        TreeNode32.Tag = "1000"
        TreeNode32.Text = "MyFreeArchiv® Handbuch"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode32})
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Size = New System.Drawing.Size(364, 757)
        Me.TreeView1.TabIndex = 83
        '
        'TreeView5
        '
        Me.TreeView5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView5.ImageIndex = 0
        Me.TreeView5.ImageList = Me.ImageList1
        Me.TreeView5.Location = New System.Drawing.Point(28, 336)
        Me.TreeView5.Name = "TreeView5"
        TreeNode33.Name = "2"
        TreeNode33.Tag = "1001"
        TreeNode33.Text = "Beschreibung"
        TreeNode34.Name = "2"
        TreeNode34.Tag = "1010"
        TreeNode34.Text = "Hinweis"
        TreeNode35.Name = "2"
        TreeNode35.Tag = "1020"
        TreeNode35.Text = "Lizenzarten"
        TreeNode36.Name = "2"
        TreeNode36.Tag = "1040"
        TreeNode36.Text = "Installation"
        TreeNode37.Name = "2"
        TreeNode37.Tag = "1050"
        TreeNode37.Text = "Deinstallation"
        TreeNode38.Name = "2"
        TreeNode38.Tag = "1060"
        TreeNode38.Text = "Genereller Maskenaufbau"
        TreeNode39.Name = "2"
        TreeNode39.Tag = "1070"
        TreeNode39.Text = "Erste Schritte"
        TreeNode40.Name = "2"
        TreeNode40.Tag = "1080"
        TreeNode40.Text = "Programmoberfläche"
        TreeNode41.Name = "2"
        TreeNode41.Tag = "3110"
        TreeNode41.Text = "Paßwort"
        TreeNode42.Name = "2"
        TreeNode42.Tag = "3120"
        TreeNode42.Text = "Berechtigung"
        TreeNode43.Name = "0"
        TreeNode43.Tag = "3100"
        TreeNode43.Text = "Menüleiste Paßwort"
        TreeNode44.Name = "2"
        TreeNode44.Tag = "3130"
        TreeNode44.Text = "User verwalten"
        TreeNode45.Name = "2"
        TreeNode45.Tag = "3140"
        TreeNode45.Text = "Logbuch"
        TreeNode46.Name = "2"
        TreeNode46.Tag = "3150"
        TreeNode46.Text = "Betriebsdaten"
        TreeNode47.Name = "2"
        TreeNode47.Tag = "3160"
        TreeNode47.Text = "Lizenzschlüssel"
        TreeNode48.Name = "2"
        TreeNode48.Tag = "3170"
        TreeNode48.Text = "Betriebssystem"
        TreeNode49.Name = "2"
        TreeNode49.Tag = "3180"
        TreeNode49.Text = "Dokumenten-Rechte"
        TreeNode50.Name = "2"
        TreeNode50.Tag = "3190"
        TreeNode50.Text = "Aktenplan"
        TreeNode51.Name = "2"
        TreeNode51.Tag = "3200"
        TreeNode51.Text = "Wertemengen"
        TreeNode52.Name = "2"
        TreeNode52.Tag = "3210"
        TreeNode52.Text = "Erweiterte Eigenschaften"
        TreeNode53.Name = "2"
        TreeNode53.Tag = "3220"
        TreeNode53.Text = "Dokumentenart"
        TreeNode54.Name = "0"
        TreeNode54.Tag = "3000"
        TreeNode54.Text = "Menüleiste Administrator"
        TreeNode55.Name = "2"
        TreeNode55.Tag = "4220"
        TreeNode55.Text = "Archivierte Objekte aufrufen"
        TreeNode56.Name = "2"
        TreeNode56.Tag = "4230"
        TreeNode56.Text = "Dokumenten-Archivierung und Verwaltung"
        TreeNode57.Name = "0"
        TreeNode57.Tag = "4210"
        TreeNode57.Text = "Archivierte Objekte"
        TreeNode58.Name = "0"
        TreeNode58.Tag = "4200"
        TreeNode58.Text = "Archivierte Objekte"
        TreeNode59.Name = "0"
        TreeNode59.Tag = "4000"
        TreeNode59.Text = "Menüleiste Dokumentenarchiv"
        TreeNode60.Name = "0"
        TreeNode60.Tag = "2000"
        TreeNode60.Text = "MyFreeArchiv Funktionen"
        TreeNode61.Name = "2"
        TreeNode61.Tag = "5100"
        TreeNode61.Text = "Schnittstelle zu anderen Systemen"
        TreeNode62.Name = "0"
        TreeNode62.Tag = "5000"
        TreeNode62.Text = "MyFreeArchiv Schnittstellen"
        TreeNode63.Name = "2"
        TreeNode63.Tag = "6000"
        TreeNode63.Text = "Preisliste"
        TreeNode64.Name = "0"
        TreeNode64.Tag = "1000"
        TreeNode64.Text = "MyFreeArchiv® Handbuch"
        Me.TreeView5.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode64})
        Me.TreeView5.SelectedImageIndex = 0
        Me.TreeView5.Size = New System.Drawing.Size(231, 134)
        Me.TreeView5.TabIndex = 67
        Me.TreeView5.Visible = False
        '
        'TreeView2
        '
        Me.TreeView2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView2.ImageIndex = 0
        Me.TreeView2.ImageList = Me.ImageList1
        Me.TreeView2.Location = New System.Drawing.Point(482, 184)
        Me.TreeView2.Name = "TreeView2"
        TreeNode65.Name = "2"
        TreeNode65.Tag = "1001"
        TreeNode65.Text = "Beschreibung"
        TreeNode66.Name = "2"
        TreeNode66.Tag = "1010"
        TreeNode66.Text = "Hinweis"
        TreeNode67.Name = "2"
        TreeNode67.Tag = "1020"
        TreeNode67.Text = "Lizenzarten"
        TreeNode68.Name = "2"
        TreeNode68.Tag = "1040"
        TreeNode68.Text = "Installation"
        TreeNode69.Name = "2"
        TreeNode69.Tag = "1050"
        TreeNode69.Text = "Deinstallation"
        TreeNode70.Name = "2"
        TreeNode70.Tag = "1060"
        TreeNode70.Text = "Genereller Maskenaufbau"
        TreeNode71.Name = "2"
        TreeNode71.Tag = "1070"
        TreeNode71.Text = "Erste Schritte"
        TreeNode72.Name = "2"
        TreeNode72.Tag = "1080"
        TreeNode72.Text = "Programmoberfläche"
        TreeNode73.Name = "2"
        TreeNode73.Tag = "6000"
        TreeNode73.Text = "Preisliste"
        TreeNode74.Name = "0"
        TreeNode74.Tag = "500"
        TreeNode74.Text = "MyFreeArchiv® Installationshandbuch"
        Me.TreeView2.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode74})
        Me.TreeView2.SelectedImageIndex = 0
        Me.TreeView2.Size = New System.Drawing.Size(199, 141)
        Me.TreeView2.TabIndex = 67
        '
        'txthtmx2
        '
        Me.txthtmx2.Location = New System.Drawing.Point(578, 28)
        Me.txthtmx2.Multiline = True
        Me.txthtmx2.Name = "txthtmx2"
        Me.txthtmx2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txthtmx2.Size = New System.Drawing.Size(568, 133)
        Me.txthtmx2.TabIndex = 93
        Me.txthtmx2.Visible = False
        '
        'txthtmx1
        '
        Me.txthtmx1.Location = New System.Drawing.Point(3, 28)
        Me.txthtmx1.Multiline = True
        Me.txthtmx1.Name = "txthtmx1"
        Me.txthtmx1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txthtmx1.Size = New System.Drawing.Size(568, 133)
        Me.txthtmx1.TabIndex = 92
        Me.txthtmx1.Visible = False
        '
        'TreeView4
        '
        Me.TreeView4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView4.ImageIndex = 0
        Me.TreeView4.ImageList = Me.ImageList1
        Me.TreeView4.Location = New System.Drawing.Point(271, 184)
        Me.TreeView4.Name = "TreeView4"
        TreeNode75.Name = "2"
        TreeNode75.Tag = "1001"
        TreeNode75.Text = "Beschreibung"
        TreeNode76.Name = "2"
        TreeNode76.Tag = "1010"
        TreeNode76.Text = "Hinweis"
        TreeNode77.Name = "2"
        TreeNode77.Tag = "1020"
        TreeNode77.Text = "Lizenzarten"
        TreeNode78.Name = "2"
        TreeNode78.Tag = "1030"
        TreeNode78.Text = "Lizenzvertrag"
        TreeNode79.Name = "2"
        TreeNode79.Tag = "1040"
        TreeNode79.Text = "Installation"
        TreeNode80.Name = "2"
        TreeNode80.Tag = "1050"
        TreeNode80.Text = "Deinstallation"
        TreeNode81.Name = "2"
        TreeNode81.Tag = "1060"
        TreeNode81.Text = "Genereller Maskenaufbau"
        TreeNode82.Name = "2"
        TreeNode82.Tag = "1070"
        TreeNode82.Text = "Erste Schritte"
        TreeNode83.Name = "2"
        TreeNode83.Tag = "1080"
        TreeNode83.Text = "Programmoberfläche"
        TreeNode84.Name = "2"
        TreeNode84.Tag = "6000"
        TreeNode84.Text = "Preisliste"
        TreeNode85.Name = "0"
        TreeNode85.Tag = "500"
        TreeNode85.Text = "MyFreeArchiv® Installationshandbuch"
        Me.TreeView4.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode85})
        Me.TreeView4.SelectedImageIndex = 0
        Me.TreeView4.Size = New System.Drawing.Size(199, 141)
        Me.TreeView4.TabIndex = 68
        Me.TreeView4.Visible = False
        '
        'TreeView3
        '
        Me.TreeView3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView3.ImageIndex = 0
        Me.TreeView3.ImageList = Me.ImageList1
        Me.TreeView3.Location = New System.Drawing.Point(28, 184)
        Me.TreeView3.Name = "TreeView3"
        TreeNode86.Name = "2"
        TreeNode86.Tag = "1001"
        TreeNode86.Text = "Beschreibung"
        TreeNode87.Name = "2"
        TreeNode87.Tag = "1010"
        TreeNode87.Text = "Hinweis"
        TreeNode88.Name = "2"
        TreeNode88.Tag = "1020"
        TreeNode88.Text = "Lizenzarten"
        TreeNode89.Name = "2"
        TreeNode89.Tag = "1030"
        TreeNode89.Text = "Lizenzvertrag"
        TreeNode90.Name = "2"
        TreeNode90.Tag = "1040"
        TreeNode90.Text = "Installation"
        TreeNode91.Name = "2"
        TreeNode91.Tag = "1050"
        TreeNode91.Text = "Deinstallation"
        TreeNode92.Name = "2"
        TreeNode92.Tag = "1060"
        TreeNode92.Text = "Genereller Maskenaufbau"
        TreeNode93.Name = "2"
        TreeNode93.Tag = "1070"
        TreeNode93.Text = "Erste Schritte"
        TreeNode94.Name = "2"
        TreeNode94.Tag = "1080"
        TreeNode94.Text = "Programmoberfläche"
        TreeNode95.Name = "2"
        TreeNode95.Tag = "3110"
        TreeNode95.Text = "Paßwort"
        TreeNode96.Name = "2"
        TreeNode96.Tag = "3120"
        TreeNode96.Text = "Berechtigung"
        TreeNode97.Name = "0"
        TreeNode97.Tag = "3100"
        TreeNode97.Text = "Menüleiste Paßwort"
        TreeNode98.Name = "2"
        TreeNode98.Tag = "3130"
        TreeNode98.Text = "User verwalten"
        TreeNode99.Name = "2"
        TreeNode99.Tag = "3140"
        TreeNode99.Text = "Logbuch"
        TreeNode100.Name = "2"
        TreeNode100.Tag = "3150"
        TreeNode100.Text = "Betriebsdaten"
        TreeNode101.Name = "2"
        TreeNode101.Tag = "3160"
        TreeNode101.Text = "Lizenzschlüssel"
        TreeNode102.Name = "2"
        TreeNode102.Tag = "3170"
        TreeNode102.Text = "Betriebssystem"
        TreeNode103.Name = "2"
        TreeNode103.Tag = "3180"
        TreeNode103.Text = "Dokumenten-Rechte"
        TreeNode104.Name = "0"
        TreeNode104.Tag = "3000"
        TreeNode104.Text = "Menüleiste Administrator"
        TreeNode105.Name = "2"
        TreeNode105.Tag = "4120"
        TreeNode105.Text = "Datenarchiv Strukturbaum - Bearbeiten -"
        TreeNode106.Name = "0"
        TreeNode106.Tag = "4110"
        TreeNode106.Text = "Datenarchiv-Strukturbaum"
        TreeNode107.Name = "0"
        TreeNode107.Tag = "4100"
        TreeNode107.Text = "Stammdaten"
        TreeNode108.Name = "2"
        TreeNode108.Tag = "4220"
        TreeNode108.Text = "Archivierte Objekte aufrufen"
        TreeNode109.Name = "2"
        TreeNode109.Tag = "4230"
        TreeNode109.Text = "Dokumenten-Archivierung und Verwaltung"
        TreeNode110.Name = "0"
        TreeNode110.Tag = "4210"
        TreeNode110.Text = "Archivierte Objekte"
        TreeNode111.Name = "0"
        TreeNode111.Tag = "4200"
        TreeNode111.Text = "Archivierte Objekte"
        TreeNode112.Name = "0"
        TreeNode112.Tag = "4000"
        TreeNode112.Text = "Menüleiste Dokumentenarchiv"
        TreeNode113.Name = "0"
        TreeNode113.Tag = "2000"
        TreeNode113.Text = "MyFreeArchiv Funktionen"
        TreeNode114.Name = "2"
        TreeNode114.Tag = "5100"
        TreeNode114.Text = "Schnittstelle zu anderen Systemen"
        TreeNode115.Name = "0"
        TreeNode115.Tag = "5000"
        TreeNode115.Text = "MyFreeArchiv Schnittstellen"
        TreeNode116.Name = "2"
        TreeNode116.Tag = "6000"
        TreeNode116.Text = "Preisliste"
        TreeNode117.Name = "0"
        TreeNode117.Tag = "1000"
        TreeNode117.Text = "MyFreeArchiv® Handbuch"
        Me.TreeView3.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode117})
        Me.TreeView3.SelectedImageIndex = 0
        Me.TreeView3.Size = New System.Drawing.Size(231, 132)
        Me.TreeView3.TabIndex = 68
        Me.TreeView3.Visible = False
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer1)
        Me.SplitContainer2.Size = New System.Drawing.Size(1443, 857)
        Me.SplitContainer2.SplitterDistance = 92
        Me.SplitContainer2.TabIndex = 71
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(384, 22)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(377, 55)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Bestellformular" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Prozesshandbuch"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(7, 22)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(377, 55)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Softwaremietvertrag"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmhilfe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1443, 857)
        Me.Controls.Add(Me.SplitContainer2)
        Me.Controls.Add(Me.txthtmx)
        Me.Controls.Add(Me.txtzahl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmhilfe"
        Me.Text = "Hilfe"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents txtzahl As System.Windows.Forms.TextBox
    Friend WithEvents txthtmx As System.Windows.Forms.TextBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TreeView2 As System.Windows.Forms.TreeView
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TreeView4 As System.Windows.Forms.TreeView
    Friend WithEvents TreeView3 As System.Windows.Forms.TreeView
    Friend WithEvents txthtmx2 As System.Windows.Forms.TextBox
    Friend WithEvents txthtmx1 As System.Windows.Forms.TextBox
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents TreeView5 As System.Windows.Forms.TreeView
End Class
