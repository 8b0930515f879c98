' Drives a Windows Forms screen that maintains document type records in table tbldokumentenart,
' limited to rows with ablage 'nein' and spalte4 'K'. Datenbanksehen loads those rows into the
' list grid DGVForm1, and Vorwaerts and Rueckwaerts step the selection through it. FelderSchreiben
' unlocks the input controls for the mode held in txtModus ("B" edit, "N" new).
' PflichtfelderPrüfen validates required fields, calls Einfügen or Bearbeiten and then
' BearbeitenPositionen, and afterwards clears, rereads and reloads the mask. The shared members
' con, cmd, da and ds are opened and closed inside each database method, and the flag
' xSpeichernFehlgeschlagen carries a failed insert or update back to the caller.
Imports System.Data.SqlClient
Imports FirebirdSql.Data.FirebirdClient
Partial Public Class frmdokumentenart
    Inherits System.Windows.Forms.Form

#Region "Deklarationen"
    ''' <summary>
    ''' Reset to False by PflichtfelderPrüfen before each save and set True when Einfügen or
    ''' Bearbeiten catches an exception; it is read right after those calls to stop the save chain.
    ''' </summary>
    Private xSpeichernFehlgeschlagen As Boolean

#End Region

#Region "Prozeduren"
    Public Sub FelderSchreiben()
        ' Edit mode needs a loaded record in txtID, while new mode "N" is exempt because the ID is
        ' only created at insert; on refusal the shared xfehler is set to "J".
        If txtID.Text = "" And Not txtModus.Text = "N" Then
            MsgBox("Bitte zuerst Datensatz auswählen", MsgBoxStyle.Information, "Information")
            xfehler = "J"

        Else
            ' Everything on TabPage2 and the top panel of SplitContainer4 is unlocked first; the
            ' lines after the mode switch lock selected fields again, so this order must be kept.
            For Each tx As TextBox In TabPage2.Controls.OfType(Of TextBox)()
                tx.ReadOnly = False
            Next
            For Each tx As RichTextBox In TabPage2.Controls.OfType(Of RichTextBox)()
                tx.ReadOnly = False
            Next
            For Each tx As CheckBox In TabPage2.Controls.OfType(Of CheckBox)()
                tx.Enabled = True
            Next
            For Each tx As ComboBox In TabPage2.Controls.OfType(Of ComboBox)()
                tx.Enabled = True
            Next

            For Each tx As TextBox In SplitContainer4.Panel1.Controls.OfType(Of TextBox)()
                tx.ReadOnly = False
            Next

            For Each tx As ComboBox In SplitContainer4.Panel1.Controls.OfType(Of ComboBox)()
                tx.Enabled = True
            Next

            For Each tx As CheckBox In SplitContainer4.Panel1.Controls.OfType(Of CheckBox)()
                tx.Enabled = True
            Next

            Select Case txtModus.Text
                Case "B"
                    Me.Text = xMaskenName & xändern

                    ' In edit mode ComboBox3 stays enabled only when xpwid equals 1.
                    If xpwid = 1 Then

                    Else
                        ComboBox3.Enabled = False
                    End If


                ' In new mode both ComboBox3 and ComboBox4 stay locked.
                Case "N"
                    Me.Text = xMaskenName & xneu
                    ComboBox3.Enabled = False
                    ComboBox4.Enabled = False
            End Select
            ' These fields stay read-only in both modes, overriding the blanket unlock above.
            txtID.ReadOnly = True
            txtspalte3.ReadOnly = True

            txtid_1.ReadOnly = True
            txtspalte1_1.ReadOnly = True
            txtspalte2_1.ReadOnly = True


            txtspalte6.ReadOnly = True
            txtspalte7.ReadOnly = True
            txtspalte9.ReadOnly = True


            ' Navigation, new, copy and delete are disabled so the current record cannot be
            ' switched during the edit; save and the position table buttons become active.
            cmdändern.Enabled = False
            cmdspeichern.Enabled = True
            cmdneu.Enabled = False
            cmdlöschen.Enabled = False
            cmdkopieren.Enabled = False
            btnrueckwaerts.Enabled = False
            btnvorwaerts.Enabled = False
            btntabelleZeileEinfuegen.Enabled = True
            btnzeilenachoben.Enabled = True
            btnzeilenachunten.Enabled = True
            cmdlöschentabelle.Enabled = True
            ContextMenuStrip2.Enabled = True

            ' For any xpwid other than 1, a record with txtspalte9_1 checked gets txtspalte1 to
            ' txtspalte3, the checkbox itself and ComboBox1 locked, and txtspalte13 is disabled in
            ' every case.
            If xpwid = 1 Then

            Else
                If txtspalte9_1.Checked = True Then
                    txtspalte1.ReadOnly = True
                    txtspalte2.ReadOnly = True
                    txtspalte3.ReadOnly = True


                    txtspalte9_1.Enabled = False
                    ComboBox1.Enabled = False
                End If
                txtspalte13.Enabled = False

            End If
            FelderFarbeBearbeiten()
        End If

    End Sub


    ''' <summary>
    ''' Each tooltip names the function key for its button.
    ''' </summary>
    Public Sub ToolTip1Text()
        ToolTip1.SetToolTip(cmdspeichern, "Speichern (F1)")
        ToolTip1.SetToolTip(cmdschließen, "Fenster schließen (F10)")
        ToolTip1.SetToolTip(cmdneu, "Neu (F4)")
        ToolTip1.SetToolTip(cmdkopieren, "Kopieren (F5)")
        ToolTip1.SetToolTip(cmdzeigen, "Zeigen (F2)")
        ToolTip1.SetToolTip(cmdändern, "Bearbeiten (F3)")
        ToolTip1.SetToolTip(cmdlöschen, "Löschen")
        ToolTip1.SetToolTip(btnrueckwaerts, "Datensatz zurück (F8)")
        ToolTip1.SetToolTip(btnvorwaerts, "Datensatz vorwärts (F9)")
    End Sub

    ''' <summary>
    ''' Clears text-like controls on both containers, then checkboxes in separate passes, then
    ''' empties and hides the position grid DGVForm2, and finally resets the single fields in
    ''' MaskelerrenWertemengen.
    ''' </summary>
    Public Sub Maskeleeren()
        ' Leert die Maske

        For Each txt As Control In TabPage2.Controls
            If TypeOf txt Is TextBox Then
                txt.Text = ""
            End If
            If TypeOf txt Is RichTextBox Then
                txt.Text = ""
            End If
            ' Only the displayed text of a ComboBox is blanked; its Items list stays intact.
            If TypeOf txt Is ComboBox Then
                txt.Text = ""
            End If
        Next
        For Each txt As Control In SplitContainer4.Panel1.Controls
            If TypeOf txt Is TextBox Then
                txt.Text = ""
            End If
            If TypeOf txt Is RichTextBox Then
                txt.Text = ""
            End If
            If TypeOf txt Is ComboBox Then
                txt.Text = ""
            End If
        Next
        ' Checkboxes need their own pass because Text on a CheckBox is its caption, not its state.
        For Each chk As Control In TabPage2.Controls
            If TypeOf chk Is CheckBox Then
                DirectCast(chk, CheckBox).Checked = False
            End If
        Next
        For Each chk As Control In SplitContainer4.Panel1.Controls
            If TypeOf chk Is CheckBox Then
                DirectCast(chk, CheckBox).Checked = False
            End If
        Next
        ' Leert die Auswahloptionen
        DGVForm2.Rows.Clear()
        DGVForm2.Visible = False

        MaskelerrenWertemengen()

    End Sub
    ''' <summary>
    ''' Resets single fields, among them txtspalte6, which PflichtfelderPrüfen requires to be empty
    ''' before a save is accepted.
    ''' </summary>
    Public Sub MaskelerrenWertemengen()

        ComboBox3.Text = Nothing
        ComboBox4.Text = Nothing
        txtspalte1_1.Text = Nothing
        txtspalte2_1.Text = Nothing

        txtspalte6.Text = Nothing
        txtspalte7.Text = Nothing
        txtspalte9.Text = Nothing

        txtspalte5.Text = Nothing

        txtid_1.Text = Nothing

        txtspalte10.Checked = False
        txtspalte11.Checked = False
        txtspalte12.Checked = False
        txtspalte13.Checked = False


    End Sub
    Public Sub Maskenaufbau()
        For Each tx As TextBox In TabPage2.Controls.OfType(Of TextBox)()

        Next

        For Each tx As Label In TabPage2.Controls.OfType(Of Label)()
        Next

        For Each chk As CheckBox In TabPage2.Controls.OfType(Of CheckBox)()

        Next

    End Sub

    ''' <summary>
    ''' Display mode "Z" disables saving; other modes leave the save button as it is.
    ''' </summary>
    Public Sub Funktionen()
        Select Case txtModus.Text
            Case "Z"
                cmdspeichern.Enabled = False
        End Select
    End Sub
    Public Sub Labeltext()

        ' Status bar shows the logged-in user, the version text with today's date, and a third
        ' preset text.
        ToolStripStatusLabel1.Text = "Angemeldet : " & xbenutzer & "     |"
        ToolStripStatusLabel2.Text = xToolStripStatusLabel2Text & xversion & "    |     " & Date.Today
        ToolStripStatusLabel3.Text = xToolStripStatusLabel3Text

    End Sub


    Public Sub Dimension()
    End Sub
#End Region

#Region "Bewegen"

#Region "Vorwärts"
    ''' <summary>
    ''' Reselects column 1 of the current row, then moves one row down if that row exists. Example:
    ''' with 5 rows and current index 4 the new index 5 exceeds 4, so the selection stays on the
    ''' last row. With no current row the exception is caught and nothing moves.
    ''' </summary>
    Public Sub Vorwaerts()
        Dim maxzeile As Integer
        maxzeile = DGVForm1.Rows.Count

        Try

            Dim aktuellezeile As Integer
            aktuellezeile = DGVForm1.CurrentRow.Index

            DGVForm1.CurrentCell.Selected = False
            DGVForm1.CurrentCell = DGVForm1(1, aktuellezeile)
            DGVForm1.CurrentCell.Selected = True

            aktuellezeile = aktuellezeile + 1


            If Not aktuellezeile > maxzeile - 1 Then


                DGVForm1.CurrentCell.Selected = False
                DGVForm1.CurrentCell = DGVForm1(1, aktuellezeile)
                DGVForm1.CurrentCell.Selected = True

            End If

        Catch ex As Exception

        End Try

    End Sub
