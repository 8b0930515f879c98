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

    Private ReadOnly umgebung As Testumgebung

    ''' <summary>A filing plan in the stored form: name,level,key and the sibling-index path.</summary>
    Private Shared ReadOnly Plan As String = String.Join(vbCrLf, {"Aktenplan,0,1,0,-1,", "Verkauf,1,2,0,0,",
        "Rechnungen,2,3,0,0,0,", "Angebote,2,4,0,0,1,", "Einkauf,1,5,0,1,", "Bestellungen,2,6,0,1,0,", ""})

    Public Sub New(u As Testumgebung)
        umgebung = u
        xpwid = "1"
        xbenutzer = "Administrator"
        xSprache = "D"
        xAnmeldungOK = "N"
        xSoftwareArt = "A"
        xAktenplan = "J"
        xRelease = "1"
        xruefind = Nothing
        xxtreekey = Nothing
        xxtreekeyname = Nothing
        xMid = 0
        gid = Nothing
        gidsuch = Nothing
        Anmelden()
        umgebung.Sql("delete from tblstandardmenue")
        umgebung.Sql("insert into tblstandardmenue (id, spalte2, spalte3, ablage) values (1, 'Standard', @p0, 'nein')", Plan)
        ' After the login the shared reader has been used once (some session checks close it).
        ProviderStandardFB()
        con.Open()
        cmd.CommandText = "select 1 from rdb$database"
        reader = cmd.ExecuteReader()
        reader.Close()
        con.Close()
    End Sub

    ''' <summary>The session row of the current user, as the login writes it.</summary>
    Private Sub Anmelden()
        umgebung.Sql("delete from tblanmeldung")
        umgebung.Sql("insert into tblanmeldung (id, serialnr) values (1, @p0)", xpwid & "--" & mycomputer)
    End Sub

    Private Function Wert(ByVal text As String, ParamArray werte As Object()) As String
        Return Convert.ToString(umgebung.Sql(text, werte)).Trim()
    End Function

    Private Shared Sub Schliessen(ParamArray formulare As Form())
        For Each f As Form In formulare
            If f IsNot Nothing AndAlso Not f.IsDisposed Then f.Dispose()
        Next
    End Sub

    ''' <summary>Calls a form's own Private event handler, as the control would.</summary>
    Private Shared Sub Ereignis(ByVal f As Object, ByVal name As String, ByVal e As EventArgs)
        f.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, e})
    End Sub

    ''' <summary>Clicks the grid row whose first cell holds the given id.</summary>
    Private Shared Sub ZeileKlicken(ByVal f As Form, ByVal grid As DataGridView, ByVal id As String)
        Dim zeile As DataGridViewRow = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) Convert.ToString(r.Cells(0).Value).Trim() = id)
        grid.CurrentCell = grid(0, zeile.Index)
        Ereignis(f, "DGVForm1_CellClick", New DataGridViewCellEventArgs(0, zeile.Index))
    End Sub

