' Imports one user-selected jpl import package into the archive: the package names an original
' document, and that original ends up filed and moved into the archive folder. Button6_Click reads
' the package through OrdnerLesenDGVJPL and ImportDatenJPL, then fills DocumentGrid and rewrites
' the matching tbldokumentedaten rows. It then builds one ArchiveGrid row describing the original
' file and hands that row to the database routines. Control passes between steps through shared
' form fields, above all xFehler ("J" means failed) and xtreffer ("J" means a jpl file was
' handled). Every path ends at the skipschritt1 label, which files failed packages under Fehler
' and clears that shared state for the next click.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.IO.Compression
Imports MyFreeArchivDLL.MyFreeArchivDLLFunktion

Partial Public Class frmimportsynchro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exits from the middle of the method use GoTo skipschritt1 instead of Return, so the error
    ''' handling and the reset of Filename, FileArt, the flags and both grids always run.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        OrdnerLesenDGVJPL() 'der Benutzer wählt die Datei aus und an das Ende wird noch Ordname\ angehängt
        ImagePathBox.Text = Filename
        txtdateiart.Text = FileArt
        txtfilenurname.Text = Filenurname
        ' With no selection the jump goes straight to cleanup; File.Exists("") is False, so
        ' nothing is moved or deleted there.
        If ImagePathBox.Text = "" Then
            GoTo skipschritt1
        End If
        '************************************************************
        Try
            ' A failed import is only reported, and processing goes on with whatever
            ' ImportDatenJPL had filled in.
            ImportDatenJPL()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        '************************************************************
        '***********JPl
        If txtdateiart.Text Like "jpl" Then
            ' xtreffer "J" keeps the cleanup from deleting the package, and xFehler starts at "N"
            ' so that only failures in this run send it to Fehler.
            xtreffer = "J"
            xFehler = "N"
            DateiJPLEintragSuchen("dokuart")
            DateiJPLEintragSuchen("dokuorginal")
            '***************Nun kann noch die Gruppe in das DocumentGrid eingetragen werden
            For n = 0 To DocumentGrid.Rows.Count - 1
                ' Cells 5 and 6 are "J"/"N" flags per row; an empty result becomes "N", so the
                ' second loop writes only rows for which both checks returned "J".
                DocumentGrid.Rows(n).Cells(5).Value = DokumentenartVergleich(txtaufbauanleitung.Text, DocumentGrid.Rows(n).Cells(0).Value)
                DocumentGrid.Rows(n).Cells(6).Value = DokumentenartVergleich1(txtaufbauanleitung.Text, DocumentGrid.Rows(n).Cells(0).Value)
                If DocumentGrid.Rows(n).Cells(5).Value = Nothing Then
                    DocumentGrid.Rows(n).Cells(5).Value = "N"
                End If
                If DocumentGrid.Rows(n).Cells(6).Value = Nothing Then
                    DocumentGrid.Rows(n).Cells(6).Value = "N"
                End If
                Try
                    con.Open()
                    cmd.CommandText = "select * from tblwertemengen where spalte6 = @spalte6"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@spalte6", Trim(DocumentGrid.Rows(n).Cells(0).Value))
                    reader = cmd.ExecuteReader
                    ' If several tblwertemengen rows match, the last non-null spalte12 read is the
                    ' one kept in cell 2.
                    Do While reader.Read
                        If Not IsDBNull(reader.Item("spalte12")) Then
                            DocumentGrid.Rows(n).Cells(2).Value = RTrim(reader.Item("spalte12"))
                        End If
                    Loop
                    reader.Close()
                Catch ex As Exception
                    MsgBox(ex.Message)
                Finally
                    con.Close()
                    cmd.Parameters.Clear()
                End Try
                ' Rows with no group in cell 2 skip the group lookup and keep cell 3 unchanged.
                If DocumentGrid.Rows(n).Cells(2).Value = Nothing Then
                    Continue For
                End If
                ' The group is resolved inside the grid itself: the row whose cell 0 equals this
                ' row's cell 2 supplies its cell 1 as cell 3, and the last such row wins.
                For zi2 = 0 To DocumentGrid.Rows.Count - 1
                    If Trim(DocumentGrid.Rows(n).Cells(2).Value) = Trim(DocumentGrid.Rows(zi2).Cells(0).Value) Then
                        DocumentGrid.Rows(n).Cells(3).Value = DocumentGrid.Rows(zi2).Cells(1).Value
                    End If
                Next zi2
            Next
            For n = 0 To DocumentGrid.Rows.Count - 1
                ' Only rows flagged "J" by both comparisons are written to tbldokumentedaten.
                If DocumentGrid.Rows(n).Cells(5).Value = "J" And
                    DocumentGrid.Rows(n).Cells(6).Value = "J" Then
                    Try
                        con.Open()
                        cmd.CommandText = "select count(*) from tbldokumentedaten where spalte1 = @spalte1 and spalte2 = @spalte2"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@spalte1", Trim(DocumentGrid.Rows(n).Cells(1).Value))
                        cmd.Parameters.AddWithValue("@spalte2", Trim(DocumentGrid.Rows(n).Cells(0).Value))
                        Dim zzaehler As Integer = cmd.ExecuteScalar
                        If zzaehler > 0 Then
                            ' The delete reuses the @spalte1 and @spalte2 parameters still on cmd,
                            ' so existing rows for this pair are removed first and the insert
                            ' below replaces them rather than adding a duplicate.
                            cmd.CommandText = "delete from tbldokumentedaten where spalte1 = @spalte1 and spalte2 = @spalte2"
                            ItemCount = cmd.ExecuteNonQuery
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    Finally
                        con.Close()
                        cmd.Parameters.Clear()
                    End Try
                    Try
                        con.Open()
                        ' spalte3 is always written as an empty string literal and ablage as the
                        ' literal 'nein'; only the remaining columns are parameters.
                        xCmdCommandText = "insert into tbldokumentedaten "
                        xCmdCommandText &= "(spalte1,spalte2,spalte3,spalte4,id,"
                        xCmdCommandText &= "ablage,erfass,erfassname )"
                        xCmdCommandText &= "values (@spalte1, "
                        xCmdCommandText &= "@spalte2, '"
                        xCmdCommandText &= "', "
                        xCmdCommandText &= "@spalte4, "
                        ' letzteIDermitteln runs before @id is bound, and @id takes the value of
                        ' xnewid as it stands afterwards.
                        letzteIDermitteln()
                        xCmdCommandText &= "@id, '"
                        xCmdCommandText &= "nein', @erfass, @erfassname)"
                        cmd.CommandText = xCmdCommandText
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@spalte1", LTrim(DocumentGrid.Rows(n).Cells(1).Value))
                        cmd.Parameters.AddWithValue("@spalte2", LTrim(DocumentGrid.Rows(n).Cells(0).Value))
                        cmd.Parameters.AddWithValue("@spalte4", LTrim(DocumentGrid.Rows(n).Cells(3).Value))
                        cmd.Parameters.AddWithValue("@id", xnewid)
                        ' CStr(Date.Now) formats the timestamp with the current culture, so the
                        ' stored text depends on the machine's regional settings.
                        cmd.Parameters.AddWithValue("@erfass", CStr(Date.Now))
                        cmd.Parameters.AddWithValue("@erfassname", xbenutzer)
                        ItemCount = cmd.ExecuteNonQuery
                    Catch ex As Exception
                        MsgBox("1")
                        MsgBox(ex.Message)
                        ' The package goes to Fehler and the original stays, so it can be
                        ' imported again.
                        xFehler = "J"
                        ' Leaving the Try by GoTo still runs the Finally block, so the connection
                        ' is closed and the parameters are cleared before the cleanup code runs.
                        GoTo skipschritt1
                    Finally
                        con.Close()
                        cmd.Parameters.Clear()
                    End Try
                End If
            Next
            ' The menu entry (txtaufbauanleitung) is checked first and then the original file name
            ' (txtorgdatei); only when both are present and the file exists is an archive row
            ' built.
            If txtaufbauanleitung.Text = Nothing Then
                MsgBox("Bei Datei " & ImagePathBox.Text & " fehlt der Menüeintrag", MsgBoxStyle.Information, xProduktName)
                xFehler = "J"
            Else
                If txtorgdatei.Text = Nothing Then
                    MsgBox("Bei Datei " & ImagePathBox.Text & " fehlt der Dateieintrag", MsgBoxStyle.Information, xProduktName)
                    xFehler = "J"
                Else
                    If IO.File.Exists(txtorgdatei.Text) = True Then
                    Else
                        MsgBox("Datei " & txtorgdatei.Text & " nicht vorhanden", MsgBoxStyle.Information, xProduktName)
                        xFehler = "J"
                        GoTo skipschritt1
                    End If
                    ' All following cell writes go through CurrentRow, so they land in whichever
                    ' row is current after this selection.
                    ArchiveGrid.Rows.Add()
                    Dim Index As Integer = ArchiveGrid.CurrentRow.Index
                    ArchiveGrid.CurrentCell.Selected = False
                    ArchiveGrid.CurrentCell = ArchiveGrid(10, Index)
                    ArchiveGrid.CurrentCell.Selected = True
                    ArchiveGrid.CurrentRow.Cells("txtbildpfad1").Value = txtorgdatei.Text
                    ArchiveGrid.NotifyCurrentCellDirty(True)
                    Dim xfiledatum As FileInfo
                    xfiledatum = New FileInfo(ArchiveGrid.CurrentRow.Cells("txtbildpfad1").Value)
                    Dim zlastwritedatum As Date = xfiledatum.LastWriteTime
                    Dim dteilength As Long
                    dteilength = xfiledatum.Length
                    Dim xdateigroesse As String
                    ' Size text uses binary units: 1536 bytes gives 1536/1024 = 1.5, formatted
                    ' with two decimals as "1.50 KB" (the decimal separator follows the culture).
                    ' Exactly 1073741824 bytes still falls in the MB case as "1024.00 MB".
                    Select Case dteilength
                        Case 0 To 1023
                            xdateigroesse = dteilength & " Byte"
                        Case 1024 To 1048575
                            xdateigroesse = Format(dteilength / 1024, "###0.00") & " KB"
                        Case 1048576 To 1073741824
                            xdateigroesse = Format(dteilength / 1048576, "###0.00") & " MB"
                        Case Is > 1073741824
                            xdateigroesse = Format(dteilength / 1073741824, "###0.00") & " GB"
                    End Select
                    ArchiveGrid.CurrentRow.Cells("tlastwritedatum1").Value = zlastwritedatum
                    ArchiveGrid.CurrentRow.Cells("tldateilength1").Value = xdateigroesse
                    Dim x1 As String
                    ' The extension is the text after the last "." of the full path. For
                    ' C:\in\a.b.pdf this is "pdf", and xFileArtNormal keeps its original case. A
                    ' file name without a dot has none.
                    Dim x3() As String = Split(ArchiveGrid.CurrentRow.Cells("txtbildpfad1").Value, ".")
                    Dim x4 As Integer
                    x4 = x3.Length - 1
                    x1 = x3(x4)
                    If InStr(x1, "\") > 0 Then x1 = ""
                    xFileArtNormal = x1
                    x1 = x1.ToUpper
                    ArchiveGrid.CurrentRow.Cells("tlfileart1").Value = x1.ToUpper
                    Dim x2 As String
                    Dim x12() As String = Split(ArchiveGrid.CurrentRow.Cells("txtbildpfad1").Value, "\")
                    Dim x14 As Integer
                    x14 = x12.Length - 1
                    x2 = x12(x14) 'Dateiname
                    ' The base name is the last path part with its final extension removed:
                    ' "a.b.pdf" splits into three parts and is rejoined as "a.b", while "a.pdf"
                    ' and a name without a dot both give the first part alone.
                    Dim x11() As String = Split(x2, ".")
                    x2 = Nothing
                    If x11.Length <= 2 Then
                        x2 = x2 & x11(0)
                    Else
                        For n = 0 To x11.Length - 2
                            x2 = x2 & x11(n) & "."
                        Next n
                        x2 = x2.Substring(0, Len(x2) - 1)
                    End If
                    ArchiveGrid.CurrentRow.Cells("tlfilename1").Value = x2.ToUpper
                    xFileNameNormal = x2 'wird benötigt für Löschen, wenn Datei vorhanden ist
                    '****************Pfad bis zur Datei
                    Dim x5() As String = Split(ArchiveGrid.CurrentRow.Cells("txtbildpfad1").Value, "\")
                    Dim letzterplatz As Integer
                    letzterplatz = x5.Length - 1
                    Dim zehler As Integer = letzterplatz - 1
                    ' tblnurpfad1 collects every path part except the last, each followed by "\",
                    ' so C:\in\a.pdf gives "C:\in\".
                    For i = 0 To zehler
                        ArchiveGrid.CurrentRow.Cells("tblnurpfad1").Value += x5(i) & "\"
                    Next
                    ' This loop body runs only when the path has at least three parts
                    ' (C:\in\a.pdf); for C:\a.pdf tbldateinamesuffix is left unset.
                    For m = 1 To letzterplatz - 1
                        ArchiveGrid.CurrentRow.Cells("tbldateinamesuffix").Value = x5(letzterplatz)
                    Next m
                    ArchiveGrid.CurrentRow.Cells("tblxpwid1").Value = xpwid
                    ArchiveGrid.CurrentRow.Cells("tblanzeigen1").Value = True
                    ArchiveGrid.CurrentRow.Cells("tblbearbeiten1").Value = True
                    ArchiveGrid.CurrentRow.Cells("tblloeschen1").Value = True
                    ArchiveGrid.CurrentRow.Cells("tblichbins").Value = True
                    ArchiveGrid.CurrentRow.Cells("tblanzgruppe").Value = "1"
                    ArchiveGrid.CurrentRow.Cells("tbltreekey").Value = txtaufbauanleitung.Text
                    Dim vgldatei1 As String
                    ' The last-write date is turned into a string and stripped of dots, colons and
                    ' spaces, leaving a compact stamp that makes the archive name unique per file
                    ' version.
                    vgldatei1 = ArchiveGrid.CurrentRow.Cells("tlastwritedatum1").Value
                    vgldatei1 = Replace(vgldatei1, ".", "")
                    vgldatei1 = Replace(vgldatei1, ":", "")
                    vgldatei1 = Replace(vgldatei1, " ", "")
                    ' The compare name is the upper-case base name, then the stamp, then "." and
                    ' the upper-case extension, e.g. REPORT + stamp + ".PDF"; it is also the file
                    ' name used in the Archiv folder below.
                    ArchiveGrid.CurrentRow.Cells("tbl1vgldatei").Value = ArchiveGrid.CurrentRow.Cells("tlfilename1").Value & vgldatei1 & "." & ArchiveGrid.CurrentRow.Cells("tlfileart1").Value
                    CompareFileBox.Text = ArchiveGrid.CurrentRow.Cells("tbl1vgldatei").Value
                    If ArchiveGrid.CurrentRow.Cells("txtbildpfad1").Value = Nothing Then
                    Else
                        ' The hash is taken from the original file on disk and stored in the row;
                        ' _currentHash is cleared afterwards so it is not carried into a later
                        ' import.
                        _currentHash = ObjektStreamIMG.MyFreeArchivHash(ArchiveGrid.CurrentRow.Cells("txtbildpfad1").Value)
                        ArchiveGrid.CurrentRow.Cells("tblhash").Value = _currentHash
                    End If
                    _currentHash = Nothing
                    '************Daten
                    If DbColumnBox.Text = Nothing Then
                    Else
                        ArchiveGrid.CurrentRow.Cells("spalte30_1").Value = txtID.Text
                    End If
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
                    ' These three routines work on the row just built and signal failure only
                    ' through xFehler, so it is checked before any further database step.
                    PruefenobDateiinDBschonvorhanden()
                    DBFelderEintragenKey()
                    PruefenobKeyDBFeldvorhanden()
                    If xFehler = "J" Then
                        GoTo skipschritt1
                    End If
                    ' The record check, the found-record handling and the document write run in
                    ' this order; xFehler is checked again before any file on disk is touched.
                    DatenSatzPrüfenDatenbankDGVForm1()
                    DatenSatzPrüfenDatenbankDGVForm1Gefunden()
                    BearbeitenDokumenteDGVForm1()
                    If xFehler = "J" Then GoTo skipschritt1
                    ' On success the package file is no longer needed and is deleted.
                    If IO.File.Exists(ImagePathBox.Text) Then
                        IO.File.Delete(ImagePathBox.Text)
                    End If
                    If IO.File.Exists(txtorgdatei.Text) Then
                        ' File.Move throws when the target already exists, so an archived copy
                        ' with the same compare name is deleted first and thereby replaced.
                        If IO.File.Exists(jplpathdok & "Archiv\" & CompareFileBox.Text) Then
                            IO.File.Delete(jplpathdok & "Archiv\" & CompareFileBox.Text)
                        End If
                        IO.File.Move(txtorgdatei.Text, jplpathdok & "Archiv\" & CompareFileBox.Text)
                    End If
                End If
            End If
        End If
        '********************************JPL


skipschritt1:
        '***********************************************************************Fehler
        If xFehler = "J" Then
            ' The flag is reset here, before the package is moved, so the next click starts
            ' without an error.
            xFehler = "N"
            If IO.File.Exists(ImagePathBox.Text) = True Then
                ' As with the archive move, an older package of the same name in Fehler is deleted
                ' so that File.Move can succeed.
                If IO.File.Exists(jplpath & "Fehler\" & txtfilenurname.Text) Then
                    IO.File.Delete(jplpath & "Fehler\" & txtfilenurname.Text)
                End If
                IO.File.Move(ImagePathBox.Text, jplpath & "Fehler\" & txtfilenurname.Text)
            End If
        End If
        ' xtreffer is set to "J" only in the jpl branch and is reset to "N" at the end of each
        ' click, so a selected package that was not a jpl file is deleted here.
        If xtreffer = "N" Then
            If IO.File.Exists(ImagePathBox.Text) = True Then
                IO.File.Delete(ImagePathBox.Text)
            End If
        End If
        ' Clearing the shared file fields and both grids lets the next click start from an empty
        ' state; without this, rows from this import would be mixed into the next one.
        ImagePathBox.Text = ""
        Filename = Nothing
        Filenurname = Nothing
        FileArt = Nothing
        xtreffer = "N"
        ArchiveGrid.Rows.Clear()
        DocumentGrid.Rows.Clear()
    End Sub

End Class
