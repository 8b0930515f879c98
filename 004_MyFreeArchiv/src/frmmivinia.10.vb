Imports System.Data.SqlClient
Imports Microsoft
Imports FirebirdSql.Data.FirebirdClient
Imports System.Drawing.Imaging
Imports System.IO.Compression
Imports System.IO
Imports MyFreeArchivDLL
Imports MyFreeArchivDLL.MyFreeArchivDLLFunktion

Partial Public Class frmmivinia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes every DataGridView row of DGVForm1 to tbldokumente. Rows with a positive ID in the
    ''' first cell are updated. Other rows are inserted under a fresh ID and then have their file
    ''' stored through ObjectStreamIMG. Shared fields (con, cmd, xCommandText, xnewid, xa3,
    ''' xPosLoesch) carry state between the steps, and ProgressBar2 and txtstatusbar2 show progress
    ''' while the method runs.
    ''' </summary>
    Sub BearbeitenDokumenteDGVForm1_AlterZugriff()
        Dim anti As Integer
        Dim dat2a3 As String
        Dim anti2 As Integer
        ' Index of the last grid row, because the loop below runs inclusively from 0. With 5 rows,
        ' anzaeh is 4 and rows 0 to 4 are visited.
        Dim anzaeh As Integer = DGVForm1.Rows.Count - 1
        ' Per-row skip flag. "J" means the insert path must not store the file stream, and control
        ' jumps straight to the progress update at weiterb.
        Dim wfrage As String = "N"
        ' The progress bar and status text are reset and shown first, and Me.Refresh repaints them
        ' before the long loop blocks the UI thread.
        ProgressBar2.Value = 0
        ProgressBar2.Visible = True
        txtstatusbar2.Text = Nothing
        txtstatusbar2.Text = vbCrLf & vbCrLf & "Dokumente werden in DB eingetragen ..."
        txtstatusbar2.Visible = True
        Me.Refresh()
        ' Any exception from Open is swallowed. The loop then works with con in whatever state it
        ' already has, whether it is open or not.
        Try
            con.Open()
        Catch ex As Exception
        End Try

        For anti2 = 0 To anzaeh
            Dim DGVForm1_id_handle As Integer = DGVForm1.Rows(anti2).Cells(0).Value
            Dim pfad_handle As String = DGVForm1.Rows(anti2).Cells("txtbildpfad1").Value
            Dim neuername_handle As String = DGVForm1.Rows(anti2).Cells("tblnurpfad1").Value
            Dim xNeuerFile As String = xFileNameNormal & "." & xFileArtNormal

            ' The original file name is the last backslash-separated segment of the path. For
            ' "C:\scan\brief.pdf", d2 is {"C:", "scan", "brief.pdf"}, the last index is 2, and
            ' xFileNameOrginal becomes "brief.pdf". It is later written to spalte19.
            Dim d2() As String = Split(DGVForm1.Rows(anti2).Cells("txtbildpfad1").Value, "\")
            Dim anzahdannhich As Integer = d2.Length - 1
            xFileNameOrginal = d2(anzahdannhich)

            ' Both shared values are reset for each row, so that SQL text or a skip decision from
            ' the previous row does not carry over.
            xCommandText = ""
            wfrage = "N"

            ' A positive ID in cell 0 marks an existing record. The UPDATE below is keyed by the
            ' value in txtbildid1, not by cell 0.
            If DGVForm1_id_handle > 0 Then  'Update here
                Dim rowsAffected As Integer
                xPosLoesch = Nothing
                Try
                    xCommandText += "update tbldokumente set spalte1 = @spalte1"
                    xCommandText += ", spalte2 = @spalte2, "
                    xCommandText += "spalte3 = @spalte3, "
                    xCommandText += "spalte4 = @spalte4"
                    xCommandText += ", spalte6 = @spalte6"
                    xCommandText += ", spalte8 = @spalte8"
                    xCommandText += ", spalte9 = @spalte9"
                    xCommandText += ", spalte10 = @spalte10"
                    xCommandText += ", spalte14 = @spalte14"
                    xCommandText += ", spalte15 = @spalte15"
                    xCommandText += ", spalte16 = @spalte16"
                    xCommandText += ", spalte19 = @spalte19"

                    xCommandText += ", spalte21 = @spalte21"
                    xCommandText += ", spalte30 = @spalte30"
                    xCommandText += ", spalte31 = @spalte31"
                    xCommandText += ", spalte32 = @spalte32"
                    xCommandText += ", spalte33 = @spalte33"
                    xCommandText += ", spalte34 = @spalte34"
                    xCommandText += ", spalte35 = @spalte35"
                    xCommandText += ", spalte36 = @spalte36"
                    xCommandText += ", spalte37 = @spalte37"
                    xCommandText += ", spalte38 = @spalte38"
                    xCommandText += ", spalte39 = @spalte39"
                    xCommandText += ", spalte40 = @spalte40"


                    ' A ticked lkz1 cell logs a deletion entry and marks the record as filed
                    ' ('ja') with deletion and filing stamps. Otherwise the record is set to
                    ' 'nein' with a change stamp. The single @benutzer parameter fills every
                    ' user-name column in either case.
                    If DGVForm1.Rows(anti2).Cells("lkz1").Value = True Then
                        xPosLoesch = "Gelöscht " & "DMS__" & DGVForm1.Rows(anti2).Cells("tblordnerstruktur1").Value.ToString & "__" & DGVForm1.Rows(anti2).Cells("txtbildid1").Value.ToString & "__" & DGVForm1.Rows(anti2).Cells("txtbildpfad1").Value.ToString
                        LogfilePos()

                        xCommandText += ", loesch = '" & DateTime.Now
                        xCommandText += "', loeschname = @benutzer"
                        xCommandText += ", ablagedatum = '" & DateTime.Now
                        xCommandText += "', ablage = 'ja', "
                        xCommandText += "ablagename = @benutzer"
                    Else
                        xCommandText += ", ablage = 'nein', "
                        xCommandText += "aender = '" & DateTime.Now & "', "
                        xCommandText += "aendername = @benutzer"
                    End If

                    xCommandText += " where ID = @id"
                    cmd.CommandText = xCommandText
                    ' Parameters are cleared before the row's values are added, so that values
                    ' from the previous row or statement are not sent again.
                    cmd.Parameters.Clear()
                    ' Appending "" turns a Nothing cell value into an empty string, so every
                    ' parameter receives a String.
                    cmd.Parameters.AddWithValue("@spalte1", DGVForm1.Rows(anti2).Cells("txtartid1").Value & "")
                    cmd.Parameters.AddWithValue("@spalte2", DGVForm1.Rows(anti2).Cells("txtbildpfad1").Value & "")
                    cmd.Parameters.AddWithValue("@spalte3", DGVForm1.Rows(anti2).Cells("tpos1").Value & "")
                    cmd.Parameters.AddWithValue("@spalte4", DGVForm1.Rows(anti2).Cells("bildbesch1").Value & "")
                    cmd.Parameters.AddWithValue("@spalte6", DGVForm1.Rows(anti2).Cells("tlastwritedatum1").Value & "")
                    cmd.Parameters.AddWithValue("@spalte8", DGVForm1.Rows(anti2).Cells("tldateilength1").Value & "")
                    cmd.Parameters.AddWithValue("@spalte9", DGVForm1.Rows(anti2).Cells("tlfilename1").Value & "")
                    cmd.Parameters.AddWithValue("@spalte10", DGVForm1.Rows(anti2).Cells("tlfileart1").Value & "")
                    cmd.Parameters.AddWithValue("@spalte14", DGVForm1.Rows(anti2).Cells("tbldmsid1").Value & "")
                    cmd.Parameters.AddWithValue("@spalte15", DGVForm1.Rows(anti2).Cells("tblnurpfad1").Value & "")
                    cmd.Parameters.AddWithValue("@spalte16", DGVForm1.Rows(anti2).Cells("tblordnerstruktur1").Value & "")
                    cmd.Parameters.AddWithValue("@spalte19", xFileNameOrginal & "")
                    cmd.Parameters.AddWithValue("@spalte21", DGVForm1.Rows(anti2).Cells("tblanzgruppe").Value & "")
                    ' The grid has columns named exactly like the table columns spalte30 to
                    ' spalte40. Each one is copied by name into the matching parameter.
                    For Each spalte As String In {"spalte30", "spalte31", "spalte32", "spalte33", "spalte34", "spalte35", "spalte36", "spalte37", "spalte38", "spalte39", "spalte40"}
                        cmd.Parameters.AddWithValue("@" & spalte, DGVForm1.Rows(anti2).Cells(spalte).Value & "")
                    Next
                    cmd.Parameters.AddWithValue("@benutzer", Module1.xbenutzer & "")
                    cmd.Parameters.AddWithValue("@id", DGVForm1.Rows(anti2).Cells("txtbildid1").Value & "")
                    rowsAffected = cmd.ExecuteNonQuery()

                Catch e As Exception
                    ' A failed UPDATE is only reported in a message box, and the loop continues
                    ' with the next row.
                    MsgBox(e.Message)
                Finally
                    cmd.Parameters.Clear()
                End Try
            Else
                ' A row whose path equals "" ends the whole loop, so any rows after it are not
                ' processed.
                If DGVForm1.Rows(anti2).Cells("txtbildpfad1").Value = "" Then
                    Exit For
                ElseIf DGVForm1.Rows(anti2).Cells("txtbildpfad1").Value = Nothing Then
                Else
                    ' The file at the path is hashed into xa3, which is stored in spalte28. When
                    ' this branch is not taken, xa3 keeps the value it had before.
                    xa3 = MyFreeArchivDLLFunktion.ObjektStreamIMG.MyFreeArchivHash(DGVForm1.Rows(anti2).Cells("txtbildpfad1").Value)
                End If
                'Insert here
                xCommandText = ""
                ' Rows without a txtartid1 value get no INSERT, and wfrage = "J" also skips the
                ' file storage step for them.
                If DGVForm1.Rows(anti2).Cells("txtartid1").Value <> "" Then
                    Try

                        xCommandText += "insert into tbldokumente "
                        xCommandText += "(spalte1,spalte2,spalte3,spalte4,spalte5,"
                        xCommandText += "spalte6,spalte7,spalte8,spalte9,spalte10,id,spalte12,spalte13,spalte14,spalte15,spalte16,spalte17,spalte18,spalte21,spalte19,spalte24,spalte28,spalte29,"
                        xCommandText += "spalte30,spalte31,spalte32,spalte33,spalte34,spalte35,spalte36,spalte37,spalte38,spalte39,spalte40,"
                        xCommandText += "ablage,erfass,erfassname )"
                        ' spalte7 is always the literal '1', and new records always start with
                        ' ablage 'nein' and a capture timestamp.
                        xCommandText += "values (@spalte1, @spalte2, @spalte3, @spalte4, @spalte5, @spalte6, '1', @spalte8, @spalte9, @spalte10, "
                        xCommandText += "@id, @spalte12, @spalte13, @spalte14, @spalte15, @spalte16, @spalte17, @spalte18, @spalte21, @spalte19, @spalte24, @spalte28, @spalte29, "
                        xCommandText += "@spalte30, @spalte31, @spalte32, @spalte33, @spalte34, @spalte35, @spalte36, @spalte37, @spalte38, @spalte39, @spalte40, "
                        xCommandText += "'nein', '" & DateTime.Now & "', @benutzer)"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@spalte1", DGVForm1.Rows(anti2).Cells("txtartid1").Value & "")
                        cmd.Parameters.AddWithValue("@spalte2", DGVForm1.Rows(anti2).Cells("txtbildpfad1").Value & "")
                        ' An empty position cell is stored as "0".
                        If DGVForm1.Rows(anti2).Cells("tpos1").Value = "" Then
                            cmd.Parameters.AddWithValue("@spalte3", "0")
                        Else
                            cmd.Parameters.AddWithValue("@spalte3", DGVForm1.Rows(anti2).Cells("tpos1").Value & "")
                        End If
                        cmd.Parameters.AddWithValue("@spalte4", DGVForm1.Rows(anti2).Cells("bildbesch1").Value & "")
                        ' spalte5 comes from the txtgruppe text box, so every inserted row gets
                        ' the same group.
                        cmd.Parameters.AddWithValue("@spalte5", txtgruppe.Text)
                        cmd.Parameters.AddWithValue("@spalte6", DGVForm1.Rows(anti2).Cells("tlastwritedatum1").Value & "")
                        cmd.Parameters.AddWithValue("@spalte8", DGVForm1.Rows(anti2).Cells("tldateilength1").Value & "")
                        cmd.Parameters.AddWithValue("@spalte9", DGVForm1.Rows(anti2).Cells("tlfilename1").Value & "")
                        cmd.Parameters.AddWithValue("@spalte10", DGVForm1.Rows(anti2).Cells("tlfileart1").Value & "")

                        ' letzteIDermittelnDoku must run before @id is added, because the ID it
                        ' leaves in xnewid is the primary key here. The same ID is used later in
                        ' the log entry and the stream storage call.
                        letzteIDermittelnDoku()

                        cmd.Parameters.AddWithValue("@id", xnewid)

                        ' Removing dots, colons and spaces from the last-write timestamp leaves
                        ' only its digits. A value of the form "dd.MM.yyyy HH:mm:ss" becomes a
                        ' 14-digit string.
                        dat2a3 = DGVForm1.Rows(anti2).Cells("tlastwritedatum1").Value
                        dat2a3 = Replace(dat2a3, ".", "")
                        dat2a3 = Replace(dat2a3, ":", "")
                        dat2a3 = Replace(dat2a3, " ", "")

                        cmd.Parameters.AddWithValue("@spalte12", dat2a3 & "")
                        ' spalte13 is built as file name, timestamp digits, a dot and the
                        ' extension. With "brief", "12345" and "pdf" it becomes "brief12345.pdf".
                        cmd.Parameters.AddWithValue("@spalte13", DGVForm1.Rows(anti2).Cells("tlfilename1").Value & dat2a3 & "." _
                                    & DGVForm1.Rows(anti2).Cells("tlfileart1").Value)
                        cmd.Parameters.AddWithValue("@spalte14", DGVForm1.Rows(anti2).Cells("tbldmsid1").Value & "")
                        cmd.Parameters.AddWithValue("@spalte15", DGVForm1.Rows(anti2).Cells("tblnurpfad1").Value & "")
                        cmd.Parameters.AddWithValue("@spalte16", DGVForm1.Rows(anti2).Cells("tblordnerstruktur1").Value & "")
                        ' spalte16 and spalte17 both receive the folder structure value.
                        cmd.Parameters.AddWithValue("@spalte17", DGVForm1.Rows(anti2).Cells("tblordnerstruktur1").Value & "")
                        cmd.Parameters.AddWithValue("@spalte18", xpwid & "")

                        cmd.Parameters.AddWithValue("@spalte21", DGVForm1.Rows(anti2).Cells("tblanzgruppe").Value & "")
                        cmd.Parameters.AddWithValue("@spalte19", xFileNameOrginal & "")
                        cmd.Parameters.AddWithValue("@spalte24", txttreekey.Text)
                        cmd.Parameters.AddWithValue("@spalte28", xa3 & "")
                        ' An empty tbl1bildid makes the record reference its own new ID. A given
                        ' tbl1bildid is stored instead and sets wfrage to "J", so the record is
                        ' inserted but no file stream is stored for it.
                        If DGVForm1.Rows(anti2).Cells("tbl1bildid").Value = Nothing Then
                            cmd.Parameters.AddWithValue("@spalte29", xnewid & "")
                        Else
                            cmd.Parameters.AddWithValue("@spalte29", DGVForm1.Rows(anti2).Cells("tbl1bildid").Value & "")
                            wfrage = "J"
                        End If
                        For Each spalte As String In {"spalte30", "spalte31", "spalte32", "spalte33", "spalte34", "spalte35", "spalte36", "spalte37", "spalte38", "spalte39", "spalte40"}
                            cmd.Parameters.AddWithValue("@" & spalte, DGVForm1.Rows(anti2).Cells(spalte).Value & "")
                        Next


                        cmd.Parameters.AddWithValue("@benutzer", xbenutzer & "")
                        cmd.CommandText = xCommandText
                        ' A new row already marked for deletion is never inserted and gets no file
                        ' stored. Only unmarked rows are logged as inserted and written.
                        If DGVForm1.Rows(anti2).Cells("lkz1").Value = True Then
                            wfrage = "J"
                        Else
                            xPosLoesch = "Eingefügt " & "DMS__" & DGVForm1.Rows(anti2).Cells("tblordnerstruktur1").Value.ToString & "__" & xnewid & "__" & DGVForm1.Rows(anti2).Cells("txtbildpfad1").Value.ToString
                            LogfilePos()
                            Dim rowsAffected As Integer = cmd.ExecuteNonQuery()
                        End If

                    Catch e As Exception
                        ' On failure the SQL text and the error are both shown, and wfrage = "J"
                        ' keeps the file from being stored for a record that may not exist.
                        MsgBox(xCommandText)
                        MsgBox(e.Message)
                        wfrage = "J"
                    Finally
                        cmd.Parameters.Clear()
                    End Try
                Else
                    wfrage = "J"
                End If

                ' The skip jumps to weiterb, where only the progress bar is updated.
                If wfrage = "J" Then GoTo weiterb

                Me.Cursor = Cursors.WaitCursor

                ' The two stream calls must run in this order. The result of the preparing call is
                ' passed to the second call, together with the new ID and the running counter
                ' anti.
                Dim retxaaz As String = ObjektStreamIMG.objekt_stream_MyFreeArchiv_anlegen_vor(pfad_handle, DGVForm1.Rows(anti2).Cells("txtbildpfad1").Value)

                Dim retxaaz2 As String = ObjektStreamIMG.objekt_stream_MyFreeArchiv_anlegen(retxaaz, xnewid, anti)

                ' anti counts the files handed to storage and is passed to the next storage call.
                anti = anti + 1

                Me.Cursor = Cursors.Default
                ' A return value of "J" logs a deletion for the new record and stamps it as
                ' deleted and filed. Exit For then ends the loop, so the rows after this one are
                ' not processed.
                If retxaaz2 = "J" Then  'IMAGE Ja, lösche verweis
                    retxaaz2 = "N"
                    Try
                        xPosLoesch = Nothing
                        xPosLoesch = "Gelöscht " & "DMS__" & DGVForm1.Rows(anti2).Cells("tblordnerstruktur1").Value.ToString & "__" & xnewid & "__" & DGVForm1.Rows(anti2).Cells("txtbildpfad1").Value.ToString
                        LogfilePos()

                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try

                    Dim rowsAffected As Integer
                    Try
                        ' The connection is opened again with any failure ignored, so this UPDATE
                        ' runs whether or not con is still open after the stream calls.
                        Try
                            con.Open()
                        Catch ex As Exception
                        End Try
                        xCommandText = "update tbldokumente set spalte1 = @spalte1"
                        xCommandText += ", loesch = '" & DateTime.Now
                        xCommandText += "', loeschname = @benutzer"
                        xCommandText += ", ablagedatum = '" & DateTime.Now
                        xCommandText += "', ablage = 'ja', "
                        xCommandText += "ablagename = @benutzer"
                        ' This UPDATE is keyed by xnewid, the ID of the record inserted just
                        ' before.
                        xCommandText += " where ID = " & xnewid
                        cmd.CommandText = xCommandText
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@spalte1", DGVForm1.Rows(anti2).Cells("txtartid1").Value & "")
                        cmd.Parameters.AddWithValue("@benutzer", Module1.xbenutzer & "")
                        rowsAffected = cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox(xCommandText)
                        MsgBox(ex.Message)
                    Finally
                        cmd.Parameters.Clear()
                    End Try
                    ' Leaving here also skips the progress update for this row, and execution
                    ' continues at con.Close.
                    Exit For

                End If


            End If

weiterb:
            ' Progress is the row index as a share of the last index. With anzaeh = 4, row 2 gives
            ' (2 / 4) * 100 = 50. Row 0 is skipped, which also avoids dividing by zero when the
            ' grid has a single row (anzaeh = 0).
            Dim inda As Integer = anti2

            If inda > 0 Then
                Me.ProgressBar2.Value = (inda / anzaeh) * 100
            End If

        Next

        ' This line is reached both when the loop finishes and after either Exit For, so the
        ' connection is closed in every case.
        con.Close()

        ' The file named in mjcfilename is deleted only when it exists.
        If System.IO.File.Exists(mjcfilename) = True Then
            System.IO.File.Delete(mjcfilename)
        End If

        Try
            ' Every file in the fixed folder is deleted. Any error, such as a missing folder or a
            ' locked file, stops the remaining deletions and is shown once.
            Dim appFiles As String() = Directory.GetFiles("C:\MJCWAWIDMSFiles")
            For Each appFile As String In appFiles
                File.Delete(appFile)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


        ' The progress bar and status text are hidden, and Me.Refresh redraws the form without
        ' them.
        ProgressBar2.Visible = False
        txtstatusbar2.Visible = False
        Me.Refresh()


    End Sub

End Class
