' The form records a short and a long description for an object id within a document group, kept
' in tbldokumentedaten. It also searches archived documents in tbldokumente by customer or sales
' id or by a search word, and shows them in a grid with display, edit and delete flags. On load
' the group combo is filled from tblcbgruppe, together with parallel lists of ids, group keys and
' column names that share the combo's index. OK replaces the object's description row, and when
' xtreewoher is not "1" it also writes a tilde-separated file. The search runs DGVForm1Dokumente,
' then BerechtigungDokumenteDGVForm1, then DGVFormat1, because the later two work on the rows the
' first one loads. Each database method opens and closes the shared connection con itself, so none
' may be called while con is still open.
Imports System.IO
Imports System.Text
Imports FirebirdSql.Data.FirebirdClient
Imports System
Imports System.Data
Imports System.IO.Compression
Public Class frmdmssuche
    ''' <summary>
    ''' Start height of the form; mode "3" raises it to 750 in Load before applying it.
    ''' </summary>
    Dim lngHeight As Long = 600
    Dim lngWidth As Long = 1200
    Dim xabbruch As String = "N"
    ''' <summary>
    ''' Path of the output file. DateiSchreibenDMS sets it and DateiAppendDMS appends to it, so the
    ''' write must come before any append.
    ''' </summary>
    Dim DateiDMS As String
    ''' <summary>
    ''' Text buffer for the output file. On the OK path it is empty when DateiSchreibenDMS writes
    ''' it, which starts the file afresh; DateiAufbauenDMS then fills it, appends it and empties it
    ''' again.
    ''' </summary>
    Dim xListe As String
    Dim xmemo01 As String
    Dim xCmdCommandText As String
    ''' <summary>
    ''' Shared, because the Shared method DokumentZeigen shows this message and has no form
    ''' instance.
    ''' </summary>
    Shared xBerechtigungKeine As String = "Sie haben keine Berechtigung!"
    'dgvform1dokumente
    Dim Datei As String
    Dim ID As String
    Dim anzahl As Integer
    ''' <summary>
    ''' Group key such as "KUNDE", taken from xcbwandel on selection. It goes into the output file
    ''' record and into the key passed back on closing.
    ''' </summary>
    Dim xcbgruppe As String
    ''' <summary>
    ''' IDs, xcbwandel and xcbdbfeld are appended to in the same loop of CBGRUPPEEINTRAGEN, so entry
    ''' n of each list belongs to combo item n.
    ''' </summary>
    Public IDs As New List(Of Integer)
    Public xcbwandel As New List(Of String)
    Public xcbsql As New List(Of String)
    Public xcbdbfeld As New List(Of String)
    Dim xcbgruppeid As String
    Dim xcbwandelid As String
