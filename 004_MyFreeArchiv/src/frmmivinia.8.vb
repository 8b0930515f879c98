' Loads document records for the current ID and tree view name from the Firebird table
' tbldokumente into the grid DGVForm1, then lays out the grid's columns. DGVForm1DokumenteOCR runs
' one parameterized query over the shared fields con, cmd and reader, adds one grid row per
' record, and ticks the permission checkboxes on rows whose owner value equals xpwid. DGVFormat1
' sets column widths, header texts, visibility and per-row tooltips. Tooltips reach only rows
' already in the grid, so formatting takes full effect after the grid has been filled.
Imports FirebirdSql.Data.FirebirdClient

Partial Public Class frmmivinia
    Inherits System.Windows.Forms.Form

    Public Sub DGVForm1DokumenteOCR()
        ' In Visual Basic an empty string also equals Nothing, so a blank tree view name leaves
        ' the method before any database access and leaves the grid unchanged.
        If txttreeviewname.Text = Nothing Then
            Exit Sub
        End If
        Dim bbb As String = txtgruppe.Text


        ' The grid stays hidden while loading and is shown again at the end only if it holds rows.
        DGVForm1.Visible = False
        Dim nEnd As Integer
        Me.Cursor = Cursors.WaitCursor
        Try
            con.Open()
            ' Selects records with ablage 'nein' and spalte7 '1', whose spalte22 contains the ID
            ' tag and whose spalte16 equals the tree view name, sorted by spalte9.
            xCmdCommandText = "select * from tbldokumente where ablage = 'nein' and spalte7 = '1'"
            xCmdCommandText += " and spalte22 like @oid"
            xCmdCommandText += " and spalte16 = @treeviewname"

            xCmdCommandText += " ORDER BY spalte9 ASC"


            cmd.CommandText = xCmdCommandText
            cmd.Parameters.Clear()
            ' With txtID "5" the pattern is "%@OID@5@OID@%", which matches "@OID@5@OID@" anywhere
            ' in spalte22; the surrounding tags keep "5" from matching inside an ID such as "15".
            cmd.Parameters.AddWithValue("@oid", "%@OID@" & txtID.Text & "@OID@%")
            cmd.Parameters.AddWithValue("@treeviewname", txttreeviewname.Text)


            reader = cmd.ExecuteReader
            ' Rows are cleared only after the query has run, so if ExecuteReader throws, the
            ' previous rows stay in the grid.
            DGVForm1.Rows.Clear()
            Do While reader.Read()

                With DGVForm1
                    nEnd = .Rows.Add
                    ' These first five fields have no DBNull check; a NULL there cannot become a
                    ' string, so an exception jumps to the Catch and the load stops with the rows
                    ' added so far.
                    .Rows(nEnd).Cells("txtbildid1").Value = RTrim(reader.Item("id"))
                    .Rows(nEnd).Cells("txtbildpfad1").Value = RTrim(reader.Item("spalte2"))
                    .Rows(nEnd).Cells("txtartid1").Value = RTrim(reader.Item("spalte1"))
                    .Rows(nEnd).Cells("tpos1").Value = RTrim(reader.Item("spalte3"))
                    .Rows(nEnd).Cells("bildbesch1").Value = RTrim(reader.Item("spalte4"))
                    If Not IsDBNull(reader.Item("spalte6")) Then
                        .Rows(nEnd).Cells("tlastwritedatum1").Value = RTrim(reader.Item("spalte6"))
                    End If
                    If Not IsDBNull(reader.Item("spalte8")) Then
                        .Rows(nEnd).Cells("tldateilength1").Value = RTrim(reader.Item("spalte8"))
                    End If
                    If Not IsDBNull(reader.Item("spalte9")) Then
                        .Rows(nEnd).Cells("tlfilename1").Value = RTrim(reader.Item("spalte9"))
                    End If
                    If Not IsDBNull(reader.Item("spalte2")) Then
                        ' The file name is the last part after the final backslash:
                        ' "C:\Archiv\Rechnung.pdf" gives "Rechnung.pdf", and a value without a
                        ' backslash is used whole.
                        Dim ergebnis() As String = RTrim(reader.Item("spalte2")).Split("\")
                        Dim z As Integer = ergebnis.Length - 1
                        .Rows(nEnd).Cells("tbldateinamesuffix").Value = ergebnis(z)
                    End If
                    If Not IsDBNull(reader.Item("spalte10")) Then
                        .Rows(nEnd).Cells("tlfileart1").Value = RTrim(reader.Item("spalte10"))
                    End If
                    If Not IsDBNull(reader.Item("spalte14")) Then
                        .Rows(nEnd).Cells("tbldmsid1").Value = RTrim(reader.Item("spalte14"))
                    End If
                    If Not IsDBNull(reader.Item("spalte15")) Then
                        .Rows(nEnd).Cells("tblnurpfad1").Value = RTrim(reader.Item("spalte15"))
                    End If
                    If Not IsDBNull(reader.Item("spalte16")) Then
                        .Rows(nEnd).Cells("tblordnerstruktur1").Value = RTrim(reader.Item("spalte16"))
                    End If
                    If Not IsDBNull(reader.Item("spalte17")) Then
                        .Rows(nEnd).Cells("tblordnerstrukturorginal1").Value = RTrim(reader.Item("spalte17"))
                    End If

                    ' All four checkboxes start unticked and are ticked only in the owner match
                    ' below.
                    .Rows(nEnd).Cells("tblanzeigen1").Value = False
                    .Rows(nEnd).Cells("tblloeschen1").Value = False
                    .Rows(nEnd).Cells("tblbearbeiten1").Value = False
                    .Rows(nEnd).Cells("tblichbins").Value = False
                    If Not IsDBNull(reader.Item("spalte18")) Then
                        .Rows(nEnd).Cells("tblxpwid1").Value = RTrim(reader.Item("spalte18"))
                        ' When the record's spalte18 value equals the shared xpwid, all four flags
                        ' are set to True. Records with a NULL spalte18 keep every flag False.
                        If xpwid = .Rows(nEnd).Cells("tblxpwid1").Value Then
                            .Rows(nEnd).Cells("tblanzeigen1").Value = True
                            .Rows(nEnd).Cells("tblloeschen1").Value = True
                            .Rows(nEnd).Cells("tblbearbeiten1").Value = True
                            .Rows(nEnd).Cells("tblichbins").Value = True
                        End If
                    End If

                    If Not IsDBNull(reader.Item("spalte21")) Then
                        .Rows(nEnd).Cells("tblanzgruppe").Value = RTrim(reader.Item("spalte21"))
                    End If
                End With


            Loop
            reader.Close()

        Catch ex As Exception
            ' Two message boxes appear: a general one titled with xProduktName, then the exception
            ' text.
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, xProduktName)
            MsgBox(ex.Message)
        Finally
            ' Runs on success and on failure alike, leaving cmd without parameters and the reader
            ' and connection closed, so the shared objects are ready for the next caller.
            cmd.Parameters.Clear()
            If reader IsNot Nothing AndAlso Not reader.IsClosed Then
                reader.Close()
            End If
            con.Close()
        End Try
        ' Set after the Try block, so after a failure the count shows whatever rows remain in the
        ' grid.
        txtdatensätze4.Text = DGVForm1.Rows.Count

        Me.Cursor = Cursors.Default

        If DGVForm1.Rows.Count > 0 Then
            DGVForm1.Visible = True
        Else
            DGVForm1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Sets widths, header texts, visibility and alignment on named columns, then tooltips on each
    ''' existing row, and finally resizes the columns to fit their content.
    ''' </summary>
    Public Sub DGVFormat1()
        ' A column name missing from the grid makes Columns(...) return Nothing, and the next
        ' property access throws; the empty Catch then skips every setting after that line.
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
            DGVForm1.Columns("tbldmsid1").Width = 30
            DGVForm1.Columns("tbldmsid1").HeaderText = "Gruppe"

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
            ' The group column tbldmsid1 stays visible only when the ID is "1" and the group is
            ' "BETRIEB"; in every other case it is hidden.
            If txtID.Text = "1" And txtgruppe.Text = "BETRIEB" Then
            Else
                DGVForm1.Columns("tbldmsid1").Visible = False
            End If
            DGVForm1.Columns("tlfilename1").Visible = False
            DGVForm1.Columns("lkz1").Visible = False
            DGVForm1.Columns("tpos1").Visible = False
            DGVForm1.Columns("tblichbins").Visible = False
            DGVForm1.Columns("tblbearbgruppe").Visible = False
            DGVForm1.Columns("tblloegruppe").Visible = False
            DGVForm1.Columns("tbl1bildid").Visible = False
            DGVForm1.Columns("tblxpwid1").Visible = False
            DGVForm1.Columns("txtbildpfad1").Visible = False
            DGVForm1.Columns("tblnurpfad1").Visible = False
            DGVForm1.Columns("tblordnerstruktur1").Visible = False
            DGVForm1.Columns("tblordnerstrukturorginal1").Visible = False
            DGVForm1.Columns("tbltreekey").Visible = False
            DGVForm1.Columns("tbl1vgldatei").Visible = False
            DGVForm1.Columns("tblhash").Visible = False
            DGVForm1.Columns("lkz2").Visible = False
            DGVForm1.Columns("lkz3").Visible = False
            DGVForm1.Columns("spalte30").Visible = False
            DGVForm1.Columns("spalte31").Visible = False
            DGVForm1.Columns("spalte32").Visible = False
            DGVForm1.Columns("spalte33").Visible = False
            DGVForm1.Columns("spalte34").Visible = False
            DGVForm1.Columns("spalte35").Visible = False
            DGVForm1.Columns("spalte36").Visible = False
            DGVForm1.Columns("spalte37").Visible = False
            DGVForm1.Columns("spalte38").Visible = False
            DGVForm1.Columns("spalte39").Visible = False
            DGVForm1.Columns("spalte40").Visible = False
            DGVForm1.Columns("spalte30_1").Visible = False
            DGVForm1.Columns("spalte31_1").Visible = False
            DGVForm1.Columns("spalte32_1").Visible = False
            DGVForm1.Columns("spalte33_1").Visible = False
            DGVForm1.Columns("spalte34_1").Visible = False
            DGVForm1.Columns("spalte35_1").Visible = False
            DGVForm1.Columns("spalte36_1").Visible = False
            DGVForm1.Columns("spalte37_1").Visible = False
            DGVForm1.Columns("spalte38_1").Visible = False
            DGVForm1.Columns("spalte39_1").Visible = False
            DGVForm1.Columns("spalte40_1").Visible = False

            DGVForm1.Columns("tpos1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGVForm1.Columns("tldateilength1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Catch ex As Exception

        End Try


        ' With an empty grid MaxZ is -1, so the loop body does not run.
        Dim MaxZ As Integer = DGVForm1.Rows.Count - 1
        Try
            For x As Integer = 0 To MaxZ
                DGVForm1.Rows(x).Cells("btnbildsuchen1").ToolTipText = "Auswahl Ordner für Dokument"
                DGVForm1.Rows(x).Cells("btnbildzeigen1").ToolTipText = "Anzeigen des Dokumentes"
                DGVForm1.Rows(x).Cells("bildbesch1").ToolTipText = "Eingabe von Schlagworten zum Dokument"
                DGVForm1.Rows(x).Cells("tblanzgruppe").ToolTipText = "Berechtigungs-Gruppenid"
                ' vbNewLine splits each checkbox tooltip into two lines: the letter with its
                ' meaning, then the object type.
                DGVForm1.Rows(x).Cells("tblanzeigen1").ToolTipText = "A(nzeigen)" & vbNewLine & "Dokumentenarchiv-Objekte"
                DGVForm1.Rows(x).Cells("tblbearbeiten1").ToolTipText = "B(earbeiten)" & vbNewLine & "Dokumentenarchiv-Objekte"
                DGVForm1.Rows(x).Cells("tblloeschen1").ToolTipText = "L(öschen)" & vbNewLine & "Dokumentenarchiv-Objekte"

            Next
        Catch ex As Exception

        End Try

        ' Auto-sizing to all cells replaces the fixed widths set earlier with widths fitted to
        ' header and cell content.
        DGVForm1.AutoResizeColumns(System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells)

        ' Applied after auto-sizing so that the description column ends at 250, replacing both its
        ' earlier 450 and its content-based width.
        DGVForm1.Columns("bildbesch1").Width = 250


    End Sub


End Class
