Imports System.Reflection
Imports System.Text
Imports MyFreeArchiv

''' <summary>
''' The administration forms of MyFreeArchiv.exe: filing plan (frmstandardMenue), document types
''' (frmdokumentenart), document groups (dokugruppe), document rights (frmdokrechte), value sets
''' (frmwertemenge) and the assignment choice (frmzuordnung), driven through their own handlers
''' on a fresh database.
''' </summary>
Public Class VerwaltungTests
    Implements IClassFixture(Of Testumgebung)

    ''' <summary>
    ''' The one fixture object xUnit shares across every test of this class: the temp install
    ''' folder, its database and the Sql helper that the tests use to seed rows and check results.
    ''' </summary>
    Private ReadOnly umgebung As Testumgebung
    ''' <summary>
    ''' Shared because xUnit builds a new instance of this class for each test, so an instance field
    ''' would not survive. It holds the Ordner of the fixture whose database has already been
    ''' updated, which makes the start updates run once per fixture folder.
    ''' </summary>
    Private Shared aktualisiert As String

    ''' <summary>A filing plan in the stored form: name,level,key and the sibling-index path.</summary>
    Private Shared ReadOnly Plan As String = String.Join(vbCrLf, {"Aktenplan,0,1,0,-1,", "Verkauf,1,2,0,0,",
        "Rechnungen,2,3,0,0,0,", "Angebote,2,4,0,0,1,", "Einkauf,1,5,0,1,", "Bestellungen,2,6,0,1,0,", ""})

    ''' <summary>
    ''' Runs before every test. It resets the program's shared globals that earlier tests change,
    ''' such as xpwid "3", xAktenplan "N" or an xruefind path. It also restores the session row and
    ''' the single active filing plan, so each test starts from the same state.
    ''' </summary>
    Public Sub New(u As Testumgebung)
        umgebung = u
        ' User id 1 is the administrator. Tests that check another user's limits set xpwid to "3"
        ' and call Anmelden again.
        xpwid = "1"
        xbenutzer = "Administrator"
        xSprache = "D"
        xAnmeldungOK = "N"
        xSoftwareArt = "A"
        ' "J" lets the filing plan be edited; AktenplanFesteOrdnerNurFuerDenAdministrator switches
        ' it to "N" and expects cmdändern to be disabled after RechteSetzen.
        xAktenplan = "J"
        xRelease = "1"
        xruefind = Nothing
        xxtreekey = Nothing
        xxtreekeyname = Nothing
        xMid = 0
        gid = Nothing
        gidsuch = Nothing
        ' Called on every construction, before the updates and before the shared con is opened
        ' below; StartUpdates calls it again for its own run.
        ProviderStandardFB()
        ' On the first test of a fixture, aktualisiert is still Nothing or the folder of an
        ' earlier fixture, so the updates run. Every later test finds the same Ordner and skips
        ' them.
        If aktualisiert <> umgebung.Ordner Then
            ' The database updates of the program start create tbldokumentenart and complete
            ' tblcbgruppe, tblwertemengen and tbldokrechtep.
            umgebung.StartUpdates()
            aktualisiert = umgebung.Ordner
        End If
        ' The session row is written before any form is built, so forms that check the login find
        ' the current user's serial number.
        Anmelden()
        ' All stands, including archived ones, are removed, which leaves exactly one row: id 1,
        ' active ('nein'), holding Plan. The "Gesperrt" list is therefore empty unless a test
        ' inserts an archived stand.
        umgebung.Sql("delete from tblstandardmenue")
        umgebung.Sql("insert into tblstandardmenue (id, spalte2, spalte3, ablage) values (1, 'Standard', @p0, 'nein')", Plan)
        ' After the login the shared reader has been used once (some session checks close it).
        con.Open()
        ' rdb$database is Firebird's one-row system table, so the query gives the shared reader a
        ' real, closed result without touching any test data.
        cmd.CommandText = "select 1 from rdb$database"
        reader = cmd.ExecuteReader()
        reader.Close()
        ' The connection is left closed again, as the constructor found it.
        con.Close()
    End Sub

    ''' <summary>The session row of the current user, as the login writes it.</summary>
    Private Sub Anmelden()
        umgebung.Sql("delete from tblanmeldung")
        umgebung.Sql("insert into tblanmeldung (id, serialnr) values (1, @p0)", xpwid & "--" & mycomputer)
    End Sub

    ''' <summary>
    ''' Returns a query's first value as trimmed text, which is empty when there is no value. The
    ''' Trim drops blanks around the whole value, as the queries' own trim calls do for each part.
    ''' </summary>
    Private Function Wert(ByVal text As String, ParamArray werte As Object()) As String
        Return Convert.ToString(umgebung.Sql(text, werte)).Trim()
    End Function

    ''' <summary>
    ''' Skips Nothing, for a form variable that was never assigned because its opening threw. It
    ''' also skips forms that are already disposed, for example frmzuordnung after OK.
    ''' </summary>
    Private Shared Sub Schliessen(ParamArray formulare As Form())
        For Each f As Form In formulare
            If f IsNot Nothing AndAlso Not f.IsDisposed Then f.Dispose()
        Next
    End Sub

    ''' <summary>Calls a form's own Private event handler, as the control would.</summary>
    Private Shared Sub Ereignis(ByVal f As Object, ByVal name As String, ByVal e As EventArgs)
        ' Reflection finds the Private instance handler by its exact name and passes the form
        ' itself as sender. An unknown name makes GetMethod return Nothing, so the Invoke fails,
        ' and an exception inside the handler arrives wrapped in a TargetInvocationException.
        f.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, e})
    End Sub

    ''' <summary>Clicks the grid row whose first cell holds the given id.</summary>
    Private Shared Sub ZeileKlicken(ByVal f As Form, ByVal grid As DataGridView, ByVal id As String)
        ' The grid cell may carry padded text, so both sides are compared trimmed. First throws
        ' when no row holds the id, which fails the test at once.
        Dim zeile As DataGridViewRow = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) Convert.ToString(r.Cells(0).Value).Trim() = id)
        ' Setting CurrentCell first makes the grid's current row the clicked one while the handler
        ' runs, as it is after a real mouse click.
        grid.CurrentCell = grid(0, zeile.Index)
        Ereignis(f, "DGVForm1_CellClick", New DataGridViewCellEventArgs(0, zeile.Index))
    End Sub

    ''' <summary>Switches a check box cell as the user does: the cell takes the edit, the new value is committed.</summary>
    Private Shared Sub Ankreuzen(ByVal grid As DataGridView, ByVal zelle As DataGridViewCell, ByVal wert As Boolean)
        ' The cell must be current before BeginEdit, which only edits the current cell.
        grid.CurrentCell = zelle
        ' BeginEdit returns False for a read-only cell, so this assert fails when the form is not
        ' in edit mode; the callers press cmdändern first.
        Assert.True(grid.BeginEdit(True))
        ' The value goes through the editing cell, as a click on the check box does, and is
        ' written back to the cell value only by EndEdit.
        DirectCast(zelle, IDataGridViewEditingCell).EditingCellFormattedValue = wert
        grid.EndEdit()
    End Sub

    ''' <summary>Clicks the row, then the form's delete button, and confirms its question.</summary>
    Private Shared Sub Loeschen(ByVal m As Meldungen, ByVal f As Form, ByVal grid As DataGridView, ByVal id As String, ByVal knopf As Button)
        ' The row is clicked before the button so that the delete acts on that record.
        ZeileKlicken(f, grid, id)
        ' The Yes is queued before the click because the form asks its question during
        ' PerformClick.
        m.Antworten.Enqueue(DialogResult.Yes)
        knopf.PerformClick()
    End Sub

