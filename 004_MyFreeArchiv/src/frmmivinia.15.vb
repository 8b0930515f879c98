' Code-behind for the archive document form. Load empties the temporary folders, takes its group,
' name and ID from shared variables and clears them afterwards. It then checks permissions and can
' end the whole application if they fail, before it trims the tab pages, builds the tree and
' menus, and widens DGVForm1. The form moves between display mode "Z" and edit mode "B": cmdändern
' makes both grids editable and disables the assignment buttons, while cmdzeigen and cmdspeichern
' lock the grids again and restore the menu states. Function keys F1–F10 go through KeyDown to the
' matching buttons, but only while that button is enabled.
Imports System.Data.SqlClient
Imports FirebirdSql.Data.FirebirdClient
Imports System.Drawing.Font
Partial Public Class frmmivinia
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------------------------------------------------------------
    Private Sub frmmivinia_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' Shows the wait cursor for the whole load, which can be long because of the file clean-up
        ' and the tree and menu building below. The cursor goes back to default at the end of the
        ' method.
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        DGVForm2.Rows.Clear()
        DGVForm3.Rows.Clear()
        DGVForm4.Rows.Clear()
        xMaskeStart = 0
        '-----Standard Ländereinstellung----------------------
        ProviderStandardFB()

        'XMASKESTART---------------------------------------------------------------------------------------------------------------------------------------------------------
        '--TMP AUTOMATISCH LEEREN / NUR ZUM TESTEN-------------------------------------------------------------------------------------------------------------
        Try
            ' Any failure here, such as a missing TMP folder or a locked file, is swallowed by the
            ' empty Catch. The load then carries on with the files that were left.
            Dim paths() As String = System.IO.Directory.GetFiles(userDir + "\MyFreeArchiv\TMP")
            Dim path As String
            For Each path In paths
                System.IO.File.Delete(path)
            Next path
        Catch ex As Exception
        End Try

        '--C:\MJCWAWIDMSFiles AUTOMATISCH LEEREN-------------------------------------------------------------------------------------------------------------
        If (System.IO.Directory.Exists("C:\MJCWAWIDMSFiles")) Then
        Else
            ' The folder is created first, so the GetFiles call below finds it even on a first
            ' run.
            System.IO.Directory.CreateDirectory("C:\MJCWAWIDMSFiles")
        End If
        Try
            ' Deletes every file directly in the folder, but not subfolders. One file that cannot
            ' be deleted stops the rest of the loop, and the error is ignored.
            Dim paths() As String = System.IO.Directory.GetFiles("C:\MJCWAWIDMSFiles")
            Dim path As String
            For Each path In paths
                System.IO.File.Delete(path)
            Next path
        Catch ex As Exception
        End Try

        '--c:\temp

        If (System.IO.Directory.Exists("C:\temp")) Then
        Else
            System.IO.Directory.CreateDirectory("C:\temp")
        End If


        '-NACH BILDSCHIRM ÖFFNEN SCHREIBFELDER LEEREN- SONST LEERT ER BGROUND WEG ----------------------------------
        '-------------------------------------------------------------------------------------------------------------

        Maskeleeren()

        '-----------------------------------------------------------------------------------------------------
        '---------------SCHREIBFELD ÜBERGABE------------------------------------------------------------------
        txtID.Text = gid
        ' The same shared values are written here and again after FelderLesen. The second write
        ' restores lblInfo after it is cleared below, and restores anything FelderLesen may
        ' overwrite. The shared variables are only set to Nothing after that second write.
        txtspalte5.Text = gid

        '----Gruppe----------------------------
        txtgruppe.Text = dmsgruppekriegfb
        '-----Bezeichnung----------------------------
        lblInfo.Text = dmsnamekriegfb
        '-----ID----------------------------
        txtspalte14.Text = dmsidkriegfb

        '--AUTO KUNDEN ZUORDNUNG----------------
        '------JA----------
        txtzuordnung.Text = "JJNNNNNNNN"

        '--BERECHTIGUNG---------------------------
        '--PRÜFEN-----------------------------
        Berechtigung()
        ' Berechtigung reports a failed check through the shared flag xfehler. The flag is reset
        ' to "N" before leaving, so a later check does not see a stale "J". The End statement
        ' stops the whole application, not just this form.
        If xfehler = "J" Then
            xfehler = "N"
            Me.Visible = False
            Me.Close()
            End
        End If
        ' Runs only after the permission check has passed.
        Anmeldungok()


        '---RECHTE SETZEN-----------------------------------------
        RechteSetzen()
        '------------------------------------------------------------
        DatenlesenBetrieb()
        ' Clears lblInfo, which was filled from dmsnamekriegfb above. The second hand-over further
        ' down restores it.
        xmenuepunkt = Nothing
        lblInfo.Text = ""
        txtModus.Text = "Z"
        '-----Hintergrundfarbe TABPage----------------------------------
        Me.BackColor = xTabPageColor
        ' The short and long mask names are used once, then cleared, so the next form opened does
        ' not inherit them.
        txtkdkurz.Text = xMaskNameKurz
        txtkdlang.Text = xMaskNameLang
        xMaskNameKurz = Nothing
        xMaskNameLang = Nothing
        '-----Hintergrundfarbe TABPage----------------------------------
        TabPage1.BackColor = xTabPageColor
        TabPage2.BackColor = xTabPageColor
        TabPage3.BackColor = xTabPageColor
        '-----Tabellen Zeichnen---------------------------------
        DGVFormDokumente.EnableHeadersVisualStyles = False
        ' EnableHeadersVisualStyles is set to False first. Otherwise the system theme would
        ' override the header back colours set here.
        DGVFormDokumente.ColumnHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVFormDokumente.RowHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVFormDokumente.RowsDefaultCellStyle.BackColor = xFelderTabelleDefaultColor

        '-----Tabellen Zeichnen---------------------------------
        DGVForm1.EnableHeadersVisualStyles = False
        DGVForm1.ColumnHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVForm1.RowHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVForm1.RowsDefaultCellStyle.BackColor = xFelderTabelleDefaultColor

        '---ScrollBar Automatisch bei Overflow in der Form(Panel,Tabpage,GroupBox S Später)
        For Each xcontrol As TabPage In TabControl1.Controls.OfType(Of TabPage)()
            ' Every tab page scrolls when its contents overflow, instead of clipping them.
            xcontrol.AutoScroll = True
        Next

        '--SORTIEREN AUSGESCHALTEN----------------------------------------
        For Each column As DataGridViewColumn In DGVFormDokumente.Columns
            ' Sorting is turned off on both grids, so clicking a header cannot reorder the rows.
            column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next column
        For Each column As DataGridViewColumn In DGVForm1.Columns
            column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next column


        '-----------------------------------------------------------------------------------------
        Funktionen()
        '-----------------------------------------------------------------------------------------
        FelderFarbeDefault()

        ' RechteSetzen is called again after FelderLesen, so the rights win over whatever the
        ' field reading has enabled.
        FelderLesen()
        '------------RECHTE SETZEN --------------------------------------
        '---MUSS 2 X HIER STEHEN ALS LETZTE ZEILEN IM FORM LOAD-----------------------
        RechteSetzen()
        '------------------------------------------------------------

        '------------------------------------------------------------------------------------------------------------

        '-----Anzeigefelder Setzen-----------------------------------------------
        Me.Text = xMaskenName + xanzeigen


        '-----------------------------------------------------------------------------------------------------
        '---------------SCHREIBFELD ÜBERGABE------------------------------------------------------------------
        txtID.Text = gid
        txtspalte5.Text = gid
        '----Gruppe----------------------------
        txtgruppe.Text = dmsgruppekriegfb
        '-----Bezeichnung----------------------------
        lblInfo.Text = dmsnamekriegfb
        '-----Datenbank Spalte----------------------------
        txtdbspalte.Text = dmsspalte
        '--------------------------------------------------------------------------------------------------------
        gid = Nothing
        ' The hand-over variables are consumed once. After this point only the text fields hold
        ' the group, name, ID and database column.
        dmsgruppekriegfb = Nothing
        dmsnamekriegfb = Nothing
        dmsidkriegfb = Nothing
        dmsspalte = Nothing

        '--------------------------------------------------------------------------------------------------------


        '-----------------------------------------------------------------------------------------
        txtdatensätze2.Text = "0"
        ' The two counters start at "0". cmdändern parses txtdatensätze4 with CInt, so it must
        ' always hold a number.
        txtdatensätze4.Text = "0"
        '---------------------------------------------------------------------------------------------------------------------------------------

        '----KEY PRÜVIEW AUF TRUE-FÜR DAS AUSLÖSEN DER ROLECHANGEEVENT IM RIGHTSCHECK - LÄUFT IM HINTERGRUND-----------------------------
        '----------------------------------------------------------------------------------------------------------------------------------
        KeyPreview = True

        '------------------------------------------------------------------
        DatenbankDokumenteCount()
        ' Both calls read the document data before the tab pages are removed and the tree is
        ' built.
        DatenbanksehenDokumenteSelektionXPWID()

        txtpfad.Visible = False
        btndatei.Visible = False
        btnvorwaerts.Visible = False
        btnrueckwaerts.Visible = False

        ProgressBar1.Visible = False
        ProgressBar2.Visible = False
        ylennodes.Text = "0"

        txtstatusbar2.Visible = False

        '-------------ZUORDNUNG KUNDENNR-----WENN GRUPPE LEER------------------------------------
        ' The register tab is selected before the others go, because Mono does not show the page
        ' that becomes selected when the selected one is removed.
        TabControl1.SelectTab(TabPage3)
        ' TabPage3 is removed only when no group was handed over. TabPage4, TabPage2 and TabPage1
        ' are always removed.
        If txtgruppe.Text = Nothing Then
            TabControl1.TabPages.Remove(TabPage3)
        End If
        TabControl1.TabPages.Remove(TabPage4)

        TabControl1.TabPages.Remove(TabPage2)
        TabControl1.TabPages.Remove(TabPage1)
        ' Selects the second remaining page. If fewer than two pages remain, SelectTab throws, and
        ' the error is ignored so the current selection stays.
        Try
            TabControl1.SelectTab(1)
        Catch ex As Exception

        End Try


        ' Reads the tree key data before the menus and TreeView1 are built from it.
        DatenbanksehenDokumenteTreeKey()

        '--------------------------------------------------------------------------------------------------------------------------------------------------------
        ImportMenue()
        MenueEintragBerechtigung()
        MenueEintragBerechtigungAlles()
        MenueEintragSuchen()

        DateiAufbauenMenueClient()
        TreeNode1Aufbau()
        xTreeView1Tag("xx", Me.TreeView1.Nodes).ToString()
        ' Selects and focuses the first node. When the tree is empty, Nodes(0) throws and the
        ' empty Catch leaves nothing selected.
        Try
            Me.TreeView1.SelectedNode = Me.TreeView1.Nodes(0)
            Me.TreeView1.Focus()
        Catch ex As Exception

        End Try

        '--------------------------------------------------------
        Dim xfont As New Drawing.Font("Courier New", 11.0F, FontStyle.Regular)
        ' A fixed-width font with a 20-pixel item height keeps the tree entries lined up.
        Me.TreeView1.Font = xfont
        Me.TreeView1.ItemHeight = 20
        Me.TreeView1.BackColor = Color.White

        Labeltext()

        '------WIRD ERST BEIM AUSWÄHLEN EINES DOCKUMENT TYPES EINGEBLEDET------------
        DGVForm1.Visible = False
        ' DGVForm1 stays hidden until the user picks a document type. cmdändern shows it again.
        Me.Visible = True


        ToolTip1Text()
        ContextMenuStrip1.Enabled = True
        ' In display mode, only document assignment is offered in the context menu. The
        ' row-delete, undo-delete and group-change items are enabled by cmdändern.
        ZeileLöschenToolStripMenuItem.Enabled = False
        ZeileLöschenAufhebenToolStripMenuItem.Enabled = False
        BGruppeÄndernToolStripMenuItem.Enabled = False
        ZuordnungDokumentToolStripMenuItem.Enabled = True

        btnneumenue.Visible = False


        Dim i = 30
        Dim k As Integer = 1
        ' Adds 11 columns with indices 49 to 59. This assumes DGVForm1 already has exactly 49
        ' columns, so that Columns(xi) is the column just added. With xi = 49 and i = 30, the
        ' first column is named "Spalte30_1"; with xi = 59, the last is "Spalte40_1". Header text
        ' and Name are the same.
        For xi = 49 To 59
            DGVForm1.Columns.Add(New DataGridViewTextBoxColumn())
            DGVForm1.Columns(xi).HeaderText = "Spalte" + CStr(i) + "_1"
            DGVForm1.Columns(xi).Name = "Spalte" + CStr(i) + "_1"
            i = i + 1
            k = k + 1
        Next xi

        DGVForm1.Visible = False

        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Runs after Load has finished and the form is on screen.
    ''' </summary>
    Private Sub frmmivinia_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        '-------Funktion Splitter Einblenden/Ausblenden ---------------------------------
        SplitterDistanceVariabel()

    End Sub
    Private Sub frmmivinia_Resize(sender As Object, e As EventArgs) Handles Me.Resize


    End Sub
    ''' <summary>
    ''' Works only because Load sets KeyPreview to True, so the form sees keys before the focused
    ''' control. The first block of checks exits when the target button is disabled. The second
    ''' block then clicks it. KeyCode holds no modifier keys, so Shift+F1 or Ctrl+F1 act like F1.
    ''' </summary>
    Private Sub frmmivinia_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode.ToString = "F1") Then
            If cmdspeichern.Enabled = False Then
                Exit Sub
            End If
        End If
        If (e.KeyCode.ToString = "F2") Then
            If cmdzeigen.Enabled = False Then
                Exit Sub
            End If
        End If
        If (e.KeyCode.ToString = "F3") Then
            If cmdändern.Enabled = False Then
                Exit Sub
            End If
        End If
        If (e.KeyCode.ToString = "F4") Then
            If cmdneu.Enabled = False Then
                Exit Sub
            End If
        End If
        If (e.KeyCode.ToString = "F5") Then
            If cmdkopieren.Enabled = False Then
                Exit Sub
            End If
        End If
        If (e.KeyCode.ToString = "F8") Then
            If btnrueckwaerts.Enabled = False Then
                Exit Sub
            End If
        End If
        If (e.KeyCode.ToString = "F9") Then
            If btnvorwaerts.Enabled = False Then
                Exit Sub
            End If
        End If
        ' F10 closes the form directly rather than clicking cmdschließen, but it is still blocked
        ' while that button is disabled.
        If (e.KeyCode.ToString = "F10") Then
            If cmdschließen.Enabled = False Then
                Exit Sub
            End If
        End If
        ' F11 is matched in both blocks but does nothing.
        If (e.KeyCode.ToString = "F11") Then
        End If
        If (e.KeyCode.ToString = "F1") Then
            cmdspeichern.PerformClick()
        End If
        If (e.KeyCode.ToString = "F2") Then
            cmdzeigen.PerformClick()
        End If
        If (e.KeyCode.ToString = "F3") Then
            cmdändern.PerformClick()
        End If
        If (e.KeyCode.ToString = "F4") Then
            cmdneu.PerformClick()
        End If
        If (e.KeyCode.ToString = "F5") Then
            cmdkopieren.PerformClick()
        End If
        If (e.KeyCode.ToString = "F8") Then
            btnrueckwaerts.PerformClick()
        End If
        If (e.KeyCode.ToString = "F9") Then
            btnvorwaerts.PerformClick()
        End If
        If (e.KeyCode.ToString = "F10") Then
            Me.Close()
        End If
        If (e.KeyCode.ToString = "F11") Then
        End If

    End Sub


    ''' <summary>
    ''' Switches the form to edit mode "B". If txtdatensätze4 is not numeric, CInt throws.
    ''' </summary>
    Private Sub cmdändern_Click(sender As Object, e As EventArgs) Handles cmdändern.Click

        ' When the count is 0, a folder must be chosen in the tree before editing can start. With
        ' any other count, an empty folder name is accepted.
        If CInt(txtdatensätze4.Text) = 0 Then
            If txttreeviewname.Text = Nothing Then
                MessageBox.Show("Bitte einen Ordner auswählen.", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End If
        End If

        ' For tree keys "23" and "50", the document type is not read. For every other key,
        ' DatenLesenDokumentenart runs and can set xfehler.
        If txttreekey.Text = "23" Or txttreekey.Text = "50" Then
        Else
            DatenLesenDokumentenart()


        End If
        ' An error from the document-type read aborts the switch to edit mode, and the flag is
        ' reset for the next check.
        If xfehler = "J" Then
            xfehler = "N"
            Exit Sub
        End If


        txtModus.Text = "B"

        BerechtigungDokumenteRollenDGVForm1()

        FelderSchreiben()
        '-----------------------------------------------------------------------
        DGVFormDokumente.ReadOnly = False
        DGVFormDokumente.AllowUserToAddRows = True
        DGVFormDokumente.AllowUserToDeleteRows = True

        DGVForm1.ReadOnly = False
        ' As .NET does for a grid that is read-only itself, the columns follow the grid (Mono keeps
        ' the designer's read-only columns locked).
        For Each spalte As DataGridViewColumn In DGVForm1.Columns : spalte.ReadOnly = False : Next
        DGVForm1.AllowUserToAddRows = True
        DGVForm1.AllowUserToDeleteRows = True
        '------------------------------------------------------------

        txtID.ReadOnly = True
        ' The ID stays locked while editing, so the record key cannot be changed.
        txtID.BackColor = xFelderFarbeDefaultColor

        DGVFormatDokumente()

        DGVFormat1()

        FelderSchreibenDGVFormDokumente()
        FelderSchreibenDGVForm1()

        DGVForm1.Visible = True

        ' The two assignment buttons stay off while editing. cmdspeichern enables them again.
        btnzuordnung.Enabled = False
        btnzuordnungobjekt.Enabled = False
        ZeileLöschenToolStripMenuItem.Enabled = True
        ZeileLöschenAufhebenToolStripMenuItem.Enabled = True
        BGruppeÄndernToolStripMenuItem.Enabled = True
        ZuordnungDokumentToolStripMenuItem.Enabled = True

        ' Reselects the tree node after the grids have been rebuilt.
        TreeView1Selektieren()

    End Sub

    ''' <summary>
    ''' Runs the mandatory-field check, then locks both grids again. txtModus is not changed here.
    ''' </summary>
    Private Sub cmdspeichern_Click(sender As Object, e As EventArgs) Handles cmdspeichern.Click

        Me.Cursor = Cursors.WaitCursor

        PflichtfelderPrüfen()

        DGVFormDokumente.ReadOnly = True
        DGVFormDokumente.AllowUserToAddRows = False
        DGVFormDokumente.AllowUserToDeleteRows = False

        DGVForm1.ReadOnly = True
        DGVForm1.AllowUserToAddRows = False
        DGVForm1.AllowUserToDeleteRows = False

        ' Resets the node counter that Load also starts at "0".
        ylennodes.Text = "0"

        Me.Cursor = Cursors.Default
        '--TRENNEN--------------------------------------------------------------
        btnzuordnung.Enabled = True
        btnzuordnungobjekt.Enabled = True
        ContextMenuStrip1.Enabled = True
        ZeileLöschenToolStripMenuItem.Enabled = False
        ZeileLöschenAufhebenToolStripMenuItem.Enabled = False
        BGruppeÄndernToolStripMenuItem.Enabled = False
        ZuordnungDokumentToolStripMenuItem.Enabled = True

    End Sub

    ''' <summary>
    ''' Returns to display mode "Z" and locks both grids against editing, adding and deleting rows.
    ''' </summary>
    Private Sub cmdzeigen_Click(sender As Object, e As EventArgs) Handles cmdzeigen.Click

        txtModus.Text = "Z"

        DGVFormDokumente.ReadOnly = True
        DGVFormDokumente.AllowUserToAddRows = False
        DGVFormDokumente.AllowUserToDeleteRows = False

        DGVForm1.ReadOnly = True
        DGVForm1.AllowUserToAddRows = False
        DGVForm1.AllowUserToDeleteRows = False

        '----OK-Diese Reihenfolge ist sehr wichtig----------------------------------------------
        DatenbankDokumenteMarkierenSelektion()
        DGVForm1Dokumente()
        DGVFormatDokumente()
        DGVFormat1()

        ' RechteSetzen, FelderFarbeDefault and FelderLesen run in the same order as in Load. After
        ' that, the document role rights for DGVForm1 are applied last, as in cmdändern.
        RechteSetzen()

        FelderFarbeDefault()
        FelderLesen()

        BerechtigungDokumenteRollenDGVForm1()
        '--TRENNEN--------------------------------------------------------------
        ContextMenuStrip1.Enabled = True
        ZeileLöschenToolStripMenuItem.Enabled = False
        ZeileLöschenAufhebenToolStripMenuItem.Enabled = False
        BGruppeÄndernToolStripMenuItem.Enabled = False
        ZuordnungDokumentToolStripMenuItem.Enabled = True
        '-------------------------------------------------------------------------------------------------------------

        TreeView1Selektieren()

    End Sub


    ''' <summary>
    ''' Closes the form. F10 leads here through KeyDown, which closes the form itself.
    ''' </summary>
    Private Sub cmdschließen_Click(sender As Object, e As EventArgs) Handles cmdschließen.Click
        Me.Close()

    End Sub

    Private Sub DGVFormDokumente_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVFormDokumente.CellClick


    End Sub

    Private Sub DGVFormDokumente_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVFormDokumente.RowsAdded


    End Sub

End Class
