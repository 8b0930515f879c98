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
        Dim TreeNode49 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Beschreibung")
        Dim TreeNode50 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Hinweis")
        Dim TreeNode51 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lizenzarten")
        Dim TreeNode52 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lizenzvertrag")
        Dim TreeNode53 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Installation")
        Dim TreeNode54 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Deinstallation")
        Dim TreeNode55 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Genereller Maskenaufbau")
        Dim TreeNode56 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Erste Schritte")
        Dim TreeNode57 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Programmoberfläche")
        Dim TreeNode58 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Paßwort")
        Dim TreeNode59 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Berechtigung")
        Dim TreeNode60 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Menüleiste Paßwort", New System.Windows.Forms.TreeNode() {TreeNode58, TreeNode59})
        Dim TreeNode61 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("User verwalten")
        Dim TreeNode62 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Logbuch")
        Dim TreeNode63 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Betriebsdaten")
        Dim TreeNode64 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lizenzschlüssel")
        Dim TreeNode65 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Betriebssystem")
        Dim TreeNode66 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dokumenten-Rechte")
        Dim TreeNode67 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Aktenplan")
        Dim TreeNode68 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Wertemengen")
        Dim TreeNode69 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Erweiterte Eigenschaften")
        Dim TreeNode70 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dokumentenart")
        Dim TreeNode71 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Menüleiste Administrator", New System.Windows.Forms.TreeNode() {TreeNode60, TreeNode61, TreeNode62, TreeNode63, TreeNode64, TreeNode65, TreeNode66, TreeNode67, TreeNode68, TreeNode69, TreeNode70})
        Dim TreeNode72 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Archivierte Objekte aufrufen")
        Dim TreeNode73 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dokumenten-Archivierung und Verwaltung")
        Dim TreeNode74 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Archivierte Objekte", New System.Windows.Forms.TreeNode() {TreeNode72, TreeNode73})
        Dim TreeNode75 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Archivierte Objekte", New System.Windows.Forms.TreeNode() {TreeNode74})
        Dim TreeNode76 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Menüleiste Dokumentenarchiv", New System.Windows.Forms.TreeNode() {TreeNode75})
        Dim TreeNode77 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MyFreeArchiv Funktionen", New System.Windows.Forms.TreeNode() {TreeNode71, TreeNode76})
        Dim TreeNode78 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Schnittstelle zu anderen Systemen")
        Dim TreeNode79 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MyFreeArchiv-Schnittstellen", New System.Windows.Forms.TreeNode() {TreeNode78})
        Dim TreeNode80 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Preisliste")
        Dim TreeNode81 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MyFreeArchiv® Handbuch", New System.Windows.Forms.TreeNode() {TreeNode49, TreeNode50, TreeNode51, TreeNode52, TreeNode53, TreeNode54, TreeNode55, TreeNode56, TreeNode57, TreeNode77, TreeNode79, TreeNode80})
        Dim TreeNode82 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Beschreibung")
        Dim TreeNode83 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Hinweis")
        Dim TreeNode84 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lizenzarten")
        Dim TreeNode85 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Installation")
        Dim TreeNode86 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Deinstallation")
        Dim TreeNode87 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Genereller Maskenaufbau")
        Dim TreeNode88 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Erste Schritte")
        Dim TreeNode89 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Programmoberfläche")
        Dim TreeNode90 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Paßwort")
        Dim TreeNode91 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Berechtigung")
        Dim TreeNode92 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Menüleiste Paßwort", New System.Windows.Forms.TreeNode() {TreeNode90, TreeNode91})
        Dim TreeNode93 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("User verwalten")
        Dim TreeNode94 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Logbuch")
        Dim TreeNode95 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Betriebsdaten")
        Dim TreeNode96 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lizenzschlüssel")
        Dim TreeNode97 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Betriebssystem")
        Dim TreeNode98 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dokumenten-Rechte")
        Dim TreeNode99 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Aktenplan")
        Dim TreeNode100 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Wertemengen")
        Dim TreeNode101 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Erweiterte Eigenschaften")
        Dim TreeNode102 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dokumentenart")
        Dim TreeNode103 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Menüleiste Administrator", New System.Windows.Forms.TreeNode() {TreeNode92, TreeNode93, TreeNode94, TreeNode95, TreeNode96, TreeNode97, TreeNode98, TreeNode99, TreeNode100, TreeNode101, TreeNode102})
        Dim TreeNode104 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Archivierte Objekte aufrufen")
        Dim TreeNode105 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dokumenten-Archivierung und Verwaltung")
        Dim TreeNode106 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Archivierte Objekte", New System.Windows.Forms.TreeNode() {TreeNode104, TreeNode105})
        Dim TreeNode107 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Archivierte Objekte", New System.Windows.Forms.TreeNode() {TreeNode106})
        Dim TreeNode108 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Menüleiste Dokumentenarchiv", New System.Windows.Forms.TreeNode() {TreeNode107})
        Dim TreeNode109 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MyFreeArchiv Funktionen", New System.Windows.Forms.TreeNode() {TreeNode103, TreeNode108})
        Dim TreeNode110 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Schnittstelle zu anderen Systemen")
        Dim TreeNode111 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MyFreeArchiv Schnittstellen", New System.Windows.Forms.TreeNode() {TreeNode110})
        Dim TreeNode112 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Preisliste")
        Dim TreeNode113 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MyFreeArchiv® Handbuch", New System.Windows.Forms.TreeNode() {TreeNode82, TreeNode83, TreeNode84, TreeNode85, TreeNode86, TreeNode87, TreeNode88, TreeNode89, TreeNode109, TreeNode111, TreeNode112})
        Dim TreeNode114 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Beschreibung")
        Dim TreeNode115 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Hinweis")
        Dim TreeNode116 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lizenzarten")
        Dim TreeNode117 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Installation")
        Dim TreeNode118 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Deinstallation")
        Dim TreeNode119 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Genereller Maskenaufbau")
        Dim TreeNode120 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Erste Schritte")
        Dim TreeNode121 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Programmoberfläche")
        Dim TreeNode122 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Preisliste")
        Dim TreeNode123 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MyFreeArchiv® Installationshandbuch", New System.Windows.Forms.TreeNode() {TreeNode114, TreeNode115, TreeNode116, TreeNode117, TreeNode118, TreeNode119, TreeNode120, TreeNode121, TreeNode122})
        Dim TreeNode124 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Beschreibung")
        Dim TreeNode125 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Hinweis")
        Dim TreeNode126 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lizenzarten")
        Dim TreeNode127 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lizenzvertrag")
        Dim TreeNode128 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Installation")
        Dim TreeNode129 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Deinstallation")
        Dim TreeNode130 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Genereller Maskenaufbau")
        Dim TreeNode131 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Erste Schritte")
        Dim TreeNode132 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Programmoberfläche")
        Dim TreeNode133 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Preisliste")
        Dim TreeNode134 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MyFreeArchiv® Installationshandbuch", New System.Windows.Forms.TreeNode() {TreeNode124, TreeNode125, TreeNode126, TreeNode127, TreeNode128, TreeNode129, TreeNode130, TreeNode131, TreeNode132, TreeNode133})
        Dim TreeNode135 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Beschreibung")
        Dim TreeNode136 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Hinweis")
        Dim TreeNode137 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lizenzarten")
        Dim TreeNode138 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lizenzvertrag")
        Dim TreeNode139 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Installation")
        Dim TreeNode140 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Deinstallation")
        Dim TreeNode141 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Genereller Maskenaufbau")
        Dim TreeNode142 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Erste Schritte")
        Dim TreeNode143 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Programmoberfläche")
        Dim TreeNode144 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Paßwort")
        Dim TreeNode145 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Berechtigung")
        Dim TreeNode146 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Menüleiste Paßwort", New System.Windows.Forms.TreeNode() {TreeNode144, TreeNode145})
        Dim TreeNode147 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("User verwalten")
        Dim TreeNode148 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Logbuch")
        Dim TreeNode149 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Betriebsdaten")
        Dim TreeNode150 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lizenzschlüssel")
        Dim TreeNode151 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Betriebssystem")
        Dim TreeNode152 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dokumenten-Rechte")
        Dim TreeNode153 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Menüleiste Administrator", New System.Windows.Forms.TreeNode() {TreeNode146, TreeNode147, TreeNode148, TreeNode149, TreeNode150, TreeNode151, TreeNode152})
        Dim TreeNode154 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Datenarchiv Strukturbaum - Bearbeiten -")
        Dim TreeNode155 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Datenarchiv-Strukturbaum", New System.Windows.Forms.TreeNode() {TreeNode154})
        Dim TreeNode156 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Stammdaten", New System.Windows.Forms.TreeNode() {TreeNode155})
        Dim TreeNode157 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Archivierte Objekte aufrufen")
        Dim TreeNode158 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dokumenten-Archivierung und Verwaltung")
        Dim TreeNode159 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Archivierte Objekte", New System.Windows.Forms.TreeNode() {TreeNode157, TreeNode158})
        Dim TreeNode160 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Archivierte Objekte", New System.Windows.Forms.TreeNode() {TreeNode159})
        Dim TreeNode161 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Menüleiste Dokumentenarchiv", New System.Windows.Forms.TreeNode() {TreeNode156, TreeNode160})
        Dim TreeNode162 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MyFreeArchiv Funktionen", New System.Windows.Forms.TreeNode() {TreeNode153, TreeNode161})
        Dim TreeNode163 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Schnittstelle zu anderen Systemen")
        Dim TreeNode164 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MyFreeArchiv Schnittstellen", New System.Windows.Forms.TreeNode() {TreeNode163})
        Dim TreeNode165 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Preisliste")
        Dim TreeNode166 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MyFreeArchiv® Handbuch", New System.Windows.Forms.TreeNode() {TreeNode135, TreeNode136, TreeNode137, TreeNode138, TreeNode139, TreeNode140, TreeNode141, TreeNode142, TreeNode143, TreeNode162, TreeNode164, TreeNode165})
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
        Me.HelpProvider1.HelpNamespace = "C:\Users\Max Muster\Documents\BookME\MyFreeArchiv-Prozesshandbuch.chm"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.Margin = New System.Windows.Forms.Padding(4)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(27, 25)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(1424, 932)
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
        Me.txtzahl.Location = New System.Drawing.Point(535, 267)
        Me.txtzahl.Margin = New System.Windows.Forms.Padding(4)
        Me.txtzahl.Name = "txtzahl"
        Me.txtzahl.Size = New System.Drawing.Size(199, 22)
        Me.txtzahl.TabIndex = 67
        '
        'txthtmx
        '
        Me.txthtmx.Location = New System.Drawing.Point(744, 262)
        Me.txthtmx.Margin = New System.Windows.Forms.Padding(4)
        Me.txthtmx.Multiline = True
        Me.txthtmx.Name = "txthtmx"
        Me.txthtmx.Size = New System.Drawing.Size(756, 163)
        Me.txthtmx.TabIndex = 69
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4)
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
        Me.SplitContainer1.Size = New System.Drawing.Size(1924, 936)
        Me.SplitContainer1.SplitterDistance = 491
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 70
        '
        'TreeView1
        '
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView1.Name = "TreeView1"
        TreeNode49.Name = "2"
        TreeNode49.Tag = "1001"
        TreeNode49.Text = "Beschreibung"
        TreeNode50.Name = "2"
        TreeNode50.Tag = "1010"
        TreeNode50.Text = "Hinweis"
        TreeNode51.Name = "2"
        TreeNode51.Tag = "1020"
        TreeNode51.Text = "Lizenzarten"
        TreeNode52.Name = "2"
        TreeNode52.Tag = "1030"
        TreeNode52.Text = "Lizenzvertrag"
        TreeNode53.Name = "2"
        TreeNode53.Tag = "1040"
        TreeNode53.Text = "Installation"
        TreeNode54.Name = "2"
        TreeNode54.Tag = "1050"
        TreeNode54.Text = "Deinstallation"
        TreeNode55.Name = "2"
        TreeNode55.Tag = "1060"
        TreeNode55.Text = "Genereller Maskenaufbau"
        TreeNode56.Name = "2"
        TreeNode56.Tag = "1070"
        TreeNode56.Text = "Erste Schritte"
        TreeNode57.Name = "2"
        TreeNode57.Tag = "1080"
        TreeNode57.Text = "Programmoberfläche"
        TreeNode58.Name = "2"
        TreeNode58.Tag = "3110"
        TreeNode58.Text = "Paßwort"
        TreeNode59.Name = "2"
        TreeNode59.Tag = "3120"
        TreeNode59.Text = "Berechtigung"
        TreeNode60.Name = "0"
        TreeNode60.Tag = "3100"
        TreeNode60.Text = "Menüleiste Paßwort"
        TreeNode61.Name = "2"
        TreeNode61.Tag = "3130"
        TreeNode61.Text = "User verwalten"
        TreeNode62.Name = "2"
        TreeNode62.Tag = "3140"
        TreeNode62.Text = "Logbuch"
        TreeNode63.Name = "2"
        TreeNode63.Tag = "3150"
        TreeNode63.Text = "Betriebsdaten"
        TreeNode64.Name = "2"
        TreeNode64.Tag = "3160"
        TreeNode64.Text = "Lizenzschlüssel"
        TreeNode65.Name = "2"
        TreeNode65.Tag = "3170"
        TreeNode65.Text = "Betriebssystem"
        TreeNode66.Name = "2"
        TreeNode66.Tag = "3180"
        TreeNode66.Text = "Dokumenten-Rechte"
        TreeNode67.Name = "2"
        TreeNode67.Tag = "4120"
        TreeNode67.Text = "Aktenplan"
        TreeNode68.Name = "2"
        TreeNode68.Tag = "3190"
        TreeNode68.Text = "Wertemengen"
        TreeNode69.Name = "2"
        TreeNode69.Tag = "3200"
        TreeNode69.Text = "Erweiterte Eigenschaften"
        TreeNode70.Name = "2"
        TreeNode70.Tag = "3210"
        TreeNode70.Text = "Dokumentenart"
        TreeNode71.Name = "0"
        TreeNode71.Tag = "3000"
        TreeNode71.Text = "Menüleiste Administrator"
        TreeNode72.Name = "2"
        TreeNode72.Tag = "4220"
        TreeNode72.Text = "Archivierte Objekte aufrufen"
        TreeNode73.Name = "2"
        TreeNode73.Tag = "4230"
        TreeNode73.Text = "Dokumenten-Archivierung und Verwaltung"
        TreeNode74.Name = "0"
        TreeNode74.Tag = "4210"
        TreeNode74.Text = "Archivierte Objekte"
        TreeNode75.Name = "0"
        TreeNode75.Tag = "4200"
        TreeNode75.Text = "Archivierte Objekte"
        TreeNode76.Name = "0"
        TreeNode76.Tag = "4000"
        TreeNode76.Text = "Menüleiste Dokumentenarchiv"
        TreeNode77.Name = "0"
        TreeNode77.Tag = "2000"
        TreeNode77.Text = "MyFreeArchiv Funktionen"
        TreeNode78.Name = "2"
        TreeNode78.Tag = "5100"
        TreeNode78.Text = "Schnittstelle zu anderen Systemen"
        TreeNode79.Name = "0"
        TreeNode79.Tag = "5000"
        TreeNode79.Text = "MyFreeArchiv-Schnittstellen"
        TreeNode80.Name = "2"
        TreeNode80.Tag = "6000"
        TreeNode80.Text = "Preisliste"
        TreeNode81.Name = "0"
        TreeNode81.Tag = "1000"
        TreeNode81.Text = "MyFreeArchiv® Handbuch"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode81})
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Size = New System.Drawing.Size(487, 932)
        Me.TreeView1.TabIndex = 83
        '
        'TreeView5
        '
        Me.TreeView5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView5.ImageIndex = 0
        Me.TreeView5.ImageList = Me.ImageList1
        Me.TreeView5.Location = New System.Drawing.Point(37, 414)
        Me.TreeView5.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView5.Name = "TreeView5"
        TreeNode82.Name = "2"
        TreeNode82.Tag = "1001"
        TreeNode82.Text = "Beschreibung"
        TreeNode83.Name = "2"
        TreeNode83.Tag = "1010"
        TreeNode83.Text = "Hinweis"
        TreeNode84.Name = "2"
        TreeNode84.Tag = "1020"
        TreeNode84.Text = "Lizenzarten"
        TreeNode85.Name = "2"
        TreeNode85.Tag = "1040"
        TreeNode85.Text = "Installation"
        TreeNode86.Name = "2"
        TreeNode86.Tag = "1050"
        TreeNode86.Text = "Deinstallation"
        TreeNode87.Name = "2"
        TreeNode87.Tag = "1060"
        TreeNode87.Text = "Genereller Maskenaufbau"
        TreeNode88.Name = "2"
        TreeNode88.Tag = "1070"
        TreeNode88.Text = "Erste Schritte"
        TreeNode89.Name = "2"
        TreeNode89.Tag = "1080"
        TreeNode89.Text = "Programmoberfläche"
        TreeNode90.Name = "2"
        TreeNode90.Tag = "3110"
        TreeNode90.Text = "Paßwort"
        TreeNode91.Name = "2"
        TreeNode91.Tag = "3120"
        TreeNode91.Text = "Berechtigung"
        TreeNode92.Name = "0"
        TreeNode92.Tag = "3100"
        TreeNode92.Text = "Menüleiste Paßwort"
        TreeNode93.Name = "2"
        TreeNode93.Tag = "3130"
        TreeNode93.Text = "User verwalten"
        TreeNode94.Name = "2"
        TreeNode94.Tag = "3140"
        TreeNode94.Text = "Logbuch"
        TreeNode95.Name = "2"
        TreeNode95.Tag = "3150"
        TreeNode95.Text = "Betriebsdaten"
        TreeNode96.Name = "2"
        TreeNode96.Tag = "3160"
        TreeNode96.Text = "Lizenzschlüssel"
        TreeNode97.Name = "2"
        TreeNode97.Tag = "3170"
        TreeNode97.Text = "Betriebssystem"
        TreeNode98.Name = "2"
        TreeNode98.Tag = "3180"
        TreeNode98.Text = "Dokumenten-Rechte"
        TreeNode99.Name = "2"
        TreeNode99.Tag = "3190"
        TreeNode99.Text = "Aktenplan"
        TreeNode100.Name = "2"
        TreeNode100.Tag = "3200"
        TreeNode100.Text = "Wertemengen"
        TreeNode101.Name = "2"
        TreeNode101.Tag = "3210"
        TreeNode101.Text = "Erweiterte Eigenschaften"
        TreeNode102.Name = "2"
        TreeNode102.Tag = "3220"
        TreeNode102.Text = "Dokumentenart"
        TreeNode103.Name = "0"
        TreeNode103.Tag = "3000"
        TreeNode103.Text = "Menüleiste Administrator"
        TreeNode104.Name = "2"
        TreeNode104.Tag = "4220"
        TreeNode104.Text = "Archivierte Objekte aufrufen"
        TreeNode105.Name = "2"
        TreeNode105.Tag = "4230"
        TreeNode105.Text = "Dokumenten-Archivierung und Verwaltung"
        TreeNode106.Name = "0"
        TreeNode106.Tag = "4210"
        TreeNode106.Text = "Archivierte Objekte"
        TreeNode107.Name = "0"
        TreeNode107.Tag = "4200"
        TreeNode107.Text = "Archivierte Objekte"
        TreeNode108.Name = "0"
        TreeNode108.Tag = "4000"
        TreeNode108.Text = "Menüleiste Dokumentenarchiv"
        TreeNode109.Name = "0"
        TreeNode109.Tag = "2000"
        TreeNode109.Text = "MyFreeArchiv Funktionen"
        TreeNode110.Name = "2"
        TreeNode110.Tag = "5100"
        TreeNode110.Text = "Schnittstelle zu anderen Systemen"
        TreeNode111.Name = "0"
        TreeNode111.Tag = "5000"
        TreeNode111.Text = "MyFreeArchiv Schnittstellen"
        TreeNode112.Name = "2"
        TreeNode112.Tag = "6000"
        TreeNode112.Text = "Preisliste"
        TreeNode113.Name = "0"
        TreeNode113.Tag = "1000"
        TreeNode113.Text = "MyFreeArchiv® Handbuch"
        Me.TreeView5.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode113})
        Me.TreeView5.SelectedImageIndex = 0
        Me.TreeView5.Size = New System.Drawing.Size(307, 164)
        Me.TreeView5.TabIndex = 67
        Me.TreeView5.Visible = False
        '
        'TreeView2
        '
        Me.TreeView2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView2.ImageIndex = 0
        Me.TreeView2.ImageList = Me.ImageList1
        Me.TreeView2.Location = New System.Drawing.Point(642, 226)
        Me.TreeView2.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView2.Name = "TreeView2"
        TreeNode114.Name = "2"
        TreeNode114.Tag = "1001"
        TreeNode114.Text = "Beschreibung"
        TreeNode115.Name = "2"
        TreeNode115.Tag = "1010"
        TreeNode115.Text = "Hinweis"
        TreeNode116.Name = "2"
        TreeNode116.Tag = "1020"
        TreeNode116.Text = "Lizenzarten"
        TreeNode117.Name = "2"
        TreeNode117.Tag = "1040"
        TreeNode117.Text = "Installation"
        TreeNode118.Name = "2"
        TreeNode118.Tag = "1050"
        TreeNode118.Text = "Deinstallation"
        TreeNode119.Name = "2"
        TreeNode119.Tag = "1060"
        TreeNode119.Text = "Genereller Maskenaufbau"
        TreeNode120.Name = "2"
        TreeNode120.Tag = "1070"
        TreeNode120.Text = "Erste Schritte"
        TreeNode121.Name = "2"
        TreeNode121.Tag = "1080"
        TreeNode121.Text = "Programmoberfläche"
        TreeNode122.Name = "2"
        TreeNode122.Tag = "6000"
        TreeNode122.Text = "Preisliste"
        TreeNode123.Name = "0"
        TreeNode123.Tag = "500"
        TreeNode123.Text = "MyFreeArchiv® Installationshandbuch"
        Me.TreeView2.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode123})
        Me.TreeView2.SelectedImageIndex = 0
        Me.TreeView2.Size = New System.Drawing.Size(264, 173)
        Me.TreeView2.TabIndex = 67
        '
        'txthtmx2
        '
        Me.txthtmx2.Location = New System.Drawing.Point(770, 35)
        Me.txthtmx2.Margin = New System.Windows.Forms.Padding(4)
        Me.txthtmx2.Multiline = True
        Me.txthtmx2.Name = "txthtmx2"
        Me.txthtmx2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txthtmx2.Size = New System.Drawing.Size(756, 163)
        Me.txthtmx2.TabIndex = 93
        Me.txthtmx2.Visible = False
        '
        'txthtmx1
        '
        Me.txthtmx1.Location = New System.Drawing.Point(4, 35)
        Me.txthtmx1.Margin = New System.Windows.Forms.Padding(4)
        Me.txthtmx1.Multiline = True
        Me.txthtmx1.Name = "txthtmx1"
        Me.txthtmx1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txthtmx1.Size = New System.Drawing.Size(756, 163)
        Me.txthtmx1.TabIndex = 92
        Me.txthtmx1.Visible = False
        '
        'TreeView4
        '
        Me.TreeView4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView4.ImageIndex = 0
        Me.TreeView4.ImageList = Me.ImageList1
        Me.TreeView4.Location = New System.Drawing.Point(361, 226)
        Me.TreeView4.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView4.Name = "TreeView4"
        TreeNode124.Name = "2"
        TreeNode124.Tag = "1001"
        TreeNode124.Text = "Beschreibung"
        TreeNode125.Name = "2"
        TreeNode125.Tag = "1010"
        TreeNode125.Text = "Hinweis"
        TreeNode126.Name = "2"
        TreeNode126.Tag = "1020"
        TreeNode126.Text = "Lizenzarten"
        TreeNode127.Name = "2"
        TreeNode127.Tag = "1030"
        TreeNode127.Text = "Lizenzvertrag"
        TreeNode128.Name = "2"
        TreeNode128.Tag = "1040"
        TreeNode128.Text = "Installation"
        TreeNode129.Name = "2"
        TreeNode129.Tag = "1050"
        TreeNode129.Text = "Deinstallation"
        TreeNode130.Name = "2"
        TreeNode130.Tag = "1060"
        TreeNode130.Text = "Genereller Maskenaufbau"
        TreeNode131.Name = "2"
        TreeNode131.Tag = "1070"
        TreeNode131.Text = "Erste Schritte"
        TreeNode132.Name = "2"
        TreeNode132.Tag = "1080"
        TreeNode132.Text = "Programmoberfläche"
        TreeNode133.Name = "2"
        TreeNode133.Tag = "6000"
        TreeNode133.Text = "Preisliste"
        TreeNode134.Name = "0"
        TreeNode134.Tag = "500"
        TreeNode134.Text = "MyFreeArchiv® Installationshandbuch"
        Me.TreeView4.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode134})
        Me.TreeView4.SelectedImageIndex = 0
        Me.TreeView4.Size = New System.Drawing.Size(264, 173)
        Me.TreeView4.TabIndex = 68
        Me.TreeView4.Visible = False
        '
        'TreeView3
        '
        Me.TreeView3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView3.ImageIndex = 0
        Me.TreeView3.ImageList = Me.ImageList1
        Me.TreeView3.Location = New System.Drawing.Point(37, 226)
        Me.TreeView3.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView3.Name = "TreeView3"
        TreeNode135.Name = "2"
        TreeNode135.Tag = "1001"
        TreeNode135.Text = "Beschreibung"
        TreeNode136.Name = "2"
        TreeNode136.Tag = "1010"
        TreeNode136.Text = "Hinweis"
        TreeNode137.Name = "2"
        TreeNode137.Tag = "1020"
        TreeNode137.Text = "Lizenzarten"
        TreeNode138.Name = "2"
        TreeNode138.Tag = "1030"
        TreeNode138.Text = "Lizenzvertrag"
        TreeNode139.Name = "2"
        TreeNode139.Tag = "1040"
        TreeNode139.Text = "Installation"
        TreeNode140.Name = "2"
        TreeNode140.Tag = "1050"
        TreeNode140.Text = "Deinstallation"
        TreeNode141.Name = "2"
        TreeNode141.Tag = "1060"
        TreeNode141.Text = "Genereller Maskenaufbau"
        TreeNode142.Name = "2"
        TreeNode142.Tag = "1070"
        TreeNode142.Text = "Erste Schritte"
        TreeNode143.Name = "2"
        TreeNode143.Tag = "1080"
        TreeNode143.Text = "Programmoberfläche"
        TreeNode144.Name = "2"
        TreeNode144.Tag = "3110"
        TreeNode144.Text = "Paßwort"
        TreeNode145.Name = "2"
        TreeNode145.Tag = "3120"
        TreeNode145.Text = "Berechtigung"
        TreeNode146.Name = "0"
        TreeNode146.Tag = "3100"
        TreeNode146.Text = "Menüleiste Paßwort"
        TreeNode147.Name = "2"
        TreeNode147.Tag = "3130"
        TreeNode147.Text = "User verwalten"
        TreeNode148.Name = "2"
        TreeNode148.Tag = "3140"
        TreeNode148.Text = "Logbuch"
        TreeNode149.Name = "2"
        TreeNode149.Tag = "3150"
        TreeNode149.Text = "Betriebsdaten"
        TreeNode150.Name = "2"
        TreeNode150.Tag = "3160"
        TreeNode150.Text = "Lizenzschlüssel"
        TreeNode151.Name = "2"
        TreeNode151.Tag = "3170"
        TreeNode151.Text = "Betriebssystem"
        TreeNode152.Name = "2"
        TreeNode152.Tag = "3180"
        TreeNode152.Text = "Dokumenten-Rechte"
        TreeNode153.Name = "0"
        TreeNode153.Tag = "3000"
        TreeNode153.Text = "Menüleiste Administrator"
        TreeNode154.Name = "2"
        TreeNode154.Tag = "4120"
        TreeNode154.Text = "Datenarchiv Strukturbaum - Bearbeiten -"
        TreeNode155.Name = "0"
        TreeNode155.Tag = "4110"
        TreeNode155.Text = "Datenarchiv-Strukturbaum"
        TreeNode156.Name = "0"
        TreeNode156.Tag = "4100"
        TreeNode156.Text = "Stammdaten"
        TreeNode157.Name = "2"
        TreeNode157.Tag = "4220"
        TreeNode157.Text = "Archivierte Objekte aufrufen"
        TreeNode158.Name = "2"
        TreeNode158.Tag = "4230"
        TreeNode158.Text = "Dokumenten-Archivierung und Verwaltung"
        TreeNode159.Name = "0"
        TreeNode159.Tag = "4210"
        TreeNode159.Text = "Archivierte Objekte"
        TreeNode160.Name = "0"
        TreeNode160.Tag = "4200"
        TreeNode160.Text = "Archivierte Objekte"
        TreeNode161.Name = "0"
        TreeNode161.Tag = "4000"
        TreeNode161.Text = "Menüleiste Dokumentenarchiv"
        TreeNode162.Name = "0"
        TreeNode162.Tag = "2000"
        TreeNode162.Text = "MyFreeArchiv Funktionen"
        TreeNode163.Name = "2"
        TreeNode163.Tag = "5100"
        TreeNode163.Text = "Schnittstelle zu anderen Systemen"
        TreeNode164.Name = "0"
        TreeNode164.Tag = "5000"
        TreeNode164.Text = "MyFreeArchiv Schnittstellen"
        TreeNode165.Name = "2"
        TreeNode165.Tag = "6000"
        TreeNode165.Text = "Preisliste"
        TreeNode166.Name = "0"
        TreeNode166.Tag = "1000"
        TreeNode166.Text = "MyFreeArchiv® Handbuch"
        Me.TreeView3.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode166})
        Me.TreeView3.SelectedImageIndex = 0
        Me.TreeView3.Size = New System.Drawing.Size(307, 161)
        Me.TreeView3.TabIndex = 68
        Me.TreeView3.Visible = False
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Margin = New System.Windows.Forms.Padding(4)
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
        Me.SplitContainer2.Size = New System.Drawing.Size(1924, 1055)
        Me.SplitContainer2.SplitterDistance = 114
        Me.SplitContainer2.SplitterWidth = 5
        Me.SplitContainer2.TabIndex = 71
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(512, 27)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(503, 68)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Bestellformular" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Prozesshandbuch"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(9, 27)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(503, 68)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Softwaremietvertrag"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmhilfe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1924, 1055)
        Me.Controls.Add(Me.SplitContainer2)
        Me.Controls.Add(Me.txthtmx)
        Me.Controls.Add(Me.txtzahl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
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
