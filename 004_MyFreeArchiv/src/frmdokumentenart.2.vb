' Supports the document-type form by finding the next free ids for tbldokumentenart and tbllog,
' checking that a login row exists, writing audit rows and switching fields between display and
' edit styling. Each id is MAX(id) + 1 and is left in a shared field, xnewid or xnewidlog. Logfile
' fetches its id first and writes no row when that id stays 0. Anmeldungok and Logfile share cmd
' and con, so each clears cmd.Parameters before and after use and closes con in Finally.
' RechteSetzen reads the five-character rights string that Berechtigung puts into txtmrechte, one
' position at a time.
Partial Public Class frmdokumentenart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finds the next free log id as MAX(id) + 1, e.g. a highest id of 41 gives 42. When the
    ''' query fails, xnewidlog is set to 0 and no increment runs.
    ''' </summary>
    Sub letzteIDermittelnLogbuch()
        Try
            conlidlog.Open()
            cmdlidlog.CommandText = "SELECT MAX(id) FROM tbllog "
            ' On an empty table MAX(id) returns DBNull, whose text is empty, so xnewidlog stays 0
            ' and the increment below makes the first id 1.
            If Len(cmdlidlog.ExecuteScalar().ToString) > 0 Then
                ' ExecuteScalar runs a second time here, and its Object result is converted to
                ' Integer implicitly.
                Dim vID As Integer = cmdlidlog.ExecuteScalar
                xnewidlog = vID
            Else
                xnewidlog = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            xnewidlog = 0
            ' Exit Sub skips the increment, so xnewidlog stays 0, which Logfile takes as the
            ' signal not to insert; Finally still closes the connection.
            Exit Sub
        Finally
            conlidlog.Close()
        End Try
        xnewidlog = xnewidlog + 1
    End Sub
    ''' <summary>
    ''' Same MAX(id) + 1 lookup for tbldokumentenart, leaving the result in xnewid; an empty table
    ''' gives 0 + 1 = 1. After an exception the message is shown, but xnewid keeps whatever value it
    ''' had and is still incremented.
    ''' </summary>
    Sub letzteIDermitteln()
        Try
            conlid.Open()
            cmdlid.CommandText = "SELECT MAX(id) FROM tbldokumentenart "
            If Len(cmdlid.ExecuteScalar().ToString) = 0 Then
                xnewid = 0
            Else
                Dim vID As Integer = cmdlid.ExecuteScalar
                xnewid = vID
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conlid.Close()
        End Try
        xnewid = xnewid + 1
    End Sub
    ''' <summary>
    ''' Fills txtmrechte with a rights string and flags xfehler = "J" when it is empty. When
    ''' xSprache is "D" it sets the German caption parts that FelderLesen joins into the window
    ''' title; for any other language those fields keep their earlier values.
    ''' </summary>
    Sub Berechtigung()
        txtmrechte.Text = "JJJJN"
        If Me.txtmrechte.Text = "" Then
            MsgBox("Sie haben keine Benutzerrechte", MsgBoxStyle.Information, "Information")
            xfehler = "J"
        End If
        If xSprache = "D" Then
            xMaskenName = "Dokumentenart"
            xanzeigen = " - anzeigen"
            xändern = " - ändern"
            xlöschen = " - löschen"
            xneu = " - neu"
        End If
    End Sub
    ''' <summary>
    ''' Counts tblanmeldung rows whose serialnr is xpwid, then "--", then mycomputer; for example,
    ''' user id 7 on computer PC1 gives "7--PC1". A count of 0 shows a message and End terminates
    ''' the whole application, not only this form.
    ''' </summary>
    Sub Anmeldungok()
        Try
            con.Open()
            cmd.CommandText = "select count(*) from tblanmeldung where serialnr = @serialnr"
            cmd.Parameters.Clear()
            ParameterHinzufuegen("@serialnr", CStr(xpwid & "--" & mycomputer))
            Dim vzeilen As Integer = cmd.ExecuteScalar
            If vzeilen = 0 Then
                MsgBox("Keine aktive Anmeldung vorhanden. " & xProduktName & " mit " & xMaskenName & " wird geschlossen.", MsgBoxStyle.Information, "Information")
                End
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Adds a named parameter to the shared cmd. Callers must clear cmd.Parameters first, because
    ''' leftovers from an earlier command would otherwise stay attached.
    ''' </summary>
    Private Sub ParameterHinzufuegen(ByVal name As String, ByVal wert As Object)
        Dim p = cmd.CreateParameter()
        p.ParameterName = name
        p.Value = wert
        cmd.Parameters.Add(p)
    End Sub
    ''' <summary>
    ''' The label text is saved before the id lookup, and then one tbllog row is written with the
    ''' new id, user id, user name, the current time, the form caption as the function, and the
    ''' label text as barbid.
    ''' </summary>
    Sub Logfile()
        Dim strlabel As String = Me.lblInfo.Text
        letzteIDermittelnLogbuch()
        ' A value of 0 means letzteIDermittelnLogbuch failed, so no row is inserted.
        If xnewidlog = 0 Then Exit Sub
        Try
            con.Open()
            cmd.CommandText = "insert into tbllog(id,benutzerid, benutzer, datum, funktion, barbid)values (@id, @benutzerid, @benutzer, @datum, @funktion, @barbid)"
            cmd.Parameters.Clear()
            ParameterHinzufuegen("@id", xnewidlog)
            ParameterHinzufuegen("@benutzerid", CStr(xpwid))
            ParameterHinzufuegen("@benutzer", CStr(xbenutzer))
            ' CStr formats the time with the current culture, so the column receives text in the
            ' local date format rather than a typed date.
            ParameterHinzufuegen("@datum", CStr(Date.Now))
            ParameterHinzufuegen("@funktion", CStr(Me.Text))
            ParameterHinzufuegen("@barbid", strlabel)
            Dim returnValue = cmd.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Disables all six action buttons first, then re-enables them one by one. Like with ? matches
    ''' any single character, so each pattern tests one position and also requires exactly five
    ''' characters. "JJJJN" enables show, change and delete, while new, save and copy stay disabled.
    ''' </summary>
    Sub RechteSetzen()
        Me.cmdzeigen.Enabled = False
        Me.cmdändern.Enabled = False
        Me.cmdneu.Enabled = False
        Me.cmdlöschen.Enabled = False
        Me.cmdspeichern.Enabled = False
        Me.cmdkopieren.Enabled = False
        If txtmrechte.Text Like "J????" Then
            cmdzeigen.Enabled = True
        End If
        If txtmrechte.Text Like "?J???" Then
            cmdändern.Enabled = True
        End If
        If txtmrechte.Text Like "??J??" Then
        End If
        If txtmrechte.Text Like "???J?" Then
            cmdlöschen.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Resets the background of text boxes, rich text boxes, check boxes and combo boxes in
    ''' TabPage1, TabPage2 and SplitContainer4.Panel1. Only direct children are visited, so controls
    ''' inside nested containers keep their colour. It then applies the shared font and status-bar
    ''' colours and enables both navigation buttons.
    ''' </summary>
    Sub FelderFarbeDefault()
        For Each ctrls As Control In TabPage1.Controls
            If TypeOf ctrls Is System.Windows.Forms.TextBox Then
                ctrls.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrls Is System.Windows.Forms.RichTextBox Then
                ctrls.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrls Is System.Windows.Forms.CheckBox Then
                ctrls.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrls Is System.Windows.Forms.ComboBox Then
                ctrls.BackColor = xFelderFarbeDefaultColor
            End If
        Next
        For Each ctrls As Control In TabPage2.Controls
            If TypeOf ctrls Is System.Windows.Forms.TextBox Then
                ctrls.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrls Is System.Windows.Forms.RichTextBox Then
                ctrls.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrls Is System.Windows.Forms.CheckBox Then
                ctrls.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrls Is System.Windows.Forms.ComboBox Then
                ctrls.BackColor = xFelderFarbeDefaultColor
            End If
        Next
        For Each ctrls As Control In SplitContainer4.Panel1.Controls
            If TypeOf ctrls Is System.Windows.Forms.TextBox Then
                ctrls.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrls Is System.Windows.Forms.RichTextBox Then
                ctrls.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrls Is System.Windows.Forms.CheckBox Then
                ctrls.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrls Is System.Windows.Forms.ComboBox Then
                ctrls.BackColor = xFelderFarbeDefaultColor
            End If
        Next
        DGVForm1.DefaultCellStyle.Font = xTextFont
        DGVForm1.ColumnHeadersDefaultCellStyle.Font = xTextFont
        Me.TabControl1.Font = xTextFont
        btnrueckwaerts.Enabled = True
        btnvorwaerts.Enabled = True
        StatusStrip1.BackColor = xStatusStrip1BackColor
        ToolStripStatusLabel1.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel2.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel3.ForeColor = xToolStripStatusLabelForeColor
    End Sub
    ''' <summary>
    ''' Switches the form to display mode "Z". The caption becomes, for example, "Dokumentenart -
    ''' anzeigen". Text boxes become read-only, combo and check boxes are disabled, and the grid,
    ''' its row buttons and context menu are locked.
    ''' </summary>
    Sub FelderLesen()
        Me.Text = xMaskenName & xanzeigen
        txtModus.Text = "Z"
        For Each ctrls As Label In Me.SplitContainer2.Panel1.Controls.OfType(Of Label)
            ctrls.Font = xTextFont
        Next
        For Each ctrls As ComboBox In Me.SplitContainer3.Panel1.Controls.OfType(Of ComboBox)
            ctrls.Font = xTextFont
        Next
        For Each ctrls As TextBox In Me.TabPage2.Controls.OfType(Of TextBox)
            ctrls.ReadOnly = True
            ctrls.Font = xTextFont
            ctrls.ForeColor = xTextForeColor
        Next
        For Each ctrls As RichTextBox In Me.TabPage2.Controls.OfType(Of RichTextBox)
            ctrls.Font = xTextFont
            ctrls.ForeColor = xTextForeColor
            ctrls.ReadOnly = True
        Next
        For Each ctrls As Label In Me.TabPage2.Controls.OfType(Of Label)
            ctrls.Font = xTextFont
        Next
        For Each ctrls As CheckBox In Me.TabPage2.Controls.OfType(Of CheckBox)
            ctrls.Enabled = False
        Next
        For Each ctrls As ComboBox In Me.TabPage2.Controls.OfType(Of ComboBox)
            ctrls.Font = xTextFont
            ctrls.Enabled = False
        Next
        For Each ctrls As Label In SplitContainer4.Panel1.Controls.OfType(Of Label)
            ctrls.Font = xTextFont
        Next
        For Each ctrls As TextBox In SplitContainer4.Panel1.Controls.OfType(Of TextBox)
            ctrls.ReadOnly = True
            ctrls.Font = xTextFont
            ctrls.ForeColor = xTextForeColor
        Next
        For Each ctrls As ComboBox In SplitContainer4.Panel1.Controls.OfType(Of ComboBox)
            ctrls.Enabled = False
            ctrls.Font = xTextFont
        Next
        For Each ctrls As CheckBox In Me.SplitContainer4.Panel1.Controls.OfType(Of CheckBox)
            ctrls.Enabled = False
            ctrls.Font = xTextFont
        Next
        btntabelleZeileEinfuegen.Enabled = False
        btnzeilenachoben.Enabled = False
        btnzeilenachunten.Enabled = False
        cmdlöschentabelle.Enabled = False
        DGVForm1.AllowUserToAddRows = False
        DGVForm1.AllowUserToDeleteRows = False
        DGVForm1.ReadOnly = True
        ContextMenuStrip2.Enabled = False
        ' This runs last, so any edit colours left over from FelderFarbeBearbeiten are overwritten
        ' with the defaults.
        FelderFarbeDefault()
    End Sub
    ''' <summary>
    ''' Gives the editable fields the edit colour: text and rich text boxes in TabPage2, and all
    ''' four control kinds in SplitContainer4.Panel1.
    ''' </summary>
    Sub FelderFarbeBearbeiten()
        For Each ctrls As Control In TabPage2.Controls
            If TypeOf ctrls Is System.Windows.Forms.TextBox Then
                ctrls.BackColor = xFelderFarbeBearbeiten
            End If
            If TypeOf ctrls Is System.Windows.Forms.RichTextBox Then
                ctrls.BackColor = xFelderFarbeBearbeiten
            End If
        Next

        For Each ctrls As Control In SplitContainer4.Panel1.Controls
            If TypeOf ctrls Is System.Windows.Forms.TextBox Then
                ctrls.BackColor = xFelderFarbeBearbeiten
            End If
            If TypeOf ctrls Is System.Windows.Forms.RichTextBox Then
                ctrls.BackColor = xFelderFarbeBearbeiten
            End If
            If TypeOf ctrls Is System.Windows.Forms.CheckBox Then
                ctrls.BackColor = xFelderFarbeBearbeiten
            End If
            If TypeOf ctrls Is System.Windows.Forms.ComboBox Then
                ctrls.BackColor = xFelderFarbeBearbeiten
            End If
        Next
        Select Case txtModus.Text
            Case Is = "B"
            Case Is = "N"
        End Select
        ' These mode, id and fixed column fields are set back to the default colour after the
        ' loops above, so they look different from the fields meant for input.
        Me.txtModus.BackColor = xFelderFarbeDefaultColor
        Me.txtID.BackColor = xFelderFarbeDefaultColor
        Me.txtid_1.BackColor = xFelderFarbeDefaultColor
        Me.txtspalte1_1.BackColor = xFelderFarbeDefaultColor
        Me.txtspalte2_1.BackColor = xFelderFarbeDefaultColor
        Me.txtspalte6.BackColor = xFelderFarbeDefaultColor
        Me.txtspalte7.BackColor = xFelderFarbeDefaultColor
        Me.txtspalte9.BackColor = xFelderFarbeDefaultColor
        ' When xpwid is 1, the Panel1 fields keep the edit colour. For any other user, a checked
        ' txtspalte9_1 turns all Panel1 fields back to the default colour.
        If xpwid = 1 Then
        Else
            If txtspalte9_1.Checked = True Then
                For Each ctrls As Control In SplitContainer4.Panel1.Controls
                    If TypeOf ctrls Is System.Windows.Forms.TextBox Then
                        ctrls.BackColor = xFelderFarbeDefaultColor
                    End If
                    If TypeOf ctrls Is System.Windows.Forms.RichTextBox Then
                        ctrls.BackColor = xFelderFarbeDefaultColor
                    End If
                    If TypeOf ctrls Is System.Windows.Forms.CheckBox Then
                        ctrls.BackColor = xFelderFarbeDefaultColor
                    End If
                    If TypeOf ctrls Is System.Windows.Forms.ComboBox Then
                        ctrls.BackColor = xFelderFarbeDefaultColor
                    End If
                Next
            End If
        End If
    End Sub
End Class