#Region "Sub's"
    ''' <summary>
    ''' Reads the user id and user name from the current user's registry key; GetValue returns the
    ''' given default Nothing when the key or value is absent.
    ''' </summary>
    Sub Benutzer()
        xpwid = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "Benutzer", Nothing)
        xbenutzer = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "Benutzername", Nothing)
    End Sub
    ''' <summary>
    ''' Sets xnewid to the highest id in tbldokumentedaten plus one, using its own connection
    ''' conlid. For example, a maximum of 41 gives 42, and an empty table gives 1.
    ''' </summary>
    Sub letzteIDermitteln()
    Try
            conlid.Open()
            cmdlid.CommandText = "SELECT MAX(id) FROM tbldokumentedaten "
            ' On an empty table MAX returns NULL, and DBNull.ToString yields an empty string,
            ' which this length test catches.
            If Len(cmdlid.ExecuteScalar().ToString()) = 0 Then
                xnewid = 0
            Else
                xnewid = cmdlid.ExecuteScalar()
            End If
    Catch ex As Exception
        MsgBox(ex.Message)
    Finally
        conlid.Close()
    End Try
        ' This runs after the Try block, so the value is incremented even when the query failed;
        ' in that case it is the previous xnewid plus one.
        xnewid = xnewid + 1
    End Sub
    ''' <summary>
    ''' Replaces the description for one object: rows with spalte1 = object id and spalte2 = group
    ''' column are deleted, and one new row is inserted. Single quotes in the texts are doubled
    ''' before they go into the SQL literals. The delete and the insert sit in separate Try blocks,
    ''' so the insert still runs when the delete fails.
    ''' </summary>
    Sub DokumentedatenBearbeiten()
        Try
            con.Open()
            cmd.CommandText = "select count(*) from tbldokumentedaten where spalte1 = '" & Replace(txtobjektid.Text, "'", "''") & "' and spalte2 = '" & Replace(xdbspalte.Text, "'", "''") & "'"
            Dim result As Integer = cmd.ExecuteScalar
            If result > 0 Then
                cmd.CommandText = "delete from tbldokumentedaten where spalte1 = '" & Replace(txtobjektid.Text, "'", "''") & "' and spalte2 = '" & Replace(xdbspalte.Text, "'", "''") & "'"
                anzahl = cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
        Try
            con.Open()
            xCmdCommandText = "insert into tbldokumentedaten "
            xCmdCommandText += "(spalte1,spalte2,spalte3,spalte4,id,"
            xCmdCommandText += "ablage,erfass,erfassname )"
            xCmdCommandText += "values ('" & Replace(txtobjektid.Text, "'", "''") & "', '"
            xCmdCommandText += Replace(xdbspalte.Text, "'", "''") & "', '"
            xCmdCommandText += Replace(txtkurzbeschreibung.Text, "'", "''") & "', '"
            xCmdCommandText += Replace(txtbeschreibung.Text, "'", "''") & "', '"
            ' letzteIDermitteln uses conlid rather than con, so it can run while con is open. It
            ' has to run here, before xnewid is added to the statement.
            letzteIDermitteln()
            xCmdCommandText += xnewid & "', '"
            ' ablage 'nein' marks the row as current; the other queries here only read rows with
            ' that value. The timestamp is inserted as Date.Now converted to text in the current
            ' culture.
            xCmdCommandText += "nein', '" & Date.Now & "', '" & Replace(xbenutzer, "'", "''") & "')"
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
    ''' Copies spalte3 and spalte4 of the matching rows into the short and long description. If
    ''' several rows match, the last one read wins. A NULL column leaves its field unchanged.
    ''' </summary>
    Sub DokumentedatenLesen()
        Try
            con.Open()
            cmd.CommandText = "select * from tbldokumentedaten where spalte1 = '" & Replace(txtobjektid.Text, "'", "''") & "' and spalte2 = '" & Replace(xdbspalte.Text, "'", "''") & "'"
            reader = cmd.ExecuteReader()
            While reader.Read
                If Not IsDBNull(reader("spalte3")) Then txtkurzbeschreibung.Text = RTrim(reader("spalte3"))
                If Not IsDBNull(reader("spalte4")) Then txtbeschreibung.Text = RTrim(reader("spalte4"))
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Counts the rows for object id and group column. If there are none, both description fields
    ''' are cleared; otherwise the rows are loaded into them.
    ''' </summary>
    Sub DokumentenDatenSuchen()
        Try
            con.Open()
            cmd.CommandText = "select count(*) from tbldokumentedaten where spalte1 = '" & Replace(txtobjektid.Text, "'", "''") & "' and spalte2 = '" & Replace(xdbspalte.Text, "'", "''") & "'"
            Dim result As Integer = cmd.ExecuteScalar
            If result > 0 Then
                ' DokumentedatenLesen opens con itself, and opening a connection that is already
                ' open throws, so con is closed first. The second Close in Finally then has no
                ' effect on a closed connection.
                con.Close()
                DokumentedatenLesen()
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
    ''' The file name comes from the object id. For id 123 it is DMS.123.txt in the mask-call folder
    ''' FILEPATHMASKENAUFRUF of MyFreeArchiv.ini, which the login polls (C:\MyFreeArchivDMS\ when the
    ''' ini has none).
    ''' </summary>
    Sub DateiSchreibenDMS()
        ' Fallback folder. Ini lines have the form "KEY|value", and the last line with the key
        ' wins. Any read or split error ends the scan silently and keeps whatever folder was found
        ' up to then.
        Dim xordner As String = "C:\MyFreeArchivDMS\"
        Try
            For Each xzeile As String In File.ReadAllLines(userDir & "\MyFreeArchiv\MyFreeArchiv.ini", Encoding.Default)
                If xzeile.Split("|"c)(0) = "FILEPATHMASKENAUFRUF" Then xordner = xzeile.Split("|"c)(1)
            Next
        Catch ex As Exception
        End Try
        ' The folder is joined without a separator, so a configured value must end with a
        ' backslash: "D:\Masken\" gives D:\Masken\DMS.123.txt.
        DateiDMS = xordner & "DMS" & "." & txtobjektid.Text & ".txt"
        Try
            File.WriteAllText(DateiDMS, xListe, Encoding.Default)
        Catch ex As Exception
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
        End Try
    End Sub
    ''' <summary>
    ''' Builds one record of six "~"-terminated fields: id, long text, group key, short text, id
    ''' again, group column. For example: 123~Langtext~KUNDE~Kurz~123~spalte1001~. The record is
    ''' appended to DateiDMS, so DateiSchreibenDMS must have set that path first.
    ''' </summary>
    Sub DateiAufbauenDMS()
        'Datei beschreiben
        xListe = Nothing
        xmemo01 = Nothing
        xListe += txtobjektid.Text & "~" & txtbeschreibung.Text & "~" & xcbgruppe & "~" & txtkurzbeschreibung.Text & "~" & txtobjektid.Text & "~" & xdbspalte.Text & "~"
        DateiAppendDMS()
        'Datei beschreiben
        xListe = Nothing
    End Sub
    ''' <summary>
    ''' Appends the buffer to DateiDMS. A failure only shows a message, and the caller goes on.
    ''' </summary>
    Sub DateiAppendDMS()
        Try
            File.AppendAllText(DateiDMS, xListe, Encoding.Default)
        Catch ex As Exception
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
        End Try
    End Sub
    ''' <summary>
    ''' Sets the A/B/L flags for every row not owned by the current user. It looks up tbldokrechtep
    ''' by the row's tblxpwid1 value (spalte2) and its tblanzgruppe value (spalte1). Each flag
    ''' becomes True only when its column reads exactly "True" after trimming. Rows without a match
    ''' keep the False set during loading, and if several rows match, the last one wins.
    ''' </summary>
    Sub BerechtigungDokumenteDGVForm1()
        Dim z As Integer
        Dim lastRow As Integer
        lastRow = DGVForm1.Rows.Count - 1

        ' con is opened outside the Try, so a failed open reaches the caller. An error inside the
        ' loop stops the remaining rows but still closes con.
        con.Open()
        Try
            For z = 0 To lastRow
                ' Owner rows already carry all flags True from DGVForm1Dokumente and are not
                ' checked again.
                If DGVForm1.Rows(z).Cells("tblichbins").Value = True Then
                    Continue For
                End If
                cmd.CommandText = "select * from tbldokrechtep where spalte2 = '" & Replace(CStr(DGVForm1.Rows(z).Cells("tblxpwid1").Value), "'", "''") & "' and ablage = 'nein' and spalte1 = '" & Replace(CStr(DGVForm1.Rows(z).Cells("tblanzgruppe").Value), "'", "''") & "'"
                reader = cmd.ExecuteReader()
                While reader.Read
                    With DGVForm1
                        If Not IsDBNull(reader("spalte4")) Then .Rows(z).Cells("tblanzeigen1").Value = (RTrim(reader("spalte4")) = "True")
                        If Not IsDBNull(reader("spalte5")) Then .Rows(z).Cells("tblbearbeiten1").Value = (RTrim(reader("spalte5")) = "True")
                        If Not IsDBNull(reader("spalte6")) Then .Rows(z).Cells("tblloeschen1").Value = (RTrim(reader("spalte6")) = "True")
                    End With
                End While
                reader.Close()
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        con.Close()
    End Sub
    ''' <summary>
    ''' Sets widths, headers and visibility by column name. Any missing column name throws and skips
    ''' the rest of that first block; the tooltips and the autoresize still run.
    ''' </summary>
    Sub DGVFormat1()
        Dim z As Integer
        Try
            DGVForm1.Columns.Item("tpos1").Width = 50
            DGVForm1.Columns.Item("txtbildid1").Width = 50
            DGVForm1.Columns.Item("txtbildpfad1").Width = 280
            DGVForm1.Columns.Item("btnbildsuchen1").Width = 20
            DGVForm1.Columns.Item("btnbildzeigen1").Width = 20
            DGVForm1.Columns.Item("txtartid1").Width = 100
            DGVForm1.Columns.Item("txtabasid1").Width = 100
            DGVForm1.Columns.Item("art1").Width = 130
            DGVForm1.Columns.Item("bildnr1").Width = 80
            DGVForm1.Columns.Item("bildart1").Width = 100
            DGVForm1.Columns.Item("bildbesch1").Width = 450
            DGVForm1.Columns.Item("lkz1").Width = 20
            DGVForm1.Columns.Item("aw11").Width = 20
            DGVForm1.Columns.Item("aw21").Width = 20
            DGVForm1.Columns.Item("aw31").Width = 20
            DGVForm1.Columns.Item("tblanzeigen1").Width = 30
            DGVForm1.Columns.Item("tblbearbeiten1").Width = 30
            DGVForm1.Columns.Item("tblloeschen1").Width = 30
            DGVForm1.Columns.Item("tblanzeigen1").HeaderText = "A"
            DGVForm1.Columns.Item("tblbearbeiten1").HeaderText = "B"
            DGVForm1.Columns.Item("tblloeschen1").HeaderText = "L"
            DGVForm1.Columns.Item("tblanzgruppe").Width = 30
            DGVForm1.Columns.Item("tblanzgruppe").HeaderText = "B-Gruppe"
            DGVForm1.Columns.Item("tpos1").Visible = False
            DGVForm1.Columns.Item("txtbildid1").Visible = False
            DGVForm1.Columns.Item("txtartid1").Visible = False
            DGVForm1.Columns.Item("txtabasid1").Visible = False
            DGVForm1.Columns.Item("art1").Visible = False
            DGVForm1.Columns.Item("bildnr1").Visible = False
            DGVForm1.Columns.Item("bildart1").Visible = False
            DGVForm1.Columns.Item("aw11").Visible = False
            DGVForm1.Columns.Item("aw21").Visible = False
            DGVForm1.Columns.Item("aw31").Visible = False
            DGVForm1.Columns.Item("tlfileart1").Visible = False
            DGVForm1.Columns.Item("tbldmsid1").Visible = False
            DGVForm1.Columns.Item("btnbildsuchen1").Visible = False
            DGVForm1.Columns.Item("tlfilename1").Visible = False
            DGVForm1.Columns.Item("lkz1").Visible = False
            DGVForm1.Columns.Item("tpos1").Visible = False
            DGVForm1.Columns.Item("tblichbins").Visible = False
            DGVForm1.Columns.Item("tblbearbgruppe").Visible = False
            DGVForm1.Columns.Item("tblloegruppe").Visible = False
            DGVForm1.Columns.Item("bildbesch1").Visible = False
            DGVForm1.Columns.Item("tblxpwid1").Visible = False
            DGVForm1.Columns.Item("txtbildpfad1").Visible = False
            DGVForm1.Columns.Item("tblnurpfad1").Visible = False
            DGVForm1.Columns.Item("tblordnerstruktur1").Visible = False
            DGVForm1.Columns.Item("tblordnerstrukturorginal1").Visible = False
            DGVForm1.Columns.Item("tpos1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGVForm1.Columns.Item("tldateilength1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
        Dim lastRow As Integer
        lastRow = DGVForm1.Rows.Count - 1
        Try
            For z = 0 To lastRow
                DGVForm1.Rows(z).Cells("tblanzeigen1").ToolTipText = "A(nzeigen)" & vbNewLine & "Dokumentenarchiv-Objekte"
                DGVForm1.Rows(z).Cells("tblbearbeiten1").ToolTipText = "B(earbeiten)" & vbNewLine & "Dokumentenarchiv-Objekte"
                DGVForm1.Rows(z).Cells("tblloeschen1").ToolTipText = "L(öschen)" & vbNewLine & "Dokumentenarchiv-Objekte"
            Next
        Catch ex As Exception
        End Try
        ' The autoresize can replace the widths set above, so bildbesch1 is given its width
        ' afterwards to keep 250.
        DGVForm1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)

        DGVForm1.Columns.Item("bildbesch1").Width = 250
    End Sub
    ''' <summary>
    ''' Loads current documents (ablage 'nein', spalte7 = '1') into the grid, filtered by the chosen
    ''' group, and sorted by spalte9. The grid is hidden during loading and shown again only when it
    ''' has rows.
    ''' </summary>
    Sub DGVForm1Dokumente()
        Dim xpfad As String
        Dim xcbgruppeupper As String = txtgruppe.Text.ToUpper
        DGVForm1.Visible = False
        Cursor = Cursors.WaitCursor
        con.Open()
        Try
            xCmdCommandText = "select * from tbldokumente where ablage = 'nein' and spalte7 = '1'"
            ' An empty id or a numeric id passes. Anything else aborts the search; Exit Sub inside
            ' the Try still runs Finally, so con gets closed.
            If txtid.Text = Nothing Then
            ElseIf IsNumeric(txtid.Text) Then
            Else
                MsgBox("Nur Numerische Werte erlaubt", MsgBoxStyle.Information, xProduktName)
                txtid.Text = Nothing
                Cursor = Cursors.Default
                DGVForm1.Visible = DGVForm1.Rows.Count > 0
                Exit Sub
            End If
            ' With no group chosen, the rows are filtered by spalte1 = id, so an empty id matches
            ' only an empty spalte1. For "Kunde" and "Verkauf", spalte22 is searched for marked
            ' tokens. Other groups get no extra filter.
            Select Case cbgruppe1.Text
                Case Nothing
                    xCmdCommandText += " and spalte1 = '" & Replace(txtid.Text, "'", "''") & "'"
                Case Else
                    Select Case cbgruppe1.Text
                        Case "Kunde"
                            If txtid.Text = Nothing Then
                            Else
                                ' The id is wrapped in markers on both sides, so id 17 gives like
                                ' '%@KID@17@KID@%' and does not match a stored @KID@170@KID@.
                                xCmdCommandText += " and spalte22 like '%" & "@KID@" & Replace(txtid.Text, "'", "''") & "@KID@" & "%'"
                            End If
                            If txtsuch.Text = Nothing Then
                            Else
                                ' The search word is upper-cased before matching, so it only finds
                                ' words stored in upper case inside spalte22.
                                xCmdCommandText += " and spalte22 like '%" & "@KSU@" & Replace(txtsuch.Text.ToUpper, "'", "''") & "@KSU@" & "%'"
                            End If
                        Case "Verkauf"
                            If txtid.Text = Nothing Then
                            Else
                                xCmdCommandText += " and spalte22 like '%" & "@OID@" & Replace(txtid.Text, "'", "''") & "@OID@" & "%'"
                            End If
                            If txtsuch.Text = Nothing Then
                            Else
                                xCmdCommandText += " and spalte22 like '%" & "@OSU@" & Replace(txtsuch.Text.ToUpper, "'", "''") & "@OSU@" & "%'"
                            End If
                    End Select
            End Select
            xCmdCommandText += " ORDER BY spalte9 ASC"
            cmd.CommandText = xCmdCommandText
            reader = cmd.ExecuteReader()
            DGVForm1.Rows.Clear()
            Dim k As Integer
            While reader.Read
                With DGVForm1
                    ' Rows.Add returns the index of the new row, which the following lines use to
                    ' fill its cells.
                    k = .Rows.Add()
                    .Rows(k).Cells("txtbildid1").Value = RTrim(reader("id"))
                    .Rows(k).Cells("txtbildpfad1").Value = RTrim(reader("spalte2"))
                    .Rows(k).Cells("txtartid1").Value = RTrim(reader("spalte1"))
                    .Rows(k).Cells("tpos1").Value = RTrim(reader("spalte3"))
                    .Rows(k).Cells("bildbesch1").Value = RTrim(reader("spalte4"))
                    If Not IsDBNull(reader("spalte6")) Then .Rows(k).Cells("tlastwritedatum1").Value = RTrim(reader("spalte6"))
                    If Not IsDBNull(reader("spalte8")) Then .Rows(k).Cells("tldateilength1").Value = RTrim(reader("spalte8"))
                    If Not IsDBNull(reader("spalte9")) Then .Rows(k).Cells("tlfilename1").Value = RTrim(reader("spalte9"))
                    If Not IsDBNull(reader("spalte2")) Then
                        xpfad = RTrim(reader("spalte2"))
                        ' Keeps the last path segment as the file name: "C:\Akten\Rechnung.pdf"
                        ' gives "Rechnung.pdf".
                        Dim xstr() As String = xpfad.Split("\")
                        Dim j As Integer = xstr.Length() - 1
                        .Rows(k).Cells("tbldateinamesuffix").Value = xstr(j)
                    End If
                    If Not IsDBNull(reader("spalte10")) Then .Rows(k).Cells("tlfileart1").Value = RTrim(reader("spalte10"))
                    If Not IsDBNull(reader("spalte14")) Then .Rows(k).Cells("tbldmsid1").Value = RTrim(reader("spalte14"))
                    If Not IsDBNull(reader("spalte15")) Then .Rows(k).Cells("tblnurpfad1").Value = RTrim(reader("spalte15"))
                    If Not IsDBNull(reader("spalte16")) Then .Rows(k).Cells("tblordnerstruktur1").Value = RTrim(reader("spalte16"))
                    If Not IsDBNull(reader("spalte17")) Then .Rows(k).Cells("tblordnerstrukturorginal1").Value = RTrim(reader("spalte17"))
                    ' Every row starts with no rights; the grid cells are set to False here so
                    ' that the Boolean comparisons later always find a value.
                    .Rows(k).Cells("tblanzeigen1").Value = False
                    .Rows(k).Cells("tblloeschen1").Value = False
                    .Rows(k).Cells("tblbearbeiten1").Value = False
                    .Rows(k).Cells("tblichbins").Value = False
                    If Not IsDBNull(reader("spalte18")) Then
                        .Rows(k).Cells("tblxpwid1").Value = RTrim(reader("spalte18"))
                        ' Rows whose spalte18 equals the logged-in user id get all rights and
                        ' tblichbins, which makes BerechtigungDokumenteDGVForm1 skip them.
                        If xpwid = .Rows(k).Cells("tblxpwid1").Value Then
                            .Rows(k).Cells("tblanzeigen1").Value = True
                            .Rows(k).Cells("tblloeschen1").Value = True
                            .Rows(k).Cells("tblbearbeiten1").Value = True
                            .Rows(k).Cells("tblichbins").Value = True
                        End If
                    End If
                    If Not IsDBNull(reader("spalte21")) Then .Rows(k).Cells("tblanzgruppe").Value = RTrim(reader("spalte21"))
                End With
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, xProduktName)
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
    ''' Fills a fixed list of eight group names; their upper-case forms are the cases that
    ''' CBGRUPPEEINTRAGWANDEL maps.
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
    ''' Loads the groups from tblcbgruppe, sorted numerically by spalte3 through the CAST, so "10"
    ''' comes after "9". For each row it adds the display text spalte1 to the combo, and its id, key
    ''' spalte2 and column spalte5 to the parallel lists.
    ''' </summary>
    Sub CBGRUPPEEINTRAGEN()
        cbgruppe.Items.Clear()
        Try
            con.Open()
            cmd.CommandText = "select * from tblcbgruppe where ablage = 'nein' ORDER by CAST(spalte3 as DEC) "
            reader = cmd.ExecuteReader()
            While reader.Read
                cbgruppe.Items.Add(reader("spalte1"))
                IDs.Add(reader("id"))
                xcbwandel.Add(reader("spalte2"))
                xcbdbfeld.Add(reader("spalte5"))
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Maps the upper-cased combo text to a group key, for example "Personalakte" to "MITARBEITER".
    ''' Text that matches no case leaves xcbgruppe unchanged.
    ''' </summary>
    Sub CBGRUPPEEINTRAGWANDEL()
        Dim VarName As String
        VarName = cbgruppe.Text.ToUpper
        Select Case VarName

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
        End Select
    End Sub
