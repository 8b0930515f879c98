' Three timers drive an unattended import that takes one waiting file per tick. Timer1 takes a JPL
' file found by OrdnerLesenDGVJPL, checks the licence, writes its rows into tbldokumentedaten,
' builds one ArchiveGrid row from the original document it names and hands that row to
' BearbeitenDokumenteDGVForm1. On success the original is moved into the Archiv folder; on failure
' the JPL file goes to the Fehler folder and an error line is logged. Timer3 takes a waiting PDF,
' extracts its text with pdftotext, lets PDFauslesen read it, moves the PDF to jplpathdok and may
' write a new JPL file for Timer1. Marker files on disk keep the handlers apart, and shared fields
' such as Filename, xFehler and xtreffer carry state between the called methods. Timer2 ends this
' program's processes when no MyFreeArchiv process is running.
Imports System
Imports System.IO
Imports System.Security
Imports System.Security.Permissions
Imports System.Text
Imports System.Windows.Forms
Imports System.Diagnostics
Imports FirebirdSql.Data.FirebirdClient
Imports System.Data.OleDb

Imports MyFreeArchiv = MyFreeArchivDLL.MyFreeArchivDLLFunktion

Partial Public Class frmimportsynchro
    Inherits Form

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' While the stop file exists the tick returns at once, so no file is read and no field is
        ' reset.
        If System.IO.File.Exists(filepathmaskenaufrufstop) = True Then
            Exit Sub
        End If

        ' DateiSchreibenSynchroUpdate creates this marker while a JPL import runs, and Timer3 also
        ' returns while it exists, so the two handlers never work on files at the same time.
        If System.IO.File.Exists(DateiSynchroupdate) = True Then
        Else

            ' OrdnerLesenDGVJPL fills the shared fields Filename, FileArt and Filenurname, which
            ' are copied into the text boxes below; an empty Filename means that no file is
            ' waiting and the tick only runs the reset at the end.
            OrdnerLesenDGVJPL()

            ImagePathBox.Text = Filename
            txtdateiart.Text = FileArt
            txtfilenurname.Text = Filenurname

            If ImagePathBox.Text = "" Then
            Else


                Try
                    ' A failure here only shows its message; the steps below still run on whatever
                    ' rows DocumentGrid holds.
                    ImportDatenJPL()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

                ' The pattern has no wildcards, so only the exact extension jpl is processed. Any
                ' other file keeps xtreffer at "N" and is deleted near the end of the tick.
                If txtdateiart.Text Like "jpl" = True Then

                    ' Prüfung ob Lizenz
                    If xSoftwareArt = "A" Then
                        ' AnzahlDokumente sets xFehler to "J" when the freeware document limit
                        ' yanzahldsfreeware is reached. Both import timers are then stopped, so no
                        ' further file is taken, and the jump sends this JPL file to the Fehler
                        ' folder.
                        AnzahlDokumente()

                        If xFehler = "J" Then
                            Timer1.Enabled = False
                            Timer1.Stop()
                            Timer3.Enabled = False
                            Timer3.Stop()
                            MsgBox("Dieses ist eine FREEWARE Lizenz. Sie können maximal " & yanzahldsfreeware & " Dokumente anlegen.", MsgBoxStyle.Critical, "Information")
                            xFehler = "J"
                            GoTo naechste1
                        Else
                            xFehler = "N"
                        End If
                    End If

                    ' The marker is written only after the licence check has passed, and it is
                    ' deleted again on every path that continues past this line.
                    DateiSchreibenSynchroUpdate()

                    ' xtreffer "J" keeps this JPL file from the deletion near the end of the tick,
                    ' and xFehler is reset so that only errors from the steps below count.
                    xtreffer = "J"
                    xFehler = "N"

                    ' Both lookups run before the row loop, which passes txtaufbauanleitung.Text
                    ' to the two comparisons.
                    DateiJPLEintragSuchen("dokuart")
                    DateiJPLEintragSuchen("dokuorginal")

                    Dim zelleanzahl As Integer
                    ' This is the index of the last row; on an empty grid it is -1 and both row
                    ' loops run zero times.
                    zelleanzahl = DocumentGrid.Rows.Count - 1

                    Dim xx1 As Integer
                    For xx1 = 0 To zelleanzahl
                        ' Cells 5 and 6 hold the two comparison results, and a Nothing result
                        ' becomes "N", so only rows with "J" in both cells are written to
                        ' tbldokumentedaten further down.
                        DocumentGrid.Rows(xx1).Cells(5).Value = DokumentenartVergleich(txtaufbauanleitung.Text, DocumentGrid.Rows(xx1).Cells(0).Value)
                        DocumentGrid.Rows(xx1).Cells(6).Value = DokumentenartVergleich1(txtaufbauanleitung.Text, DocumentGrid.Rows(xx1).Cells(0).Value)

                        If DocumentGrid.Rows(xx1).Cells(5).Value = Nothing Then
                            DocumentGrid.Rows(xx1).Cells(5).Value = "N"
                        End If
                        If DocumentGrid.Rows(xx1).Cells(6).Value = Nothing Then
                            DocumentGrid.Rows(xx1).Cells(6).Value = "N"
                        End If

                        Try
                            con.Open()
                            ' Single quotes in cell 0 are doubled to stay inside the SQL literal.
                            ' Each matching row overwrites cell 2 with its spalte12, so the last
                            ' row the reader returns wins.
                            cmd.CommandText = "select * from tblwertemengen where spalte6 = '" & Replace(Trim(DocumentGrid.Rows(xx1).Cells(0).Value), "'", "''") & "' "
                            reader = cmd.ExecuteReader
                            While reader.Read
                                If Not IsDBNull(reader("spalte12")) Then
                                    DocumentGrid.Rows(xx1).Cells(2).Value = RTrim(reader("spalte12"))
                                End If
                            End While
                            reader.Close()
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        Finally
                            ' The connection is closed after every row, even when the query fails,
                            ' so the next con.Open finds it closed.
                            con.Close()
                        End Try

                        If DocumentGrid.Rows(xx1).Cells(2).Value = Nothing Then
                        Else

                            ' Cell 2 is looked up as a cell-0 key among all rows, and that row's
                            ' cell 1 is copied into cell 3. For example, if row 0 has "B" in cell
                            ' 2 and row 3 has "B" in cell 0, row 0 gets row 3's cell 1; with
                            ' several matches the last one wins.
                            For xx3 = 0 To zelleanzahl

                                If Trim(DocumentGrid.Rows(xx1).Cells(2).Value) = Trim(DocumentGrid.Rows(xx3).Cells(0).Value) Then
                                    DocumentGrid.Rows(xx1).Cells(3).Value = DocumentGrid.Rows(xx3).Cells(1).Value
                                End If
                            Next

                        End If

                    Next

                    Dim xx As Integer
                    For xx = 0 To zelleanzahl
                        If DocumentGrid.Rows(xx).Cells(5).Value = "J" And DocumentGrid.Rows(xx).Cells(6).Value = "J" Then
                            Try
                                con.Open()
                                ' A stored row with the same pair (spalte1 from cell 1, spalte2
                                ' from cell 0) is deleted before the insert below, so each pair
                                ' exists once after the import.
                                cmd.CommandText = "select count(*) from tbldokumentedaten where spalte1 = '" & Replace(Trim(DocumentGrid.Rows(xx).Cells(1).Value), "'", "''") & "' and spalte2 = " & "'" & Replace(Trim(DocumentGrid.Rows(xx).Cells(0).Value), "'", "''") & "'"
                                Dim anzahlgefunden As Integer = cmd.ExecuteScalar()
                                If anzahlgefunden > 0 Then
                                    cmd.CommandText = "delete from tbldokumentedaten where spalte1 = '" & Replace(Trim(DocumentGrid.Rows(xx).Cells(1).Value), "'", "''") & "' and spalte2 = " & "'" & Replace(Trim(DocumentGrid.Rows(xx).Cells(0).Value), "'", "''") & "'"
                                    ItemCount = cmd.ExecuteNonQuery()
                                End If
                            Catch ex As Exception
                                MsgBox(ex.Message)
                            Finally
                                con.Close()
                            End Try

                            Try
                                con.Open()
                                ' The insert stores spalte3 empty, spalte4 from cell 3, the id
                                ' from xnewid, ablage "nein", the current time and the user in
                                ' xbenutzer.
                                xCmdCommandText = "insert into tbldokumentedaten "
                                xCmdCommandText += "(spalte1,spalte2,spalte3,spalte4,id,"
                                xCmdCommandText += "ablage,erfass,erfassname )"
                                xCmdCommandText += "values ('" & Replace(LTrim(DocumentGrid.Rows(xx).Cells(1).Value), "'", "''") & "', '"
                                xCmdCommandText += Replace(LTrim(DocumentGrid.Rows(xx).Cells(0).Value), "'", "''") & "', '"
                                xCmdCommandText += "', '"
                                xCmdCommandText += Replace(LTrim(DocumentGrid.Rows(xx).Cells(3).Value), "'", "''") & "', '"

                                ' letzteIDermitteln must run before xnewid is appended on the next
                                ' line, and it runs while con is open.
                                letzteIDermitteln()
                                xCmdCommandText += xnewid & "', '"
                                xCmdCommandText += "nein', '" & Now & "', '" & Replace(xbenutzer, "'", "''") & "')"

                                cmd.CommandText = xCmdCommandText
                                ItemCount = cmd.ExecuteNonQuery()

                            Catch ex As Exception
                                MsgBox("1")
                                MsgBox(ex.Message)
                                ' The JPL file goes to Fehler and the original stays, so it can be
                                ' imported again.
                                xFehler = "J"
                                GoTo naechste1
                            Finally
                                con.Close()
                            End Try

                        End If

                    Next

                    ' A missing menu or file entry sets the error text without a jump; because
                    ' every later step sits in the Else branches, control reaches the error
                    ' handling after naechste1.
                    If txtaufbauanleitung.Text = Nothing Then
                        xFehler = "J"
                        xFehlercode = " Bei Datei " & ImagePathBox.Text & " fehlt der Menüeintrag"
                    Else
                        If txtorgdatei.Text = Nothing Then
                            xFehler = "J"
                            xFehlercode = " Bei Datei " & ImagePathBox.Text & " fehlt der Dateieintrag"
                        Else
                            ' If the original document named in the JPL file is gone, nothing is
                            ' stored and the JPL file is sent to Fehler.
                            If System.IO.File.Exists(txtorgdatei.Text) = True Then
                            Else
                                xFehler = "J"
                                xFehlercode = " Datei " & txtorgdatei.Text & " fehlt"
                                GoTo naechste1
                            End If

                            ' Every later value is written through CurrentRow, so the current cell
                            ' is placed on row strIndex before anything is stored.
                            ArchiveGrid.Rows.Add()

                            Dim strIndex As Integer
                            strIndex = ArchiveGrid.CurrentRow.Index
                            ArchiveGrid.CurrentCell.Selected = False
                            ArchiveGrid.CurrentCell = ArchiveGrid.Item(10, strIndex)
                            ArchiveGrid.CurrentCell.Selected = True
                            ArchiveGrid.CurrentRow.Cells("txtbildpfad1").Value = txtorgdatei.Text
                            ' This tells the grid that the current cell holds an uncommitted
                            ' change.
                            ArchiveGrid.NotifyCurrentCellDirty(True)

                            '  ''  lastwritedatum und länge
                            Dim readFileInfo As New System.IO.FileInfo(ArchiveGrid.CurrentRow.Cells("txtbildpfad1").Value)
                            Dim xlastedit As Date = readFileInfo.LastWriteTime
                            Dim klength As Long = readFileInfo.Length
                            Dim xlength As String
                            ' The size is written as text in the unit that fits. For example, 5000
                            ' bytes falls in the second case: 5000 / 1024 = 4.88, giving "4.88 KB"
                            ' with the culture's decimal separator.
                            Select Case klength
                                Case 0 To 1023
                                    xlength = klength & " Byte"
                                Case 1024 To 1048575
                                    xlength = Format(klength / 1024, "###0.00") & " KB"
                                Case 1048576 To 1073741824
                                    xlength = Format(klength / 1048576, "###0.00") & " MB"
                                Case Is > 1073741824
                                    xlength = Format(klength / 1073741824, "###0.00") & " GB"
                            End Select

                            ArchiveGrid.CurrentRow.Cells("tlastwritedatum1").Value = xlastedit
                            ArchiveGrid.CurrentRow.Cells("tldateilength1").Value = xlength

                            ' Dateiart und Dateiname
                            Dim xfileart As String
                            ' For "C:\Scan\a.b.pdf" the last part is "pdf". For "C:\v1.0\datei"
                            ' the last part is "0\datei", which holds a backslash, so the
                            ' extension becomes empty.
                            Dim partsart() As String = Split(ArchiveGrid.CurrentRow.Cells("txtbildpfad1").Value, ".")
                            ' The extension is the text after the last dot. A file name without a
                            ' dot has none.
                            xfileart = partsart(partsart.Length - 1)
                            If InStr(xfileart, "\") > 0 Then xfileart = ""

                            ' xFileArtNormal keeps the original casing, while the grid cell gets
                            ' upper case.
                            xFileArtNormal = xfileart

                            xfileart = xfileart.ToUpper
                            ArchiveGrid.CurrentRow.Cells("tlfileart1").Value = xfileart.ToUpper

                            Dim xfilename As String
                            ' The file name is the segment after the last backslash.
                            Dim filenameass() As String = Split(ArchiveGrid.CurrentRow.Cells("txtbildpfad1").Value, "\")
                            xfilename = filenameass(filenameass.Length - 1)
                            ' Dateiname ohne Pfad , jetzt nur noch ohne dateiart

                            Dim xfilename1() As String = Split(xfilename, ".")
                            xfilename = Nothing
                            ' The extension is removed by joining every dot-separated part except
                            ' the last. For example, "a.b.pdf" gives "a.b." and then "a.b",
                            ' "x.pdf" gives "x", and "datei" stays "datei".
                            If xfilename1.Length <= 2 Then
                                xfilename += xfilename1(0)
                            Else
                                For fx1 = 0 To xfilename1.Length - 2
                                    xfilename += xfilename1(fx1) + "."
                                Next
                                xfilename = xfilename.Substring(0, Len(xfilename) - 1)
                            End If
                            ArchiveGrid.CurrentRow.Cells("tlfilename1").Value = xfilename.ToUpper
                            xFileNameNormal = xfilename

                            Dim xtblabt() As String = Split(ArchiveGrid.CurrentRow.Cells("txtbildpfad1").Value, "\")
                            Dim zt5 As Integer
                            zt5 = xtblabt.Length - 1
                            ' The folder path is every segment except the file name, each followed
                            ' by a backslash, so "C:\Scan\x.pdf" yields "C:\Scan\".
                            For i As Integer = 0 To zt5 - 1
                                ArchiveGrid.CurrentRow.Cells("tblnurpfad1").Value += xtblabt(i) & "\"
                            Next

                            ' The cell gets the last segment only when the path has at least three
                            ' segments; for "C:\x.pdf" zt5 is 1 and the loop body never runs.
                            For xfx = 1 To zt5 - 1
                                ArchiveGrid.CurrentRow.Cells("tbldateinamesuffix").Value = xtblabt(zt5)
                            Next

                            ' The new row gets xpwid, all four flags set to True and group "1".
                            ArchiveGrid.CurrentRow.Cells("tblxpwid1").Value = xpwid
                            ArchiveGrid.CurrentRow.Cells("tblanzeigen1").Value = True
                            ArchiveGrid.CurrentRow.Cells("tblbearbeiten1").Value = True
                            ArchiveGrid.CurrentRow.Cells("tblloeschen1").Value = True
                            ArchiveGrid.CurrentRow.Cells("tblichbins").Value = True
                            ArchiveGrid.CurrentRow.Cells("tblanzgruppe").Value = "1"

                            ' ''Aufbau
                            ArchiveGrid.CurrentRow.Cells("tbltreekey").Value = txtaufbauanleitung.Text

                            ' The date is turned into text in the current culture, and dots,
                            ' colons and spaces are removed. The compare name becomes the
                            ' upper-case name, these digits, a dot and the upper-case extension,
                            ' and it is later the file's name in the Archiv folder.
                            Dim vgda5 As String
                            vgda5 = ArchiveGrid.CurrentRow.Cells("tlastwritedatum1").Value
                            vgda5 = Replace(vgda5, ".", "")
                            vgda5 = Replace(vgda5, ":", "")
                            vgda5 = Replace(vgda5, " ", "")
                            ArchiveGrid.CurrentRow.Cells("tbl1vgldatei").Value = ArchiveGrid.CurrentRow.Cells("tlfilename1").Value & vgda5 & "." & ArchiveGrid.CurrentRow.Cells("tlfileart1").Value
                            CompareFileBox.Text = ArchiveGrid.CurrentRow.Cells("tbl1vgldatei").Value


                            If ArchiveGrid.CurrentRow.Cells("txtbildpfad1").Value = Nothing Then
                            Else
                                ' The hash of the original file is stored in tblhash; _currentHash
                                ' is cleared right afterwards, so it holds no value beyond this
                                ' row.
                                _currentHash = MyFreeArchiv.ObjektStreamIMG.MyFreeArchivHash(ArchiveGrid.CurrentRow.Cells("txtbildpfad1").Value)
                                ArchiveGrid.CurrentRow.Cells("tblhash").Value = _currentHash
                            End If


                            _currentHash = Nothing
                            ' spalte30_1 is taken from txtID.Text whenever DbColumnBox is filled.
                            If DbColumnBox.Text = Nothing Then
                            Else
                                ArchiveGrid.CurrentRow.Cells("spalte30_1").Value = txtID.Text
                            End If

                            ' Fields 31 to 40 are copied only when they hold text, so empty fields
                            ' leave their cells at the new row's default.
                            If DbField31Text.Text = Nothing Then
                            Else
                                ArchiveGrid.CurrentRow.Cells("spalte31_1").Value = DbField31Text.Text
                            End If
                            If DbField32Text.Text = Nothing Then
                            Else
                                ArchiveGrid.CurrentRow.Cells("spalte32_1").Value = DbField32Text.Text
                            End If
                            If DbField33Text.Text = Nothing Then
                            Else
                                ArchiveGrid.CurrentRow.Cells("spalte33_1").Value = DbField33Text.Text
                            End If
                            If DbField34Text.Text = Nothing Then
                            Else
                                ArchiveGrid.CurrentRow.Cells("spalte34_1").Value = DbField34Text.Text
                            End If
                            If DbField35Text.Text = Nothing Then
                            Else
                                ArchiveGrid.CurrentRow.Cells("spalte35_1").Value = DbField35Text.Text
                            End If
                            If DbField36Text.Text = Nothing Then
                            Else
                                ArchiveGrid.CurrentRow.Cells("spalte36_1").Value = DbField36Text.Text
                            End If
                            If DbField37Text.Text = Nothing Then
                            Else
                                ArchiveGrid.CurrentRow.Cells("spalte37_1").Value = DbField37Text.Text
                            End If
                            If DbField38Text.Text = Nothing Then
                            Else
                                ArchiveGrid.CurrentRow.Cells("spalte38_1").Value = DbField38Text.Text
                            End If
                            If DbField39Text.Text = Nothing Then
                            Else
                                ArchiveGrid.CurrentRow.Cells("spalte39_1").Value = DbField39Text.Text
                            End If
                            If DbField40Text.Text = Nothing Then
                            Else
                                ArchiveGrid.CurrentRow.Cells("spalte40_1").Value = DbField40Text.Text
                            End If

                            ' DB Einträge
                            '  Key und ID's
                            '  ID/Datei
                            PruefenobDateiinDBschonvorhanden()

                            '    Key
                            DBFelderEintragenKey()
                            PruefenobKeyDBFeldvorhanden()
                            ' A failed key check adds its note to xFehlercode1 and skips storing;
                            ' the JPL file then goes to the Fehler folder with both error texts
                            ' logged.
                            If xFehler = "J" Then
                                xFehlercode1 += " Kein Keyfeld eingetragen bzw. Frei. "
                            Else


                                DatenSatzPrüfenDatenbankDGVForm1()
                                DatenSatzPrüfenDatenbankDGVForm1Gefunden()
                                '  Übergabe zur Datenbank
                                '  Löschen Details, Hauptdatei, Key, ID /Datei

                                '  neu eintragen
                                ' ''Hauptdatei , Details, Keys, ID/Datei
                                BearbeitenDokumenteDGVForm1()
                                ' When storing fails, the JPL file, the marker and the original
                                ' are still in place, and the error block below moves or deletes
                                ' the first two.
                                If xFehler = "J" Then GoTo naechste1

                                '      Dateien löschen  jpl
                                If System.IO.File.Exists(ImagePathBox.Text) = True Then
                                    ' After a successful store the JPL file and then the marker
                                    ' are deleted.
                                    System.IO.File.Delete(ImagePathBox.Text)
                                End If

                                ' Update File löschen
                                If System.IO.File.Exists(DateiSynchroupdate) = True Then
                                    System.IO.File.Delete(DateiSynchroupdate)
                                End If

                                ' HauptDatei  - Auslagern Archiv
                                If System.IO.File.Exists(txtorgdatei.Text) = True Then
                                    ' File.Move does not overwrite, so an archived file with the
                                    ' same compare name is deleted first.
                                    If System.IO.File.Exists(jplpathdok & "Archiv\" & CompareFileBox.Text) = True Then
                                        System.IO.File.Delete(jplpathdok & "Archiv\" & CompareFileBox.Text)
                                    End If
                                    System.IO.File.Move(txtorgdatei.Text, jplpathdok & "Archiv\" & CompareFileBox.Text)
                                End If

                            End If

                        End If

                    End If
                End If
' Reached after the licence limit, a missing original or a row the database refused, all with
' xFehler set to "J".
naechste1:

            End If



            ' Each error text becomes a log line of the form time;text; Bearbeitet von : user;file
            ' in xListe. DateiUpdateProtokollFehler writes it, and the texts are cleared so they
            ' do not reach the next file's log.
            If xFehler = "J" Then
                ' File f Fehler verschieben
                xFehler = "N"
                If xFehlercode = Nothing Then
                Else
                    xListe += vbNewLine & Now & ";" & xFehlercode & "; Bearbeitet von" & " : " & System.Environment.GetEnvironmentVariable("USERNAME") & ";" & txtfilenurname.Text
                End If

                If xFehlercode1 = Nothing Then
                Else
                    xListe += vbNewLine & Now & ";" & xFehlercode1 & "; Bearbeitet von" & " : " & System.Environment.GetEnvironmentVariable("USERNAME") & ";" & txtfilenurname.Text
                End If
                DateiUpdateProtokollFehler()
                xListe = Nothing
                xFehlercode = Nothing
                xFehlercode1 = Nothing
                ' The JPL file replaces any same-named file in jplpath\Fehler, and the marker is
                ' deleted so that the next tick and Timer3 can run again.
                If System.IO.File.Exists(ImagePathBox.Text) = True Then
                    If System.IO.File.Exists(jplpath & "Fehler\" & txtfilenurname.Text) = True Then
                        System.IO.File.Delete(jplpath & "Fehler\" & txtfilenurname.Text)
                    End If
                    System.IO.File.Move(ImagePathBox.Text, jplpath & "Fehler\" & txtfilenurname.Text)
                End If


                If System.IO.File.Exists(DateiSynchroupdate) = True Then
                    System.IO.File.Delete(DateiSynchroupdate)
                End If


            End If

            ' xtreffer is still "N" only when the JPL branch was never entered, for example for a
            ' file whose kind is not jpl, so that file is deleted. After a move to Fehler the path
            ' no longer exists and nothing happens.
            If xtreffer = "N" Then
                If System.IO.File.Exists(ImagePathBox.Text) = True Then
                    System.IO.File.Delete(ImagePathBox.Text)
                End If
            End If

            ' The shared fields, text boxes and grids are emptied so that the next tick starts
            ' from no file, and xtreffer is reset to "N".
            Filename = Nothing
            Filenurname = Nothing
            FileArt = Nothing
            xtreffer = "N"
            ImagePathBox.Text = Nothing
            txtdateiart.Text = Nothing
            txtID.Text = Nothing
            txtdateiende.Text = Nothing
            txtaufbauanleitung.Text = Nothing
            txtfilenurname.Text = Nothing
            txttest.Text = Nothing
            ArchiveGrid.Rows.Clear()
            SourceGridTwo.Rows.Clear()

            ' With VerdecktStarten "N" this tick is the last one until something enables Timer1
            ' again.
            If VerdecktStarten = "N" Then
                Timer1.Enabled = False
            End If
        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        ' voriP counts MyFreeArchiv processes, including those run under Mono, and fuellmenge2
        ' counts the upper-case name; either count above zero keeps this program running.
        Dim voriP As Integer = 0
        Dim fuellmenge2 As Integer = 0
        Dim burr() As Process = System.Diagnostics.Process.GetProcesses
        For Each pr As Process In burr
            ' Under Mono ProcessName throws for a process that has ended since GetProcesses: it is
            ' skipped.
            Try
                If pr.ProcessName = "MyFreeArchiv" Then
                    voriP = voriP + 1
                End If

                If pr.ProcessName = "MYFREEARCHIV" Then
                    fuellmenge2 = fuellmenge2 + 1
                End If

                ' Under Mono every other program carries the runtime's name; its command line
                ' names the program it runs.
                If pr.ProcessName Like "mono*" AndAlso File.ReadAllText("/proc/" & pr.Id & "/cmdline").Contains("MyFreeArchiv.exe") Then
                    voriP = voriP + 1
                End If
            Catch ex As Exception
            End Try
        Next

        If voriP > 0 Or fuellmenge2 > 0 Then
            Exit Sub
        End If


        Try
            ' With no MyFreeArchiv process found, every process named MyFreeArchivSynchro is
            ' ended, and any failure while ending one is ignored.
            For Each p As Process In Process.GetProcessesByName("MyFreeArchivSynchro")
                p.Kill()
            Next

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick


        ' The PDF marker is set while a PDF is handled, and the JPL marker while Timer1 imports,
        ' so Timer3 waits for both.
        If System.IO.File.Exists(DateiPDFInProcess) = True Then
            Exit Sub
        End If

        If System.IO.File.Exists(DateiSynchroupdate) = True Then
            Exit Sub
        Else

            ' OrdnerLesenDGVJPLPDF fills the same shared fields as the JPL scan, and also
            ' FileEnde.
            OrdnerLesenDGVJPLPDF()

            ImagePathBox.Text = Filename
            txtdateiart.Text = FileArt
            txtfilenurname.Text = Filenurname
            txtdateiende.Text = FileEnde

            If ImagePathBox.Text = "" Then
            Else

                ' The marker is written before any file is touched and is deleted only at the end
                ' of the tick, on both the PDF and the non-PDF path.
                DateiSchreibenPDFinProcess()

                ' Only the extensions "pdf" and "PDF" pass; a file ending in "Pdf" or any other
                ' extension is deleted, the fields are cleared and the tick jumps to naechste3.
                If txtdateiende.Text = "pdf" Or txtdateiende.Text = "PDF" Then
                Else
                    System.IO.File.Delete(ImagePathBox.Text)
                    ImagePathBox.Text = Nothing
                    txtdateiart.Text = Nothing
                    txtID.Text = Nothing
                    txtdateiende.Text = Nothing
                    txtaufbauanleitung.Text = Nothing
                    txttest.Text = Nothing
                    ArchiveGrid.Rows.Clear()
                    SourceGridTwo.Rows.Clear()
                    GoTo naechste3
                End If

                Dim xdateitesttxt As String
                xdateitesttxt = userDir & "\MyFreeArchiv\TESTPDF.TXT"

                ' The pdftotext build is chosen by operating system bitness and writes the text
                ' into TESTPDF.TXT in the user folder.
                If Environment.Is64BitOperatingSystem = True Then
                    fGetPDFText(dbpathserver & "\pdftotext64.exe", ImagePathBox.Text, xdateitesttxt)
                Else
                    fGetPDFText(dbpathserver & "\pdftotext32.exe", ImagePathBox.Text, xdateitesttxt)
                End If


                ' The read is repeated every 100 ms until it succeeds. After 20 seconds without a
                ' text file the PDF counts as one without a block.
                Dim xversuche As Integer = 0
                ' If the read throws, for example because the text file does not exist yet, it is
                ' retried. After the 200th failure the loop ends and txttest keeps its earlier
                ' text. Each wait blocks the form's thread.
                While Not 1 = 2
                    Try
                        Dim reader As StreamReader = New StreamReader(xdateitesttxt, System.Text.Encoding.Default)
                        Dim sOneLine As String = String.Empty
                        Dim newline As DataRow = Nothing
                        Dim xozähle As Integer
                        xozähle = 0
                        While reader.EndOfStream = False
                            sOneLine = sOneLine & reader.ReadLine() & vbNewLine
                        End While
                        reader.Close()
                        txttest.Text = sOneLine
                    Catch ex As Exception
                        xversuche += 1
                        If xversuche < 200 Then
                            Threading.Thread.Sleep(100)
                            Continue While
                        End If
                    End Try
                    Exit While
                End While

                ' The text file is deleted so that the next PDF's read loop cannot succeed at once
                ' on this file's text.
                If System.IO.File.Exists(xdateitesttxt) = True Then
                    System.IO.File.Delete(xdateitesttxt)
                End If

                ' PDFauslesen works on the text in txttest and sets xFehler when the PDF cannot be
                ' used.
                PDFauslesen()

                ' In both branches the PDF moves from jplpathpdf to jplpathdok, replacing any file
                ' with the same name. Only the branch without an error also writes a JPL file.
                If xFehler = "J" Then
                    If System.IO.File.Exists(jplpathpdf & txtfilenurname.Text) = True Then
                        If System.IO.File.Exists(jplpathdok & txtfilenurname.Text) = True Then
                            System.IO.File.Delete(jplpathdok & txtfilenurname.Text)
                        End If
                        System.IO.File.Move(jplpathpdf & txtfilenurname.Text, jplpathdok & txtfilenurname.Text)
                    End If
                    xFehler = "N"
                Else
                    'JPL Datei daraus machen
                    If System.IO.File.Exists(jplpathpdf & txtfilenurname.Text) = True Then
                        If System.IO.File.Exists(jplpathdok & txtfilenurname.Text) = True Then
                            System.IO.File.Delete(jplpathdok & txtfilenurname.Text)
                        End If
                        System.IO.File.Move(jplpathpdf & txtfilenurname.Text, jplpathdok & txtfilenurname.Text)

                    End If
                    Randomize()
                    Dim iTmp As Integer
                    ' Rnd is in [0,1), so iTmp is 1 to 999. For example, Rnd 0.5 gives Int(500.5)
                    ' = 500. A number whose file still waits for import is drawn again.
                    Do
                        iTmp = Int((999 * Rnd()) + 1)
                        DateiJPL = jplpath & "Beleg" & iTmp & ".jpl"
                    Loop While System.IO.File.Exists(DateiJPL)
                    ' DateiSchreibenJPL writes to the path in DateiJPL chosen by the loop above.
                    DateiSchreibenJPL()
                End If
naechste3:


                ' Every path through the PDF handler reaches this reset, which also clears
                ' txtfilenurname after the move has used it.
                ImagePathBox.Text = Nothing
                txtdateiart.Text = Nothing
                txtID.Text = Nothing
                txtdateiende.Text = Nothing
                txtaufbauanleitung.Text = Nothing
                txtfilenurname.Text = Nothing
                txttest.Text = Nothing
                ArchiveGrid.Rows.Clear()
                SourceGridTwo.Rows.Clear()

                ' The PDF marker is removed last, so Timer3 takes the next PDF only after this one
                ' is finished.
                If System.IO.File.Exists(DateiPDFInProcess) = True Then
                    System.IO.File.Delete(DateiPDFInProcess)
                End If
            End If
        End If

    End Sub

End Class
