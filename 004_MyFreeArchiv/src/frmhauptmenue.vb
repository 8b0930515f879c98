''' <summary>
''' Main menu after the login: one button for each form that no other form opens. Closing it logs
''' off (LoginForm.Abmeldung) and ends the program.
''' </summary>
Public Class frmhauptmenue

    Private Sub btnmivinia_Click(sender As Object, e As EventArgs) Handles btnmivinia.Click
        ' Without an object: the general record 1 of the group BETRIEB, which lists every document.
        gid = "1"
        dmsgruppekriegfb = "BETRIEB"
        dmsnamekriegfb = "BETRIEB"
        dmsidkriegfb = "1"
        dmsspalte = Nothing
        frmmivinia.Show()
        ' Activate restores it under Mono, where a form its designer starts minimized stays so.
        frmmivinia.Activate()
    End Sub
    Private Sub btndmssuche_Click(sender As Object, e As EventArgs) Handles btndmssuche.Click
        ' "3" shows the search tab. A form of its own: the archive window's frmdmssuche (ShowDialog,
        ' input tab only) stays alive after closing, without the search tab.
        xtreewoher = "3"
        Dim xSuche As New frmdmssuche
        xSuche.Show()
        xSuche.Activate()
    End Sub
    Private Sub btndmszuordnung_Click(sender As Object, e As EventArgs) Handles btndmszuordnung.Click
        ' frmzuordnung sets the mode of the input tab: Pfad "2" (the object is assigned and its call
        ' file written, which opens the archive window for it), ID Objekt "1" (the object row only),
        ' Abbrechen "0" (nothing opens).
        Using xAuswahl As New frmzuordnung
            xAuswahl.ShowDialog()
        End Using
        If xtreewoher = "0" Then Exit Sub
        Dim xZuordnung As New frmdmssuche
        xZuordnung.Show()
        xZuordnung.Activate()
    End Sub
    Private Sub btnstandardmenue_Click(sender As Object, e As EventArgs) Handles btnstandardmenue.Click
        frmstandardMenue.Show()
    End Sub
    Private Sub btndokugruppe_Click(sender As Object, e As EventArgs) Handles btndokugruppe.Click
        dokugruppe.Show()
    End Sub
    Private Sub btndokrechte_Click(sender As Object, e As EventArgs) Handles btndokrechte.Click
        frmdokrechte.Show()
    End Sub
    Private Sub btnwertemenge_Click(sender As Object, e As EventArgs) Handles btnwertemenge.Click
        ' Group 1 = Wertemengen (2 = Erweiterte Eigenschaften).
        xfeldeigenschaftengruppe = 1
        frmwertemenge.Show()
    End Sub
    Private Sub btnuser_Click(sender As Object, e As EventArgs) Handles btnuser.Click
        frmuserIcon.Show()
    End Sub
    Private Sub btnrechte_Click(sender As Object, e As EventArgs) Handles btnrechte.Click
        frmRechteIcon.Show()
    End Sub
    Private Sub btnbetriebsdaten_Click(sender As Object, e As EventArgs) Handles btnbetriebsdaten.Click
        frmbetriebsdatenIcon.Show()
    End Sub
    Private Sub btnlogbuch_Click(sender As Object, e As EventArgs) Handles btnlogbuch.Click
        frmlogbuchIcon.Show()
    End Sub
    Private Sub btnhilfetexte_Click(sender As Object, e As EventArgs) Handles btnhilfetexte.Click
        frmHilfe.Show()
    End Sub
    Private Sub btndbpfad_Click(sender As Object, e As EventArgs) Handles btndbpfad.Click
        frmdbpfad.Show()
    End Sub
    Private Sub btndatenbankupdate_Click(sender As Object, e As EventArgs) Handles btndatenbankupdate.Click
        DatenbankUpdate.Show()
    End Sub
    Private Sub btnform1_Click(sender As Object, e As EventArgs) Handles btnform1.Click
        Form1.Show()
    End Sub
    Private Sub btnform3_Click(sender As Object, e As EventArgs) Handles btnform3.Click
        Form3.Show()
    End Sub
    Private Sub btnform4_Click(sender As Object, e As EventArgs) Handles btnform4.Click
        Form4.Show()
    End Sub
    Private Sub btnhilfe_Click(sender As Object, e As EventArgs) Handles btnhilfe.Click
        LoginForm.ProzessStarten(True)
    End Sub
    Private Sub frmhauptmenue_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        LoginForm.Abmeldung("Abmeldung")
    End Sub
End Class
