' Shows a search list of users, rights groups or DMS objects in the grid DGVFormA1, and lets the
' user pick or soft-delete a row. The mode comes from the global MaskName, which is copied into
' maskenname on load; each query, column mapping and delete statement branches on that text.
' Datenbanksehen reads the filter from the global gid and, in DMSSUCHE mode, the group from
' xdmsgruppe, and it clears both after use, so each caller sets them again first. Picking a row
' fills ID and such, and closing the form hands them back through gid and gidsuch.
Imports FirebirdSql.Data.FirebirdClient
Imports MyFreeArchivdll
Public Class frmauswahlbenutzer
    ''' <summary>
    ''' Holds the SQL built by Datenbanksehen for the current mode before it is assigned to the
    ''' shared cmd.
    ''' </summary>
    Dim xCmdCommandText As String
    ''' <summary>
    ''' Fixed form size in pixels; the Resize handler restores it, and Label1 is stretched to
    ''' lngWidth.
    ''' </summary>
    Dim lngHeight As Long = 700
    Dim lngWidth As Long = 1100

    ''' <summary>
    ''' Sizes the three grid columns, then fits every column to its content. Load, Datenbanksehen
    ''' and the Sorted handler call it again after each change to the grid.
    ''' </summary>
    Public Sub DGVFormat()
        Try

            DGVFormA1.Columns(0).Width = 60
            DGVFormA1.Columns(1).Width = 200
            DGVFormA1.Columns(2).Width = 650
            ' Only Benutzer mode hides column 1 (such12), so users see id and name; the other
            ' modes keep all three columns visible.
            Select Case maskenname.Text

                Case "Benutzer"
                    DGVFormA1.Columns(1).Visible = False

                Case "BGruppe"

                Case Else

            End Select

            ' Errors are swallowed, so a grid with fewer than three columns just keeps its
            ' previous layout.
            DGVFormA1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        Catch ex As Exception

        End Try
        lblInfo.Font = xTextFontInfo
    End Sub

    ''' <summary>
    ''' Adds a named parameter to the shared cmd. A Nothing value becomes "", so every parameter
    ''' carries a value. Parameters pile up on cmd until they are cleared, which is why each query
    ''' clears them before and after it runs.
    ''' </summary>
    Private Sub ParameterSetzen(ByVal name As String, ByVal wert As Object)
        If wert Is Nothing Then wert = ""
        Dim p = cmd.CreateParameter()
        p.ParameterName = name
        p.Value = wert
        cmd.Parameters.Add(p)
    End Sub

    ''' <summary>
    ''' Runs the query for the current mode with gid as filter and refills the grid row by row. It
    ''' also shows the row count and applies DGVFormat.
    ''' </summary>
    Public Sub Datenbanksehen()

        ' gid compares equal to Nothing when it is unset or empty, so no query runs; the handlers
        ' below pass "%" to list everything instead.
        If gid = Nothing Then Exit Sub

        Cursor.Current = Cursors.WaitCursor
        Dim dgtbl As DataGridView
        ' The reader fills DGVFormA1 directly; the shared dataset is emptied but not used here.
        dsauswahlgenerell.Clear()
        Try
            con.Open()
            cmd.Parameters.Clear()

            Select Case maskenname.Text

                Case "Benutzer"

                    ' A numeric filter matches the id exactly. Any other text is compared with
                    ' LIKE, so "%" lists every user, while "mei" without a wildcard only matches a
                    ' name whose upper-case form is exactly "MEI".
                    If IsNumeric(gid) = True Then
                        txtsabasid.Text = gid
                        xCmdCommandText = "select id,such12,benutzer from tblpasswortstammsatz "
                        xCmdCommandText &= "where id = @gid"
                        ParameterSetzen("@gid", gid)
                    Else
                        txtsabassuchwort.Text = gid
                        xCmdCommandText = "select id,such12,benutzer from tblpasswortstammsatz "
                        xCmdCommandText &= "where UPPER(benutzer) like @gid"
                        ParameterSetzen("@gid", gid.ToUpper)
                    End If

                Case "BGruppe"
                    txtsabassuchwort.Text = gid
                    xCmdCommandText = "select id,such,spalte1 from tbldokrechte where ablage = 'nein' "
                    xCmdCommandText &= "and UPPER(such) like @gid"
                    ' Both sides are upper-cased, so the match ignores case.
                    ParameterSetzen("@gid", gid.ToUpper)
                    xCmdCommandText &= " ORDER BY such"
                    ' gid is cleared after BGruppe and DMSSUCHE queries; in Benutzer mode it stays
                    ' set for the next call.
                    gid = Nothing
                Case "DMSSUCHE"
                    If IsNumeric(gid) = True Then
                        ' In DMSSUCHE mode the numeric filter matches spalte1, the object number,
                        ' not the row id, and both branches also filter by the group in @gruppe.
                        xCmdCommandText = "select id,spalte1,spalte2,spalte3,spalte4 from tbldokumentedaten where spalte1 = @gid and spalte2 = @gruppe and ablage = 'nein'"
                        ParameterSetzen("@gid", gid)
                    Else
                        xCmdCommandText = "select id,spalte1,spalte2,spalte3,spalte4 from tbldokumentedaten where UPPER(spalte4) like @gid and spalte2 = @gruppe and ablage = 'nein'"
                        ParameterSetzen("@gid", gid.ToUpper)
                    End If
                    ' xdmsgruppe is reset right after, so the handlers copy gruppe.Text into it
                    ' before every call.
                    ParameterSetzen("@gruppe", xdmsgruppe)
                    xCmdCommandText &= " ORDER BY spalte3 "
                    gid = Nothing
                    xdmsgruppe = Nothing

            End Select

            cmd.CommandText = xCmdCommandText
            reader = cmd.ExecuteReader()
            ' Rows are cleared after the reader opens, so a query that fails leaves the previous
            ' grid contents in place.
            DGVFormA1.Rows.Clear()
            Dim n As Integer
            Do While reader.Read

                dgtbl = DGVFormA1
                n = dgtbl.Rows.Add

                ' Cell 0 gets the row id. DMSSUCHE overwrites it with spalte1, so ID, which
                ' CellClick fills from cell 0, holds the object number that Löschen matches
                ' against spalte1.
                If Not IsDBNull(reader("id")) Then
                    dgtbl.Rows(n).Cells(0).Value = RTrim(reader("id"))
                End If

                Select Case maskenname.Text

                    Case "Benutzer"

                        If Not IsDBNull(reader("such12")) Then
                            dgtbl.Rows(n).Cells(1).Value = RTrim(reader("such12"))
                        End If

                        If Not IsDBNull(reader("benutzer")) Then
                            dgtbl.Rows(n).Cells(2).Value = RTrim(reader("benutzer"))
                        End If

                    Case "BGruppe"

                        If Not IsDBNull(reader("such")) Then
                            dgtbl.Rows(n).Cells(1).Value = RTrim(reader("such"))
                        End If

                        If Not IsDBNull(reader("spalte1")) Then
                            dgtbl.Rows(n).Cells(2).Value = RTrim(reader("spalte1"))
                        End If

                    Case "DMSSUCHE"

                        If Not IsDBNull(reader("spalte1")) Then
                            dgtbl.Rows(n).Cells(0).Value = RTrim(reader("spalte1"))
                        End If

                        If Not IsDBNull(reader("spalte3")) Then
                            dgtbl.Rows(n).Cells(1).Value = RTrim(reader("spalte3"))
                        End If

                        If Not IsDBNull(reader("spalte4")) Then
                            dgtbl.Rows(n).Cells(2).Value = RTrim(reader("spalte4"))
                        End If

                End Select

            Loop
            reader.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, "Fehler")
        Finally
            ' Runs on success and failure alike, so the shared cmd, reader and connection are
            ' reset before the next query.
            cmd.Parameters.Clear()
            If reader IsNot Nothing Then reader.Close()
            con.Close()
        End Try

        DGVFormat()
        ' The count is taken after the grid is filled and formatted, and it shows on success and
        ' on error alike.
        txtdatensätze.Text = DGVFormA1.Rows.Count
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Marks a record as removed instead of deleting it. It sets ablage to 'ja' and records who
    ''' did it and when. The lists only read rows with ablage = 'nein', so the row drops out of
    ''' them. In DMSSUCHE mode the update targets tbldokumentedaten, matched by spalte1 = ID.Text
    ''' and spalte2 = gruppe.Text; in BGruppe mode the tbldokrechte row with id ID.Text.
    ''' </summary>
    Public Sub Löschen()
        ' ID is empty until a grid row has been clicked, since Load blanks it.
        If ID.Text = "" Then
            MsgBox("Wählen Sie einen Datensatz aus.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, xProduktName)
            Exit Sub
        End If

        ' lblInfo holds the id and both text columns of the clicked row, so the question names the
        ' record.
        Dim result As Integer = MsgBox("Wollen Sie den Datensatz " & lblInfo.Text & " wirklich löschen?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
        If (result = MsgBoxResult.No) Then
            Return
        Else
            Try
                con.Open()

                cmd.Parameters.Clear()
                ' The row is marked in the table of the list mode: a B-group by its id, an object
                ' by object id and group field. A user row has no deletion mark.
                Select Case maskenname.Text
                    Case "BGruppe"
                        cmd.CommandText = "update tbldokrechte set ablage = 'ja', loesch = @loesch, loeschname = @loeschname, ablagedatum = @ablagedatum, ablagename = @ablagename " & " where id = @spalte1"
                    Case "DMSSUCHE"
                        cmd.CommandText = "update tbldokumentedaten set ablage = 'ja', loesch = @loesch, loeschname = @loeschname, ablagedatum = @ablagedatum, ablagename = @ablagename " & " where spalte1 = @spalte1 and spalte2 = @spalte2"
                    Case Else
                        ' Exit Sub still passes through Finally, which clears the parameters and
                        ' closes the connection.
                        Exit Sub
                End Select
                ' Both timestamps are Date.Now as text in the current culture's format, and both
                ' names are the logged-in user.
                ParameterSetzen("@loesch", CStr(Date.Now))
                ParameterSetzen("@loeschname", xbenutzer)
                ParameterSetzen("@ablagedatum", CStr(Date.Now))
                ParameterSetzen("@ablagename", xbenutzer)
                ParameterSetzen("@spalte1", ID.Text)
                ParameterSetzen("@spalte2", gruppe.Text)
                ' The success message only appears when at least one row was updated; zero matches
                ' are silent.
                Dim i As Integer = cmd.ExecuteNonQuery()
                If i > 0 Then
                    MsgBox("Der Datensatz wurde gelöscht.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Information")
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                cmd.Parameters.Clear()
                con.Close()
            End Try

            ' Requery so the marked row leaves the list before the form closes.
            Datenbanksehen()

        End If

    End Sub

#Region "Benutzerberechtigung"
    ''' <summary>
    ''' Reads the rights value rechte5 for the logged-in user xpwid into txtmrechte. Load uses it to
    ''' show or hide the delete button.
    ''' </summary>
    Public Sub Berechtigung()
        Try
            con.Open()
            cmd.Parameters.Clear()
            ' The user row is joined to its rights row through tblrechtev; if several rows come
            ' back, the last one read wins.
            cmd.CommandText = "select * from tblpasswortstammsatz, tblrechte where tblpasswortstammsatz.ID = @pwid and tblpasswortstammsatz.tblrechtev = tblrechte.id"
            ParameterSetzen("@pwid", xpwid)
            reader = cmd.ExecuteReader()
            Do While reader.Read


                If Not IsDBNull(reader("rechte5")) Then
                    txtmrechte.Text = RTrim(reader("rechte5"))
                End If

            Loop
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try

        ' No rights row, or an empty rechte5, leaves the box empty and sets the global xFehler to
        ' "J".
        If txtmrechte.Text = "" Then
            MsgBox("Sie haben keine Benutzerrechte", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Information")
            xFehler = "J"
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Passes the selected row back to the caller: gid gets the id (the object number in DMSSUCHE)
    ''' and gidsuch gets the text of column 2.
    ''' </summary>
    Private Sub frmauswahlbenutzer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        gid = ID.Text
        gidsuch = such.Text
        MaskModus = Nothing
        MaskName = Nothing

    End Sub

    Private Sub frmauswahlbenutzer_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Called before Berechtigung, the first query in this form on con and cmd.
        Call ProviderStandardFB() 'Datenbank
        Call Berechtigung() 'Berechtigung feststellen

        cmdzeigen.Visible = False

        ' Only the exact value "N" hides deleting; any other value, empty included, shows the
        ' button.
        If txtmrechte.Text = "N" Then
            cmdloeschen.Visible = False
        Else
            cmdloeschen.Visible = True
        End If

        'Beim Öffnen bekommt das Textfeld xfeldname den Wert von feldname
        maskenname.Text = MaskName
        maskenmodus.Text = MaskModus
        maskenfeld.Text = MaskFeld
        gruppe.Text = xdmsgruppe

        ' The globals are cleared once copied, so a later opening of a selection form does not
        ' inherit this mode.
        MaskName = Nothing
        MaskFeld = Nothing
        MaskModus = Nothing
        txtdatensätze.Text = "0"

        Select Case maskenname.Text
            Case "Benutzer"
                Me.Text = "Benutzer - Auswahl"
            Case "BGruppe"
                Me.Text = "Berechtigung - Auswahl"
            Case "DMSSUCHE"
                Me.Text = "DMS Objekte - Auswahl"
        End Select

        ID.Text = Nothing

        ' Mode "Z" shows the detail panel read-only in the default color; any other mode makes its
        ' text boxes editable in the edit color.
        If maskenmodus.Text = "Z" Then
            For Each ctl As Control In Me.SplitContainer1.Panel2.Controls
                If TypeOf ctl Is TextBox Then
                    ctl.BackColor = xFelderFarbeDefaultColor
                End If
                If TypeOf ctl Is RichTextBox Then
                    ctl.BackColor = xFelderFarbeDefaultColor
                End If
            Next

            For Each txt As TextBox In SplitContainer1.Panel2.Controls.OfType(Of TextBox)()
                txt.ReadOnly = True
                txt.Font = xTextFont
                txt.ForeColor = xTextForeColor
            Next
        Else
            For Each ctl As Control In Me.SplitContainer1.Panel2.Controls
                If TypeOf ctl Is TextBox Then
                    ctl.BackColor = xFelderFarbeBearbeiten
                End If
                If TypeOf ctl Is RichTextBox Then
                    ctl.BackColor = xFelderFarbeBearbeiten
                End If
            Next

            For Each txt As TextBox In SplitContainer1.Panel2.Controls.OfType(Of TextBox)()
                txt.ReadOnly = False
                txt.Font = xTextFont
                txt.ForeColor = xTextForeColor
            Next

        End If


        For Each txt As TextBox In SplitContainer1.Panel1.Controls.OfType(Of TextBox)()
            txt.Font = xTextFont
            txt.ForeColor = xTextForeColor
        Next

        For Each lbl As Label In SplitContainer1.Panel1.Controls.OfType(Of Label)()
            lbl.Font = xTextFont
            lbl.ForeColor = xTextForeColor
        Next

        lblInfo.Font = xTextFontInfo

        DGVFormA1.EnableHeadersVisualStyles = False
        DGVFormA1.ColumnHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVFormA1.RowHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVFormA1.RowsDefaultCellStyle.BackColor = xFelderTabelleDefaultColor

        lblInfo.Text = Nothing

        ' The first load uses whatever gid the caller left, so a caller can open the list already
        ' filtered or at one record.
        Call Datenbanksehen()

        Me.BackColor = xTabPageColor

        DGVFormA1.DefaultCellStyle.Font = xTextFont
        DGVFormA1.ColumnHeadersDefaultCellStyle.Font = xTextFont

        For Each txt As TextBox In SplitContainer1.Panel1.Controls.OfType(Of TextBox)
            txt.ForeColor = xTextForeColor
        Next

        For Each lbl As Label In SplitContainer1.Panel1.Controls.OfType(Of Label)
            lbl.Font = xTextFont
            lbl.ForeColor = xTextForeColor
        Next

        ' Applied again after fonts and colors are set, so column widths fit the final font.
        Call DGVFormat()

        txtsid.Text = Nothing
        txtssuch.Text = Nothing
        Label1.Height = 12
        Label1.Width = CInt(lngWidth)
        Label1.Text = Nothing
        Label1.BackColor = xLineShapFarbe
    End Sub

    ''' <summary>
    ''' In the normal window state the form snaps back to 700 by 1100; maximized and minimized are
    ''' left alone.
    ''' </summary>
    Private Sub frmauswahlbenutzer_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        If Me.WindowState = FormWindowState.Normal Then
            Me.Height = CInt(lngHeight)
            Me.Width = CInt(lngWidth)
        End If

    End Sub

    Private Sub txtsid_LostFocus(sender As Object, e As EventArgs) Handles txtsid.LostFocus

        If txtsid.Text = Nothing Then
            xdmsgruppe = gruppe.Text
            ' "%" is not numeric, so it takes the LIKE branch and lists every row of the mode,
            ' limited by group in DMSSUCHE.
            gid = "%"
            Call Datenbanksehen()
        Else
            If IsNumeric(txtsid.Text) = True Then
                gid = txtsid.Text
                xdmsgruppe = gruppe.Text
                Call Datenbanksehen()
            Else
                ' A non-numeric id is rejected and the grid keeps its rows.
                txtsid.Text = Nothing
                ds.Clear()
                MsgBox("Nur Numerische Werte erlaubt", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, xProduktName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Requeries on every keystroke; the typed text goes straight into LIKE, so partial matches
    ''' need a "%" typed by the user.
    ''' </summary>
    Private Sub txtssuch_TextChanged(sender As Object, e As EventArgs) Handles txtssuch.TextChanged

        If txtssuch.Text = Nothing Then
            xdmsgruppe = gruppe.Text
            gid = "%"
            Call Datenbanksehen()
        Else
            gid = txtssuch.Text
            xdmsgruppe = gruppe.Text
            Call Datenbanksehen()
        End If
    End Sub

    Private Sub cmdschließen_Click(sender As Object, e As EventArgs) Handles cmdschließen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the clicked row into ID, such and lblInfo; Löschen and FormClosing read these fields.
    ''' </summary>
    Private Sub DGVForm1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVFormA1.CellClick
        If DGVFormA1.CurrentRow Is Nothing Then Exit Sub
        ID.Text = Convert.ToString(DGVFormA1.CurrentRow.Cells(0).Value)
        such.Text = Convert.ToString(DGVFormA1.CurrentRow.Cells(2).Value)
        lblInfo.Text = Nothing
        lblInfo.Text = Convert.ToString(DGVFormA1.CurrentRow.Cells(0).Value) & "  " & Convert.ToString(DGVFormA1.CurrentRow.Cells(1).Value) & "  " & Convert.ToString(DGVFormA1.CurrentRow.Cells(2).Value)

        ' Deleting row 1 in group BETRIEB is blocked by disabling the button.
        If ID.Text = "1" And gruppe.Text = "BETRIEB" Then
            cmdloeschen.Enabled = False
        Else
            cmdloeschen.Enabled = True
        End If
    End Sub

    Private Sub DGVForm1_Sorted(sender As Object, e As EventArgs) Handles DGVFormA1.Sorted
        DGVFormat()
    End Sub

    ''' <summary>
    ''' Trims display values; an empty cell has no value, so ToString throws, and the catch leaves
    ''' that cell as it is.
    ''' </summary>
    Private Sub DGVForm1_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles DGVFormA1.CellFormatting
        Try
            e.Value = e.Value.ToString.Trim()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The form closes after Löschen even when the user answered No, and FormClosing still passes
    ''' the selected ID back.
    ''' </summary>
    Private Sub cmdloeschen_Click(sender As Object, e As EventArgs) Handles cmdloeschen.Click
        Call Löschen()
        Me.Close()
    End Sub

End Class
