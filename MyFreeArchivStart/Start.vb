Imports System.Windows.Forms

''' <summary>
''' MyFreeArchivStart.exe: startet das Startformular frmstartfreearchiv aus MyFreeArchiv.exe.
''' </summary>
Module Start
    Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New MyFreeArchiv.frmstartfreearchiv())
    End Sub
End Module
