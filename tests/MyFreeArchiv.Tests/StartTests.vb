Imports System.Diagnostics
Imports System.Xml.Linq

''' <summary>
''' The launcher MyFreeArchivStart.exe, started as a user starts it: in the install folder, as a
''' process of its own with a fresh HOME (its own registry ~/.mono/registry). Its form ends with
''' End or waits on a message box, so each run is ended by the test once its effects are there.
''' </summary>
Public Class StartTests
    Implements IClassFixture(Of Testumgebung), IDisposable

    Private ReadOnly umgebung As Testumgebung
    ''' <summary>
    ''' A separate home for each test instance, for example mfa-start-1a2b3c4d under the temp
    ''' folder. Dispose deletes it, so every test starts with an empty registry and no links.
    ''' </summary>
    Private ReadOnly heim As String = Path.Combine(Path.GetTempPath(), "mfa-start-" & Guid.NewGuid().ToString("N").Substring(0, 8))

    Public Sub New(u As Testumgebung)
        umgebung = u
        Directory.CreateDirectory(heim)
    End Sub

    Private Function Starten() As Process
        ' The path is quoted so an install folder with spaces stays one argument to mono.
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(umgebung.Ordner, "MyFreeArchivStart.exe") & """")
        info.UseShellExecute = False
        info.WorkingDirectory = umgebung.Ordner
        ' HOME and USERPROFILE both point to the fresh folder. Without XDG_DATA_HOME, the XDG
        ' default $HOME/.local/share applies, which is where ErsterStart looks for the links.
        info.EnvironmentVariables("HOME") = heim
        info.EnvironmentVariables("USERPROFILE") = heim
        info.EnvironmentVariables.Remove("XDG_DATA_HOME")
        Return Process.Start(info)
    End Function

    ''' <summary>
    ''' Polls every 200 ms for at most 60 s and returns silently on timeout. The caller's assertions
    ''' then report the failure.
    ''' </summary>
    Private Shared Sub WartenBis(ByVal bedingung As Func(Of Boolean))
        Dim ende As Date = Date.Now.AddSeconds(60)
        Do Until bedingung() OrElse Date.Now > ende
            Threading.Thread.Sleep(200)
        Loop
    End Sub

    Private ReadOnly Property Werte As String
        Get
            ' Mono's file-based registry keeps the values of HKCU\Software\MyFreeArchiv\User in
            ' this lower-cased folder path.
            Return Path.Combine(heim, ".mono", "registry", "CurrentUser", "software", "myfreearchiv", "user", "values.xml")
        End Get
    End Property

    Private Function Registrierung(ByVal name As String) As String
        ' Single throws if the value is missing or appears twice.
        Return XDocument.Load(Werte).Root.Elements("value").Single(Function(v) v.Attribute("name").Value = name).Value
    End Function

    ''' <summary>
    ''' Runs the first start until its last link is written and Mono has saved the registry (a few
    ''' seconds after the change); the launcher then waits on its message box.
    ''' </summary>
    Private Function ErsterStart() As Process
        Dim launcher As Process = Starten()
        WartenBis(Function() File.Exists(Path.Combine(heim, ".local", "share", "applications", "Programme", "MyFreeArchiv", "Uninstall.lnk")) AndAlso File.Exists(Werte))
        Threading.Thread.Sleep(1000)
        Return launcher
    End Function

    <Fact>
    Public Sub ErsterStartRegistriertUndBittetUmNeustart()
        Dim ini As String = File.ReadAllText(Path.Combine(umgebung.Ordner, "MyFreeArchiv.ini"))
        Dim launcher As Process = ErsterStart()
        Try
            Assert.False(launcher.HasExited)
            ' All three drive values are the install folder with a trailing backslash.
            Assert.Equal(umgebung.Ordner & "\", Registrierung("LaufwerkServerFBORG"))
            Assert.Equal(umgebung.Ordner & "\", Registrierung("LaufwerkServerFB"))
            Assert.Equal(umgebung.Ordner & "\", Registrierung("LaufwerkServer"))
            Assert.Equal(ini, File.ReadAllText(Path.Combine(umgebung.Ordner, "MyFreeArchiv.ini")))
            Dim links As String = Path.Combine(heim, ".local", "share", "applications", "Programme", "MyFreeArchiv")
            ' The link file holds a TargetPath line with doubled backslashes.
            Assert.Contains("TargetPath=" & umgebung.Ordner & "\\MyFreeArchivStart.exe", File.ReadAllLines(Path.Combine(links, "MyFreeArchiv.lnk")))
            ' The first start does not copy the program into the home folder.
            Assert.False(Directory.Exists(Path.Combine(heim, "MyFreeArchiv")))
        Finally
            ' The launcher is waiting on its message box, so it is killed.
            launcher.Kill()
            launcher.WaitForExit()
        End Try
    End Sub

    <Fact>
    Public Sub SpaetererStartKopiertUndStartetMyFreeArchiv()
        ' A marker file that the later start must copy along with the images folder.
        File.WriteAllBytes(Path.Combine(umgebung.Ordner, "images", "Start.png"), {1, 2, 3})
        Dim erster As Process = ErsterStart()
        erster.Kill()
        erster.WaitForExit()

        Dim launcher As Process = Starten()
        ' The later start ends by itself within 60 s after starting the copied program.
        Assert.True(launcher.WaitForExit(60000))
        Dim programm As String = Path.Combine(heim, "MyFreeArchiv", "MyFreeArchiv.exe")
        Dim gestartet As Process = Nothing
        WartenBis(Function()
                      ' The copied program is found by its command line, because it runs under
                      ' mono and its process name does not show it.
                      gestartet = Process.GetProcesses().FirstOrDefault(Function(p) Befehlszeile(p.Id).Contains(programm))
                      Return gestartet IsNot Nothing
                  End Function)
        Assert.NotNull(gestartet)
        Try
            Threading.Thread.Sleep(5000)
            Assert.False(gestartet.HasExited)
            For Each datei As String In {"MyFreeArchiv.ini", "MyFreeArchivDLL.dll", "FirebirdSql.Data.FirebirdClient.dll", "MyFreeArchivMasken.exe", "MyFreeArchivOCR.exe", "MyFreeArchivSynchro.exe", "StartProcessMyFreeArchiv.txt"}
                Assert.True(File.Exists(Path.Combine(heim, "MyFreeArchiv", datei)), datei)
            Next
            Assert.True(File.Exists(Path.Combine(heim, "MyFreeArchiv", "images", "Start.png")))
            ' The copy must be byte for byte the install folder's exe.
            Assert.Equal(File.ReadAllBytes(Path.Combine(umgebung.Ordner, "MyFreeArchiv.exe")), File.ReadAllBytes(programm))
        Finally
            gestartet.Kill()
            gestartet.WaitForExit()
        End Try
    End Sub

    Private Shared Function Befehlszeile(ByVal id As Integer) As String
        Try
            ' /proc separates arguments with NUL characters, which are turned into spaces. A
            ' process that has already ended or cannot be read yields "".
            Return File.ReadAllText("/proc/" & id & "/cmdline").Replace(ChrW(0), " ")
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(heim, True)
    End Sub

End Class
