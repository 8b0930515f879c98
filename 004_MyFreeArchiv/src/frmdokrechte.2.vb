Imports System.IO.Compression
Imports System.Text.Encoding
Imports System.Data.SqlClient
Imports FirebirdSql.Data.FirebirdClient
Imports System.ComponentModel
Imports System.Drawing.Color
Imports System.Math
Imports MyFreeArchivDLL
Partial Public Class frmdokrechte
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Helper routines for the document-rights form. They compute next ids by reading MAX(id) from
    ''' a table and adding one, check the login against tblanmeldung, and write an entry to tbllog.
    ''' They also enable buttons from a five-character rights string and set fonts, colors and
    ''' read-only states on the form's panels. Logfile calls letzteIDermittelnLogbuch first so that
    ''' xnewidlog holds the id to insert. Berechtigung sets the rights string that RechteSetzen
    ''' reads, and FelderLesen finishes by calling FelderFarbeDefault. The routines share form-level
    ''' state such as xnewid, xnewidlog, xMaskenName and the connection and command objects.
    ''' </summary>
    Public Sub letzteIDermittelnLogbuch()
        Try
            conlidlog.Open()
            cmdlidlog.CommandText = "SELECT MAX(id) FROM tbllog "
            ' MAX(id) over an empty table returns a database null, whose string form is empty, so
            ' the id falls back to 0. Otherwise the query runs a second time to fetch the actual
            ' value.
            If Len(cmdlidlog.ExecuteScalar.ToString) > 0 Then
                xnewidlog = cmdlidlog.ExecuteScalar() : Else : xnewidlog = 0
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message)
        Finally
            conlidlog.Close()
        End Try
        ' The increment sits outside the Try, so it runs even after an error message. A maximum id
        ' of 41 gives 42, and an empty table gives 1.
        xnewidlog = xnewidlog + 1
    End Sub

    ''' <summary>
    ''' Same pattern as the log lookup, but for tbldokrechte, with the result in xnewid.
    ''' </summary>
    Public Sub letzteIDermitteln()
        Try
            conlid.Open()
            cmdlid.CommandText = "SELECT MAX(id) FROM tbldokrechte "
            If Len(cmdlid.ExecuteScalar.ToString) = 0 Then : xnewid = 0 : Else
                xnewid = cmdlid.ExecuteScalar()
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message)
        Finally
            conlid.Close()
        End Try
        xnewid = xnewid + 1
    End Sub

    ''' <summary>
    ''' Uses the same conlid/cmdlid objects and the same xnewid field as letzteIDermitteln, so
    ''' whichever of the two ran last determines xnewid.
    ''' </summary>
    Public Sub letzteIDermittelnDoku()
        Try
            conlid.Open()
            cmdlid.CommandText = "SELECT MAX(id) FROM tbldokrechtep "
            If Len(cmdlid.ExecuteScalar.ToString) = 0 Then : xnewid = 0 : Else
                xnewid = cmdlid.ExecuteScalar()
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message)
        Finally
            conlid.Close()
        End Try
        xnewid = xnewid + 1
    End Sub

    Public Sub Berechtigung()
        ' Each position of the rights string is J or N. RechteSetzen maps position 1 to show, 2 to
        ' change, 3 to new and copy, and 4 to delete. The fifth position is not read there.
        txtmrechte.Text = "JJJJN"
        If txtmrechte.Text = "" Then
            MsgBox("Sie haben keine Benutzerrechte", MsgBoxStyle.Critical, "Information")
            xfehler = "J"
        End If
        ' The caption parts are only assigned for language "D". Any other language leaves
        ' xMaskenName and the suffixes as they were.
        If xSprache = "D" Then
            xMaskenName = "Dokumenten - Rechte "
            xanzeigen = " - anzeigen"
            xändern = " - ändern"
            xlöschen = " - löschen"
            xneu = " - neu"
        End If
    End Sub
    Public Sub Anmeldungok()
        ' Once xAnmeldungOK is "J", the database check is skipped entirely.
        If xAnmeldungOK = "J" Then
            Exit Sub
        End If
        Try
            con.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = "select count(*) from tblanmeldung where serialnr = @serialnr"
            ' The serial key is the user id, "--", and the computer name. For example, id 7 on
            ' computer PC1 gives "7--PC1".
            cmd.Parameters.AddWithValue("@serialnr", xpwid & "--" & mycomputer)
            Dim xAnzahl As Integer = cmd.ExecuteScalar
            ' With no matching login row the message is shown and End terminates the whole
            ' application at once.
            If xAnzahl = 0 Then
                MsgBox("Keine aktive Anmeldung vorhanden. " & xProduktName & " mit " & xMaskenName & " wird geschlossen.", MsgBoxStyle.Information, "Information")
                End
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
            cmd.Parameters.Clear()
        End Try
    End Sub
    Public Sub Logfile()
        ' The text of lblInfo is stored as barbid, so it should be set before Logfile is called.
        Dim xbarb As String = lblInfo.Text
        ' Must run before the insert because it fills xnewidlog with MAX(id)+1 from tbllog.
        letzteIDermittelnLogbuch()
        Try
            con.Open()
            cmd.Parameters.Clear()
            cmd.CommandText = "insert into tbllog(id,benutzerid, benutzer, datum, funktion, barbid)values (@id, @benutzerid, @benutzer, @datum, @funktion, @barbid)"
            ' Both id and date are passed as strings. CStr(Date.Now) formats the timestamp using
            ' the current culture.
            cmd.Parameters.AddWithValue("@id", CStr(xnewidlog))
            cmd.Parameters.AddWithValue("@benutzerid", xpwid)
            cmd.Parameters.AddWithValue("@benutzer", xbenutzer)
            cmd.Parameters.AddWithValue("@datum", CStr(Date.Now))
            ' Text is the form caption. After FelderLesen it reads "Dokumenten - Rechte  -
            ' anzeigen", with two spaces, because of the trailing space in xMaskenName.
            cmd.Parameters.AddWithValue("@funktion", Text)
            cmd.Parameters.AddWithValue("@barbid", xbarb)
            Dim ii = cmd.ExecuteNonQuery
        Catch ex As System.Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
            cmd.Parameters.Clear()
        End Try
    End Sub
    Public Sub RechteSetzen()
        ' Every button is disabled first so no earlier rights carry over. Save and the three user
        ' buttons are never re-enabled in this routine.
        cmdzeigen.Enabled = False
        cmdändern.Enabled = False
        cmdneu.Enabled = False
        cmdlöschen.Enabled = False
        cmdspeichern.Enabled = False
        cmdkopieren.Enabled = False
        cmdspeichernbenutzer.Enabled = False
        cmdloeschenbenutzer.Enabled = False
        cmdallebenutzer.Enabled = False
        ' In Like, ? matches any single character, so each pattern tests one position. "JJJJN"
        ' enables show, change, new, copy and delete.
        If txtmrechte.Text Like "J????" Then cmdzeigen.Enabled = True
        If txtmrechte.Text Like "?J???" Then cmdändern.Enabled = True
        ' In a single-line If, every statement after Then, colons included, belongs to the
        ' condition. Copy is therefore enabled only together with new.
        If txtmrechte.Text Like "??J??" Then cmdneu.Enabled = True : cmdkopieren.Enabled = True
        If txtmrechte.Text Like "???J?" Then cmdlöschen.Enabled = True
    End Sub

    Public Sub FelderFarbeDefault()
        ' Only direct children of each container are visited, so controls nested in further
        ' containers keep their color. Only TextBox, RichTextBox, CheckBox and ComboBox are
        ' recolored.
        For Each ctl As Control In SplitContainer2.Panel1.Controls
            If TypeOf ctl Is TextBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctl Is RichTextBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctl Is CheckBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctl Is ComboBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
        Next

        For Each ctl As Control In TabPage1.Controls
            If TypeOf ctl Is TextBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctl Is RichTextBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctl Is CheckBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctl Is ComboBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
        Next
        For Each ctl As Control In TabPage2.Controls
            If TypeOf ctl Is TextBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctl Is RichTextBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctl Is CheckBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctl Is ComboBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
        Next
        For Each ctl As Control In SplitContainer4.Panel1.Controls
            If TypeOf ctl Is TextBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctl Is RichTextBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctl Is CheckBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctl Is ComboBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
        Next
        For Each ctl As Control In SplitContainer5.Panel1.Controls
            If TypeOf ctl Is TextBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctl Is RichTextBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctl Is CheckBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctl Is ComboBox Then
                ctl.BackColor = xFelderFarbeDefaultColor
            End If
        Next
        ' Grid cell and header fonts, the tab font and the status strip colors come from the same
        ' shared settings as the fields.
        DGVForm1.DefaultCellStyle.Font = xTextFont
        DGVForm1.ColumnHeadersDefaultCellStyle.Font = xTextFont
        DGVForm2.DefaultCellStyle.Font = xTextFont
        DGVForm2.ColumnHeadersDefaultCellStyle.Font = xTextFont
        DGVForm3.DefaultCellStyle.Font = xTextFont
        DGVForm3.ColumnHeadersDefaultCellStyle.Font = xTextFont
        TabControl1.Font = xTextFont
        StatusStrip1.BackColor = xStatusStrip1BackColor
        ToolStripStatusLabel1.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel2.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel3.ForeColor = xToolStripStatusLabelForeColor
    End Sub
    Public Sub FelderLesen()
        Dim txtbox As TextBox
        Dim label As Label
        Dim combobox As ComboBox
        Dim richtextbox As RichTextBox
        Dim chkB As CheckBox
        ' Sets the caption to view mode, which Logfile later records as the function.
        Text = xMaskenName & xanzeigen

        ' Textboxes in SplitContainer2 only get font and color. Unlike the other panels, they are
        ' not made read-only.
        For Each txtbox In SplitContainer2.Panel1.Controls.OfType(Of TextBox)()
            txtbox.Font = xTextFont
            txtbox.ForeColor = xTextForeColor
        Next
        For Each label In SplitContainer2.Panel1.Controls.OfType(Of Label)()
            label.Font = xTextFont
        Next
        For Each combobox In SplitContainer2.Panel1.Controls.OfType(Of ComboBox)()
            combobox.Font = xTextFont
        Next
        For Each combobox In SplitContainer3.Panel1.Controls.OfType(Of ComboBox)()
            combobox.Font = xTextFont
        Next

        ' Textboxes and rich textboxes on TabPage2 become read-only. Checkboxes and comboboxes
        ' there are disabled instead, since they cannot be made read-only the same way.
        For Each txtbox In TabPage2.Controls.OfType(Of TextBox)()
            txtbox.ReadOnly = True
            txtbox.Font = xTextFont
            txtbox.ForeColor = xTextForeColor
        Next
        For Each richtextbox In TabPage2.Controls.OfType(Of RichTextBox)()
            richtextbox.Font = xTextFont
            richtextbox.ForeColor = xTextForeColor
            richtextbox.ReadOnly = True
        Next
        For Each label In TabPage2.Controls.OfType(Of Label)()
            label.Font = xTextFont
        Next
        For Each chkB In TabPage2.Controls.OfType(Of CheckBox)()
            chkB.Enabled = False
        Next
        For Each combobox In TabPage2.Controls.OfType(Of ComboBox)()
            combobox.Enabled = False
        Next

        For Each txtbox In SplitContainer4.Panel1.Controls.OfType(Of TextBox)()
            txtbox.ReadOnly = True
            txtbox.Font = xTextFont
            txtbox.ForeColor = xTextForeColor
        Next
        For Each label In SplitContainer4.Panel1.Controls.OfType(Of Label)()
            label.Font = xTextFont
        Next
        For Each txtbox In SplitContainer5.Panel1.Controls.OfType(Of TextBox)()
            txtbox.ReadOnly = True
            txtbox.Font = xTextFont
            txtbox.ForeColor = xTextForeColor
        Next
        For Each label In SplitContainer5.Panel1.Controls.OfType(Of Label)()
            label.Font = xTextFont
        Next
        ' The three grids accept no additions, deletions or edits while in view mode.
        DGVForm1.AllowUserToAddRows = False
        DGVForm1.AllowUserToDeleteRows = False
        DGVForm1.ReadOnly = True
        DGVForm2.AllowUserToAddRows = False
        DGVForm2.AllowUserToDeleteRows = False
        DGVForm2.ReadOnly = True
        DGVForm3.AllowUserToAddRows = False
        DGVForm3.AllowUserToDeleteRows = False
        DGVForm3.ReadOnly = True
        ' Both context menus are disabled so their actions cannot be reached in view mode.
        ContextMenuStrip1.Enabled = False
        ContextMenuStrip2.Enabled = False

        ' Colors are reset last, after all font and state changes.
        FelderFarbeDefault()
    End Sub

    Public Sub FelderFarbeBearbeiten()
        Dim xt As String
        ' On TabPage2 only text and rich text boxes get the edit color. SplitContainer4 also
        ' colors checkboxes and comboboxes.
        For Each ctl As Control In TabPage2.Controls
            If TypeOf ctl Is TextBox Then
                ctl.BackColor = xFelderFarbeBearbeiten
            End If
            If TypeOf ctl Is RichTextBox Then
                ctl.BackColor = xFelderFarbeBearbeiten
            End If
        Next
        For Each ctl As Control In SplitContainer4.Panel1.Controls
            If TypeOf ctl Is TextBox Then
                ctl.BackColor = xFelderFarbeBearbeiten
            End If
            If TypeOf ctl Is RichTextBox Then
                ctl.BackColor = xFelderFarbeBearbeiten
            End If
            If TypeOf ctl Is CheckBox Then
                ctl.BackColor = xFelderFarbeBearbeiten
            End If
            If TypeOf ctl Is ComboBox Then
                ctl.BackColor = xFelderFarbeBearbeiten
            End If
        Next
        ' In mode "N", txtbenutzer is set back to the default color. Mode "B" and any other mode
        ' leave whatever color the loops gave it.
        xt = txtModus.Text
        Select Case xt
            Case "B"
            Case "N"
                txtbenutzer.BackColor = xFelderFarbeDefaultColor
        End Select
        ' These three fields always end up with the default color, overriding the edit color the
        ' loops may have assigned, so they look non-editable.
        txtModus.BackColor = xFelderFarbeDefaultColor
        txtid.BackColor = xFelderFarbeDefaultColor
        txtbenutzername.BackColor = xFelderFarbeDefaultColor

    End Sub
End Class
