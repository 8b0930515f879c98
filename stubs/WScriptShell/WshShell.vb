' Stand-in for the Windows Script Host object "WScript.Shell", which CreateObject finds by its
' ProgId (there is no COM on this machine). Only the members the programs call: CreateShortcut
' gives a link whose Save writes the link file (as text lines), Run starts a command.
Imports System.Diagnostics
Imports System.IO
Imports System.Runtime.InteropServices

<ProgId("WScript.Shell")>
Public Class WshShell

    Public Function CreateShortcut(ByVal pfad As String) As WshShortcut
        Return New WshShortcut(pfad)
    End Function

    ''' <summary>
    ''' Starts the command: the first word (or the quoted part) is the program, the rest its
    ''' arguments. Style 0 starts it without a window. The command is not waited for.
    ''' </summary>
    Public Function Run(ByVal befehl As String, Optional ByVal fensterstil As Integer = 1, Optional ByVal warten As Boolean = False) As Integer
        befehl = befehl.Trim()
        Dim programm As String
        Dim argumente As String = ""
        If befehl.StartsWith("""") Then
            Dim ende As Integer = befehl.IndexOf(""""c, 1)
            programm = befehl.Substring(1, ende - 1)
            argumente = befehl.Substring(ende + 1).Trim()
        Else
            Dim leer As Integer = befehl.IndexOf(" "c)
            programm = If(leer < 0, befehl, befehl.Substring(0, leer))
            If leer >= 0 Then argumente = befehl.Substring(leer + 1).Trim()
        End If
        Dim info As New ProcessStartInfo(programm, argumente)
        info.UseShellExecute = False
        info.CreateNoWindow = (fensterstil = 0)
        Dim prozess As Process = Process.Start(info)
        If warten Then
            prozess.WaitForExit()
            Return prozess.ExitCode
        End If
        Return 0
    End Function

End Class

Public Class WshShortcut

    Private ReadOnly linkPfad As String

    Public Property TargetPath As String
    Public Property WindowStyle As Integer
    Public Property IconLocation As String
    Public Property WorkingDirectory As String
    Public Property Arguments As String

    Friend Sub New(ByVal pfad As String)
        linkPfad = pfad
    End Sub

    Public Sub Save()
        File.WriteAllLines(linkPfad, {
            "TargetPath=" & TargetPath,
            "Arguments=" & Arguments,
            "WorkingDirectory=" & WorkingDirectory,
            "IconLocation=" & IconLocation,
            "WindowStyle=" & WindowStyle})
    End Sub

End Class
