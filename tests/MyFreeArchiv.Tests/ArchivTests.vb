Imports System.Reflection
Imports MyFreeArchiv
Imports MyFreeArchivDLL.MyFreeArchivDLLFunktion

''' <summary>
''' Test data of an archive as the administration forms leave it: the database brought up to date
''' by the login's own update steps, the master user (id 1, the only one who may drop files), his
''' document rights, document groups with their object column, the extended properties, a filing
''' plan with registers and the document types of register "Rechnungen".
''' </summary>
Public Class Archivdaten
    Inherits Testumgebung

    ''' <summary>
    ''' xUnit builds this once for all tests of ArchivTests, so everything seeded here is shared,
    ''' and a test that changes these tables puts them back itself.
    ''' </summary>
    Public Sub New()
        StartUpdates()
        ' Id 1 is the value Anmelden puts into xpwid and Dokument writes into spalte18, so
        ' DGVForm1Lesen marks every document written by Dokument as the user's own, which allows
        ' viewing, deleting and editing it.
        Sql("insert into tblpasswortstammsatz (id, such12, benutzer, passwort, sprache, textfont, textforecolor, xadmin, tblrechtev, spalte6, spalte12, spalte13) values (1, 'ADMIN', 'Admin', 'admin', 'D', 'Verdana', 'Black', 'J', 1, 'J', '0', '1')")
        ' Rights group 2 is the value BGruppeAendern expects to end up in spalte21; Dokument
        ' writes group '1' there.
        Sql("insert into tbldokrechte (id, such, spalte1, ablage) values (2, 'BUCHHALTUNG', 'Buchhaltung', 'nein')")
        Sql("insert into tbldokrechtep (id, spalte1, spalte2, spalte3, spalte4, spalte5, spalte6, spalte8, ablage) values (2, '1', '1', 'Admin', 'True', 'True', 'True', 'A', 'nein')")
        ' Group KUNDE has spalte1001 as its object column; Oeffnen logs on with exactly this group
        ' and column, and Dokument writes the object id into spalte1001.
        Sql("insert into tblcbgruppe (id, spalte1, spalte2, spalte3, spalte4, spalte5, ablage) values (1, 'Kundenakte', 'KUNDE', '1', '40', 'spalte1001', 'nein')")
        Sql("insert into tblcbgruppe (id, spalte1, spalte2, spalte3, spalte4, spalte5, ablage) values (2, 'Lieferantenakte', 'LIEFERANT', '2', '40', 'spalte1002', 'nein')")
        ' One property per index column: spalte1001, spalte1003 (Rechnungsnummer, whose label
        ' IndexfelderBearbeiten reads) and spalte1004 (Betrag, type Decimal(2), whose input
        ' DokumentenartPrueftDezimalwerte checks).
        Sql("insert into tblwertemengen (id, spalte1, spalte2, spalte5, spalte6, spalte7, spalte9, spalte13, ablage) values (1, 'Kunden-Nr', 'Alphanumerisch', '2', 'spalte1001', '20', 1001, '', 'nein')")
        Sql("insert into tblwertemengen (id, spalte1, spalte2, spalte5, spalte6, spalte7, spalte9, spalte13, ablage) values (2, 'Rechnungsnummer', 'Alphanumerisch', '2', 'spalte1003', '20', 1003, '', 'nein')")
        Sql("insert into tblwertemengen (id, spalte1, spalte2, spalte5, spalte6, spalte7, spalte9, spalte13, ablage) values (3, 'Betrag', 'Decimal(2)', '2', 'spalte1004', '12', 1004, '0.00', 'nein')")
        ' One document-type row per column for register 25. Feld runs 1, 2, 3 and becomes id,
        ' spalte5 and spalte8, while spalte15 gets spalte1001, spalte1003 and spalte1004 in that
        ' order.
        Dim feld As Integer = 0
        For Each spalte As String In {"spalte1001", "spalte1003", "spalte1004"}
            feld += 1
            Sql("insert into tbldokumentenart (id, spalte4, spalte5, spalte6, spalte8, spalte11, spalte12, spalte14, spalte15, ablage) values (@p0, 'P', @p1, '25', @p2, 'J', 'J', 'N', @p3, 'nein')", feld, CStr(feld), CStr(feld), spalte)
        Next
        ' One line per register: name, level, then the key that documents keep in spalte24
        ' (Eingang 23, Kunden 24, Rechnungen 25 one level below Kunden, Briefe 26).
        ' ArchivZeigtRegisterUndDokumenteMitUndOhneObjekt expects Briefe to be missing for a KUNDE
        ' object but present on record 1 of BETRIEB.
        Dim menue As String = "Archiv,0,22,0,-1," & vbCrLf & "Eingang,1,23,0,0," & vbCrLf & "Kunden,1,24,0,1," & vbCrLf & "Rechnungen,2,25,0,1,0," & vbCrLf & "Briefe,1,26,0,2," & vbCrLf
        Aktenplan(menue)
    End Sub

End Class

