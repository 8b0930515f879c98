Imports System.IO.Compression
Imports System.Reflection
Imports System.Text
Imports MyFreeArchivDLL.MyFreeArchivDLLFunktion
Imports Synchro = MyFreeArchivSynchro

''' <summary>
''' MyFreeArchivSynchro: .jpl import through Timer1 and Button6, PDF to .jpl
''' through Timer3 and Button2 (pdftotext64.exe of the install folder), the watchdog Timer2.
''' </summary>
Public Class SynchroTests
    Implements IClassFixture(Of Testumgebung)

    Private ReadOnly umgebung As Testumgebung
    Private ReadOnly jpl, jplpdf, jpldok As String

    Public Sub New(u As Testumgebung)
        umgebung = u
        ' Every test clears the three work folders, subfolders such as Fehler and Archiv included,
        ' so file counts start from nothing.
        jpl = Path.Combine(u.Daten, "JPL")
        jplpdf = Path.Combine(u.Daten, "JPLPDF")
        jpldok = Path.Combine(u.Daten, "JPLDOK")
        For Each ordner As String In {jpl, jplpdf, jpldok}
            For Each datei As String In Directory.GetFiles(ordner, "*", SearchOption.AllDirectories)
                File.Delete(datei)
            Next
        Next
        ' The ini of this install, started visibly so that no timer runs by itself in the test.
        Dim ini As String = File.ReadAllText(Path.Combine(u.Ordner, "MyFreeArchiv.ini")).Replace("Verdeckt|J|", "Verdeckt|N|")
        ' Rewriting the ini in each constructor also undoes the Verdeckt|J| set by the watchdog
        ' test.
        File.WriteAllText(Path.Combine(Environment.GetEnvironmentVariable("USERPROFILE"), "MyFreeArchiv", "MyFreeArchiv.ini"), ini)
        Synchro.Module1.xFehler = "N"
        Synchro.Module1.xSoftwareArt = "N"
        ' The database as the main program's login leaves it before it starts this program: its
        ' updates add tbldokumentenart, tblwertemengen's columns and tbldokumente.spalte29..40_1.
        If CInt(u.Sql("select count(*) from rdb$relations where rdb$relation_name = 'TBLDOKUMENTENART'")) = 0 Then
            u.StartUpdates()
            ' Document type of register 7 (dokuart) with its key field.
            u.Sql("insert into tbldokumentenart (id, spalte4, spalte6, spalte10, spalte15, ablage) values (901, 'P', '7', 'J', @p0, 'nein')", Schluessel)
        End If
    End Sub

    ''' <summary>The key field of document type 7: an extended property, a column of tbldokumente.</summary>
    Private Const Schluessel As String = "spalte1001"

    ''' <summary>As on a fresh install: the import's work folder C:\MJCWAWIDMSFiles does not exist yet.</summary>
    <Fact>
    Public Sub JplWirdArchiviert()
        ' Removes the import's work folder, so the import has to create it again.
        Testumgebung.Ausfuehren("rm", "-rf ""C:\MJCWAWIDMSFiles""")
        Dim inhalt As Byte() = Original("rechnung.pdf")
        Dim beleg As String = JplSchreiben("Beleg1.jpl", "rechnung.pdf", "R-4711")

        ' Handler calls the private Timer1_Tick directly, so no timer has to fire.
        Ablauf(Sub(f) Handler(f, "Timer1_Tick"))

        Assert.False(File.Exists(beleg))
        ' The document must be filed under register 7 (spalte24) with the key value in the key
        ' field.
        Dim id As Integer = CInt(umgebung.Sql("select id from tbldokumente where spalte24 = 7 and " & Schluessel & " = 'R-4711'"))
        ' tbldokumentedaten keeps the key value together with the key field's name.
        Assert.Equal(1, CInt(umgebung.Sql("select count(*) from tbldokumentedaten where spalte1 = 'R-4711' and spalte2 = @p0", Schluessel)))
        Dim archiv As String = CStr(umgebung.Sql("select spalte13 from tbldokumente where id = @p0", id))
        ' spalte13 names the archived file in JPLDOK\Archiv, and that file must equal the original
        ' byte for byte. The original itself is gone from JPLDOK.
        Assert.Equal(inhalt, File.ReadAllBytes(Path.Combine(jpldok, "Archiv", archiv)))
        Assert.False(File.Exists(Path.Combine(jpldok, "rechnung.pdf")))
        ' As the DMS search opens it: the stored content comes back under the original name.
        Dim zip As String = Path.Combine(umgebung.Ordner, "Gezippt" & id & ".zip")
        ' Writes the stored content as a zip. It must hold exactly one entry under the original
        ' file name with the original bytes.
        ObjektStreamIMG.objekt_stream_MyFreeArchiv_zeigenOCR(zip, id)
        Using z As ZipArchive = ZipFile.OpenRead(zip), s As New MemoryStream()
            Assert.Equal("rechnung.pdf", z.Entries.Single().FullName)
            z.Entries.Single().Open().CopyTo(s)
            Assert.Equal(inhalt, s.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub JplPerHandWirdArchiviert()
        Original("lieferschein.pdf")
        Dim beleg As String = JplSchreiben("Beleg2.jpl", "lieferschein.pdf", "L-1")

        Ablauf(Sub(f) f.Button6.PerformClick())

        Assert.False(File.Exists(beleg))
        Assert.Equal(1, CInt(umgebung.Sql("select count(*) from tbldokumente where " & Schluessel & " = 'L-1'")))
        ' The archived name is upper case and starts with the original's name.
        Assert.Single(Directory.GetFiles(Path.Combine(jpldok, "Archiv"), "LIEFERSCHEIN*.PDF"))
    End Sub

    <Fact>
    Public Sub JplMitFehlendemOriginalGehtNachFehler()
        ' No original is written, so the import fails on the missing file.
        Dim beleg As String = JplSchreiben("Beleg3.jpl", "fehlt.pdf", "F-1")

        Ablauf(Sub(f) Handler(f, "Timer1_Tick"))

        Assert.False(File.Exists(beleg))
        Assert.True(File.Exists(Path.Combine(jpl, "Fehler", "Beleg3.jpl")))
        ' The .jpl moves to Fehler, and Fehlerprotokoll.csv names the missing file.
        Assert.Contains("fehlt.pdf fehlt", File.ReadAllText(Path.Combine(jpl, "Fehler", "Fehlerprotokoll.csv"), Encoding.Default))
        Assert.Equal(0, CInt(umgebung.Sql("select count(*) from tbldokumente where " & Schluessel & " = 'F-1'")))
    End Sub

    <Theory>
    <InlineData("BELEG4.JPL")>
    <InlineData("Beleg.5.jpl")>
    Public Sub JplEndungGrossOderMitPunktWirdImportiert(ByVal name As String)
        ' The original's name is the .jpl name plus ".pdf", for example "Beleg.5.jpl.pdf", and the
        ' key value is the .jpl name itself.
        Original(name & ".pdf")
        JplSchreiben(name, name & ".pdf", name)

        Ablauf(Sub(f) Handler(f, "Timer1_Tick"))

        Assert.Equal(1, CInt(umgebung.Sql("select count(*) from tbldokumente where " & Schluessel & " = @p0", name)))
    End Sub

    ''' <summary>An original without a file type is archived under its name.</summary>
    <Theory>
    <InlineData("Timer1_Tick")>
    <InlineData("Button6_Click")>
    Public Sub OriginalOhneDateitypWirdArchiviert(ByVal schritt As String)
        Original("notiz")
        JplSchreiben("Beleg6.jpl", "notiz", "N-" & schritt)

        Ablauf(Sub(f) Handler(f, schritt))

        ' An original without a file type is stored with spalte9 = 'NOTIZ'.
        Assert.Equal(1, CInt(umgebung.Sql("select count(*) from tbldokumente where spalte9 = 'NOTIZ' and " & Schluessel & " = @p0", "N-" & schritt)))
    End Sub

    ''' <summary>
    ''' A row that the database refuses (a key too long for the document's column, 60, or also for
    ''' tbldokumentedaten's, 254) leaves the .jpl in Fehler and the original in place.
    ''' </summary>
    <Theory>
    <InlineData("Timer1_Tick", 100)>
    <InlineData("Timer1_Tick", 300)>
    <InlineData("Button6_Click", 100)>
    <InlineData("Button6_Click", 300)>
    Public Sub AbgelehnterDatensatzBleibtZumNeuenImport(ByVal schritt As String, ByVal laenge As Integer)
        Original("abgelehnt.pdf")
        JplSchreiben("Beleg7.jpl", "abgelehnt.pdf", New String("A"c, laenge))

        ' Meldungstexte is used instead of Ablauf because the refusal may show messages. Their
        ' texts are not checked.
        Meldungstexte(Sub(f) Handler(f, schritt))

        Assert.True(File.Exists(Path.Combine(jpl, "Fehler", "Beleg7.jpl")))
        Assert.True(File.Exists(Path.Combine(jpldok, "abgelehnt.pdf")))
    End Sub

    ''' <summary>The .jpl of a PDF never replaces one that still waits for its import.</summary>
    <Theory>
    <InlineData("Timer3_Tick")>
    <InlineData("Button2_Click")>
    Public Sub PdfUeberschreibtKeineWartendeJpl(ByVal schritt As String)
        ' Beleg1 to Beleg999.jpl, except Beleg500, wait as 998 files with the text "wartet".
        For n As Integer = 1 To 999
            If n <> 500 Then File.WriteAllText(Path.Combine(jpl, "Beleg" & n & ".jpl"), "wartet")
        Next
        PdfSchreiben("scan3.pdf", "@@JPLA@@", "dokuart=7|", Schluessel & "=R-11|", "@@JPLE")

        Ablauf(Sub(f) Handler(f, schritt))

        ' All 998 waiting files keep their content. Beleg500.jpl, the only free name, receives the
        ' new block.
        Assert.Equal(998, Directory.GetFiles(jpl, "Beleg*.jpl").Count(Function(d) File.ReadAllText(d) = "wartet"))
        Assert.Contains(Schluessel & "=R-11", File.ReadAllText(Path.Combine(jpl, "Beleg500.jpl"), Encoding.Default))
    End Sub

    <Fact>
    Public Sub PdfMitBlockWirdJpl()
        ' The text before @@JPLA@@ is not part of the block. Each block line ends with "|", and
        ' @@JPLE closes the block.
        Dim pdf As String = PdfSchreiben("scan1.pdf", "Rechnung Nr. R-9", "@@JPLA@@", "dokuart=7|", "dokuorginal=" & Windowspfad(Path.Combine(jpldok, "scan1.pdf")) & "|", Schluessel & "=R-9|", "@@JPLE")

        Ablauf(Sub(f) Handler(f, "Timer3_Tick"))

        Assert.False(File.Exists(pdf))
        Assert.True(File.Exists(Path.Combine(jpldok, "scan1.pdf")))
        Dim neu As String = Directory.GetFiles(jpl, "Beleg*.jpl").Single()
        Dim zeilen As String() = File.ReadAllLines(neu, Encoding.Default).Select(Function(z) z.Trim()).ToArray()
        ' The new .jpl holds only the three block lines without their "|", and the PDF moves to
        ' JPLDOK.
        Assert.Equal({"dokuart=7", "dokuorginal=" & Windowspfad(Path.Combine(jpldok, "scan1.pdf")), Schluessel & "=R-9"}, zeilen)
    End Sub

    <Fact>
    Public Sub PdfPerHandWirdJplUndImportiert()
        PdfSchreiben("scan2.pdf", "@@JPLA@@", "dokuart=7|", "dokuorginal=" & Windowspfad(Path.Combine(jpldok, "scan2.pdf")) & "|", Schluessel & "=R-10|", "@@JPLE")

        Ablauf(Sub(f)
                   ' Button2 turns the PDF into a .jpl, and Timer1_Tick then imports it: both
                   ' stages in one run.
                   f.Button2.PerformClick()
                   Handler(f, "Timer1_Tick")
               End Sub)

        Assert.Empty(Directory.GetFiles(jpl, "*.jpl"))
        Assert.Equal(1, CInt(umgebung.Sql("select count(*) from tbldokumente where " & Schluessel & " = 'R-10'")))
        Assert.Single(Directory.GetFiles(Path.Combine(jpldok, "Archiv"), "SCAN2*.PDF"))
    End Sub

    <Theory>
    <InlineData("Nur Text")>
    <InlineData("@@JPLA@@ dokuart=7|")>
    Public Sub PdfOhneVollstaendigenBlockWirdNurVerschoben(ByVal text As String)
        ' Neither plain text nor a block without @@JPLE produces a .jpl. The PDF is only moved.
        Dim pdf As String = PdfSchreiben("ohne.pdf", text)

        Ablauf(Sub(f) Handler(f, "Timer3_Tick"))

        Assert.False(File.Exists(pdf))
        Assert.True(File.Exists(Path.Combine(jpldok, "ohne.pdf")))
        Assert.Empty(Directory.GetFiles(jpl, "*.jpl"))
    End Sub

    <Fact>
    Public Sub PdfOhneTextHaeltTimer3NichtAuf()
        Dim pdf As String = Path.Combine(jplpdf, "kaputt.pdf")
        ' Not a PDF at all, so pdftotext yields no text. The file must still be moved, with no
        ' .jpl and no message.
        File.WriteAllText(pdf, "kein PDF")

        Ablauf(Sub(f) Handler(f, "Timer3_Tick"))

        Assert.True(File.Exists(Path.Combine(jpldok, "kaputt.pdf")))
        Assert.Empty(Directory.GetFiles(jpl, "*.jpl"))
    End Sub

    <Fact>
    Public Sub OhneMyFreeArchivBeendetSichDasProgramm()
        ' Started hidden, as the main program's login starts it (Verdeckt|J| runs Timer2); its own
        ' process, because the watchdog kills it.
        Dim ini As String = Path.Combine(Environment.GetEnvironmentVariable("USERPROFILE"), "MyFreeArchiv", "MyFreeArchiv.ini")
        ' The next constructor rewrites this ini, so the change does not have to be undone here.
        File.WriteAllText(ini, File.ReadAllText(ini).Replace("Verdeckt|N|", "Verdeckt|J|"))
        Dim info As New Diagnostics.ProcessStartInfo("mono", """" & Path.Combine(umgebung.Ordner, "MyFreeArchivSynchro.exe") & """")
        info.UseShellExecute = False
        ' The program starts in the home's MyFreeArchiv folder, where the ini was written.
        info.WorkingDirectory = Path.GetDirectoryName(ini)
        Using p As Diagnostics.Process = Diagnostics.Process.Start(info)
            Dim beendet As Boolean = p.WaitForExit(30000)
            If Not beendet Then p.Kill()
            Assert.True(beendet)
            ' 128 + 9: ended by the watchdog's Kill (SIGKILL), not by an error.
            Assert.Equal(137, p.ExitCode)
        End Using
    End Sub

    ' ---- helpers ----

    ''' <summary>Starts the form as the program does (Load), runs the step, answers message boxes, closes it.</summary>
    Private Sub Ablauf(ByVal schritt As Action(Of Synchro.frmimportsynchro))
        ' Ablauf is used only for steps that must not show any message.
        Assert.Empty(Meldungstexte(schritt))
    End Sub

    ''' <summary>As Ablauf, for a step that shows messages: returns their texts.</summary>
    Private Shared Function Meldungstexte(ByVal schritt As Action(Of Synchro.frmimportsynchro)) As List(Of String)
        ' Meldungen is opened before the form, so message boxes shown during Load are answered
        ' too.
        Using m As New Meldungen()
            Dim f As New Synchro.frmimportsynchro()
            Try
                f.Show()
                schritt(f)
            Finally
                f.Close()
                f.Dispose()
            End Try
            Return m.Texte
        End Using
    End Function

    Private Shared Sub Handler(ByVal f As Form, ByVal name As String)
        ' Invokes a private handler by name, with the form as sender. GetMethod returns Nothing
        ' for a wrong name, and Invoke then throws.
        GetType(Synchro.frmimportsynchro).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
    End Sub

    ''' <summary>The paths in .jpl files are Windows paths: backslashes (MONO_IOMAP maps them).</summary>
    Private Shared Function Windowspfad(ByVal pfad As String) As String
        Return pfad.Replace("/", "\")
    End Function

    Private Function Original(ByVal name As String) As Byte()
        ' A bound of 5000 gives 5001 bytes. Seeding Random with the name's length makes the same
        ' name give the same bytes, for example "notiz" with seed 5.
        Dim inhalt(5000) As Byte
        Call New Random(name.Length).NextBytes(inhalt)
        File.WriteAllBytes(Path.Combine(jpldok, name), inhalt)
        Return inhalt
    End Function

    Private Function JplSchreiben(ByVal name As String, ByVal original As String, ByVal wert As String) As String
        Dim datei As String = Path.Combine(jpl, name)
        ' Three lines in the system's default encoding: document type 7, the original's Windows
        ' path and the key field with its value.
        File.WriteAllLines(datei, {"dokuart=7", "dokuorginal=" & Windowspfad(Path.Combine(jpldok, original)), Schluessel & "=" & wert}, Encoding.Default)
        Return datei
    End Function

    ''' <summary>Writes a one-page PDF (Helvetica, one text line per entry) that pdftotext reads.</summary>
    Private Function PdfSchreiben(ByVal name As String, ParamArray zeilen As String()) As String
        ' PDF text operators: font F1 at size 10, start at 40/800, 14 points between lines. Each
        ' entry is drawn with Tj and followed by T* to move to the next line. Backslashes and
        ' parentheses are escaped for PDF string literals.
        Dim text As New StringBuilder("BT /F1 10 Tf 40 800 Td 14 TL")
        For Each z As String In zeilen
            text.Append(" (").Append(z.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")).Append(") Tj T*")
        Next
        text.Append(" ET")
        Dim objekte As String() = {
            "<< /Type /Catalog /Pages 2 0 R >>",
            "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
            "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Contents 4 0 R /Resources << /Font << /F1 5 0 R >> >> >>",
            "<< /Length " & text.Length & " >>" & vbLf & "stream" & vbLf & text.ToString() & vbLf & "endstream",
            "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>"}
        Dim pdf As New StringBuilder("%PDF-1.4" & vbLf)
        Dim stellen As New List(Of Integer)
        For i As Integer = 0 To objekte.Length - 1
            ' Records each object's byte offset for the xref table. With one ASCII byte per
            ' character, the StringBuilder length equals the file offset.
            stellen.Add(pdf.Length)
            pdf.Append(i + 1).Append(" 0 obj" & vbLf).Append(objekte(i)).Append(vbLf & "endobj" & vbLf)
        Next
        Dim xref As Integer = pdf.Length
        ' The count is objects plus one, because entry 0 is the free head of the xref list. With
        ' five objects, Size is 6.
        pdf.Append("xref" & vbLf & "0 " & objekte.Length + 1 & vbLf & "0000000000 65535 f " & vbLf)
        For Each s As Integer In stellen
            pdf.Append(s.ToString("0000000000")).Append(" 00000 n " & vbLf)
        Next
        ' startxref gives the offset of the xref table.
        pdf.Append("trailer << /Size " & objekte.Length + 1 & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
        Dim datei As String = Path.Combine(jplpdf, name)
        File.WriteAllText(datei, pdf.ToString(), Encoding.ASCII)
        Return datei
    End Function

End Class
