' Handles this form's rights, login check, logging and switching between display and edit mode,
' and counts the form's documents. Berechtigung loads the user's rights string and two flags, and
' RechteSetzen reads them to enable buttons, so Berechtigung has to run first. FelderLesen puts
' the form into read-only display and FelderSchreiben into edit mode; each ends by calling a color
' routine. Logfile and LogfilePos add a row to tbllog, and the count routines fill
' xDokumenteAnzahl or xDokumenteAnzahl2. Each method opens and closes the connection it uses,
' either con with cmd and reader or cona with cmda.
Option Explicit On
Imports FirebirdSql.Data.FirebirdClient
Imports System.Net.Mail
Imports MyFreeArchivDLL.MyFreeArchivDLL

Partial Public Class frmmivinia
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Joins the password master record for xpwid to its rights row through tblrechtev. rechte38
    ''' goes to txtmrechte, rechte2 to ydmszuordnung and rechte3 to ydmsbgruppeobjektaendern. A null
    ''' column leaves the earlier value in place, and if several rows match, the last one wins.
    ''' Errors are shown in a message box, and the connection is closed in Finally.
    ''' </summary>
    Public Sub Berechtigung()
        Try
            con.Open()
            cmd.CommandText = "select * from tblpasswortstammsatz, tblrechte where tblpasswortstammsatz.ID = " & xpwid & " and tblpasswortstammsatz.tblrechtev = tblrechte.id"
            reader = cmd.ExecuteReader
            While reader.Read
                If IsDBNull(reader("rechte38")) = False Then
                    txtmrechte.Text = RTrim(reader("rechte38"))
                End If
                If IsDBNull(reader("rechte2")) = False Then
                    ydmszuordnung = RTrim(reader("rechte2"))
                End If
                If IsDBNull(reader("rechte3")) = False Then
                    ydmsbgruppeobjektaendern = RTrim(reader("rechte3"))
                End If
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try

        ' An empty rights string counts as no rights. That happens when no row matched, the column
        ' was null or the query failed, and the field was empty before. xfehler = "J" tells the
        ' caller.
        If txtmrechte.Text = "" Then
            MsgBox("Sie haben keine Benutzerrechte", MsgBoxStyle.Information, xProduktName)
            xfehler = "J"
        End If

        ' Title and mode suffixes are set only for language "D"; for other languages they keep
        ' their earlier values. FelderLesen and FelderSchreiben add these suffixes to xMaskenName
        ' for the caption.
        If xSprache = "D" Then
            xMaskenName = "Dokumenten-Archivierung und Verwaltung ( " & txtgruppe.Text & " )"
            xanzeigen = " - anzeigen"
            xändern = " - ändern"
            xlöschen = " - löschen"
            xneu = " - neu"
        End If

    End Sub
    ''' <summary>
    ''' Returns at once when xAnmeldungOK is "J". Otherwise it counts tblanmeldung rows whose
    ''' serialnr is xpwid, "--" and the computer name; for example, id 7 on machine PC1 gives
    ''' '7--PC1'. If the count is zero, it shows a message and End stops the whole application.
    ''' </summary>
    Public Sub Anmeldungok()
        If xAnmeldungOK = "J" Then
            Exit Sub
        End If
        Dim xzähler As Integer
        Try
            con.Open()
            cmd.CommandText = "select count(*) from tblanmeldung where serialnr = '" & Replace(xpwid & "--" & mycomputer, "'", "''") & "'"
            xzähler = cmd.ExecuteScalar()
            If xzähler = 0 Then
                MsgBox("Keine aktive Anmeldung vorhanden. " & xProduktName & " mit " & xMaskenName & " wird geschlossen.", MsgBoxStyle.Information, xProduktName)
                End
            End If
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Writes one tbllog row with lblInfo.Text as barbid and the form caption as funktion.
    ''' letzteIDermittelnLogbuch runs first because it sets xnewidlog, the id used in the insert.
    ''' Date.Now is joined in as text, so its format follows the current culture. Single quotes in
    ''' text values are doubled.
    ''' </summary>
    Public Sub Logfile()
        Dim xbarbeiterid As String
        xbarbeiterid = lblInfo.Text
        letzteIDermittelnLogbuch()
        Dim xout As Integer
        Try
            con.Open()
            cmd.CommandText = "insert into tbllog(id,benutzerid, benutzer, datum, funktion, barbid)values (" & xnewidlog & ", '" & Replace(xpwid, "'", "''") & "', '" & Replace(xbenutzer, "'", "''") & "', '" & Date.Now() & "', '" & Replace(Me.Text, "'", "''") & "', '" & Replace(xbarbeiterid, "'", "''") & "')"
            xout = cmd.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Same insert as Logfile, but it runs through the cona/cmda pair and logs xPosLoesch as
    ''' funktion instead of the form caption.
    ''' </summary>
    Public Sub LogfilePos()
        Dim xbarbeiterid As String
        xbarbeiterid = lblInfo.Text
        letzteIDermittelnLogbuch()
        Dim xout As Integer
        Try
            cona.Open()
            cmda.CommandText = "insert into tbllog(id,benutzerid, benutzer, datum, funktion, barbid)values (" & xnewidlog & ", '" & Replace(xpwid, "'", "''") & "', '" & Replace(xbenutzer, "'", "''") & "', '" & Date.Now() & "', '" & Replace(xPosLoesch, "'", "''") & "', '" & Replace(xbarbeiterid, "'", "''") & "')"
            xout = cmda.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cona.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Disables every action button, then re-enables some from position flags in txtmrechte.
    ''' Position 1 "J" enables display, position 2 enables change, and position 4 sets xloeschen to
    ''' "J". Like with "?" needs exactly five characters. For example, "JJNJN" enables display and
    ''' change and allows deletion, while "JJNJ" (four characters) enables nothing. New, delete,
    ''' save and copy stay disabled here.
    ''' </summary>
    Public Sub RechteSetzen()
        cmdzeigen.Enabled = False
        cmdändern.Enabled = False
        cmdneu.Enabled = False
        cmdlöschen.Enabled = False
        cmdspeichern.Enabled = False
        cmdkopieren.Enabled = False
        btnzuordnung.Enabled = False
        btnzuordnungobjekt.Enabled = False
        xloeschen = "N"

        If txtmrechte.Text Like "J????" Then
            cmdzeigen.Enabled = True
        End If
        If txtmrechte.Text Like "?J???" Then
            cmdändern.Enabled = True
        End If
        If txtmrechte.Text Like "??J??" Then
        End If
        If txtmrechte.Text Like "???J?" Then
            xloeschen = "J"
        End If

        ' rechte2 = "J" enables both assignment buttons.
        If ydmszuordnung = "J" Then
            btnzuordnung.Enabled = True
            btnzuordnungobjekt.Enabled = True
        End If

        ' Record ID 1 of group BETRIEB is protected: deletion is off, change is off and the
        ' assignment buttons are turned off again.
        If txtID.Text = "1" And txtgruppe.Text = "BETRIEB" Then
            xloeschen = "N"
            cmdändern.Enabled = False
            If ydmszuordnung = "J" Then
                btnzuordnung.Enabled = False
                btnzuordnungobjekt.Enabled = False
            End If
        End If

        'Master-Profil Anfang
        If xpwid = 1 Then
        Else
            If xRegisterzuordnung = "N" Then

            End If
            ' For any user other than xpwid 1, xObjektzuordnung "N" removes object assignment even
            ' when the rights granted it.
            If xObjektzuordnung = "N" Then
                btnzuordnungobjekt.Enabled = False
            End If

        End If
        'Master-Profil Ende
    End Sub


    ''' <summary>
    ''' Resets the background of text, rich text, check and combo boxes to the default color. Only
    ''' direct children of the four containers are visited, so controls nested deeper keep their
    ''' color. It then applies xTextFont to both grids and the tab control and sets the status bar
    ''' colors.
    ''' </summary>
    Public Sub FelderFarbeDefault()
        For Each textbox As Control In SplitContainer2.Panel1.Controls
            If TypeOf textbox Is TextBox Then
                textbox.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf textbox Is RichTextBox Then
                textbox.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf textbox Is CheckBox Then
                textbox.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf textbox Is ComboBox Then
                textbox.BackColor = xFelderFarbeDefaultColor
            End If
        Next textbox
        For Each textbox As Control In SplitContainer8.Panel1.Controls
            If TypeOf textbox Is TextBox Then
                textbox.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf textbox Is RichTextBox Then
                textbox.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf textbox Is CheckBox Then
                textbox.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf textbox Is ComboBox Then
                textbox.BackColor = xFelderFarbeDefaultColor
            End If
        Next textbox
        For Each textbox As Control In TabPage1.Controls
            If TypeOf textbox Is TextBox Then
                textbox.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf textbox Is RichTextBox Then
                textbox.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf textbox Is CheckBox Then
                textbox.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf textbox Is ComboBox Then
                textbox.BackColor = xFelderFarbeDefaultColor
            End If
        Next textbox
        For Each textbox As Control In TabPage2.Controls
            If TypeOf textbox Is TextBox Then
                textbox.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf textbox Is RichTextBox Then
                textbox.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf textbox Is CheckBox Then
                textbox.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf textbox Is ComboBox Then
                textbox.BackColor = xFelderFarbeDefaultColor
            End If
        Next textbox

        DGVFormDokumente.DefaultCellStyle.Font = xTextFont
        DGVFormDokumente.ColumnHeadersDefaultCellStyle.Font = xTextFont
        DGVForm1.DefaultCellStyle.Font = xTextFont
        DGVForm1.ColumnHeadersDefaultCellStyle.Font = xTextFont

        TabControl1.Font = xTextFont

        StatusStrip1.BackColor = xStatusStrip1BackColor
        ToolStripStatusLabel1.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel2.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel3.ForeColor = xToolStripStatusLabelForeColor

    End Sub

    ''' <summary>
    ''' Display mode. The split-container panels only get font and text color, while the input
    ''' fields on TabPage2 become read-only or disabled and both grids are locked. The caption
    ''' becomes the mask name with the display suffix.
    ''' </summary>
    Public Sub FelderLesen()
        Me.Text = xMaskenName & xanzeigen

        For Each textbox In SplitContainer2.Panel1.Controls.OfType(Of TextBox)
            textbox.Font = xTextFont
            textbox.ForeColor = xTextForeColor

        Next textbox
        For Each textbox In SplitContainer2.Panel1.Controls.OfType(Of Label)
            textbox.Font = xTextFont
        Next textbox
        For Each textbox In SplitContainer2.Panel1.Controls.OfType(Of ComboBox)
            textbox.Font = xTextFont
        Next textbox


        For Each textbox In SplitContainer3.Panel1.Controls.OfType(Of ComboBox)
            textbox.Font = xTextFont
        Next textbox

        For Each textbox In SplitContainer8.Panel1.Controls.OfType(Of TextBox)
            textbox.Font = xTextFont
            textbox.ForeColor = xTextForeColor
        Next textbox
        For Each textbox In SplitContainer8.Panel1.Controls.OfType(Of Label)
            textbox.Font = xTextFont
        Next textbox
        For Each textbox In SplitContainer8.Panel1.Controls.OfType(Of ComboBox)
            textbox.Font = xTextFont
        Next textbox


        For Each textbox In TabPage2.Controls.OfType(Of TextBox)
            textbox.ReadOnly = True
            textbox.Font = xTextFont
            textbox.ForeColor = xTextForeColor
        Next textbox
        For Each textbox In TabPage2.Controls.OfType(Of RichTextBox)
            textbox.Font = xTextFont
            textbox.ForeColor = xTextForeColor
            textbox.ReadOnly = True
        Next textbox
        For Each textbox In TabPage2.Controls.OfType(Of Label)
            textbox.Font = xTextFont
        Next textbox
        For Each textbox In TabPage2.Controls.OfType(Of CheckBox)
            textbox.Enabled = False
        Next textbox
        For Each textbox In TabPage2.Controls.OfType(Of ComboBox)
            textbox.Enabled = False
        Next textbox

        'DGV
        DGVFormDokumente.AllowUserToAddRows = False
        DGVFormDokumente.AllowUserToDeleteRows = False
        DGVFormDokumente.ReadOnly = True

        DGVForm1.AllowUserToAddRows = False
        DGVForm1.AllowUserToDeleteRows = False
        DGVForm1.ReadOnly = True

        ' The context menu and the new-entry menu are available only in edit mode; FelderSchreiben
        ' turns them back on.
        ContextMenuStrip1.Enabled = False
        btnneumenue.Enabled = False
        Button4.Enabled = True
        Button1.Enabled = True

        ' Button1 stays enabled only for record ID 1 of group BETRIEB.
        If txtID.Text = "1" And txtgruppe.Text = "BETRIEB" Then
        Else
            Button1.Enabled = False
        End If


        ' Runs last, so the edit color set by FelderFarbeBearbeiten is overwritten with the
        ' default color.
        FelderFarbeDefault()

    End Sub

    ''' <summary>
    ''' Marks only TextBox and RichTextBox controls on TabPage2 with the edit color; check and combo
    ''' boxes keep their color. txtModus and txtID are then set back to the default color, which
    ''' undoes the loop for them if they sit on TabPage2.
    ''' </summary>
    Public Sub FelderFarbeBearbeiten()

        For Each textbox As Control In TabPage2.Controls
            If TypeOf textbox Is TextBox Then
                textbox.BackColor = xFelderFarbeBearbeiten
            End If
            If TypeOf textbox Is RichTextBox Then
                textbox.BackColor = xFelderFarbeBearbeiten
            End If
        Next textbox

        Select Case txtModus.Text
            Case "B"
            Case "N"
        End Select

        txtModus.BackColor = xFelderFarbeDefaultColor
        txtID.BackColor = xFelderFarbeDefaultColor
    End Sub

    ''' <summary>
    ''' Edit mode, the reverse of FelderLesen for TabPage2. txtModus "B" gives the change caption
    ''' and "N" the new-entry caption; any other value leaves the caption unchanged.
    ''' </summary>
    Public Sub FelderSchreiben()

        For Each textbox In TabPage2.Controls.OfType(Of TextBox)
            textbox.ReadOnly = False
        Next textbox
        For Each textbox In TabPage2.Controls.OfType(Of RichTextBox)
            textbox.ReadOnly = False
        Next textbox
        For Each textbox In TabPage2.Controls.OfType(Of CheckBox)
            textbox.Enabled = True
        Next textbox
        For Each textbox In TabPage2.Controls.OfType(Of ComboBox)
            textbox.Enabled = True
        Next textbox


        Select Case txtModus.Text
            Case "B"
                Me.Text = xMaskenName & xändern
            Case "N"
                Me.Text = xMaskenName & xneu
        End Select

        ' Keeps the record ID read-only in edit mode, overriding the loop above if txtID is on
        ' TabPage2.
        txtID.ReadOnly = True
        Select Case txtModus.Text
            Case "B"

            Case "N"

        End Select

        ' Only save stays available while editing. Button1 and Button4 stay disabled until
        ' FelderLesen enables them again.
        cmdändern.Enabled = False
        cmdspeichern.Enabled = True
        cmdneu.Enabled = False
        cmdlöschen.Enabled = False
        cmdkopieren.Enabled = False
        ContextMenuStrip1.Enabled = True
        btnneumenue.Enabled = True
        Button4.Enabled = False
        Button1.Enabled = False

        FelderFarbeBearbeiten()

    End Sub

    Public Sub FelderFarbeBearbeitenDGVFormDokumente()
        For a = 0 To DGVFormDokumente.ColumnCount - 1
        Next
    End Sub

    Public Sub FelderSchreibenDGVFormDokumente()
        For a = 0 To DGVFormDokumente.ColumnCount - 1

            Select Case DGVFormDokumente.Columns(a).Name
                Case Else

            End Select

        Next

    End Sub


    Public Sub DGVFormatDokumente()
        Select Case True

            Case False
        End Select

    End Sub

    ''' <summary>
    ''' Counts document rows with ablage 'nein' and spalte7 '1'. There is no Try block, so a
    ''' database error goes to the caller.
    ''' </summary>
    Public Sub DatenbankDokumenteCount()

        Dim gruppentypident As String

        gruppentypident = txtgruppe.Text

        con.Open()
        ' Without an object column (archive opened without an object) every document counts.
        cmd.CommandText = "select count(*) from tbldokumente where ablage = 'nein' and spalte7 = '1'"
        ' When an object column is set, the count is limited to that column equal to the record
        ' ID. For example, txtID "12" appends " and <column> = '12'", with the column name coming
        ' from SpaltenName.
        If txtdbspalte.Text <> "" Then cmd.CommandText &= " and " & SpaltenName(txtdbspalte.Text) & " = '" & Replace(txtID.Text, "'", "''") & "'"
        Dim returnWert As Integer
        returnWert = cmd.ExecuteScalar()
        ' A zero count leaves xDokumenteAnzahl at its earlier value instead of setting it to 0.
        If returnWert > 0 Then
            xDokumenteAnzahl = returnWert
        End If
        con.Close()
    End Sub
    ''' <summary>
    ''' Filters on fixed columns: spalte5 holds the group and spalte1 the record ID. For example,
    ''' group BETRIEB with ID 1 counts rows with spalte5 = 'BETRIEB' and spalte1 = '1'. As above, a
    ''' zero count leaves xDokumenteAnzahl unchanged.
    ''' </summary>
    Public Sub DatenbankDokumenteCount_AlterZugriff()

        Dim gruppentypident As String

        gruppentypident = txtgruppe.Text

        con.Open()
        cmd.CommandText = "select count(*) from tbldokumente where spalte5 = '" & Replace(gruppentypident, "'", "''") & "' and ablage = 'nein' and spalte7 = '1' and spalte1 = '" & Replace(txtID.Text, "'", "''") & "'"
        Dim returnWert As Integer
        returnWert = cmd.ExecuteScalar()
        If returnWert > 0 Then
            xDokumenteAnzahl = returnWert
        End If
        con.Close()
    End Sub

    ''' <summary>
    ''' Counts every row with ablage 'nein' and spalte7 '1', with no group or object filter. The
    ''' result goes to xDokumenteAnzahl2, which is updated only when the count is above zero.
    ''' </summary>
    Public Sub DatenbankDokumenteAllesCount()

        Dim gruppentypident As String

        gruppentypident = txtgruppe.Text

        con.Open()
        cmd.CommandText = "select count(*) from tbldokumente where ablage = 'nein' and spalte7 = '1' "
        Dim returnWert2 As Integer
        returnWert2 = cmd.ExecuteScalar()
        If returnWert2 > 0 Then
            xDokumenteAnzahl2 = returnWert2
        End If
        con.Close()
    End Sub

End Class
