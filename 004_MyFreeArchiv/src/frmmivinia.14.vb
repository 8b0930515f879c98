' Moves the tree view to the node that matches a document type and loads the other document types
' that share the current tree key. It copies those types into empty grid cells, checks that any
' document types exist, and saves the window state when the form closes. TreeView1Selektieren
' reads a menu text in which each line holds comma fields: the key is in field 2 and child indexes
' start at field 3. The database methods use the shared con and cmd objects, opening them before
' each statement and closing them in Finally. A missing document type is signalled by setting
' xfehler to "J". FormClosing fills xwindowstate before it calls SplitterDistanceSave.
Imports MyFreeArchiv.Module1
Imports MyFreeArchiv.clsTree
Imports MyFreeArchivDLL
Partial Public Class frmmivinia
    Inherits System.Windows.Forms.Form

#Region "Sonstige Subs"
    Public Sub TreeView1Selektieren()
        ' An empty text, or one that Like matches against "MyFreeArchiv-Dokumen*", leaves the tree
        ' as it is.
        If txttreeview1String.Text = Nothing Or txttreeview1String.Text Like "MyFreeArchiv-Dokumen*" Then Exit Sub

        Dim xxDokumentenart As String
        ' The surrounding asterisks turn the Like test below into a contains-match, and both sides
        ' are upper-cased there, so letter case does not matter.
        xxDokumentenart = "*" & txttreeview1String.Text & "*"

        Dim xStr() As String
        ' The new menu text takes precedence; the standard menu text is used only when the new one
        ' is empty.
        If txtstdmenueneu.Text = Nothing Then
            ' CChar keeps only the first character of vbNewLine, the carriage return, so each
            ' piece still carries a line feed that the Replace below strips.
            xStr = txtstdmenue.Text.Split(CChar(vbNewLine))
        Else
            xStr = txtstdmenueneu.Text.Split(CChar(vbNewLine))
        End If
        For xi = 0 To xStr.Length - 1
            Try
                Dim xStr2 As String
                xStr2 = xStr(xi)
                xStr2 = xStr2.Replace(vbCr, "").Replace(vbLf, "")
                If xStr2.ToUpper Like xxDokumentenart.ToUpper Then
                    ' Field 2 must equal the tree key, and each field from index 3 on is a child
                    ' index for one more tree level.
                    Dim xBez() As String = Split(xStr2, ",")
                    ' With six comma fields xAnzahl is 4, so Case 4 walks Nodes(field
                    ' 3).Nodes(field 4) and does not read field 5.
                    Dim xAnzahl As Integer = xBez.Count - 2
                    ' Lines with another key are skipped even when the type text matches. A line
                    ' with fewer than three fields throws here, and the outer Catch shows the
                    ' message before the loop goes on.
                    If xBez(2) <> RTrim(txttreekey.Text) Then Continue For
                    Try
                        ' Cases 0 to 2 select nothing, so the steps after the Select act on
                        ' whatever node was already selected.
                        Select Case xAnzahl
                            Case "0"
                            Case "1"
                            Case "2"
                            Case "3"
                                ' A non-numeric field or an index past the child count throws, and
                                ' the inner Catch shows the message while the loop moves on to the
                                ' next line.
                                Me.TreeView1.SelectedNode = Me.TreeView1.Nodes(CInt(xBez(3)))
                            Case "4"
                                Me.TreeView1.SelectedNode = Me.TreeView1.Nodes(CInt(xBez(3))).Nodes(CInt(xBez(4)))
                            Case "5"
                                Me.TreeView1.SelectedNode = Me.TreeView1.Nodes(CInt(xBez(3))).Nodes(CInt(xBez(4))).Nodes(CInt(xBez(5)))
                            Case "6"
                                Me.TreeView1.SelectedNode = Me.TreeView1.Nodes(CInt(xBez(3))).Nodes(CInt(xBez(4))).Nodes(CInt(xBez(5))).Nodes(CInt(xBez(6)))
                            Case "7"
                                Me.TreeView1.SelectedNode = Me.TreeView1.Nodes(CInt(xBez(3))).Nodes(CInt(xBez(4))).Nodes(CInt(xBez(5))).Nodes(CInt(xBez(6))).Nodes(CInt(xBez(7)))
                            Case "8"
                                Me.TreeView1.SelectedNode = Me.TreeView1.Nodes(CInt(xBez(3))).Nodes(CInt(xBez(4))).Nodes(CInt(xBez(5))).Nodes(CInt(xBez(6))).Nodes(CInt(xBez(7))).Nodes(CInt(xBez(8)))
                            Case "9"
                                Me.TreeView1.SelectedNode = Me.TreeView1.Nodes(CInt(xBez(3))).Nodes(CInt(xBez(4))).Nodes(CInt(xBez(5))).Nodes(CInt(xBez(6))).Nodes(CInt(xBez(7))).Nodes(CInt(xBez(8))).Nodes(CInt(xBez(9)))
                            Case "10"
                                Me.TreeView1.SelectedNode = Me.TreeView1.Nodes(CInt(xBez(3))).Nodes(CInt(xBez(4))).Nodes(CInt(xBez(5))).Nodes(CInt(xBez(6))).Nodes(CInt(xBez(7))).Nodes(CInt(xBez(8))).Nodes(CInt(xBez(9))).Nodes(CInt(xBez(10)))
                            Case "11"
                                Me.TreeView1.SelectedNode = Me.TreeView1.Nodes(CInt(xBez(3))).Nodes(CInt(xBez(4))).Nodes(CInt(xBez(5))).Nodes(CInt(xBez(6))).Nodes(CInt(xBez(7))).Nodes(CInt(xBez(8))).Nodes(CInt(xBez(9))).Nodes(CInt(xBez(10))).Nodes(CInt(xBez(11)))
                            Case Else
                                ' A depth above 11 shows the count and ends the search without
                                ' selecting anything.
                                MsgBox("Zu viele Menüs." & vbNewLine & "Bitte spielen Sie ein neues Update ein. Bitte geben Sie diese Zahl an : " & xAnzahl, MsgBoxStyle.Information, xProduktName)
                                Exit For
                        End Select
                        ' A failed Expand is ignored so that the highlight, focus and refresh
                        ' below still run.
                        Try
                            Me.TreeView1.SelectedNode.Expand()
                        Catch ex As Exception
                        End Try
                        Me.TreeView1.SelectedNode.BackColor = Color.White
                        TreeView1.Focus()
                        Call Refresh()
                        ' Only the first line that matches both the type and the key is used.
                        Exit For
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Next
    End Sub
    Public Sub DatenLesenDokumentenart()
        ' The first row raises ichx to 30, which fills txtdbid31. The tenth row fills txtdbid40,
        ' and any further rows hit no case and are ignored.
        Dim ichx As Integer = 29 'Texbox fängt bei 31 an
        ' Prüfen ob Datensaätze vorhanden sind
        Dim xAnzahlDokumentenart As Integer
        ' Errors from Open, such as a connection that is already open, are swallowed, and the
        ' command runs on whatever state con is in.
        Try : con.Open() : Catch : End Try
        Try
            ' Doubling single quotes keeps the key inside the SQL string literal.
            cmd.CommandText = "select count(*) from tbldokumentenart where ablage = 'nein' and spalte4 = 'P' and spalte6 = '" & txttreekey.Text.Replace("'", "''") & "'"
            Dim reccount As Integer = cmd.ExecuteScalar
            xAnzahlDokumentenart = reccount
        Catch ex As System.Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
        ' If the count query fails, the count stays 0, so this message also appears in that case.
        If xAnzahlDokumentenart = 0 Then
            MsgBox("Keine Dokumentenart angelegt!", MsgBoxStyle.Critical, xProduktName)
            xfehler = "J"
        Else
            'Tabelle "tbldokumentenart" setzen auf "J"
            Try : con.Open() : Catch : End Try
            Try
                ' Marking the current document type (spalte15 equal to txtdbspalte) with J keeps
                ' it out of the select below, which reads only rows where spalte14 is N.
                xCmdCommandText = "update tbldokumentenart set spalte14 = 'J'"
                xCmdCommandText &= " where ablage = '" & "nein" & "' and spalte4 = 'P' and spalte15 = '" & txtdbspalte.Text.Replace("'", "''") & "' and spalte6 = '" & txttreekey.Text.Replace("'", "''") & "'"
                cmd.CommandText = xCmdCommandText
                anzahl = cmd.ExecuteNonQuery
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                con.Close()
            End Try
            Me.Cursor = Cursors.WaitCursor
            Try : con.Open() : Catch : End Try
            Try
                ' txtdbid30 holds the current type, while txtdbid31 onward receive the remaining
                ' types in spalte15 order.
                txtdbid30.Text = txtdbspalte.Text
                cmd.CommandText = "select * from tbldokumentenart where ablage = 'nein' and spalte4 = 'P' and spalte6 = '" & txttreekey.Text.Replace("'", "''") & "' and spalte14 = 'N' order by spalte15 ASC"
                reader = cmd.ExecuteReader()
                ' Text boxes beyond the number of rows read keep their earlier text, because
                ' nothing here clears them.
                While reader.Read()
                    ichx = ichx + 1
                    Select Case ichx
                        Case "30"
                            txtdbid31.Text = RTrim(reader.Item("spalte15"))
                        Case "31"
                            txtdbid32.Text = RTrim(reader.Item("spalte15"))
                        Case "32"
                            txtdbid33.Text = RTrim(reader.Item("spalte15"))
                        Case "33"
                            txtdbid34.Text = RTrim(reader.Item("spalte15"))
                        Case "34"
                            txtdbid35.Text = RTrim(reader.Item("spalte15"))
                        Case "35"
                            txtdbid36.Text = RTrim(reader.Item("spalte15"))
                        Case "36"
                            txtdbid37.Text = RTrim(reader.Item("spalte15"))
                        Case "37"
                            txtdbid38.Text = RTrim(reader.Item("spalte15"))
                        Case "38"
                            txtdbid39.Text = RTrim(reader.Item("spalte15"))
                        Case "39"
                            txtdbid40.Text = RTrim(reader.Item("spalte15"))
                    End Select
                End While
                reader.Close()
            Catch ex As System.Exception
                MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf (1)", MsgBoxStyle.Critical, xProduktName)
                MsgBox(ex.Message)
            Finally
                con.Close()
            End Try
            'Tabelle "tbldokumentenart" setzen auf "N"
            Try : con.Open() : Catch : End Try
            Try
                ' Setting the marked row back to N returns the table to its earlier state, so the
                ' next call sees every row as N again.
                xCmdCommandText = "update tbldokumentenart set spalte14 = 'N'"
                xCmdCommandText &= " where ablage = '" & "nein" & "' and spalte4 = 'P' and spalte15 = '" & txtdbspalte.Text.Replace("'", "''") & "' and spalte6 = '" & txttreekey.Text.Replace("'", "''") & "'"
                cmd.CommandText = xCmdCommandText
                anzahl = cmd.ExecuteNonQuery
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                con.Close()
            End Try
            '--------------------------------------------------------------------------------------
            Dim i As Integer
            ' Rows.Count - 1 is the last index, so every grid row is visited.
            Dim xAnzahl As Integer = DGVForm1.Rows.Count - 1
            For i = 0 To xAnzahl
                'spalte31_1
                If txtdbid31.Text <> Nothing Then
                    ' Only empty cells are filled, so values already in the grid stay; txtdbid30
                    ' is never copied.
                    If DGVForm1.Rows(i).Cells.Item("spalte31_1").Value = Nothing Then DGVForm1.Rows(i).Cells.Item("spalte31_1").Value = txtdbid31.Text
                End If

                'spalte32_1
                If txtdbid32.Text <> Nothing Then
                    If DGVForm1.Rows(i).Cells.Item("spalte32_1").Value = Nothing Then DGVForm1.Rows(i).Cells.Item("spalte32_1").Value = txtdbid32.Text
                End If

                'spalte33_1
                If txtdbid33.Text <> Nothing Then
                    If DGVForm1.Rows(i).Cells.Item("spalte33_1").Value = Nothing Then DGVForm1.Rows(i).Cells.Item("spalte33_1").Value = txtdbid33.Text
                End If

                'spalte34_1
                If txtdbid34.Text <> Nothing Then
                    If DGVForm1.Rows(i).Cells.Item("spalte34_1").Value = Nothing Then DGVForm1.Rows(i).Cells.Item("spalte34_1").Value = txtdbid34.Text
                End If

                'spalte35_1
                If txtdbid35.Text <> Nothing Then
                    If DGVForm1.Rows(i).Cells.Item("spalte35_1").Value = Nothing Then DGVForm1.Rows(i).Cells.Item("spalte35_1").Value = txtdbid35.Text
                End If

                'spalte36_1
                If txtdbid36.Text <> Nothing Then
                    If DGVForm1.Rows(i).Cells.Item("spalte36_1").Value = Nothing Then DGVForm1.Rows(i).Cells.Item("spalte36_1").Value = txtdbid36.Text
                End If

                'spalte37_1
                If txtdbid37.Text <> Nothing Then
                    If DGVForm1.Rows(i).Cells.Item("spalte37_1").Value = Nothing Then DGVForm1.Rows(i).Cells.Item("spalte37_1").Value = txtdbid37.Text
                End If

                'spalte38_1
                If txtdbid38.Text <> Nothing Then
                    If DGVForm1.Rows(i).Cells.Item("spalte38_1").Value = Nothing Then DGVForm1.Rows(i).Cells.Item("spalte38_1").Value = txtdbid38.Text
                End If

                'spalte39_1
                If txtdbid39.Text <> Nothing Then
                    If DGVForm1.Rows(i).Cells.Item("spalte39_1").Value = Nothing Then DGVForm1.Rows(i).Cells.Item("spalte39_1").Value = txtdbid39.Text
                End If

                'spalte40_1
                If txtdbid40.Text = Nothing Then Continue For
                If DGVForm1.Rows(i).Cells.Item("spalte40_1").Value = Nothing Then DGVForm1.Rows(i).Cells.Item("spalte40_1").Value = txtdbid40.Text

            Next i
            Me.Cursor = Cursors.Default

        End If
    End Sub
    ''' <summary>
    ''' Runs only the count check from DatenLesenDokumentenart, without touching spalte14, the text
    ''' boxes or the grid. Here xfehler is only set to J and never cleared.
    ''' </summary>
    Public Sub DokumentenartCount()
        Dim xAnzahlDokumentenart As Integer
        Try : con.Open() : Catch : End Try
        Try
            cmd.CommandText = "select count(*) from tbldokumentenart where ablage = 'nein' and spalte4 = 'P' and spalte6 = '" & txttreekey.Text.Replace("'", "''") & "'"
            Dim reccount As Integer = cmd.ExecuteScalar
            xAnzahlDokumentenart = reccount
        Catch ex As System.Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
        If xAnzahlDokumentenart = 0 Then
            MsgBox("Keine Dokumentenart angelegt!", MsgBoxStyle.Critical, xProduktName)
            xfehler = "J"
        End If

    End Sub
