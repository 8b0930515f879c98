Imports MyFreeArchivDLL.MyFreeArchivDLLFunktion

''' <summary>
''' Help pages: the author tools of frmHilfe (MyFreeArchiv.exe) encode a page and write it to the
''' database and to Hilfe&lt;ID&gt;.htm; the help program MyFreeArchivMasken shows it on topic
''' selection. Its Load ends the form on this unlicensed install (licence check), so the tests
''' select the topics on the form without showing it.
''' </summary>
Public Class HilfeTests
    Implements IClassFixture(Of Testumgebung)

    Private Const Seite As String = "<html><body><h1>Installation</h1><p>MyFreeArchiv wird aus dem Installationsordner gestartet.</p></body></html>"
    Private ReadOnly umgebung As Testumgebung

    Public Sub New(u As Testumgebung)
        umgebung = u
    End Sub

    Private Shared Function Knoten(ByVal liste As TreeNodeCollection, ByVal tag As String) As TreeNode
        For Each k As TreeNode In liste
            If CStr(k.Tag) = tag Then Return k
            Dim gefunden As TreeNode = Knoten(k.Nodes, tag)
            If gefunden IsNot Nothing Then Return gefunden
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub SeiteDesAutorsErscheintBeiDerThemenwahl()
        Dim vorlage As String = Path.Combine(umgebung.Ordner, "Installation.htm")
        File.WriteAllText(vorlage, Seite, Text.Encoding.Default)
        Dim ordner As String = Environment.CurrentDirectory
        Dim autor As New Global.MyFreeArchiv.frmHilfe()
        Try
            ' The author tools work in the author's folder C:\MyFreeArchiv: under Mono C:/MyFreeArchiv below the current folder.
            Environment.CurrentDirectory = umgebung.Ordner
            Directory.CreateDirectory(Path.Combine(umgebung.Ordner, "C:", "MyFreeArchiv", "Hilfe"))
            Using m As New Meldungen()
                autor.Show()
                autor.TreeView1.SelectedNode = Knoten(autor.TreeView1.Nodes, "1040")
                autor.txtdbpath.Text = vorlage
                autor.Button1.PerformClick()
                Assert.Equal(ObjektStreamIMG.MyFreeArchivHash(vorlage).ToUpper(), autor.txthash.Text)
                autor.Button3.PerformClick()
                autor.Button6.PerformClick()
                autor.Button11.PerformClick()
                Assert.DoesNotContain("C:\MyFreeArchiv\Hilfe\Hilfe1040.htm", m.Texte)
            End Using
            Assert.Equal(Seite, umgebung.Sql("select spalte2 from tblhilfe where id = 1040"))
            Dim geschrieben As String = File.ReadAllText("C:\MyFreeArchiv\Hilfe\Hilfe1040.htm", Text.Encoding.Default)
            Assert.NotEqual(Seite, geschrieben)
            ' The author ships the page into the install folder's Hilfe\, where the help program reads it.
            File.Copy("C:\MyFreeArchiv\Hilfe\Hilfe1040.htm", Path.Combine(umgebung.Ordner, "Hilfe", "Hilfe1040.htm"), True)
        Finally
            autor.Close()
            autor.Dispose()
            Environment.CurrentDirectory = ordner
        End Try

        Global.MyFreeArchivMasken.Module1.ProviderStandardFB()
        Dim hilfe As New Global.MyFreeArchivMasken.frmhilfe()
        Try
            ' The tree selects a node once it has its window.
            Dim baum As IntPtr = hilfe.TreeView1.Handle
            hilfe.TreeView1.SelectedNode = Knoten(hilfe.TreeView1.Nodes, "1040")
            Assert.Equal(Seite, hilfe.txthtmx2.Text)
        Finally
            hilfe.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SeiteAusDerDatenbankErscheintImZweitenBaum()
        umgebung.Sql("update or insert into tblhilfe (id, spalte1, spalte2) values (1050, 'Deinstallation', @p0) matching (id)", Seite)
        Global.MyFreeArchivMasken.Module1.ProviderStandardFB()
        Dim hilfe As New Global.MyFreeArchivMasken.frmhilfe()
        Try
            Using m As New Meldungen()
                Dim baum As IntPtr = hilfe.TreeView2.Handle
                hilfe.TreeView2.SelectedNode = Knoten(hilfe.TreeView2.Nodes, "1050")
            End Using
            Assert.Equal(Seite, hilfe.txthtmx2.Text)
        Finally
            hilfe.Dispose()
        End Try
    End Sub

End Class
