' Maintains rows of tblwertemengen for one group at a time, the group number being spalte5, taken
' from feldeigenschaftengruppe. A grid lists the matching rows, and a detail tab shows the
' selected one. Buttons switch txtModus between Z (view), B (edit) and N (new). Berechtigung must
' run before RechteSetzen, because it sets the rights string and the mask name that button states
' and the window caption depend on. Saving goes through PflichtfelderPrüfen, which dispatches to
' Bearbeiten or Einfügen and then rebuilds the view; deleting only sets ablage to 'ja', which the
' grid query filters out. The shared flag xfehler ("J"/"N") carries a failure from a called
' routine back to its caller, and view, save and delete actions append a row to tbllog through
' Logfile.
Imports MyFreeArchivDLL.Methodiken
Imports MyFreeArchivDLL.Wertetyp
Public Class frmwertemenge
    ''' <summary>
    ''' xMaskenName is joined with one of the suffix strings set in Berechtigung to form the caption
    ''' for each mode; Logfile records that caption as the function name.
    ''' </summary>
    Dim xBerechtigung, xMaskenName, xanzeigen, xlöschen, xändern, xneu As String
    ''' <summary>
    ''' Error flag shared between routines: callees set "J", and callers check it and reset it to
    ''' "N" before returning.
    ''' </summary>
    Dim xfehler As String = "N"
    Dim xCmdCommandText As String
    ''' <summary>
    ''' Parallel to ComboBox4.Items, filled in the same loop, so the combo's SelectedIndex i maps to
    ''' the row id ID1s(i).
    ''' </summary>
    Public ID1s As New List(Of Integer)
    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' SQL literal, e.g. it's becomes
    ''' it''s.
    ''' </summary>
    Private Function SqlText(ByVal wert As String) As String
        Return Replace(wert, "'", "''")
    End Function
    Private Sub IdParameterSetzen(ByVal wert As String)
        cmd.Parameters.Clear()
        Dim p As System.Data.Common.DbParameter = cmd.CreateParameter()
        p.ParameterName = "@id"
        p.Value = wert
        cmd.Parameters.Add(p)
    End Sub
    ''' <summary>
    ''' Sets xnewidlog to the next log id, MAX(id)+1, using its own connection conlidlog, so it can
    ''' run while con is in use.
    ''' </summary>
    Public Sub letzteIDermittelnLogbuch()
        Try
            conlidlog.Open()
            cmdlidlog.CommandText = "SELECT MAX(id) FROM tbllog "
            ' MAX over an empty table yields DBNull, whose ToString is empty, so the length test
            ' selects 0 and the result becomes 1; with a maximum of 41 the result is 42.
            If Len(cmdlidlog.ExecuteScalar.ToString) > 0 Then
                Dim xid As Integer = cmdlidlog.ExecuteScalar
                xnewidlog = xid
            Else
                xnewidlog = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conlidlog.Close()
        End Try
        ' The increment sits outside the Try, so it runs even after an error, adding one to
        ' whatever value xnewidlog already held.
        xnewidlog = xnewidlog + 1
    End Sub
    ''' <summary>
    ''' Same scheme as the log id, for tblwertemengen: empty table gives 1, otherwise MAX(id)+1 in
    ''' xnewid.
    ''' </summary>
    Public Sub letzteIDermitteln()
        Try
            conlid.Open()
            cmdlid.CommandText = "SELECT MAX(id) FROM tblwertemengen "
            If Len(cmdlid.ExecuteScalar.ToString) = 0 Then
                xnewid = 0
            Else
                Dim xid As Integer = cmdlid.ExecuteScalar
                xnewid = xid
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conlid.Close()
        End Try
        xnewid = xnewid + 1
    End Sub
    ''' <summary>
    ''' Next spalte9 number in the 500 block: none used gives 501, a maximum of 523 gives 524; with
    ''' 599 used the result is 600, and the range check is left to the caller.
    ''' </summary>
    Public Sub letzteIDermittelnSpalte500()
        Try
            conlid.Open()
            cmdlid.CommandText = "SELECT MAX(spalte9) FROM tblwertemengen where spalte9 >= 500 and spalte9 <=599"
            If Len(cmdlid.ExecuteScalar.ToString) = 0 Then
                xnewid = 500
            Else
                Dim xid As Integer = cmdlid.ExecuteScalar
                xnewid = xid
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conlid.Close()
        End Try
        xnewid = xnewid + 1
    End Sub
    ''' <summary>
    ''' Next spalte9 number in the 1000 block: none used gives 1001, a maximum of 1050 gives 1051,
    ''' and 1099 used gives 1100, which cmdNeu_Click rejects.
    ''' </summary>
    Public Sub letzteIDermittelnSpalte1000()
        Try
            conlid.Open()
            cmdlid.CommandText = "SELECT MAX(spalte9) FROM tblwertemengen where spalte9 >= 1000 and spalte9 <=1099"
            If Len(cmdlid.ExecuteScalar.ToString) = 0 Then
                xnewid = 1000
            Else
                Dim xid As Integer = cmdlid.ExecuteScalar
                xnewid = xid
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conlid.Close()
        End Try
        xnewid = xnewid + 1
    End Sub
    Public Sub Berechtigung()
        ' Rights are a fixed five-character J/N string; RechteSetzen reads positions 1 to 4 as
        ' show, change, new and delete.
        txtmrechte.Text = "JJJJN"

        ' An empty rights string sets xfehler to "J", which the Load handler tests to close the
        ' form at once.
        If txtmrechte.Text = "" Then
            MsgBox("Sie haben keine Benutzerrechte", MsgBoxStyle.Information, "Information")
            xfehler = "J"
        End If
        ' Mask name and caption suffixes are only set for language "D"; otherwise they keep their
        ' previous values.
        If xSprache = "D" Then
            xMaskenName = "keine Zuordnung"
            ' Text is compared with a number through implicit conversion; group 1 shows spalte4
            ' and hides the spalte10/11 checkboxes, and group 2 hides spalte4 and shows spalte6,
            ' spalte7 and spalte11.
            If feldeigenschaftengruppe.Text = 1 Then
                xMaskenName = "Wertemengen"
                Label3.Visible = True
                txtspalte4.Visible = True
                txtspalte10.Visible = False
                lblspalte10.Visible = False
                txtspalte11.Visible = False
                lblspalte11.Visible = False

            End If
            If feldeigenschaftengruppe.Text = 2 Then
                xMaskenName = "Erweiterte Eigenschaften"
                Label3.Visible = False
                txtspalte4.Visible = False
                Label4.Visible = True
                Label5.Visible = True
                txtspalte6.Visible = True
                txtspalte7.Visible = True
                txtspalte11.Visible = True
                lblspalte11.Visible = True
            End If
            xanzeigen = " - anzeigen"
            xändern = " - ändern"
            xlöschen = " - löschen"
            xneu = " - neu"
        End If
    End Sub
    ''' <summary>
    ''' Checks that tblanmeldung holds a login row whose serialnr is xpwid, then "--", then
    ''' mycomputer; with zero matches it shows a message and End terminates the whole application.
    ''' </summary>
    Public Sub Anmeldungok()
        Try
            con.Open()
            cmd.CommandText = "select count(*) from tblanmeldung where serialnr = '" & xpwid & "--" & mycomputer & "'"
            Dim xanzahl As Integer
            xanzahl = cmd.ExecuteScalar
            If xanzahl = 0 Then
                MsgBox("Keine aktive Anmeldung vorhanden. " & xProduktName & " mit " & xMaskenName & " wird geschlossen.", MsgBoxStyle.Information, "Information")
                End
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Captures lblInfo before anything else, fetches the next log id, then inserts user,
    ''' timestamp, the current caption and that info text. Callers therefore set Me.Text to the mode
    ''' caption before calling.
    ''' </summary>
    Public Sub Logfile()
        Dim xbarbid As String = lblInfo.Text
        letzteIDermittelnLogbuch()
        Try
            con.Open()

            ' Date.Now is concatenated as text, so the stored format follows the current culture.
            cmd.CommandText = "insert into tbllog(id,benutzerid, benutzer, datum, funktion, barbid)" & _
                "values (" & xnewidlog & ", '" & xpwid & "', '" & SqlText(xbenutzer) & "', '" & Date.Now() & "', '" & SqlText(Me.Text) & "', '" & SqlText(xbarbid) & "')"
            Dim x22 As Integer
            x22 = cmd.ExecuteNonQuery

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
    End Sub
    Public Sub RechteSetzen()
        ' Everything is disabled first and then re-enabled per rights position; Speichern and
        ' Kopieren are never enabled here, only by the edit and new paths.
        cmdzeigen.Enabled = False
        cmdändern.Enabled = False
        cmdneu.Enabled = False
        cmdlöschen.Enabled = False
        cmdspeichern.Enabled = False
        cmdkopieren.Enabled = False

        ' Like with ? wildcards tests one position: with "JJJJN" the first four tests succeed, so
        ' Zeigen, Ändern, Neu and Löschen start enabled.
        If txtmrechte.Text Like "J????" Then cmdzeigen.Enabled = True
        If txtmrechte.Text Like "?J???" Then cmdändern.Enabled = True
        If txtmrechte.Text Like "??J??" Then cmdneu.Enabled = True
        If txtmrechte.Text Like "???J?" Then cmdlöschen.Enabled = True
        ' Users other than xpwid 1 lose Löschen and, in the later block, Ändern in group 1; in
        ' group 2 they lose every change button, leaving only Zeigen.
        If feldeigenschaftengruppe.Text = 1 Then
            If xpwid = 1 Then
            Else
                cmdlöschen.Enabled = False
            End If
        End If
        If feldeigenschaftengruppe.Text = 2 Then
            If xpwid = 1 Then
            Else
                cmdändern.Enabled = False
                cmdneu.Enabled = False
                cmdlöschen.Enabled = False
                cmdspeichern.Enabled = False
                cmdkopieren.Enabled = False
            End If
        End If
        If feldeigenschaftengruppe.Text = 1 Then
            If xpwid = 1 Then
            Else
                cmdändern.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resets field colours on both tabs, fonts and status bar colours, and re-enables the record
    ''' navigation buttons that FelderSchreiben turns off, which is why every return to view mode
    ''' ends here.
    ''' </summary>
    Public Sub FelderFarbeDefault()
        For Each ctl As Control In TabPage1.Controls
            If TypeOf ctl Is TextBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctl Is RichTextBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctl Is CheckBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctl Is ComboBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
        Next
        For Each ctl As Control In TabPage2.Controls
            If TypeOf ctl Is TextBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctl Is RichTextBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctl Is CheckBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctl Is ComboBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
        Next

        DGVForm1.DefaultCellStyle.Font = xTextFont
        DGVForm1.ColumnHeadersDefaultCellStyle.Font = xTextFont
        TabControl1.Font = xTextFont
        btnrueckwaerts.Enabled = True
        btnvorwaerts.Enabled = True
        StatusStrip1.BackColor = xStatusStrip1BackColor
        ToolStripStatusLabel1.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel2.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel3.ForeColor = xToolStripStatusLabelForeColor
    End Sub
    ''' <summary>
    ''' Puts the detail tab into view mode: caption with the show suffix, read-only text boxes,
    ''' disabled checkboxes and combos, and a locked grid.
    ''' </summary>
    Public Sub FelderLesen()
        Me.Text = xMaskenName + xanzeigen

        For Each lblmylb0 As Label In SplitContainer2.Panel1.Controls.OfType(Of Label)()
            lblmylb0.Font = xTextFont
        Next

        For Each lblmylb0 As ComboBox In SplitContainer3.Panel1.Controls.OfType(Of ComboBox)()
            lblmylb0.Font = xTextFont
        Next
        For Each txtFelder As TextBox In TabPage2.Controls.OfType(Of TextBox)()
            txtFelder.ReadOnly = True
            txtFelder.Font = xTextFont
            txtFelder.ForeColor = xTextForeColor
        Next
        For Each txtFelder As RichTextBox In TabPage2.Controls.OfType(Of RichTextBox)()
            txtFelder.Font = xTextFont
            txtFelder.ForeColor = xTextForeColor
            txtFelder.ReadOnly = True
        Next
        For Each lblmylb3 As Label In TabPage2.Controls.OfType(Of Label)()
            lblmylb3.Font = xTextFont
        Next
        For Each ctlCheck As CheckBox In TabPage2.Controls.OfType(Of CheckBox)()
            ctlCheck.Enabled = False
        Next
        For Each lblmylb333 As ComboBox In TabPage2.Controls.OfType(Of ComboBox)()
            lblmylb333.Font = xTextFont
            lblmylb333.Enabled = False
        Next
        DGVForm1.AllowUserToAddRows = False
        DGVForm1.AllowUserToDeleteRows = False
        DGVForm1.ReadOnly = True
        FelderFarbeDefault()
    End Sub
    ''' <summary>
    ''' Paints TabPage2 text fields in the edit colour, then repaints those that FelderSchreiben
    ''' keeps read-only, so the colour tells the user what can be typed in.
    ''' </summary>
    Public Sub FelderFarbeBearbeiten()
        For Each ctl As Control In TabPage2.Controls
            If TypeOf ctl Is TextBox Then
                ctl.BackColor = xFelderFarbeBearbeiten
            End If
            If TypeOf ctl Is RichTextBox Then
                ctl.BackColor = xFelderFarbeBearbeiten
            End If
        Next
        Select Case txtModus.Text
            Case Is = "B"
            Case Is = "N"
        End Select
        txtModus.BackColor = xFelderFarbeDefaultColor
        txtID.BackColor = xFelderFarbeDefaultColor
        txtspalte2.BackColor = xFelderFarbeDefaultColor
        ' In group 1, spalte6 and spalte7 stay read-only, matching FelderSchreiben.
        If feldeigenschaftengruppe.Text = 1 Then
            txtspalte6.BackColor = xFelderFarbeDefaultColor
            txtspalte7.BackColor = xFelderFarbeDefaultColor
        End If
    End Sub
    Public Sub FelderSchreiben()
        ' Edit needs a selected record, shown by a non-empty txtID; new mode (N) is exempt because
        ' the id is assigned on insert.
        If txtID.Text = "" And txtModus.Text <> "N" Then
            MsgBox("Bitte zuerst Datensatz auswählen", MsgBoxStyle.Information, "Information")
            xfehler = "J"
            Exit Sub
        End If

        For Each txtFelder As TextBox In TabPage2.Controls.OfType(Of TextBox)()
            txtFelder.ReadOnly = False
        Next
        For Each txtFelder As RichTextBox In TabPage2.Controls.OfType(Of RichTextBox)()
            txtFelder.ReadOnly = False
        Next
        For Each ctlCheck As CheckBox In TabPage2.Controls.OfType(Of CheckBox)()
            ctlCheck.Enabled = True
        Next
        For Each lblmylb33 As ComboBox In TabPage2.Controls.OfType(Of ComboBox)()
            lblmylb33.Enabled = True
        Next
        Select Case txtModus.Text
            Case Is = "B"
                Me.Text = xMaskenName + xändern
            Case Is = "N"
                Me.Text = xMaskenName + xneu
        End Select

        ' The id and spalte2 are never typed in edit mode; spalte2 is filled from ComboBox1 or
        ' ComboBox4.
        txtID.ReadOnly = True
        txtspalte2.ReadOnly = True
        If feldeigenschaftengruppe.Text = 1 Then
            txtspalte6.ReadOnly = True
            txtspalte7.ReadOnly = True
        End If
        ' Only xpwid 1 may change the spalte11 checkbox.
        If xpwid = 1 Then
        Else
            txtspalte11.Enabled = False
        End If
        Select Case txtModus.Text
            Case Is = "B"
            Case Is = "N"

        End Select
        ' While editing only Speichern stays active and navigation is off, so the current record
        ' cannot change under unsaved input.
        cmdändern.Enabled = False
        cmdspeichern.Enabled = True
        cmdneu.Enabled = False
        cmdlöschen.Enabled = False
        cmdkopieren.Enabled = False
        btnrueckwaerts.Enabled = False
        btnvorwaerts.Enabled = False
        FelderFarbeBearbeiten()
    End Sub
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
    ''' Clears only TabPage2; TabPage1, with the grid and search box, is untouched. Checkboxes are
    ''' unchecked in a second pass through DirectCast.
    ''' </summary>
    Public Sub Maskeleeren()
        For Each ctl As Control In TabPage2.Controls
            If TypeOf ctl Is TextBox Then
                ctl.Text = ""
            End If
            If TypeOf ctl Is RichTextBox Then
                ctl.Text = ""
            End If
            If TypeOf ctl Is ComboBox Then
                ctl.Text = ""
            End If
        Next
        For Each ctl As Control In TabPage2.Controls
            If TypeOf ctl Is CheckBox Then
                DirectCast(ctl, CheckBox).Checked = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' Initial read-only state used at load, before FelderLesen applies the full view styling.
    ''' </summary>
    Public Sub Maskenaufbau()
        For Each txtFelder As TextBox In TabPage2.Controls.OfType(Of TextBox)()
            txtFelder.ReadOnly = True
        Next
        For Each lblmylb3 As Label In TabPage2.Controls.OfType(Of Label)()
            lblmylb3.Font = xTextFont
        Next
        For Each ctlCheck As CheckBox In TabPage2.Controls.OfType(Of CheckBox)()
            ctlCheck.Enabled = False
        Next

    End Sub
    ''' <summary>
    ''' In view mode Z, saving is disabled.
    ''' </summary>
    Public Sub Funktionen()


        Select Case txtModus.Text
            Case Is = "Z"
                cmdspeichern.Enabled = False
        End Select

    End Sub

    Public Sub Labeltext()

        ToolStripStatusLabel1.Text = "Angemeldet : " & xbenutzer & "     |"
        ToolStripStatusLabel2.Text = xToolStripStatusLabel2Text & xversion & "    |     " & Date.Today
        ToolStripStatusLabel3.Text = xToolStripStatusLabel3Text

    End Sub
    Public Sub Dimension()

    End Sub

    ''' <summary>
    ''' Captions and widths assume the five columns in Datenbanksehen's select order: id, spalte1,
    ''' spalte2, spalte6, spalte7. The empty Catch hides index errors when the grid has fewer
    ''' columns, for example after a failed fill.
    ''' </summary>
    Public Sub DGVFormat()

        Dim x5, x2 As Integer
        If DGVForm1.Rows.Count = 0 Then
        End If
        Try
            DGVForm1.Columns(0).HeaderText = "Nummer"
            DGVForm1.Columns(1).HeaderText = "Bezeichnung"
            DGVForm1.Columns(2).HeaderText = "Datentyp"
            DGVForm1.Columns(3).HeaderText = "DB-Feld"
            DGVForm1.Columns(4).HeaderText = "Länge"

            DGVForm1.Columns(0).Width = 100
            DGVForm1.Columns(1).Width = 200
            DGVForm1.Columns(2).Width = 200
            DGVForm1.Columns(3).Width = 150
            DGVForm1.Columns(4).Width = 150

            ' Group 1 hides the spalte6 and spalte7 columns, which group 1 never edits.
            If feldeigenschaftengruppe.Text = 1 Then
                DGVForm1.Columns(3).Visible = False
                DGVForm1.Columns(4).Visible = False

            End If
            If feldeigenschaftengruppe.Text = 2 Then
                DGVForm1.Columns(3).Visible = True
                DGVForm1.Columns(4).Visible = True
            End If
        Catch ex As Exception
        End Try
        ' With no rows, x2 is -1 and the colouring loop does not run.
        x2 = DGVForm1.Rows.Count - 1
        For x5 = 0 To x2
            Dim I As Integer = 0
            For I = 0 To DGVForm1.ColumnCount - 1
                DGVForm1.Rows(x5).Cells(I).Style.BackColor = xFelderTabelleDefaultColor
            Next
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from tblwertemengen for the current group, non-archived rows only. A
    ''' non-zero xMid narrows it to that single id. ds is cleared first so repeated fills do not
    ''' pile up rows.
    ''' </summary>
    Public Sub Datenbanksehen()

        Dim xstring As String
        Try
            con.Open()
            ds.Clear()
            If xMid = 0 Then
                xstring = "select id,spalte1,spalte2,spalte6,spalte7 from tblwertemengen where ablage = 'nein'"
            Else
                xstring = "select id,spalte1,spalte2,spalte6,spalte7 from tblwertemengen where ablage = 'nein' and id = " & xMid
            End If

            ' The search is case-insensitive through UPPER on both sides: typing "ab" appends like
            ' '%AB%'; an empty box appends like '%', which matches every non-null spalte1.
            If ysuchen.Text = vbNullString Then
                xstring = xstring & " and UPPER(spalte1) like '%'"
            Else
                xstring = xstring & " and UPPER(spalte1) like '%" & SqlText(ysuchen.Text.ToUpper) & "%'"
            End If
            ' The group number goes in unquoted, so feldeigenschaftengruppe must hold a number.
            xstring = xstring & " and spalte5 = " & feldeigenschaftengruppe.Text
            cmd.CommandText = xstring

            da.SelectCommand = cmd
            da.Fill(ds, "tblwertemengen")
            DGVForm1.DataSource = ds
            DGVForm1.DataMember = "tblwertemengen"

        Catch ex As Exception
            ' Any failure shows one generic message; DGVFormat still runs after the Finally closes
            ' the connection.
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, "Fehler")
        Finally
            con.Close()
        End Try

        DGVFormat()

    End Sub
    ''' <summary>
    ''' Required fields: spalte1 always, spalte4 and spalte7 in group 1, and spalte6 and spalte7 in
    ''' group 2. The first empty one gets focus and the save is abandoned.
    ''' </summary>
    Public Sub PflichtfelderPrüfen()
        If txtspalte1.Text = "" Then
            MsgBox("Bitte Pflichtfelder auswählen", MsgBoxStyle.Exclamation, "Achtung")
            ' Selects the tab by the TabIndex of the field's parent page, relying on that value
            ' equalling the page's position in TabControl1.
            TabControl1.SelectTab(txtspalte1.Parent.TabIndex)
            txtspalte1.Focus()
            Exit Sub
        End If

        If feldeigenschaftengruppe.Text = 1 Then
            If txtspalte4.Text = "" Then
                MsgBox("Bitte Pflichtfelder auswählen", MsgBoxStyle.Exclamation, "Achtung")
                TabControl1.SelectTab(txtspalte4.Parent.TabIndex)
                txtspalte4.Focus()
                Exit Sub
            End If
            If txtspalte7.Text = "" Then
                MsgBox("Bitte Pflichtfelder auswählen", MsgBoxStyle.Exclamation, "Achtung")
                TabControl1.SelectTab(txtspalte7.Parent.TabIndex)
                txtspalte7.Focus()
                Exit Sub
            End If
        End If
        If feldeigenschaftengruppe.Text = 2 Then
            If txtspalte6.Text = "" Then
                MsgBox("Bitte Pflichtfelder auswählen", MsgBoxStyle.Exclamation, "Achtung")
                TabControl1.SelectTab(txtspalte6.Parent.TabIndex)
                txtspalte6.Focus()
                Exit Sub
            End If
            If txtspalte7.Text = "" Then
                MsgBox("Bitte Pflichtfelder auswählen", MsgBoxStyle.Exclamation, "Achtung")
                TabControl1.SelectTab(txtspalte7.Parent.TabIndex)
                txtspalte7.Focus()
                Exit Sub
            End If

        End If

        ' Reset before dispatch, so only a failure in this save stops the refresh below.
        xfehler = "N"
        Select Case txtModus.Text
            Case Is = "B"
                Bearbeiten()
            Case Is = "N"
                Einfügen()
        End Select
        If xfehler = "J" Then
            xfehler = "N"
            Exit Sub
        End If

        ' On success: log, clear, return to view mode and reload the grid, then redo rights in the
        ' required order of Berechtigung before RechteSetzen.
        Logfile()
        Maskeleeren()
        FelderLesen()
        Datenbanksehen()
        FelderFarbeDefault()
        Berechtigung()
        RechteSetzen()
    End Sub

    ''' <summary>
    ''' Inserts one row with every value quoted, including the group and the id. spalte10/11 become
    ''' 'J' or 'N' from the checkboxes; ablage starts as 'nein' so the row appears in the grid.
    ''' </summary>
    Public Sub Einfügen()
        Try
            con.Open()
            xCmdCommandText = "insert into tblwertemengen (spalte1,spalte2,spalte4,spalte5,spalte6,spalte7,spalte9,spalte10,spalte11,"
            xCmdCommandText += "id,"
            xCmdCommandText += "ablage,erfass,erfassname) "
            xCmdCommandText += "values ('" & SqlText(txtspalte1.Text) & "', '"
            xCmdCommandText += SqlText(txtspalte2.Text) & "', '"
            xCmdCommandText += SqlText(txtspalte4.Text) & "', '"
            xCmdCommandText += feldeigenschaftengruppe.Text & "', '"
            xCmdCommandText += SqlText(txtspalte6.Text) & "', '"
            xCmdCommandText += SqlText(txtspalte7.Text) & "', '"
            xCmdCommandText += SqlText(txtspalte9.Text) & "', '"
            If txtspalte10.Checked = True Then
                xCmdCommandText += "J', '"
            Else
                xCmdCommandText += "N', '"
            End If
            If txtspalte11.Checked = True Then
                xCmdCommandText += "J', '"
            Else
                xCmdCommandText += "N', '"
            End If
            ' The id, MAX(id)+1, is fetched midway through building the text. letzteIDermitteln
            ' uses conlid, so con stays open here.
            letzteIDermitteln()
            xCmdCommandText += xnewid & "', '"
            xCmdCommandText += "nein', '" & Date.Now() & "', '" & SqlText(xbenutzer) & "')"
            cmd.CommandText = xCmdCommandText
            Dim x22 As Integer = cmd.ExecuteNonQuery
            If x22 > 0 Then MsgBox("Der Wertemengenstammsatz " & txtspalte1.Text & " wurde angelegt.", MsgBoxStyle.Information, "Information")

        Catch ex As Exception
            con.Close()
            ' On error, xfehler tells PflichtfelderPrüfen to skip the refresh; the grid is still
            ' reloaded below.
            xfehler = "J"
            MsgBox(ex.Message & "..................E")
        Finally
            con.Close()
        End Try
        Datenbanksehen()
    End Sub
    Public Sub Bearbeiten()
        Dim x22 As Integer
        Try
            con.Open()
            xCmdCommandText = "update tblwertemengen set spalte1 = '" & SqlText(txtspalte1.Text)
            xCmdCommandText += "', spalte2 = '" & SqlText(txtspalte2.Text)
            xCmdCommandText += "', spalte4 = '" & SqlText(txtspalte4.Text)
            xCmdCommandText += "', spalte6 = '" & SqlText(txtspalte6.Text)
            xCmdCommandText += "', spalte7 = '" & SqlText(txtspalte7.Text)
            If txtspalte10.Checked = True Then
                xCmdCommandText += "', spalte10 = '" & "J"
            Else
                xCmdCommandText += "', spalte10 = '" & "N"
            End If
            If txtspalte11.Checked = True Then
                xCmdCommandText += "', spalte11 = '" & "J"
            Else
                xCmdCommandText += "', spalte11 = '" & "N"
            End If
            xCmdCommandText += "', ablage = '" & "nein"
            xCmdCommandText += "', aender = '" & Date.Now()
            xCmdCommandText += "', aendername = '" & SqlText(xbenutzer)
            xCmdCommandText += "' where ID = @id"
            cmd.CommandText = xCmdCommandText
            IdParameterSetzen(txtID.Text)
            x22 = cmd.ExecuteNonQuery
        Catch ex As Exception
            xfehler = "J"
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
            ' The message sits in Finally and depends on x22, which stays 0 when the update fails.
            If x22 > 0 Then MsgBox("Der Wertemengenstammsatz " & txtspalte1.Text & " wurde geändert", MsgBoxStyle.Information, "Information")
        End Try
    End Sub
    ''' <summary>
    ''' Archives rather than deletes, after a Yes/No confirmation. The caption is set to the delete
    ''' suffix before Logfile, so the log records a deletion, and is then restored to show.
    ''' </summary>
    Public Sub Löschen()
        If txtID.Text = "" Then
            MsgBox("Wählen Sie einen Datensatz aus.", MsgBoxStyle.Information, "Achtung")
            Exit Sub
        End If
        Dim Antwort As MsgBoxResult
        Antwort = MsgBox("Wollen Sie den Datensatz " & txtspalte1.Text & " wirklich löschen?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If Antwort = vbNo Then Exit Sub
        Try
            con.Open()
            ' ablage = 'ja' removes the row from Datenbanksehen's result, which filters on 'nein'.
            cmd.CommandText = "update tblwertemengen set ablage = 'ja', ablagedatum = '" & Date.Now() & "', ablagename = '" & xbenutzer & "' " & " where ID = @id"
            IdParameterSetzen(txtID.Text)

            Dim x22 As Integer = cmd.ExecuteNonQuery
            If x22 > 0 Then MsgBox("Der Datensatz wurde gelöscht.", MsgBoxStyle.Information, "Information")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try

        Me.Text = xMaskenName + xlöschen
        Logfile()
        Maskeleeren()
        Datenbanksehen()

        Me.Text = xMaskenName + xanzeigen

    End Sub
    ''' <summary>
    ''' Loads the grid's current row into the detail tab. The id comes from cell 0, the id column.
    ''' An empty id returns inside the Try, so Finally still clears parameters and closes.
    ''' </summary>
    Public Sub Datenlesen()
        Dim xid As String
        Try
            xid = DGVForm1.CurrentRow.Cells(0).Value.ToString
            txtID.Text = xid
            If xid = "" Then Exit Sub
            con.Open()
            cmd.CommandText = "select * from tblwertemengen where ID = @id"
            IdParameterSetzen(txtID.Text)
            reader = cmd.ExecuteReader
            While reader.Read()
                ' NULL columns leave the field untouched, which is why callers run Maskeleeren
                ' first.
                If IsDBNull(reader.Item("spalte1")) = False Then txtspalte1.Text = RTrim((reader.Item("spalte1")))
                If IsDBNull(reader.Item("spalte2")) = False Then txtspalte2.Text = RTrim((reader.Item("spalte2")))
                If IsDBNull(reader.Item("spalte4")) = False Then txtspalte4.Text = RTrim((reader.Item("spalte4")))
                If IsDBNull(reader.Item("spalte6")) = False Then txtspalte6.Text = RTrim((reader.Item("spalte6")))
                If IsDBNull(reader.Item("spalte7")) = False Then txtspalte7.Text = RTrim((reader.Item("spalte7")))
                If IsDBNull(reader.Item("spalte9")) = False Then txtspalte9.Text = RTrim((reader.Item("spalte9")))
                ' "J" checks the box, any other non-null value unchecks it, and NULL leaves it as
                ' it was.
                If IsDBNull(reader.Item("spalte10")) = False Then
                    If RTrim((reader.Item("spalte10"))) = "J" Then
                        txtspalte10.Checked = True
                    Else
                        txtspalte10.Checked = False
                    End If
                End If
                If IsDBNull(reader.Item("spalte11")) = False Then
                    If RTrim((reader.Item("spalte11"))) = "J" Then
                        txtspalte11.Checked = True
                    Else
                        txtspalte11.Checked = False
                    End If
                End If
            End While

            reader.Close()
        Catch ex As Exception

        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
        ' The "id - spalte1" text shown here is what Logfile later stores as barbid.
        lblInfo.Text = txtID.Text & " - " & txtspalte1.Text
    End Sub
    ''' <summary>
    ''' Moves the selection one row down through column 1. With 5 rows and the current index 4, the
    ''' next index 5 exceeds 4, so the selection stays on the last row. Errors such as no current
    ''' row are ignored.
    ''' </summary>
    Public Sub Vorwaerts()
        Dim xAnzahlS As Integer
        Dim xLetery As Integer
        xAnzahlS = DGVForm1.Rows.Count
        Try
            xLetery = DGVForm1.CurrentRow.Index
            DGVForm1.CurrentCell.Selected = False
            DGVForm1.CurrentCell = DGVForm1(1, xLetery)
            DGVForm1.CurrentCell.Selected = True
            xLetery = xLetery + 1
            If xLetery > xAnzahlS - 1 Then
            Else
                DGVForm1.CurrentCell.Selected = False
                DGVForm1.CurrentCell = DGVForm1(1, xLetery)
                DGVForm1.CurrentCell.Selected = True
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Mirror of Vorwaerts: at index 0 the target becomes -1, so the selection stays on the first
    ''' row.
    ''' </summary>
    Public Sub Rueckwaerts()
        Dim xAnzahlS As Integer
        Dim xLetery As Integer
        xAnzahlS = DGVForm1.Rows.Count
        Try
            xLetery = DGVForm1.CurrentRow.Index
            DGVForm1.CurrentCell.Selected = False
            DGVForm1.CurrentCell = DGVForm1(1, xLetery)
            DGVForm1.CurrentCell.Selected = True
            xLetery = xLetery - 1
            If xLetery < 0 Then
            Else

                DGVForm1.CurrentCell.Selected = False
                DGVForm1.CurrentCell = DGVForm1(1, xLetery)
                DGVForm1.CurrentCell.Selected = True
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reloads every group 2 row ordered by spalte6; the combo shows spalte1 and ID1s holds the
    ''' matching id at the same index.
    ''' </summary>
    Public Sub ComboBox4Laden()
        ComboBox4.Items.Clear()
        ID1s.Clear()
        Try

            con.Open()
            cmd.CommandText = "select * from tblwertemengen where spalte5 = '2' order by spalte6 ASC"
            reader = cmd.ExecuteReader
            While reader.Read()
                ComboBox4.Items.Add(reader.Item("spalte1"))
                ID1s.Add(reader.Item("id"))
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Copies spalte2, spalte6, spalte7 and spalte9 from the row whose id is in txtid_1 into the
    ''' form, leaving the other fields as they are.
    ''' </summary>
    Public Sub DatenlesenFelder()

        Try
            con.Open()
            cmd.CommandText = "select * from tblwertemengen where ID = @id"
            IdParameterSetzen(txtid_1.Text)
            reader = cmd.ExecuteReader
            While reader.Read()

                If IsDBNull(reader.Item("spalte2")) = False Then txtspalte2.Text = RTrim((reader.Item("spalte2")))
                If IsDBNull(reader.Item("spalte6")) = False Then txtspalte6.Text = RTrim((reader.Item("spalte6")))
                If IsDBNull(reader.Item("spalte7")) = False Then txtspalte7.Text = RTrim((reader.Item("spalte7")))
                If IsDBNull(reader.Item("spalte9")) = False Then txtspalte9.Text = RTrim((reader.Item("spalte9")))


            End While
            reader.Close()
        Catch ex As Exception

        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Asks for confirmation only in edit or new mode. When closing goes ahead, xMid is reset so
    ''' the next opening lists every row again.
    ''' </summary>
    Private Sub frmwertemenge_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If txtModus.Text = "N" Or txtModus.Text = "B" Then
            If MessageBox.Show(xMaskenName + " Maske schließen?", xProduktName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then e.Cancel = True
        End If
        If Not e.Cancel Then
            xMid = 0
            xMaskenName = ""
        End If
    End Sub
    Private Sub frmwertemenge_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The group arrives through the shared xfeldeigenschaftengruppe and is then zeroed, so
        ' each value is consumed by one opening.
        feldeigenschaftengruppe.Text = xfeldeigenschaftengruppe
        xfeldeigenschaftengruppe = 0
        ysuchen.Text = vbNullString
        ProviderStandardFB()
        Maskeleeren()
        ' Rights must exist before the error check, the login check and RechteSetzen that follow.
        Berechtigung()
        If xfehler = "J" Then
            xfehler = "N"
            Me.Visible = False
            Me.Close()
            Exit Sub
        End If
        Anmeldungok()
        RechteSetzen()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' The form stays hidden under a wait cursor while it is built, and is shown maximized at
        ' the end.
        Me.Visible = False
        Me.Text = xMaskenName + xanzeigen
        Maskenaufbau()
        ' With no rights, loading and formatting of data is skipped and only colours and layout
        ' are applied.
        If txtmrechte.Text = "" Then GoTo erweiterung
        txtModus.Text = "Z"
        TabPage1.BackColor = Color.Transparent
        TabPage2.BackColor = Color.Transparent
        Me.Location = (New Point(0, 50))
        Funktionen()
        Datenbanksehen()
        Dimension()
        FelderLesen()
        Labeltext()
        FelderFarbeDefault()
        DGVFormat()
erweiterung:
        lblInfo.Text = ""
        Me.BackColor = xTabPageColor
        TabPage1.BackColor = xTabPageColor
        TabPage2.BackColor = xTabPageColor

        DGVForm1.EnableHeadersVisualStyles = False
        DGVForm1.ColumnHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVForm1.RowHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVForm1.RowsDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        For Each tbpg As TabPage In TabControl1.Controls.OfType(Of TabPage)()
            tbpg.AutoScroll = True
        Next
        Me.WindowState = FormWindowState.Maximized
        TabControl1.SelectTab(0)
        Me.Visible = True
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    Private Sub cmdschließen_Click(sender As Object, e As EventArgs) Handles cmdschließen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enters new mode; because txtModus is "N" before FelderSchreiben, its selected-record check
    ''' passes.
    ''' </summary>
    Private Sub cmdNeu_Click(sender As Object, e As EventArgs) Handles cmdneu.Click
        Maskeleeren()
        cmdändern.Enabled = False
        cmdspeichern.Enabled = True
        cmdneu.Enabled = False
        cmdlöschen.Enabled = False
        txtModus.Text = "N"
        FelderFarbeBearbeiten()
        FelderSchreiben()
        ' Group 2 gets the next free spalte9 number from 1001 on and refuses a new entry once 1099
        ' is used.
        If feldeigenschaftengruppe.Text = 1 Then
        Else
            letzteIDermittelnSpalte1000()
            If xnewid > 1099 Then
                MsgBox("Nur 99 Feldeinträge erlaubt.", MsgBoxStyle.Information, "Information")
                Maskeleeren()
                Exit Sub
            Else
                txtspalte9.Text = xnewid
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saving always goes through validation, which then inserts or updates according to txtModus.
    ''' </summary>
    Private Sub cmdSpeichern_Click(sender As Object, e As EventArgs) Handles cmdspeichern.Click
        PflichtfelderPrüfen()
    End Sub

    ''' <summary>
    ''' Returns to view mode for the grid's current row, logs the view, and switches to the detail
    ''' tab.
    ''' </summary>
    Private Sub cmdzeigen_Click(sender As Object, e As EventArgs) Handles cmdzeigen.Click
        Maskeleeren()
        FelderLesen()
        FelderFarbeDefault()
        Berechtigung()
        RechteSetzen()
        Datenlesen()
        txtModus.Text = "Z"
        Me.Text = xMaskenName + xanzeigen
        Logfile()
        TabControl1.SelectTab(1)
    End Sub

    Private Sub cmdändern_Click(sender As Object, e As EventArgs) Handles cmdändern.Click
        txtModus.Text = "B"
        FelderSchreiben()

        TabControl1.SelectTab(1)
    End Sub

    ''' <summary>
    ''' Keeps the shown field values but clears txtID, so the save in mode N inserts them under a
    ''' new id; spalte9 is copied unchanged.
    ''' </summary>
    Private Sub cmdkopieren_Click(sender As Object, e As EventArgs) Handles cmdkopieren.Click
        If txtID.Text = "" Then
            MsgBox("Kein Datensatz zum kopieren eingetragen.",
       MsgBoxStyle.Information, "Information")

            Exit Sub
        End If
        txtID.Text = ""
        cmdändern.Enabled = False
        cmdspeichern.Enabled = True
        cmdneu.Enabled = False
        cmdlöschen.Enabled = False
        txtModus.Text = "N"
        FelderFarbeBearbeiten()
        FelderSchreiben()
        TabControl1.SelectTab(1)
    End Sub

    Private Sub cmdlöschen_Click(sender As Object, e As EventArgs) Handles cmdlöschen.Click
        Löschen()
    End Sub

    ''' <summary>
    ''' Each click re-checks the login, which can end the application, and reloads the detail fields
    ''' for the clicked row.
    ''' </summary>
    Private Sub DGVForm1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVForm1.CellClick
        If DGVForm1.Rows.Count = 0 Then Exit Sub
        Berechtigung()
        Anmeldungok()
        FelderLesen()
        FelderFarbeDefault()
        If txtmrechte.Text = "" Then Exit Sub
        RechteSetzen()

        Maskeleeren()
        Datenlesen()
        txtModus.Text = "Z"
        Logfile()
    End Sub

    ''' <summary>
    ''' Fills spalte2 from the combo, since the text box itself stays read-only while editing.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        txtspalte2.Text = ComboBox1.Text
    End Sub
    ''' <summary>
    ''' Moves to the previous row, then reloads it in view mode and logs the view, in the same order
    ''' as Vorwaerts' handler.
    ''' </summary>
    Private Sub btnrueckwaerts_Click(sender As Object, e As EventArgs) Handles btnrueckwaerts.Click

        If DGVForm1.Rows.Count = 0 Then Exit Sub
        Rueckwaerts()
        FelderLesen()
        FelderFarbeDefault()
        Maskeleeren()
        Berechtigung()
        RechteSetzen()
        txtModus.Text = "Z"
        Datenlesen()
        Logfile()

    End Sub

    Private Sub btnvorwaerts_Click(sender As Object, e As EventArgs) Handles btnvorwaerts.Click

        If DGVForm1.Rows.Count = 0 Then Exit Sub
        Vorwaerts()
        FelderLesen()
        FelderFarbeDefault()
        Maskeleeren()
        Berechtigung()
        RechteSetzen()
        txtModus.Text = "Z"
        Datenlesen()
        Logfile()
    End Sub

    ''' <summary>
    ''' Each keystroke re-runs the database query with the new search text.
    ''' </summary>
    Private Sub ysuchen_TextChanged(sender As Object, e As EventArgs) Handles ysuchen.TextChanged
        Datenbanksehen()
    End Sub

    ''' <summary>
    ''' Accepts only numbers and rewrites them with no decimals: "0042" becomes "42", and fractional
    ''' input is rounded to a whole number. Non-numeric input is cleared and focus returns to the
    ''' field.
    ''' </summary>
    Private Sub txtspalte7_Validated(sender As Object, e As EventArgs) Handles txtspalte7.Validated
        If txtspalte7.Text = vbNullString Then Exit Sub
        If IsNumeric(txtspalte7.Text) Then
            txtspalte7.Text = Format(CDec(txtspalte7.Text), "##########0")
        Else
            txtspalte7.Text = vbNullString
            txtspalte7.Focus()
            MsgBox("Nur numerische Werte erlaubt.", MsgBoxStyle.Information, xProduktName)
        End If
    End Sub

    ''' <summary>
    ''' The list is reloaded on every focus, so it reflects rows saved meanwhile.
    ''' </summary>
    Private Sub ComboBox4_GotFocus(sender As Object, e As EventArgs) Handles ComboBox4.GotFocus
        ComboBox4Laden()
    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox4.SelectedIndexChanged
        ' An empty text, for example after Maskeleeren clears the combo, returns before ID1s is
        ' indexed.
        If ComboBox4.Text = vbNullString Then Exit Sub
        txtid_1.Text = ID1s(ComboBox4.SelectedIndex)

        DatenlesenFelder()
    End Sub

End Class
