' Loads, saves and copies the per-document permission rows held in two grids, DGVForm2 and
' DGVForm3, which both map to the table tbldokrechtep and are told apart by spalte8 being 'A' or
' 'B'. Each Datenbanksehen method fills its grid with rows for the document key in txtid that are
' not archived, and each Bearbeiten method writes every grid row back, updating rows that carry a
' database id and inserting the others. KopierenDGVForm2 clears the ids so that the next save
' inserts every row as new. All methods share the form-level con, cmd, reader and xCommandText, so
' their calls must not overlap.
Partial Public Class frmdokrechte
    Inherits System.Windows.Forms.Form

#Region "Grid 2"
    ''' <summary>
    ''' Saves each DGVForm2 row to tbldokrechtep with spalte8 = 'A'. The tbliddb cell decides the
    ''' path: a positive id means an update of that record, and anything else means an insert with a
    ''' newly fetched id.
    ''' </summary>
    Public Sub BearbeitenDGVForm2()

        Dim kzabl As String = "N"
        Dim intCtr As Integer
        Dim xrec As Integer
        Dim xbearbeiten As Integer
        Dim b As Integer

        ' Upper bound for the loop that follows, so with 3 grid rows the loop visits indexes 0, 1
        ' and 2, and with an empty grid (-1) it runs zero times.
        xrec = DGVForm2.Rows.Count - 1

        ' The connection stays open for the whole loop and is closed only after it. Because
        ' con.Open is outside any Try, a failure here leaves the method before any row is
        ' processed.
        con.Open()

        For intCtr = 0 To xrec
            ' An empty id cell is Nothing, which converts to 0 for the Integer. Rows never loaded
            ' from the database, and rows cleared by KopierenDGVForm2, therefore take the insert
            ' branch.
            xbearbeiten = DGVForm2.Rows(intCtr).Cells("tbliddb").Value

            ' The command text and kzabl are reset for every row, so nothing built for one row
            ' carries over to the next.
            xCommandText = Nothing
            kzabl = "N"
            If xbearbeiten > 0 Then
                'Datensatz ist vorhanden wird geändert.

                Try
                    cmd.Parameters.Clear()
                    xCommandText += "update tbldokrechtep set spalte2 = @spalte2"
                    xCommandText += ", spalte3 = @spalte3, "
                    xCommandText += "spalte4 = @spalte4, "
                    xCommandText += "spalte5 = @spalte5, "
                    xCommandText += "spalte7 = @spalte7, "
                    xCommandText += "spalte6 = @spalte6, "
                    ' The literal opens a quote that one of the two branches below closes. In the
                    ' archived case the text reads "spalte8 = 'A', loesch = '<now>', ...".
                    xCommandText += "spalte8 = 'A"
                    ' A ticked tblkz marks the row as archived. It sets ablage = 'ja' and stamps
                    ' loesch and ablagedatum with the current time and user. Because
                    ' DatenbanksehenDGVForm2 loads only ablage = 'nein', the row no longer appears
                    ' after the next load.
                    If DGVForm2.Rows(intCtr).Cells("tblkz").Value = True Then
                        xCommandText += "', loesch = '" & Date.Now
                        xCommandText += "', loeschname = @loeschname"
                        xCommandText += ", ablagedatum = '" & Date.Now
                        xCommandText += "', ablage = 'ja', "
                        xCommandText += "ablagename = @ablagename"
                        cmd.Parameters.AddWithValue("@loeschname", "" & xbenutzer)
                        cmd.Parameters.AddWithValue("@ablagename", "" & xbenutzer)
                    Else
                        ' An unticked row stays active with ablage = 'nein', and only the change
                        ' time and user are recorded.
                        xCommandText += "', ablage = 'nein', "
                        ' Date.Now is placed into the SQL as text, so its format follows the
                        ' current culture settings.
                        xCommandText += "aender = '" & Date.Now & "', "
                        xCommandText += "aendername = @aendername"
                        cmd.Parameters.AddWithValue("@aendername", "" & xbenutzer)
                    End If
                    ' The record id is appended to the SQL as text instead of being passed as a
                    ' parameter. For id 17 the text ends with " where ID = 17".
                    xCommandText += " where ID = " & DGVForm2.Rows(intCtr).Cells("tbliddb").Value
                    cmd.CommandText = xCommandText
                    ' Prefixing "" turns each cell value into a string. Checkbox values become
                    ' "True" or "False", and an empty cell becomes "". The load methods test for
                    ' the exact text "True".
                    cmd.Parameters.AddWithValue("@spalte2", "" & DGVForm2.Rows(intCtr).Cells("tblidbenutzer").Value)
                    cmd.Parameters.AddWithValue("@spalte3", "" & DGVForm2.Rows(intCtr).Cells("tblbenutzer").Value)
                    cmd.Parameters.AddWithValue("@spalte4", "" & DGVForm2.Rows(intCtr).Cells("tblanzeigen").Value)
                    cmd.Parameters.AddWithValue("@spalte5", "" & DGVForm2.Rows(intCtr).Cells("tblbearbeiten").Value)
                    cmd.Parameters.AddWithValue("@spalte7", "" & DGVForm2.Rows(intCtr).Cells("tblmenue").Value)
                    cmd.Parameters.AddWithValue("@spalte6", "" & DGVForm2.Rows(intCtr).Cells("tblloeschen").Value)
                    ' Sends one statement per row. The affected-row count is kept in b.
                    b = cmd.ExecuteNonQuery()


                Catch ex As Exception
                    ' The error is caught per row, so a failing row shows a message and the loop
                    ' goes on with the next one. The Finally block clears the parameters either
                    ' way.
                    MsgBox(ex.Message & "---update")
                Finally
                    cmd.Parameters.Clear()
                End Try
            Else
                'Datensatz wird neu angelegt.

                Try

                    ' Inserts a new record. spalte8 is fixed to 'A', ablage to 'nein', and erfass
                    ' is set to the current time.
                    xCommandText = "insert into tbldokrechtep "
                    xCommandText += "(spalte1,spalte2,spalte3,spalte4,spalte5,spalte6,spalte7,spalte8,id,"
                    xCommandText += "ablage,erfass,erfassname )"
                    xCommandText += "values (@spalte1, "
                    xCommandText += "@spalte2, "
                    xCommandText += "@spalte3, "
                    xCommandText += "@spalte4, "
                    xCommandText += "@spalte5, "
                    xCommandText += "@spalte6, "
                    xCommandText += "@spalte7, '"
                    xCommandText += "A', "
                    ' The id written into the SQL is whatever xnewid holds right after
                    ' letzteIDermittelnDoku is called. The call must therefore stay before xnewid
                    ' is appended.
                    letzteIDermittelnDoku()
                    xCommandText += xnewid & ", '"
                    xCommandText += "nein', '" & Date.Now & "', @erfassname)"
                    cmd.CommandText = xCommandText
                    cmd.Parameters.Clear()
                    ' spalte1 links the record to the document key in txtid. This is the same
                    ' value the load query filters on.
                    cmd.Parameters.AddWithValue("@spalte1", txtid.Text)
                    cmd.Parameters.AddWithValue("@spalte2", "" & DGVForm2.Rows(intCtr).Cells("tblidbenutzer").Value)
                    cmd.Parameters.AddWithValue("@spalte3", "" & DGVForm2.Rows(intCtr).Cells("tblbenutzer").Value)
                    cmd.Parameters.AddWithValue("@spalte4", "" & DGVForm2.Rows(intCtr).Cells("tblanzeigen").Value)
                    cmd.Parameters.AddWithValue("@spalte5", "" & DGVForm2.Rows(intCtr).Cells("tblbearbeiten").Value)
                    cmd.Parameters.AddWithValue("@spalte6", "" & DGVForm2.Rows(intCtr).Cells("tblloeschen").Value)
                    cmd.Parameters.AddWithValue("@spalte7", "" & DGVForm2.Rows(intCtr).Cells("tblmenue").Value)
                    cmd.Parameters.AddWithValue("@erfassname", "" & xbenutzer)
                    ' A new row that is already ticked for archiving is never inserted. Only
                    ' unticked rows reach ExecuteNonQuery.
                    If DGVForm2.Rows(intCtr).Cells("tblkz").Value = True Then
                        kzabl = "J"
                    Else
                        b = cmd.ExecuteNonQuery()

                    End If


                Catch ex As Exception
                    MsgBox(ex.Message & "---insert")
                Finally
                    cmd.Parameters.Clear()
                End Try

            End If

        Next
        con.Close()

    End Sub

    ''' <summary>
    ''' Clears both id cells in every DGVForm2 row. On the next BearbeitenDGVForm2 each row converts
    ''' to id 0 and is inserted as a new record. The saved spalte1 always comes from txtid, not from
    ''' the cleared tblidkopf cell.
    ''' </summary>
    Public Sub KopierenDGVForm2()

        Dim xrec As Integer = DGVForm2.Rows.Count - 1

        For intCtr As Integer = 0 To xrec
            DGVForm2.Rows(intCtr).Cells("tblidkopf").Value = Nothing
            DGVForm2.Rows(intCtr).Cells("tbliddb").Value = Nothing

        Next

    End Sub

    ''' <summary>
    ''' Reloads DGVForm2 from the database with the active 'A' rows of the current document, sorted
    ''' by spalte3.
    ''' </summary>
    Public Sub DatenbanksehenDGVForm2()

        Dim zeile As Integer

        con.Open()
        Try

            ' Archived rows (ablage = 'ja') and grid 3 rows (spalte8 = 'B') are excluded by this
            ' filter.
            cmd.CommandText = "select * from tbldokrechtep where spalte1 = @spalte1" &
                " and ablage = 'nein' and spalte8 = 'A' ORDER BY spalte3 "
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@spalte1", txtid.Text)
            reader = cmd.ExecuteReader()

            ' Existing grid rows are removed first, so the grid shows only the rows returned by
            ' this query.
            DGVForm2.Rows.Clear()
            While reader.Read

                With DGVForm2


                    zeile = .Rows.Add()


                    If IsDBNull(reader.Item("id")) = False Then
                        ' RTrim removes trailing padding, and columns that are DBNull leave their
                        ' cell empty.
                        .Rows(zeile).Cells("tbliddb").Value = RTrim(reader.Item("id"))
                    End If

                    If IsDBNull(reader.Item("spalte1")) = False Then
                        .Rows(zeile).Cells("tblidkopf").Value = RTrim(reader.Item("spalte1"))
                    End If
                    If IsDBNull(reader.Item("spalte2")) = False Then
                        .Rows(zeile).Cells("tblidbenutzer").Value = RTrim(reader.Item("spalte2"))

                    End If
                    If IsDBNull(reader.Item("spalte3")) = False Then
                        .Rows(zeile).Cells("tblbenutzer").Value = RTrim(reader.Item("spalte3"))
                    End If
                    If IsDBNull(reader.Item("spalte4")) = False Then
                        ' The text is turned back into a checkbox value. "True" gives a ticked
                        ' box, and any other stored text, such as "False", gives an unticked one.
                        .Rows(zeile).Cells("tblanzeigen").Value = (RTrim(reader.Item("spalte4")) = "True")
                    End If
                    If IsDBNull(reader.Item("spalte5")) = False Then
                        .Rows(zeile).Cells("tblbearbeiten").Value = (RTrim(reader.Item("spalte5")) = "True")
                    End If
                    If IsDBNull(reader.Item("spalte6")) = False Then
                        .Rows(zeile).Cells("tblloeschen").Value = (RTrim(reader.Item("spalte6")) = "True")
                    End If
                    If IsDBNull(reader.Item("spalte7")) = False Then
                        .Rows(zeile).Cells("tblmenue").Value = RTrim(reader.Item("spalte7"))
                    End If
                End With
            End While
            reader.Close()

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
        ' This runs after the Try whether or not loading failed, so the parameters are cleared,
        ' the connection is closed and DGVFormat2 is still called.
        cmd.Parameters.Clear()
        con.Close()
        DGVFormat2()
    End Sub

