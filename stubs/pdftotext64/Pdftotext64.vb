' Stand-in for pdftotext64.exe (the Windows build of pdftotext that MyFreeArchivSynchro calls):
' hands its arguments on to the pdftotext of this machine (Debian's poppler-utils) and returns
' its exit code. The caller's Windows paths (backslashes) become paths of this machine, and the
' text file appears only once it is complete (the caller reads it as soon as it can open it).
Imports System.Diagnostics
Imports System.IO

Module Pdftotext64

    Function Main(ByVal argumente As String()) As Integer
        If Path.DirectorySeparatorChar = "/"c Then
            For i As Integer = 0 To argumente.Length - 1
                argumente(i) = argumente(i).Replace("\", "/")
            Next
        End If
        ' pdftotext [options] <PDF-file> <text-file>: the text file is written beside it first.
        Dim ziel As String = Nothing
        If argumente.Length >= 2 AndAlso File.Exists(argumente(argumente.Length - 2)) Then
            ziel = argumente(argumente.Length - 1)
            argumente(argumente.Length - 1) = ziel & ".teil"
        End If
        Dim info As New ProcessStartInfo("pdftotext")
        info.UseShellExecute = False
        For Each argument As String In argumente
            info.Arguments &= " """ & argument.Replace("""", "\""") & """"
        Next
        Using prozess As Process = Process.Start(info)
            prozess.WaitForExit()
            If ziel IsNot Nothing AndAlso File.Exists(ziel & ".teil") Then
                File.Delete(ziel)
                File.Move(ziel & ".teil", ziel)
            End If
            Return prozess.ExitCode
        End Using
    End Function

End Module
