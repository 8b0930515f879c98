' Windows Forms screen that lists the rows of the Firebird table tblanmeldung in a grid, shows one
' row's fields in text boxes and deletes a row after confirmation, writing a matching entry into
' tbllog. Every database method opens the shared con and cmd (or conlid/conlidlog with their
' commands) itself and closes them in Finally, so these methods run one after another and never
' overlap. A five-character rights string in txtmrechte, set by Berechtigung, decides through
' RechteSetzen which buttons are usable. Splitter positions are written to the current user's
' registry on closing and read back after the form is maximized.
Imports FirebirdSql.Data.FirebirdClient
Imports MyFreeArchivDLL.ModuleCode
Imports System.Management
Public Class frmuserIcon
    Dim xBerechtigung As String
    Dim xMaskenName As String
    Dim xanzeigen As String
    Dim xlöschen As String
    Dim xändern As String
    Dim xneu As String
    Dim xnumb As Integer
    ''' <summary>
    ''' Computes the next log id as MAX(id)+1 into xnewidlog, e.g. a highest id of 41 gives 42. On
    ''' an empty table MAX returns DBNull, whose ToString is empty, so the id becomes 0+1 = 1. The
    ''' increment runs after the Finally, so after an exception the previous xnewidlog value is
    ''' still raised by one.
    ''' </summary>
    Public Sub letzteIDermittelnLogbuch()
        Try
            conlidlog.Open()
            cmdlidlog.CommandText = "SELECT MAX(id) FROM tbllog "
            If Len(cmdlidlog.ExecuteScalar.ToString) > 0 Then
                Dim egal As Integer = cmdlidlog.ExecuteScalar
                xnewidlog = egal
            Else
                xnewidlog = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conlidlog.Close()
        End Try
        xnewidlog = xnewidlog + 1
    End Sub
    ''' <summary>
    ''' Same MAX(id)+1 scheme as the log version, but for tblanmeldung and into xnewid; the
    ''' empty-string branch is checked first here.
    ''' </summary>
    Sub letzteIDermitteln()
        Try
            conlid.Open()
            cmdlid.CommandText = "SELECT MAX(id) FROM tblanmeldung "
            If Len(cmdlid.ExecuteScalar.ToString) = 0 Then
                xnewid = 0
            Else
                Dim egal As Integer = cmdlid.ExecuteScalar
                xnewid = egal
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conlid.Close()
        End Try
        xnewid = xnewid + 1
    End Sub
    ''' <summary>
    ''' Reads lblInfo before the id lookup and inserts one row into tbllog. The function column
    ''' receives the form caption, so the caller sets Me.Text to the action (for example
    ''' "User-Anmeldung - löschen") before calling. The date is stored as text via CStr, so its
    ''' format follows the current culture.
    ''' </summary>
    Sub Logfile()
        Dim bezeichnungtext As String
        bezeichnungtext = lblInfo.Text
        ' Must run before con is opened: it uses its own connection conlidlog and leaves xnewidlog
        ' ready for the @id parameter.
        letzteIDermittelnLogbuch()
        Try
            con.Open()
            cmd.CommandText = "insert into tbllog(id,benutzerid, benutzer, datum, funktion, barbid, seriennummer)values (@id, @benutzerid, @benutzer, @datum, @funktion, @barbid, @seriennummer)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@id", xnewidlog)
            cmd.Parameters.AddWithValue("@benutzerid", xpwid)
            cmd.Parameters.AddWithValue("@benutzer", xbenutzer)
            cmd.Parameters.AddWithValue("@datum", CStr(Date.Now))
            cmd.Parameters.AddWithValue("@funktion", Text)
            cmd.Parameters.AddWithValue("@barbid", bezeichnungtext)
            cmd.Parameters.AddWithValue("@seriennummer", xxServerLizenz)
            Dim status As Integer
            status = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The rights string is fixed to "NNNJN" here; RechteSetzen reads it character by character.
    ''' Captions are only filled when xSprache is "D", otherwise they stay Nothing and concatenate
    ''' to empty text in the title.
    ''' </summary>
    Sub Berechtigung()
        txtmrechte.Text = "NNNJN"
        If txtmrechte.Text = "" Then
            MsgBox("Sie haben keine Benutzerrechte", MsgBoxStyle.Information, "Information")
            xFehler = "J"
        End If
        If xSprache = "D" Then
            xMaskenName = "User-Anmeldung"
            xanzeigen = " - anzeigen"
            xändern = " - ändern"
            xlöschen = " - löschen"
            xneu = " - neu"
        End If
    End Sub
    ''' <summary>
    ''' Skipped once xAnmeldungOK is "J". Otherwise it counts tblanmeldung rows for the current user
    ''' id xpwid; with no row the message is shown and End stops the whole application, not just
    ''' this form.
    ''' </summary>
    Sub Anmeldungok()
        If xAnmeldungOK = "J" Then Exit Sub
        Try
            con.Open()
            cmd.CommandText = "select count(*) from tblanmeldung where benutzerid = @benutzerid"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@benutzerid", xpwid)
            Dim y As Integer = cmd.ExecuteScalar
            If y = 0 Then
                MsgBox("Keine aktive Anmeldung vorhanden. " & xProduktName & " mit " & xMaskenName & " wird geschlossen.", MsgBoxStyle.Information, "Information")
                End
            End If
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' All six buttons start disabled, then each position of the rights string enables its own.
    ''' Like with "?" matches exactly one character, so only a five-character string can enable
    ''' anything. For "NNNJN" only the fourth test matches, leaving just cmdlöschen usable. Save is
    ''' never enabled here.
    ''' </summary>
    Sub RechteSetzen()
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
    ''' Clears and refills the dataset table each time, so refresh and delete show the current
    ''' state. The column order of this SELECT is what DGVFormat's indexes 0 to 7 and Datenlesen's
    ''' Cells(0) as id rely on.
    ''' </summary>
    Sub Datenbanksehen()
        Try
            con.Open()
            ds.Clear()
            cmd.CommandText = "select id,benutzerid,benutzer,anmeldung,art,pc,serialnr,spalte1  from tblanmeldung"
            da.SelectCommand = cmd
            da.Fill(ds, "tblanmeldung")
            DGVForm1.DataSource = ds
            DGVForm1.DataMember = "tblanmeldung"
        Catch ex As Exception
            MsgBox(ex.Message)
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, "Fehler")
        Finally
            con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the grid's current row into the detail fields, keyed by the id in column 0.
    ''' </summary>
    Sub Datenlesen()
        Dim xxid As String
        xxid = DGVForm1.CurrentRow.Cells(0).Value.ToString
        Try
            txtID.Text = xxid
            ' With an empty id the Exit Sub still passes through Finally, but lblInfo at the end
            ' is not updated.
            If xxid = "" Then
                Exit Sub
            End If
            con.Open()
            cmd.CommandText = "select * from tblanmeldung where ID = @id"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@id", txtID.Text)
            reader = cmd.ExecuteReader
            Do While reader.Read()
                ' Null columns leave the text box as it was, so callers run Maskeleeren first to
                ' avoid showing values of the previous row. RTrim removes the padding Firebird
                ' returns.
                If Not IsDBNull(reader.Item("benutzerid")) Then
                    txtbenutzerid.Text = RTrim(reader.Item("benutzerid"))
                End If
                If Not IsDBNull(reader.Item("benutzer")) Then
                    txtbenutzer.Text = RTrim(reader.Item("benutzer"))
                End If
                If Not IsDBNull(reader.Item("anmeldung")) Then
                    txtanmeldung.Text = RTrim(reader.Item("anmeldung"))
                End If
                If Not IsDBNull(reader.Item("art")) Then
                    txtart.Text = RTrim(reader.Item("art"))
                End If

            Loop
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
        ' lblInfo becomes "id - user", which Logfile later stores in the barbid column.
        lblInfo.Text = txtID.Text & " - " & txtbenutzer.Text
    End Sub
    ''' <summary>
    ''' Clears only text boxes placed directly on TabPage2; controls inside nested containers keep
    ''' their text.
    ''' </summary>
    Sub Maskeleeren()
        lblInfo.Text = ""
        For Each ctrl As Control In Me.TabPage2.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.Text = ""
            End If
        Next
    End Sub
    ''' <summary>
    ''' Requires a selected id and a Yes to the confirmation before deleting.
    ''' </summary>
    Sub Löschen()
        If txtID.Text = "" Then
            MsgBox("Wählen Sie einen Datensatz aus.", MsgBoxStyle.Information, "Achtung")
        Else
            If MsgBox("Wollen Sie den Datensatz " & txtbenutzer.Text & " wirklich löschen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
            Try
                con.Open()
                cmd.CommandText = "delete from tblanmeldung where ID = @id"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@id", txtID.Text)
                Dim nofchanges As Integer
                nofchanges = cmd.ExecuteNonQuery()
                If nofchanges > 0 Then
                    MsgBox("Der Datensatz wurde gelöscht.", MsgBoxStyle.Information, "Information")
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                cmd.Parameters.Clear()
                con.Close()
            End Try
            ' Caption is switched to the delete action only for the log entry and restored
            ' afterwards. The log entry, clearing and reload run even when nofchanges is 0 or the
            ' delete threw.
            Me.Text = xMaskenName & xlöschen
            Logfile()
            Maskeleeren()
            Datenbanksehen()
            Me.Text = xMaskenName & xanzeigen
        End If
    End Sub
    ''' <summary>
    ''' Controls directly on SplitContainer2.Panel1 get the edit colour, those directly on both tab
    ''' pages the default colour; nested controls are not reached.
    ''' </summary>
    Sub FelderFarbeDefault()
        For Each ctrl As Control In Me.SplitContainer2.Panel1.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.BackColor = xFelderFarbeBearbeiten
            End If
            If TypeOf ctrl Is RichTextBox Then
                ctrl.BackColor = xFelderFarbeBearbeiten
            End If
            If TypeOf ctrl Is CheckBox Then
                ctrl.BackColor = xFelderFarbeBearbeiten
            End If
            If TypeOf ctrl Is ComboBox Then
                ctrl.BackColor = xFelderFarbeBearbeiten
            End If
        Next
        For Each ctrl As Control In Me.TabPage1.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is RichTextBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is CheckBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is ComboBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
        Next
        For Each ctrl As Control In Me.TabPage2.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is RichTextBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is CheckBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is ComboBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
        Next
        StatusStrip1.BackColor = xStatusStrip1BackColor
        ToolStripStatusLabel1.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel2.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel3.ForeColor = xToolStripStatusLabelForeColor
    End Sub
    ''' <summary>
    ''' Puts the detail page into display mode: text boxes read-only, check boxes and combo boxes
    ''' disabled, and the caption set to the show action.
    ''' </summary>
    Sub FelderLesen()
        Me.Text = xMaskenName & xanzeigen
        For Each tBox As TextBox In TabPage2.Controls.OfType(Of TextBox)()
            tBox.ReadOnly = True
        Next
        For Each tBox As TextBox In TabPage2.Controls.OfType(Of TextBox)()
            tBox.Font = xTextFont
            tBox.ForeColor = xTextForeColor
        Next
        For Each tBox As RichTextBox In TabPage2.Controls.OfType(Of RichTextBox)()
            tBox.Font = xTextFont
            tBox.ForeColor = xTextForeColor
        Next
        For Each tBox As Label In TabPage2.Controls.OfType(Of Label)()
            tBox.Font = xTextFont
        Next
        For Each tBox As CheckBox In TabPage2.Controls.OfType(Of CheckBox)()
            tBox.Enabled = False
        Next
        For Each tBox As Windows.Forms.ComboBox In TabPage2.Controls.OfType(Of Windows.Forms.ComboBox)()
            tBox.Enabled = False
        Next
        DGVForm1.DefaultCellStyle.Font = xTextFont
        DGVForm1.ColumnHeadersDefaultCellStyle.Font = xTextFont
        TabControl1.Font = xTextFont
    End Sub
    ''' <summary>
    ''' Mode "Z" is the only case handled and turns off saving.
    ''' </summary>
    Sub Funktionen()
        Select Case txtModus.Text
            Case "Z"
                cmdspeichern.Enabled = False
        End Select
    End Sub
    ''' <summary>
    ''' Re-applied after each sort. Indexes follow the SELECT in Datenbanksehen, so changing that
    ''' column list shifts these headers; only the first five columns get a fixed width.
    ''' </summary>
    Sub DGVFormat()
        DGVForm1.Columns(0).HeaderText = "Nummer"
        DGVForm1.Columns(1).HeaderText = "Benutzer ID"
        DGVForm1.Columns(2).HeaderText = "Benutzer"
        DGVForm1.Columns(3).HeaderText = "Anmeldung"
        DGVForm1.Columns(4).HeaderText = "Funktion"
        DGVForm1.Columns(5).HeaderText = "PC"
        DGVForm1.Columns(6).HeaderText = "Serialnumber"
        DGVForm1.Columns(7).HeaderText = "Anmeldung"

        DGVForm1.Columns(0).Width = 50
        DGVForm1.Columns(1).Width = 50
        DGVForm1.Columns(2).Width = 250
        DGVForm1.Columns(3).Width = 150
        DGVForm1.Columns(4).Width = 200
    End Sub
    Sub Labeltext()
        lblIdentnumme.Text = "Identnummer"
        lblbenutzerid.Text = "Benutzer ID"
        lblbenutzer.Text = "Benutzer"
        ToolStripStatusLabel1.Text = "Angemeldet : " & xbenutzer & "     |"
        ToolStripStatusLabel2.Text = xToolStripStatusLabel2Text & xversion & "    |     " & Date.Today
        ToolStripStatusLabel3.Text = xToolStripStatusLabel3Text
    End Sub
    ''' <summary>
    ''' First selects column 1 of the current row, then moves one row down if one exists. Example:
    ''' with 10 rows and the current index 9, 10 is not &lt;= 9, so the selection stays on the last
    ''' row. Changing CurrentCell also changes CurrentRow, which Datenlesen reads next.
    ''' </summary>
    Sub Vorwaerts()
        Dim RowCount As Integer = DGVForm1.Rows.Count
        Dim intcurrentrow As Integer = DGVForm1.CurrentRow.Index
        DGVForm1.CurrentCell.Selected = False
        DGVForm1.CurrentCell = DGVForm1.Item(1, intcurrentrow)
        DGVForm1.CurrentCell.Selected = True
        intcurrentrow = intcurrentrow + 1
        If intcurrentrow <= RowCount - 1 Then
            DGVForm1.CurrentCell.Selected = False
            DGVForm1.CurrentCell = DGVForm1.Item(1, intcurrentrow)
            DGVForm1.CurrentCell.Selected = True
        End If
    End Sub
    ''' <summary>
    ''' Mirror of Vorwaerts: at index 0 the step to -1 fails the check and the first row stays
    ''' selected.
    ''' </summary>
    Sub Rueckwaerts()
        Dim RowCount As Integer = DGVForm1.Rows.Count
        Dim intcurrentrow As Integer = DGVForm1.CurrentRow.Index
        DGVForm1.CurrentCell.Selected = False
        DGVForm1.CurrentCell = DGVForm1.Item(1, intcurrentrow)
        DGVForm1.CurrentCell.Selected = True
        intcurrentrow = intcurrentrow - 1
        If intcurrentrow >= 0 Then
            DGVForm1.CurrentCell.Selected = False
            DGVForm1.CurrentCell = DGVForm1.Item(1, intcurrentrow)
            DGVForm1.CurrentCell.Selected = True
        End If
    End Sub
    Sub SplitterDistanceVariabel()
        Dim mydatakennung As String
        ' The stored value has the form "51|44|429|". Split gives {"51","44","429",""}, so indexes
        ' 0 to 2 are the three splitters. A value not written yet (first start, or never closed
        ' maximized) keeps the designer distances.
        mydatakennung = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\Form", "frmusericon111", Nothing)
        If mydatakennung Is Nothing Then Exit Sub
        mysplitterdistance = Split(mydatakennung, "|")
        ' The parts are strings; assigning them converts implicitly to Integer, so a non-numeric
        ' part throws.
        SplitContainer1.SplitterDistance = mysplitterdistance(0)
        SplitContainer2.SplitterDistance = mysplitterdistance(1)
        SplitContainer3.SplitterDistance = mysplitterdistance(2)
        ' ##########################################################
        mydatakennung = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\Form", "frmgenerell13", Nothing)
        ' If this value is missing the layout from frmusericon111 stays; when present it overrides
        ' splitters 1 and 3 only, since index 1 holds the placeholder 0 written by
        ' SplitterDistanceSave.
        If mydatakennung Is Nothing Then Exit Sub
        mysplitterdistance = Split(mydatakennung, "|")
        SplitContainer1.SplitterDistance = mysplitterdistance(0)
        SplitContainer3.SplitterDistance = mysplitterdistance(2)
        ' ##########################################################
    End Sub
    ''' <summary>
    ''' Example: distances 51, 44 and 429 are stored as "51|44|429|" under frmusericon111, and as
    ''' "51|0|429|" under frmgenerell13.
    ''' </summary>
    Sub SplitterDistanceSave()
        Dim regWert As Microsoft.Win32.RegistryKey
        Dim mydatakennung As String
        mydatakennung = SplitContainer1.SplitterDistance.ToString & "|"
        mydatakennung = mydatakennung & SplitContainer2.SplitterDistance.ToString & "|"
        mydatakennung = mydatakennung + SplitContainer3.SplitterDistance.ToString & "|"
        regWert = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\MyFreeArchiv\Form")
        regWert.SetValue("frmusericon111", mydatakennung)
        ' ##########################################################
        mydatakennung = SplitContainer1.SplitterDistance.ToString & "|"
        mydatakennung = mydatakennung + "0|"
        mydatakennung = mydatakennung & SplitContainer3.SplitterDistance.ToString & "|"
        ' The second value is written only while the form is maximized, so a layout taken in a
        ' normal window never replaces it.
        If Me.WindowState = FormWindowState.Maximized Then
            regWert.SetValue("frmgenerell13", mydatakennung)
        End If
        regWert.Close()
    End Sub
    ''' <summary>
    ''' Moves the selection, resets the detail page to display mode, reloads the fields from the new
    ''' row, then sets mode and rights again.
    ''' </summary>
    Private Sub btnrueckwaerts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrueckwaerts.Click
        Rueckwaerts()
        FelderLesen()
        FelderFarbeDefault()
        Maskeleeren()
        Datenlesen()
        txtModus.Text = "Z"
        Berechtigung()
        RechteSetzen()
    End Sub
    Private Sub btnvorwaerts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnvorwaerts.Click
        Vorwaerts()
        FelderLesen()
        FelderFarbeDefault()
        Maskeleeren()
        Datenlesen()
        txtModus.Text = "Z"
        Berechtigung()
        RechteSetzen()
    End Sub
    ''' <summary>
    ''' Saving on every close keeps the registry values in step with the last layout.
    ''' </summary>
    Private Sub frmuserIcon_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SplitterDistanceSave()
    End Sub
    ''' <summary>
    ''' Order matters: Berechtigung fills the rights string and xFehler before they are checked, and
    ''' Anmeldungok may end the application before anything is loaded.
    ''' </summary>
    Private Sub frmuserIcon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call ProviderStandardFB()
        Maskeleeren()
        Berechtigung()
        ' xFehler is reset to "N" before closing, so the next form that reads it starts clean.
        If xFehler = "J" Then
            xFehler = "N"
            Me.Visible = False
            Me.Close()
            Exit Sub
        End If
        Anmeldungok()
        RechteSetzen()
        Text = xMaskenName & xanzeigen
        Cursor.Current = Cursors.WaitCursor
        ' The form stays hidden while the grid is filled and styled so intermediate states are not
        ' drawn.
        Me.Visible = False
        If txtmrechte.Text = "" Then
        Else
            txtModus.Text = "Z"
            Location = New System.Drawing.Point(0, 50)
            Funktionen()
            Datenbanksehen()
            FelderLesen()
            FelderFarbeDefault()
            DGVFormat()
            Labeltext()
            Maskeleeren()
        End If
        lblInfo.Text = ""
        Me.BackColor = xTabPageColor
        TabPage1.BackColor = xTabPageColor
        TabPage2.BackColor = xTabPageColor
        DGVForm1.EnableHeadersVisualStyles = False
        DGVForm1.ColumnHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVForm1.RowHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVForm1.RowsDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        For Each mytabPage As TabPage In TabControl1.Controls.OfType(Of TabPage)()
            mytabPage.AutoScroll = True
        Next
        ' TabPage2 is removed from the tab control, so only the grid page is shown after loading.
        TabControl1.TabPages.Remove(Me.TabPage2)
        Me.Visible = True
        ' Maximizing before SplitterDistanceVariabel lets the stored distances apply to the final
        ' window size.
        Me.WindowState = FormWindowState.Maximized
        SplitterDistanceVariabel()
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub cmdschließen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdschließen.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Rights and the active login are checked again on every click, so a missing login can still
    ''' end the application here.
    ''' </summary>
    Private Sub DGVForm1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVForm1.CellClick
        Berechtigung()
        Anmeldungok()
        If txtmrechte.Text = "" Then
        Else
            RechteSetzen()
            Maskeleeren()
            Datenlesen()
            txtModus.Text = "Z"
        End If
    End Sub
    Private Sub DGVForm1_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVForm1.Sorted
        DGVFormat()
    End Sub
    ''' <summary>
    ''' Trims every displayed value in the grid.
    ''' </summary>
    Private Sub DGVForm1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGVForm1.CellFormatting
        Try
            ' A cell value of Nothing makes ToString throw; the empty Catch leaves such cells
            ' unchanged.
            e.Value = e.Value.ToString.Trim ' nötig weil Firebird beim speichern Leerstellen anfügt
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdlöschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdlöschen.Click
        Löschen()
    End Sub

    ''' <summary>
    ''' Switches to the second tab and reloads without calling Maskeleeren first, so null columns
    ''' keep earlier text.
    ''' </summary>
    Private Sub cmdzeigen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdzeigen.Click
        TabControl1.SelectTab(1)
        Datenlesen()
    End Sub

    ''' <summary>
    ''' Reloads the grid and reapplies display mode, colours and column headers, because the refill
    ''' rebinds the data.
    ''' </summary>
    Private Sub btnrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrefresh.Click
        Datenbanksehen()
        FelderLesen()
        FelderFarbeDefault()
        DGVFormat()
    End Sub
End Class
