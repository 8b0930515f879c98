' Edits one record and the two grids beneath it, switching behaviour on the mode letter in
' txtModus: "Z" for viewing, "N" for a new record and "B" for editing. DGVForm1 lists records, and
' a click loads one into txtid. DGVForm2 holds rows that each carry that header id plus an id and
' name picked through frmauswahlbenutzer or loaded in bulk. Clicking a DGVForm2 row builds txtbid
' and related boxes and refills DGVForm3 for that row. Saving goes through PflichtfelderPrüfen,
' which writes the record and both grids, reloads the form and returns it to "Z"; the helpers here
' set per-cell read-only flags and colours after each change.
Imports FirebirdSql.Data.FirebirdClient
Partial Public Class frmdokrechte
    Inherits System.Windows.Forms.Form

#Region "sub"
    ''' <summary>
    ''' Saves only when both txtsuch and txtspalte1 are filled. If either is empty, both boxes turn
    ''' yellow, nothing is written and txtModus keeps its value, so the user can correct the entry
    ''' and save again.
    ''' </summary>
    Sub PflichtfelderPrüfen()
        If txtsuch.Text = "" Or txtspalte1.Text = "" Then
            MsgBox("Bitte Pflichtfelder auswählen", MsgBoxStyle.Exclamation, "Achtung")
            txtsuch.BackColor = Color.Yellow
            txtspalte1.BackColor = Color.Yellow
        Else
            ' "N" inserts and "B" updates, and each then also writes both grids. Any other mode,
            ' such as "Z", matches no Case but still runs the reload steps below.
            Select Case txtModus.Text
                Case "N"
                    Einfügen()
                    BearbeitenDGVForm2()
                    BearbeitenDGVForm3()
                Case "B"
                    Bearbeiten()
                    BearbeitenDGVForm2()
                    BearbeitenDGVForm3()
            End Select
            ' After writing, the form reloads in a fixed order: log, clear, read fields, reload
            ' data, reset colours, then rights. The mode goes back to "Z" last, so FormClosing and
            ' the tab checks stop treating the form as unsaved.
            Logfile()
            Maskeleeren()
            FelderLesen()
            Datenbanksehen()
            FelderFarbeDefault()
            Berechtigung()
            RechteSetzen()
            txtModus.Text = "Z"
        End If
    End Sub
    ''' <summary>
    ''' Paints every DGVForm2 cell. Columns 4, 5, 6 and 8 get the edit colour, and all others get
    ''' the table default; with ten columns that means 0 to 3, 7 and 9 are default. These are the
    ''' columns FelderSchreibenDGVForm2 leaves writable. An empty grid gives a count of -1, so the
    ''' loops do not run.
    ''' </summary>
    Sub FelderFarbeBearbeitenDGVForm2()
        Dim xAnzZeilen As Integer = DGVForm2.Rows.Count - 1
        Dim xAnzSpalten As Integer = DGVForm2.ColumnCount - 1
        For rZ = 0 To xAnzZeilen
            For rS = 0 To xAnzSpalten
                Select Case rS
                    Case Is = 4 'Spalte 1 - 0
                        DGVForm2.Rows(rZ).Cells(rS).Style.BackColor = xFelderFarbeBearbeiten
                    Case Is = 5 'Spalte 1 - 0
                        DGVForm2.Rows(rZ).Cells(rS).Style.BackColor = xFelderFarbeBearbeiten
                    Case Is = 6 'Spalte 1 - 0
                        DGVForm2.Rows(rZ).Cells(rS).Style.BackColor = xFelderFarbeBearbeiten
                    Case Is = 8 'Spalte 1 - 0
                        DGVForm2.Rows(rZ).Cells(rS).Style.BackColor = xFelderFarbeBearbeiten
                    Case Else
                        DGVForm2.Rows(rZ).Cells(rS).Style.BackColor = xFelderTabelleDefaultColor
                End Select
            Next
        Next
    End Sub
    ''' <summary>
    ''' Same idea for DGVForm3, with columns 5 to 9 as the edit columns. Rows whose cell 10 holds
    ''' True are skipped entirely, so they keep whatever colours they already have.
    ''' </summary>
    Sub FelderFarbeBearbeitenDGVForm3()
        Dim xAnzZeilen As Integer = DGVForm3.Rows.Count - 1
        Dim xAnzSpalten As Integer = DGVForm3.ColumnCount - 1
        For rZ = 0 To xAnzZeilen
            If DGVForm3.Rows(rZ).Cells(10).Value = True Then
            Else
                For rS = 0 To xAnzSpalten
                    Select Case rS
                        Case Is = 5 'Spalte 0 - 9
                            DGVForm3.Rows(rZ).Cells(rS).Style.BackColor = xFelderFarbeBearbeiten
                        Case Is = 6 'Spalte 0 - 9
                            DGVForm3.Rows(rZ).Cells(rS).Style.BackColor = xFelderFarbeBearbeiten
                        Case Is = 7 'Spalte 0 - 9
                            DGVForm3.Rows(rZ).Cells(rS).Style.BackColor = xFelderFarbeBearbeiten
                        Case Is = 8 'Spalte 0 - 9
                            DGVForm3.Rows(rZ).Cells(rS).Style.BackColor = xFelderFarbeBearbeiten
                        Case Is = 9 'Spalte 0 - 9
                            DGVForm3.Rows(rZ).Cells(rS).Style.BackColor = xFelderFarbeBearbeiten
                        Case Else
                            DGVForm3.Rows(rZ).Cells(rS).Style.BackColor = xFelderTabelleDefaultColor
                    End Select
                    ' In view mode the edit colour just set is overwritten at once, so every cell
                    ' of a non-skipped row ends up in the default colour.
                    If txtModus.Text = "Z" Then
                        DGVForm3.Rows(rZ).Cells(rS).Style.BackColor = xFelderTabelleDefaultColor
                    End If
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Repaints red every row whose tblkz mark is True. The general colour routines repaint all
    ''' rows and would wipe out the red that ZeileLöschenToolStripMenuItem set, so this restores it.
    ''' Unmarked rows are left alone.
    ''' </summary>
    Sub FelderGeloeschtePositionenDGVForm2()
        Dim xAnzZeilen As Integer = DGVForm2.Rows.Count - 1
        Dim xAnzSpalten As Integer = DGVForm2.ColumnCount - 1
        For rZ = 0 To xAnzZeilen
            If DGVForm2.Rows(rZ).Cells("tblkz").Value = True Then
                For rS = 0 To xAnzSpalten
                    DGVForm2.Rows(rZ).Cells(rS).Style.BackColor = Color.Red
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Unlocks only columns 4 and 5 and locks every other cell. It then applies the shared DGVForm2
    ''' colouring, which also paints columns 6 and 8 in the edit colour.
    ''' </summary>
    Sub FelderSchreibenDGVForm2_SI()
        Dim xAnzZeilen As Integer = DGVForm2.Rows.Count - 1
        For rZeile = 0 To xAnzZeilen
            Dim xAnzSpalten As Integer = DGVForm2.ColumnCount - 1
            For rSpalte = 0 To xAnzSpalten
                Select Case rSpalte
                    Case Is = 4
                        DGVForm2.Rows(rZeile).Cells(rSpalte).ReadOnly = False
                    Case Is = 5
                        DGVForm2.Rows(rZeile).Cells(rSpalte).ReadOnly = False
                    Case Else
                        DGVForm2.Rows(rZeile).Cells(rSpalte).ReadOnly = True
                End Select
            Next
        Next
        FelderFarbeBearbeitenDGVForm2()
    End Sub
    ''' <summary>
    ''' Locks only columns 0 to 3 and 7 and leaves every other cell's ReadOnly flag as it already
    ''' was. This depends on cmdändern having unlocked the grid and its columns first; without that,
    ''' the other columns would stay locked too.
    ''' </summary>
    Sub FelderSchreibenDGVForm2()
        Dim xAnzZeilen As Integer = DGVForm2.Rows.Count - 1
        For rZeile = 0 To xAnzZeilen
            DGVForm2.Rows(rZeile).Cells(0).ReadOnly = True 'kopf id
            DGVForm2.Rows(rZeile).Cells(1).ReadOnly = True 'benutzer id
            DGVForm2.Rows(rZeile).Cells(2).ReadOnly = True 'benutzer id
            DGVForm2.Rows(rZeile).Cells(3).ReadOnly = True 'beschreibung benutzer
            DGVForm2.Rows(rZeile).Cells(7).ReadOnly = True
        Next
        FelderFarbeBearbeitenDGVForm2()
    End Sub
    ''' <summary>
    ''' Locks the key columns 0 to 4 in each row and then recolours. It runs on every row addition
    ''' and cell click, so new rows get the same locks.
    ''' </summary>
    Sub FelderSchreibenDGVForm3()
        Dim xAnzZeilen As Integer = DGVForm3.Rows.Count - 1
        For rZeile = 0 To xAnzZeilen
            DGVForm3.Rows(rZeile).Cells(0).ReadOnly = True 'kopf id
            DGVForm3.Rows(rZeile).Cells(1).ReadOnly = True 'detail id
            DGVForm3.Rows(rZeile).Cells(2).ReadOnly = True 'detail id
            DGVForm3.Rows(rZeile).Cells(3).ReadOnly = True 'benutzer id
            DGVForm3.Rows(rZeile).Cells(4).ReadOnly = True 'detail zeile
        Next
        FelderFarbeBearbeitenDGVForm3()
    End Sub

#End Region

#Region "form"
    ''' <summary>
    ''' Asks for confirmation only in modes "N" and "B", and answering No cancels the close. In "Z",
    ''' or after Yes, the form closes without saving.
    ''' </summary>
    Private Sub frmdokrechte_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If txtModus.Text = "N" Or txtModus.Text = "B" Then
            If MessageBox.Show(xMaskenName & " Maske schließen?", xProduktName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' The form stays hidden while it is set up and is shown only at the end, so the user never
    ''' sees a half-built form.
    ''' </summary>
    Private Sub frmdokrechte_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Visible = False
        ProviderStandardFB() 'Standard user inkl. Rechte aus Datenbank holen
        Maskeleeren()
        Berechtigung() 'Berechtigungen aus Datenbank holen
        ' xfehler is checked right after Berechtigung. It is reset to "N" before the close, so the
        ' shared flag does not affect the next check.
        If xfehler = "J" Then 'keine Rechte dann Maske schließen
            xfehler = "N"
            Me.Visible = False
            Me.Close()
            Exit Sub
        End If
        Anmeldungok()
        RechteSetzen()
        Me.Text = xMaskenName & xanzeigen
        Cursor.Current = Cursors.WaitCursor
        txtdatensätze1.Text = 0
        txtModus.Text = "Z"
        Funktionen() 'Logins in combobox übertragen
        FelderLesen() 'Felder aus Tabelle lesen
        Labeltext()
        FelderFarbeDefault()
        RechteSetzen()
        lblInfo.Text = Nothing
        Me.BackColor = xTabPageColor
        TabPage1.BackColor = xTabPageColor
        TabPage2.BackColor = xTabPageColor
        TabPage3.BackColor = xTabPageColor
        ' With header visual styles on, the header BackColor set below would be ignored in favour
        ' of the theme colours, so this is turned off for each grid.
        DGVForm1.EnableHeadersVisualStyles = False
        DGVForm1.ColumnHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVForm1.RowHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVForm1.RowsDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVForm2.EnableHeadersVisualStyles = False
        DGVForm2.ColumnHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVForm2.RowHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVForm2.RowsDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVForm3.EnableHeadersVisualStyles = False
        DGVForm3.ColumnHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVForm3.RowHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVForm3.RowsDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        For Each item As TabPage In TabControl1.Controls.OfType(Of TabPage)() 'Scrollbar einrichten
            item.AutoScroll = True
        Next
        ' Data loads only when txtmrechte is filled; DGVForm1_CellClick uses the same test.
        If Not txtmrechte.Text = "" Then
            Datenbanksehen()
        End If
        Me.Visible = True
        Me.WindowState = FormWindowState.Maximized
        ToolTip1Text()
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub cmdschließen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdschließen.Click
        Me.Close()
    End Sub
    Private Sub cmdzeigen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdzeigen.Click
        ' Reloads the current record in view mode and then switches to tab index 1, which raises
        ' TabControl1_Selecting. FelderFarbeBearbeitenDGVForm3 runs after the mode is set to "Z",
        ' so DGVForm3 is shown in default colours. The DGVForm2 buttons are disabled because
        ' cmdspeichernbenutzer accepts only mode "B".
        FelderLesen()
        FelderFarbeDefault()
        Maskeleeren()
        Datenlesen()
        Berechtigung()
        RechteSetzen()
        txtModus.Text = "Z"
        FelderFarbeBearbeitenDGVForm3()
        Logfile()
        TabControl1.SelectTab(1)
        'Buttons Registerkarte Benutzer deaktivieren
        cmdspeichernbenutzer.Enabled = False
        cmdloeschenbenutzer.Enabled = False
        cmdallebenutzer.Enabled = False
    End Sub
    Private Sub cmdändern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdändern.Click
        ' Editing requires txtbid, which is set only by a DGVForm2 click or the table navigation
        ' buttons. Without it, xfehler1 is set to "J" and the form stays in its current mode.
        If txtbid.Text = Nothing Then
            MsgBox("Bitte zuerst Benutzer auswählen.", MsgBoxStyle.Information, xProduktName)
            TabControl1.SelectTab(1)
            xfehler1 = "J"
            Exit Sub
        End If
        ' Order matters here. The grids are unlocked first, then every column, and only then the
        ' per-cell locks. If the per-cell locks ran first, the column settings would not yet allow
        ' editing.
        txtModus.Text = "B"
        FelderSchreiben()
        DGVForm2.ReadOnly = False
        'Einstellungen DGVform3 
        DGVForm3.AllowUserToAddRows = True
        DGVForm3.AllowUserToDeleteRows = True
        DGVForm3.ReadOnly = False
        ' As .NET does for a grid that is read-only itself, the columns follow the grid (Mono keeps
        ' the designer's read-only columns locked).
        For Each spalte As DataGridViewColumn In DGVForm2.Columns : spalte.ReadOnly = False : Next
        For Each spalte As DataGridViewColumn In DGVForm3.Columns : spalte.ReadOnly = False : Next
        FelderSchreibenDGVForm2()
        FelderSchreibenDGVForm3()
        'Buttons Registerkarte Benutzer aktivieren
        cmdspeichernbenutzer.Enabled = True
        cmdloeschenbenutzer.Enabled = True
        cmdallebenutzer.Enabled = True
        DGVFormat3()
    End Sub
    Private Sub cmdlöschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdlöschen.Click
        ' Record id "1" cannot be deleted. The test compares text, so only exactly "1" is blocked,
        ' and a value such as "01" passes.
        If txtid.Text = "1" Then
            MsgBox("Der Datensatz " & txtid.Text & " kann nicht gelöscht werden.", MsgBoxStyle.Information, xProduktName)
            Exit Sub
        End If
        Löschen()
    End Sub
    Private Sub cmdNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdneu.Click
        ' Starts an empty record in mode "N". The DGVForm2 buttons are disabled, so users can only
        ' be added after the record is saved and reopened with cmdändern.
        Maskeleeren()
        cmdändern.Enabled = False
        cmdspeichern.Enabled = True
        cmdneu.Enabled = False
        cmdlöschen.Enabled = False
        txtModus.Text = "N"
        FelderFarbeBearbeiten()
        FelderSchreiben()
        'Buttons Registerkarte Benutzer deaktivieren
        cmdspeichernbenutzer.Enabled = False
        cmdloeschenbenutzer.Enabled = False
        cmdallebenutzer.Enabled = False
    End Sub
    Private Sub cmdkopieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdkopieren.Click
        If txtid.Text = "" Then
            MsgBox("Kein Datensatz zum kopieren eingetragen.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        ' Keeps the other field values but clears the id, so saving in mode "N" inserts a new
        ' record. Clearing txtsuch means PflichtfelderPrüfen rejects the save until a new value is
        ' entered.
        txtid.Text = Nothing
        txtsuch.Text = Nothing
        cmdändern.Enabled = False
        cmdspeichern.Enabled = True
        cmdneu.Enabled = False
        cmdlöschen.Enabled = False
        txtModus.Text = "N"
        FelderFarbeBearbeiten()
        FelderSchreiben()
        'Buttons Registerkarte Benutzer deaktivieren
        cmdspeichernbenutzer.Enabled = False
        cmdloeschenbenutzer.Enabled = False
        cmdallebenutzer.Enabled = False
        ' Runs after the mode is set to "N".
        KopierenDGVForm2()
    End Sub
    Private Sub cmdSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdspeichern.Click
        ' The DGVForm2 buttons below are disabled even when the check fails and the mode stays "N"
        ' or "B".
        PflichtfelderPrüfen()
        'Buttons Registerkarte Benutzer deaktivieren
        cmdspeichernbenutzer.Enabled = False
        cmdloeschenbenutzer.Enabled = False
        cmdallebenutzer.Enabled = False
    End Sub
    Private Sub btnrueckwaerts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrueckwaerts.Click
        ' With an empty record list there is nothing to move to, so no reload happens.
        If DGVForm1.Rows.Count = 0 Then
            Exit Sub
        End If
        ' After moving, the form reloads in the same order as btnvorwaerts and ends in view mode.
        Rueckwaerts()
        FelderLesen()
        Maskeleeren()
        txtModus.Text = "Z"
        Datenlesen()
        Berechtigung()
        RechteSetzen()
        FelderFarbeDefault()
    End Sub
    Private Sub btnvorwaerts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnvorwaerts.Click
        If DGVForm1.Rows.Count = 0 Then
            Exit Sub
        End If
        Vorwaerts()
        FelderLesen()
        Maskeleeren()
        txtModus.Text = "Z"
        Datenlesen()
        Berechtigung()
        RechteSetzen()
        FelderFarbeDefault()
    End Sub
    Private Sub DGVForm1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVForm1.CellClick
        ' txtid is taken from cell 0 of the current row, and the record is reloaded only when
        ' txtmrechte is filled. The rights and title are refreshed either way.
        If DGVForm1.Rows.Count = 0 Then
            Exit Sub
        End If
        Berechtigung()
        Anmeldungok()
        Me.Text = xMaskenName & xanzeigen
        If Not txtmrechte.Text = "" Then
            RechteSetzen()
            Maskeleeren()
            txtModus.Text = "Z"
            txtid.Text = DGVForm1.CurrentRow.Cells(0).Value.ToString
            Datenlesen()
            DGVFormat()
            FelderLesen()
            FelderFarbeDefault()
        End If
    End Sub
    Private Sub DGVForm1_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVForm1.Sorted
        ' DGVFormat runs again after every sort.
        DGVFormat()
    End Sub
    Private Sub DGVForm2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVForm2.CellClick
        ' In edit mode the red marks are repainted first, because earlier recolouring may have
        ' cleared them.
        If txtModus.Text = "B" Then
            FelderGeloeschtePositionenDGVForm2()
        End If
        Try
            ' txtbid joins header id and user id, e.g. header 12 and user 5 give "12-5". Empty
            ' cells throw, and the Catch then clears the texts so no previous user stays selected.
            txtbid.Text = CStr(DGVForm2.CurrentRow.Cells(0).Value.ToString & "-" & DGVForm2.CurrentRow.Cells(2).Value.ToString)
            txtbbenutzer.Text = CStr(DGVForm2.CurrentRow.Cells(2).Value.ToString & " / " & DGVForm2.CurrentRow.Cells(3).Value.ToString)
            txtbidbenutzer.Text = CStr(DGVForm2.CurrentRow.Cells(2).Value.ToString)
        Catch ex As Exception
            txtbid.Text = Nothing
            txtbbenutzer.Text = Nothing
            txtbidbenutzer.Text = Nothing
        End Try
        ' Runs even when the texts above could not be set, then with no user selected.
        DatenbanksehenDGVForm3()
    End Sub
    Private Sub DGVForm3_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVForm3.CellClick
        ' A row with an empty cell 5 is treated as new and gets its keys from the boxes. For
        ' example, txtid "12", txtbid "12-5" and txtbidbenutzer "5" put "12" in cell 0, "12-5" in
        ' cell 2 and "5" in cell 3. Flags 6 to 10 are set to False, and with cell 10 False,
        ' FelderFarbeBearbeitenDGVForm3 colours the row.
        If DGVForm3.CurrentRow.Cells(5).Value = Nothing Then
            DGVForm3.CurrentRow.Cells(0).Value = txtid.Text
            DGVForm3.CurrentRow.Cells(2).Value = txtbid.Text
            DGVForm3.CurrentRow.Cells(3).Value = txtbidbenutzer.Text
            DGVForm3.CurrentRow.Cells(6).Value = False
            DGVForm3.CurrentRow.Cells(7).Value = False
            DGVForm3.CurrentRow.Cells(8).Value = False
            DGVForm3.CurrentRow.Cells(9).Value = False
            DGVForm3.CurrentRow.Cells(10).Value = False
        End If
        FelderSchreibenDGVForm3()
    End Sub
    Private Sub DGVForm3_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVForm3.RowsAdded
        ' Fires for rows added in code as well as by the user, so each new row gets the key-column
        ' locks.
        FelderSchreibenDGVForm3()
    End Sub
    Private Sub TabControl1_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabControl1.Selecting
        'TabPage 2 = Rechte
        If TabControl1.SelectedTab Is TabPage2 Then
            If txtModus.Text = "B" Then
                If xTabPage = "3" Then
                    MsgBox("Bitte zuerst abspeichern.", MsgBoxStyle.Information, xProduktName)
                    TabControl1.SelectTab(2)
                End If
            End If
            xTabPage = "2"
        End If
        'TabPage 3 = Dokumente
        If TabControl1.SelectedTab Is TabPage3 Then
            ' Mode "N" cannot open page 3 before saving, and mode "B" cannot open it without a
            ' selected row in txtbid. In both cases the user is sent back to index 1, but xTabPage
            ' is still set to "3".
            If txtModus.Text = "N" Then
                MsgBox("Bitte zuerst abspeichern.", MsgBoxStyle.Information, xProduktName)
                TabControl1.SelectTab(1)
            End If
            If txtModus.Text = "B" Then
                If txtbid.Text = Nothing Then
                    MsgBox("Bitte zuerst Benutzer auswählen.", MsgBoxStyle.Information, xProduktName)
                    TabControl1.SelectTab(1)
                End If
            End If
            xTabPage = "3"
        End If
    End Sub
    Private Sub cmdspeichernbenutzer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdspeichernbenutzer.Click
        ' Adds a row only in edit mode and only for a filled id. A duplicate is found by comparing
        ' each row's tblidbenutzer with the typed text; for example, "5" against an existing "5"
        ' aborts and empties both boxes.
        If txtModus.Text = "B" Then
            If txtbenutzer.Text = Nothing Then
                MsgBox("Kein Datensatz zum Speichern eingetragen.", MsgBoxStyle.Information, "Information")
                Exit Sub
            Else
                With DGVForm2
                    For intZ As Integer = 0 To .Rows.Count - 1
                        If .Rows(intZ).Cells("tblidbenutzer").Value = txtbenutzer.Text Then
                            MsgBox("Datensatz bereits in Tabelle vorhanden.", MsgBoxStyle.Information, "Information")
                            txtbenutzer.Text = Nothing
                            txtbenutzername.Text = Nothing
                            Exit Sub
                        End If
                    Next
                End With
                Dim intDT As Integer
                With DGVForm2
                    ' The new row takes the header id from txtid and starts with all three flags
                    ' True. The boxes are then cleared for the next entry.
                    intDT = .Rows.Add()
                    .Rows(intDT).Cells("tblidkopf").Value = txtid.Text
                    .Rows(intDT).Cells("tblidbenutzer").Value = txtbenutzer.Text
                    .Rows(intDT).Cells("tblbenutzer").Value = txtbenutzername.Text
                    .Rows(intDT).Cells("tblanzeigen").Value = True
                    .Rows(intDT).Cells("tblbearbeiten").Value = True
                    .Rows(intDT).Cells("tblloeschen").Value = True
                End With
                txtbenutzer.Text = Nothing
                txtbenutzername.Text = Nothing
            End If
        Else
            MsgBox("Nur im Bearbeitungsmodus erlaubt.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        ' Reached only after a row was added; the earlier exits skip it.
        FelderSchreibenDGVForm2()
    End Sub
    ''' <summary>
    ''' The typed user id or name goes to frmauswahlbenutzer in mode "Benutzer". The user picked
    ''' there comes back as gid (id) and gidsuch (name), which cmdspeichernbenutzer then adds as a
    ''' row. Closing the list without a pick empties both boxes.
    ''' </summary>
    Private Sub txtbenutzer_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtbenutzer.Validated
        ' With an empty box the dialog is not opened. gid and gidsuch are cleared afterwards so
        ' the shared values do not carry over to the next use.
        If txtbenutzer.Text = Nothing Then Exit Sub
        MaskName = "Benutzer"
        MaskModus = "Z"
        gid = txtbenutzer.Text
        frmauswahlbenutzer.ShowDialog()
        txtbenutzer.Text = gid
        txtbenutzername.Text = gidsuch
        gid = Nothing
        gidsuch = Nothing
    End Sub
    Private Sub cmdloeschenbenutzer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdloeschenbenutzer.Click
        txtbenutzer.Text = Nothing
        txtbenutzername.Text = Nothing
    End Sub
    Private Sub cmdallebenutzer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdallebenutzer.Click
        ' Bulk load works only on an empty grid, so rows already added by hand are never replaced.
        If DGVForm2.Rows.Count > 0 Then
            MsgBox("Tabelle bereits geladen.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If
        Dim intDT As Integer
        Try
            ' Reads every row of tblpasswortstammsatz and adds one grid row for each, with the
            ' current header id and all three flags True. RTrim removes trailing blanks from the
            ' values. A null id or name leaves that cell empty.
            con.Open()
            xCmdCommandText = "select * from tblpasswortstammsatz"
            cmd.CommandText = xCmdCommandText
            reader = cmd.ExecuteReader
            DGVForm2.Rows.Clear()
            Do While reader.Read 'holt Daten aus DB
                With DGVForm2
                    intDT = .Rows.Add()
                    .Rows(intDT).Cells("tblidkopf").Value = txtid.Text
                    If Not IsDBNull(reader("id")) Then
                        .Rows(intDT).Cells("tblidbenutzer").Value = RTrim(CStr(reader("id")))
                    End If
                    If Not IsDBNull(reader("benutzer")) Then
                        .Rows(intDT).Cells("tblbenutzer").Value = RTrim(CStr(reader("benutzer")))
                    End If
                    .Rows(intDT).Cells("tblanzeigen").Value = True
                    .Rows(intDT).Cells("tblbearbeiten").Value = True
                    .Rows(intDT).Cells("tblloeschen").Value = True
                End With
            Loop
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' The connection is closed after the Try, so it also closes when the read failed and the
        ' message was shown.
        con.Close()
        FelderSchreibenDGVForm2()
    End Sub
    Private Sub ZeileLöschenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZeileLöschenToolStripMenuItem.Click
        ' Works only on the current cell's row, not on selected whole rows. The row is marked
        ' through tblkz and painted red but stays in the grid; FelderGeloeschtePositionenDGVForm2
        ' repaints that mark later.
        If DGVForm2.SelectedRows.Count > 0 Then
            MsgBox("Zeilen können nicht markiert werden.", MsgBoxStyle.Information, xProduktName)
            Exit Sub
        End If
        DGVForm2.CurrentRow.Cells("tblkz").Value = True
        Dim xAnzSpalten As Integer = DGVForm2.ColumnCount - 1
        For rS = 0 To xAnzSpalten
            DGVForm2.CurrentRow.Cells(rS).Style.BackColor = Color.Red
        Next
    End Sub
    Private Sub ZeileLöschenAufhebenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZeileLöschenAufhebenToolStripMenuItem.Click
        ' Columns 4 to 6 and 8 get back the edit colour and the rest the table default.
        DGVForm2.CurrentRow.Cells("tblkz").Value = False
        Dim xAnzSpalten As Integer = DGVForm2.ColumnCount - 1
        For rS = 0 To xAnzSpalten
            Select Case rS
                Case Is = 4
                    DGVForm2.CurrentRow.Cells(rS).Style.BackColor = xFelderFarbeBearbeiten
                Case Is = 5
                    DGVForm2.CurrentRow.Cells(rS).Style.BackColor = xFelderFarbeBearbeiten
                Case Is = 6
                    DGVForm2.CurrentRow.Cells(rS).Style.BackColor = xFelderFarbeBearbeiten
                Case Is = 8
                    DGVForm2.CurrentRow.Cells(rS).Style.BackColor = xFelderFarbeBearbeiten
                Case Else
                    DGVForm2.CurrentRow.Cells(rS).Style.BackColor = xFelderTabelleDefaultColor
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Same marking for DGVForm3, using tblkz3 and red across all columns.
    ''' </summary>
    Private Sub ZeileLöschenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZeileLöschenToolStripMenuItem1.Click
        If DGVForm3.SelectedRows.Count > 0 Then
            MsgBox("Zeilen können nicht markiert werden.", MsgBoxStyle.Information, xProduktName)
            Exit Sub
        End If
        DGVForm3.CurrentRow.Cells("tblkz3").Value = True
        Dim xAnzSpalten As Integer = DGVForm3.ColumnCount - 1
        For rS = 0 To xAnzSpalten
            DGVForm3.CurrentRow.Cells(rS).Style.BackColor = Color.Red
        Next
    End Sub
    ''' <summary>
    ''' Clears the tblkz3 mark and restores the colours FelderFarbeBearbeitenDGVForm3 uses for
    ''' columns 5 to 9. Unlike that routine, it does not check the mode.
    ''' </summary>
    Private Sub ZeileLöschenAufhebenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZeileLöschenAufhebenToolStripMenuItem1.Click
        DGVForm3.CurrentRow.Cells("tblkz3").Value = False
        Dim xAnzSpalten As Integer = DGVForm3.ColumnCount - 1
        For rS = 0 To xAnzSpalten
            Select Case rS
                Case Is = 5
                    DGVForm3.CurrentRow.Cells(rS).Style.BackColor = xFelderFarbeBearbeiten
                Case Is = 6
                    DGVForm3.CurrentRow.Cells(rS).Style.BackColor = xFelderFarbeBearbeiten
                Case Is = 7
                    DGVForm3.CurrentRow.Cells(rS).Style.BackColor = xFelderFarbeBearbeiten
                Case Is = 8
                    DGVForm3.CurrentRow.Cells(rS).Style.BackColor = xFelderFarbeBearbeiten
                Case Is = 9
                    DGVForm3.CurrentRow.Cells(rS).Style.BackColor = xFelderFarbeBearbeiten
                Case Else
                    DGVForm3.CurrentRow.Cells(rS).Style.BackColor = xFelderTabelleDefaultColor
            End Select
        Next
    End Sub
    Private Sub btnrueckwaertstabelle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrueckwaertstabelle.Click
        ' Moves to another DGVForm2 row and rebuilds txtbid the same way a click does. If the
        ' cells cannot be read, the Catch keeps the previous texts, so DatenbanksehenDGVForm3
        ' still loads for the earlier selection.
        If DGVForm2.Rows.Count = 0 Then
            Exit Sub
        End If
        RueckwaertsTabelle()
        Try
            txtbid.Text = CStr(DGVForm2.CurrentRow.Cells(0).Value.ToString & "-" & DGVForm2.CurrentRow.Cells(2).Value.ToString)
            txtbbenutzer.Text = CStr(DGVForm2.CurrentRow.Cells(2).Value.ToString & " / " & DGVForm2.CurrentRow.Cells(3).Value.ToString)
            txtbidbenutzer.Text = CStr(DGVForm2.CurrentRow.Cells(2).Value.ToString)
        Catch ex As Exception
        End Try
        DatenbanksehenDGVForm3()
    End Sub
    Private Sub btnvorwaertstabelle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnvorwaertstabelle.Click
        ' Same as the backward button but moving forward, and again the previous texts stay when
        ' the cells cannot be read.
        If DGVForm2.Rows.Count = 0 Then
            Exit Sub
        End If
        VorwaertsTabelle()
        Try
            txtbid.Text = CStr(DGVForm2.CurrentRow.Cells(0).Value.ToString & "-" & DGVForm2.CurrentRow.Cells(2).Value.ToString)
            txtbbenutzer.Text = CStr(DGVForm2.CurrentRow.Cells(2).Value.ToString & " / " & DGVForm2.CurrentRow.Cells(3).Value.ToString)
            txtbidbenutzer.Text = CStr(DGVForm2.CurrentRow.Cells(2).Value.ToString)
        Catch ex As Exception
        End Try
        DatenbanksehenDGVForm3()
    End Sub
#End Region

End Class
