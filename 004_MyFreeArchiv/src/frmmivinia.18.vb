' Event handlers of the frmmivinia form for the document grid DGVForm1 and the menu tree
' TreeView1. They mark or unmark grid rows for deletion, change the group of selected rows, open
' the assignment and document-type dialogs, and rebuild the tree and menu. Dialogs get their input
' through shared module variables set just before ShowDialog, and the selection dialog's result
' comes back through gid. After AnzahlDokumente or DokumentenartCount the handlers read the shared
' flag xfehler and reset it to "N".
Imports System.Data.OleDb
Imports FirebirdSql.Data.FirebirdClient
Imports MyFreeArchivDLL.Module1

Partial Public Class frmmivinia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every node expand re-runs BerechtigungDokumenteRollenDGVForm1 first, and the expand is never
    ''' cancelled here.
    ''' </summary>
    Private Sub TreeView1_BeforeExpand(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeExpand

        BerechtigungDokumenteRollenDGVForm1()

    End Sub

    Private Sub TabControl1_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabControl1.Selecting

    End Sub

    Private Sub ZeileLöschenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ZeileLöschenToolStripMenuItem.Click

        ' tblloeschen1 holds the current row's delete right; when it is False, nothing is marked.
        If DGVForm1.CurrentRow.Cells("tblloeschen1").Value = False Then

            MsgBox(xBerechtigungKeine, MsgBoxStyle.Information, xProduktName)

        Else

            ' Only the current row can be marked, so any fully selected rows stop the handler.
            If DGVForm1.SelectedRows.Count > 0 Then

                MsgBox("Zeilen können nicht markiert werden.", MsgBoxStyle.Information, xProduktName)
                Exit Sub

            Else


                ' lkz1 = True is the deletion mark, and the red color on every cell shows it; the
                ' undo handler reverses both.
                DGVForm1.CurrentRow.Cells("lkz1").Value = True

                For d As Integer = 0 To DGVForm1.ColumnCount - 1
                    DGVForm1.CurrentRow.Cells(d).Style.BackColor = Color.Red
                Next

                ' For software type "A" the document count is checked again after each mark
                ' change, and saving stays disabled while xfehler is "J".
                If xSoftwareArt = "A" Then

                    AnzahlDokumente()

                    If xfehler = "J" Then

                        MsgBox("Dieses ist eine FREEWARE Lizenz. Sie können maximal " & yanzahldsfreeware & " Dokumente " &
                                "anlegen.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Information")
                        cmdspeichern.Enabled = False
                    Else
                        cmdspeichern.Enabled = True

                    End If

                    xfehler = "N"

                End If

            End If

        End If

    End Sub

    Private Sub ZeileLöschenAufhebenToolStripMenuItem_Click(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) _
    Handles ZeileLöschenAufhebenToolStripMenuItem.Click

        ' This undoes the mark set by ZeileLöschen and checks no delete right.
        DGVForm1.CurrentRow.Cells("lkz1").Value = False

        For d As Integer = 0 To DGVForm1.ColumnCount - 1
            ' Column index 10 gets the edit color back and every other column the default table
            ' color.
            If d = 10 Then

                DGVForm1.CurrentRow.Cells(d).Style.BackColor = xFelderFarbeBearbeiten
            Else
                DGVForm1.CurrentRow.Cells(d).Style.BackColor = xFelderTabelleDefaultColor

            End If

        Next

        If xSoftwareArt = "A" Then

            AnzahlDokumente()

            If xfehler = "J" Then

                MsgBox("Dieses ist eine FREEWARE Lizenz. Sie können maximal " & yanzahldsfreeware & " Dokumente " & _
                        "anlegen.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Information")
                cmdspeichern.Enabled = False
            Else
                cmdspeichern.Enabled = True

            End If

            xfehler = "N"

        End If

    End Sub

    Private Sub BGruppeÄndernToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles BGruppeÄndernToolStripMenuItem.Click

        ' Two rights are needed: the row's tblbearbeiten1 and the global flag
        ' ydmsbgruppeobjektaendern; either missing stops here.
        If DGVForm1.CurrentRow.Cells("tblbearbeiten1").Value = False Then

            MsgBox(xBerechtigungKeine, MsgBoxStyle.Information, xProduktName)
            Exit Sub

        End If

        If ydmsbgruppeobjektaendern = "N" Then

            MsgBox(xBerechtigungKeine, MsgBoxStyle.Information, xProduktName)
            Exit Sub

        End If

        If DGVForm1.SelectedRows.Count > 0 Then

            ' These shared values configure the selection dialog; gid starts as "%", and the
            ' chosen group is read from gid after it closes.
            MaskName = "BGruppe"
            MaskModus = "Z"
            gid = "%"
            frmauswahlbenutzer.ShowDialog()

            Dim result As DialogResult = MessageBox.Show("Sollen diese Zuordnungen (markiert) geändert werden?", _
                                                        xProduktName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If result = DialogResult.No Then Exit Sub

            ' Every selected row gets the same value in tblanzgruppe; only the grid cells change
            ' here.
            For Each row In DGVForm1.SelectedRows
                row.Cells("tblanzgruppe").Value = gid
            Next

            gid = Nothing

        Else

            MessageBox.Show("Es muss mindestens eine Zeile markiert sein!", xProduktName, MessageBoxButtons.OK,
                            MessageBoxIcon.Error)

        End If


    End Sub


    Private Sub ZuordnungDokumentToolStripMenuItem_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) _
    Handles ZuordnungDokumentToolStripMenuItem.Click

        ' Assignment is refused for the group BETRIEB.
        If txtgruppe.Text = "BETRIEB" Then

            MsgBox("Funktion nicht erlaubt!", MsgBoxStyle.Information, xProduktName)
            Exit Sub

        End If

        ' An empty txtbildid1 means the row has no stored ID yet, so it must be saved before
        ' assigning.
        If DGVForm1.CurrentRow.Cells("txtbildid1").Value = Nothing Then

            MsgBox("Bitte zuerst speichern!", MsgBoxStyle.Information, xProduktName)
            Exit Sub

        End If

        xlblinfo = Nothing
        ' The info text is lblInfo plus a new line with the row's file name suffix and last write
        ' date, separated by " / ".
        xlblinfo = lblInfo.Text & vbNewLine & DGVForm1.CurrentRow.Cells("tbldateinamesuffix").Value & " / " & _
                    DGVForm1.CurrentRow.Cells("tlastwritedatum1").Value
        xtreekey = txttreekey.Text
        xMaskBerechtigung = txtModus.Text
        xMaskGruppe = txtgruppe.Text
        ' Cell 0 of the current row becomes xidkey, set with the tree key, mode and group before
        ' the dialog opens.
        xidkey = DGVForm1.CurrentRow.Cells(0).Value
        frmzuordnungdokumente.ShowDialog()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        ' Timer2 is switched off first, so each start gives one click.
        Timer2.Enabled = False

        Timer2.Stop()

        ' PerformClick raises Click only on a visible button, so Button2 is shown just for the
        ' call.
        Button2.Visible = True
        Button2.PerformClick()
        Button2.Visible = False

    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' The data selections run first, then the menu import and build, then the tree is built
        ' and tagged.
        DatenbankDokumenteMarkierenSelektion()
        DatenbanksehenDokumenteSelektionXPWID()

        DatenbanksehenDokumenteTreeKey()
        ImportMenue()
        MenueEintragSuchen()
        DateiAufbauenMenueClient()
        TreeNode1Aufbau()
        xTreeView1Tag("xx", TreeView1.Nodes).ToString()
        ' Selecting Nodes(0) needs TreeNode1Aufbau to have produced at least one root node.
        TreeView1.SelectedNode = TreeView1.Nodes(0)
        TreeView1.SelectedNode.Expand()
        TreeView1.Focus()
        Dim myFont As New Font("Courier New", 11, FontStyle.Regular)
        TreeView1.Font = myFont
        TreeView1.ItemHeight = 20
        TreeView1.BackColor = Color.White
        Labeltext()
        DGVForm1.Visible = False
        Me.Visible = True
        ToolTip1Text()

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        MenueEintragBerechtigung()

    End Sub


    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        ' Column name, ID value and tree key are stored before DokumentenartCount; if it leaves
        ' xfehler at "J", the flag is reset and no dialog opens, otherwise the grid is filtered by
        ' the chosen document type.
        xdbfeld = txtdbspalte.Text
        xdbfeldwert = txtID.Text
        xmenuekeysuche = txttreekey.Text
        DokumentenartCount()

        If xfehler = "J" Then

            xfehler = "N"

        Else

            frmseldokuart.ShowDialog()

            DGVForm1DokumenteSelektionDokumentenart()

        End If

    End Sub

End Class
