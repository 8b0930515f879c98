' Runs the document-type form. On load it connects, checks rights, builds the mask and restores
' splitter positions from the current user's registry. On close it asks for confirmation while
' editing and writes those positions back. The mode code in txtModus ("Z" after reading, "N" new,
' "B" change) controls confirmation and row renumbering. Navigation buttons and grid clicks reload
' a record through the same chain of clearing, field reading, rights and data reading. DGVForm2
' holds the document type's field rows, which can be appended from the selected object, moved up
' or down by copying their cell values, or flagged through lkz1, with RowIndex renumbering tbl2pos
' after each change.
Imports System.IO.Compression 'System.IO.Compression.FileSystem referenz hinzufügen
Imports FirebirdSql.Data
Imports FirebirdSql.Data.FirebirdClient
Imports MyFreeArchivDLL
Partial Public Class frmdokumentenart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes columns 11 to 14 of every row editable with the edit color and locks every other cell
    ''' with the default color. cmdändern_Click calls it only for xpwid = 1, while the hidden
    ''' columns are shown.
    ''' </summary>
    Public Sub FelderSchreibenFTLNeueZeile()
        ' As .NET does for a writable cell of a read-only column, the column is opened (Mono keeps
        ' the designer's read-only columns locked); the loop locks the other cells again.
        For spalte As Integer = 11 To 14 : DGVForm2.Columns(spalte).ReadOnly = False : Next
        'durchläuft alle Zeilen
        For lngRow11 As Integer = 0 To DGVForm2.Rows.Count - 1
            ' Cells are chosen by column index, not name, so reordering columns in the designer
            ' changes which ones become editable.
            For lnglin10 As Integer = 0 To DGVForm2.ColumnCount - 1
                Select Case lnglin10
                    Case 11
                        DGVForm2.Rows(lngRow11).Cells(lnglin10).ReadOnly = False
                        DGVForm2.Rows(lngRow11).Cells(lnglin10).Style.BackColor = xFelderFarbeBearbeiten
                    Case 12
                        DGVForm2.Rows(lngRow11).Cells(lnglin10).ReadOnly = False
                        DGVForm2.Rows(lngRow11).Cells(lnglin10).Style.BackColor = xFelderFarbeBearbeiten
                    Case 13
                        DGVForm2.Rows(lngRow11).Cells(lnglin10).ReadOnly = False
                        DGVForm2.Rows(lngRow11).Cells(lnglin10).Style.BackColor = xFelderFarbeBearbeiten
                    Case 14
                        DGVForm2.Rows(lngRow11).Cells(lnglin10).ReadOnly = False
                        DGVForm2.Rows(lngRow11).Cells(lnglin10).Style.BackColor = xFelderFarbeBearbeiten
                    Case Else
                        DGVForm2.Rows(lngRow11).Cells(lnglin10).ReadOnly = True
                        DGVForm2.Rows(lngRow11).Cells(lnglin10).Style.BackColor = xFelderFarbeDefaultColor
                End Select

            Next
        Next
    End Sub
    ''' <summary>
    ''' Restores the splitter positions from the "|"-separated string written by
    ''' SplitterDistanceSave. For example, "250|300|180|400|" splits into five parts, and the first
    ''' four are used. The String parts reach the Integer SplitterDistance through implicit
    ''' conversion.
    ''' </summary>
    Public Sub SplitterDistanceVariabel()

        Dim xmyKey As String

        ' GetValue returns Nothing when the value does not exist yet, and this ends the method at
        ' the next line.
        xmyKey = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\Form", "frmdokumentenart111", Nothing)
        ' Nothing is stored before the first close, so the designer layout stays.
        If xmyKey Is Nothing Then Exit Sub

        mysplitterdistance = Split(xmyKey, "|")

        ' Indexes 0 to 3 exist because SplitterDistanceSave writes four values, each followed by
        ' "|".
        SplitContainer1.SplitterDistance = mysplitterdistance(0)
        SplitContainer2.SplitterDistance = mysplitterdistance(1)
        SplitContainer3.SplitterDistance = mysplitterdistance(2)
        SplitContainer4.SplitterDistance = mysplitterdistance(3)

        'lese standartwert
        xmyKey = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\Form", "frmgenerell13", Nothing)
        ' If frmgenerell13 exists, its first and third parts override SplitContainer1 and
        ' SplitContainer3 after the form-specific values. Its second part is only a "0" filler.
        If xmyKey Is Nothing Then Exit Sub
        mysplitterdistance = Split(xmyKey, "|")
        SplitContainer1.SplitterDistance = mysplitterdistance(0)
        SplitContainer3.SplitterDistance = mysplitterdistance(2)

    End Sub
    ''' <summary>
    ''' Writes the four splitter distances as "d1|d2|d3|d4|" under frmdokumentenart111 on every
    ''' call, for example "250|300|180|400|". The Closing handler calls it.
    ''' </summary>
    Public Sub SplitterDistanceSave()

        Dim xmyKey As String
        'fenster variabel

        xmyKey = SplitContainer1.SplitterDistance.ToString & "|"                            'Spitterdistanz

        xmyKey = xmyKey & SplitContainer2.SplitterDistance.ToString & "|"
        xmyKey = xmyKey & SplitContainer3.SplitterDistance.ToString & "|"                            'Spitterdistanz
        xmyKey = xmyKey & SplitContainer4.SplitterDistance.ToString & "|"

        Dim RegistryKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
        ' CreateSubKey opens the subkey for writing and creates it if absent. The returned key
        ' replaces the root reference and is closed at the end.
        RegistryKey = RegistryKey.CreateSubKey("Software\MyFreeArchiv\Form")

        'Wert aus Me.Name 
        RegistryKey.SetValue("frmdokumentenart111", xmyKey)

        '##############################
        'Wert als Standartfensterfunktion
        xmyKey = SplitContainer1.SplitterDistance.ToString & "|"
        ' The "0" filler keeps SplitContainer3 at position 2, where SplitterDistanceVariabel reads
        ' it. For example, this produces "250|0|180|".
        xmyKey = xmyKey & "0" & "|"
        xmyKey = xmyKey & SplitContainer3.SplitterDistance.ToString & "|"

        ' The shared default layout is only overwritten when the form is closed maximized.
        If Me.WindowState = FormWindowState.Maximized Then
            RegistryKey.SetValue("frmgenerell13", xmyKey) 'Standardswert
        End If
        RegistryKey.Close()
    End Sub


    ''' <summary>
    ''' Renumbers tbl2pos only in mode N or B. Rows flagged in lkz1 get "0", and the others are
    ''' counted from 1 in grid order. For example, rows normal, flagged, normal become 1, "0", 2. In
    ''' mode Z the positions are left as loaded.
    ''' </summary>
    Public Sub RowIndex()
        'Erneuert den Index bei ändern, sortieren
        Dim Task As Integer
        If txtModus.Text = "N" Or txtModus.Text = "B" Then

            For X As Integer = 0 To DGVForm2.Rows.Count - 1
                If DGVForm2.Rows(X).Cells("lkz1").Value = True Then
                    DGVForm2.Rows(X).Cells("tbl2pos").Value = "0"
                Else
                    Task += 1
                    DGVForm2.Rows(X).Cells("tbl2pos").Value = Task
                End If

            Next


        End If

    End Sub
    ''' <summary>
    ''' In mode N or B, answering No cancels the close. The splitter save and the reset of xMid and
    ''' xMaskenName below run whether or not the close was cancelled.
    ''' </summary>
    Private Sub frmdokumentenart_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If txtModus.Text = "N" Or txtModus.Text = "B" Then
            If MessageBox.Show(Me.xMaskenName & " Maske schließen?", xProduktName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                e.Cancel = True
            End If
        End If

        SplitterDistanceSave()

        xMid = 0
        xMaskenName = ""

    End Sub

    Private Sub frmdokumentenart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call ProviderStandardFB()
        Call Maskeleeren()
        Call Berechtigung()


        If xfehler = "J" Then
            xfehler = "N"
            Me.Visible = False
            Me.Close()
            Exit Sub
        End If


        Call Anmeldungok()
        Call RechteSetzen()

        'maus auf sanduhr setzen
        Cursor.Current = Cursors.WaitCursor

        Me.Visible = False


        Me.Text = Me.xMaskenName & xanzeigen


        'Aufruf aller Maskenfunktionen
        Call Maskenaufbau()

        lblInfo.Text = ""

        Me.BackColor = xTabPageColor
        Me.TabPage1.BackColor = xTabPageColor
        Me.TabPage2.BackColor = xTabPageColor

        'Gridvies Farben setzen
        'DGVFarbedefault
        Me.DGVForm1.EnableHeadersVisualStyles = False
        Me.DGVForm1.ColumnHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        Me.DGVForm1.RowHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        Me.DGVForm1.RowsDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        'DGVFarbedefault
        Me.DGVForm2.EnableHeadersVisualStyles = False
        Me.DGVForm2.ColumnHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        Me.DGVForm2.RowHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        Me.DGVForm2.RowsDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        ' Enables scrolling on each tab page so fields outside the visible area stay reachable.
        For Each enTP As TabPage In TabControl1.Controls.OfType(Of TabPage)()
            enTP.AutoScroll = True
        Next
        ' With sorting off, the grid order changes only through the move buttons and row
        ' insertion, and RowIndex turns that order into tbl2pos.
        For Each enColl As DataGridViewColumn In DGVForm2.Columns
            enColl.SortMode = DataGridViewColumnSortMode.NotSortable
        Next


        ' A record is only loaded if rights were granted. It is the one taken from xxtreekey, and
        ' it is shown in mode Z.
        If txtmrechte.Text <> "" Then
            Me.txtModus.Text = "Z"
            xMid = xxtreekey
            Call Funktionen()
            Call Datenbanksehen()
            Call Dimension()
            Call FelderLesen()
            Call Labeltext()
            Call FelderFarbeDefault()
            Call DGVFormat()
        End If

        Me.WindowState = FormWindowState.Maximized

        TabControl1.SelectTab(0)

        Label5.Height = 12
        Label5.Width = lngWidth
        Label5.Width = 2000
        Label5.Text = Nothing
        Label5.BackColor = xLineShapFarbe

        Me.ComboBox3.Text = Nothing
        Me.ComboBox4.Text = Nothing

        ComboBox3Laden()
        ComboBox4Laden()

        DGVForm2.Visible = False
        Me.Visible = True
        Me.WindowState = FormWindowState.Maximized
        'Fenster variabel 
        Call SplitterDistanceVariabel()


        'maus auf default setzen
        Cursor.Current = Cursors.Default

        ' Clearing these after xMid was copied means a tree key is used for one opening only.
        xxtreekey = Nothing
        xxtreekeyname = Nothing

    End Sub


    Private Sub cmdschließen_Click(sender As Object, e As EventArgs) Handles cmdschließen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the mask and switches to mode N. Only Save stays enabled until the record is saved or
    ''' reloaded.
    ''' </summary>
    Private Sub cmdNeu_Click(sender As Object, e As EventArgs) Handles cmdneu.Click
        Maskeleeren()

        cmdändern.Enabled = False
        cmdspeichern.Enabled = True
        cmdneu.Enabled = False
        cmdlöschen.Enabled = False

        txtModus.Text = "N"
        FelderSchreiben()
        FelderFarbeBearbeiten()

        ' The default retention text goes into both txtspalte3 and ComboBox1, so the field has a
        ' value even if no selection event fires.
        txtspalte3.Text = "Standard (50 Jahre)"

        ComboBox1.Text = "Standard (50 Jahre)"  'Gesperrt nur im Modus N, Z wird das Datum genommen

        ComboBox3.Text = Nothing
        ComboBox4.Text = Nothing


    End Sub

    ''' <summary>
    ''' Saving goes only through PflichtfelderPrüfen.
    ''' </summary>
    Private Sub cmdSpeichern_Click(sender As Object, e As EventArgs) Handles cmdspeichern.Click
        Call PflichtfelderPrüfen()
    End Sub



    ''' <summary>
    ''' Reloads the current record in mode Z with fresh rights, writes a log entry and switches to
    ''' the second tab.
    ''' </summary>
    Private Sub cmdzeigen_Click(sender As Object, e As EventArgs) Handles cmdzeigen.Click
        Maskeleeren()
        FelderLesen()
        FelderFarbeDefault()

        Berechtigung()

        RechteSetzen()

        Datenlesen()

        txtModus.Text = "Z"

        Me.Text = xMaskenName & xanzeigen
        Logfile()

        TabControl1.SelectTab(1)


    End Sub

    Private Sub cmdlöschen_Click(sender As Object, e As EventArgs) Handles cmdlöschen.Click

        Löschen()

    End Sub

    ''' <summary>
    ''' Mode B turns on editing of the mask fields. For xpwid = 1, the hidden columns 0, 1, 3, 4, 6,
    ''' 10 and 15 are shown around FelderSchreibenFTLNeueZeile and then hidden again.
    ''' </summary>
    Private Sub cmdändern_Click(sender As Object, e As EventArgs) Handles cmdändern.Click

        'Save Signale unterdrücken
        txtModus.Text = "B"
        Call FelderSchreiben()
        'nur für Designer/Administrator
        If xpwid = 1 Then
            DGVForm2.Columns(0).Visible = True
            DGVForm2.Columns(1).Visible = True
            DGVForm2.Columns(3).Visible = True
            DGVForm2.Columns(4).Visible = True
            DGVForm2.Columns(6).Visible = True
            DGVForm2.Columns(10).Visible = True
            DGVForm2.Columns(15).Visible = True
            Call FelderSchreibenFTLNeueZeile()

            DGVForm2.Columns(0).Visible = False
            DGVForm2.Columns(1).Visible = False
            DGVForm2.Columns(3).Visible = False
            DGVForm2.Columns(4).Visible = False
            DGVForm2.Columns(6).Visible = False
            DGVForm2.Columns(10).Visible = False
            DGVForm2.Columns(15).Visible = False
        End If

        TabControl1.SelectTab(1)


    End Sub



    ''' <summary>
    ''' Does nothing on an empty list. Rights are refreshed before the field definitions are read,
    ''' and the record is only loaded when txtmrechte is not empty.
    ''' </summary>
    Private Sub DGVForm1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVForm1.CellClick
        'prüfen ob Datensätze vorhanden sind
        If DGVForm1.Rows.Count = 0 Then
            Exit Sub
        End If

        Call Berechtigung()
        Call Anmeldungok()

        Call FelderLesen()

        Call FelderFarbeDefault()


        If txtmrechte.Text <> "" Then

            Call RechteSetzen()

            Maskeleeren()
            Datenlesen()
            txtModus.Text = "Z"
            Call Logfile()
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        txtspalte3.Text = ComboBox1.Text
    End Sub

    ''' <summary>
    ''' Moves to the previous record and reloads it like a grid click, but without the txtmrechte
    ''' check.
    ''' </summary>
    Private Sub btnrueckwaerts_Click(sender As Object, e As EventArgs) Handles btnrueckwaerts.Click

        'prüfen ob Datensätze vorhanden sind
        If DGVForm1.Rows.Count = 0 Then
            Exit Sub
        End If


        Call Rueckwaerts()

        Call FelderLesen()

        Call FelderFarbeDefault()

        Call Maskeleeren()
        Call Berechtigung()
        Call RechteSetzen()

        txtModus.Text = "Z"

        Call Datenlesen()
        Call Logfile()
    End Sub

    ''' <summary>
    ''' Moves to the next record and reloads it in the same order as the backward button.
    ''' </summary>
    Private Sub btnvorwaerts_Click(sender As Object, e As EventArgs) Handles btnvorwaerts.Click
        'prüfen ob Datensätze vorhanden sind
        If DGVForm1.Rows.Count = 0 Then
            Exit Sub
        End If

        Call Vorwaerts()

        Call FelderLesen()

        Call FelderFarbeDefault()

        Call Maskeleeren()
        Call Berechtigung()
        Call RechteSetzen()

        txtModus.Text = "Z"

        Call Datenlesen()
        Call Logfile()
    End Sub

    ''' <summary>
    ''' Every keystroke in the search box reloads the list through Datenbanksehen.
    ''' </summary>
    Private Sub ysuchen_TextChanged(sender As Object, e As EventArgs) Handles ysuchen.TextChanged

        Datenbanksehen()

    End Sub

    ''' <summary>
    ''' Reloading on every focus gain keeps the list in step with the database.
    ''' </summary>
    Private Sub ComboBox3_GotFocus(sender As Object, e As EventArgs) Handles ComboBox3.GotFocus
        'die ComboBox wird geladen wenn der Focus framkommt
        Call ComboBox3Laden()
    End Sub
    ''' <summary>
    ''' The empty-text guard ends this handler when the box has no text, for example after
    ''' ComboBox4's handler cleared it, before IDs is indexed.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged

        'wird nur exzetuiert wenn ein Wert in der Combobox steht
        'sonst wird schon gelöscht
        If Me.ComboBox3.Text = Nothing Then
            Exit Sub
        End If

        ' IDs must hold the object IDs in the same order as ComboBox3's items, because the
        ' selected position is the index.
        Me.txtid_1.Text = IDs(Me.ComboBox3.SelectedIndex)

        Call DatenlesenFelder()

        ' Clearing the other box leaves only one selection source shown for txtid_1.
        ComboBox4.Text = Nothing

    End Sub
    Private Sub ComboBox4_GotFocus(sender As Object, e As EventArgs) Handles ComboBox4.GotFocus
        'die ComboBox wird geladen wenn der Focus framkommt
        Call ComboBox4Laden()
    End Sub
    ''' <summary>
    ''' Mirrors ComboBox3's handler with ID1s as the parallel ID list.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox4.SelectedIndexChanged

        'wird nur exzetuiert wenn ein Wert in der Combobox steht
        'sonst wird schon gelöscht
        If Me.ComboBox4.Text = Nothing Then
            Exit Sub
        End If

        Me.txtid_1.Text = ID1s(Me.ComboBox4.SelectedIndex)

        Call DatenlesenFelder()

        ComboBox3.Text = Nothing


    End Sub

    ''' <summary>
    ''' Appends the object in txtid_1 as a new field row. Users other than xpwid = 1 are limited to
    ''' 10 rows unless txtID is "1". With 10 rows, abc is 9 and the insert is refused.
    ''' </summary>
    Private Sub btntabelleZeileEinfuegen_Click(sender As Object, e As EventArgs) Handles btntabelleZeileEinfuegen.Click
        Dim abc, abc1, abc3, abc4 As Integer
        If txtid_1.Text = Nothing Then
            MessageBox.Show("Bitte zuerst ein Objekt auswählen!", "Benutzereingabe", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        abc = DGVForm2.Rows.Count - 1


        If xpwid = 1 Then
        Else    'nicht für Administratoren
            If txtID.Text = "1" Then
            Else
                If abc >= 9 Then
                    MessageBox.Show("Es sind nur 10 Zeilen erlaubt!", "Benutzereingabe", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If

        End If
        'Wenn die ID in der Tabelle vorhanden ist
        For abc1 = 0 To abc
            If txtid_1.Text = DGVForm2.Rows(abc1).Cells("tbl2feldid").Value Then
                MessageBox.Show("Objekt schon in Tabelle!", "Benutzereingabe", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Next

        DGVForm2.Visible = True

        ' The new row goes after the last one. With 3 rows it is inserted at index 3, and tbl2pos
        ' first gets 4.
        abc4 = DGVForm2.Rows.Count ', zählt zeilen.. beginnend von 1
        xVKZeileEinfuegen = abc4  'Zur nächsten freien Zeile merken

        abc3 = CInt(xVKZeileEinfuegen) - 1
        abc = xVKZeileEinfuegen

        Me.DGVForm2.Rows.Insert(abc, 1)

        ' The current cell is set on column 2, so CurrentRow below refers to the inserted row.
        Me.DGVForm2.CurrentCell = Me.DGVForm2(2, abc)
        Me.DGVForm2.CurrentCell.Selected = True
        'Values in bestimmte Zellen schreiben

        'Kopfid
        Me.DGVForm2.CurrentRow.Cells("tbl2kopfid").Value = Me.txtID.Text
        ' RowIndex at the end overwrites this value with the consecutive position when the mode is
        ' N or B.
        Me.DGVForm2.CurrentRow.Cells("tbl2pos").Value = abc4 + 1

        Me.DGVForm2.CurrentRow.Cells("tbl2gruppe").Value = "P"

        'id
        Me.DGVForm2.CurrentRow.Cells("tbl2feldid").Value = Me.txtid_1.Text
        'name
        Me.DGVForm2.CurrentRow.Cells("tbl2feldname").Value = Me.txtspalte1_1.Text 'name
        'feldgruppe
        Me.DGVForm2.CurrentRow.Cells("tbl2feldgruppe").Value = Me.txtspalte5.Text
        'datentyp
        Me.DGVForm2.CurrentRow.Cells("tbl2datentyp").Value = Me.txtspalte2_1.Text
        '   dbfeld
        Me.DGVForm2.CurrentRow.Cells("tbl2dbfeld").Value = Me.txtspalte6.Text
        '   feldl
        Me.DGVForm2.CurrentRow.Cells("tbl2feldl").Value = Me.txtspalte7.Text
        '   spalte10
        If txtspalte10.Checked = True Then
            Me.DGVForm2.CurrentRow.Cells("tbl2spalte10").Value = True
        Else
            Me.DGVForm2.CurrentRow.Cells("tbl2spalte10").Value = False
        End If
        '   spalte11
        If txtspalte11.Checked = True Then
            Me.DGVForm2.CurrentRow.Cells("tbl2spalte11").Value = True
        Else
            Me.DGVForm2.CurrentRow.Cells("tbl2spalte11").Value = False
        End If
        '   spalte12
        If txtspalte12.Checked = True Then
            Me.DGVForm2.CurrentRow.Cells("tbl2spalte12").Value = True
        Else
            Me.DGVForm2.CurrentRow.Cells("tbl2spalte12").Value = False
        End If
        '   spalte13

        If txtspalte13.Checked = True Then
            Me.DGVForm2.CurrentRow.Cells("tbl2spalte13").Value = True
        Else
            Me.DGVForm2.CurrentRow.Cells("tbl2spalte13").Value = False
        End If

        '   spalte14
        Me.DGVForm2.CurrentRow.Cells("tbl2spalte14").Value = "N"


        ' Opens column 2 of the new row for typing, with its content selected.
        Me.DGVForm2.BeginEdit(True)

        ' Clears the selected object's value fields after they were copied into the row.
        Call MaskelerrenWertemengen()

        Call RowIndex()         'erneuert den Zeilenindex in der Tabelle

    End Sub

    ''' <summary>
    ''' Moves the current row one place up. Users other than xpwid = 1 are refused when the current
    ''' row or the row above has tbl2spalte13 set. The grid is made writable for the move and locked
    ''' again at the end.
    ''' </summary>
    Private Sub btnzeilenachoben_Click(sender As Object, e As EventArgs) Handles btnzeilenachoben.Click

        If xpwid = 1 Then
        Else    'nicht für Administratoren
            If DGVForm2.CurrentRow.Cells("tbl2spalte13").Value = True Then
                MsgBox("Zeilen können nicht verschoben werden.", MsgBoxStyle.Information, xProduktName)
                Exit Sub
            End If
        End If

        DGVForm2.AllowUserToAddRows = True
        DGVForm2.AllowUserToDeleteRows = True
        DGVForm2.ReadOnly = False

        Dim abcx2, Abcx As Integer

        abcx2 = DGVForm2.Rows.Count - 1

        ' Any exception in the move, such as index -1 when the top row is current, is discarded by
        ' the empty Catch, and renumbering still runs.
        Try

            'hilfsarray
            Dim myArray() As Object = {Nothing, "", "", "", "", "", "", "", "", "", "", "", "", "", ""}
            'Quellrow
            Dim X, Y As Integer

            Y = Me.DGVForm2.CurrentCell.RowIndex
            If Y = DGVForm2.Rows.Count - 1 Then
                Exit Sub
            End If


            'verschiebe zeile

            X = Y - 1
            If xpwid = 1 Then
            Else    'nicht für Administratoren
                If DGVForm2.Rows(X).Cells("tbl2spalte13").Value = True Then
                    DGVForm2.AllowUserToAddRows = False
                    DGVForm2.AllowUserToDeleteRows = False
                    DGVForm2.ReadOnly = True
                    MsgBox("Zeilen können nicht verschoben werden.", MsgBoxStyle.Information, xProduktName)
                    Exit Sub
                End If
            End If

            Dim i As Integer
            ' UBound is 14, so cells 0 to 14 are copied, and the grid needs at least 15 columns.
            For i = 0 To UBound(myArray)
                'Data kopieren in Array
                myArray(i) = Me.DGVForm2.Rows(Y).Cells(i).Value
            Next

            ' alte Zeile auf Zielzeile kopieren

            Me.DGVForm2.Rows.Insert(Y - 1, myArray)
            ' After inserting at Y-1, the original row has shifted to Y+1. For example, with Y = 3
            ' the copy lands at 2 and the original at 4 is removed.
            Me.DGVForm2.Rows.Remove(Me.DGVForm2.Rows(Y + 1))

            ' Zielzähler erhöhen
            Abcx = Y - 1

            'goto neue Position
            DGVForm2.CurrentCell.Selected = False
            ' The moved row is now at Y-1, and column 2 is used as the first visible cell.
            Me.DGVForm2.CurrentCell = Me.DGVForm2(2, Abcx)      'Works on col 3 as 1st and 2nd are hidden
            Me.DGVForm2.CurrentCell.Selected = True


        Catch ex As Exception
        End Try
        Call RowIndex()

        DGVForm2.AllowUserToAddRows = False
        DGVForm2.AllowUserToDeleteRows = False
        DGVForm2.ReadOnly = True

    End Sub

    ''' <summary>
    ''' Moves the current row one place down. Only the current row's tbl2spalte13 is checked here,
    ''' not the target row's.
    ''' </summary>
    Private Sub btnzeilenachunten_Click(sender As Object, e As EventArgs) Handles btnzeilenachunten.Click

        If xpwid = 1 Then
        Else    'nicht für Administratoren
            If DGVForm2.CurrentRow.Cells("tbl2spalte13").Value = True Then
                MsgBox("Zeilen können nicht verschoben werden.", MsgBoxStyle.Information, xProduktName)
                Exit Sub
            End If
        End If

        DGVForm2.AllowUserToAddRows = True
        DGVForm2.AllowUserToDeleteRows = True
        DGVForm2.ReadOnly = False
        Try
            Dim Y As Integer
            Dim Abcx, abcx2 As Integer

            'hilfsarray
            Dim myArray() As Object = {Nothing, "", "", "", "", "", "", "", "", "", "", "", "", "", ""}
            'Quellrow

            abcx2 = Me.DGVForm2.Rows.Count - 1


            Y = Me.DGVForm2.CurrentCell.RowIndex
            If Y = DGVForm2.Rows.Count - 1 Then
                Exit Sub
            End If

            Dim i As Integer
            For i = 0 To UBound(myArray)
                'Data kopieren in Array
                myArray(i) = Me.DGVForm2.Rows(Y).Cells(i).Value
            Next

            ' alte Zeile auf Zielzeile kopieren
            Me.DGVForm2.Rows.Insert(Y + 2, myArray)
            ' The copy is inserted below the next row, and removing the original then shifts it to
            ' Y+1. For example, with Y = 1 the copy goes to 3, the original at 1 is removed, and
            ' the copy ends at 2.
            Me.DGVForm2.Rows.Remove(Me.DGVForm2.Rows(Y))

            ' Zielzähler erhöhen
            Abcx = Y + 1

            'goto neue Position
            DGVForm2.CurrentCell.Selected = False
            Me.DGVForm2.CurrentCell = Me.DGVForm2(2, Abcx)      'Works on col 3 as 1st and 2nd are hidden
            Me.DGVForm2.CurrentCell.Selected = True


        Catch ex As Exception
        End Try
        Call RowIndex()

        DGVForm2.AllowUserToAddRows = False
        DGVForm2.AllowUserToDeleteRows = False
        DGVForm2.ReadOnly = True

    End Sub

    ''' <summary>
    ''' Flags the current row for deletion only when no whole row is selected. It sets lkz1 and
    ''' colors the row red, and RowIndex then gives it position "0". Users other than xpwid = 1
    ''' cannot flag rows with tbl2spalte13 set.
    ''' </summary>
    Private Sub ZeileLöschenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ZeileLöschenToolStripMenuItem1.Click
        'Zeile löschen
        If Not DGVForm2.SelectedRows.Count > 0 Then
            If xpwid = 1 Then
            Else    'nicht für Administratoren
                If DGVForm2.CurrentRow.Cells("tbl2spalte13").Value = True Then
                    MsgBox("Zeilen können nicht gelöscht werden.", MsgBoxStyle.Information, xProduktName)
                    Exit Sub
                End If
            End If
            DGVForm2.CurrentRow.Cells("lkz1").Value = True
            For x As Integer = 0 To DGVForm2.ColumnCount - 1
                DGVForm2.CurrentRow.Cells(x).Style.BackColor = Color.Red
            Next
        Else
            MsgBox("Zeilen können nicht markiert werden.", MsgBoxStyle.Information, xProduktName)
        End If

        Call RowIndex()

    End Sub

    ''' <summary>
    ''' Removes the deletion flag and restores the default color, and RowIndex gives the row a
    ''' position again. No tbl2spalte13 check is made here.
    ''' </summary>
    Private Sub ZeileLöschenAufhebenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ZeileLöschenAufhebenToolStripMenuItem1.Click

        DGVForm2.CurrentRow.Cells("lkz1").Value = False

        For x As Integer = 0 To DGVForm2.ColumnCount - 1
            DGVForm2.CurrentRow.Cells(x).Style.BackColor = xFelderTabelleDefaultColor
        Next
        Call RowIndex()

    End Sub

    ''' <summary>
    ''' Only clears the object value fields, not the grid rows.
    ''' </summary>
    Private Sub cmdlöschentabelle_Click(sender As Object, e As EventArgs) Handles cmdlöschentabelle.Click
        Call MaskelerrenWertemengen()
    End Sub
End Class