#End Region

#Region "Grid 3"
    ''' <summary>
    ''' Works like BearbeitenDGVForm2 but for DGVForm3. It marks records with spalte8 = 'B', also
    ''' writes spalte9 from tblsperren3, and skips rows that have no menu value.
    ''' </summary>
    Public Sub BearbeitenDGVForm3()

        Dim kzabl As String = "N"
        Dim intCtr As Integer
        Dim xrec As Integer
        Dim xbearbeiten As Integer
        Dim b As Integer

        xrec = DGVForm3.Rows.Count - 1

        con.Open()

        For intCtr = 0 To xrec
            xbearbeiten = DGVForm3.Rows(intCtr).Cells("tbliddb3").Value

            xCommandText = Nothing
            kzabl = "N"
            ' A row whose tblmenue3 cell is Nothing is skipped before either path, so it is
            ' neither updated nor inserted.
            If DGVForm3.Rows(intCtr).Cells("tblmenue3").Value = Nothing Then
                Continue For
            End If
            If xbearbeiten > 0 Then
                'Datensatz ist vorhanden wird geändert.

                Try
                    cmd.Parameters.Clear()
                    xCommandText += "update tbldokrechtep set spalte2 = @spalte2"
                    xCommandText += ", spalte3 = @spalte3, "

                    xCommandText += "spalte4 = @spalte4, "
                    xCommandText += "spalte5 = @spalte5, "
                    xCommandText += "spalte7 = @spalte7, "
                    xCommandText += "spalte6 = @spalte6, "
                    ' spalte9 is written only by the grid 3 methods.
                    xCommandText += "spalte9 = @spalte9, "
                    ' As in grid 2, this quote is closed by the branch below. The 'B' value keeps
                    ' these records out of the grid 2 load.
                    xCommandText += "spalte8 = 'B"
                    If DGVForm3.Rows(intCtr).Cells("tblkz3").Value = True Then
                        xCommandText += "', loesch = '" & Date.Now
                        xCommandText += "', loeschname = @loeschname"
                        xCommandText += ", ablagedatum = '" & Date.Now
                        xCommandText += "', ablage = 'ja', "
                        xCommandText += "ablagename = @ablagename"
                        cmd.Parameters.AddWithValue("@loeschname", "" & xbenutzer)
                        cmd.Parameters.AddWithValue("@ablagename", "" & xbenutzer)
                    Else
                        xCommandText += "', ablage = 'nein', "
                        xCommandText += "aender = '" & Date.Now & "', "
                        xCommandText += "aendername = @aendername"
                        cmd.Parameters.AddWithValue("@aendername", "" & xbenutzer)
                    End If
                    xCommandText += " where ID = " & DGVForm3.Rows(intCtr).Cells("tbliddb3").Value
                    cmd.CommandText = xCommandText
                    cmd.Parameters.AddWithValue("@spalte2", "" & DGVForm3.Rows(intCtr).Cells("tblidbenutzer3").Value)
                    cmd.Parameters.AddWithValue("@spalte3", "" & DGVForm3.Rows(intCtr).Cells("tblbenutzer3").Value)
                    cmd.Parameters.AddWithValue("@spalte4", "" & DGVForm3.Rows(intCtr).Cells("tblanzeigen3").Value)
                    cmd.Parameters.AddWithValue("@spalte5", "" & DGVForm3.Rows(intCtr).Cells("tblbearbeiten3").Value)
                    cmd.Parameters.AddWithValue("@spalte7", "" & DGVForm3.Rows(intCtr).Cells("tblmenue3").Value)
                    cmd.Parameters.AddWithValue("@spalte6", "" & DGVForm3.Rows(intCtr).Cells("tblloeschen3").Value)
                    ' tblsperren3 is stored as text like the other cells.
                    cmd.Parameters.AddWithValue("@spalte9", "" & DGVForm3.Rows(intCtr).Cells("tblsperren3").Value)
                    b = cmd.ExecuteNonQuery()


                Catch ex As Exception
                    MsgBox(ex.Message & "---update")
                Finally
                    cmd.Parameters.Clear()
                End Try
            Else
                'Datensatz wird neu angelegt.

                Try

                    xCommandText = "insert into tbldokrechtep "
                    xCommandText += "(spalte1,spalte2,spalte3,spalte4,spalte5,spalte6,spalte7,spalte8,spalte9,id,"
                    xCommandText += "ablage,erfass,erfassname )"
                    xCommandText += "values (@spalte1, "
                    xCommandText += "@spalte2, "
                    xCommandText += "@spalte3, "
                    xCommandText += "@spalte4, "
                    xCommandText += "@spalte5, "
                    xCommandText += "@spalte6, "
                    xCommandText += "@spalte7, '"
                    ' The quoted 'B' is followed by the @spalte9 placeholder, which keeps the
                    ' value list in the same order as the column list above: spalte8, spalte9, id.
                    xCommandText += "B', "
                    xCommandText += "@spalte9, "
                    ' As in grid 2, xnewid is read directly after this call when the id is added
                    ' to the SQL.
                    letzteIDermittelnDoku()
                    xCommandText += xnewid & ", '"
                    xCommandText += "nein', '" & Date.Now & "', @erfassname)"
                    cmd.CommandText = xCommandText
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@spalte1", txtid.Text)
                    cmd.Parameters.AddWithValue("@spalte2", "" & DGVForm3.Rows(intCtr).Cells("tblidbenutzer3").Value)
                    cmd.Parameters.AddWithValue("@spalte3", "" & DGVForm3.Rows(intCtr).Cells("tblbenutzer3").Value)
                    cmd.Parameters.AddWithValue("@spalte4", "" & DGVForm3.Rows(intCtr).Cells("tblanzeigen3").Value)
                    cmd.Parameters.AddWithValue("@spalte5", "" & DGVForm3.Rows(intCtr).Cells("tblbearbeiten3").Value)
                    cmd.Parameters.AddWithValue("@spalte6", "" & DGVForm3.Rows(intCtr).Cells("tblloeschen3").Value)
                    cmd.Parameters.AddWithValue("@spalte7", "" & DGVForm3.Rows(intCtr).Cells("tblmenue3").Value)
                    cmd.Parameters.AddWithValue("@spalte9", "" & DGVForm3.Rows(intCtr).Cells("tblsperren3").Value)
                    cmd.Parameters.AddWithValue("@erfassname", "" & xbenutzer)
                    ' Rows already marked for archiving are not inserted.
                    If DGVForm3.Rows(intCtr).Cells("tblkz3").Value = True Then
                        kzabl = "J"
                    Else
                        b = cmd.ExecuteNonQuery()

                    End If


                Catch ex As Exception
                    MsgBox(ex.Message & "---insert")
                Finally
                    cmd.Parameters.Clear()
                End Try

            End If

        Next
        con.Close()

    End Sub

    ''' <summary>
    ''' Fills DGVForm3 with the active 'B' rows of the current document, limited to the user key in
    ''' txtbidbenutzer and sorted by spalte3.
    ''' </summary>
    Public Sub DatenbanksehenDGVForm3()

        Dim zeile As Integer

        con.Open()
        Try

            cmd.CommandText = "select * from tbldokrechtep where spalte1 = @spalte1" &
                     " and ablage = 'nein' and spalte8 = 'B' and spalte2 = @spalte2 ORDER BY spalte3 "
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@spalte1", txtid.Text)
            ' This second filter means the grid shows only one user's rows.
            cmd.Parameters.AddWithValue("@spalte2", txtbidbenutzer.Text)
            reader = cmd.ExecuteReader()
            DGVForm3.Rows.Clear()
            While reader.Read
                With DGVForm3


                    zeile = .Rows.Add()

                    If IsDBNull(reader.Item("id")) = False Then
                        .Rows(zeile).Cells("tbliddb3").Value = RTrim(reader.Item("id"))
                    End If

                    If IsDBNull(reader.Item("spalte1")) = False Then
                        .Rows(zeile).Cells("tblidkopf3").Value = RTrim(reader.Item("spalte1"))
                    End If
                    If IsDBNull(reader.Item("spalte2")) = False Then
                        .Rows(zeile).Cells("tblidbenutzer3").Value = RTrim(reader.Item("spalte2"))
                    End If
                    If IsDBNull(reader.Item("spalte3")) = False Then
                        .Rows(zeile).Cells("tblbenutzer3").Value = RTrim(reader.Item("spalte3"))
                    End If
                    If IsDBNull(reader.Item("spalte4")) = False Then
                        .Rows(zeile).Cells("tblanzeigen3").Value = (RTrim(reader.Item("spalte4")) = "True")
                    End If
                    If IsDBNull(reader.Item("spalte5")) = False Then
                        .Rows(zeile).Cells("tblbearbeiten3").Value = (RTrim(reader.Item("spalte5")) = "True")
                    End If
                    If IsDBNull(reader.Item("spalte6")) = False Then
                        .Rows(zeile).Cells("tblloeschen3").Value = (RTrim(reader.Item("spalte6")) = "True")
                    End If
                    If IsDBNull(reader.Item("spalte7")) = False Then
                        .Rows(zeile).Cells("tblmenue3").Value = RTrim(reader.Item("spalte7"))
                    End If
                    If IsDBNull(reader.Item("spalte9")) = False Then
                        ' Unlike spalte4 to spalte6, spalte9 is put into the cell as trimmed text
                        ' and not turned into a True/False value.
                        .Rows(zeile).Cells("tblsperren3").Value = RTrim(reader.Item("spalte9"))
                    End If
                End With
            End While
            reader.Close()

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
        cmd.Parameters.Clear()
        con.Close()
        ' Formatting runs after the connection is closed, even if the load raised an error.
        DGVFormat3()
    End Sub

#End Region

End Class
