''' <summary>
''' Dialog that asks for a search text and hands it to other code through the shared variable
''' xsearchfile. OK, or Enter through the form-level KeyDown handler, copies txtkey into
''' xsearchfile. Cancel and closing only clear the box, so xsearchfile keeps its earlier value.
''' </summary>
Public Class frmfilemivinia

    Private Sub frmfilemivinia_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        txtkey.Text = Nothing
    End Sub

    Private Sub frmfilemivinia_KeyDown(ByVal sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnok.PerformClick()
        End If
    End Sub

    Private Sub frmfilemivinia_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = "MyFreeArchiv-Dokumentenarchivierung"
        For Each ctl As TextBox In Controls.OfType(Of TextBox)()
            ctl.Font = New System.Drawing.Font("Verdana", 9)
            ctl.ForeColor = System.Drawing.Color.Black
        Next
        ' Without KeyPreview the form would not see Enter while txtkey has focus, and Enter would
        ' not trigger OK.
        Me.KeyPreview = True
        txtkey.Focus()
    End Sub

    Private Sub btnabbruch_Click(sender As Object, e As System.EventArgs) Handles btnabbruch.Click
        txtkey.Text = Nothing
        Me.Close()
    End Sub

    Private Sub btnok_Click(sender As Object, e As System.EventArgs) Handles btnok.Click
        xsearchfile = txtkey.Text
        txtkey.Text = Nothing
        Me.Close()
    End Sub
End Class
