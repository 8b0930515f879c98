' Handles the events of a form that lists archived documents in the grid DGVForm1 by folder, with
' the folders shown in TreeView1. Selecting a node copies its path and key into txttreeviewname
' and txttreekey and reloads the grid; the folder assignment handler later compares grid rows
' against that key. The dialogs frmordnerstrukturneuTV, frmfilemivinia and frmtree1mivinia pass
' their results back through shared module variables, which are cleared before or after each use.
' Reassigning folders edits the grid first, checks tbldokumente for existing matches, updates the
' rows that are left, writes a log entry for each, then recounts and rebuilds the tree.
Imports System.Data.SqlClient
Imports FirebirdSql.Data.FirebirdClient
Imports MyFreeArchiv.Module1
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Management
Partial Public Class frmmivinia
    Inherits Form

    ''' <summary>
    ''' Moves the selected grid rows to a folder chosen in frmordnerstrukturneuTV. The grid cells
    ''' change first; the database is written only if the user confirms twice, and only for rows
    ''' that do not already have a matching record under the new key.
    ''' </summary>
    Private Sub btnzuordnung_Click(sender As Object, e As EventArgs) Handles btnzuordnung.Click
        TreeView1Selektieren()
        If DGVForm1.Rows.Count = 0 Then
            Exit Sub
        End If
        If DGVForm1.SelectedRows.Count > 0 Then
            Dim zeilen As Object
            ' These module variables are set before the modal dialog opens. The dialog reports the
            ' chosen folder through xordnerstrukturzuordnung and xordnerstrukturzuordnungkey.
            xxordnerstruktur = txttreeviewname.Text
            Me.Cursor = Cursors.WaitCursor
            xtreewoher = "2"
            frmordnerstrukturneuTV.ShowDialog()
            Me.Cursor = Cursors.Default
            ' If no folder was chosen, the handler leaves before any cell or record is touched.
            If xordnerstrukturzuordnung = Nothing Then
                Exit Sub
            End If
            Dim nachfrage As Integer
            nachfrage = MessageBox.Show("Sollen diese Zuordnungen (markiert) geändert werden?", xProduktName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If nachfrage = vbNo Then
                Exit Sub
            End If
            ' Only the grid cells of the selected rows are changed here. The database is not
            ' updated until the update loop further down.
            For Each zeilen In DGVForm1.SelectedRows
                zeilen.Cells("tblordnerstruktur1").Value = xordnerstrukturzuordnung
                zeilen.Cells("tbltreekey").Value = xordnerstrukturzuordnungkey
            Next
            ' Clearing both values means a later dialog that is cancelled is not taken as a
            ' choice, because the Nothing checks after ShowDialog would otherwise see the old
            ' folder.
            xordnerstrukturzuordnung = Nothing
            xordnerstrukturzuordnungkey = Nothing
            nachfrage = MessageBox.Show("Speichern?", xProduktName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If nachfrage = vbNo Then
                ' On No, the grid is reloaded and formatted again and the handler leaves, so the
                ' edited cells are never written to the database.
                DGVForm1Dokumente()
                DGVFormat1()
                Exit Sub
            End If
            Dim zeilef As Integer
            Dim zeilenf As Integer
            ' The duplicate check runs over every row in the grid, not only the selected ones, so
            ' lkz3 is recomputed for all of them.
            zeilef = DGVForm1.Rows.Count - 1
            con.Close()
            con.Open()
            Try
                Dim count As Integer
                For zeilenf = 0 To zeilef
                    ' lkz3 starts as False for each row and becomes True only when the query below
                    ' finds a match. Rows whose key still equals txttreekey keep False.
                    DGVForm1.Rows(zeilenf).Cells("lkz3").Value = False
                    If txttreekey.Text <> DGVForm1.Rows(zeilenf).Cells("tbltreekey").Value Then
                        ' A failure on one row is shown and the loop continues with the next row.
                        ' The outer catch also shows the SQL text.
                        Try
                            ' Counts records with the same spalte1, spalte13, group (txtgruppe)
                            ' and new tree key that have ablage = 'nein'. For example, a row whose
                            ' target key already holds one such record gives count 1, so lkz3
                            ' becomes True and the update loop skips that row.
                            cmd.CommandText = "select count(*) from tbldokumente where spalte1 = @spalte1 and spalte13 = @spalte13 and spalte5 = @spalte5 and spalte24 = @spalte24 and ablage = 'nein'"
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@spalte1", Convert.ToString(DGVForm1.Rows(zeilenf).Cells("txtartid1").Value))
                            cmd.Parameters.AddWithValue("@spalte13", Convert.ToString(DGVForm1.Rows(zeilenf).Cells("tbl1vgldatei").Value))
                            cmd.Parameters.AddWithValue("@spalte5", txtgruppe.Text)
                            cmd.Parameters.AddWithValue("@spalte24", Convert.ToString(DGVForm1.Rows(zeilenf).Cells("tbltreekey").Value))
                            count = cmd.ExecuteScalar
                            If count > 0 Then
                                DGVForm1.Rows(zeilenf).Cells("lkz3").Value = True
                            End If
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                        cmd.Parameters.Clear()
                    End If
                Next
            Catch ex As Exception
                MsgBox(ex.Message)
                MsgBox(cmd.CommandText)
            End Try
            con.Close()
            con.Close()
            ' Only selected rows are written, and only those not flagged by lkz3. The connection
            ' is opened and closed again for each row.
            For Each zeilen In DGVForm1.SelectedRows
                If zeilen.Cells("lkz3").Value = True Then
                Else
                    ' Dokument aktualisieren in der Datenbank
                    con.Open()
                    Dim geaendert As Boolean = False
                    Try
                        ' Sets the folder name, the key, ablage = 'nein' and the change stamp for
                        ' the record whose ID comes from txtbildid1. CStr(Date.Now) formats the
                        ' time by the current culture.
                        xCommandText = "update tbldokumente set spalte16 = @spalte16"
                        xCommandText += ", spalte24 = @spalte24, "
                        xCommandText += "ablage = 'nein', "
                        xCommandText += "aender = @aender, "
                        xCommandText += "aendername = @aendername"
                        xCommandText += " where ID = @id"
                        cmd.CommandText = xCommandText
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@spalte16", Convert.ToString(zeilen.Cells("tblordnerstruktur1").Value))
                        cmd.Parameters.AddWithValue("@spalte24", Convert.ToString(zeilen.Cells("tbltreekey").Value))
                        cmd.Parameters.AddWithValue("@aender", CStr(Date.Now))
                        cmd.Parameters.AddWithValue("@aendername", xbenutzer)
                        cmd.Parameters.AddWithValue("@id", zeilen.Cells("txtbildid1").Value)
                        Dim n As Integer
                        n = cmd.ExecuteNonQuery
                        ' The flag is set whenever ExecuteNonQuery did not throw, whatever count n
                        ' reports.
                        geaendert = True
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        MsgBox(xCommandText)
                    End Try
                    cmd.Parameters.Clear()
                    con.Close()
                    ' The log entry has the form "Geändert DMS__<folder>__<id>__<path>", one per
                    ' row that was not flagged and whose update ran without error.
                    If geaendert Then
                        xPosLoesch = "Geändert DMS__" & zeilen.Cells("tblordnerstruktur1").Value.ToString & "__" & zeilen.Cells("txtbildid1").Value.ToString & "__" & zeilen.Cells("txtbildpfad1").Value.ToString
                        LogfilePos()
                    End If
                End If
            Next
            ' Anzahl aller Dokumente ermitteln
            ' Anzahl der Datensätze die eine OCR durchlaufen soen bzw durchlaufen habe
            DatenbankDokumenteCount()
            DatenbankDokumenteOCRCount()
            ' For groups other than KUNDE and VERKAUF the second count is forced to 0, so the
            ' label reads, for example, "Anz : 12 / 0".
            Select Case txtgruppe.Text
                Case "KUNDE"
                Case "VERKAUF"
                Case Else
                    xDokumenteAnzahl1 = 0
            End Select
            txtdatensätze4.Text = "Anz : " & xDokumenteAnzahl.ToString & " / " & xDokumenteAnzahl1.ToString
            ' Anzahl der Dokumente markieren und die Datensätze die zu bearbeitet sind nach rechts verschieben
            DatenbankDokumenteMarkierenauf0()
            If xDokumenteAnzahl > 0 Then
                ' Anzahl der Dokumente markieren und die Datensätze die zu (neu) verarbeitet sind nach rechts verschieben
                DatenbankDokumenteMarkierenSelektion()
            End If
            If xDokumenteAnzahl1 > 0 Then
            End If
            ' Dokumente selektieren
            DatenbanksehenDokumenteSelektionXPWID()
            DGVForm1Dokumente()
        Else
            ' Reached when the grid has rows but none is selected. Nothing is changed.
            Dim nachfrage As Integer
            nachfrage = MessageBox.Show("Es muss mindestens eine Zeile markiert sein!", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Resetting ylennodes lets TreeView1_AfterExpand work out the splitter width again from
        ' scratch for the rebuilt tree.
        ylennodes.Text = "0"
        ' Dokumente selektieren für TreeView1
        DatenbanksehenDokumenteTreeKey()
        ImportMenue()
        ' Systemmenuepunkte eintragen
        MenueEintragSuchen()
        DateiAufbauenMenueClient()
        ' TreeView1 aufbauen
        TreeNode1Aufbau()
        Dim roknoten As Boolean
        roknoten = xTreeView1Tag("xx", TreeView1.Nodes)
        roknoten.ToString()
        ' Assumes the rebuilt tree has at least one root node. The first root is selected and
        ' expanded.
        TreeView1.SelectedNode = TreeView1.Nodes(0)
        TreeView1.SelectedNode.Expand()
        TreeView1.Focus()

    End Sub

    ''' <summary>
    ''' Runs a general document search. An empty search term means "all" and starts Timer2; a real
    ''' term loads the selection grid directly.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Dokumente Allgemein
        Dim nurbenutzer As String = "N"
        ' Possuchen
        xsearchfile = Nothing
        xnewfilesearch = Nothing
        Button4.Enabled = False
        frmfilemivinia.ShowDialog()
        ' If the dialog gave no term, the search falls back to "%", the SQL wildcard for any text.
        ' nurbenutzer is set to "J" and Button4 is enabled for this case only.
        If xsearchfile = Nothing Then
            xsearchfile = "%"
            nurbenutzer = "J"
            Button4.Enabled = True
        End If
        xnewfilesearch = "%" & xsearchfile & "%"  ' an posuchen.vb exportieren
        xnewfilesearch = xsearchfile  ' an posuchen.vb exportieren

        ' Anzahl der Dokumente ermitteln
        DatenbankDokumenteAllesCount()
        ' Marking runs only when DatenbankDokumenteAllesCount found at least one document.
        If xDokumenteAnzahl2 > 0 Then
            ' Anzahl der Dokumente markieren 
            DatenbankDokumenteMarkierenSelektionAlles()
        End If
        ' Dokumente selektieren
        DatenbanksehenDokumenteSelektionXPWID()

        txtpfad.Visible = False
        btndatei.Visible = False
        btnvorwaerts.Visible = False
        btnrueckwaerts.Visible = False
        ProgressBar1.Visible = False
        ProgressBar2.Visible = False
        ylennodes.Text = "0" ' länge TreeNodes
        txtstatusbar2.Visible = False
        ' An error from SelectTab, for example when there is no second tab, is ignored.
        Try
            TabControl1.SelectTab(1)
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.WaitCursor
        ' Dokumente selektieren für TreeView1
        DatenbanksehenDokumenteTreeKey()
        ImportMenue()
        ' Systemmenuepunkte eintragen
        MenueEintragSuchen()
        DateiAufbauenMenueClient()

        TreeNode1Aufbau()
        Dim roknoten As Boolean
        roknoten = xTreeView1Tag("xx", TreeView1.Nodes)
        roknoten.ToString()
        TreeView1.SelectedNode = TreeView1.Nodes(0)
        TreeView1.SelectedNode.Expand()
        TreeView1.Focus()
        Dim newFont As Font = New Font("Courier New", 11, FontStyle.Regular)
        TreeView1.Font = newFont
        TreeView1.ItemHeight = 20

        TreeView1.BackColor = Color.White

        Labeltext()
        DGVForm1.Visible = False
        Me.Visible = True
        ToolTip1Text()
        TreeView1.ExpandAll()
        ' Setting SplitterDistance to 1 and hiding Panel1 collapses the left pane. The string
        ' values are converted to Integer by Visual Basic.
        SplitContainer7.SplitterDistance = "1"
        SplitContainer7.Panel1.Hide()
        SplitContainer8.Width = "1500"
        ' With the "all" search the grid load is left to Timer2. Otherwise the grid is filled,
        ' formatted and restricted by role here.
        If nurbenutzer = "J" Then
            Timer2.Enabled = True
        Else
            DGVForm1DokumenteSelektion()
            Try
                DGVFormat1()
                ' Berechtigung DGVForm1
                BerechtigungDokumenteRollenDGVForm1()
            Catch ex As Exception

            End Try
        End If

        ' Both search values are cleared again, so the next call starts empty.
        xsearchfile = Nothing
        xnewfilesearch = Nothing
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows the tree pane on tab 1, resets the tree to its first child node and then returns to
    ''' tab 0.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            TabControl1.SelectTab(1)
        Catch ex As Exception
        End Try

        Try
            SplitContainer7.Panel1.Show()
        Catch ex As Exception
        End Try
        TreeView1.Visible = False
        Try
            TreeView1.ExpandAll()
            TreeView1.CollapseAll()
            ' Setting SelectedNode raises AfterSelect, which reloads the grid for that node. If
            ' the first root has no children, the exception is ignored and the selection stays as
            ' it was.
            TreeView1.SelectedNode = TreeView1.Nodes(0).Nodes(0)
        Catch ex As Exception

        End Try

        TreeView1.Visible = True
        Try
            TabControl1.SelectTab(0)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Finds folders by name in the menu text and highlights each match in TreeView1, asking after
    ''' each hit whether to continue.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Dokumentecount markieren aufheben
        xTreeView1Tag1Farbe("xx", TreeView1.Nodes).ToString()
        xruefindordner = Nothing
        TreeView1.CollapseAll()
        frmtree1mivinia.ShowDialog()
        ' If frmtree1mivinia returned no folder name, the search ends.
        If xruefindordner = Nothing Then
            Exit Sub
        End If
        Dim ordner As String
        ' The pattern is used with Like, and both sides are upper-cased, so the match ignores case
        ' and allows text before and after the name.
        ordner = "*" & xruefindordner & "*"
        Dim zlstdment() As String
        ' txtstdmenueneu is used when it has text; otherwise txtstdmenue is used.
        If txtstdmenueneu.Text = Nothing Then
            zlstdment = txtstdmenue.Text.Split(vbCrLf)
        Else
            zlstdment = txtstdmenueneu.Text.Split(vbCrLf)
        End If

        Dim zl As Integer
        Dim Length As Integer = zlstdment.Length - 1
        For zl = 0 To Length
            Try
                Dim xlstdment As String

                xlstdment = zlstdment(zl)
                ' Removes any CR or LF left on a line by the split before it is compared.
                xlstdment = xlstdment.Replace(vbCr, "").Replace(vbLf, "")
                If xlstdment.ToUpper Like ordner.ToUpper Then
                    ' Stammdateiname
                    Dim s = Split(xlstdment, ",")
                    ' A matching line is comma-separated. Fields from s(3) on are child indices
                    ' from the root. For example, a line with 6 fields gives laenge 4 and selects
                    ' Nodes(s(3)).Nodes(s(4)).
                    Dim laenge As Integer = s.Count - 2  ' Länge Ordnernamen bis zum ersten Ordnernamen

                    Try
                        Select Case laenge
                            ' For lengths 0 to 2 no node is chosen, so the following steps act on
                            ' whatever node is already selected.
                            Case 0
                            Case = 1
                            Case = 2
                            Case = 3
                                TreeView1.SelectedNode = TreeView1.Nodes(CInt(s(3)))
                            Case 4
                                TreeView1.SelectedNode = TreeView1.Nodes(CInt(s(3))).Nodes(CInt(s(4)))
                            Case 5
                                TreeView1.SelectedNode = TreeView1.Nodes(CInt(s(3))).Nodes(CInt(s(4))).Nodes(CInt(s(5)))
                            Case 6
                                TreeView1.SelectedNode = TreeView1.Nodes(CInt(s(3))).Nodes(CInt(s(4))).Nodes(CInt(s(5))).Nodes(CInt(s(6)))
                            Case 7
                                TreeView1.SelectedNode = TreeView1.Nodes(CInt(s(3))).Nodes(CInt(s(4))).Nodes(CInt(s(5))).Nodes(CInt(s(6))).Nodes(CInt(s(7)))
                            Case 8
                                TreeView1.SelectedNode = TreeView1.Nodes(CInt(s(3))).Nodes(CInt(s(4))).Nodes(CInt(s(5))).Nodes(CInt(s(6))).Nodes(CInt(s(7))).Nodes(CInt(s(8)))
                            Case 9
                                TreeView1.SelectedNode = TreeView1.Nodes(CInt(s(3))).Nodes(CInt(s(4))).Nodes(CInt(s(5))).Nodes(CInt(s(6))).Nodes(CInt(s(7))).Nodes(CInt(s(8))).Nodes(CInt(s(9)))
                            Case 10
                                TreeView1.SelectedNode = TreeView1.Nodes(CInt(s(3))).Nodes(CInt(s(4))).Nodes(CInt(s(5))).Nodes(CInt(s(6))).Nodes(CInt(s(7))).Nodes(CInt(s(8))).Nodes(CInt(s(9))).Nodes(CInt(s(10)))
                            Case 11
                                TreeView1.SelectedNode = TreeView1.Nodes(CInt(s(3))).Nodes(CInt(s(4))).Nodes(CInt(s(5))).Nodes(CInt(s(6))).Nodes(CInt(s(7))).Nodes(CInt(s(8))).Nodes(CInt(s(9))).Nodes(CInt(s(10))).Nodes(CInt(s(11)))

                            ' Paths deeper than the cases above stop the whole search after the
                            ' message.
                            Case Else
                                MsgBox("Zu viele Menüs." & vbCrLf & "Bitte spielen Sie ein neues Update ein. Bitte geben Sie diese Zahl an : " & laenge, vbInformation, xProduktName)
                                Exit Sub
                        End Select
                        TreeView1.SelectedNode.Expand()
                        ' The highlight stays on the node. xTreeView1Tag1Farbe is called at the
                        ' start of the next search.
                        TreeView1.SelectedNode.BackColor = Color.LightBlue
                        TreeView1.Focus()
                        Me.Refresh()
                        Dim nachfrage As Integer
                        nachfrage = MessageBox.Show("Weitere Einträge suchen?", xProduktName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If nachfrage = vbNo Then
                            Exit Sub
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try

                End If
            Catch ex As Exception

            End Try
        Next
        ' Reached only when the scan has gone through all lines. Answering No or hitting too deep
        ' a path leaves the handler before this call.
        TreeView1Selektieren()

    End Sub

    ''' <summary>
    ''' Uses the same folder dialog as the assignment handler, but only copies the chosen folder
    ''' name and key into the text boxes. The database is not touched.
    ''' </summary>
    Private Sub btnneumenue_Click(sender As Object, e As EventArgs) Handles btnneumenue.Click
        xxordnerstruktur = txttreeviewname.Text
        Me.Cursor = Cursors.WaitCursor
        xtreewoher = "2"
        frmordnerstrukturneuTV.ShowDialog()
        Me.Cursor = Cursors.Default
        If xordnerstrukturzuordnung = Nothing Then
            Exit Sub
        End If
        txttreeviewname.Text = xordnerstrukturzuordnung
        txttreekey.Text = xordnerstrukturzuordnungkey
    End Sub

    ''' <summary>
    ''' Shows image 1 on the expanded node and widens the left pane to fit the longest node Name
    ''' seen since the last reset.
    ''' </summary>
    Private Sub TreeView1_AfterExpand(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterExpand
        Try
            e.Node.SelectedImageIndex = 1
            e.Node.ImageIndex = 1
            If ylennodes.Text = Nothing Then
                ylennodes.Text = "0"
            End If
            ' ylennodes keeps the largest Name length so far. For example, with "12" stored and a
            ' node named with 20 characters, it becomes "20".
            If CInt(ylennodes.Text) > Len(e.Node.Name.ToString) Then
            Else
                ylennodes.Text = Len(e.Node.Name.ToString)
            End If

            ' The splitter only ever grows: it moves to that length plus xSplitter7 only when this
            ' sum is larger than the current distance.
            If CInt(ylennodes.Text) + xSplitter7 <= CInt(SplitContainer7.SplitterDistance.ToString) Then
            Else
                SplitContainer7.SplitterDistance = CInt(ylennodes.Text) + xSplitter7
            End If
        Catch ex As Exception

        End Try
        ' Called on every expand, outside the try, so an error here is not swallowed.
        BerechtigungDokumenteRollenDGVForm1()

    End Sub

    Private Sub TreeView1_AfterCollapse(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterCollapse
        e.Node.SelectedImageIndex = 0
        e.Node.ImageIndex = 0
    End Sub

    ''' <summary>
    ''' Copies the selected node's folder path, text and key into the text boxes, then reloads and
    ''' formats the grid for that folder.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

        txttreeviewname.Text = Nothing
        Try
            Dim zlp1 As String()
            ' The first path segment is dropped and each later one ends with a backslash. For
            ' example, FullPath "Root\A\B" gives "A\B\".
            zlp1 = TreeView1.SelectedNode.FullPath.ToString().Split("\")
            Dim zpl1 As Integer
            Dim Lengthzpl1 As Integer = zlp1.Length - 1
            For zpl1 = 1 To Lengthzpl1
                txttreeviewname.Text += zlp1(zpl1) & "\"
            Next
            txttreeview1String.Text = Nothing
            txttreeview1String.Text += TreeView1.SelectedNode.Text
            txttreekey.Text = Nothing
            ' The node's Tag holds the folder key that the assignment handler compares against
            ' grid rows.
            txttreekey.Text = TreeView1.SelectedNode.Tag

            ' When xZugriffDatenbank is 1 the OCR variant fills the grid.
            If xZugriffDatenbank = 1 Then
                DGVForm1DokumenteOCR()
            Else
                DGVForm1Dokumente()
            End If
            ' nicht sichtbar wegen der Update- oder Reindex-Meldung
            If CInt(txtdatensätze4.Text) > 0 Then
                DGVForm1.Visible = True
            Else
                DGVForm1.Visible = False
            End If

            DGVFormat1()
            ' Berechtigung DGVForm1
            BerechtigungDokumenteRollenDGVForm1()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Any mouse button selects the node under the cursor, so a right click also raises
    ''' AfterSelect. MousePosition is in screen coordinates and is converted to tree coordinates
    ''' first. A click on empty space changes nothing.
    ''' </summary>
    Private Sub TreeView1_MouseDown(sender As Object, e As MouseEventArgs) Handles TreeView1.MouseDown
        Dim node As TreeNode = TreeView1.GetNodeAt(TreeView1.PointToClient(MousePosition))
        If node Is Nothing Then
            Exit Sub
        End If
        TreeView1.SelectedNode = node
    End Sub
End Class
