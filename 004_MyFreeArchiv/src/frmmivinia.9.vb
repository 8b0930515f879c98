' Writes the rows of grid DGVForm1 into table tbldokumente and stores the files of new rows.
' BearbeitenDokumenteDGVForm1 walks the rows in order: a row with a positive number in its first
' cell is updated, and any other row is inserted under the id held in xnewid after
' letzteIDermittelnDoku, with its file then passed to ObjektStreamIMG. Every statement is built as
' text in the shared xCommandText and run through the shared cmd on connection con. SqlText
' escapes values and SqlName checks a column name. Actions are logged by setting xPosLoesch before
' calling LogfilePos.
Imports MyFreeArchivDLL.MyFreeArchivDLLFunktion

Partial Public Class frmmivinia
    Inherits System.Windows.Forms.Form

#Region "Allgemeine Variablen"

#End Region

    ''' <summary>
    ''' Turns any value into a string, with Nothing becoming an empty string, and doubles each
    ''' single quote so it fits inside a quoted SQL literal. For example, O'Neil becomes O''Neil.
    ''' </summary>
    Private Shared Function SqlText(ByVal wert As Object) As String
        Dim text As String = CStr("" & wert)
        Return text.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Accepts only a letter followed by letters, digits, underscores or dollar signs, because the
    ''' value is placed in SQL unquoted as a column name. Anything else, including an empty value,
    ''' throws an ArgumentException whose message is the value.
    ''' </summary>
    Private Shared Function SqlName(ByVal wert As Object) As String
        Dim name As String = CStr("" & wert)
        If Not System.Text.RegularExpressions.Regex.IsMatch(name, "^[A-Za-z][A-Za-z0-9_$]*$") Then
            Throw New ArgumentException(name)
        End If
        Return name
    End Function

    Public Sub BearbeitenDokumenteDGVForm1()

        Dim xBildID As Integer
        Dim xjatnein As String = "N"
        Dim i, xzaehler, xfortschritt As Integer

        ' The index of the last grid row is both the loop bound and the divisor for the progress
        ' bar.
        Dim xLetzteZeile As Integer = DGVForm1.Rows.Count - 1

        ProgressBar2.Value = 0
        ProgressBar2.Visible = True
        Me.txtstatusbar2.Text = Nothing
        Me.txtstatusbar2.Text = vbNewLine + vbNewLine + "Dokumente werden in DB eingetragen ..."
        txtstatusbar2.Visible = True
        Me.Refresh()

        Try
            ' Any exception from Open is swallowed, so a connection that is already open is simply
            ' reused.
            con.Open()
        Catch ex As Exception
        End Try

        For i = 0 To xLetzteZeile

            Dim xZeilendaten() As String

            ' A positive value in the first cell marks a row that already has a database record.
            xBildID = DGVForm1.Rows(i).Cells(0).Value
            Dim xQuelle As String = DGVForm1.Rows(i).Cells("txtbildpfad1").Value
            Dim xQuellePfad As String = DGVForm1.Rows(i).Cells("tblnurpfad1").Value
            Dim xQuelleFile As String = xFileNameNormal & "." & xFileArtNormal
            ' The last backslash-separated part of the path is the file name, so D:\Scan\brief.pdf
            ' gives brief.pdf.
            xZeilendaten = Split(DGVForm1.Rows(i).Cells("txtbildpfad1").Value, "\")
            Dim filename As Integer = xZeilendaten.Length - 1
            xFileNameOrginal = xZeilendaten(filename)
            Dim RecAffect As Integer
            xCommandText = ""
            xjatnein = "N"

            ' An existing record is updated in place, and a failed update only shows the error
            ' before the next row is processed.
            If xBildID > 0 Then
                xPosLoesch = Nothing
                Try
                    xCommandText += "update tbldokumente set spalte1 = '" & SqlText(DGVForm1.Rows(i).Cells("txtartid1").Value)
                    xCommandText += "', spalte2 = '" & SqlText(DGVForm1.Rows(i).Cells("txtbildpfad1").Value) & "', "
                    xCommandText += "spalte3 = '" & SqlText(DGVForm1.Rows(i).Cells("tpos1").Value) & "', "
                    xCommandText += "spalte4 = '" & SqlText(DGVForm1.Rows(i).Cells("bildbesch1").Value)
                    xCommandText += "', spalte6 = '" & SqlText(DGVForm1.Rows(i).Cells("tlastwritedatum1").Value)
                    xCommandText += "', spalte8 = '" & SqlText(DGVForm1.Rows(i).Cells("tldateilength1").Value)
                    xCommandText += "', spalte9 = '" & SqlText(DGVForm1.Rows(i).Cells("tlfilename1").Value)
                    xCommandText += "', spalte10 = '" & SqlText(DGVForm1.Rows(i).Cells("tlfileart1").Value)
                    xCommandText += "', spalte14 = '" & SqlText(DGVForm1.Rows(i).Cells("tbldmsid1").Value)
                    xCommandText += "', spalte15 = '" & SqlText(DGVForm1.Rows(i).Cells("tblnurpfad1").Value)
                    xCommandText += "', spalte16 = '" & SqlText(DGVForm1.Rows(i).Cells("tblordnerstruktur1").Value)
                    xCommandText += "', spalte19 = '" & SqlText(xFileNameOrginal)
                    xCommandText += "', spalte21 = '" & SqlText(DGVForm1.Rows(i).Cells("tblanzgruppe").Value)
                    ' A checked lkz1 box marks the record as deleted and filed, and logs this
                    ' first. Otherwise the record is stamped as changed by the current user.
                    If DGVForm1.Rows(i).Cells("lkz1").Value = True Then
                        xPosLoesch = "Gelöscht DMS__" & DGVForm1.Rows(i).Cells("tblordnerstruktur1").Value.ToString & "__" & DGVForm1.Rows(i).Cells("txtbildid1").Value.ToString & "__" & DGVForm1.Rows(i).Cells("txtbildpfad1").Value.ToString
                        LogfilePos()

                        ' Date.Now is added without quoting help, so its text follows the current
                        ' culture's date format.
                        xCommandText += "', loesch = '" & Date.Now
                        xCommandText += "', loeschname = '" & SqlText(xbenutzer)
                        xCommandText += "', ablagedatum = '" & Date.Now
                        xCommandText += "', ablage = 'ja', "
                        xCommandText += "ablagename = '" & SqlText(xbenutzer) & "'"
                    Else
                        xCommandText += "', ablage = 'nein', "
                        xCommandText += "aender = '" & Date.Now & "', "
                        xCommandText += "aendername = '" & SqlText(xbenutzer) & "'"
                    End If
                    ' The key comes from txtbildid1, not from the first cell, and CLng makes it a
                    ' number written without quotes.
                    xCommandText += " where ID = " & CLng(DGVForm1.Rows(i).Cells("txtbildid1").Value)

                    cmd.CommandText = xCommandText
                    RecAffect = cmd.ExecuteNonQuery()

                Catch ex As Exception
                    MsgBox(ex.Message)
                    MsgBox(xCommandText)
                Finally

                End Try

            Else
                ' An empty path ends the whole loop, so no later row is processed.
                If DGVForm1.Rows(i).Cells("txtbildpfad1").Value = "" Then
                    Exit For
                ElseIf DGVForm1.Rows(i).Cells("txtbildpfad1").Value = Nothing Then
                Else
                    ' The hash kept in xa3 is written into spalte28 of the insert below.
                    xa3 = ObjektStreamIMG.MyFreeArchivHash(DGVForm1.Rows(i).Cells("txtbildpfad1").Value)
                End If

                xCommandText = ""
                If DGVForm1.Rows(i).Cells("txtartid1").Value <> "" Then
                    'Daten in neue Datenbank kopieren von schon im DMS vorhandenen
                    Try
                        xCommandText += "insert into tbldokumente "
                        xCommandText += "(spalte1,spalte2,spalte3,spalte4,spalte5,"
                        xCommandText += "spalte6,spalte7,spalte8,spalte9,spalte10,id,spalte12,spalte13,spalte14,spalte15,spalte16,spalte17,spalte18,spalte21,spalte19,spalte24,spalte28,spalte29,"
                        ' When spalte30_1 holds a column name, that column is added here, and its
                        ' value from cell spalte30 is added at the matching place in the value
                        ' list. The two lists must keep the same order.
                        If DGVForm1.Rows(i).Cells("spalte30_1").Value = Nothing Then
                        Else
                            xCommandText += SqlName(DGVForm1.Rows(i).Cells("spalte30_1").Value) & ","
                        End If
                        xCommandText += "ablage,erfass,erfassname )"
                        xCommandText += "values ('" & SqlText(DGVForm1.Rows(i).Cells("txtartid1").Value) & "', '"
                        xCommandText += SqlText(DGVForm1.Rows(i).Cells("txtbildpfad1").Value) & "', '"
                        ' An empty position is stored as 0.
                        If DGVForm1.Rows(i).Cells("tpos1").Value = "" Then
                            xCommandText += "0" & "', '"
                        Else
                            xCommandText += SqlText(DGVForm1.Rows(i).Cells("tpos1").Value) & "', '"
                        End If
                        xCommandText += SqlText(DGVForm1.Rows(i).Cells("bildbesch1").Value) & "', '"
                        xCommandText += SqlText(txtgruppe.Text) & "', '"
                        xCommandText += SqlText(DGVForm1.Rows(i).Cells("tlastwritedatum1").Value) & "', '"
                        ' spalte7 is always set to 1 for an insert.
                        xCommandText += "1" & "', '"
                        xCommandText += SqlText(DGVForm1.Rows(i).Cells("tldateilength1").Value) & "', '"
                        xCommandText += SqlText(DGVForm1.Rows(i).Cells("tlfilename1").Value) & "', '"
                        xCommandText += SqlText(DGVForm1.Rows(i).Cells("tlfileart1").Value) & "', '"
                        ' xnewid, read straight after this call, becomes the id of the new row and
                        ' the key for the stored file.
                        letzteIDermittelnDoku()
                        xCommandText += xnewid & "', '"
                        ' Removing dots, colons and spaces turns a timestamp such as dd.mm.yyyy
                        ' hh:mm:ss into ddmmyyyyhhmmss. This goes into spalte12 and into the file
                        ' name in spalte13.
                        Dim xdatum As String = DGVForm1.Rows(i).Cells("tlastwritedatum1").Value
                        xdatum = Replace(xdatum, ".", "")
                        xdatum = Replace(xdatum, ":", "")
                        xdatum = Replace(xdatum, " ", "")
                        xCommandText += SqlText(xdatum) & "', '"
                        xCommandText += SqlText(DGVForm1.Rows(i).Cells("tlfilename1").Value) & SqlText(xdatum) & "." & SqlText(DGVForm1.Rows(i).Cells("tlfileart1").Value) & "', '"
                        xCommandText += SqlText(DGVForm1.Rows(i).Cells("tbldmsid1").Value) & "', '"
                        xCommandText += SqlText(DGVForm1.Rows(i).Cells("tblnurpfad1").Value) & "', '"
                        xCommandText += SqlText(DGVForm1.Rows(i).Cells("tblordnerstruktur1").Value) & "', '"
                        xCommandText += SqlText(DGVForm1.Rows(i).Cells("tblordnerstruktur1").Value) & "', '"

                        xCommandText += SqlText(xpwid) & "', '"
                        xCommandText += SqlText(DGVForm1.Rows(i).Cells("tblanzgruppe").Value) & "', '"
                        xCommandText += SqlText(xFileNameOrginal) & "', '"
                        xCommandText += SqlText(txttreekey.Text) & "', '"
                        xCommandText += xa3 & "', '"
                        ' When tbl1bildid is empty, the row refers to itself through xnewid.
                        ' Otherwise it refers to that id, and the file is not stored again.
                        If DGVForm1.Rows(i).Cells("tbl1bildid").Value = Nothing Then
                            xCommandText += xnewid & "', '"
                        Else
                            xCommandText += SqlText(DGVForm1.Rows(i).Cells("tbl1bildid").Value) & "', '"
                            xjatnein = "J"
                        End If
                        If DGVForm1.Rows(i).Cells("spalte30_1").Value = Nothing Then
                        Else
                            xCommandText += SqlText(DGVForm1.Rows(i).Cells("spalte30").Value) & "', '"
                        End If
                        xCommandText += "nein" & "', '"
                        xCommandText += Date.Now & "', '"
                        xCommandText += SqlText(xbenutzer) & "')"

                        cmd.CommandText = xCommandText
                        ' Rows with a checked lkz1 box are never inserted, and their file is
                        ' skipped.
                        If DGVForm1.Rows(i).Cells("lkz1").Value = True Then
                            xjatnein = "J"

                        Else
                            xPosLoesch = "Eingefügt DMS__" & DGVForm1.Rows(i).Cells("tblordnerstruktur1").Value.ToString & "__" & xnewid & "__" & DGVForm1.Rows(i).Cells("txtbildpfad1").Value.ToString
                            LogfilePos()
                            RecAffect = cmd.ExecuteNonQuery()
                        End If

                    Catch ex As Exception

                        ' An insert failure shows the SQL and the error, then stops processing all
                        ' remaining rows.
                        MsgBox(xCommandText)
                        MsgBox(ex.Message)
                        Exit For
                    Finally

                    End Try
                Else
                    ' Without an object id no row is inserted and xnewid still holds the previous
                    ' document's id, so the file is not stored.
                    xjatnein = "J"
                End If

                ' Rows flagged J jump straight to the progress update, so no file is stored for
                ' them.
                If xjatnein = "J" Then GoTo Andere


                Dim xdatei, xstatus As String

                Me.Cursor = Cursors.WaitCursor
                ' The file is prepared from its source path and then stored under xnewid. xzaehler
                ' counts the files passed on during this run.
                xdatei = ObjektStreamIMG.objekt_stream_MyFreeArchiv_anlegen_vor(xQuelle, DGVForm1.Rows(i).Cells("txtbildpfad1").Value)
                xstatus = ObjektStreamIMG.objekt_stream_MyFreeArchiv_anlegen(xdatei, xnewid, xzaehler)
                xzaehler += 1
                Me.Cursor = Cursors.Default

                ' When the store call returns J, the record just inserted is logged and marked as
                ' deleted and filed, and the loop then stops.
                If xstatus = "J" Then
                    xstatus = "N"
                    Try
                        xPosLoesch = Nothing
                        xPosLoesch = "Gelöscht DMS__" & DGVForm1.Rows(i).Cells("tblordnerstruktur1").Value.ToString & "__" & xnewid & "__" & DGVForm1.Rows(i).Cells("txtbildpfad1").Value.ToString
                        LogfilePos()
                    Catch ex As Exception

                        MsgBox(ex.Message)

                    End Try

                    Try
                        Try
                            ' The connection is opened again in case it was closed, and an error
                            ' here is ignored as above.
                            con.Open()
                        Catch ex As Exception

                        End Try
                        xCommandText = "update tbldokumente set spalte1 = '" & SqlText(DGVForm1.Rows(i).Cells("txtartid1").Value)
                        xCommandText += "', loesch = '" & Date.Now
                        xCommandText += "', loeschname = '" & SqlText(xbenutzer)
                        xCommandText += "', ablagedatum = '" & Date.Now
                        xCommandText += "', ablage = 'ja', "
                        xCommandText += "ablagename = '" & SqlText(xbenutzer) & "'"
                        xCommandText += " where ID = " & xnewid

                        cmd.CommandText = xCommandText
                        RecAffect = cmd.ExecuteNonQuery()

                    Catch ex As Exception
                        MsgBox(xCommandText)
                        MsgBox(ex.Message)
                    End Try
                    Exit For
                End If
            End If
Andere:
            ' The bar shows the row index as a percentage of the last index. For example, with
            ' four rows, row 2 of last index 3 gives 66.7, which becomes 67. Row 0 is skipped,
            ' which also avoids dividing by zero when there is only one row.
            xfortschritt = i
            If xfortschritt > 0 Then ProgressBar2.Value = xfortschritt / xLetzteZeile * 100
        Next

        ' After the loop, the temporary file named in mjcfilename is removed if it exists.
        con.Close()
        If System.IO.File.Exists(mjcfilename) Then
            System.IO.File.Delete(mjcfilename)
        End If
        Try
            ' Every file in this folder is deleted. Errors, such as a missing folder, are shown
            ' and do not stop the cleanup of the form.
            Dim filePaths As String() = IO.Directory.GetFiles("C:\MJCWAWIDMSFiles")
            For Each filePath As String In filePaths
                System.IO.File.Delete(filePath)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ProgressBar2.Visible = False
        txtstatusbar2.Visible = False
        Me.Refresh()

    End Sub


End Class