#End Region


    Private Sub frmmivinia_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Clearing first means that a window state outside the three cases keeps only the size and
        ' position parts.
        xwindowstate = Nothing
        If Me.WindowState = FormWindowState.Maximized Then
            xwindowstate = "Max"
        ElseIf Me.WindowState = FormWindowState.Minimized Then
            xwindowstate = "Min"
        ElseIf Me.WindowState = FormWindowState.Normal Then
            xwindowstate = "Nor"
        End If
        ' A maximized 800x600 window at (10,20) gives "Max|800|600|{X=10,Y=20}|".
        xwindowstate = xwindowstate & "|" & Me.Width & "|" & Me.Height & "|" & Me.Location.ToString & "|"

        Call SplitterDistanceSave()
        'Aufräumen TMP
        Try
            ' Any failure, such as a locked file, ends the cleanup silently and leaves the
            ' remaining files in place.
            Dim dateien() As String = IO.Directory.GetFiles(userDir & "\MyFreeArchiv\TMP")
            For Each datei As String In dateien
                IO.File.Delete(datei)
            Next
        Catch ex As Exception
        End Try

        ' Only modes N and B ask for confirmation, and answering No cancels closing. The window
        ' state, splitter and temp-file steps above have already run by then.
        If txtModus.Text = "N" Or txtModus.Text = "B" Then
            If System.Windows.Forms.MessageBox.Show(xMaskenName & " Maske schließen?", xProduktName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                e.Cancel = True
            End If
        End If
        ' The client data file is deleted even when closing was cancelled above.
        If IO.File.Exists(_DataFileClient) Then
            IO.File.Delete(_DataFileClient)
        End If

    End Sub

End Class
