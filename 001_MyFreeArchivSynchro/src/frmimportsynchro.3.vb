' Writes the rows of the import grid into the tbldokumente table, one SQL statement per row built
' as text. A row that already has an id becomes an UPDATE. A row without an id becomes an INSERT
' under a fresh id, and the file at its path is then stored through ObjektStreamIMG. Every value
' passes through SqlText, and any column name taken from a cell passes through SqlSpalte before it
' goes into the SQL. The shared connection con and command cmd are opened before the loop and
' closed after it. Afterwards every file in a fixed working folder is deleted.
Imports FirebirdSql.Data.FirebirdClient
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices.Marshal
Imports System.Data.Odbc ' For ODBC
Imports System.Data.SqlClient ' For SQL
Imports System.Data.OleDb ' For ACCESS
Imports Microsoft.Win32
Imports MyFreeArchivDLL.MyFreeArchivDLLFunktion
Partial Public Class frmimportsynchro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks ArchiveGrid from the top. For each row it chooses update, insert or stop, runs the
    ''' statement, logs through xPosLoesch and LogfilePos, and stores the file for new rows.
    ''' Processing ends early at the first row with no id and an empty path, at a failed insert, or
    ''' when storing a file returns "J". The working folder is cleared whichever way the loop ends.
    ''' </summary>
    Public Sub BearbeitenDokumenteDGVForm1()
        ' Counter passed to the storage call and raised after each file is stored in this run; it
        ' starts at the Integer default of 0.
        Dim gefunden As Integer
        ' "J" means the current row gets no file storage after its SQL has been handled; it is
        ' reset to "N" at the top of every row.
        Dim xJaNein As String = "N"
        Dim i As Integer
        Dim xrowzeilen As Integer = 0
        ' Index of the last row; for an empty grid this is -1, so the loop body never runs.
        xrowzeilen = ArchiveGrid.Rows.Count - 1

        Try
            ' Any error from Open is swallowed, so the loop runs with whatever state the
            ' connection is in; an unusable connection shows up later as errors from
            ' ExecuteNonQuery.
            con.Open()
        Catch ex As Exception
        End Try
        For i = 0 To xrowzeilen
            ' The first cell decides the branch: a positive value means an existing document,
            ' while zero or empty leads to the insert or stop branches.
            Dim txtbildid As Integer = ArchiveGrid.Rows(i).Cells(0).Value
            Dim txtbildpfad1 As String = ArchiveGrid.Rows(i).Cells("txtbildpfad1").Value
            Dim tblnurpfad1 As String = ArchiveGrid.Rows(i).Cells("tblnurpfad1").Value
            Dim tblfile1 As String = xFileNameNormal & "." & xFileArtNormal
            ' Takes the part of the path after the last backslash as the original file name, e.g.
            ' "D:\scan\brief.pdf" gives "brief.pdf"; a path without a backslash is used whole.
            ' This name goes into spalte19 in both UPDATE and INSERT.
            Dim files() As String = Split(ArchiveGrid.Rows(i).Cells("txtbildpfad1").Value, "\")
            Dim lastIndex As Integer = files.Length - 1
            xFileNameOrginal = files(lastIndex)
            Dim xDateischreibtmp As String
            ' Statement text and the skip flag are reset for each row so nothing carries over from
            ' the previous row.
            xCommandText = ""
            xJaNein = "N"

            If txtbildid > 0 Then
                ' Clears the log text so a row that logs nothing does not leave an old entry
                ' behind.
                xPosLoesch = Nothing
                Try
                    ' Every value fragment starts with "', " to close the quote opened by the
                    ' previous fragment, so the last opened quote is only closed by the
                    ' ablage/aender part further down.
                    xCommandText &= "update tbldokumente set spalte1 = '" & SqlText(ArchiveGrid.Rows(i).Cells("txtartid1").Value)
                    xCommandText &= "', spalte2 = '" & SqlText(ArchiveGrid.Rows(i).Cells("txtbildpfad1").Value) & "', "
                    xCommandText &= "spalte3 = '" & SqlText(ArchiveGrid.Rows(i).Cells("tpos1").Value) & "', "
                    xCommandText &= "spalte4 = '" & SqlText(ArchiveGrid.Rows(i).Cells("bildbesch1").Value)
                    xCommandText &= "', spalte6 = '" & SqlText(ArchiveGrid.Rows(i).Cells("tlastwritedatum1").Value)
                    xCommandText &= "', spalte8 = '" & SqlText(ArchiveGrid.Rows(i).Cells("tldateilength1").Value)
                    xCommandText &= "', spalte9 = '" & SqlText(ArchiveGrid.Rows(i).Cells("tlfilename1").Value)
                    xCommandText &= "', spalte10 = '" & SqlText(ArchiveGrid.Rows(i).Cells("tlfileart1").Value)
                    xCommandText &= "', spalte14 = '" & SqlText(ArchiveGrid.Rows(i).Cells("tbldmsid1").Value)
                    xCommandText &= "', spalte15 = '" & SqlText(ArchiveGrid.Rows(i).Cells("tblnurpfad1").Value)
                    xCommandText &= "', spalte16 = '" & SqlText(ArchiveGrid.Rows(i).Cells("tblordnerstruktur1").Value)
                    xCommandText &= "', spalte19 = '" & SqlText(xFileNameOrginal)
                    xCommandText &= "', spalte21 = '" & SqlText(ArchiveGrid.Rows(i).Cells("tblanzgruppe").Value)


                    xCommandText &= "', spalte30 = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte30").Value)
                    xCommandText &= "', spalte31 = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte31").Value)
                    xCommandText &= "', spalte32 = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte32").Value)
                    xCommandText &= "', spalte33 = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte33").Value)
                    xCommandText &= "', spalte34 = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte34").Value)
                    xCommandText &= "', spalte35 = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte35").Value)

                    xCommandText &= "', spalte36 = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte36").Value)
                    xCommandText &= "', spalte37 = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte37").Value)
                    xCommandText &= "', spalte38 = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte38").Value)
                    xCommandText &= "', spalte39 = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte39").Value)
                    xCommandText &= "', spalte40 = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte40").Value)

                    ' The *_1 cells are saved in their own columns and are also used below as the
                    ' names of extra target columns.
                    xCommandText &= "', spalte30_1 = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte30_1").Value)
                    xCommandText &= "', spalte31_1 = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte31_1").Value)
                    xCommandText &= "', spalte32_1 = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte32_1").Value)
                    xCommandText &= "', spalte33_1 = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte33_1").Value)
                    xCommandText &= "', spalte34_1 = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte34_1").Value)
                    xCommandText &= "', spalte35_1 = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte35_1").Value)
                    xCommandText &= "', spalte36_1 = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte36_1").Value)
                    xCommandText &= "', spalte37_1 = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte37_1").Value)
                    xCommandText &= "', spalte38_1 = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte38_1").Value)
                    xCommandText &= "', spalte39_1 = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte39_1").Value)
                    xCommandText &= "', spalte40_1 = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte40_1").Value)
                    ' When a *_1 cell holds a name, the matching value cell is written a second
                    ' time into the column with that name. SqlSpalte throws for a name that is not
                    ' a plain identifier, and the Catch below then shows the error and skips this
                    ' row's update.
                    If ArchiveGrid.Rows(i).Cells("spalte30_1").Value = Nothing Then

                    Else
                        xCommandText &= "', " & SqlSpalte(ArchiveGrid.Rows(i).Cells("spalte30_1").Value) & " = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte30").Value)
                    End If
                    If ArchiveGrid.Rows(i).Cells("spalte31_1").Value = Nothing Then

                    Else
                        xCommandText &= "', " & SqlSpalte(ArchiveGrid.Rows(i).Cells("spalte31_1").Value) & " = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte31").Value)
                    End If
                    If ArchiveGrid.Rows(i).Cells("spalte32_1").Value = Nothing Then

                    Else
                        xCommandText &= "', " & SqlSpalte(ArchiveGrid.Rows(i).Cells("spalte32_1").Value) & " = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte32").Value)
                    End If
                    If ArchiveGrid.Rows(i).Cells("spalte33_1").Value = Nothing Then

                    Else
                        xCommandText &= "', " & SqlSpalte(ArchiveGrid.Rows(i).Cells("spalte33_1").Value) & " = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte33").Value)
                    End If
                    If ArchiveGrid.Rows(i).Cells("spalte34_1").Value = Nothing Then

                    Else
                        xCommandText &= "', " & SqlSpalte(ArchiveGrid.Rows(i).Cells("spalte34_1").Value) & " = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte34").Value)
                    End If
                    If ArchiveGrid.Rows(i).Cells("spalte35_1").Value = Nothing Then

                    Else
                        xCommandText &= "', " & SqlSpalte(ArchiveGrid.Rows(i).Cells("spalte35_1").Value) & " = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte35").Value)
                    End If
                    If ArchiveGrid.Rows(i).Cells("spalte36_1").Value = Nothing Then

                    Else
                        xCommandText &= "', " & SqlSpalte(ArchiveGrid.Rows(i).Cells("spalte36_1").Value) & " = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte36").Value)
                    End If
                    If ArchiveGrid.Rows(i).Cells("spalte37_1").Value = Nothing Then

                    Else
                        xCommandText &= "', " & SqlSpalte(ArchiveGrid.Rows(i).Cells("spalte37_1").Value) & " = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte37").Value)
                    End If
                    If ArchiveGrid.Rows(i).Cells("spalte38_1").Value = Nothing Then

                    Else
                        xCommandText &= "', " & SqlSpalte(ArchiveGrid.Rows(i).Cells("spalte38_1").Value) & " = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte38").Value)
                    End If
                    If ArchiveGrid.Rows(i).Cells("spalte39_1").Value = Nothing Then

                    Else
                        xCommandText &= "', " & SqlSpalte(ArchiveGrid.Rows(i).Cells("spalte39_1").Value) & " = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte39").Value)
                    End If

                    If ArchiveGrid.Rows(i).Cells("spalte40_1").Value = Nothing Then

                    Else
                        xCommandText &= "', " & SqlSpalte(ArchiveGrid.Rows(i).Cells("spalte40_1").Value) & " = '" & SqlText(ArchiveGrid.Rows(i).Cells("spalte40").Value)
                    End If

                    ' A set lkz1 checkbox turns the update into a deletion: deletion and filing
                    ' timestamps plus the user name are written, and ablage becomes 'ja'.
                    If ArchiveGrid.Rows(i).Cells("lkz1").Value = True Then
                        ' Log line in the form "Gelöscht DMS__<folder structure>__<id>__<path>";
                        ' xPosLoesch is set just before LogfilePos is called.
                        xPosLoesch = "Gelöscht DMS__" & ArchiveGrid.Rows(i).Cells("tblordnerstruktur1").Value.ToString & "__" & ArchiveGrid.Rows(i).Cells("txtbildid1").Value.ToString & "__" & ArchiveGrid.Rows(i).Cells("txtbildpfad1").Value.ToString
                        LogfilePos()
                        ' Date.Now is inserted as text in whatever form the date converts to a
                        ' string, without SqlText, inside the quotes.
                        xCommandText &= "', loesch = '" & Date.Now
                        xCommandText &= "', loeschname = '" & SqlText(xbenutzer)
                        xCommandText &= "', ablagedatum = '" & Date.Now
                        xCommandText &= "', ablage = 'ja', "
                        xCommandText &= "ablagename = '" & SqlText(xbenutzer) & "'"
                    Else
                        ' Not deleted: ablage is reset to 'nein' and the change time and user are
                        ' recorded instead.
                        xCommandText &= "', ablage = 'nein', "
                        xCommandText &= "aender = '" & Date.Now & "', "
                        xCommandText &= "aendername = '" & SqlText(xbenutzer) & "'"
                    End If

                    ' The id is converted to Int64, so the WHERE value is numeric and unquoted; a
                    ' value that cannot be converted throws and lands in the Catch.
                    xCommandText &= " where ID = " & Convert.ToInt64(ArchiveGrid.Rows(i).Cells("txtbildid1").Value).ToString()
                    cmd.CommandText = xCommandText
                    Dim ss As Integer = cmd.ExecuteNonQuery()

                Catch ex As Exception
                    ' An update failure is only shown; the loop continues with the next row.
                    MsgBox(ex.Message)
                Finally

                End Try
            ElseIf ArchiveGrid.Rows(i).Cells("txtbildpfad1").Value = "" Then

                ' A row with no id and an empty path ends the whole loop, so any rows below it are
                ' not processed.
                Exit For
            Else
                If ArchiveGrid.Rows(i).Cells("txtbildpfad1").Value = Nothing Then
                Else
                    ' Hashes the file at the row's path; the result is written into spalte28 of
                    ' the INSERT.
                    _currentHash = ObjektStreamIMG.MyFreeArchivHash(ArchiveGrid.Rows(i).Cells("txtbildpfad1").Value)
                End If
                xCommandText = ""
                ' Only rows with an article id get an INSERT; without one, xJaNein becomes "J" and
                ' no file is stored either.
                If ArchiveGrid.Rows(i).Cells("txtartid1").Value <> "" Then
                    Try
                        xCommandText &= "insert into tbldokumente "
                        ' The column list and the values list below must stay in the same order
                        ' and have the same count; note that spalte21 comes before spalte19 here
                        ' and the values follow that order.
                        xCommandText &= "(spalte1,spalte2,spalte3,spalte4,spalte5,spalte6,spalte7,spalte8,spalte9,spalte10,"
                        xCommandText &= "id,"
                        xCommandText &= "spalte12,spalte13,spalte14,spalte15,spalte16,spalte17,spalte18,spalte21,spalte19,spalte24,spalte28,spalte29,"
                        xCommandText &= "spalte30,spalte31,spalte32,spalte33,spalte34,spalte35,spalte36,spalte37,spalte38,spalte39,spalte40,"
                        xCommandText &= "spalte30_1,spalte31_1,spalte32_1,spalte33_1,spalte34_1,spalte35_1,spalte36_1,spalte37_1,spalte38_1,spalte39_1,spalte40_1,"
                        ' Extra columns are appended under the same conditions, and in the same
                        ' order, as their values further down, so both lists keep equal lengths.
                        If ArchiveGrid.Rows(i).Cells("spalte30_1").Value = Nothing Then

                        Else
                            xCommandText &= SqlSpalte(ArchiveGrid.Rows(i).Cells("spalte30_1").Value) & ","
                        End If
                        If ArchiveGrid.Rows(i).Cells("spalte31_1").Value = Nothing Then

                        Else
                            xCommandText &= SqlSpalte(ArchiveGrid.Rows(i).Cells("spalte31_1").Value) & ","
                        End If
                        If ArchiveGrid.Rows(i).Cells("spalte32_1").Value = Nothing Then

                        Else
                            xCommandText &= SqlSpalte(ArchiveGrid.Rows(i).Cells("spalte32_1").Value) & ","
                        End If
                        If ArchiveGrid.Rows(i).Cells("spalte33_1").Value = Nothing Then

                        Else
                            xCommandText &= SqlSpalte(ArchiveGrid.Rows(i).Cells("spalte33_1").Value) & ","
                        End If
                        If ArchiveGrid.Rows(i).Cells("spalte34_1").Value = Nothing Then

                        Else
                            xCommandText &= SqlSpalte(ArchiveGrid.Rows(i).Cells("spalte34_1").Value) & ","
                        End If
                        If ArchiveGrid.Rows(i).Cells("spalte35_1").Value = Nothing Then

                        Else
                            xCommandText &= SqlSpalte(ArchiveGrid.Rows(i).Cells("spalte35_1").Value) & ","
                        End If
                        If ArchiveGrid.Rows(i).Cells("spalte36_1").Value = Nothing Then

                        Else
                            xCommandText &= SqlSpalte(ArchiveGrid.Rows(i).Cells("spalte36_1").Value) & ","
                        End If
                        If ArchiveGrid.Rows(i).Cells("spalte37_1").Value = Nothing Then

                        Else
                            xCommandText &= SqlSpalte(ArchiveGrid.Rows(i).Cells("spalte37_1").Value) & ","
                        End If
                        If ArchiveGrid.Rows(i).Cells("spalte38_1").Value = Nothing Then

                        Else
                            xCommandText &= SqlSpalte(ArchiveGrid.Rows(i).Cells("spalte38_1").Value) & ","
                        End If
                        If ArchiveGrid.Rows(i).Cells("spalte39_1").Value = Nothing Then

                        Else
                            xCommandText &= SqlSpalte(ArchiveGrid.Rows(i).Cells("spalte39_1").Value) & ","
                        End If
                        If ArchiveGrid.Rows(i).Cells("spalte40_1").Value = Nothing Then

                        Else
                            xCommandText &= SqlSpalte(ArchiveGrid.Rows(i).Cells("spalte40_1").Value) & ","
                        End If
                        ' The last three columns are filled by the final "nein", the current time
                        ' and the user name.
                        xCommandText &= "ablage,erfass,erfassname )"
                        xCommandText &= "values ('" & SqlText(ArchiveGrid.Rows(i).Cells("txtartid1").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("txtbildpfad1").Value) & "', '"
                        ' An empty position is stored as "0" rather than as an empty string.
                        If ArchiveGrid.Rows(i).Cells("tpos1").Value = "" Then
                            xCommandText &= "0', '"
                        Else
                            xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("tpos1").Value) & "', '"
                        End If

                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("bildbesch1").Value) & "', '"
                        ' Fixed values: spalte5 gets 'AUTO' and spalte7 gets '1' for every
                        ' inserted row.
                        xCommandText &= "AUTO', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("tlastwritedatum1").Value) & "', '"
                        xCommandText &= "1', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("tldateilength1").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("tlfilename1").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("tlfileart1").Value) & "', '"
                        ' xnewid is read right after this call. That same value becomes the row
                        ' id, the spalte29 fallback, part of the log line and the id handed to
                        ' file storage.
                        Call letzteIDermittelnDoku()
                        xCommandText &= xnewid & "', '"
                        ' Builds a compact stamp from the last-write date by removing dots, colons
                        ' and spaces, e.g. a value shaped "dd.MM.yyyy HH:mm:ss" becomes
                        ' "ddMMyyyyHHmmss"; it goes into spalte12.
                        xDateischreibtmp = ArchiveGrid.Rows(i).Cells("tlastwritedatum1").Value
                        xDateischreibtmp = Replace(xDateischreibtmp, ".", "")
                        xDateischreibtmp = Replace(xDateischreibtmp, ":", "")
                        xDateischreibtmp = Replace(xDateischreibtmp, " ", "")
                        xCommandText &= SqlText(xDateischreibtmp) & "', '"
                        ' spalte13 is file name plus stamp plus "." plus extension, e.g. "bericht"
                        ' with stamp S and type "pdf" gives "berichtS.pdf".
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("tlfilename1").Value & xDateischreibtmp & "." & ArchiveGrid.Rows(i).Cells("tlfileart1").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("tbldmsid1").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("tblnurpfad1").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("tblordnerstruktur1").Value) & "', '"
                        ' The folder structure is written twice, into spalte16 and spalte17.
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("tblordnerstruktur1").Value) & "', '"
                        xCommandText &= SqlText(xpwid) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("tblanzgruppe").Value) & "', '"
                        xCommandText &= SqlText(xFileNameOrginal) & "', '"
                        ' spalte24 takes the text currently in the txtaufbauanleitung box, the
                        ' same for every row of this run.
                        xCommandText &= SqlText(txtaufbauanleitung.Text) & "', '"
                        xCommandText &= _currentHash & "', '"
                        ' Without a reference id, spalte29 points to the new row itself. With one,
                        ' spalte29 takes that id and xJaNein becomes "J", so the row is inserted
                        ' but no file is stored for it.
                        If ArchiveGrid.Rows(i).Cells("tbl1bildid").Value = Nothing Then
                            xCommandText &= xnewid & "', '"
                        Else
                            xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("tbl1bildid").Value) & "', '"
                            xJaNein = "J"
                        End If
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("spalte30").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("spalte31").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("spalte32").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("spalte33").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("spalte34").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("spalte35").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("spalte36").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("spalte37").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("spalte38").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("spalte39").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("spalte40").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("spalte30_1").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("spalte31_1").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("spalte32_1").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("spalte33_1").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("spalte34_1").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("spalte35_1").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("spalte36_1").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("spalte37_1").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("spalte38_1").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("spalte39_1").Value) & "', '"
                        xCommandText &= SqlText(ArchiveGrid.Rows(i).Cells("spalte40_1").Value) & "', '"


                        ' Values for the extra columns, trimmed before escaping; these conditions
                        ' must match the ones in the column list.
                        If ArchiveGrid.Rows(i).Cells("spalte30_1").Value = Nothing Then

                        Else
                            xCommandText &= SqlText(Trim(ArchiveGrid.Rows(i).Cells("spalte30").Value)) & "', '"
                        End If
                        If ArchiveGrid.Rows(i).Cells("spalte31_1").Value = Nothing Then

                        Else
                            xCommandText &= SqlText(Trim(ArchiveGrid.Rows(i).Cells("spalte31").Value)) & "', '"
                        End If
                        If ArchiveGrid.Rows(i).Cells("spalte32_1").Value = Nothing Then

                        Else
                            xCommandText &= SqlText(Trim(ArchiveGrid.Rows(i).Cells("spalte32").Value)) & "', '"
                        End If
                        If ArchiveGrid.Rows(i).Cells("spalte33_1").Value = Nothing Then

                        Else
                            xCommandText &= SqlText(Trim(ArchiveGrid.Rows(i).Cells("spalte33").Value)) & "', '"
                        End If
                        If ArchiveGrid.Rows(i).Cells("spalte34_1").Value = Nothing Then

                        Else
                            xCommandText &= SqlText(Trim(ArchiveGrid.Rows(i).Cells("spalte34").Value)) & "', '"
                        End If
                        If ArchiveGrid.Rows(i).Cells("spalte35_1").Value = Nothing Then

                        Else
                            xCommandText &= SqlText(Trim(ArchiveGrid.Rows(i).Cells("spalte35").Value)) & "', '"
                        End If
                        If ArchiveGrid.Rows(i).Cells("spalte36_1").Value = Nothing Then

                        Else
                            xCommandText &= SqlText(Trim(ArchiveGrid.Rows(i).Cells("spalte36").Value)) & "', '"
                        End If
                        If ArchiveGrid.Rows(i).Cells("spalte37_1").Value = Nothing Then

                        Else
                            xCommandText &= SqlText(Trim(ArchiveGrid.Rows(i).Cells("spalte37").Value)) & "', '"
                        End If
                        If ArchiveGrid.Rows(i).Cells("spalte38_1").Value = Nothing Then

                        Else
                            xCommandText &= SqlText(Trim(ArchiveGrid.Rows(i).Cells("spalte38").Value)) & "', '"
                        End If
                        If ArchiveGrid.Rows(i).Cells("spalte39_1").Value = Nothing Then

                        Else
                            xCommandText &= SqlText(Trim(ArchiveGrid.Rows(i).Cells("spalte39").Value)) & "', '"
                        End If
                        If ArchiveGrid.Rows(i).Cells("spalte40_1").Value = Nothing Then

                        Else
                            xCommandText &= SqlText(Trim(ArchiveGrid.Rows(i).Cells("spalte40").Value)) & "', '"
                        End If

                        xCommandText &= "nein', '" & Date.Now & "', '" & SqlText(xbenutzer) & "')"

                        cmd.CommandText = xCommandText
                        ' A row marked for deletion is neither inserted nor stored; only xJaNein
                        ' is set, and the prepared statement is left unused.
                        If ArchiveGrid.Rows(i).Cells("lkz1").Value = True Then

                            xJaNein = "J"
                        Else
                            ' Logs "Eingefügt DMS__<folder structure>__<new id>__<path>" before
                            ' the INSERT runs, so the entry is written even if the INSERT then
                            ' fails.
                            xPosLoesch = "Eingefügt DMS__" & ArchiveGrid.Rows(i).Cells("tblordnerstruktur1").Value & "__" & xnewid & "__" & ArchiveGrid.Rows(i).Cells("txtbildpfad1").Value
                            LogfilePos()
                            Dim i1 As Integer = cmd.ExecuteNonQuery()
                        End If
                    Catch ex As Exception
                        ' A failed insert shows the statement and the error, flags the package as
                        ' an error and stops processing all remaining rows.
                        MsgBox(xCommandText)
                        MsgBox(ex.Message)
                        xFehler = "J"
                        Exit For
                    End Try
                Else
                    ' No article id: no INSERT was built, and the file step below is skipped.
                    xJaNein = "J"
                End If
                If xJaNein = "J" Then

                Else
                    ' The file is stored in two steps: the first call turns the path into
                    ' readFromFile, and the second stores it under xnewid and returns a flag.
                    Me.Cursor = Cursors.WaitCursor
                    Dim readFromFile As String = ObjektStreamIMG.objekt_stream_MyFreeArchiv_anlegen_vor(txtbildpfad1, ArchiveGrid.Rows(i).Cells("txtbildpfad1").Value)
                    Dim addid As String = ObjektStreamIMG.objekt_stream_MyFreeArchiv_anlegen(readFromFile, xnewid, gefunden)
                    ' Counted only after the storage call, so the first stored file receives 0.
                    gefunden = gefunden + 1
                    Me.Cursor = Cursors.Default
                    ' A return of "J" logs a deletion, marks the just-inserted row as deleted and
                    ' filed, and then ends the whole loop.
                    If addid = "J" Then
                        addid = "N"
                        Try
                            xPosLoesch = Nothing
                            xPosLoesch = "Gelöscht DMS__" & ArchiveGrid.Rows(i).Cells("tblordnerstruktur1").Value.ToString & "__" & xnewid & "__" & ArchiveGrid.Rows(i).Cells("txtbildpfad1").Value.ToString
                            LogfilePos()
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try

                        Try
                            Try
                                ' Reopens the connection in case it was closed; any error is
                                ' ignored as at the start.
                                con.Open()
                            Catch ex As Exception
                            End Try
                            ' Only spalte1 and the deletion/filing fields are rewritten; every
                            ' other column keeps what the INSERT stored.
                            xCommandText = "update tbldokumente set spalte1 = '" & SqlText(ArchiveGrid.Rows(i).Cells("txtartid1").Value)
                            xCommandText &= "', loesch = '" & Date.Now
                            xCommandText &= "', loeschname = '" & SqlText(xbenutzer)

                            xCommandText &= "', ablagedatum = '" & Date.Now
                            xCommandText &= "', ablage = 'ja', "
                            xCommandText &= "ablagename = '" & SqlText(xbenutzer) & "'"

                            xCommandText &= " where ID = " & xnewid
                            cmd.CommandText = xCommandText
                            Dim ss As Integer = cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            MsgBox(xCommandText)
                            MsgBox(ex.Message)
                        End Try
                        ' Leaves the row loop; the remaining rows stay unprocessed, but the
                        ' cleanup after the loop still runs.
                        Exit For
                    End If
                End If
            End If
        Next
        ' Closes the shared connection after the loop, however the loop ended.
        con.Close()
        Try

            ' Deletes every file in this fixed folder after each run. A missing folder or a file
            ' that cannot be deleted raises an exception, which stops the deletion and is shown in
            ' a message box.
            Dim sFiles() As String = Directory.GetFiles("C:\MJCWAWIDMSFiles")
            For Each sFile In sFiles

                File.Delete(sFile)
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Redraws the form once all rows and the cleanup are done.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Makes any cell value usable inside a quoted SQL literal: Nothing and DBNull become an empty
    ''' string, and anything else is converted with CStr with each single quote doubled, e.g. a'b
    ''' becomes a''b.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return Replace(CStr(value), "'", "''")
    End Function

    ''' <summary>
    ''' Allows a cell value as a column name only if, after trimming, it is a letter followed by
    ''' letters, digits, "_" or "$". For example " spalte45 " gives "spalte45", while "45x", "a b"
    ''' or "a-b" throw an ArgumentException whose message contains the name. A Nothing value becomes
    ''' an empty string, which also fails the check.
    ''' </summary>
    Private Shared Function SqlSpalte(ByVal value As Object) As String
        Dim name As String = Trim(CStr(value))
        If Not Regex.IsMatch(name, "\A[A-Za-z][A-Za-z0-9_$]*\z") Then
            Throw New ArgumentException("Ungültiger Spaltenname: " & name)
        End If
        Return name
    End Function


End Class
