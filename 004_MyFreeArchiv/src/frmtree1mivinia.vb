''' <summary>
''' Modal-style prompt that collects one text entry for MyFreeArchiv. OK copies it into
''' xruefindordner and closes, while Cancel closes without assigning it. Every close path clears the
''' box.
''' </summary>
Public Class frmtree1mivinia

    Private Sub frmtree1mivinia_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        txtkey.Text = Nothing
    End Sub
    Private Sub frmtree1mivinia_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Works only because Load sets KeyPreview, so Enter typed in any control acts as OK.
        If e.KeyCode = Keys.Enter Then
            btnok.PerformClick()
        End If
    End Sub
    Private Sub frmtree1mivinia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "MyFreeArchiv-Dokumentenarchivierung"
        ' Only direct children of the form are restyled; text boxes inside containers are not.
        For Each tbox As TextBox In Me.Controls.OfType(Of TextBox)
            tbox.Font = New System.Drawing.Font("Verdana", 9)
            tbox.ForeColor = Color.Black
        Next
        Me.KeyPreview = True
        txtkey.Focus()
    End Sub

    Private Sub btnabbruch_Click(sender As Object, e As EventArgs) Handles btnabbruch.Click
        txtkey.Text = Nothing
        Me.Close()
    End Sub

    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles btnok.Click
        ' Must copy before the next line clears txtkey, or xruefindordner would receive nothing.
        xruefindordner = txtkey.Text
        txtkey.Text = Nothing
        Me.Close()
    End Sub
End Class