#Region "frmstandardMenue"
    ''' <summary>Opens the filing plan in edit mode with the tree tab shown.</summary>
    Private Shared Sub Bearbeiten(ByVal f As frmstandardMenue)
        ' Show comes first so that the form has loaded its data before the edit button is pressed.
        f.Show()
        f.cmdändern.PerformClick()
        ' Tab page 1 holds TreeView1; the tests select its nodes by position under the root
        ' "Aktenplan".
        f.TabControl1.SelectTab(1)
    End Sub

    ''' <summary>
    ''' Under Verkauf a name with a comma is refused, because the stored form separates its fields
    ''' with commas. "Gutschriften" is then added, and the save asks one question.
    ''' </summary>
    <Fact>
    Public Sub AktenplanNeuerOrdnerWirdAlsNeuerStandGespeichert()
        Dim f As New frmstandardMenue()
        Try
            Using m As New Meldungen()
                Bearbeiten(f)
                f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0)
                ' The first click with no text opens the input; each later click takes
                ' txtneuerregister.Text as the new folder's name.
                f.btn_insert.PerformClick()
                f.txtneuerregister.Text = "Gutschriften, Boni"
                f.btn_insert.PerformClick()
                f.txtneuerregister.Text = "Gutschriften"
                ' Only one Yes is queued, and the recorded texts show that the only question asked
                ' is the one from cmdspeichern.
                m.Antworten.Enqueue(DialogResult.Yes)
                f.btn_insert.PerformClick()
                f.cmdspeichern.PerformClick()
                Assert.Equal({"Keine Trennzeichen erlaubt \ , # !", "Speichern ?"}, m.Texte)
            End Using
            ' The new folder takes the next key after the highest existing one, 6 → 7, sits on
            ' level 2 and gets the sibling path 0,0,2 as Verkauf's third child. It is stored after
            ' Angebote and before Einkauf, giving "Gutschriften,2,7,0,0,2,".
            Assert.Equal(String.Join(vbCrLf, {"Aktenplan,0,1,0,-1,", "Verkauf,1,2,0,0,", "Rechnungen,2,3,0,0,0,", "Angebote,2,4,0,0,1,",
                "Gutschriften,2,7,0,0,2,", "Einkauf,1,5,0,1,", "Bestellungen,2,6,0,1,0,", ""}), Wert("select spalte3 from tblstandardmenue where ablage = 'nein'") & vbCrLf)
            ' Saving archives the old active row 1 as 'ja', while the statement above reads the
            ' new stand from the row that is now active.
            Assert.Equal("ja", Wert("select ablage from tblstandardmenue where id = 1"))
            Assert.Equal("1", f.txtdatensätze1.Text)
        Finally
            Schliessen(f)
        End Try
    End Sub

    ''' <summary>
    ''' Keys stay with their folders while the paths are recomputed from the new positions. Angebote
    ''' moves above Rechnungen, then Verkauf moves below Einkauf and is renamed "Vertrieb", and
    ''' Rechnungen is deleted.
    ''' </summary>
    <Fact>
    Public Sub AktenplanOrdnerVerschiebenUmbenennenUndLoeschen()
        Dim f As New frmstandardMenue()
        Try
            Using m As New Meldungen()
                Bearbeiten(f)
                f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0).Nodes(1)
                ' Verkauf's children are now Angebote (0) and Rechnungen (1).
                f.btn_up.PerformClick()
                f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0)
                ' Einkauf is now the root's child 0 and Verkauf its child 1, which is why the next
                ' selection uses Nodes(1).
                f.btn_down.PerformClick()
                f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(1)
                f.btn_rename.PerformClick()
                f.txtneuerregister.Text = "Vertrieb"
                f.btn_rename.PerformClick()
                ' After both moves, Rechnungen is child 1 of the second folder; the assert below
                ' guards that index before the delete.
                f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(1).Nodes(1)
                Assert.Equal("Rechnungen", f.TreeView1.SelectedNode.Text)
                m.Antworten.Enqueue(DialogResult.Yes)
                f.btn_deleted.PerformClick()
                f.cmdspeichern.PerformClick()
                Assert.Equal({"Speichern ?"}, m.Texte)
            End Using
            ' Traced result: Einkauf keeps key 5 but gets path 0,0, Bestellungen 0,0,0, Vertrieb
            ' keeps key 2 with path 0,1, and Angebote keeps key 4 with path 0,1,0. Rechnungen (key
            ' 3) is gone.
            Assert.Equal(String.Join(vbCrLf, {"Aktenplan,0,1,0,-1,", "Einkauf,1,5,0,0,", "Bestellungen,2,6,0,0,0,", "Vertrieb,1,2,0,1,",
                "Angebote,2,4,0,1,0,", ""}), Wert("select spalte3 from tblstandardmenue where ablage = 'nein'") & vbCrLf)
        Finally
            Schliessen(f)
        End Try
    End Sub

    ''' <summary>
    ''' An archived stand, id 2 with only the root "Archiv", is made the standard from the
    ''' "Gesperrt" list. Afterwards it must be the only active row, and StandardMenue.txt must hold
    ''' its plan.
    ''' </summary>
    <Fact>
    Public Sub AktenplanAlsStandardSetzenAktiviertGenauDiesenStand()
        umgebung.Sql("insert into tblstandardmenue (id, spalte2, spalte3, ablage) values (2, 'Alt', @p0, 'ja')", "Archiv,0,1,0,-1," & vbCrLf)
        Dim f As New frmstandardMenue()
        Try
            Using m As New Meldungen()
                f.Show()
                ' "Gesperrt" switches the grid to the archived stands, which is where row 2 is
                ' listed.
                f.ablage.Text = "Gesperrt"
                ZeileKlicken(f, f.DGVForm1, "2")
                m.Antworten.Enqueue(DialogResult.Yes)
                f.cmdkopieren.PerformClick()
                Assert.Equal({"Wollen Sie wirklich diesen Datensatz als Standard setzen?"}, m.Texte)
            End Using
            ' list(id) over the active rows gives "2" only when row 1 is no longer active.
            Assert.Equal("2", Wert("select list(id) from tblstandardmenue where ablage = 'nein'"))
            ' The file is read back as UTF-16 (Encoding.Unicode), the encoding
            ' Testumgebung.Aktenplan also uses, so the check compares the same bytes that the
            ' archive window reads.
            Assert.Equal("Archiv,0,1,0,-1," & vbCrLf, File.ReadAllText(Path.Combine(umgebung.Ordner, "StandardMenue.txt"), Encoding.Unicode))
        Finally
            Schliessen(f)
        End Try
    End Sub

    ''' <summary>With no archived stand the "Gesperrt" list is empty, and zeigen shows nothing.</summary>
    <Fact>
    Public Sub AktenplanZeigenInLeererListe()
        ' The constructor leaves no row with ablage 'ja', so this list has nothing to show.
        Dim f As New frmstandardMenue()
        Try
            Using m As New Meldungen()
                f.Show()
                f.ablage.Text = "Gesperrt"
                f.cmdzeigen.PerformClick()
                Assert.Empty(m.Texte)
            End Using
            ' With no rows, the grid stays empty and no message is recorded.
            Assert.Equal(0, f.DGVForm1.Rows.Count)
        Finally
            Schliessen(f)
        End Try
    End Sub

    ''' <summary>
    ''' The search (frmtree1mivinia) runs through the stored plan, also when another window left a
    ''' tree path in xruefind.
    ''' </summary>
    <Fact>
    Public Sub AktenplanSucheWaehltDenGefundenenOrdner()
        ' Set before the form is created, as if another window had left a tree path behind.
        xruefind = "0_1_"
        Dim f As New frmstandardMenue()
        Try
            Using m As New Meldungen()
                ' Runs when the search dialog opens; it enters the key in lower case. That
                ' "Angebote" is found shows the search ignores case.
                m.Dialog = Sub(d)
                               Dim suche As frmtree1mivinia = DirectCast(d, frmtree1mivinia)
                               suche.txtkey.Text = "angebote"
                               suche.btnok.PerformClick()
                           End Sub
                ' No answers "Weitere Einträge suchen?", so the search stops at its first hit.
                m.Antworten.Enqueue(DialogResult.No)
                f.Show()
                f.Button4.PerformClick()
                Assert.Equal({"Weitere Einträge suchen?"}, m.Texte)
            End Using
            Assert.Equal("Angebote", f.TreeView1.SelectedNode.Text)
            ' Key 4 is Angebote's key in Plan ("Angebote,2,4,0,0,1,").
            Assert.Equal("4", f.txttreekey.Text)
        Finally
            Schliessen(f)
        End Try
    End Sub

    ''' <summary>
    ''' Verkauf is on level 1 and is refused. Rechnungen is on level 2, and its type is created with
    ''' the folder's key as its id: key 3 gives the row "3 Rechnungen K".
    ''' </summary>
    <Fact>
    Public Sub AktenplanDokumentenartNurAbDerZweitenEbene()
        ' The table is emptied so that the only type afterwards is the one created here.
        umgebung.Sql("delete from tbldokumentenart")
        Dim f As New frmstandardMenue()
        Dim gezeigt As New List(Of String)
        Try
            Using m As New Meldungen()
                ' Collects the names shown in column 1 of the opened type window, then closes it
                ' so that PerformClick returns.
                m.Dialog = Sub(d)
                               Dim art As frmdokumentenart = DirectCast(d, frmdokumentenart)
                               gezeigt.AddRange(art.DGVForm1.Rows.Cast(Of DataGridViewRow).Select(Function(r) Convert.ToString(r.Cells(1).Value)))
                               art.Close()
                           End Sub
                f.Show()
                f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0)
                f.btn_dokumentenart.PerformClick()
                Assert.Equal({"Zu dieser Ebene kann keine Dokumentenart angelegt werden!"}, m.Texte)
                f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0).Nodes(0)
                f.btn_dokumentenart.PerformClick()
                ' The second click adds no message; the count stays at the single refusal.
                Assert.Equal(1, m.Texte.Count)
            End Using
            Assert.Equal({"Rechnungen"}, gezeigt)
            Assert.Equal("3 Rechnungen K", Wert("select list(id || ' ' || trim(spalte1) || ' ' || trim(spalte4)) from tbldokumentenart where ablage = 'nein'"))
        Finally
            Schliessen(f)
        End Try
    End Sub

    ''' <summary>
    ''' The type of a second register is created although a field row of the first one holds its
    ''' key as id (MAX(id)+1); deleting that type leaves the field row.
    ''' </summary>
    <Fact>
    Public Sub AktenplanDokumentenartDesZweitenRegistersNebenFeldzeilen()
        ' Field row id 4 belongs to type 3; clicking Angebote (key 4) must still create type 4 K
        ' next to it.
        DokumentenartAnlegen("N")
        FeldzeileAnlegen(4, "1", "901", "spalte30")
        Dim f As New frmstandardMenue()
        Dim art As New frmdokumentenart()
        Try
            Using m As New Meldungen()
                f.Show()
                f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0).Nodes(1)
                f.btn_dokumentenart.PerformClick()
                art.Show()
                ' Only the K row with id 4 is archived. The query orders by id and then spalte4,
                ' so at id 4 "4K ja" comes before "4P nein", and the field row of type 3 stays
                ' active.
                Loeschen(m, art, art.DGVForm1, "4", art.cmdlöschen)
            End Using
            Assert.Equal("3K nein, 4K ja, 4P nein", Wert("select list(id || trim(spalte4) || ' ' || trim(ablage), ', ') from (select * from tbldokumentenart order by id, spalte4)"))
        Finally
            Schliessen(f, art)
        End Try
    End Sub

    ''' <summary>
    ''' Dokumentenart opens from the filing plan each time, after it was closed with its own button.
    ''' A form shown again as a dialog does not close under Mono: the test then waits until
    ''' tools/test.sh ends the run.
    ''' </summary>
    <Fact>
    Public Sub AktenplanDokumentenartDreimalOeffnen()
        ' Each of the three clicks must open its own window, which is then closed with
        ' cmdschließen.
        DokumentenartAnlegen("N")
        Dim f As New frmstandardMenue()
        Dim gezeigt As New List(Of Form)
        Try
            Using m As New Meldungen()
                m.Dialog = Sub(d)
                               gezeigt.Add(d)
                               DirectCast(d, frmdokumentenart).cmdschließen.PerformClick()
                           End Sub
                f.Show()
                f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0).Nodes(0)
                For i As Integer = 1 To 3
                    f.btn_dokumentenart.PerformClick()
                Next
                Assert.Empty(m.Texte)
            End Using
            ' Distinct over the three recorded forms gives 3 only when every click built a new
            ' instance rather than showing the same one again.
            Assert.Equal(3, gezeigt.Distinct().Count())
        Finally
            Schliessen(f)
        End Try
    End Sub

    ''' <summary>Other users may not change the fixed folders (keys up to 50), nor edit at all with xAktenplan "N".</summary>
    <Fact>
    Public Sub AktenplanFesteOrdnerNurFuerDenAdministrator()
        ' User 3 is not the administrator; Anmelden rewrites the session row with the serial "3--"
        ' plus mycomputer.
        xpwid = "3"
        Anmelden()
        Dim f As New frmstandardMenue()
        Try
            Using m As New Meldungen()
                Bearbeiten(f)
                f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0).Nodes(0)
                ' Rechnungen has key 3, which is within the fixed keys up to 50, so the delete is
                ' refused for this user.
                f.btn_deleted.PerformClick()
                Assert.Equal({"Dieser Ordner darf nicht gelöscht werden!"}, m.Texte)
            End Using
            ' Verkauf still has both children, so the refused delete changed nothing in the tree.
            Assert.Equal(2, f.TreeView1.Nodes(0).Nodes(0).Nodes.Count)
            Assert.False(f.cmdkopieren.Enabled)
            xAktenplan = "N"
            ' RechteSetzen reads xAktenplan again; the next test's constructor sets it back to
            ' "J".
            f.RechteSetzen()
            Assert.False(f.cmdändern.Enabled)
        Finally
            Schliessen(f)
        End Try
    End Sub
