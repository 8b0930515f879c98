Imports MyFreeArchiv

''' <summary>
''' The DMS search frmdmssuche in its three modes (xtreewoher): 2 assigns an object and writes the
''' call file, 1 assigns documents of the archive window to another object, 3 searches the stored
''' documents and opens one.
''' </summary>
Public Class DmsSucheTests
    Implements IClassFixture(Of Archivdaten)

    ''' <summary>
    ''' One Archivdaten instance is shared by all tests of this class, so documents and rows they
    ''' create stay for later tests unless removed.
    ''' </summary>
    Private ReadOnly daten As Archivdaten

    Public Sub New(d As Archivdaten)
        daten = d
    End Sub

    <Fact>
    Public Sub ObjektZuordnenSchreibtDieAufrufdatei()
        ArchivTests.Anmelden(Nothing, Nothing, Nothing)
        ' The mode is a module variable and is set here before the form is created and shown.
        Module1.xtreewoher = "2"
        Using m As New Meldungen()
            Dim suche As New frmdmssuche()
            Try
                suche.Show()
                Assert.Equal("Kundenakte", suche.cbgruppe.Text)
                suche.txtobjektid.Text = "4750"
                suche.txtkurzbeschreibung.Text = "MEIER"
                suche.txtbeschreibung.Text = "Meier GmbH"
                suche.OK.PerformClick()
            Finally
                suche.Close()
            End Try
            ' The call file is named after the object id, DMS.4750.txt, and holds fields that are
            ' separated and ended by "~": id, long description, KUNDE, short description, the id
            ' again and the id column spalte1001.
            Assert.Equal("4750~Meier GmbH~KUNDE~MEIER~4750~spalte1001~", File.ReadAllText(Path.Combine(daten.Daten, "DMS", "DMS.4750.txt")))
            ' The assignment is also stored as a row in tbldokumentedaten with ablage 'nein',
            ' keyed by object id and column name.
            Assert.Equal("MEIER", daten.Sql("select spalte3 from tbldokumentedaten where spalte1 = '4750' and spalte2 = 'spalte1001' and ablage = 'nein'"))
            Assert.Equal("Meier GmbH", Module1.xMaskNameLang)
            Assert.Empty(m.Texte)
        End Using
    End Sub

    ''' <summary>
    ''' The main menu's "DMS-Zuordnung" takes the mode from frmzuordnung: "ID Objekt" stores the object
    ''' row and writes no call file; Abbrechen opens nothing.
    ''' </summary>
    <Fact>
    Public Sub ZuordnungAusDemHauptmenueNimmtDieGewaehlteArt()
        ArchivTests.Anmelden(Nothing, Nothing, Nothing)
        Dim menue As New frmhauptmenue()
        Try
            Using m As New Meldungen()
                menue.Show()
                ' Cancelling the choice dialog must leave no search form open.
                m.Dialog = Sub(d) DirectCast(d, frmzuordnung).Cancel.PerformClick()
                menue.btndmszuordnung.PerformClick()
                Assert.Empty(Application.OpenForms.OfType(Of frmdmssuche)())
                ' Choosing "ID Objekt" instead opens the search form in mode "1".
                m.Dialog = Sub(d)
                               Dim auswahl As frmzuordnung = d
                               auswahl.cbgruppe.SelectedItem = "ID Objekt"
                               auswahl.OK.PerformClick()
                           End Sub
                menue.btndmszuordnung.PerformClick()
                Dim suche As frmdmssuche = Application.OpenForms.OfType(Of frmdmssuche)().Single()
                Assert.Equal("1", Module1.xtreewoher)
                suche.txtobjektid.Text = "4753"
                suche.txtkurzbeschreibung.Text = "KRAUSE"
                suche.OK.PerformClick()
                Assert.Empty(m.Texte)
            End Using
            Assert.Equal("KRAUSE", daten.Sql("select spalte3 from tbldokumentedaten where spalte1 = '4753' and ablage = 'nein'"))
            ' Unlike mode "2", mode "1" writes no call file.
            Assert.False(File.Exists(Path.Combine(daten.Daten, "DMS", "DMS.4753.txt")))
        Finally
            ' Disposing the menu in Finally keeps it out of Application.OpenForms for the later
            ' tests.
            menue.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub DokumenteEinemAnderenObjektZuordnen()
        ' Stores document 40 under object 4751, so the archive window of 4751 has this row to
        ' reassign.
        ArchivTests.Dokument(daten, 40, "4751", "25", "Rechnung 40.pdf", New Byte() {40})
        Using m As New Meldungen()
            ' The search form opened by the button is answered like a dialog, choosing object
            ' 4752, SCHULZE, as the new owner.
            m.Dialog = Sub(d)
                           Dim suche As frmdmssuche = d
                           suche.txtobjektid.Text = "4752"
                           suche.txtkurzbeschreibung.Text = "SCHULZE"
                           suche.OK.PerformClick()
                       End Sub
            ' Two Yes answers, one for each of the two questions checked at the end, in the order
            ' they are asked.
            m.Antworten.Enqueue(DialogResult.Yes)
            m.Antworten.Enqueue(DialogResult.Yes)
            Dim f As frmmivinia = ArchivTests.Oeffnen("4751")
            Try
                f.TreeView1.SelectedNode = ArchivTests.Knoten(f, "Rechnungen")
                f.DGVForm1.CurrentCell = f.DGVForm1.Rows(0).Cells("bildbesch1")
                f.DGVForm1.Rows(0).Selected = True
                f.btnzuordnungobjekt.PerformClick()
            Finally
                f.Close()
            End Try
            ' After the change, spalte1001 holds the new object id and spalte14 joins the id,
            ' KUNDE and the short description with "-". One log entry names 4752, document 40 and
            ' that label, joined by "__".
            Assert.Equal("4752", daten.Sql("select spalte1001 from tbldokumente where id = 40"))
            Assert.Equal("4752-KUNDE-SCHULZE", daten.Sql("select spalte14 from tbldokumente where id = 40"))
            Assert.Equal(1, CInt(daten.Sql("select count(*) from tbllog where funktion = 'Geändert DMS__4752__40__4752-KUNDE-SCHULZE'")))
            Assert.Equal({"Sollen diese Zuordnungen (markiert) geändert werden?", "Speichern?"}, m.Texte)
        End Using
        ' Removing document 40 keeps it out of the shared database for the other tests.
        daten.Sql("delete from tbldokumente where id = 40")
    End Sub

    ''' <summary>
    ''' A file archived in the archive window is found by object id, by search word and by group, and
    ''' a click on its "Z" cell unpacks it byte for byte into the user's TMP folder (the program that
    ''' would show it next is this machine's matter).
    ''' </summary>
    <Fact>
    Public Sub SuchenUndGespeichertesDokumentOeffnen()
        Dim datei As String = ArchivTests.Datei(daten, "Auftrag 60.pdf", 150000)
        Using m As New Meldungen()
            Dim f As frmmivinia = ArchivTests.Oeffnen("4760")
            Try
                ArchivTests.Bearbeiten(f, "Eingang")
                ArchivTests.Fallenlassen(f, datei)
                ' The file is dropped into the Eingang group and F1 is pressed in the archive
                ' window, and no message may come up.
                ArchivTests.Taste(f, Keys.F1)
            Finally
                f.Close()
            End Try
            Assert.Empty(m.Texte)
        End Using
        ' The search words and ids in spalte22 come from the OCR or the merchandise system.
        daten.Sql("update tbldokumente set spalte22 = '@KID@4760@KID@@KSU@MEIER@KSU@' where spalte1001 = '4760'")
        ' The opened document is unpacked into MyFreeArchiv\TMP under the user profile.
        Dim tmp As String = Path.Combine(Environment.GetEnvironmentVariable("USERPROFILE"), "MyFreeArchiv", "TMP")

        Module1.xtreewoher = "3"
        Using m As New Meldungen()
            Dim suche As New frmdmssuche()
            Try
                suche.Show()
                Assert.Equal("Kunde", suche.cbgruppe1.Text)
                ' Searching by object id 4760 finds the one stored document.
                suche.txtid.Text = "4760"
                suche.OK1.PerformClick()
                Assert.Equal("1", suche.txtdatensätze2.Text)
                ' The lower-case word "meier" still matches MEIER in spalte22, while "schulze"
                ' matches nothing.
                suche.txtsuch.Text = "meier"
                suche.OK1.PerformClick()
                Assert.Equal("1", suche.txtdatensätze2.Text)
                suche.txtsuch.Text = "schulze"
                suche.OK1.PerformClick()
                Assert.Equal("0", suche.txtdatensätze2.Text)
                ' With "schulze" still entered, switching the group from Kunde to Allgemein finds
                ' the document again.
                suche.cbgruppe1.Text = "Allgemein"
                suche.OK1.PerformClick()
                Assert.Equal("1", suche.txtdatensätze2.Text)

                suche.DGVForm1.CurrentCell = suche.DGVForm1.Rows(0).Cells("btnbildzeigen1")
                ' The grid's CellClick handler is called by name for row 0 in column
                ' btnbildzeigen1, as a click on that cell would.
                ArchivTests.Aufruf(suche, "DGVForm1_CellClick", suche.DGVForm1, New DataGridViewCellEventArgs(suche.DGVForm1.CurrentCell.ColumnIndex, 0))
                Assert.Equal(File.ReadAllBytes(datei.Replace("\", "/")), File.ReadAllBytes(Path.Combine(tmp, "Auftrag 60.pdf")))
                ' Only the unpacked file remains, and the intermediate Gezippt.zip is not left in
                ' TMP.
                Assert.False(File.Exists(Path.Combine(tmp, "Gezippt.zip")))
            Finally
                suche.Close()
            End Try
        End Using
    End Sub

End Class
