<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DatenbankUpdate
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DatenbankUpdate))
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button96 = New System.Windows.Forms.Button()
        Me.txtsql = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(18, 9)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(141, 23)
        Me.Button20.TabIndex = 1100
        Me.Button20.Text = "tbldokumenteSQL"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(18, 32)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(169, 23)
        Me.Button1.TabIndex = 1101
        Me.Button1.Text = "tbldokumenteSQLBeschreibung"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button96
        '
        Me.Button96.Location = New System.Drawing.Point(18, 55)
        Me.Button96.Name = "Button96"
        Me.Button96.Size = New System.Drawing.Size(274, 23)
        Me.Button96.TabIndex = 1140
        Me.Button96.Text = "IndextbldokumenteSQL"
        Me.Button96.UseVisualStyleBackColor = True
        '
        'txtsql
        '
        Me.txtsql.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtsql.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsql.Location = New System.Drawing.Point(801, 2)
        Me.txtsql.MaxLength = 1000
        Me.txtsql.Multiline = True
        Me.txtsql.Name = "txtsql"
        Me.txtsql.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtsql.Size = New System.Drawing.Size(677, 806)
        Me.txtsql.TabIndex = 1141
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(386, 12)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(141, 23)
        Me.Button2.TabIndex = 1142
        Me.Button2.Text = "tblrechteposSQL"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'DatenbankUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1484, 861)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.txtsql)
        Me.Controls.Add(Me.Button96)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button20)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DatenbankUpdate"
        Me.Text = "DatenbankUpdate"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button96 As System.Windows.Forms.Button
    Friend WithEvents txtsql As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
