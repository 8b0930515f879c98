' Saves the rows of the document grid to the database, keeps the folder master table in step with
' the grid, reloads the form after a mandatory-field check, moves the grid selection, and stores
' and restores the splitter and window layout in the registry under the current user. The database
' methods share the form's connection con, command cmd, the SQL buffer xCommandText and the id
' slot xnewid, which the id lookup helpers fill. Each database method opens con at its start and
' closes it at its end, so con must be closed when it is called. SplitterDistanceSave writes a
' pipe-separated value that SplitterDistanceVariabel splits by position, so both sides must keep
' the same field order. checkNode walks a tree recursively to set node images.
Imports System.IO
Imports Microsoft.Win32
Imports MyFreeArchivDLL.MyFreeArchivDLLFunktion

Partial Public Class frmmivinia
    Inherits Form

    ''' <summary>
    ''' Walks the grid rows from top to bottom. A row with an id in cell 0 updates its tbldokumente
    ''' record. A row without an id but with a path is inserted, and its file is stored through
    ''' ObjektStreamIMG. The first row with neither an id nor a path ends the loop. An SQL error in
    ''' one row is shown in a message box, and the loop goes on with the next row.
    ''' </summary>
    Sub BearbeitenDokumente()
        Dim xzähler As Integer
        Dim xidvorhanden As String = "N"
        Dim xx As Integer
        ' Upper bound of the loop; with no rows it is -1 and the loop body never runs.
        xx = DGVFormDokumente.Rows.Count - 1
        con.Open()
        ' Counts the files handed to the object stream; it starts at 0 and is passed to each store
        ' call, so the first stored file gets 0 and the next gets 1.
        Dim xDateizähler As Integer

        For xzähler = 0 To xx
            Dim xid As Integer = DGVFormDokumente.Rows(xzähler).Cells(0).Value
            Dim xbildpfad As String = DGVFormDokumente.Rows(xzähler).Cells("txtbildpfad").Value
            Dim Xspalte15 As String = DGVFormDokumente.Rows(xzähler).Cells("tblnurpfad").Value

            Dim objektname = xFileNameNormal & "." & xFileArtNormal


            'Datensatz in Blobs speichern
            Dim xrowaffected As Integer
            xCommandText = ""
            ' Reset for each row; "J" marks a new row whose file must not be stored.
            xidvorhanden = "N"
            If xid > 0 Then
                Try
                    xCommandText += "update tbldokumente set spalte1 = '" & SqlText(DGVFormDokumente.Rows(xzähler).Cells("txtartid").Value)
                    xCommandText += "', spalte2 = '" & SqlText(DGVFormDokumente.Rows(xzähler).Cells("txtbildpfad").Value) & "', "
                    xCommandText += "spalte3 = '" & SqlText(DGVFormDokumente.Rows(xzähler).Cells("tpos").Value) & "', "
                    xCommandText += "spalte4 = '" & SqlText(DGVFormDokumente.Rows(xzähler).Cells("bildbesch").Value)
                    xCommandText += "', spalte6 = '" & SqlText(DGVFormDokumente.Rows(xzähler).Cells("tlastwritedatum").Value)
                    xCommandText += "', spalte8 = '" & SqlText(DGVFormDokumente.Rows(xzähler).Cells("tldateilength").Value)
                    xCommandText += "', spalte9 = '" & SqlText(DGVFormDokumente.Rows(xzähler).Cells("tlfilename").Value)
                    xCommandText += "', spalte10 = '" & SqlText(DGVFormDokumente.Rows(xzähler).Cells("tlfileart").Value)
                    xCommandText += "', spalte15 = '" & SqlText(DGVFormDokumente.Rows(xzähler).Cells("tblnurpfad").Value)
                    xCommandText += "', spalte16 = '" & SqlText(DGVFormDokumente.Rows(xzähler).Cells("tblordnerstruktur").Value)

                    ' A set lkz flag stamps the record as deleted and archived (ablage 'ja') by
                    ' the current user; otherwise the record stays active (ablage 'nein') and gets
                    ' a change stamp.
                    If DGVFormDokumente.Rows(xzähler).Cells("lkz").Value = True Then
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


                    ' The record is matched by txtbildid, not by the id in cell 0 that chose this
                    ' branch.
                    xCommandText += " where ID = " & CLng(DGVFormDokumente.Rows(xzähler).Cells("txtbildid").Value)
                    cmd.CommandText = xCommandText
                    xrowaffected = cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.Message)
                Finally

                End Try
            ElseIf DGVFormDokumente.Rows(xzähler).Cells("txtbildpfad").Value = "" Then
                ' Exit For, not Continue For: rows after the first row with no id and no path are
                ' not saved at all, though con is still closed below.
                Exit For
            Else
                xCommandText = ""
                ' A new row needs txtartid; without it the row is marked "J", so nothing is
                ' inserted or stored.
                If DGVFormDokumente.Rows(xzähler).Cells("txtartid").Value <> "" Then
                    Try
                        xCommandText += "insert into tbldokumente "
                        xCommandText += "(spalte1,spalte2,spalte3,spalte4,spalte5,"
                        xCommandText += "spalte6,spalte7,spalte8,spalte9,spalte10,id,spalte12,spalte13,spalte14,spalte15,spalte16,spalte17,"
                        xCommandText += "ablage,erfass,erfassname )"
                        xCommandText += "values ('" & SqlText(DGVFormDokumente.Rows(xzähler).Cells("txtartid").Value) & "', '"
                        xCommandText += SqlText(DGVFormDokumente.Rows(xzähler).Cells("txtbildpfad").Value) & "', '"
                        ' An empty position is written as 0.
                        If DGVFormDokumente.Rows(xzähler).Cells("tpos").Value = "" Then
                            xCommandText += "0', '"
                        Else
                            xCommandText += SqlText(DGVFormDokumente.Rows(xzähler).Cells("tpos").Value) & "', '"
                        End If

                        xCommandText += SqlText(DGVFormDokumente.Rows(xzähler).Cells("bildbesch").Value) & "', '"
                        ' spalte5 takes the group from the form's txtgruppe field, the same for
                        ' every row; spalte7 is always '1'.
                        xCommandText += SqlText(txtgruppe.Text) & "', '"
                        xCommandText += SqlText(DGVFormDokumente.Rows(xzähler).Cells("tlastwritedatum").Value) & "', '"
                        xCommandText += "1', '"
                        xCommandText += SqlText(DGVFormDokumente.Rows(xzähler).Cells("tldateilength").Value) & "', '"
                        xCommandText += SqlText(DGVFormDokumente.Rows(xzähler).Cells("tlfilename").Value) & "', '"
                        xCommandText += SqlText(DGVFormDokumente.Rows(xzähler).Cells("tlfileart").Value) & "', '"

                        'ID ermitteln für Dokument

                        letzteIDermittelnDoku()
                        ' letzteIDermittelnDoku has just set xnewid, and the same xnewid is later
                        ' passed to the stream call for this row, so the lookup must come before
                        ' both uses.
                        xCommandText += xnewid & "', '"

                        Dim xTLAST As String = DGVFormDokumente.Rows(xzähler).Cells("tlastwritedatum").Value
                        ' Strips dots, colons and spaces from the last-write time to get a compact
                        ' stamp, so a value shaped 'dd.MM.yyyy HH:mm:ss' becomes 'ddMMyyyyHHmmss';
                        ' the stamp goes into spalte12 and into the stored name in spalte13 as
                        ' file name + stamp + '.' + extension.
                        xTLAST = Replace(xTLAST, ".", "")
                        xTLAST = Replace(xTLAST, ":", "")
                        xTLAST = Replace(xTLAST, " ", "")

                        xCommandText += SqlText(xTLAST) & "', '"
                        xCommandText += SqlText(DGVFormDokumente.Rows(xzähler).Cells("tlfilename").Value & xTLAST & "." & DGVFormDokumente.Rows(xzähler).Cells("tlfileart").Value) & "', '"
                        xCommandText += SqlText(DGVFormDokumente.Rows(xzähler).Cells("tbldmsid").Value) & "', '"
                        xCommandText += SqlText(DGVFormDokumente.Rows(xzähler).Cells("tblnurpfad").Value) & "', '"
                        xCommandText += SqlText(DGVFormDokumente.Rows(xzähler).Cells("tblordnerstruktur").Value) & "', '"
                        ' spalte16 and spalte17 both receive the folder structure value.
                        xCommandText += SqlText(DGVFormDokumente.Rows(xzähler).Cells("tblordnerstruktur").Value) & "', '"
                        xCommandText += "nein', '" & Date.Now & "', '" & SqlText(xbenutzer) & "')"


                        cmd.CommandText = xCommandText

                        ' A new row already flagged for deletion is never inserted, and its file
                        ' is not stored.
                        If DGVFormDokumente.Rows(xzähler).Cells("lkz").Value = True Then
                            xidvorhanden = "J"
                        Else
                            xrowaffected = cmd.ExecuteNonQuery()
                        End If

                    Catch ex As Exception
                        MsgBox(ex.Message)
                    Finally
                    End Try
                Else
                    xidvorhanden = "J"
                End If
                If xidvorhanden = "J" Then Continue For

                Me.Cursor = Cursors.WaitCursor

                ' Both arguments come from the same txtbildpfad cell; the returned object name,
                ' the new record id and the file counter feed the store call, whose result text is
                ' shown to the user for each stored file.
                Dim Objekt_Name As String = ObjektStreamIMG.objekt_stream_MyFreeArchiv_anlegen_vor(xbildpfad, DGVFormDokumente.Rows(xzähler).Cells("txtbildpfad").Value)
                Dim xdateiinhalt As String = ObjektStreamIMG.objekt_stream_MyFreeArchiv_anlegen(Objekt_Name, xnewid, xDateizähler)
                MsgBox(xdateiinhalt)

                xDateizähler += 1
                Me.Cursor = Cursors.Default
            End If
        Next
        con.Close()

        ' After the loop, the temporary file named by mjcfilename and the files in the fixed work
        ' folder are deleted; a missing folder or a locked file raises an error that is only
        ' shown, and files after a failing one stay.
        If File.Exists(mjcfilename) Then File.Delete(mjcfilename)
        Try
            Dim avis As String() = Directory.GetFiles("C:\MJCWAWIDMSFiles")
            For Each elementr As String In avis
                File.Delete(elementr)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Makes sure each folder structure value in the grid has an active (ablage 'nein') row in
    ''' tblordnerstamm, inserting one with a fresh id from letzteIDermitteOrdnerStammdaten when the
    ''' count is zero. Each insert runs before the next row is checked, so a value repeated in the
    ''' grid is inserted only once.
    ''' </summary>
    Sub OrdnerStrukturStammdaten()

        Dim xzähler As Integer
        Dim xx As Integer = DGVFormDokumente.Rows.Count - 1
        con.Open()


        For xzähler = 0 To xx


            Dim Xspalte16 As String = DGVFormDokumente.Rows(xzähler).Cells("tblordnerstruktur").Value

            Dim xrowaffected As Integer = 0
            xCommandText = ""


            Try
                cmd.CommandText = "select count(*) from tblordnerstamm "
                cmd.CommandText += "where ablage = 'nein' and spalte1 = '" & SqlText(Xspalte16) & "' "
                Dim xzähler1 As Integer
                xzähler1 = cmd.ExecuteScalar

                If xzähler1 = 0 Then

                    xCommandText = "insert into tblordnerstamm "
                    xCommandText += "(spalte1,id,ablage,erfass,erfassname) "
                    xCommandText += "values ('" & SqlText(Xspalte16) & "', '"

                    letzteIDermitteOrdnerStammdaten()
                    xCommandText += xnewid & "', '"

                    xCommandText += "nein', '" & Date.Now & "', '" & SqlText(xbenutzer) & "')"


                    cmd.CommandText = xCommandText
                    ' A Nothing or empty folder value (VB compares both as equal to Nothing) is
                    ' skipped after the id lookup, so no row is written for it.
                    If Xspalte16 = Nothing Then Continue For
                    xrowaffected = cmd.ExecuteNonQuery()
                End If


            Catch ex As Exception
                MsgBox(ex.Message)
            Finally

            End Try

        Next
        con.Close()

    End Sub
    ''' <summary>
    ''' In mode 'B' runs the grid checks and the document edit step. In any mode it then clears and
    ''' reloads the form, the counts, selections, grid, menus and tree, and leaves the form in mode
    ''' 'Z'.
    ''' </summary>
    Sub PflichtfelderPrüfen()
        Select Case txtModus.Text
            Case "B"
                DatenSatzPrüfenDatenbankDGVForm1()
                DatenSatzPrüfenDatenbankDGVForm1Gefunden()
                DatenSatzPrüfenDGVForm1()

                ' Dies Procedure für die Arbeitsweise wichtig
                BearbeitenDokumenteDGVForm1()

            Case "N"

        End Select

        Maskeleeren()
        FelderLesen()
        Berechtigung()
        RechteSetzen()
        DatenbankDokumenteCount()
        DatenbankDokumenteOCRCount()

        ' xDokumenteAnzahl1 keeps the value from the counts above only for the groups KUNDE and
        ' VERKAUF; any other group resets it to 0.
        Select Case txtgruppe.Text
            Case "KUNDE"
            Case "VERKAUF"
            Case Else
                xDokumenteAnzahl1 = 0
        End Select

        ' All marks are reset first, then set for the selection only when xDokumenteAnzahl is
        ' above 0.
        DatenbankDokumenteMarkierenauf0()
        If xDokumenteAnzahl > 0 Then DatenbankDokumenteMarkierenSelektion()
        If xDokumenteAnzahl1 > 0 Then

        End If
        DatenbanksehenDokumenteSelektionXPWID()
        DGVForm1Dokumente()
        DGVFormat1()
        BerechtigungDokumenteRollenDGVForm1()
        txtModus.Text = "Z"

        DatenbanksehenDokumenteTreeKey()
        ImportMenue()
        MenueEintragSuchen()
        DateiAufbauenMenueClient()

        TreeNode1Aufbau()
        xTreeView1Tag("xx", TreeView1.Nodes).ToString()
        ' TreeNode1Aufbau must leave at least one root node, because Nodes.Item(0) throws on an
        ' empty tree; the first root is then selected, expanded and focused.
        TreeView1.SelectedNode = TreeView1.Nodes.Item(0)


        TreeView1.SelectedNode.Expand()
        TreeView1.Focus()
    End Sub
    ''' <summary>
    ''' Moves the current cell down one row, always landing in column 1. Column 1 of the current row
    ''' is selected first, so at the last row the call only moves the cell to column 1: with 5 rows
    ''' and index 4, xx becomes 5, which is above 4, and the sub exits. A current row is required,
    ''' or CurrentRow.Index throws.
    ''' </summary>
    Sub Vorwaerts()

        Dim x As Integer
        Dim xx As Integer
        x = DGVFormDokumente.Rows.Count
        xx = DGVFormDokumente.CurrentRow.Index


        DGVFormDokumente.CurrentCell.Selected = False
        DGVFormDokumente.CurrentCell = DGVFormDokumente(1, xx)
        DGVFormDokumente.CurrentCell.Selected = True

        xx = xx + 1
        If xx > x - 1 Then Exit Sub
        DGVFormDokumente.CurrentCell.Selected = False
        DGVFormDokumente.CurrentCell = DGVFormDokumente(1, xx)
        DGVFormDokumente.CurrentCell.Selected = True

    End Sub
    ''' <summary>
    ''' Mirror of Vorwaerts going up: at index 0, xx becomes -1 and the cell stays on column 1 of
    ''' the first row.
    ''' </summary>
    Sub Rueckwaerts()

        Dim x As Integer
        Dim xx As Integer

        x = DGVFormDokumente.Rows.Count
        xx = DGVFormDokumente.CurrentRow.Index

        DGVFormDokumente.CurrentCell.Selected = False
        DGVFormDokumente.CurrentCell = DGVFormDokumente(1, xx)
        DGVFormDokumente.CurrentCell.Selected = True

        xx = xx - 1
        If xx < 0 Then Exit Sub
        DGVFormDokumente.CurrentCell.Selected = False
        DGVFormDokumente.CurrentCell = DGVFormDokumente(1, xx)
        DGVFormDokumente.CurrentCell.Selected = True
    End Sub

    ''' <summary>
    ''' Writes the layout as pipe-separated fields. Indices 0-4 hold the distances of
    ''' SplitContainer1, 2, 3, 7 and 8, indices 5-10 are fixed zeros, and xwindowstate follows from
    ''' index 11; SplitterDistanceVariabel reads these fields back by position.
    ''' </summary>
    Sub SplitterDistanceSave()
        Dim mysplitterdistance As String = SplitContainer1.SplitterDistance.ToString & "|"
        mysplitterdistance += SplitContainer2.SplitterDistance.ToString & "|"
        mysplitterdistance += SplitContainer3.SplitterDistance.ToString & "|"
        mysplitterdistance += SplitContainer7.SplitterDistance.ToString & "|"
        mysplitterdistance += SplitContainer8.SplitterDistance.ToString & "|"

        mysplitterdistance += "0|0|0|0|0|0|"
        mysplitterdistance += xwindowstate

        ' CreateSubKey opens the key for writing, or creates it on the first close.
        Dim key3 As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\MyFreeArchiv\Form")
        key3.SetValue("frmmivinia", mysplitterdistance)


        ' A second value, frmgenerell13, holds only SplitContainer1 and SplitContainer3 at indices
        ' 0 and 2, with a 0 placeholder at index 1; it is written only while the form is
        ' maximized.
        mysplitterdistance = SplitContainer1.SplitterDistance.ToString & "|"
        mysplitterdistance += "0|"
        mysplitterdistance += SplitContainer3.SplitterDistance.ToString & "|"
        If WindowState = FormWindowState.Maximized Then key3.SetValue("frmgenerell13", mysplitterdistance)
        key3.Close()


    End Sub

    ''' <summary>
    ''' Restores the layout written by SplitterDistanceSave: the window state from index 11, and for
    ''' 'Nor' also the width, height and location from indices 12 to 14, then the five splitter
    ''' distances.
    ''' </summary>
    Sub SplitterDistanceVariabel()
        Dim xposition_xy As String
        Dim xposition(20) As String
        ' SplitterDistance lesen aus Registry abarbeiten
        Dim registry_string As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\Form", "frmmivinia", Nothing)
        ' Before the first close nothing is stored: the designer layout stays, in a normal window
        ' (the designer starts it minimized for the stored state).
        If registry_string = Nothing Then WindowState = FormWindowState.Normal : Exit Sub
        ' The stored value needs at least 12 fields, or 15 for "Nor".
        mysplitterdistance = Split(registry_string, "|")
        ' Kept in xwindowstate so the next save writes the same state back.
        xwindowstate = mysplitterdistance(11)

        If mysplitterdistance(11) = "Min" Then
            WindowState = FormWindowState.Minimized
        ElseIf mysplitterdistance(11) = "Max" Then
            WindowState = FormWindowState.Maximized
        ElseIf mysplitterdistance(11) = "Nor" Then
            WindowState = FormWindowState.Normal
            Me.Width = mysplitterdistance(12)
            Me.Height = mysplitterdistance(13)
            xposition_xy = mysplitterdistance(14)
            ' The location field is a Point in its text form '{X=..,Y=..}'; stripping the labels
            ' and braces leaves 'x,y', so '{X=10,Y=20}' becomes '10,20' and then the point (10,
            ' 20).
            xposition_xy = Replace(xposition_xy, "Y=", "")
            xposition_xy = Replace(xposition_xy, "X=", "")
            xposition_xy = Replace(xposition_xy, "{", "")
            xposition_xy = Replace(xposition_xy, "}", "")
            xposition = Split(xposition_xy, ",")
            Location = New Point(CInt(xposition(0)), CInt(xposition(1)))
        End If
        ' Window state and size are set first, so the distances apply to the restored size. One
        ' Try covers all five assignments: a value that does not convert or does not fit stops at
        ' that container, and the later containers keep their designer values.
        Try
            SplitContainer1.SplitterDistance = (mysplitterdistance(0))
            SplitContainer2.SplitterDistance = (mysplitterdistance(1))
            SplitContainer3.SplitterDistance = (mysplitterdistance(2))
            SplitContainer7.SplitterDistance = (mysplitterdistance(3))
            SplitContainer8.SplitterDistance = (mysplitterdistance(4))
        Catch ex As Exception

        End Try

        ' When the form is maximized, the distances of SplitContainer1 and 3 are replaced from
        ' frmgenerell13; if that value is missing or short, the assignment throws inside the Try
        ' and the first set of distances stays.
        If xwindowstate = "Max" Then
            registry_string = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\Form", "frmgenerell13", Nothing)
            mysplitterdistance = Split(registry_string, "|")
            Try
                SplitContainer1.SplitterDistance = (mysplitterdistance(0))
                SplitContainer3.SplitterDistance = (mysplitterdistance(2))
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Walks all descendants of pParentNode depth first, but not pParentNode itself, setting both
    ''' image indexes from each node's Name, which must convert to an integer or the assignment
    ''' throws.
    ''' </summary>
    Sub checkNode(pParentNode As TreeNode)
        Dim nNode As TreeNode
        For Each nNode In pParentNode.Nodes
            nNode.SelectedImageIndex = nNode.Name
            nNode.ImageIndex = nNode.Name
            If nNode.IsExpanded Then
                Dim ua As String
            End If
            checkNode(nNode)

        Next

    End Sub
End Class
