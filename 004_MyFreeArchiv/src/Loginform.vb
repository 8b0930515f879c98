Imports System.ComponentModel
Imports MyFreeArchivDLL
Imports FirebirdSql.Data.FirebirdClient
Imports FirebirdSql.Data

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class LoginForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' These four paths are built once, when the form object is created, from whatever userDir
    ''' holds at that moment; field initializers run before the constructor body, so a later change
    ''' to userDir does not reach them.
    ''' </summary>
    Private Datei As String = userDir & "\MyFreeArchiv\MyFreeArchive.txt"
    Private DateiInProcess As String = userDir & "\MyFreeArchiv\ImportInProcess.txt"
    Private DateiStartProcess As String = userDir & "\MyFreeArchiv\MyFreeArchivSynchro.exe"
    Private DateiStartProcessManuell As String = userDir & "\MyFreeArchiv\MyFreeArchivMasken.exe"
    Private xlasttime As DateTime
    Private xErsterStart As String = "N"
    Private xabgLizenz As String
    Private xorgabglizenz As String
    Private xclientlizenz As String = Nothing
    Private xFehler As String = "N"
    ''' <summary>
    ''' The two lines of this text are joined by Chr(10) followed by Chr(13), the reverse of the
    ''' Chr(13) &amp; Chr(10) order used in Label1's text.
    ''' </summary>
    Private xmeld01 As String = "Beispiel Software" & Chr(10) & Chr(13) & "Bestellen Sie Ihre Lizenz unter info(at).vertrieb.example"
    Private xLizenzArtArchiv As String
    Private laufwerk As String

    Public IDs As New List(Of Integer)
    Private xfpass As Boolean
    ''' <summary>
    ''' The machine name is read once per form instance and is not refreshed afterwards.
    ''' </summary>
    Private mycomputer As String = My.Computer.Name
    Private xCmdCommandText As String

    Private xx01 As String
    Private treffer As String = "N"
    Private Filename As String = Nothing
    Private Filenurname As String = Nothing
    Private FileArt As String = Nothing
    ''' <summary>
    ''' The trailing backslash lets a bare file name be appended directly to form a full path.
    ''' </summary>
    Private filepathmaskenaufruf As String = userDir & "\MyFreeArchiv\AutoAufruf\"
    Private filepathmaskenaufrufstop As String
    Private xLaufwerk As String
    Private xNetWorkOK As String = "N"
    Private xUpdatefehler As String

    Private anzahl As Integer
    Private xOrdnerKey As String
    Private xOrdnerKeyVergleich As String
    ' Large enough for Label1 (95..537 x 221..320), which names the demo login.
    Private lngHeight As Long = 370
    ''' <summary>
    ''' The width leaves room to the right of Label1, whose right edge is at 95 + 442 = 537. Both
    ''' values are well below the designer's ClientSize of 1484 x 861.
    ''' </summary>
    Private lngWidth As Long = 560
    Private deinString As String()
    Private xPfadDatum As DateTime
    Private xZUDatumTage As Integer = 180

    Private xx02 As Decimal
    Public xLaufwerkDatumAktuell As String
    Private VerdecktStarten As String = "J"
    Private DateiDMSSchreiben As String = userDir & "\MyFreeArchiv\DMSAUFRUF.DMS"

    ''' <summary>
    ''' InitializeComponent creates every control and timer. Any code that touches them must run
    ''' after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if disposing the components
        ' throws.
        Try
            ' The timers were created with Me.components, so disposing the container also disposes
            ' them. When disposing is False, no managed object is touched.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LoginForm))
        Me.lbldb = New System.Windows.Forms.Label()
        Me.lbldatenbank = New System.Windows.Forms.Button()
        Me.btnlizenz = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.OK = New System.Windows.Forms.Button()
        Me.PasswordTextBox = New System.Windows.Forms.TextBox()
        Me.UsernameTextBox = New System.Windows.Forms.TextBox()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.UsernameLabel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer9 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer8 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lbldb
        '
        Me.lbldb.BackColor = System.Drawing.Color.Red
        Me.lbldb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldb.Font = New System.Drawing.Font("Verdana", 27.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldb.ForeColor = System.Drawing.Color.Black
        Me.lbldb.Location = New System.Drawing.Point(0, 0)
        Me.lbldb.Name = "lbldb"
        Me.lbldb.Size = New System.Drawing.Size(1484, 861)
        Me.lbldb.TabIndex = 20
        Me.lbldb.Text = "Datenbanken werden synchronisiert"
        Me.lbldb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbldatenbank
        '
        Me.lbldatenbank.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldatenbank.ForeColor = System.Drawing.Color.Black
        Me.lbldatenbank.Location = New System.Drawing.Point(6, 8)
        Me.lbldatenbank.Name = "lbldatenbank"
        Me.lbldatenbank.Size = New System.Drawing.Size(499, 23)
        Me.lbldatenbank.TabIndex = 21
        Me.lbldatenbank.Text = "Datenbank"
        '
        'btnlizenz
        '
        Me.btnlizenz.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnlizenz.ForeColor = System.Drawing.Color.Black
        Me.btnlizenz.Location = New System.Drawing.Point(96, 179)
        Me.btnlizenz.Name = "btnlizenz"
        Me.btnlizenz.Size = New System.Drawing.Size(350, 34)
        Me.btnlizenz.TabIndex = 29
        Me.btnlizenz.Text = "Lizenzschlüsseleingabe"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.DropDownWidth = 350
        Me.ComboBox1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(97, 54)
        Me.ComboBox1.MaxDropDownItems = 20
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(350, 22)
        Me.ComboBox1.TabIndex = 23
        '
        'Cancel
        '
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.ForeColor = System.Drawing.Color.Black
        Me.Cancel.Location = New System.Drawing.Point(341, 141)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(105, 30)
        Me.Cancel.TabIndex = 28
        Me.Cancel.Text = "&Abbrechen"
        '
        'OK
        '
        Me.OK.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK.ForeColor = System.Drawing.Color.Black
        Me.OK.Location = New System.Drawing.Point(96, 141)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(105, 30)
        Me.OK.TabIndex = 27
        Me.OK.Text = "&OK"
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordTextBox.Location = New System.Drawing.Point(96, 98)
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordTextBox.Size = New System.Drawing.Size(350, 22)
        Me.PasswordTextBox.TabIndex = 26
        '
        'UsernameTextBox
        '
        Me.UsernameTextBox.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UsernameTextBox.Location = New System.Drawing.Point(96, 121)
        Me.UsernameTextBox.Name = "UsernameTextBox"
        Me.UsernameTextBox.Size = New System.Drawing.Size(350, 21)
        Me.UsernameTextBox.TabIndex = 24
        Me.UsernameTextBox.Visible = False
        '
        'PasswordLabel
        '
        Me.PasswordLabel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordLabel.ForeColor = System.Drawing.Color.Black
        Me.PasswordLabel.Location = New System.Drawing.Point(94, 78)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(257, 23)
        Me.PasswordLabel.TabIndex = 25
        Me.PasswordLabel.Text = "&Kennwort"
        Me.PasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UsernameLabel
        '
        Me.UsernameLabel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UsernameLabel.ForeColor = System.Drawing.Color.Black
        Me.UsernameLabel.Location = New System.Drawing.Point(94, 35)
        Me.UsernameLabel.Name = "UsernameLabel"
        Me.UsernameLabel.Size = New System.Drawing.Size(257, 23)
        Me.UsernameLabel.TabIndex = 22
        Me.UsernameLabel.Text = "&Benutzername"
        Me.UsernameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.IndianRed
        Me.Label1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(95, 221)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(442, 99)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Benutzeranmeldung bei dieser Version:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(oder eigene Anmeldung)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Benutzername : Demo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Kennwort     : demo"
        '
        'Timer9
        '
        Me.Timer9.Interval = 1000
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'Timer2
        '
        '
        'Timer3
        '
        '
        'Timer4
        '
        Me.Timer4.Interval = 5000
        '
        'Timer5
        '
        Me.Timer5.Interval = 5000
        '
        'Timer8
        '
        Me.Timer8.Enabled = True
        Me.Timer8.Interval = 1000
        '
        'LoginForm
        '
        Me.AcceptButton = Me.OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(1484, 861)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnlizenz)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.PasswordTextBox)
        Me.Controls.Add(Me.UsernameTextBox)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Controls.Add(Me.UsernameLabel)
        Me.Controls.Add(Me.lbldatenbank)
        Me.Controls.Add(Me.lbldb)
        Me.ForeColor = System.Drawing.SystemColors.Control
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LoginForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Anmeldung MyFreeArchiv"
        Me.TopMost = True
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' lbldb is docked to fill the whole client area. It is added to Controls last, so it lies
    ''' behind every other control and shows only where they leave gaps.
    ''' </summary>
    Friend WithEvents lbldb As System.Windows.Forms.Label
    ''' <summary>
    ''' Despite its lbl prefix, this is a Button.
    ''' </summary>
    Friend WithEvents lbldatenbank As System.Windows.Forms.Button
    Friend WithEvents btnlizenz As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UsernameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents UsernameLabel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Timer8 is the only timer enabled in the designer, firing every 1000 ms from creation. Timer2
    ''' and Timer3 keep the default interval of 100 ms.
    ''' </summary>
    Friend WithEvents Timer9 As System.Windows.Forms.Timer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents Timer8 As System.Windows.Forms.Timer

    ''' <summary>
    ''' Sets xnewidlog to the next free id of tbllog as MAX(id) + 1. For example, a highest id of 41
    ''' gives 42, and an empty table gives 1.
    ''' </summary>
    Public Sub letzteIDermittelnLogbuch()
        Try
            conlidlog.Open()


            cmdlidlog.CommandText = "SELECT MAX(id) FROM tbllog "
            ' MAX over no rows returns DBNull, whose text is empty, so an empty table takes the
            ' Else branch. When rows exist, the query runs a second time to read the value.
            If Len(cmdlidlog.ExecuteScalar().ToString) > 0 Then

                ' The Object result is converted implicitly to Integer, which compiles only with
                ' Option Strict Off. A value outside the Integer range would throw here and be
                ' caught below.
                Dim stemp As Integer = cmdlidlog.ExecuteScalar()
                xnewidlog = stemp
            Else
                xnewidlog = 0
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
            ' Throw without an argument keeps the original stack trace. The Finally block still
            ' closes the connection before the exception leaves.
            Throw
        Finally
            conlidlog.Close()
        End Try
        ' The increment sits after the Try; after an error, shown in a message box, the exception
        ' is passed on to the caller and the increment does not run.
        xnewidlog = xnewidlog + 1
    End Sub
    ''' <summary>
    ''' Same rule for tblanmeldung, but the result goes to xnewid.
    ''' </summary>
    Public Sub letzteIDermitteln()
        Try
            conlid.Open()


            cmdlid.CommandText = "SELECT MAX(id) FROM tblanmeldung "
            ' This test is the reverse of the one in the log routine but has the same outcome. For
            ' example, a highest id of 7 leaves 7 here, and the increment below yields 8.
            If Len(cmdlid.ExecuteScalar().ToString) = 0 Then
                xnewid = 0
            Else
                ' The same implicit Object-to-Integer conversion applies here as in the log
                ' routine.
                Dim stemp As Integer = cmdlid.ExecuteScalar()
                xnewid = stemp
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        Finally
            ' Closing in Finally returns conlid to the closed state that the next Open expects,
            ' which matters because letzteIDermittelnWertemengen opens the same connection.
            conlid.Close()
        End Try
        ' As in the log routine, this does not run after a failed query.
        xnewid = xnewid + 1
    End Sub
    ''' <summary>
    ''' Uses the same conlid, cmdlid and xnewid as letzteIDermitteln, so each call overwrites the
    ''' other's result. Read xnewid before calling the other routine.
    ''' </summary>
    Public Sub letzteIDermittelnWertemengen()
        Try
            conlid.Open()


            ' With ids 3, 9 and 5 in tblwertemengen, MAX returns 9 and xnewid ends as 10.
            cmdlid.CommandText = "SELECT MAX(id) FROM tblwertemengen "
            If Len(cmdlid.ExecuteScalar().ToString) = 0 Then
                xnewid = 0
            Else
                Dim stemp As Integer = cmdlid.ExecuteScalar()
                xnewid = stemp
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        Finally
            conlid.Close()
        End Try
        ' When the query fails, the exception is rethrown above, so this line does not run and
        ' xnewid keeps the value it had before the call.
        xnewid = xnewid + 1
    End Sub
End Class