#End Region
    ''' <summary>
    ''' Empties the temp folder. Only when xtreewoher is "1" and an object id is present does it
    ''' pass back a key such as "123_KUNDE_Kurztext_spalte1001" (id, group, short text, the
    ''' group's object column) in xdmssuchekey.
    ''' </summary>
    Private Sub frmdmssuche_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Empties the temp folder. The first file that cannot be deleted, for example one still
        ' open in a viewer, ends the loop silently and leaves the rest.
        Try
            For Each foundFile As String In Directory.GetFiles(userDir + "\MyFreeArchiv\TMP")
                File.Delete(foundFile)
            Next
        Catch ex As Exception
        End Try
        ' Without an object id no key is passed back, whatever the mode.
        If txtobjektid.Text = Nothing Then
            xdmssuchekey = Nothing
            Exit Sub
        End If
        If xtreewoher = "1" Then
            xdmssuchekey = txtobjektid.Text & "_" & xcbgruppe & "_" & txtkurzbeschreibung.Text & "_" & xdbspalte.Text
        Else
            xdmssuchekey = Nothing
        End If
    End Sub
    Private Sub frmdmssuche_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ProviderStandardFB()
        ' The groups are loaded before cbgruppe.Text is set below, so that the text can match a
        ' loaded item.
        CBGRUPPEEINTRAGEN()
        xdmssuchekey = Nothing
        txtobjektid.Text = Nothing
        txtkurzbeschreibung.Text = Nothing
        txtbeschreibung.Text = Nothing
        'Imagetmp löschen
        Try
            ' Clears leftovers from earlier document views; errors are ignored, as on closing.
            For Each foundFile As String In Directory.GetFiles(userDir + "\MyFreeArchiv\TMP")
                File.Delete(foundFile)
            Next
        Catch ex As Exception
        End Try
        If xtreewoher = "1" Then
            Text = "Dokumenten-Archivierung und Verwaltung - Suche -"
        Else
            Text = "Dokumenten-Archivierung und Verwaltung - Suche -"
        End If
        Cursor.Current = Cursors.WaitCursor
        Visible = False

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

        ' When this text matches a loaded item, the combo selects it. That raises
        ' cbgruppe_SelectedIndexChanged, which sets xcbgruppe and xdbspalte and clears the three
        ' input fields.
        cbgruppe.Text = "Kundenakte"

        DGVForm1.Visible = False
        Visible = True
        WindowState = FormWindowState.Normal
        ' Modes "1" and "2" keep only the capture tab. Mode "3" keeps only the search tab, preset
        ' to customers, with the larger height and the grid colors.
        Select Case xtreewoher
            Case "1"
                TabControl1.TabPages.Remove(TabPage2)
                Height = lngHeight
                Width = lngWidth
            Case "2"
                TabControl1.TabPages.Remove(TabPage2)
                Height = lngHeight
                Width = lngWidth
            Case "3"
                ' Selected first: Mono does not show the page that becomes selected when the
                ' selected one is removed.
                TabControl1.SelectTab(TabPage2)
                TabControl1.TabPages.Remove(TabPage1)
                cbgruppe2.Items.Clear()
                cbgruppe2.Enabled = False
                cbgruppe1.Text = "Kunde"
                txtgruppe.Text = "KUNDE"
                lngHeight = 750
                Height = lngHeight
                Width = lngWidth

                DGVForm1.EnableHeadersVisualStyles = False
                DGVForm1.ColumnHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
                DGVForm1.RowHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
                DGVForm1.RowsDefaultCellStyle.BackColor = xFelderTabelleDefaultColor

        End Select
        ' Centers the form in the primary working area. For example, a width of 1920 with a form
        ' of 1200 gives Left = 360.
        Left = (Screen.PrimaryScreen.WorkingArea.Width - Width) / 2
        Top = (Screen.PrimaryScreen.WorkingArea.Height - Height) / 2
        txtdatensätze2.Text = "0"

        txtid.BackColor = xFelderFarbeBearbeiten
        txtsuch.BackColor = xFelderFarbeBearbeiten
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub frmdmssuche_Resize(sender As System.Object, e As System.EventArgs) Handles MyBase.Resize
    End Sub

    ''' <summary>
    ''' Normalizes a numeric id to a whole number without a leading zero, for example "0123" to
    ''' "123", and then loads any saved descriptions for it. Non-numeric input is cleared and focus
    ''' returns to the field.
    ''' </summary>
    Private Sub txtobjektid_Validated(sender As Object, e As System.EventArgs) Handles txtobjektid.Validated
        If txtobjektid.Text = Nothing Then Exit Sub
        If IsNumeric(txtobjektid.Text) Then
            ' The format has no decimal places, so a fraction is rounded: 123.6 becomes "124".
            txtobjektid.Text = Format(CDec(txtobjektid.Text), "##########0")
            txtobjektid.SelectionStart = Len(txtobjektid.Text)
            txtobjektid.ScrollToCaret()
            DokumentenDatenSuchen()
        Else
            txtobjektid.Text = Nothing
            txtobjektid.Focus()
            MsgBox("Nur numerische Werte erlaubt.", MsgBoxStyle.Information, xProduktName)
        End If

    End Sub

    Private Sub Cancel_Click(sender As System.Object, e As System.EventArgs) Handles Cancel.Click
        Close()
    End Sub
    ''' <summary>
    ''' Needs an object id. It saves the descriptions and copies the two texts into xMaskNameKurz
    ''' and xMaskNameLang. Outside mode "1" it also writes the output file: DateiSchreibenDMS first
    ''' sets the path and starts the file, then DateiAufbauenDMS appends the record.
    ''' </summary>
    Private Sub OK_Click(sender As System.Object, e As System.EventArgs) Handles OK.Click
        If txtobjektid.Text = Nothing Then
            MsgBox("Bitte Objekt - ID eintragen!", MsgBoxStyle.Critical, "Information")
            txtobjektid.Focus()
            Exit Sub
        End If
        DokumentedatenBearbeiten()
        xMaskNameKurz = txtkurzbeschreibung.Text
        xMaskNameLang = txtbeschreibung.Text
        If xtreewoher = "1" Then
        Else
            DateiSchreibenDMS()
            DateiAufbauenDMS()
        End If
        Close()
    End Sub

    ''' <summary>
    ''' Copies the id, key and column for the selected position from the parallel lists. An index of
    ''' -1, or one beyond the lists, throws, and the exception is swallowed, so the previous values
    ''' stay.
    ''' </summary>
    Private Sub cbgruppe_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbgruppe.SelectedIndexChanged
        Try
            xcbgruppeid = IDs(cbgruppe.SelectedIndex)
            xcbgruppe = xcbwandel(cbgruppe.SelectedIndex)
            xdbspalte.Text = xcbdbfeld(cbgruppe.SelectedIndex)
        Catch ex As Exception
        End Try
        Select Case cbgruppe.Text
            ' For this group the id and short text are the logged-in user's id and name and are
            ' locked. Every other group unlocks and clears the fields.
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
    ''' Verkauf and Einkauf get a subtype list with a blank first entry. For every group the labels
    ''' and txtgruppe follow the choice, and the inputs and the grid are cleared so that no results
    ''' from the previous group remain.
    ''' </summary>
    Private Sub cbgruppe1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbgruppe1.SelectedIndexChanged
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
        End Select
        Label3.Text = cbgruppe1.Text & " - ID"
        Label4.Text = cbgruppe1.Text & " - Suchwort"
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
    ''' An empty keyword becomes the wildcard "%". The three calls must stay in this order, because
    ''' rights and formatting apply to the rows just loaded.
    ''' </summary>
    Private Sub cmdstart_Click(sender As System.Object, e As System.EventArgs) Handles cmdstart.Click
        If txtschlag.Text = Nothing Then
            txtschlag.Text = "%"
        End If
        DGVForm1Dokumente()
        BerechtigungDokumenteDGVForm1()
        DGVFormat1()
    End Sub

    ''' <summary>
    ''' Every cell click is passed on; DokumentZeigen acts only when the selected cell is in the
    ''' show-button column.
    ''' </summary>
    Private Sub DGVForm1_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVForm1.CellClick
        DokumentZeigen(DGVForm1)
    End Sub

    ''' <summary>
    ''' The "Z" column of a document grid (this one and the archive window's): unpacks the stored
    ''' document into the user's TMP folder and opens it.
    ''' </summary>
    Public Shared Sub DokumentZeigen(ByVal DGVForm1 As DataGridView)
        Dim Datei As String
        Dim ID As String
        ' The temp folder is emptied first, because ZipFile.ExtractToDirectory throws when a file
        ' it extracts already exists there.
        Try
            For Each foundFile As String In Directory.GetFiles(userDir + "\MyFreeArchiv\TMP")
                File.Delete(foundFile)
            Next
        Catch ex As Exception
        End Try
        ' A second fixed folder is emptied in the same way, ignoring errors.
        Try
            For Each foundFile As String In Directory.GetFiles("C:\MJCWAWIDMSFiles")
                File.Delete(foundFile)
            Next
        Catch ex As Exception
        End Try

        If DGVForm1.CurrentRow.Cells("btnbildzeigen1").Selected() = True Then
            ' The display flag comes from loading or from BerechtigungDokumenteDGVForm1. Without
            ' it nothing is written or opened.
            If DGVForm1.CurrentRow.Cells("tblanzeigen1").Value = False Then
                MsgBox(xBerechtigungKeine, MsgBoxStyle.Information, xProduktName)
                Exit Sub
            End If
            DGVForm1.FindForm().Cursor = Cursors.WaitCursor

            'Ordnerstruktur Datei für Gezippte Datei in Filis bzw. Bilddatenbank anlegen
            Datei = dbpathimagetmp & "Gezippt.zip"
            ' Writes the stored document for the row's id as a zip archive to Datei.
            MyFreeArchivDLL.MyFreeArchivDLLFunktion.ObjektStreamIMG.objekt_stream_MyFreeArchiv_zeigenOCR(Datei, CInt(DGVForm1.CurrentRow.Cells("txtbildid1").Value))

            ' Extract file to directory.
            Dim zipPfad As String = Datei
            Dim zielPfad As String = userDir & "\MyFreeArchiv\TMP"
            Try
                ' Extraction errors are ignored; the open step below then uses whatever file is in
                ' the folder.
                ZipFile.ExtractToDirectory(zipPfad, zielPfad)
            Catch ex As Exception
            End Try

            ' Dateinamen lesen
            Dim strFullpath As String = DGVForm1.CurrentRow.Cells("txtbildpfad1").Value
            Dim neueAbteilungen() As String
            neueAbteilungen = Split(strFullpath, "\", -1)
            Dim i As Integer = neueAbteilungen.Length() - 1
            Dim strFolder As String = neueAbteilungen(i)
            ID = zielPfad & "\" & strFolder
            'zeigen
            Try
                ' Process.Start with a document path opens it in the application associated with
                ' its extension.
                Process.Start(ID)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, xProduktName)
            End Try

        End If

        ' Deletes the archive copy when it was written into the TMP folder. This block also runs
        ' when the clicked cell was not the show button.
        If File.Exists(userDir & "\MyFreeArchiv\TMP\Gezippt.zip") Then
            File.Delete(userDir & "\MyFreeArchiv\TMP\Gezippt.zip")
        End If
        DGVForm1.FindForm().Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs the same search sequence as cmdstart and shows the row count. It then clears and
    ''' unlocks both inputs for the next search.
    ''' </summary>
    Private Sub OK1_Click(sender As System.Object, e As System.EventArgs) Handles OK1.Click
        DGVForm1Dokumente()
        BerechtigungDokumenteDGVForm1()
        DGVFormat1()
        txtdatensätze2.Text = DGVForm1.Rows.Count()
        txtid.ReadOnly = False
        txtsuch.ReadOnly = False
        txtid.BackColor = xFelderFarbeBearbeiten
        txtsuch.BackColor = xFelderFarbeBearbeiten
        txtid.Text = Nothing
        txtsuch.Text = Nothing
    End Sub

    Private Sub Cancel1_Click(sender As System.Object, e As System.EventArgs) Handles Cancel1.Click
        Close()
    End Sub

    ''' <summary>
    ''' Any change to the keyword clears the grid, so the results shown always belong to the current
    ''' inputs.
    ''' </summary>
    Private Sub txtschlag_TextChanged(sender As Object, e As EventArgs) Handles txtschlag.TextChanged
        DGVForm1.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Id and search word exclude each other: typing an id locks the word field, and emptying the
    ''' id unlocks it again.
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
    ''' If both fields are filled when the id is left, the search word is dropped and the id is
    ''' kept.
    ''' </summary>
    Private Sub txtid_Validated(sender As Object, e As EventArgs) Handles txtid.Validated
        DGVForm1.Rows.Clear()
        If txtid.Text = Nothing Then
            Exit Sub
        End If
        If txtsuch.Text = Nothing Then
        Else
            txtsuch.Text = Nothing
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The mirror of txtid_TextChanged: a search word locks the id field.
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
    ''' <summary>
    ''' If both fields are filled when the word is left, the id is dropped and the search word is
    ''' kept.
    ''' </summary>
    Private Sub txtsuch_Validated(sender As Object, e As EventArgs) Handles txtsuch.Validated
        DGVForm1.Rows.Clear()
        If txtsuch.Text = Nothing Then
            Exit Sub
        End If
        If txtid.Text = Nothing Then
        Else
            txtid.Text = Nothing
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Passes the search context to frmauswahlbenutzer through the globals gid, MaskName, MaskModus
    ''' and xdmsgruppe. gid is the numeric id, or else the short text, or else "%" when both are
    ''' empty. Whatever the dialog leaves in gid becomes the object id, and its descriptions are
    ''' then loaded.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        gid = Nothing
        MaskName = "DMSSUCHE"
        MaskModus = "Z"
        xdmsgruppe = xdbspalte.Text
        If IsNumeric(txtobjektid.Text) Then
            gid = txtobjektid.Text
        End If
        If gid = Nothing Then
            If txtkurzbeschreibung.Text = Nothing Then
                gid = "%"
            Else
                gid = txtkurzbeschreibung.Text
            End If
        End If
        frmauswahlbenutzer.ShowDialog()
        txtobjektid.Text = gid
        DokumentedatenLesen()
        gid = Nothing
        ' For "Betrieb" all three fields are locked after the selection; every other group leaves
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
