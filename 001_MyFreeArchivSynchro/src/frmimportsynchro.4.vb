' Handles the form that imports PDF documents one at a time. At load it reads the INI settings and
' the licence string, then sets up the timers, grid columns, folders and leftover marker files.
' Button2 takes one file from the watched folder and converts a PDF to text with an external
' pdftotext. It extracts the text between the JPLA and JPLE markers as one line per field, writes
' that to a randomly named .jpl file and moves the PDF to the document folder. The methods share
' form-level fields: xFehler and xlizenzfehler hold "J" or "N" flags, and xListe and deinString
' carry text between steps. The database helpers share the connection and command objects. The
' marker file DateiPDFInProcess keeps runs from overlapping.
Imports System.IO
Imports FirebirdSql.Data.FirebirdClient
Partial Public Class frmimportsynchro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Computes the next free document id into xnewid as MAX(id)+1, using its own connection
    ''' conlid, which the Finally closes even on failure.
    ''' </summary>
    Sub letzteIDermittelnDoku()
        Try
            conlid.Open()
            cmdlid.CommandText = "SELECT MAX(id) FROM tbldokumente "
            ' On an empty table MAX returns DBNull, whose ToString is empty, so xnewid starts at
            ' 0; otherwise the query runs a second time to fetch the value.
            If Len(cmdlid.ExecuteScalar.ToString) = 0 Then xnewid = 0 Else xnewid = cmdlid.ExecuteScalar
        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            conlid.Close()


        End Try
        ' Runs after the Finally, so a maximum of 41 yields 42 and an empty table yields 1; after
        ' a caught error the previous xnewid is incremented instead.
        xnewid += 1
    End Sub

    ''' <summary>
    ''' Needs PruefenobDateiinDBschonvorhanden to have set spalte7 first. A row counts when it is a
    ''' key row (spalte6 "J") not yet found in the database (spalte7 "N"). If no row counts, xFehler
    ''' becomes "J"; it is not reset to "N" here.
    ''' </summary>
    Sub PruefenobKeyDBFeldvorhanden()
        Dim anzahlzeile, Zaehler As Integer
        anzahlzeile = Me.DocumentGrid.Rows.Count - 1

        For i = 0 To anzahlzeile
            If Me.DocumentGrid.Rows(i).Cells("spalte6").Value = "J" And Me.DocumentGrid.Rows(i).Cells("spalte7").Value = "N" Then
                Zaehler += 1
            End If
        Next

        If Zaehler = 0 Then xFehler = "J"

    End Sub

    ''' <summary>
    ''' For each key row, counts documents with the same compare file, the same aufbauanleitung and
    ''' the row's value in the column named by spalte0, and marks the row spalte7 "J" when one
    ''' exists. Every row is first reset to "N", and non-key rows are not queried.
    ''' </summary>
    Sub PruefenobDateiinDBschonvorhanden()
        Dim anzahlzeile, Zaehler As Integer
        anzahlzeile = Me.DocumentGrid.Rows.Count - 1
        For i = 0 To anzahlzeile
            Me.DocumentGrid.Rows(i).Cells("spalte7").Value = "N"
            If Me.DocumentGrid.Rows(i).Cells("spalte6").Value = "J" Then
                Try
                    con.Open()
                    cmd.Parameters.Clear()
                    cmd.CommandText = "select count(*) from tbldokumente where spalte13 = @vgldatei and spalte24 = @aufbauanleitung"
                    ' A column name cannot be a parameter, so it is spliced into the SQL after
                    ' SpaltenName has checked it. An invalid name throws, the message box shows it
                    ' and the row stays "N".
                    cmd.CommandText &= " and " & SpaltenName(Me.DocumentGrid.Rows(i).Cells("spalte0").Value) & " = @wert"
                    cmd.Parameters.AddWithValue("@vgldatei", Me.CompareFileBox.Text)
                    cmd.Parameters.AddWithValue("@aufbauanleitung", Me.txtaufbauanleitung.Text)
                    cmd.Parameters.AddWithValue("@wert", Trim(Me.DocumentGrid.Rows(i).Cells("spalte1").Value))
                    Zaehler = cmd.ExecuteScalar
                    If Zaehler > 0 Then

                        Me.DocumentGrid.Rows(i).Cells("spalte7").Value = "J"
                        ' In VB a string equals Nothing also when it is empty, so the text is
                        ' appended only while xFehlercode1 is empty, once however many rows match.
                        If xFehlercode1 = Nothing = True Then xFehlercode1 &= "Datei in DB schon vorhanden. "
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)

                End Try
                ' Closed outside the Try so the connection is released after a failed query as
                ' well, before the next row opens it again.
                con.Close()
                cmd.Parameters.Clear()
            End If


        Next

    End Sub


    ''' <summary>
    ''' Accepts only a letter followed by letters, digits, "_" or "$" across the whole trimmed text,
    ''' since \A and \z anchor both ends. "spalte13" passes, while "spalte 13" or "a;b" throws
    ''' ArgumentException.
    ''' </summary>
    Private Shared Function SpaltenName(ByVal wert As Object) As String
        Dim name As String = Trim(Convert.ToString(wert))
        If Not System.Text.RegularExpressions.Regex.IsMatch(name, "\A[A-Za-z][A-Za-z0-9_$]*\z") Then
            Throw New ArgumentException("Ungültiger Spaltenname: " & name)
        End If
        Return name
    End Function

    ''' <summary>
    ''' Reads lines of the form key|value. Only the listed keys are used, other lines are skipped,
    ''' and a later line with the same key overwrites an earlier one.
    ''' </summary>
    Sub INILesen()


        DateiINI = DateiINIPath & "MyFreeArchiv.ini"

        If File.Exists(DateiINI) = True Then
        Else
            Me.Timer1.Enabled = False
            ' With only an OK button the dialog returns OK, so a missing INI file ends the program
            ' here. Timer1 is stopped first so it cannot tick meanwhile.
            If MessageBox.Show("INI Datei nicht vorhanden. Bitte informieren Sie Ihren Softwarepartner. ", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Error) = Windows.Forms.DialogResult.OK Then End
        End If

        Try
            Dim objReader As New IO.StreamReader(DateiINI, System.Text.Encoding.Default)
            Dim sLine As String = String.Empty
            Dim row As Data.DataRow = Nothing
            Dim anzstellen As Integer = 0

            Do Until objReader.EndOfStream

                sLine = objReader.ReadLine()
                Dim Feld() As String
                ' A matching key line without "|" has no Feld(1); the exception ends reading at
                ' that line and shows its message.
                Feld = sLine.Split("|")
                anzstellen = anzstellen + 1
                Select Case Feld(0)

                    Case Is = "Verdeckt" : Me.VerdecktStarten = Feld(1)
                    Case Is = "JPLPATH" : Me.jplpath = Feld(1)
                    Case Is = "JPLPATHPDF" : Me.jplpathpdf = Feld(1)
                    Case Is = "JPLPATHDOK" : Me.jplpathdok = Feld(1)
                    Case Is = "FILEPATHMASKENAUFRUFSTOP" : Me.filepathmaskenaufrufstop = Feld(1)
                    Case Is = "DATEISYNCHROUPDATE" : Me.DateiSynchroupdate = Feld(1)
                    Case Is = "DATEIPROTOKOLLFEHLER" : Me.DateiProtokollFehler = Feld(1)
                End Select
            Loop
            objReader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try



    End Sub
    ''' <summary>
    ''' Overwrites the update file with xListe; a failed write shows two messages and ends the
    ''' program. While this file exists Button2 does nothing, and Load deletes a leftover copy.
    ''' </summary>
    Sub DateiSchreibenSynchroUpdate()

        Try
            File.WriteAllText(DateiSynchroupdate, xListe, System.Text.Encoding.Default)
        Catch ex As Exception
            MessageBox.Show("Beim Speichern der Datei ist ein Fehler aufgetreten ")
            MsgBox(ex.Message)
            End
        End Try


    End Sub
    ''' <summary>
    ''' Splits the licence string from the DLL on "_" and takes index 2 as software type, 9 as the
    ''' ERP synchro flag and 10 as the freeware document limit. A string with fewer than 11 parts
    ''' throws, which sets xlizenzfehler to "J", and so does an empty field.
    ''' </summary>
    Sub Lizenz()


        ' Runs before the DLL calls that take xxLizenzdatum and xdbpathpruef.
        DatenlesenBetrieb()
        Dim xlizenztest As String
        xlizenztest = MyFreeArchivDLL.MyFreeArchivDLLFunktion.ObjektStreamIMG.objekt_lizenzwandel_zeigen(xxLizenzdatum)

        Dim xlizenztestVermerk As String
        xlizenztestVermerk = MyFreeArchivDLL.MyFreeArchivDLLFunktion.ObjektStreamIMG.objekt_lizenz_zeigen(xdbpathpruef)

        My.Computer.Clipboard.SetText(xlizenztestVermerk)

        deinString = Split(xlizenztest, "_")

        Try
            xERPSynchro = deinString(9)
        Catch ex As Exception
            xlizenzfehler = "J"
        End Try

        If xERPSynchro = Nothing Then xlizenzfehler = "J"

        Try
            xSoftwareArt = deinString(2)
        Catch ex As Exception
            xlizenzfehler = "J"
        End Try

        If xSoftwareArt = Nothing Then xlizenzfehler = "J"

        Try
            yanzahldsfreeware = deinString(10)
        Catch ex As Exception
            xlizenzfehler = "J"
        End Try
        If yanzahldsfreeware = Nothing Then xlizenzfehler = "J"
    End Sub
    ''' <summary>
    ''' Counts unfiled documents (ablage 'nein') plus the one about to be added and sets xFehler to
    ''' "J" above the licence limit. With a limit of 100 and 100 stored, 101 exceeds it.
    ''' </summary>
    Sub AnzahlDokumente()

        Dim Anzahl As Integer
        ' Opened outside the Try, so a failure to connect is not caught here.
        con.Open()
        Try
            cmd.CommandText = "select count(*) from tbldokumente where ablage = 'nein'"
            Anzahl = cmd.ExecuteScalar
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        con.Close()
        Anzahl += 1
        If Anzahl > yanzahldsfreeware Then xFehler = "J"
    End Sub
    ''' <summary>
    ''' Overwrites the error log with xListe. Load calls it only when the log is missing, while
    ''' DateiUpdateProtokollFehler appends instead.
    ''' </summary>
    Sub DateiSchreibenProtokollFehler()

        Try
            File.WriteAllText(DateiProtokollFehler, xListe, System.Text.Encoding.Default)
        Catch ex As Exception
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")

        End Try
    End Sub
    Sub DateiUpdateProtokollFehler()

        Try
            File.AppendAllText(DateiProtokollFehler, xListe, System.Text.Encoding.Default)
        Catch ex As Exception
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")

        End Try
    End Sub

    ''' <summary>
    ''' Creates the in-process marker that Button2 checks on entry and deletes in its cleanup, so no
    ''' second run starts while one file is handled.
    ''' </summary>
    Sub DateiSchreibenPDFinProcess()

        Try
            File.WriteAllText(DateiPDFInProcess, xListe, System.Text.Encoding.Default)
        Catch ex As Exception
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")

        End Try
    End Sub

    Sub DateiSchreibenJPL()

        Try
            File.WriteAllText(DateiJPL, txttest.Text, System.Text.Encoding.Default)
        Catch ex As Exception
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")

        End Try
    End Sub
    ''' <summary>
    ''' Replaces txttest with one line per field from the last marker block, or sets xFehler to "J"
    ''' when there is no block.
    ''' </summary>
    Sub PDFauslesen()

        Dim xInhalt, xGanzerText As String
        xInhalt = Me.txttest.Text

        Dim j As Integer
        Dim i As Integer
        xGanzerText = xInhalt
        If xGanzerText Like "*@@JPLA@@*" Then
        Else
            xFehler = "J" : Exit Sub
        End If

        Dim karte As String
        ' LastIndexOf takes the last block in the text. A text whose last start marker has no
        ' "@@JPLE" after it counts as a text without a block.
        i = xGanzerText.LastIndexOf("JPLA@@")
        j = xGanzerText.LastIndexOf("@@JPLE")
        If j < i + 7 Then
            xFehler = "J" : Exit Sub
        End If
        ' i points at "JPLA@@", so i+7 skips the marker and one character after it, and the length
        ' j-i-7 ends just before "@@JPLE". For "@@JPLA@@|a|b|@@JPLE@@", i=2 and j=13, which gives
        ' "a|b|".
        Dim iLaenge As Integer = j - i - 1
        karte = xGanzerText.Substring(i + 7, ((iLaenge - 6)))
        karte = karte.Trim
        deinString = Split(karte, "|")
        Dim xAnzahl As Integer = deinString.Length
        xListe = Nothing
        ' The last split element is dropped: "a|b|" splits into "a", "b", "" and yields the lines
        ' "a" and "b", so each field must be closed by "|".
        For i = 0 To xAnzahl - 2 Step 1
            ' Line breaks inside a field are removed so each field fills exactly one line.
            deinString(i) = deinString(i).Replace(vbCr, "")
            deinString(i) = deinString(i).Replace(vbLf, "")
            xListe &= deinString(i) & vbCrLf
        Next
        Me.txttest.Text = Nothing
        Me.txttest.Text = xListe

    End Sub
    ''' <summary>
    ''' Provider, INI settings and licence come first because the timer setup below depends on
    ''' VerdecktStarten, xSoftwareArt and xERPSynchro.
    ''' </summary>
    Private Sub frmimportsynchro_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ProviderStandardFB()


        INILesen()
        Lizenz()


        Me.Timer1.Interval = "1000"
        Me.Timer1.Enabled = False

        Me.Timer2.Interval = "3000"
        Me.Timer2.Enabled = False

        Me.Timer3.Interval = "5000"
        Me.Timer3.Enabled = False

        ' On a hidden start Timer2 always runs, and Timer1 and Timer3 run only for software types
        ' other than "A"; a visible start leaves all timers off.
        If VerdecktStarten = "J" Then
            Me.Visible = False
            Me.Hide()

            If xSoftwareArt = "A" Then
            Else
                Me.Timer1.Enabled = True
                Me.Timer3.Enabled = True
            End If

            Me.Timer2.Enabled = True
        Else
            Me.WindowState = FormWindowState.Maximized
        End If


        Benutzer()
        DatenlesenBetrieb()

        xlizenzfehler = "N"


        'Spaltenbreite einstellen und Inhalte
        Dim column As New DataGridViewTextBoxColumn()

        Dim ix As Integer = 30
        ' Assumes an empty DocumentGrid, so column i gets the name Spalte0 through Spalte30.
        For i = 0 To 30 Step 1
            DocumentGrid.Columns.Add(New DataGridViewTextBoxColumn())
            DocumentGrid.Columns(i).HeaderText = "Spalte" & i
            DocumentGrid.Columns(i).Name = "Spalte" & i
        Next

        Dim ixx As Integer = 1
        ' Columns(i) is the column just added only if ArchiveGrid already holds 49 columns here.
        ' The twelve columns are named Spalte30_1 through Spalte41_1 because ix starts at 30.
        For i = 49 To 60 Step 1
            ArchiveGrid.Columns.Add(New DataGridViewTextBoxColumn())
            ArchiveGrid.Columns(i).HeaderText = "Spalte" & ix & "_1"
            ArchiveGrid.Columns(i).Name = "Spalte" & ix & "_1"
            ix += 1
            ixx += 1
        Next

        ' A leftover update file from an earlier run is removed so it does not block Button2.
        If File.Exists(DateiSynchroupdate) Then
            File.Delete(DateiSynchroupdate)
        End If

        ' An ERP synchro flag of "N" overrides the hidden-start setting and keeps Timer1 and
        ' Timer3 off.
        If xERPSynchro = "N" Then
            Me.Timer1.Enabled = False
            Me.Timer3.Enabled = False
        End If

        ' The error folder (it holds the log), the archive folder the imports move files into and
        ' the work folder each import empties.
        Directory.CreateDirectory(jplpath & "Fehler\")
        Directory.CreateDirectory(jplpathdok & "Archiv\")
        Directory.CreateDirectory("C:\MJCWAWIDMSFiles")

        ' Creates the log from the current xListe only when it is missing; an existing log is
        ' kept.
        If File.Exists(DateiProtokollFehler) Then
        Else
            DateiSchreibenProtokollFehler()
        End If


        If File.Exists(DateiPDFInProcess) Then
            File.Delete(DateiPDFInProcess)
        End If

        If Directory.Exists(jplpathpdf) = True Then
        Else
            Directory.CreateDirectory(jplpathpdf)
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Me.Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Processes one file picked by OrdnerLesenDGVJPLPDF and returns at once while either marker
    ''' file exists.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If File.Exists(DateiPDFInProcess) Then
            Exit Sub
        End If

        If File.Exists(DateiSynchroupdate) Then
            Exit Sub
        End If

        OrdnerLesenDGVJPLPDF()
        Me.ImagePathBox.Text = Filename
        Me.txtdateiart.Text = FileArt
        Me.txtfilenurname.Text = Filenurname
        Me.txtdateiende.Text = FileEnde

        ' When no file was found it returns before the marker is written.
        If Me.ImagePathBox.Text <> "" Then
        Else
            Exit Sub
        End If

        DateiSchreibenPDFinProcess()

        ' Only the exact endings "pdf" and "PDF" go on; any other file is deleted from disk and
        ' the form is cleared.
        If Me.txtdateiende.Text = "pdf" Or Me.txtdateiende.Text = "PDF" Then
        Else
            File.Delete(Me.ImagePathBox.Text)
            Me.ImagePathBox.Text = Nothing
            Me.txtdateiart.Text = Nothing
            Me.txtID.Text = Nothing
            Me.txtdateiende.Text = Nothing
            Me.txtaufbauanleitung.Text = Nothing
            Me.txttest.Text = Nothing
            Me.ArchiveGrid.Rows.Clear()
            Me.SourceGridTwo.Rows.Clear()
            GoTo Aufraeumen
        End If

        Dim filepath, filepathDATA As String
        Dim xversuche As Integer = 0


        filepath = userDir & "\MyFreeArchiv"
        filepathDATA = filepath & "\TESTPDF.TXT"
        ' The converter is chosen by operating system bitness and writes its text to TESTPDF.TXT
        ' in the user's MyFreeArchiv folder.
        If Environment.Is64BitOperatingSystem = True Then
            fGetPDFText(dbpathserver & "\pdftotext64.exe", Me.ImagePathBox.Text, filepathDATA)
        Else
            fGetPDFText(dbpathserver & "\pdftotext32.exe", Me.ImagePathBox.Text, filepathDATA)
        End If

Schleife:       'dateieinlesen

        Try

            Dim objReader As New IO.StreamReader(filepathDATA, System.Text.Encoding.Default)
            Dim sLine As String = String.Empty
            Dim row As Data.DataRow = Nothing

            Dim anzstellen As Integer = 0

            Do Until objReader.EndOfStream

                sLine = sLine & objReader.ReadLine() & vbCrLf
            Loop
            objReader.Close()

            Me.txttest.Text = sLine

        Catch ex As Exception
            ' A read failure jumps back and retries every 100 ms, so this waits until the text
            ' file can be opened; after 20 seconds without it the PDF counts as one without a block.
            xversuche += 1
            If xversuche < 200 Then
                Threading.Thread.Sleep(100)
                GoTo Schleife
            End If
        End Try

        ' Deleted so the next PDF cannot read this text.
        If File.Exists(filepathDATA) = True Then
            File.Delete(filepathDATA)
        End If

        PDFauslesen()


        ' Both branches move the PDF from jplpathpdf to jplpathdok, deleting an existing target
        ' first because File.Move does not overwrite. Only a PDF with a block also gets a .jpl
        ' file, and the error path resets the flag for the next run.
        If xFehler = "J" Then
            If File.Exists(jplpathpdf & txtfilenurname.Text) = True Then
                If File.Exists(jplpathdok & txtfilenurname.Text) = True Then
                    File.Delete(jplpathdok & txtfilenurname.Text)
                End If
                File.Move(jplpathpdf & txtfilenurname.Text, jplpathdok & txtfilenurname.Text)
            End If
            xFehler = "N"
        Else
            If File.Exists(jplpathpdf & txtfilenurname.Text) = True Then
                If File.Exists(jplpathdok & txtfilenurname.Text) = True Then
                    File.Delete(jplpathdok & txtfilenurname.Text)
                End If
                File.Move(jplpathpdf & txtfilenurname.Text, jplpathdok & txtfilenurname.Text)
            End If
            Randomize()
            ' Rnd is in [0, 1), so zufall is 1 to 999; a number whose file still waits for import
            ' is drawn again.
            Dim zufall As Integer
            Do
                zufall = Int(999 * Rnd() + 1)
                DateiJPL = jplpath & "Beleg" & zufall & ".jpl"
            Loop While File.Exists(DateiJPL)
            DateiSchreibenJPL()
        End If

' Both paths end here; the marker is deleted last, which releases the next run.
Aufraeumen:
        Me.ImagePathBox.Text = Nothing
        Me.txtdateiart.Text = Nothing
        Me.txtID.Text = Nothing
        Me.txtdateiende.Text = Nothing
        Me.txtaufbauanleitung.Text = Nothing
        Me.txtfilenurname.Text = Nothing
        Me.txttest.Text = Nothing
        Me.ArchiveGrid.Rows.Clear()
        Me.SourceGridTwo.Rows.Clear()
        If File.Exists(DateiPDFInProcess) Then
            File.Delete(DateiPDFInProcess)
        End If
    End Sub
End Class
