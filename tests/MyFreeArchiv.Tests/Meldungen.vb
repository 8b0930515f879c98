Imports System.Reflection

''' <summary>
''' Answers the message boxes and dialogs that the forms show while a test drives them: a
''' WinForms timer (it ticks inside their modal loops) records each message box's text and closes
''' it with the next queued answer (default OK); other modal forms go to Dialog, or are closed.
''' </summary>
Public Class Meldungen
    Implements IDisposable

    Public ReadOnly Texte As New List(Of String)
    Public ReadOnly Antworten As New Queue(Of DialogResult)
    Public Dialog As Action(Of Form)
    Private ReadOnly uhr As New Timer With {.Interval = 50}
    Private ReadOnly offen As New HashSet(Of Form)

    Public Sub New()
        For Each f As Form In Application.OpenForms
            offen.Add(f)
        Next
        AddHandler uhr.Tick, AddressOf Pruefen
        uhr.Start()
    End Sub

    Private Sub Pruefen(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse offen.Contains(f) Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Texte.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = If(Antworten.Count > 0, Antworten.Dequeue(), DialogResult.OK)
            ElseIf Dialog IsNot Nothing Then
                offen.Add(f)
                Dialog(f)
                offen.Remove(f)
            Else
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>Lets the form's timers and events run for the given time.</summary>
    Public Shared Sub Warten(ByVal ms As Integer)
        Dim ende As Date = Date.Now.AddMilliseconds(ms)
        Do While Date.Now < ende
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        uhr.Stop()
        uhr.Dispose()
    End Sub

End Class