#End Region

#Region "frmdokumentenart"
    ''' <summary>Type 3 "Rechnungen" and two fields of group 2 (extended properties) it can take.</summary>
    Private Sub DokumentenartAnlegen(ByVal loeschschutz As String)
        ' Each call starts from a single type 3, whose spalte9 is the given delete protection ("J"
        ' or "N").
        umgebung.Sql("delete from tbldokumentenart")
        umgebung.Sql("insert into tbldokumentenart (id, spalte1, spalte2, spalte3, spalte4, spalte9, ablage) values (3, 'Rechnungen', 'RE', 'Standard (50 Jahre)', 'K', @p0, 'nein')", loeschschutz)
        umgebung.Sql("delete from tblwertemengen")
        ' The two fields share spalte5 '2' and are stored in the DB columns spalte30 and spalte35,
        ' with the numbers 1001 and 1002 in spalte9.
        umgebung.Sql("insert into tblwertemengen (id, spalte1, spalte2, spalte5, spalte6, spalte7, spalte9, ablage) values (901, 'Testnummer', 'Alphanumerisch', '2', 'spalte30', '20', 1001, 'nein')")
        umgebung.Sql("insert into tblwertemengen (id, spalte1, spalte2, spalte5, spalte6, spalte7, spalte9, ablage) values (902, 'Testdatum', 'Datum(TT.MM.JJJJ)', '2', 'spalte35', '10', 1002, 'nein')")
    End Sub

    ''' <summary>A stored field row (position) of type 3.</summary>
    Private Sub FeldzeileAnlegen(ByVal id As Integer, ByVal pos As String, ByVal feldid As String, ByVal dbfeld As String)
        ' Sql binds @p0 to @p3 by position, to id, pos, feldid and dbfeld. spalte6 '3' ties the
        ' row to type 3, and the five flags start as 'N'.
        umgebung.Sql("insert into tbldokumentenart (id, spalte4, spalte5, spalte6, spalte8, spalte10, spalte11, spalte12, spalte13, spalte14, spalte15, spalte16, ablage) values (@p0, 'P', @p1, '3', @p2, 'N', 'N', 'N', 'N', 'N', @p3, '2', 'nein')", id, pos, feldid, dbfeld)
    End Sub

    ''' <summary>
    ''' Fields added in order get positions 1 and 2; moving the first one down swaps them.
    ''' </summary>
    <Fact>
    Public Sub DokumentenartFelderEinfuegenVerschiebenUndSpeichern()
        DokumentenartAnlegen("N")
        Dim f As New frmdokumentenart()
        Try
            Using m As New Meldungen()
                f.Show()
                ZeileKlicken(f, f.DGVForm1, "3")
                f.cmdändern.PerformClick()
                For Each feld As String In {"Testnummer", "Testdatum"}
                    f.ComboBox4.SelectedIndex = f.ComboBox4.Items.IndexOf(feld)
                    f.btntabelleZeileEinfuegen.PerformClick()
                Next
                ' Column 2 of row 0 is made current so that btnzeilenachunten moves Testnummer.
                f.DGVForm2.CurrentCell = f.DGVForm2(2, 0)
                f.btnzeilenachunten.PerformClick()
                f.cmdspeichern.PerformClick()
                Assert.Equal({"Die Dokumentenart Rechnungen wurde geändert"}, m.Texte)
            End Using
            ' Traced: Testdatum (902, spalte35) now has position 1 and Testnummer (901, spalte30)
            ' position 2.
            Assert.Equal("1 spalte35 902, 2 spalte30 901", Wert("select list(trim(spalte5) || ' ' || trim(spalte15) || ' ' || trim(spalte8), ', ') from (select * from tbldokumentenart where spalte4 = 'P' and spalte6 = '3' and ablage = 'nein' order by spalte5)"))
        Finally
            Schliessen(f)
        End Try
    End Sub

    ''' <summary>
    ''' The grid lists the field rows by position. Deleting row 0 (id 904) archives it, and the
    ''' remaining row 905 moves up from position 2 to 1.
    ''' </summary>
    <Fact>
    Public Sub DokumentenartMarkierteFeldzeileWirdAbgelegt()
        DokumentenartAnlegen("N")
        FeldzeileAnlegen(904, "1", "901", "spalte30")
        FeldzeileAnlegen(905, "2", "902", "spalte35")
        Dim f As New frmdokumentenart()
        Try
            Using m As New Meldungen()
                f.Show()
                ZeileKlicken(f, f.DGVForm1, "3")
                Assert.Equal({"Testnummer", "Testdatum"}, f.DGVForm2.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("tbl2feldname").Value)))
                f.cmdändern.PerformClick()
                f.DGVForm2.CurrentCell = f.DGVForm2(2, 0)
                f.ZeileLöschenToolStripMenuItem1.PerformClick()
                f.cmdspeichern.PerformClick()
                Assert.Equal({"Die Dokumentenart Rechnungen wurde geändert"}, m.Texte)
            End Using
            Assert.Equal("ja", Wert("select ablage from tbldokumentenart where id = 904"))
            Assert.Equal("1", Wert("select spalte5 from tbldokumentenart where id = 905 and ablage = 'nein'"))
        Finally
            Schliessen(f)
        End Try
    End Sub

    ''' <summary>The administrator (id 1) switches a field's flag (Selektion) in the grid; it is saved.</summary>
    <Fact>
    Public Sub DokumentenartFeldmerkmalWirdGespeichert()
        DokumentenartAnlegen("N")
        FeldzeileAnlegen(904, "1", "901", "spalte30")
        Dim f As New frmdokumentenart()
        Try
            Using m As New Meldungen()
                f.Show()
                ZeileKlicken(f, f.DGVForm1, "3")
                f.cmdändern.PerformClick()
                ' Ankreuzen needs edit mode, which the cmdändern click above turns on.
                Ankreuzen(f.DGVForm2, f.DGVForm2.Rows(0).Cells("tbl2spalte11"), True)
                f.cmdspeichern.PerformClick()
                Assert.Equal({"Die Dokumentenart Rechnungen wurde geändert"}, m.Texte)
            End Using
            Assert.Equal("J", Wert("select spalte11 from tbldokumentenart where id = 904"))
        Finally
            Schliessen(f)
        End Try
    End Sub

    ''' <summary>
    ''' With spalte9 'J' the delete is refused at once; no question is asked, since the refusal is
    ''' the only text.
    ''' </summary>
    <Fact>
    Public Sub DokumentenartMitLoeschschutzBleibt()
        DokumentenartAnlegen("J")
        Dim f As New frmdokumentenart()
        Try
            Using m As New Meldungen()
                f.Show()
                ZeileKlicken(f, f.DGVForm1, "3")
                f.cmdlöschen.PerformClick()
                Assert.Equal({"Dieser Datensatz kann nicht gelöscht werden."}, m.Texte)
            End Using
            Assert.Equal("nein", Wert("select ablage from tbldokumentenart where id = 3"))
        Finally
            Schliessen(f)
        End Try
    End Sub

    ''' <summary>
    ''' The type and its field row 904 are both archived. Both values are 'ja', so the list order of
    ''' the two does not matter.
    ''' </summary>
    <Fact>
    Public Sub DokumentenartWirdMitIhrenFeldernGeloescht()
        DokumentenartAnlegen("N")
        FeldzeileAnlegen(904, "1", "901", "spalte30")
        Dim f As New frmdokumentenart()
        Try
            Using m As New Meldungen()
                f.Show()
                Loeschen(m, f, f.DGVForm1, "3", f.cmdlöschen)
                Assert.Equal({"Wollen Sie den Datensatz Rechnungen wirklich löschen?", "Der Datensatz wurde gelöscht."}, m.Texte)
            End Using
            Assert.Equal("ja ja", Wert("select list(trim(ablage), ' ') from tbldokumentenart where id in (3, 904)"))
            Assert.Equal(0, f.DGVForm1.Rows.Count)
        Finally
            Schliessen(f)
        End Try
    End Sub

    ''' <summary>On a first start nothing is stored under HKCU\Software\MyFreeArchiv\Form yet.</summary>
    <Fact>
    Public Sub DokumentenartStartetOhneGespeichertesLayout()
        ' Passing False as the second argument makes DeleteSubKeyTree skip a missing key instead
        ' of throwing, so the test also runs when the key never existed.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\MyFreeArchiv\Form", False)
        DokumentenartAnlegen("N")
        Dim f As New frmdokumentenart()
        Try
            Using m As New Meldungen()
                f.Show()
                Assert.Equal(1, f.DGVForm1.Rows.Count)
                f.Close()
                Assert.Empty(m.Texte)
            End Using
            ' The layout value is written when the form closes; that it exists shows the first
            ' start ran through without a stored layout.
            Assert.NotNull(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\Form", "frmdokumentenart111", Nothing))
        Finally
            Schliessen(f)
        End Try
    End Sub
#End Region

#Region "dokugruppe"
    ''' <summary>One value set field; the areas are the seed's (company data, tblbetriebsdaten ID 2, spalte74).</summary>
    Private Sub GruppenGrundlagen()
        ' Groups and value sets are emptied, so the new group gets no neighbours and the field
        ' list holds only Testnummer.
        umgebung.Sql("delete from tblcbgruppe")
        umgebung.Sql("delete from tblwertemengen")
        umgebung.Sql("insert into tblwertemengen (id, spalte1, spalte2, spalte5, spalte6, spalte7, spalte9, ablage) values (901, 'Testnummer', 'Alphanumerisch', '2', 'spalte30', '20', 1001, 'nein')")
    End Sub

    ''' <summary>
    ''' Saving with only a name is refused with "Bitte Pflichtfelder auswählen". Once an area and a
    ''' field are chosen, the save succeeds and shows one row.
    ''' </summary>
    <Fact>
    Public Sub DokumentengruppeWirdAngelegt()
        GruppenGrundlagen()
        Dim f As New dokugruppe()
        Try
            Using m As New Meldungen()
                f.Show()
                f.cmdneu.PerformClick()
                f.txtspalte1.Text = "Kundenakte"
                f.cmdspeichern.PerformClick()
                Assert.Equal({"Bitte Pflichtfelder auswählen"}, m.Texte)
                ' The area combo is filled here from the seeded company data before an item is
                ' picked.
                f.ComboBox3Laden()
                f.ComboBox3.SelectedItem = "EINKAUF"
                f.ComboBox4.SelectedIndex = f.ComboBox4.Items.IndexOf("Testnummer")
                f.cmdspeichern.PerformClick()
                Assert.Equal(1, f.DGVForm1.Rows.Count)
                f.cmdschließen.PerformClick()
                Assert.Equal("Die Dokumentengruppe Kundenakte wurde angelegt.", m.Texte.Last())
            End Using
            ' spalte5 holds the chosen field's DB column (spalte30), not its name "Testnummer".
            Assert.Equal("Kundenakte EINKAUF spalte30 0 nein", Wert("select trim(spalte1) || ' ' || trim(spalte2) || ' ' || trim(spalte5) || ' ' || trim(spalte3) || ' ' || trim(ablage) from tblcbgruppe"))
        Finally
            Schliessen(f)
        End Try
    End Sub

    ''' <summary>A DB field added to the value sets while the window is open is the one saved.</summary>
    <Fact>
    Public Sub DokumentengruppeSpeichertDasNachGeaenderterListeGewaehlteFeld()
        GruppenGrundlagen()
        Dim f As New dokugruppe()
        Try
            Using m As New Meldungen()
                f.Show()
                ' Inserted after the form has loaded, so the field list it filled at start does
                ' not contain Testdatum yet.
                umgebung.Sql("insert into tblwertemengen (id, spalte1, spalte2, spalte5, spalte6, spalte7, spalte9, ablage) values (902, 'Testdatum', 'Datum(TT.MM.JJJJ)', '2', 'spalte35', '10', 1002, 'nein')")
                f.cmdneu.PerformClick()
                f.txtspalte1.Text = "Kundenakte"
                f.ComboBox3Laden()
                f.ComboBox3.SelectedItem = "EINKAUF"
                ' The Private GotFocus handler is invoked as a focus change would, so the combo is
                ' refilled with the new field before it is chosen.
                Ereignis(f, "ComboBox4_GotFocus", EventArgs.Empty)
                f.ComboBox4.SelectedIndex = f.ComboBox4.Items.IndexOf("Testdatum")
                f.cmdspeichern.PerformClick()
            End Using
            ' Traced: Testdatum is record 902, whose DB column is spalte35; that value, and not
            ' the spalte30 of Testnummer, must be stored.
            Assert.Equal("spalte35", Wert("select trim(spalte5) from tblcbgruppe"))
        Finally
            Schliessen(f)
        End Try
    End Sub

    ''' <summary>
    ''' Paging goes through the rows in id order. The renamed group 1 stays active, while group 2 is
    ''' archived after one confirmed delete.
    ''' </summary>
    <Fact>
    Public Sub DokumentengruppeAendernBlaetternUndLoeschen()
        GruppenGrundlagen()
        umgebung.Sql("insert into tblcbgruppe (id, spalte1, spalte2, spalte3, spalte5, ablage) values (1, 'Kundenakte', 'VERKAUF', '1', 'spalte30', 'nein')")
        umgebung.Sql("insert into tblcbgruppe (id, spalte1, spalte2, spalte3, spalte5, ablage) values (2, 'Lieferantenakte', 'EINKAUF', '2', 'spalte30', 'nein')")
        Dim f As New dokugruppe()
        Try
            Using m As New Meldungen()
                f.Show()
                ' On opening, the form shows the first record, id 1.
                Assert.Equal("Kundenakte", f.txtspalte1.Text)
                f.btnvorwaerts.PerformClick()
                Assert.Equal("Lieferantenakte", f.txtspalte1.Text)
                f.btnrueckwaerts.PerformClick()
                Assert.Equal("Kundenakte", f.txtspalte1.Text)
                f.cmdändern.PerformClick()
                f.txtspalte1.Text = "Kundenakte Inland"
                f.cmdspeichern.PerformClick()
                Loeschen(m, f, f.DGVForm1, "2", f.cmdlöschen)
                Assert.Equal({"Die Dokumentengruppe Kundenakte Inland wurde geändert", "Wollen Sie den Datensatz wirklich löschen?" & vbNewLine & "ACHTUNG ES WERDEN AUCH ALLE DOKUMENTE DIE ZUGEORDNET SIND GELÖSCHT", "Der Datensatz wurde gelöscht."}, m.Texte)
            End Using
            Assert.Equal("1 Kundenakte Inland nein, 2 Lieferantenakte ja", Wert("select list(id || ' ' || trim(spalte1) || ' ' || trim(ablage), ', ') from (select * from tblcbgruppe order by id)"))
        Finally
            Schliessen(f)
        End Try
    End Sub
#End Region

#Region "frmdokrechte"
    ''' <summary>The shipped group 1 (protected, user Demo) and group 5 with the user row of user 1.</summary>
    Private Sub RechtegruppenAnlegen()
        ' The shipped rows with id 1 are kept in both tables; everything else is replaced by group
        ' 5 and its user row id 2.
        umgebung.Sql("delete from tbldokrechte where id <> 1")
        umgebung.Sql("delete from tbldokrechtep where id <> 1")
        umgebung.Sql("insert into tbldokrechte (id, such, spalte1, ablage) values (5, 'BUCH', 'Buchhaltung', 'nein')")
        ' The user row puts user 1 into group '5' with three rights as 'True' and spalte8 'A'.
        umgebung.Sql("insert into tbldokrechtep (id, spalte1, spalte2, spalte3, spalte4, spalte5, spalte6, spalte8, ablage) values (2, '5', '1', 'Administrator', 'True', 'True', 'True', 'A', 'nein')")
    End Sub

    ''' <summary>
    ''' Next to groups 1 and 5, the new group gets id 6. It is saved without any message.
    ''' </summary>
    <Fact>
    Public Sub DokumentenrechteGruppeWirdAngelegt()
        RechtegruppenAnlegen()
        Dim f As New frmdokrechte()
        Try
            Using m As New Meldungen()
                f.Show()
                f.cmdneu.PerformClick()
                f.txtsuch.Text = "LAGER"
                f.txtspalte1.Text = "Lager"
                f.cmdspeichern.PerformClick()
                Assert.Empty(m.Texte)
            End Using
            Assert.Equal("LAGER Lager nein", Wert("select trim(such) || ' ' || trim(spalte1) || ' ' || trim(ablage) from tbldokrechte where id = 6"))
            Assert.Equal("Z", f.txtModus.Text)
        Finally
            Schliessen(f)
        End Try
    End Sub

    ''' <summary>A new group made as a copy of the shipped group 1 takes its user row along.</summary>
    <Fact>
    Public Sub DokumentenrechteKopieDerGruppe1BehaeltIhreBenutzer()
        ' The copy becomes group 6 and takes group 1's user row: user 3 "Demo" with 'True' and
        ' 'A'.
        RechtegruppenAnlegen()
        Dim f As New frmdokrechte()
        Try
            Using m As New Meldungen()
                f.Show()
                ZeileKlicken(f, f.DGVForm1, "1")
                f.cmdkopieren.PerformClick()
                f.txtsuch.Text = "VERTRIEB"
                f.txtspalte1.Text = "Vertrieb"
                f.cmdspeichern.PerformClick()
                Assert.Empty(m.Texte)
            End Using
            Assert.Equal("Vertrieb", Wert("select trim(spalte1) from tbldokrechte where id = 6"))
            Assert.Equal("3 Demo True A", Wert("select trim(spalte2) || ' ' || trim(spalte3) || ' ' || trim(spalte4) || ' ' || trim(spalte8) from tbldokrechtep where spalte1 = '6' and ablage = 'nein'"))
        Finally
            Schliessen(f)
        End Try
    End Sub

    ''' <summary>
    ''' A typed user id is looked up in frmauswahlbenutzer (txtbenutzer.Validated); the user row and a
    ''' menu lock of the chosen user are stored as grid rows A and B with the rights as True/False.
    ''' </summary>
    <Fact>
    Public Sub DokumentenrechteBenutzerUndMenuesperreWerdenGespeichert()
        ' The session belongs to user 3 while group 5 is edited.
        RechtegruppenAnlegen()
        xpwid = "3"
        Anmelden()
        Dim f As New frmdokrechte()
        Try
            Using m As New Meldungen()
                ' Picks user 3 in the selection window and closes it, so the Validated handler can
                ' continue.
                m.Dialog = Sub(d)
                               ZeileKlicken(d, DirectCast(d, frmauswahlbenutzer).DGVFormA1, "3")
                               d.Close()
                           End Sub
                f.Show()
                ZeileKlicken(f, f.DGVForm1, "5")
                f.cmdändern.PerformClick()
                f.TabControl1.SelectTab(1)
                f.txtbenutzer.Text = "3"
                ' The handler is Private and only runs on validation, so it is invoked directly
                ' after the text is set.
                Ereignis(f, "txtbenutzer_Validated", EventArgs.Empty)
                Assert.Equal("Demo", f.txtbenutzername.Text)
                f.cmdspeichernbenutzer.PerformClick()
                ' Row 0 of DGVForm3 holds the menu lock; it is stored as row B, as the second
                ' query shows.
                f.DGVForm3.Rows.Add()
                f.DGVForm3.CurrentCell = f.DGVForm3(5, 0)
                Ereignis(f, "DGVForm3_CellClick", New DataGridViewCellEventArgs(5, 0))
                f.DGVForm3.Rows(0).Cells("tblmenue3").Value = "3"
                f.DGVForm3.Rows(0).Cells("tblsperren3").Value = True
                f.cmdspeichern.PerformClick()
                Assert.Equal({"Der Datensatz 5 wurde geändert"}, m.Texte)
            End Using
            ' The new A row stores group 5, user 3 "Demo" and the three rights as 'True'.
            Assert.Equal("5 3 Demo True True True", Wert("select trim(spalte1) || ' ' || trim(spalte2) || ' ' || trim(spalte3) || ' ' || trim(spalte4) || ' ' || trim(spalte5) || ' ' || trim(spalte6) from tbldokrechtep where spalte1 = '5' and spalte8 = 'A' and spalte2 = '3' and ablage = 'nein'"))
            ' The B row stores 5, 1, 3, True, False in the order spalte1, spalte2, spalte7,
            ' spalte9, spalte4.
            Assert.Equal("5 1 3 True False", Wert("select trim(spalte1) || ' ' || trim(spalte2) || ' ' || trim(spalte7) || ' ' || trim(spalte9) || ' ' || trim(spalte4) from tbldokrechtep where spalte8 = 'B' and ablage = 'nein'"))
        Finally
            Schliessen(f)
        End Try
    End Sub

    ''' <summary>A user row shows its stored rights flags checked; in edit mode a flag takes the user's input and is saved.</summary>
    <Fact>
    Public Sub DokumentenrechteFlagWirdGespeichert()
        ' The seeded user row id 2 has 'True' in all three rights columns.
        RechtegruppenAnlegen()
        Dim f As New frmdokrechte()
        Try
            Using m As New Meldungen()
                f.Show()
                ZeileKlicken(f, f.DGVForm1, "5")
                f.cmdändern.PerformClick()
                f.TabControl1.SelectTab(1)
                ' The stored text 'True' is shown as a checked box, so FormattedValue is the
                ' Boolean True.
                Assert.Equal(Of Object)(True, f.DGVForm2.Rows(0).Cells("tblloeschen").FormattedValue)
                Ankreuzen(f.DGVForm2, f.DGVForm2.Rows(0).Cells("tblloeschen"), False)
                f.cmdspeichern.PerformClick()
                Assert.Equal({"Der Datensatz 5 wurde geändert"}, m.Texte)
            End Using
            ' Only the third value changes, so the grid column tblloeschen is saved to spalte6.
            Assert.Equal("True True False", Wert("select trim(spalte4) || ' ' || trim(spalte5) || ' ' || trim(spalte6) from tbldokrechtep where id = 2"))
        Finally
            Schliessen(f)
        End Try
    End Sub

    ''' <summary>
    ''' A delete with no row chosen asks for one, group 1 is refused, and group 5 is deleted after
    ''' one confirmation. The one queued Yes is used by that question.
    ''' </summary>
    <Fact>
    Public Sub DokumentenrechteGruppe1BleibtAndereWerdenGeloescht()
        RechtegruppenAnlegen()
        Dim f As New frmdokrechte()
        Try
            Using m As New Meldungen()
                f.Show()
                f.cmdlöschen.PerformClick()
                ZeileKlicken(f, f.DGVForm1, "1")
                f.cmdlöschen.PerformClick()
                Loeschen(m, f, f.DGVForm1, "5", f.cmdlöschen)
                Assert.Equal({"Wählen Sie einen Datensatz aus.", "Der Datensatz 1 kann nicht gelöscht werden.", "Wollen Sie den Datensatz 5 - BUCH wirklich löschen?", "Der Datensatz wurde gelöscht."}, m.Texte)
            End Using
            Assert.Equal("1 nein, 5 ja", Wert("select list(id || ' ' || trim(ablage), ', ') from (select * from tbldokrechte order by id)"))
        Finally
            Schliessen(f)
        End Try
    End Sub
#End Region

#Region "frmwertemenge"
    ''' <summary>Opens the value sets (1) or the extended properties (2), as the main menu does.</summary>
    Private Function Wertemengen(ByVal gruppe As Integer) As frmwertemenge
        ' Set before the form is built, so it opens on the chosen group.
        xfeldeigenschaftengruppe = gruppe
        Dim f As New frmwertemenge()
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' The new extended property gets group '2' and the next number after the existing 1001, so
    ''' spalte9 is 1002.
    ''' </summary>
    <Fact>
    Public Sub ErweiterteEigenschaftBekommtIhreSpaltennummer()
        umgebung.Sql("delete from tblwertemengen")
        umgebung.Sql("insert into tblwertemengen (id, spalte1, spalte2, spalte5, spalte6, spalte7, spalte9, ablage) values (901, 'Testnummer', 'Alphanumerisch', '2', 'spalte30', '20', 1001, 'nein')")
        Dim f As frmwertemenge = Nothing
        Try
            Using m As New Meldungen()
                f = Wertemengen(2)
                f.cmdneu.PerformClick()
                f.txtspalte1.Text = "Kostenstelle"
                f.txtspalte6.Text = "spalte37"
                f.txtspalte7.Text = "10"
                f.cmdspeichern.PerformClick()
                Assert.Equal({"Der Wertemengenstammsatz Kostenstelle wurde angelegt."}, m.Texte)
            End Using
            Assert.Equal("2 spalte37 10 1002", Wert("select trim(spalte5) || ' ' || trim(spalte6) || ' ' || trim(spalte7) || ' ' || spalte9 from tblwertemengen where spalte1 = 'Kostenstelle'"))
        Finally
            Schliessen(f)
        End Try
    End Sub

    ''' <summary>
    ''' Zahlungsart takes its DB column from Testnummer and gets id 902, next to 901. The search
    ''' "ahlung" filters the grid down to it, then it is changed and deleted.
    ''' </summary>
    <Fact>
    Public Sub WertemengeAnlegenAendernUndLoeschen()
        umgebung.Sql("delete from tblwertemengen")
        umgebung.Sql("insert into tblwertemengen (id, spalte1, spalte2, spalte5, spalte6, spalte7, spalte9, ablage) values (901, 'Testnummer', 'Alphanumerisch', '2', 'spalte30', '20', 1001, 'nein')")
        Dim f As frmwertemenge = Nothing
        Try
            Using m As New Meldungen()
                f = Wertemengen(1)
                f.cmdneu.PerformClick()
                f.txtspalte1.Text = "Zahlungsart"
                ' The values of the set are separated by "|", each one followed by the separator.
                f.txtspalte4.Text = "Bar|Karte|"
                f.ComboBox4Laden()
                f.ComboBox4.SelectedIndex = f.ComboBox4.Items.IndexOf("Testnummer")
                f.cmdspeichern.PerformClick()
                f.ysuchen.Text = "ahlung"
                Assert.Equal({"902"}, f.DGVForm1.Rows.Cast(Of DataGridViewRow).Select(Function(r) Convert.ToString(r.Cells(0).Value).Trim()).ToArray())
                ' The filter is cleared before the row is clicked, so the grid holds all records
                ' again.
                f.ysuchen.Text = ""
                ZeileKlicken(f, f.DGVForm1, "902")
                f.cmdändern.PerformClick()
                f.txtspalte4.Text = "Bar|Karte|Rechnung|"
                f.cmdspeichern.PerformClick()
                Loeschen(m, f, f.DGVForm1, "902", f.cmdlöschen)
                Assert.Equal({"Der Wertemengenstammsatz Zahlungsart wurde angelegt.", "Der Wertemengenstammsatz Zahlungsart wurde geändert", "Wollen Sie den Datensatz Zahlungsart wirklich löschen?", "Der Datensatz wurde gelöscht."}, m.Texte)
            End Using
            ' Traced: the archived row keeps group '1' and Testnummer's Alphanumerisch, spalte30,
            ' 20 and 1001, together with the changed values "Bar|Karte|Rechnung|".
            Assert.Equal("1 Alphanumerisch spalte30 20 1001 Bar|Karte|Rechnung| ja", Wert("select trim(spalte5) || ' ' || trim(spalte2) || ' ' || trim(spalte6) || ' ' || trim(spalte7) || ' ' || spalte9 || ' ' || spalte4 || ' ' || trim(ablage) from tblwertemengen where id = 902"))
        Finally
            Schliessen(f)
        End Try
    End Sub

    ''' <summary>Other users only look at extended properties, and may not change or delete value sets.</summary>
    <Fact>
    Public Sub WertemengenRechteAndererBenutzer()
        ' No Meldungen is used; the forms are only opened and the states of their buttons read.
        xpwid = "3"
        Anmelden()
        Dim f1 As frmwertemenge = Nothing
        Dim f2 As frmwertemenge = Nothing
        Try
            f1 = Wertemengen(1)
            ' For value sets, user 3 may show and add records but not change or delete them.
            Assert.Equal({True, False, True, False}, {f1.cmdzeigen.Enabled, f1.cmdändern.Enabled, f1.cmdneu.Enabled, f1.cmdlöschen.Enabled})
            f2 = Wertemengen(2)
            ' For extended properties, only showing is enabled.
            Assert.Equal({True, False, False, False}, {f2.cmdzeigen.Enabled, f2.cmdändern.Enabled, f2.cmdneu.Enabled, f2.cmdlöschen.Enabled})
        Finally
            Schliessen(f1, f2)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' OK stores the chosen "Pfad" as "2" in xtreewoher and disposes the form. Schliessen then
    ''' skips it because IsDisposed is true.
    ''' </summary>
    <Fact>
    Public Sub ZuordnungOkUebernimmtUndSchliesst()
        Dim f As New frmzuordnung()
        Try
            f.Show()
            f.cbgruppe.SelectedItem = "Pfad"
            f.OK.PerformClick()
            Assert.Equal("2", xtreewoher)
            Assert.True(f.IsDisposed)
        Finally
            Schliessen(f)
        End Try
    End Sub

End Class
