Imports System.IO.Compression
Imports MyFreeArchivDLL.MyFreeArchivDLLFunktion

''' <summary>
''' Calls the ObjektStreamIMG functions directly, without any form, and works in the folder of the
''' shared Testumgebung.
''' </summary>
Public Class DllTests
    Implements IClassFixture(Of Testumgebung)

    Private ReadOnly umgebung As Testumgebung

    Public Sub New(u As Testumgebung)
        umgebung = u
    End Sub

    <Fact>
    Public Sub GespeichertesDokumentKommtByteGenauZurueck()
        Dim quelle As String = Path.Combine(umgebung.Ordner, "Rechnung 1.pdf")
        ' The upper bound 70000 gives 70001 bytes, and the fixed seed 7 makes the content the same
        ' on every run.
        Dim inhalt(70000) As Byte
        Call New Random(7).NextBytes(inhalt)
        File.WriteAllBytes(quelle, inhalt)

        Dim vorbereitet As String = ObjektStreamIMG.objekt_stream_MyFreeArchiv_anlegen_vor(quelle, quelle)
        ' Storing under id 41 answers "N" when it succeeds, and the failing case below answers
        ' "J".
        Assert.Equal("N", ObjektStreamIMG.objekt_stream_MyFreeArchiv_anlegen(vorbereitet, 41, 0))

        Dim zip As String = Path.Combine(umgebung.Ordner, "Gezippt.zip")
        ' The stored object comes back packed in a zip whose single entry carries the source
        ' file's name and its exact bytes.
        ObjektStreamIMG.objekt_stream_MyFreeArchiv_zeigenOCR(zip, 41)
        Using archiv As ZipArchive = ZipFile.OpenRead(zip)
            Dim eintrag As ZipArchiveEntry = archiv.Entries.Single()
            Assert.Equal("Rechnung 1.pdf", eintrag.FullName)
            Using s As New MemoryStream()
                eintrag.Open().CopyTo(s)
                Assert.Equal(inhalt, s.ToArray())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub NichtLesbareDateiMeldetFehler()
        Dim vorbereitet As String = ObjektStreamIMG.objekt_stream_MyFreeArchiv_anlegen_vor("", Path.Combine(umgebung.Ordner, "fehlt.pdf"))
        Assert.Equal("J", ObjektStreamIMG.objekt_stream_MyFreeArchiv_anlegen(vorbereitet, 42, 0))
    End Sub

    <Fact>
    Public Sub LizenztextErgibtKeineLizenz()
        ' Plain text converts to no licence at all, while the licence shown for the folder is not
        ' empty.
        Assert.Equal("", ObjektStreamIMG.objekt_lizenzwandel_zeigen("irgendein Text"))
        Assert.NotEqual("", ObjektStreamIMG.objekt_lizenz_zeigen(umgebung.Ordner))
    End Sub

End Class
