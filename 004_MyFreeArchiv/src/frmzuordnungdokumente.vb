''' <summary>
''' A Windows Forms dialog that shows and edits the assignment fields of one record in tbldokumente,
''' picked by the shared values xidkey and xtreekey. Fields live in numbered slots from 30 upward,
''' and controls are found by name as a prefix plus the slot number, so txtdbidNN, lblNN,
''' txtspalteNN and txtdbformatNN with the same NN belong together. txtugru holds how many slots are
''' in use. Load reads the slot definitions from tbldokumentenart and tblwertemengen, fills the
''' values, then shows only the slots in use. Edit mode unlocks TabPage2, and saving runs one UPDATE
''' per slot before closing with status "S". Every database block opens and closes the shared con,
''' cmd and Reader itself.
''' </summary>
Public Class frmzuordnungdokumente

    Dim xBerechtigung As String
    ''' <summary>
    ''' Base window title. The suffixes from the next line are appended to it; both are set only in
    ''' Berechtigung when xSprache is "D".
    ''' </summary>
    Dim xMaskenName As String
    Dim xanzeigen, xlöschen, xändern, xneu As String
    ''' <summary>
    ''' Set to "J" by zuordnungbearbeiten when an UPDATE throws and back to "N" at its start.
    ''' cmdspeichern_Click reads it to keep the form open after a failed save.
    ''' </summary>
    Dim xfehler As String = "N"
    Dim xCmdCommandText As String
    ''' <summary>
    ''' Fixed window size in pixels. Load applies it after building the form, and Resize snaps back
    ''' to it in Normal state.
    ''' </summary>
    Dim lngHeight As Long = 600
    Dim lngWidth As Long = 1600
    ''' <summary>
    ''' Stays 0 until Load has finished and then becomes 1. Resize ignores every event before that,
    ''' so minimizing, hiding and resizing during Load are not undone.
    ''' </summary>
    Dim xstartfrm As Integer
    ''' <summary>
    ''' Loads slot ids for slots 30 to 33 from tbldokumentenart (spalte8) and then each slot's
    ''' caption from tblwertemengen by numeric ID. Only four slots are handled here, against eleven
    ''' in Dokumentenartauslesen.
    ''' </summary>
    Sub DatenLesenDokumentenart()

        Dim zähler, irow, ispalte As Integer


        Me.Cursor = Cursors.WaitCursor
        ' The counter starts at 29, so the first row read becomes slot 30.
        zähler = 29
        Try
            ' Open is wrapped separately so its exception is swallowed; if the connection did not
            ' open, the ExecuteReader below fails and that failure is reported instead.
            con.Open()
        Catch ex As Exception

        End Try

        Try

            ' Doubling apostrophes keeps the tree key inside the SQL string literal. ABS(spalte5)
            ' orders the rows by the numeric value of spalte5, which decides which row lands in
            ' which slot.
            cmd.CommandText = "select * from tbldokumentenart where ablage = 'nein' and spalte4 = 'P' and spalte6 = '" & Replace(txttreekey.Text, "'", "''") & "' order by ABS(spalte5)"
            Reader = cmd.ExecuteReader

            Do While Reader.Read
                zähler += 1

                ' Only the first four rows map to slots 30 to 33; a fifth row raises the counter
                ' to 34, matches no case and is discarded.
                Select Case zähler
                    Case 30
                        txtdbid30.Text = RTrim(Reader("spalte8"))
                    Case 31
                        txtdbid31.Text = RTrim(Reader("spalte8"))
                    Case 32
                        txtdbid32.Text = RTrim(Reader("spalte8"))
                    Case 33
                        txtdbid33.Text = RTrim(Reader("spalte8"))

                End Select


            Loop
            Reader.Close()
        Catch ex As Exception
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, xProduktName)
            MsgBox(ex.Message)
        Finally
            con.Close()

        End Try

        ' Second pass: one lookup per slot, each inside its own Try so one failing slot does not
        ' stop the others.
        zähler = 30

        Do

            Try
                con.Open()


                ' CLng on an empty or non-numeric txtdbid throws; the empty Catch below skips that
                ' slot silently and its label keeps its text.
                Select Case zähler
                    Case 30
                        cmd.CommandText = "select * from tblwertemengen where ID = " & CLng(txtdbid30.Text)
                    Case 31
                        cmd.CommandText = "select * from tblwertemengen where ID = " & CLng(txtdbid31.Text)
                    Case 32
                        cmd.CommandText = "select * from tblwertemengen where ID = " & CLng(txtdbid32.Text)
                    Case 33
                        cmd.CommandText = "select * from tblwertemengen where ID = " & CLng(txtdbid33.Text)
                End Select

                Reader = cmd.ExecuteReader

                Do While Reader.Read

                    Select Case zähler
                        Case 30
                            ' A NULL caption leaves the label as it was instead of writing an
                            ' empty text.
                            If Not IsDBNull(Reader("spalte1")) Then
                                lbl30.Text = RTrim(Reader("spalte1"))
                            End If
                        Case 31
                            If Not IsDBNull(Reader("spalte1")) Then
                                lbl31.Text = RTrim(Reader("spalte1"))
                            End If
                        Case 32
                            If Not IsDBNull(Reader("spalte1")) Then
                                lbl32.Text = RTrim(Reader("spalte1"))
                            End If
                        Case 33
                            If Not IsDBNull(Reader("spalte1")) Then
                                lbl33.Text = RTrim(Reader("spalte1"))
                            End If

                    End Select

                Loop

                Reader.Close()
            Catch ex As Exception

            Finally
                con.Close()
            End Try
            ' Runs for slots 30, 31, 32 and 33, then leaves the loop once the counter passes 33.
            zähler = zähler + 1
        Loop Until zähler > 33


        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Fills the title parts only for language "D". For any other xSprache they stay Nothing, and
    ''' titles built from them are empty.
    ''' </summary>
    Sub Berechtigung()
        If xSprache = "D" Then
            xMaskenName = "Zuordnung Dokumente "
            xanzeigen = " - anzeigen"
            xändern = " - ändern"
            xlöschen = " - löschen"
            xneu = " - neu"
        End If


    End Sub
    ''' <summary>
    ''' Disables all command buttons, then enables each one from one character position of the
    ''' rights string in txtmrechte.
    ''' </summary>
    Sub RechteSetzen()
        'alle Buttons ausschalten

        cmdzeigen.Enabled = False
        cmdändern.Enabled = False
        cmdneu.Enabled = False
        cmdlöschen.Enabled = False
        cmdspeichern.Enabled = False
        cmdkopieren.Enabled = False

        ' The shared xMaskBerechtigung is set to "B" here, so the rights text written just below
        ' is "JJJJJ".
        xMaskBerechtigung = "B"

        'Anzeige im Detailformular
        If xMaskBerechtigung = "B" Then
            txtmrechte.Text = "JJJJJ"
        Else
            txtmrechte.Text = "JNJJJ"
        End If
        xMaskBerechtigung = Nothing

        ' Like with "?" tests single positions: "J????" checks the first character, "?J???" the
        ' second, and so on. With "JJJJJ" every test matches and zeigen, ändern, neu, kopieren and
        ' löschen are all enabled. cmdspeichern stays disabled; only FelderSchreiben turns it on.
        ' The fifth character is never tested.
        If txtmrechte.Text Like "J????" Then
            cmdzeigen.Enabled = True
        End If

        If txtmrechte.Text Like "?J???" Then
            cmdändern.Enabled = True
        End If

        If txtmrechte.Text Like "??J??" Then
            cmdneu.Enabled = True
            cmdkopieren.Enabled = True
        End If

        If txtmrechte.Text Like "???J?" Then
            cmdlöschen.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Resets the background of text, rich text, check and combo boxes in the detail panel and both
    ''' tab pages to the default colour, then applies the shared font and status strip colours.
    ''' Controls collections hold only direct children, so controls nested inside containers keep
    ''' their colour.
    ''' </summary>
    Sub FelderFarbeDefault()

        'Panel1   
        For Each ctrl As Control In SplitContainer2.Panel1.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is RichTextBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is CheckBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is ComboBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If


        Next

        'Suche
        For Each ctrl As Control In TabPage1.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is RichTextBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is CheckBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is ComboBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If


        Next

        'Adresse
        For Each ctrl As Control In TabPage2.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is RichTextBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is CheckBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is ComboBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If


        Next

        DGVForm1.DefaultCellStyle.Font = xTextFont
        DGVForm1.ColumnHeadersDefaultCellStyle.Font = xTextFont
        TabControl1.Font = xTextFont
        StatusStrip1.BackColor = xStatusStrip1BackColor
        ToolStripStatusLabel1.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel2.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel3.ForeColor = xToolStripStatusLabelForeColor


    End Sub

    ''' <summary>
    ''' View mode: sets the "anzeigen" title, applies fonts, and locks every TabPage2 input. Text
    ''' boxes become read-only, while check boxes and combo boxes are disabled because they have no
    ''' ReadOnly property. It also makes the grid read-only and finishes with FelderFarbeDefault.
    ''' Panel1 boxes only get font and colour and are not locked.
    ''' </summary>
    Sub FelderLesen()

        Me.Text = xMaskenName & xanzeigen

        For Each txtbox As TextBox In SplitContainer2.Panel1.Controls.OfType(Of TextBox)()

            txtbox.Font = xTextFont
            txtbox.ForeColor = xTextForeColor

        Next

        For Each labelbox As Label In SplitContainer2.Panel1.Controls.OfType(Of Label)()

            labelbox.Font = xTextFont

        Next

        For Each combobox As ComboBox In SplitContainer2.Panel1.Controls.OfType(Of ComboBox)()

            combobox.Font = xTextFont

        Next

        For Each combobox As ComboBox In SplitContainer3.Panel1.Controls.OfType(Of ComboBox)()

            combobox.Font = xTextFont

        Next

        For Each txtbox2 As TextBox In TabPage2.Controls.OfType(Of TextBox)()

            txtbox2.ReadOnly = True
            txtbox2.Font = xTextFont
            txtbox2.ForeColor = xTextForeColor

        Next

        For Each rtxtbox As RichTextBox In TabPage2.Controls.OfType(Of RichTextBox)()

            rtxtbox.Font = xTextFont
            rtxtbox.ForeColor = xTextForeColor
            rtxtbox.ReadOnly = True

        Next


        For Each labelbox2 As Label In TabPage2.Controls.OfType(Of Label)()

            labelbox2.Font = xTextFont

        Next

        For Each checkbox2 As CheckBox In TabPage2.Controls.OfType(Of CheckBox)()

            checkbox2.Enabled = False

        Next

        For Each Combobox2 As ComboBox In TabPage2.Controls.OfType(Of ComboBox)()

            Combobox2.Enabled = False

        Next


        DGVForm1.AllowUserToAddRows = False
        DGVForm1.AllowUserToDeleteRows = False
        DGVForm1.ReadOnly = True


        FelderFarbeDefault()

    End Sub
    ''' <summary>
    ''' Gives TabPage2 text and rich text boxes the edit colour. Afterwards it puts txtModus and
    ''' txtID back to the default colour, so these two never show the edit colour, even if the loop
    ''' coloured them.
    ''' </summary>
    Sub FelderFarbeBearbeiten()

        For Each ctrl As Control In TabPage2.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.BackColor = xFelderFarbeBearbeiten
            End If
            If TypeOf ctrl Is RichTextBox Then
                ctrl.BackColor = xFelderFarbeBearbeiten
            End If

        Next
        Select Case txtModus.Text

            Case "B"

            Case "N"

        End Select

        txtModus.BackColor = xFelderFarbeDefaultColor
        txtID.BackColor = xFelderFarbeDefaultColor

    End Sub

    ''' <summary>
    ''' Edit mode, the reverse of FelderLesen for TabPage2. txtModus must already be "B" or "N" when
    ''' this runs; any other mode leaves the title as it was.
    ''' </summary>
    Sub FelderSchreiben()

        For Each txtbox2 As TextBox In TabPage2.Controls.OfType(Of TextBox)()

            txtbox2.ReadOnly = False

        Next

        For Each rtxtbox As RichTextBox In TabPage2.Controls.OfType(Of RichTextBox)()

            rtxtbox.ReadOnly = False

        Next


        For Each checkbox2 As CheckBox In TabPage2.Controls.OfType(Of CheckBox)()

            checkbox2.Enabled = True

        Next

        For Each Combobox2 As ComboBox In TabPage2.Controls.OfType(Of ComboBox)()
            Combobox2.Enabled = True

        Next


        Select Case txtModus.Text

            Case "B"
                Me.Text = xMaskenName & xändern
            Case "N"
                Me.Text = xMaskenName & xneu
        End Select

        ' The id box stays read-only even though the loop above unlocked every TabPage2 text box.
        txtID.ReadOnly = True

        Select Case txtModus.Text

            Case "B"

            Case "N"

        End Select


        ' While editing, save is the only one of these buttons left enabled. The others come back
        ' only through RechteSetzen, which cmdzeigen_Click calls.
        cmdändern.Enabled = False
        cmdspeichern.Enabled = True
        cmdneu.Enabled = False
        cmdlöschen.Enabled = False
        cmdkopieren.Enabled = False

        FelderFarbeBearbeiten()

    End Sub

    ''' <summary>
    ''' Sets the hover texts of the toolbar and navigation buttons.
    ''' </summary>
    Sub ToolTip1Text()

        ToolTip1.SetToolTip(cmdspeichern, "Speichern und Maske schließen(F1)")
        ToolTip1.SetToolTip(cmdschließen, "Fenster schließen (F10)")
        ToolTip1.SetToolTip(cmdneu, "Neu (F4)")
        ToolTip1.SetToolTip(cmdkopieren, "Kopieren (F5)")
        ToolTip1.SetToolTip(cmdzeigen, "Zeigen (F2)")
        ToolTip1.SetToolTip(cmdändern, "Bearbeiten (F3)")
        ToolTip1.SetToolTip(cmdlöschen, "Löschen")
        ToolTip1.SetToolTip(btnrueckwaerts, "Datensatz zurück (F8)")
        ToolTip1.SetToolTip(btnvorwaerts, "Datensatz vorwärts (F9)")

    End Sub

    ''' <summary>
    ''' Empties every text, rich text and combo box on TabPage2 and unchecks its check boxes. This
    ''' includes the txtdbid and txtdbformat slot helper boxes, which Dokumentenartauslesen reads
    ''' from TabPage2. Load therefore calls this before that read, not after. Setting a ComboBox's
    ''' Text leaves its item list untouched.
    ''' </summary>
    Sub Maskeleeren()

        'Textbox 
        For Each ctrl As Control In TabPage2.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.Text = ""
            End If
            If TypeOf ctrl Is RichTextBox Then
                ctrl.Text = ""
            End If
            If TypeOf ctrl Is ComboBox Then
                ctrl.Text = ""
            End If

        Next

        'Ceckbox 
        For Each ctrlch As Control In TabPage2.Controls
            If TypeOf ctrlch Is CheckBox Then
                CType(ctrlch, CheckBox).Checked = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Rebuilds the list of cbgruppe40 from tblcbgruppe rows with spalte4 '40' and ablage 'nein',
    ''' using spalte2 as the item. Clearing first keeps repeated calls from piling up duplicates,
    ''' and the leading empty item lets the user pick "nothing".
    ''' </summary>
    Sub CBGRUPPE40INHALT()

        cbgruppe40.Items.Clear()
        cbgruppe40.Items.Add("")
        Try
            con.Open()
            cmd.CommandText = "select * from tblcbgruppe where ablage = 'nein' and spalte4 = '40'"
            Reader = cmd.ExecuteReader

            Do While Reader.Read
                cbgruppe40.Items.Add(Reader("spalte2"))
            Loop
            Reader.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()

        End Try


    End Sub

    ''' <summary>
    ''' Same as CBGRUPPE40INHALT, but for cbgruppe38 and rows with spalte4 '38'.
    ''' </summary>
    Sub CBGRUPPE38INHALT()


        cbgruppe38.Items.Clear()
        cbgruppe38.Items.Add("")
        Try
            con.Open()
            cmd.CommandText = "select * from tblcbgruppe where ablage = 'nein' and spalte4 = '38'"
            Reader = cmd.ExecuteReader

            Do While Reader.Read
                cbgruppe38.Items.Add(Reader("spalte2"))
            Loop
            Reader.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()

        End Try


    End Sub
    ''' <summary>
    ''' Hides every text box, label, check box and combo box directly on TabPage2, then lets
    ''' Maskenaufbau01 show the slots in use. Maskenaufbau01 shows only lbl and txtspalte controls,
    ''' so the txtdbid and txtdbformat helper boxes stay hidden.
    ''' </summary>
    Sub Maskenaufbau()
        For Each txt As TextBox In TabPage2.Controls.OfType(Of TextBox)()

            txt.Visible = False
        Next

        For Each lbl As Label In TabPage2.Controls.OfType(Of Label)()

            lbl.Visible = False
        Next

        For Each chk As CheckBox In TabPage2.Controls.OfType(Of CheckBox)()

            chk.Visible = False
        Next

        For Each cmb As ComboBox In TabPage2.Controls.OfType(Of ComboBox)()

            cmb.Visible = False
        Next

        Maskenaufbau01()

    End Sub
    ''' <summary>
    ''' Older layout keyed on the shared xMaskGruppe with fixed captions instead of captions from
    ''' tblwertemengen. KUNDE and VERKAUF show the same slots 30 to 40 with customer captions;
    ''' LIEFERANT and EINKAUF show them with supplier captions. MITARBEITER, ARTIKEL and ALLGEMEIN
    ''' show only slots 30 to 32 and 40. Any other value shows nothing before Maskenaufbau01 runs.
    ''' </summary>
    Sub Maskenaufbau_AlterZugriff()
        For Each txt As TextBox In TabPage2.Controls.OfType(Of TextBox)()

            txt.Visible = False
        Next

        For Each lbl As Label In TabPage2.Controls.OfType(Of Label)()

            lbl.Visible = False
        Next

        For Each chk As CheckBox In TabPage2.Controls.OfType(Of CheckBox)()

            chk.Visible = False
        Next

        For Each cmb As ComboBox In TabPage2.Controls.OfType(Of ComboBox)()

            cmb.Visible = False
        Next

        Select Case xMaskGruppe
            Case "KUNDE"
                lbl30.Visible = True
                lbl30.Text = "Kunde-ID"
                txtspalte30.Visible = True

                lbl31.Visible = True
                lbl31.Text = "Kunde-Suchwort"
                txtspalte31.Visible = True

                lbl32.Visible = True
                lbl32.Text = "Kunde-Name"
                txtspalte32.Visible = True

                lbl33.Visible = True
                lbl33.Text = "Verkauf-ID"
                txtspalte33.Visible = True

                lbl34.Visible = True
                lbl34.Text = "Verkauf-Suchwort"
                txtspalte34.Visible = True

                lbl35.Visible = True
                lbl35.Text = "Verkauf-Datum"
                txtspalte35.Visible = True


                lbl36.Visible = True
                lbl36.Text = "Kundenzeichen"
                txtspalte36.Visible = True

                lbl37.Visible = True
                lbl37.Text = "Kundennachricht"
                txtspalte37.Visible = True

                ' The KUNDE and LIEFERANT cases put this tooltip on cbgruppe40, while VERKAUF and
                ' EINKAUF put a different one on cbgruppe38.
                ToolTip1.SetToolTip(cbgruppe40, "Kunde / Lieferant / Artikel / Personal / Allgemein")
                lbl38.Visible = True
                lbl38.Text = "Dokumentengruppe"
                txtspalte38.Visible = True
                cbgruppe38.Visible = True

                lbl39.Visible = True
                lbl39.Text = "Dokumentenuntergruppe"
                txtspalte39.Visible = True

                lbl40.Visible = True
                lbl40.Text = "Dokumentengruppe"
                txtspalte40.Visible = True
                cbgruppe40.Visible = True

            Case "LIEFERANT"
                lbl30.Visible = True
                lbl30.Text = "Lieferant-ID"
                txtspalte30.Visible = True

                lbl31.Visible = True
                lbl31.Text = "Lieferant-Suchwort"
                txtspalte31.Visible = True

                lbl32.Visible = True
                lbl32.Text = "Lieferant-Name"
                txtspalte32.Visible = True

                lbl33.Visible = True
                lbl33.Text = "Bestellung-ID"
                txtspalte33.Visible = True

                lbl34.Visible = True
                lbl34.Text = "Bestellung-Suchwort"
                txtspalte34.Visible = True

                lbl35.Visible = True
                lbl35.Text = "Bestellung-Datum"
                txtspalte35.Visible = True

                lbl36.Visible = True
                lbl36.Text = "Lieferantenzeichen"
                txtspalte36.Visible = True

                lbl37.Visible = True
                lbl37.Text = "Lieferantennachricht"
                txtspalte37.Visible = True

                ToolTip1.SetToolTip(cbgruppe40, "Kunde / Lieferant / Artikel / Personal / Allgemein")
                lbl38.Visible = True
                lbl38.Text = "Dokumentengruppe"
                txtspalte38.Visible = True
                cbgruppe38.Visible = True

                lbl39.Visible = True
                lbl39.Text = "Dokumentenuntergruppe"
                txtspalte39.Visible = True

                lbl40.Visible = True
                lbl40.Text = "Dokumentengruppe"
                txtspalte40.Visible = True
                cbgruppe40.Visible = True


            Case "VERKAUF"

                lbl30.Visible = True
                lbl30.Text = "Kunde-ID"
                txtspalte30.Visible = True

                lbl31.Visible = True
                lbl31.Text = "Kunde-Suchwort"
                txtspalte31.Visible = True

                lbl32.Visible = True
                lbl32.Text = "Kunde-Name"
                txtspalte32.Visible = True

                lbl33.Visible = True
                lbl33.Text = "Verkauf-ID"
                txtspalte33.Visible = True

                lbl34.Visible = True
                lbl34.Text = "Verkauf-Suchwort"
                txtspalte34.Visible = True

                lbl35.Visible = True
                lbl35.Text = "Verkauf-Datum"
                txtspalte35.Visible = True


                lbl36.Visible = True
                lbl36.Text = "Kundenzeichen"
                txtspalte36.Visible = True

                lbl37.Visible = True
                lbl37.Text = "Kundennachricht"
                txtspalte37.Visible = True

                ToolTip1.SetToolTip(cbgruppe38, "Verkauf / Einkauf ")
                lbl38.Visible = True
                lbl38.Text = "Dokumentengruppe"
                txtspalte38.Visible = True
                cbgruppe38.Visible = True

                lbl39.Visible = True
                lbl39.Text = "Dokumentenuntergruppe"
                txtspalte39.Visible = True

                lbl40.Visible = True
                lbl40.Text = "Dokumentengruppe"
                txtspalte40.Visible = True
                cbgruppe40.Visible = True

            Case "EINKAUF"

                lbl30.Visible = True
                lbl30.Text = "Lieferant-ID"
                txtspalte30.Visible = True

                lbl31.Visible = True
                lbl31.Text = "Lieferant-Suchwort"
                txtspalte31.Visible = True

                lbl32.Visible = True
                lbl32.Text = "Lieferant-Name"
                txtspalte32.Visible = True

                lbl33.Visible = True
                lbl33.Text = "Bestellung-ID"
                txtspalte33.Visible = True

                lbl34.Visible = True
                lbl34.Text = "Bestellung-Suchwort"
                txtspalte34.Visible = True

                lbl35.Visible = True
                lbl35.Text = "Bestellung-Datum"
                txtspalte35.Visible = True

                lbl36.Visible = True
                lbl36.Text = "Lieferantenzeichen"
                txtspalte36.Visible = True

                lbl37.Visible = True
                lbl37.Text = "Lieferantennachricht"
                txtspalte37.Visible = True

                ToolTip1.SetToolTip(cbgruppe38, "Verkauf / Einkauf ")
                lbl38.Visible = True
                lbl38.Text = "Dokumentengruppe"
                txtspalte38.Visible = True
                cbgruppe38.Visible = True

                lbl39.Visible = True
                lbl39.Text = "Dokumentenuntergruppe"
                txtspalte39.Visible = True

                lbl40.Visible = True
                lbl40.Text = "Dokumentengruppe"
                txtspalte40.Visible = True
                cbgruppe40.Visible = True

            Case "MITARBEITER"

                lbl30.Visible = True
                lbl30.Text = "Mitarbeiter-ID"
                txtspalte30.Visible = True

                lbl31.Visible = True
                lbl31.Text = "Mitarbeiter-Suchwort"
                txtspalte31.Visible = True

                lbl32.Visible = True
                lbl32.Text = "Mitarbeiter-Name"
                txtspalte32.Visible = True

                lbl40.Visible = True
                lbl40.Text = "Dokumentengruppe"
                txtspalte40.Visible = True
                cbgruppe40.Visible = True

            Case "ARTIKEL"

                lbl30.Visible = True
                lbl30.Text = "Artikel-ID"
                txtspalte30.Visible = True

                lbl31.Visible = True
                lbl31.Text = "Artikel-Suchwort"
                txtspalte31.Visible = True

                lbl32.Visible = True
                lbl32.Text = "Artikel-Name"
                txtspalte32.Visible = True

                lbl40.Visible = True
                lbl40.Text = "Dokumentengruppe"
                txtspalte40.Visible = True
                cbgruppe40.Visible = True

            Case "ALLGEMEIN"

                lbl30.Visible = True
                lbl30.Text = "ID"
                txtspalte30.Visible = True

                lbl31.Visible = True
                lbl31.Text = "Suchwort"
                txtspalte31.Visible = True

                lbl32.Visible = True
                lbl32.Text = "Name"
                txtspalte32.Visible = True

                lbl40.Visible = True
                lbl40.Text = "Dokumentengruppe"
                txtspalte40.Visible = True
                cbgruppe40.Visible = True

        End Select

        ' txttreekey is shown again because the loops above hid every TextBox on TabPage2.
        txttreekey.Visible = True

        Maskenaufbau01()

    End Sub
    ''' <summary>
    ''' Shows the caption and input box of each slot in use. The count comes from txtugru, so for
    ''' "3" it checks slots 30, 31 and 32. A slot is skipped when its txtdbid is empty, because VB
    ''' treats "" = Nothing as true. Controls are only made visible here, never hidden, so calling
    ''' it again after a combo box change can add slots but not remove them.
    ''' </summary>
    Sub Maskenaufbau01()


        Dim xzähler, xzwischenzähler As Integer
        xzähler = 29
        xzwischenzähler = 29

        ' CInt runs before the Try, so an empty or non-numeric txtugru throws straight to the
        ' caller. Load calls this only after Dokumentenartauslesen has written the count.
        Dim xanzahl As Integer = CInt(txtugru.Text)

        Try

            For i As Integer = 1 To xanzahl
                xzwischenzähler += 1

                ' Controls(name) returns Nothing when no control has that name. The resulting
                ' exception is caught below, shown in a message box, and the later slots are not
                ' shown.
                If TabPage2.Controls("txtdbid" & xzwischenzähler).Text = Nothing Then
                    Continue For
                End If
                TabPage2.Controls("lbl" & xzwischenzähler).Visible = True
                TabPage2.Controls("txtspalte" & xzwischenzähler).Visible = True

            Next


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally

        End Try


    End Sub
    ''' <summary>
    ''' Older variant that sets captions from the current texts of cbgruppe40 (slots 30 to 32) and
    ''' cbgruppe38 (slots 33 to 37). Any text not listed in a case leaves those slots unchanged.
    ''' </summary>
    Sub Maskenaufbau01_AlterZugriff()


        Select Case cbgruppe40.Text
            Case "KUNDE"

                lbl30.Visible = True
                lbl30.Text = "Kunde-ID"
                txtspalte30.Visible = True

                lbl31.Visible = True
                lbl31.Text = "Kunde-Suchwort"
                txtspalte31.Visible = True

                lbl32.Visible = True
                lbl32.Text = "Kunde-Name"
                txtspalte32.Visible = True


            Case "LIEFERANT"
                lbl30.Visible = True
                lbl30.Text = "Lieferant-ID"
                txtspalte30.Visible = True

                lbl31.Visible = True
                lbl31.Text = "Lieferant-Suchwort"
                txtspalte31.Visible = True

                lbl32.Visible = True
                lbl32.Text = "Lieferant-Name"
                txtspalte32.Visible = True

            Case "KUNDE/LIEFERANT"
                lbl30.Visible = True
                lbl30.Text = "Kunde/Lieferant-ID"
                txtspalte30.Visible = True

                lbl31.Visible = True
                lbl31.Text = "Kunde/Lieferant-Suchwort"
                txtspalte31.Visible = True

                lbl32.Visible = True
                lbl32.Text = "Kunde/Lieferant-Name"
                txtspalte32.Visible = True

        End Select

        Select Case cbgruppe38.Text
            Case "VERKAUF"

                lbl33.Visible = True
                lbl33.Text = "Verkauf-ID"
                txtspalte33.Visible = True

                lbl34.Visible = True
                lbl34.Text = "Verkauf-Suchwort"
                txtspalte34.Visible = True

                lbl35.Visible = True
                lbl35.Text = "Verkauf-Datum"
                txtspalte35.Visible = True


                lbl36.Visible = True
                lbl36.Text = "Kundenzeichen"
                txtspalte36.Visible = True

                lbl37.Visible = True
                lbl37.Text = "Kundennachricht"
                txtspalte37.Visible = True

                ToolTip1.SetToolTip(cbgruppe38, "Verkauf / Einkauf ")

            Case "EINKAUF"

                lbl33.Visible = True
                lbl33.Text = "Bestellung-ID"
                txtspalte33.Visible = True

                lbl34.Visible = True
                lbl34.Text = "Bestellung-Suchwort"
                txtspalte34.Visible = True

                lbl35.Visible = True
                lbl35.Text = "Bestellung-Datum"
                txtspalte35.Visible = True

                lbl36.Visible = True
                lbl36.Text = "Lieferantenzeichen"
                txtspalte36.Visible = True

                lbl37.Visible = True
                lbl37.Text = "Lieferantennachricht"
                txtspalte37.Visible = True

                ToolTip1.SetToolTip(cbgruppe38, "Verkauf / Einkauf ")

        End Select


    End Sub

    ''' <summary>
    ''' Fills the status bar with the user, the status texts and version, and today's date.
    ''' Date.Today is turned into text with the current culture's short date format.
    ''' </summary>
    Sub Labeltext()

        ToolStripStatusLabel1.Text = "Angemeldet : " & xbenutzer & "     |"
        ToolStripStatusLabel2.Text = xToolStripStatusLabel2Text & xversion & "    |     " & Date.Today
        ToolStripStatusLabel3.Text = xToolStripStatusLabel3Text

    End Sub

    '-------------------------------------------------------------------------------------------------------------
    'Fuktion Inhalt aller Felder leeren
    '-------------------------------------------------------------------------------------------------------------
    Sub xFelderLeeren()
        ' Resets the shared module-level slot values, info text and tree key to Nothing.
        ' FormClosing calls it whenever the form closes without status "S", so unsaved slot values
        ' are not passed on.
        xlblinfo = Nothing
        xspalte30 = Nothing
        xspalte31 = Nothing
        xspalte32 = Nothing
        xspalte33 = Nothing
        xspalte34 = Nothing
        xspalte35 = Nothing
        xspalte36 = Nothing
        xspalte37 = Nothing
        xspalte38 = Nothing
        xspalte39 = Nothing
        xspalte40 = Nothing
        xspalte30_1 = Nothing
        xspalte31_1 = Nothing
        xspalte32_1 = Nothing
        xspalte33_1 = Nothing
        xspalte34_1 = Nothing
        xspalte35_1 = Nothing
        xspalte36_1 = Nothing
        xspalte37_1 = Nothing
        xspalte38_1 = Nothing
        xspalte39_1 = Nothing
        xspalte40_1 = Nothing

        xtreekey = Nothing
    End Sub

    ''' <summary>
    ''' Builds the slots in three passes on the shared connection. First, the field name of each
    ''' tbldokumentenart row for this tree key with spalte11 'J' goes into txtdbid30, 31 and so on,
    ''' and the rows are counted. Second, each slot's caption, max length and format come from
    ''' tblwertemengen. Third, the record's current value of each field is read from tbldokumente.
    ''' At the end the count is stored in txtugru for Maskenaufbau01 and zuordnungbearbeiten.
    ''' </summary>
    Sub Dokumentenartauslesen()

        Dim zähler, zwischenzähler, ugrudokumentenart As Integer
        zähler = 29
        zwischenzähler = 29

        Try
            con.Open()
        Catch ex As Exception

        End Try

        Try
            ' Same filter as DatenLesenDokumentenart plus spalte11 'J', ordered by the numeric
            ' value of spalte5, so slot order follows spalte5.
            cmd.CommandText = "select * from tbldokumentenart where ablage = 'nein' and spalte4 = 'P' and spalte6 = '" & Replace(txttreekey.Text, "'", "''") & "' and spalte11 = 'J' order by ABS(spalte5)"
            Reader = cmd.ExecuteReader

            Do While Reader.Read
                zähler += 1
                ugrudokumentenart += 1

                ' Eleven rows fill slots 30 to 40. A twelfth row would look up txtdbid41, get
                ' Nothing and throw; the error is shown and the rows read so far, with their
                ' count, are kept.
                TabPage2.Controls("txtdbid" & zähler).Text = RTrim(Reader("spalte15"))

            Loop
            Reader.Close()

        Catch ex As Exception
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, xProduktName)
            MsgBox(ex.Message)
        Finally
            con.Close()

        End Try

        Try
            con.Open()
        Catch ex As Exception

        End Try

        Try

            ' For each slot, spalte6 of tblwertemengen is matched against the field name held in
            ' that slot's txtdbid box.
            For i As Integer = 1 To ugrudokumentenart
                zwischenzähler += 1

                Dim dbcommand As String = Nothing

                'Datenfeldname von tbldocumentenart ermitteln oder aus Register Allgemein 

                cmd.CommandText = "select * from tblwertemengen where spalte6 = '" & Replace(TabPage2.Controls("txtdbid" & zwischenzähler).Text, "'", "''") & "'"
                Reader = cmd.ExecuteReader

                Do While Reader.Read
                    'Label aus tblwertemengen holen
                    TabPage2.Controls("lbl" & zwischenzähler).Text = RTrim(Reader("spalte1"))

                    Dim xdbcommand01 As String
                    xdbcommand01 = RTrim(Reader("spalte2"))

                    ' Keeps only the first two characters of spalte2. A value shorter than two
                    ' characters makes Substring throw, which ends this pass for all later slots
                    ' with an error message.
                    xdbcommand01 = xdbcommand01.Substring(0, 2)

                    ' Builds the format text that the Validated handlers pass on. For example,
                    ' spalte2 "ABCD", spalte7 "40" and spalte13 "2" give "AB|40|2|". dbcommand
                    ' starts empty for each slot, but if several tblwertemengen rows match, each
                    ' row appends another three parts.
                    dbcommand = dbcommand & xdbcommand01 & "|" & RTrim(Reader("spalte7")) & "|" & RTrim(Reader("spalte13")) & "|"

                    TabPage2.Controls("txtdbformat" & zwischenzähler).Text = dbcommand

                    Select Case zwischenzähler

                        Case 30
                            ' The text of spalte7 is converted implicitly to the Integer
                            ' MaxLength, so "40" limits the box to 40 characters; a non-numeric
                            ' value throws and ends the pass.
                            txtspalte30.MaxLength = RTrim(Reader("spalte7"))
                        Case 31
                            txtspalte31.MaxLength = RTrim(Reader("spalte7"))
                        Case 32
                            txtspalte32.MaxLength = RTrim(Reader("spalte7"))
                        Case 33
                            txtspalte33.MaxLength = RTrim(Reader("spalte7"))
                        Case 34
                            txtspalte34.MaxLength = RTrim(Reader("spalte7"))
                        Case 35
                            txtspalte35.MaxLength = RTrim(Reader("spalte7"))
                        Case 36
                            txtspalte36.MaxLength = RTrim(Reader("spalte7"))
                        Case 37
                            txtspalte37.MaxLength = RTrim(Reader("spalte7"))
                        Case 38
                            txtspalte38.MaxLength = RTrim(Reader("spalte7"))
                        Case 39
                            txtspalte39.MaxLength = RTrim(Reader("spalte7"))
                        Case 40
                            txtspalte40.MaxLength = RTrim(Reader("spalte7"))
                    End Select

                Loop
                Reader.Close()

            Next

        Catch ex As Exception
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, xProduktName)
            MsgBox(ex.Message)
        Finally
            con.Close()

        End Try

        '-------------------------------------------------------------------------------------------------------------
        '      Daten aus Detailsatz lesen
        '-------------------------------------------------------------------------------------------------------------

        'erster Teil Inhalt zuweisen 

        Try
            con.Open()
        Catch ex As Exception

        End Try
        ' Back to 29 so the third pass starts again at slot 30.
        zwischenzähler = 29

        Try

            For i As Integer = 1 To ugrudokumentenart
                zwischenzähler += 1

                ' The field name is spliced into the SELECT as a column name, so it goes through
                ' Spaltenname first. A name that is not a plain identifier raises
                ' ArgumentException, which the Catch reports, and the later slots stay empty. The
                ' record id is compared as a quoted text value.
                cmd.CommandText = "select " & Spaltenname(TabPage2.Controls("txtdbid" & zwischenzähler).Text) & " from tbldokumente where id = '" & Replace(txtgru.Text, "'", "''") & "'"
                Reader = cmd.ExecuteReader

                Do While Reader.Read

                    ' The column is read by the same name. A NULL leaves the box empty as
                    ' Maskeleeren left it, and RTrim drops trailing blanks such as padding from
                    ' fixed-width columns.
                    If Not IsDBNull(Reader(TabPage2.Controls("txtdbid" & zwischenzähler).Text)) Then
                        TabPage2.Controls("txtspalte" & zwischenzähler).Text = RTrim(Reader(TabPage2.Controls("txtdbid" & zwischenzähler).Text))
                    End If

                Loop
                Reader.Close()

            Next

        Catch ex As Exception
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, xProduktName)
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try

        '-------------------------------------------------------------------------------------------------------------


        Me.txtugru.Text = ugrudokumentenart

    End Sub
    ''' <summary>
    ''' Saves every slot in use back into tbldokumente. Each of the txtugru slots gets its own
    ''' UPDATE, setting the column named in txtdbid to the text of txtspalte for the row whose ID is
    ''' txtgru.
    ''' </summary>
    Sub zuordnungbearbeiten()

        Dim xzähler, xzwischenzähler, xret As Integer
        xzähler = 29
        xzwischenzähler = 29

        '----------------------------------------------------------

        xzähler = CInt(txtugru.Text)
        ' xzähler was overwritten just above with the slot count from txtugru. CInt there runs
        ' outside any Try, so an empty count throws to cmdspeichern_Click before xfehler is reset.
        xfehler = "N"

        Try
            con.Open()
        Catch ex As Exception
        End Try

        Try

            For i As Integer = 1 To xzähler
                xzwischenzähler += 1

                ' Empty boxes are written as the empty string '' rather than NULL; apostrophes in
                ' the entered text are doubled.
                xCmdCommandText = "update tbldokumente set " & Spaltenname(TabPage2.Controls("txtdbid" & xzwischenzähler).Text) & " = '" & Replace(TabPage2.Controls("txtspalte" & xzwischenzähler).Text, "'", "''") & "'"

                xCmdCommandText &= " where ID = '" & Replace(txtgru.Text, "'", "''") & "'"

                cmd.CommandText = xCmdCommandText
                ' Each UPDATE runs as soon as it is built. If one throws, the loop stops there,
                ' the earlier UPDATEs have already been executed, and xfehler becomes "J".
                xret = cmd.ExecuteNonQuery

            Next


        Catch ex As Exception
            xfehler = "J"
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, xProduktName)
            MsgBox(ex.Message)
        Finally
            con.Close()

        End Try

        '----------------------------------------------------------


    End Sub
    ''' <summary>
    ''' Returns the name unchanged if it is a plain identifier and throws ArgumentException
    ''' otherwise. The name must start with a letter, followed only by letters, digits, "_" or "$".
    ''' \A and \z anchor the whole string, so "spalte30" passes while "spalte 30", "1abc" or a name
    ''' with a trailing line break is rejected. Nothing is also rejected.
    ''' </summary>
    Private Function Spaltenname(ByVal xname As String) As String
        If xname Is Nothing OrElse Not System.Text.RegularExpressions.Regex.IsMatch(xname, "\A[A-Za-z][A-Za-z0-9_$]*\z") Then
            Throw New ArgumentException("Ungültiger Spaltenname: " & xname)
        End If
        Return xname
    End Function
    ''' <summary>
    ''' Moves the selection to column 1 of the next grid row. It first re-marks column 1 of the
    ''' current row, so even at the last row the selection ends on that cell. This needs a current
    ''' row and at least two columns.
    ''' </summary>
    Sub Vorwaerts()
        Dim zahl As Integer
        Dim aktzeile As Integer


        'Gesamtzahl der Zeilen im Datagridview ermitteln(zaehlt ab 1
        zahl = DGVForm1.Rows.Count
        'Aktuelle Position   (zaehlt ab 0
        aktzeile = DGVForm1.CurrentRow.Index
        'Den alten Balken deaktivieren, obwohl er noch angezeigt wird
        DGVForm1.CurrentCell.Selected = False
        'Neue Position festlegen
        DGVForm1.CurrentCell = DGVForm1(1, aktzeile)
        'Den neuen Balken aktivieren und anzeigen
        DGVForm1.CurrentCell.Selected = True

        aktzeile = aktzeile + 1

        ' Count 5 and current index 4 give 5, which is above 4, so the selection stays on the last
        ' row.
        If aktzeile > zahl - 1 Then
            Exit Sub
        End If


        'Den alten Balken deaktivieren, obwohl er noch angezeigt wird
        DGVForm1.CurrentCell.Selected = False
        'Neue Position festlegen
        DGVForm1.CurrentCell = DGVForm1(1, aktzeile)
        'Den neuen Balken aktivieren und anzeigen
        DGVForm1.CurrentCell.Selected = True

    End Sub
    ''' <summary>
    ''' Mirror of Vorwaerts: the selection moves up one row, and from row 0 it stays on column 1 of
    ''' row 0.
    ''' </summary>
    Sub Rueckwaerts()

        Dim zahl As Integer
        Dim aktzeile As Integer
        'Gesamtzahl der Zeilen im Datagridview ermitteln    (zaehlt ab 1
        zahl = DGVForm1.Rows.Count
        'Aktuelle Position      (zaehlt ab 0
        aktzeile = DGVForm1.CurrentRow.Index
        'Den alten Balken deaktivieren, obwohl er noch angezeigt wird
        DGVForm1.CurrentCell.Selected = False
        'Neue Position festlegen
        DGVForm1.CurrentCell = DGVForm1(1, aktzeile)
        'Den neuen Balken aktivieren und anzeigen
        DGVForm1.CurrentCell.Selected = True

        aktzeile = aktzeile - 1

        If aktzeile < 0 Then
            Exit Sub
        End If

        'Den alten Balken deaktivieren, obwohl er noch angezeigt wird
        DGVForm1.CurrentCell.Selected = False
        'Neue Position festlegen
        DGVForm1.CurrentCell = DGVForm1(1, aktzeile)
        'Den neuen Balken aktivieren und anzeigen
        DGVForm1.CurrentCell.Selected = True

    End Sub

    ''' <summary>
    ''' Close raises FormClosing, which may ask for confirmation or cancel.
    ''' </summary>
    Private Sub cmdschließen_Click(sender As Object, e As EventArgs) Handles cmdschließen.Click
        Me.Close()
    End Sub

    Private Sub btnrueckwaerts_Click(sender As Object, e As EventArgs) Handles btnrueckwaerts.Click
        If DGVForm1.Rows.Count = 0 Then
            Exit Sub
        End If

    End Sub

    Private Sub btnvorwaerts_Click(sender As Object, e As EventArgs) Handles btnvorwaerts.Click
        If DGVForm1.Rows.Count = 0 Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Builds the form while it is minimized and invisible, then shows it centred at the fixed
    ''' size. The order matters: titles and rights come first, then the record keys from the shared
    ''' values, then the slot read, which fills txtdbid and txtugru, and only then the layout that
    ''' reads them.
    ''' </summary>
    Private Sub frmzuordnungdokumente_Load(sender As Object, e As EventArgs) Handles Me.Load
        Maskeleeren()
        Berechtigung()
        RechteSetzen()

        ProviderStandardFB()

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        WindowState = FormWindowState.Minimized
        Me.Visible = False
        Me.Text = xMaskenName & xanzeigen


        ' RechteSetzen has just written "JJJJJ" into txtmrechte, so this block runs and the form
        ' starts in view mode "Z".
        If txtmrechte.Text <> "" Then

            txtModus.Text = "Z"

            Me.Location = New Point(0, 50)

            FelderLesen()
            Labeltext()
            FelderFarbeDefault()

        End If

        lblInfo.Text = ""

        Me.BackColor = xTabPageColor
        TabPage1.BackColor = xTabPageColor
        TabPage2.BackColor = xTabPageColor

        DGVForm1.EnableHeadersVisualStyles = False
        DGVForm1.ColumnHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVForm1.RowHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVForm1.RowsDefaultCellStyle.BackColor = xFelderTabelleDefaultColor

        For Each tab As TabPage In TabControl1.Controls.OfType(Of TabPage)()
            tab.AutoScroll = True
        Next

        ' Removing the Filter tab leaves only "Allgemein". The grid on the removed tab still
        ' exists but is not shown. "Allgemein" is selected first, because Mono does not show the
        ' page that becomes selected when the selected one is removed.
        TabControl1.SelectTab(TabPage2)
        TabControl1.TabPages.Remove(TabPage1)

        ' Record id and tree key arrive through shared values and must be set before
        ' Dokumentenartauslesen, whose queries use both. The shared close status is then reset, so
        ' a value from a previous opening does not count for this one.
        txtgru.Text = xidkey

        txttreekey.Text = xtreekey

        '--------------------------------------------------------

        xStatusMaskeDokumentenzuordnung = Nothing
        lblInfo.Text = xlblinfo

        Dokumentenartauslesen()

        ToolTip1Text()

        Maskenaufbau()

        Me.Visible = True

        WindowState = FormWindowState.Normal
        Height = lngHeight
        Width = lngWidth
        ' Centres the window in the primary screen's work area. With a 1920×1040 work area this
        ' gives Left (1920−1600)/2 = 160 and Top (1040−600)/2 = 220. On a work area narrower than
        ' 1600 the result is negative and the window starts past the left edge.
        Left = (Screen.PrimaryScreen.WorkingArea.Width - Width) / 2
        Top = (Screen.PrimaryScreen.WorkingArea.Height - Height) / 2

        System.Windows.Forms.Cursor.Current = Cursors.Default
        ' From here on Resize enforces the fixed size.
        xstartfrm = 1

    End Sub

    ''' <summary>
    ''' After Load, any resize in Normal state is undone back to 1600×600; Minimized and Maximized
    ''' are left alone.
    ''' </summary>
    Private Sub frmzuordnungdokumente_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        If xstartfrm = 1 Then
        Else
            Exit Sub
        End If

        If WindowState = FormWindowState.Normal Then
            Height = lngHeight
            Width = lngWidth
        End If

    End Sub

    ''' <summary>
    ''' Asks for confirmation only in edit modes "N" and "B"; answering No cancels the close. Status
    ''' "S" from a save returns without clearing the shared values. Any other close clears them and
    ''' sets status "C", so after closing the shared status tells a saved close from an unsaved one.
    ''' </summary>
    Private Sub frmzuordnungdokumente_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If txtModus.Text = "N" Or txtModus.Text = "B" Then
            If MessageBox.Show(xMaskenName & " Maske schließen?", xProduktName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        If xStatusMaskeDokumentenzuordnung = "S" Then
            Exit Sub
        End If

        xFelderLeeren()

        xStatusMaskeDokumentenzuordnung = "C"


    End Sub

    ''' <summary>
    ''' Returns to view mode and re-enables the buttons locked by edit mode. Text typed while
    ''' editing stays in the boxes; nothing is read again from the database.
    ''' </summary>
    Private Sub cmdzeigen_Click(sender As Object, e As EventArgs) Handles cmdzeigen.Click
        FelderLesen()
        FelderFarbeDefault()
        RechteSetzen()
        txtModus.Text = "Z"
    End Sub

    Private Sub cmdändern_Click(sender As Object, e As EventArgs) Handles cmdändern.Click
        ' The mode is set before FelderSchreiben, which picks the "ändern" title from it.
        txtModus.Text = "B"
        FelderSchreiben()

        ' If slot 30 already holds a value, it stays locked and in the default colour; only an
        ' empty slot 30 can be filled in edit mode.
        If txtspalte30.Text = Nothing Then
        Else
            txtspalte30.ReadOnly = True
            txtspalte30.BackColor = xFelderFarbeDefaultColor

        End If


    End Sub

    ''' <summary>
    ''' On a failed save the form stays open in edit mode. On success the status "S" and mode "Z"
    ''' are set before Close, so FormClosing neither asks for confirmation nor clears the shared
    ''' values.
    ''' </summary>
    Private Sub cmdspeichern_Click(sender As Object, e As EventArgs) Handles cmdspeichern.Click
        zuordnungbearbeiten()
        If xfehler = "J" Then
            Exit Sub
        End If
        xStatusMaskeDokumentenzuordnung = "S"
        txtModus.Text = "Z"
        Me.Close()
    End Sub

    Private Sub cbgruppe40_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbgruppe40.SelectedIndexChanged
        ' Copies the chosen item into slot 40's box, which zuordnungbearbeiten writes only if slot
        ' 40 lies within the count in txtugru.
        txtspalte40.Text = cbgruppe40.Text
        Maskenaufbau01()
    End Sub

    Private Sub cbgruppe38_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbgruppe38.SelectedIndexChanged
        ' Same for slot 38 via cbgruppe38.
        txtspalte38.Text = cbgruppe38.Text
        Maskenaufbau01()
    End Sub

    Private Sub txtspalte30_Validated(sender As Object, e As EventArgs) Handles txtspalte30.Validated
        ' The slot's value and its format text from Dokumentenartauslesen go to FormatWertPruefen.
        ' A result starting with "Nur" is shown as a message, and the box gets focus back and is
        ' emptied. Any other result replaces the box text.
        xFormatFehler = FormatWertPruefen(txtspalte30.Text, txtdbformat30.Text)
        If xFormatFehler Like "Nur*" Then
            MsgBox(xFormatFehler, MsgBoxStyle.Information, xProduktName)
            txtspalte30.Focus()
            txtspalte30.Text = Nothing
        Else
            txtspalte30.Text = xFormatFehler
        End If

    End Sub
    Private Sub txtspalte31_Validated(sender As Object, e As EventArgs) Handles txtspalte31.Validated
        ' Same handling as slot 30, including emptying the box on a "Nur" result.
        xFormatFehler = FormatWertPruefen(txtspalte31.Text, txtdbformat31.Text)
        If xFormatFehler Like "Nur*" Then
            MsgBox(xFormatFehler, MsgBoxStyle.Information, xProduktName)
            txtspalte31.Focus()
            txtspalte31.Text = Nothing
        Else
            txtspalte31.Text = xFormatFehler
        End If
    End Sub

    Private Sub txtspalte32_Validated(sender As Object, e As EventArgs) Handles txtspalte32.Validated
        ' Unlike slots 30 and 31, a "Nur" result here and in slots 33 to 40 leaves the entered
        ' text in the box after the message.
        xFormatFehler = FormatWertPruefen(txtspalte32.Text, txtdbformat32.Text)
        If xFormatFehler Like "Nur*" Then
            MsgBox(xFormatFehler, MsgBoxStyle.Information, xProduktName)
            txtspalte32.Focus()
        Else
            txtspalte32.Text = xFormatFehler
        End If
    End Sub

    Private Sub txtspalte33_Validated(sender As Object, e As EventArgs) Handles txtspalte33.Validated
        ' Same as slot 32, with the format text of slot 33.
        xFormatFehler = FormatWertPruefen(txtspalte33.Text, txtdbformat33.Text)
        If xFormatFehler Like "Nur*" Then
            MsgBox(xFormatFehler, MsgBoxStyle.Information, xProduktName)
            txtspalte33.Focus()
        Else
            txtspalte33.Text = xFormatFehler
        End If
    End Sub

    Private Sub txtspalte34_Validated(sender As Object, e As EventArgs) Handles txtspalte34.Validated
        xFormatFehler = FormatWertPruefen(txtspalte34.Text, txtdbformat34.Text)
        If xFormatFehler Like "Nur*" Then
            MsgBox(xFormatFehler, MsgBoxStyle.Information, xProduktName)
            txtspalte34.Focus()
        Else
            txtspalte34.Text = xFormatFehler
        End If

    End Sub

    Private Sub txtspalte35_Validated(sender As Object, e As EventArgs) Handles txtspalte35.Validated
        ' Same as slot 32, with the format text of slot 35.
        xFormatFehler = FormatWertPruefen(txtspalte35.Text, txtdbformat35.Text)
        If xFormatFehler Like "Nur*" Then
            MsgBox(xFormatFehler, MsgBoxStyle.Information, xProduktName)
            txtspalte35.Focus()
        Else
            txtspalte35.Text = xFormatFehler
        End If
    End Sub
    Private Sub txtspalte36_Validated(sender As Object, e As EventArgs) Handles txtspalte36.Validated
        xFormatFehler = FormatWertPruefen(txtspalte36.Text, txtdbformat36.Text)
        If xFormatFehler Like "Nur*" Then
            MsgBox(xFormatFehler, MsgBoxStyle.Information, xProduktName)
            txtspalte36.Focus()
        Else
            txtspalte36.Text = xFormatFehler
        End If
    End Sub
    Private Sub txtspalte37_Validated(sender As Object, e As EventArgs) Handles txtspalte37.Validated
        xFormatFehler = FormatWertPruefen(txtspalte37.Text, txtdbformat37.Text)
        If xFormatFehler Like "Nur*" Then
            MsgBox(xFormatFehler, MsgBoxStyle.Information, xProduktName)
            txtspalte37.Focus()
        Else
            txtspalte37.Text = xFormatFehler
        End If
    End Sub

    Private Sub txtspalte38_Validated(sender As Object, e As EventArgs) Handles txtspalte38.Validated
        ' Same as slot 32; a value chosen in cbgruppe38 also passes through here when txtspalte38
        ' loses focus.
        xFormatFehler = FormatWertPruefen(txtspalte38.Text, txtdbformat38.Text)
        If xFormatFehler Like "Nur*" Then
            MsgBox(xFormatFehler, MsgBoxStyle.Information, xProduktName)
            txtspalte38.Focus()
        Else
            txtspalte38.Text = xFormatFehler
        End If
    End Sub
    Private Sub txtspalte39_Validated(sender As Object, e As EventArgs) Handles txtspalte39.Validated
        xFormatFehler = FormatWertPruefen(txtspalte39.Text, txtdbformat39.Text)
        If xFormatFehler Like "Nur*" Then
            MsgBox(xFormatFehler, MsgBoxStyle.Information, xProduktName)
            txtspalte39.Focus()
        Else
            txtspalte39.Text = xFormatFehler
        End If
    End Sub

    Private Sub txtspalte40_Validated(sender As Object, e As EventArgs) Handles txtspalte40.Validated
        ' Same as slot 32; the result replaces what cbgruppe40 copied into txtspalte40.
        xFormatFehler = FormatWertPruefen(txtspalte40.Text, txtdbformat40.Text)
        If xFormatFehler Like "Nur*" Then
            MsgBox(xFormatFehler, MsgBoxStyle.Information, xProduktName)
            txtspalte40.Focus()
        Else
            txtspalte40.Text = xFormatFehler
        End If
    End Sub
End Class
