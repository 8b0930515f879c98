' Loads documents from table tbldokumente into the form's DataGridView DGVForm1, either for the
' current tree node or by a text search on spalte19. Both methods share the connection con, the
' command cmd and the reader, and they clear cmd's parameters before and after each query because
' the same command object is reused. Each matching record becomes one grid row: cells get trimmed
' column values, NULL columns leave their cells empty, and four flag cells become True only when
' spalte18 equals xpwid. Afterwards the row count goes to txtdatensätze4, and the grid's
' visibility is set from the result.
Imports System.IO.Compression
Imports FirebirdSql.Data.FirebirdClient
Imports MyFreeArchiv.Module1

Partial Public Class frmmivinia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in two stages on the shared connection: a count query decides whether to run the
    ''' detail query at all, then the detail query fills the grid sorted by spalte13. The count is
    ''' also left in xDokumenteAnzahl.
    ''' </summary>
    Sub DGVForm1Dokumente_AlterZugriff()

        ' The grid is reset before the early exit below, so an empty tree name still leaves the
        ' grid hidden, empty and showing "0".
        Me.DGVForm1.Visible = False
        txtdatensätze4.Text = "0"
        Me.DGVForm1.Rows.Clear()

        '-------------------------------------------------------
        '-------------------------------------------------------

        If Me.txttreeviewname.Text = Nothing Then
            ' In VB a string compared with = Nothing is also True for "", so an empty tree name
            ' ends here. This happens before the wait cursor is set, so no cursor reset is needed.
            Exit Sub
        End If

        Dim einfeldgruppe As String

        ' The group text is read once, so both queries filter on the same value.
        einfeldgruppe = Me.txtgruppe.Text

        Me.Cursor = Cursors.WaitCursor

        Dim anzahl1 As Integer

        '-------------------------------------------------------
        '-------------------------------------------------------

        xDokumenteAnzahl = 0

        ' Open sits outside the Try, so a failing Open goes to the caller without the message
        ' boxes below.
        con.Open()
        Try

            cmd.Parameters.Clear()
            ' The count has no spalte24 condition, so it counts matches across all tree keys and
            ' only gates the detail query. For example, 5 matches under other nodes and 0 under
            ' this one still runs the detail query, which then returns no rows.
            cmd.CommandText = "select count(*) from tbldokumente where ablage = 'nein' and spalte7 = '1' "

            ' xcbsqlid picks which column pair holds the id and the group: spalte30/spalte40 for
            ' "1", spalte33/spalte38 for "2". Any other value adds no id or group condition.
            Select Case Module1.xcbsqlid
                Case Is = "1"
                    cmd.CommandText = cmd.CommandText & " and spalte30 = @id and spalte40 = @gruppe"
                    cmd.Parameters.AddWithValue("@id", Me.txtID.Text)
                    cmd.Parameters.AddWithValue("@gruppe", einfeldgruppe)
                Case Is = "2"
                    cmd.CommandText = cmd.CommandText & " and spalte33 = @id and spalte38 = @gruppe"
                    cmd.Parameters.AddWithValue("@id", Me.txtID.Text)
                    cmd.Parameters.AddWithValue("@gruppe", einfeldgruppe)
            End Select

            ' ExecuteScalar returns an Object that is converted implicitly to Integer. If anything
            ' throws, anzahl1 keeps its default 0, so the second stage is skipped.
            anzahl1 = cmd.ExecuteScalar
            cmd.Parameters.Clear()
        Catch ex As Exception
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, xProduktName)
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try

        ' xDokumenteAnzahl was set to 0 above, so it only changes when the count is positive.
        If anzahl1 > 0 Then
            xDokumenteAnzahl = anzahl1
        End If

        con.Close()

        '-------------------------------------------------------
        '-------------------------------------------------------

        con.Open()

        Try

            ' With a zero count the Else branch jumps to the label. Leaving the Try by GoTo still
            ' runs the Finally, so the parameters are cleared and con is closed there as well.
            If xDokumenteAnzahl > 0 Then
                cmd.Parameters.Clear()
                ' Same base conditions as the count, plus the tree key from txttreekey.
                cmd.CommandText = "select * from tbldokumente where ablage = 'nein' and spalte7 = '1' and spalte24 = @treekey"
                cmd.Parameters.AddWithValue("@treekey", Me.txttreekey.Text)
                Select Case Module1.xcbsqlid
                    Case Is = "1"
                        cmd.CommandText = cmd.CommandText & " and spalte30 = @id and spalte40 = @gruppe"
                        cmd.Parameters.AddWithValue("@id", Me.txtID.Text)
                        cmd.Parameters.AddWithValue("@gruppe", einfeldgruppe)
                    Case Is = "2"
                        cmd.CommandText = cmd.CommandText & " and spalte33 = @id and spalte38 = @gruppe"
                        cmd.Parameters.AddWithValue("@id", Me.txtID.Text)
                        cmd.Parameters.AddWithValue("@gruppe", einfeldgruppe)
                End Select
            Else
                con.Close()
                GoTo wietergehtauchnicht
            End If


            ' ORDER BY is appended last because the xcbsqlid branch adds AND conditions after the
            ' WHERE clause. Appending it earlier would put conditions after ORDER BY.
            cmd.CommandText = cmd.CommandText & " ORDER BY spalte13 ASC"
            reader = cmd.ExecuteReader()

            With Me.DGVForm1

                Dim i As Integer

                Me.DGVForm1.Rows.Clear()

                Do While reader.Read()
                    ' Rows.Add returns the index of the new row, and every cell of this record is
                    ' written through that index.
                    i = DGVForm1.Rows.Add()
                    With DGVForm1

                        ' The id field is read without a DBNull check. A NULL there makes the
                        ' string conversion throw, the Catch reports it, and the rows added so far
                        ' stay in the grid.
                        .Rows(i).Cells("txtbildid1").Value = RTrim(reader("id"))
                        If IsDBNull(reader("spalte2")) = False Then
                            .Rows(i).Cells("txtbildpfad1").Value = RTrim(reader("spalte2"))
                        End If
                        If IsDBNull(reader("spalte1")) = False Then
                            .Rows(i).Cells("txtartid1").Value = RTrim(reader("spalte1"))
                        End If
                        If IsDBNull(reader("spalte3")) = False Then
                            .Rows(i).Cells("tpos1").Value = RTrim(reader("spalte3"))
                        End If
                        If IsDBNull(reader("spalte4")) = False Then
                            .Rows(i).Cells("bildbesch1").Value = RTrim(reader("spalte4"))
                        End If
                        If IsDBNull(reader("spalte6")) = False Then
                            .Rows(i).Cells("tlastwritedatum1").Value = RTrim(reader("spalte6"))
                        End If
                        If IsDBNull(reader("spalte8")) = False Then
                            .Rows(i).Cells("tldateilength1").Value = RTrim(reader("spalte8"))
                        End If
                        If IsDBNull(reader("spalte9")) = False Then
                            .Rows(i).Cells("tlfilename1").Value = RTrim(reader("spalte9"))
                        End If

                        If IsDBNull(reader("spalte2")) = False Then
                            ' Keeps the text after the last backslash of the path in spalte2. For
                            ' example, "C:\Archiv\rechnung.pdf" splits into 3 parts, index 2 gives
                            ' "rechnung.pdf", and a value with no backslash is taken whole.
                            Dim strAry1() As String = RTrim(reader("spalte2")).Split("\"c)
                            Dim arylength1 As Integer
                            arylength1 = strAry1.Length - 1
                            .Rows(i).Cells("tbldateinamesuffix").Value = strAry1(arylength1)
                        End If


                        If IsDBNull(reader("spalte10")) = False Then
                            .Rows(i).Cells("tlfileart1").Value = RTrim(reader("spalte10"))
                        End If
                        If IsDBNull(reader("spalte13")) = False Then
                            .Rows(i).Cells("tbl1vgldatei").Value = RTrim(reader("spalte13"))
                        End If
                        If IsDBNull(reader("spalte14")) = False Then
                            .Rows(i).Cells("tbldmsid1").Value = RTrim(reader("spalte14"))
                        End If
                        If IsDBNull(reader("spalte15")) = False Then
                            .Rows(i).Cells("tblnurpfad1").Value = RTrim(reader("spalte15"))
                        End If


                        If IsDBNull(reader("spalte16")) = False Then
                            .Rows(i).Cells("tblordnerstruktur1").Value = RTrim(reader("spalte16"))
                        End If
                        If IsDBNull(reader("spalte17")) = False Then
                            .Rows(i).Cells("tblordnerstrukturorginal1").Value = RTrim(reader("spalte17"))
                        End If

                        ' The four flags start False, so rows with a NULL or different spalte18
                        ' keep them False. They are switched on only together, on a match below.
                        .Rows(i).Cells("tblanzeigen1").Value = False
                        .Rows(i).Cells("tblloeschen1").Value = False
                        .Rows(i).Cells("tblbearbeiten1").Value = False
                        .Rows(i).Cells("tblichbins").Value = False

                        If IsDBNull(reader("spalte18")) = False Then
                            .Rows(i).Cells("tblxpwid1").Value = RTrim(reader("spalte18"))
                            ' The comparison uses the cell value just written, which is the
                            ' trimmed spalte18, so trailing blanks in the column do not block a
                            ' match.
                            If xpwid = .Rows(i).Cells("tblxpwid1").Value Then
                                .Rows(i).Cells("tblanzeigen1").Value = True
                                .Rows(i).Cells("tblloeschen1").Value = True
                                .Rows(i).Cells("tblbearbeiten1").Value = True
                                .Rows(i).Cells("tblichbins").Value = True
                            End If
                        End If

                        If IsDBNull(reader("spalte21")) = False Then
                            .Rows(i).Cells("tblanzgruppe").Value = RTrim(reader("spalte21"))
                        End If

                        If IsDBNull(reader("spalte24")) = False Then
                            .Rows(i).Cells("tbltreekey").Value = RTrim(reader("spalte24"))
                        End If

                        If IsDBNull(reader("spalte29")) = False Then
                            .Rows(i).Cells("tbl1bildid").Value = RTrim(reader("spalte29"))
                        End If

                        ' Columns spalte30 to spalte40 go into grid cells of the same name. Only
                        ' this method fills them and tblhash; DGVForm1DokumenteSelektion leaves
                        ' them empty.
                        If IsDBNull(reader("spalte30")) = False Then
                            .Rows(i).Cells("spalte30").Value = RTrim(reader("spalte30"))
                        End If
                        If IsDBNull(reader("spalte31")) = False Then
                            .Rows(i).Cells("spalte31").Value = RTrim(reader("spalte31"))
                        End If
                        If IsDBNull(reader("spalte32")) = False Then
                            .Rows(i).Cells("spalte32").Value = RTrim(reader("spalte32"))
                        End If
                        If IsDBNull(reader("spalte33")) = False Then
                            .Rows(i).Cells("spalte33").Value = RTrim(reader("spalte33"))
                        End If
                        If IsDBNull(reader("spalte34")) = False Then
                            .Rows(i).Cells("spalte34").Value = RTrim(reader("spalte34"))
                        End If
                        If IsDBNull(reader("spalte35")) = False Then
                            .Rows(i).Cells("spalte35").Value = RTrim(reader("spalte35"))
                        End If
                        If IsDBNull(reader("spalte36")) = False Then
                            .Rows(i).Cells("spalte36").Value = RTrim(reader("spalte36"))
                        End If
                        If IsDBNull(reader("spalte37")) = False Then
                            .Rows(i).Cells("spalte37").Value = RTrim(reader("spalte37"))
                        End If
                        If IsDBNull(reader("spalte38")) = False Then
                            .Rows(i).Cells("spalte38").Value = RTrim(reader("spalte38"))
                        End If
                        If IsDBNull(reader("spalte39")) = False Then
                            .Rows(i).Cells("spalte39").Value = RTrim(reader("spalte39"))
                        End If
                        If IsDBNull(reader("spalte40")) = False Then
                            .Rows(i).Cells("spalte40").Value = RTrim(reader("spalte40"))
                        End If
                        If IsDBNull(reader("spalte28")) = False Then
                            .Rows(i).Cells("tblhash").Value = RTrim(reader("spalte28"))
                        End If

                    End With
                Loop

                ' The reader is closed here on the normal path; the Finally covers an exception
                ' thrown while it is still open, for example during a row.
                reader.Close()

            End With

        Catch ex As Exception
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, xProduktName)
            MsgBox(ex.Message)
        Finally

            ' Checking IsClosed avoids a second Close on the normal path, since the reader was
            ' already closed above.
            If reader IsNot Nothing AndAlso Not reader.IsClosed Then
                reader.Close()
            End If
            cmd.Parameters.Clear()
            con.Close()

        End Try

' Reached both through the GoTo for a zero count and after the detail query. The Integer row count
' is converted implicitly to the text box's string.
wietergehtauchnicht:

        Me.txtdatensätze4.Text = Me.DGVForm1.Rows.Count
        ' Cursor auf Standard setzen
        Me.Cursor = Cursors.Default

        ' The grid stays hidden when nothing was loaded, including after the zero-count jump or a
        ' caught error with no rows added.
        If Me.DGVForm1.Rows.Count > 0 Then
            Me.DGVForm1.Visible = True
        Else
            Me.DGVForm1.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Fills the grid with every document whose spalte19 contains the search text in
    ''' xnewfilesearch. There is no tree key, id or group condition and no preceding count query,
    ''' and it copies a smaller set of columns than DGVForm1Dokumente_AlterZugriff.
    ''' </summary>
    Sub DGVForm1DokumenteSelektion()

        Me.DGVForm1.Visible = False
        txtdatensätze4.Text = "0"
        ' The grid is cleared and hidden first, so a failed query leaves it empty rather than
        ' showing the previous result.
        Me.DGVForm1.Rows.Clear()

        Dim einfeldgruppe As String
        einfeldgruppe = Me.txtgruppe.Text

        ' Cursor and connection are handled as in the tree-key method; Open again sits outside the
        ' Try.
        Me.Cursor = Cursors.WaitCursor

        con.Open()
        Try

            cmd.Parameters.Clear()
            ' UPPER on the column plus ToUpper on the search text makes the match ignore case. For
            ' example, "rech" becomes "%RECH%" and matches "Rechnung Strom".
            cmd.CommandText = "select * from tbldokumente where ablage = 'nein' and spalte7 = '1' and UPPER(spalte19) like @suche ORDER BY spalte13 ASC"
            ' The search text is passed as a parameter, but % or _ typed into xnewfilesearch still
            ' act as LIKE wildcards because they are not escaped.
            cmd.Parameters.AddWithValue("@suche", "%" & xnewfilesearch.ToUpper & "%")
            ' Without a count gate, an empty result simply gives a loop that never runs and zero
            ' rows.
            reader = cmd.ExecuteReader()


            With Me.DGVForm1

                Dim i As Integer

                Me.DGVForm1.Rows.Clear()

                Do While reader.Read()
                    i = DGVForm1.Rows.Add()
                    With DGVForm1

                        ' As in the tree-key method, the id is read without a DBNull check, while
                        ' the other columns are copied only when not NULL.
                        .Rows(i).Cells("txtbildid1").Value = RTrim(reader("id"))
                        If IsDBNull(reader("spalte2")) = False Then
                            .Rows(i).Cells("txtbildpfad1").Value = RTrim(reader("spalte2"))
                        End If
                        If IsDBNull(reader("spalte1")) = False Then
                            .Rows(i).Cells("txtartid1").Value = RTrim(reader("spalte1"))
                        End If
                        If IsDBNull(reader("spalte3")) = False Then
                            .Rows(i).Cells("tpos1").Value = RTrim(reader("spalte3"))
                        End If
                        If IsDBNull(reader("spalte4")) = False Then
                            .Rows(i).Cells("bildbesch1").Value = RTrim(reader("spalte4"))
                        End If
                        If IsDBNull(reader("spalte6")) = False Then
                            .Rows(i).Cells("tlastwritedatum1").Value = RTrim(reader("spalte6"))
                        End If
                        If IsDBNull(reader("spalte8")) = False Then
                            .Rows(i).Cells("tldateilength1").Value = RTrim(reader("spalte8"))
                        End If
                        If IsDBNull(reader("spalte9")) = False Then
                            .Rows(i).Cells("tlfilename1").Value = RTrim(reader("spalte9"))
                        End If
                        If IsDBNull(reader("spalte2")) = False Then
                            ' Same last-backslash split as above, giving the file name part of
                            ' spalte2 for tbldateinamesuffix.
                            Dim strAry1() As String = RTrim(reader("spalte2")).Split("\"c)
                            Dim arylength1 As Integer
                            arylength1 = strAry1.Length - 1
                            .Rows(i).Cells("tbldateinamesuffix").Value = strAry1(arylength1)
                        End If
                        If IsDBNull(reader("spalte10")) = False Then
                            .Rows(i).Cells("tlfileart1").Value = RTrim(reader("spalte10"))
                        End If
                        If IsDBNull(reader("spalte13")) = False Then
                            .Rows(i).Cells("tbl1vgldatei").Value = RTrim(reader("spalte13"))
                        End If
                        If IsDBNull(reader("spalte14")) = False Then
                            .Rows(i).Cells("tbldmsid1").Value = RTrim(reader("spalte14"))
                        End If
                        If IsDBNull(reader("spalte15")) = False Then
                            .Rows(i).Cells("tblnurpfad1").Value = RTrim(reader("spalte15"))
                        End If
                        If IsDBNull(reader("spalte16")) = False Then
                            .Rows(i).Cells("tblordnerstruktur1").Value = RTrim(reader("spalte16"))
                        End If
                        If IsDBNull(reader("spalte17")) = False Then
                            .Rows(i).Cells("tblordnerstrukturorginal1").Value = RTrim(reader("spalte17"))
                        End If

                        ' Flags default to False and are set True together only when the trimmed
                        ' spalte18 equals xpwid.
                        .Rows(i).Cells("tblanzeigen1").Value = False
                        .Rows(i).Cells("tblloeschen1").Value = False
                        .Rows(i).Cells("tblbearbeiten1").Value = False
                        .Rows(i).Cells("tblichbins").Value = False

                        If IsDBNull(reader("spalte18")) = False Then
                            .Rows(i).Cells("tblxpwid1").Value = RTrim(reader("spalte18"))
                            If xpwid = .Rows(i).Cells("tblxpwid1").Value Then
                                .Rows(i).Cells("tblanzeigen1").Value = True
                                .Rows(i).Cells("tblloeschen1").Value = True
                                .Rows(i).Cells("tblbearbeiten1").Value = True
                                .Rows(i).Cells("tblichbins").Value = True
                            End If
                        End If

                        ' The copied columns end at spalte29; spalte30 to spalte40 and the hash
                        ' cell are not filled by this search.
                        If IsDBNull(reader("spalte21")) = False Then
                            .Rows(i).Cells("tblanzgruppe").Value = RTrim(reader("spalte21"))
                        End If
                        If IsDBNull(reader("spalte24")) = False Then
                            .Rows(i).Cells("tbltreekey").Value = RTrim(reader("spalte24"))
                        End If
                        If IsDBNull(reader("spalte29")) = False Then
                            .Rows(i).Cells("tbl1bildid").Value = RTrim(reader("spalte29"))
                        End If
                    End With
                Loop

                ' The reader is closed inside the Try once all rows are read.
                reader.Close()

            End With

        Catch ex As Exception
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, xProduktName)
            MsgBox(ex.Message)
        Finally

            ' Clearing the parameters leaves the shared cmd free of the @suche value for the next
            ' query that uses it.
            cmd.Parameters.Clear()
            con.Close()

        End Try

        ' The Integer row count is converted implicitly to the text box's string.
        Me.txtdatensätze4.Text = Me.DGVForm1.Rows.Count

        ' Cursor auf Standard setzen
        Me.Cursor = Cursors.Default

        If Me.DGVForm1.Rows.Count > 0 Then
            Me.DGVForm1.Visible = True
        Else
            Me.DGVForm1.Visible = False
        End If

        ' This unconditional assignment runs after the branch above, so the grid ends up visible
        ' even when no rows were found.
        Me.DGVForm1.Visible = True


    End Sub


End Class
