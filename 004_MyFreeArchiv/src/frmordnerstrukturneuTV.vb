' Lets the user pick a node from a menu tree and, in edit mode, add or delete menu entries,
' keeping the tree, a grid and a text file in step. The menu is stored as lines of text,level,key
' in StandardMenue.txt, in a folder read from the registry, and a copy of that text is kept in
' tblstandardmenue. Load writes the database copy over the file, builds TreeView1 from the file,
' loads the same lines into DGVForm3 and records each row's index path in the tree. Selecting a
' node puts its key and level into hidden text boxes and finds the matching grid row; that row's
' index and path drive inserting, deleting and reselecting. Saving edits the grid, rewrites the
' file and the database copy from it, logs the action and closes the form, while OK hands the
' chosen path and key back through shared variables.
Imports System.IO
Imports FirebirdSql.Data.FirebirdClient
Imports Microsoft.VisualBasic.Strings
Imports System.ComponentModel
Imports MyFreeArchivDLL
Public Class frmordnerstrukturneuTV
    Dim xCmdCommandText As String
    ''' <summary>
    ''' Normal-state size that the Resize handler forces back onto the form, 1300 by 400 pixels.
    ''' </summary>
    Dim lngHeight As Long = 400
    Dim lngWidth As Long = 1300
    ''' <summary>
    ''' Offset added to the widest node length seen in AfterExpand when widening SplitContainer7;
    ''' the splitter only ever grows.
    ''' </summary>
    Dim xSplitter7 As Integer = 350
    Dim xFehlerbaum As Object = "N"
    Dim xCommandText As String
    Dim xFunktion As String
    ''' <summary>
    ''' Set to J by FillTreeNode when a folder named exactly Sammler turns up below the scanned
    ''' path; ShowTree resets it to N before each scan.
    ''' </summary>
    Dim xSammlerok As String = "N"
    ''' <summary>
    ''' Running counters for the DGVForm2 rows written by FillTreeNode. ShowTree does not reset
    ''' them, so a second scan continues numbering where the first stopped.
    ''' </summary>
    Dim xid As Integer
    Dim xpos As Integer
    Dim xi As Integer
    ''' <summary>
    ''' Full path of StandardMenue.txt, set by Load, Button2 and ImportMenue; every file read or
    ''' write in this form uses it.
    ''' </summary>
    Dim _DataFile As String
    Dim xFenster As Integer = 0
    ''' <summary>
    ''' Menu text handed between methods: DateiAufbauenMenueStandard fills it for the file write,
    ''' and DatenschreibenStandardMenue later stores the same text in the database.
    ''' </summary>
    Dim xListe As String
    ''' <summary>
    ''' Set to J once MenueEintragSuchenDarunterLiegendeMenues marks at least one deeper row;
    ''' nothing here resets it.
    ''' </summary>
    Dim xMenueTieferliegendGefunden As String = "N"

    ''' <summary>
    ''' Sets the shared xnewid to one above the highest id in tblordnermenue. An empty table returns
    ''' DBNull, whose text is empty, so the result is 1; with ids up to 7 it is 8. The scalar query
    ''' runs twice, once for the test and once for the value. On an error the message is shown and
    ''' the increment is still applied to whatever xnewid held before.
    ''' </summary>
    Public Sub letzteIDermittelnMenue()
        Try
            conlid.Open()
            cmdlid.CommandText = "SELECT MAX(id) FROM tblordnermenue "
            If Len(cmdlid.ExecuteScalar().ToString) = 0 Then
                xnewid = 0
            Else
                xnewid = CInt(cmdlid.ExecuteScalar())
            End If
        Catch EX As Exception
            MsgBox(EX.Message)
        Finally
            conlid.Close()
        End Try
        xnewid = xnewid + 1
    End Sub

    ''' <summary>
    ''' Same MAX(id)+1 rule as letzteIDermittelnMenue, for tblordnerstamm. It also leaves the result
    ''' in xnewid, so a caller must read it before the next such call.
    ''' </summary>
    Public Sub letzteIDermitteOrdnerStammdaten()
        Try
            conlid.Open()
            cmdlid.CommandText = "SELECT MAX(id) FROM tblordnerstamm "
            If Len(cmdlid.ExecuteScalar().ToString) = 0 Then
                xnewid = 0
            Else
                xnewid = CInt(cmdlid.ExecuteScalar())
            End If
        Catch EX As Exception
            MsgBox(EX.Message)
        Finally
            conlid.Close()
        End Try
        xnewid = xnewid + 1
    End Sub
    ''' <summary>
    ''' Same MAX(id)+1 rule on tbllog, using its own connection and command, and leaving the next
    ''' log id in xnewidlog for Logfile.
    ''' </summary>
    Public Sub letzteIDermittelnLogbuch()
        Try
            conlidlog.Open()
            cmdlidlog.CommandText = "SELECT MAX(id) FROM tbllog "
            If Len(cmdlidlog.ExecuteScalar().ToString) > 0 Then
                xnewidlog = CInt(cmdlidlog.ExecuteScalar())
            Else
                xnewidlog = 0
            End If
        Catch EX As Exception
            MsgBox(EX.Message)
        Finally
            conlidlog.Close()
        End Try
        xnewidlog = xnewidlog + 1
    End Sub
    ''' <summary>
    ''' Writes one audit row for the save just done. The id comes from letzteIDermittelnLogbuch, and
    ''' the funktion column takes the form title set by btnnreg or btnloereg. barbid takes the entry
    ''' text, so cmdspeichern must call this before it clears txtneuerregister. The date is stored
    ''' as the current culture's text form of the timestamp.
    ''' </summary>
    Public Sub Logfile()
        Dim xAreaNeu As String
        xAreaNeu = txtneuerregister.Text
        letzteIDermittelnLogbuch()
        Try
            con.Open()
            ' Parameters are cleared before and after because cmd is shared with the other
            ' database methods of this form.
            cmd.Parameters.Clear()
            cmd.CommandText = "insert into tbllog(id,benutzerid, benutzer, datum, funktion, barbid)" + _
                      "values (@id, @benutzerid, @benutzer, @datum, @funktion, @barbid)"
            cmd.Parameters.AddWithValue("@id", xnewidlog)
            cmd.Parameters.AddWithValue("@benutzerid", xpwid)
            cmd.Parameters.AddWithValue("@benutzer", xbenutzer)
            cmd.Parameters.AddWithValue("@datum", CStr(DateTime.Now))
            cmd.Parameters.AddWithValue("@funktion", Me.Text)
            cmd.Parameters.AddWithValue("@barbid", xAreaNeu)
            Dim xcount As Integer = cmd.ExecuteNonQuery
        Catch Ex As Exception
            MsgBox(Ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Reads spalte3 of each tblstandardmenue row with ablage = 'nein' into txtstdmenue. If several
    ''' rows match, the last non-null one wins; if none matches, txtstdmenue keeps its old text. The
    ''' connection opens outside the Try, so a failed open propagates to the caller.
    ''' </summary>
    Public Sub DatenlesenStandardMenue()
        con.Open()
        ds.Clear()
        xCmdCommandText = "select id,spalte3 from tblstandardmenue "
        xCmdCommandText = xCmdCommandText & "where ablage = 'nein'"

        cmd.CommandText = xCmdCommandText
        reader = cmd.ExecuteReader
        Try
            While reader.Read
                If IsDBNull(reader("spalte3")) = False Then
                    txtstdmenue.Text = RTrim(reader("spalte3"))
                End If
            End While
            reader.Close()
        Catch EX As Exception
            MsgBox(EX.Message)
        Finally
            con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Stores the menu text just written to the file (xListe) in the active standard menu row,
    ''' from which Load rebuilds the file.
    ''' </summary>
    Public Sub DatenschreibenStandardMenue()
        Try
            con.Open()
            cmd.Parameters.Clear()
            ' Every row with ablage = 'nein' is updated, which are the same rows
            ' DatenlesenStandardMenue reads.
            cmd.CommandText = "update tblstandardmenue set spalte3 = @spalte3 where ablage = 'nein'"
            cmd.Parameters.AddWithValue("@spalte3", xListe)
            Dim xcount As Integer = cmd.ExecuteNonQuery
        Catch EX As Exception
            MsgBox(EX.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
    End Sub

    Public Sub ToolTip1Text()
        ToolTip1.SetToolTip(cmdspeichern, "Neuen Register speichern ")
        ToolTip1.SetToolTip(cmdschließen, "Abbruch ")
        ToolTip1.SetToolTip(cmdändern, "Neuen Register eintragen ")
        ToolTip1.SetToolTip(cmdlöschen, "Löschen Register ")
    End Sub
    ''' <summary>
    ''' Builds TreeView1 from the real folders under Path and lists each folder in DGVForm2. The
    ''' root node keeps Path as its text while FillTreeNode runs, because the recursion resolves
    ''' each node's FullPath as a directory. Only afterwards is the root renamed to the product
    ''' title, with LabelEdit switched on briefly for that.
    ''' </summary>
    Public Sub ShowTree(ByVal Path As String)
        DGVForm2.Rows.Clear()
        TreeView1.Nodes.Clear()
        Dim root = _
          New TreeNode(Path)
        TreeView1.Nodes.Add(root)
        xSammlerok = "N"
        If xSammlerok = "N" Then
        End If
        FillTreeNode(root)
        TreeView1.SelectedNode = TreeView1.Nodes(0)
        TreeView1.LabelEdit = True
        TreeView1.SelectedNode.Text = "MyFreeArchiv-Dokumentenarchivierung"
        TreeView1.LabelEdit = False
        TreeView1.SelectedNode.Expand()
        Dim treeFont = _
                       New System.Drawing.Font _
                         ("Courier New", 11, FontStyle.Regular)
        TreeView1.Font = treeFont

        TreeView1.ItemHeight = 20

        TreeView1.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Recursive depth-first walk: each child folder gets a node, its own subtree is filled first,
    ''' and only then is its DGVForm2 row added, so rows appear children before parent. Example,
    ''' with both counters starting at 0: for Path\A\B, the row for B (id 1, position 10) comes
    ''' before A (id 2, position 20). Any error while listing a folder, such as missing access, is
    ''' swallowed and leaves that branch empty.
    ''' </summary>
    Private Sub FillTreeNode(ByVal dNode As TreeNode)

        Dim userDirMuster As String

        userDirMuster = userDir + "*"

        Try
            ' Handle subdirectories
            Dim newDir As New DirectoryInfo(dNode.FullPath)
            ' Get a list of all subdirectories
            Dim subDirs() As DirectoryInfo = newDir.GetDirectories
            Dim xdgrow As Integer
            ' Add a node for each subdirectory
            For Each folder As DirectoryInfo In subDirs
                Dim n As New TreeNode(folder.Name)
                If folder.Name = "Sammler" Then
                    xSammlerok = "J"
                End If
                dNode.Nodes.Add(n)
                FillTreeNode(n)
                xid = xid + 1
                xpos = xpos + 10
                Try
                    With DGVForm2
                        ' Rows.Add returns the index of the row it appended, and the cells below
                        ' are written to that row.
                        xdgrow = DGVForm2.Rows.Count - 1
                        xdgrow = .Rows.Add()
                        .Rows(xdgrow).Cells("tbl2spalte1").Value = xid
                        .Rows(xdgrow).Cells("tbl2spalte2").Value = xpos
                        .Rows(xdgrow).Cells("tbl2spalte3").Value = n.Text
                        .Rows(xdgrow).Cells("tbl2spalte4").Value = n.FullPath
                        ' FullPath joins node texts with a backslash, so a root path that already
                        ' ends in one yields a doubled backslash, which this collapses.
                        .Rows(xdgrow).Cells("tbl2spalte4").Value = Replace(CStr(.Rows(xdgrow).Cells("tbl2spalte4").Value), "\\", "\")
                    End With
                Catch EX As Exception
                    MsgBox(EX.Message)
                End Try
            Next
        Catch
            ' ignore exceptions, such as directory not found
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first search by exact text that copies each visited node's Text into its Name as it
    ''' goes and stops at the first match. Nodes after the match keep their old Name; FindNode1 does
    ''' the reverse copy.
    ''' </summary>
    Private Function FindNode(ByVal Text As String, ByVal Nodes As TreeNodeCollection) As Boolean
        For Each Node As TreeNode In Nodes
            Node.Name = Node.Text
            If Node.Text = Text Then
                Return True
            ElseIf FindNode(Text, Node.Nodes) Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Depth-first search by exact text that restores Text from Name on every node whose own text
    ''' and subtree did not match, stopping at the first match. The matching node and its ancestors
    ''' keep their current text.
    ''' </summary>
    Private Function FindNode1(ByVal Text As String, ByVal Nodes As TreeNodeCollection) As Boolean
        For Each Node As TreeNode In Nodes
            If Node.Text = Text Then
                Return True
            ElseIf FindNode1(Text, Node.Nodes) Then
                Return True
            End If
            Node.Text = Node.Name
        Next
        Return False
    End Function
    ''' <summary>
    ''' Case-insensitive depth-first search that, on success, leaves in the shared xruefind the
    ''' index path from the found node up to the top level, each index followed by an underscore.
    ''' Example: top node 1, its child 0 and that child's child 2 matching give 2_0_1_. With
    ''' duplicate texts the first match in depth-first order wins. On failure xruefind is Nothing.
    ''' </summary>
    Private Function xFindNode(ByVal Text As String, ByVal Nodes As TreeNodeCollection) As Boolean

        For Each Node As TreeNode In Nodes

            If Node.Text.ToUpper = Text.ToUpper Then

                xruefind = CStr(Node.Index) + "_"

                Return True

            ElseIf xFindNode(Text, Node.Nodes) Then

                ' Ancestors append their index on the way back out of the recursion, which is why
                ' the path reads innermost first.
                xruefind = xruefind + CStr(Node.Index) + "_"
                Return True

            End If

        Next

        xruefind = Nothing
        Return False

    End Function
    ''' <summary>
    ''' Rebuilds TreeView1 from the menu file, one node per line of the form text,level,key. The
    ''' list holds one node collection per level: level 0 adds to the top level, and each new node's
    ''' child collection is pushed as the slot for the next level. Node text is stored for now as
    ''' text#key#level, for xTreeView1Tag to split.
    ''' </summary>
    Public Sub TreeNode1Aufbau()
        Try
            TreeView1.Nodes.Clear()

            Dim nodes As New List(Of TreeNodeCollection)
            nodes.Add(TreeView1.Nodes)

            ' True lets StreamReader detect the byte order mark, so the UTF-16 files written by
            ' this form read back correctly.
            Using sr As New StreamReader(_DataFile, True)
                While True
                    Dim line As String = sr.ReadLine
                    If line Is Nothing Then Exit While

                    Dim items() As String = line.Split(","c)
                    Dim ebene As Integer = Integer.Parse(items(1))

                    ' Drops the slots deeper than this line's level, so the next node hangs under
                    ' the latest node one level up. Example: lines A,0,1 then B,1,2 then C,1,3
                    ' then D,0,4 put B and C under A and D beside A. A jump of more than one
                    ' level, such as 0 then 2, gives a negative count here and throws, ending the
                    ' build with the message below.
                    nodes.RemoveRange(ebene + 1, nodes.Count - (ebene + 1))

                    Dim nd As TreeNode = nodes(ebene).Add(items(0) + "#" + items(2) + "#" + items(1))
                    nodes.Add(nd.Nodes)
                End While
            End Using
        Catch EX As Exception
            ' Any failure, including a missing file or a malformed line, ends here, and the tree
            ' keeps whatever was added before it.
            MsgBox("Standard-Menü kann nicht aufgebaut werden!", MsgBoxStyle.Information, xProduktName)
        End Try

    End Sub

    ''' <summary>
    ''' Splits every node text written by TreeNode1Aufbau back into its visible text, Tag (the key)
    ''' and Name (the level). Callers pass xx, so the walk normally covers the whole tree; it
    ''' returns early only if a node's text equals Text, ignoring case. Each node must still carry
    ''' its two # separators, so this runs once after each build.
    ''' </summary>
    Private Function xTreeView1Tag(ByVal Text As String, ByVal Nodes As TreeNodeCollection) As Boolean
        For Each Node As TreeNode In Nodes
            Dim items() As String = Node.Text.Split("#"c)
            Node.Text = items(0)
            Node.Tag = items(1)
            Node.Name = items(2)

            If Node.Text.ToUpper = Text.ToUpper Then

                Return True

            ElseIf xTreeView1Tag(Text, Node.Nodes) Then

                Return True

            End If

        Next

        Return False
    End Function
    ''' <summary>
    ''' Copies the menu text, as ImportMenue has just reloaded it, into spalte73 of the
    ''' tblbetriebsdaten row with ID 2.
    ''' </summary>
    Public Sub BetriebsdatenUpdateMenue()
        Try
            con.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = "update tblbetriebsdaten set " + _
"spalte73 = @spalte73 where ID = 2"
            cmd.Parameters.AddWithValue("@spalte73", txtstdmenue.Text)
            Dim xcount As Integer
            xcount = cmd.ExecuteNonQuery
        Catch EX As Exception
            MsgBox(EX.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the menu file into DGVForm3, one row per line, with text, level and key in the first
    ''' three cells, and collects the raw lines into txtstdmenue. txtmaxnummer ends up holding the
    ''' largest key, which cmdspeichern uses to number a new entry. It is only ever raised here, so
    ''' callers reset it to 0 first. If the file cannot be read, the method returns with the grid
    ''' empty and writes nothing to the database.
    ''' </summary>
    Public Sub ImportMenue()
        Dim xzeile As Integer
        _DataFile = System.IO.Path.GetFullPath(xdbpathpruef + "\StandardMenue.txt")
        DGVForm3.Rows.Clear() ' Just in case any rows were added.
        txtstdmenue.Text = Nothing

        Dim xtextdatei() As String = Nothing
        Dim xCount As Integer
        Dim xsplitten() As String
        Try
            xtextdatei = File.ReadAllLines(_DataFile, System.Text.Encoding.Unicode)
        Catch EX As Exception
            Exit Sub
        End Try

        ' xCount is still 0 here, so this is the length of dimension 0, minus one for the last
        ' index.
        xCount = xtextdatei.GetLength(xCount) - 1
        Dim i As Integer


        For i = 0 To xCount


            Dim Zeile As String = xtextdatei(i) ' Get the next line.

            ' Every line must have at least three fields, the third of them numeric; a shorter or
            ' non-numeric line throws out of this method.
            xsplitten = Split(Zeile, ",", , CompareMethod.Binary)
            txtstdmenue.Text += Zeile + vbNewLine

            xzeile = DGVForm3.RowCount
            DGVForm3.Rows.Add()
            For ix = 0 To 2
                If ix = 2 Then
                    ' Example: keys 3, 9 and 5 leave txtmaxnummer at 9, so the next new entry gets
                    ' 10.
                    If CInt(xsplitten(ix)) > CInt(txtmaxnummer.Text) Then
                        txtmaxnummer.Text = xsplitten(ix)
                    End If
                End If
                DGVForm3.Rows(xzeile).Cells(ix).Value = xsplitten(ix)
            Next

        Next
        DGVForm3.Update()
        ' Rows are added in code, so the new-row placeholder is turned off. This keeps Rows.Count
        ' equal to the number of menu lines that DateiAufbauenMenueStandard writes back.
        DGVForm3.AllowUserToAddRows = False
        Call BetriebsdatenUpdateMenue()
    End Sub
    ''' <summary>
    ''' Deletes the file and writes xListe as UTF-16. DateiAufbauenMenueStandard calls it with
    ''' xListe empty, so it leaves an empty file for the append that follows.
    ''' </summary>
    Public Sub DateiSchreibenMenueStandard()

        If File.Exists(_DataFile) = True Then
            File.Delete(_DataFile)
        End If
        Try

            System.IO.File.WriteAllText(_DataFile, xListe, System.Text.Encoding.Unicode)

        Catch ex As Exception

            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")

        End Try

    End Sub
    ''' <summary>
    ''' Appends xListe in UTF-16, the same encoding as the write before it, so the file keeps a
    ''' single encoding.
    ''' </summary>
    Public Sub DateiAppendMenueStandard()

        Try

            System.IO.File.AppendAllText(_DataFile, xListe, System.Text.Encoding.Unicode)

        Catch ex As Exception

            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")

        End Try

    End Sub
    ''' <summary>
    ''' Regenerates the menu file from DGVForm3 in grid order. The file is emptied first, then one
    ''' text,level,key line ending in CR LF is appended for each row. xListe keeps the full text
    ''' afterwards, which DatenschreibenStandardMenue then stores. Example: a row Steuer, 1, 12
    ''' becomes the line Steuer,1,12.
    ''' </summary>
    Public Sub DateiAufbauenMenueStandard()
        xListe = Nothing
        Call DateiSchreibenMenueStandard()
        Dim i As Int32
        For i = 0 To DGVForm3.Rows.Count - 1
            xListe += DGVForm3.Rows(i).Cells(0).Value & "," & DGVForm3.Rows(i).Cells(1).Value & "," & DGVForm3.Rows(i).Cells(2).Value & vbCr & vbLf
        Next
        Call DateiAppendMenueStandard()
    End Sub

    Public Sub DateiSchreibenMenueStandardOLD()

        If File.Exists(_DataFile) = True Then
            File.Delete(_DataFile)
        End If
        Try

            System.IO.File.WriteAllText(_DataFile, xListe, System.Text.Encoding.Unicode)

        Catch ex As Exception

            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")

        End Try

    End Sub
    Public Sub DateiAppendMenueStandardOLD()

        Try

            System.IO.File.AppendAllText(_DataFile, xListe, System.Text.Encoding.Unicode)

        Catch ex As Exception

            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")

        End Try

    End Sub
    ''' <summary>
    ''' Used by Load: empties the file and then appends txtstdmenue, the menu text read from the
    ''' database, so the file mirrors the database copy before the tree is built.
    ''' </summary>
    Public Sub DateiAufbauenMenueStandardOLD()
        xListe = Nothing
        Call DateiSchreibenMenueStandardOLD()
        xListe = txtstdmenue.Text
        Call DateiAppendMenueStandardOLD()
    End Sub
    ''' <summary>
    ''' Moves the selection to column 1 of the next grid row; on the last row the selection stays on
    ''' column 1 of the current row.
    ''' </summary>
    Public Sub Vorwaerts()
        Dim xrows As Integer
        Dim xrow As Integer
        xrows = DGVForm3.Rows.Count
        xrow = DGVForm3.CurrentRow.Index
        DGVForm3.CurrentCell.Selected = False
        DGVForm3.CurrentCell = DGVForm3(1, xrow)
        DGVForm3.CurrentCell.Selected = True

        xrow = xrow + 1
        If xrow > xrows - 1 Then
        Else
            DGVForm3.CurrentCell.Selected = False
            DGVForm3.CurrentCell = DGVForm3(1, xrow)
            DGVForm3.CurrentCell.Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Finds the grid row whose key in cell 2 equals txttreekey and selects it. Its index goes to
    ''' txtcell and its index path from VerschachtelungMenue goes to txtstruktur; saves insert or
    ''' delete relative to txtcell, and MenueWiederSelektieren reselects from txtstruktur. When no
    ''' row matches, both keep their previous values. Any error, such as a non-numeric key, is
    ''' swallowed.
    ''' </summary>
    Public Sub DGVForm3ZeileSuchen()
        Dim X As Integer
        Try
            For X = 0 To DGVForm3.Rows.Count - 1
                If DGVForm3.Rows(X).Cells(2).Value = CInt(txttreekey.Text) Then
                    DGVForm3.CurrentCell.Selected = False
                    DGVForm3.CurrentCell = DGVForm3(2, X)
                    DGVForm3.CurrentCell.Selected = True

                    txtcell.Text = DGVForm3.CurrentRow.Index
                    txtstruktur.Text = DGVForm3.CurrentRow.Cells(3).Value

                    Exit For
                End If
            Next
        Catch EX As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Stores in cell 3 of each grid row the index path of the tree node with that row's text, as
    ''' built by xFindNode, or Nothing when no node matches. It needs TreeView1 built and split by
    ''' xTreeView1Tag and the grid filled by ImportMenue.
    ''' </summary>
    Public Sub VerschachtelungMenue()
        Dim X As Integer
        For X = 0 To DGVForm3.Rows.Count - 1
            xFindNode(CStr(DGVForm3.Rows(X).Cells(0).Value), TreeView1.Nodes).ToString()
            DGVForm3.Rows(X).Cells(3).Value = xruefind
        Next
    End Sub
    ''' <summary>
    ''' Reselects the node stored as an index path in txtstruktur. Splitting on underscores leaves
    ''' an empty last element, so the element count minus one is the depth, and the indexes are
    ''' applied from the last one (the top level) down to the first. Example: 2_0_1_ gives depth 3
    ''' and selects Nodes(1).Nodes(0).Nodes(2); the initial 0_ selects the first top-level node.
    ''' Depths above six match no case and keep the current selection.
    ''' </summary>
    Public Sub MenueWiederSelektieren()
        Dim xsplitten() As String
        Dim xlen As Integer
        xsplitten = Split(txtstruktur.Text, "_")
        xlen = xsplitten.Count - 1
        Try
            Select Case xlen
                Case 1
                    TreeView1.SelectedNode = TreeView1.Nodes(CInt(xsplitten(0)))
                Case 2
                    TreeView1.SelectedNode = TreeView1.Nodes(CInt(xsplitten(1))).Nodes(CInt(xsplitten(0)))
                Case 3
                    TreeView1.SelectedNode = TreeView1.Nodes(CInt(xsplitten(2))).Nodes(CInt(xsplitten(1))).Nodes(CInt(xsplitten(0)))
                Case 4
                    TreeView1.SelectedNode = TreeView1.Nodes(CInt(xsplitten(3))).Nodes(CInt(xsplitten(2))).Nodes(CInt(xsplitten(1))).Nodes(CInt(xsplitten(0)))
                Case 5
                    TreeView1.SelectedNode = TreeView1.Nodes(CInt(xsplitten(4))).Nodes(CInt(xsplitten(3))).Nodes(CInt(xsplitten(2))).Nodes(CInt(xsplitten(1))).Nodes(CInt(xsplitten(0)))
                Case 6
                    TreeView1.SelectedNode = TreeView1.Nodes(CInt(xsplitten(5))).Nodes(CInt(xsplitten(4))).Nodes(CInt(xsplitten(3))).Nodes(CInt(xsplitten(2))).Nodes(CInt(xsplitten(1))).Nodes(CInt(xsplitten(0)))
            End Select
            TreeView1.SelectedNode.Expand()
            TreeView1.Focus()
        Catch EX As Exception
            MsgBox("Zu viele Menüs." + vbCrLf + "Bitte spielen Sie ein neues Update ein. " + "Bitte geben Sie diese Zahl an : " + CStr(xlen), MsgBoxStyle.Information, xProduktName)
        End Try
    End Sub
    ''' <summary>
    ''' Moves the current row up one place. It inserts a copy of the row's first six cell values
    ''' above it and removes the original, which the insert pushed down to index xzeile + 1. The
    ''' grid is made editable for this and locked again afterwards. Example: current row 4 is copied
    ''' to index 3, and the old row, now at index 5, is removed.
    ''' </summary>
    Public Sub ZeileNachOben()
        DGVForm3.AllowUserToAddRows = True
        DGVForm3.AllowUserToDeleteRows = True
        DGVForm3.ReadOnly = False
        Dim xrows As Integer
        xrows = DGVForm3.Rows.Count - 1
        Try
            Dim xwerte() As Object = New Object() {Nothing, "", "", "", "", ""}
            Dim xspalte As Integer
            Dim xzeile As Integer = DGVForm3.CurrentCell.RowIndex
            ' With AllowUserToAddRows switched on above, the last index is the new-row
            ' placeholder, which has nothing to move.
            If xzeile = DGVForm3.Rows.Count - 1 Then Exit Sub
            Dim xneuezeile As Integer
            For xspalte = 0 To UBound(xwerte, 1)
                xwerte(xspalte) = DGVForm3.Rows(xzeile).Cells(xspalte).Value
            Next
            DGVForm3.Rows.Insert(xzeile - 1, xwerte)
            DGVForm3.Rows.Remove(DGVForm3.Rows(xzeile + 1))
            xneuezeile = xzeile - 1
            DGVForm3.CurrentCell.Selected = False
            DGVForm3.CurrentCell = DGVForm3(1, xneuezeile)
            DGVForm3.CurrentCell.Selected = True
        Catch EX As Exception
        End Try
        DGVForm3.AllowUserToAddRows = False
        DGVForm3.AllowUserToDeleteRows = False
        DGVForm3.ReadOnly = True
    End Sub
    ''' <summary>
    ''' Marks the entry at txtcell and the rows directly after it that sit at a deeper level, which
    ''' in file order are its subtree, and counts those rows into txttreffer. Cell 5 gets 1 on the
    ''' entry and on each deeper row, and cell 4 gets J on the deeper rows. The scan stops at the
    ''' first row whose level is not greater than the current row's level. Example: levels 1, 2, 3,
    ''' 2, 1 from txtcell onward give 3 hits.
    ''' </summary>
    Public Sub MenueEintragSuchenDarunterLiegendeMenues()
        Dim xrows As Integer
        xrows = DGVForm3.Rows.Count - 1
        Dim xebeneaktuell As String
        xebeneaktuell = CStr(DGVForm3.CurrentRow.Cells(1).Value)
        DGVForm3.Rows(CInt(txtcell.Text)).Cells(5).Value = "1"
        Dim xtreffer As Integer
        Dim xweiter As Integer
        For X As Integer = CInt(txtcell.Text) + 1 To xrows
            xweiter = 1
            ' xebeneaktuell is text; comparing it with an Integer makes VB convert it to a number,
            ' so the levels are compared numerically.
            If xweiter = 1 And CInt(DGVForm3.Rows(X).Cells(1).Value) > xebeneaktuell Then
            Else
                Exit For
            End If
            If CInt(DGVForm3.Rows(X).Cells(1).Value) > xebeneaktuell Then
                DGVForm3.Rows(X).Cells(4).Value = "J"
                DGVForm3.Rows(X).Cells(5).Value = "1"
                xMenueTieferliegendGefunden = "J"
                xtreffer = xtreffer + 1
            End If
        Next
        txttreffer.Text = CStr(xtreffer)
    End Sub
    ''' <summary>
    ''' Counting-only form of the search above: it starts after the row in txtcell1, marks nothing,
    ''' and writes the number of deeper rows that follow into txttreffer1.
    ''' </summary>
    Public Sub MenueEintragSuchenDarunterLiegendeMenues1()
        Dim xrows As Integer
        xrows = DGVForm3.Rows.Count - 1
        Dim xebeneaktuell As String
        xebeneaktuell = CStr(DGVForm3.CurrentRow.Cells(1).Value)
        Dim xtreffer As Integer
        Dim xweiter As Integer
        For X As Integer = CInt(txtcell1.Text) + 1 To xrows
            xweiter = 1
            If xweiter = 1 And CInt(DGVForm3.Rows(X).Cells(1).Value) > xebeneaktuell Then
            Else
                Exit For
            End If
            If CInt(DGVForm3.Rows(X).Cells(1).Value) > xebeneaktuell Then
                xtreffer = xtreffer + 1
            End If
        Next
        txttreffer1.Text = CStr(xtreffer)
    End Sub
    ''' <summary>
    ''' Prepares the form for choosing a node, with the hidden text boxes that carry state between
    ''' handlers set to their start values. txtid briefly takes the preselected path from the shared
    ''' xxordnerstruktur, which is then cleared. The tree selection made further down overwrites
    ''' txtid again.
    ''' </summary>
    Private Sub frmordnerstrukturneuTV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ProviderStandardFB()
        If xtreewoher = "1" Then
            Me.Text = "Register"
        ElseIf xtreewoher = "2" Then
            Me.Text = "Aktenplanzuordnung - ändern"
        End If

        BackColor = xTabPageColor

        Label1.Font = xTextFont
        Label1.ForeColor = xTextForeColor
        txtneuerregister.Font = xTextFont
        txtneuerregister.ForeColor = xTextForeColor
        txtneuerregister.BackColor = xFelderFarbeDefaultColor
        txtneuerregister.Text = Nothing

        TextBox1.Text = Nothing
        Label50.Font = xTextFont
        Label50.ForeColor = xTextForeColor
        txtid.Font = xTextFont
        txtid.ForeColor = xTextForeColor
        txtid.BackColor = xFelderFarbeDefaultColor
        txtid.Text = xxordnerstruktur
        xxordnerstruktur = Nothing
        txtid.ReadOnly = True
        txtneuerregister.ReadOnly = True

        ' State is kept in hidden text boxes: txtmodus holds Z while choosing and B while editing,
        ' txtfunktion holds 1 at start, 2 for creating and 3 for deleting, and txtcell and
        ' txtstruktur hold the selected entry's grid row and index path. The value 0_ points at
        ' the first top-level node.
        ylennodes.Text = "0"
        txtmodus.Text = "Z"
        txtfunktion.Text = "1"
        txtmaxnummer.Text = "0"
        txtstruktur.Text = "0_"

        txtcell.Text = "0"
        txtcell1.Text = "0"
        txttreffer.Text = "0"
        txttreffer1.Text = "0"


        ToolTip1Text()

        cmdspeichern.Enabled = False
        cmdschließen.Enabled = False
        btnnreg.Location = New Point(10, 25)
        btnloereg.Location = New Point(210, 25)
        btnnreg.BackColor = Color.LightGreen
        btnloereg.BackColor = Color.LightGreen
        cmdschließen.Visible = False
        cmdspeichern.Visible = False
        cmdändern.Visible = False
        Label1.Visible = False
        txtneuerregister.Visible = False
        Button1.Visible = False
        btnnreg.Visible = True
        btnloereg.Visible = True
        Label50.Visible = True
        txtid.Visible = True
        OK.Visible = True
        Cancel.Visible = True
        cbebene.Checked = False
        Label53.Visible = False
        cbebene.Visible = False
        Dim xdbpathpruefORG As String
        ' The menu file lives in the folder named by the per-user registry value
        ' LaufwerkServerFBORG, and the shared xdbpathpruef is overwritten with that folder.
        xdbpathpruefORG = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "LaufwerkServerFBORG", Nothing))
        xdbpathpruef = xdbpathpruefORG
        _DataFile = System.IO.Path.GetFullPath(xdbpathpruef + "\StandardMenue.txt")
        ' The order matters. The menu text from the database, when one was read, overwrites the file first, and the
        ' tree is built from that file. ImportMenue then reads the same file into the grid, and
        ' VerschachtelungMenue matches grid rows to the split tree.
        Call DatenlesenStandardMenue()
        ' Only a non-empty database copy replaces the file; otherwise the file on disk is used as
        ' it is.
        If Len(txtstdmenue.Text) > 0 Then Call DateiAufbauenMenueStandardOLD()
        If xtreewoher = "1" Then
            SplitContainer8.Panel1.Show()
            SplitContainer8.Panel2.Hide()
        ElseIf xtreewoher = "2" Then
            SplitContainer8.Panel1.Hide()
            SplitContainer8.Panel2.Show()
            DGVForm3.Visible = False
        End If
        Call TreeNode1Aufbau()
        ' Must run once, right after the build, to turn the text#key#level node texts into text,
        ' Tag and Name before anything reads them.
        xTreeView1Tag("xx", TreeView1.Nodes).ToString()
        TreeView1.SelectedNode = TreeView1.Nodes(0)
        TreeView1.SelectedNode.Expand()
        TreeView1.Focus()

        Dim TreeFont = _
               New System.Drawing.Font _
                 ("Courier New", 11, FontStyle.Regular)
        TreeView1.Font = TreeFont

        TreeView1.ItemHeight = 20

        TreeView1.BackColor = System.Drawing.Color.White
        Dim xtreestring() As String
        txtid.Text = Nothing
        ' txtid gets the selected path without its first segment, each segment followed by a
        ' backslash. For the top-level node selected here this leaves txtid empty; a FullPath of
        ' Archiv\Steuer\Belege would give Steuer\Belege\.
        xtreestring = TreeView1.SelectedNode.FullPath.ToString.Split(CType("\", Char))

        For xix As Integer = 1 To xtreestring.Length - 1
            txtid.Text += xtreestring(xix) + "\"
        Next
        Call ImportMenue()
        Call VerschachtelungMenue()

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Keeps the form at its fixed size whenever it is in the normal window state; maximized and
    ''' minimized states are left alone.
    ''' </summary>
    Private Sub frmordnerstrukturneuTV_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If Me.WindowState = FormWindowState.Normal Then
            Me.Height = lngHeight
            Me.Width = lngWidth
        End If
    End Sub
    Private Sub Cancel_Click( _
ByVal sender As System.Object, _
ByVal e As System.EventArgs) Handles Cancel.Click
        ' Clears the shared result so that no earlier choice remains in it.
        xordnerstrukturzuordnung = Nothing
        Me.Close()
    End Sub

    Private Sub OK_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles OK.Click
        Dim xlen As Integer
        ' An empty txtid closes without touching xordnerstrukturzuordnung, so it keeps whatever
        ' value it had. Otherwise a trailing backslash is ensured, so Steuer\Belege becomes
        ' Steuer\Belege\, and the path and the node key are handed over through the shared
        ' variables.
        If txtid.Text = Nothing Then
            Me.Close()
            Exit Sub
        End If
        xlen = Len(txtid.Text)
        If txtid.Text.Substring(xlen - 1, 1) = "\" Then
        Else
            txtid.Text += "\"
        End If
        xordnerstrukturzuordnung = txtid.Text
        xordnerstrukturzuordnungkey = txttreekey.Text
        Me.Close()
    End Sub
    Private Sub TreeView1_AfterExpand( _
ByVal sender As Object, _
ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterExpand

        ' Image 1 is shown for expanded nodes, and AfterCollapse switches back to image 0.
        e.Node.SelectedImageIndex = 1
        e.Node.ImageIndex = 1
        If ylennodes.Text = Nothing Then
            ylennodes.Text = "0"
        End If
        ' ylennodes keeps the longest node Name length seen so far. The splitter distance is
        ' raised to that length plus xSplitter7 but never lowered here.
        If CInt(ylennodes.Text) <= Len(e.Node.Name.ToString) Then
            ylennodes.Text = CStr(Len(e.Node.Name.ToString))
        End If

        If CInt(ylennodes.Text) + xSplitter7 > CInt(SplitContainer7.SplitterDistance.ToString) Then
            SplitContainer7.SplitterDistance = CInt(ylennodes.Text) + xSplitter7
        End If
        ' In edit mode B with function 3, saving is enabled only for a node without children. On a
        ' leaf LastNode is Nothing, so reading its Text throws and sets xok to J. txtneuerregister
        ' then shows the path below the top-level node.
        Select Case txtmodus.Text
            Case "B"
                ' ändern
                If txtfunktion.Text = "3" Then
                    Dim xok = "N"
                    Dim xaktuellerpfad As String
                    Dim xletzterknoten As String
                    Dim xsplitten() As String
                    Dim X As Integer
                    Try
                        xletzterknoten = TreeView1.SelectedNode.LastNode.Text
                    Catch EX As Exception
                        xok = "J"
                    End Try
                    xsplitten = TreeView1.SelectedNode.FullPath.ToString.Split(CType("\", Char))
                    For X = 1 To xsplitten.Length - 1
                        If X = xsplitten.Length - 1 Then

                            xaktuellerpfad += xsplitten(X)
                        Else
                            xaktuellerpfad = xaktuellerpfad + xsplitten(X) + "\"
                        End If

                    Next
                    ' The loop leaves no trailing backslash, so one is added here: Steuer and
                    ' Belege give Steuer\Belege\.
                    txtneuerregister.Text = xaktuellerpfad + "\"
                    If xok = "J" Then
                        cmdspeichern.Enabled = True
                    Else
                        cmdspeichern.Enabled = False
                    End If
                    If txtneuerregister.Text = TextBox1.Text Then
                    Else
                    End If
                Else
                    ' For the other edit functions the field shows the expanded node's path below
                    ' the top-level node, each segment followed by a backslash.
                    txtneuerregister.Text = Nothing
                    Dim xsplitten() As String
                    xsplitten = TreeView1.SelectedNode.FullPath.ToString.Split(CType("\", Char))
                    For xix As Integer = 1 To xsplitten.Length - 1
                        txtneuerregister.Text += xsplitten(xix) + "\"
                    Next
                End If
            Case "Z"

        End Select

    End Sub
    Private Sub TreeView1_AfterCollapse( _
    ByVal sender As Object, _
    ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterCollapse
        e.Node.SelectedImageIndex = 0
        e.Node.ImageIndex = 0
    End Sub


    ' Nach Anwahl im Treeview wird der hinterlegte Key gelesen
    ' und zur Selectierung der Datensätze verwandt.
    ' -------------------------------------------------------
    ' Ausserdem findet auch der Feldinhalt in den beiden Feldern
    ' txttreekey und txtebene statt. 
    Private Sub TreeView1_AfterSelect( _
ByVal sender As Object, _
ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim xaktuellerpfad As String
        Try
            txttreekey.Text = Nothing
            ' Tag and Name hold the key and level set by xTreeView1Tag. DGVForm3ZeileSuchen at the
            ' end uses the key to find the grid row, and cmdspeichern uses the level for a new
            ' child.
            txttreekey.Text = CStr(TreeView1.SelectedNode.Tag)
            txtebene.Text = Nothing
            txtebene.Text = CStr(TreeView1.SelectedNode.Name)
            Select Case txtmodus.Text
                ' In mode Z the chosen path goes into txtid, which OK hands back.
                Case "Z"
                    txtid.Text = Nothing
                    Dim xsplitten() As String
                    xsplitten = TreeView1.SelectedNode.FullPath.ToString.Split(CType("\", Char))
                    For xix As Integer = 1 To xsplitten.Length - 1
                        txtid.Text += xsplitten(xix) + "\"
                    Next
                Case "B"
                    ' ändern
                    If txtfunktion.Text = "3" Then
                        ' Same leaf test as in AfterExpand: a delete can be saved only while a
                        ' node without children is selected.
                        Dim xok = "N"
                        Dim xsplitten() As String
                        Dim X As Integer
                        Dim xletzterknoten As String
                        Try
                            xletzterknoten = TreeView1.SelectedNode.LastNode.Text
                        Catch EX As Exception
                            xok = "J"
                        End Try
                        xsplitten = TreeView1.SelectedNode.FullPath.ToString.Split(CType("\", Char))
                        For X = 1 To xsplitten.Length - 1
                            If X = xsplitten.Length - 1 Then

                                xaktuellerpfad += xsplitten(X)
                            Else
                                xaktuellerpfad = xaktuellerpfad + xsplitten(X) + "\"
                            End If

                        Next
                        If xok = "J" Then
                            cmdspeichern.Enabled = True
                        Else
                            cmdspeichern.Enabled = False
                        End If

                    Else
                        txtneuerregister.Text = Nothing
                        Dim xsplitten() As String
                        xsplitten = TreeView1.SelectedNode.FullPath.ToString.Split(CType("\", Char))
                        Dim xlen As Integer
                        xlen = xsplitten.Length - 1
                    End If
            End Select

        Catch Ex As Exception
            MsgBox(Ex.Message)
        End Try
        ' Runs in every mode, even after an error above, so txtcell and txtstruktur follow the
        ' selection whenever a grid row matches.
        Call DGVForm3ZeileSuchen()

    End Sub

    ''' <summary>
    ''' Switches to edit mode B and reselects the remembered node. For function 3, saving stays
    ''' disabled and the field read-only until AfterSelect or AfterExpand finds a leaf. The title
    ''' set by btnnreg or btnloereg stays in place, and it is what Logfile records.
    ''' </summary>
    Private Sub cmdändern_Click(sender As System.Object, e As System.EventArgs) Handles cmdändern.Click
        txtneuerregister.BackColor = xFelderFarbeBearbeiten
        txtneuerregister.ReadOnly = False
        txtmodus.Text = "B"
        cmdspeichern.Enabled = True
        cmdschließen.Enabled = True
        cmdändern.Enabled = False
        OK.Enabled = False
        Cancel.Enabled = False
        txtneuerregister.Text = "MyFreeArchiv-Dokumentenarchivierung\"
        txtneuerregister.Text = Nothing
        If txtfunktion.Text = "3" Then
            cmdspeichern.Enabled = False
            txtneuerregister.ReadOnly = True
        End If
        cbebene.Enabled = True
        cbebene.Checked = False
        cbebene.Visible = True
        Label53.Visible = True

        Call MenueWiederSelektieren()

    End Sub
    ''' <summary>
    ''' Leaves edit mode without saving. It restores the title for the current function, returns to
    ''' mode Z and re-enables OK and Cancel. The grid and the file are untouched, because only
    ''' cmdspeichern changes them.
    ''' </summary>
    Private Sub cmdschließen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdschließen.Click
        Select Case txtfunktion.Text
            Case "1"
                Me.Text = "Ordnerstrukturzuordnung - ändern"
            Case "2"
                ' anlegen
                Me.Text = "Register"
            Case "3"
                ' löschen
                Me.Text = "Register - löschen"
        End Select
        txtneuerregister.BackColor = xFelderFarbeDefaultColor
        txtneuerregister.ReadOnly = True

        txtmodus.Text = "Z"
        txtneuerregister.Text = Nothing
        cmdspeichern.Enabled = False
        cmdschließen.Enabled = False
        cmdändern.Enabled = True
        OK.Enabled = True
        Cancel.Enabled = True
        Button1.Visible = False
    End Sub

    Private Sub cmdspeichern_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdspeichern.Click
        Dim xlen As Integer
        xlen = Len(txtneuerregister.Text)
        ' Backslash, comma and # are rejected because they separate path segments, file fields and
        ' the parts of the text#key#level node text. A delete skips this check since it writes no
        ' new text.
        If txtfunktion.Text <> "3" AndAlso txtneuerregister.Text Like "*[\,#]*" Then
            MsgBox("Keine Trennzeichen erlaubt \ , # !", MsgBoxStyle.Information, xProduktName)
        Else
            If MessageBox.Show("Speichern ?", xProduktName, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then Exit Sub
            Dim xEinfügepos As Integer
            ' Both insert cases and the delete work from txtcell, the grid row of the selected
            ' entry that DGVForm3ZeileSuchen set.
            xEinfügepos = CInt(txtcell.Text) + 1

            If txtfunktion.Text = "3" Then
                ' In delete mode the selected leaf row is removed.
                DGVForm3.Rows.RemoveAt(CInt(txtcell.Text))
            ElseIf cbebene.Checked = True Then
                ' Hier wird ein neuer Ast ins Menü angelegt.
                DGVForm3.Rows.Insert(xEinfügepos, 1)
                ' A new child goes directly under its parent, one level deeper than txtebene, with
                ' the next free key. Example: a parent at row 4, level 1, with largest key 12
                ' gives a new row at index 5 with level 2 and key 13.
                DGVForm3.CurrentCell = DGVForm3(0, xEinfügepos)

                DGVForm3.CurrentCell.Selected = True

                DGVForm3.CurrentRow.Cells(0).Value = txtneuerregister.Text
                DGVForm3.CurrentRow.Cells(1).Value = CInt(txtebene.Text) + 1
                DGVForm3.CurrentRow.Cells(2).Value = CInt(txtmaxnummer.Text) + 1

            Else
                Dim xuntereEbene1 As Integer
                ' Hier wird ein neuer Ast ins Menü angelegt.
                xuntereEbene1 = CInt(DGVForm3.CurrentRow.Cells(1).Value)
                MsgBox(xuntereEbene1)
                ' Otherwise the new entry is a sibling. It is inserted before the first later row
                ' at the same or a shallower level than the selected entry, which is behind that entry's own
                ' subtree. With no such row the loop ends without inserting anything.
                For X1 = CInt(txtcell.Text) + 1 To DGVForm3.Rows.Count - 1

                    ' Example: with the selected row 4 at level 1, rows 5 and 6 at level 2 and row
                    ' 7 at level 1, the new sibling is inserted at index 7 with level 1.
                    If CInt(DGVForm3.Rows(X1).Cells(1).Value) <= xuntereEbene1 Then
                        ' hier einsetzen 
                        DGVForm3.Rows.Insert(X1, 1)
                        DGVForm3.CurrentCell = DGVForm3(0, X1)

                        DGVForm3.CurrentCell.Selected = True

                        DGVForm3.CurrentRow.Cells(0).Value = txtneuerregister.Text
                        DGVForm3.CurrentRow.Cells(1).Value = xuntereEbene1
                        DGVForm3.CurrentRow.Cells(2).Value = CInt(txtmaxnummer.Text) + 1
                        Exit For
                    End If

                Next

            End If
            ' The order matters. The file is rebuilt from the grid first, which leaves the text in
            ' xListe for the database write. The log row is then written while txtneuerregister
            ' still holds the entry text.
            Call DateiAufbauenMenueStandard()
            Call DatenschreibenStandardMenue()
            Call Logfile()
            txtneuerregister.BackColor = xFelderFarbeDefaultColor
            txtneuerregister.ReadOnly = True

            txtmodus.Text = "Z"
            txtneuerregister.Text = Nothing
            TextBox1.Text = Nothing

            cmdspeichern.Enabled = False
            cmdschließen.Enabled = False
            cmdändern.Enabled = True
            OK.Enabled = True
            Cancel.Enabled = True

            cbebene.Visible = False
            Label53.Visible = False
            ' The form closes after every confirmed save, so the tree is not rebuilt here.
            Me.Close()
        End If

    End Sub

    Private Sub cmdspeichern_Click_ORG(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdspeichern.Click
    End Sub

    ''' <summary>
    ''' Prepares the create function 2. It shows the edit controls, hides OK and Cancel, and shows
    ''' the child checkbox disabled until cmdändern enables it. The remembered node is reselected,
    ''' so a later insert works from it.
    ''' </summary>
    Private Sub btnnreg_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnnreg.Click
        Text = "Register - anlegen"
        Label1.Text = "Register anlegen (Stammdaten):"
        ToolTip1.SetToolTip(cmdspeichern, "Register speichern ")
        ToolTip1.SetToolTip(cmdändern, "Register eintragen ")

        txtfunktion.Text = "2"
        cmdschließen.Visible = True
        cmdspeichern.Visible = True
        cmdändern.Visible = True
        Label1.Visible = True
        txtneuerregister.Visible = True
        cmdspeichern.Enabled = False
        cmdschließen.Enabled = False
        cmdändern.Enabled = True
        btnnreg.Visible = False
        btnloereg.Visible = False
        Label50.Visible = False
        txtid.Visible = False
        OK.Visible = False
        Cancel.Visible = False
        Label53.Visible = True
        cbebene.Visible = True
        cbebene.Enabled = False
        Call MenueWiederSelektieren()

    End Sub
    ''' <summary>
    ''' Prepares the delete function 3 with the same control layout as btnnreg, but without the
    ''' child checkbox and without reselecting a node.
    ''' </summary>
    Private Sub btnloereg_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnloereg.Click
        Text = "Register - löschen"
        Label1.Text = "Register löschen (Stammdaten):"
        ToolTip1.SetToolTip(cmdspeichern, "Register löschen ")
        ToolTip1.SetToolTip(cmdändern, "Register löschen aktivieren ")
        txtfunktion.Text = "3"

        txtneuerregister.Text = Nothing

        TextBox1.Text = Nothing
        cmdschließen.Visible = True
        cmdspeichern.Visible = True
        cmdändern.Visible = True
        Label1.Visible = True
        txtneuerregister.Visible = True
        cmdspeichern.Enabled = False
        cmdschließen.Enabled = False
        cmdändern.Enabled = True
        btnnreg.Visible = False
        btnloereg.Visible = False
        Label50.Visible = False
        txtid.Visible = False
        OK.Visible = False
        Cancel.Visible = False
    End Sub
    ''' <summary>
    ''' Lets the user pick a folder and keeps its path without the drive part. The dialog starts at
    ''' the stored txtpfad root plus the current entry if that folder exists, otherwise at C:\ plus
    ''' the entry. After OK, D:\Archiv\Belege becomes Archiv\Belege\ in the field, and D:\ is saved
    ''' as the new txtpfad.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim xpfad As String
        Dim PfadBarb As String
        Dim MyDialog As New FolderBrowserDialog
        ' Dialogfeld oeffnen, damit der Benutzer den Ordner auswaehlen kann.
        MyDialog.Description = "Bitte wählen ..."
        MyDialog.ShowNewFolderButton = True
        MyDialog.RootFolder = System.Environment.SpecialFolder.Desktop
        ' The later assignment wins, so the dialog shows no new-folder button.
        MyDialog.ShowNewFolderButton = False
        xpfad = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "txtpfad", Nothing))

        PfadBarb = xpfad
        xpfad = PfadBarb + txtneuerregister.Text

        If My.Computer.FileSystem.DirectoryExists(xpfad) Then
        Else
            xpfad = "C:\" + txtneuerregister.Text

        End If

        If xpfad = Nothing Then
            MyDialog.SelectedPath = My.Computer.FileSystem.SpecialDirectories.Desktop
        Else
            ' Setzt den Standard Pfad
            MyDialog.SelectedPath = xpfad
        End If

        ' Zeigt das Dialogfeld an.
        If MyDialog.ShowDialog() = DialogResult.OK Then
            ' Nimmt den Verzeichnis Pfad aus "Mydialog" und setzt es in die Textbox.
            txtneuerregister.Text = MyDialog.SelectedPath
            Dim xsplitten() As String
            xsplitten = txtneuerregister.Text.Split(CType("\", Char))
            Dim xlen As Integer
            xlen = xsplitten.Length - 1
            txtneuerregister.Text = Nothing
            For xix As Integer = 1 To xlen
                txtneuerregister.Text += xsplitten(xix) + "\"
            Next
            Dim key As Microsoft.Win32.RegistryKey
            key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\MyFreeArchiv\User", True)
            key.SetValue("txtpfad", xsplitten(0) + "\")

        End If

    End Sub


    ''' <summary>
    ''' Reloads the menu from the file on disk without first reading the database copy. It resets
    ''' the hidden state boxes as Load does, rebuilds and splits the tree and selects the first
    ''' node, then refills the grid and the index paths. txtmaxnummer is reset so that ImportMenue
    ''' recomputes the largest key.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ylennodes.Text = "0"
        txtmodus.Text = "Z"
        txtfunktion.Text = "1"
        txtmaxnummer.Text = "0"
        txtstruktur.Text = "0_"

        txtcell.Text = "0"
        txtcell1.Text = "0"
        txttreffer.Text = "0"
        txttreffer1.Text = "0"

        _DataFile = System.IO.Path.GetFullPath(xdbpathpruef + "\StandardMenue.txt")
        Call TreeNode1Aufbau()
        xTreeView1Tag("xx", TreeView1.Nodes).ToString()

        TreeView1.SelectedNode = TreeView1.Nodes(0)
        TreeView1.SelectedNode.Expand()
        TreeView1.Focus()

        Dim xtreestring() As String
        txtid.Text = Nothing
        xtreestring = TreeView1.SelectedNode.FullPath.ToString.Split(CType("\", Char))

        For xix As Integer = 1 To xtreestring.Length - 1
            txtid.Text += xtreestring(xix) + "\"
        Next
        Call ImportMenue()
        Call VerschachtelungMenue()

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Shows the number of lines that txtstdmenue holds.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        MsgBox(txtstdmenue.Lines.Length.ToString)
    End Sub
End Class
