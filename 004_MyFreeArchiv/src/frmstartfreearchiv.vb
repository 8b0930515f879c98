' Builds a per-user copy of the archive application from a shared install folder and then starts
' it. The Load handler does everything in one sequence. It refuses a second instance and requires
' network reachability. It then derives the install folder from the startup path and seeds or
' repairs the HKCU\Software\MyFreeArchiv\User key, then reads the server and original folders back
' from the registry. Those registry values decide where the database check, the ini, DLLs, help
' files, images and helper executables come from before they are copied into the user's
' MyFreeArchiv folder. Path fields and the shared xListe text connect Load with the small
' file-writing helpers.
Imports System.IO
Imports System.Security.AccessControl
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Public Class frmstartfreearchiv
    ''' <summary>
    ''' Scratch holder for each registry read. Because it is overwritten many times, its content at
    ''' any point is whatever the most recent GetValue returned, and the drive-letter step in Load
    ''' depends on that.
    ''' </summary>
    Dim readValue As String

#Region "Funktionen - Datei_kürzen"

    ''' <summary>
    ''' Strips characters from the front one at a time while any backslash remains, leaving the text
    ''' after the last backslash. For example, "C:\App\x.dll" becomes "x.dll", and input with no
    ''' backslash is returned unchanged.
    ''' </summary>
    Private Function cut_file(ByVal file As String) As String
        Do While file.Contains("\")
            file = file.Remove(0, 1)
        Loop
        Return file
    End Function
#End Region

    ''''''''''''''''''' Starten Prozess EXE '''''''''''''
    Dim DateiMJCWAWIINICOPY As String
    Dim DateiMJCWAWIINI As String
    Dim DateiStartProcess As String
    Dim Filename As String
    Dim DateiMJCWAWIEXE As String
    Dim DateiMJCWAWIINFOEXE As String
    Dim xListe As String
    ''' <summary>
    ''' Writes the shared xListe text to DateiStartProcess using the system ANSI code page. A write
    ''' failure only shows a message box and is not rethrown, so Load continues and still starts the
    ''' application.
    ''' </summary>
    Public Sub DateiSchreibenStartProcess()
        Try
            System.IO.File.WriteAllText(DateiStartProcess, xListe, System.Text.Encoding.Default)
        Catch ex As Exception
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
        End Try
    End Sub

    Dim zähler As Integer
    Dim DateiMJCWAWIEXECOPY As String
    Dim DateiMJCWAWIINFOEXECOPY As String
    Dim DateiMJCWAWIOCREXE As String
    Dim DateiMJCWAWISYNCHROEXE As String
    ''' <summary>
    ''' Writes xListe to DateiMJCWAWIINISchreiben, which must be assigned before the call; Load sets
    ''' it just beforehand. As with the start-marker writer, an error is reported and swallowed.
    ''' </summary>
    Public Sub DateiSchreibenMJCWAWIINI()
        Try
            System.IO.File.WriteAllText(DateiMJCWAWIINISchreiben, xListe, System.Text.Encoding.Default)
        Catch ex As Exception
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
        End Try
    End Sub
    Dim DateiMJCWAWIINISchreiben As String
    Dim DateiINI As String
    ''' <summary>
    ''' Creates a .lnk file through the late-bound WScript.Shell COM object. Name is appended to
    ''' ShortcutFolder and may carry subfolders, so that folder must already exist. The icon is
    ''' index 0 of the target file itself, and WindowStyle 1 opens a normal window.
    ''' </summary>
    Private Function MakeShortcut(ByVal File As String, ByVal ShortcutFolder As String, ByVal Name As String, ByVal WorkDirectory As String)

        Dim objShell, objMyLink

        objShell = CreateObject("WScript.Shell")
        objMyLink = objShell.CreateShortcut(ShortcutFolder & "\" & Name & ".lnk")

        objMyLink.TargetPath = File
        objMyLink.WindowStyle = 1
        objMyLink.IconLocation = File & ",0"
        objMyLink.WorkingDirectory = WorkDirectory

        objMyLink.Save()
    End Function
    Dim xFirebirdinstalliert32 As String = "N"
    Dim xFirebirdinstalliert32Pfad As String = "C:\Program Files\Firebird\Firebird_2_5\bin\fbserver.exe"
    Dim xFirebirdinstalliert64 As String = "N"
    Dim xFirebirdinstalliert64Pfad As String = "C:\Program Files (x86)\Firebird\Firebird_2_5\bin\fbserver.exe"
    Dim xFirebirdFehler As String = "J"
    Dim xLaufwerk As String
    Dim xLAUFWERKSERVERFB As String
    Dim xLAUFWERKSERVERFBORG As String

    ''' <summary>
    ''' Reads key|value lines from RegestryEintrag.ini in the xdbpathpruef folder, so xdbpathpruef
    ''' must be set and end with a separator. Only two keys are recognised, and a later duplicate
    ''' overwrites an earlier one. A key that is absent leaves its field at its previous value.
    ''' </summary>
    Public Sub REGESTRYEINTRAGLESEN()
        DateiINI = xdbpathpruef & "RegestryEintrag.ini" ' Dateiname der Rohdaten

        Try
            Using RegestryIni As System.IO.StreamReader = New System.IO.StreamReader(DateiINI, System.Text.Encoding.Default) ' Rohdatendatei Stream dieser wird nur gelesen
                Dim SatzRegestryIni As String = String.Empty ' Satzbuffer mit dem der Inhalt gelesen wird
                Dim MyFreeArchivEANZeile As DataRow = Nothing

                'REm Datei zeilenweise lesen, bis Ende der Datei
                Dim xzeile As Integer = 0
                While Not RegestryIni.EndOfStream
                    ' Zeile einlesen
                    SatzRegestryIni = RegestryIni.ReadLine()
                    Dim splittstringartikel As String() = SatzRegestryIni.Split("|"c)
                    xzeile = xzeile + 1
                    ' Field 0 is the key and field 1 the value. A recognised key on a line with no
                    ' pipe throws an index error, which the outer Catch turns into a message box,
                    ' and the rest of the file is not read.
                    Select Case splittstringartikel(0)
                        Case "LAUFWERKSERVERFB"
                            xLAUFWERKSERVERFB = splittstringartikel(1)
                        Case "LAUFWERKSERVERFBORG"
                            xLAUFWERKSERVERFBORG = splittstringartikel(1)
                        Case Else
                    End Select
                End While
                ' Datei schließen
                RegestryIni.Close()
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Runs the whole launch sequence. Every branch that shows a blocking error calls End, and the
    ''' handler itself ends with End, so the form is never used interactively.
    ''' </summary>
    Private Sub frmstartfreearchiv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Prüfen ob
        Dim xAnzahl As Integer = 0
        Dim xAnzahl32 As Integer = 0
        ' Counts running processes under both spellings of the application name. Any match means
        ' the main program is already open, so the launcher exits before touching files it would
        ' otherwise overwrite.
        Dim alleProzess() As Process = Process.GetProcesses
        For Each a As Process In alleProzess
            ' Under Mono ProcessName throws for a process that has ended since GetProcesses: it is skipped.
            Try
                If a.ProcessName = "MyFreeArchiv" Then
                    xAnzahl += 1
                End If
                If a.ProcessName = "MYFREEARCHIV" Then
                    xAnzahl32 += 1
                End If
            Catch ex As Exception
            End Try
        Next
        If xAnzahl > 0 Or xAnzahl32 > 0 Then
            MessageBox.Show("MyFreeArchiv kann nur einmal gestartet werden!", "MyFreeArchiv", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

        Dim Netzwerk As Boolean = False

        ' Any exception from the ping is treated the same as an unreachable host, and either
        ' outcome ends the program with a message.
        Try
            Netzwerk = My.Computer.Network.Ping("www.google.com")
        Catch
            Netzwerk = False
        End Try

        If Netzwerk = False Then
            MessageBox.Show("Um die Regestrierung zu prüfen wird eine funktionierende Internetverbindung vorausgesetzt!" + vbCr + "Bitte informieren Sie Ihren Softwarepartner", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        Else
        End If

        DateiStartProcess = userDir & "\MyFreeArchiv\StartProcessMyFreeArchiv.txt"
        Filename = userDir & "\MyFreeArchiv\MyFreeArchiv.exe"
        DateiMJCWAWIEXE = userDir & "\MyFreeArchiv\MyFreeArchiv.exe"
        DateiMJCWAWIINFOEXE = userDir & "\MyFreeArchiv\MyFreeArchivMasken.exe"
        DateiMJCWAWIOCREXE = userDir & "\MyFreeArchiv\MyFreeArchivOCR.exe"
        DateiMJCWAWISYNCHROEXE = userDir & "\MyFreeArchiv\MyFreeArchivSynchro.exe"
        DateiMJCWAWIINI = userDir & "\MyFreeArchiv\MyFreeArchiv.ini"

        Me.Text = "MyFreeArchiv startet ............"
        Me.Visible = True
        Cursor.Current = Cursors.WaitCursor

        'hier Datebank auf Windows User ändern
        xdbpath = Application.StartupPath

        ' A UNC startup path is rewritten into a host-colon form. For example, "\\srv\share\app"
        ' has every double backslash removed, giving "srv\share\app", which splits into srv, share
        ' and app and is rebuilt as "srv:\share\app\". A local path such as "C:\app" just becomes
        ' "C:\app\".
        If xdbpath Like "\\*" Then
            xdbpath = Replace(xdbpath, "\\", "")
            Dim xLW() As String = xdbpath.Split("\"c)
            Dim xAnzahlLW As Integer = xLW.Length - 1
            xLW(0) = Replace(xLW(0), "\", ":\")

            xdbpath = xLW(0) & ":\"
            For i As Integer = 1 To xAnzahlLW
                xdbpath = xdbpath + xLW(i) + "\"
            Next
        Else
            xdbpath = xdbpath + "\"
        End If

        ' A missing key means a first run for this Windows user. The key is created, defaults are
        ' written, and the user is asked to start again.
        Dim xuserpfad As String = "Software\MyFreeArchiv\User"
        Dim readKey As Microsoft.Win32.RegistryKey = Registry.CurrentUser.OpenSubKey(xuserpfad)
        If readKey Is Nothing Then
            readKey = Registry.CurrentUser.CreateSubKey(xuserpfad)

            Dim writeKey As RegistryKey
            writeKey = Registry.CurrentUser.OpenSubKey("Software\MyFreeArchiv\User", True)

            writeKey.SetValue("LaufwerkServer", Application.StartupPath & "\")
            writeKey.SetValue("LaufwerkServerFBORG", Application.StartupPath & "\")
            writeKey.SetValue("LaufwerkServerFB", xdbpath)
            writeKey.SetValue("LaufwerkInstall", xdbpath)
            writeKey.SetValue("LaufwerkStartbild", "C")
            writeKey.SetValue("txtpfad", "C:\")
            writeKey.SetValue("Lizenz", "ABCDEFG")

            ' The two folders are read back from the registry rather than taken from locals, so
            ' the checks below use exactly what later runs will find. On a first run,
            ' LaufwerkServerFBORG is the startup path with a trailing backslash.
            readValue = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "LaufwerkServerFB", Nothing)
            xdbpath = readValue
            readValue = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "LaufwerkServerFBORG", Nothing)
            xdbpathpruef = readValue

            ' The database file must sit directly in the startup folder; without it the program
            ' stops.
            If File.Exists(xdbpathpruef & "MyFreeArchiv.fdb") Then
            Else
                MsgBox(xdbpathpruef)
                MsgBox("Bitte zuerst die Firebird Datenbank MyFreeArchiv.fdb installieren! " & xdbpathpruef, MsgBoxStyle.Critical, "Information")
                End
            End If
            ' The default ini is assembled line by line in xListe as key|value| records and
            ' written only if no MyFreeArchiv.ini exists yet in the startup folder, so an existing
            ' one is kept.
            DateiMJCWAWIINISchreiben = Application.StartupPath & "\MyFreeArchiv.ini"
            xListe = "DATEIOCRUPDATE|C:\MyFreeArchiv\OCRUPDATE.txt|" & vbNewLine
            xListe += "Verdeckt|J|" & vbNewLine
            xListe += "FILEPATHMASKENAUFRUF|C:\MyFreeArchivDMS\|" & vbNewLine
            xListe += "FILEPATHMASKENAUFRUFSTOP|C:\MyFreeArchivDMS\xStopMaskenaufruf.txt|" & vbNewLine
            xListe += "JPLPATH|C:\MyFreeArchivJPL\|" & vbNewLine
            xListe += "JPLPATHPDF|C:\MyFreeArchivJPLPDF\|" & vbNewLine
            xListe += "JPLPATHDOK|C:\MyFreeArchivJPLDOK\|" & vbNewLine
            xListe += "DATEISYNCHROUPDATE|C:\MyFreeArchivJPL\xSynchroUpdate.txt|" & vbNewLine
            xListe += "DATEIPROTOKOLLFEHLER|C:\MyFreeArchivJPL\Fehler\Fehlerprotokoll.csv|" & vbNewLine

            If File.Exists(Application.StartupPath & "\MyFreeArchiv.ini") Then
            Else
                DateiSchreibenMJCWAWIINI()
            End If

            Dim commonStartMenuPath As String = StartMenuPfad()

            ' The start-menu folder is deleted recursively and then recreated so that stale
            ' shortcuts disappear. Both steps ignore errors, for example missing rights on the
            ' common start menu.
            Try
                Directory.Delete(commonStartMenuPath & "\Programme\MyFreeArchiv", True)
            Catch ex As Exception
            End Try
            Try
                Directory.CreateDirectory(commonStartMenuPath & "\Programme\MyFreeArchiv")
            Catch ex As Exception
            End Try

            dbpathserver = xdbpathpruef

            Try
                ' Shortcut failures are ignored as a group, so the first failing shortcut also
                ' skips the ones after it.
                MakeShortcut(dbpathserver & "\" + "MyFreeArchivStart.exe", commonStartMenuPath, "\Programme\MyFreeArchiv\MyFreeArchiv", dbpathserver & "\")
                MakeShortcut(userDir & "\MyFreeArchiv\MyFreeArchiv-Installation.chm", commonStartMenuPath, "\Programme\MyFreeArchiv\MyFreeArchiv-Installation", userDir & "\MyFreeArchiv\")
                MakeShortcut(dbpathserver & "\Uninstall.exe", commonStartMenuPath, "\Programme\MyFreeArchiv\Uninstall", dbpathserver & "\")
            Catch ex As Exception
            End Try
            xProduktName = "MyFreeArchiv"
            ' The box offers only an OK button, so this test is always true and the first-run path
            ' always ends here.
            If MessageBox.Show("Registrierung hat stattgefunden. Bitte nochmals starten.", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Error) = DialogResult.OK Then
                End
            Else
            End If
        Else

            readValue = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "LaufwerkServerFB", Nothing)
            ' The key exists but has no server value, so only the folder values and the licence
            ' entry are written. This also ends with a restart request.
            If readValue = Nothing Then

                Dim writeKey As RegistryKey

                writeKey = Registry.CurrentUser.OpenSubKey("Software\MyFreeArchiv\User", True)
                writeKey.SetValue("LaufwerkServer", xdbpath)
                writeKey.SetValue("LaufwerkServerFB", xdbpath)
                writeKey.SetValue("LaufwerkServerFBORG", Application.StartupPath & "\")
                writeKey.SetValue("Lizenz", "ABCDEFG")

                xProduktName = "MyFreeArchiv"
                If MessageBox.Show("Registrierung hat stattgefunden. Bitte nochmals starten.", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Error) = DialogResult.OK Then
                    End
                Else
                End If
            End If

        End If

        readValue = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "LaufwerkServerFBORG", Nothing)
        xdbpathpruef = readValue
        ' An optional RegestryEintrag.ini in the original folder overrides both folder values in
        ' the registry on every start, and the shortcuts are rebuilt to point at the overriding
        ' folder.
        If File.Exists(xdbpathpruef & "RegestryEintrag.ini") Then
            REGESTRYEINTRAGLESEN()
            Dim writeKey As RegistryKey
            writeKey = Registry.CurrentUser.OpenSubKey("Software\MyFreeArchiv\User", True)
            writeKey.SetValue("LaufwerkServerFB", xLAUFWERKSERVERFB)
            writeKey.SetValue("LaufwerkServerFBORG", xLAUFWERKSERVERFBORG)

            Dim commonStartMenuPath As String = StartMenuPfad()
            Try
                Directory.Delete(commonStartMenuPath & "\Programme\MyFreeArchiv", True)
            Catch ex As Exception
            End Try
            Try
                Directory.CreateDirectory(commonStartMenuPath & "\Programme\MyFreeArchiv")
            Catch ex As Exception
            End Try
            Try
                MakeShortcut(xLAUFWERKSERVERFBORG & "\" + "MyFreeArchivStart.exe", commonStartMenuPath, "\Programme\MyFreeArchiv\MyFreeArchiv", xLAUFWERKSERVERFBORG & "\")
                MakeShortcut(userDir & "\MyFreeArchiv\MyFreeArchiv-Installation.chm", commonStartMenuPath, "\Programme\MyFreeArchiv\MyFreeArchiv-Installation", userDir & "\MyFreeArchiv\")
                MakeShortcut(xLAUFWERKSERVERFBORG & "\Uninstall.exe", commonStartMenuPath, "\Programme\MyFreeArchiv\Uninstall", xLAUFWERKSERVERFBORG & "\")
            Catch ex As Exception
            End Try

        Else

        End If

        ' Both values are read again because the override file above may have changed them since
        ' the earlier reads.
        readValue = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "LaufwerkServerFB", Nothing)
        xdbpath = readValue
        readValue = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "LaufwerkServerFBORG", Nothing)
        xdbpathpruef = readValue

        If File.Exists(xdbpathpruef & "MyFreeArchiv.fdb") Then
        Else
            MsgBox(xdbpathpruef)
            MsgBox("Bitte zuerst die Firebird Datenbank MyFreeArchiv.fdb installieren! : " & xdbpathpruef, MsgBoxStyle.Critical, "Information")
            End
        End If

        xProduktName = "MyFreeArchiv"

        If Directory.Exists(userDir & "\MyFreeArchiv") Then
        Else
            Directory.CreateDirectory(userDir & "\MyFreeArchiv")
            'Das Unterverzeichnis erstellen

        End If


        If Directory.Exists(userDir & "\MyFreeArchiv\TMP") Then
        Else
            Directory.CreateDirectory(userDir & "\MyFreeArchiv\TMP")
            'Das Unterverzeichnis erstellen
        End If
        If Directory.Exists(userDir & "\MyFreeArchiv\images") Then
        Else
            Directory.CreateDirectory(userDir & "\MyFreeArchiv\images")
            'Das Unterverzeichnis erstellen
        End If


        If Directory.Exists("C:\MyFreeArchiv") Then
        Else
            Directory.CreateDirectory("C:\MyFreeArchiv")
            'Das Unterverzeichnis erstellen
        End If

        If Directory.Exists(xdbpathpruef & "Archiv") Then
        Else
            Directory.CreateDirectory(xdbpathpruef & "Archiv")
            'Das Unterverzeichnis erstellen
        End If


        If Directory.Exists(userDir & "\MyFreeArchiv\AutoAufruf") Then
        Else
            Directory.CreateDirectory(userDir & "\MyFreeArchiv\AutoAufruf")
            'Das Unterverzeichnis erstellen
        End If

        ' readValue still holds LaufwerkServerFBORG from the read just above, so its first
        ' character becomes xLaufwerk. A value that is not in drive form gives "X".
        If xdbpath Like "?:\*" Then
            xLaufwerk = readValue.Substring(0, 1)
        Else
            xLaufwerk = "X"
        End If


        ' Reverses the host-colon form built earlier. For example, "srv:\share\app\" becomes
        ' "srv\share\app\" and then "\\srv\share\app\". The "?:\*" pattern treats any single
        ' character before ":\" as a drive letter.
        If xdbpath Like "?:\*" Then
        Else
            xdbpath = Replace(xdbpath, ":\", "\")
            xdbpath = Replace(xdbpath, ":", "\")
            xdbpath = "\\" & xdbpath
        End If


        If xLaufwerk = "C" Then
        Else
        End If


        ' The ini from the server folder always overwrites the user's copy. If the source is
        ' missing the program ends, while a copy error only shows the error text.
        DateiMJCWAWIINICOPY = xdbpath & "\MyFreeArchiv.ini"

        Try
            If System.IO.File.Exists(DateiMJCWAWIINICOPY) Then
                ' Prüfen ob Datei auch vorhanden ist
                System.IO.File.Copy(DateiMJCWAWIINICOPY, DateiMJCWAWIINI, True)
            Else
                If MessageBox.Show("Anwendung " & DateiMJCWAWIINICOPY & " nicht vorhanden.", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Error) = DialogResult.OK Then
                    End
                Else
                End If
            End If
        Catch gx As Exception
            MsgBox(gx.Message)
            MsgBox("START")
        End Try

        Dim Quellverz As String
        Dim Zielverz As String
        Quellverz = xdbpath
        Zielverz = userDir & "\MyFreeArchiv\"

        ' Each file type is copied inside its own Try, so one locked or failing file does not stop
        ' the others. The Like patterns are matched against the full path.
        For Each xFile In Directory.GetFiles(Quellverz)
            Try
                If xFile.ToString Like "*.dll" Then
                    System.IO.File.Copy(xFile, Zielverz & cut_file(xFile), True)
                End If

            Catch ex As Exception

            End Try

            Try
                If xFile.ToString Like "*pdftotext*.exe" Then
                    System.IO.File.Copy(xFile, Zielverz & cut_file(xFile), True)
                End If

            Catch ex As Exception

            End Try
            Try
                If xFile.ToString Like "*.chm" Then
                    System.IO.File.Copy(xFile, Zielverz & cut_file(xFile), True)
                End If

            Catch ex As Exception

            End Try
            Try
                If xFile.ToString Like "*.pdf" Then
                    System.IO.File.Copy(xFile, Zielverz & cut_file(xFile), True)
                End If

            Catch ex As Exception

            End Try

            'ZuVerschiebende Dateien aufführen
        Next

        Dim Quellverz1 As String
        Dim Zielverz1 As String
        Quellverz1 = xdbpath & "images\"
        Zielverz1 = userDir & "\MyFreeArchiv\images\"

        ' Every file in the images subfolder is copied over the user's copy. GetFiles sits outside
        ' the Try, so this folder must exist.
        For Each xFile In Directory.GetFiles(Quellverz1)
            Try

                System.IO.File.Copy(xFile, Zielverz1 & cut_file(xFile), True)
            Catch ex As Exception

            End Try
            'ZuVerschiebende Dateien aufführen
        Next

        DateiMJCWAWIEXECOPY = xdbpath & "\MyFreeArchiv.exe"

        ' The copy fails while MyFreeArchiv.exe is running and locked, so a failure is reported as
        ' the application already being started.
        Try
            If System.IO.File.Exists(DateiMJCWAWIEXECOPY) Then
                ' Prüfen ob Datei auch vorhanden ist
                System.IO.File.Copy(DateiMJCWAWIEXECOPY, DateiMJCWAWIEXE, True)
            Else
                If MessageBox.Show("Anwendung " & DateiMJCWAWIEXECOPY & " nicht vorhanden.", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Error) = DialogResult.OK Then
                    End
                Else
                End If
            End If
        Catch gx As Exception
            MsgBox(gx.Message)
            MessageBox.Show("Anwendung " & xProduktName & " bereits gestartet.", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


        'REM Kill Process start
        Try
            ' The helper processes are killed first, because their executables are overwritten
            ' below and a running image cannot be replaced.
            For Each p As Process In Process.GetProcessesByName("MyFreeArchivMasken")
                p.Kill()
            Next
        Catch ex As Exception
        End Try
        Try
            For Each p As Process In Process.GetProcessesByName("MyFreeArchivOCR")
                p.Kill()
            Next
        Catch ex As Exception
        End Try

        ' Polls the process list up to 1001 times, without pausing, until no process with the
        ' Masken name is left. The loop gives up silently if it never clears.
        For xprozesszahl As Integer = 0 To 1000
            zähler = 0

            For Each p2 As Process In Process.GetProcesses
                Try
                    If p2.ProcessName = "MyFreeArchivMasken" Then
                        zähler += 1
                    End If
                Catch ex As Exception
                End Try
            Next
            If zähler > 0 Then
            Else
                Exit For
            End If
        Next

        ' One variable is reused as the source path for the Masken, OCR and Synchro copies. Each
        ' copy ends the program if its source is missing and only reports other errors.
        DateiMJCWAWIINFOEXECOPY = xdbpath & "\MyFreeArchivMasken.exe"

        Try
            If System.IO.File.Exists(DateiMJCWAWIINFOEXECOPY) Then
                ' Prüfen ob Datei auch vorhanden ist
                System.IO.File.Copy(DateiMJCWAWIINFOEXECOPY, DateiMJCWAWIINFOEXE, True)
            Else
                If MessageBox.Show("Anwendung " & DateiMJCWAWIINFOEXECOPY & " nicht vorhanden.", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Error) = DialogResult.OK Then
                    End
                Else
                End If
            End If
        Catch gx As Exception
            MsgBox("Datei : " & gx.Message)
        End Try
        DateiMJCWAWIINFOEXECOPY = xdbpath & "\MyFreeArchivOCR.exe"

        Try
            If System.IO.File.Exists(DateiMJCWAWIINFOEXECOPY) Then
                ' Prüfen ob Datei auch vorhanden ist
                System.IO.File.Copy(DateiMJCWAWIINFOEXECOPY, DateiMJCWAWIOCREXE, True)
            Else
                If MessageBox.Show("Anwendung " & DateiMJCWAWIINFOEXECOPY & " nicht vorhanden.", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Error) = DialogResult.OK Then
                    End
                Else
                End If
            End If
        Catch gx As Exception
            MsgBox("Datei : " & gx.Message)
        End Try

        DateiMJCWAWIINFOEXECOPY = xdbpath & "\MyFreeArchivSynchro.exe"

        Try
            If System.IO.File.Exists(DateiMJCWAWIINFOEXECOPY) Then
                ' Prüfen ob Datei auch vorhanden ist
                System.IO.File.Copy(DateiMJCWAWIINFOEXECOPY, DateiMJCWAWISYNCHROEXE, True)
            Else
                If MessageBox.Show("Anwendung " & DateiMJCWAWIINFOEXECOPY & " nicht vorhanden.", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Error) = DialogResult.OK Then
                    End
                Else
                End If
            End If
        Catch gx As Exception
            MsgBox("Datei : " & gx.Message)
        End Try


        xProduktName = "MyFreeArchiv"
        MyFreeArchivDLL.MyFreeArchivDLLFunktion.ObjektStreamIMG.FirebirdInstalliert()
        Call ProviderStandardFB()

        ' The start-marker file is written before the copied executable is launched from the user
        ' folder. The launcher then ends regardless of whether Start succeeded.
        If File.Exists(Filename) Then
            DateiSchreibenStartProcess()

            Dim p As New Process
            Try
                ' CreateNoWindow only takes effect when UseShellExecute is False.
                p.StartInfo.UseShellExecute = False
                ' The full path has the platform's separators (Mono takes the program's folder from it).
                p.StartInfo.FileName = Path.GetFullPath(Filename)
                p.StartInfo.CreateNoWindow = True
                p.Start()

            Catch eg As Exception
                MsgBox(eg.Message)
            End Try

        Else
            If MessageBox.Show("Anwendung " & Filename & " nicht vorhanden.", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Error) = DialogResult.OK Then
                End
            Else
            End If
        End If

        End


    End Sub

End Class
