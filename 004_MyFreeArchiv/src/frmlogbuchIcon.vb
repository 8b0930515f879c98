''' <summary>
''' Shows the log table (tbllog) in a grid that the user can filter and step through, with actions
''' enabled by a rights string. On load, Berechtigung reads the rights and sets the German mask
''' labels, Anmeldungok checks for an active login, and RechteSetzen turns the rights into enabled
''' buttons. The form is then styled and maximized, and the saved splitter positions are restored.
''' Each change in a search box runs Datenbanksehen, which rebuilds the SQL, refills the shared data
''' set and reformats the grid headers. Splitter positions are written to the registry on closing
''' and read back on the next load.
''' </summary>
Public Class frmlogbuchIcon

#Region "Deklarationen"
    Dim xBerechtigung As String
    Dim xMaskenName As String
    Dim xanzeigen As String
    Dim xlöschen As String
    Dim xändern As String
    Dim xneu As String
    Dim xnumb As Integer
    ''' <summary>
    ''' The most recent query text built by Datenbanksehen.
    ''' </summary>
    Dim xcomtext As String
    Dim xCmdCommandText As String = Nothing
#End Region


#Region "Prozeduren"

    ''' <summary>
    ''' Gives xnewidlog the highest tbllog id plus one. On an empty table MAX returns DBNull, whose
    ''' text is empty, so the result is 0 + 1 = 1; with a highest id of 41 it is 42.
    ''' </summary>
    Sub letzteIDermittelnLogbuch()
        Try
            conlidlog.Open()
            cmdlidlog.CommandText = "SELECT MAX(id) FROM tbllog "
            If Len(cmdlidlog.ExecuteScalar.ToString) > 0 Then
                xnewidlog = cmdlidlog.ExecuteScalar
            Else
                xnewidlog = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conlidlog.Close()
        End Try
        ' This runs after the Finally, so after a failed query the previous xnewidlog is still
        ' incremented.
        xnewidlog = xnewidlog + 1
    End Sub
    ''' <summary>
    ''' Does the same as letzteIDermittelnLogbuch, but through conlid/cmdlid into xnewid.
    ''' </summary>
    Sub letzteIDermitteln()
        Try
            conlid.Open()
            cmdlid.CommandText = "SELECT MAX(id) FROM tbllog "
            If Len(cmdlid.ExecuteScalar.ToString) = 0 Then
                xnewid = 0
            Else
                xnewid = cmdlid.ExecuteScalar
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conlid.Close()
        End Try
        xnewid = xnewid + 1
    End Sub

    ''' <summary>
    ''' Loads the user's rights string into txtmrechte and sets the mask title parts for German,
    ''' which Anmeldungok and Me.Text depend on, so it must run before them. If several joined rows
    ''' come back, the last non-null rechte6 value is kept.
    ''' </summary>
    Sub Berechtigung()
        Try
            con.Open()
            cmd.CommandText = "select * from tblpasswortstammsatz, tblrechte where tblpasswortstammsatz.ID = " & xpwid & " and tblpasswortstammsatz.tblrechtev = tblrechte.id"
            reader = cmd.ExecuteReader
            While reader.Read
                If IsDBNull(reader("rechte6")) = False Then
                    txtmrechte.Text = RTrim(reader("rechte6"))
                End If
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
        ' The value read above is replaced with "JNNNN", so RechteSetzen enables only cmdzeigen,
        ' whatever the database holds.
        txtmrechte.Text = "JNNNN"
        If txtmrechte.Text = "" Then
            MsgBox("Sie haben keine Benutzerrechte", MsgBoxStyle.Information, "Information")
            ' Load checks xFehler after this call, closes the form and resets the flag to "N".
            xFehler = "J"
        End If

        ' The labels are only set for language "D". For any other language they stay empty and the
        ' title is built from empty strings.
        If xSprache = "D" Then
            xMaskenName = "Logbuch"
            xanzeigen = " - anzeigen"
            xändern = " - ändern"
            xlöschen = " - löschen"
            xneu = " - neu"
        End If
    End Sub

    ''' <summary>
    ''' Skips the check once xAnmeldungOK is "J". Otherwise it counts tblanmeldung rows for the
    ''' current user id, and with zero rows it shows a message and ends the whole application with
    ''' End, not just this form.
    ''' </summary>
    Sub Anmeldungok()
        If xAnmeldungOK = "J" Then
            Exit Sub
        End If

        Try
            con.Open()
            cmd.CommandText = "select count(*) from tblanmeldung where benutzerid = " & "'" & xpwid & "'"
            Dim rowCount As Integer = cmd.ExecuteScalar()
            If rowCount = 0 Then
                MsgBox("Keine aktive Anmeldung vorhanden. " & xProduktName & " mit " & xMaskenName & " wird geschlossen.", MsgBoxStyle.Information, "Information")
                End
            End If
            reader.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Disables every action, then enables each one whose position in the five-character rights
    ''' string is "J". Position 1 is view, 2 is change, 3 is new plus copy and 4 is delete. Save
    ''' stays disabled. For example, "JNJNN" enables cmdzeigen, cmdneu and cmdkopieren, and a string
    ''' that is not five characters long matches no pattern.
    ''' </summary>
    Public Sub RechteSetzen()
        cmdzeigen.Enabled = False
        cmdändern.Enabled = False
        cmdneu.Enabled = False
        cmdlöschen.Enabled = False
        cmdspeichern.Enabled = False
        cmdkopieren.Enabled = False

        If txtmrechte.Text Like "J????" Then
            cmdzeigen.Enabled = True
        End If
        If txtmrechte.Text Like "?J???" Then
            cmdändern.Enabled = True
        End If
        If txtmrechte.Text Like "??J??" Then
            cmdneu.Enabled = True
            cmdkopieren.Enabled = True
        End If
        If txtmrechte.Text Like "???J?" Then
            cmdlöschen.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Requeries tbllog with one LIKE filter per non-empty search box, and Text = Nothing is also
    ''' true for an empty string. No wildcards are added, so the user types them. Doubling single
    ''' quotes keeps the literal closed: o'neil becomes 'O''NEIL'. The date filter is compared
    ''' without upper-casing.
    ''' </summary>
    Sub Datenbanksehen()
        Try
            con.Open()
            ' The data set is cleared before Fill so rows from the previous search do not
            ' accumulate.
            ds.Clear()
            xcomtext = "select id,benutzerid,benutzer,barbid,funktion,datum  from tbllog where id > 0"
            If txtsbenutzer.Text = Nothing Then
            Else
                xcomtext &= " and UPPER(benutzer) like " & "'" & txtsbenutzer.Text.ToUpper.Replace("'", "''") & "'"
            End If
            If txtsdatensatz.Text = Nothing Then
            Else
                xcomtext = xcomtext & " and UPPER(barbid) like " & "'" & txtsdatensatz.Text.ToUpper.Replace("'", "''") & "'"
            End If
            If txtsfunktion.Text = Nothing Then
            Else
                xcomtext &= " and UPPER(funktion) like " & "'" & txtsfunktion.Text.ToUpper.Replace("'", "''") & "'"
            End If
            If txtsdatum.Text = Nothing Then
            Else
                xcomtext &= " and datum like " & "'" & txtsdatum.Text.Replace("'", "''") & "'"
            End If
            xcomtext &= " order by id"
            cmd.CommandText = xcomtext
            da.SelectCommand = cmd
            da.Fill(ds, "tbllog")
            DGVForm1.DataSource = ds
            DGVForm1.DataMember = "tbllog"
        Catch ex As Exception
            ' Any failure shows only a generic message, and the grid keeps whatever the cleared
            ' data set holds.
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, "Fehler")
        Finally
            con.Close()
        End Try
        lblInfo.Text = ""
        ' Anzahl Datensätze ausgeben
        txtdatensätze.Text = DGVForm1.Rows.Count
        ' DGVFormat runs after every refill because the columns are regenerated from the data set.
        DGVFormat()
    End Sub

    ''' <summary>
    ''' In display mode "Z", save is disabled.
    ''' </summary>
    Sub Funktionen()
        Select Case txtModus.Text
            Case "Z"
                cmdspeichern.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Headers are set by position, matching the six columns selected in Datenbanksehen. With fewer
    ''' columns, for example before any query, the index exception is swallowed.
    ''' </summary>
    Sub DGVFormat()
        Try
            DGVForm1.Columns(0).HeaderText = "Nummer"
            DGVForm1.Columns(1).HeaderText = "B-ID"
            DGVForm1.Columns(2).HeaderText = "Benutzer"
            DGVForm1.Columns(3).HeaderText = "Datensatz"
            DGVForm1.Columns(4).HeaderText = "Funktion"
            DGVForm1.Columns(5).HeaderText = "Datum"

        Catch ex As Exception

        End Try
        TabControl1.Font = xTextFont
    End Sub
    Sub Labeltext()
        ' Status bar texts come from shared globals, and label 2 ends with today's date.
        ToolStripStatusLabel1.Text = "Angemeldet : " & xbenutzer & "     |"
        ToolStripStatusLabel2.Text = xToolStripStatusLabel2Text & xversion & "    |     " & System.DateTime.Today
        ToolStripStatusLabel3.Text = xToolStripStatusLabel3Text
    End Sub
    ''' <summary>
    ''' Puts the form into read-only display. It applies the shared font and colors, makes TabPage2
    ''' text boxes read-only, and disables check boxes and combo boxes in both areas.
    ''' </summary>
    Public Sub FelderLesen()
        ' Textbox 
        Dim textB As TextBox
        Me.Text = xMaskenName & xanzeigen
        For Each textB In Me.SplitContainer2.Panel1.Controls.OfType(Of TextBox)()
            textB.Font = xTextFont
            textB.ForeColor = xTextForeColor
        Next
        ' Rich Text Box 
        Dim rc As RichTextBox
        For Each rc In Me.SplitContainer2.Panel1.Controls.OfType(Of RichTextBox)()
            rc.Font = xTextFont
            rc.ForeColor = xTextForeColor
        Next
        'Labels 
        Dim lbl As Label
        For Each lbl In Me.SplitContainer2.Panel1.Controls.OfType(Of Label)()
            lbl.Font = xTextFont
        Next
        ' CheckBox
        Dim chckb As CheckBox
        For Each chckb In Me.SplitContainer2.Panel1.Controls.OfType(Of CheckBox)()
            chckb.Enabled = False
        Next
        ' ComboBox 
        Dim combb As ComboBox
        For Each combb In Me.SplitContainer2.Panel1.Controls.OfType(Of ComboBox)()
            combb.Enabled = False
        Next

        '--------------------Blatt2 -----------------

        ' TextBoxen  
        For Each textB In Me.TabPage2.Controls.OfType(Of TextBox)()
            textB.ReadOnly = True
        Next
        For Each textB In Me.TabPage2.Controls.OfType(Of TextBox)()
            textB.Font = xTextFont
            textB.ForeColor = xTextForeColor
        Next
        ' Rich Text Box 
        For Each rc In Me.TabPage2.Controls.OfType(Of RichTextBox)()
            rc.Font = xTextFont
            rc.ForeColor = xTextForeColor
        Next
        'Labels
        For Each lbl In Me.TabPage2.Controls.OfType(Of Label)()
            lbl.Font = xTextFont
        Next
        ' CheckBox
        For Each chckb In Me.TabPage2.Controls.OfType(Of CheckBox)()
            chckb.Enabled = False
        Next
        ' ComboBox 
        For Each combb In Me.TabPage2.Controls.OfType(Of ComboBox)()
            combb.Enabled = False
        Next
        DGVForm1.DefaultCellStyle.Font = xTextFont
        DGVForm1.ColumnHeadersDefaultCellStyle.Font = xTextFont
        TabControl1.Font = xTextFont
    End Sub
    Public Sub FelderFarbeDefault()
        ' Panel1 fields get the editing color, while fields on both tab pages get the default
        ' color.
        For Each tBox As Control In SplitContainer2.Panel1.Controls
            If TypeOf tBox Is TextBox Then
                tBox.BackColor = xFelderFarbeBearbeiten
            End If
            If TypeOf tBox Is RichTextBox Then
                tBox.BackColor = xFelderFarbeBearbeiten
            End If
            If TypeOf tBox Is CheckBox Then
                tBox.BackColor = xFelderFarbeBearbeiten
            End If
            If TypeOf tBox Is ComboBox Then
                tBox.BackColor = xFelderFarbeBearbeiten
            End If
            ' This runs on every pass, so txtdatensätze ends up with the default color even if it
            ' is a TextBox in Panel1.
            txtdatensätze.BackColor = xFelderFarbeDefaultColor
        Next

        For Each tBox As Control In TabPage1.Controls
            If TypeOf tBox Is TextBox Then
                tBox.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf tBox Is RichTextBox Then
                tBox.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf tBox Is CheckBox Then
                tBox.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf tBox Is ComboBox Then
                tBox.BackColor = xFelderFarbeDefaultColor
            End If
        Next

        For Each tBox As Control In TabPage2.Controls
            If TypeOf tBox Is TextBox Then
                tBox.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf tBox Is RichTextBox Then
                tBox.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf tBox Is CheckBox Then
                tBox.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf tBox Is ComboBox Then
                tBox.BackColor = xFelderFarbeDefaultColor
            End If
        Next
        StatusStrip1.BackColor = xStatusStrip1BackColor
        ToolStripStatusLabel1.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel2.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel3.ForeColor = xToolStripStatusLabelForeColor
    End Sub
    ''' <summary>
    ''' Reselects column 1 of the current row, then moves one row down if there is one. With 5 rows
    ''' and the current index 4, n becomes 5, which is over 4, so the selection stays. A current row
    ''' is required, which the click handler ensures by rejecting an empty grid.
    ''' </summary>
    Sub Vorwaerts()
        Dim z As Integer
        z = DGVForm1.Rows.Count
        Dim n As Integer
        n = DGVForm1.CurrentRow().Index
        DGVForm1.CurrentCell.Selected = False
        DGVForm1.CurrentCell = DGVForm1.Item(1, n)
        DGVForm1.CurrentCell.Selected = True
        n = n + 1
        If n <= z - 1 Then
            DGVForm1.CurrentCell.Selected = False
            DGVForm1.CurrentCell = DGVForm1.Item(1, n)
            DGVForm1.CurrentCell.Selected = True
        End If
    End Sub
    ''' <summary>
    ''' The mirror of Vorwaerts: it stops at index 0 instead of the last row.
    ''' </summary>
    Sub Rueckwaerts()
        Dim z As Integer
        ' Anzahl Zeilen 
        z = DGVForm1.Rows.Count
        Dim n As Integer
        ' Position/ID entspricht der aktuellen Zeile 
        n = DGVForm1.CurrentRow().Index
        DGVForm1.CurrentCell.Selected = False
        DGVForm1.CurrentCell = DGVForm1.Item(1, n)
        DGVForm1.CurrentCell.Selected = True
        n = n - 1
        If n >= 0 Then
            DGVForm1.CurrentCell.Selected = False
            DGVForm1.CurrentCell = DGVForm1.Item(1, n)
            DGVForm1.CurrentCell.Selected = True
        End If
    End Sub

    ''' <summary>
    ''' It is called after the window is maximized, so the saved distances apply to the maximized
    ''' layout.
    ''' </summary>
    Public Sub SplitterDistanceVariabel()
        Dim xSplitterDistance As String
        ' The value is stored as three splitter distances joined by "|", for example
        ' "51|107|580|", and indexes 0, 1 and 2 belong to SplitContainer1, 2 and 3. A value not
        ' written yet (first start, or never closed maximized) keeps the designer distances.
        xSplitterDistance = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\Form", "frmlogbuchicon111", Nothing)
        ' Without the first value, the shared frmgenerell13 value is not applied either.
        If xSplitterDistance Is Nothing Then Exit Sub
        mysplitterdistance = Split(xSplitterDistance, "|")
        ' The text parts are converted to Integer implicitly, so a non-numeric part throws here.
        SplitContainer1.SplitterDistance = mysplitterdistance(0)
        SplitContainer2.SplitterDistance = mysplitterdistance(1)
        SplitContainer3.SplitterDistance = mysplitterdistance(2)

        ' A second, shared entry then overrides containers 1 and 3. Its middle part is the
        ' placeholder "0" and is not applied.
        xSplitterDistance = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\Form", "frmgenerell13", Nothing)
        If xSplitterDistance Is Nothing Then Exit Sub
        mysplitterdistance = Split(xSplitterDistance, "|")
        SplitContainer1.SplitterDistance = mysplitterdistance(0)
        SplitContainer3.SplitterDistance = mysplitterdistance(2)
    End Sub
    ''' <summary>
    ''' Each value ends with "|", so Split yields a fourth, empty element, which is never read.
    ''' </summary>
    Public Sub SplitterDistanceSave()
        Dim xSplitterDistance As String

        xSplitterDistance = SplitContainer1.SplitterDistance.ToString & "|"
        xSplitterDistance = xSplitterDistance & SplitContainer2.SplitterDistance.ToString & "|"
        xSplitterDistance = xSplitterDistance & SplitContainer3.SplitterDistance.ToString & "|"

        Dim key As Microsoft.Win32.RegistryKey
        ' CreateSubKey opens the key if it already exists and creates it otherwise.
        key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\MyFreeArchiv\Form")
        key.SetValue("frmlogbuchicon111", xSplitterDistance)

        xSplitterDistance = SplitContainer1.SplitterDistance.ToString & "|"
        xSplitterDistance = xSplitterDistance & "0|"
        xSplitterDistance = xSplitterDistance & SplitContainer3.SplitterDistance.ToString & "|"

        ' The shared entry is only written from a maximized window, matching the maximized state
        ' that load restores into.
        If Me.WindowState = FormWindowState.Maximized Then
            key.SetValue("frmgenerell13", xSplitterDistance)
        End If
        key.Close()
    End Sub

#End Region

#Region "FORMEVENTS"

    Private Sub frmlogbuchIcon_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SplitterDistanceSave()
    End Sub
    ''' <summary>
    ''' The form stays hidden while it is configured and becomes visible only once rights, styles
    ''' and colors are applied.
    ''' </summary>
    Private Sub frmlogbuch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ProviderStandardFB()

        Berechtigung()
        If xFehler = "J" Then
            xFehler = "N"
            Me.Visible = False
            Me.Close()
        Else
            Anmeldungok()
            RechteSetzen()
            Cursor.Current = Cursors.WaitCursor

            Me.Visible = False
            Me.Text = xMaskenName & xanzeigen
            If txtmrechte.Text <> "" Then
                Funktionen()
                Labeltext()
                FelderLesen()
                txtModus.Text = "Z"
                Location = New Point(0, 50)
                ' TabPage2 is taken out of the tab control, so its fields are not shown as a tab.
                TabControl1.TabPages.Remove(TabPage2)
                txtdatensätze.Text = "0"
            End If
            lblInfo.Text = Nothing
            FelderFarbeDefault()
            Me.BackColor = xTabPageColor
            TabPage1.BackColor = xTabPageColor
            TabPage2.BackColor = xTabPageColor

            ' Kopfzeile der Tabelle DGVForm1
            DGVForm1.EnableHeadersVisualStyles = False
            DGVForm1.ColumnHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
            ' Freie Zeilen der Tabelle 
            DGVForm1.RowHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
            DGVForm1.RowsDefaultCellStyle.BackColor = xFelderTabelleDefaultColor


            Me.Visible = True
            ' Maximizing comes before restoring the splitters, so the restored distances fit the
            ' maximized size.
            WindowState = FormWindowState.Maximized
            Call SplitterDistanceVariabel()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub DGVForm1_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVForm1.Sorted
        DGVFormat()
    End Sub

    ''' <summary>
    ''' Trims displayed values, for example padding from fixed-width columns. A Nothing value throws
    ''' on ToString and is left unchanged.
    ''' </summary>
    Private Sub DGVForm1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGVForm1.CellFormatting
        Try
            e.Value = e.Value.ToString.Trim
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Every keystroke in a search box reruns the full database query.
    ''' </summary>
    Private Sub txtsdatensatz_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsdatensatz.TextChanged
        Datenbanksehen()
    End Sub

    Private Sub txtsbenutzer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsbenutzer.TextChanged
        Datenbanksehen()
    End Sub

    Private Sub txtsfunktion_TextChanged(sender As Object, e As EventArgs) Handles txtsfunktion.TextChanged
        Datenbanksehen()
    End Sub

    Private Sub txtsdatum_TextChanged(sender As Object, e As EventArgs) Handles txtsdatum.TextChanged
        Datenbanksehen()
    End Sub

    Private Sub btnrueckwaerts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrueckwaerts.Click
        ' Stepping needs a current row, so an empty grid ends here.
        If DGVForm1.Rows.Count = 0 Then Exit Sub
        Rueckwaerts()
        FelderLesen()
        txtModus.Text = "Z"
        ' Rights are read from the database again after each step, and the buttons are reset.
        Berechtigung()
        RechteSetzen()
    End Sub

    Private Sub btnvorwaerts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnvorwaerts.Click
        If DGVForm1.Rows.Count = 0 Then Exit Sub
        Vorwaerts()
        FelderLesen()
        txtModus.Text = "Z"
        Berechtigung()
        RechteSetzen()
    End Sub

    Private Sub cmdzeigen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdzeigen.Click
        Try
            ' If the control has no tab at index 1, the out-of-range exception is caught and the
            ' click does nothing.
            TabControl1.SelectTab(1)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' A second handler for the same Load event: it makes every tab page scroll when its content
    ''' overflows.
    ''' </summary>
    Private Sub frmlogbuchIcon_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For Each tp As TabPage In TabControl1.Controls.OfType(Of TabPage)()
            tp.AutoScroll = True
        Next
    End Sub

    Private Sub cmdschließen_Click(sender As Object, e As EventArgs) Handles cmdschließen.Click
        Me.Close()
    End Sub

#End Region
#Region "refresh DGV Form1"
    Private Sub btnrefresh_Click(sender As Object, e As EventArgs) Handles btnrefresh.Click
        ' An empty user filter becomes "%", which matches every user. This also fires the
        ' TextChanged query once before the explicit call below.
        If txtsbenutzer.Text = Nothing Then
            txtsbenutzer.Text = "%"
        End If
        ds.Clear()
        Datenbanksehen()
    End Sub
#End Region

    ''' <summary>
    ''' Rows affected by the latest delete in Button1_Click. The second statement overwrites the
    ''' first.
    ''' </summary>
    Dim anzahl As Integer
    ''' <summary>
    ''' Deletes the log rows of two fixed user names. Each delete has its own Try, so the second
    ''' still runs if the first fails, and errors are silently ignored.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            con.Open()
            cmd.CommandText = " delete from tbllog " & " where benutzer = " & "'" & "Administrator" & "' "
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception

        End Try
        con.Close()
        Try
            con.Open()
            cmd.CommandText = " delete from tbllog " & " where benutzer = " & "'" & "devuser" & "' "
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception

        End Try
        con.Close()
        Cursor.Current = Cursors.Default
    End Sub
End Class
