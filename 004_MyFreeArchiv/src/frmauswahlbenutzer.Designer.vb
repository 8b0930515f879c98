<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmauswahlbenutzer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmauswahlbenutzer))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.txtsid = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtssuch = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtmrechte = New System.Windows.Forms.TextBox()
        Me.cmdloeschen = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.txtdatensätze = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.cmdzeigen = New System.Windows.Forms.Button()
        Me.such = New System.Windows.Forms.TextBox()
        Me.ID = New System.Windows.Forms.TextBox()
        Me.txtsabassuchwort = New System.Windows.Forms.TextBox()
        Me.gruppe = New System.Windows.Forms.TextBox()
        Me.txtsabasid = New System.Windows.Forms.TextBox()
        Me.cmdschließen = New System.Windows.Forms.Button()
        Me.txtsprungzeile = New System.Windows.Forms.TextBox()
        Me.maskenfeld = New System.Windows.Forms.TextBox()
        Me.maskenname = New System.Windows.Forms.TextBox()
        Me.maskenmodus = New System.Windows.Forms.TextBox()
        Me.DGVFormA1 = New System.Windows.Forms.DataGridView()
        Me.tblid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblsuch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DGVFormA1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtsid)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label67)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtssuch)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label49)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtmrechte)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdloeschen)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblInfo)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtdatensätze)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label50)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdzeigen)
        Me.SplitContainer1.Panel1.Controls.Add(Me.such)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ID)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtsabassuchwort)
        Me.SplitContainer1.Panel1.Controls.Add(Me.gruppe)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtsabasid)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdschließen)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtsprungzeile)
        Me.SplitContainer1.Panel1.Controls.Add(Me.maskenfeld)
        Me.SplitContainer1.Panel1.Controls.Add(Me.maskenname)
        Me.SplitContainer1.Panel1.Controls.Add(Me.maskenmodus)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DGVFormA1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1252, 699)
        Me.SplitContainer1.SplitterDistance = 159
        Me.SplitContainer1.TabIndex = 1
        '
        'txtsid
        '
        Me.txtsid.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtsid.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsid.Location = New System.Drawing.Point(183, 68)
        Me.txtsid.Name = "txtsid"
        Me.txtsid.Size = New System.Drawing.Size(190, 20)
        Me.txtsid.TabIndex = 1053
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(5, 72)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(30, 13)
        Me.Label67.TabIndex = 1056
        Me.Label67.Text = "ID :"
        '
        'txtssuch
        '
        Me.txtssuch.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtssuch.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtssuch.Location = New System.Drawing.Point(183, 93)
        Me.txtssuch.Name = "txtssuch"
        Me.txtssuch.Size = New System.Drawing.Size(190, 20)
        Me.txtssuch.TabIndex = 1054
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(5, 97)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(69, 13)
        Me.Label49.TabIndex = 1055
        Me.Label49.Text = "Suchwort :"
        '
        'txtmrechte
        '
        Me.txtmrechte.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtmrechte.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmrechte.Location = New System.Drawing.Point(744, 27)
        Me.txtmrechte.Name = "txtmrechte"
        Me.txtmrechte.Size = New System.Drawing.Size(67, 20)
        Me.txtmrechte.TabIndex = 1052
        Me.txtmrechte.Visible = False
        '
        'cmdloeschen
        '
        Me.cmdloeschen.Image = My.Resources.Resources.Close
        Me.cmdloeschen.Location = New System.Drawing.Point(45, 5)
        Me.cmdloeschen.Name = "cmdloeschen"
        Me.cmdloeschen.Size = New System.Drawing.Size(40, 40)
        Me.cmdloeschen.TabIndex = 1051
        Me.ToolTip1.SetToolTip(Me.cmdloeschen, "Datensatz löschen")
        Me.cmdloeschen.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(278, 5)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(66, 18)
        Me.lblInfo.TabIndex = 1050
        Me.lblInfo.Text = "Label1"
        '
        'txtdatensätze
        '
        Me.txtdatensätze.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdatensätze.Location = New System.Drawing.Point(935, 1)
        Me.txtdatensätze.Name = "txtdatensätze"
        Me.txtdatensätze.ReadOnly = True
        Me.txtdatensätze.Size = New System.Drawing.Size(70, 21)
        Me.txtdatensätze.TabIndex = 1048
        Me.txtdatensätze.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(775, 5)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(122, 13)
        Me.Label50.TabIndex = 1049
        Me.Label50.Text = "Anzahl Datensätze :"
        '
        'cmdzeigen
        '
        Me.cmdzeigen.Image = CType(resources.GetObject("cmdzeigen.Image"), System.Drawing.Image)
        Me.cmdzeigen.Location = New System.Drawing.Point(85, 5)
        Me.cmdzeigen.Name = "cmdzeigen"
        Me.cmdzeigen.Size = New System.Drawing.Size(40, 40)
        Me.cmdzeigen.TabIndex = 1047
        Me.cmdzeigen.UseVisualStyleBackColor = True
        '
        'such
        '
        Me.such.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.such.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.such.Location = New System.Drawing.Point(690, 1)
        Me.such.Name = "such"
        Me.such.Size = New System.Drawing.Size(67, 20)
        Me.such.TabIndex = 1046
        Me.such.Visible = False
        '
        'ID
        '
        Me.ID.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ID.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ID.Location = New System.Drawing.Point(659, 26)
        Me.ID.Name = "ID"
        Me.ID.Size = New System.Drawing.Size(67, 20)
        Me.ID.TabIndex = 1045
        Me.ID.Visible = False
        '
        'txtsabassuchwort
        '
        Me.txtsabassuchwort.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtsabassuchwort.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsabassuchwort.Location = New System.Drawing.Point(344, 23)
        Me.txtsabassuchwort.Name = "txtsabassuchwort"
        Me.txtsabassuchwort.Size = New System.Drawing.Size(100, 20)
        Me.txtsabassuchwort.TabIndex = 1043
        Me.txtsabassuchwort.Visible = False
        '
        'gruppe
        '
        Me.gruppe.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.gruppe.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gruppe.Location = New System.Drawing.Point(554, 26)
        Me.gruppe.Name = "gruppe"
        Me.gruppe.Size = New System.Drawing.Size(100, 20)
        Me.gruppe.TabIndex = 1042
        Me.gruppe.Visible = False
        '
        'txtsabasid
        '
        Me.txtsabasid.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtsabasid.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsabasid.Location = New System.Drawing.Point(344, 0)
        Me.txtsabasid.Name = "txtsabasid"
        Me.txtsabasid.Size = New System.Drawing.Size(100, 20)
        Me.txtsabasid.TabIndex = 1041
        Me.txtsabasid.Visible = False
        '
        'cmdschließen
        '
        Me.cmdschließen.Image = CType(resources.GetObject("cmdschließen.Image"), System.Drawing.Image)
        Me.cmdschließen.Location = New System.Drawing.Point(5, 5)
        Me.cmdschließen.Name = "cmdschließen"
        Me.cmdschließen.Size = New System.Drawing.Size(40, 40)
        Me.cmdschließen.TabIndex = 1040
        Me.ToolTip1.SetToolTip(Me.cmdschließen, "Fenster schließen")
        Me.cmdschließen.UseVisualStyleBackColor = True
        '
        'txtsprungzeile
        '
        Me.txtsprungzeile.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtsprungzeile.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsprungzeile.Location = New System.Drawing.Point(659, 1)
        Me.txtsprungzeile.Name = "txtsprungzeile"
        Me.txtsprungzeile.Size = New System.Drawing.Size(24, 20)
        Me.txtsprungzeile.TabIndex = 1037
        Me.txtsprungzeile.Visible = False
        '
        'maskenfeld
        '
        Me.maskenfeld.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.maskenfeld.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.maskenfeld.Location = New System.Drawing.Point(449, -1)
        Me.maskenfeld.Name = "maskenfeld"
        Me.maskenfeld.Size = New System.Drawing.Size(100, 20)
        Me.maskenfeld.TabIndex = 1036
        Me.maskenfeld.Visible = False
        '
        'maskenname
        '
        Me.maskenname.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.maskenname.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.maskenname.Location = New System.Drawing.Point(554, 1)
        Me.maskenname.Name = "maskenname"
        Me.maskenname.Size = New System.Drawing.Size(100, 20)
        Me.maskenname.TabIndex = 1034
        Me.maskenname.Visible = False
        '
        'maskenmodus
        '
        Me.maskenmodus.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.maskenmodus.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.maskenmodus.Location = New System.Drawing.Point(449, 23)
        Me.maskenmodus.Name = "maskenmodus"
        Me.maskenmodus.Size = New System.Drawing.Size(100, 20)
        Me.maskenmodus.TabIndex = 1035
        Me.maskenmodus.Visible = False
        '
        'DGVFormA1
        '
        Me.DGVFormA1.AllowUserToAddRows = False
        Me.DGVFormA1.AllowUserToDeleteRows = False
        Me.DGVFormA1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVFormA1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tblid, Me.tblsuch, Me.tblname})
        Me.DGVFormA1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVFormA1.Location = New System.Drawing.Point(0, 0)
        Me.DGVFormA1.Name = "DGVFormA1"
        Me.DGVFormA1.ReadOnly = True
        Me.DGVFormA1.Size = New System.Drawing.Size(1248, 532)
        Me.DGVFormA1.TabIndex = 6
        '
        'tblid
        '
        Me.tblid.HeaderText = "Nummer"
        Me.tblid.Name = "tblid"
        Me.tblid.ReadOnly = True
        '
        'tblsuch
        '
        Me.tblsuch.HeaderText = "Suchwort"
        Me.tblsuch.Name = "tblsuch"
        Me.tblsuch.ReadOnly = True
        '
        'tblname
        '
        Me.tblname.HeaderText = "Name"
        Me.tblname.Name = "tblname"
        Me.tblname.ReadOnly = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(0, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 15)
        Me.Label1.TabIndex = 1057
        Me.Label1.Text = "Label1"
        '
        'frmauswahlbenutzer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1252, 699)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmauswahlbenutzer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmauswahlbenutzer"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DGVFormA1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents txtdatensätze As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents cmdzeigen As System.Windows.Forms.Button
    Friend WithEvents such As System.Windows.Forms.TextBox
    Friend WithEvents ID As System.Windows.Forms.TextBox
    Friend WithEvents txtsabassuchwort As System.Windows.Forms.TextBox
    Friend WithEvents gruppe As System.Windows.Forms.TextBox
    Friend WithEvents txtsabasid As System.Windows.Forms.TextBox
    Friend WithEvents cmdschließen As System.Windows.Forms.Button
    Friend WithEvents txtsprungzeile As System.Windows.Forms.TextBox
    Friend WithEvents maskenfeld As System.Windows.Forms.TextBox
    Friend WithEvents maskenname As System.Windows.Forms.TextBox
    Friend WithEvents maskenmodus As System.Windows.Forms.TextBox
    Friend WithEvents DGVFormA1 As System.Windows.Forms.DataGridView
    Friend WithEvents tblid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tblsuch As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tblname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdloeschen As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtmrechte As System.Windows.Forms.TextBox
    Friend WithEvents txtsid As System.Windows.Forms.TextBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents txtssuch As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
