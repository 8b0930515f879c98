' Lists, shows, edits, creates and archives rows of tblcbgruppe in a Firebird database, with the
' grid DGVForm1 on one tab and the detail fields on TabPage2. A mode letter in txtModus ("Z" view,
' "B" edit, "N" new) and a five-character rights string in txtmrechte decide which buttons are
' enabled and what saving does. Each database method opens and closes the shared con/cmd pair
' itself. Next-id lookups use their own connections, so they can run while con is open. Saving
' runs PflichtfelderPrüfen, then Bearbeiten or Einfügen, then Logfile, then reloads the grid and
' resets to view mode. Deleting sets ablage to 'ja' instead of removing the row, and every list
' query keeps only rows with ablage = 'nein'.
Imports FirebirdSql.Data.FirebirdClient ' Firebird-Provider

Public Class dokugruppe

#Region "Declarations"

    Dim xBerechtigung As String
    ''' <summary>
    ''' Window-title base; the four suffix fields below are appended to it, for example
    ''' "Dokumentengruppe - ändern". All five are set only when xSprache is "D".
    ''' </summary>
    Dim xMaskenName As String
    Dim xanzeigen As String
    Dim xlöschen As String
    Dim xändern As String
    Dim xneu As String
    ''' <summary>
    ''' Error flag holding "J" or "N". The load handler checks it after Berechtigung and resets it
    ''' to "N" before closing the form.
    ''' </summary>
    Dim xfehler As String = "N"
    ''' <summary>
    ''' Holds SQL text built piece by piece before it is assigned to cmd.CommandText.
    ''' </summary>
    Dim xCmdCommandText As String
    ''' <summary>
    ''' Runs parallel to ComboBox4.Items: entry i is the tblwertemengen id of item i. Both are
    ''' cleared and refilled together in ComboBox4Laden, so the index mapping holds only after that
    ''' reload.
    ''' </summary>
    Public IDs As New List(Of Integer)
    ''' <summary>
    ''' Parts of xxbetriebgruppen after splitting on "|"; the raw string comes from
    ''' tblbetriebsdaten.spalte74.
    ''' </summary>
    Dim xbetriebgruppen() As String
    Dim xxbetriebgruppen As String
