' Builds the form's tree views and the grids that decide which menu entries a user sees. ShowTree
' mirrors a directory tree on disk, and TreeNode1Aufbau rebuilds a tree from the client menu file,
' whose "text#tag" node texts xTreeView1Tag later splits. The menu grids depend on each other's
' columns in this order: ImportMenue loads DGVForm3, DatenbanksehenDokumenteTreeKey loads document
' groups into DGVForm2, MenueEintragBerechtigung and MenueEintragBerechtigungAlles fill columns 10
' and 11, MenueEintragSuchen sets the J/N flags in column 3, and DateiAufbauenMenueClient writes
' the flagged rows to the client file. The database methods share the form's con, cmd and reader,
' and each opens and closes the connection itself.
Imports System.IO
Imports System.Text
Imports System.Text.Encoding
Imports System.Text.RegularExpressions
Partial Public Class frmmivinia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Searches depth-first, case-insensitively, with Text used as a Like pattern, so wildcards
    ''' such as * and ? work and # matches a digit. On a hit, xruefind holds the index path from the
    ''' hit up to the root, deepest first. For example, a hit at child 0 of top-level node 2 gives
    ''' "0_2_".
    ''' </summary>
    Private Function FindNode(ByVal Text As String, ByVal Nodes As TreeNodeCollection) As Boolean
        Dim nodex As TreeNode
        For Each nodex In Nodes
            If nodex.Text.ToUpper Like Text.ToUpper Then
                ' The path starts at the matching node, and each caller up the recursion appends
                ' its own index.
                xruefind = nodex.Index & "_"
                Return (True)
            End If
            If FindNode(Text, nodex.Nodes) Then
                xruefind = xruefind & nodex.Index & "_"
                Return (True)
            End If
        Next
        ' A failed level clears the path, so a miss in one subtree leaves nothing behind before
        ' the next sibling is tried.
        xruefind = Nothing
        Return (False)
    End Function
    ''' <summary>
    ''' Answers only whether any node anywhere in the tree has exactly this text, ignoring case.
    ''' Unlike FindNode, it uses no wildcards and records no path.
    ''' </summary>
    Private Function FindNode1x(ByVal Text As String, ByVal Nodes As TreeNodeCollection) As Boolean
        Dim nodex As TreeNode

        For Each nodex In Nodes

            If nodex.Text.ToUpper = Text.ToUpper Then
                Return (True)
            End If
            If FindNode1x(Text, nodex.Nodes) Then
                Return (True)
            End If
        Next
        Return (False)
    End Function
    ''' <summary>
    ''' Walks the tree in the same order as FindNode1x and sets the back colour to white on every
    ''' node passed before the match and on each ancestor of the match. The matching node itself and
    ''' all nodes after it keep their colour.
    ''' </summary>
    Private Function xTreeView1Tag1Farbe(ByVal Text As String, ByVal Nodes As TreeNodeCollection) As Boolean
        Dim nodex As TreeNode
        For Each nodex In Nodes
            If nodex.Text.ToUpper = Text.ToUpper Then
                Return (True)
            End If
            If xTreeView1Tag1Farbe(Text, nodex.Nodes) Then
                nodex.BackColor = Color.White

                Return (True)
            End If
            nodex.BackColor = Color.White
        Next
        Return (False)
    End Function
    ''' <summary>
    ''' The root text must stay the disk path while FillTreeNode runs, because child paths are built
    ''' from FullPath. Only after filling is it replaced by the fixed title.
    ''' </summary>
    Public Sub ShowTree(ByVal Path As String)

        TreeView1.Nodes.Clear()
        Dim RootNode As New TreeNode(Path)
        ' The root is added to the TreeView before filling because TreeNode.FullPath needs the
        ' node to belong to a TreeView.
        TreeView1.Nodes.Add(RootNode)
        ' FillTreeNode sets the flag to "J" if a directory named "Sammler" exists at any depth.
        ' Otherwise a "Sammler" node with no folder behind it is added under the root.
        xSammlerok = "N"
        FillTreeNode(RootNode)
        If xSammlerok = "N" Then
            TreeView1.Nodes(0).Nodes.Add("Sammler")
        End If
        TreeView1.SelectedNode = TreeView1.Nodes(0)
        TreeView1.LabelEdit = True
        TreeView1.SelectedNode.Text = "MyFreeArchiv-Dokumentenarchivierung"
        TreeView1.LabelEdit = False
        TreeView1.SelectedNode.Expand()
        Dim drawFont As Font = New Font("Courier New", 11, FontStyle.Regular)
        TreeView1.Font = drawFont
        TreeView1.ItemHeight = 20
        TreeView1.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Recursively adds one node per subdirectory. The folder path comes from the node's FullPath,
    ''' meaning the node texts joined by the TreeView's PathSeparator, which defaults to "\".
    ''' </summary>
    Private Sub FillTreeNode(ByVal dNode As TreeNode)
        Dim xuserfiles As String = userDir + "*"

        Try
            Dim di As DirectoryInfo = New DirectoryInfo(dNode.FullPath)
            Dim diSub As DirectoryInfo

            For Each diSub In di.GetDirectories
                If diSub.Name = "Sammler" Then
                    xSammlerok = "J"
                End If
                Dim tnNode As New TreeNode(diSub.Name)

                ' The child is attached before the recursion so that its FullPath already resolves
                ' to the full folder path.
                dNode.Nodes.Add(tnNode)
                FillTreeNode(tnNode)
            Next
        Catch
        End Try

    End Sub
    Public Sub xTreeView1DateiAufbau()

        Using srFiles As New StreamReader(_DataFile, True)
            Do
                Dim file As String = srFiles.ReadLine()
                If file Is Nothing Then Exit Do
                Dim str = file.Split(",")

            Loop
        End Using

    End Sub
    ''' <summary>
    ''' Rebuilds TreeView1 from _DataFileClient, where each line is "name,level,tag". AddNodes works
    ''' as a stack: entry i is the collection that receives nodes of level i. For example, lines at
    ''' levels 0, 1, 1, 0 put A at the top, B and C under A, and D at the top again. The first line
    ''' must be level 0, and each later level may be at most one deeper than the line before it;
    ''' otherwise RemoveRange or the index throws.
    ''' </summary>
    Public Sub TreeNode1Aufbau()

        TreeView1.Nodes.Clear()
        Dim AddNodes = New List(Of TreeNodeCollection)
        AddNodes.Add(TreeView1.Nodes)
        Using fileReader As New StreamReader(_DataFileClient, True)

            Do
                Dim line As String = fileReader.ReadLine()
                If line Is Nothing Then Exit Do
                Dim s = line.Split(",")
                Dim i = Integer.Parse(s(1))
                ' Drops deeper levels left over from the previous line, so the new node's own
                ' child collection becomes entry i+1.
                AddNodes.RemoveRange(i + 1, AddNodes.Count - (i + 1))
                ' The tag is packed into the text with "#" for xTreeView1Tag to separate later.
                Dim NNode As TreeNode = AddNodes(i).Add(s(0) & "#" & s(2))
                AddNodes.Add(NNode.Nodes)
            Loop
        End Using
    End Sub
    ''' <summary>
    ''' Splits each visited node's "text#tag" into Text and Tag, then searches as FindNode1x does.
    ''' Nodes after the match are never visited and keep their packed text. Every visited node needs
    ''' a "#", or s(1) throws; a second run on already split nodes fails the same way.
    ''' </summary>
    Private Function xTreeView1Tag(ByVal Text As String, ByVal Nodes As TreeNodeCollection) As Boolean
        Dim nodex As TreeNode
        For Each nodex In Nodes
            Dim s = nodex.Text.Split("#")
            nodex.Text = s(0)
            nodex.Tag = s(1)

            If nodex.Text.ToUpper = Text.ToUpper Then
                Return (True)
            End If
            If xTreeView1Tag(Text, nodex.Nodes) Then
                Return (True)
            End If
        Next
        Return (False)
    End Function
    ''' <summary>
    ''' Adds a parameter to the shared cmd. Concatenating with "" turns a Nothing value into an
    ''' empty string.
    ''' </summary>
    Private Sub SqlParameterAnfuegen(ByVal name As String, ByVal wert As String)
        Dim par = cmd.CreateParameter()
        par.ParameterName = name
        par.Value = wert & ""
        cmd.Parameters.Add(par)
    End Sub
    ''' <summary>
    ''' Lists the distinct spalte24 groups of documents that are not archived ("ablage = 'nein'")
    ''' and have spalte7 = '1'. GROUP BY removes duplicates, and the ORDER BY sorts them.
    ''' </summary>
    Public Sub DatenbanksehenDokumenteTreeKey()
        DGVForm2.Rows.Clear()
        Dim suchtext As String
        suchtext = txtgruppe.Text
        Try
            Dim ua As Integer

            Dim spalte As String = txtdbspalte.Text
            ' A column name cannot be passed as a parameter, so it is joined into the SQL text and
            ' must pass this identifier pattern first. Without an object column (archive opened
            ' without an object) the registers of every document are listed.
            If spalte <> "" AndAlso Not Regex.IsMatch(spalte, "^[A-Za-z][A-Za-z0-9_$]*$") Then
                Throw New ArgumentException("Ungültiger Spaltenname")
            End If

            con.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = "select spalte24 from tbldokumente where ablage = 'nein' and spalte7 = '1' " & If(spalte = "", "", "and " & spalte & " = @wert ") & "GROUP by spalte24 ORDER BY spalte24 ASC "
            If spalte <> "" Then SqlParameterAnfuegen("@wert", txtID.Text)
            ' The reader is closed only on success; on an error the Finally block closes the
            ' connection.
            reader = cmd.ExecuteReader
            DGVForm2.Rows.Clear()

            While reader.Read

                With DGVForm2
                    Dim xx = .Rows.Add
                    .Rows(xx).Cells("tbl2spalte1").Value = reader.Item("spalte24")
                End With
            End While
            reader.Close()


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
        ' This row with the value "23" is added after the Try block, so it is present even when
        ' the query failed.
        Dim neu = DGVForm2.Rows.Add
        DGVForm2.Rows(neu).Cells("tbl2spalte1").Value = "23"
    End Sub
    ''' <summary>
    ''' Same listing as DatenbanksehenDokumenteTreeKey, but filtered on spalte26 equal to xpwid.
    ''' Errors are swallowed, so on failure only the "23" row appears.
    ''' </summary>
    Public Sub DatenbanksehenDokumenteTreeKey_AlterZugriff()
        DGVForm2.Rows.Clear()
        Dim suchtext As String
        suchtext = txtgruppe.Text
        Try
            Dim ua As Integer

            con.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = "select spalte24 from tbldokumente where ablage = 'nein' and spalte7 = '1' and spalte26 = @pwid GROUP by spalte24 ORDER BY spalte24 ASC "
            SqlParameterAnfuegen("@pwid", xpwid)
            reader = cmd.ExecuteReader
            DGVForm2.Rows.Clear()

            While reader.Read

                With DGVForm2
                    Dim xx = .Rows.Add
                    .Rows(xx).Cells("tbl2spalte1").Value = reader.Item("spalte24")
                End With
            End While
            reader.Close()


        Catch ex As Exception
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
        Dim neu = DGVForm2.Rows.Add
        DGVForm2.Rows(neu).Cells("tbl2spalte1").Value = "23"
    End Sub
    ''' <summary>
    ''' Loads StandardMenue.txt from xdbpathpruef into DGVForm3, one row per line and one cell per
    ''' comma field by position. If the file cannot be read as UTF-16, the grid stays empty and
    ''' _DataFile still points at that path. An empty file gives numwords = -1, and no rows are
    ''' added.
    ''' </summary>
    Public Sub ImportMenue()

        _DataFile = IO.Path.GetFullPath(xdbpathpruef & "\" & "StandardMenue.txt")
        DGVForm3.Rows.Clear()
        Dim words() As String = Nothing
        Try
            words = File.ReadAllLines(_DataFile, Encoding.Unicode)
        Catch ex As Exception
            Exit Sub
        End Try
        Dim numwords As Integer
        numwords = words.GetLength(0) - 1


        Dim lfd, lfd1 As Integer
        For lfd = 0 To numwords
            Dim datei() As String = Split(words(lfd), ",")
            Dim slong = DGVForm3.RowCount
            DGVForm3.Rows.Add()
            For lfd1 = 0 To datei.Length - 1
                ' A line with more fields than the grid has columns throws here.
                DGVForm3.Rows(slong).Cells(lfd1).Value = datei(lfd1)

                Try

                Catch ex As Exception

                End Try

            Next

        Next
        DGVForm3.Update()
        DGVForm3.AllowUserToAddRows = False
    End Sub
    ''' <summary>
    ''' Marks with "J" in column 3 every DGVForm3 row whose column 2 names a group from DGVForm2,
    ''' plus its ancestors. Column 1 holds the level.
    ''' </summary>
    Public Sub MenueEintragSuchen()
        Dim strgm2, strgm3 As Integer
        strgm2 = DGVForm2.Rows.Count - 1
        strgm3 = DGVForm3.Rows.Count - 1
        Dim gruppe As String
        Dim xvater As Integer

        For strgm21 = 0 To strgm2
            gruppe = DGVForm2.Rows(strgm21).Cells(0).Value
            For strgm31 = 0 To strgm3
                If DGVForm3.Rows(strgm31).Cells(2).Value = gruppe Then
                    DGVForm3.Rows(strgm31).Cells(3).Value = "J"
                    xvater = DGVForm3.Rows(strgm31).Cells(1).Value
                    ' Walks upward and marks each row whose level is lower than the last marked
                    ' one, which finds the outline ancestors. For example, with levels 1,2,3,2,3
                    ' and a hit at row 4, row 3 (level 2) and then row 0 (level 1) are marked,
                    ' while rows 2 and 1 are skipped.
                    For x = strgm31 To 0 Step -1
                        If CInt(DGVForm3.Rows(x).Cells(1).Value) < xvater Then
                            DGVForm3.Rows(x).Cells(3).Value = "J"
                            xvater = DGVForm3.Rows(x).Cells(1).Value
                        End If
                    Next
                End If
            Next

        Next

        For xt = 0 To strgm3
            ' A row whose column 11 is "True" loses its mark. Column 11 is filled by
            ' MenueEintragBerechtigungAlles, which must therefore run first.
            If DGVForm3.Rows(xt).Cells(3).Value = "J" Then
                If DGVForm3.Rows(xt).Cells(11).Value = "True" Then
                    DGVForm3.Rows(xt).Cells(3).Value = "N"
                End If
            End If
        Next


        con.Open()
        Dim maxid As Integer
        Try
            cmd.Parameters.Clear()
            cmd.CommandText = "select MAX(id) from tbldokrechtep where spalte2 = @pwid and ablage = 'nein' and spalte1 = @rechte and spalte8 = 'A'"
            SqlParameterAnfuegen("@pwid", xpwid)
            SqlParameterAnfuegen("@rechte", xDokumentenRechte)
            ' MAX over no rows returns NULL, whose string form is empty, and that case is treated
            ' as 0.
            If Len(cmd.ExecuteScalar.ToString) = 0 Then
                maxid = 0
            Else
                maxid = cmd.ExecuteScalar
            End If
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try

        ' With no type-'A' rights row for this user and rights value, every row except row 0 is
        ' set to "N".
        If maxid = 0 Then
            For i = 1 To strgm3
                DGVForm3.Rows(i).Cells(3).Value = "N"
            Next
        End If

    End Sub
    ''' <summary>
    ''' For each DGVForm3 row, it resets column 10 to "False" and then copies the trimmed spalte9 of
    ''' the type-'B' rights rows matching the row's group in column 2. If several rows match, the
    ''' last non-null one wins. An error is shown and the loop goes on with the next row, over one
    ''' connection opened for the whole pass.
    ''' </summary>
    Public Sub MenueEintragBerechtigung()
        Dim strgm3 As Integer
        strgm3 = DGVForm3.Rows.Count - 1
        con.Open()
        For i As Integer = 0 To strgm3
            xmenuesperren = False
            DGVForm3.Rows(i).Cells(10).Value = "False"
            Try
                cmd.Parameters.Clear()
                cmd.CommandText = "select * from tbldokrechtep where spalte2 = @pwid and ablage = 'nein' and spalte1 = @rechte and spalte8 = 'B' and spalte7 = @gruppe"
                SqlParameterAnfuegen("@pwid", xpwid)
                SqlParameterAnfuegen("@rechte", xDokumentenRechte)
                SqlParameterAnfuegen("@gruppe", DGVForm3.Rows(i).Cells(2).Value)
                reader = cmd.ExecuteReader
                While reader.Read
                    If Not IsDBNull(reader.Item("spalte9")) Then
                        DGVForm3.Rows(i).Cells(10).Value = RTrim(reader.Item("spalte9"))
                    End If
                End While
                reader.Close()
            Catch ex As Exception
                If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
                MsgBox(ex.Message)
            End Try
        Next
        cmd.Parameters.Clear()
        con.Close()
    End Sub
    ''' <summary>
    ''' For each row with column 10 "True", sets column 11 to "True" on that row and on later rows
    ''' deeper than it. At level 1 the later rows must share column 4 with it; at other levels they
    ''' must share column 5. The scan runs to the end of the grid, not just to the end of the
    ''' subtree.
    ''' </summary>
    Public Sub MenueEintragBerechtigungAlles()
        Dim i, xs As Integer
        Dim icolindex, icolvater, gCnl As Integer

        Dim strgm3 As Integer
        strgm3 = DGVForm3.Rows.Count - 1
        For i = 0 To strgm3
            If DGVForm3.Rows(i).Cells(10).Value = "True" Then
                icolindex = DGVForm3.Rows(i).Cells(1).Value
                icolvater = DGVForm3.Rows(i).Cells(4).Value
                Try
                    ' If column 5 cannot be converted, gCnl keeps the value from an earlier row,
                    ' which is 0 at first.
                    gCnl = DGVForm3.Rows(i).Cells(5).Value
                Catch ex As Exception

                End Try


                DGVForm3.Rows(i).Cells(11).Value = "True"
                For xs = i To strgm3

                    If icolindex = 1 Then
                        If CInt(DGVForm3.Rows(xs).Cells(1).Value) > icolindex Then
                            If CInt(DGVForm3.Rows(xs).Cells(4).Value) = icolvater Then

                                DGVForm3.Rows(xs).Cells(11).Value = "True"
                            End If
                        End If
                    Else
                        If CInt(DGVForm3.Rows(xs).Cells(1).Value) > icolindex Then
                            If CInt(DGVForm3.Rows(xs).Cells(5).Value) = gCnl Then

                                DGVForm3.Rows(xs).Cells(11).Value = "True"
                            End If
                        End If

                    End If
                Next
            End If
            ' Rows that never received a value get "False", so every row ends up with "True" or
            ' "False".
            If DGVForm3.Rows(i).Cells(11).Value = Nothing Then

                DGVForm3.Rows(i).Cells(11).Value = "False"
            End If

        Next
    End Sub
    ''' <summary>
    ''' Replaces the client menu file with the current xListe. Only the write is guarded, so a
    ''' failing delete throws to the caller.
    ''' </summary>
    Public Sub DateiSchreibenMenueClient()
        If File.Exists(_DataFileClient) Then
            File.Delete(_DataFileClient)
        End If

        Try
            File.WriteAllText(_DataFileClient, xListe, Encoding.Unicode)

        Catch ex As Exception
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
        End Try

    End Sub

    Public Sub DateiAppendMenueClient()

        Try
            File.AppendAllText(_DataFileClient, xListe, Encoding.Unicode)

        Catch ex As Exception
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
        End Try

    End Sub
    ''' <summary>
    ''' Empties the client file first so that the following append leaves only this run's list. Each
    ''' row flagged "J" becomes "col0,col1,col2" plus CRLF in UTF-16, which TreeNode1Aufbau reads
    ''' back with byte-order-mark detection.
    ''' </summary>
    Public Sub DateiAufbauenMenueClient()
        xListe = Nothing
        DateiSchreibenMenueClient()

        Dim strgm3, i As Integer
        strgm3 = DGVForm3.Rows.Count - 1
        For i = 0 To strgm3
            If DGVForm3.Rows(i).Cells(3).Value = "J" Then
                xListe += DGVForm3.Rows(i).Cells(0).Value & "," &
                                DGVForm3.Rows(i).Cells(1).Value & "," &
                                DGVForm3.Rows(i).Cells(2).Value & Chr(13) & Chr(10)
            End If

        Next
        txtstdmenue.Text = xListe
        DateiAppendMenueClient()
        TreeAufbauMitMenueBerechnung()
    End Sub
    ''' <summary>
    ''' Adds to each menu line its position among siblings at every level. Counters index1 to index8
    ''' start at -1. A level-k line raises indexk and resets the next deeper counter, and the line
    ''' is written with ",0," followed by index1 up to indexk. For example, lines at levels 1,2,2,1
    ''' get 0 / 0,0 / 0,1 / 1.
    ''' </summary>
    Public Sub TreeAufbauMitMenueBerechnung()
        Dim str, ls() As String
        ls = txtstdmenue.Text.Split(Chr(13))
        Dim i, n, a As Integer
        n = ls.Length - 1
        Dim xfstadt As String
        Dim index1, index2, index3, index4, index5, index6, index7, index8 As Integer
        index1 = -1
        index2 = -1
        index3 = -1
        index4 = -1
        index5 = -1
        index6 = -1
        index7 = -1
        index8 = -1
        For i = 0 To n
            str = ls(i)

            ' Splitting on CR alone leaves the LF at the start of the following piece; it is
            ' removed here.
            str = str.Replace(Chr(13), "").Replace(Chr(10), "")
            Dim Stapel() As String = Split(str, ",")
            Try
                If Stapel(1) = "1" Then
                    index1 += 1

                End If
                If Stapel(1) = "2" Then
                    index2 += 1

                End If
                If Stapel(1) = "3" Then
                    index3 += 1

                End If
                If Stapel(1) = "4" Then
                    index4 += 1

                End If
                If Stapel(1) = "5" Then
                    index5 += 1

                End If
                If Stapel(1) = "6" Then
                    index6 += 1

                End If

                If Stapel(1) = "7" Then
                    index7 += 1

                End If

                If Stapel(1) = "8" Then
                    index8 += 1

                End If
                If Stapel(1) = "1" Then
                    index2 = -1

                End If
                If Stapel(1) = "2" Then
                    index3 = -1

                End If
                If Stapel(1) = "3" Then
                    index4 = -1

                End If
                If Stapel(1) = "4" Then
                    index5 = -1

                End If
                If Stapel(1) = "5" Then
                    index6 = -1

                End If
                If Stapel(1) = "6" Then
                    index7 = -1

                End If

                If Stapel(1) = "7" Then
                    index8 = -1

                End If


                ' A level-0 line reuses the current index1 without raising it.
                If Stapel(1) = "0" Or Stapel(1) = "1" Then
                    xfstadt = xfstadt & str & "," & "0" & "," & index1 & "," & Chr(13) & Chr(10)
                Else
                    If Stapel(1) = "2" Then
                        xfstadt = xfstadt & str & "," & "0" & "," & index1 & "," & index2 & "," & Chr(13) & Chr(10)

                    End If
                    If Stapel(1) = "3" Then
                        xfstadt = xfstadt & str & "," & "0" & "," & index1 & "," & index2 & "," & index3 & "," & Chr(13) & Chr(10)

                    End If
                    If Stapel(1) = "4" Then
                        xfstadt = xfstadt & str & "," & "0" & "," & index1 & "," & index2 & "," & index3 & "," & index4 & "," & Chr(13) & Chr(10)

                    End If
                    If Stapel(1) = "5" Then
                        xfstadt = xfstadt & str & "," & "0" & "," & index1 & "," & index2 & "," & index3 & "," & index4 & "," & index5 & "," & Chr(13) & Chr(10)


                    End If
                    If Stapel(1) = "6" Then
                        xfstadt = xfstadt & str & "," & "0" & "," & index1 & "," & index2 & "," & index3 & "," & index4 & "," & index5 & "," & index6 & "," & Chr(13) & Chr(10)

                    End If
                    If Stapel(1) = "7" Then
                        xfstadt = xfstadt & str & "," & "0" & "," & index1 & "," & index2 & "," & index3 & "," & index4 & "," & index5 & "," & index6 & "," & index7 & "," & Chr(13) & Chr(10)

                    End If
                    If Stapel(1) = "8" Then
                        xfstadt = xfstadt & str & "," & "0" & "," & index1 & "," & index2 & "," & index3 & "," & index4 & "," & index5 & "," & index6 & "," & index7 & "," & index8 & "," & Chr(13) & Chr(10)

                    End If
                End If

            Catch f As Exception

            End Try


            txtstdmenueneu.Text = xfstadt
        Next
    End Sub



End Class
