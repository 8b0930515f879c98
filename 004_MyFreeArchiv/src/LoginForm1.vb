Imports System.IO
Imports FirebirdSql.Data.FirebirdClient
Imports System
Imports System.Data.Sql
Partial Public Class LoginForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the next free id for tblcbgruppe into xnewid as the highest stored id plus one, so a
    ''' table whose top id is 41 gives 42. On an empty table MAX returns NULL, ExecuteScalar yields
    ''' DBNull and its text is empty, so xnewid becomes 0 and then 1.
    ''' </summary>
    Public Sub letzteIDermittelnCBGruppe()
        Try
            conlid.Open()
            cmdlid.CommandText = "SELECT MAX(id) FROM tblcbgruppe "
            ' The empty-text test is what catches the NULL that MAX returns when the table has no
            ' rows.
            If Len(cmdlid.ExecuteScalar().ToString()) = 0 Then
                xnewid = 0
            Else
                Dim xid As Integer
                ' The query runs a second time and its value is narrowed to Integer, so xnewid
                ' holds the current maximum before the increment below.
                xid = cmdlid.ExecuteScalar()
                xnewid = xid
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Closing in Finally frees the shared connection on every path, so the next method can
            ' open it again.
            conlid.Close()
        End Try
        ' This line sits outside the Try, so after a failed query it still adds one to whatever
        ' xnewid held before.
        xnewid = xnewid + 1
    End Sub
    ''' <summary>
    ''' Decides whether the program has run before from the newest datum in tbllog. With log rows,
    ''' xErsterStart is "N" and xlasttime is that date; with an empty table MAX gives NULL, so
    ''' xErsterStart is "J" and xlasttime is now.
    ''' </summary>
    Public Sub LogErfass()
        ' A failed Open is ignored here; the query below then fails and its message is shown.
        Try
            con.Open()
        Catch ex As Exception
        End Try
        Try
            cmd.CommandText = "SELECT Max(datum) AS LASTDATE FROM tbllog"
            reader = cmd.ExecuteReader
            ' An aggregate query returns exactly one row, so this body runs once.
            While reader.Read
                If IsDBNull(reader("LASTDATE")) = False Then
                    xlasttime = reader("LASTDATE")
                    xErsterStart = "N"
                Else
                    xlasttime = Date.Now
                    xErsterStart = "J"
                End If
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
        ' xlasttime is replaced by text that keeps only the day, month and four-digit year,
        ' separated by dots, and drops the time of day.
        xlasttime = Format(xlasttime, "dd.MM.yyyy")
    End Sub
    ''' <summary>
    ''' Loads the fixed row 2 of tblbetriebsdaten into globals that Lizenz and later code read. A
    ''' column is copied only when it is not NULL, so a NULL column leaves its global with the value
    ''' it had before. On a database error xFehler is set to "J".
    ''' </summary>
    Public Sub DatenlesenBetrieb()
        Dim mID As String
        mID = "2"
        Try
            con.Open()
            cmd.CommandText = "select * from tblbetriebsdaten where ID = " & mID
            reader = cmd.ExecuteReader
            While reader.Read
                If IsDBNull(reader("ans1")) = False Then
                    ' RTrim removes trailing spaces. With ans1 "A" and nort "B", the result is
                    ' "Lizenz : ;A, B".
                    xLizenzFTP = "Lizenz : ;" & RTrim(reader("ans1"))
                End If
                If IsDBNull(reader("nort")) = False Then
                    ' When ans1 is NULL, nort is appended to whatever xLizenzFTP already held.
                    xLizenzFTP = xLizenzFTP & ", " & RTrim(reader("nort"))
                End If
                If IsDBNull(reader("gdatum")) = False Then
                    xxLizenzDatum = RTrim(reader("gdatum"))
                    ' The same gdatum text is kept in two globals; Lizenz passes xxLizenzDatum to
                    ' the DLL to decode it.
                    xxLizenzDatumVerschluesselt = RTrim(reader("gdatum"))
                End If
                If IsDBNull(reader("abglizenz")) = False Then
                    xabgLizenz = RTrim(reader("abglizenz"))
                    ' Lizenz uses xabgLizenz: only "N" hides the key button and keeps login
                    ' possible.
                    xorgabglizenz = RTrim(reader("abglizenz"))

                End If
                If IsDBNull(reader("spalte61")) = False Then
                    xGenerellMenueArchiv = RTrim(reader("spalte61"))
                End If
                If IsDBNull(reader("spalte68")) = False Then
                    xSoftwareArt = RTrim(reader("spalte68"))
                End If
                If IsDBNull(reader("spalte70")) = False Then
                    xLizenzAnzahl = RTrim(reader("spalte70"))
                End If
                If IsDBNull(reader("spalte71")) = False Then
                    xversion = RTrim(reader("spalte71"))
                End If

            End While
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            xFehler = "J"
        Finally
            con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Sets abglizenz to 'J' on row 2. After that, the next run of Lizenz shows the key button and
    ''' disables OK.
    ''' </summary>
    Public Sub ABGLizenz()
        Try
            con.Open()
            cmd.CommandText = "update tblbetriebsdaten set abglizenz = 'J' where ID = 2"
            Dim xa As Integer
            xa = cmd.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Checks the licence. It reads row 2 and sets the key button and database label from
    ''' abglizenz. The stored key is decoded by the DLL into underscore-separated parts, and parts 1
    ''' to 10 go into globals; a missing or empty part sets xlizenzfehler to "J", and it is never
    ''' set back here. It then reads row 2 again, and if abglizenz is not "N", it disables OK and
    ''' shows the key to pass on.
    ''' </summary>
    Public Sub Lizenz()
        DatenlesenBetrieb()
        If xabgLizenz = "N" Then
            btnlizenz.Visible = False
            lbldatenbank.Enabled = True

        Else
            btnlizenz.Visible = True
            lbldatenbank.Enabled = False
        End If
        Dim mywert As String
        mywert = MyFreeArchivDLL.MyFreeArchivDLLFunktion.ObjektStreamIMG.objekt_lizenzwandel_zeigen(xxLizenzDatum)
        Dim myret As String
        myret = MyFreeArchivDLL.MyFreeArchivDLLFunktion.ObjektStreamIMG.objekt_lizenz_zeigen(xdbpathpruef)
        ' The text put on the clipboard is the same key text that the error message below asks the
        ' user to pass on.
        My.Computer.Clipboard.SetText(myret)
        ' A value with eleven parts fills indexes 0 to 10. With fewer parts, the reads of higher
        ' indexes throw IndexOutOfRangeException; each Try turns that into the error flag instead
        ' of stopping the method. Index 0 is never read.
        deinString = Split(mywert, "_")
        Try
            xKundennummerLizenz = deinString(5)
        Catch ex As Exception
            xlizenzfehler = "J"
        End Try
        ' In Visual Basic a String compared with Nothing also equals "", so an empty part sets the
        ' flag too. After a failed read the global keeps its earlier value, which this test then
        ' checks.
        If xKundennummerLizenz = Nothing Then
            xlizenzfehler = "J"
        End If
        Try
            xversion = deinString(1)
            xSoftwareArt = deinString(2)
        Catch ex As Exception
            xlizenzfehler = "J"
        End Try
        If xversion = Nothing Then
            xlizenzfehler = "J"
        End If
        If xSoftwareArt = Nothing Then
            xlizenzfehler = "J"
        End If
        Try
            xMyKey1DLL = deinString(3)
        Catch ex As Exception
            xlizenzfehler = "J"
        End Try
        If xMyKey1DLL = Nothing Then
            xlizenzfehler = "J"
        End If
        Try
            xHileJN = deinString(4)
        Catch ex As Exception
            xlizenzfehler = "J"
        End Try
        If xHileJN = Nothing Then
            xlizenzfehler = "J"
        End If
        Try
            xAktenplan = deinString(6)
        Catch ex As Exception
            xlizenzfehler = "J"
        End Try
        If xAktenplan = Nothing Then
            xlizenzfehler = "J"
        End If
        Try
            xRegisterzuordnung = deinString(7)
        Catch ex As Exception
            xlizenzfehler = "J"
        End Try
        If xRegisterzuordnung = Nothing Then
            xlizenzfehler = "J"
        End If

        Try
            xObjektzuordnung = deinString(8)
        Catch ex As Exception
            xlizenzfehler = "J"
        End Try
        If xObjektzuordnung = Nothing Then
            xlizenzfehler = "J"
        End If
        Try
            xERPSynchro = deinString(9)
        Catch ex As Exception
            xlizenzfehler = "J"
        End Try
        If xERPSynchro = Nothing Then
            xlizenzfehler = "J"
        End If
        Try
            yanzahldsfreeware = deinString(10)
        Catch ex As Exception
            xlizenzfehler = "J"
        End Try
        ' A zero count sets the flag. A part that cannot be converted for this assignment is
        ' caught like a missing part.
        If yanzahldsfreeware = 0 Then
            xlizenzfehler = "J"
        End If
        ' The second read repeats the first decision, but the failing branch also disables OK.
        ' Login then stays impossible until btnlizenz stores a key and calls Lizenz again.
        DatenlesenBetrieb()
        If xabgLizenz = "N" Then
            btnlizenz.Visible = False
            lbldatenbank.Enabled = True
        Else
            btnlizenz.Visible = True
            lbldatenbank.Enabled = False
            OK.Enabled = False
            MsgBox("Lizenzschlüssel-Fehler. Lizenzschlüssel muss eingespielt werden." & vbCr & "Bitte informieren Sie Ihren Softwarepartner und geben diesen Key an : " & myret, MsgBoxStyle.Critical, "Information")
        End If
        ' The label ends disabled in both branches, which overrides the True set above.
        lbldatenbank.Enabled = False
    End Sub
    ''' <summary>
    ''' Checks the login and writes the session. Every refusal shows a prompt, sets xfpass to True
    ''' and returns, and OK_Click tests that flag. On success it replaces this user's tblanmeldung
    ''' row for mycomputer. Except for user ids 1 and 2, it compares the number of open sessions
    ''' with xLizenzAnzahl. It then inserts the session row and a tbllog row and builds xsbenutzer.
    ''' </summary>
    Public Sub PasswortPrüfen()
        Dim xPruef As String
        xPruef = "N"
        Try
            If UsernameTextBox.Text = "" Or PasswordTextBox.Text = "" Then
                MessageBox.Show("Bitte zuerst Benutzer und Passwort eingeben!", "Benutzereingabe",
                                     MessageBoxButtons.OK, MessageBoxIcon.Question)
                xfpass = True
                Exit Sub
            End If
            con.Open()
            cmd.Parameters.Clear()
            ' The user name is matched case-insensitively through UPPER on both sides; the
            ' password must match exactly. Both values go in as parameters rather than as SQL
            ' text.
            cmd.CommandText = "select * from tblpasswortstammsatz where UPPER(benutzer) = @benutzer and passwort = @passwort"
            cmd.Parameters.AddWithValue("@benutzer", UsernameTextBox.Text.ToUpper)
            cmd.Parameters.AddWithValue("@passwort", PasswordTextBox.Text)
            reader = cmd.ExecuteReader
            ' If several rows match, the values of the last row remain; xPruef only records that
            ' at least one row matched.
            While reader.Read
                If IsDBNull(reader("benutzer")) = False Then
                    xbenutzer = RTrim(reader("benutzer"))
                End If
                ' These columns are read without a NULL test. A NULL among them makes the
                ' conversion throw, and the Catch below treats that as a refused login.
                xpasswort = RTrim(reader("passwort"))
                xSprache = RTrim(reader("sprache"))
                If IsDBNull(reader("abteilung")) = False Then
                    xabteilung = RTrim(reader("abteilung"))
                End If
                xpwid = RTrim(reader("id"))
                xxTextfont = RTrim(reader("textfont"))
                xxTextForeColor = RTrim(reader("textforecolor"))
                xadmin = RTrim(reader("xadmin"))
                xStartBildMaxi = RTrim(reader("spalte6"))
                If IsDBNull(reader("spalte7")) = False Then
                    xmjcwawisynchro = RTrim(reader("spalte7"))
                End If
                If IsDBNull(reader("spalte13")) = False Then
                    xDokumentenRechte = RTrim(reader("spalte13"))
                End If
                xPruef = "J"
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            MessageBox.Show("Bitte zuerst richtigen Benutzer und Passwort eingeben!", "Benutzereingabe",
                                     MessageBoxButtons.OK, MessageBoxIcon.Question)
            UsernameTextBox.Focus()
            xfpass = True
            Exit Sub
        Finally
            ' Finally also runs after the Exit Sub in the Catch, so the parameters are cleared and
            ' the connection is closed on every path.
            cmd.Parameters.Clear()
            con.Close()
        End Try
        If xPruef = "N" Then
            xPruef = "N"
            MessageBox.Show("Bitte zuerst richtigen Benutzer und Passwort eingeben!", "Benutzereingabe",
                                 MessageBoxButtons.OK, MessageBoxIcon.Question)
            PasswordTextBox.Text = ""
            ComboBox1.Text = ""
            UsernameTextBox.Focus()
            xfpass = True
            Exit Sub
        Else
            ' A matching row with a NULL benutzer leaves xbenutzer at its previous value; if that
            ' value is empty, the login is refused.
            If xbenutzer = "" Then
                MessageBox.Show("Bitte zuerst richtigen Benutzer und Passwort eingeben!", "Benutzereingabe",
                                     MessageBoxButtons.OK, MessageBoxIcon.Question)
                PasswordTextBox.Text = ""
                ComboBox1.Text = ""
                UsernameTextBox.Focus()
                xfpass = True
                Exit Sub
            End If
        End If
        Dim xid As String
        xid = ""
        Try
            con.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = "select * from tblanmeldung where serialnr = @serialnr"
            ' The session key joins the user id and mycomputer with "--"; for xpwid 7 it is "7--"
            ' followed by mycomputer.
            cmd.Parameters.AddWithValue("@serialnr", xpwid & "--" & mycomputer)
            reader = cmd.ExecuteReader
            While reader.Read
                xid = RTrim(reader("id"))
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
        Dim xnumrows As Integer
        ' Only the id read last is deleted. A single earlier row for the same user and machine is
        ' therefore removed before counting and inserting.
        If xid <> "" Then
            xnumrows = 0
            Try
                con.Open()
                cmd.Parameters.Clear()
                cmd.CommandText = "delete from tblanmeldung where id = @id"
                cmd.Parameters.AddWithValue("@id", xid)
                xnumrows = cmd.ExecuteNonQuery
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                cmd.Parameters.Clear()
                con.Close()
            End Try
        Else

        End If
        ' User ids 1 and 2 skip the session count.
        If xpwid = "1" Or xpwid = "2" Then

        Else
            Try
                con.Open()
                cmd.CommandText = "select count(*) from tblanmeldung "
                ' The count covers the rows of every user and does not yet include this login.
                ' With xLizenzAnzahl 5 and five rows already present, this login hits the limit,
                ' and End stops the whole application at once.
                Dim anzahl As Integer = cmd.ExecuteScalar()
                If anzahl >= xLizenzAnzahl Then
                    MsgBox("Lizenzen für " & xProduktName & " aufgebraucht. Derzeitige Anzahl Lizenzen : " & xLizenzAnzahl, MsgBoxStyle.Information, "Information")
                    End
                End If
                reader.Close()
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                con.Close()
            End Try
        End If
        Try
            con.Open()
            ' The id parameter takes xnewid as it stands after letzteIDermitteln.
            Call letzteIDermitteln()
            cmd.Parameters.Clear()
            cmd.CommandText = "insert into tblanmeldung(id,benutzerid, benutzer, anmeldung, serialnr, process, pc, art)" &
                                    "values (@id, @benutzerid, @benutzer, @anmeldung, @serialnr, @process, @pc, 'Anmeldung')"
            cmd.Parameters.AddWithValue("@id", CStr(xnewid))
            cmd.Parameters.AddWithValue("@benutzerid", xpwid)
            cmd.Parameters.AddWithValue("@benutzer", xbenutzer)
            ' CStr stores the time as text in the current culture's format.
            cmd.Parameters.AddWithValue("@anmeldung", CStr(Date.Now))
            cmd.Parameters.AddWithValue("@serialnr", xpwid & "--" & mycomputer)
            ' Nothing is replaced by an empty string, so the parameter always carries a value.
            cmd.Parameters.AddWithValue("@process", If(xxClientLizenz, ""))
            cmd.Parameters.AddWithValue("@pc", If(mycomputer, ""))
            xnumrows = cmd.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
        Try
            con.Open()
            Call letzteIDermittelnLogbuch()
            cmd.Parameters.Clear()
            cmd.CommandText = "insert into tbllog(id,benutzerid, benutzer, datum, funktion, seriennummer, logdatum)" &
                                    "values (@id, @benutzerid, @benutzer, @datum, 'Anmeldung', @seriennummer, @logdatum)"
            cmd.Parameters.AddWithValue("@id", CStr(xnewidlog))
            cmd.Parameters.AddWithValue("@benutzerid", xpwid)
            cmd.Parameters.AddWithValue("@benutzer", xbenutzer)
            ' LogErfass later reads MAX(datum) from this table to find the last start.
            cmd.Parameters.AddWithValue("@datum", CStr(xdatenow))
            cmd.Parameters.AddWithValue("@seriennummer", If(mycomputer, ""))
            cmd.Parameters.AddWithValue("@logdatum", CStr(Date.Today))
            xnumrows = cmd.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
        ' A long run of spaces comes before the label and user name in xsbenutzer.
        xsbenutzer = "                                                                        Angemeldeter User : " & xbenutzer
    End Sub
    ''' <summary>
    ''' Records in the user's tblpasswortstammsatz row each file in userDir\MyFreeArchiv, one line
    ''' per file with its last write time and name, followed by xdbpath and xdbpathpruef. It stores
    ''' that text with the current time in spalte8 and spalte10, then sets spalte12 to '0' in a
    ''' second update. Each update opens and closes the connection on its own.
    ''' </summary>
    Public Sub PasswortDateienEintragen()
        Dim xSpalte8 As String = Nothing
        Dim pathToCheck = userDir & "\MyFreeArchiv"
        ' GetFiles is outside any Try, so a missing folder throws into the caller, OK_Click.
        Dim x_exeFileinFolder = System.IO.Directory.GetFiles(pathToCheck)
        For Each myfile In x_exeFileinFolder
            Dim infopc As New System.IO.FileInfo(myfile)

            ' xSpalte8 starts as Nothing, which concatenation treats as empty; each file adds its
            ' time, three spaces, its name and a line break.
            xSpalte8 = xSpalte8 & infopc.LastWriteTime & "   " & infopc.Name & vbNewLine
        Next
        xSpalte8 = xSpalte8 & xdbpath & vbNewLine
        xSpalte8 = xSpalte8 & xdbpathpruef & vbNewLine
        Try
            con.Open()
        Catch ex As Exception
        End Try
        Try
            xCmdCommandText = "update tblpasswortstammsatz set spalte8 = @spalte8, "
            xCmdCommandText += "spalte10 = @spalte10"
            xCmdCommandText += " where ID = @id"
            cmd.CommandText = xCmdCommandText
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@spalte8", xSpalte8)
            cmd.Parameters.AddWithValue("@spalte10", CStr(Date.Now))
            cmd.Parameters.AddWithValue("@id", xpwid)
            Dim irec As Integer
            irec = cmd.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
        End Try
        con.Close()
        Try
            con.Open()
        Catch ex As Exception
        End Try
        Try
            xCmdCommandText = "update tblpasswortstammsatz set spalte12 = '0'"
            xCmdCommandText += " where ID = @id"
            cmd.CommandText = xCmdCommandText
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@id", xpwid)
            Dim irec As Integer
            irec = cmd.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
        End Try
        con.Close()
    End Sub
    ''' <summary>
    ''' Fills the user list with every user of tblpasswortstammsatz; IDs holds their ids in the same
    ''' order.
    ''' </summary>
    Public Sub BenutzerEintragen()
        ' Clearing both lists together keeps ComboBox1 items and IDs paired by index each time
        ' this runs.
        ComboBox1.Items.Clear()
        IDs.Clear()
        Try
            con.Open()
            cmd.CommandText = "select id, benutzer from tblpasswortstammsatz order by id"
            reader = cmd.ExecuteReader
            While reader.Read
                ' Rows with a NULL benutzer are skipped in both lists, so the pairing by index
                ' holds.
                If IsDBNull(reader("benutzer")) = False Then
                    ComboBox1.Items.Add(RTrim(reader("benutzer")))
                    IDs.Add(reader("id"))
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
    ''' Reads the mask-call folder and its stop file from MyFreeArchiv.ini (KEY|value| lines, written
    ''' by the launcher). Without the file the defaults stay.
    ''' </summary>
    Sub INILesen()
        ' A line needs at least one "|" to count. Keys match case-sensitively, unknown keys are
        ' ignored, and a later line with the same key overwrites an earlier one.
        Dim DateiINI As String = userDir & "\MyFreeArchiv\MyFreeArchiv.ini"
        If File.Exists(DateiINI) = False Then Exit Sub
        Try
            ' Encoding.Default reads the file with the system's default code page.
            For Each sLine As String In File.ReadAllLines(DateiINI, System.Text.Encoding.Default)
                Dim Feld() As String = sLine.Split("|")
                If Feld.Length < 2 Then Continue For
                Select Case Feld(0)
                    Case Is = "FILEPATHMASKENAUFRUF" : filepathmaskenaufruf = Feld(1)
                    Case Is = "FILEPATHMASKENAUFRUFSTOP" : filepathmaskenaufrufstop = Feld(1)
                End Select
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Starts a helper program the launcher copied into the user folder: MyFreeArchivSynchro.exe
    ''' (DateiStartProcess) at login, MyFreeArchivMasken.exe (DateiStartProcessManuell) from the
    ''' main menu, as the launcher starts MyFreeArchiv.exe.
    ''' </summary>
    Public Sub ProzessStarten(Optional ByVal xManuell As Boolean = False)
        ' Without an argument, the login program DateiStartProcess is chosen.
        Dim xDatei As String = If(xManuell, DateiStartProcessManuell, DateiStartProcess)
        If File.Exists(xDatei) = False Then
            MessageBox.Show("Anwendung " & xDatei & " nicht vorhanden.", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim p As New Process
        Try
            ' With UseShellExecute off, the executable is started directly; CreateNoWindow only
            ' has an effect in this mode.
            p.StartInfo.UseShellExecute = False
            ' The full path has the platform's separators (Mono takes the program's folder from it).
            p.StartInfo.FileName = Path.GetFullPath(xDatei)
            p.StartInfo.CreateNoWindow = True
            p.Start()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Takes the first call file DMS.(id).txt from the mask-call folder, in the form frmdmssuche
    ''' writes it (id~lang~gruppe~kurz~id~dbspalte~), hands its object over to frmmivinia through the
    ''' globals, deletes the file and opens the archive window. A file with fewer than six fields is
    ''' left for the next tick (it may still be being written).
    ''' </summary>
    Public Sub MaskenaufrufLesen()
        ' Resetting first means a search that finds nothing leaves treffer "N" and no file name
        ' from an earlier call.
        treffer = "N"
        Filename = Nothing
        Filenurname = Nothing
        FileArt = Nothing
        Try
            ' Only the first file that GetFiles returns is taken. A missing folder or a read error
            ' is swallowed, treffer stays "N", and polling goes on.
            For Each xDatei As String In Directory.GetFiles(filepathmaskenaufruf, "DMS.*.txt")
                Filename = xDatei
                Filenurname = Path.GetFileName(xDatei)
                ' FileArt is the text before the first dot, which is "DMS" for files matching the
                ' pattern.
                FileArt = Split(Filenurname, ".")(0)
                treffer = "J"
                Exit For
            Next
        Catch ex As Exception
        End Try
        If treffer = "N" Then Exit Sub
        Try
            ' Trim drops a trailing line break. "5~A~B~C~5~D~" splits into seven parts with an
            ' empty last part, so the length test passes.
            deinString = Split(File.ReadAllText(Filename, System.Text.Encoding.Default).Trim, "~")
        Catch ex As Exception
            ' A file that cannot be read yet is left in place for the next tick.
            Exit Sub
        End Try
        If deinString.Length < 6 Then Exit Sub
        gid = deinString(0)
        dmsnamekriegfb = deinString(1)
        xMaskNameLang = deinString(1)
        dmsgruppekriegfb = deinString(2)
        xMaskNameKurz = deinString(3)
        dmsidkriegfb = deinString(4)
        dmsspalte = deinString(5)
        Try
            ' Deleting after reading keeps the next tick from opening the same call again. If the
            ' delete fails, the message shows, the window still opens, and the file will be found
            ' again.
            File.Delete(Filename)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Each call file opens its own new frmmivinia.
        Dim xMaske As New frmmivinia
        xMaske.Show()
        ' Activate restores it under Mono, where a form its designer starts minimized stays so.
        xMaske.Activate()
    End Sub
    Private Sub LoginForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ProviderStandardFB()
        ' INILesen runs at load, so the call-folder paths are set before Timer4 can be started
        ' after login.
        INILesen()
    End Sub
    ''' <summary>
    ''' The form starts minimized; one second later it shows lbldb ("Datenbanken werden
    ''' synchronisiert") over the whole screen, and Timer9 does the work once it is painted.
    ''' </summary>
    Private Sub Timer8_Tick(sender As Object, e As EventArgs) Handles Timer8.Tick
        ' Each one-shot timer switches itself off first, so its tick runs only once.
        Timer8.Enabled = False
        lbldb.Visible = True
        WindowState = FormWindowState.Maximized
        Timer9.Enabled = True
    End Sub
    ''' <summary>
    ''' Start-up: database updates and CSV imports, licence state, user list; then the login comes
    ''' up at its size.
    ''' </summary>
    Private Sub Timer9_Tick(sender As Object, e As EventArgs) Handles Timer9.Tick
        Timer9.Enabled = False
        Cursor.Current = Cursors.WaitCursor
        ' The update steps run before BenutzerEintragen and Lizenz, so both read the tables after
        ' the updates.
        Update8000()
        Update9000()
        Update10000()
        Update11000()
        Update12000()
        UpdateFelderErweiterteEigenschaften()
        UpdateFelderCBGRUPPE()
        BenutzerEintragen()
        Cursor.Current = Cursors.Default
        lbldb.Visible = False
        ' Going back to Normal raises Resize, which applies lngHeight and lngWidth.
        WindowState = FormWindowState.Normal
        ' Lizenz may disable OK and show the key message before the focus is set.
        Lizenz()
        Timer3.Enabled = True
    End Sub
    Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick
        Timer3.Enabled = False
        ' Focus is set in a later tick, after the start-up tick has finished.
        Activate()
        ComboBox1.Focus()
    End Sub
    Private Sub LoginForm_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Only the Normal state is forced to lngHeight and lngWidth, so the maximized sync screen
        ' keeps the full size and any manual resizing is undone.
        If Me.WindowState = FormWindowState.Normal Then
            Me.Height = lngHeight
            Me.Width = lngWidth
        End If
    End Sub
    ''' <summary>
    ''' PasswortPrüfen reads the hidden UsernameTextBox, which takes the user chosen in the list.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged, ComboBox1.GotFocus, PasswordTextBox.Validated
        ' The name is also copied on focus and after the password is validated, which catches a
        ' typed name that did not change the selection.
        UsernameTextBox.Text = ComboBox1.Text
    End Sub
    ''' <summary>
    ''' Login: PasswortPrüfen writes the session and log rows or refuses with its message. The user
    ''' goes to the registry (Benutzer = id, Benutzername = name) for MyFreeArchivSynchro, the DMS
    ''' search and betriebsdatenupdatedatuminternet; then the login hides and Timer2 opens the main
    ''' menu.
    ''' </summary>
    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        ' PasswortPrüfen only ever sets xfpass to True, so it has to be cleared before each
        ' attempt.
        xfpass = False
        PasswortPrüfen()
        If xfpass = True Then Exit Sub
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "Benutzer", xpwid)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "Benutzername", xbenutzer)
        ' Mono writes the registry to disk about 3 s later; MyFreeArchivSynchro starts 2 s after this.
        My.Computer.Registry.CurrentUser.OpenSubKey("Software\MyFreeArchiv\User").Flush()
        ' PasswortDateienEintragen needs xpwid, which PasswortPrüfen has just set.
        PasswortDateienEintragen()
        betriebsdatenupdatedatuminternet()
        ' The form is hidden, not closed, so Timer2, Timer1, Timer4 and Timer5 on it keep running
        ' for the rest of the session.
        Me.Visible = False
        Timer2.Enabled = True
    End Sub
    ''' <summary>
    ''' End stops the application at once, without closing the forms first.
    ''' </summary>
    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        End
    End Sub
    ''' <summary>
    ''' After the login: opens the main menu, starts MyFreeArchivSynchro (Timer1) and the polling of
    ''' the call files (Timer4).
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        frmhauptmenue.Show()
        Timer1.Enabled = True
        Timer4.Enabled = True
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        ' Called without an argument, ProzessStarten starts DateiStartProcess.
        ProzessStarten()
    End Sub
    ''' <summary>
    ''' Polls the mask-call folder. While the stop file exists, Timer5 waits instead.
    ''' </summary>
    Private Sub Timer4_Tick(sender As Object, e As EventArgs) Handles Timer4.Tick
        ' Only one of Timer4 and Timer5 is enabled at a time; this line hands over to Timer5.
        If File.Exists(filepathmaskenaufrufstop) Then
            Timer4.Enabled = False
            Timer5.Enabled = True
            Exit Sub
        End If
        MaskenaufrufLesen()
    End Sub
    Private Sub Timer5_Tick(sender As Object, e As EventArgs) Handles Timer5.Tick
        ' Timer5 keeps ticking while the stop file exists, and hands back to Timer4 once it is
        ' gone.
        If File.Exists(filepathmaskenaufrufstop) Then Exit Sub
        Timer5.Enabled = False
        Timer4.Enabled = True
    End Sub
    ''' <summary>
    ''' Licence key entry: the typed key is stored in tblbetriebsdaten.gdatum (row 2) and the
    ''' licence is checked again by Lizenz.
    ''' </summary>
    Private Sub btnlizenz_Click(sender As Object, e As EventArgs) Handles btnlizenz.Click
        ' InputBox returns "" both on Cancel and on empty input, so neither changes the stored
        ' key.
        Dim xSchluessel As String = InputBox("Bitte geben Sie den Lizenzschlüssel ein.", "Lizenzschlüsseleingabe")
        If xSchluessel = "" Then Exit Sub
        Try
            con.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = "update tblbetriebsdaten set gdatum = @gdatum where ID = 2"
            cmd.Parameters.AddWithValue("@gdatum", xSchluessel)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
        ' Only gdatum changes here; abglizenz stays as stored, so the button and OK state that
        ' Lizenz sets still follow that flag.
        Lizenz()
    End Sub
End Class
