''' <summary>
''' Reports the chosen assignment mode through the shared variable xtreewoher. Load resets it to
''' "0", and OK sets "2" or "1". Cancel or closing the window leaves "0" for the caller.
''' </summary>
Public Class frmzuordnung
    Private lngHeight As Long = 175
    Private lngWidth As Long = 550
    Private Sub frmzuordnung_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Dokumenten-Archivierung und Verwaltung - Auswahl Zuordnung -"
        xtreewoher = "0"
        Me.Height = lngHeight
        Me.Width = lngWidth
    End Sub
    Private Sub frmzuordnung_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Only in Normal state, so maximize and minimize still work, but a dragged resize snaps
        ' back to 550 by 175.
        If WindowState = FormWindowState.Normal Then
            Me.Height = lngHeight
            Me.Width = lngWidth
        End If
    End Sub

    Private Sub Cancel_Click(sender As System.Object, e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub OK_Click(sender As System.Object, e As System.EventArgs) Handles OK.Click
        ' ToUpper lets "Pfad" or "pfad" match as well, and any other text, empty included, gives
        ' "1".
        If cbgruppe.Text.ToUpper = "PFAD" Then
            xtreewoher = "2"
        Else
            xtreewoher = "1"
        End If
        Me.Close()
    End Sub
End Class