''' <summary>
''' The archive window frmmivinia and its dialogs (frmauswahlbenutzer, frmzuordnungdokumente,
''' frmordnerstrukturneuTV, frmtree1mivinia, frmfilemivinia, frmseldokuart), driven through their
''' own handlers on a fresh database.
''' </summary>
Public Class ArchivTests
    Implements IClassFixture(Of Archivdaten), IDisposable

    ''' <summary>
    ''' xUnit hands every test the same Archivdaten but builds a new ArchivTests for each test, so
    ''' Dispose runs after every single test.
    ''' </summary>
    Private ReadOnly daten As Archivdaten

    Public Sub New(d As Archivdaten)
        daten = d
    End Sub

    ''' <summary>Each test brings its own documents.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Only documents and their contents are cleared, so log rows from earlier tests stay. The
        ' log checks therefore filter by register, id or file name, and tests that change other
        ' tables undo that themselves.
        daten.Sql("delete from tbldokumente")
        daten.Sql("delete from tblobjektstream")
    End Sub

    ''' <summary>Calls a handler or member of a form that the test cannot reach otherwise.</summary>
    Friend Shared Function Aufruf(ziel As Object, name As String, ParamArray werte As Object()) As Object
        ' Searches the public and non-public instance methods of the object's type, so private
        ' Handles methods can be called with a sender and event args the test chooses. An unknown
        ' name gives Nothing and then a NullReferenceException, an overloaded one an
        ' AmbiguousMatchException, and an exception inside the handler arrives wrapped in a
        ' TargetInvocationException.
        Return ziel.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(ziel, werte)
    End Function

    ''' <summary>The globals the main menu or a call file set before frmmivinia opens.</summary>
    Friend Shared Sub Anmelden(objekt As String, gruppe As String, spalte As String)
        ' Module1 fields are shared by all tests, so a value set here stays until the next
        ' Anmelden. xpwid "1" is the master user's id and matches the owner column that Dokument
        ' writes.
        Module1.xpwid = "1"
        Module1.xbenutzer = "Admin"
        Module1.xDokumentenRechte = "1"
        Module1.xAnmeldungOK = "J"
        Module1.xSprache = "D"
        ' Gid and dmsidkriegfb both take the object id, just as btnmivinia_Click in frmhauptmenue
        ' sets both to "1" for BETRIEB. Nothing here opens the window without an object id.
        Module1.gid = objekt
        Module1.dmsidkriegfb = objekt
        Module1.dmsgruppekriegfb = gruppe
        Module1.dmsnamekriegfb = "Meier GmbH"
        Module1.dmsspalte = spalte
        Module1.xMaskNameKurz = "MEIER"
        Module1.xMaskNameLang = "Meier GmbH, Musterstadt"
    End Sub

    ''' <summary>
    ''' Every window opened this way belongs to group KUNDE with object column spalte1001, the
    ''' pairing seeded in tblcbgruppe.
    ''' </summary>
    Friend Shared Function Oeffnen(objekt As String) As frmmivinia
        Anmelden(objekt, "KUNDE", "spalte1001")
        Dim f As New frmmivinia()
        f.Show()
        Meldungen.Warten(300)
        Return f
    End Function

    Friend Shared Function Knoten(f As frmmivinia, text As String) As TreeNode
        ' Gives Nothing when no node has the text; InAnderenRegisterVerschieben relies on this
        ' with Assert.Null.
        Return Alle(f.TreeView1.Nodes).FirstOrDefault(Function(n) n.Text = text)
    End Function

    Friend Shared Function Alle(knoten As TreeNodeCollection) As IEnumerable(Of TreeNode)
        ' Pre-order: each node, then all of its descendants, before its next sibling.
        ' ArchivZeigtRegisterUndDokumenteMitUndOhneObjekt compares against exactly this order, and
        ' the sequence is built anew each time it is enumerated, so it sees the current tree.
        Return knoten.Cast(Of TreeNode)().SelectMany(Function(n) {n}.Concat(Alle(n.Nodes)))
    End Function

    Friend Shared Sub Taste(f As frmmivinia, taste As Keys)
        ' The key handler is called with the form as sender. The tests use F3 for edit mode
        ' (Bearbeiten expects txtModus "B") and F1 to store what the grid holds.
        Aufruf(f, "frmmivinia_KeyDown", f, New KeyEventArgs(taste))
    End Sub

    '''<summary>Selects a register, switches to edit mode (F3) and puts the cursor on its first document.</summary>
    Friend Shared Sub Bearbeiten(f As frmmivinia, register As String)
        ' Selecting the node is what loads its documents
        ' (ArchivZeigtRegisterUndDokumenteMitUndOhneObjekt reads the count right after selecting),
        ' so F3 comes after the rows of this register are present.
        f.TreeView1.SelectedNode = Knoten(f, register)
        Taste(f, Keys.F3)
        ' Bildbesch1 is filled from spalte4 in DGVForm1Lesen, the field SchlagworteBearbeiten
        ' edits. The cursor is set only when the grid has more than one row.
        If f.DGVForm1.Rows.Count > 1 Then f.DGVForm1.CurrentCell = f.DGVForm1.Rows(0).Cells("bildbesch1")
    End Sub

    ''' <summary>A stored document of an object in a register, as the archive writes it.</summary>
    Friend Shared Function Dokument(d As Testumgebung, id As Integer, objekt As String, register As String, datei As String, inhalt As Byte()) As String
        ' The stored file lies in d.Ordner, while Datei puts files to be dropped in d.Daten. The
        ' path goes into spalte2 with backslashes because DGVForm1Lesen splits spalte2 at "\" to
        ' get tbldateinamesuffix.
        Dim pfad As String = Path.Combine(d.Ordner, datei)
        File.WriteAllBytes(pfad, inhalt)
        ' Upper case without the extension: "Rechnung 1.pdf" gives "RECHNUNG 1", the value
        ' ArchivZeigtRegisterUndDokumenteMitUndOhneObjekt reads back from tlfilename1 (spalte9).
        Dim name As String = Path.GetFileNameWithoutExtension(datei).ToUpper
        ' Spalte29 repeats the id, so the content is kept under the document's own id. Spalte7 '1'
        ' and ablage 'nein' meet the filter of DGVForm1Dokumente, and spalte18 '1' makes the
        ' document the master user's. Spalte21 '1' is its rights group and spalte24 its register
        ' key. The object id goes into both spalte1 (txtartid1) and spalte1001. Spalte13, the sort
        ' key, is the upper-case name followed by the digits of spalte6 and ".PDF".
        d.Sql("insert into tbldokumente (id, spalte1, spalte2, spalte3, spalte4, spalte5, spalte6, spalte7, spalte9, spalte10, spalte13, spalte16, spalte18, spalte19, spalte21, spalte24, spalte29, spalte1001, ablage) " &
              "values (@p0, @p1, @p2, '0', '', 'KUNDE', '01.02.2024 10:00:00', '1', @p3, 'PDF', @p4, 'Rechnungen\', '1', @p5, '1', @p6, @p0, @p1, 'nein')",
              id, objekt, pfad.Replace("/", "\"), name, name & "01022024100000.PDF", datei, CInt(register))
        ' anlegen_vor zips the file under its own file name, and anlegen stores that zip under the
        ' id and deletes it. Its "N"/"J" result is not checked here, so a failed store shows only
        ' in a later assertion.
        Dim zip As String = ObjektStreamIMG.objekt_stream_MyFreeArchiv_anlegen_vor(pfad, pfad)
        ObjektStreamIMG.objekt_stream_MyFreeArchiv_anlegen(zip, id, 0)
        Return pfad
    End Function

    '''<summary>A file as Windows hands it to the drop: the code splits paths at "\".</summary>
    Friend Shared Function Datei(d As Testumgebung, name As String, groesse As Integer) As String
        ' Seeding Random with the size gives the same bytes for the same name and size on every
        ' run.
        Dim inhalt(groesse - 1) As Byte
        Call New Random(groesse).NextBytes(inhalt)
        Dim pfad As String = Path.Combine(d.Daten, name)
        File.WriteAllBytes(pfad, inhalt)
        ' Backslashes, as Windows delivers them; on Windows the Replace changes nothing.
        Return pfad.Replace("/", "\")
    End Function

    Friend Shared Sub Fallenlassen(f As frmmivinia, ParamArray dateien As String())
        ' The DataObject carries the paths as a FileDrop string array, in the given order and with
        ' repeats kept. Key state and position are 0, and Copy is both the allowed and the chosen
        ' effect.
        Aufruf(f, "DGVForm1_DragDrop", f.DGVForm1, New DragEventArgs(New DataObject(DataFormats.FileDrop, dateien), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    <Fact>
    Public Sub ArchivZeigtRegisterUndDokumenteMitUndOhneObjekt()
        ' Object 4711 has an invoice in Rechnungen (25). Object 4712's letter in Briefe (26) must
        ' not show for 4711; only the window without an object finds it.
        Dokument(daten, 1, "4711", "25", "Rechnung 1.pdf", New Byte() {1, 2, 3})
        Dokument(daten, 2, "4712", "26", "Brief 2.pdf", New Byte() {4, 5})
        ' m.Texte gathers the message texts shown while m lives; most tests expect it to stay
        ' empty.
        Using m As New Meldungen()
            Dim f As frmmivinia = Oeffnen("4711")
            Try
                ' The KUNDE object sees four registers in pre-order, and Briefe is not among them.
                Assert.Equal({"Archiv", "Eingang", "Kunden", "Rechnungen"}, Alle(f.TreeView1.Nodes).Select(Function(n) n.Text).ToArray())
                f.TreeView1.SelectedNode = Knoten(f, "Rechnungen")
                Assert.Equal("1", f.txtdatensätze4.Text)
                Assert.Equal("RECHNUNG 1", f.DGVForm1.Rows(0).Cells("tlfilename1").Value)
                f.TreeView1.SelectedNode = Knoten(f, "Eingang")
                Assert.Equal("0", f.txtdatensätze4.Text)
                ' DGVForm1Lesen hides the grid when it read no row.
                Assert.False(f.DGVForm1.Visible)
            Finally
                f.Close()
            End Try
            ' Without an object: record 1 of BETRIEB and no object column, every document.
            Anmelden("1", "BETRIEB", Nothing)
            f = New frmmivinia()
            f.Show()
            Try
                f.TreeView1.SelectedNode = Knoten(f, "Briefe")
                Assert.Equal("1", f.txtdatensätze4.Text)
                Assert.Equal("4712", f.DGVForm1.Rows(0).Cells("txtartid1").Value)
            Finally
                f.Close()
            End Try
            Assert.Empty(m.Texte)
        End Using
    End Sub

    <Fact>
    Public Sub ZweiDateienArchivierenDieselbeDateiNurEinmal()
        Dim angebot As String = Datei(daten, "Angebot 7.pdf", 70000)
        Dim lieferschein As String = Datei(daten, "Lieferschein 8.txt", 300)
        Using m As New Meldungen()
            Dim f As frmmivinia = Oeffnen("4713")
            Try
                Bearbeiten(f, "Eingang")
                Assert.Equal("B", f.txtModus.Text)
                ' Angebot is dropped twice in one drop; the counts below expect it to be stored
                ' once, next to the Lieferschein.
                Fallenlassen(f, angebot, lieferschein, angebot)
                Taste(f, Keys.F1)
                ' Eingang is register 23: two documents and two stored contents are expected for
                ' object 4713.
                Assert.Equal(2, CInt(daten.Sql("select count(*) from tbldokumente where spalte1001 = '4713' and spalte24 = 23 and ablage = 'nein'")))
                Assert.Equal(2, CInt(daten.Sql("select count(*) from tblobjektstream s join tbldokumente d on d.id = s.id where d.spalte1001 = '4713'")))
                ' In LIKE each "_" matches any single character, and with no ESCAPE clause "\" is
                ' literal. The pattern therefore checks the action, the folder "Eingang\" and the
                ' file name.
                Assert.Equal(2, CInt(daten.Sql("select count(*) from tbllog where funktion like 'Eingefügt DMS__Eingang\__%Angebot 7.pdf' or funktion like 'Eingefügt DMS__Eingang\__%Lieferschein 8.txt'")))
            Finally
                f.Close()
            End Try
            ' The same file for another object: the new document points at the stored content,
            ' which is not stored a second time.
            f = Oeffnen("4714")
            Try
                Bearbeiten(f, "Eingang")
                Fallenlassen(f, angebot)
                Taste(f, Keys.F1)
                ' 4713's Angebot is found by spalte19, the original file name, and its id as text
                ' must equal the spalte29 of 4714's new row.
                Assert.Equal(daten.Sql("select id from tbldokumente where spalte1001 = '4713' and spalte19 = 'Angebot 7.pdf'").ToString(),
                             daten.Sql("select spalte29 from tbldokumente where spalte1001 = '4714'"))
                Assert.Equal(2, CInt(daten.Sql("select count(*) from tblobjektstream")))

            Finally
                f.Close()
            End Try
            ' A file without an extension keeps its whole name.
            f = Oeffnen("4715")
            Try
                Bearbeiten(f, "Eingang")
                Fallenlassen(f, Datei(daten, "Notiz", 40))
                Taste(f, Keys.F1)
                ' Notiz has no extension, so spalte9 is expected to hold the whole name in upper
                ' case; trim() compares it without trailing blanks.
                Assert.Equal("NOTIZ", daten.Sql("select trim(spalte9) from tbldokumente where spalte1001 = '4715'"))
            Finally
                f.Close()
            End Try
            Assert.Empty(m.Texte)
        End Using
    End Sub

    <Fact>
    Public Sub OhneObjektIdWirdKeineDateiUnterDerVorigenIdAbgelegt()
        Using m As New Meldungen()
            Dim f As frmmivinia = Oeffnen("4722")
            Try
                Bearbeiten(f, "Eingang")
                Fallenlassen(f, Datei(daten, "Vertrag 1.pdf", 900))
                Taste(f, Keys.F1)
            Finally
                f.Close()
            End Try
            ' Id and content of the only document so far, kept for the comparison after the window
            ' without an object id.
            Dim voriger As Integer = CInt(daten.Sql("select id from tbldokumente where spalte1001 = '4722'"))
            Dim inhalt As Byte() = daten.Sql("select inhalt from tblobjektstream where id = @p0", voriger)

            ' Nothing as both object and object column. The expectation is that the drop then
            ' stores nothing at all and that the content under 4722's id stays byte for byte.
            Anmelden(Nothing, "ALLGEMEIN", Nothing)
            f = New frmmivinia()
            f.Show()
            Try
                Bearbeiten(f, "Eingang")
                Fallenlassen(f, Datei(daten, "Vertrag 2.pdf", 800))
                Taste(f, Keys.F1)
            Finally
                f.Close()
            End Try
            ' Counting the whole table works because Dispose emptied tbldokumente before this
            ' test.
            Assert.Equal(1, CInt(daten.Sql("select count(*) from tbldokumente")))
            Assert.Equal(inhalt, daten.Sql("select inhalt from tblobjektstream where id = @p0", voriger))
            Assert.Empty(m.Texte)
        End Using
    End Sub

    <Fact>
    Public Sub LoeschenMarkierenAufhebenUndSpeichern()
        Dokument(daten, 10, "4720", "25", "Rechnung 10.pdf", New Byte() {10})
        Using m As New Meldungen()
            Dim f As frmmivinia = Oeffnen("4720")
            Try
                Bearbeiten(f, "Rechnungen")
                ' Deleting only marks the row: lkz1 becomes True and the row turns red, a colour
                ' that FelderSchreibenDGVForm1 keeps for marked rows.
                f.ZeileLöschenToolStripMenuItem.PerformClick()
                Assert.Equal(True, f.DGVForm1.Rows(0).Cells("lkz1").Value)
                Assert.Equal(Drawing.Color.Red, f.DGVForm1.Rows(0).Cells("bildbesch1").Style.BackColor)
                f.ZeileLöschenAufhebenToolStripMenuItem.PerformClick()
                Assert.Equal(False, f.DGVForm1.Rows(0).Cells("lkz1").Value)
                f.ZeileLöschenToolStripMenuItem.PerformClick()
                Assert.True(f.cmdspeichern.Enabled)
                ' Saving is expected to keep the row with ablage 'ja' and the user name from
                ' Anmelden in loeschname, and to log the deletion with its register and id.
                Taste(f, Keys.F1)
            Finally
                f.Close()
            End Try
            Assert.Equal("ja", daten.Sql("select ablage from tbldokumente where id = 10"))
            Assert.Equal("Admin", daten.Sql("select loeschname from tbldokumente where id = 10"))
            Assert.Equal(1, CInt(daten.Sql("select count(*) from tbllog where funktion like 'Gelöscht DMS__Rechnungen\__10__%'")))
            Assert.Empty(m.Texte)
        End Using
    End Sub

    ''' <summary>In edit mode the search words (Schlagworte) of a stored document take input and are saved.</summary>
    <Fact>
    Public Sub SchlagworteBearbeiten()
        Dokument(daten, 16, "4724", "25", "Rechnung 16.pdf", New Byte() {16})
        Using m As New Meldungen()
            Dim f As frmmivinia = Oeffnen("4724")
            Try
                Bearbeiten(f, "Rechnungen")
                ' BeginEdit must succeed on the bildbesch1 cell that Bearbeiten made current, and
                ' the typed text is expected in spalte4 after F1.
                Assert.True(f.DGVForm1.BeginEdit(True))
                f.DGVForm1.EditingControl.Text = "Mahnung"
                f.DGVForm1.EndEdit()
                Taste(f, Keys.F1)
            Finally
                f.Close()
            End Try
            Assert.Equal("Mahnung", daten.Sql("select spalte4 from tbldokumente where id = 16"))
            Assert.Empty(m.Texte)
        End Using
    End Sub

    ''' <summary>
    ''' In the freeware edition (the seed, yanzahldsfreeware 1) a stored document marked deleted no
    ''' longer counts: one over the limit, the marking is saved; two over, saving stays off.
    ''' </summary>
    <Fact>
    Public Sub FreewareGrenzeZaehltMarkierteDokumenteNicht()
        ' AnzahlDokumente counts every row with ablage 'nein', of any object, adds new grid rows
        ' and subtracts stored rows marked deleted. Here: 2 stored, 1 marked, gives 1, which is
        ' not above the limit of 1, so saving stays on and the marking is stored.
        Dokument(daten, 11, "4721", "25", "Rechnung 11.pdf", New Byte() {11})
        Dokument(daten, 12, "4721", "25", "Rechnung 12.pdf", New Byte() {12})
        Using m As New Meldungen()
            Dim f As frmmivinia = Oeffnen("4721")
            Try
                Bearbeiten(f, "Rechnungen")
                f.ZeileLöschenToolStripMenuItem.PerformClick()
                Assert.True(f.cmdspeichern.Enabled)
                Taste(f, Keys.F1)
            Finally
                f.Close()
            End Try
            Assert.Empty(m.Texte)
            Assert.Equal(1, CInt(daten.Sql("select count(*) from tbldokumente where ablage = 'ja'")))

            ' Now 3 rows are still 'nein' (one of 11 and 12 was deleted). Marking one gives 3 - 1
            ' = 2, which is above 1, so xfehler becomes "J", cmdspeichern stays off and exactly
            ' one freeware message appears.
            Dokument(daten, 13, "4721", "25", "Rechnung 13.pdf", New Byte() {13})
            Dokument(daten, 14, "4721", "25", "Rechnung 14.pdf", New Byte() {14})
            f = Oeffnen("4721")
            Try
                Bearbeiten(f, "Rechnungen")
                f.ZeileLöschenToolStripMenuItem.PerformClick()
                Assert.False(f.cmdspeichern.Enabled)
                Assert.StartsWith("Dieses ist eine FREEWARE Lizenz", m.Texte.Single())
            Finally
                f.Close()
            End Try
        End Using
    End Sub

    ''' <summary>A click on the "Z" cell unpacks the stored document byte for byte into the user's TMP folder.</summary>
    <Fact>
    Public Sub DokumentAnzeigen()
        ' A zero byte, 255, CR and LF: any text conversion or change of line ends while storing or
        ' unpacking would alter them.
        Dim inhalt As Byte() = {7, 0, 255, 13, 10}
        Dokument(daten, 15, "4723", "25", "Rechnung 15.pdf", inhalt)
        ' The file name "Rechnung 15.pdf" is both the zip entry name that anlegen_vor wrote and
        ' the spalte19 of the document.
        Dim tmp As String = Path.Combine(Environment.GetEnvironmentVariable("USERPROFILE"), "MyFreeArchiv", "TMP")
        Using m As New Meldungen()
            Dim f As frmmivinia = Oeffnen("4723")
            Try
                f.TreeView1.SelectedNode = Knoten(f, "Rechnungen")
                f.DGVForm1.CurrentCell = f.DGVForm1.Rows(0).Cells("btnbildzeigen1")
                ' DGVForm1_CellClick passes the grid to frmdmssuche.DokumentZeigen, which is
                ' expected to unpack the content stored under id 15.
                Aufruf(f, "DGVForm1_CellClick", f.DGVForm1, New DataGridViewCellEventArgs(f.DGVForm1.CurrentCell.ColumnIndex, 0))
                Assert.Equal(inhalt, File.ReadAllBytes(Path.Combine(tmp, "Rechnung 15.pdf")))
            Finally
                f.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub BGruppeAendern()
        Dokument(daten, 20, "4730", "25", "Rechnung 20.pdf", New Byte() {20})
        Using m As New Meldungen()
            ' Works the frmauswahlbenutzer that the menu item opens: it clicks row 1 as a user
            ' would and closes the dialog. The expected result is rights group 2 in spalte21.
            m.Dialog = Sub(d)
                           Dim auswahl As frmauswahlbenutzer = d
                           auswahl.DGVFormA1.CurrentCell = auswahl.DGVFormA1.Rows(1).Cells(0)
                           Aufruf(auswahl, "DGVForm1_CellClick", auswahl.DGVFormA1, New DataGridViewCellEventArgs(0, 1))
                           auswahl.Close()
                       End Sub
            ' Answers the single question that follows ("Sollen diese Zuordnungen (markiert)
            ' geändert werden?"); Rows(0).Selected marks the document it applies to.
            m.Antworten.Enqueue(DialogResult.Yes)
            Dim f As frmmivinia = Oeffnen("4730")
            Try
                Bearbeiten(f, "Rechnungen")
                f.DGVForm1.Rows(0).Selected = True
                f.BGruppeÄndernToolStripMenuItem.PerformClick()
                Taste(f, Keys.F1)
            Finally
                f.Close()
            End Try
            Assert.Equal("2", daten.Sql("select spalte21 from tbldokumente where id = 20"))
            Assert.Equal({"Sollen diese Zuordnungen (markiert) geändert werden?"}, m.Texte)
        End Using
    End Sub

    <Fact>
    Public Sub IndexfelderBearbeiten()
        Dokument(daten, 21, "4731", "25", "Rechnung 21.pdf", New Byte() {21})
        Dim bezeichnung As String = Nothing
        Dim sichtbar As Boolean
        Using m As New Meldungen()
            ' The label and box are read before cmdändern: lbl31 and txtspalte31 must show the
            ' Rechnungsnummer field (spalte1003) of register 25. The saved value must land in
            ' spalte1003, while the object id in spalte1001 stays.
            m.Dialog = Sub(d)
                           Dim felder As frmzuordnungdokumente = d
                           bezeichnung = felder.TabPage2.Controls("lbl31").Text
                           sichtbar = felder.TabPage2.Controls("txtspalte31").Visible
                           felder.cmdändern.PerformClick()
                           felder.TabPage2.Controls("txtspalte31").Text = "RE-2024-17"
                           felder.cmdspeichern.PerformClick()
                       End Sub
            Dim f As frmmivinia = Oeffnen("4731")
            Try
                f.TreeView1.SelectedNode = Knoten(f, "Rechnungen")
                f.DGVForm1.CurrentCell = f.DGVForm1.Rows(0).Cells("bildbesch1")
                f.ZuordnungDokumentToolStripMenuItem.PerformClick()
            Finally
                f.Close()
            End Try
            Assert.Equal("Rechnungsnummer", bezeichnung)
            Assert.True(sichtbar)
            Assert.Equal("RE-2024-17", daten.Sql("select spalte1003 from tbldokumente where id = 21"))
            Assert.Equal("4731", daten.Sql("select spalte1001 from tbldokumente where id = 21"))
            Assert.Empty(m.Texte)
        End Using
    End Sub

    <Fact>
    Public Sub InAnderenRegisterVerschieben()
        Dokument(daten, 22, "4732", "25", "Rechnung 22.pdf", New Byte() {22})
        Using m As New Meldungen()
            ' Frmordnerstrukturneu TV picks the target register. Two Yes answers follow: one for
            ' the change question and one for "Speichern?".
            m.Dialog = Sub(d)
                           Dim register As frmordnerstrukturneuTV = d
                           register.TreeView1.SelectedNode = Alle(register.TreeView1.Nodes).First(Function(n) n.Text = "Briefe")
                           register.OK.PerformClick()
                       End Sub
            m.Antworten.Enqueue(DialogResult.Yes)
            m.Antworten.Enqueue(DialogResult.Yes)
            Dim f As frmmivinia = Oeffnen("4732")
            Try
                f.TreeView1.SelectedNode = Knoten(f, "Rechnungen")
                f.DGVForm1.CurrentCell = f.DGVForm1.Rows(0).Cells("bildbesch1")
                f.DGVForm1.Rows(0).Selected = True
                f.btnzuordnung.PerformClick()
                ' Afterwards the archive tree is expected to hold Briefe and no longer Rechnungen.
                Assert.NotNull(Knoten(f, "Briefe"))
                Assert.Null(Knoten(f, "Rechnungen"))
            Finally
                f.Close()
            End Try
            ' Moving is expected to set both the register key (26) and the folder text spalte16
            ' ("Briefe\"), and to log the change under the new folder and id 22.
            Assert.Equal(26, CInt(daten.Sql("select spalte24 from tbldokumente where id = 22")))
            Assert.Equal("Briefe\", daten.Sql("select spalte16 from tbldokumente where id = 22"))
            Assert.Equal(1, CInt(daten.Sql("select count(*) from tbllog where funktion like 'Geändert DMS__Briefe\__22__%'")))
            Assert.Equal({"Sollen diese Zuordnungen (markiert) geändert werden?", "Speichern?"}, m.Texte)
        End Using
    End Sub

    <Fact>
    Public Sub NeuerRegisterBleibtNachDemNaechstenOeffnen()
        ' The plan text read here is handed back to Aktenplan in Finally, so the shared fixture
        ' keeps its five registers for later tests.
        Dim menue As Object = daten.Sql("select spalte3 from tblstandardmenue where ablage = 'nein'")
        ' Set before the register form is built, as frmhauptmenue sets xtreewoher before it opens
        ' frmdmssuche.
        Module1.xtreewoher = "1"
        Using m As New Meldungen()
            m.Antworten.Enqueue(DialogResult.Yes)
            Dim register As New frmordnerstrukturneuTV()
            Try
                register.Show()
                register.btnnreg.PerformClick()
                register.cmdändern.PerformClick()
                register.TreeView1.SelectedNode = Alle(register.TreeView1.Nodes).First(Function(n) n.Text = "Kunden")
                ' Cbebene puts Mahnungen one level below the selected Kunden, and saving is
                ' expected to close and dispose the form.
                register.cbebene.Checked = True
                register.txtneuerregister.Text = "Mahnungen"
                register.cmdspeichern.PerformClick()
                Assert.True(register.IsDisposed)
                register = New frmordnerstrukturneuTV()
                register.Show()
                Dim neu As TreeNode = Alle(register.TreeView1.Nodes).First(Function(n) n.Text = "Mahnungen")
                Assert.Equal("Kunden", neu.Parent.Text)
                ' 27 is the next key after Briefe's 26, the highest in the plan.
                Assert.Equal("27", neu.Tag)
                ' The second Yes is queued just before the delete, for that step's own "Speichern
                ' ?".
                m.Antworten.Enqueue(DialogResult.Yes)
                register.btnloereg.PerformClick()
                register.cmdändern.PerformClick()
                register.TreeView1.SelectedNode = neu
                register.cmdspeichern.PerformClick()
                Assert.True(register.IsDisposed)
                register = New frmordnerstrukturneuTV()
                register.Show()
                Assert.DoesNotContain("Mahnungen", Alle(register.TreeView1.Nodes).Select(Function(n) n.Text))
            Finally
                register.Close()
                daten.Aktenplan(menue)
            End Try
            ' Both questions read "Speichern ?" with a space, unlike the "Speichern?" in
            ' InAnderenRegisterVerschieben; the texts must match exactly.
            Assert.Equal({"Speichern ?", "Speichern ?"}, m.Texte)
        End Using
    End Sub

    <Fact>
    Public Sub OrdnerSuchen()
        Dokument(daten, 30, "4740", "25", "Rechnung 30.pdf", New Byte() {30})
        Using m As New Meldungen()
            m.Dialog = Sub(d)
                           Dim suche As frmtree1mivinia = d
                           ' Lower-case "rechn" is expected to find Rechnungen. Answering No to
                           ' "Weitere Einträge suchen?" stops at this first hit, and selecting it
                           ' loads its one document.
                           suche.txtkey.Text = "rechn"
                           suche.btnok.PerformClick()
                       End Sub
            m.Antworten.Enqueue(DialogResult.No)
            Dim f As frmmivinia = Oeffnen("4740")
            Try
                f.Button4.PerformClick()
                Assert.Equal("Rechnungen", f.TreeView1.SelectedNode.Text)
                Assert.Equal("1", f.txtdatensätze4.Text)
            Finally
                f.Close()
            End Try
            Assert.Equal({"Weitere Einträge suchen?"}, m.Texte)
        End Using
    End Sub

    ''' <summary>The file search is offered on record 1 of BETRIEB and looks through every object.</summary>
    <Fact>
    Public Sub DateinamenSuchen()
        Dokument(daten, 31, "4741", "25", "Rechnung 31.pdf", New Byte() {31})
        Dokument(daten, 32, "4742", "26", "Brief 32.pdf", New Byte() {32})
        Using m As New Meldungen()
            m.Dialog = Sub(d)
                           Dim suche As frmfilemivinia = d
                           ' On record 1 of BETRIEB the file search is expected to cross objects:
                           ' "rechnung" finds 4741's invoice but not 4742's letter.
                           suche.txtkey.Text = "rechnung"
                           suche.btnok.PerformClick()
                       End Sub
            Anmelden("1", "BETRIEB", Nothing)
            Dim f As New frmmivinia()
            f.Show()
            Try
                f.Button1.PerformClick()
                Assert.Equal("1", f.txtdatensätze4.Text)
                Assert.Equal("4741", f.DGVForm1.Rows(0).Cells("txtartid1").Value)
            Finally
                f.Close()
            End Try
            Assert.Empty(m.Texte)
        End Using
    End Sub

    <Fact>
    Public Sub DokumentenartSuchen()
        Dokument(daten, 33, "4743", "25", "Rechnung 33.pdf", New Byte() {33})
        Dokument(daten, 34, "4743", "25", "Rechnung 34.pdf", New Byte() {34})
        ' Gives the two documents the Rechnungsnummern RE-33 and RE-34, using Firebird's ||
        ' concatenation.
        daten.Sql("update tbldokumente set spalte1003 = 'RE-' || id where id in (33, 34)")
        Dim vorbelegt As Object = Nothing
        Using m As New Meldungen()
            m.Dialog = Sub(d)
                           Dim auswahl As frmseldokuart = d
                           ' Row 0 of frmseldokuart is expected to come prefilled with the open
                           ' object in spalte1001; RE-34 in spalte1003 then narrows the selection.
                           vorbelegt = auswahl.DGVForm1.Rows(0).Cells("spalte1001").Value
                           auswahl.DGVForm1.Rows(0).Cells("spalte1003").Value = "RE-34"
                           auswahl.btnsuchen.PerformClick()
                       End Sub
            Dim f As frmmivinia = Oeffnen("4743")
            Try
                f.TreeView1.SelectedNode = Knoten(f, "Rechnungen")
                Assert.Equal("2", f.txtdatensätze4.Text)
                ' After Button7 the grid shows the selection's result in place of the register's
                ' two rows, as DGVForm1DokumenteSelektionDokumentenart does: only id 34.
                f.Button7.PerformClick()
                Assert.Equal("1", f.txtdatensätze4.Text)
                Assert.Equal("34", f.DGVForm1.Rows(0).Cells("txtbildid1").Value)
            Finally
                f.Close()
            End Try
            Assert.Equal("4743", vorbelegt)
            Assert.Empty(m.Texte)
        End Using
    End Sub

    ''' <summary>The value types of the extended properties are stored as "Decimal(2)" and "Datum(TT.MM.JJJJ)".</summary>
    <Fact>
    Public Sub DokumentenartPrueftDezimalwerte()
        ' The form opens without frmmivinia, so these globals supply register 25, the object
        ' column and its value.
        Module1.xmenuekeysuche = "25"
        Module1.xdbfeld = "spalte1001"
        Module1.xdbfeldwert = "4744"
        Using m As New Meldungen()
            Dim auswahl As New frmseldokuart()
            Try
                auswahl.Show()
                Dim von As DataGridViewCell = auswahl.DGVForm1.Rows(0).Cells("spalte1004")
                auswahl.DGVForm1.CurrentCell = von
                ' A comma decimal in the Decimal(2) column spalte1004 is expected back with two
                ' decimals ("12,50"), in row 0 and in row 1. Text instead of a number clears the
                ' cell and gives one message.
                von.Value = "12,5"
                Aufruf(auswahl, "DGVForm1_CellEndEdit", auswahl.DGVForm1, New DataGridViewCellEventArgs(von.ColumnIndex, 0))
                Assert.Equal("12,50", von.Value)
                Assert.Equal("12,50", auswahl.DGVForm1.Rows(1).Cells("spalte1004").Value)
                von.Value = "zwölf"
                Aufruf(auswahl, "DGVForm1_CellEndEdit", auswahl.DGVForm1, New DataGridViewCellEventArgs(von.ColumnIndex, 0))
                Assert.Null(von.Value)
            Finally
                auswahl.Close()
            End Try
            Assert.Equal({"Nur numerische Werte erlaubt."}, m.Texte)
        End Using
    End Sub

    ''' <summary>Deleting in the B-group list marks the rights group, not a row of tbldokumentedaten.</summary>
    <Fact>
    Public Sub AuswahlLoeschtInDerTabelleDerListe()
        ' Both tables get id 3, so the check shows which of them the deletion hits. Finally
        ' removes both rows, because Dispose does not clear these tables.
        daten.Sql("insert into tbldokrechte (id, such, spalte1, ablage) values (3, 'ARCHIV', 'Archiv', 'nein')")
        daten.Sql("insert into tbldokumentedaten (id, spalte1, spalte2, spalte3, ablage) values (3, '3', '', 'Objekt 3', 'nein')")
        ' MaskName "BGruppe" and MaskModus "Z" are the globals for the B-group list; gid "%" and
        ' xdmsgruppe Nothing are the other globals it gets here.
        Module1.MaskName = "BGruppe"
        Module1.MaskModus = "Z"
        Module1.gid = "%"
        Module1.xdmsgruppe = Nothing
        Using m As New Meldungen()
            m.Antworten.Enqueue(DialogResult.Yes)
            Dim auswahl As New frmauswahlbenutzer()
            Try
                auswahl.Show()
                ' The row is found by its cell 0 = "3", not by position, and is clicked through
                ' the private handler before cmdloeschen.
                Dim zeile As Integer = auswahl.DGVFormA1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "3").Index
                auswahl.DGVFormA1.CurrentCell = auswahl.DGVFormA1.Rows(zeile).Cells(0)
                Aufruf(auswahl, "DGVForm1_CellClick", auswahl.DGVFormA1, New DataGridViewCellEventArgs(0, zeile))
                auswahl.cmdloeschen.PerformClick()
                Assert.Equal("ja", daten.Sql("select ablage from tbldokrechte where id = 3"))
                Assert.Equal("nein", daten.Sql("select ablage from tbldokumentedaten where id = 3"))
            Finally
                auswahl.Close()
                daten.Sql("delete from tbldokrechte where id = 3")
                daten.Sql("delete from tbldokumentedaten where id = 3")
            End Try
            ' Only the last text is checked; the delete question before it was answered with the
            ' queued Yes.
            Assert.Equal("Der Datensatz wurde gelöscht.", m.Texte.Last())
        End Using
    End Sub

End Class
