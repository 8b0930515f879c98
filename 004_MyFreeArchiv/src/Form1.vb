' A Windows Forms test bench whose buttons each run one setup task. These tasks create desktop and
' Start-menu shortcuts through WScript.Shell, read the highest log id through the shared con and
' cmd objects, pick a database folder and save it to an ini-style file, and show folder timestamps
' or environment values. A list box and a grid accept files dragged in from Explorer.
' Button10_Click must set DateiMyFreeArchivSchreiben and xListe before
' DateiSchreibenMyFreeArchivRegestry writes them. Form1_Load and several handlers call
' ProviderStandardFB before they use con, cmd or dbpathserver.
Imports System.Runtime.InteropServices
Imports System
Imports System.IO
Imports System.Drawing
Imports System.IO.Compression
Imports Microsoft.Win32
Imports System.Text
Imports System.Net.Mail
Imports System.Net.Mime
Imports System.String
Imports System.Data
Imports System.Data.OleDb
Imports FirebirdSql.Data.FirebirdClient
Imports System.Management
Imports System.ComponentModel
Imports System.Math
Imports MyFreeArchivDLL.MyFreeArchivDLLFunktion
Imports MyFreeArchivDLL.MyFreeArchivDLLFunktion.ObjektStreamIMG


Public Class Form1
    ''' <summary>
    ''' Target file for DateiSchreibenMyFreeArchivRegestry; only Button10_Click assigns it.
    ''' </summary>
    Dim DateiMyFreeArchivSchreiben As String
    ''' <summary>
    ''' Body of that file, made of lines shaped KEY|value| followed by a newline.
    ''' </summary>
    Dim xListe As String

    ''' <summary>
    ''' Uses late-bound COM through WScript.Shell. The link is saved as ShortcutFolder\Name.lnk, so
    ''' Name may carry subfolders, as Button8 uses it. IconLocation "File,0" takes the first icon
    ''' inside the target file. The Function returns no value and callers ignore it.
    ''' </summary>
    Private Function MakeShortcut(File As String, ShortcutFolder As String, Name As String,
 WorkDirectory As String)
        Dim objShell As Object
        Dim shortcutLINK As Object
        objShell = CreateObject("WScript.Shell")
        shortcutLINK = objShell.CreateShortcut _
        (ShortcutFolder & "\" & Name & ".lnk")
        ' Bestimmt das Ziel des Shortcuts 
        shortcutLINK.TargetPath = File
        ' bestimmt ob das Zielfenster verkleinert, 
        ' normal oder maximiert geöffnet werden soll
        ' 7=Verkleinert, 3=Maximiert, 1=Normal
        shortcutLINK.WindowStyle = 1
        ' Legt das Icon für den Shortcut fest
        shortcutLINK.IconLocation = File & ",0"
        ' Arbeitsverzeichnis festlegen:
        shortcutLINK.WorkingDirectory = WorkDirectory
        ' Shortcu an definierter Stelle speichern
        shortcutLINK.Save()
    End Function

    ''' <summary>
    ''' Each dropped path, file or folder, becomes one list entry; duplicates are not filtered.
    ''' </summary>
    Private Sub ListBox1_DragDrop(sender As Object, e As DragEventArgs) Handles ListBox1.DragDrop
        Dim sFile() As String
        Dim sDateien As String

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            sFile = e.Data.GetData(DataFormats.FileDrop)
            For Each sDateien In sFile
                ListBox1.Items.Add(sDateien)
            Next
        End If
    End Sub

    ''' <summary>
    ''' DragDrop only fires if DragEnter sets an effect other than None.
    ''' </summary>
    Private Sub ListBox1_DragEnter(sender As Object, e As DragEventArgs) Handles ListBox1.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Loads a connection string through ObjektStreamIMG.ProviderStandardRegestryDLL, assigns it to
    ''' con and binds cmd. Any error, such as changing the string on an open connection, is shown in
    ''' a MsgBox. con is left closed, so callers open it themselves.
    ''' </summary>
    Sub ProviderStandardDLL()
        xdatabesfb = ObjektStreamIMG.ProviderStandardRegestryDLL()
        Try
            con.ConnectionString = xdatabesfb
            cmd.Connection = con
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        con.Close()
    End Sub

    Sub DateiSchreibenMyFreeArchivRegestry()
        Try
            ' Overwrites the whole file using the system's default ANSI code page.
            System.IO.File.WriteAllText(DateiMyFreeArchivSchreiben, xListe, System.Text.Encoding.Default)
        Catch ex As Exception
            ' The exception detail is dropped; only a generic message is shown.
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
        End Try
    End Sub
    Private Sub DataGridView1_DragDrop(sender As Object, e As DragEventArgs) Handles DataGridView1.DragDrop
        Dim sFile() As String
        Dim sDateien As String
        Dim rowIndex As Integer
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            sFile = e.Data.GetData(DataFormats.FileDrop)
            For Each sDateien In sFile
                ' Adds one new row per dropped path and puts the path into column "spalte1".
                rowIndex = DataGridView1.Rows.Add()
                DataGridView1.Rows.Item(rowIndex).Cells("spalte1").Value() = sDateien
                DataGridView1.Update()
            Next
        End If
    End Sub

    Private Sub DataGridView1_DragEnter(sender As Object, e As DragEventArgs) Handles DataGridView1.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' CreateDirectory also creates missing parent folders, so the dialog's start folder always
        ' exists.
        If System.IO.Directory.Exists(userDir & "\MyFreeArchiv\" + "MAILDMS") Then
        Else
            System.IO.Directory.CreateDirectory(userDir & "\MyFreeArchiv\" & "MAILDMS")
        End If
        Dim dlg As OpenFileDialog = New OpenFileDialog()
        dlg.Multiselect = True
        dlg.InitialDirectory = userDir & "\MyFreeArchiv\" + "MAILDMS"
        ' Display text "*" with pattern "*", so all files are listed.
        dlg.Filter = "*|*"
        dlg.Title = "Datei zum Öffnen auswählen"
        If dlg.ShowDialog() = DialogResult.OK Then
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' Shows the value reported by Windows, for example x86 or AMD64.
        MsgBox(Environment.GetEnvironmentVariable("PROCESSOR_ARCHITECTURE"))
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        Dim xcounter As Integer
        Dim xcounter1 As Integer
        Dim msecAnz As Integer

        msecAnz = 1000000000

        ProgressBar2.Value = 0
        ProgressBar2.Visible = True
        txtstatusbar2.Visible = True

        txtstatusbar2.Text = "Ordnerstruktur wird aufgebaut ..."
        txtstatusbar2.BackColor = Color.Transparent
        ' The loop below blocks the UI thread, so Refresh paints the status text first.
        Me.Refresh()
        For xcounter = 0 To msecAnz
            xcounter1 = xcounter
            If xcounter1 > 0 Then
                ' "/" gives a floating-point result that is rounded on assignment; for example,
                ' counter 500000000 gives 50. The upper bound of 1000000000 still fits an Integer.
                ProgressBar2.Value = (xcounter1 / msecAnz * 100)
            Else
            End If
        Next xcounter

        ProgressBar2.Visible = False
        txtstatusbar2.Visible = False

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim xdate As String
        Dim fi As New DirectoryInfo("D:\MyFreeArchiv")
        xdate = fi.CreationTime.ToString

        MsgBox(xdate)



    End Sub


    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        ' Throws if the folder is missing; there is no handler here.
        Directory.SetCreationTime("D:\MyFreeArchiv", #11/1/2018 12:30:30 PM#)


    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim xcount As Integer
        ProviderStandardFB()
        Dim sqlstring As String

        Try
            con.Open()

            cmd.CommandText = "SELECT MAX(id) FROM tbllog "

            ' MAX(id) on an empty table returns NULL. ExecuteScalar then yields DBNull, whose text
            ' is empty, so xnewidlog becomes 0. Otherwise the query runs again and, for ids 1 to
            ' 7, the result is 7.
            If Len(cmd.ExecuteScalar.ToString) > 0 Then
                xcount = cmd.ExecuteScalar
                xnewidlog = xcount
            Else
                xnewidlog = 0
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Finally closes con whether or not the query failed.
            con.Close()
        End Try

        MsgBox(xnewidlog)


    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ProviderStandardFB()

        Try
            ' Errors are ignored, for example when no old link exists.
            My.Computer.FileSystem.DeleteFile(userDir & "\Desktop\MyFreeArchiv.lnk")
        Catch ex As Exception
        End Try
        Try

            MakeShortcut(dbpathserver & "\MyFreeArchivStart.exe", userDir & "\Desktop", "MyFreeArchiv", dbpathserver & "\")

        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim myPath As String
        myPath = StartMenuPfad()

        '-------------------

        Try
            ' Removes the folder recursively, then recreates it so old links disappear. If it is
            ' missing, the message is shown and the code continues.
            System.IO.Directory.Delete(myPath & "\Programme\MyFreeArchiv", True)
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

        '-------------------
        Try
            System.IO.Directory.CreateDirectory(myPath & "\Programme\MyFreeArchiv")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Name starts with a backslash, so each link lands in myPath\Programme\MyFreeArchiv.
        MakeShortcut(dbpathserver & "MyFreeArchivStart.exe", myPath, "\Programme\MyFreeArchiv\MyFreeArchiv", dbpathserver & "\")
        MakeShortcut(userDir & "\MyFreeArchiv\MyFreeArchiv.chm", myPath, "\Programme\MyFreeArchiv\MyFreeArchiv - Hilfe", userDir & "\MyFreeArchiv\")
        MakeShortcut(dbpathserver & "Uninstall.exe", myPath, "\Programme\MyFreeArchiv\Uninstall", dbpathserver & "\")


    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ProviderStandardFB()
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click

        Dim volPfadzeigen As FolderBrowserDialog = New FolderBrowserDialog

        'nur bestimmte Pfade anzeigen
        volPfadzeigen.Description = "Bitte wählen ..."

        'zeige "neuenOrdnenAnlegen" Button
        volPfadzeigen.ShowNewFolderButton = True

        'Anfangs Pfad setzen 
        volPfadzeigen.RootFolder = Environment.SpecialFolder.DesktopDirectory

        'wenn kein anderer Pfad vorhanden ist wird mit ausgewählt
        volPfadzeigen.SelectedPath = My.Computer.FileSystem.SpecialDirectories.Desktop

        '   Anzeigen
        Dim result As DialogResult = volPfadzeigen.ShowDialog()
        If result = DialogResult.OK Then
            txtdbpath.Text = (volPfadzeigen.SelectedPath)
            xdbpath = txtdbpath.Text
            ' Like treats backslash literally, so this matches UNC paths. For example,
            ' "\\Server\Share" becomes "Server\Share" and then "Server:\Share"; only the first
            ' match of each Replace changes.
            If xdbpath Like "\\*" Then
                xdbpath = Strings.Replace(xdbpath, "\\", "", 1)
                xdbpath = Strings.Replace(xdbpath, "\", ":\", 1)
            End If

            ' txtdbpath1 receives the converted path and txtdbpath keeps the original; each gets a
            ' trailing backslash.
            txtdbpath1.Text = xdbpath & "\"
            txtdbpath.Text += "\"

        End If

    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        DateiMyFreeArchivSchreiben = xdbpathpruef & "RegestryEintrag1.ini"

        MsgBox(DateiMyFreeArchivSchreiben)
        ' LAUFWERKSERVERFB stores the converted path and LAUFWERKSERVERFBORG stores the path as
        ' chosen.
        xListe = "LAUFWERKSERVERFB" & "|" & txtdbpath1.Text & "|" & " " & vbNewLine
        xListe &= "LAUFWERKSERVERFBORG" & "|" & txtdbpath.Text & "|" & " " & vbNewLine
        DateiSchreibenMyFreeArchivRegestry()

    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click


        Dim xWinDir As String
        ' Resolves the Windows directory through the .NET special folder table.
        xWinDir = Environment.GetFolderPath(Environment.SpecialFolder.Windows)
        MsgBox(xWinDir)


    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        MsgBox("DOPPEL")
    End Sub


End Class
