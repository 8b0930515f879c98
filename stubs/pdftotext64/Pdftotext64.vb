' Stand-in for pdftotext64.exe (the Windows build of pdftotext that MyFreeArchivSynchro calls):
' hands its arguments on to the pdftotext of this machine (Debian's poppler-utils) and returns
' its exit code.
Imports System.Diagnostics

Module Pdftotext64

    Function Main(ByVal argumente As String()) As Integer
        Dim info As New ProcessStartInfo("pdftotext")
        info.UseShellExecute = False
        For Each argument As String In argumente
            info.Arguments &= " """ & argument.Replace("""", "\""") & """"
        Next
        Using prozess As Process = Process.Start(info)
            prozess.WaitForExit()
            Return prozess.ExitCode
        End Using
    End Function

End Module
