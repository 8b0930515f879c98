<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmfilemivinia
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmfilemivinia))
        Me.btnok = New System.Windows.Forms.Button()
        Me.btnabbruch = New System.Windows.Forms.Button()
        Me.txtkey = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnok
        '
        Me.btnok.Location = New System.Drawing.Point(13, 73)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(75, 23)
        Me.btnok.TabIndex = 10
        Me.btnok.Text = "OK"
        Me.btnok.UseVisualStyleBackColor = True
        '
        'btnabbruch
        '
        Me.btnabbruch.Location = New System.Drawing.Point(100, 73)
        Me.btnabbruch.Name = "btnabbruch"
        Me.btnabbruch.Size = New System.Drawing.Size(75, 23)
        Me.btnabbruch.TabIndex = 20
        Me.btnabbruch.Text = "Abbruch"
        Me.btnabbruch.UseVisualStyleBackColor = True
        '
        'txtkey
        '
        Me.txtkey.Location = New System.Drawing.Point(13, 42)
        Me.txtkey.Name = "txtkey"
        Me.txtkey.Size = New System.Drawing.Size(842, 20)
        Me.txtkey.TabIndex = 2
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(13, 11)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(128, 14)
        Me.Label53.TabIndex = 1
        Me.Label53.Text = "Zu suchende Datei"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmfilemivinia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(864, 134)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.txtkey)
        Me.Controls.Add(Me.btnabbruch)
        Me.Controls.Add(Me.btnok)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmfilemivinia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmfilemivinia"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents btnabbruch As System.Windows.Forms.Button
    Friend WithEvents txtkey As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
End Class
