''' <summary>
''' Runs a data-entry form with a record grid and a detail tab: it checks the signed-in user's
''' rights and session, switches the detail fields between read-only display and editing, and writes
''' activity rows to tbllog. Berechtigung loads a rights string into txtmrechte, and RechteSetzen
''' maps that string onto the command buttons, so Berechtigung has to run first. FelderLesen and
''' FelderSchreiben switch TabPage2 between display and edit mode and build the window caption from
''' text pieces that Berechtigung sets. Logfile stores that caption together with lblInfo.Text. The
''' methods share module-level connections, commands and a reader; each method opens and closes them
''' itself. The two ID helpers return MAX(id)+1 through xnewid and xnewidlog.
''' </summary>
Public Class frmStandardIcon
    Dim xBerechtigung As String
    ''' <summary>
    ''' Caption pieces. Berechtigung fills them, and FelderLesen and FelderSchreiben join the mask
    ''' name to one mode suffix to build the window title.
    ''' </summary>
    Dim xMaskenName As String
    Dim xanzeigen As String
    Dim xlöschen As String
    Dim xändern As String
    Dim xneu As String
    ''' <summary>
    ''' Error flag that starts as "N". Berechtigung sets it to "J" when no rights are found, and
    ''' FelderSchreiben sets it to "J" when no record is selected.
    ''' </summary>
    Dim xfehler As String = "N"
    Dim xCmdCommandText As String

    Public Sub letzteIDermittelnLogbuch()
        ' Uses its own connection and command, separate from con/cmd, so Logfile can call this
        ' before it opens con.
        conlidlog.ConnectionString = xdatabesfb
        cmdlidlog.Connection = conlidlog

        Try
            conlidlog.Open()
            cmdlidlog.CommandText = "SELECT MAX(id) FROM tbllog "
            ' MAX(id) on an empty table returns DBNull, whose ToString is "", so that case gives
            ' 0. The scalar query runs a second time to read the value as Integer.
            If Len(cmdlidlog.ExecuteScalar.ToString) > 0 Then
                Dim xnewidlog1 As Integer = cmdlidlog.ExecuteScalar
                xnewidlog = xnewidlog1
            Else
                xnewidlog = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conlidlog.Close()
        End Try
        ' The increment sits outside Try, so it runs even after an error. Example: MAX(id)=41
        ' gives 42, and an empty table gives 1.
        xnewidlog = xnewidlog + 1
    End Sub
    Public Sub letzteIDermitteln()
        ' Same next-id logic as letzteIDermittelnLogbuch, but reads the table named in the command
        ' text and returns the result in xnewid.
        conlid.ConnectionString = xdatabesfb
        cmdlid.Connection = conlid

        Try
            conlid.Open()
            cmdlid.CommandText = "SELECT MAX(id) FROM xxxx "
            If Len(cmdlid.ExecuteScalar.ToString) = 0 Then
                xnewid = 0
            Else
                Dim xnewid1 As Integer = cmdlid.ExecuteScalar
                xnewid = xnewid1
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conlid.Close()
        End Try
        xnewid = xnewid + 1
    End Sub
    ''' <summary>
    ''' Looks up the rights of user xpwid through the join between the password record and
    ''' tblrechte. The rechte7 column becomes txtmrechte; RTrim removes trailing padding so
    ''' RechteSetzen's five-character patterns can match. If the join returns several rows, the last
    ''' row read wins.
    ''' </summary>
    Public Sub Berechtigung()

        Try
            con.Open()
            cmd.CommandText = "select * from tblpasswortstammsatz, tblrechte where tblpasswortstammsatz.ID = @pwid and tblpasswortstammsatz.tblrechtev = tblrechte.id"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@pwid", xpwid)
            reader = cmd.ExecuteReader()

            While reader.Read()
                If Not IsDBNull(reader.Item("rechte7")) Then
                    txtmrechte.Text = RTrim(CStr(reader.Item("rechte7")))
                End If
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
        ' An empty rights string covers both a missing row and a DBNull column, because neither
        ' one sets the text box.
        If txtmrechte.Text = "" Then
            MsgBox("Sie haben keine Benutzerrechte", MsgBoxStyle.Information, "Information")
            xfehler = "J"
        End If

        ' Caption texts are set only for language "D". For any other language the fields keep
        ' whatever they held before.
        If xSprache = "D" Then
            xMaskenName = "Standard "
            xanzeigen = " - anzeigen"
            xändern = " - ändern"
            xlöschen = " - löschen"
            xneu = " - neu"
        End If
    End Sub
    ''' <summary>
    ''' Skipped when xAnmeldungOK is "J". Otherwise it needs a tblanmeldung row whose serialnr is
    ''' the user id, then "--", then mycomputer (for example id 7 gives "7--" followed by the
    ''' computer value). With no such row, End terminates the whole application, not just this form.
    ''' </summary>
    Public Sub Anmeldungok()
        If xAnmeldungOK = "J" Then
            Exit Sub
        Else
            Try
                con.Open()
                cmd.CommandText = "select count(*) from tblanmeldung where serialnr = @serialnr"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@serialnr", xpwid & "--" & mycomputer)
                Dim xAnz As Integer = cmd.ExecuteScalar
                If xAnz = 0 Then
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

        End If

    End Sub

    ''' <summary>
    ''' Captures lblInfo.Text before anything else runs. It then asks letzteIDermittelnLogbuch for
    ''' the next log id, so that helper's connection is closed again before con opens for the
    ''' insert.
    ''' </summary>
    Public Sub Logfile()
        Dim xvorgang As String = lblInfo.Text
        letzteIDermittelnLogbuch()

        Try
            con.Open()
            cmd.CommandText = "insert into tbllog(id,benutzerid, benutzer, datum, funktion, barbid)values (@id, @benutzerid, @benutzer, @datum, @funktion, @barbid)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@id", xnewidlog)
            cmd.Parameters.AddWithValue("@benutzerid", CStr(xpwid))
            cmd.Parameters.AddWithValue("@benutzer", CStr(xbenutzer))
            ' The date is stored as a string, using the current culture's format.
            cmd.Parameters.AddWithValue("@datum", CStr(Date.Now))
            ' The function column gets the window caption, so the row shows the mode that
            ' FelderLesen or FelderSchreiben last set.
            cmd.Parameters.AddWithValue("@funktion", Me.Text)
            cmd.Parameters.AddWithValue("@barbid", xvorgang)
            Dim insert As Integer = cmd.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Disables all six buttons first, then enables them from txtmrechte. Each ? in Like matches
    ''' exactly one character, so only a string of exactly five characters can enable anything.
    ''' Position 1 enables show, 2 enables change, 3 enables new and copy, and 4 enables delete;
    ''' position 5 is not read. Example: "JJNJN" enables show, change and delete. Save is never
    ''' enabled here.
    ''' </summary>
    Public Sub RechteSetzen()
        cmdzeigen.Enabled = False
        cmdändern.Enabled = False
        cmdneu.Enabled = False
        cmdlöschen.Enabled = False
        cmdspeichern.Enabled = False
        cmdkopieren.Enabled = False

        If txtmrechte.Text Like "J????" Then cmdzeigen.Enabled = True
        If txtmrechte.Text Like "?J???" Then cmdändern.Enabled = True

        If txtmrechte.Text Like "??J??" Then
            cmdneu.Enabled = True
            cmdkopieren.Enabled = True
        End If
        If txtmrechte.Text Like "???J?" Then cmdlöschen.Enabled = True

    End Sub
    ''' <summary>
    ''' Resets the background of text, rich-text, check and combo boxes. Controls lists only direct
    ''' children, so controls nested deeper inside these three containers keep their colors. It also
    ''' applies the shared font to the grid and tab control and the status-strip colors.
    ''' </summary>
    Public Sub FelderFarbeDefault()
        For Each ctl As Control In SplitContainer2.Panel1.Controls
            If TypeOf ctl Is TextBox Then ctl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctl Is RichTextBox Then ctl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctl Is CheckBox Then ctl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctl Is ComboBox Then ctl.BackColor = xFelderFarbeDefaultColor
        Next ctl

        For Each ctl As Control In TabPage1.Controls
            If TypeOf ctl Is TextBox Then ctl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctl Is RichTextBox Then ctl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctl Is CheckBox Then ctl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctl Is ComboBox Then ctl.BackColor = xFelderFarbeDefaultColor

        Next ctl

        For Each ctl As Control In TabPage2.Controls
            If TypeOf ctl Is TextBox Then ctl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctl Is RichTextBox Then ctl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctl Is CheckBox Then ctl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctl Is ComboBox Then ctl.BackColor = xFelderFarbeDefaultColor

        Next ctl

        DGVForm1.DefaultCellStyle.Font = xTextFont
        DGVForm1.ColumnHeadersDefaultCellStyle.Font = xTextFont
        TabControl1.Font = xTextFont

        StatusStrip1.BackColor = xStatusStrip1BackColor
        ToolStripStatusLabel1.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel2.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel3.ForeColor = xToolStripStatusLabelForeColor

    End Sub
    ''' <summary>
    ''' Display mode: sets the " - anzeigen" caption and fonts, makes every TabPage2 editor
    ''' read-only or disabled, and locks the grid against adding, deleting and editing. It finishes
    ''' by restoring the default colors.
    ''' </summary>
    Public Sub FelderLesen()
        Me.Text = xMaskenName & xanzeigen
        For Each ctl As TextBox In SplitContainer2.Panel1.Controls.OfType(Of TextBox)
            ctl.Font = xTextFont
            ctl.ForeColor = xTextForeColor
        Next
        For Each ctl As Label In SplitContainer2.Panel1.Controls.OfType(Of Label)
            ctl.Font = xTextFont
        Next
        For Each ctl As ComboBox In SplitContainer2.Panel1.Controls.OfType(Of ComboBox)
            ctl.Font = xTextFont
        Next

        For Each ctl As ComboBox In SplitContainer3.Panel1.Controls.OfType(Of ComboBox)
            ctl.Font = xTextFont
        Next

        For Each ctl As TextBox In TabPage2.Controls.OfType(Of TextBox)
            ctl.ReadOnly = True
            ctl.Font = xTextFont
            ctl.ForeColor = xTextForeColor
        Next
        For Each ctl As RichTextBox In TabPage2.Controls.OfType(Of RichTextBox)
            ctl.Font = xTextFont
            ctl.ForeColor = xTextForeColor
            ctl.ReadOnly = True
        Next
        For Each ctl As Label In TabPage2.Controls.OfType(Of Label)
            ctl.Font = xTextFont
        Next
        For Each ctl As CheckBox In TabPage2.Controls.OfType(Of CheckBox)
            ctl.Enabled = False
        Next
        For Each ctl As ComboBox In TabPage2.Controls.OfType(Of ComboBox)
            ctl.Enabled = False
        Next

        DGVForm1.AllowUserToAddRows = False
        DGVForm1.AllowUserToDeleteRows = False
        DGVForm1.ReadOnly = True
        FelderFarbeDefault()
    End Sub
    ''' <summary>
    ''' Gives TabPage2 text and rich-text boxes the edit color. The mode and ID boxes are set back
    ''' to the default color afterwards, so they stay unhighlighted even if the loop colored them.
    ''' </summary>
    Public Sub FelderFarbeBearbeiten()
        For Each ctl As Control In TabPage2.Controls
            If TypeOf ctl Is TextBox Then ctl.BackColor = xFelderFarbeBearbeiten
            If TypeOf ctl Is RichTextBox Then ctl.BackColor = xFelderFarbeBearbeiten
        Next ctl
        Select Case txtModus.Text
            Case "B"

            Case "N"

        End Select
        txtModus.BackColor = xFelderFarbeDefaultColor
        txtID.BackColor = xFelderFarbeDefaultColor
    End Sub

    Public Sub FelderSchreiben()

        ' A record must be selected unless the mode is "N" (new), which starts without an ID. On
        ' failure the flag is set and no field is unlocked.
        If txtID.Text = "" And txtModus.Text <> "N" Then
            MsgBox("Bitte zuerst Datensatz auswählen", MsgBoxStyle.Information, "Information")
            xfehler = "J"
            Exit Sub
        End If

        For Each ctl As TextBox In TabPage2.Controls.OfType(Of TextBox)
            ctl.ReadOnly = False
        Next
        For Each ctl As RichTextBox In TabPage2.Controls.OfType(Of RichTextBox)
            ctl.ReadOnly = False
        Next
        For Each ctl As CheckBox In TabPage2.Controls.OfType(Of CheckBox)
            ctl.Enabled = True
        Next
        For Each ctl As ComboBox In TabPage2.Controls.OfType(Of ComboBox)
            ctl.Enabled = True
        Next

        ' Only modes "B" and "N" change the caption. Any other mode keeps the previous title.
        Select Case txtModus.Text
            Case "B"
                Me.Text = xMaskenName & xändern
            Case "N"
                Me.Text = xMaskenName & xneu
        End Select

        ' Set after the unlock loop, so the ID stays read-only even if it is one of the TabPage2
        ' text boxes.
        txtID.ReadOnly = True

        Select Case txtModus.Text
            Case "B"
            Case "N"
        End Select

        ' While editing, only save is left enabled among the action buttons. cmdzeigen is left as
        ' it was.
        cmdändern.Enabled = False
        cmdspeichern.Enabled = True
        cmdneu.Enabled = False
        cmdlöschen.Enabled = False
        cmdkopieren.Enabled = False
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
    ''' Needs a current row, so it fails on an empty grid. It first reselects column 1 of the
    ''' current row, then moves one row down only if that row exists. Example: with 5 rows and index
    ''' 4, xnr becomes 5, which is greater than 4, so the selection stays on the last row.
    ''' </summary>
    Public Sub Vorwaerts()
        Dim xanz As Integer
        Dim xnr As Integer
        xanz = DGVForm1.Rows.Count
        xnr = DGVForm1.CurrentRow.Index

        DGVForm1.CurrentCell.Selected = False
        DGVForm1.CurrentCell = DGVForm1(1, xnr)
        DGVForm1.CurrentCell.Selected = True
        xnr = xnr + 1
        If xnr <= xanz - 1 Then
            DGVForm1.CurrentCell.Selected = False
            DGVForm1.CurrentCell = DGVForm1(1, xnr)
            DGVForm1.CurrentCell.Selected = True
        End If
    End Sub
    ''' <summary>
    ''' Mirror of Vorwaerts that moves one row up. At index 0, xnr becomes -1 and the selection
    ''' stays on the first row.
    ''' </summary>
    Public Sub Rueckwaerts()
        Dim xanz As Integer
        Dim xnr As Integer
        xanz = DGVForm1.Rows.Count
        xnr = DGVForm1.CurrentRow.Index
        DGVForm1.CurrentCell.Selected = False
        DGVForm1.CurrentCell = DGVForm1(1, xnr)
        DGVForm1.CurrentCell.Selected = True
        xnr = xnr - 1

        If xnr >= 0 Then
            DGVForm1.CurrentCell.Selected = False
            DGVForm1.CurrentCell = DGVForm1(1, xnr)
            DGVForm1.CurrentCell.Selected = True
        End If
    End Sub

    Private Sub cmdschließen_Click(sender As Object, e As EventArgs) Handles cmdschließen.Click
        Me.Close()
    End Sub
    Private Sub btnrueckwaerts_Click(sender As Object, e As EventArgs) Handles btnrueckwaerts.Click
        ' With no rows, CurrentRow is unset, so the navigation methods must not run.
        If DGVForm1.Rows.Count = 0 Then
            Exit Sub
        End If

    End Sub
    Private Sub btnvorwaerts_Click(sender As Object, e As EventArgs) Handles btnvorwaerts.Click
        If DGVForm1.Rows.Count = 0 Then
            Exit Sub
        End If

    End Sub

End Class
