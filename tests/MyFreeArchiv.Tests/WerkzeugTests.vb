Imports System.Diagnostics
Imports System.Reflection
Imports MyFreeArchiv

''' <summary>
''' The administration and tool forms (sessions, rights profiles, company data, log book,
''' database update, the tools Form1/Form3/Form4, the template frmStandardIcon), driven through
''' their own handlers on a fresh database. The user is the seed's Demo (id 3, profile 1) with a
''' session row as the login writes it.
''' </summary>
Public Class WerkzeugTests
    Implements IClassFixture(Of Testumgebung)

    ''' <summary>
    ''' Shared fixture whose database and folder every test in this class uses; xunit keeps one
    ''' instance for the whole class, so each test resets the rows it depends on instead of getting
    ''' a fresh copy.
    ''' </summary>
    Private ReadOnly umgebung As Testumgebung

    ''' <summary>
    ''' xunit creates a new instance for every test, so this runs before each one: it sets the login
    ''' globals, empties sessions and log, and writes one session row for this computer, so every
    ''' test starts with one session and an empty log book.
    ''' </summary>
    Public Sub New(u As Testumgebung)
        umgebung = u
        ' The globals the login sets before the main menu opens these forms.
        xpwid = "3"
        xbenutzer = "Demo"
        xSprache = "D"
        xAnmeldungOK = "N"
        xFehler = "N"
        xMid = 0
        ' Both tables are emptied first so that the counts asserted later do not depend on earlier
        ' tests; for example, the sessions grid shows two rows after one insert, and the log holds
        ' a single row after one deletion.
        umgebung.Sql("delete from tblanmeldung")
        umgebung.Sql("delete from tbllog")
        ' With user id 3 the serial number becomes "3--" followed by mycomputer; other tests add
        ' rows with other ids and serials to stand for further sessions.
        umgebung.Sql("insert into tblanmeldung (id, benutzerid, benutzer, anmeldung, serialnr, art) values (1, '3', 'Demo', @p0, @p1, 'Anmeldung')", CStr(Date.Now), "3--" & mycomputer)
        ' The login has read through the shared reader before; the session checks close it.
        ProviderStandardFB()
        ' The order is connection open, reader executed, reader closed, connection closed;
        ' afterwards reader holds a closed reader rather than nothing, and con is closed again
        ' when the forms start.
        con.Open()
        cmd.CommandText = "select count(*) from tblanmeldung"
        reader = cmd.ExecuteReader()
        reader.Close()
        con.Close()
    End Sub

    ''' <summary>
    ''' Shows a new form, runs the steps while message boxes are answered, closes the form and
    ''' returns the texts of the message boxes shown up to the end of the steps.
    ''' </summary>
    Private Shared Function Maske(Of T As {Form, New})(ByVal schritte As Action(Of T, Meldungen)) As List(Of String)
        ' The New constraint lets the helper build any form type; Show runs the form's Load
        ' handler before the steps, and the Meldungen scope spans both the steps and the Close in
        ' Finally.
        Dim f As New T()
        Using m As New Meldungen()
            Try
                f.Show()
                schritte(f, m)
                ' ToList copies the texts here, before Finally closes the form; a question asked
                ' while closing is still answered from m.Antworten but does not appear in the
                ' result, as in the test that queues Yes as its last step.
                Return m.Texte.ToList()
            Finally
                ' Close runs the form's closing handlers while m still answers message boxes;
                ' Dispose follows so that no form carries over into the next test.
                f.Close()
                f.Dispose()
            End Try
        End Using
    End Function

    ''' <summary>Selects the grid row of the record id as a click on it does (CellClick).</summary>
    Private Shared Sub ZeileWaehlen(ByVal form As Form, ByVal grid As DataGridView, ByVal id As Integer)
        ' Index returns -1 for an id the grid does not show, and grid(0, -1) then throws, so
        ' callers must pass a displayed id.
        Dim zeile As Integer = Index(grid, id)
        grid.CurrentCell = grid(0, zeile)
        ' The handler is private, so it is fetched by reflection under this exact name; setting
        ' CurrentCell first means the handler and the event args (column 0, row zeile) refer to
        ' the same row.
        form.GetType().GetMethod("DGVForm1_CellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {grid, New DataGridViewCellEventArgs(0, zeile)})
    End Sub

    ''' <summary>
    ''' Linear search of column 0, which these grids fill with the record id; it returns the first
    ''' match or -1, which the profile deletion test expects for id 2 after the delete.
    ''' </summary>
    Private Shared Function Index(ByVal grid As DataGridView, ByVal id As Integer) As Integer
        For Each r As DataGridViewRow In grid.Rows
            If CInt(r.Cells(0).Value) = id Then Return r.Index
        Next
        Return -1
    End Function

    <Fact>
    Public Sub ErsterStartOhneGespeicherteAufteilungUndSchliessenSpeichertSie()
        ' Removing the whole key, with False meaning no error if it is absent, recreates a first
        ' start with no stored layout; each of the three forms must open and close without a
        ' message, and its closing writes its own value.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\MyFreeArchiv\Form", False)
        Assert.Empty(Maske(Of frmuserIcon)(Sub(f, m) f.Refresh()))
        Assert.Empty(Maske(Of frmlogbuchIcon)(Sub(f, m) f.Refresh()))
        Assert.Empty(Maske(Of frmbetriebsdatenIcon)(Sub(f, m) f.Refresh()))
        ' OpenSubKey returns Nothing if no form created the key, so a missing save shows up here
        ' as an exception rather than as a failed assert.
        Dim werte As String() = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\MyFreeArchiv\Form").GetValueNames()
        ' frmgenerell13 only comes from a window closed maximized.
        Assert.Equal({"frmbetriebsdaten111", "frmlogbuchicon111", "frmusericon111"}, werte.Where(Function(w) w <> "frmgenerell13").OrderBy(Function(w) w))
        ' The next start reads them back.
        Assert.Empty(Maske(Of frmbetriebsdatenIcon)(Sub(f, m) f.Refresh()))
    End Sub

    <Fact>
    Public Sub SitzungWirdGeloeschtUndProtokolliert()
        ' A second session with another user and serial, so the grid lists two rows: the
        ' constructor's row and this one.
        umgebung.Sql("insert into tblanmeldung (id, benutzerid, benutzer, anmeldung, serialnr, art) values (2, '7', 'Meier', @p0, '7--PC7', 'Anmeldung')", CStr(Date.Now))
        Dim texte = Maske(Of frmuserIcon)(
            Sub(f, m)
                Assert.Equal(2, f.DGVForm1.Rows.Count)
                ' The sessions mask only deletes (rights "NNNJN").
                Assert.True(f.cmdlöschen.Enabled)
                Assert.False(f.cmdändern.Enabled OrElse f.cmdneu.Enabled OrElse f.cmdzeigen.Enabled)
                ' Row 2 is the other user's session, not the one for this computer.
                ZeileWaehlen(f, f.DGVForm1, 2)
                ' The answer is queued before the click because the delete first asks for
                ' confirmation and takes Yes from the queue.
                m.Antworten.Enqueue(DialogResult.Yes)
                f.cmdlöschen.PerformClick()
                Assert.Equal(1, f.DGVForm1.Rows.Count)
            End Sub)
        ' Exactly two texts in this order; the question names the session's user rather than its
        ' id.
        Assert.Equal({"Wollen Sie den Datensatz Meier wirklich löschen?", "Der Datensatz wurde gelöscht."}, texte)
        Assert.Equal(0, CInt(umgebung.Sql("select count(*) from tblanmeldung where id = 2")))
        ' The constructor emptied tbllog, so the scalar reads the single row written by the
        ' delete; barbid joins the id and user as "2 - " plus the name.
        Assert.Equal("User-Anmeldung - löschen|2 - Meier", CStr(umgebung.Sql("select funktion || '|' || barbid from tbllog")))
    End Sub

    ''' <summary>Profile 2 "Einkauf": company data shown, rights profiles shown and changed.</summary>
    Private Sub ProfilZwei()
        ' Removes every profile except id 1 that earlier tests left behind, then inserts profile 2
        ' with fixed rights strings, so each caller starts from the same row.
        umgebung.Sql("delete from tblrechte where id > 1")
        umgebung.Sql("insert into tblrechte (id, such, name, rechte, rechte1, rechte2, ablage) values (2, 'EINKAUF', 'Einkauf', 'JNNNN', 'JJNNN', 'N', 'nein')")
    End Sub

    <Fact>
    Public Sub NeuesRechteprofilSpeichertDieHakenAlsRechtetexte()
        ' With only profile 1 left, the new profile gets id 2, which the final select filters on.
        umgebung.Sql("delete from tblrechte where id > 1")
        Dim texte = Maske(Of frmRechteIcon)(
            Sub(f, m)
                ' cmdneu switches the form to new-record mode, so the fields are filled only after
                ' this click.
                f.cmdneu.PerformClick()
                f.txtsuch.Text = "LAGER"
                f.txtname.Text = "Lager"
                f.cb1_A.Checked = True
                f.cb2_A.Checked = True
                f.cb2_N.Checked = True
                f.cb5_L.Checked = True
                f.txtrechte5.Checked = True
                f.cmdspeichern.PerformClick()
            End Sub)
        Assert.Equal({"Der Rechtestammsatz Lager wurde angelegt."}, texte)
        ' In Firebird, || with a null gives null, so coalesce keeps an unset rechte38 from
        ' blanking the whole result; it appears as the empty field between two pipes.
        Assert.Equal("JNNNN|JNJNN||NNNJN|N|J|nein", CStr(umgebung.Sql("select rechte || '|' || rechte1 || '|' || coalesce(rechte38, '') || '|' || rechte6 || '|' || rechte2 || '|' || rechte5 || '|' || ablage from tblrechte where id = 2 and such = 'LAGER'")))
    End Sub

    <Fact>
    Public Sub GeaendertesRechteprofilWirdGespeichert()
        ' Profile 2 starts with rechte1 'JJNNN' and rechte2 'N', so the changes below can be read
        ' directly in the saved strings.
        ProfilZwei()
        Dim texte = Maske(Of frmRechteIcon)(
            Sub(f, m)
                ZeileWaehlen(f, f.DGVForm1, 2)
                ' Selecting the row loads the stored rights into the check boxes; cb2_B is checked
                ' for this profile.
                Assert.True(f.cb2_B.Checked)
                f.cmdändern.PerformClick()
                ' In change mode the search key cannot be edited, so such stays EINKAUF while the
                ' name changes, as the final select confirms.
                Assert.True(f.txtsuch.ReadOnly)
                f.txtname.Text = "Einkauf Nord"
                f.cb2_B.Checked = False
                f.txtrechte2.Checked = True
                f.cmdspeichern.PerformClick()
            End Sub)
        Assert.Equal({"Der Rechtestammsatz Einkauf Nord wurde geändert"}, texte)
        ' Worked example: unchecking cb2_B turns rechte1 from 'JJNNN' into 'JNNNN', checking
        ' txtrechte2 turns rechte2 from 'N' into 'J', and rechte stays 'JNNNN'.
        Assert.Equal("EINKAUF|Einkauf Nord|JNNNN|JNNNN|J", CStr(umgebung.Sql("select such || '|' || name || '|' || rechte || '|' || rechte1 || '|' || rechte2 from tblrechte where id = 2")))
    End Sub

    <Fact>
    Public Sub GeloeschtesRechteprofilWirdAbgelegt()
        ProfilZwei()
        Dim texte = Maske(Of frmRechteIcon)(
            Sub(f, m)
                ZeileWaehlen(f, f.DGVForm1, 2)
                m.Antworten.Enqueue(DialogResult.Yes)
                f.cmdlöschen.PerformClick()
                ' The row disappears from the grid, but the final select still finds it in the
                ' table.
                Assert.Equal(-1, Index(f.DGVForm1, 2))
            End Sub)
        ' Unlike the sessions mask, this confirmation names the record by its id, 2.
        Assert.Equal({"Wollen Sie den Datensatz 2 wirklich löschen?", "Der Datensatz wurde gelöscht."}, texte)
        ' The delete keeps the row and marks it: ablage becomes 'ja' and loeschname holds the
        ' current user.
        Assert.Equal("ja|Demo", CStr(umgebung.Sql("select ablage || '|' || loeschname from tblrechte where id = 2")))
    End Sub

    <Fact>
    Public Sub ProfilEinsKannNurBenutzerEinsAendernOderLoeschen()
        Dim texte = Maske(Of frmRechteIcon)(
            Sub(f, m)
                ' As user 3, profile 1 only allows copying; change, delete and save stay disabled.
                ZeileWaehlen(f, f.DGVForm1, 1)
                Assert.False(f.cmdändern.Enabled OrElse f.cmdlöschen.Enabled OrElse f.cmdspeichern.Enabled)
                Assert.True(f.cmdkopieren.Enabled)
                ' A session row for user 1 on this computer is added and xpwid is switched to "1",
                ' then the row is selected again so the selection handler re-evaluates the
                ' buttons; the next constructor deletes this row.
                umgebung.Sql("insert into tblanmeldung (id, benutzerid, benutzer, serialnr) values (2, '1', 'Administrator', @p0)", "1--" & mycomputer)
                xpwid = "1"
                ZeileWaehlen(f, f.DGVForm1, 1)
                Assert.True(f.cmdändern.Enabled AndAlso f.cmdlöschen.Enabled)
            End Sub)
        Assert.Empty(texte)
    End Sub

    <Fact>
    Public Sub RechteprofilOhneNamenWirdNichtGespeichert()
        umgebung.Sql("delete from tblrechte where id > 1")
        Dim texte = Maske(Of frmRechteIcon)(
            Sub(f, m)
                f.cmdneu.PerformClick()
                f.txtsuch.Text = "LEER"
                ' Only the search key is filled, so saving fails the mandatory check on the name.
                f.cmdspeichern.PerformClick()
                Assert.Equal(Drawing.Color.Yellow, f.txtname.BackColor)
            End Sub)
        Assert.Equal({"Bitte Pflichtfelder auswählen"}, texte)
        ' One row means only profile 1 remains, so nothing was inserted.
        Assert.Equal(1, CInt(umgebung.Sql("select count(*) from tblrechte")))
    End Sub

    ''' <summary>Selects the seed's company data ID 2 and starts editing it.</summary>
    Private Shared Sub Bearbeiten(ByVal f As frmbetriebsdatenIcon)
        ' Works on the seed's company row with id 2; cmdändern is what tries to lock the record
        ' for editing.
        ZeileWaehlen(f, f.DGVForm1, 2)
        f.cmdändern.PerformClick()
    End Sub

    <Fact>
    Public Sub BetriebsdatenWerdenGeaendertUndDerSatzWiederFreigegeben()
        ' Unlocks the row and clears the fields this test sets, so the final values come from this
        ' test alone.
        umgebung.Sql("update tblbetriebsdaten set name = null, nort = null, gesperrt = 'N', spalte74 = null where id = 2")
        Dim texte = Maske(Of frmbetriebsdatenIcon)(
            Sub(f, m)
                Bearbeiten(f)
                ' Choosing a row while editing frees the record.
                ZeileWaehlen(f, f.DGVForm1, 2)
                Assert.Equal("N", CStr(umgebung.Sql("select gesperrt from tblbetriebsdaten where id = 2")))
                Bearbeiten(f)
                ' txtModus is "B" while editing and "Z" after saving or after a refused edit, as
                ' the asserts in these tests show.
                Assert.Equal("B", f.txtModus.Text)
                ' While editing, the row carries the lock flag J in the database.
                Assert.Equal("J", CStr(umgebung.Sql("select gesperrt from tblbetriebsdaten where id = 2")))
                ' The licence fields stay read-only while editing.
                Assert.True(f.txtlizenzanzahl.ReadOnly AndAlso f.txtlizenzlaufzeit.ReadOnly AndAlso f.txtgdatum.ReadOnly AndAlso f.txtsoftwareart.ReadOnly)
                Assert.False(f.txtname.ReadOnly)
                f.txtname.Text = "Muster GmbH"
                f.txtnort.Text = "Musterstadt"
                f.cmdspeichern.PerformClick()
                Assert.Equal("Z", f.txtModus.Text)
            End Sub)
        Assert.Equal({"Der Betriebsdatensatz wurde geändert"}, texte)
        ' Besides the two edited fields, the save unlocks the row again and leaves spalte70 at 1
        ' and spalte68 at A.
        Assert.Equal("Muster GmbH|Musterstadt|N|1|A", CStr(umgebung.Sql("select name || '|' || nort || '|' || gesperrt || '|' || spalte70 || '|' || spalte68 from tblbetriebsdaten where id = 2")))
    End Sub

    <Fact>
    Public Sub GesperrterBetriebsdatensatzWirdNichtBearbeitet()
        umgebung.Sql("update tblbetriebsdaten set gesperrt = 'J' where id = 2")
        ' Finally resets the flag even when an assert fails, because the database is shared and a
        ' lock left behind would block later edits of row 2.
        Try
            Dim texte = Maske(Of frmbetriebsdatenIcon)(
                Sub(f, m)
                    Bearbeiten(f)
                    ' The edit is refused before edit mode starts, so the mode stays Z.
                    Assert.Equal("Z", f.txtModus.Text)
                End Sub)
            Assert.Equal({"Datensatz von MyFreeArchiv ist gesperrt!"}, texte)
        Finally
            umgebung.Sql("update tblbetriebsdaten set gesperrt = 'N' where id = 2")
        End Try
    End Sub

    <Fact>
    Public Sub BetriebsdatenBleibenBeiMehrerenSitzungenGesperrt()
        umgebung.Sql("update tblbetriebsdaten set gesperrt = 'N' where id = 2")
        ' A second session from another computer; with two rows in tblanmeldung the edit is
        ' refused even though the row itself is not locked.
        umgebung.Sql("insert into tblanmeldung (id, benutzerid, benutzer, serialnr) values (2, '7', 'Meier', '7--PC7')")
        Dim texte = Maske(Of frmbetriebsdatenIcon)(
            Sub(f, m)
                Bearbeiten(f)
                Assert.Equal("Z", f.txtModus.Text)
            End Sub)
        Assert.Equal({"Bitte zuerst alle USER von MyFreeArchiv abmelden!"}, texte)
    End Sub

    <Fact>
    Public Sub BereichBetriebWirdNichtGespeichert()
        umgebung.Sql("update tblbetriebsdaten set gesperrt = 'N', spalte74 = null where id = 2")
        Dim texte = Maske(Of frmbetriebsdatenIcon)(
            Sub(f, m)
                Bearbeiten(f)
                ' The list includes the group BETRIEB, so saving is refused and the form stays in
                ' edit mode B.
                f.txtspalte74.Text = "Einkauf, Betrieb"
                f.cmdspeichern.PerformClick()
                Assert.Equal("B", f.txtModus.Text)
                ' Closing in edit mode asks first; yes frees the record.
                m.Antworten.Enqueue(DialogResult.Yes)
            End Sub)
        Assert.Equal({"Die Gruppe BETRIEB darf nicht angelegt werden."}, texte)
        ' Worked result: spalte74 is still null (shown as the empty text before the pipe), and
        ' gesperrt is N because the Yes answered while closing released the lock.
        Assert.Equal("|N", CStr(umgebung.Sql("select coalesce(spalte74, '') || '|' || gesperrt from tblbetriebsdaten where id = 2")))
    End Sub

    <Fact>
    Public Sub LogbuchFiltertNachBenutzerDatumUndDatensatz()
        ' Three log rows: two for user 3 on different days and one for user 7 whose barbid
        ' mentions Demo, so each filter below selects a different set.
        umgebung.Sql("insert into tbllog (id, benutzerid, benutzer, datum, funktion, barbid) values (1, '3', 'Demo', '01.03.2024 10:00:00', 'Betriebsdaten - anzeigen', '2 MYFREEARCHIV')")
        umgebung.Sql("insert into tbllog (id, benutzerid, benutzer, datum, funktion, barbid) values (2, '7', 'Meier', '02.03.2024 11:00:00', 'User-Anmeldung - löschen', '4 - Demo')")
        umgebung.Sql("insert into tbllog (id, benutzerid, benutzer, datum, funktion, barbid) values (3, '3', 'Demo', '02.03.2024 12:00:00', 'Rechtestamm - ändern', '2 Einkauf')")
        Dim texte = Maske(Of frmlogbuchIcon)(
            Sub(f, m)
                ' Right after opening, the count shows 0 although three rows exist; it changes
                ' only through the filters or refresh.
                Assert.Equal("0", f.txtdatensätze.Text)
                ' The filter applies on text change alone; lowercase "demo" still matches user 3's
                ' two rows, so the match ignores case.
                f.txtsbenutzer.Text = "demo"
                Assert.Equal("2", f.txtdatensätze.Text)
                ' The % wildcard matches any time on that day; combined with the user filter, only
                ' row 3 remains.
                f.txtsdatum.Text = "02.03.2024%"
                Assert.Equal(3, CInt(f.DGVForm1.Rows.Cast(Of DataGridViewRow).Single().Cells(0).Value))
                f.txtsbenutzer.Text = ""
                f.txtsdatum.Text = ""
                ' With the user and date filters cleared, this searches barbid; only row 2, which
                ' belongs to user 7, contains demo there.
                f.txtsdatensatz.Text = "%demo%"
                Assert.Equal(2, CInt(f.DGVForm1.Rows.Cast(Of DataGridViewRow).Single().Cells(0).Value))
                f.txtsdatensatz.Text = ""
                ' With every filter empty, refresh brings back all three rows.
                f.btnrefresh.PerformClick()
                Assert.Equal("3", f.txtdatensätze.Text)
                ' The log book only shows (rights "JNNNN").
                Assert.False(f.cmdändern.Enabled OrElse f.cmdneu.Enabled OrElse f.cmdlöschen.Enabled)
            End Sub)
        Assert.Empty(texte)
    End Sub

    <Fact>
    Public Sub DatenbankUpdateBeschreibtUndIndiziertDieDokumente()
        ' spalte29 comes from the login's Update8000.
        If CInt(umgebung.Sql("select count(*) from rdb$relation_fields where rdb$relation_name = 'TBLDOKUMENTE' and rdb$field_name = 'SPALTE29'")) = 0 Then
            ' The column is added when missing, so the description step can describe SPALTE29
            ' whether or not the login's update has run on this database.
            umgebung.Sql("ALTER TABLE TBLDOKUMENTE ADD SPALTE29 VARCHAR(100)")
        End If
        Dim texte = Maske(Of DatenbankUpdate)(
            Sub(f, m)
                ' Button1 writes column descriptions and Button96 creates the indices; each
                ' reports one FERTIG message, in click order.
                f.Button1.PerformClick()
                f.Button96.PerformClick()
            End Sub)
        Assert.Equal({"FERTIG BESCHREIBUNG", "FERTIG INDEX"}, texte)
        Dim beschreibung = Function(spalte As String) CStr(umgebung.Sql("select rdb$description from rdb$relation_fields where rdb$relation_name = 'TBLDOKUMENTE' and rdb$field_name = @p0", spalte))
        Assert.Equal("Dateiname", beschreibung("SPALTE9"))
        Assert.Equal("ID Bild", beschreibung("SPALTE29"))
        ' "starting with" is Firebird's prefix match; exactly seven indices carry the
        ' TBLDOKUMENTE_IDX prefix.
        Assert.Equal(7, CInt(umgebung.Sql("select count(*) from rdb$indices where rdb$relation_name = 'TBLDOKUMENTE' and rdb$index_name starting with 'TBLDOKUMENTE_IDX'")))
    End Sub

    <Fact>
    Public Sub DatenbankUpdateLegtFehlendeTabelleAnUndMeldetVorhandene()
        Dim texte = Maske(Of DatenbankUpdate)(
            Sub(f, m)
                ' Together the two clicks give three messages: FERTIG, then a message naming the
                ' existing TBLDOKUMENTE, then FERTIG again.
                f.Button2.PerformClick()
                f.Button20.PerformClick()
            End Sub)
        Assert.Equal(3, texte.Count)
        Assert.Equal("FERTIG DATENBANK", texte(0))
        Assert.Contains("TBLDOKUMENTE", texte(1).ToUpper())
        Assert.Equal("FERTIG DATENBANK", texte(2))
        ' TBLRECHTEPOS exists afterwards with 25 columns.
        Assert.Equal(25, CInt(umgebung.Sql("select count(*) from rdb$relation_fields where rdb$relation_name = 'TBLRECHTEPOS'")))
    End Sub

    <Fact>
    Public Sub Form1SchreibtDenNeuenPfadInRegestryEintrag1()
        Dim texte = Maske(Of Form1)(
            Sub(f, m)
                ' As Button9's folder choice leaves them: the chosen path and its server form.
                f.txtdbpath.Text = "/srv/archiv\"
                f.txtdbpath1.Text = "/srv/archiv\"
                f.Button10.PerformClick()
            End Sub)
        ' The only message is the full path of the file written.
        Assert.Equal({umgebung.Ordner & "/RegestryEintrag1.ini"}, texte)
        ' Each line is key, pipe, path, pipe, blank and a line break, for example
        ' "LAUFWERKSERVERFB|/srv/archiv\| ".
        Assert.Equal("LAUFWERKSERVERFB|/srv/archiv\| " & vbNewLine & "LAUFWERKSERVERFBORG|/srv/archiv\| " & vbNewLine, File.ReadAllText(Path.Combine(umgebung.Ordner, "RegestryEintrag1.ini")))
    End Sub

    <Fact>
    Public Sub Form1VerbindetUeberDieVerbindungAusDerRegistry()
        ' Cleared first, so equality below shows that ProviderStandardDLL set the value.
        xdatabesfb = Nothing
        Dim f As New Form1()
        Try
            f.ProviderStandardDLL()
            Assert.Equal(MyFreeArchivDLL.MyFreeArchivDLLFunktion.ObjektStreamIMG.ProviderStandardDLL(1), xdatabesfb)
            con.Open()
            cmd.CommandText = "select count(*) from tblbetriebsdaten"
            ' The connection opens, and the seed's single company row is found.
            Assert.Equal(1, CInt(cmd.ExecuteScalar()))
        Finally
            con.Close()
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Form3SpeichertHilfeseiteNeuUndGeaendert()
        ' Removing id 7 makes the first Button6 click an insert and the second an update.
        umgebung.Sql("delete from tblhilfe where id = 7")
        Dim texte = Maske(Of Form3)(
            Sub(f, m)
                f.txtid.Text = "7"
                f.txttreeviewname.Text = "Archiv"
                ' The text contains an apostrophe, and the assert compares it unchanged with the
                ' stored value.
                f.txthtmx.Text = "<p>Demo's Seite</p>"
                f.Button6.PerformClick()
                Assert.Equal("Archiv|<p>Demo's Seite</p>|nein|Demo", CStr(umgebung.Sql("select spalte1 || '|' || spalte2 || '|' || ablage || '|' || erfassname from tblhilfe where id = 7")))
                f.txttreeviewname.Text = "Anders"
                f.txthtmx.Text = "<p>Neu</p>"
                f.Button6.PerformClick()
            End Sub)
        Assert.Empty(texte)
        ' Still one row for id 7 after the second save: spalte2 holds the new html, while spalte1
        ' keeps "Archiv"; the cast turns spalte2 into a string of up to 100 characters for the
        ' concatenation.
        Assert.Equal("1|Archiv|<p>Neu</p>", CStr(umgebung.Sql("select count(*) || '|' || min(spalte1) || '|' || cast(min(spalte2) as varchar(100)) from tblhilfe where id = 7")))
    End Sub

    <Fact>
    Public Sub Form4LeertDieInstallationsdaten()
        ' Fills the installation columns so that emptying them can be seen.
        umgebung.Sql("update tblbetriebsdaten set spalte60 = 'SRV', spalte63 = '01.01.2024', spalte64 = '02.01.2024', spalte65 = '03.01.2024', spalte66 = 'J', spalte67 = 'Demo' where id = 2")
        Assert.Empty(Maske(Of Form4)(Sub(f, m) f.Button3.PerformClick()))
        ' A null would blank the whole concatenation, so all six columns now hold empty strings,
        ' and spalte68 is A.
        Assert.Equal("||||||A", CStr(umgebung.Sql("select spalte60 || '|' || spalte63 || '|' || spalte64 || '|' || spalte65 || '|' || spalte66 || '|' || spalte67 || '|' || spalte68 from tblbetriebsdaten where id = 2")))
    End Sub

    <Fact>
    Public Sub Form4SetztDasFirebirdPasswortMitGsecZurueck()
        ' gsec.exe in the database folder (LaufwerkServerFB), here one whose name has a blank,
        ' stands for Firebird's gsec and notes how WScript.Shell started it.
        Dim ordner As String = Path.Combine(umgebung.Ordner, "Firebird 3")
        ' The blank in the folder name checks that the program path is not split when gsec is
        ' started.
        Directory.CreateDirectory(ordner)
        Dim aufruf As String = Path.Combine(umgebung.Ordner, "gsec-aufruf.txt")
        Dim gsec As String = Path.Combine(ordner, "gsec.exe")
        ' A shell script named gsec.exe writes its arguments into gsec-aufruf.txt; chmod then
        ' makes it executable.
        File.WriteAllText(gsec, "#!/bin/sh" & vbLf & "echo ""$@"" > '" & aufruf & "'" & vbLf)
        Testumgebung.Ausfuehren("chmod", "+x """ & gsec & """")
        Dim texte = Maske(Of Form4)(
            Sub(f, m)
                ' xdbpath is set after the form has loaded, with a trailing slash, and Button7
                ' starts gsec from that folder.
                xdbpath = ordner & "/"
                f.Button7.PerformClick()
                ' The started process runs on its own, so the test polls for the file for up to 10
                ' seconds, 100 ms at a time.
                Dim ende As Date = Date.Now.AddSeconds(10)
                Do Until File.Exists(aufruf) OrElse Date.Now > ende
                    Meldungen.Warten(100)
                Loop
            End Sub)
        Assert.Empty(texte)
        ' The whole argument line must arrive as gsec expects it: the SYSDBA user with its current
        ' password and the -modify option with the new one.
        Assert.Equal("-user SYSDBA -password CHANGE_ME -modify SYSDBA -pw masterkey", File.ReadAllText(aufruf).Trim())
    End Sub

    <Fact>
    Public Sub StandardvorlageOeffnetSich()
        Dim texte = Maske(Of frmStandardIcon)(
            Sub(f, m)
                ' After a 200 ms wait the form is still visible, so nothing in its startup closes
                ' it.
                Meldungen.Warten(200)
                Assert.True(f.Visible)
            End Sub)
        Assert.Empty(texte)
    End Sub

End Class

''' <summary>
''' frmdbpfad ends the program (End) on OK, cancel and close. Its test therefore runs the form in
''' a second run of the same test, in its own process (MFA_DBPFAD set), and checks what it left.
''' </summary>
Public Class DatenbankpfadTests

    <Fact>
    Public Sub NeuerDatenbankpfadKommtInRegestryEintragUndAlleWerdenAbgemeldet()
        ' The variable is set only in the child process, which runs just the form part and
        ' returns.
        If Environment.GetEnvironmentVariable("MFA_DBPFAD") IsNot Nothing Then
            PfadWaehlenUndOk()
            Return
        End If
        ' This class has no fixture, so the parent builds its own Testumgebung and passes its
        ' database to the child.
        Using u As New Testumgebung()
            u.Sql("insert into tblanmeldung (id, benutzerid, benutzer, serialnr) values (1, '3', 'Demo', @p0)", "3--" & mycomputer)
            u.Sql("insert into tblanmeldung (id, benutzerid, benutzer, serialnr) values (2, '7', 'Meier', '7--PC7')")
            Dim neu As String = Path.Combine(u.Ordner, "Neu")
            Directory.CreateDirectory(neu)
            ' Runs the same test runner (the first command-line argument) under mono on this
            ' assembly, limited to this one method.
            Dim info As New ProcessStartInfo("mono", """" & Environment.GetCommandLineArgs()(0) & """ """ & GetType(DatenbankpfadTests).Assembly.Location & """ -noshadow -method " & GetType(DatenbankpfadTests).FullName & ".NeuerDatenbankpfadKommtInRegestryEintragUndAlleWerdenAbgemeldet")
            info.UseShellExecute = False
            info.RedirectStandardOutput = True
            ' The child receives the new folder through this variable.
            info.EnvironmentVariables("MFA_DBPFAD") = neu
            Using p As Process = Process.Start(info)
                ' The output is read to the end before WaitForExit, so a full output pipe cannot
                ' block the child; the wait is capped at 120 seconds.
                Dim ausgabe As String = p.StandardOutput.ReadToEnd()
                Assert.True(p.WaitForExit(120000))
                ' End leaves the run before xunit reports: a reported result means the form did not end it.
                Assert.DoesNotContain("Finished:", ausgabe)
            End Using
            ' Both keys now point to the new folder with a trailing backslash.
            Assert.Equal("LAUFWERKSERVERFB|" & neu & "\| " & vbNewLine & "LAUFWERKSERVERFBORG|" & neu & "\| " & vbNewLine, File.ReadAllText(Path.Combine(u.Ordner, "RegestryEintrag.ini")))
            ' Every session is gone, including the other computer's row.
            Assert.Equal(0, CInt(u.Sql("select count(*) from tblanmeldung")))
            ' The log records the logoff with its reason, under the current user.
            Assert.Equal("Abmeldung Datenbankpfad geändert.|Demo", CStr(u.Sql("select funktion || '|' || benutzer from tbllog")))
        End Using
    End Sub

    ''' <summary>In the second process: the user Demo has picked the new folder (as Button1's folder
    ''' dialog fills the two fields) and confirms.</summary>
    Private Shared Sub PfadWaehlenUndOk()
        ' Nothing has logged in within the child process, so the user globals that the log entry
        ' reads are set here.
        xpwid = "3"
        xbenutzer = "Demo"
        Dim f As New frmdbpfad()
        Using m As New Meldungen()
            f.Show()
            ' Both fields get the folder plus a backslash, which is the form the ini file must
            ' show.
            f.txtLaufwerkServerFBORGNEU.Text = Environment.GetEnvironmentVariable("MFA_DBPFAD") & "\"
            f.txtLaufwerkServerFBNEU.Text = Environment.GetEnvironmentVariable("MFA_DBPFAD") & "\"
            ' OK ends the process inside this click, so the Using block's disposal never runs.
            f.btnok.PerformClick()
        End Using
    End Sub

End Class