#End Region

    ''' <summary>
    ''' Puts MAX(id)+1 of tbllog into xnewidlog, using its own conlidlog connection. On an empty
    ''' table MAX returns NULL, its ToString is empty, so the counter starts at 0 and becomes 1.
    ''' </summary>
    Public Sub letzteIDermittelnLogbuch()
        ' Letzte ID ermitteln um 1 hochzählen
        Try
            conlidlog.Open()

            cmdlidlog.CommandText = "SELECT MAX(id) FROM tbllog "

            ' The scalar query runs twice: once to test for an empty result and once to read the
            ' number.
            If Len(cmdlidlog.ExecuteScalar.ToString) > 0 Then
                Dim xlid As Integer = cmdlidlog.ExecuteScalar
                xnewidlog = xlid
            Else
                xnewidlog = 0
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conlidlog.Close()
        End Try
        ' Runs outside the Try, so after a failed query the previous xnewidlog value is still
        ' incremented.
        xnewidlog = xnewidlog + 1
    End Sub
    ''' <summary>
    ''' Same scheme for tblcbgruppe into xnewid; for example, a MAX of 7 gives 8. It uses conlid, so
    ''' Einfügen can call it while con is open.
    ''' </summary>
    Public Sub letzteIDermitteln()
        ' Letzte ID ermitteln um 1 hochzählen
        Try
            conlid.Open()

            cmdlid.CommandText = "SELECT MAX(id) FROM tblcbgruppe "

            If Len(cmdlid.ExecuteScalar.ToString) = 0 Then
                xnewid = 0
            Else
                Dim xlid As Integer = cmdlid.ExecuteScalar
                xnewid = xlid
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conlid.Close()
        End Try
        xnewid = xnewid + 1
    End Sub
    ''' <summary>
    ''' Rights string positions as read by RechteSetzen: 1 show, 2 change, 3 new, 4 delete. The
    ''' fifth position is not tested there.
    ''' </summary>
    Public Sub Berechtigung()
        ' Berechtigung der Datensätze
        txtmrechte.Text = "JJJJN"

        ' An empty rights string sets the error flag, which makes the load handler close the form.
        If txtmrechte.Text = "" Then
            MsgBox("Sie haben keine Benutzerrechte", MsgBoxStyle.Information, "Information")
            xfehler = "J"
        End If

        If xSprache = "D" Then
            xMaskenName = "Dokumentengruppe"
            xanzeigen = " - anzeigen"
            xändern = " - ändern"
            xlöschen = " - löschen"
            xneu = " - neu"
        End If
    End Sub
    ''' <summary>
    ''' Skipped once xAnmeldungOK is "J". Otherwise it counts tblanmeldung rows whose serialnr is
    ''' xpwid &amp; "--" &amp; mycomputer, and a count of zero ends the whole application after the
    ''' message.
    ''' </summary>
    Public Sub Anmeldungok()
        If xAnmeldungOK = "J" Then
            Exit Sub
        End If
        Try
            con.Open()
            cmd.CommandText = "select count(*) from tblanmeldung where serialnr = '" & xpwid & "--" & mycomputer & "'"
            Dim i As Integer = cmd.ExecuteScalar
            If i = 0 Then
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
    ''' Writes one tbllog row: next log id, user id, user name, timestamp, the form title (Text) as
    ''' the function, and the lblInfo text. Callers therefore set Me.Text and lblInfo before
    ''' calling.
    ''' </summary>
    Public Sub Logfile()
        Dim xbarbid As String
        ' Wert in xbarbid kopieren
        xbarbid = lblInfo.Text
        ' Must run before the insert, because @id takes xnewidlog. It uses conlidlog, so it does
        ' not collide with con.
        letzteIDermittelnLogbuch()

        Try
            con.Open()
            ' cmd is shared by every method, so parameters left over from an earlier command are
            ' removed first.
            cmd.Parameters.Clear()
            cmd.CommandText = "insert into tbllog(id,benutzerid, benutzer, datum, funktion, barbid)" & "values (" &
                "@id, @benutzerid, @benutzer, @datum, @funktion, @barbid)"
            cmd.Parameters.AddWithValue("@id", xnewidlog)
            cmd.Parameters.AddWithValue("@benutzerid", CStr(xpwid))
            cmd.Parameters.AddWithValue("@benutzer", CStr(xbenutzer))
            cmd.Parameters.AddWithValue("@datum", CStr(Date.Now))
            cmd.Parameters.AddWithValue("@funktion", Text)
            cmd.Parameters.AddWithValue("@barbid", xbarbid)
            Dim neuid = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Disables all action buttons, then re-enables them by position in the rights string. In the
    ''' Like patterns "?" matches any single character, so "JJJJN" enables show, change, new and
    ''' delete, while save and copy stay disabled.
    ''' </summary>
    Public Sub RechteSetzen()

        '    Rechte setzen
        '    Unterformular & Detailbereich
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
        End If
        If txtmrechte.Text Like "???J?" Then
            cmdlöschen.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Resets the background of text, rich text, check and combo boxes in three containers, then
    ''' applies fonts and status-strip colors. Only the direct children of each container are
    ''' visited.
    ''' </summary>
    Public Sub FelderFarbeDefault()
        For Each ctl As Control In SplitContainer2.Panel1.Controls
            If TypeOf (ctl) Is TextBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf (ctl) Is RichTextBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf (ctl) Is CheckBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf (ctl) Is ComboBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
        Next

        For Each ctl As Control In TabPage1.Controls
            If TypeOf (ctl) Is TextBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf (ctl) Is RichTextBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf (ctl) Is CheckBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf (ctl) Is ComboBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
        Next
        For Each ctl As Control In TabPage2.Controls
            If TypeOf (ctl) Is TextBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf (ctl) Is RichTextBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf (ctl) Is CheckBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf (ctl) Is ComboBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
        Next
        DGVForm1.DefaultCellStyle.Font = xTextFont
        DGVForm1.ColumnHeadersDefaultCellStyle.Font = xTextFont
        TabControl1.Font = xTextFont
        StatusStrip1.BackColor = xStatusStrip1BackColor
        ToolStripStatusLabel1.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel2.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel3.ForeColor = xToolStripStatusLabelForeColor
    End Sub
    ''' <summary>
    ''' Switches to view mode: sets the title to "… - anzeigen", makes TabPage2 inputs read-only or
    ''' disabled, locks the grid, and finally restores default colors.
    ''' </summary>
    Public Sub FelderLesen()
        Me.Text = xMaskenName & xanzeigen

        For Each txtfeld As TextBox In SplitContainer2.Panel1.Controls.OfType(Of TextBox)()
            txtfeld.Font = xTextFont
            txtfeld.ForeColor = xTextForeColor
        Next
        For Each lblfeld As Label In SplitContainer2.Panel1.Controls.OfType(Of Label)()
            lblfeld.Font = xTextFont
        Next
        For Each cmbfeld As ComboBox In SplitContainer2.Panel1.Controls.OfType(Of ComboBox)()
            cmbfeld.Font = xTextFont
        Next
        For Each cmbfeld As ComboBox In SplitContainer3.Panel1.Controls.OfType(Of ComboBox)()
            cmbfeld.Font = xTextFont
        Next
        For Each txtfeld As TextBox In TabPage2.Controls.OfType(Of TextBox)()
            txtfeld.ReadOnly = True
            txtfeld.Font = xTextFont
            txtfeld.ForeColor = xTextForeColor
        Next
        For Each txtfeld As RichTextBox In TabPage2.Controls.OfType(Of RichTextBox)()
            txtfeld.Font = xTextFont
            txtfeld.ForeColor = xTextForeColor
            txtfeld.ReadOnly = True
        Next
        For Each lblfeld As Label In TabPage2.Controls.OfType(Of Label)()
            lblfeld.Font = xTextFont
        Next
        For Each chkfeld As CheckBox In TabPage2.Controls.OfType(Of CheckBox)()
            chkfeld.Enabled = False
        Next
        For Each cmbfeld As ComboBox In TabPage2.Controls.OfType(Of ComboBox)()
            cmbfeld.Enabled = False
            cmbfeld.Font = xTextFont
        Next
        ' With adding rows disabled, DGVForm1.Rows.Count equals the number of data rows, which
        ' Datenbanksehen and the navigation code rely on.
        DGVForm1.AllowUserToAddRows = False
        DGVForm1.AllowUserToDeleteRows = False
        DGVForm1.ReadOnly = True
        FelderFarbeDefault()
    End Sub
    ''' <summary>
    ''' Colors the editable text fields of TabPage2. txtModus and txtID keep the default color
    ''' because the user cannot edit them.
    ''' </summary>
    Public Sub FelderFarbeBearbeiten()
        For Each ctl As Control In TabPage2.Controls
            If TypeOf (ctl) Is TextBox Then
                ctl.BackColor = xFelderFarbeBearbeiten
            End If
            If TypeOf (ctl) Is RichTextBox Then
                ctl.BackColor = xFelderFarbeBearbeiten
            End If
        Next
        Select Case txtModus.Text
            Case "B"
            Case "N"
            Case Else
        End Select
        txtModus.BackColor = xFelderFarbeDefaultColor
        txtID.BackColor = xFelderFarbeDefaultColor
    End Sub
    ''' <summary>
    ''' Unlocks TabPage2 for mode "B" or "N". The mode must be set before the call, because it
    ''' drives both the guard and the title.
    ''' </summary>
    Public Sub FelderSchreiben()
        ' Edit mode needs a loaded record id; new mode passes with an empty txtID.
        If txtID.Text = "" And txtModus.Text <> "N" Then
            MsgBox("Bitte zuerst Datensatz auswählen", MsgBoxStyle.Information, "Information")
            xfehler = "J"
            Exit Sub
        End If

        For Each txtfeld As TextBox In TabPage2.Controls.OfType(Of TextBox)()
            txtfeld.ReadOnly = False
        Next
        For Each txtfeld As RichTextBox In TabPage2.Controls.OfType(Of RichTextBox)()
            txtfeld.ReadOnly = False
        Next
        For Each chkfeld As CheckBox In TabPage2.Controls.OfType(Of CheckBox)()
            chkfeld.Enabled = True
        Next
        For Each cmbfeld As ComboBox In TabPage2.Controls.OfType(Of ComboBox)()
            cmbfeld.Enabled = True
        Next

        Select Case txtModus.Text
            Case "B"
                Me.Text = xMaskenName & xändern
            Case "N"
                Me.Text = xMaskenName & xneu
            Case Else
        End Select
        ' txtID, txtspalte2 and txtspalte5 are locked again after the unlock loop. txtspalte2 is
        ' filled from ComboBox3 and txtspalte5 from the ComboBox4 lookup, not typed in.
        txtID.ReadOnly = True
        Select Case txtModus.Text
            Case "B"
            Case "N"
            Case Else
        End Select
        ' Only save stays usable until the record is saved, which prevents starting another action
        ' halfway through an edit.
        cmdändern.Enabled = False
        cmdspeichern.Enabled = True
        cmdneu.Enabled = False
        cmdlöschen.Enabled = False
        cmdkopieren.Enabled = False
        txtspalte2.ReadOnly = True
        txtspalte5.ReadOnly = True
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
    ''' Clears lblInfo and the TextBox and ComboBox texts on TabPage2. RichTextBox is not a TextBox
    ''' subclass, so rich text boxes and check boxes keep their contents.
    ''' </summary>
    Public Sub Maskeleeren()
        lblInfo.Text = ""
        For Each ctl As Control In TabPage2.Controls
            If TypeOf (ctl) Is TextBox Then
                ctl.Text = ""
            End If
            If TypeOf (ctl) Is ComboBox Then
                ctl.Text = ""
            End If
        Next
    End Sub
    ''' <summary>
    ''' In view mode "Z" the save button is disabled; other modes leave it unchanged here.
    ''' </summary>
    Public Sub Funktionen()
        'Für "Filterung und Bearbeitung"
        Select Case txtModus.Text
            Case "Z"
                cmdspeichern.Enabled = False

        End Select
    End Sub

    Public Sub Labeltext()
        ToolStripStatusLabel1.Text = "Angemeldet : " & xbenutzer & "     |"
        ToolStripStatusLabel2.Text = xToolStripStatusLabel2Text & xversion & "    |     " & Date.Today
        ToolStripStatusLabel3.Text = xToolStripStatusLabel3Text
    End Sub

    ''' <summary>
    ''' Loads the non-archived rows into the grid. Casting spalte3 to DEC sorts numerically, so "10"
    ''' comes after "9".
    ''' </summary>
    Public Sub Datenbanksehen()
        Try
            con.Open()
            ds.Clear()
            ' The column order id, spalte1, spalte2, spalte5, spalte3 must match the header order
            ' in DGVFormat.
            xCmdCommandText = "select id,spalte1,spalte2,spalte5,spalte3 from tblcbgruppe where ablage = 'nein' ORDER by CAST(spalte3 as DEC)"
            cmd.CommandText = xCmdCommandText
            da.SelectCommand = cmd
            da.Fill(ds, "tblcbgruppe")
            DGVForm1.DataSource = ds
            DGVForm1.DataMember = "tblcbgruppe"
        Catch ex As Exception
            ' On failure only a generic message appears; formatting and the row count below still
            ' run.
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, "Fehler")
        Finally
            con.Close()
        End Try
        DGVFormat()
        txtdatensätze1.Text = DGVForm1.Rows.Count
    End Sub

    ''' <summary>
    ''' Sets headers by column position. The empty Catch absorbs the index error when fewer than
    ''' five columns are bound.
    ''' </summary>
    Public Sub DGVFormat()
        Try
            DGVForm1.Columns(0).HeaderText = "ID"
            DGVForm1.Columns(1).HeaderText = "Beschreibung"
            DGVForm1.Columns(2).HeaderText = "Bereich"
            DGVForm1.Columns(3).HeaderText = "DB-Feld"
            DGVForm1.Columns(4).HeaderText = "Sortierung"
        Catch ex As Exception
        End Try
        DGVForm1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
    End Sub

    ''' <summary>
    ''' Takes the id from the first cell of the current grid row and loads that record into the
    ''' detail fields. It does not clear fields first, so callers run Maskeleeren beforehand.
    ''' </summary>
    Public Sub Datenlesen()
        Try
            Dim xid As String
            ' With no current row this throws. The empty Catch swallows the error and lblInfo is
            ' then built from whatever txtID and txtspalte1 hold.
            xid = DGVForm1.CurrentRow.Cells(0).Value.ToString
            txtID.Text = xid

            ' Exit Sub inside the Try still runs the Finally, and it skips the lblInfo update at
            ' the end.
            If xid = "" Then
                Exit Sub
            End If
            con.Open()
            cmd.CommandText = "Select * from tblcbgruppe where ID = " & txtID.Text
            reader = cmd.ExecuteReader
            While reader.Read

                If Not IsDBNull(reader("spalte1")) Then
                    txtspalte1.Text = RTrim(reader("spalte1"))
                End If
                If Not IsDBNull(reader("spalte2")) Then
                    txtspalte2.Text = RTrim(reader("spalte2"))
                    ' The combo texts mirror the stored values so the selection boxes show the
                    ' current record.
                    ComboBox3.Text = txtspalte2.Text
                End If
                If Not IsDBNull(reader("spalte5")) Then
                    txtspalte5.Text = RTrim(reader("spalte5"))
                    ComboBox4.Text = txtspalte5.Text
                End If

                If Not IsDBNull(reader("spalte3")) Then
                    txtspalte3.Text = RTrim(reader("spalte3"))
                Else
                    ' A NULL sort value is shown as "0", which matches the default used for new
                    ' records.
                    txtspalte3.Text = "0"
                End If

            End While
            reader.Close()
        Catch ex As Exception
        Finally
            con.Close()
        End Try

        lblInfo.Text = txtID.Text & " - " & txtspalte1.Text
    End Sub

    ''' <summary>
    ''' Reads the pipe-separated group list from spalte74 of the tblbetriebsdaten row with ID 2 into
    ''' xxbetriebgruppen. A NULL column leaves the previous value in place.
    ''' </summary>
    Public Sub DatenlesenBetrieb()
        Dim xxid As String = "2"

        Try
            con.Open()
            cmd.CommandText = "Select * from tblbetriebsdaten where ID = " & xxid
            reader = cmd.ExecuteReader
            While reader.Read
                If Not IsDBNull(reader("spalte74")) Then
                    xxbetriebgruppen = RTrim(reader("spalte74"))
                End If
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Sets the error flag and leaves; the Finally still closes con.
            xfehler = "J"
            Exit Sub
        Finally
            con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Refills ComboBox4 and IDs in the same reader order, so item index and id index match.
    ''' </summary>
    Public Sub ComboBox4Laden()
        ComboBox4.Items.Clear()
        IDs.Clear()
        Try
            con.Open()
            cmd.CommandText = "Select * from tblwertemengen where ablage = 'nein'"
            reader = cmd.ExecuteReader
            While reader.Read
                ComboBox4.Items.Add(reader("spalte1"))
                IDs.Add(reader("id"))
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds ComboBox3 from the group string every time it is called, by re-reading the database
    ''' first.
    ''' </summary>
    Public Sub ComboBox3Laden()
        ComboBox3.Items.Clear()

        DatenlesenBetrieb()

        xbetriebgruppen = Split(xxbetriebgruppen, "|")
        ' The upper bound Count-2 drops the last split part, which is empty when the string ends
        ' with "|". For example, "A|B|C|" splits into 4 parts, C is 2, and A, B and C are added.
        Dim C As Integer = xbetriebgruppen.Count - 2
        For I As Integer = 0 To C
            ComboBox3.Items.Add(xbetriebgruppen(I))
        Next
    End Sub

    ''' <summary>
    ''' Uses the id that ComboBox4's selection put in txtid_1, and copies that tblwertemengen row's
    ''' spalte6 into txtspalte5. Errors are ignored.
    ''' </summary>
    Public Sub DatenlesenFelder()
        Try
            con.Open()
            cmd.CommandText = "select * from tblwertemengen where ID = " & txtid_1.Text
            reader = cmd.ExecuteReader
            While reader.Read
                If Not IsDBNull(reader("spalte6")) Then
                    txtspalte5.Text = RTrim(reader("spalte6"))
                End If

            End While
            reader.Close()
        Catch ex As Exception
        Finally
            con.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Archives the selected row instead of deleting it, stamping the date and user.
    ''' </summary>
    Public Sub Löschen()
        If txtID.Text = "" Then
            MsgBox("Wählen Sie einen Datensatz aus.", MsgBoxStyle.Information, "Achtung")
            Exit Sub
        End If

        If MsgBox("Wollen Sie den Datensatz wirklich löschen?" & vbNewLine & "ACHTUNG ES WERDEN AUCH ALLE DOKUMENTE DIE ZUGEORDNET SIND GELÖSCHT", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Try
            con.Open()

            cmd.Parameters.Clear()
            ' The ablage = 'nein' condition makes a repeated delete affect 0 rows, so no success
            ' message appears.
            cmd.CommandText = "update tblcbgruppe set ablage = 'ja', ablagedatum = @ablagedatum, ablagename = @ablagename " _
                & " where ID = @id and ablage = 'nein'"
            cmd.Parameters.AddWithValue("@ablagedatum", CStr(Date.Now))
            cmd.Parameters.AddWithValue("@ablagename", CStr(xbenutzer))
            cmd.Parameters.AddWithValue("@id", txtID.Text)

            Dim neuid = cmd.ExecuteNonQuery()
            If neuid > 0 Then
                MsgBox("Der Datensatz wurde gelöscht.", MsgBoxStyle.Information, "Information")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
        ' The title is switched to "… - löschen" so Logfile records that function. This step runs
        ' even when the update failed or changed nothing.
        Me.Text = xMaskenName & xlöschen
        Logfile()
        Maskeleeren()
        Datenbanksehen()
        Me.Text = xMaskenName & xanzeigen
    End Sub
    ''' <summary>
    ''' con is closed first in case it was left open. An open failure is swallowed and then surfaces
    ''' as the update's error message.
    ''' </summary>
    Public Sub Bearbeiten()
        con.Close()
        Try
            con.Open()
        Catch ex As Exception

        End Try


        Dim result As Integer
        Try
            xCmdCommandText = "update tblcbgruppe set spalte1 = @spalte1"
            xCmdCommandText += ", spalte2 = @spalte2"
            xCmdCommandText += ", spalte3 = @spalte3"
            xCmdCommandText += ", spalte5 = @spalte5"
            xCmdCommandText += ", ablage = 'nein'"
            xCmdCommandText += ", aender = @aender"
            xCmdCommandText += ", aendername = @aendername"
            xCmdCommandText += " where ID = @id and ablage = 'nein'"

            cmd.Parameters.Clear()
            cmd.CommandText = xCmdCommandText
            cmd.Parameters.AddWithValue("@spalte1", txtspalte1.Text)
            cmd.Parameters.AddWithValue("@spalte2", txtspalte2.Text)
            cmd.Parameters.AddWithValue("@spalte3", txtspalte3.Text)
            cmd.Parameters.AddWithValue("@spalte5", txtspalte5.Text)
            cmd.Parameters.AddWithValue("@aender", CStr(Date.Now))
            cmd.Parameters.AddWithValue("@aendername", CStr(xbenutzer))
            cmd.Parameters.AddWithValue("@id", txtID.Text)

            ' result stays 0 when this throws, so the success message in the Finally shows only
            ' for an actual change.
            result = cmd.ExecuteNonQuery

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            cmd.Parameters.Clear()
            con.Close()
            If result > 0 Then
                MsgBox("Die Dokumentengruppe " & txtspalte1.Text & " wurde geändert", MsgBoxStyle.Information, "Information")
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Inserts a new non-archived row with a fresh id, the entered values and the creator stamp,
    ''' then reloads the grid.
    ''' </summary>
    Public Sub Einfügen()
        Dim result As Integer
        Try
            con.Open()

            xCmdCommandText = "insert into tblcbgruppe (spalte1,spalte2,spalte5,spalte3,"
            xCmdCommandText += "id,"
            xCmdCommandText += "ablage,erfass,erfassname) "
            xCmdCommandText += "values (@spalte1, "
            xCmdCommandText += "@spalte2, "
            xCmdCommandText += "@spalte5, "
            xCmdCommandText += "@spalte3, "
            ' xnewid must be set before @id is added below. The lookup runs on conlid, so the open
            ' con is not disturbed.
            letzteIDermitteln()
            xCmdCommandText += "@id, "
            xCmdCommandText += "'nein', "
            xCmdCommandText += "@erfass, @erfassname)"

            cmd.Parameters.Clear()
            cmd.CommandText = xCmdCommandText
            cmd.Parameters.AddWithValue("@spalte1", txtspalte1.Text)
            cmd.Parameters.AddWithValue("@spalte2", txtspalte2.Text)
            cmd.Parameters.AddWithValue("@spalte5", txtspalte5.Text)
            cmd.Parameters.AddWithValue("@spalte3", txtspalte3.Text)
            cmd.Parameters.AddWithValue("@id", CStr(xnewid))
            cmd.Parameters.AddWithValue("@erfass", CStr(Date.Now))
            cmd.Parameters.AddWithValue("@erfassname", CStr(xbenutzer))

            result = cmd.ExecuteNonQuery
            If result > 0 Then
                MsgBox("Die Dokumentengruppe " & txtspalte1.Text & " wurde angelegt.", MsgBoxStyle.Information, "Information")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
        Datenbanksehen()
    End Sub
    ''' <summary>
    ''' Checks the required fields spalte1, spalte2 and spalte5 in that order. The first empty one
    ''' gets a message and focus, and saving is abandoned.
    ''' </summary>
    Public Sub PflichtfelderPrüfen()
        If txtspalte1.Text = "" Then
            MsgBox("Bitte Pflichtfelder auswählen", MsgBoxStyle.Exclamation, "Achtung")
            TabControl1.SelectTab(txtspalte1.Parent.TabIndex)
            txtspalte1.Focus()
            Exit Sub
        End If
        If txtspalte2.Text = "" Then
            MsgBox("Bitte Pflichtfelder auswählen", MsgBoxStyle.Exclamation, "Achtung")
            TabControl1.SelectTab(txtspalte2.Parent.TabIndex)
            txtspalte2.Focus()
            Exit Sub
        End If
        If txtspalte5.Text = "" Then
            MsgBox("Bitte Pflichtfelder auswählen", MsgBoxStyle.Exclamation, "Achtung")
            TabControl1.SelectTab(txtspalte5.Parent.TabIndex)
            txtspalte5.Focus()
            Exit Sub
        End If

        ' Only "B" and "N" write to the database. Any other mode skips straight to logging and
        ' resetting.
        Select Case txtModus.Text
            Case "B"
                Bearbeiten()
            Case "N"
                Einfügen()
        End Select

        ' Logfile runs before FelderLesen, so the log records the edit or new title rather than
        ' the view title. The steps after it reset the form to view mode "Z".
        Logfile()
        Maskeleeren()
        FelderLesen()
        Datenbanksehen()
        FelderFarbeDefault()
        Berechtigung()
        RechteSetzen()
        txtModus.Text = "Z"
    End Sub
    ''' <summary>
    ''' Re-selects column 1 of the current row, then moves one row down unless already at the last
    ''' row. For example, with 5 rows at index 4, x becomes 5 &gt; 4 and the selection stays.
    ''' </summary>
    Public Sub Vorwaerts()
        Dim count As Integer = DGVForm1.Rows.Count
        Dim x As Integer = DGVForm1.CurrentRow.Index
        DGVForm1.CurrentCell.Selected = False
        DGVForm1.CurrentCell = DGVForm1(1, x)
        DGVForm1.CurrentCell.Selected = True

        x = x + 1

        If x > count - 1 Then
            Exit Sub
        Else
            DGVForm1.CurrentCell.Selected = False
            DGVForm1.CurrentCell = DGVForm1(1, x)
            DGVForm1.CurrentCell.Selected = True
        End If
    End Sub
    ''' <summary>
    ''' Mirror of Vorwaerts: it moves one row up and stays put at index 0.
    ''' </summary>
    Public Sub Rueckwaerts()
        Dim count As Integer = DGVForm1.Rows.Count
        Dim x As Integer = DGVForm1.CurrentRow.Index
        DGVForm1.CurrentCell.Selected = False
        DGVForm1.CurrentCell = DGVForm1(1, x)
        DGVForm1.CurrentCell.Selected = True

        x = x - 1

        If x < 0 Then
            Exit Sub
        Else
            DGVForm1.CurrentCell.Selected = False
            DGVForm1.CurrentCell = DGVForm1(1, x)
            DGVForm1.CurrentCell.Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Builds the form hidden, runs the rights check (which may close the form) and the login check
    ''' (which may end the application), then styles it and loads data.
    ''' </summary>
    Private Sub dokugruppe_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ProviderStandardFB()
        Me.Visible = False
        Maskeleeren()
        Berechtigung()

        ' The flag is reset before closing so the next opening of the form starts clean.
        If xfehler = "J" Then
            xfehler = "N"
            Me.Visible = False
            Me.Close()
            Exit Sub
        End If

        Anmeldungok()

        RechteSetzen()

        Me.Text = xMaskenName & xanzeigen
        Cursor.Current = Cursors.WaitCursor

        txtdatensätze1.Text = "0"
        txtModus.Text = "Z"
        Funktionen()
        FelderLesen()
        Labeltext()
        FelderFarbeDefault()
        RechteSetzen()

        lblInfo.Text = Nothing
        Me.BackColor = xTabPageColor
        TabPage1.BackColor = xTabPageColor
        TabPage2.BackColor = xTabPageColor
        DGVForm1.EnableHeadersVisualStyles = False
        DGVForm1.ColumnHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVForm1.RowHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVForm1.RowsDefaultCellStyle.BackColor = xFelderTabelleDefaultColor

        For Each tbs As TabPage In TabControl1.Controls.OfType(Of TabPage)()
            tbs.AutoScroll = True
        Next
        ' The first row is selected before Datenlesen so it has a current row to read.
        ' ComboBox4Laden fills IDs before any combo selection can index into it.
        If txtmrechte.Text <> "" Then
            Datenbanksehen()
            If CInt(txtdatensätze1.Text) > 0 Then
                DGVForm1.CurrentCell.Selected = False
                DGVForm1.CurrentCell = DGVForm1(0, 0)
                DGVForm1.CurrentCell.Selected = True
            End If
            Datenlesen()
            ComboBox4Laden()

        End If
        Me.Visible = True
        Me.WindowState = FormWindowState.Maximized
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub cmdSpeichern_Click(sender As Object, e As EventArgs) Handles cmdspeichern.Click
        PflichtfelderPrüfen()
    End Sub
    ''' <summary>
    ''' Mode "N" is set before FelderSchreiben so its guard accepts the empty txtID and the title
    ''' becomes "… - neu". spalte3 starts at "0" as the sort value.
    ''' </summary>
    Private Sub cmdNeu_Click(sender As Object, e As EventArgs) Handles cmdneu.Click
        Maskeleeren()
        cmdändern.Enabled = False
        cmdspeichern.Enabled = True
        cmdneu.Enabled = False
        cmdlöschen.Enabled = False
        txtModus.Text = "N"
        FelderSchreiben()
        FelderFarbeBearbeiten()
        TabControl1.SelectTab(1)
        txtspalte3.Text = "0"
    End Sub
    Private Sub cmdlöschen_Click(sender As Object, e As EventArgs) Handles cmdlöschen.Click
        Löschen()
    End Sub
    Private Sub cmdschließen_Click(sender As Object, e As EventArgs) Handles cmdschließen.Click
        Me.Close()

    End Sub
    ''' <summary>
    ''' Reloads the current grid row in view mode and logs the view. FelderLesen sets the title
    ''' first, and Datenlesen fills lblInfo before Logfile reads both.
    ''' </summary>
    Private Sub cmdzeigen_Click(sender As Object, e As EventArgs) Handles cmdzeigen.Click
        FelderLesen()
        FelderFarbeDefault()
        Maskeleeren()
        Datenlesen()
        Berechtigung()
        RechteSetzen()
        txtModus.Text = "Z"
        Logfile()
        TabControl1.SelectTab(1)
    End Sub
    ''' <summary>
    ''' The mode must be "B" before FelderSchreiben, which requires a loaded id in that mode.
    ''' </summary>
    Private Sub cmdändern_Click(sender As Object, e As EventArgs) Handles cmdändern.Click
        txtModus.Text = "B"
        FelderSchreiben()
        TabControl1.SelectTab(1)
    End Sub
    ''' <summary>
    ''' The empty-grid check avoids Rueckwaerts touching a missing current row. Maskeleeren runs
    ''' before Datenlesen so no value from the previous row remains.
    ''' </summary>
    Private Sub btnrueckwaerts_Click(sender As Object, e As EventArgs) Handles btnrueckwaerts.Click
        If DGVForm1.Rows.Count = 0 Then
            Exit Sub
        End If
        If DGVForm1.Rows.Count = 0 Then
            Exit Sub
        End If

        Rueckwaerts()

        FelderLesen()
        Maskeleeren()
        txtModus.Text = "Z"
        Berechtigung()
        RechteSetzen()
        Datenlesen()
        FelderFarbeDefault()
    End Sub
    ''' <summary>
    ''' Same refresh as the backward button, except that default colors are not reapplied at the
    ''' end.
    ''' </summary>
    Private Sub btnvorwaerts_Click(sender As Object, e As EventArgs) Handles btnvorwaerts.Click
        If DGVForm1.Rows.Count = 0 Then
            Exit Sub
        End If

        Vorwaerts()

        FelderLesen()
        Maskeleeren()
        txtModus.Text = "Z"
        Berechtigung()
        RechteSetzen()
        Datenlesen()
    End Sub
    ''' <summary>
    ''' In edit and new modes the sort value is normalized to a whole number, for example "007"
    ''' becomes "7". Non-numeric input is replaced by "0" with a message.
    ''' </summary>
    Private Sub txtspalte3_Validated(sender As Object, e As EventArgs) Handles txtspalte3.Validated
        If txtModus.Text = "Z" Then
        Else
            If IsNumeric(txtspalte3.Text) Then
                txtspalte3.Text = Format(CDec(txtspalte3.Text), "####0")
                txtspalte3.SelectionStart = Len(txtspalte3.Text)
                txtspalte3.ScrollToCaret()
            Else
                txtspalte3.Text = "0"
                MsgBox("Nur numerische Werte erlaubt.", MsgBoxStyle.Information, xProduktName)
            End If

        End If
    End Sub
    ''' <summary>
    ''' The list and IDs are reloaded on every focus, so they reflect the current tblwertemengen
    ''' contents.
    ''' </summary>
    Private Sub ComboBox4_GotFocus(sender As Object, e As EventArgs) Handles ComboBox4.GotFocus
        ComboBox4Laden()
    End Sub
    ''' <summary>
    ''' Maps the selected index to its id through the parallel IDs list, then loads txtspalte5 from
    ''' that row. The guard skips the lookup when the box shows no text.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox4.SelectedIndexChanged
        If ComboBox4.Text = Nothing Then
            Exit Sub
        End If

        txtid_1.Text = IDs.Item(ComboBox4.SelectedIndex)
        DatenlesenFelder()
    End Sub

    Private Sub ComboBox3_GotFocus(sender As Object, e As EventArgs) Handles ComboBox3.GotFocus
        ComboBox3Laden()
    End Sub
    ''' <summary>
    ''' This is the only way txtspalte2 changes while editing, because FelderSchreiben keeps it
    ''' read-only.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        If ComboBox3.Text = Nothing Then
            Exit Sub
        End If
        txtspalte2.Text = ComboBox3.Text
    End Sub
    ''' <summary>
    ''' Loads the clicked row in view mode when rights exist. lblInfo is rebuilt from the grid's id
    ''' and description cells.
    ''' </summary>
    Private Sub DGVForm1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVForm1.CellClick
        If DGVForm1.Rows.Count = 0 Then
            Exit Sub
        End If
        Me.Text = xMaskenName & xanzeigen

        If txtmrechte.Text <> "" Then
            Maskeleeren()
            RechteSetzen()
            txtModus.Text = "Z"
            txtID.Text = DGVForm1.CurrentRow.Cells(0).Value.ToString
            Datenlesen()
            DGVFormat()
            FelderLesen()
            FelderFarbeDefault()
            lblInfo.Text = DGVForm1.CurrentRow.Cells(0).Value.ToString & " - " & DGVForm1.CurrentRow.Cells(1).Value.ToString
        Else
            Exit Sub
        End If
    End Sub

End Class
