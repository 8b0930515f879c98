Imports System.Diagnostics
Imports FirebirdSql.Data.FirebirdClient

''' <summary>
''' A fresh install folder for a test: database from the shipped schema (tools/install.sh), the
''' ini, and the registry values the launcher writes (HKCU\Software\MyFreeArchiv\User). The test
''' run's HOME and USERPROFILE are a temp folder (tools/test.sh), so the registry is its own.
''' </summary>
Public Class Testumgebung
    Implements IDisposable

    Public ReadOnly Ordner As String
    Public ReadOnly Daten As String

    Public Shared ReadOnly Property Projekt As String
        Get
            Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
            Do Until File.Exists(Path.Combine(d.FullName, "MyFreeArchiv.slnx"))
                d = d.Parent
            Loop
            Return d.FullName
        End Get
    End Property

    Public Sub New()
        Ordner = Path.Combine(Path.GetTempPath(), "mfa-test-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Daten = Path.Combine(Ordner, "Daten")
        Ausfuehren("bash", """" & Path.Combine(Projekt, "tools", "install.sh") & """ """ & Ordner & """")
        Dim schluessel = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\MyFreeArchiv\User")
        schluessel.SetValue("LaufwerkServer", Ordner & "/")
        schluessel.SetValue("LaufwerkServerFB", Ordner & "/")
        schluessel.SetValue("LaufwerkServerFBORG", Ordner & "/")
        schluessel.Close()
        Directory.CreateDirectory(Path.Combine(Environment.GetEnvironmentVariable("USERPROFILE"), "MyFreeArchiv", "TMP"))
        File.Copy(Path.Combine(Ordner, "MyFreeArchiv.ini"), Path.Combine(Environment.GetEnvironmentVariable("USERPROFILE"), "MyFreeArchiv", "MyFreeArchiv.ini"), True)
    End Sub

    ''' <summary>
    ''' The database updates that MyFreeArchiv's start runs (LoginForm.Update8000..Update12000):
    ''' they create tbldokumentenart and tblrechtepos and complete the other tables.
    ''' </summary>
    Public Sub StartUpdates()
        MyFreeArchiv.Module1.ProviderStandardFB()
        Using anmeldung As New MyFreeArchiv.LoginForm()
            anmeldung.Update8000()
            anmeldung.Update9000()
            anmeldung.Update10000()
            anmeldung.Update11000()
            anmeldung.Update12000()
        End Using
    End Sub

    ''' <summary>
    ''' The active filing plan as "Aktenplan" leaves it: the menu text in the active standard menu
    ''' row and StandardMenue.txt (UTF-16) in the install folder, which the archive window reads.
    ''' </summary>
    Public Sub Aktenplan(ByVal plan As String)
        Sql("update tblstandardmenue set spalte3 = @p0 where ablage = 'nein'", plan)
        File.WriteAllText(Path.Combine(Ordner, "StandardMenue.txt"), plan, Text.Encoding.Unicode)
    End Sub

    ''' <summary>Runs a statement or query on the test database; returns the first value.</summary>
    Public Function Sql(ByVal text As String, ParamArray werte As Object()) As Object
        Using verbindung As New FbConnection(MyFreeArchivDLL.MyFreeArchivDLLFunktion.ObjektStreamIMG.ProviderStandardDLL(1))
            verbindung.Open()
            Using befehl As New FbCommand(text, verbindung)
                For i As Integer = 0 To werte.Length - 1
                    befehl.Parameters.AddWithValue("@p" & i, werte(i))
                Next
                Return befehl.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Shared Function Ausfuehren(ByVal programm As String, ByVal argumente As String) As String
        Dim info As New ProcessStartInfo(programm, argumente)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        info.RedirectStandardError = True
        Using p As Process = Process.Start(info)
            Dim ausgabe As String = p.StandardOutput.ReadToEnd() & p.StandardError.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New InvalidOperationException(programm & " " & argumente & ": " & ausgabe)
            Return ausgabe
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        FbConnection.ClearAllPools()
    End Sub

End Class
