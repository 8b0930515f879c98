' A Windows Forms screen for browsing and maintaining rights profiles in tblrechte. Each profile
' stores several five-character J/N strings plus single J/N flags, and check boxes edit them. On
' load and before most actions, Berechtigung reads the signed-in user's own rechte1 string into
' txtmrechte, and RechteSetzen turns its positions into enabled buttons. txtModus holds the state:
' "Z" for viewing, "B" for editing, "N" for a new record or a copy. Saving goes from cmdSpeichern
' through PflichtfelderPrüfen to Bearbeiten or Einfügen, and then writes a tbllog entry. The
' shared connection con, command cmd and reader are opened and closed inside each method, so only
' one query may be active at a time.
Imports System
Imports System.Data
Imports System.Data.DataTable
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports FirebirdSql.Data.FirebirdClient
Imports Microsoft.Win32
Public Class frmRechteIcon

    Dim xBerechtigung As String
    Dim xMaskenBerechtigung As String
    ''' <summary>
    ''' Base window caption, combined with the suffixes below. Berechtigung fills all of them only
    ''' when xSprache is "D", and the caption becomes part of each log entry through Logfile.
    ''' </summary>
    Dim xMaskenName As String
    Dim xanzeigen As String
    Dim xlöschen As String
    Dim xändern As String
    Dim xneu As String
    Dim xnumb As Integer
    ''' <summary>
    ''' SQL text that Bearbeiten and Einfügen put together piece by piece before handing it to cmd.
    ''' </summary>
    Dim xCmdCommandText As String
    ''' <summary>
    ''' Filled by xcheckedbox. cmdSpeichern declares locals with the same names, which hide these
    ''' fields inside that handler.
    ''' </summary>
    Dim xchecked As String
    Dim xchecked1 As String
    Dim xchecked2 As String

    ''' <summary>
    ''' Sets xnewidlog to one more than the highest tbllog id, using its own connection conlidlog so
    ''' it can run while con is open. If the table is empty, MAX returns NULL, ToString gives "",
    ''' and the result is 0 + 1 = 1. If MAX is 41, the result is 42.
    ''' </summary>
    Public Sub letzteIDermittelnLogbuch()
        Try
            conlidlog.Open()
            cmdlidlog.CommandText = "SELECT MAX(id) FROM tbllog "
            If Len(cmdlidlog.ExecuteScalar().ToString) > 0 Then
                Dim xid As Integer = CInt(cmdlidlog.ExecuteScalar())
                xnewidlog = xid
            Else
                xnewidlog = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conlidlog.Close()
        End Try
        ' The increment runs even after a caught error, so it then builds on whatever xnewidlog
        ' held before.
        xnewidlog += 1
    End Sub

    ''' <summary>
    ''' Works the same way as the log-id lookup, but for tblrechte and xnewid. Einfügen calls it
    ''' while con is already open, which works because it uses the separate connection conlid.
    ''' </summary>
    Public Sub letzteIDermitteln()
        Try
            conlid.Open()
            cmdlid.CommandText = "SELECT MAX(id) FROM tblrechte "
            If Len(cmdlid.ExecuteScalar().ToString) = 0 Then
                xnewid = 0
            Else
                Dim xid As Integer = CInt(cmdlid.ExecuteScalar())
                xnewid = xid
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conlid.Close()
        End Try
        xnewid += 1
    End Sub

    ''' <summary>
    ''' Loads the signed-in user's rights for this screen by joining the password record for xpwid
    ''' to its rights profile through tblrechtev and taking the rechte1 column. An empty result
    ''' makes the load handler close the form through xFehler.
    ''' </summary>
    Public Sub Berechtigung()
        Try
            con.Open()
            cmd.CommandText = "select * from tblpasswortstammsatz, tblrechte where tblpasswortstammsatz.ID = @pwid and tblpasswortstammsatz.tblrechtev = tblrechte.id"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@pwid", xpwid)
            reader = cmd.ExecuteReader()
            ' txtmrechte is only overwritten when a row with a non-null rechte1 exists. Otherwise
            ' it keeps its earlier text, which is "" after Maskeleeren.
            While reader.Read()
                If Not IsDBNull(reader("rechte1")) Then txtmrechte.Text = RTrim(CStr(reader("rechte1")))
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try

        If txtmrechte.Text = "" Then
            MsgBox("Sie haben keine Benutzerrechte", MsgBoxStyle.Information, "Information")
            xFehler = "J"
        End If

        If xSprache = "D" Then
            xMaskenName = "Rechtestamm"
            xanzeigen = " - anzeigen"
            xändern = " - ändern"
            xlöschen = " - löschen"
            xneu = " - neu"
        End If
    End Sub

    ''' <summary>
    ''' Returns at once when xAnmeldungOK is "J". Otherwise it counts tblanmeldung rows for xpwid,
    ''' and with zero rows it shows a message and ends the whole application through End, not just
    ''' this form.
    ''' </summary>
    Public Sub Anmeldungok()
        If xAnmeldungOK = "J" Then
            Exit Sub
        End If

        Try
            con.Open()
            cmd.CommandText = "select count(*) from tblanmeldung where benutzerid = @pwid"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@pwid", xpwid)
            Dim xanzahl As Integer = CInt(cmd.ExecuteScalar())
            If xanzahl = 0 Then
                MsgBox("Keine aktive Anmeldung vorhanden. " & xProduktName & " mit " & xMaskenName & " wird geschlossen.", MsgBoxStyle.Information, "Information")
                End
            End If
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes one tbllog row describing the current action. The function column is the window
    ''' caption, so callers set Me.Text first, and the record column is "ID Name" from the fields
    ''' still on screen. For example, ID 7 named Gast gives "7 Gast".
    ''' </summary>
    Public Sub Logfile()
        Dim xbarbid As String = txtID.Text & " " & txtname.Text
        ' The id must be fetched before con opens, because the insert uses xnewidlog as its key.
        letzteIDermittelnLogbuch()
        Try
            con.Open()
            cmd.CommandText = "insert into tbllog(id,benutzerid, benutzer, datum, funktion, barbid, seriennummer, logdatum)values (@id, @benutzerid, @benutzer, @datum, @funktion, @barbid, @seriennummer, @logdatum)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@id", CStr(xnewidlog))
            cmd.Parameters.AddWithValue("@benutzerid", xpwid)
            cmd.Parameters.AddWithValue("@benutzer", xbenutzer)
            ' Dates are stored as strings produced by CStr, so their format follows the current
            ' culture.
            cmd.Parameters.AddWithValue("@datum", CStr(DateTime.Now))
            cmd.Parameters.AddWithValue("@funktion", Me.Text)
            cmd.Parameters.AddWithValue("@barbid", xbarbid)
            cmd.Parameters.AddWithValue("@seriennummer", xxServerLizenz)
            cmd.Parameters.AddWithValue("@logdatum", CStr(DateTime.Today))
            Dim i As Integer = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Turns the five-character rights string into button states. Every button is disabled first,
    ''' then each J position re-enables its buttons: position 1 enables show, 2 edit, 3 new and
    ''' copy, 4 delete. For example, "JJNJN" enables show, edit and delete.
    ''' </summary>
    Public Sub RechteSetzen()
        cmdzeigen.Enabled = False
        cmdändern.Enabled = False
        cmdneu.Enabled = False
        cmdlöschen.Enabled = False
        cmdspeichern.Enabled = False
        cmdkopieren.Enabled = False

        ' Like with ? matches exactly one character, so only strings of exactly five characters
        ' can match, and the fifth position is never tested.
        If txtmrechte.Text Like "J????" Then cmdzeigen.Enabled = True
        If txtmrechte.Text Like "?J???" Then cmdändern.Enabled = True
        If txtmrechte.Text Like "??J??" Then
            cmdneu.Enabled = True
            cmdkopieren.Enabled = True
        End If
        If txtmrechte.Text Like "???J?" Then cmdlöschen.Enabled = True

        ' User id "1" gets every button, including save, which the pattern checks above never
        ' enable.
        If xpwid = "1" Then
            cmdzeigen.Enabled = True
            cmdändern.Enabled = True
            cmdneu.Enabled = True
            cmdlöschen.Enabled = True
            cmdspeichern.Enabled = True
            cmdkopieren.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Fills the grid with id, Suchwort and name of the profiles whose ablage is 'nein'. Löschen
    ''' sets ablage to 'ja', so deleted profiles drop out of the list. When xMid is non-zero, the
    ''' list is limited to that single id.
    ''' </summary>
    Public Sub Datenbanksehen()
        Try
            con.Open()
            ' Clearing the DataSet first stops repeated Fill calls from adding the same rows
            ' again.
            ds.Clear()
            Dim xsql As String
            cmd.Parameters.Clear()
            If xMid = 0 Then
                xsql = "select id,such,name from tblrechte where ablage = 'nein'"
            Else
                xsql = "select id,such,name from tblrechte where ablage = 'nein' and id = @mid"
                cmd.Parameters.AddWithValue("@mid", CStr(xMid))
            End If
            cmd.CommandText = xsql
            da.SelectCommand = cmd
            da.Fill(ds, "tblrechte")
            DGVForm1.DataSource = ds
            DGVForm1.DataMember = "tblrechte"
        Catch ex As Exception
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, "Fehler")
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
        ' Runs after the Finally block so the header and width settings are applied to the freshly
        ' bound columns.
        DGVFormat()
    End Sub

    ''' <summary>
    ''' Loads the profile of the grid's current row into the detail fields. The id comes from column
    ''' 0, which is the id column of the query in Datenbanksehen.
    ''' </summary>
    Public Sub Datenlesen()
        Dim xid As String = DGVForm1.CurrentRow.Cells(0).Value.ToString
        Try
            txtID.Text = xid
            ' The Return inside Try still runs the Finally block, and it also skips lblInfo and
            ' RechteSetzenDatensatz.
            If xid = "" Then
                Exit Sub
            End If
            con.Open()
            cmd.CommandText = "select * from tblrechte where ID = @id"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@id", txtID.Text)
            reader = cmd.ExecuteReader()
            While reader.Read()
                If Not IsDBNull(reader("such")) Then txtsuch.Text = RTrim(CStr(reader("such")))
                If Not IsDBNull(reader("name")) Then txtname.Text = RTrim(CStr(reader("name")))

                ' Check boxes are only ever set to True here, never cleared. Callers therefore run
                ' Maskeleeren first, or boxes from the previous record would stay ticked.
                ' Positions map to boxes as 1→_A, 2→_B, 3→_N, 4→_L.
                If Not IsDBNull(reader("rechte")) Then
                    txtrechte.Text = RTrim(CStr(reader("rechte")))
                    If txtrechte.Text Like "J????" Then cb1_A.Checked = True
                    If txtrechte.Text Like "?J???" Then cb1_B.Checked = True
                    If txtrechte.Text Like "??J??" Then cb1_N.Checked = True
                    If txtrechte.Text Like "???J?" Then cb1_L.Checked = True
                End If

                If Not IsDBNull(reader("rechte1")) Then
                    txtrechte1.Text = RTrim(CStr(reader("rechte1")))
                    If txtrechte1.Text Like "J????" Then cb2_A.Checked = True
                    If txtrechte1.Text Like "?J???" Then cb2_B.Checked = True
                    If txtrechte1.Text Like "??J??" Then cb2_N.Checked = True
                    If txtrechte1.Text Like "???J?" Then cb2_L.Checked = True
                End If

                If Not IsDBNull(reader("rechte38")) Then
                    txtrechte38.Text = RTrim(CStr(reader("rechte38")))
                    If txtrechte38.Text Like "J????" Then cb3_A.Checked = True
                    If txtrechte38.Text Like "?J???" Then cb3_B.Checked = True
                    If txtrechte38.Text Like "??J??" Then cb3_N.Checked = True
                    If txtrechte38.Text Like "???J?" Then cb3_L.Checked = True
                End If

                ' rechte2, rechte3 and rechte5 hold a single J or N for one check box each, unlike
                ' the five-character strings.
                If Not IsDBNull(reader("rechte2")) Then
                    If RTrim(CStr(reader("rechte2"))) = "J" Then
                        txtrechte2.Checked = True
                    Else
                        txtrechte2.Checked = False
                    End If
                End If

                If Not IsDBNull(reader("rechte3")) Then
                    If RTrim(CStr(reader("rechte3"))) = "J" Then
                        txtrechte3.Checked = True
                    Else
                        txtrechte3.Checked = False
                    End If
                End If

                If Not IsDBNull(reader("rechte4")) Then
                    txtrechte4.Text = RTrim(CStr(reader("rechte4")))
                    If txtrechte4.Text Like "J????" Then cb4_A.Checked = True
                    If txtrechte4.Text Like "?J???" Then cb4_B.Checked = True
                    If txtrechte4.Text Like "??J??" Then cb4_N.Checked = True
                    If txtrechte4.Text Like "???J?" Then cb4_L.Checked = True
                End If

                If Not IsDBNull(reader("rechte5")) Then
                    If RTrim(CStr(reader("rechte5"))) = "J" Then
                        txtrechte5.Checked = True
                    Else
                        txtrechte5.Checked = False
                    End If
                End If

                If Not IsDBNull(reader("rechte6")) Then
                    txtrechte6.Text = RTrim(CStr(reader("rechte6")))
                    If txtrechte6.Text Like "J????" Then cb5_A.Checked = True
                    If txtrechte6.Text Like "?J???" Then cb5_B.Checked = True
                    If txtrechte6.Text Like "??J??" Then cb5_N.Checked = True
                    If txtrechte6.Text Like "???J?" Then cb5_L.Checked = True
                End If
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try

        lblInfo.Text = txtID.Text & " - " & txtname.Text

        ' Runs after the fields are filled because it checks the loaded txtID.
        RechteSetzenDatensatz()
    End Sub

    Public Sub RechteSetzenDatensatz()
        ' For user 1, the buttons stay as RechteSetzen set them.
        If CDbl(xpwid) = 1 Then
        Else
            ' For users other than ID 1, profiles 1 and 6 cannot be edited or deleted. They can
            ' still be shown, and copied or used as the start of a new profile where the rights allow it.
            If txtID.Text = "1" Or txtID.Text = "6" Then
                cmdändern.Enabled = False
                cmdneu.Enabled = txtmrechte.Text Like "??J??"
                cmdlöschen.Enabled = False
                cmdspeichern.Enabled = False
                cmdkopieren.Enabled = txtmrechte.Text Like "??J??"
                cmdzeigen.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empties the text-like controls that sit directly on TabPage2 and unticks its check boxes.
    ''' Controls nested inside other containers on that page are not reached.
    ''' </summary>
    Public Sub Maskeleeren()
        For Each ctrl As Control In TabPage2.Controls
            If TypeOf ctrl Is TextBox Then ctrl.Text = ""
            If TypeOf ctrl Is RichTextBox Then ctrl.Text = ""
            If TypeOf ctrl Is ComboBox Then ctrl.Text = ""
        Next

        For Each ctrl As Control In TabPage2.Controls
            If TypeOf ctrl Is CheckBox Then CType(ctrl, CheckBox).Checked = False
        Next
    End Sub

    Public Sub DatensatzPrüfen()
    End Sub

    ''' <summary>
    ''' Updates the profile whose id is in txtID. The five rights strings and the name fields are
    ''' sent as parameters, while the three single-flag columns are written straight into the SQL as
    ''' 'J' or 'N' from their check boxes. ablage is set back to 'nein', and the edit time and user
    ''' are recorded.
    ''' </summary>
    Public Sub Bearbeiten()
        Try
            con.Open()
            Dim i As Integer
            xCmdCommandText = "update tblrechte set such = @such"
            xCmdCommandText &= ", name = @name"
            xCmdCommandText &= ", rechte = @rechte"
            xCmdCommandText &= ", rechte1 = @rechte1"
            If txtrechte2.Checked = True Then
                xCmdCommandText &= ", rechte2 = 'J'"
            Else
                xCmdCommandText &= ", rechte2 = 'N'"
            End If
            If txtrechte3.Checked = True Then
                xCmdCommandText &= ", rechte3 = 'J'"
            Else
                xCmdCommandText &= ", rechte3 = 'N'"
            End If
            xCmdCommandText &= ", rechte4 = @rechte4"
            If txtrechte5.Checked = True Then
                xCmdCommandText &= ", rechte5 = 'J'"
            Else
                xCmdCommandText &= ", rechte5 = 'N'"
            End If
            xCmdCommandText &= ", rechte38 = @rechte38"
            xCmdCommandText &= ", rechte6 = @rechte6"
            xCmdCommandText &= ", ablage = 'nein'"
            xCmdCommandText &= ", aender = @aender"
            xCmdCommandText &= ", aendername = @aendername"
            xCmdCommandText &= " where ID = @id"

            cmd.CommandText = xCmdCommandText
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@such", txtsuch.Text)
            cmd.Parameters.AddWithValue("@name", txtname.Text)
            cmd.Parameters.AddWithValue("@rechte", txtrechte.Text)
            cmd.Parameters.AddWithValue("@rechte1", txtrechte1.Text)
            cmd.Parameters.AddWithValue("@rechte4", txtrechte4.Text)
            cmd.Parameters.AddWithValue("@rechte38", txtrechte38.Text)
            cmd.Parameters.AddWithValue("@rechte6", txtrechte6.Text)
            cmd.Parameters.AddWithValue("@aender", CStr(DateTime.Now))
            cmd.Parameters.AddWithValue("@aendername", xbenutzer)
            cmd.Parameters.AddWithValue("@id", txtID.Text)
            i = cmd.ExecuteNonQuery()
            ' The confirmation appears only when at least one row was changed. An unknown id
            ' changes no rows and shows nothing.
            If i > 0 Then
                MsgBox("Der Rechtestammsatz " & txtname.Text & " wurde geändert", MsgBoxStyle.Information, "Information")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a new profile. The values list must follow the column list exactly: such, name,
    ''' rechte, rechte1, rechte2, rechte3, rechte38, rechte4, rechte5, rechte6, id, ablage, erfass,
    ''' erfassname. Moving one column without the other mixes up the stored rights.
    ''' </summary>
    Public Sub Einfügen()
        Try
            con.Open()
            Dim i As Integer
            xCmdCommandText = "insert into tblrechte (such, name,rechte, rechte1,rechte2,rechte3,rechte38,rechte4,rechte5,rechte6,"
            xCmdCommandText &= "id,"
            xCmdCommandText &= "ablage,erfass,erfassname) "
            xCmdCommandText &= "values (@such, "
            xCmdCommandText &= "@name, "
            xCmdCommandText &= "@rechte, "
            xCmdCommandText &= "@rechte1, "
            If txtrechte2.Checked = True Then
                xCmdCommandText &= "'J', "
            Else
                xCmdCommandText &= "'N', "
            End If
            If txtrechte3.Checked = True Then
                xCmdCommandText &= "'J', "
            Else
                xCmdCommandText &= "'N', "
            End If
            xCmdCommandText &= "@rechte38, "
            xCmdCommandText &= "@rechte4, "
            If txtrechte5.Checked = True Then
                xCmdCommandText &= "'J', "
            Else
                xCmdCommandText &= "'N', "
            End If
            xCmdCommandText &= "@rechte6, "
            ' Sets xnewid to the highest existing id plus one just before @id is bound below.
            letzteIDermitteln()
            xCmdCommandText &= "@id, "
            xCmdCommandText &= "'nein', "
            xCmdCommandText &= "@erfass, @erfassname)"

            cmd.CommandText = xCmdCommandText
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@such", txtsuch.Text)
            cmd.Parameters.AddWithValue("@name", txtname.Text)
            cmd.Parameters.AddWithValue("@rechte", txtrechte.Text)
            cmd.Parameters.AddWithValue("@rechte1", txtrechte1.Text)
            cmd.Parameters.AddWithValue("@rechte38", txtrechte38.Text)
            cmd.Parameters.AddWithValue("@rechte4", txtrechte4.Text)
            cmd.Parameters.AddWithValue("@rechte6", txtrechte6.Text)
            cmd.Parameters.AddWithValue("@id", CStr(xnewid))
            cmd.Parameters.AddWithValue("@erfass", CStr(DateTime.Now))
            cmd.Parameters.AddWithValue("@erfassname", xbenutzer)
            i = cmd.ExecuteNonQuery()
            If i > 0 Then
                MsgBox("Der Rechtestammsatz " & txtname.Text & " wurde angelegt.", MsgBoxStyle.Information, "Information")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try

        ' Reloads the grid so the new row appears.
        Datenbanksehen()
    End Sub

    ''' <summary>
    ''' Marks the profile as deleted by setting ablage to 'ja' and recording the delete time and
    ''' user, after asking for confirmation. The row itself stays in the table.
    ''' </summary>
    Public Sub Löschen()
        If txtID.Text = "" Then
            MsgBox("Wählen Sie einen Datensatz aus.", MsgBoxStyle.Information, "Achtung")
        Else
            If MsgBox("Wollen Sie den Datensatz " & txtID.Text & " wirklich löschen?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Sub
            End If

            Try
                con.Open()
                cmd.CommandText = "update tblrechte set ablage = 'ja', loesch = @loesch, loeschname = @loeschname, ablagedatum = @ablagedatum, ablagename = @ablagename  where ID = @id"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@loesch", CStr(DateTime.Now))
                cmd.Parameters.AddWithValue("@loeschname", xbenutzer)
                cmd.Parameters.AddWithValue("@ablagedatum", CStr(DateTime.Now))
                cmd.Parameters.AddWithValue("@ablagename", xbenutzer)
                cmd.Parameters.AddWithValue("@id", txtID.Text)
                Dim i As Integer = cmd.ExecuteNonQuery()
                If i > 0 Then
                    MsgBox("Der Datensatz wurde gelöscht.", MsgBoxStyle.Information, "Information")
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                cmd.Parameters.Clear()
                con.Close()
            End Try

            ' The caption is switched to the delete suffix so Logfile records a delete. Logfile
            ' runs before Maskeleeren, so it still sees the removed record's ID and name. The
            ' caption then goes back to display mode.
            Me.Text = xMaskenName & xlöschen
            Logfile()
            Maskeleeren()
            Datenbanksehen()
            Me.Text = xMaskenName & xanzeigen
        End If
    End Sub

    ''' <summary>
    ''' Applies display-mode colours. Controls directly on SplitContainer2.Panel1 get the edit
    ''' colour, while the fields on both tab pages get the default colour. It also sets the status
    ''' bar colours.
    ''' </summary>
    Public Sub FelderFarbeDefault()
        For Each ctrl As Control In SplitContainer2.Panel1.Controls
            If TypeOf ctrl Is TextBox Then ctrl.BackColor = xFelderFarbeBearbeiten
            If TypeOf ctrl Is RichTextBox Then ctrl.BackColor = xFelderFarbeBearbeiten
            If TypeOf ctrl Is CheckBox Then ctrl.BackColor = xFelderFarbeBearbeiten
            If TypeOf ctrl Is ComboBox Then ctrl.BackColor = xFelderFarbeBearbeiten
        Next

        For Each ctrl As Control In TabPage1.Controls
            If TypeOf ctrl Is TextBox Then ctrl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctrl Is RichTextBox Then ctrl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctrl Is CheckBox Then ctrl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctrl Is ComboBox Then ctrl.BackColor = xFelderFarbeDefaultColor
        Next

        For Each ctrl As Control In TabPage2.Controls
            If TypeOf ctrl Is TextBox Then ctrl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctrl Is RichTextBox Then ctrl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctrl Is CheckBox Then ctrl.BackColor = xFelderFarbeDefaultColor
            If TypeOf ctrl Is ComboBox Then ctrl.BackColor = xFelderFarbeDefaultColor
        Next

        StatusStrip1.BackColor = xStatusStrip1BackColor
        ToolStripStatusLabel1.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel2.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel3.ForeColor = xToolStripStatusLabelForeColor
    End Sub

    ''' <summary>
    ''' Gives TabPage2's text controls the edit colour, then sets the fields the user cannot type
    ''' into back to the default colour. In mode "B", txtsuch is read-only (see FelderSchreiben), so
    ''' it gets the default colour too. In mode "N" it keeps the edit colour.
    ''' </summary>
    Public Sub FelderFarbeBearbeiten()
        For Each ctrl As Control In TabPage2.Controls
            If TypeOf ctrl Is TextBox Then ctrl.BackColor = xFelderFarbeBearbeiten
            If TypeOf ctrl Is RichTextBox Then ctrl.BackColor = xFelderFarbeBearbeiten
            If TypeOf ctrl Is ComboBox Then ctrl.BackColor = xFelderFarbeBearbeiten
        Next

        Select Case txtModus.Text
            Case "B"
                txtsuch.BackColor = xFelderFarbeDefaultColor
            Case "N"
        End Select

        txtModus.BackColor = xFelderFarbeDefaultColor
        txtID.BackColor = xFelderFarbeDefaultColor
        txtrechte.BackColor = xFelderFarbeDefaultColor
        txtrechte1.BackColor = xFelderFarbeDefaultColor
        txtrechte4.BackColor = xFelderFarbeDefaultColor
        txtrechte38.BackColor = xFelderFarbeDefaultColor
        mask1.BackColor = xFelderFarbeDefaultColor
        mask2.BackColor = xFelderFarbeDefaultColor
        mask4.BackColor = xFelderFarbeDefaultColor
        mask5.BackColor = xFelderFarbeDefaultColor
        mask39.BackColor = xFelderFarbeDefaultColor
    End Sub

    ''' <summary>
    ''' Save gate: Suchwort and name are both required. If either is missing, both fields turn
    ''' yellow and nothing is written. Otherwise the mode chooses update or insert, and the screen
    ''' is then logged, cleared, made read-only, reloaded, and the user's rights are applied again.
    ''' </summary>
    Public Sub PflichtfelderPrüfen()
        If txtsuch.Text = "" Or txtname.Text = "" Then
            MsgBox("Bitte Pflichtfelder auswählen", MsgBoxStyle.Exclamation, "Achtung")
            txtsuch.BackColor = Color.Yellow
            txtname.BackColor = Color.Yellow
        Else
            Select Case txtModus.Text
                Case "B"
                    Bearbeiten()
                Case "N"
                    Einfügen()
            End Select
            ' Logfile runs before Maskeleeren, so the entry takes the ID and name still on screen
            ' and the caption that FelderSchreiben set for "ändern" or "neu". For a new record,
            ' txtID is still empty at this point.
            Logfile()
            Maskeleeren()
            FelderLesen()
            Datenbanksehen()
            FelderFarbeDefault()
            Berechtigung()
            RechteSetzen()
        End If
    End Sub

    ''' <summary>
    ''' Input length limits for the key fields. The rights boxes allow 10 characters, but
    ''' RechteSetzen and Datenlesen only recognise strings of exactly five characters.
    ''' </summary>
    Public Sub Dimension()
        txtID.MaxLength = 6
        txtsuch.MaxLength = 16
        txtname.MaxLength = 50
        txtrechte.MaxLength = 10
        txtrechte1.MaxLength = 10
    End Sub

    ''' <summary>
    ''' Display mode: sets the caption to "anzeigen", makes TabPage2's text controls read-only,
    ''' disables its check boxes and combo boxes, and applies the shared font and colour.
    ''' </summary>
    Public Sub FelderLesen()
        Me.Text = xMaskenName & xanzeigen

        For Each txt As TextBox In TabPage2.Controls.OfType(Of TextBox)()
            txt.ReadOnly = True
            txt.Font = xTextFont
            txt.ForeColor = xTextForeColor
        Next
        For Each rtb As RichTextBox In TabPage2.Controls.OfType(Of RichTextBox)()
            rtb.Font = xTextFont
            rtb.ForeColor = xTextForeColor
            rtb.ReadOnly = True
        Next
        For Each lbl As Label In TabPage2.Controls.OfType(Of Label)()
            lbl.Font = xTextFont
        Next
        For Each chk As CheckBox In TabPage2.Controls.OfType(Of CheckBox)()
            chk.Enabled = False
        Next
        For Each cbo As ComboBox In TabPage2.Controls.OfType(Of ComboBox)()
            cbo.Enabled = False
        Next

        DGVForm1.DefaultCellStyle.Font = xTextFont
        DGVForm1.ColumnHeadersDefaultCellStyle.Font = xTextFont
        TabControl1.Font = xTextFont
    End Sub

    ''' <summary>
    ''' Edit mode. Without a loaded ID it refuses, except in mode "N". Text boxes stay read-only,
    ''' and only txtname is opened, plus txtsuch when the caller makes it editable for "N". Rights
    ''' are changed through the check boxes, and cmdSpeichern turns them into the rights text boxes.
    ''' </summary>
    Public Sub FelderSchreiben()
        If txtID.Text = "" And txtModus.Text <> "N" Then
            MsgBox("Bitte zuerst Datensatz auswählen", MsgBoxStyle.Information, "Information")
        Else
            Select Case txtModus.Text
                Case "B"
                    Me.Text = xMaskenName & xändern
                    txtsuch.ReadOnly = True
                Case "N"
                    Me.Text = xMaskenName & xneu
            End Select

            For Each txt As TextBox In TabPage2.Controls.OfType(Of TextBox)()
                txt.ReadOnly = True
                txt.Font = xTextFont
                txt.ForeColor = xTextForeColor
            Next
            For Each rtb As RichTextBox In TabPage2.Controls.OfType(Of RichTextBox)()
                rtb.Font = xTextFont
                rtb.ForeColor = xTextForeColor
                rtb.ReadOnly = False
            Next
            For Each chk As CheckBox In TabPage2.Controls.OfType(Of CheckBox)()
                chk.Enabled = True
            Next
            For Each cbo As ComboBox In TabPage2.Controls.OfType(Of ComboBox)()
                cbo.Enabled = True
            Next

            txtname.ReadOnly = False

            ' While editing, only save stays enabled, so no other action can start halfway through
            ' an edit.
            cmdändern.Enabled = False
            cmdspeichern.Enabled = True
            cmdneu.Enabled = False
            cmdlöschen.Enabled = False
            cmdkopieren.Enabled = False

            ' The first rights row can only change its A and B boxes. Because cb1_N and cb1_L are
            ' disabled, cmdSpeichern saves the values they had when the record was loaded.
            cb1_N.Enabled = False
            cb1_L.Enabled = False

            FelderFarbeBearbeiten()
        End If
    End Sub

    Public Sub Labeltext()
        lblIdentnumme.Text = "Identnummer"
        lblSuchwort.Text = "Suchwort"
        lblBezeichnung.Text = "Bezeichnung"
        lblbetriebsdaten.Text = "Betriebsdaten"
        lblpasswort.Text = "Paßwort"

        ' Colours the divider and fills the status bar with the user, version text and today's
        ' date.
        LineShape1.BorderColor = xLineShapFarbe

        ToolStripStatusLabel1.Text = "Angemeldet : " & xbenutzer & "     |"
        ToolStripStatusLabel2.Text = xToolStripStatusLabel2Text & xversion & "    |     " & CStr(DateTime.Today)
        ToolStripStatusLabel3.Text = xToolStripStatusLabel3Text
    End Sub

    ''' <summary>
    ''' In view mode "Z", save is disabled. Other modes leave the button unchanged.
    ''' </summary>
    Public Sub Funktionen()
        Select Case txtModus.Text
            Case "Z"
                cmdspeichern.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Sets headers and widths for the three grid columns in query order (id, such, name) and
    ''' colours every cell. It does nothing when there are no rows.
    ''' </summary>
    Public Sub DGVFormat()
        If DGVForm1.Rows.Count = 0 Then
            Exit Sub
        End If

        DGVForm1.Columns(0).HeaderText = "Nummer"
        DGVForm1.Columns(1).HeaderText = "Suchwort"
        DGVForm1.Columns(2).HeaderText = "Name"

        DGVForm1.Columns(0).Width = 50
        DGVForm1.Columns(1).Width = 150
        DGVForm1.Columns(2).Width = 200

        For i As Integer = 0 To DGVForm1.Rows.Count - 1
            For j As Integer = 0 To DGVForm1.ColumnCount - 1
                DGVForm1.Rows(i).Cells(j).Style.BackColor = xFelderTabelleDefaultColor
            Next
        Next
    End Sub

    ''' <summary>
    ''' Moves the grid's current cell one row down, always in column 1. First it reselects column 1
    ''' of the current row, then moves down only if another row exists. For example, with 10 rows at
    ''' index 9 the check gives 10 &gt; 9, so the selection stays on the last row. The new current
    ''' row is what Datenlesen reads afterwards.
    ''' </summary>
    Public Sub Vorwaerts()
        Dim xAnzahl As Integer = DGVForm1.Rows.Count
        Dim xZeile As Integer = DGVForm1.CurrentRow.Index

        DGVForm1.CurrentCell.Selected = False
        DGVForm1.CurrentCell = DGVForm1(1, xZeile)
        DGVForm1.CurrentCell.Selected = True

        xZeile += 1
        If Not xZeile > xAnzahl - 1 Then
            DGVForm1.CurrentCell.Selected = False
            DGVForm1.CurrentCell = DGVForm1(1, xZeile)
            DGVForm1.CurrentCell.Selected = True
        End If
    End Sub

    ''' <summary>
    ''' The same as Vorwaerts but upward. At index 0 the target is -1, so the selection stays on the
    ''' first row.
    ''' </summary>
    Public Sub Rueckwaerts()
        Dim xAnzahl As Integer = DGVForm1.Rows.Count
        Dim xZeile As Integer = DGVForm1.CurrentRow.Index

        DGVForm1.CurrentCell.Selected = False
        DGVForm1.CurrentCell = DGVForm1(1, xZeile)
        DGVForm1.CurrentCell.Selected = True

        xZeile -= 1
        If Not xZeile < 0 Then
            DGVForm1.CurrentCell.Selected = False
            DGVForm1.CurrentCell = DGVForm1(1, xZeile)
            DGVForm1.CurrentCell.Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Restores splitter positions from the registry. The value is a "|"-separated list such as
    ''' "250|300|180|", and the trailing "|" leaves an empty fourth element that is never read. The
    ''' "frmgenerell13" value then overrides splitters 1 and 3. Any missing or unreadable value
    ''' raises an error that the empty Catch absorbs, keeping the designer's distances, and a
    ''' failure in the first value also skips the second.
    ''' </summary>
    Public Sub SplitterDistanceVariabel()
        Try
            Dim xsplitter As String = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyfreeArchiv\Form", "frmrechteicon111", Nothing))
            mysplitterdistance = Split(xsplitter, "|")
            SplitContainer1.SplitterDistance = CInt(mysplitterdistance(0))
            SplitContainer2.SplitterDistance = CInt(mysplitterdistance(1))
            SplitContainer3.SplitterDistance = CInt(mysplitterdistance(2))

            xsplitter = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyfreeArchiv\Form", "frmgenerell13", Nothing))
            mysplitterdistance = Split(xsplitter, "|")
            SplitContainer1.SplitterDistance = CInt(mysplitterdistance(0))
            SplitContainer3.SplitterDistance = CInt(mysplitterdistance(2))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Saves the three splitter distances under "frmrechteicon111". The "frmgenerell13" value is
    ''' written only while the form is maximized and stores 0 for splitter 2, which the loader never
    ''' reads from that value.
    ''' </summary>
    Public Sub SplitterDistanceSave()
        Dim xsplitter As String = SplitContainer1.SplitterDistance.ToString & "|"
        xsplitter = xsplitter & SplitContainer2.SplitterDistance.ToString & "|"
        xsplitter = xsplitter & SplitContainer3.SplitterDistance.ToString & "|"

        Dim regKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\MyfreeArchiv\Form")
        regKey.SetValue("frmrechteicon111", xsplitter)

        xsplitter = SplitContainer1.SplitterDistance.ToString & "|"
        xsplitter += "0|"
        xsplitter = xsplitter & SplitContainer3.SplitterDistance.ToString & "|"

        If Me.WindowState = FormWindowState.Maximized Then
            regKey.SetValue("frmgenerell13", xsplitter)
        End If
        regKey.Close()
    End Sub

    Public Sub Maskenaufbau()
    End Sub

    ''' <summary>
    ''' Builds three rights strings from the check boxes in position order A, B, N, L, with a final
    ''' "N". The first string takes only A and B and pads with "NNN". For example, ticking cb2_A and
    ''' cb2_N gives "JNJNN". A string of all N becomes Nothing.
    ''' </summary>
    Public Sub xcheckedbox()
        xchecked = Nothing
        xchecked1 = Nothing
        xchecked2 = Nothing

        If cb1_A.Checked = True Then
            xchecked = "J"
        Else
            xchecked = "N"
        End If
        If cb1_B.Checked = True Then
            xchecked &= "J"
        Else
            xchecked &= "N"
        End If
        xchecked &= "NNN"

        If cb2_A.Checked = True Then
            xchecked1 = "J"
        Else
            xchecked1 = "N"
        End If
        If cb2_B.Checked = True Then
            xchecked1 &= "J"
        Else
            xchecked1 &= "N"
        End If
        If cb2_N.Checked = True Then
            xchecked1 &= "J"
        Else
            xchecked1 &= "N"
        End If
        If cb2_L.Checked = True Then
            xchecked1 &= "J"
        Else
            xchecked1 &= "N"
        End If
        xchecked1 &= "N"

        If cb3_A.Checked = True Then
            xchecked2 = "J"
        Else
            xchecked2 = "N"
        End If
        If cb3_B.Checked = True Then
            xchecked2 &= "J"
        Else
            xchecked2 &= "N"
        End If
        If cb3_N.Checked = True Then
            xchecked2 &= "J"
        Else
            xchecked2 &= "N"
        End If
        If cb3_L.Checked = True Then
            xchecked2 &= "J"
        Else
            xchecked2 &= "N"
        End If
        xchecked2 &= "N"

        If xchecked Like "NNNNN" Then xchecked = Nothing
        If xchecked1 Like "NNNNN" Then xchecked1 = Nothing
        If xchecked2 Like "NNNNN" Then xchecked2 = Nothing
    End Sub

 ''' <summary>
 ''' Startup order matters. The user's rights are loaded first, and with no rights the form closes
 ''' before anything else runs. Then the active login is checked, which can end the application, and
 ''' the buttons are set. The form stays hidden while the grid and fields are built, and the list is
 ''' loaded only when the user has a rights string.
 ''' </summary>
 Private Sub frmrechte_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ProviderStandardFB()

        Maskeleeren()
        Berechtigung()
 

        If xFehler = "J" Then
            ' xFehler is reset before closing so the next form opened does not close at once.
            xFehler = "N"
            Me.Visible = False
            Me.Close()
            Exit Sub
        End If
        Anmeldungok()

 
        RechteSetzen()


        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Me.Visible = False

        Me.Text = xMaskenName & xanzeigen
 
        Maskenaufbau()

        If txtmrechte.Text <> "" Then

            txtModus.Text = "Z"

            TabPage1.BackColor = Color.Transparent
            TabPage2.BackColor = Color.Transparent

            Me.Location = New Point(0, 50)

            Funktionen()

            Datenbanksehen()

            Dimension()

            FelderLesen()

            Labeltext()

            FelderFarbeDefault()
            DGVFormat()
        End If

        lblInfo.Text = ""

        Me.BackColor = xTabPageColor
        TabPage1.BackColor = xTabPageColor
        TabPage2.BackColor = xTabPageColor


        DGVForm1.EnableHeadersVisualStyles = False
        DGVForm1.ColumnHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVForm1.RowHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVForm1.RowsDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        For Each tpage As TabPage In TabControl1.Controls.OfType(Of TabPage)()
            tpage.AutoScroll = True
        Next

        Me.Visible = True

        ' Splitter distances are restored after maximizing, because they depend on the final
        ' window size.
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Cursor.Current = System.Windows.Forms.Cursors.Default

        SplitterDistanceVariabel()

    End Sub

    ''' <summary>
    ''' Saves the splitter layout first, so it is written even when closing is then cancelled.
    ''' Confirmation is asked only in edit or new mode. After a confirmed close, xMid is reset to 0
    ''' so the next opening lists all profiles, and xMaskenName is cleared.
    ''' </summary>
    Private Sub frmRechteIcon_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        SplitterDistanceSave()


        If txtModus.Text = "N" Or txtModus.Text = "B" Then
            If MessageBox.Show((xMaskenName & " Maske schließen?"), xProduktName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            End If
        End If
        If e.Cancel Then Exit Sub

        xMid = 0

        xMaskenName = ""

    End Sub

    ''' <summary>
    ''' Each click checks the user's rights and login again, then shows the clicked profile
    ''' read-only. Maskeleeren must come before Datenlesen, because Datenlesen only ticks boxes and
    ''' never unticks them. The log entry uses the "anzeigen" caption set by FelderLesen.
    ''' </summary>
    Private Sub DGVForm1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVForm1.CellClick

        If DGVForm1.Rows.Count = 0 Then
            Exit Sub
        End If

        Berechtigung()
        Anmeldungok()

        FelderLesen()
        FelderFarbeDefault()

        If txtmrechte.Text = "" Then
            Exit Sub
        End If

 
        RechteSetzen()
        Maskeleeren()
        Datenlesen()


        txtModus.Text = "Z"

        Logfile()

    End Sub

    ''' <summary>
    ''' Cell colours are set on each cell in DGVFormat, so they are applied again after the user
    ''' sorts.
    ''' </summary>
    Private Sub DGVForm1_Sorted(sender As Object, e As EventArgs) Handles DGVForm1.Sorted

        DGVFormat()

    End Sub

    Private Sub DGVForm1_DoubleClick(sender As Object, e As EventArgs) Handles DGVForm1.DoubleClick

        Me.Close()

    End Sub

    ''' <summary>
    ''' Shows grid values trimmed of padding. A null value makes ToString throw, and the empty Catch
    ''' leaves such cells unchanged.
    ''' </summary>
    Private Sub DGVForm1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVForm1.CellFormatting
        Try
            e.Value = e.Value.ToString.Trim
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Shows the selected profile in view mode, logs the view, and switches to the second tab.
    ''' </summary>
    Private Sub cmdzeigen_Click(sender As Object, e As EventArgs) Handles cmdzeigen.Click

 
        FelderLesen()
        FelderFarbeDefault()

        Maskeleeren()
        Berechtigung()
        RechteSetzen()
        Datenlesen()

        txtModus.Text = "Z"
        txtkeyjn.Text = ""

        Logfile()
        TabControl1.SelectTab(1)
    End Sub

    Private Sub cmdändern_Click(sender As Object, e As EventArgs) Handles cmdändern.Click


        txtModus.Text = "B"

        FelderSchreiben()
        TabControl1.SelectTab(1)
    End Sub

    ''' <summary>
    ''' Turns each group of check boxes into a five-character string in the order A, B, N, L, with a
    ''' fixed fifth "N". The rights text boxes that Bearbeiten and Einfügen save are filled from
    ''' these strings. += on an unassigned String treats it as empty, so ticking only cb1_A and
    ''' cb1_B gives "JJNNN".
    ''' </summary>
    Private Sub cmdSpeichern_Click(sender As Object, e As EventArgs) Handles cmdspeichern.Click

        Dim xchecked As String


        If cb1_A.Checked = True Then
            xchecked += "J"
        Else
            xchecked += "N"
        End If

        If cb1_B.Checked = True Then
            xchecked += "J"
        Else
            xchecked += "N"
        End If
        If cb1_N.Checked = True Then
            xchecked += "J"
        Else
            xchecked += "N"
        End If
        If cb1_L.Checked = True Then
            xchecked += "J"
        Else
            xchecked += "N"
        End If
        xchecked += "N"
        ' An all-N string leaves the text box empty, so the profile is stored with an empty rights
        ' string.
        If xchecked = "NNNNN" Then
            txtrechte.Text = Nothing
        Else
            txtrechte.Text = xchecked
        End If

        ' Group 2 goes to txtrechte1, group 3 to txtrechte38, group 4 to txtrechte4 and group 5 to
        ' txtrechte6. This mirrors the mapping Datenlesen uses when loading.
        Dim xchecked1 As String
        If cb2_A.Checked = True Then
            xchecked1 += "J"
        Else
            xchecked1 += "N"
        End If
        If cb2_B.Checked = True Then
            xchecked1 += "J"
        Else
            xchecked1 += "N"
        End If
        If cb2_N.Checked = True Then
            xchecked1 += "J"
        Else
            xchecked1 += "N"
        End If
        If cb2_L.Checked = True Then
            xchecked1 += "J"
        Else
            xchecked1 += "N"
        End If
        xchecked1 += "N"
        If xchecked1 = "NNNNN" Then
            txtrechte1.Text = Nothing
        Else
            txtrechte1.Text = xchecked1
        End If

        Dim xchecked2 As String
        If cb3_A.Checked = True Then
            xchecked2 += "J"
        Else
            xchecked2 += "N"
        End If
        If cb3_B.Checked = True Then
            xchecked2 += "J"
        Else
            xchecked2 += "N"
        End If
        If cb3_N.Checked = True Then
            xchecked2 += "J"
        Else
            xchecked2 += "N"
        End If
        If cb3_L.Checked = True Then
            xchecked2 += "J"
        Else
            xchecked2 += "N"
        End If
        xchecked2 += "N"
        If xchecked2 = "NNNNN" Then
            txtrechte38.Text = Nothing
        Else
            txtrechte38.Text = xchecked2
        End If

        Dim xchecked3 As String
        If cb4_A.Checked = True Then
            xchecked3 += "J"
        Else
            xchecked3 += "N"
        End If
        If cb4_B.Checked = True Then
            xchecked3 += "J"
        Else
            xchecked3 += "N"
        End If
        If cb4_N.Checked = True Then
            xchecked3 += "J"
        Else
            xchecked3 += "N"
        End If
        If cb4_L.Checked = True Then
            xchecked3 += "J"
        Else
            xchecked3 += "N"
        End If
        xchecked3 += "N"
        If xchecked3 = "NNNNN" Then
            txtrechte4.Text = Nothing
        Else
            txtrechte4.Text = xchecked3
        End If

        Dim xchecked4 As String
        If cb5_A.Checked = True Then
            xchecked4 += "J"
        Else
            xchecked4 += "N"
        End If
        If cb5_B.Checked = True Then
            xchecked4 += "J"
        Else
            xchecked4 += "N"
        End If
        If cb5_N.Checked = True Then
            xchecked4 += "J"
        Else
            xchecked4 += "N"
        End If
        If cb5_L.Checked = True Then
            xchecked4 += "J"
        Else
            xchecked4 += "N"
        End If
        xchecked4 += "N"
        If xchecked4 = "NNNNN" Then
            txtrechte6.Text = Nothing
        Else
            txtrechte6.Text = xchecked4
        End If

        PflichtfelderPrüfen()

    End Sub

    ''' <summary>
    ''' Starts an empty profile in mode "N". FelderSchreiben's missing-ID check is skipped for that
    ''' mode, and Suchwort is made editable because a new profile needs its own.
    ''' </summary>
    Private Sub cmdNeu_Click(sender As Object, e As EventArgs) Handles cmdneu.Click

        Maskeleeren()

        cmdändern.Enabled = False
        cmdspeichern.Enabled = True
        cmdneu.Enabled = False
        cmdlöschen.Enabled = False

        txtModus.Text = "N"

        FelderSchreiben()
        txtsuch.ReadOnly = False
        TabControl1.SelectTab(1)

    End Sub

    ''' <summary>
    ''' Copies the loaded profile into a new one. All fields and boxes are kept except ID and
    ''' Suchwort, and mode "N" makes save insert a new row with a fresh id.
    ''' </summary>
    Private Sub cmdkopieren_Click(sender As Object, e As EventArgs) Handles cmdkopieren.Click
        If txtID.Text = "" Then
            MsgBox("Kein Datensatz zum kopieren eingetragen.", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If

        txtID.Text = ""
        txtsuch.Text = ""

        cmdändern.Enabled = False
        cmdspeichern.Enabled = True
        cmdneu.Enabled = False
        cmdlöschen.Enabled = False

        txtModus.Text = "N"

        FelderFarbeBearbeiten()
        FelderSchreiben()

        txtsuch.ReadOnly = False

        TabControl1.SelectTab(1)
    End Sub

    Private Sub cmdlöschen_Click(sender As Object, e As EventArgs) Handles cmdlöschen.Click

        Löschen()

    End Sub

    ''' <summary>
    ''' Moves one row up, then reloads that row in view mode with fresh rights and logs it, in the
    ''' same order as a grid click.
    ''' </summary>
    Private Sub btnrueckwaerts_Click(sender As Object, e As EventArgs) Handles btnrueckwaerts.Click

        If DGVForm1.Rows.Count = 0 Then
            Exit Sub
        End If

        Rueckwaerts()

        FelderLesen()
        FelderFarbeDefault()

        Maskeleeren()
        Berechtigung()
        RechteSetzen()

        txtModus.Text = "Z"
        Datenlesen()
        Logfile()
    End Sub

    ''' <summary>
    ''' Moves one row down, then reloads and logs it the same way as the backward button.
    ''' </summary>
    Private Sub btnvorwaerts_Click(sender As Object, e As EventArgs) Handles btnvorwaerts.Click

        If DGVForm1.Rows.Count = 0 Then
            Exit Sub
        End If

        Vorwaerts()

        FelderLesen()
        FelderFarbeDefault()

        Maskeleeren()
        Berechtigung()
        RechteSetzen()

        txtModus.Text = "Z"
        Datenlesen()
        Logfile()
    End Sub

    ''' <summary>
    ''' Closing goes through the FormClosing handler, so the splitter layout is saved and edits are
    ''' confirmed there too.
    ''' </summary>
    Private Sub cmdschließen_Click(sender As Object, e As EventArgs) Handles cmdschließen.Click
        Me.Close()
    End Sub

End Class
