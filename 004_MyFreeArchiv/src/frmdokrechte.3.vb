Imports MyFreeArchiv.Module1

Imports System.Data.OleDb
Imports System.Linq
Partial Public Class frmdokrechte
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the record detail area into edit mode. With no loaded id it refuses, except in mode
    ''' "N", where no id exists yet. On refusal it sets xfehler to "J" so the calling code can stop.
    ''' </summary>
    Public Sub FelderSchreiben()

        If txtid.Text = "" And txtModus.Text <> "N" Then
            MsgBox("Bitte zuerst Datensatz auswählen", MsgBoxStyle.Information, "Information")
            xfehler = "J"
            Exit Sub
        End If

        ' Unlocks every TextBox, RichTextBox, CheckBox and ComboBox placed directly on TabPage2,
        ' plus the TextBoxes in SplitContainer4.Panel1. Only direct children are visited, so
        ' controls nested inside another container on these panels keep their state.
        For Each Textfeld As TextBox In Me.TabPage2.Controls.OfType(Of TextBox)()

            Textfeld.ReadOnly = False

        Next

        For Each Textfeld As RichTextBox In Me.TabPage2.Controls.OfType(Of RichTextBox)()

            Textfeld.ReadOnly = False

        Next

        For Each Textfeld As CheckBox In Me.TabPage2.Controls.OfType(Of CheckBox)()

            Textfeld.Enabled = True

        Next

        For Each Textfeld As ComboBox In Me.TabPage2.Controls.OfType(Of ComboBox)()

            Textfeld.Enabled = True

        Next

        For Each Textfeld As TextBox In Me.SplitContainer4.Panel1.Controls.OfType(Of TextBox)()

            Textfeld.ReadOnly = False

        Next

        ' The loops above also unlocked txtid and txtbenutzername, so they are locked again here
        ' to keep the key and user name from being edited.
        txtid.ReadOnly = True
        txtbenutzername.ReadOnly = True

        ' The title shows the mode: "B" appends xändern and "N" appends xneu. In "N" txtbenutzer
        ' also stays locked. Any other mode leaves the title unchanged.
        Select Case txtModus.Text
            Case "B"

                Me.Text = xMaskenName & xändern

            Case "N"

                Me.Text = xMaskenName & xneu
                txtbenutzer.ReadOnly = True

        End Select

        ' While editing, only Save stays active. The user must save before starting a new change,
        ' a new record, a delete or a copy.
        cmdändern.Enabled = False
        cmdspeichern.Enabled = True
        cmdneu.Enabled = False
        cmdlöschen.Enabled = False
        cmdkopieren.Enabled = False

        ContextMenuStrip1.Enabled = True

        ContextMenuStrip2.Enabled = True

        ' Runs after the controls are unlocked, so the edit colouring matches the new ReadOnly and
        ' Enabled states.
        FelderFarbeBearbeiten()

    End Sub

    ''' <summary>
    ''' Sets the hover text for each button, naming its function key where it has one.
    ''' </summary>
    Public Sub ToolTip1Text()

        ToolTip1.SetToolTip(cmdspeichern, "Speichern (F1)")
        ToolTip1.SetToolTip(cmdschließen, "Fenster schließen (F10)")

        ToolTip1.SetToolTip(cmdneu, "Neu (F4)")
        ToolTip1.SetToolTip(cmdkopieren, "Kopieren (F5)")
        ToolTip1.SetToolTip(cmdzeigen, "Zeigen (F2)")
        ToolTip1.SetToolTip(cmdändern, "Bearbeiten (F3)")
        ToolTip1.SetToolTip(cmdlöschen, "Löschen")

        ToolTip1.SetToolTip(btnrueckwaerts, "Datensatz zurück (F8)")
        ToolTip1.SetToolTip(btnvorwaerts, "Datensatz vorwärts (F9)")

        ToolTip1.SetToolTip(btnrueckwaertstabelle, "Benutzer zurück")
        ToolTip1.SetToolTip(btnvorwaertstabelle, "Benutzer vorwärts")

    End Sub

    ''' <summary>
    ''' Moves DGVForm1 one row down and makes column 1 of that row current. The current row is
    ''' re-selected first, so on the last row the selection simply stays put. Example: with 5 rows
    ''' and current index 4, xreihe becomes 5, which is greater than 4, so nothing moves. With no
    ''' current row, CurrentRow.Index throws, because there is no error handling here.
    ''' </summary>
    Public Sub Vorwaerts()

        Dim xi As Integer = DGVForm1.Rows.Count
        Dim xreihe As Integer
        xreihe = DGVForm1.CurrentRow.Index

        DGVForm1.CurrentCell.Selected = False
        DGVForm1.CurrentCell = DGVForm1.Item(1, xreihe)
        DGVForm1.CurrentCell.Selected = True
        xreihe += 1


        If xreihe > xi - 1 Then
        Else
            DGVForm1.CurrentCell.Selected = False
            DGVForm1.CurrentCell = DGVForm1.Item(1, xreihe)
            DGVForm1.CurrentCell.Selected = True
        End If

    End Sub

    ''' <summary>
    ''' Same step forward as Vorwaerts, but on DGVForm2 and using column 2. The Try turns a missing
    ''' current row into a message box instead of an exception.
    ''' </summary>
    Public Sub VorwaertsTabelle()

        Dim xi As Integer = DGVForm2.Rows.Count
        Dim xreihe As Integer

        Try

            xreihe = DGVForm2.CurrentRow.Index

            DGVForm2.CurrentCell.Selected = False
            DGVForm2.CurrentCell = DGVForm2.Item(2, xreihe)
            DGVForm2.CurrentCell.Selected = True
            xreihe += 1


            If xreihe > xi - 1 Then
            Else
                DGVForm2.CurrentCell.Selected = False
                DGVForm2.CurrentCell = DGVForm2.Item(2, xreihe)
                DGVForm2.CurrentCell.Selected = True
            End If

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Steps forward on DGVForm2 like VorwaertsTabelle, but targets column 1 and has no error
    ''' handling.
    ''' </summary>
    Public Sub Vorwaerts1()

        Dim xi As Integer = DGVForm2.Rows.Count
        Dim xreihe As Integer
        xreihe = DGVForm2.CurrentRow.Index

        DGVForm2.CurrentCell.Selected = False
        DGVForm2.CurrentCell = DGVForm2.Item(1, xreihe)
        DGVForm2.CurrentCell.Selected = True
        xreihe += 1


        If xreihe > xi - 1 Then
        Else
            DGVForm2.CurrentCell.Selected = False
            DGVForm2.CurrentCell = DGVForm2.Item(1, xreihe)
            DGVForm2.CurrentCell.Selected = True
        End If

    End Sub

    ''' <summary>
    ''' Moves DGVForm1 one row up in column 1. At index 0, xreihe becomes -1, so the current row
    ''' stays selected.
    ''' </summary>
    Public Sub Rueckwaerts()

        Dim xi As Integer = DGVForm1.Rows.Count
        Dim xreihe As Integer
        xreihe = DGVForm1.CurrentRow.Index

        DGVForm1.CurrentCell.Selected = False
        DGVForm1.CurrentCell = DGVForm1.Item(1, xreihe)
        DGVForm1.CurrentCell.Selected = True
        xreihe -= 1

        If xreihe < 0 Then
        Else
            DGVForm1.CurrentCell.Selected = False
            DGVForm1.CurrentCell = DGVForm1.Item(1, xreihe)
            DGVForm1.CurrentCell.Selected = True
        End If

    End Sub

    ''' <summary>
    ''' Moves DGVForm2 one row up in column 2, stopping at row 0. Errors are shown in a message box.
    ''' </summary>
    Public Sub RueckwaertsTabelle()

        Dim xi As Integer = DGVForm2.Rows.Count
        Dim xreihe As Integer

        Try

            xreihe = DGVForm2.CurrentRow.Index

            DGVForm2.CurrentCell.Selected = False
            DGVForm2.CurrentCell = DGVForm2.Item(2, xreihe)
            DGVForm2.CurrentCell.Selected = True
            xreihe -= 1

            If xreihe < 0 Then
            Else
                DGVForm2.CurrentCell.Selected = False
                DGVForm2.CurrentCell = DGVForm2.Item(2, xreihe)
                DGVForm2.CurrentCell.Selected = True
            End If

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Ignores the current position and always selects the first row of DGVForm2, then copies its
    ''' values into the b-fields. Example: with cells 0, 2 and 3 holding 12, 7 and "Admin", txtbid
    ''' becomes "12-7", txtbbenutzer becomes "7 / Admin" and txtbidbenutzer becomes "7". An empty
    ''' grid or a null cell is silently ignored, and the fields keep their previous text.
    ''' </summary>
    Public Sub Rueckwaerts2()

        Try
            DGVForm2.Rows(0).Cells(3).Selected = True

            txtbid.Text = DGVForm2.Rows(0).Cells(0).Value.ToString & "-" & DGVForm2.Rows(0).Cells(2).Value.ToString
            txtbbenutzer.Text = DGVForm2.Rows(0).Cells(2).Value.ToString & " / " & DGVForm2.Rows(0).Cells(3).Value.ToString
            txtbidbenutzer.Text = DGVForm2.Rows(0).Cells(2).Value.ToString

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Mode "Z" disables Save. Every other mode leaves the buttons as they are.
    ''' </summary>
    Public Sub Funktionen()

        Select Case txtModus.Text
            Case "Z"

                cmdspeichern.Enabled = False


        End Select

    End Sub

    Public Sub Labeltext()

        LineShape1.BorderColor = xLineShapFarbe

        ' Builds the status bar from shared module values. Date.Today is turned into text with the
        ' current culture's date format.
        ToolStripStatusLabel1.Text = "Angemeldet : " & xbenutzer & "     |"
        ToolStripStatusLabel2.Text = Module1.xToolStripStatusLabel2Text & xversion & "    |     " & Date.Today
        ToolStripStatusLabel3.Text = xToolStripStatusLabel3Text

    End Sub

    ''' <summary>
    ''' Clears the record entry fields and both detail grids. On TabPage2 only TextBoxes and
    ''' ComboBoxes are cleared. In the two split panels, RichTextBoxes are cleared as well. They
    ''' need their own check because a RichTextBox is not a TextBox.
    ''' </summary>
    Public Sub Maskeleeren()

        lblInfo.Text = ""

        For Each maskenfeld As Control In Me.TabPage2.Controls

            If TypeOf (maskenfeld) Is TextBox Then maskenfeld.Text = ""
            If TypeOf (maskenfeld) Is ComboBox Then maskenfeld.Text = ""

        Next

        For Each maskenfeld As Control In Me.SplitContainer4.Panel1.Controls

            If TypeOf (maskenfeld) Is TextBox Then maskenfeld.Text = ""
            If TypeOf (maskenfeld) Is RichTextBox Then maskenfeld.Text = ""
            If TypeOf (maskenfeld) Is ComboBox Then maskenfeld.Text = ""

        Next

        For Each maskenfeld As Control In Me.SplitContainer5.Panel1.Controls

            If TypeOf (maskenfeld) Is TextBox Then maskenfeld.Text = ""
            If TypeOf (maskenfeld) Is RichTextBox Then maskenfeld.Text = ""
            If TypeOf (maskenfeld) Is ComboBox Then maskenfeld.Text = ""

        Next

        ' Empties the rows of both detail grids so that no rows from the previous record remain.
        DGVForm2.Rows.Clear()
        DGVForm3.Rows.Clear()

    End Sub

    ''' <summary>
    ''' Sets headers and widths for the three columns loaded by Datenbanksehen (id, such, spalte1).
    ''' If the grid has fewer columns, for example after a failed load, the error is swallowed.
    ''' </summary>
    Public Sub DGVFormat()

        Try

            DGVForm1.Columns(0).HeaderText = "ID"
            DGVForm1.Columns(1).HeaderText = "Suchwort"
            DGVForm1.Columns(2).HeaderText = "Bezeichnung"

            DGVForm1.Columns(0).Width = 50
            DGVForm1.Columns(1).Width = 150
            DGVForm1.Columns(2).Width = 650

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Formats DGVForm2. Columns 0, 1, 7 and 8 are hidden, so the user sees the user id, the name
    ''' and the A/B/L flags. The header and width set for column 8 only matter if it is made visible
    ''' again.
    ''' </summary>
    Public Sub DGVFormat2()

        Try

            DGVForm2.Columns(0).HeaderText = "ID-Kopf"
            DGVForm2.Columns(1).HeaderText = "ID-DB"
            DGVForm2.Columns(2).HeaderText = "ID-Benutzer"
            DGVForm2.Columns(3).HeaderText = "Benutzer"
            DGVForm2.Columns(4).HeaderText = "A"
            DGVForm2.Columns(5).HeaderText = "B"
            DGVForm2.Columns(6).HeaderText = "L"
            DGVForm2.Columns(8).HeaderText = "gesperrte Menüs"


            DGVForm2.Columns(2).Width = 100
            DGVForm2.Columns(3).Width = 450
            DGVForm2.Columns(4).Width = 30
            DGVForm2.Columns(5).Width = 30
            DGVForm2.Columns(6).Width = 30
            DGVForm2.Columns(8).Width = 700

            DGVForm2.Columns(0).Visible = False
            DGVForm2.Columns(1).Visible = False
            DGVForm2.Columns(7).Visible = False
            DGVForm2.Columns(8).Visible = False


            Dim zeilenzahl As Integer
            ' The tooltip loop runs from 0 to Count-1, so an empty grid executes it zero times.
            zeilenzahl = DGVForm2.Rows.Count - 1

            For xi As Integer = 0 To zeilenzahl
                DGVForm2.Rows(xi).Cells("tblanzeigen").ToolTipText = "A(nzeigen)" & vbNewLine & "Dokumentenarchiv-Objekte"
                DGVForm2.Rows(xi).Cells("tblbearbeiten").ToolTipText = "B(earbeiten)" & vbNewLine & "Dokumentenarchiv-Objekte"
                DGVForm2.Rows(xi).Cells("tblloeschen").ToolTipText = "L(öschen)" & vbNewLine & "Dokumentenarchiv-Objekte"

            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Formats DGVForm3. Columns 0 to 4 and 10 are hidden, which leaves only the flag columns 5 to
    ''' 9 (M, MG, A, B, L) visible. The header and width set for columns 3 and 4 are therefore not
    ''' seen.
    ''' </summary>
    Public Sub DGVFormat3()

        Try

            DGVForm3.Columns(0).HeaderText = "ID-Kopf"
            DGVForm3.Columns(1).HeaderText = "ID-DB"
            DGVForm3.Columns(2).HeaderText = "ID-DBKOPF"
            DGVForm3.Columns(3).HeaderText = "ID"
            DGVForm3.Columns(4).HeaderText = "Benutzer"

            DGVForm3.Columns(5).HeaderText = "M"
            DGVForm3.Columns(6).HeaderText = "MG"
            DGVForm3.Columns(7).HeaderText = "A"
            DGVForm3.Columns(8).HeaderText = "B"
            DGVForm3.Columns(9).HeaderText = "L"


            DGVForm3.Columns(3).Width = 50
            DGVForm3.Columns(4).Width = 150
            DGVForm3.Columns(5).Width = 30
            DGVForm3.Columns(6).Width = 30
            DGVForm3.Columns(7).Width = 30
            DGVForm3.Columns(8).Width = 30
            DGVForm3.Columns(9).Width = 30

            DGVForm3.Columns(0).Visible = False
            DGVForm3.Columns(1).Visible = False
            DGVForm3.Columns(2).Visible = False
            DGVForm3.Columns(3).Visible = False
            DGVForm3.Columns(4).Visible = False
            DGVForm3.Columns(10).Visible = False

            Dim zeilenzahl As Integer
            zeilenzahl = DGVForm3.Rows.Count - 1

            For xi As Integer = 0 To zeilenzahl
                DGVForm3.Rows(xi).Cells("tblanzeigen3").ToolTipText = "A(nzeigen)" & vbNewLine & "Dokumentenarchiv-Objekte"
                DGVForm3.Rows(xi).Cells("tblbearbeiten3").ToolTipText = "B(earbeiten)" & vbNewLine & "Dokumentenarchiv-Objekte"
                DGVForm3.Rows(xi).Cells("tblloeschen3").ToolTipText = "L(öschen)" & vbNewLine & "Dokumentenarchiv-Objekte"
                DGVForm3.Rows(xi).Cells("tblmenue3").ToolTipText = "Menü-ID" & vbNewLine & "Dokumentenarchiv-Objekte"
                DGVForm3.Rows(xi).Cells("tblsperren3").ToolTipText = "Menü sperren" & vbNewLine & "Dokumentenarchiv-Objekte"
            Next

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Loads the records whose ablage is 'nein' into DGVForm1. A non-zero xMid narrows the result
    ''' to that one id. ds is cleared first so that a reload replaces the rows instead of appending
    ''' duplicates.
    ''' </summary>
    Public Sub Datenbanksehen()

        Try

            con.Open()

            ds.Clear()

            If xMid = 0 Then

                xCmdCommandText = "select id,such,spalte1 from tbldokrechte where ablage = 'nein'"

            Else

                xCmdCommandText = "select id,such,spalte1 from tbldokrechte where ablage = 'nein' and id = " & xMid

            End If


            cmd.CommandText = xCmdCommandText
            da.SelectCommand = cmd
            da.Fill(ds, "tbldokrechte")

            DGVForm1.DataSource = ds
            DGVForm1.DataMember = "tbldokrechte"

        Catch ex As Exception

            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, "Fehler")

        Finally

            ' Closes the connection in Finally, so it is closed whether the load succeeds or
            ' fails.
            con.Close()

        End Try

        ' Runs after the Try, so the formatting and the row count happen even after a failed load.
        DGVFormat()

        txtdatensätze1.Text = DGVForm1.Rows.Count

    End Sub

    ''' <summary>
    ''' Loads the record selected in DGVForm1 into the header fields, then loads its detail grids.
    ''' It throws if DGVForm1 has no current row.
    ''' </summary>
    Public Sub Datenlesen()

        Dim xSELECT As String

        xSELECT = DGVForm1.CurrentRow.Cells(0).Value.ToString

        txtid.Text = xSELECT

        ' In VB, comparing a string to Nothing with = is also true for "", so an empty id ends the
        ' method here.
        If txtid.Text = Nothing Then Exit Sub

        con.Open()
        cmd.CommandText = "select * from tbldokrechte where ID = " & txtid.Text
        reader = cmd.ExecuteReader

        Try
            ' A null column leaves the previous text in the field rather than clearing it. RTrim
            ' strips trailing padding from fixed-width columns, so "Archiv   " becomes "Archiv".
            While reader.Read
                If IsDBNull((reader("such"))) = False Then txtsuch.Text = RTrim(reader("such"))
                If IsDBNull((reader("spalte1"))) = False Then txtspalte1.Text = RTrim(reader("spalte1"))
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try

        ' The order matters. Rueckwaerts2 reads the rows that DatenbanksehenDGVForm2 has just
        ' filled and copies the first one into the b-fields before DGVForm3 is loaded.
        DatenbanksehenDGVForm2()
        Rueckwaerts2()
        DatenbanksehenDGVForm3()

        lblInfo.Text = txtid.Text & " - " & txtsuch.Text

    End Sub

    ''' <summary>
    ''' Deletes a record softly. It sets ablage to 'ja' and records the time and user in both the
    ''' deletion fields and the filing fields. Because Datenbanksehen only lists ablage = 'nein',
    ''' the record drops out of DGVForm1.
    ''' </summary>
    Public Sub Löschen()

        If txtid.Text = "" Then

            MsgBox("Wählen Sie einen Datensatz aus.", MsgBoxStyle.Critical, "Achtung")
            Exit Sub
        End If

        ' Answering No leaves the record untouched.
        If MsgBox("Wollen Sie den Datensatz " & txtid.Text & " - " & txtsuch.Text & " wirklich löschen?",
        MsgBoxStyle.Question + vbYesNo) = vbNo Then
            Exit Sub
        End If

        Try
            con.Open()

            ' Single quotes in the user name are doubled so that the name stays inside its SQL
            ' string literal. Date.Now is inserted as text in the current culture's format.
            cmd.CommandText = "update tbldokrechte set ablage = 'ja', loesch = '" & Date.Now & "', loeschname = '" & Replace(xbenutzer, "'", "''") & "', ablagedatum = '" & Date.Now & "', ablagename = '" & Replace(xbenutzer, "'", "''") & "'  where ID = " & txtid.Text
            Dim xntar As Integer = cmd.ExecuteNonQuery()

            ' The confirmation only appears when a row was actually updated. An id with no
            ' matching row produces no message.
            If xntar > 0 Then MsgBox("Der Datensatz wurde gelöscht.", MsgBoxStyle.Information, "Information")

        Catch ex As Exception

            MsgBox(ex.Message)

        Finally

            con.Close()

        End Try

        ' The title shows the delete state while Logfile runs. Then the fields are cleared, the
        ' list is reloaded and the title switches back to display mode.
        Text = xMaskenName & xlöschen
        Logfile()
        Maskeleeren()
        Datenbanksehen()
        Text = xMaskenName & xanzeigen

    End Sub

    ''' <summary>
    ''' Inserts a new record with gesperrt and ablage set to 'nein'. erfass and aender both get the
    ''' current time, and erfassname gets the current user. The value list follows the column order:
    ''' such, spalte1, gesperrt, id, ablage, erfass, erfassname, aender.
    ''' </summary>
    Public Sub Einfügen()

        Cursor.Current = Cursors.WaitCursor

        Try

            con.Open()

            xCmdCommandText = "insert into tbldokrechte "
            xCmdCommandText += "(such,spalte1,gesperrt,"
            xCmdCommandText += "id,"
            xCmdCommandText += "ablage,erfass,erfassname,aender )"
            xCmdCommandText += " values ('" & Replace(txtsuch.Text, "'", "''") & "', '"
            xCmdCommandText += Replace(txtspalte1.Text, "'", "''") & "', '"
            xCmdCommandText += "nein', '"
            ' letzteIDermitteln must run before the next line, which appends xnewid as the new id.
            ' The same id is then written into txtid so that the form keeps pointing at the new
            ' record.
            letzteIDermitteln()
            xCmdCommandText += xnewid & "', '"
            txtid.Text = xnewid
            xCmdCommandText += "nein', '" & Date.Now & "', '" & Replace(xbenutzer, "'", "''") & "', '" & Date.Now & "')"

            cmd.CommandText = xCmdCommandText

            Dim xntar As Integer = cmd.ExecuteNonQuery()

        Catch ex As Exception

            MsgBox(ex.Message)

        Finally

            con.Close()

        End Try

        ' Shows the new id and search word. The reload that follows still respects the current
        ' xMid filter.
        lblInfo.Text = RTrim(txtid.Text) & " - " & RTrim(txtsuch.Text)

        Datenbanksehen()

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Writes the edited search word and description back to the record in txtid and stamps aender
    ''' and aendername. The DGVForm1 list is not reloaded here.
    ''' </summary>
    Public Sub Bearbeiten()

        Cursor.Current = Cursors.WaitCursor

        Try

            con.Open()

            xCmdCommandText = "update tbldokrechte set such = '" & Replace(txtsuch.Text, "'", "''") & "', "
            xCmdCommandText += "spalte1 = '" & Replace(txtspalte1.Text, "'", "''") & "', "
            xCmdCommandText += "aender = '" & Date.Now & "', "
            xCmdCommandText += "aendername = '" & Replace(xbenutzer, "'", "''") & "' "
            xCmdCommandText += "where id = " & txtid.Text

            cmd.CommandText = xCmdCommandText
            Dim xntar As Integer = cmd.ExecuteNonQuery()

            ' The success message appears only when the id matched a row. Errors are shown in
            ' Catch, and the cursor is reset afterwards in both cases.
            If xntar > 0 Then
                MsgBox("Der Datensatz " & txtid.Text & " wurde geändert", MsgBoxStyle.Information, xProduktName)

            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try

        Cursor.Current = Cursors.Default

    End Sub

End Class
