<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmseldokuart
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmseldokuart))
        Me.DGVForm1 = New System.Windows.Forms.DataGridView()
        Me.spalte0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spalte1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spalte2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spalte3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spalte4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spalte5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spalte6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spalte7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spalte8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spalte9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spalte10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xanzahlfelder = New System.Windows.Forms.TextBox()
        Me.menuekeysuche = New System.Windows.Forms.TextBox()
        Me.sqldb = New System.Windows.Forms.TextBox()
        Me.anzabf01 = New System.Windows.Forms.TextBox()
        Me.btnsuchen = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.DGVForm1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DGVForm1
        '
        Me.DGVForm1.AllowUserToAddRows = False
        Me.DGVForm1.AllowUserToDeleteRows = False
        Me.DGVForm1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVForm1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.spalte0, Me.spalte1, Me.spalte2, Me.spalte3, Me.spalte4, Me.spalte5, Me.spalte6, Me.spalte7, Me.spalte8, Me.spalte9, Me.spalte10})
        Me.DGVForm1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVForm1.Location = New System.Drawing.Point(0, 0)
        Me.DGVForm1.Name = "DGVForm1"
        Me.DGVForm1.Size = New System.Drawing.Size(1191, 450)
        Me.DGVForm1.TabIndex = 6
        '
        'spalte0
        '
        Me.spalte0.HeaderText = "spalte0"
        Me.spalte0.Name = "spalte0"
        '
        'spalte1
        '
        Me.spalte1.HeaderText = "spalte1"
        Me.spalte1.Name = "spalte1"
        '
        'spalte2
        '
        Me.spalte2.HeaderText = "spalte2"
        Me.spalte2.Name = "spalte2"
        '
        'spalte3
        '
        Me.spalte3.HeaderText = "spalte3"
        Me.spalte3.Name = "spalte3"
        '
        'spalte4
        '
        Me.spalte4.HeaderText = "spalte4"
        Me.spalte4.Name = "spalte4"
        '
        'spalte5
        '
        Me.spalte5.HeaderText = "spalte5"
        Me.spalte5.Name = "spalte5"
        '
        'spalte6
        '
        Me.spalte6.HeaderText = "spalte6"
        Me.spalte6.Name = "spalte6"
        '
        'spalte7
        '
        Me.spalte7.HeaderText = "spalte7"
        Me.spalte7.Name = "spalte7"
        '
        'spalte8
        '
        Me.spalte8.HeaderText = "spalte8"
        Me.spalte8.Name = "spalte8"
        '
        'spalte9
        '
        Me.spalte9.HeaderText = "spalte9"
        Me.spalte9.Name = "spalte9"
        '
        'spalte10
        '
        Me.spalte10.HeaderText = "spalte10"
        Me.spalte10.Name = "spalte10"
        '
        'xanzahlfelder
        '
        Me.xanzahlfelder.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.xanzahlfelder.Location = New System.Drawing.Point(545, 310)
        Me.xanzahlfelder.Name = "xanzahlfelder"
        Me.xanzahlfelder.ReadOnly = True
        Me.xanzahlfelder.ShortcutsEnabled = False
        Me.xanzahlfelder.Size = New System.Drawing.Size(100, 20)
        Me.xanzahlfelder.TabIndex = 48
        Me.xanzahlfelder.Visible = False
        '
        'menuekeysuche
        '
        Me.menuekeysuche.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.menuekeysuche.Location = New System.Drawing.Point(545, 284)
        Me.menuekeysuche.Name = "menuekeysuche"
        Me.menuekeysuche.ReadOnly = True
        Me.menuekeysuche.ShortcutsEnabled = False
        Me.menuekeysuche.Size = New System.Drawing.Size(100, 20)
        Me.menuekeysuche.TabIndex = 49
        Me.menuekeysuche.Visible = False
        '
        'sqldb
        '
        Me.sqldb.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.sqldb.Location = New System.Drawing.Point(12, 403)
        Me.sqldb.Name = "sqldb"
        Me.sqldb.ReadOnly = True
        Me.sqldb.ShortcutsEnabled = False
        Me.sqldb.Size = New System.Drawing.Size(1167, 20)
        Me.sqldb.TabIndex = 50
        Me.sqldb.Visible = False
        '
        'anzabf01
        '
        Me.anzabf01.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.anzabf01.Location = New System.Drawing.Point(545, 336)
        Me.anzabf01.Name = "anzabf01"
        Me.anzabf01.ReadOnly = True
        Me.anzabf01.ShortcutsEnabled = False
        Me.anzabf01.Size = New System.Drawing.Size(100, 20)
        Me.anzabf01.TabIndex = 51
        Me.anzabf01.Visible = False
        '
        'btnsuchen
        '
        Me.btnsuchen.Image = CType(resources.GetObject("btnsuchen.Image"), System.Drawing.Image)
        Me.btnsuchen.Location = New System.Drawing.Point(0, 107)
        Me.btnsuchen.Name = "btnsuchen"
        Me.btnsuchen.Size = New System.Drawing.Size(80, 80)
        Me.btnsuchen.TabIndex = 57
        Me.ToolTip1.SetToolTip(Me.btnsuchen, "Daten suchen")
        Me.btnsuchen.UseVisualStyleBackColor = True
        '
        'frmseldokuart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1191, 450)
        Me.Controls.Add(Me.btnsuchen)
        Me.Controls.Add(Me.anzabf01)
        Me.Controls.Add(Me.sqldb)
        Me.Controls.Add(Me.menuekeysuche)
        Me.Controls.Add(Me.xanzahlfelder)
        Me.Controls.Add(Me.DGVForm1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmseldokuart"
        Me.Text = "frmseldokuart"
        CType(Me.DGVForm1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DGVForm1 As System.Windows.Forms.DataGridView
    Friend WithEvents spalte0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents spalte1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents spalte2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents spalte3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents spalte4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents spalte5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents spalte6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents spalte7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents spalte8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents spalte9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents spalte10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xanzahlfelder As System.Windows.Forms.TextBox
    Friend WithEvents menuekeysuche As System.Windows.Forms.TextBox
    Friend WithEvents sqldb As System.Windows.Forms.TextBox
    Friend WithEvents anzabf01 As System.Windows.Forms.TextBox
    Friend WithEvents btnsuchen As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