#Region "frmstandardMenue"
    <Fact>
    Public Sub AktenplanNeuerOrdnerWirdAlsNeuerStandGespeichert()
        Dim f As New frmstandardMenue()
        Try
            Using m As New Meldungen()
                f.Show()
                f.cmdändern.PerformClick()
                f.TabControl1.SelectTab(1)
                f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0)
                f.btn_insert.PerformClick()
                f.txtneuerregister.Text = "Gutschriften"
                m.Antworten.Enqueue(DialogResult.Yes)
                f.btn_insert.PerformClick()
                f.cmdspeichern.PerformClick()
                Assert.Equal({"Speichern ?"}, m.Texte)
            End Using
            Assert.Equal(String.Join(vbCrLf, {"Aktenplan,0,1,0,-1,", "Verkauf,1,2,0,0,", "Rechnungen,2,3,0,0,0,", "Angebote,2,4,0,0,1,",
                "Gutschriften,2,7,0,0,2,", "Einkauf,1,5,0,1,", "Bestellungen,2,6,0,1,0,", ""}), Wert("select spalte3 from tblstandardmenue where ablage = 'nein'") & vbCrLf)
            Assert.Equal("ja", Wert("select ablage from tblstandardmenue where id = 1"))
            Assert.Equal("1", f.txtdatensätze1.Text)
        Finally
            Schliessen(f)
        End Try
    End Sub

    <Fact>
    Public Sub AktenplanOrdnerVerschiebenUmbenennenUndLoeschen()
        Dim f As New frmstandardMenue()
        Try
            Using m As New Meldungen()
                f.Show()
                f.cmdändern.PerformClick()
                f.TabControl1.SelectTab(1)
                f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0).Nodes(1)
                f.btn_up.PerformClick()
                f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0)
                f.btn_down.PerformClick()
                f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(1)
                f.btn_rename.PerformClick()
                f.txtneuerregister.Text = "Vertrieb"
                f.btn_rename.PerformClick()
                f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(1).Nodes(1)
                Assert.Equal("Rechnungen", f.TreeView1.SelectedNode.Text)
                m.Antworten.Enqueue(DialogResult.Yes)
                f.btn_deleted.PerformClick()
                f.cmdspeichern.PerformClick()
                Assert.Equal({"Speichern ?"}, m.Texte)
            End Using
            Assert.Equal(String.Join(vbCrLf, {"Aktenplan,0,1,0,-1,", "Einkauf,1,5,0,0,", "Bestellungen,2,6,0,0,0,", "Vertrieb,1,2,0,1,",
                "Angebote,2,4,0,1,0,", ""}), Wert("select spalte3 from tblstandardmenue where ablage = 'nein'") & vbCrLf)
        Finally
            Schliessen(f)
        End Try
    End Sub

    <Fact>
    Public Sub AktenplanAlsStandardSetzenAktiviertGenauDiesenStand()
        umgebung.Sql("insert into tblstandardmenue (id, spalte2, spalte3, ablage) values (2, 'Alt', @p0, 'ja')", "Archiv,0,1,0,-1," & vbCrLf)
        Dim f As New frmstandardMenue()
        Try
            Using m As New Meldungen()
                f.Show()
                f.ablage.Text = "Gesperrt"
                ZeileKlicken(f, f.DGVForm1, "2")
                m.Antworten.Enqueue(DialogResult.Yes)
                f.cmdkopieren.PerformClick()
                Assert.Equal({"Wollen Sie wirklich diesen Datensatz als Standard setzen?"}, m.Texte)
            End Using
            Assert.Equal("2", Wert("select list(id) from tblstandardmenue where ablage = 'nein'"))
            Assert.Equal("Archiv,0,1,0,-1," & vbCrLf, File.ReadAllText(Path.Combine(umgebung.Ordner, "StandardMenue.txt"), Encoding.Unicode))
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
        xruefind = "0_1_"
        Dim f As New frmstandardMenue()
        Try
            Using m As New Meldungen()
                m.Dialog = Sub(d)
                               Dim suche As frmtree1mivinia = DirectCast(d, frmtree1mivinia)
                               suche.txtkey.Text = "angebote"
                               suche.btnok.PerformClick()
                           End Sub
                m.Antworten.Enqueue(DialogResult.No)
                f.Show()
                f.Button4.PerformClick()
                Assert.Equal({"Weitere Einträge suchen?"}, m.Texte)
            End Using
            Assert.Equal("Angebote", f.TreeView1.SelectedNode.Text)
            Assert.Equal("4", f.txttreekey.Text)
        Finally
            Schliessen(f)
        End Try
    End Sub

    <Fact>
    Public Sub AktenplanDokumentenartNurAbDerZweitenEbene()
        umgebung.Sql("delete from tbldokumentenart")
        Dim f As New frmstandardMenue()
        Dim gezeigt As New List(Of String)
        Try
            Using m As New Meldungen()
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
                Assert.Equal(1, m.Texte.Count)
            End Using
            Assert.Equal({"Rechnungen"}, gezeigt)
            Assert.Equal("3 Rechnungen K", Wert("select list(id || ' ' || trim(spalte1) || ' ' || trim(spalte4)) from tbldokumentenart where ablage = 'nein'"))
        Finally
            Schliessen(f)
        End Try
    End Sub

    ''' <summary>Other users may not change the fixed folders (keys up to 50), nor edit at all with xAktenplan "N".</summary>
    <Fact>
    Public Sub AktenplanFesteOrdnerNurFuerDenAdministrator()
        xpwid = "2"
        Anmelden()
        Dim f As New frmstandardMenue()
        Try
            Using m As New Meldungen()
                f.Show()
                f.cmdändern.PerformClick()
                f.TabControl1.SelectTab(1)
                f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0).Nodes(0)
                f.btn_deleted.PerformClick()
                Assert.Equal({"Dieser Ordner darf nicht gelöscht werden!"}, m.Texte)
            End Using
            Assert.Equal(2, f.TreeView1.Nodes(0).Nodes(0).Nodes.Count)
            Assert.False(f.cmdkopieren.Enabled)
            xAktenplan = "N"
            f.RechteSetzen()
            Assert.False(f.cmdändern.Enabled)
        Finally
            Schliessen(f)
        End Try
    End Sub
#End Region

End Class
