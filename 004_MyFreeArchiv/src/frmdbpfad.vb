' Lets the user pick a new folder for the archive database and records it so the program starts
' from there next time. On load the form shows the current paths, and when none is configured it
' proposes the program's own folder; Button1 picks another folder and derives a drive-style form
' of it. btnok writes both paths to RegestryEintrag.ini, rebuilds the Start menu shortcut and logs
' off through Abmeldung, or, when no path was configured yet, launches MyFreeArchivstart.exe from
' the chosen folder. Each of these exits, like Cancel and closing the form, ends the whole process
' with End.
Imports System.Data.OleDb
Imports System.IO
Imports System.Text


Public Class frmdbpfad
    ''' <summary>
    ''' Text for the ini file, built in btnok_Click as lines of the form "KEY|value| " each followed
    ''' by a line break.
    ''' </summary>
    Private xListe As String
    ''' <summary>
    ''' Target file for DateiSchreibenMyFreeArchivRegestry; it must be set before that method is
    ''' called.
    ''' </summary>
    Private DateiMyFreeArchivSchreiben As String
    Private Filename As String
    ''' <summary>
    ''' Marker file under the user folder; Abmeldung deletes it if it exists.
    ''' </summary>
    Dim DateiInProcess As String = userDir & "\MyFreeArchiv\ImportInProcess.txt"

    ''' <summary>
    ''' Fixed size applied on Load and on every Resize in the normal window state, so the dialog can
    ''' only be maximized or minimized, not resized.
    ''' </summary>
    Dim lngHeight As Long = 300
    Dim lngWidth As Long = 550

    ''' <summary>
    ''' Leaves the next free tbllog id in the shared xnewidlog. On an empty table MAX(id) returns
    ''' DBNull, whose ToString is empty, so the Else branch sets 0 and the increment after the Try
    ''' gives 1; with a highest id of 41 the result is 42. When rows exist, the query runs twice.
    ''' </summary>
    Sub letzteIDermittelnLogbuch()

        Try

            conlidlog.Open()

            cmdlidlog.CommandText = "SELECT MAX(id) FROM tbllog "


            ' Wenn eine IDLIQUIDITAETSBUCH gefunden wird, ist len > 0 

            If Len(cmdlidlog.ExecuteScalar.ToString) > 0 Then

                ' dann in der Variable xnewid1 die letzte IDLIQUIDITAETSBUCH
                ' zwischenspeichern 

                Dim xmaxid As Integer = CInt(cmdlidlog.ExecuteScalar)
                xnewidlog = xmaxid

            Else

                xnewidlog = 0

            End If

        Catch ex As Exception

            MsgBox(ex.Message)

        Finally

            ' On an error xnewidlog keeps whatever value it had before and is still incremented
            ' below.
            conlidlog.Close()

        End Try
        xnewidlog += 1

    End Sub

    ''' <summary>
    ''' Writes a logoff entry, stops helper processes, removes marker and temp files, clears
    ''' tblanmeldung and then stops the application with End, so a caller never gets control back.
    ''' The id comes from letzteIDermittelnLogbuch, which uses its own connection conlidlog while
    ''' con is already open.
    ''' </summary>
    Sub Abmeldung()

        Dim i As Integer

        Try


            con.Open()

            letzteIDermittelnLogbuch()

            ' All values, the id included, are concatenated into the SQL text as quoted strings.
            cmd.CommandText = "insert into tbllog(id,benutzerid, benutzer, datum, funktion, seriennummer, logdatum)values ('" & xnewidlog & "', '" & xpwid & "', '" & xbenutzer & "', '" & xdatenow & "', 'Abmeldung Datenbankpfad geändert.', '" & mycomputer & "', '" & Date.Today & "')"
            i = cmd.ExecuteNonQuery


        Catch ex As Exception

            MsgBox(ex.Message)

        Finally

            con.Close()

        End Try

        ' Programm MyFreeArchiv oder MyFreeArchivVirtuell beenden

        Me.Visible = False

        Dim name1 As String

        Try

            name1 = "MyFreeArchivMasken"

            ' Every running process with this name is killed; any error is ignored so the cleanup
            ' goes on.
            For Each p As Process In Process.GetProcessesByName(name1)

                p.Kill()

            Next

        Catch ex As Exception
        End Try

        If File.Exists(DateiSynchroArchiv) Then File.Delete(DateiSynchroArchiv)

        If File.Exists(DateiInProcess) Then File.Delete(DateiInProcess)

        ' Alle Dateien im Temporären Pfad löschen

        Try

            ' An error on one file, or a missing TMP folder, stops this loop at that point and is
            ' swallowed.
            For Each newfile In IO.Directory.GetFiles(userDir & "\MyFreeArchiv\TMP")
                File.Delete(newfile)
            Next

        Catch ex As Exception
        End Try

        ' Nachdem die Änderung wirksam geworden ist, kann das Programm gestartet werden.
        ' Dazu wird der Eintrag in tblanmdeldung gelöscht

        Try

            con.Open()

            ' eintrag lösen!
            cmd.CommandText = "delete from tblanmeldung "

            ' There is no WHERE clause, so every row in tblanmeldung is removed, not just this
            ' user's.
            i = cmd.ExecuteNonQuery

        Catch ex As Exception

            MsgBox(ex.Message)

        Finally

            con.Close()


        End Try

        ' Beenden

        End

    End Sub


    ''' <summary>
    ''' Replaces the whole file with xListe in the system's default ANSI code page; any failure
    ''' shows only a generic message.
    ''' </summary>
    Sub DateiSchreibenMyFreeArchivRegestry()

        ' Datei schreiben
        ' ================

        Try

            ' soll die Datei komplett geschrieben werden

            File.WriteAllText(DateiMyFreeArchivSchreiben, xListe, System.Text.Encoding.Default)

        Catch
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
        End Try

    End Sub

    ''' <summary>
    ''' Creates or overwrites a .lnk through the late-bound WScript.Shell COM object. WindowStyle 1
    ''' opens the target in a normal window, and the icon is the first icon in the target exe. No
    ''' value is returned.
    ''' </summary>
    Private Function MakeShortcut(ByVal File As String, ByVal ShortcutFolder As String, ByVal Name As String, ByVal WorkDirectory As String)
        Dim WshShell, MyShortcut As Object
        WshShell = CreateObject("WScript.Shell")
        ' Create Shortcut object
        MyShortcut = WshShell.CreateShortcut(ShortcutFolder & "\" & Name & ".lnk")
        ' Create shortcut Path.
        MyShortcut.TargetPath = File
        ' Set Activity Window size 
        MyShortcut.WindowStyle = 1
        ' Set Icon path
        MyShortcut.IconLocation = File & ",0"
        ' Set current working directory
        MyShortcut.WorkingDirectory = WorkDirectory
        ' Save changes
        MyShortcut.Save()
    End Function

    ''' <summary>
    ''' Any close of the form ends the application directly, without the logging and cleanup in
    ''' Abmeldung.
    ''' </summary>
    Private Sub frmdbpfad_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        End

    End Sub

    Private Sub frmdbpfad_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Programmierung Anfang, Neueinschellen der Schriftart 
        ' ======================

        Call ProviderStandardFB()

        Me.Text = "Datenbankpfad auswählen"

        ' Only TextBoxes placed directly on the form are styled; those inside containers are not.
        For Each ctrl As TextBox In Me.Controls.OfType(Of TextBox)()

            ctrl.Font = xTextFont
            ctrl.ForeColor = xTextForeColor

        Next
        ' Programmierung. Ende
        ' =====================

        txtLaufwerkServerFBORG.BackColor = DefaultBackColor
        ' All four path boxes are read-only, so the new paths come only from the defaults set here
        ' or from Button1.
        txtLaufwerkServerFBORG.ReadOnly = True

        txtLaufwerkServerFB.BackColor = DefaultBackColor
        txtLaufwerkServerFB.ReadOnly = True

        txtLaufwerkServerFBORGNEU.BackColor = DefaultBackColor
        txtLaufwerkServerFBORGNEU.ReadOnly = True


        txtLaufwerkServerFBNEU.BackColor = DefaultBackColor
        txtLaufwerkServerFBNEU.ReadOnly = True
        ' Programmierung. Ende
        ' =====================

        ' Die bisherige Konfiguration laden.
        ' ==================================


        ' Ordnerpfad Datenbank
        txtLaufwerkServerFBORG.Text = dbpathserver
        ' Laufwerk Datenbank Server 
        txtLaufwerkServerFB.Text = xServerLaufwerkPfad

        If Me.WindowState = FormWindowState.Normal Then
            Me.Height = lngHeight
            Me.Width = lngWidth
        End If


        ' Wenn txtdbpath leer ist, muss der neue Pfad markel ermittelt werden
        ' ===================================================================

        ' Leeres feld

        If txtLaufwerkServerFBORG.Text = Nothing Then

            ' Example: "\\srv\archiv" becomes "srv\archiv" and then "srv:\archiv". A local path
            ' such as "C:\App" does not match the pattern and is used unchanged.
            xdbpath = Application.StartupPath

            ' Alle "\" IM Pfad suchen und durch "" ersetzen
            ' =============================================


            If xdbpath Like "\\*" Then
                xdbpath = Replace(xdbpath, "\\", "")
                xdbpath = Replace(xdbpath, "\", ":\")
            End If

            ' The trailing backslash lets file names be appended directly, as btnok does with
            ' MyFreeArchivstart.exe.
            txtLaufwerkServerFBORGNEU.Text = Application.StartupPath & "\"

            txtLaufwerkServerFBNEU.Text = xdbpath & "\"

        End If

    End Sub

    ''' <summary>
    ''' Runs in two phases. If a path is already configured, the new path is saved and Abmeldung
    ''' ends the program. The second If is therefore only reached when txtLaufwerkServerFBORG is
    ''' empty; in that case the launcher in the new folder is started, unless MyFreeArchiv is still
    ''' running.
    ''' </summary>
    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles btnok.Click


        Dim result As DialogResult

        ' Variable textfeld = leer

        If txtLaufwerkServerFBORG.Text = Nothing Then
        Else

            ' Die Regestrierungsdatei eintragen
            ' Neuer gültiger Pfad
            ' =================================

            If txtLaufwerkServerFBORGNEU.Text <> "" Then

                ' #RegestryEintrag.ini
                ' ====================

                DateiMyFreeArchivSchreiben = xdbpathpruef & "RegestryEintrag.ini"

                ' Example with new paths X:\Archiv\ and \\srv\Archiv\:
                ' "LAUFWERKSERVERFB|X:\Archiv\| " and "LAUFWERKSERVERFBORG|\\srv\Archiv\| ".
                xListe = "LAUFWERKSERVERFB" & "|" & txtLaufwerkServerFBNEU.Text & "| " & vbNewLine

                xListe &= "LAUFWERKSERVERFBORG" & "|" & txtLaufwerkServerFBORGNEU.Text & "| " & vbNewLine

                ' Mitteilung

                Call DateiSchreibenMyFreeArchivRegestry()

                ' Verknüpfung aktualisieren mit anzeige maxamisiert
                ' =================================================

                Dim DesktopPath As String = StartMenuPfad()

                ' Verzeichnis löschen MyFreeArchiv
                ' Alle Dateien, die im \MyFreeArchiv. In allen Ordnern

                Try

                    ' A recursive delete; if the folder is missing, the error is shown and the
                    ' folder is still recreated below.
                    Directory.Delete(DesktopPath & "\" & "Programme" & "\" & "MyFreeArchiv", True)

                Catch ex As Exception

                    MsgBox(ex.Message)

                End Try

                ' Verzeichnis erstellen MyFreeArchiv
                ' ==================================

                Try

                    Directory.CreateDirectory((DesktopPath & "\" & "Programme" & "\" & "MyFreeArchiv"))

                    ' The shortcut points to MyFreeArchivstart.exe in the new folder, and that
                    ' folder is also its working directory.
                    MakeShortcut(txtLaufwerkServerFBORGNEU.Text & "MyFreeArchivstart.exe", DesktopPath & "\" & "Programme" & "\" & "MyFreeArchiv", "MyFreeArchiv", txtLaufwerkServerFBORGNEU.Text)

                Catch ex As Exception

                    MsgBox(ex.Message)

                End Try

                ' Abmeldung ends the process, so no code after this line runs.
                Call Abmeldung()

            Else

                MsgBox("Neuer Datenbankpfad nicht ausgewählt! Bearbeitung abgebrochen!", MsgBoxStyle.Critical, xProduktName)

                Exit Sub

            End If

        End If

        ' Only reached when no original path was configured.
        If txtLaufwerkServerFBORGNEU.Text = Nothing Then

            MsgBox("Neuer Datenbankpfad nicht ausgewählt! Bearbeitung abgebrochen!", MsgBoxStyle.Critical, xProduktName)

            Exit Sub

            ' Variable textfeld = leer

        ElseIf txtLaufwerkServerFBORG.Text = "" Then

            Filename = txtLaufwerkServerFBORGNEU.Text & "MyFreeArchivstart.exe"

            If File.Exists(Filename) Then

            Else

                result = MessageBox.Show(Filename & " nicht vorhanden. Bitte informieren Sie Ihren Softwarepartner. ", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Error)

                If result = DialogResult.OK Then
                    End
                End If

            End If


            ' Prüfen ob MyFreeArchiv geshtartet ist
            ' =====================================

            Dim i As Integer = 0
            Dim i1 As Integer = 0

            ' ProcessName is compared case-sensitively here, so both spellings are checked, and
            ' either one blocks the launch.
            For Each p As Process In Process.GetProcesses()

                If p.ProcessName = "MyFreeArchiv" Then
                    i += 1
                End If

                If p.ProcessName = "MYFREEARCHIV" Then
                    i1 += 1
                End If

            Next

            If i > 0 Or i1 > 0 Then

                ' Meldung Programm noch geöffnet.

                MessageBox.Show("MyFreeArchiv läuft noch. Programm kann nicht ausgeführt werden. ", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Error)

                End

            Else

                ' Import MyFreeArchiv unter Buchhaltung starten
                ' =============================================

                If File.Exists(Filename) Then

                    ' The launcher is started hidden without the shell. The End after this Try
                    ' runs whether or not the start succeeded.
                    Dim proc As Process = New Process

                    Try
                        proc.StartInfo.UseShellExecute = False ' Nicht die Windows-Shell zum Starten verwenden
                        proc.StartInfo.FileName = Filename ' Die zu startende Exe-Datei
                        proc.StartInfo.CreateNoWindow = True ' Keine DOS-Box anzeigen
                        proc.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                        proc.Start()

                    Catch ex As Exception

                        MsgBox(ex.Message)

                    End Try

                    End

                End If

            End If


        End If


        ' Bearbeitung abgebrochen
        ' =======================

    End Sub

    ''' <summary>
    ''' Opens a folder dialog rooted at the desktop. The chosen folder becomes the new path, and its
    ''' drive-style form is derived with the same UNC conversion as in Load.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click


        ' Dialog aufrufen
        ' ===============

        Dim browser As New System.Windows.Forms.FolderBrowserDialog

        'Vorbelegung des Pfads mit dem übergebenen Pfad
        browser.Description = "Bitte wählen ..."
        'Sind neue Unterverzeichnisse möglich
        browser.ShowNewFolderButton = True
        'Rootverzeichnis ab dem die Auswahl aufsetzt
        browser.RootFolder = Environment.SpecialFolder.Desktop
        browser.SelectedPath = My.Computer.FileSystem.SpecialDirectories.Desktop

        If browser.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            ' Neuer Archivpfad
            ' ================

            txtLaufwerkServerFBORGNEU.Text = browser.SelectedPath


            ' Server Pfad

            xdbpath = txtLaufwerkServerFBORGNEU.Text

            If xdbpath Like "\\*" Then
                xdbpath = Replace(xdbpath, "\\", "")
                xdbpath = Replace(xdbpath, "\", ":\")
            End If

            txtLaufwerkServerFBNEU.Text = xdbpath & "\"

            ' The backslash is added only after the drive-style form is built, so each box gets
            ' exactly one trailing backslash.
            txtLaufwerkServerFBORGNEU.Text &= "\"

        End If

    End Sub

    ''' <summary>
    ''' Cancel also logs off and ends the program, just as a successful change does.
    ''' </summary>
    Private Sub btnabbruch_Click(sender As Object, e As EventArgs) Handles btnabbruch.Click

        Call Abmeldung()

    End Sub

    Private Sub frmdbpfad_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        If Me.WindowState = FormWindowState.Normal Then
            Me.Height = lngHeight
            Me.Width = lngWidth
        End If

    End Sub
End Class
