' Keeps a folder plan, the standard menu, stored as comma-separated text in tblstandardmenue. It
' lists the records in DGVForm1 and lets the user view and edit one record as a tree in TreeView1.
' Loading reads spalte3 into txtstdmenue, writes it to the per-user file StandardMenueTMP.txt,
' builds the tree from that file with TreeNode1Aufbau and then splits each node's text into Text,
' Tag and Name with xTreeView1Tag. Every tree edit runs the same chain: clear xtreename, serialize
' the tree with xTreeView1Tag1 into xruefind, then DateiAufbauenMenueClientNeu rewrites the temp
' file and puts the lines, extended by index-path columns, into txtstdmenueneu. Saving in edit
' mode with a non-empty txtstdmenueneu archives the shown record, writes StandardMenue.txt and
' inserts the edited text as the new current record. txtModus holds the mode: Z for viewing, B for
' editing, N for new.
Imports System.IO
Imports System.Text
Public Class frmstandardMenue
    Dim xBerechtigung As String
    ''' <summary>
    ''' Window title parts. Berechtigung fills them only when xSprache is D; otherwise they stay
    ''' Nothing and the title is built from empty parts.
    ''' </summary>
    Dim xMaskenName, xanzeigen, xlöschen, xändern, xneu As String
    ''' <summary>
    ''' Set to J when Berechtigung or FelderSchreiben refuses. frmstandardMenue_Load checks it,
    ''' resets it to N and closes the form.
    ''' </summary>
    Dim xfehler As String = "N"
    ''' <summary>
    ''' SQL statement assembled piece by piece before it is handed to cmd.
    ''' </summary>
    Dim xCmdCommandText As String
    ''' <summary>
    ''' Per-user working copy of the menu text. TreeNode1Aufbau reads the tree from here, and every
    ''' tree edit rewrites it.
    ''' </summary>
    Dim _DataFileTMP As String = Path.GetFullPath(userDir & "\MyFreeArchiv\StandardMenueTMP.txt")
    ''' <summary>
    ''' Path of StandardMenue.txt below xdbpathpruef. It is set by the Schreiben methods, and the
    ''' Append methods rely on one of them having run first.
    ''' </summary>
    Dim _DataFile As String
    ''' <summary>
    ''' xListe is the text the file helpers write. xtreename collects the serialized tree inside
    ''' xTreeView1Tag1 and must be cleared before each serialization, since it is only ever appended
    ''' to.
    ''' </summary>
    Dim xListe, xtreename As String
    ''' <summary>
    ''' Two-click gate for btn_insert_Click: at 0 the next click only opens the name box, at 1 it
    ''' adds the node. Moving, deleting and saving set it back to 0.
    ''' </summary>
    Dim xfirstdatensatz As Integer = 0

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' SQL literal; for example, it's
    ''' becomes it''s.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Sets xnewidlog to the next log id, MAX(id) + 1. An empty tbllog returns DBNull, whose text
    ''' is empty, so the id becomes 1. When the query fails, the previous xnewidlog is kept and
    ''' still incremented.
    ''' </summary>
    Public Sub letzteIDermittelnLogbuch()
        Try
            conlidlog.Open()
            cmdlidlog.CommandText = "SELECT MAX(id) FROM tbllog "
            ' The scalar is read twice: once to test for an empty result and once for the value.
            If Len(cmdlidlog.ExecuteScalar().ToString()) > 0 Then
                Dim xnewidlog2 As Integer
                xnewidlog2 = cmdlidlog.ExecuteScalar()
                xnewidlog = xnewidlog2
            Else
                xnewidlog = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conlidlog.Close()
        End Try
        xnewidlog = xnewidlog + 1
    End Sub
    ''' <summary>
    ''' Same scheme as letzteIDermittelnLogbuch, but for tblstandardmenue and xnewid. It uses conlid
    ''' and cmdlid rather than con, and Einfügen calls it while con is open.
    ''' </summary>
    Public Sub letzteIDermitteln()
        Try
            conlid.Open()
            cmdlid.CommandText = "SELECT MAX(id) FROM tblstandardmenue "
            If Len(cmdlid.ExecuteScalar().ToString()) = 0 Then
                xnewid = 0
            Else
                Dim xnewid2 As Integer
                xnewid2 = cmdlid.ExecuteScalar()
                xnewid = xnewid2
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conlid.Close()
        End Try
        xnewid = xnewid + 1
    End Sub
    Public Sub Berechtigung()
        ' Fixed five-letter rights value. RechteSetzen reads it by position: J in position 1
        ' enables cmdzeigen, and J in position 2 enables cmdändern.
        txtmrechte.Text = "JJJJN"


        ' An empty rights string reports the missing rights and sets xfehler, which makes the Load
        ' handler close the form.
        If txtmrechte.Text = "" Then
            MsgBox("Sie haben keine Benutzerrechte", MsgBoxStyle.Information, "Information")
            xfehler = "J"
        End If

        If xSprache = "D" Then
            xMaskenName = "Aktenplan"
            xanzeigen = " - anzeigen"
            xändern = " - ändern"
            xlöschen = " - löschen"
            xneu = " - neu"
        End If
    End Sub

    ''' <summary>
    ''' Checks that a login row exists for this user and computer, unless xAnmeldungOK is already J.
    ''' With no row, End after the message stops the whole application, not just this form.
    ''' </summary>
    Public Sub Anmeldungok()

        If xAnmeldungOK = "J" Then
            Exit Sub
        End If

        Try
            con.Open()
            Dim zaehler As Integer
            ' The key is xpwid and mycomputer joined by two dashes.
            cmd.CommandText = "select count(*) from tblanmeldung where serialnr = '" & xpwid & "--" & mycomputer & "'"
            zaehler = cmd.ExecuteScalar()
            If zaehler = 0 Then
                MsgBox("Keine aktive Anmeldung vorhanden. " & xProduktName & " mit " & xMaskenName & " wird geschlossen.", MsgBoxStyle.Information, "Information")
                End
            End If
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the grid according to the ablage filter. Aktuell shows rows with ablage nein,
    ''' Gesperrt shows rows with ja, and any other text shows all rows. Only id and spalte2 are
    ''' fetched; Datenlesen reads the rest by id.
    ''' </summary>
    Public Sub Datenbanksehen()
        Try
            con.Open()
            ds.Clear()
            xCmdCommandText = "select id,spalte2 from tblstandardmenue "
            If ablage.Text = "Aktuell" Then
                xCmdCommandText &= "where ablage = 'nein'"
            End If
            If ablage.Text = "Gesperrt" Then
                xCmdCommandText &= "where ablage = 'ja'"
            End If
            cmd.CommandText = xCmdCommandText
            da.SelectCommand = cmd
            da.Fill(ds, "tblstdmenue")
            DGVForm1.DataSource = ds
            DGVForm1.DataMember = "tblstdmenue"

        Catch
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, "Fehler")
        Finally
            con.Close()
        End Try
        ' Formatting and the row count run even after a failed load. The Load handler uses
        ' txtdatensätze1 to decide whether a first row can be selected.
        DGVFormat()
        txtdatensätze1.Text = DGVForm1.Rows.Count()
    End Sub
    ''' <summary>
    ''' Sets the headers of the two fetched columns. The empty catch covers a grid with fewer
    ''' columns, such as after a failed load.
    ''' </summary>
    Public Sub DGVFormat()

        Try
            DGVForm1.Columns(0).HeaderText = "ID"

            DGVForm1.Columns(1).HeaderText = "Suchwort"

        Catch ex As Exception
        End Try
        DGVForm1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
    End Sub
    ''' <summary>
    ''' Replaces the shared StandardMenue.txt with xListe as UTF-16. Callers first pass an empty
    ''' xListe and then append the real text, so after the pair the file holds exactly that text.
    ''' </summary>
    Public Sub DateiSchreibenMenueStandard()
        _DataFile = Path.GetFullPath(xdbpathpruef & "\StandardMenue.txt")
        If File.Exists(_DataFile) = True Then
            File.Delete(_DataFile)
        End If
        Try
            File.WriteAllText(_DataFile, xListe, Encoding.Unicode)
        Catch
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
        End Try
    End Sub
    Public Sub DateiAppendMenueStandard()
        Try
            File.AppendAllText(_DataFile, xListe, Encoding.Unicode)
        Catch
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
        End Try
    End Sub
    ''' <summary>
    ''' Writes the edited text txtstdmenueneu to StandardMenue.txt; used when saving.
    ''' </summary>
    Public Sub DateiAufbauenMenueStandard()
        xListe = Nothing
        DateiSchreibenMenueStandard()
        xListe = txtstdmenueneu.Text
        DateiAppendMenueStandard()
    End Sub
    ''' <summary>
    ''' Writes the loaded text txtstdmenue to StandardMenue.txt; used after a record is made the
    ''' current standard.
    ''' </summary>
    Public Sub DateiAufbauenMenueStandardKopie()
        xListe = Nothing
        DateiSchreibenMenueStandard()
        xListe = txtstdmenue.Text
        DateiAppendMenueStandard()
    End Sub
    Public Sub DateiSchreibenMenueStandardOLD()
        _DataFile = Path.GetFullPath(xdbpathpruef & "\StandardMenue.txt")
        If File.Exists(_DataFile) = True Then
            File.Delete(_DataFile)
        End If
        Try
            File.WriteAllText(_DataFile, xListe, Encoding.Unicode)
        Catch
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
        End Try
    End Sub
    Public Sub DateiAppendMenueStandardOLD()
        Try
            File.AppendAllText(_DataFile, xListe, Encoding.Unicode)
        Catch
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
        End Try
    End Sub
    ''' <summary>
    ''' Writes the loaded text to StandardMenue.txt through the OLD pair. The Load handler calls it
    ''' right after showing the first record.
    ''' </summary>
    Public Sub DateiAufbauenMenueStandardOLD()
        xListe = Nothing
        DateiSchreibenMenueStandardOLD()
        xListe = txtstdmenue.Text
        DateiAppendMenueStandardOLD()
    End Sub

    ''' <summary>
    ''' Empties the per-user temp file by deleting it and writing xListe, which callers set to
    ''' Nothing first.
    ''' </summary>
    Public Sub DateiSchreibenMenueClient()
        If File.Exists(_DataFileTMP) = True Then
            File.Delete(_DataFileTMP)
        End If
        Try
            File.WriteAllText(_DataFileTMP, xListe, Encoding.Unicode)
        Catch
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
        End Try
    End Sub
    Public Sub DateiAppendMenueClient()
        Try
            File.AppendAllText(_DataFileTMP, xListe, Encoding.Unicode)
        Catch
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
        End Try
    End Sub
    ''' <summary>
    ''' Puts the loaded text into the temp file for TreeNode1Aufbau. txtstdmenueneu receives
    ''' whatever xruefind holds at that moment; the view handlers clear it again afterwards, so
    ''' edits begin from the stored text.
    ''' </summary>
    Public Sub DateiAufbauenMenueClient()
        xListe = Nothing
        DateiSchreibenMenueClient()
        xListe = txtstdmenue.Text
        txtstdmenueneu.Text = xruefind
        DateiAppendMenueClient()
    End Sub
    ''' <summary>
    ''' Writes a freshly serialized tree, so xruefind must hold the lines from xTreeView1Tag1. The
    ''' temp file gets the plain name,depth,key lines. txtstdmenueneu gets the same lines with
    ''' index-path columns from TreeAufbauMitMenueBerechnung, and that is the text a save stores.
    ''' </summary>
    Public Sub DateiAufbauenMenueClientNeu()
        xListe = Nothing
        DateiSchreibenMenueClient()
        xListe = xruefind

        txtstdmenueneu.Text = xruefind
        TreeAufbauMitMenueBerechnung()
        DateiAppendMenueClient()
    End Sub
    ''' <summary>
    ''' Writes txtstdmenueneu unchanged to the temp file; btnrename_Click has already replaced the
    ''' name in that text.
    ''' </summary>
    Public Sub DateiAufbauenMenueClientNeuRename()
        xListe = Nothing
        DateiSchreibenMenueClient()
        xListe = txtstdmenueneu.Text

        DateiAppendMenueClient()
    End Sub

    ''' <summary>
    ''' Appends to each line of txtstdmenueneu the position of its node: a literal 0 for the top
    ''' node, then one child index per level down to its own depth. Counter idN counts the lines
    ''' seen at depth N since the last line at depth N-1, starting from -1. Example: A,0,1 / B,1,2 /
    ''' C,2,3 / D,1,4 yield B,1,2,0,0, / C,2,3,0,0,0, / D,1,4,0,1, and Button4_Click follows D's
    ''' columns as Nodes(0).Nodes(1).
    ''' </summary>
    Public Sub TreeAufbauMitMenueBerechnung()
        Dim _data() As String = txtstdmenueneu.Text.Split(vbCr)
        Dim xanz As Integer = _data.Length - 1
        Dim _value() As String
        Dim id1, id2, id3, id4, id5, id6, id7, id8 As Integer
        Dim i As Integer
        Dim xstring As String
        Dim xmenuezahl As String
        id1 = -1
        id2 = -1
        id3 = -1
        id4 = -1
        id5 = -1
        id6 = -1
        id7 = -1
        id8 = -1
        For i = 0 To xanz
            xstring = _data(i)
            ' Splitting on vbCr leaves the vbLf at the start of the next line, so both are
            ' stripped before the fields are read.
            xstring = xstring.Replace(vbCr, "").Replace(vbLf, "")
            _value = Split(xstring, ",")
            Try

                ' A line at depth N moves the counter for that depth on to the next sibling index.
                If _value(1) = "1" Then id1 = id1 + 1
                If _value(1) = "2" Then id2 = id2 + 1
                If _value(1) = "3" Then id3 = id3 + 1
                If _value(1) = "4" Then id4 = id4 + 1
                If _value(1) = "5" Then id5 = id5 + 1
                If _value(1) = "6" Then id6 = id6 + 1
                If _value(1) = "7" Then id7 = id7 + 1
                If _value(1) = "8" Then id8 = id8 + 1
                ' Resets the counter one level deeper, so the first child of a new parent gets
                ' index 0.
                If _value(1) = "1" Then id2 = -1
                If _value(1) = "2" Then id3 = -1
                If _value(1) = "3" Then id4 = -1
                If _value(1) = "4" Then id5 = -1
                If _value(1) = "5" Then id6 = -1
                If _value(1) = "6" Then id7 = -1
                If _value(1) = "7" Then id8 = -1
                ' Depths 0 and 1 both end with id1; from depth 2 on, one index per level is
                ' appended. A line with a depth above 8 matches no branch and gets no output line.
                If _value(1) = "0" Or _value(1) = "1" Then
                    xmenuezahl = xmenuezahl & xstring & ",0," & id1 & "," & vbCrLf
                Else
                    If _value(1) = "2" Then
                        xmenuezahl = xmenuezahl & xstring & ",0," & id1 & "," & id2 & "," & vbCrLf
                    End If
                    If _value(1) = "3" Then
                        xmenuezahl = xmenuezahl & xstring & ",0," & id1 & "," & id2 & "," & id3 & "," & vbCrLf
                    End If
                    If _value(1) = "4" Then
                        xmenuezahl = xmenuezahl & xstring & ",0," & id1 & "," & id2 & "," & id3 & "," & id4 & "," & vbCrLf
                    End If
                    If _value(1) = "5" Then
                        xmenuezahl = xmenuezahl & xstring & ",0," & id1 & "," & id2 & "," & id3 & "," & id4 & "," & id5 & "," & vbCrLf
                    End If
                    If _value(1) = "6" Then
                        xmenuezahl = xmenuezahl & xstring & ",0," & id1 & "," & id2 & "," & id3 & "," & id4 & "," & id5 & "," & id6 & "," & vbCrLf
                    End If
                    If _value(1) = "7" Then
                        xmenuezahl = xmenuezahl & xstring & ",0," & id1 & "," & id2 & "," & id3 & "," & id4 & "," & id5 & "," & id6 & "," & id7 & "," & vbCrLf
                    End If
                    If _value(1) = "8" Then
                        xmenuezahl = xmenuezahl & xstring & ",0," & id1 & "," & id2 & "," & id3 & "," & id4 & "," & id5 & "," & id6 & "," & id7 & "," & id8 & "," & vbCrLf
                    End If

                End If
            Catch
                ' Lines with fewer than two fields, such as an empty trailing line, are skipped.
                Exit Try
            End Try

            ' Assigned on each pass. The loop works on _data taken at the start, so this does not
            ' change the lines still to be read.
            txtstdmenueneu.Text = xmenuezahl
        Next i
    End Sub

    ''' <summary>
    ''' Turns the raw node texts from TreeNode1Aufbau, name#key#depth, into Text = name, Tag = key
    ''' and Name = depth, and raises txtmaxnummer to the largest key seen. It expects the # form, so
    ''' a second run over converted nodes throws. On a match it builds in xruefind the index path
    ''' from the node to the top, for example 2_0_ for Nodes(0).Nodes(2). Callers pass xx, and a
    ''' node named xx in any case ends the walk early, leaving later nodes unconverted.
    ''' </summary>
    Private Function xTreeView1Tag(ByVal Text As String, ByVal Nodes As TreeNodeCollection) As Boolean
        Dim _data As String
        For Each myNode As TreeNode In Nodes
            _data = myNode.Text
            Dim _value() As String = _data.Split("#")
            myNode.Text = _value(0)
            myNode.Tag = _value(1)
            myNode.Name = _value(2)
            ' Compared as numbers, so key 100 beats key 99.
            If CInt(txtmaxnummer.Text) < CInt(myNode.Tag) Then
                txtmaxnummer.Text = myNode.Tag
            End If
            If myNode.Text.ToUpper = Text.ToUpper Then
                xruefind = myNode.Index & "_"
                Return True
            ElseIf xTreeView1Tag(Text, myNode.Nodes) = True Then
                xruefind = xruefind & myNode.Index & "_"
                Return True
            End If
        Next myNode
        Return False
    End Function
    ''' <summary>
    ''' Second conversion pass for nodes added by Button12_Click or btn_insert_Click, whose text is
    ''' name,depth,key; it sets Text = name, Name = depth and Tag = key. Converted nodes contain no
    ''' comma, so the index fails and the catch leaves them with their unchanged name as Text.
    ''' </summary>
    Private Function xTreeView1_1Tag(ByVal Text As String, ByVal Nodes As TreeNodeCollection) As Boolean
        Dim _data As String
        For Each myNode As TreeNode In Nodes
            _data = myNode.Text

            Dim _value() As String = _data.Split(",")
            Try
                myNode.Text = _value(0)
                myNode.Tag = _value(2)
                myNode.Name = _value(1)
            Catch ex As Exception

            End Try
            If myNode.Text.ToUpper = Text.ToUpper Then
                Return True
            ElseIf xTreeView1_1Tag(Text, myNode.Nodes) = True Then

                Return True
            End If
        Next myNode
        Return False
    End Function
    ''' <summary>
    ''' Same conversion as xTreeView1Tag for one level, without key tracking. Children are handed to
    ''' xTreeView1Tag, which does update txtmaxnummer and xruefind.
    ''' </summary>
    Private Function xTreeView1Tag_999(ByVal Text As String, ByVal Nodes As TreeNodeCollection) As Boolean
        Dim _data As String
        For Each myNode As TreeNode In Nodes
            _data = myNode.Text

            Dim _value() As String = _data.Split("#")
            myNode.Text = _value(0)
            myNode.Tag = _value(1)
            myNode.Name = _value(2)
            If myNode.Text.ToUpper = Text.ToUpper Then
                Return True
            ElseIf xTreeView1Tag(Text, myNode.Nodes) = True Then

                Return True
            End If
        Next myNode
        Return False
    End Function
    ''' <summary>
    ''' Serializes the tree in pre-order into xtreename. Converted nodes give name,depth,key from
    ''' Text, Name and Tag. Nodes added since the last conversion have no Tag, so their Text,
    ''' already in that form, is written as it is. Each level that finds no match overwrites
    ''' xruefind with the whole xtreename, so after the top call returns False xruefind holds every
    ''' line. A node named xx shows a message and stops the walk.
    ''' </summary>
    Private Function xTreeView1Tag1(ByVal Text As String, ByVal Nodes As TreeNodeCollection) As Boolean
        For Each myNode As TreeNode In Nodes
            If myNode.Tag = Nothing Then
                xtreename = xtreename & myNode.Text & vbNewLine
            Else
                xtreename += (myNode.Text & "," & myNode.Name & "," & myNode.Tag & ControlChars.Cr & ControlChars.Lf)
            End If

            If myNode.Text.ToUpper = Text.ToUpper Then
                xruefind = myNode.Text & "," & myNode.Name & "," & myNode.Tag
                MsgBox("1 :  " & xruefind)
                Return True
            ElseIf xTreeView1Tag1(Text, myNode.Nodes) = True Then
                xruefind += (myNode.Text & "," & myNode.Name & "," & myNode.Tag)
                MsgBox("2 :  " & xruefind)
                Return True

            End If

        Next myNode
        xruefind = xtreename
        Return False
    End Function
    ''' <summary>
    ''' Resets BackColor to white on every node it passes, children before their parent, which
    ''' clears the LightBlue marks left by Button4_Click. A node whose text equals Text stops the
    ''' walk and keeps its color.
    ''' </summary>
    Private Function xTreeView1Tag1Farbe(ByVal Text As String, ByVal Nodes As TreeNodeCollection) As Boolean

        For Each myNode As TreeNode In Nodes
            If myNode.Text.ToUpper = Text.ToUpper Then


                Return True
            ElseIf xTreeView1Tag1Farbe(Text, myNode.Nodes) = True Then
                myNode.BackColor = Color.White
                Return True
            End If
            myNode.BackColor = Color.White
        Next myNode
        Return False

    End Function
    ''' <summary>
    ''' Rebuilds TreeView1 from the temp file. Lines must be in pre-order, each with a depth at most
    ''' one more than the line before; NodeCollectionList(d) is the collection a depth-d line goes
    ''' into. Example: A,0,1 goes into TreeView1.Nodes and pushes A.Nodes; B,1,2 goes into A.Nodes;
    ''' D,1,4 first cuts the list back to two entries, then also lands in A.Nodes. Node text is
    ''' name#key#depth, which xTreeView1Tag splits afterwards.
    ''' </summary>
    Public Sub TreeNode1Aufbau()
        TreeView1.Nodes.Clear()
        Try


            Dim NodeCollectionList As New List(Of TreeNodeCollection)

            ' Add root node collection.
            NodeCollectionList.Add(TreeView1.Nodes)

            ' Read from a sorted file with a depth key.
            Using reader As New StreamReader(_DataFileTMP, True)
                Do
                    Dim line As String = reader.ReadLine
                    If line Is Nothing Then Exit Do

                    Dim words As String() = line.Split(",")

                    ' Get depth.
                    Dim currentDepth As Integer = Integer.Parse(words(1))

                    ' Remove collections deeper than current depth.
                    Dim removeCount As Integer = NodeCollectionList.Count - (currentDepth + 1)
                    ' If a depth jumps more than one level deeper, removeCount turns negative or
                    ' the index below falls out of range. The catch then stops the build and
                    ' reports it.
                    NodeCollectionList.RemoveRange(currentDepth + 1, removeCount)

                    ' Add the current collection.
                    Dim current As TreeNode = NodeCollectionList(currentDepth).Add(words(0) & "#" & words(2) & "#" & words(1))
                    ' The new node's child collection becomes the target for lines one level
                    ' deeper.
                    NodeCollectionList.Add(current.Nodes)

                Loop
            End Using
        Catch ex As Exception
            MsgBox(ex.Message & "............ Z")
            MsgBox("Standard-Menü kann nicht aufgebaut werden!", MsgBoxStyle.Information, xProduktName)
        End Try
    End Sub
    Public Sub ImportMenue()

    End Sub
    ''' <summary>
    ''' Loads the record of the grid's current row into the form fields, writes its menu text to the
    ''' temp file and rebuilds the tree from it.
    ''' </summary>
    Public Sub Datenlesen()
        If DGVForm1.CurrentRow Is Nothing Then Exit Sub
        Dim xid As String = DGVForm1.CurrentRow.Cells(0).Value.ToString
        txtid.Text = xid
        If txtid.Text = Nothing Then
            Exit Sub
        End If
        con.Open()

        cmd.CommandText = "select * from tblstandardmenue where ID = " & txtid.Text
        reader = cmd.ExecuteReader()
        Try
            While reader.Read()
                ' A DBNull column leaves its field as it was, so a field keeps its old text unless
                ' the mask was cleared first.
                If IsDBNull(reader.Item("id")) = False Then txtid.Text = RTrim(reader.Item("id"))
                If IsDBNull(reader.Item("spalte2")) = False Then txtsuch.Text = RTrim(reader.Item("spalte2"))
                If IsDBNull(reader.Item("spalte3")) = False Then txtstdmenue.Text = RTrim(reader.Item("spalte3"))
                If IsDBNull(reader.Item("ablage")) = False Then txtablage.Text = RTrim(reader.Item("ablage"))
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
        lblInfo.Text = txtid.Text & " - " & txtsuch.Text
        ' Number of lines in the loaded menu text.
        txtanzzeilen.Text = txtstdmenue.Lines.Length.ToString
        DateiAufbauenMenueClient()
        ' The tree stays hidden while it is rebuilt and its node texts are converted.
        TreeView1.Visible = False
        TreeNode1Aufbau()
        ' Must follow TreeNode1Aufbau: it turns name#key#depth into Text, Tag and Name and updates
        ' txtmaxnummer.
        xTreeView1Tag("xx", TreeView1.Nodes).ToString()
        TreeView1.Visible = True
        Try
            ' An empty tree has no Nodes(0); the empty catch then leaves nothing selected.
            TreeView1.SelectedNode = TreeView1.Nodes(0)
            TreeView1.SelectedNode.Expand()
            TreeView1.Focus()
        Catch ex As Exception
        End Try
        Dim Datenfont As New Font("Courier New", 11, FontStyle.Regular)
        TreeView1.Font = Datenfont
        TreeView1.ItemHeight = 20
        TreeView1.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Writes one tbllog row for the current action, storing the window title as function and
    ''' lblInfo (record id and search text) as barbid. letzteIDermittelnLogbuch runs first to set
    ''' xnewidlog.
    ''' </summary>
    Public Sub Logfile()
        Dim xBarbId As String = lblInfo.Text
        Dim zzz As Integer
        letzteIDermittelnLogbuch()
        Try
            con.Open()
            cmd.CommandText = "insert into tbllog(id,benutzerid, benutzer, datum, funktion, barbid)" & "values (" & xnewidlog & ", '" & xpwid & "', '" & SqlText(xbenutzer) & "', '" & Date.Now() & "', '" & SqlText(Me.Text) & "', '" & SqlText(xBarbId) & "')"
            zzz = cmd.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Disables all actions, then enables them from the rights string and the user. Position 1 J
    ''' enables cmdzeigen, position 2 J enables cmdändern, and xpwid 1 enables cmdkopieren. The tree
    ''' edit buttons stay off until cmdändern_Click. For any other user, xAktenplan N switches the
    ''' editing commands off again.
    ''' </summary>
    Public Sub RechteSetzen()

        cmdzeigen.Enabled = False
        cmdändern.Enabled = False
        cmdneu.Enabled = False
        cmdlöschen.Enabled = False
        cmdspeichern.Enabled = False
        cmdkopieren.Enabled = False

        If txtmrechte.Text Like "J????" Then
            cmdzeigen.Enabled = True
        End If

        If txtmrechte.Text Like "?J???" Then
            cmdändern.Enabled = True
        End If
        If txtmrechte.Text Like "??J??" Then
        End If
        If txtmrechte.Text Like "???J?" Then
        End If
        btn_deleted.Enabled = False
        btn_down.Enabled = False
        btn_insert.Enabled = False
        btn_up.Enabled = False
        cmdkopieren2.Enabled = False
        btn_rename.Enabled = False
        btn_dokumentenart.Enabled = False
        btn_dokumentenart.Visible = True
        If xpwid = "1" Then
            cmdkopieren.Enabled = True
        End If
        ' Release 2 hides the document type button.
        If xRelease = "2" Then
            btn_dokumentenart.Visible = False
        End If
        If xpwid = 1 Then
        Else
            If xAktenplan = "N" Then
                cmdändern.Enabled = False
                cmdneu.Enabled = False
                cmdlöschen.Enabled = False
                cmdspeichern.Enabled = False
                cmdkopieren.Enabled = False

            End If
        End If

    End Sub

    ''' <summary>
    ''' Gives the input controls of four containers the configured default color, and sets fonts and
    ''' colors on the grid and status bar. Only the direct children of each container are visited.
    ''' </summary>
    Public Sub FelderFarbeDefault()

        For Each ctl As Control In SplitContainer2.Panel1.Controls
            If TypeOf ctl Is TextBox Then ctl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctl Is RichTextBox Then ctl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctl Is CheckBox Then ctl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctl Is ComboBox Then ctl.BackColor = xFelderFarbeDefaultColor
        Next

        For Each ctl As Control In SplitContainer7.Panel2.Controls
            If TypeOf ctl Is TextBox Then ctl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctl Is RichTextBox Then ctl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctl Is CheckBox Then ctl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctl Is ComboBox Then ctl.BackColor = xFelderFarbeDefaultColor
        Next

        For Each ctl As Control In TabPage1.Controls
            If TypeOf ctl Is TextBox Then ctl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctl Is RichTextBox Then ctl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctl Is CheckBox Then ctl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctl Is ComboBox Then ctl.BackColor = xFelderFarbeDefaultColor
        Next
        For Each ctl As Control In TabPage2.Controls
            If TypeOf ctl Is TextBox Then ctl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctl Is RichTextBox Then ctl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctl Is CheckBox Then ctl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctl Is ComboBox Then ctl.BackColor = xFelderFarbeDefaultColor
        Next
        DGVForm1.DefaultCellStyle.Font = xTextFont
        DGVForm1.ColumnHeadersDefaultCellStyle.Font = xTextFont
        TabControl1.Font = xTextFont
        StatusStrip1.BackColor = xStatusStrip1BackColor
        ToolStripStatusLabel1.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel2.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel3.ForeColor = xToolStripStatusLabelForeColor
    End Sub
    ''' <summary>
    ''' Puts the form into read mode. It sets the viewing title and fonts, makes the TabPage2 and
    ''' SplitContainer7 text fields read-only, disables their checkboxes and combo boxes, and locks
    ''' the grid against edits.
    ''' </summary>
    Public Sub FelderLesen()

        Me.Text = xMaskenName & xanzeigen

        For Each ctl As TextBox In SplitContainer2.Panel1.Controls.OfType(Of TextBox)()
            ctl.Font = xTextFont
            ctl.ForeColor = xTextForeColor
        Next
        For Each ctl As Label In SplitContainer2.Panel1.Controls.OfType(Of Label)()
            ctl.Font = xTextFont
        Next
        For Each ctl As ComboBox In SplitContainer2.Panel1.Controls.OfType(Of ComboBox)()
            ctl.Font = xTextFont
        Next
        For Each ctl As ComboBox In SplitContainer3.Panel1.Controls.OfType(Of ComboBox)()
            ctl.Font = xTextFont
        Next
        For Each ctl As Button In SplitContainer3.Panel1.Controls.OfType(Of Button)()
            ctl.Font = xTextFont
        Next
        For Each ctl As TextBox In TabPage2.Controls.OfType(Of TextBox)()
            ctl.ReadOnly = True
            ctl.Font = xTextFont
            ctl.ForeColor = xTextForeColor
        Next
        For Each ctl As RichTextBox In TabPage2.Controls.OfType(Of RichTextBox)()
            ctl.Font = xTextFont
            ctl.ForeColor = xTextForeColor
            ctl.ReadOnly = True
        Next
        For Each ctl As Label In TabPage2.Controls.OfType(Of Label)()
            ctl.Font = xTextFont
        Next
        For Each ctl As CheckBox In TabPage2.Controls.OfType(Of CheckBox)()
            ctl.Enabled = False
        Next
        For Each ctl As ComboBox In TabPage2.Controls.OfType(Of ComboBox)()
            ctl.Enabled = False
        Next
        For Each ctl As TextBox In Me.SplitContainer7.Panel2.Controls.OfType(Of TextBox)()
            ctl.ReadOnly = True
            ctl.Font = xTextFont
            ctl.ForeColor = xTextForeColor
        Next
        For Each ctl As Label In Me.SplitContainer7.Panel2.Controls.OfType(Of Label)()
            ctl.Font = xTextFont
        Next
        Button4.Enabled = True
        With DGVForm1
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .ReadOnly = True
        End With
        FelderFarbeDefault()
    End Sub

    ''' <summary>
    ''' Marks the editable fields with the edit color. The id, mode and tree name/key fields then
    ''' get the default color again, since they stay read-only.
    ''' </summary>
    Public Sub FelderFarbeBearbeiten()

        For Each ctl As Control In TabPage2.Controls
            If TypeOf ctl Is TextBox Then ctl.BackColor = xFelderFarbeBearbeiten
            If TypeOf ctl Is RichTextBox Then ctl.BackColor = xFelderFarbeBearbeiten
        Next
        For Each ctl As Control In Me.SplitContainer7.Panel2.Controls
            If TypeOf ctl Is TextBox Then ctl.BackColor = xFelderFarbeBearbeiten
            If TypeOf ctl Is RichTextBox Then ctl.BackColor = xFelderFarbeBearbeiten
        Next
        Select Case txtModus.Text
            Case "B"
            Case "N"
        End Select
        txtModus.BackColor = xFelderFarbeDefaultColor
        txtid.BackColor = xFelderFarbeDefaultColor
        txttreeviewname.BackColor = xFelderFarbeDefaultColor
        txttreekey.BackColor = xFelderFarbeDefaultColor
    End Sub
    ''' <summary>
    ''' Switches to edit mode. Without a loaded id, except in mode N, it stops with a message and
    ''' sets xfehler to J. Otherwise it unlocks TabPage2, sets the title by mode, leaves only saving
    ''' enabled and keeps id and tree name/key read-only.
    ''' </summary>
    Public Sub FelderSchreiben()

        If txtid.Text = "" And txtModus.Text <> "N" Then
            MsgBox("Bitte zuerst Datensatz auswählen", MsgBoxStyle.Information, "Information")
            xfehler = "J"
            Exit Sub
        End If
        For Each ctl As TextBox In TabPage2.Controls.OfType(Of TextBox)()
            ctl.ReadOnly = False
        Next
        For Each ctl As RichTextBox In TabPage2.Controls.OfType(Of RichTextBox)()
            ctl.ReadOnly = False
        Next
        For Each ctl As CheckBox In TabPage2.Controls.OfType(Of CheckBox)()
            ctl.Enabled = True
        Next
        For Each ctl As ComboBox In TabPage2.Controls.OfType(Of ComboBox)()
            ctl.Enabled = True
        Next
        Select Case txtModus.Text
            Case "B" : Me.Text = xMaskenName & xändern
            Case "N" : Me.Text = xMaskenName & xneu
        End Select
        txtid.ReadOnly = True
        Select Case txtModus.Text
            Case "B"
            Case "N"
        End Select
        cmdändern.Enabled = False 'Bearbeitungsknopf
        cmdspeichern.Enabled = True 'Speichern
        cmdneu.Enabled = False 'Neu
        cmdlöschen.Enabled = False 'Löschen
        cmdkopieren.Enabled = False 'Kopieren
        Button4.Enabled = False
        txttreeviewname.ReadOnly = True
        txttreekey.ReadOnly = True
        ' txtstdmenueneu becomes editable, and its text is what PflichtfelderPrüfen stores.
        txtstdmenueneu.ReadOnly = False
        FelderFarbeBearbeiten()

    End Sub

    Public Sub ToolTip1Text()
        ToolTip1.SetToolTip(cmdspeichern, "Speichern (F1)")
        ToolTip1.SetToolTip(cmdschließen, "Fenster schließen (F10)")
        ToolTip1.SetToolTip(cmdneu, "Neu (F4)")
        ToolTip1.SetToolTip(cmdkopieren, "Standardmenue setzen (F5)")
        ToolTip1.SetToolTip(cmdzeigen, "Zeigen (F2)")
        ToolTip1.SetToolTip(cmdändern, "Bearbeiten (F3)")
        ToolTip1.SetToolTip(cmdlöschen, "Löschen")
        ToolTip1.SetToolTip(btnrueckwaerts, "Datensatz zurück (F8)")
        ToolTip1.SetToolTip(btnvorwaerts, "Datensatz vorwärts (F9)")
    End Sub
    ''' <summary>
    ''' Clears the TabPage2 fields, the tree and the three menu text fields. With txtstdmenueneu
    ''' empty, the next save stores nothing.
    ''' </summary>
    Public Sub Maskeleeren()
        lblInfo.Text = ""
        For Each ctl As Control In TabPage2.Controls
            If TypeOf ctl Is TextBox Then ctl.Text = ""
            If TypeOf ctl Is ComboBox Then ctl.Text = ""
        Next
        TreeView1.Nodes.Clear()
        txtneuerregister.Text = Nothing
        txtstdmenue.Text = Nothing
        txtstdmenueneu.Text = Nothing
    End Sub
    Public Sub Funktionen()   'Hier Steuerelemente der Form sperren
        btnrueckwaerts.Visible = False
        btnvorwaerts.Visible = False
        Select Case txtModus.Text

            Case "Z"
                cmdspeichern.Enabled = False

            Case Else

        End Select
    End Sub
    Public Sub Labeltext()
        ToolStripStatusLabel1.Text = "Angemeldet : " & xbenutzer & "     |"
        ToolStripStatusLabel2.Text = xToolStripStatusLabel2Text & xversion & "    |     " & Date.Today
        ToolStripStatusLabel3.Text = xToolStripStatusLabel3Text
    End Sub
    ''' <summary>
    ''' Moves the selected node above its previous sibling. TreeNode.Remove detaches the node from
    ''' its actual parent, so nested nodes move too. A first child has no PrevNode and stays where
    ''' it is.
    ''' </summary>
    Private Sub NodeMoveUp()
        Dim OTreeView As TreeView = TreeView1
        Dim objSelectedNode As TreeNode = OTreeView.SelectedNode
        If Not objSelectedNode Is Nothing Then
            Dim objPreviousNode As TreeNode = objSelectedNode.PrevNode
            If Not objPreviousNode Is Nothing Then
                objSelectedNode.Remove()
                If Not objPreviousNode.Parent Is Nothing Then
                    objPreviousNode.Parent.Nodes.Insert(objPreviousNode.Index, objSelectedNode)
                Else
                    OTreeView.Nodes.Insert(objPreviousNode.Index, objSelectedNode)
                End If
                OTreeView.SelectedNode = objSelectedNode
                OTreeView.Focus()
            Else
                OTreeView.Focus()
            End If
        End If
        OTreeView = Nothing
    End Sub
    ''' <summary>
    ''' Moves the selected node one place down by taking its next sibling out and inserting that
    ''' sibling at the selected node's index, just before it. Example: siblings A, B, C with B
    ''' selected: C is removed and inserted at index 1, giving A, C, B. A last child has no NextNode
    ''' and stays where it is.
    ''' </summary>
    Private Sub NodeMoveDown()
        Dim OTreeView As TreeView = TreeView1
        Dim objSelectedNode As TreeNode = OTreeView.SelectedNode
        If Not objSelectedNode Is Nothing Then
            Dim objPreviousNode As TreeNode = objSelectedNode.NextNode
            If Not objPreviousNode Is Nothing Then
                objPreviousNode.Remove()
                If Not objSelectedNode.Parent Is Nothing Then
                    objSelectedNode.Parent.Nodes.Insert(objSelectedNode.Index, objPreviousNode)
                Else
                    OTreeView.Nodes.Insert(objSelectedNode.Index, objPreviousNode)
                End If
                ' The selection taken from the mouse position is replaced on the next line by the
                ' moved node.
                TreeView1.SelectedNode = TreeView1.GetNodeAt(TreeView1.PointToClient(Control.MousePosition))
                OTreeView.SelectedNode = objSelectedNode
                OTreeView.Focus()
            Else
                OTreeView.Focus()
            End If
        End If

        OTreeView = Nothing
    End Sub
    ''' <summary>
    ''' Adds SubNodeText as a child of every node whose text equals NodeText; the children of a
    ''' matching node are not searched further.
    ''' </summary>
    Private Sub AddNode(ByVal NodeText As String, _
    ByVal SubNodeText As String, _
    ByVal Nodes As TreeNodeCollection)

        For Each myNode As TreeNode In Nodes

            If myNode.Text = NodeText Then
                myNode.Nodes.Add(SubNodeText)
            Else
                AddNode(NodeText, SubNodeText, myNode.Nodes)
            End If

        Next myNode

    End Sub
    ''' <summary>
    ''' Finds the first node whose upper-cased text matches Text as an upper-cased Like pattern. It
    ''' leaves in xruefind the node's index path up to the top, for example 2_0_ for
    ''' Nodes(0).Nodes(2). A level without a match sets xruefind to Nothing before returning False.
    ''' </summary>
    Private Function FindNode(ByVal Text As String, _
    ByVal Nodes As TreeNodeCollection) As Boolean

        For Each myNode As TreeNode In Nodes

            If myNode.Text.ToUpper Like Text.ToUpper Then
                xruefind = myNode.Index & "_"
                Return True

            ElseIf FindNode(Text, myNode.Nodes) = True Then

                xruefind = xruefind & myNode.Index & "_"
                Return True

            End If

        Next myNode

        xruefind = Nothing
        Return False

    End Function

    ''' <summary>
    ''' Inserts txtstdmenueneu as a new current record (ablage nein) with id MAX(id) + 1, shows the
    ''' new id in txtid and reloads the grid.
    ''' </summary>
    Public Sub Einfügen()
        Dim zzz As Integer
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Try
            con.Open()
            xCmdCommandText = "insert into tblstandardmenue "

            xCmdCommandText &= "(spalte2,spalte3,gesperrt,"
            xCmdCommandText &= "id,"
            xCmdCommandText &= "ablage,erfass,erfassname,aender )"
            ' spalte2, the column listed in the grid, receives the insert time.
            xCmdCommandText &= " values ('" & Date.Now() & "', '"
            xCmdCommandText &= SqlText(txtstdmenueneu.Text) & "', '"
            xCmdCommandText &= "nein', '"
            ' Called in the middle of the build so xnewid is ready for the next fragment; the id
            ' goes into the statement quoted as text.
            letzteIDermitteln()
            xCmdCommandText &= xnewid & "', '"
            txtid.Text = xnewid
            xCmdCommandText &= "nein', '" & Date.Now() & "', '" & SqlText(xbenutzer) & "', '" & Date.Now() & "')"
            cmd.CommandText = xCmdCommandText
            zzz = cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
        End Try
        con.Close()

        lblInfo.Text = RTrim(txtid.Text) & " - " & RTrim(txtsuch.Text)
        Datenbanksehen()
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Archives the record in txtid by setting ablage to ja with time and user. PflichtfelderPrüfen
    ''' calls it before inserting the edited copy, so the edited plan replaces the old one as the
    ''' current record.
    ''' </summary>
    Public Sub Bearbeiten()
        Dim zzz As Integer
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Try
            con.Open()

            xCmdCommandText = "update tblstandardmenue set ablage = 'ja', "
            xCmdCommandText &= "ablagedatum = '" & Date.Now() & "', "
            xCmdCommandText &= "ablagename = '" & SqlText(xbenutzer) & "' "
            xCmdCommandText &= "where id = " & txtid.Text
            cmd.CommandText = xCmdCommandText
            zzz = cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Moves the grid selection one row down in column 1. The current row's cell is selected first;
    ''' the move happens only while the next index is below the row count, so with 5 rows and index
    ''' 4 the selection stays.
    ''' </summary>
    Public Sub Vorwaerts()
        Dim xanzzeilen As Integer = DGVForm1.Rows.Count
        Dim CurRowIndex As Integer
        CurRowIndex = DGVForm1.CurrentRow.Index
        DGVForm1.CurrentCell.Selected = False
        DGVForm1.CurrentCell = DGVForm1(1, CurRowIndex)
        DGVForm1.CurrentCell.Selected = True
        CurRowIndex = CurRowIndex + 1
        If CurRowIndex <= xanzzeilen - 1 Then
            DGVForm1.CurrentCell.Selected = False
            DGVForm1.CurrentCell = DGVForm1(1, CurRowIndex)
            DGVForm1.CurrentCell.Selected = True
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Same for one row up; at index 0 the selection stays.
    ''' </summary>
    Public Sub Rueckwaerts()
        Dim xanzzeilen As Integer = DGVForm1.Rows.Count
        Dim CurRowIndex As Integer
        CurRowIndex = DGVForm1.CurrentRow.Index
        DGVForm1.CurrentCell.Selected = False
        DGVForm1.CurrentCell = DGVForm1(1, CurRowIndex)
        DGVForm1.CurrentCell.Selected = True
        CurRowIndex = CurRowIndex - 1
        If CurRowIndex >= 0 Then
            DGVForm1.CurrentCell.Selected = False
            DGVForm1.CurrentCell = DGVForm1(1, CurRowIndex)
            DGVForm1.CurrentCell.Selected = True
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Save handler. In mode B, a non-empty txtstdmenueneu archives the shown record, writes the
    ''' edited text to StandardMenue.txt and inserts it as the new current record; an empty one
    ''' stores nothing. In every mode it then logs, clears the mask, returns to read mode Z and
    ''' reloads the grid.
    ''' </summary>
    Public Sub PflichtfelderPrüfen()
        Select Case txtModus.Text
            Case "B"
                If txtstdmenueneu.Text = Nothing Then
                Else
                    Bearbeiten()
                    DateiAufbauenMenueStandard()
                    Einfügen()
                End If
            Case "N"
        End Select
        Logfile()
        Maskeleeren()
        FelderLesen()
        Datenbanksehen()
        FelderFarbeDefault()
        Berechtigung()
        RechteSetzen()
        txtModus.Text = "Z"
        xfirstdatensatz = 0
    End Sub
    ''' <summary>
    ''' Creates a document type row in tbldokumentenart for the chosen folder key, with spalte1 =
    ''' folder name and spalte4 = K, unless an active K row with that id already exists. If the
    ''' count fails, xanzsatz stays 0 and the insert is still attempted.
    ''' </summary>
    Public Sub DokumentenartBearbeiten()
        Dim xanzsatz As Integer
        Try
            con.Open()
            cmd.CommandText = "select count(*) from tbldokumentenart where id = '" & SqlText(xxtreekey) & "' and ablage = 'nein' and spalte4 = 'K'"
            xanzsatz = cmd.ExecuteScalar()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
        If xanzsatz > 0 Then
            Exit Sub
        End If
        con.Open()
        Dim zzz As Integer
        Try
            xCmdCommandText = "insert into tbldokumentenart "
            xCmdCommandText &= "(id,spalte1,spalte4,"
            xCmdCommandText &= "ablage,erfass,erfassname )"
            xCmdCommandText &= "values ('" & SqlText(xxtreekey) & "', '"
            xCmdCommandText &= SqlText(xxtreekeyname) & "', '"
            xCmdCommandText &= "K', '"
            xCmdCommandText &= "nein', '" & Date.Now() & "', '" & SqlText(xbenutzer) & "')"
            cmd.CommandText = xCmdCommandText
            zzz = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("1")
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Asks before closing only in edit mode B or new mode N; answering No cancels the close.
    ''' </summary>
    Private Sub frmstandardMenue_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If txtModus.Text = "N" Or txtModus.Text = "B" Then
            Dim antwort As DialogResult
            antwort = MessageBox.Show(xMaskenName & " Maske schließen?", xProduktName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If antwort = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            Else

            End If
        Else
        End If
    End Sub
    ''' <summary>
    ''' Startup. A failed rights check closes the form before any data is loaded. Otherwise it
    ''' checks the login, sets view mode Z and the Aktuell filter, styles the form and, with rights
    ''' present, loads the grid and shows its first row, which also writes StandardMenue.txt from
    ''' that row.
    ''' </summary>
    Private Sub frmstandardMenue_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ProviderStandardFB()
        Me.Visible = False
        Maskeleeren()
        Berechtigung()
        If xfehler = "J" Then
            xfehler = "N"
            Me.Visible = False
            Me.Close()
            Exit Sub
        End If
        ' May end the whole application when no login row exists.
        Anmeldungok()
        RechteSetzen()
        Me.Text = xMaskenName & xanzeigen
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        txtdatensätze1.Text = "0"
        txtmaxnummer.Text = "0"
        ' Aktuell shows only records with ablage nein.
        ablage.Text = "Aktuell"
        txtModus.Text = "Z"
        Funktionen()
        FelderLesen()
        Labeltext()
        FelderFarbeDefault()
        RechteSetzen()

        lblInfo.Text = Nothing
        Me.BackColor = xTabPageColor
        TabPage1.BackColor = xTabPageColor
        TabPage2.BackColor = xTabPageColor
        With DGVForm1
            .EnableHeadersVisualStyles = False
            .ColumnHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
            .RowHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
            .RowsDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        End With
        For Each ctl As TabPage In TabControl1.Controls.OfType(Of TabPage)()
            ctl.AutoScroll = True
        Next


        If txtmrechte.Text <> "" Then
            Datenbanksehen()
            ' The first cell can be made current only when there is at least one row; Datenlesen
            ' returns early when no row is current.
            If CInt(txtdatensätze1.Text) > 0 Then
                DGVForm1.CurrentCell.Selected = False
                DGVForm1.CurrentCell = DGVForm1(0, 0)
                DGVForm1.CurrentCell.Selected = True
            End If
            Datenlesen()
            DateiAufbauenMenueStandardOLD()
            ' Edits start from the stored text, as after a click in the list.
            txtstdmenueneu.Text = Nothing
        End If
        btn_dokumentenart.Enabled = True
        Me.Visible = True
        Try
            TabControl1.SelectTab(0)
        Catch ex As Exception
        End Try

        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' A row click shows that record in view mode Z, after clearing the mask so no values from the
    ''' previous record remain.
    ''' </summary>
    Private Sub DGVForm1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVForm1.CellClick
        If DGVForm1.Rows.Count = 0 Then Exit Sub

        Me.Text = xMaskenName & xanzeigen
        If txtmrechte.Text <> "" Then
            RechteSetzen()
            Maskeleeren()
            txtModus.Text = "Z"
            txtid.Text = DGVForm1.CurrentRow.Cells(0).Value.ToString
            Datenlesen()
            DGVFormat()
            FelderLesen()
            FelderFarbeDefault()
            txtneuerregister.Visible = False
            Button1.Visible = False
            ' Edits begin from the stored text, so saving without a tree change stores nothing.
            txtstdmenueneu.Text = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Reloads the current record, logs the view and switches to the second tab with tree editing
    ''' off and the name box hidden.
    ''' </summary>
    Private Sub cmdzeigen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdzeigen.Click
        FelderLesen()
        FelderFarbeDefault()
        Maskeleeren()
        Datenlesen()

        Berechtigung()
        RechteSetzen()
        txtModus.Text = "Z"

        Logfile()
        TabControl1.SelectTab(1)
        btn_deleted.Enabled = False
        btn_down.Enabled = False
        btn_insert.Enabled = False
        btn_up.Enabled = False
        cmdkopieren2.Enabled = False
        btn_rename.Enabled = False
        btn_dokumentenart.Enabled = True

        lblordner.Visible = False
        txtneuerregister.Visible = False
        Button1.Visible = False
        txtneuerregister.Text = Nothing
        txtstdmenueneu.Text = Nothing
    End Sub
    ''' <summary>
    ''' Archived records (ablage ja) cannot be edited. Otherwise mode B unlocks the fields and the
    ''' tree edit buttons, and the document type button stays off during the edit.
    ''' </summary>
    Private Sub cmdändern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdändern.Click
        If txtablage.Text = "ja" Then
            MsgBox("Der Datensatz " & txtid.Text & " ist nicht mehr aktiv und kann nicht geändert werden", MsgBoxStyle.Information, xProduktName)
        Else
            txtModus.Text = "B"
            FelderSchreiben()
            btn_deleted.Enabled = True
            btn_down.Enabled = True
            btn_insert.Enabled = True
            btn_up.Enabled = True
            cmdkopieren2.Enabled = True
            btn_rename.Enabled = True
            btn_dokumentenart.Enabled = False


        End If
    End Sub
    Private Sub cmdSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdspeichern.Click
        PflichtfelderPrüfen()
    End Sub
    Private Sub cmdkopieren2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdkopieren2.Click
        My.Computer.Clipboard.SetText(txttreeviewname.Text)
    End Sub
    Private Sub cmdschließen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdschließen.Click
        Me.Close()

    End Sub

    Private Sub btnrueckwaerts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrueckwaerts.Click
        If DGVForm1.Rows.Count = 0 Then Exit Sub
    End Sub

    Private Sub btnvorwaerts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnvorwaerts.Click
        If DGVForm1.Rows.Count = 0 Then Exit Sub

    End Sub
    ''' <summary>
    ''' Reapplies the Aktuell/Gesperrt filter.
    ''' </summary>
    Private Sub ablage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ablage.SelectedIndexChanged
        ds.Clear()

        Datenbanksehen()
    End Sub

    ''' <summary>
    ''' Button9, Button10 and Button13 move a node down, move it up or delete it without a key
    ''' check. They then store the tree by the common chain: clear xtreename, serialize with
    ''' xTreeView1Tag1, write with DateiAufbauenMenueClientNeu.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        NodeMoveDown()
        ' xtreename must be empty, since xTreeView1Tag1 only appends to it.
        xtreename = Nothing
        xTreeView1Tag1("xx", TreeView1.Nodes).ToString()
        DateiAufbauenMenueClientNeu()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        NodeMoveUp()
        xtreename = Nothing
        xTreeView1Tag1("xx", TreeView1.Nodes).ToString()
        DateiAufbauenMenueClientNeu()
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        If MessageBox.Show("Speichern ?", xProduktName, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then Exit Sub
        ' Removes the selected node together with its children.
        TreeView1.Nodes.Remove(TreeView1.SelectedNode)

        xtreename = Nothing
        xTreeView1Tag1("xx", TreeView1.Nodes).ToString()
        DateiAufbauenMenueClientNeu()
    End Sub

    ''' <summary>
    ''' Image 1 marks an open folder and image 0 a closed one.
    ''' </summary>
    Private Sub TreeView1_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterExpand
        e.Node.SelectedImageIndex = 1
        e.Node.ImageIndex = 1
    End Sub

    Private Sub TreeView1_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterCollapse
        e.Node.SelectedImageIndex = 0
        e.Node.ImageIndex = 0
    End Sub

    ''' <summary>
    ''' Shows the selected node: its full path, its depth in that path, its name as the last part of
    ''' FullPath, its key from Tag and its depth from Name. Example: the path Plan\Akten\Verträge
    ''' gives xsplittcount 2 and the name Verträge.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Try
            Dim fullpath = TreeView1.SelectedNode.FullPath.ToString()
            xtreenamealles.Text = fullpath
            Dim ausgabe() As String = Split(fullpath, "\")
            Dim xextsplittcount As Integer
            xextsplittcount = ausgabe.Length - 1
            xsplittcount.Text = xextsplittcount
            txttreeviewname.Text = ausgabe(xextsplittcount)
        Catch ex As Exception
        End Try
        txttreekey.Text = TreeView1.SelectedNode.Tag
        txtebene.Text = TreeView1.SelectedNode.Name
    End Sub

    ''' <summary>
    ''' Adds a child under the selected node, named from txtneuerregister, with depth txtebene + 1
    ''' and key txtmaxnummer + 1, then stores the tree and converts the new node. Example: parent
    ''' depth 2 and highest key 57 give the node text Neu,3,58, and txtmaxnummer becomes 58.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Dim xstring As Integer
        Dim Neu As TreeNode
        xstring = Len(txtneuerregister.Text)

        ' \ is the TreeView path separator. AfterSelect takes the name as the last part of
        ' FullPath, so a name containing \ would come back cut.
        ' , and # separate the fields of a line in the menu file and a node's name from its key.
        If txtneuerregister.Text Like "*[\,#]*" Then
            MsgBox("Keine Trennzeichen erlaubt \ , # !", MsgBoxStyle.Information, xProduktName)
            Exit Sub
        Else
            If MessageBox.Show("Speichern ?", xProduktName, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then Exit Sub

            Neu = New TreeNode(CStr(txtneuerregister.Text & "," & CInt(txtebene.Text) + 1 & "," & CInt(txtmaxnummer.Text) + 1))

            TreeView1.SelectedNode.Nodes.Add(Neu)
            ' A text plus a number adds numerically in VB here, so 57 becomes 58.
            txtmaxnummer.Text += +1
            xtreename = Nothing
            xTreeView1Tag1("xx", TreeView1.Nodes).ToString()
            DateiAufbauenMenueClientNeu()
            ' Turns the new node's name,depth,key text into Text, Name and Tag, after it has been
            ' written to the file in that form.
            xTreeView1_1Tag("xx", TreeView1.Nodes).ToString()
        End If

    End Sub

    ''' <summary>
    ''' Users other than xpwid 1 may only move folders with a key above 50: key 37 is refused, key
    ''' 51 moves.
    ''' </summary>
    Private Sub btn_down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_down.Click
        If xpwid = 1 Then
        Else
            If CInt(txttreekey.Text) > 50 Then
            Else
                MessageBox.Show("Dieser Ordner darf nicht geändert werden!", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If
        ' Hides the name box and resets the two-click gate of btn_insert_Click.
        xfirstdatensatz = 0
        lblordner.Visible = False

        txtneuerregister.Visible = False
        Button1.Visible = False
        txtneuerregister.Text = Nothing
        NodeMoveDown()


        xtreename = Nothing
        xTreeView1Tag1("xx", TreeView1.Nodes).ToString()
        DateiAufbauenMenueClientNeu()

    End Sub

    ''' <summary>
    ''' Same key rule as btn_down_Click, for moving up.
    ''' </summary>
    Private Sub btn_up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_up.Click
        If xpwid = 1 Then
        Else
            If CInt(txttreekey.Text) > 50 Then
            Else
                MessageBox.Show("Dieser Ordner darf nicht geändert werden!", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If
        xfirstdatensatz = 0
        lblordner.Visible = False
        txtneuerregister.Visible = False
        Button1.Visible = False
        txtneuerregister.Text = Nothing

        NodeMoveUp()

        xtreename = Nothing
        xTreeView1Tag1("xx", TreeView1.Nodes).ToString()
        DateiAufbauenMenueClientNeu()

    End Sub

    ''' <summary>
    ''' Deletes the selected folder and its children after the key check and a confirmation; keys up
    ''' to 50 can be deleted only by xpwid 1. It then stores the tree and clears the key and depth
    ''' fields, so they no longer show the deleted node.
    ''' </summary>
    Private Sub btn_deleted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_deleted.Click
        If txttreekey.Text = Nothing Then : MessageBox.Show("Bitte zuerst Ordner auswählen!", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub : End If
        If xpwid = 1 Then
        Else
            If CInt(txttreekey.Text) > 50 Then
            Else
                MessageBox.Show("Dieser Ordner darf nicht gelöscht werden!", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If
        lblordner.Visible = False
        txtneuerregister.Visible = False
        Button1.Visible = False
        txtneuerregister.Text = Nothing
        xfirstdatensatz = 0
        If MessageBox.Show("Speichern ?", xProduktName, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then Exit Sub

        TreeView1.SelectedNode.Remove()

        xtreename = Nothing
        xTreeView1Tag1("xx", TreeView1.Nodes).ToString()
        DateiAufbauenMenueClientNeu()
        txttreekey.Text = Nothing
        txtebene.Text = Nothing

    End Sub

    ''' <summary>
    ''' Works in two clicks. The first, with xfirstdatensatz 0, only shows the name box and folder
    ''' picker and returns; the second adds the named child as Button12_Click does. For software
    ''' type A, users other than xpwid 1 cannot add once the highest key is above 50.
    ''' </summary>
    Private Sub btn_insert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_insert.Click
        If xSoftwareArt = "A" Then
            If xpwid = 1 Then
            Else
                If CInt(txtmaxnummer.Text) > 50 Then
                    MessageBox.Show("Es können in der Version maximal 10 neue Menüeintrage erstellt werden.", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If
        End If
        lblordner.Visible = True
        txtneuerregister.Visible = True
        txtneuerregister.ReadOnly = False
        Button1.Visible = True

        txtneuerregister.Focus()

        Dim xstring As Integer
        xstring = Len(txtneuerregister.Text)
        Dim Neu As TreeNode
        ' The separator check runs before the gate, so it applies on the first click as well.
        If txtneuerregister.Text Like "*[\,#]*" Then
            MsgBox("Keine Trennzeichen erlaubt \ , # !", MsgBoxStyle.Information, xProduktName)
            Exit Sub
        Else

            If xfirstdatensatz = 0 Then
                xfirstdatensatz = 1
                Exit Sub
            End If
            If txtneuerregister.Text = Nothing Then
                MsgBox("Bitte Namen eintragen!", MsgBoxStyle.Information, xProduktName)
                txtneuerregister.Focus()
                Exit Sub
            End If
            If MessageBox.Show("Speichern ?", xProduktName, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then Exit Sub
            Neu = New TreeNode(CStr(txtneuerregister.Text & "," & CInt(txtebene.Text) + 1 & "," & CInt(txtmaxnummer.Text) + 1))
            Dim arg As String
            arg = txtneuerregister.Text & "," & CInt(txtebene.Text) + 1
            Dim ausgabe0() As String
            If txtstdmenueneu.Text = Nothing Then
                ausgabe0 = txtstdmenue.Text.Split(vbCr)
            Else
                ausgabe0 = txtstdmenueneu.Text.Split(vbCr)
            End If
            Dim cCountzzz0 As Integer
            cCountzzz0 = ausgabe0.Length - 1
            Dim j As Integer
            Dim i As Integer
            Dim xstring2 As String
            i = Len(arg)
            For j = 0 To cCountzzz0
                Try
                    xstring2 = ausgabe0(j)
                    xstring2 = xstring2.Replace(vbCr, "").Replace(vbLf, "")
                    xstring2 = xstring2.Substring(0, i)

                Catch ex As Exception
                End Try

            Next j
            ' Then the usual chain: add the node, serialize the tree, write it and convert the new
            ' node.
            TreeView1.SelectedNode.Nodes.Add(Neu)
            txtmaxnummer.Text += +1
            xtreename = Nothing
            xTreeView1Tag1("xx", TreeView1.Nodes).ToString()
            DateiAufbauenMenueClientNeu()
            xTreeView1_1Tag("xx", TreeView1.Nodes).ToString()
            ' Clearing the name makes the next click ask for a new one; the gate stays at 1.
            txtneuerregister.Text = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Renames the selected folder in two steps: the first click shows the empty name box and
    ''' returns, and a later click with a name rewrites the menu text. A set txtstdmenueneu first
    ''' becomes the base text in txtstdmenue. Each line is copied, and the line whose third field
    ''' equals the selected key gets the new name as field 0, with its other fields kept. Example:
    ''' key 57 and name Neu turn Alt,2,57,0,1,0, into Neu,2,57,0,1,0,.
    ''' </summary>
    Private Sub btnrename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_rename.Click
        If xpwid = 1 Then
        Else
            ' Same key rule as btn_down_Click.
            If CInt(txttreekey.Text) > 50 Then
            Else
                MessageBox.Show("Dieser Ordner darf nicht geändert werden!", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        lblordner.Visible = True
        txtneuerregister.Visible = True
        txtneuerregister.ReadOnly = False
        Button1.Visible = False

        ' The tree buttons stay off between the two clicks and are enabled again at the end.
        btn_deleted.Enabled = False
        btn_down.Enabled = False
        btn_insert.Enabled = False
        btn_up.Enabled = False
        cmdkopieren2.Enabled = False
        txtneuerregister.Focus()
        Dim xstring As Integer
        xstring = Len(txtneuerregister.Text)
        If txtneuerregister.Text Like "*[\,#]*" Then
            MsgBox("Keine Trennzeichen erlaubt \ , # !", MsgBoxStyle.Information, xProduktName)
            Exit Sub
        End If

        If Len(txtneuerregister.Text) = 0 Then
            Exit Sub
        End If

        If txtstdmenueneu.Text = Nothing Then
        Else
            txtstdmenue.Text = txtstdmenueneu.Text.Trim

        End If

        txtstdmenueneu.Text = Nothing

        Dim ausgabe4() As String
        Dim cCountzzz As Integer

        If txtstdmenueneu.Text = Nothing Then
            ausgabe4 = txtstdmenue.Text.Split(vbCr)
        Else
            ausgabe4 = txtstdmenueneu.Text.Split(vbCr)
        End If

        cCountzzz = ausgabe4.Length - 1
        For m = 0 To cCountzzz
            Dim xstring4 As String
            xstring4 = ausgabe4(m)
            If xstring4 = Nothing Then
                MsgBox(Len(xstring4))
            Else
                xstring4 = xstring4.Replace(vbCr, "").Replace(vbLf, "")
                ' ElementAtOrDefault gives Nothing for a line with fewer than three fields, so
                ' that line is copied unchanged.
                If Split(xstring4, ",").ElementAtOrDefault(2) = txttreekey.Text Then

                    Dim ausgabe3() As String
                    ausgabe3 = Split(xstring4, ",")
                    Dim xcount As Integer
                    xcount = ausgabe3.Count - 1
                    xstring4 = txtneuerregister.Text
                    For x = 1 To xcount
                        xstring4 = xstring4 & "," & ausgabe3(x)
                    Next

                    ' Lines are joined with vbNewLine, keeping one line per folder.
                    If m = 0 Then
                        Me.txtstdmenueneu.Text = xstring4
                    Else
                        txtstdmenueneu.Text &= vbNewLine & xstring4
                    End If
                Else
                    If m = 0 Then
                        Me.txtstdmenueneu.Text = xstring4
                    Else
                        txtstdmenueneu.Text &= vbNewLine & xstring4
                    End If
                End If

            End If
        Next m

        ' The temp file is written from txtstdmenueneu, then the tree is rebuilt and converted as
        ' in Datenlesen.
        DateiAufbauenMenueClientNeuRename()
        TreeView1.Visible = False
        TreeNode1Aufbau()

        xTreeView1Tag("xx", TreeView1.Nodes).ToString()
        TreeView1.Visible = True
        TreeView1.SelectedNode = TreeView1.Nodes(0)
        TreeView1.SelectedNode.Expand()
        TreeView1.Focus()

        txtneuerregister.Text = Nothing
        btn_deleted.Enabled = True
        btn_down.Enabled = True
        btn_insert.Enabled = True
        btn_up.Enabled = True
        cmdkopieren2.Enabled = True
    End Sub

    ''' <summary>
    ''' Lets the user pick a folder on disk and takes its last path segment as the new name, so a
    ''' path ending in \Akten\Verträge gives Verträge. The picker starts at the last chosen folder,
    ''' or at the desktop the first time.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim msgBoxResult As DialogResult
        Dim folderdialog As New FolderBrowserDialog
        folderdialog.Description = "Bitte wählen ..."
        folderdialog.ShowNewFolderButton = True
        folderdialog.RootFolder = Environment.SpecialFolder.Desktop
        If txtselectfolder.Text = Nothing Then
            folderdialog.SelectedPath = My.Computer.FileSystem.SpecialDirectories.Desktop
        Else
            folderdialog.SelectedPath = txtselectfolder.Text
        End If
        msgBoxResult = folderdialog.ShowDialog

        If msgBoxResult = Windows.Forms.DialogResult.OK Then

            txtneuerregister.Text = folderdialog.SelectedPath
            txtselectfolder.Text = folderdialog.SelectedPath
            Dim myArray() As String
            myArray = Split(txtneuerregister.Text, "\")
            Dim afdsna As Integer
            afdsna = myArray.Count() - 1
            txtneuerregister.Text = (myArray(afdsna))
        End If
    End Sub
    ''' <summary>
    ''' Makes the shown record the only current standard. It first archives every record with ablage
    ''' nein, then sets this id back to nein, and writes its loaded text to StandardMenue.txt. The
    ''' two updates run separately, so if the second fails no record is current.
    ''' </summary>
    Private Sub cmdkopieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdkopieren.Click
        If MessageBox.Show("Wollen Sie wirklich diesen Datensatz als Standard setzen?", xProduktName, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim zzz As Integer
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Try
            con.Open()

            xCmdCommandText = "update tblstandardmenue set ablage = 'ja', "
            xCmdCommandText &= "ablagedatum = '" & Date.Now() & "', "
            xCmdCommandText &= "ablagename = '" & SqlText(xbenutzer) & "' "
            xCmdCommandText &= "where ablage = 'nein' "
            cmd.CommandText = xCmdCommandText
            zzz = cmd.ExecuteNonQuery()
            If zzz > 0 Then
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
        Try
            con.Open()

            xCmdCommandText = "update tblstandardmenue set ablage = 'nein', "
            xCmdCommandText &= "ablagedatum = '" & Date.Now() & "', "
            xCmdCommandText &= "ablagename = '" & SqlText(xbenutzer) & "' "
            xCmdCommandText &= "where id = " & txtid.Text
            cmd.CommandText = xCmdCommandText
            zzz = cmd.ExecuteNonQuery()
            If zzz > 0 Then
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
        ablage.Text = "Aktuell"
        DateiAufbauenMenueStandardKopie()
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Searches the plan text for the folder chosen in frmtree1mivinia and selects the matching
    ''' nodes one after another. Highlights left by an earlier search are first reset to white.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click


        ' Clears the LightBlue marks left by an earlier search.
        xTreeView1Tag1Farbe("xx", TreeView1.Nodes).ToString()
        xruefindordner = Nothing
        TreeView1.CollapseAll()
        ' The dialog leaves its choice in xruefindordner; if nothing is chosen, the search ends.
        frmtree1mivinia.ShowDialog()

        Dim ausgabe4() As String
        Dim cCountzzz As Integer
        If xruefindordner = Nothing Then Exit Sub
        Dim xsuchstring As String
        xsuchstring = "*" & xruefindordner & "*"
        ' The edited text is searched when there is one, otherwise the loaded text. The index-path
        ' columns from TreeAufbauMitMenueBerechnung lead to the node.
        If txtstdmenueneu.Text = Nothing Then
            ausgabe4 = txtstdmenue.Text.Split(vbCr)
        Else
            ausgabe4 = txtstdmenueneu.Text.Split(vbCr)
        End If

        cCountzzz = ausgabe4.Length - 1

        Dim isNumericResult As Boolean

        For m = 0 To cCountzzz
            Try
                Dim xstring4 As String
                xstring4 = ausgabe4(m)
                xstring4 = xstring4.Replace(vbCr, "").Replace(vbLf, "")
                isNumericResult = IsNumeric(xruefindordner)
                ' A numeric choice is matched as a whole comma-bounded field: *,12,* matches key
                ' 12 but not 112. Depth and index columns can match as well.
                If isNumericResult = True Then xsuchstring = "*," & xruefindordner & ",*"
                If xstring4.ToUpper Like xsuchstring.ToUpper Then
                    Dim ausgabe3() As String
                    ausgabe3 = Split(xstring4, ",")
                    Dim xcount As Integer
                    ' xcount is the last index field. For D,1,4,0,1, the trailing comma adds an
                    ' empty sixth field, so xcount is 4 and Case 4 selects Nodes(0).Nodes(1).
                    xcount = ausgabe3.Count - 2
                    Try
                        Select Case xcount
                            Case 0
                            Case 1
                            Case 2
                            Case 3
                                TreeView1.SelectedNode = TreeView1.Nodes(CInt(ausgabe3(3)))
                            Case 4
                                TreeView1.SelectedNode = TreeView1.Nodes(CInt(ausgabe3(3))).Nodes(CInt(ausgabe3(4)))
                            Case 5
                                TreeView1.SelectedNode = TreeView1.Nodes(CInt(ausgabe3(3))).Nodes(CInt(ausgabe3(4))).Nodes(CInt(ausgabe3(5)))
                            Case 6
                                TreeView1.SelectedNode = TreeView1.Nodes(CInt(ausgabe3(3))).Nodes(CInt(ausgabe3(4))).Nodes(CInt(ausgabe3(5))).Nodes(CInt(ausgabe3(6)))
                            Case 7
                                TreeView1.SelectedNode = TreeView1.Nodes(CInt(ausgabe3(3))).Nodes(CInt(ausgabe3(4))).Nodes(CInt(ausgabe3(5))).Nodes(CInt(ausgabe3(6))).Nodes(CInt(ausgabe3(7)))
                            Case 8
                                TreeView1.SelectedNode = TreeView1.Nodes(CInt(ausgabe3(3))).Nodes(CInt(ausgabe3(4))).Nodes(CInt(ausgabe3(5))).Nodes(CInt(ausgabe3(6))).Nodes(CInt(ausgabe3(7))).Nodes(CInt(ausgabe3(8)))
                            Case 9
                                TreeView1.SelectedNode = TreeView1.Nodes(CInt(ausgabe3(3))).Nodes(CInt(ausgabe3(4))).Nodes(CInt(ausgabe3(5))).Nodes(CInt(ausgabe3(6))).Nodes(CInt(ausgabe3(7))).Nodes(CInt(ausgabe3(8))).Nodes(CInt(ausgabe3(9)))
                            Case 10
                                TreeView1.SelectedNode = TreeView1.Nodes(CInt(ausgabe3(3))).Nodes(CInt(ausgabe3(4))).Nodes(CInt(ausgabe3(5))).Nodes(CInt(ausgabe3(6))).Nodes(CInt(ausgabe3(7))).Nodes(CInt(ausgabe3(8))).Nodes(CInt(ausgabe3(9))).Nodes(CInt(ausgabe3(10)))
                            Case 11
                                TreeView1.SelectedNode = TreeView1.Nodes(CInt(ausgabe3(3))).Nodes(CInt(ausgabe3(4))).Nodes(CInt(ausgabe3(5))).Nodes(CInt(ausgabe3(6))).Nodes(CInt(ausgabe3(7))).Nodes(CInt(ausgabe3(8))).Nodes(CInt(ausgabe3(9))).Nodes(CInt(ausgabe3(10))).Nodes(CInt(ausgabe3(11)))
                            ' A path deeper than the cases above ends the search with a message.
                            Case Else
                                MsgBox("Zu viele Menüs." & vbNewLine & "Bitte spielen Sie ein neues Update ein. Bitte geben Sie diese Zahl an : " & xcount, MsgBoxStyle.Information, xProduktName)
                                Exit For
                        End Select
                        TreeView1.SelectedNode.Expand()
                        ' The match stays LightBlue until the next search clears it.
                        TreeView1.SelectedNode.BackColor = Drawing.Color.LightBlue
                        TreeView1.Focus()
                        Me.Refresh()
                        ' Each match asks whether to continue; answering No ends the loop.
                        If MessageBox.Show("Weitere Einträge suchen?", xProduktName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit For
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                End If
            Catch ex As Exception
            End Try
        Next m
    End Sub

    ''' <summary>
    ''' Opens the document type form for the selected folder, after making sure the folder has a K
    ''' row in tbldokumentenart. Folders at depth 1 are refused, and a key must be selected.
    ''' </summary>
    Private Sub btn_dokumentenart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_dokumentenart.Click
        ' VB compares txtebene with 1 numerically. True is -1, so the negation gives 1 for depth 1
        ' and 0 otherwise.
        Dim ddd As Boolean = -(txtebene.Text = 1)
        If ddd Then
            MsgBox("Zu dieser Ebene kann keine Dokumentenart angelegt werden!", MsgBoxStyle.Critical, "Information")
            Exit Sub
        Else
        End If
        ' DokumentenartBearbeiten reads the key and name from these shared fields.
        xxtreekey = txttreekey.Text
        xxtreekeyname = txttreeviewname.Text
        If xxtreekey = Nothing Then
            MsgBox("Bitte Menü auswählen!", MsgBoxStyle.Critical, "Information") : txttreekey.Focus() : Exit Sub
        Else


            DokumentenartBearbeiten()
            Using xDokumentenart As New frmdokumentenart
                xDokumentenart.ShowDialog()
            End Using
        End If
    End Sub
End Class
