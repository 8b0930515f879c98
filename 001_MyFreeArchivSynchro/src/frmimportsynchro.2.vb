' Helper routines for the import and synchronisation form. They start an external PDF-to-text
' tool, work out the next free IDs for tbldokumentedaten and tbllog, and read the user from the
' registry and the settings row from tblbetriebsdaten. They also list the JPL folders into
' SourceGridTwo, parse a key=value JPL file into DocumentGrid, copy selected fields into
' ArchiveGrid and check archive rows against tbldokumente. The routines share form-level fields
' (con/cmd/reader, Filename, FileArt, xnewid and others). Some must run in order: ImportDatenJPL
' fills DocumentGrid before DateiJPLEintragSuchen or DBFelderEintragenKey read it, and
' DatenSatzPrüfenDatenbankDGVForm1 sets the lkz2 flags that the ...Gefunden variant acts on.
Imports FirebirdSql.Data.FirebirdClient
Imports System.IO
Imports System.Data.OleDb
Imports System.Net.Dns
Imports System.Uri
Imports System.Threading

#Disable Warning BC42105 ' Function-Ergebnis kann nicht in den Exception-Filter konvertiert werden
#Disable Warning BC42105 ' Function-Ergebnis kann nicht in den Exception-Filter konvertiert werden
#Disable Warning BC42105 ' Function-Ergebnis kann nicht in den Exception-Filter konvertiert werden
Partial Public Class frmimportsynchro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the command line "tool" -layout "source.pdf" "target.txt" and starts it hidden
    ''' without waiting. The result is the process ID returned by Shell, converted to Boolean, so
    ''' any nonzero ID gives True. The text file may not exist yet when this returns.
    ''' </summary>
    Public Function fGetPDFText(ByVal sExecuteFile As String, ByVal sSourcePDF As String, ByVal sTargetTXT As String) As Boolean
        Dim sBefehl As String
        Dim myShell As Object

        sBefehl = ArgQuote(sExecuteFile) & " -layout " & ArgQuote(sSourcePDF) & " " & ArgQuote(sTargetTXT)

        myShell = Shell(sBefehl, AppWinStyle.Hide, False)
        fGetPDFText = myShell

    End Function
    ''' <summary>
    ''' Wraps a path in double quotes after removing any quotes inside it, so paths with spaces stay
    ''' one argument: C:\a b.pdf becomes "C:\a b.pdf".
    ''' </summary>
    Private Shared Function ArgQuote(ByVal s As String) As String
        Return Chr(34) & Replace(s, Chr(34), "") & Chr(34)
    End Function
    ''' <summary>
    ''' Sets xnewid to MAX(id)+1. An empty table returns DBNull, whose ToString is empty, so the
    ''' first ID is 0+1 = 1; a maximum of 41 gives 42.
    ''' </summary>
    Public Sub letzteIDermitteln()
        Try
            conlid.Open()

            cmdlid.CommandText = "SELECT MAX(id) FROM tbldokumentedaten "

            If Len(cmdlid.ExecuteScalar.ToString) = 0 Then
                xnewid = 0
            Else
                xnewid = CInt(cmdlid.ExecuteScalar)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conlid.Close()

        End Try
        ' Runs even after an exception, so xnewid is then the previous value plus one.
        xnewid = xnewid + 1

    End Sub
    ''' <summary>
    ''' Same scheme as letzteIDermitteln for tbllog, on its own connection, leaving the next log ID
    ''' in xnewidlog.
    ''' </summary>
    Public Sub letzteIDermittelnLogbuch()
        Try
            conlidlog.Open()

            cmdlidlog.CommandText = "SELECT MAX(id) FROM tbllog "

            If Len(cmdlidlog.ExecuteScalar.ToString) > 0 Then
                xnewidlog = CInt(cmdlidlog.ExecuteScalar)
            Else
                xnewidlog = 0

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conlidlog.Close()

        End Try
        xnewidlog += 1

    End Sub

    ''' <summary>
    ''' Reads the user ID and user name from the current user's registry; both are Nothing when the
    ''' key or value is absent.
    ''' </summary>
    Public Sub Benutzer()

        xpwid = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "Benutzer", Nothing)
        xbenutzer = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "Benutzername", Nothing)

    End Sub
    ''' <summary>
    ''' Loads the settings row with ID 2: licence date, installation server and install date.
    ''' xPfadDatum falls back to 01.01.2020 when spalte63 is null or blank. If no row with ID 2
    ''' exists, all these fields keep their old values.
    ''' </summary>
    Public Sub DatenlesenBetrieb()
        Dim xkey As String

        xkey = "2"
        Try
            con.Open()

            cmd.CommandText = "select * from tblbetriebsdaten" & " where ID = " & xkey

            reader = cmd.ExecuteReader
            'Zeilen des Readers lesen
            While reader.Read
                If Not IsDBNull(reader("gdatum")) Then
                    xxLizenzdatum = RTrim(CStr(reader("gdatum")))
                End If
                If Not IsDBNull(reader("spalte60")) Then
                    xInstallationsServer = RTrim(CStr(reader("spalte60")))
                End If
                If Not IsDBNull(reader("spalte63")) Then
                    xAnlageInstallDatum = RTrim(CStr(reader("spalte63")))

                    If Len(RTrim(reader("spalte63"))) = 0 Then
                        xPfadDatum = "01.01.2020"
                    Else
                        xPfadDatum = RTrim(reader("spalte63"))
                    End If

                Else
                    xPfadDatum = "01.01.2020"
                End If

            End While


            reader.Close()

        Catch ex As Exception
            MsgBox(ex.Message & ".....DatenlesenBetrieb")
            xFehler = "J"
            ' Exit Sub inside Catch still runs the Finally block, so the connection is closed on
            ' error too.
            Exit Sub
        Finally
            con.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Lists every file in jplpath into SourceGridTwo and makes the first listed file the current
    ''' one (Filename, Filenurname, FileArt), or leaves all three Nothing when the folder is empty.
    ''' </summary>
    Public Sub OrdnerLesenDGVJPL()
        SourceGridTwo.Rows.Clear()
        SourceGridTwo.AllowUserToAddRows = True
        ' With AllowUserToAddRows on, the grid holds one new-row placeholder after Clear, so i
        ' starts at 0. Rows.Add inserts above the placeholder, so row i is always the row just
        ' added.
        Dim i As Integer = SourceGridTwo.RowCount - 1
        Dim txtart() As String


        With SourceGridTwo
            .Columns(0).Width = 150
            .Columns(0).ValueType = GetType(DateAndTime)
            .Columns(1).ValueType = GetType(String)
            .Columns(1).Width = 150
        End With

        For Each dir As String In System.IO.Directory.GetFiles(jplpath)

            Dim info As New System.IO.FileInfo(dir)
            SourceGridTwo.Rows.Add()

            SourceGridTwo.BeginEdit(i)
            SourceGridTwo.Rows(i).Cells(0).Value = info.LastAccessTime
            SourceGridTwo.Rows(i).Cells(1).Value = info.Name

            i += 1

        Next

        SourceGridTwo.Update()
        SourceGridTwo.EndEdit()

        ' Turning this off removes the placeholder, so RowCount below counts only real files.
        SourceGridTwo.AllowUserToAddRows = False

        Filename = Nothing
        Filenurname = Nothing
        FileArt = Nothing
        If SourceGridTwo.RowCount > 0 Then
            Dim iy As Integer = 0
            txtart = Split(SourceGridTwo.Rows(0).Cells(1).Value, ".")

            ' jplpath is joined directly to the name, so it must already end with a path
            ' separator.
            Filename = jplpath & SourceGridTwo.Rows(0).Cells(1).Value
            Filenurname = SourceGridTwo.Rows(0).Cells(1).Value

            ' The type is the text after the last dot, in lower case: a.b.JPL gives jpl.
            FileArt = LCase(txtart(txtart.Length - 1))   'Entwerder PDF oder XLS

        End If

    End Sub
    ''' <summary>
    ''' Same listing for jplpathpdf. Here FileArt is the second dot-separated part, keeping its
    ''' case, and FileEnde is the last: scan.PDF gives PDF and PDF, while a.b.pdf gives b and pdf.
    ''' </summary>
    Public Sub OrdnerLesenDGVJPLPDF()
        SourceGridTwo.Rows.Clear()
        SourceGridTwo.AllowUserToAddRows = True
        Dim i As Integer = SourceGridTwo.RowCount - 1
        Dim txtart() As String

        With SourceGridTwo
            .Columns(0).Width = 150
            .Columns(0).ValueType = GetType(DateAndTime)
            .Columns(1).ValueType = GetType(String)
            .Columns(1).Width = 150
        End With

        For Each dir As String In System.IO.Directory.GetFiles(jplpathpdf)

            Dim info As New System.IO.FileInfo(dir)
            SourceGridTwo.Rows.Add()

            SourceGridTwo.BeginEdit(i)
            SourceGridTwo.Rows(i).Cells(0).Value = info.LastAccessTime
            SourceGridTwo.Rows(i).Cells(1).Value = info.Name

            i += 1

        Next

        SourceGridTwo.Update()
        SourceGridTwo.EndEdit()

        SourceGridTwo.AllowUserToAddRows = False

        Filename = Nothing
        Filenurname = Nothing
        FileArt = Nothing
        If SourceGridTwo.RowCount > 0 Then
            Dim iy As Integer = 0
            txtart = Split(SourceGridTwo.Rows(0).Cells(1).Value, ".")

            Filename = jplpathpdf & SourceGridTwo.Rows(0).Cells(1).Value
            Filenurname = SourceGridTwo.Rows(0).Cells(1).Value

            FileArt = txtart(1)   'Entwerder PDF oder XLS
            Dim x As Integer = txtart.Length - 1
            FileEnde = txtart(x)

        End If

    End Sub
    ''' <summary>
    ''' Reads the JPL file named in ImagePathBox with the system default ANSI encoding and adds one
    ''' DocumentGrid row per line. If the file cannot be read, the grid stays cleared and nothing is
    ''' added.
    ''' </summary>
    Public Sub ImportDatenJPL()
        Dim lines() As String = Nothing
        Dim xy() As String
        Dim ix As Integer
        Dim ex As Exception
        Dim xidneu As Integer
        DocumentGrid.Rows.Clear()
        DocumentGrid.AllowUserToAddRows = True

        Try
            lines = File.ReadAllLines(ImagePathBox.Text, System.Text.Encoding.Default)


        Catch ex

            Exit Sub
        End Try

        ix = lines.GetLength(ix) - 1

        For Each line As String In lines

            ' A line dokuart="Rechnung" becomes cell 0 dokuart and cell 1 Rechnung. Every further
            ' "=" pushes parts into the next columns, so the grid needs at least as many columns
            ' as parts.
            xy = Split(line, "=")
            xidneu = DocumentGrid.RowCount - 1
            DocumentGrid.Rows.Add()

            DocumentGrid.BeginEdit(xidneu)

            If xy.Length - 1 >= 0 Then
                For b As Integer = 0 To xy.Length - 1
                    DocumentGrid.Rows(xidneu).Cells(b).Value = xy(b)

                    xmemo01 = DocumentGrid.Rows(xidneu).Cells(1).Value

                    ' Quotes are stripped from the value cell after each part is written, so cell
                    ' 1 ends up without double quotes.
                    xmemo01 = Replace(xmemo01, Chr(34), "")
                    DocumentGrid.Rows(xidneu).Cells(1).Value = xmemo01
                Next b
            End If

        Next line

        DocumentGrid.Update()
        DocumentGrid.EndEdit()
        DocumentGrid.AllowUserToAddRows = False


    End Sub

    ''' <summary>
    ''' Looks up a key in column 0 of DocumentGrid (trimmed) and copies its value into a text box.
    ''' Only dokuart and dokuorginal have a target. Because the loop does not stop at a match, the
    ''' last matching row wins. The return value is never set.
    ''' </summary>
    Public Function DateiJPLEintragSuchen(xkey As String)
        Dim xid As Integer

        For xid = 0 To DocumentGrid.Rows.Count - 1

            If Trim(DocumentGrid.Rows(xid).Cells(0).Value) = xkey Then

                If xkey = "dokuart" Then
                    txtaufbauanleitung.Text = DocumentGrid.Rows(xid).Cells(1).Value

                End If


                If xkey = "dokuorginal" Then
                    txtorgdatei.Text = DocumentGrid.Rows(xid).Cells(1).Value

                End If

            End If
        Next xid
    End Function
    ''' <summary>
    ''' Returns "J" when tbldokumentenart has a non-archived row with spalte6 = xkey and spalte15 =
    ''' xkey1, otherwise Nothing. Null keys are sent as empty strings.
    ''' </summary>
    Public Function DokumentenartVergleich(xkey As String, xkey1 As String)

        Try
            ' A failed Open is ignored here, so one that fails because the connection is already
            ' open still lets the query run.
            con.Open()
        Catch ex As Exception
        End Try

        Try
            cmd.CommandText = "select * from tbldokumentenart where ablage = 'nein'and spalte6 = @xkey and spalte15 = @xkey1"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@xkey", If(xkey, ""))
            cmd.Parameters.AddWithValue("@xkey1", If(xkey1, ""))
            reader = cmd.ExecuteReader
            'Zeilen des Readers lesen
            While reader.Read

                DokumentenartVergleich = "J"

                ' Exit Function still passes through Finally, which closes the connection.
                Exit Function
            End While
            reader.Close()

        Catch ex As Exception
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, xProduktName)
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try

    End Function
    ''' <summary>
    ''' Same lookup as DokumentenartVergleich, but returns spalte10 of the first matching row
    ''' instead of "J".
    ''' </summary>
    Public Function DokumentenartVergleich1(xkey As String, xkey1 As String)

        Try
            con.Open()
        Catch ex As Exception
        End Try

        Try
            cmd.CommandText = "select * from tbldokumentenart where ablage = 'nein'and spalte6 = @xkey and spalte15 = @xkey1"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@xkey", If(xkey, ""))
            cmd.Parameters.AddWithValue("@xkey1", If(xkey1, ""))
            reader = cmd.ExecuteReader
            'Zeilen des Readers lesen
            While reader.Read

                DokumentenartVergleich1 = reader("spalte10")

                Exit Function
            End While
            reader.Close()

        Catch ex As Exception
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, xProduktName)
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try

    End Function
    ''' <summary>
    ''' Copies every DocumentGrid row marked J in column 5 and N in column 7 into ArchiveGrid row 0.
    ''' The value goes to SpalteNN and the key to SpalteNN_1, numbered from 30 up: the first two
    ''' such rows fill Spalte30/Spalte30_1 and Spalte31/Spalte31_1.
    ''' </summary>
    Public Sub DBFelderEintragenKey()
        Dim xi As Integer = DocumentGrid.Rows.Count - 1
        Dim zid As Integer = 30
        Dim xspalte As String

        For xid As Integer = 0 To xi
            If DocumentGrid.Rows(xid).Cells(5).Value = "J" And DocumentGrid.Rows(xid).Cells(7).Value = "N" Then
                xspalte = "Spalte" & zid
                ArchiveGrid.Rows(0).Cells(xspalte).Value = Trim(DocumentGrid.Rows(xid).Cells(1).Value)

                xspalte = "Spalte" & zid & "_1"
                ArchiveGrid.Rows(0).Cells(xspalte).Value = Trim(DocumentGrid.Rows(xid).Cells(0).Value)

                zid += 1
            End If
        Next xid

        ' txtartid1 takes the value of the first copied row, the one written to Spalte30.
        ArchiveGrid.Rows(0).Cells("txtartid1").Value = Trim(ArchiveGrid.Rows(0).Cells("spalte30").Value)


    End Sub
    ''' <summary>
    ''' For each ArchiveGrid row without txtbildid1, counts non-archived tbldokumente rows whose
    ''' spalte13 equals tbl1vgldatei, and sets lkz2 to True when there is at least one.
    ''' </summary>
    Public Sub DatenSatzPrüfenDatenbankDGVForm1()
        Dim z, xwrtid, i As Integer

        z = ArchiveGrid.Rows.Count - 1
        ' Closing first means Open succeeds whether or not the shared connection was left open.
        con.Close()
        con.Open()
        Try

            For i = 0 To z
                If ArchiveGrid.Rows(i).Cells("txtbildid1").Value = Nothing Then
                    Try
                        cmd.CommandText = "select count(*) from tbldokumente where spalte13 = @datei and ablage = 'nein'"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@datei", Convert.ToString(ArchiveGrid.Rows(i).Cells("tbl1vgldatei").Value))

                        xwrtid = cmd.ExecuteScalar
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try

                    If xwrtid > 0 Then
                        ArchiveGrid.Rows(i).Cells("lkz2").Value = True

                    End If

                End If

            Next i
        Catch ex As Exception

            MsgBox(ex.Message)

        End Try
        con.Close()

    End Sub
    ''' <summary>
    ''' For rows flagged lkz2, fetches spalte29 of the matching tbldokumente rows into tbl1bildid.
    ''' When several rows match, the last one read is kept.
    ''' </summary>
    Public Sub DatenSatzPrüfenDatenbankDGVForm1Gefunden()
        Dim z, xwrtid, i As Integer

        z = ArchiveGrid.Rows.Count - 1
        con.Close()
        con.Open()
        Try

            For i = 0 To z
                If ArchiveGrid.Rows(i).Cells("lkz2").Value = True Then
                    Try
                        cmd.CommandText = "select * from tbldokumente where spalte13 = @datei and ablage = 'nein'"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@datei", Convert.ToString(ArchiveGrid.Rows(i).Cells("tbl1vgldatei").Value))
                        reader = cmd.ExecuteReader
                        'Zeilen des Readers lesen
                        While reader.Read

                            ArchiveGrid.Rows(i).Cells("tbl1bildid").Value = RTrim(reader("spalte29"))
                        End While
                        reader.Close()
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try


                End If

            Next i
        Catch ex As Exception

            MsgBox(ex.Message)

        End Try
        con.Close()

    End Sub
    Public Sub DatenSatzPrüfenDGVForm1()

    End Sub
    ''' <summary>
    ''' Writes one tbllog row with the text in xPosLoesch as its function and AUTO as barbid.
    ''' </summary>
    Public Sub LogfilePos()
        Dim xfunktion, barbid As String

        xfunktion = xPosLoesch
        barbid = "AUTO"
        ' Must come first: it sets xnewidlog, which the insert uses as the new row's ID.
        letzteIDermittelnLogbuch()

        Try
            cona.Open()
            ' The date is DateTime.Now converted to text in the current culture and placed inside
            ' the SQL as a literal. User ID and name come from the fields set by Benutzer, sent as
            ' empty strings when unset.
            cmda.CommandText = "insert into tbllog(id,benutzerid, benutzer, datum, funktion, barbid)values (" & xnewidlog & ", @benutzerid, @benutzer, '" & DateTime.Now & "', @funktion, '" & barbid & "')"
            cmda.Parameters.Clear()
            cmda.Parameters.AddWithValue("@benutzerid", If(xpwid, ""))
            cmda.Parameters.AddWithValue("@benutzer", If(xbenutzer, ""))
            cmda.Parameters.AddWithValue("@funktion", If(xfunktion, ""))

            Dim rowsaffected As Integer = cmda.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cona.Close()
        End Try

    End Sub

End Class
#Enable Warning BC42105 ' Function-Ergebnis kann nicht in den Exception-Filter konvertiert werden
#Enable Warning BC42105 ' Function-Ergebnis kann nicht in den Exception-Filter konvertiert werden
#Enable Warning BC42105 ' Function-Ergebnis kann nicht in den Exception-Filter konvertiert werden
