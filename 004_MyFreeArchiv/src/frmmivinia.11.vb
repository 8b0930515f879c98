' Checks the rows of the DGVForm1 grid against each other and against the tbldokumente,
' tblordnerstamm and tbldokrechtep tables, and records the results in grid cells. All database
' work uses the form's shared con, cmd and reader fields, so the methods run one at a time on a
' single connection. DatenSatzPrüfenDatenbankDGVForm1 sets the lkz2 flag that
' DatenSatzPrüfenDatenbankDGVForm1Gefunden reads, so the first must run before the second can fill
' any ids. Show, edit and delete flags for the grid rows come from the user's rights records.
' DatenSatzPrüfen applies the same duplicate marking to the DGVFormDokumente grid.
Partial Public Class frmmivinia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Marks duplicate comparison files inside the grid. For each row without a txtbildid1 value,
    ''' every row with the same tbl1vgldatei is counted, and the second and later matches get lkz1 =
    ''' True, so the first occurrence stays unmarked. Example: rows 0, 1 and 2 share a value and
    ''' only row 0 has an id. Checking row 1 counts row 0 first, then flags rows 1 and 2.
    ''' </summary>
    Sub DatenSatzPrüfenDGVForm1()
        Dim xZwBaza As String
        Dim xVglDatei As String
        Dim lfd As Integer
        Dim lfd1 As Integer
        Dim lkzsatzgef As Integer

        ' lfd is the last row index, used both as the loop bound and as the divisor for the
        ' progress percentage.
        lfd = DGVForm1.Rows.Count - 1
        ProgressBar2.Value = 0
        ProgressBar2.Visible = True
        Me.Refresh()
        Try
            For lfd1 = 0 To lfd
                If DGVForm1.Rows(lfd1).Cells("txtbildid1").Value = Nothing Then
                    xVglDatei = DGVForm1.Rows(lfd1).Cells("tbl1vgldatei").Value
                    lkzsatzgef = 0
                    ' The inner scan covers every row, including rows that have an id, so those
                    ' rows take part in the count even though they are never checked as the outer
                    ' row.
                    For lfd2 = 0 To lfd
                        xZwBaza = DGVForm1.Rows(lfd2).Cells("tbl1vgldatei").Value
                        If xVglDatei = xZwBaza Then
                            lkzsatzgef = lkzsatzgef + 1
                            If lkzsatzgef > 1 Then
                                DGVForm1.Rows(lfd2).Cells("lkz1").Value = True
                            End If
                        End If
                    Next
                End If
                ' Skipping row 0 keeps the division from running when lfd is 0, which is the
                ' single-row case. Otherwise the value is lfd1/lfd*100: row 2 of lfd 4 gives 50,
                ' and the last row gives 100.
                Select Case lfd1
                    Case Is > 0
                        ProgressBar2.Value = lfd1 / lfd * 100
                End Select
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ProgressBar2.Visible = False
    End Sub
    ''' <summary>
    ''' Checks each row without an id against the database. If tbldokumente already holds a record
    ''' with ablage 'nein' whose spalte13 equals the row's tbl1vgldatei, the row gets lkz2 = True.
    ''' </summary>
    Sub DatenSatzPrüfenDatenbankDGVForm1()
        Dim xZwBaza As String
        Dim xVglDatei As String
        Dim xbildid As Integer
        Dim lfd As Integer
        Dim lfd1 As Integer
        Dim lkzsatzgef As Integer

        lfd = DGVForm1.Rows.Count - 1
        ProgressBar2.Value = 0
        ProgressBar2.Visible = True
        Me.Refresh()
        ' Closing first lets Open succeed even if an earlier method left the shared connection
        ' open.
        con.Close()
        con.Open()
        Try
            For lfd1 = 0 To lfd
                If DGVForm1.Rows(lfd1).Cells("txtbildid1").Value = Nothing Then
                    lkzsatzgef = 0
                    ' The inner Try reports a failed query for one row and moves on, so the
                    ' remaining rows are still checked.
                    Try
                        cmd.CommandText = "select count(*) from tbldokumente where spalte13 = @vgldatei and ablage = 'nein'"
                        cmd.Parameters.Clear()
                        ' Appending "" turns an empty cell (Nothing) into an empty string, so the
                        ' parameter is always a string.
                        cmd.Parameters.AddWithValue("@vgldatei", DGVForm1.Rows(lfd1).Cells("tbl1vgldatei").Value & "")
                        xbildid = cmd.ExecuteScalar()
                        cmd.Parameters.Clear()
                        lkzsatzgef = xbildid
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                    ' The count is only tested for being positive, so one matching record and many
                    ' matching records set the same flag.
                    If lkzsatzgef > 0 Then
                        DGVForm1.Rows(lfd1).Cells("lkz2").Value = True
                    End If
                End If
                Select Case lfd1
                    Case Is > 0
                        ProgressBar2.Value = lfd1 / lfd * 100
                End Select
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        con.Close()
        ProgressBar2.Visible = False
    End Sub
    ''' <summary>
    ''' Copies the stored spalte29 value into tbl1bildid for each row that the database check
    ''' flagged with lkz2.
    ''' </summary>
    Sub DatenSatzPrüfenDatenbankDGVForm1Gefunden()
        Dim xZwBaza As String
        Dim xVglDatei As String
        Dim xbildid As Integer
        Dim lfd As Integer
        Dim lfd1 As Integer
        Dim lkzsatzgef As Integer

        lfd = DGVForm1.Rows.Count - 1
        ProgressBar2.Value = 0
        ProgressBar2.Visible = True
        Me.Refresh()
        con.Close()
        con.Open()
        Try
            For lfd1 = 0 To lfd
                If DGVForm1.Rows(lfd1).Cells("lkz2").Value = True Then
                    Try
                        cmd.CommandText = "select * from tbldokumente where spalte13 = @vgldatei and ablage = 'nein'"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@vgldatei", DGVForm1.Rows(lfd1).Cells("tbl1vgldatei").Value & "")
                        reader = cmd.ExecuteReader
                        cmd.Parameters.Clear()
                        ' If several records match, each one overwrites the cell, so the last one
                        ' read is kept.
                        While reader.Read
                            DGVForm1.Rows(lfd1).Cells("tbl1bildid").Value = RTrim(reader("spalte29"))
                        End While
                        reader.Close()
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        ' Closing the reader here keeps the shared reader from staying open after
                        ' a failure, before the next row's query runs on the same connection.
                        If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
                    End Try
                End If
                Select Case lfd1
                    Case Is > 0
                        ProgressBar2.Value = lfd1 / lfd * 100
                End Select
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        con.Close()
        ProgressBar2.Visible = False
    End Sub
    ''' <summary>
    ''' Adds each folder name from tblordnerstruktur1 that tblordnerstamm does not yet hold with
    ''' ablage 'nein'. Each new record stores a new id, the current time as text and the user name
    ''' from xbenutzer.
    ''' </summary>
    Sub OrdnerStrukturStammdatenDGVForm1()
        Dim lfd As Integer
        Dim j As Integer
        Dim Xordner As String
        Dim xanzahl As Integer
        Dim lfd1 As Integer

        lfd = DGVForm1.Rows.Count - 1
        ProgressBar2.Value = 0
        ProgressBar2.Visible = True
        txtstatusbar2.Text = Nothing
        txtstatusbar2.Text = vbCrLf & vbCrLf & "Ordnerstruktur wird aufgebaut ..."
        txtstatusbar2.Visible = True
        Me.Refresh()
        con.Open()
        ' The count is queried again for each row, after any earlier insert, so a folder name
        ' listed on several rows is inserted only once.
        For lfd1 = 0 To lfd
            Xordner = DGVForm1.Rows(lfd1).Cells("tblordnerstruktur1").Value
            xCommandText = ""
            Try
                cmd.CommandText = "select count(*) from tblordnerstamm where ablage = 'nein' and spalte1 = @ordner "
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@ordner", Xordner & "")
                xanzahl = cmd.ExecuteScalar()
                cmd.Parameters.Clear()
                If xanzahl = 0 Then
                    xCommandText = "insert into tblordnerstamm "
                    xCommandText = xCommandText & "(spalte1,id,ablage,erfass,erfassname) "
                    xCommandText = xCommandText & "values (@ordner, "
                    ' Runs before xnewid is bound as @id below. The insert text itself holds only
                    ' parameter names.
                    letzteIDermitteOrdnerStammdaten()
                    xCommandText = xCommandText & "@id, "
                    xCommandText = xCommandText & "'nein', @erfass, @erfassname)"
                    cmd.CommandText = xCommandText
                    ' In Visual Basic an empty string also equals Nothing, so blank folder names
                    ' are skipped and never inserted.
                    If Xordner = Nothing Then
                    Else
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@ordner", Xordner)
                        cmd.Parameters.AddWithValue("@id", CStr(xnewid))
                        cmd.Parameters.AddWithValue("@erfass", CStr(Date.Now))
                        cmd.Parameters.AddWithValue("@erfassname", xbenutzer & "")
                        j = cmd.ExecuteNonQuery()
                        cmd.Parameters.Clear()
                    End If
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            Select Case lfd1
                Case Is > 0
                    ProgressBar2.Value = lfd1 / lfd * 100
            End Select
        Next
        con.Close()
        ProgressBar2.Visible = False
        txtstatusbar2.Visible = False
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Declares locals only and has no statements, so calling it has no effect.
    ''' </summary>
    Sub BerechtigungDokumenteDGVForm1MenueSperren()
        Dim i As Integer
        Dim xanzei As String
        Dim xlesen As Boolean
        Dim xnichtlesen As Boolean

    End Sub
    ''' <summary>
    ''' Like the method above, this one contains only declarations.
    ''' </summary>
    Sub BerechtigungDokumenteDGVForm1()
        Dim lfd As Integer
        Dim i As Integer
        Dim j As Integer

    End Sub
    ''' <summary>
    ''' Applies the user's document rights to the grid. Records with spalte8 'B' for the current
    ''' tree key (txttreekey) can lock the node. Otherwise, records with spalte8 'A' set the show,
    ''' edit and delete flags, and 'B' records then override them.
    ''' </summary>
    Sub BerechtigungDokumenteRollenDGVForm1()
        Dim lfd1 As Integer
        Dim i As Integer

        lfd1 = DGVForm1.Rows.Count - 1
        xmenuesperren = False
        con.Close()
        con.Open()
        Try
            ' Reads the node-specific lock flag from spalte9. When several records match, the last
            ' non-null value read decides.
            cmd.CommandText = "select * from tbldokrechtep where spalte2 = @pwid and ablage = 'nein' and spalte1 = @rechte and spalte8 = 'B' and spalte7 = @treekey"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@pwid", xpwid)
            cmd.Parameters.AddWithValue("@rechte", xDokumentenRechte)
            cmd.Parameters.AddWithValue("@treekey", txttreekey.Text)
            reader = cmd.ExecuteReader
            cmd.Parameters.Clear()
            While reader.Read
                If IsDBNull(reader("spalte9")) = False Then
                    ' The trimmed text is converted to Boolean, so spalte9 must hold text that
                    ' converts, such as "True", "False" or a number.
                    xmenuesperren = RTrim(reader("spalte9"))
                End If
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        con.Close()
        ' A locked node is collapsed, the grid is emptied and the change and assignment buttons
        ' are disabled.
        If xmenuesperren = True Then
            TreeView1.SelectedNode.Collapse()
            DGVForm1.Rows.Clear()
            MsgBox("Sie haben keine Benutzerrechte", MsgBoxStyle.Critical, "Information")
            cmdändern.Enabled = False
            btnzuordnung.Enabled = False
            btnzuordnungobjekt.Enabled = False
        ElseIf xmenuesperren = False Then
            RechteSetzen()
            con.Open()
            cmd.CommandText = "select MAX(id) from tbldokrechtep where spalte2 = @pwid and ablage = 'nein' and spalte1 = @rechte and spalte8 = 'A'"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@pwid", xpwid)
            cmd.Parameters.AddWithValue("@rechte", xDokumentenRechte)
            ' MAX(id) yields a database null when no 'A' record exists. Its text is then empty,
            ' which is mapped to 0 here.
            If Len(cmd.ExecuteScalar.ToString) = 0 Then
                i = 0
            Else
                i = cmd.ExecuteScalar
            End If
            cmd.Parameters.Clear()
            con.Close()
            If i = 0 Then
            End If
            '2.Durchgang Berechtigungen
            con.Open()
            Try
                ' The 'A' query has no row-dependent parameter, so every row receives the same
                ' flags. An empty field becomes False, and tblanzgruppe records the rights group
                ' used.
                For j = 0 To lfd1
                    cmd.CommandText = "select * from tbldokrechtep where spalte2 = @pwid and ablage = 'nein' and spalte1 = @rechte and spalte8 = 'A'"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@pwid", xpwid)
                    cmd.Parameters.AddWithValue("@rechte", xDokumentenRechte)
                    reader = cmd.ExecuteReader
                    cmd.Parameters.Clear()
                    While reader.Read
                        With DGVForm1
                            If IsDBNull(reader("spalte4")) = False Then
                                ' Only text equal to "True" after trimming sets a flag; any other
                                ' text gives False.
                                .Rows(j).Cells("tblanzeigen1").Value = (RTrim(reader("spalte4")) = "True")
                            Else
                                .Rows(j).Cells("tblanzeigen1").Value = False
                            End If
                            If IsDBNull(reader("spalte5")) = False Then
                                .Rows(j).Cells("tblbearbeiten1").Value = (RTrim(reader("spalte5")) = "True")
                            Else
                                .Rows(j).Cells("tblbearbeiten1").Value = False
                            End If
                            If IsDBNull(reader("spalte6")) = False Then
                                .Rows(j).Cells("tblloeschen1").Value = (RTrim(reader("spalte6")) = "True")
                            Else
                                .Rows(j).Cells("tblloeschen1").Value = False
                            End If
                            .Rows(j).Cells("tblanzgruppe").Value = xDokumentenRechte
                        End With
                    End While
                    reader.Close()
                Next
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            con.Close()
            '2.Durchgang Rollenrechte
            con.Open()
            Try
                ' This third pass overrides only the fields that the node's 'B' record fills, so a
                ' null 'B' field keeps the 'A' value. With A spalte5 "True" and B spalte5 null,
                ' edit stays True, while B spalte5 "False" turns it off.
                For j = 0 To lfd1
                    cmd.CommandText = "select * from tbldokrechtep where spalte2 = @pwid and ablage = 'nein' and spalte1 = @rechte and spalte8 = 'B' and spalte7 = @treekey"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@pwid", xpwid)
                    cmd.Parameters.AddWithValue("@rechte", xDokumentenRechte)
                    cmd.Parameters.AddWithValue("@treekey", txttreekey.Text)
                    reader = cmd.ExecuteReader
                    cmd.Parameters.Clear()
                    While reader.Read
                        With DGVForm1
                            If IsDBNull(reader("spalte4")) = False Then
                                .Rows(j).Cells("tblanzeigen1").Value = (RTrim(reader("spalte4")) = "True")
                            End If
                            If IsDBNull(reader("spalte5")) = False Then
                                .Rows(j).Cells("tblbearbeiten1").Value = (RTrim(reader("spalte5")) = "True")
                            End If
                            If IsDBNull(reader("spalte6")) = False Then
                                .Rows(j).Cells("tblloeschen1").Value = (RTrim(reader("spalte6")) = "True")
                            End If
                        End With
                    End While
                    reader.Close()
                Next
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            con.Close()
        End If
    End Sub

    ''' <summary>
    ''' Marks duplicate files in DGVFormDokumente. Rows match when name, extension and last write
    ''' date all agree, and second and later matches get lkz = True. No progress bar is shown here.
    ''' </summary>
    Sub DatenSatzPrüfen()
        Dim xfilename As String
        Dim xZwBaza As String
        Dim lfd As Integer
        Dim lfd1 As Integer
        Dim lkzsatzgef As Integer

        lfd = DGVFormDokumente.Rows.Count - 1
        For lfd1 = 0 To lfd
            If DGVFormDokumente.Rows(lfd1).Cells("tlfilename").Value = Nothing Then
            Else
                ' Key example: name "bericht" and type "pdf" give "bericht.pdf_" followed by the
                ' date cell's text.
                xfilename = DGVFormDokumente.Rows(lfd1).Cells("tlfilename").Value & "." & DGVFormDokumente.Rows(lfd1).Cells("tlfileart").Value & "_" & DGVFormDokumente.Rows(lfd1).Cells("tlastwritedatum").Value
                lkzsatzgef = 0
                ' Rows with an empty name are not checked as the outer row, but they still take
                ' part in this inner comparison.
                For lfd2 = 0 To lfd
                    xZwBaza = DGVFormDokumente.Rows(lfd2).Cells("tlfilename").Value & "." & DGVFormDokumente.Rows(lfd2).Cells("tlfileart").Value & "_" & DGVFormDokumente.Rows(lfd2).Cells("tlastwritedatum").Value
                    If xfilename = xZwBaza Then
                        lkzsatzgef = lkzsatzgef + 1
                        If lkzsatzgef > 1 Then
                            DGVFormDokumente.Rows(lfd2).Cells("lkz").Value = True
                        End If
                    End If
                Next
            End If
        Next

    End Sub
End Class
