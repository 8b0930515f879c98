<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.spalte1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtstatusbar2 = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.txtdbpath = New System.Windows.Forms.TextBox()
        Me.txtdbpath1 = New System.Windows.Forms.TextBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.AllowDrop = True
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(104, 16)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(627, 95)
        Me.ListBox1.TabIndex = 1
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowDrop = True
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.spalte1})
        Me.DataGridView1.Location = New System.Drawing.Point(104, 122)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(624, 150)
        Me.DataGridView1.TabIndex = 2
        '
        'spalte1
        '
        Me.spalte1.HeaderText = "Pfad"
        Me.spalte1.Name = "spalte1"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(748, 18)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(748, 41)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(760, 541)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(465, 23)
        Me.ProgressBar2.TabIndex = 1050
        Me.ProgressBar2.Value = 30
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(748, 64)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 1051
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txtstatusbar2
        '
        Me.txtstatusbar2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtstatusbar2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstatusbar2.Location = New System.Drawing.Point(760, 570)
        Me.txtstatusbar2.Name = "txtstatusbar2"
        Me.txtstatusbar2.Size = New System.Drawing.Size(336, 21)
        Me.txtstatusbar2.TabIndex = 1052
        Me.txtstatusbar2.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(750, 101)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(248, 23)
        Me.Button4.TabIndex = 1053
        Me.Button4.Text = "Datum Ordner auslesen"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(749, 125)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(248, 23)
        Me.Button5.TabIndex = 1054
        Me.Button5.Text = "Datum Ordner setzen"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(750, 153)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(248, 23)
        Me.Button6.TabIndex = 1055
        Me.Button6.Text = "DB Zugriff DLL"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(754, 201)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(248, 23)
        Me.Button7.TabIndex = 1056
        Me.Button7.Text = "Shortcut"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(753, 224)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(248, 23)
        Me.Button8.TabIndex = 1057
        Me.Button8.Text = "Shortcut startmenu"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(105, 278)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(248, 23)
        Me.Button9.TabIndex = 1058
        Me.Button9.Text = "Netzwerk Pfad"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'txtdbpath
        '
        Me.txtdbpath.Location = New System.Drawing.Point(105, 306)
        Me.txtdbpath.Name = "txtdbpath"
        Me.txtdbpath.ReadOnly = True
        Me.txtdbpath.Size = New System.Drawing.Size(640, 20)
        Me.txtdbpath.TabIndex = 1059
        '
        'txtdbpath1
        '
        Me.txtdbpath1.Location = New System.Drawing.Point(105, 332)
        Me.txtdbpath1.Name = "txtdbpath1"
        Me.txtdbpath1.ReadOnly = True
        Me.txtdbpath1.Size = New System.Drawing.Size(640, 20)
        Me.txtdbpath1.TabIndex = 1060
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(353, 278)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(248, 23)
        Me.Button10.TabIndex = 1061
        Me.Button10.Text = "Datei erstellen"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(753, 247)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(248, 23)
        Me.Button11.TabIndex = 1062
        Me.Button11.Text = "Shortcut Taskleiste"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1484, 861)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.txtdbpath1)
        Me.Controls.Add(Me.txtdbpath)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.txtstatusbar2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.ProgressBar2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents spalte1 As DataGridViewTextBoxColumn
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents ProgressBar2 As ProgressBar
    Friend WithEvents Button3 As Button
    Friend WithEvents txtstatusbar2 As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents txtdbpath As System.Windows.Forms.TextBox
    Friend WithEvents txtdbpath1 As System.Windows.Forms.TextBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
End Class
