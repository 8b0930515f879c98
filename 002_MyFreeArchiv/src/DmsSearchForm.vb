' Lets the user pick a document group and an object id, then look up, edit and save the short and
' long description stored for that pair in tbldokumentedaten. In some calling modes it also writes
' a one-line DMS text file for the object. A second tab searches the active documents in
' tbldokumente by customer or sales id or search word. It fills a grid with those rows, applies
' per-document view, edit and delete rights from tbldokrechtep, and opens a chosen document by
' extracting it from a zip into the user's TMP folder. The shared value xtreewoher picks which tab
' is shown, and the database helpers share one connection and command.
Imports MyFreeArchivDLL.MyFreeArchivDLLFunktion
Imports System.IO

Public Class DmsSearchForm

    ''' <summary>
    ''' Default window size in pixels, applied in the Load handler; calling mode "3" raises the
    ''' height to 750 before applying it.
    ''' </summary>
    Dim lngHeight As Long = 600
    Dim lngWidth As Long = 1200
    Dim xabbruch As String = "N"

    Private DateiDMS As String
    Dim xListe As String
    Dim xmemo01 As String
    Dim xCmdCommandText As String
    ''' <summary>
    ''' Message shown when the clicked row's view flag (tblanzeigen1) is False.
    ''' </summary>
    Dim xBerechtigungKeine As String = "Sie haben keine Berechtigung!"
    Dim Datei As String
    Dim ID As String
    Dim anzahl As Integer

    Dim xcbgruppe As String

    ''' <summary>
    ''' These three lists are filled in step by CBGRUPPEEINTRAGEN, one entry per combo item, so
    ''' index i in each list belongs to cbgruppe item i; cbgruppe_SelectedIndexChanged relies on
    ''' that alignment.
    ''' </summary>
    Public _groupIds As New List(Of Integer)
    Public xcbwandel As New List(Of String)
    Public _groupSqlFilters As New List(Of String)
    Public _groupDbFields As New List(Of String)
    Dim xcbgruppeid As String
    Dim xcbwandelid As String


    ''' <summary>
    ''' Doubles every single quote so a value can sit inside a quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Replace(CStr(value), "'", "''")
    End Function

    ''' <summary>
    ''' Reads the user id and user name from the current user's registry key; a missing value yields
    ''' Nothing.
    ''' </summary>
    Sub Benutzer()
        'Benutzer ermitteln
        xpwid = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "Benutzer", Nothing)
        xbenutzer = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "Benutzername", Nothing)
    End Sub

    ''' <summary>
    ''' Sets xnewid to the highest id in tbldokumentedaten plus one. With no rows MAX returns NULL,
    ''' its text is empty, and the result is 0 + 1 = 1; with a maximum of 57 the result is 58. If
    ''' the query fails, the earlier xnewid is still incremented after the message.
    ''' </summary>
    Sub letzteIDermitteln()
        Try

            conlid.Open()
            cmdlid.CommandText = "SELECT MAX(id) FROM tbldokumentedaten "
            'ID Datei Count
            If Len(cmdlid.ExecuteScalar.ToString) = 0 Then
                xnewid = 0
            Else
                Dim maxAufRechnung As Integer
                Dim newID As Object
                newID = cmdlid.ExecuteScalar
                maxAufRechnung = CInt(newID)
                xnewid = maxAufRechnung
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conlid.Close()
        End Try
        ' The increment sits after Finally so it happens whether or not the lookup succeeded.
        xnewid = xnewid + 1

    End Sub

    ''' <summary>
    ''' Saves the descriptions for the current object id and group column by deleting any existing
    ''' rows for that pair and then inserting a fresh one, so at most one row per pair stays after a
    ''' successful save.
    ''' </summary>
    Sub DokumentedatenBearbeiten()
        Try
            con.Open()
            Dim index As Integer
            ' Counts first, so the delete only runs when a matching row exists.
            cmd.CommandText = "select count(*) from tbldokumentedaten where spalte1 = '" & SqlText(txtobjektid.Text) & "' and spalte2 = '" & SqlText(xdbspalte.Text) & "'"
            index = cmd.ExecuteScalar()
            If index > 0 Then
                cmd.CommandText = "delete from tbldokumentedaten where spalte1 = '" & SqlText(txtobjektid.Text) & "' and spalte2 = '" & SqlText(xdbspalte.Text) & "'"
                anzahl = cmd.ExecuteNonQuery()
            Else
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            con.Close()
        End Try
        ' The insert uses a second open/close of con. It runs even if the delete step failed,
        ' which can leave two rows for the pair.
        Try
            con.Open()
            xCmdCommandText = "insert into tbldokumentedaten "
            xCmdCommandText += "(spalte1,spalte2,spalte3,spalte4,id,"
            xCmdCommandText += "ablage,erfass,erfassname )"
            xCmdCommandText += "values ('" & SqlText(txtobjektid.Text) & "', '"
            xCmdCommandText += SqlText(xdbspalte.Text) & "', '"
            xCmdCommandText += SqlText(txtkurzbeschreibung.Text) & "', '"
            xCmdCommandText += SqlText(txtbeschreibung.Text) & "', '"
            ' Needs its own connection (conlid), because con is open at this point. It must run
            ' before the id is appended so xnewid holds the new value.
            letzteIDermitteln()
            xCmdCommandText += xnewid & "', '"
            ' The row is marked as not archived ('nein'), which is the value the other queries
            ' filter on, and is stamped with the current time and the registry user name.
            xCmdCommandText += "nein" & "', '" & Date.Now & "', '" & SqlText(xbenutzer) & "')"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("1")
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Copies spalte3 and spalte4 of the matching rows into the short and long description boxes.
    ''' If several rows match, the last one read wins; NULL columns leave the box unchanged.
    ''' </summary>
    Sub DokumentedatenLesen()
        Try
            con.Open()
            cmd.CommandText = "select * from tbldokumentedaten where spalte1 = '" & SqlText(txtobjektid.Text) & "' and spalte2 = '" & SqlText(xdbspalte.Text) & "'"
            reader = cmd.ExecuteReader()
            While reader.Read()

                If IsDBNull(reader("spalte3")) = False Then
                    txtkurzbeschreibung.Text = RTrim(reader("spalte3"))
                End If
                If IsDBNull(reader("spalte4")) = False Then
                    txtbeschreibung.Text = RTrim(reader("spalte4"))
                End If


            End While

            reader.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the stored descriptions for the current object id and group, or clears both boxes when
    ''' none exist.
    ''' </summary>
    Sub DokumentenDatenSuchen()
        Try
            con.Open()
            Dim index As Integer
            cmd.CommandText = "select count(*) from tbldokumentedaten where spalte1 = '" & SqlText(txtobjektid.Text) & "' and spalte2 = '" & SqlText(xdbspalte.Text) & "'"
            index = cmd.ExecuteScalar()
            If index > 0 Then
                ' con is closed here so that DokumentedatenLesen can open it itself; the Finally
                ' block then closes it again after Exit Sub.
                con.Close()
                DokumentedatenLesen()
                Exit Sub
            Else
                txtkurzbeschreibung.Text = Nothing
                txtbeschreibung.Text = Nothing
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            con.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Creates or overwrites the per-object file, e.g. object id 42 gives
    ''' C:\MyFreeArchivDMS\DMS.42.txt, with whatever xListe holds at that moment. OK_Click calls
    ''' this before DateiAufbauenDMS, so the file is reset before the record is appended.
    ''' </summary>
    Sub DateiSchreibenDMS()
        DateiDMS = "C:\MyFreeArchivDMS\DMS." & txtobjektid.Text & ".txt"
        Try
            File.WriteAllText(DateiDMS, xListe, System.Text.Encoding.Default)
        Catch ex As Exception
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
        End Try
    End Sub

    ''' <summary>
    ''' Builds one tilde-separated record and appends it to the file named by DateiDMS: object id,
    ''' long description, group key, short description, object id again, group column. For example:
    ''' 42~Vertrag~KUNDE~Mueller~42~spalte5~.
    ''' </summary>
    Sub DateiAufbauenDMS()
        xListe = Nothing
        xmemo01 = Nothing
        xListe += txtobjektid.Text & "~" & txtbeschreibung.Text & "~" & xcbgruppe & "~" & txtkurzbeschreibung.Text & "~" & txtobjektid.Text & "~" & xdbspalte.Text & "~"

        ' DateiDMS must already be set by DateiSchreibenDMS, or the append has no target path.
        DateiAppendDMS()
        xListe = Nothing
    End Sub

    Sub DateiAppendDMS()
        Try
            File.AppendAllText(DateiDMS, xListe, System.Text.Encoding.Default)
        Catch ex As Exception
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the A/B/L permission cells for each grid row the current user does not own. It looks
    ''' up tbldokrechtep by the row's owner id (tblxpwid1) and group (tblanzgruppe). With several
    ''' matches, the last one read decides.
    ''' </summary>
    Sub BerechtigungDokumenteDGVForm1()

        ' Rows.Count - 1 as the upper bound covers every row; an empty grid gives -1 and the loop
        ' does not run.
        Dim nrows As Integer = DGVForm1.Rows.Count - 1
        con.Open()
        Try
            For we As Integer = 0 To nrows
                ' tblichbins is set True by DGVForm1Dokumente when the row's owner equals the
                ' current user; those rows already have all rights set.
                If DGVForm1.Rows(we).Cells("tblichbins").Value = True Then
                    'kein Test notwendig
                Else
                    cmd.CommandText = "select * from tbldokrechtep " _
                    & "where spalte2 = '" & SqlText(DGVForm1.Rows(we).Cells("tblxpwid1").Value) & "' " _
                    & "and ablage = 'nein' " _
                    & "and spalte1 = '" & SqlText(DGVForm1.Rows(we).Cells("tblanzgruppe").Value) & "'"
                    reader = cmd.ExecuteReader
                    Do While reader.Read
                        With DGVForm1
                            If IsDBNull(reader("spalte4")) = False Then
                                .Rows(we).Cells("tblanzeigen1").Value = RTrim(reader("spalte4"))
                            End If
                            If IsDBNull(reader("spalte5")) = False Then
                                .Rows(we).Cells("tblbearbeiten1").Value = RTrim(reader("spalte5"))
                            End If
                            If IsDBNull(reader("spalte6")) = False Then
                                .Rows(we).Cells("tblloeschen1").Value = RTrim(reader("spalte6"))
                            End If
                        End With
                    Loop
                    reader.Close()
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        con.Close()
    End Sub

    ''' <summary>
    ''' Sets column widths, headers, visibility and alignment, then adds tooltips to the permission
    ''' cells. It must run after the grid has been filled, because the tooltip loop works on
    ''' existing rows.
    ''' </summary>
    Sub DGVFormat1()
        Dim nrows As Integer
        Try
            DGVForm1.Columns("tpos1").Width = 50
            DGVForm1.Columns("txtbildid1").Width = 50

            DGVForm1.Columns("txtbildpfad1").Width = 280
            DGVForm1.Columns("btnbildsuchen1").Width = 20
            DGVForm1.Columns("btnbildzeigen1").Width = 20
            DGVForm1.Columns("txtartid1").Width = 100
            DGVForm1.Columns("txtabasid1").Width = 100
            DGVForm1.Columns("art1").Width = 130
            DGVForm1.Columns("bildnr1").Width = 80
            DGVForm1.Columns("bildart1").Width = 100
            DGVForm1.Columns("bildbesch1").Width = 450
            DGVForm1.Columns("lkz1").Width = 20
            DGVForm1.Columns("aw11").Width = 20
            DGVForm1.Columns("aw21").Width = 20
            DGVForm1.Columns("aw31").Width = 20

            DGVForm1.Columns("tblanzeigen1").Width = 30
            DGVForm1.Columns("tblbearbeiten1").Width = 30
            DGVForm1.Columns("tblloeschen1").Width = 30

            DGVForm1.Columns("tblanzeigen1").HeaderText = "A"
            DGVForm1.Columns("tblbearbeiten1").HeaderText = "B"
            DGVForm1.Columns("tblloeschen1").HeaderText = "L"

            DGVForm1.Columns("tblanzgruppe").Width = 30
            DGVForm1.Columns("tblanzgruppe").HeaderText = "B-Gruppe"

            ' Hidden columns still hold the values that the permission check and the document
            ' opening read, such as tblxpwid1, tblichbins and txtbildpfad1.
            DGVForm1.Columns("tpos1").Visible = False
            DGVForm1.Columns("txtbildid1").Visible = False
            DGVForm1.Columns("txtartid1").Visible = False
            DGVForm1.Columns("txtabasid1").Visible = False
            DGVForm1.Columns("art1").Visible = False
            DGVForm1.Columns("bildnr1").Visible = False
            DGVForm1.Columns("bildart1").Visible = False

            DGVForm1.Columns("aw11").Visible = False
            DGVForm1.Columns("aw21").Visible = False
            DGVForm1.Columns("aw31").Visible = False

            DGVForm1.Columns("tlfileart1").Visible = False

            DGVForm1.Columns("tbldmsid1").Visible = False
            DGVForm1.Columns("btnbildsuchen1").Visible = False

            DGVForm1.Columns("tlfilename1").Visible = False
            DGVForm1.Columns("lkz1").Visible = False
            DGVForm1.Columns("tpos1").Visible = False
            DGVForm1.Columns("tblichbins").Visible = False
            DGVForm1.Columns("tblbearbgruppe").Visible = False
            DGVForm1.Columns("tblloegruppe").Visible = False
            DGVForm1.Columns("bildbesch1").Visible = False
            DGVForm1.Columns("tblxpwid1").Visible = False
            DGVForm1.Columns("txtbildpfad1").Visible = False
            DGVForm1.Columns("tblnurpfad1").Visible = False
            DGVForm1.Columns("tblordnerstruktur1").Visible = False
            DGVForm1.Columns("tblordnerstrukturorginal1").Visible = False

            DGVForm1.Columns("tpos1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGVForm1.Columns("tldateilength1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        nrows = DGVForm1.Rows.Count - 1
        Try
            With DGVForm1
                For we As Integer = 0 To nrows
                    .Rows(we).Cells("tblanzeigen1").ToolTipText = "A(nzeigen)" & vbNewLine & "Dokumentenarchiv-Objekte"
                    .Rows(we).Cells("tblbearbeiten1").ToolTipText = "B(earbeiten)" & vbNewLine & "Dokumentenarchiv-Objekte"
                    .Rows(we).Cells("tblloeschen1").ToolTipText = "L(öschen)" & vbNewLine & "Dokumentenarchiv-Objekte"
                Next
            End With
        Catch ex As Exception

        End Try

        ' Auto-sizing from cell content replaces the fixed widths set above for the columns it
        ' resizes. bildbesch1 is set again afterwards so its 250 stays in effect.
        DGVForm1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)

        DGVForm1.Columns("bildbesch1").Width = 250

    End Sub


    ''' <summary>
    ''' Runs the document search and fills DGVForm1 with one row per active document (ablage 'nein',
    ''' spalte7 '1'), sorted by spalte9. The grid stays hidden while loading and is shown only if at
    ''' least one row was found.
    ''' </summary>
    Sub DGVForm1Dokumente()
        Dim xgruppe As String
        xgruppe = txtgruppe.Text.ToUpper
        DGVForm1.Visible = False
        Cursor = Cursors.WaitCursor

        con.Open()
        Try
            xCmdCommandText = "select * from tbldokumente where ablage = 'nein' and spalte7 = '1'"

            If txtid.Text = Nothing Then
            Else
                ' A non-numeric id ends the search here. Exit Sub inside Try still runs Finally,
                ' so con is closed.
                If IsNumeric(txtid.Text) = True Then
                Else
                    MsgBox("Nur Numerische Werte erlaubt", vbInformation, xProduktName)
                    txtid.Text = Nothing
                    Cursor = Cursors.Default
                    DGVForm1.Visible = DGVForm1.Rows.Count > 0
                    Exit Sub
                End If
            End If

            If cbgruppe1.Text = Nothing Then
                ' With no group chosen the id becomes a plain spalte1 match; an empty id then
                ' matches spalte1 = ''.
                xCmdCommandText += " and spalte1 = '" & txtid.Text & "'"
            Else
                ' Kunde and Verkauf search inside spalte22 for a marker-wrapped value. For
                ' example, Kunde with id 17 adds "spalte22 like '%@KID@17@KID@%'", and a search
                ' word is uppercased and wrapped in @KSU@ or @OSU@ markers. Any other group adds
                ' no filter, so all active documents are listed.
                Select Case cbgruppe1.Text
                    Case "Kunde"
                        If txtid.Text = Nothing Then
                        Else
                            xCmdCommandText += " and spalte22 like '%@KID@" & txtid.Text & "@KID@%'"
                        End If
                        If txtsuch.Text = Nothing Then
                        Else
                            xCmdCommandText += " and spalte22 like '%@KSU@" & SqlText(txtsuch.Text.ToUpper) & "@KSU@%'"

                        End If
                    Case "Verkauf"

                        If txtid.Text = Nothing Then
                        Else
                            xCmdCommandText += " and spalte22 like '%@OID@" & txtid.Text & "@OID@%'"
                        End If
                        If txtsuch.Text = Nothing Then
                        Else
                            xCmdCommandText += " and spalte22 like '%@OSU@" & SqlText(txtsuch.Text.ToUpper) & "@OSU@%'"

                        End If
                    Case Else
                End Select
            End If

            xCmdCommandText += " ORDER BY spalte9 ASC"

            cmd.CommandText = xCmdCommandText
            reader = cmd.ExecuteReader()
            ' Old rows are cleared only after the reader has opened, so a failed query before this
            ' point keeps the previous grid content.
            DGVForm1.Rows.Clear()
            Dim row As Integer
            While reader.Read()

                With DGVForm1
                    row = .Rows.Add
                    .Rows(row).Cells("txtbildid1").Value = RTrim(reader("id"))
                    .Rows(row).Cells("txtbildpfad1").Value = RTrim(reader("spalte2"))
                    .Rows(row).Cells("txtartid1").Value = RTrim(reader("spalte1"))
                    .Rows(row).Cells("tpos1").Value = RTrim(reader("spalte3"))
                    .Rows(row).Cells("bildbesch1").Value = RTrim(reader("spalte4"))
                    If IsDBNull(reader("spalte6")) = False Then
                        .Rows(row).Cells("tlastwritedatum1").Value = RTrim(reader("spalte6"))
                    End If
                    If IsDBNull(reader("spalte8")) = False Then
                        .Rows(row).Cells("tldateilength1").Value = RTrim(reader("spalte8"))
                    End If
                    If IsDBNull(reader("spalte9")) = False Then
                        .Rows(row).Cells("tlfilename1").Value = RTrim(reader("spalte9"))
                    End If
                    If IsDBNull(reader("spalte2")) = False Then
                        ' Keeps the text after the last backslash as the file name, e.g.
                        ' D:\Archiv\rechnung.pdf gives rechnung.pdf; a path without a backslash is
                        ' kept whole.
                        Dim xdateiname As String = RTrim(reader("spalte2"))
                        Dim xsplitdatei() As String = xdateiname.Split("\"c)
                        Dim xhoingsplit As Integer = xsplitdatei.Length - 1
                        .Rows(row).Cells("tbldateinamesuffix").Value = xsplitdatei(xhoingsplit)
                    End If
                    If IsDBNull(reader("spalte10")) = False Then
                        .Rows(row).Cells("tlfileart1").Value = RTrim(reader("spalte10"))
                    End If
                    If IsDBNull(reader("spalte14")) = False Then
                        .Rows(row).Cells("tbldmsid1").Value = RTrim(reader("spalte14"))
                    End If
                    If IsDBNull(reader("spalte15")) = False Then
                        .Rows(row).Cells("tblnurpfad1").Value = RTrim(reader("spalte15"))
                    End If
                    If IsDBNull(reader("spalte16")) = False Then
                        .Rows(row).Cells("tblordnerstruktur1").Value = RTrim(reader("spalte16"))
                    End If
                    If IsDBNull(reader("spalte17")) = False Then
                        .Rows(row).Cells("tblordnerstrukturorginal1").Value = RTrim(reader("spalte17"))
                    End If
                    ' All rights start as False; the owner match below or
                    ' BerechtigungDokumenteDGVForm1 may raise them later.
                    .Rows(row).Cells("tblanzeigen1").Value = False
                    .Rows(row).Cells("tblloeschen1").Value = False
                    .Rows(row).Cells("tblbearbeiten1").Value = False
                    .Rows(row).Cells("tblichbins").Value = False

                    If IsDBNull(reader("spalte18")) = False Then
                        .Rows(row).Cells("tblxpwid1").Value = RTrim(reader("spalte18"))
                        ' When the stored owner equals the current user id, the row gets all three
                        ' rights and is flagged in tblichbins, so the permission lookup skips it.
                        If xpwid = .Rows(row).Cells("tblxpwid1").Value Then
                            .Rows(row).Cells("tblanzeigen1").Value = True
                            .Rows(row).Cells("tblloeschen1").Value = True
                            .Rows(row).Cells("tblbearbeiten1").Value = True
                            .Rows(row).Cells("tblichbins").Value = True
                        End If
                    End If
                    If IsDBNull(reader("spalte21")) = False Then
                        .Rows(row).Cells("tblanzgruppe").Value = RTrim(reader("spalte21"))
                    End If
                End With
            End While

            reader.Close()

        Catch ex As Exception
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", vbCritical, xProduktName)
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
        Cursor = Cursors.Default
        If DGVForm1.Rows.Count > 0 Then
            DGVForm1.Visible = True
        Else
            DGVForm1.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Fills the group combo with a fixed list of display names. The Load handler uses
    ''' CBGRUPPEEINTRAGEN instead.
    ''' </summary>
    Sub CBGRUPPEEINTRAG()
        cbgruppe.Items.Clear()
        cbgruppe.Items.Add("Betrieb")
        cbgruppe.Items.Add("Kundenakte")
        cbgruppe.Items.Add("Lieferantenakte")
        cbgruppe.Items.Add("Artikelakte")
        cbgruppe.Items.Add("Verkaufsakte")
        cbgruppe.Items.Add("Einkaufsakte")
        cbgruppe.Items.Add("Personalakte")
        cbgruppe.Items.Add("Allgemein")

    End Sub

    ''' <summary>
    ''' Fills the group combo from tblcbgruppe, which gives the active groups sorted by name. At the
    ''' same time it fills the id, group-key and column lists at the same index. The combo is
    ''' cleared but the lists are not, so their alignment with the combo items holds only for a
    ''' single call per form instance.
    ''' </summary>
    Sub CBGRUPPEEINTRAGEN()
        cbgruppe.Items.Clear()
        'Gruppe eintragen
        Try
            con.Open()
            cmd.CommandText = "select * from tblcbgruppe where ablage = 'nein' order by spalte1 ASC "
            reader = cmd.ExecuteReader()
            While reader.Read()
                cbgruppe.Items.Add(reader("spalte1")) 'Gruppe
                _groupIds.Add(reader("id"))
                xcbwandel.Add(reader("spalte2")) 'Wandel
                _groupDbFields.Add(reader("spalte5"))
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Maps a display name, compared in upper case, to the group key stored in xcbgruppe, e.g.
    ''' Kundenakte gives KUNDE. An unknown name leaves xcbgruppe unchanged.
    ''' </summary>
    Sub CBGRUPPEEINTRAGWANDEL()
        Select Case cbgruppe.Text.ToUpper
            Case "BETRIEB"
                xcbgruppe = "BETRIEB"
            Case "KUNDENAKTE"
                xcbgruppe = "KUNDE"
            Case "LIEFERANTENAKTE"
                xcbgruppe = "LIEFERANT"
            Case "ARTIKELAKTE"
                xcbgruppe = "ARTIKEL"
            Case "VERKAUFSAKTE"
                xcbgruppe = "VERKAUF"
            Case "EINKAUFSAKTE"
                xcbgruppe = "EINKAUF"
            Case "PERSONALAKTE"
                xcbgruppe = "MITARBEITER"
            Case "ALLGEMEIN"
                xcbgruppe = "ALLGEMEIN"
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Empties the user's TMP folder, ignoring any failure, and hands the chosen object back
    ''' through xdmssuchekey.
    ''' </summary>
    Private Sub DmsSearchForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Try
            Dim xFiles As String() = System.IO.Directory.GetFiles(userDir & "\MyFreeArchiv\TMP") 'Dateien in einem Verzeichnis auslesen
            For Each tmpDatei As String In xFiles
                System.IO.File.Delete(tmpDatei)
            Next
        Catch ex As Exception

        End Try

        If txtobjektid.Text = Nothing Then
            xdmssuchekey = Nothing
        Else
            ' Only calling mode "1" gets a key, built as id_groupkey_shortdescription, e.g.
            ' 42_KUNDE_Mueller; every other case returns Nothing.
            If xtreewoher = "1" Then
                xdmssuchekey = txtobjektid.Text & "_" & xcbgruppe & "_" & txtkurzbeschreibung.Text
            Else

                xdmssuchekey = Nothing
            End If

        End If


    End Sub

    ''' <summary>
    ''' Loads the group list and clears the input fields and the TMP folder. It then styles the
    ''' controls and picks the tab and size from xtreewoher before centring the window.
    ''' </summary>
    Private Sub DmsSearchForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ProviderStandardFB()
        ' Must run before cbgruppe is preset below, because the selection handler reads the lists
        ' this fills.
        CBGRUPPEEINTRAGEN()

        xdmssuchekey = Nothing

        txtobjektid.Text = Nothing
        txtkurzbeschreibung.Text = Nothing
        txtbeschreibung.Text = Nothing

        Try
            Dim xFiles As String() = System.IO.Directory.GetFiles(userDir & "\MyFreeArchiv\TMP") 'Dateien in einem Verzeichnis auslesen
            For Each tmpDatei As String In xFiles
                System.IO.File.Delete(tmpDatei)
            Next
        Catch ex As Exception

        End Try

        If xtreewoher = "1" Then
            Me.Text = "Dokumenten-Archivierung und Verwaltung - Suche -"
        Else
            Me.Text = "Dokumenten-Archivierung und Verwaltung - Suche -"
        End If


        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' The form stays hidden while fonts and colours are applied, and is shown again further
        ' down.
        Me.Visible = False


        ''Kopfdaten
        lblbeschreibung.Font = xTextFont
        lblbeschreibung.ForeColor = xTextForeColor


        lblgruppe.Font = xTextFont
        lblgruppe.ForeColor = xTextForeColor

        lblkurzbeschreibung.Font = xTextFont
        lblkurzbeschreibung.ForeColor = xTextForeColor

        lblobjektid.Font = xTextFont
        lblobjektid.ForeColor = xTextForeColor

        cbgruppe.Font = xTextFont
        cbgruppe.ForeColor = xTextForeColor

        txtbeschreibung.Font = xTextFont
        txtbeschreibung.ForeColor = xTextForeColor
        txtbeschreibung.BackColor = xFelderFarbeBearbeiten

        txtkurzbeschreibung.Font = xTextFont
        txtkurzbeschreibung.ForeColor = xTextForeColor
        txtkurzbeschreibung.BackColor = xFelderFarbeBearbeiten

        txtobjektid.Font = xTextFont
        txtobjektid.ForeColor = xTextForeColor
        txtobjektid.BackColor = xFelderFarbeBearbeiten

        Label98.Font = xTextFont
        txtdatensätze2.Font = xTextFont
        txtdatensätze2.ForeColor = xTextForeColor

        Me.BackColor = xTabPageColor
        TabPage1.BackColor = xTabPageColor
        TabPage2.BackColor = xTabPageColor

        TabControl1.Font = xTextFont

        cbgruppe.Text = "Kundenakte"

        DGVForm1.Visible = False

        Me.Visible = True
        Me.WindowState = FormWindowState.Normal

        ' Mode "1" and mode "2" keep only the edit tab. Mode "3" keeps only the search tab,
        ' presets the Kunde group and uses the taller 750 window.
        Select Case xtreewoher
            Case "1" 'Suche Allgemein für Bearbeitung im Form frmdokumentebearbeiten
                TabControl1.TabPages.Remove(TabPage2)
                Me.Height = lngHeight
                Me.Width = lngWidth
            Case "2" 'Suche Allgemein für Bearbeitung im Form frmdmssuche_Bearbeitung
                TabControl1.TabPages.Remove(TabPage2)
                Me.Height = lngHeight
                Me.Width = lngWidth
            Case "3" 'Suche Allgemein für DMSSuche in VELRORIX
                TabControl1.TabPages.Remove(TabPage1)
                cbgruppe2.Items.Clear()
                cbgruppe2.Enabled = False
                cbgruppe1.Text = "Kunde"
                txtgruppe.Text = "KUNDE"
                lngHeight = 750
                Me.Height = lngHeight
                Me.Width = lngWidth
                DGVForm1.EnableHeadersVisualStyles = False
                DGVForm1.ColumnHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
                DGVForm1.RowHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
                DGVForm1.RowsDefaultCellStyle.BackColor = xFelderTabelleDefaultColor

            Case Else
        End Select

        ' Centres the window in the primary screen's working area, e.g. (1920 - 1200) / 2 = 360
        ' from the left.
        Me.Left = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
        Me.Top = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2


        txtdatensätze2.Text = "0"
        txtid.BackColor = xFelderFarbeBearbeiten
        txtsuch.BackColor = xFelderFarbeBearbeiten

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub
    Private Sub DmsSearchForm_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub

    ''' <summary>
    ''' Normalises a numeric object id and loads its stored descriptions; non-numeric input is
    ''' cleared with a message.
    ''' </summary>
    Private Sub txtobjektid_Validated(sender As Object, e As EventArgs) Handles txtobjektid.Validated
        If txtobjektid.Text = Nothing Then
            Exit Sub
        Else
            If IsNumeric(txtobjektid.Text) = True Then
                ' The format drops leading zeros and the fraction, e.g. 0042 becomes 42, so the id
                ' matches the stored spalte1 text.
                txtobjektid.Text = Format(CDec(txtobjektid.Text), "##########0")

                txtobjektid.SelectionStart = Len(txtobjektid.Text)
                txtobjektid.ScrollToCaret()

                DokumentenDatenSuchen()
            Else
                txtobjektid.Text = Nothing
                txtobjektid.Focus()
                MsgBox("Nur numerische Werte erlaubt.", vbInformation, xProduktName)
            End If
        End If
    End Sub


    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the descriptions, exposes them through xMaskNameKurz and xMaskNameLang, and writes the
    ''' DMS file unless the form was opened in mode "1".
    ''' </summary>
    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click


        If txtobjektid.Text = Nothing Then
            MsgBox("Bitte Objekt - ID eintragen!", MsgBoxStyle.Critical, "Information")
            txtobjektid.Focus()
            Exit Sub
        Else
            DokumentedatenBearbeiten()
            xMaskNameKurz = txtkurzbeschreibung.Text
            xMaskNameLang = txtbeschreibung.Text
            If xtreewoher = "1" Then
            Else
                ' The write must come first. It creates or overwrites the file that
                ' DateiAufbauenDMS then appends the record to.
                DateiSchreibenDMS()
                DateiAufbauenDMS()
            End If
            Me.Close()
        End If

    End Sub


    ''' <summary>
    ''' Reads the group id, group key and database column for the chosen entry from the parallel
    ''' lists. An index outside the lists, such as -1 with nothing selected, is swallowed and leaves
    ''' the old values.
    ''' </summary>
    Private Sub cbgruppe_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbgruppe.SelectedIndexChanged

        Try
            xcbgruppeid = _groupIds(cbgruppe.SelectedIndex)
            xcbgruppe = xcbwandel(cbgruppe.SelectedIndex)
            xdbspalte.Text = _groupDbFields(cbgruppe.SelectedIndex)
        Catch ex As Exception

        End Try


        Select Case cbgruppe.Text
            ' For Mitarbeiter the form fills the current user's id and name and locks both fields.
            ' Every other group unlocks and clears the fields.
            Case "Mitarbeiter"
                txtobjektid.Text = xpwid
                txtkurzbeschreibung.Text = xbenutzer
                txtobjektid.ReadOnly = True
                txtkurzbeschreibung.ReadOnly = True
                txtobjektid.BackColor = xFelderFarbeDefaultColor
                txtkurzbeschreibung.BackColor = xFelderFarbeDefaultColor
                txtbeschreibung.Text = Nothing
            Case Else
                txtobjektid.ReadOnly = False
                txtkurzbeschreibung.ReadOnly = False
                txtobjektid.BackColor = xFelderFarbeBearbeiten
                txtkurzbeschreibung.BackColor = xFelderFarbeBearbeiten

                txtobjektid.Text = Nothing
                txtkurzbeschreibung.Text = Nothing
                txtbeschreibung.Text = Nothing
        End Select


    End Sub


    ''' <summary>
    ''' Offers sub-types only for Verkauf and Einkauf, with a blank first entry. It also relabels
    ''' the inputs and resets the id, the search word and the grid for the new group.
    ''' </summary>
    Private Sub cbgruppe1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbgruppe1.SelectedIndexChanged
        cbgruppe2.Items.Clear()
        cbgruppe2.Enabled = False
        Select Case cbgruppe1.Text
            Case "Verkauf"
                cbgruppe2.Items.Add("")
                cbgruppe2.Items.Add("Angebot")
                cbgruppe2.Items.Add("Auftrag")
                cbgruppe2.Items.Add("Lieferschein")
                cbgruppe2.Items.Add("Rechnung")
                cbgruppe2.Enabled = True

            Case "Einkauf"
                cbgruppe2.Items.Add("")
                cbgruppe2.Items.Add("Anfrage")
                cbgruppe2.Items.Add("Bestellung")
                cbgruppe2.Items.Add("Lieferschein")
                cbgruppe2.Items.Add("Rechnung")
                cbgruppe2.Enabled = True

            Case Else
        End Select

        Label3.Text = cbgruppe1.Text & " - ID"
        Label4.Text = cbgruppe1.Text & " - Suchwort"


        ' txtgruppe receives the upper-cased group name, e.g. KUNDE.
        txtgruppe.Text = cbgruppe1.Text.ToUpper

        txtid.ReadOnly = False
        txtsuch.ReadOnly = False

        txtid.BackColor = xFelderFarbeBearbeiten
        txtsuch.BackColor = xFelderFarbeBearbeiten
        txtid.Text = Nothing
        txtsuch.Text = Nothing

        DGVForm1.Rows.Clear()

    End Sub

    ''' <summary>
    ''' Search, permission lookup and formatting must run in this order. The permission step reads
    ''' cells the search filled, and the formatting works on the finished rows.
    ''' </summary>
    Private Sub cmdstart_Click(sender As Object, e As EventArgs) Handles cmdstart.Click

        If txtschlag.Text = Nothing Then txtschlag.Text = "%"

        DGVForm1Dokumente()
        BerechtigungDokumenteDGVForm1()
        DGVFormat1()

    End Sub
    ''' <summary>
    ''' Opens the clicked document when the show-button column is selected and the row's view right
    ''' is True. Both temp folders are emptied first.
    ''' </summary>
    Private Sub DGVForm1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVForm1.CellClick

        Try
            ' Clearing TMP first matters because zip extraction fails when a target file already
            ' exists.
            Dim xFiles As String() = System.IO.Directory.GetFiles(userDir & "\MyFreeArchiv\TMP") 'Dateien in einem Verzeichnis auslesen
            For Each tmpDatei As String In xFiles
                System.IO.File.Delete(tmpDatei)
            Next
        Catch ex As Exception

        End Try

        Try
            Dim xFiles As String() = System.IO.Directory.GetFiles("C:\MJCWAWIDMSFiles") 'Dateien in einem Verzeichnis auslesen
            For Each tmpDatei As String In xFiles
                System.IO.File.Delete(tmpDatei)
            Next
        Catch ex As Exception

        End Try


        If DGVForm1.CurrentRow.Cells("btnbildzeigen1").Selected = True Then
            If DGVForm1.CurrentRow.Cells("tblanzeigen1").Value = False Then
                MsgBox(xBerechtigungKeine, vbInformation, xProduktName)
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor

            Datei = dbpathimagetmp & "Gezippt.zip"

            ' Called with the zip path and the row's document id, before that path is extracted as
            ' a zip archive.
            ObjektStreamIMG.objekt_stream_MyFreeArchiv_zeigenOCR(Datei, DGVForm1.CurrentRow.Cells("txtbildid1").Value)

            Dim xAngezeigt As String = Datei
            Dim xSource As String = xAngezeigt
            Dim xZielVerzeichnis As String = userDir & "\MyFreeArchiv\TMP"

            'Read Zip Archive
            Try : System.IO.Compression.ZipFile.ExtractToDirectory(xSource, xZielVerzeichnis) : Catch ex As Exception : End Try


            Dim words As String()
            Dim zippedOrgName As String
            Dim xhoingsplit As Int32

            ' The extracted file is expected under the last segment of the stored path, e.g.
            ' ...\TMP\rechnung.pdf.
            words = Split(DGVForm1.CurrentRow.Cells("txtbildpfad1").Value, "\")
            xhoingsplit = words.Length - 1
            zippedOrgName = words(xhoingsplit)
            ID = xZielVerzeichnis & Chr(92) & zippedOrgName

            Try
                System.Diagnostics.Process.Start(ID)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, xProduktName)
            End Try
        End If

        'GZ löschen
        If System.IO.File.Exists(userDir & "\MyFreeArchiv\TMP\Gezippt.zip") Then
            System.IO.File.Delete(userDir & "\MyFreeArchiv\TMP\Gezippt.zip")
        End If

        Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' Same search sequence as cmdstart_Click, then shows the row count and resets the id and
    ''' search boxes for the next query.
    ''' </summary>
    Private Sub OK1_Click(sender As Object, e As EventArgs) Handles OK1.Click

        DGVForm1Dokumente()
        BerechtigungDokumenteDGVForm1()
        DGVFormat1()
        txtdatensätze2.Text = DGVForm1.Rows.Count
        txtid.ReadOnly = False
        txtsuch.ReadOnly = False
        txtid.BackColor = xFelderFarbeBearbeiten
        txtsuch.BackColor = xFelderFarbeBearbeiten
        txtid.Text = Nothing
        txtsuch.Text = Nothing

    End Sub

    Private Sub Cancel1_Click(sender As Object, e As EventArgs) Handles Cancel1.Click
        Me.Close()
    End Sub

    Private Sub txtschlag_TextChanged(sender As Object, e As EventArgs) Handles txtschlag.TextChanged
        DGVForm1.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Id and search word are exclusive. Typing an id locks the search box and clears the grid;
    ''' emptying the id unlocks it again.
    ''' </summary>
    Private Sub txtid_TextChanged(sender As Object, e As EventArgs) Handles txtid.TextChanged
        If Len(txtid.Text) > 0 Then
            txtsuch.ReadOnly = True
            txtsuch.BackColor = xFelderFarbeDefaultColor
            DGVForm1.Rows.Clear()

        Else
            txtsuch.ReadOnly = False
            txtsuch.BackColor = xFelderFarbeBearbeiten
        End If
    End Sub
    ''' <summary>
    ''' After an id is entered, any search word is removed so only one criterion reaches the query.
    ''' </summary>
    Private Sub txtid_Validated(sender As Object, e As EventArgs) Handles txtid.Validated

        DGVForm1.Rows.Clear()

        If txtid.Text = Nothing Then
            Exit Sub
        Else
            If txtsuch.Text = Nothing Then
            Else
                txtsuch.Text = Nothing
            End If
        End If

    End Sub
    ''' <summary>
    ''' Mirror of the id handler: a search word locks the id box until the word is removed.
    ''' </summary>
    Private Sub txtsuch_TextChanged(sender As Object, e As EventArgs) Handles txtsuch.TextChanged
        If Len(txtsuch.Text) > 0 Then
            DGVForm1.Rows.Clear()
            txtid.ReadOnly = True
            txtid.BackColor = xFelderFarbeDefaultColor
        Else
            txtid.ReadOnly = False
            txtid.BackColor = xFelderFarbeBearbeiten
        End If
    End Sub

    Private Sub txtsuch_Validated(sender As Object, e As EventArgs) Handles txtsuch.Validated
        DGVForm1.Rows.Clear()
        If txtsuch.Text = Nothing Then
            Exit Sub
        Else
            If txtid.Text = Nothing Then
            Else
                txtid.Text = Nothing
            End If

        End If
    End Sub
    ''' <summary>
    ''' Passes the current object to the selection dialog through the shared values gid, MaskName,
    ''' MaskModus and xdmsgruppe, then loads the object the dialog left in gid.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        gid = Nothing
        MaskName = "DMSSUCHE"
        MaskModus = "Z"
        xdmsgruppe = xdbspalte.Text

        If IsNumeric(txtobjektid.Text) = True Then
            gid = txtobjektid.Text
        End If

        ' gid falls back to the short description, or to "%" when that is empty too.
        If gid = Nothing Then
            If txtkurzbeschreibung.Text = Nothing Then
                gid = "%"
            Else
                gid = txtkurzbeschreibung.Text
            End If
        End If

        frmauswahlbenutzer.ShowDialog()

        ' Whatever the dialog left in gid becomes the object id before its stored descriptions are
        ' read.
        txtobjektid.Text = gid
        DokumentedatenLesen()


        gid = Nothing

        ' The Betrieb group locks all three fields after the selection; every other group keeps
        ' them editable.
        If cbgruppe.Text = "Betrieb" Then
            txtobjektid.ReadOnly = True
            txtkurzbeschreibung.ReadOnly = True
            txtbeschreibung.ReadOnly = True

            txtobjektid.BackColor = xFelderFarbeDefaultColor
            txtkurzbeschreibung.BackColor = xFelderFarbeDefaultColor
            txtbeschreibung.BackColor = xFelderFarbeDefaultColor

        Else
            txtobjektid.BackColor = xFelderFarbeBearbeiten
            txtkurzbeschreibung.BackColor = xFelderFarbeBearbeiten
            txtbeschreibung.BackColor = xFelderFarbeBearbeiten

            txtobjektid.ReadOnly = False
            txtkurzbeschreibung.ReadOnly = False
            txtbeschreibung.ReadOnly = False
        End If
    End Sub
End Class
