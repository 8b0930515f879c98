<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmdbpfad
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmdbpfad))
        Me.txtLaufwerkServerFB = New System.Windows.Forms.TextBox()
        Me.btnabbruch = New System.Windows.Forms.Button()
        Me.btnok = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtLaufwerkServerFBORG = New System.Windows.Forms.TextBox()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLaufwerkServerFBORGNEU = New System.Windows.Forms.TextBox()
        Me.txtLaufwerkServerFBNEU = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txtLaufwerkServerFB
        '
        Me.txtLaufwerkServerFB.Location = New System.Drawing.Point(5, 48)
        Me.txtLaufwerkServerFB.Name = "txtLaufwerkServerFB"
        Me.txtLaufwerkServerFB.Size = New System.Drawing.Size(445, 20)
        Me.txtLaufwerkServerFB.TabIndex = 5
        '
        'btnabbruch
        '
        Me.btnabbruch.Location = New System.Drawing.Point(95, 178)
        Me.btnabbruch.Name = "btnabbruch"
        Me.btnabbruch.Size = New System.Drawing.Size(75, 23)
        Me.btnabbruch.TabIndex = 4
        Me.btnabbruch.Text = "Abbruch"
        Me.btnabbruch.UseVisualStyleBackColor = True
        '
        'btnok
        '
        Me.btnok.Location = New System.Drawing.Point(10, 178)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(75, 23)
        Me.btnok.TabIndex = 3
        Me.btnok.Text = "OK"
        Me.btnok.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(457, 130)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(35, 23)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtLaufwerkServerFBORG
        '
        Me.txtLaufwerkServerFBORG.Location = New System.Drawing.Point(5, 28)
        Me.txtLaufwerkServerFBORG.Name = "txtLaufwerkServerFBORG"
        Me.txtLaufwerkServerFBORG.Size = New System.Drawing.Size(445, 20)
        Me.txtLaufwerkServerFBORG.TabIndex = 7
        '
        'PasswordLabel
        '
        Me.PasswordLabel.Font = New System.Drawing.Font("Verdana", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordLabel.Location = New System.Drawing.Point(5, 0)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(267, 23)
        Me.PasswordLabel.TabIndex = 8
        Me.PasswordLabel.Text = "Derzeitiger Datenbankpfad"
        Me.PasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 95)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(280, 23)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Neuer Datenbankpfad"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLaufwerkServerFBORGNEU
        '
        Me.txtLaufwerkServerFBORGNEU.Location = New System.Drawing.Point(5, 123)
        Me.txtLaufwerkServerFBORGNEU.Name = "txtLaufwerkServerFBORGNEU"
        Me.txtLaufwerkServerFBORGNEU.Size = New System.Drawing.Size(445, 20)
        Me.txtLaufwerkServerFBORGNEU.TabIndex = 10
        '
        'txtLaufwerkServerFBNEU
        '
        Me.txtLaufwerkServerFBNEU.Location = New System.Drawing.Point(5, 143)
        Me.txtLaufwerkServerFBNEU.Name = "txtLaufwerkServerFBNEU"
        Me.txtLaufwerkServerFBNEU.Size = New System.Drawing.Size(445, 20)
        Me.txtLaufwerkServerFBNEU.TabIndex = 9
        '
        'frmdbpfad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(566, 219)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtLaufwerkServerFBORGNEU)
        Me.Controls.Add(Me.txtLaufwerkServerFBNEU)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Controls.Add(Me.txtLaufwerkServerFBORG)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtLaufwerkServerFB)
        Me.Controls.Add(Me.btnabbruch)
        Me.Controls.Add(Me.btnok)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmdbpfad"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmdbpfad"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtLaufwerkServerFB As System.Windows.Forms.TextBox
    Friend WithEvents btnabbruch As System.Windows.Forms.Button
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtLaufwerkServerFBORG As System.Windows.Forms.TextBox
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtLaufwerkServerFBORGNEU As Windows.Forms.TextBox
    Friend WithEvents txtLaufwerkServerFBNEU As Windows.Forms.TextBox
End Class
