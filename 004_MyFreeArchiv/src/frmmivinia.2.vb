' Form field defaults plus constructor and disposal: construction builds the controls through
' InitializeComponent, and disposal frees the designer components, then the base form.
Partial Public Class frmmivinia
    Inherits System.Windows.Forms.Form

    Dim xfehler As String = "N"
    Dim lngHeight As Long = 700
    Dim lngWidth As Long = 1100

    Dim xfehlerbaum As String = "N"
    Dim xSplitter7 As Integer = 400
    Dim mycomputer As String = My.Computer.Name
    Dim xMaskeStart As Integer = 0
    Dim xSammlerok As String = "N"
    Dim xZugriffDatenbank As Integer = 2
    Dim xBerechtigungKeine As String = "Sie haben keine Berechtigung!"

    ''' <summary>
    ''' Evaluated when each instance is created, so xdbpathpruef must be set beforehand.
    ''' </summary>
    Dim _DataFile As String = IO.Path.GetFullPath(xdbpathpruef & "\StandardMenue.txt")
    Dim _DataFileClient As String = IO.Path.GetFullPath(userDir & "\MyFreeArchiv\StandardMenueClient.txt")

    'Wird vom Windows Form-Designer benötigt.

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Skipped during finalization or when the designer created no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is disposed even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
