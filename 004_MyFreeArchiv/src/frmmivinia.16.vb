' Lets the user drop files from the file system onto the DGVForm1 grid, turning each file into a
' new row filled with keys from the current record, path parts, size, date and rights flags. It
' also opens the help file. It can move the selected rows to another object picked in frmdmssuche
' and write that change to tbldokumente. Shared form state links these steps: xpwid and txtModus
' gate the drop, and frmdmssuche must leave its choice in xdmssuchekey before the reassignment
' reads it. The reassignment then drives con, cmd, xCommandText and xPosLoesch row by row before
' the counters, markings and grid are refreshed.
Partial Public Class frmmivinia
    Inherits System.Windows.Forms.Form

    Private Sub DGVForm1_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles DGVForm1.DragDrop
        ' Drops are accepted only when xpwid is "1"; any other value ignores the drop silently.
        If xpwid = "1" Then
        Else
            Return
        End If

        If txtModus.Text = "Z" Then
            MsgBox("Funktion nur bei ändern erlaubt", MsgBoxStyle.Information, xProduktName)
            Return
        End If

        Dim wertx, wertx1 As String
        Dim i, ll, ln As Integer
        Dim xtextfont2 As String
        Dim xFilehi As String
        Dim fi As IO.FileInfo
        Dim xlastwritedatum As Date
        Dim lllängeerg As Int64
        Dim lllänge As String

        ' Both temporary folders are emptied on every accepted drop, even one later ignored
        ' because rows are selected; any delete or missing-folder error is swallowed.
        Try
            For Each foundFile1 As String In IO.Directory.GetFiles(userDir & "\MyFreeArchiv\TMP")
                IO.File.Delete(foundFile1)
            Next
        Catch ex As Exception
        End Try
        Try
            For Each foundFile1 As String In IO.Directory.GetFiles("C:\MJCWAWIDMSFiles")
                IO.File.Delete(foundFile1)
            Next
        Catch ex As Exception
        End Try

        ln = txtdatensätze4.Text

        ' A drop onto a grid that has selected rows adds nothing.
        If Me.DGVForm1.SelectedRows.Count > 0 Then Return

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            For Each file As String In e.Data.GetData(DataFormats.FileDrop)
                ' Dropped folders are skipped, so only files become rows.
                If IO.Directory.Exists(file) Then Continue For

                i = Me.DGVForm1.Rows.Add()
                ' The path is kept with "\" separators, which the code splits on (Mono hands in "/").
                DGVForm1.Rows(i).Cells("txtbildpfad1").Value = file.Replace("/", "\")

                ' A freshly added row has no artid, so the current record's keys (txtID,
                ' txtspalte5, txtspalte14) are always copied in. The object id also goes to cell
                ' spalte30 and the object's column to spalte30_1, which the save writes it into.
                wertx1 = DGVForm1.Rows(i).Cells("txtartid1").Value

                If wertx1 = "" Then
                    DGVForm1.Rows(i).Cells("txtartid1").Value = txtID.Text
                    DGVForm1.Rows(i).Cells("txtabasid1").Value = txtspalte5.Text
                    DGVForm1.Rows(i).Cells("tbldmsid1").Value = txtspalte14.Text
                    DGVForm1.Rows(i).Cells("spalte30").Value = txtID.Text
                    DGVForm1.Rows(i).Cells("spalte30_1").Value = txtdbspalte.Text

                End If

                DGVForm1.NotifyCurrentCellDirty(True)

                fi = New IO.FileInfo(DGVForm1.Rows(i).Cells("txtbildpfad1").Value)

                xlastwritedatum = fi.LastWriteTime
                lllängeerg = fi.Length

                ' Size text uses 1024-based steps, e.g. 1536 bytes gives 1536 / 1024 = 1.5, shown
                ' as "1.50 KB" with the culture's decimal separator.
                Select Case lllängeerg
                    Case 0 To 1023
                        lllänge = CStr(lllängeerg) & " Byte"
                    Case 1024 To 1048575
                        lllänge = Format(lllängeerg / 1024, "###0.00") & " KB"
                    Case 1048576 To 1073741823
                        lllänge = Format(lllängeerg / 1048576, "###0.00") & " MB"
                    Case Is >= 1073741824
                        lllänge = Format(lllängeerg / 1073741824, "###0.00") & " GB"
                End Select

                DGVForm1.Rows(i).Cells("tlastwritedatum1").Value = xlastwritedatum
                DGVForm1.Rows(i).Cells("tldateilength1").Value = lllänge

                Dim Worte() As String
                ' The extension is the text after the last "." of the whole path; a path without
                ' any dot yields the entire path here. The original-case extension is also left in
                ' xFileArtNormal.
                Worte = Split(DGVForm1.Rows(i).Cells("txtbildpfad1").Value, ".")
                ll = Worte.Length - 1
                xtextfont2 = Worte(ll)
                xFileArtNormal = xtextfont2

                xtextfont2 = xtextfont2.ToUpper
                DGVForm1.Rows(i).Cells("tlfileart1").Value = xtextfont2.ToUpper


                ' The base name is the last path segment without its final extension, e.g.
                ' "a.b.pdf" splits into three parts and rejoins as "a.b", while "report.pdf" or
                ' "readme" keeps part 0.
                Worte = Split(DGVForm1.Rows(i).Cells("txtbildpfad1").Value, "\")
                ll = Worte.Length - 1
                xFilehi = Worte(ll)

                Worte = Split(xFilehi, ".")
                xFilehi = Nothing

                If Worte.Length <= 2 Then
                    xFilehi += Worte(0)
                Else
                    For half = 0 To Worte.Length - 2
                        xFilehi += Worte(half) & "."
                    Next
                    xFilehi = xFilehi.Substring(0, Len(xFilehi) - 1)
                End If

                DGVForm1.Rows(i).Cells("tlfilename1").Value = xFilehi.ToUpper
                xFileNameNormal = xFilehi

                ' tblnurpfad1 collects every segment but the file name, each followed by "\", e.g.
                ' "C:\Docs\a.pdf" gives "C:\Docs\".
                Worte = Split(DGVForm1.Rows(i).Cells("txtbildpfad1").Value, "\")
                ll = Worte.Length - 1

                For k As Integer = 0 To ll - 1
                    DGVForm1.Rows(i).Cells("tblnurpfad1").Value += Worte(k) + "\"
                Next

                ' Starting at 1 skips the drive segment, so the same example gives "Docs\" and
                ' suffix "a.pdf". A file directly under the drive root leaves these three cells
                ' empty because the loop never runs.
                For half = 1 To ll - 1
                    DGVForm1.Rows(i).Cells("tblordnerstruktur1").Value = txttreeviewname.Text
                    DGVForm1.Rows(i).Cells("tblordnerstrukturorginal1").Value += Worte(half) + "\"
                    DGVForm1.Rows(i).Cells("tbldateinamesuffix").Value = Worte(ll)
                Next

                ' New rows get the dropping user's xpwid and all rights flags set, with display
                ' group "1".
                DGVForm1.Rows(i).Cells("tblxpwid1").Value = xpwid

                'ANZEIGEN
                DGVForm1.Rows(i).Cells("tblanzeigen1").Value = True
                'BEARBEITEN
                DGVForm1.Rows(i).Cells("tblbearbeiten1").Value = True
                'LÖSCHEN
                DGVForm1.Rows(i).Cells("tblloeschen1").Value = True
                'DIES BIN ICH
                DGVForm1.Rows(i).Cells("tblichbins").Value = True
                DGVForm1.Rows(i).Cells("tblanzgruppe").Value = "1"


                ' The comparison key joins the upper-case name, the date text stripped of dots,
                ' colons and spaces, and "." plus the upper-case extension.
                wertx = DGVForm1.Rows(i).Cells("tlastwritedatum1").Value
                wertx = Replace(wertx, ".", "")
                wertx = Replace(wertx, ":", "")
                wertx = Replace(wertx, " ", "")

                DGVForm1.Rows(i).Cells("tbl1vgldatei").Value = DGVForm1.Rows(i).Cells("tlfilename1").Value & wertx & "." & DGVForm1.Rows(i).Cells("tlfileart1").Value

                DGVForm1.Update()

            Next
        End If
    End Sub

    ''' <summary>
    ''' Only file drops show the copy cursor; other data gets no effect.
    ''' </summary>
    Private Sub DGVForm1_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles DGVForm1.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub btnrueckwaerts_Click(sender As System.Object, e As System.EventArgs) Handles btnrueckwaerts.Click
        If Me.DGVFormDokumente.Rows.Count = 0 Then Return

    End Sub

    Private Sub btnvorwaerts_Click(sender As System.Object, e As System.EventArgs) Handles btnvorwaerts.Click
        If Me.DGVFormDokumente.Rows.Count = 0 Then Return

    End Sub

    Private Sub btnhilfe_Click(sender As System.Object, e As System.EventArgs) Handles btnhilfe.Click
        ' The help file must exist under the user's MyFreeArchiv folder before it is opened with
        ' its associated program.
        If IO.File.Exists(userDir & "\MyFreeArchiv\MyFreeArchiv.chm") Then
        Else
            MsgBox("Hilfedatei nicht vorhanden.", MsgBoxStyle.Critical, xProduktName)
            Exit Sub
        End If

        Try
            System.Diagnostics.Process.Start(userDir & "\MyFreeArchiv\MyFreeArchiv.chm")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, xProduktName)
        End Try

    End Sub

    Private Sub btnzuordnungobjekt_Click(sender As System.Object, e As System.EventArgs) Handles btnzuordnungobjekt.Click
        TreeView1Selektieren()

        If Me.DGVForm1.SelectedRows.Count > 0 Then
        Else
            MessageBox.Show("Es muss mindestens eine Zeile markiert sein!", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Cursor = Cursors.WaitCursor
        ' xtreewoher is set to "1" before the modal search opens. The search's choice is read back
        ' from xdmssuchekey, and an empty key (or Nothing, which compares equal) means nothing was
        ' chosen.
        xtreewoher = "1"

        frmdmssuche.ShowDialog()

        Cursor = Cursors.Default

        If xdmssuchekey = vbNullString Then Exit Sub

        If MessageBox.Show("Sollen diese Zuordnungen (markiert) geändert werden?", xProduktName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
        Else
            Exit Sub
        End If

        ' The key must hold at least three "_"-separated parts. Part 0 becomes the artid, parts
        ' 0-1-2 the DMS id, and part 1 the new spalte5. The last part names the new object's
        ' column, which gets the object id too.
        Dim token = xdmssuchekey.Split(New Char() {"_"c})
        ' Example: key "A_B_C_X" sets artid "A", DMS id "A-B-C", spalte5 "B" and names column X.
        Dim xSpalte5neu As String = token(1)
        For Each iRow As Object In Me.DGVForm1.SelectedRows

            iRow.Cells("txtartid1").Value = token(0)
            iRow.Cells("tbldmsid1").Value = token(0) + "-" + token(1) + "-" + token(2)

        Next

        ' Declining the save rebuilds the grid with DGVForm1Dokumente and DGVFormat1 and writes
        ' nothing to the database.
        If MessageBox.Show("Speichern?", xProduktName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
        Else
            Call DGVForm1Dokumente()
            Call DGVFormat1()
            Exit Sub
        End If

        ' The connection is closed first, so each row's Open starts from a closed state; opening
        ' an already open connection would throw.
        con.Close()

        Dim anzahl1 As Integer

        ' Each row gets its own open/update/close. A failed update shows the error and SQL,
        ' and no log entry is written for that row.
        For Each iRow As Object In Me.DGVForm1.SelectedRows
            con.Open()
            Try
                xCommandText = "update tbldokumente set spalte1 = @spalte1"
                xCommandText += ", spalte14 = @spalte14"
                xCommandText += ", spalte5 = @spalte5"
                ' The extra column is added only for keys with more than three parts whose last
                ' part is non-empty. Its name passes through SqlName because column names cannot
                ' be parameters, and it receives the same @spalte1 value.
                If token.Length > 3 AndAlso token(token.Length - 1) <> "" Then xCommandText += ", " & SqlName(token(token.Length - 1)) & " = @spalte1"
                ' Every reassigned row is set to ablage 'nein', with the change time stored as the
                ' text of the current date and time.
                xCommandText += ", ablage = 'nein', "
                xCommandText += "aender = @aender, "
                xCommandText += "aendername = @aendername"
                xCommandText += " where ID = @ID"
                cmd.CommandText = xCommandText
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@spalte1", iRow.Cells("txtartid1").Value)
                cmd.Parameters.AddWithValue("@spalte14", iRow.Cells("tbldmsid1").Value)
                cmd.Parameters.AddWithValue("@spalte5", xSpalte5neu)
                cmd.Parameters.AddWithValue("@aender", CStr(Date.Now))
                cmd.Parameters.AddWithValue("@aendername", xbenutzer)
                ' The database row is found by the image id held in txtbildid1, not by the grid
                ' position.
                cmd.Parameters.AddWithValue("@ID", iRow.Cells("txtbildid1").Value)
                anzahl1 = cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message)
                MsgBox(xCommandText)
                con.Close()
                Continue For
            Finally
                cmd.Parameters.Clear()
            End Try
            con.Close()

            ' LogfilePos takes its text from xPosLoesch, here "Geändert
            ' DMS__artid__bildid__dmsid".
            xPosLoesch = "Geändert DMS__" & iRow.Cells("txtartid1").Value.ToString & "__" & iRow.Cells("txtbildid1").Value.ToString & "__" & iRow.Cells("tbldmsid1").Value.ToString

            Call LogfilePos()
        Next

        Call DatenbankDokumenteCount()
        Call DatenbankDokumenteOCRCount()

        ' xDokumenteAnzahl1 keeps its value only for the KUNDE and VERKAUF groups and is reset to
        ' 0 otherwise.
        Select Case txtgruppe.Text
            Case "KUNDE"
            Case "VERKAUF"
            Case Else
                xDokumenteAnzahl1 = 0
        End Select

        ' All markings are reset before the selection is marked again and the visible documents
        ' are reloaded.
        Call DatenbankDokumenteMarkierenauf0()
        If xDokumenteAnzahl > 0 Then
            Call DatenbankDokumenteMarkierenSelektion()
        End If

        Call DatenbankDokumenteMarkierenSelektion()

        Call DatenbanksehenDokumenteSelektionXPWID()
        Call DGVForm1Dokumente()

    End Sub

End Class
