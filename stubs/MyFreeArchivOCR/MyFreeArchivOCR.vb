' Plain stand-in for MyFreeArchivOCR.exe, the OCR program that is not part of this repository.
' The launcher copies the file from the install folder; nothing here starts it. It ends at once.
Module MyFreeArchivOCR

    Sub Main()
    End Sub

End Module
