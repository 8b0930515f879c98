<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmzuordnung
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmzuordnung))
        Me.cbgruppe = New System.Windows.Forms.ComboBox()
        Me.lblgruppe = New System.Windows.Forms.Label()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.OK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cbgruppe
        '
        Me.cbgruppe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbgruppe.DropDownWidth = 350
        Me.cbgruppe.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbgruppe.FormattingEnabled = True
        Me.cbgruppe.Items.AddRange(New Object() {"Pfad", "ID Objekt"})
        Me.cbgruppe.Location = New System.Drawing.Point(177, 14)
        Me.cbgruppe.MaxDropDownItems = 20
        Me.cbgruppe.Name = "cbgruppe"
        Me.cbgruppe.Size = New System.Drawing.Size(200, 22)
        Me.cbgruppe.TabIndex = 26
        '
        'lblgruppe
        '
        Me.lblgruppe.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblgruppe.ForeColor = System.Drawing.Color.Black
        Me.lblgruppe.Location = New System.Drawing.Point(10, 14)
        Me.lblgruppe.Name = "lblgruppe"
        Me.lblgruppe.Size = New System.Drawing.Size(119, 23)
        Me.lblgruppe.TabIndex = 27
        Me.lblgruppe.Text = "Zuordnung zu .."
        Me.lblgruppe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Cancel
        '
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.ForeColor = System.Drawing.Color.Black
        Me.Cancel.Location = New System.Drawing.Point(148, 67)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(105, 30)
        Me.Cancel.TabIndex = 57
        Me.Cancel.Text = "&Abbrechen"
        '
        'OK
        '
        Me.OK.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK.ForeColor = System.Drawing.Color.Black
        Me.OK.Location = New System.Drawing.Point(10, 67)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(105, 30)
        Me.OK.TabIndex = 56
        Me.OK.Text = "&OK"
        '
        'frmzuordnung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(533, 136)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.cbgruppe)
        Me.Controls.Add(Me.lblgruppe)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmzuordnung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmzuordnung"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cbgruppe As System.Windows.Forms.ComboBox
    Friend WithEvents lblgruppe As System.Windows.Forms.Label
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents OK As System.Windows.Forms.Button
End Class