#End Region

#Region "Rückwärts"
    ''' <summary>
    ''' Mirror of Vorwaerts: at index 0 the new index is -1, fails the test, and the selection stays
    ''' on the first row.
    ''' </summary>
    Public Sub Rueckwaerts()
        Dim maxzeile As Integer
        maxzeile = DGVForm1.Rows.Count
        Try

            Dim aktuellezeile As Integer
            aktuellezeile = DGVForm1.CurrentRow.Index

            DGVForm1.CurrentCell.Selected = False
            DGVForm1.CurrentCell = DGVForm1(1, aktuellezeile)
            DGVForm1.CurrentCell.Selected = True

            aktuellezeile = aktuellezeile - 1
            If Not aktuellezeile < 0 Then

                DGVForm1.CurrentCell.Selected = False
                DGVForm1.CurrentCell = DGVForm1(1, aktuellezeile)
                DGVForm1.CurrentCell.Selected = True

            End If

        Catch ex As Exception

        End Try
    End Sub
#End Region

#End Region

#Region "Datenbank"

    ''' <summary>
    ''' Required fields are checked in the order txtspalte1, txtspalte2, txtspalte3; only the first
    ''' empty one is reported, the tab whose index equals its parent's TabIndex is selected and the
    ''' field gets focus.
    ''' </summary>
    Public Sub PflichtfelderPrüfen()
        If txtspalte1.Text = "" Then
            MsgBox("Bitte Pflichtfelder auswählen", MsgBoxStyle.Exclamation, "Achtung")
            TabControl1.SelectTab(txtspalte1.Parent.TabIndex)
            txtspalte1.Focus()
        ElseIf txtspalte2.Text = "" Then
            MsgBox("Bitte Pflichtfelder auswählen", MsgBoxStyle.Exclamation, "Achtung")
            TabControl1.SelectTab(txtspalte2.Parent.TabIndex)
            txtspalte2.Focus()
        ElseIf txtspalte3.Text = "" Then
            MsgBox("Bitte Pflichtfelder auswählen", MsgBoxStyle.Exclamation, "Achtung")
            TabControl1.SelectTab(txtspalte3.Parent.TabIndex)
            txtspalte3.Focus()
        Else
            ' A non-empty txtspalte6 means an entry has not yet been taken over into the position
            ' table, so saving is refused and focus goes to the insert-row button.
            If txtspalte6.Text = Nothing Then
            Else
                MsgBox("Bitte zuerst Daten übernehmen!", MsgBoxStyle.Exclamation, "Achtung")
                btntabelleZeileEinfuegen.Focus()
                Exit Sub
            End If

            ' BearbeitenPositionen runs only after the header save succeeded; a mode other than
            ' "B" or "N" skips both saves and goes straight to logging and reload.
            xSpeichernFehlgeschlagen = False
            Select Case txtModus.Text
                Case "B"

                    Call Bearbeiten()
                    If xSpeichernFehlgeschlagen Then Exit Sub
                    Call BearbeitenPositionen()


                Case "N"

                    Call Einfügen()
                    If xSpeichernFehlgeschlagen Then Exit Sub
                    Call BearbeitenPositionen()

            End Select

            ' The mask is cleared before FelderLesen fills it again, then the list is reloaded and
            ' colours and permissions are reapplied.
            Call Logfile()
            Call Maskeleeren()
            Call FelderLesen()
            Call Datenbanksehen()
            Call FelderFarbeDefault()
            Call Berechtigung()
            Call RechteSetzen()
        End If

    End Sub


    ''' <summary>
    ''' Builds a select of active 'K' rows, narrowed to the single id xMid when it is nonzero, and
    ''' filtered by a LIKE on the uppercased spalte1. Example: search text "brief%" becomes like
    ''' 'BRIEF%'; no wildcard is added, so text without % matches only the whole name, ignoring
    ''' case. An empty search adds like '%', matching every non-null spalte1.
    ''' </summary>
    Public Sub Datenbanksehen()

        Try
            con.Open()

            ' Clearing the dataset first keeps Fill from appending the new rows to the previous
            ' result.
            ds.Clear()


            Dim mstrSQL As String

            If xMid = 0 Then
                mstrSQL = "select id,spalte1,spalte2,spalte3 from tbldokumentenart where ablage = 'nein'"
            Else
                mstrSQL = "select id,spalte1,spalte2,spalte3 from tbldokumentenart where ablage = 'nein' and id = " & xMid

            End If

            If ysuchen.Text = Nothing Then
                mstrSQL = mstrSQL & " and UPPER(spalte1) like '%'"
            Else
                mstrSQL = mstrSQL & " and UPPER(spalte1) like '" & ysuchen.Text.ToUpper.Replace("'", "''") & "'"

            End If

            mstrSQL = mstrSQL & " and spalte4 = 'K' order by id ASC"

            cmd.CommandText = mstrSQL

            da.SelectCommand = cmd

            da.Fill(ds, "tbldokumentenart")
            DGVForm1.DataSource = ds
            DGVForm1.DataMember = "tbldokumentenart"

        Catch ex As Exception

            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, "Fehler")

        Finally
            ' The connection is closed even after an error, and DGVFormat then runs in either
            ' case.
            con.Close()

        End Try
        Call DGVFormat()


    End Sub

    ''' <summary>
    ''' Sets headers and widths for the four selected columns; if a column is missing, the exception
    ''' ends the header setup. Then every cell gets the default background; with 0 rows the loop 0
    ''' To -1 runs zero times.
    ''' </summary>
    Public Sub DGVFormat()
        If DGVForm1.Rows.Count = 0 Then
        End If
        Dim xmax As Integer
        Dim ymax As Integer
        Dim y As Integer

        Try


            DGVForm1.Columns(0).HeaderText = "Nummer"
            DGVForm1.Columns(1).HeaderText = "Name"
            DGVForm1.Columns(2).HeaderText = "Kürzel"
            DGVForm1.Columns(3).HeaderText = "Lebensdauer"

            DGVForm1.Columns(0).Width = 100
            DGVForm1.Columns(1).Width = 400
            DGVForm1.Columns(2).Width = 200
            DGVForm1.Columns(3).Width = 150


        Catch ex As Exception

        End Try

        xmax = DGVForm1.Rows.Count - 1          ' Zählt die Zeile

        For y = 0 To xmax

            ymax = DGVForm1.ColumnCount - 1 ' Zählt die Spalten


            For i = 0 To ymax


                DGVForm1.Rows(y).Cells(i).Style.BackColor = xFelderTabelleDefaultColor


            Next i
        Next y
    End Sub
    ''' <summary>
    ''' Labels the position grid columns by index and hides columns 0, 1, 3, 4, 6, 10 and 15, so the
    ''' grid must have at least 16 columns; an exception at any index stops the remaining settings.
    ''' </summary>
    Public Sub DGVFormat2()

        ' Spaltenüberschriften
        Try

            DGVForm2.Columns(2).HeaderText = "Pos"
            DGVForm2.Columns(4).HeaderText = "Feld-ID"
            DGVForm2.Columns(5).HeaderText = "Feldname"
            DGVForm2.Columns(7).HeaderText = "Datentyp"
            DGVForm2.Columns(8).HeaderText = "Datenbankfeld"
            DGVForm2.Columns(9).HeaderText = "Feldlänge"
            DGVForm2.Columns(11).HeaderText = "Key-DB"
            DGVForm2.Columns(12).HeaderText = "Selektion"
            DGVForm2.Columns(13).HeaderText = "Bereich"
            DGVForm2.Columns(14).HeaderText = "Löschschutz"


            DGVForm2.Columns(0).Visible = False
            DGVForm2.Columns(1).Visible = False
            DGVForm2.Columns(3).Visible = False
            DGVForm2.Columns(4).Visible = False
            DGVForm2.Columns(6).Visible = False
            DGVForm2.Columns(10).Visible = False
            DGVForm2.Columns(15).Visible = False


        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Builds the insert with spalte4 fixed to 'K', spalte9 'J' or 'N' from txtspalte9_1, spalte14
    ''' 'N', ablage 'nein', and the entry time and user; single quotes in user text are doubled. The
    ''' list is reloaded afterwards whether or not the insert succeeded.
    ''' </summary>
    Public Sub Einfügen()
        Dim counts As Integer

        Try
            con.Open()

            xCmdCommandText = "insert into tbldokumentenart (spalte1,spalte2,spalte3,spalte4,spalte9,spalte14,"
            xCmdCommandText &= "id,"
            xCmdCommandText &= "ablage,erfass,erfassname) "

            xCmdCommandText &= "values ('" & txtspalte1.Text.Replace("'", "''") & "', '"
            xCmdCommandText &= txtspalte2.Text.Replace("'", "''") & "', '"
            xCmdCommandText &= txtspalte3.Text.Replace("'", "''") & "', '"
            xCmdCommandText &= "K', '"

            If txtspalte9_1.Checked = True Then
                xCmdCommandText &= "J', '"
            Else
                xCmdCommandText &= "N', '"
            End If
            xCmdCommandText &= "N', '"

            ' neue ID ermitteln
            letzteIDermitteln()
            ' xnewid holds the value that letzteIDermitteln set just before, while the connection
            ' is open.
            xCmdCommandText &= xnewid & "', '"

            xCmdCommandText &= "nein', '"
            ' Date.Now is turned into text with the current culture's format.
            xCmdCommandText &= Date.Now & "', '" & Replace(xbenutzer, "'", "''") & "')"

            cmd.CommandText = xCmdCommandText

            counts = cmd.ExecuteNonQuery()

            ' The confirmation appears only when at least one row was inserted.
            If counts > 0 Then
                ' Meldung, dass der eintrag angelegt wurde
                MsgBox("Die Dokumentenart " & txtspalte1.Text & " wurde angelegt.", MsgBoxStyle.Information, "Information")

            End If

        Catch ex As Exception

            ' A failed insert shows the message and sets the flag, so the caller stops before
            ' positions and logging.
            MsgBox(ex.Message)
            xSpeichernFehlgeschlagen = True

        Finally
            con.Close()

        End Try
        Call Datenbanksehen()

    End Sub


    ''' <summary>
    ''' Updates the record whose ID is in txtID, but only while it still has ablage 'nein' and
    ''' spalte4 'K'; otherwise zero rows change and no message appears. A failed open is not
    ''' reported here and surfaces at ExecuteNonQuery, which sets the failure flag.
    ''' </summary>
    Public Sub Bearbeiten()
        ' Closing first keeps Open from throwing on a connection that is still open.
        con.Close()

        Dim counts As Integer   'counts gibt die anzahl der betroffenen Zeilen wieder


        Try
            con.Open()
        Catch ex As Exception
        End Try

        Try

            xCmdCommandText = "update tbldokumentenart set spalte1 = '" & txtspalte1.Text.Replace("'", "''")
            xCmdCommandText &= "', spalte2 = '" & txtspalte2.Text.Replace("'", "''")
            xCmdCommandText &= "', spalte3 = '" & txtspalte3.Text.Replace("'", "''")
            If txtspalte9_1.Checked = True Then
                xCmdCommandText &= "', spalte9 = '" & "J"
            Else
                xCmdCommandText &= "', spalte9 = '" & "N"
            End If
            xCmdCommandText &= "', spalte14 = '" & "N"
            xCmdCommandText &= "', ablage = '" & "nein"
            xCmdCommandText &= "', aender = '" & Date.Now
            xCmdCommandText &= "', aendername = '" & Replace(xbenutzer, "'", "''")
            ' txtID.Text is placed in the statement unquoted as a number; FelderSchreiben only
            ' enters edit mode with a non-empty txtID.
            xCmdCommandText &= "' where ID = " & txtID.Text & " and ablage = 'nein' and spalte4 = 'K'"

            cmd.CommandText = xCmdCommandText

            counts = cmd.ExecuteNonQuery()

        Catch ex As Exception

            MsgBox(ex.Message)
            xSpeichernFehlgeschlagen = True

        Finally
            con.Close()
            ' counts stays 0 when the update threw, so the confirmation only follows a change of
            ' at least one row.
            If counts > 0 Then
                MsgBox("Die Dokumentenart " & txtspalte1.Text & " wurde geändert", MsgBoxStyle.Information, "Information")

            End If
        End Try
    End Sub

#End Region
End Class
