<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DmsSearchForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DmsSearchForm))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cbgruppe = New System.Windows.Forms.ComboBox()
        Me.lblgruppe = New System.Windows.Forms.Label()
        Me.txtobjektid = New System.Windows.Forms.TextBox()
        Me.lblobjektid = New System.Windows.Forms.Label()
        Me.lblbeschreibung = New System.Windows.Forms.Label()
        Me.txtbeschreibung = New System.Windows.Forms.TextBox()
        Me.lblkurzbeschreibung = New System.Windows.Forms.Label()
        Me.txtkurzbeschreibung = New System.Windows.Forms.TextBox()
        Me.OK = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.xdbspalte = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.txtdatensätze2 = New System.Windows.Forms.TextBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Cancel1 = New System.Windows.Forms.Button()
        Me.OK1 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtschlag = New System.Windows.Forms.TextBox()
        Me.txtgruppe = New System.Windows.Forms.TextBox()
        Me.cmdstart = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtsuch = New System.Windows.Forms.TextBox()
        Me.txtid = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbgruppe2 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbgruppe1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DGVForm1 = New System.Windows.Forms.DataGridView()
        Me.txtbildid1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tpos1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtartid1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtabasid1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnbildsuchen1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnbildzeigen1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.txtbildpfad1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.art1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.bildnr1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.bildart1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.bildbesch1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lkz1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.aw11 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.aw21 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.aw31 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tldateilength1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tlastwritedatum1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbldateinamesuffix = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tlfilename1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tlfileart1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbldmsid1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblnurpfad1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblordnerstruktur1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblordnerstrukturorginal1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblxpwid1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblanzeigen1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tblbearbeiten1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tblloeschen1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tblichbins = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tblanzgruppe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblbearbgruppe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblloegruppe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.DGVForm1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbgruppe
        '
        Me.cbgruppe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbgruppe.DropDownWidth = 350
        Me.cbgruppe.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbgruppe.FormattingEnabled = True
        Me.cbgruppe.Location = New System.Drawing.Point(184, 40)
        Me.cbgruppe.MaxDropDownItems = 20
        Me.cbgruppe.Name = "cbgruppe"
        Me.cbgruppe.Size = New System.Drawing.Size(200, 23)
        Me.cbgruppe.TabIndex = 10
        '
        'lblgruppe
        '
        Me.lblgruppe.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblgruppe.ForeColor = System.Drawing.Color.Black
        Me.lblgruppe.Location = New System.Drawing.Point(17, 40)
        Me.lblgruppe.Name = "lblgruppe"
        Me.lblgruppe.Size = New System.Drawing.Size(119, 23)
        Me.lblgruppe.TabIndex = 25
        Me.lblgruppe.Text = "Gruppe"
        Me.lblgruppe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtobjektid
        '
        Me.txtobjektid.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtobjektid.Location = New System.Drawing.Point(184, 74)
        Me.txtobjektid.MaxLength = 100
        Me.txtobjektid.Name = "txtobjektid"
        Me.txtobjektid.Size = New System.Drawing.Size(200, 20)
        Me.txtobjektid.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.txtobjektid, "Eingabe der Objekt-ID")
        '
        'lblobjektid
        '
        Me.lblobjektid.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblobjektid.ForeColor = System.Drawing.Color.Black
        Me.lblobjektid.Location = New System.Drawing.Point(17, 73)
        Me.lblobjektid.Name = "lblobjektid"
        Me.lblobjektid.Size = New System.Drawing.Size(119, 23)
        Me.lblobjektid.TabIndex = 49
        Me.lblobjektid.Text = "Objekt - ID"
        Me.lblobjektid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblbeschreibung
        '
        Me.lblbeschreibung.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbeschreibung.ForeColor = System.Drawing.Color.Black
        Me.lblbeschreibung.Location = New System.Drawing.Point(17, 137)
        Me.lblbeschreibung.Name = "lblbeschreibung"
        Me.lblbeschreibung.Size = New System.Drawing.Size(119, 23)
        Me.lblbeschreibung.TabIndex = 51
        Me.lblbeschreibung.Text = "Beschreibung"
        Me.lblbeschreibung.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtbeschreibung
        '
        Me.txtbeschreibung.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtbeschreibung.Location = New System.Drawing.Point(184, 138)
        Me.txtbeschreibung.MaxLength = 900
        Me.txtbeschreibung.Name = "txtbeschreibung"
        Me.txtbeschreibung.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtbeschreibung.Size = New System.Drawing.Size(781, 20)
        Me.txtbeschreibung.TabIndex = 40
        Me.ToolTip1.SetToolTip(Me.txtbeschreibung, "Langbeschreibung zur Objekt-ID")
        '
        'lblkurzbeschreibung
        '
        Me.lblkurzbeschreibung.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblkurzbeschreibung.ForeColor = System.Drawing.Color.Black
        Me.lblkurzbeschreibung.Location = New System.Drawing.Point(17, 105)
        Me.lblkurzbeschreibung.Name = "lblkurzbeschreibung"
        Me.lblkurzbeschreibung.Size = New System.Drawing.Size(136, 23)
        Me.lblkurzbeschreibung.TabIndex = 53
        Me.lblkurzbeschreibung.Text = "Kurzbeschreibung"
        Me.lblkurzbeschreibung.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtkurzbeschreibung
        '
        Me.txtkurzbeschreibung.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtkurzbeschreibung.Location = New System.Drawing.Point(184, 106)
        Me.txtkurzbeschreibung.MaxLength = 100
        Me.txtkurzbeschreibung.Name = "txtkurzbeschreibung"
        Me.txtkurzbeschreibung.Size = New System.Drawing.Size(584, 20)
        Me.txtkurzbeschreibung.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.txtkurzbeschreibung, "Kurzbeschreibung zur Objekt-ID")
        '
        'OK
        '
        Me.OK.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK.ForeColor = System.Drawing.Color.Black
        Me.OK.Location = New System.Drawing.Point(20, 231)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(105, 30)
        Me.OK.TabIndex = 54
        Me.OK.Text = "&OK"
        '
        'Cancel
        '
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.ForeColor = System.Drawing.Color.Black
        Me.Cancel.Location = New System.Drawing.Point(158, 231)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(105, 30)
        Me.Cancel.TabIndex = 55
        Me.Cancel.Text = "&Abbrechen"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1307, 632)
        Me.TabControl1.TabIndex = 56
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.xdbspalte)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.cbgruppe)
        Me.TabPage1.Controls.Add(Me.Cancel)
        Me.TabPage1.Controls.Add(Me.lblgruppe)
        Me.TabPage1.Controls.Add(Me.OK)
        Me.TabPage1.Controls.Add(Me.txtobjektid)
        Me.TabPage1.Controls.Add(Me.lblkurzbeschreibung)
        Me.TabPage1.Controls.Add(Me.lblobjektid)
        Me.TabPage1.Controls.Add(Me.txtkurzbeschreibung)
        Me.TabPage1.Controls.Add(Me.txtbeschreibung)
        Me.TabPage1.Controls.Add(Me.lblbeschreibung)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1299, 606)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Auswahl"
        '
        'xdbspalte
        '
        Me.xdbspalte.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.xdbspalte.Location = New System.Drawing.Point(434, 43)
        Me.xdbspalte.MaxLength = 100
        Me.xdbspalte.Name = "xdbspalte"
        Me.xdbspalte.Size = New System.Drawing.Size(200, 20)
        Me.xdbspalte.TabIndex = 57
        Me.xdbspalte.Visible = False
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(332, 231)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(217, 30)
        Me.Button1.TabIndex = 56
        Me.Button1.Text = "Datensatz suchen ..."
        Me.ToolTip1.SetToolTip(Me.Button1, "Gruppe / Objekt-ID Datensatz suchen")
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.SplitContainer2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1299, 606)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Auswahl"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtdatensätze2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label98)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Cancel1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.OK1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtschlag)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtgruppe)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cmdstart)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtsuch)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtid)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cbgruppe2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cbgruppe1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.DGVForm1)
        Me.SplitContainer2.Size = New System.Drawing.Size(1293, 600)
        Me.SplitContainer2.SplitterDistance = 176
        Me.SplitContainer2.TabIndex = 1
        '
        'txtdatensätze2
        '
        Me.txtdatensätze2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdatensätze2.Location = New System.Drawing.Point(986, 10)
        Me.txtdatensätze2.Name = "txtdatensätze2"
        Me.txtdatensätze2.ReadOnly = True
        Me.txtdatensätze2.Size = New System.Drawing.Size(70, 21)
        Me.txtdatensätze2.TabIndex = 1034
        Me.txtdatensätze2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(826, 14)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(122, 13)
        Me.Label98.TabIndex = 1035
        Me.Label98.Text = "Anzahl Datensätze :"
        '
        'Cancel1
        '
        Me.Cancel1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel1.ForeColor = System.Drawing.Color.Black
        Me.Cancel1.Location = New System.Drawing.Point(158, 117)
        Me.Cancel1.Name = "Cancel1"
        Me.Cancel1.Size = New System.Drawing.Size(105, 30)
        Me.Cancel1.TabIndex = 61
        Me.Cancel1.Text = "&Abbrechen"
        '
        'OK1
        '
        Me.OK1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK1.ForeColor = System.Drawing.Color.Black
        Me.OK1.Location = New System.Drawing.Point(20, 117)
        Me.OK1.Name = "OK1"
        Me.OK1.Size = New System.Drawing.Size(105, 30)
        Me.OK1.TabIndex = 60
        Me.OK1.Text = "&OK"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(410, 168)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(136, 23)
        Me.Label5.TabIndex = 59
        Me.Label5.Text = "Schlagwort - Suche"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Visible = False
        '
        'txtschlag
        '
        Me.txtschlag.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtschlag.Location = New System.Drawing.Point(577, 169)
        Me.txtschlag.MaxLength = 254
        Me.txtschlag.Multiline = True
        Me.txtschlag.Name = "txtschlag"
        Me.txtschlag.Size = New System.Drawing.Size(683, 80)
        Me.txtschlag.TabIndex = 58
        Me.txtschlag.Visible = False
        '
        'txtgruppe
        '
        Me.txtgruppe.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtgruppe.Location = New System.Drawing.Point(1079, 136)
        Me.txtgruppe.MaxLength = 100
        Me.txtgruppe.Name = "txtgruppe"
        Me.txtgruppe.Size = New System.Drawing.Size(126, 20)
        Me.txtgruppe.TabIndex = 57
        Me.txtgruppe.Visible = False
        '
        'cmdstart
        '
        Me.cmdstart.Image = CType(resources.GetObject("cmdstart.Image"), System.Drawing.Image)
        Me.cmdstart.Location = New System.Drawing.Point(971, 120)
        Me.cmdstart.Name = "cmdstart"
        Me.cmdstart.Size = New System.Drawing.Size(41, 41)
        Me.cmdstart.TabIndex = 56
        Me.cmdstart.UseVisualStyleBackColor = True
        Me.cmdstart.Visible = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(5, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(136, 23)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "Suchwort"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtsuch
        '
        Me.txtsuch.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtsuch.Location = New System.Drawing.Point(170, 72)
        Me.txtsuch.MaxLength = 100
        Me.txtsuch.Name = "txtsuch"
        Me.txtsuch.Size = New System.Drawing.Size(200, 20)
        Me.txtsuch.TabIndex = 54
        '
        'txtid
        '
        Me.txtid.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtid.Location = New System.Drawing.Point(170, 43)
        Me.txtid.MaxLength = 100
        Me.txtid.Name = "txtid"
        Me.txtid.Size = New System.Drawing.Size(200, 20)
        Me.txtid.TabIndex = 50
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(5, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 23)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "Objekt - ID"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbgruppe2
        '
        Me.cbgruppe2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbgruppe2.DropDownWidth = 350
        Me.cbgruppe2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbgruppe2.FormattingEnabled = True
        Me.cbgruppe2.Location = New System.Drawing.Point(191, 174)
        Me.cbgruppe2.MaxDropDownItems = 20
        Me.cbgruppe2.Name = "cbgruppe2"
        Me.cbgruppe2.Size = New System.Drawing.Size(200, 22)
        Me.cbgruppe2.TabIndex = 28
        Me.cbgruppe2.Visible = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(24, 174)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 23)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Unter-Gruppe"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Visible = False
        '
        'cbgruppe1
        '
        Me.cbgruppe1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbgruppe1.DropDownWidth = 350
        Me.cbgruppe1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbgruppe1.FormattingEnabled = True
        Me.cbgruppe1.Items.AddRange(New Object() {"Kunde", "Lieferant", "Artikel", "Verkauf", "Einkauf", "Mitarbeiter", "Allgemein"})
        Me.cbgruppe1.Location = New System.Drawing.Point(170, 10)
        Me.cbgruppe1.MaxDropDownItems = 20
        Me.cbgruppe1.Name = "cbgruppe1"
        Me.cbgruppe1.Size = New System.Drawing.Size(200, 22)
        Me.cbgruppe1.TabIndex = 26
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(5, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 23)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Gruppe"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DGVForm1
        '
        Me.DGVForm1.AllowUserToAddRows = False
        Me.DGVForm1.AllowUserToDeleteRows = False
        Me.DGVForm1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVForm1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.txtbildid1, Me.tpos1, Me.txtartid1, Me.txtabasid1, Me.btnbildsuchen1, Me.btnbildzeigen1, Me.txtbildpfad1, Me.art1, Me.bildnr1, Me.bildart1, Me.bildbesch1, Me.lkz1, Me.aw11, Me.aw21, Me.aw31, Me.tldateilength1, Me.tlastwritedatum1, Me.tbldateinamesuffix, Me.tlfilename1, Me.tlfileart1, Me.tbldmsid1, Me.tblnurpfad1, Me.tblordnerstruktur1, Me.tblordnerstrukturorginal1, Me.tblxpwid1, Me.tblanzeigen1, Me.tblbearbeiten1, Me.tblloeschen1, Me.tblichbins, Me.tblanzgruppe, Me.tblbearbgruppe, Me.tblloegruppe})
        Me.DGVForm1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVForm1.Location = New System.Drawing.Point(0, 0)
        Me.DGVForm1.Name = "DGVForm1"
        Me.DGVForm1.ReadOnly = True
        Me.DGVForm1.Size = New System.Drawing.Size(1289, 416)
        Me.DGVForm1.TabIndex = 8
        '
        'txtbildid1
        '
        Me.txtbildid1.HeaderText = "ID"
        Me.txtbildid1.Name = "txtbildid1"
        Me.txtbildid1.ReadOnly = True
        Me.txtbildid1.Width = 43
        '
        'tpos1
        '
        Me.tpos1.HeaderText = "Pos"
        Me.tpos1.Name = "tpos1"
        Me.tpos1.ReadOnly = True
        Me.tpos1.Width = 50
        '
        'txtartid1
        '
        Me.txtartid1.HeaderText = "ArtID"
        Me.txtartid1.Name = "txtartid1"
        Me.txtartid1.ReadOnly = True
        Me.txtartid1.Width = 56
        '
        'txtabasid1
        '
        Me.txtabasid1.HeaderText = "abasID"
        Me.txtabasid1.Name = "txtabasid1"
        Me.txtabasid1.ReadOnly = True
        Me.txtabasid1.Width = 66
        '
        'btnbildsuchen1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.btnbildsuchen1.DefaultCellStyle = DataGridViewCellStyle1
        Me.btnbildsuchen1.HeaderText = "V"
        Me.btnbildsuchen1.Name = "btnbildsuchen1"
        Me.btnbildsuchen1.ReadOnly = True
        Me.btnbildsuchen1.Width = 20
        '
        'btnbildzeigen1
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.btnbildzeigen1.DefaultCellStyle = DataGridViewCellStyle2
        Me.btnbildzeigen1.HeaderText = "Z"
        Me.btnbildzeigen1.Name = "btnbildzeigen1"
        Me.btnbildzeigen1.ReadOnly = True
        Me.btnbildzeigen1.Width = 20
        '
        'txtbildpfad1
        '
        Me.txtbildpfad1.HeaderText = "Dateipfad"
        Me.txtbildpfad1.Name = "txtbildpfad1"
        Me.txtbildpfad1.ReadOnly = True
        Me.txtbildpfad1.Width = 78
        '
        'art1
        '
        Me.art1.HeaderText = "Art"
        Me.art1.Items.AddRange(New Object() {"", "Bild", "Montageanleitung", "Datenblatt", "Skizze", "Farbkachel", "Icon"})
        Me.art1.Name = "art1"
        Me.art1.ReadOnly = True
        Me.art1.Width = 26
        '
        'bildnr1
        '
        Me.bildnr1.HeaderText = "BildNr."
        Me.bildnr1.Items.AddRange(New Object() {"", "Bild 1", "Bild 2", "Bild 3", "Bild 4", "Bild 5"})
        Me.bildnr1.Name = "bildnr1"
        Me.bildnr1.ReadOnly = True
        Me.bildnr1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.bildnr1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.bildnr1.Width = 63
        '
        'bildart1
        '
        Me.bildart1.HeaderText = "Bildart"
        Me.bildart1.Items.AddRange(New Object() {"", "normal", "data_sheet"})
        Me.bildart1.Name = "bildart1"
        Me.bildart1.ReadOnly = True
        Me.bildart1.Width = 42
        '
        'bildbesch1
        '
        Me.bildbesch1.HeaderText = "Schlagworte"
        Me.bildbesch1.Name = "bildbesch1"
        Me.bildbesch1.ReadOnly = True
        Me.bildbesch1.Width = 91
        '
        'lkz1
        '
        Me.lkz1.HeaderText = "L"
        Me.lkz1.Name = "lkz1"
        Me.lkz1.ReadOnly = True
        Me.lkz1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lkz1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.lkz1.ToolTipText = "Löschen Zeile"
        Me.lkz1.Width = 38
        '
        'aw11
        '
        Me.aw11.HeaderText = "K"
        Me.aw11.Name = "aw11"
        Me.aw11.ReadOnly = True
        Me.aw11.Width = 20
        '
        'aw21
        '
        Me.aw21.HeaderText = "M"
        Me.aw21.Name = "aw21"
        Me.aw21.ReadOnly = True
        Me.aw21.Width = 22
        '
        'aw31
        '
        Me.aw31.HeaderText = "WE"
        Me.aw31.Name = "aw31"
        Me.aw31.ReadOnly = True
        Me.aw31.Width = 31
        '
        'tldateilength1
        '
        Me.tldateilength1.HeaderText = "Dateigröße"
        Me.tldateilength1.Name = "tldateilength1"
        Me.tldateilength1.ReadOnly = True
        Me.tldateilength1.Width = 84
        '
        'tlastwritedatum1
        '
        Me.tlastwritedatum1.HeaderText = "Dateidatum"
        Me.tlastwritedatum1.Name = "tlastwritedatum1"
        Me.tlastwritedatum1.ReadOnly = True
        Me.tlastwritedatum1.Width = 86
        '
        'tbldateinamesuffix
        '
        Me.tbldateinamesuffix.HeaderText = "Dateiname"
        Me.tbldateinamesuffix.Name = "tbldateinamesuffix"
        Me.tbldateinamesuffix.ReadOnly = True
        Me.tbldateinamesuffix.Width = 83
        '
        'tlfilename1
        '
        Me.tlfilename1.HeaderText = "Dateiname"
        Me.tlfilename1.Name = "tlfilename1"
        Me.tlfilename1.ReadOnly = True
        Me.tlfilename1.Width = 83
        '
        'tlfileart1
        '
        Me.tlfileart1.HeaderText = "Dateiart"
        Me.tlfileart1.Name = "tlfileart1"
        Me.tlfileart1.ReadOnly = True
        Me.tlfileart1.Width = 69
        '
        'tbldmsid1
        '
        Me.tbldmsid1.HeaderText = "DMSID"
        Me.tbldmsid1.Name = "tbldmsid1"
        Me.tbldmsid1.ReadOnly = True
        Me.tbldmsid1.Width = 67
        '
        'tblnurpfad1
        '
        Me.tblnurpfad1.HeaderText = "tblnurpfad1"
        Me.tblnurpfad1.Name = "tblnurpfad1"
        Me.tblnurpfad1.ReadOnly = True
        Me.tblnurpfad1.Width = 85
        '
        'tblordnerstruktur1
        '
        Me.tblordnerstruktur1.HeaderText = "tblordnerstruktur1"
        Me.tblordnerstruktur1.Name = "tblordnerstruktur1"
        Me.tblordnerstruktur1.ReadOnly = True
        Me.tblordnerstruktur1.Width = 114
        '
        'tblordnerstrukturorginal1
        '
        Me.tblordnerstrukturorginal1.HeaderText = "tblordnerstrukturorginal1"
        Me.tblordnerstrukturorginal1.Name = "tblordnerstrukturorginal1"
        Me.tblordnerstrukturorginal1.ReadOnly = True
        Me.tblordnerstrukturorginal1.Width = 145
        '
        'tblxpwid1
        '
        Me.tblxpwid1.HeaderText = "tblxpwid1"
        Me.tblxpwid1.Name = "tblxpwid1"
        Me.tblxpwid1.ReadOnly = True
        Me.tblxpwid1.Width = 76
        '
        'tblanzeigen1
        '
        Me.tblanzeigen1.HeaderText = "tblanzeigen1"
        Me.tblanzeigen1.Name = "tblanzeigen1"
        Me.tblanzeigen1.ReadOnly = True
        Me.tblanzeigen1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tblanzeigen1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.tblanzeigen1.Width = 92
        '
        'tblbearbeiten1
        '
        Me.tblbearbeiten1.HeaderText = "tblbearbeiten1"
        Me.tblbearbeiten1.Name = "tblbearbeiten1"
        Me.tblbearbeiten1.ReadOnly = True
        Me.tblbearbeiten1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tblbearbeiten1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.tblbearbeiten1.Width = 99
        '
        'tblloeschen1
        '
        Me.tblloeschen1.HeaderText = "tblloeschen1"
        Me.tblloeschen1.Name = "tblloeschen1"
        Me.tblloeschen1.ReadOnly = True
        Me.tblloeschen1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tblloeschen1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.tblloeschen1.Width = 92
        '
        'tblichbins
        '
        Me.tblichbins.HeaderText = "tblichbins"
        Me.tblichbins.Name = "tblichbins"
        Me.tblichbins.ReadOnly = True
        Me.tblichbins.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tblichbins.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.tblichbins.Width = 76
        '
        'tblanzgruppe
        '
        Me.tblanzgruppe.HeaderText = "tblanzgruppe"
        Me.tblanzgruppe.Name = "tblanzgruppe"
        Me.tblanzgruppe.ReadOnly = True
        Me.tblanzgruppe.Width = 93
        '
        'tblbearbgruppe
        '
        Me.tblbearbgruppe.HeaderText = "tblbearbgruppe"
        Me.tblbearbgruppe.Name = "tblbearbgruppe"
        Me.tblbearbgruppe.ReadOnly = True
        Me.tblbearbgruppe.Width = 103
        '
        'tblloegruppe
        '
        Me.tblloegruppe.HeaderText = "tblloegruppe"
        Me.tblloegruppe.Name = "tblloegruppe"
        Me.tblloegruppe.ReadOnly = True
        Me.tblloegruppe.Width = 90
        '
        'DmsSearchForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1307, 632)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DmsSearchForm"
        Me.Text = "DmsSearchForm"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.DGVForm1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cbgruppe As System.Windows.Forms.ComboBox
    Friend WithEvents lblgruppe As System.Windows.Forms.Label
    Friend WithEvents txtobjektid As System.Windows.Forms.TextBox
    Friend WithEvents lblobjektid As System.Windows.Forms.Label
    Friend WithEvents lblbeschreibung As System.Windows.Forms.Label
    Friend WithEvents txtbeschreibung As System.Windows.Forms.TextBox
    Friend WithEvents lblkurzbeschreibung As System.Windows.Forms.Label
    Friend WithEvents txtkurzbeschreibung As System.Windows.Forms.TextBox
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents cbgruppe1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DGVForm1 As System.Windows.Forms.DataGridView
    Friend WithEvents txtbildid1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tpos1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtartid1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtabasid1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnbildsuchen1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents btnbildzeigen1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents txtbildpfad1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents art1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents bildnr1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents bildart1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents bildbesch1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lkz1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents aw11 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents aw21 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents aw31 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tldateilength1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tlastwritedatum1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbldateinamesuffix As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tlfilename1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tlfileart1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbldmsid1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tblnurpfad1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tblordnerstruktur1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tblordnerstrukturorginal1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tblxpwid1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tblanzeigen1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tblbearbeiten1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tblloeschen1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tblichbins As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tblanzgruppe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tblbearbgruppe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tblloegruppe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cbgruppe2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtid As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtsuch As System.Windows.Forms.TextBox
    Friend WithEvents cmdstart As System.Windows.Forms.Button
    Friend WithEvents txtgruppe As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtschlag As System.Windows.Forms.TextBox
    Friend WithEvents Cancel1 As System.Windows.Forms.Button
    Friend WithEvents OK1 As System.Windows.Forms.Button
    Friend WithEvents txtdatensätze2 As System.Windows.Forms.TextBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents xdbspalte As System.Windows.Forms.TextBox
End Class
