' Loads rows from tbldokumente into the DGVFormDokumente grid, with one method for each filter:
' group plus ID, a fixed group added to the shown rows, all rows with an optional text search, and
' a column chosen at run time. Each method opens the shared connection con, puts its SQL on the
' shared command cmd and reads through the shared reader field. It copies the same columns into
' named cells, closes con in Finally, writes the grid's row count to txtdatensätze2 and sets
' xZugriffDatenbank to 0. Because con, cmd and reader are shared, one load must finish before the
' next starts. Text values go into the SQL as quoted literals, and column names are checked by
' SpaltenName.
Partial Public Class frmmivinia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filters on the group typed in txtgruppe and the ID in txtID, then replaces the grid's rows
    ''' with the result.
    ''' </summary>
    Public Sub DatenbanksehenDokumente()
        Dim a As Integer
        Dim xgruppe As String
        xgruppe = Me.txtgruppe.Text
        ' Open sits before the Try, so a failure to open goes straight to the caller: no message
        ' box appears, and the count and xZugriffDatenbank lines below are skipped.
        con.Open()
        Try
            ' Each value becomes a literal with every single quote doubled, so it cannot end the
            ' literal early. For example, txtID l'art becomes 'l''art'.
            cmd.CommandText = "select * from tbldokumente where spalte5 = '" & xgruppe.Replace("'", "''") & "' and ablage = 'nein' and spalte7 = '1' and spalte1 = '" & Me.txtID.Text.Replace("'", "''") & "' ORDER BY spalte9 ASC"
            reader = cmd.ExecuteReader
            ' Clear runs only after ExecuteReader has succeeded, so a query that fails leaves the
            ' previous rows in the grid.
            Me.DGVFormDokumente.Rows.Clear()
            While reader.Read = True
                With Me.DGVFormDokumente
                    ' Rows.Add returns the index of the new row, and every cell write in this
                    ' block uses that index.
                    a = .Rows.Add()
                    ' These first five columns are read without a DBNull check, so they must hold
                    ' values. RTrim turns each value into a String and drops trailing spaces. A
                    ' NULL here cannot be converted and jumps to the Catch, and the rows already
                    ' added stay in the grid.
                    .Rows.Item(a).Cells("txtbildid").Value = RTrim(reader("id"))
                    .Rows.Item(a).Cells("txtbildpfad").Value = RTrim(reader("spalte2"))
                    .Rows.Item(a).Cells("txtartid").Value = RTrim(reader("spalte1"))
                    .Rows.Item(a).Cells("tpos").Value = RTrim(reader("spalte3"))
                    .Rows.Item(a).Cells("bildbesch").Value = RTrim(reader("spalte4"))
                    ' Optional columns are written only when not NULL. On NULL the cell keeps its
                    ' empty default.
                    If IsDBNull(reader("spalte6")) = False Then
                        .Rows.Item(a).Cells("tlastwritedatum").Value = RTrim(reader("spalte6"))
                    End If
                    If IsDBNull(reader("spalte8")) = False Then
                        .Rows.Item(a).Cells("tldateilength").Value = RTrim(reader("spalte8"))
                    End If
                    If IsDBNull(reader("spalte9")) = False Then
                        .Rows.Item(a).Cells("tlfilename").Value = RTrim(reader("spalte9"))
                    End If
                    If IsDBNull(reader("spalte10")) = False Then
                        .Rows.Item(a).Cells("tlfileart").Value = RTrim(reader("spalte10"))
                    End If
                    If IsDBNull(reader("spalte14")) = False Then
                        .Rows.Item(a).Cells("tbldmsid").Value = RTrim(reader("spalte14"))
                    End If
                    If IsDBNull(reader("spalte15")) = False Then
                        .Rows.Item(a).Cells("tblnurpfad").Value = RTrim(reader("spalte15"))
                    End If
                    If IsDBNull(reader("spalte16")) = False Then
                        .Rows.Item(a).Cells("tblordnerstruktur").Value = RTrim(reader("spalte16"))
                    End If
                    If IsDBNull(reader("spalte17")) = False Then
                        .Rows.Item(a).Cells("tblordnerstrukturorginal").Value = RTrim(reader("spalte17"))
                    End If
                    If IsDBNull(reader("spalte24")) = False Then
                        .Rows.Item(a).Cells("tblornerstrukturid").Value = RTrim(reader("spalte24"))
                    End If
                End With
            End While
            ' The reader is closed on the success path, before Finally closes the connection. The
            ' next load reuses the same reader field.
            reader.Close()
        Catch ex As Exception
            ' Any failure while querying or reading, including a NULL in a required column, shows
            ' two boxes: a fixed message titled with xProduktName, then the exception text.
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, xProduktName)
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
        ' The integer count is converted to text. This also runs after a caught error, so it
        ' reports whatever the grid holds at that point.
        Me.txtdatensätze2.Text = Me.DGVFormDokumente.Rows.Count
        ' Reset after every load that got past Open, whether it succeeded or not.
        xZugriffDatenbank = 0
    End Sub

    ''' <summary>
    ''' Reads the VERKAUF documents for the same txtID but never clears the grid, so they are added
    ''' after the rows already shown. Calling it twice lists the same documents twice, and the count
    ''' then covers every row in the grid.
    ''' </summary>
    Public Sub DatenbanksehenDokumenteZusatz()
        Dim a As Integer
        Dim xgruppe As String
        xgruppe = "VERKAUF"
        con.Open()
        Try
            ' The group is a fixed literal and needs no quote doubling. Only txtID is escaped.
            cmd.CommandText = "select * from tbldokumente where spalte5 = '" & xgruppe & "' and ablage = 'nein' and spalte7 = '1' and spalte1 = '" & Me.txtID.Text.Replace("'", "''") & "' ORDER BY spalte9 ASC"
            reader = cmd.ExecuteReader
            While reader.Read = True
                With Me.DGVFormDokumente
                    a = .Rows.Add()
                    .Rows.Item(a).Cells("txtbildid").Value = RTrim(reader("id"))
                    .Rows.Item(a).Cells("txtbildpfad").Value = RTrim(reader("spalte2"))
                    .Rows.Item(a).Cells("txtartid").Value = RTrim(reader("spalte1"))
                    .Rows.Item(a).Cells("tpos").Value = RTrim(reader("spalte3"))
                    .Rows.Item(a).Cells("bildbesch").Value = RTrim(reader("spalte4"))
                    If IsDBNull(reader("spalte6")) = False Then
                        .Rows.Item(a).Cells("tlastwritedatum").Value = RTrim(reader("spalte6"))
                    End If
                    If IsDBNull(reader("spalte8")) = False Then
                        .Rows.Item(a).Cells("tldateilength").Value = RTrim(reader("spalte8"))
                    End If
                    If IsDBNull(reader("spalte9")) = False Then
                        .Rows.Item(a).Cells("tlfilename").Value = RTrim(reader("spalte9"))
                    End If
                    If IsDBNull(reader("spalte10")) = False Then
                        .Rows.Item(a).Cells("tlfileart").Value = RTrim(reader("spalte10"))
                    End If
                    If IsDBNull(reader("spalte14")) = False Then
                        .Rows.Item(a).Cells("tbldmsid").Value = RTrim(reader("spalte14"))
                    End If
                    If IsDBNull(reader("spalte15")) = False Then
                        .Rows.Item(a).Cells("tblnurpfad").Value = RTrim(reader("spalte15"))
                    End If
                    If IsDBNull(reader("spalte16")) = False Then
                        .Rows.Item(a).Cells("tblordnerstruktur").Value = RTrim(reader("spalte16"))
                    End If
                    If IsDBNull(reader("spalte17")) = False Then
                        .Rows.Item(a).Cells("tblordnerstrukturorginal").Value = RTrim(reader("spalte17"))
                    End If
                    If IsDBNull(reader("spalte24")) = False Then
                        .Rows.Item(a).Cells("tblornerstrukturid").Value = RTrim(reader("spalte24"))
                    End If
                End With
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, xProduktName)
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
        Me.txtdatensätze2.Text = Me.DGVFormDokumente.Rows.Count
        xZugriffDatenbank = 0
    End Sub

    ''' <summary>
    ''' Ignores txtID and the group and returns every row with spalte7 = '1' and ablage = 'nein',
    ''' optionally narrowed by a text search on spalte19.
    ''' </summary>
    Public Sub DatenbanksehenDokumenteAlles()
        Dim a As Integer
        Dim xgruppe As String
        ' The grid is hidden while it fills and shown again after the Try, also after a caught
        ' error.
        Me.DGVFormDokumente.Visible = False
        xgruppe = Me.txtgruppe.Text
        con.Open()
        Try
            ' For a String, = Nothing is also true for an empty string, so an empty search reads
            ' all rows without a LIKE.
            If xnewfilesearch = Nothing Then
                cmd.CommandText = "select * from tbldokumente where ablage = 'nein' and spalte7 = '1' ORDER BY spalte9 ASC"
            Else
                ' Matching ignores case because both sides are upper-cased. For example, rech'nung
                ' becomes LIKE '%RECH''NUNG%'. A % or _ in the search text is not escaped and
                ' works as a LIKE wildcard.
                cmd.CommandText = "select * from tbldokumente where ablage = 'nein' and spalte7 = '1' and UPPER(spalte19) like '%" & xnewfilesearch.ToUpper.Replace("'", "''") & "%' ORDER BY spalte9 ASC"
            End If
            reader = cmd.ExecuteReader
            ' The grid is cleared here only after the query ran, so a query that fails keeps the
            ' old list.
            Me.DGVFormDokumente.Rows.Clear()
            While reader.Read = True
                With Me.DGVFormDokumente
                    a = .Rows.Add()
                    .Rows.Item(a).Cells("txtbildid").Value = RTrim(reader("id"))
                    .Rows.Item(a).Cells("txtbildpfad").Value = RTrim(reader("spalte2"))
                    .Rows.Item(a).Cells("txtartid").Value = RTrim(reader("spalte1"))
                    .Rows.Item(a).Cells("tpos").Value = RTrim(reader("spalte3"))
                    .Rows.Item(a).Cells("bildbesch").Value = RTrim(reader("spalte4"))
                    If IsDBNull(reader("spalte6")) = False Then
                        .Rows.Item(a).Cells("tlastwritedatum").Value = RTrim(reader("spalte6"))
                    End If
                    If IsDBNull(reader("spalte8")) = False Then
                        .Rows.Item(a).Cells("tldateilength").Value = RTrim(reader("spalte8"))
                    End If

                    If IsDBNull(reader("spalte9")) = False Then
                        .Rows.Item(a).Cells("tlfilename").Value = RTrim(reader("spalte9"))
                    End If
                    If IsDBNull(reader("spalte10")) = False Then
                        .Rows.Item(a).Cells("tlfileart").Value = RTrim(reader("spalte10"))
                    End If
                    If IsDBNull(reader("spalte14")) = False Then
                        .Rows.Item(a).Cells("tbldmsid").Value = RTrim(reader("spalte14"))
                    End If
                    If IsDBNull(reader("spalte15")) = False Then
                        .Rows.Item(a).Cells("tblnurpfad").Value = RTrim(reader("spalte15"))
                    End If
                    If IsDBNull(reader("spalte16")) = False Then
                        .Rows.Item(a).Cells("tblordnerstruktur").Value = RTrim(reader("spalte16"))
                    End If
                    If IsDBNull(reader("spalte17")) = False Then
                        .Rows.Item(a).Cells("tblordnerstrukturorginal").Value = RTrim(reader("spalte17"))
                    End If
                    If IsDBNull(reader("spalte24")) = False Then
                        .Rows.Item(a).Cells("tblornerstrukturid").Value = RTrim(reader("spalte24"))
                    End If
                End With
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, xProduktName)
            ' Besides the exception, this handler shows the SQL that was sent and the value of
            ' xsearchfile.
            MsgBox(cmd.CommandText)
            MsgBox(xsearchfile)
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
        Me.DGVFormDokumente.Visible = True
        Me.txtdatensätze2.Text = Me.DGVFormDokumente.Rows.Count
        xZugriffDatenbank = 0
    End Sub

    ''' <summary>
    ''' Filters on whatever column txtdbspalte names, compared with txtID, and shows a wait cursor
    ''' during the load.
    ''' </summary>
    Public Sub DatenbanksehenDokumenteSelektionXPWID()
        Me.Cursor = Cursors.WaitCursor
        Dim a As Integer
        Dim xgruppe As String
        ' The grid stays hidden until after the Try, so it is shown again even after a caught
        ' error.
        Me.DGVFormDokumente.Visible = False
        xgruppe = Me.txtgruppe.Text
        con.Open()
        Try
            ' A column name cannot be written as a quoted literal, so SpaltenName checks it before
            ' it goes into the SQL. An invalid name throws inside the Try. The message box reports
            ' it, and the grid keeps its old rows because Clear is never reached. Without an object
            ' column (archive opened without an object) every document is read.
            cmd.CommandText = "select * from tbldokumente where ablage = 'nein' and spalte7 = '1'" & If(Me.txtdbspalte.Text = "", "", " and " & SpaltenName(Me.txtdbspalte.Text) & " = '" & Me.txtID.Text.Replace("'", "''") & "'") & " ORDER BY spalte9 ASC"
            reader = cmd.ExecuteReader
            Me.DGVFormDokumente.Rows.Clear()
            While reader.Read = True
                With Me.DGVFormDokumente
                    ' The same mapping as in the other loaders: required columns first, then the
                    ' NULL-checked ones.
                    a = .Rows.Add()
                    .Rows.Item(a).Cells("txtbildid").Value = RTrim(reader("id"))
                    .Rows.Item(a).Cells("txtbildpfad").Value = RTrim(reader("spalte2"))
                    .Rows.Item(a).Cells("txtartid").Value = RTrim(reader("spalte1"))
                    .Rows.Item(a).Cells("tpos").Value = RTrim(reader("spalte3"))
                    .Rows.Item(a).Cells("bildbesch").Value = RTrim(reader("spalte4"))
                    If IsDBNull(reader("spalte6")) = False Then
                        .Rows.Item(a).Cells("tlastwritedatum").Value = RTrim(reader("spalte6"))
                    End If
                    If IsDBNull(reader("spalte8")) = False Then
                        .Rows.Item(a).Cells("tldateilength").Value = RTrim(reader("spalte8"))
                    End If

                    If IsDBNull(reader("spalte9")) = False Then
                        .Rows.Item(a).Cells("tlfilename").Value = RTrim(reader("spalte9"))
                    End If
                    If IsDBNull(reader("spalte10")) = False Then
                        .Rows.Item(a).Cells("tlfileart").Value = RTrim(reader("spalte10"))
                    End If
                    If IsDBNull(reader("spalte14")) = False Then
                        .Rows.Item(a).Cells("tbldmsid").Value = RTrim(reader("spalte14"))
                    End If
                    If IsDBNull(reader("spalte15")) = False Then
                        .Rows.Item(a).Cells("tblnurpfad").Value = RTrim(reader("spalte15"))
                    End If
                    If IsDBNull(reader("spalte16")) = False Then
                        .Rows.Item(a).Cells("tblordnerstruktur").Value = RTrim(reader("spalte16"))
                    End If
                    If IsDBNull(reader("spalte17")) = False Then
                        .Rows.Item(a).Cells("tblordnerstrukturorginal").Value = RTrim(reader("spalte17"))
                    End If
                    If IsDBNull(reader("spalte24")) = False Then
                        .Rows.Item(a).Cells("tblornerstrukturid").Value = RTrim(reader("spalte24"))
                    End If
                End With
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, xProduktName)
            MsgBox(ex.Message)
        Finally
            ' Closing here also runs after a caught error, including an invalid column name thrown
            ' by SpaltenName.
            con.Close()
        End Try
        ' The count, the xZugriffDatenbank reset and the cursor reset run only if Open succeeded.
        ' If Open fails, the wait cursor stays.
        Me.DGVFormDokumente.Visible = True
        Me.txtdatensätze2.Text = Me.DGVFormDokumente.Rows.Count
        xZugriffDatenbank = 0
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Checks a column name before it is joined into SQL. Nothing becomes an empty string and the
    ''' text is trimmed. The name must start with a letter, followed only by letters, digits, _ or
    ''' $. For example, " spalte12 " returns "spalte12", while "spalte 12", "12spalte" or an empty
    ''' name throw ArgumentException. A txtdbspalte of only spaces passes the caller's empty check
    ''' and therefore throws here.
    ''' </summary>
    Private Shared Function SpaltenName(ByVal name As String) As String
        Dim n As String = If(name, String.Empty).Trim()
        If Not System.Text.RegularExpressions.Regex.IsMatch(n, "^[A-Za-z][A-Za-z0-9_$]*$") Then
            Throw New ArgumentException("Ungültiger Spaltenname: " & n)
        End If
        ' The trimmed name is returned, so surrounding spaces never reach the SQL.
        Return n
    End Function

End Class
