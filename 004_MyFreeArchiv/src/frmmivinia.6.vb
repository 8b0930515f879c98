' Loads rows of tbldokumente into the DGVFormDokumente grid, counts matching rows, and marks or
' unmarks documents by writing xpwid into spalte26 and the current txtID into spalte27 or
' spalte33. Every database method opens the shared con, sets CommandText on the shared cmd, runs
' it and closes con, so each expects con to be closed when it is called. The marking methods first
' reset every row already tagged with xpwid to '0' and then tag the new selection, and
' DatenbanksehenDokumenteSelektionXPWID_AlterZugriff reads exactly those tagged rows back. The
' remaining methods set tooltips, clear the input controls, lock saving in mode "Z" and fill the
' status bar.
Imports System.Data.SqlClient
Imports FirebirdSql.Data.FirebirdClient

Partial Public Class frmmivinia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the current selection: every row with ablage 'nein', spalte7 '1' and spalte26 equal to
    ''' xpwid, sorted by spalte9, after the grid has been emptied, so a repeated call replaces the
    ''' content instead of adding to it.
    ''' </summary>
    Sub DatenbanksehenDokumenteSelektionXPWID_AlterZugriff()
        Me.Cursor = Cursors.WaitCursor
        ' The grid stays hidden while rows are added one by one and is shown again after the Try
        ' block, also when the query has failed.
        DGVFormDokumente.Visible = False
        Dim xGruppe As String = txtgruppe.Text
        con.Open()
        Try

            cmd.CommandText = "select * from tbldokumente where ablage = 'nein' and spalte7 = '1' and spalte26 = '" + xpwid + "'" + " ORDER BY spalte9 ASC"

            reader = cmd.ExecuteReader
            Dim n As Integer
            DGVFormDokumente.Rows.Clear()
            While reader.Read()

                With DGVFormDokumente
                    n = .Rows.Add()
                    ' RTrim strips trailing blanks from the values. These five columns are read
                    ' without a DBNull check, so a NULL in one of them raises a cast error that
                    ' ends in the Catch and leaves the grid holding only the rows added before it.
                    .Rows(n).Cells("txtbildid").Value = RTrim(reader("id"))
                    .Rows(n).Cells("txtbildpfad").Value = RTrim(reader("spalte2"))
                    .Rows(n).Cells("txtartid").Value = RTrim(reader("spalte1"))
                    .Rows(n).Cells("tpos").Value = RTrim(reader("spalte3"))
                    .Rows(n).Cells("bildbesch").Value = RTrim(reader("spalte4"))
                    ' Optional columns are copied only when not NULL, so their cells simply stay
                    ' empty.
                    If Not IsDBNull(reader("spalte6")) = True Then
                        .Rows(n).Cells("tlastwritedatum").Value = RTrim(reader("spalte6"))
                    End If
                    If Not IsDBNull(reader("spalte8")) = True Then
                        .Rows(n).Cells("tldateilength").Value = RTrim(reader("spalte8"))
                    End If
                    If Not IsDBNull(reader("spalte9")) = True Then
                        .Rows(n).Cells("tlfilename").Value = RTrim(reader("spalte9"))
                    End If
                    If Not IsDBNull(reader("spalte10")) = True Then
                        .Rows(n).Cells("tlfileart").Value = RTrim(reader("spalte10"))
                    End If

                    If Not IsDBNull(reader("spalte14")) = True Then
                        .Rows(n).Cells("tbldmsid").Value = RTrim(reader("spalte14"))
                    End If
                    If Not IsDBNull(reader("spalte15")) = True Then
                        .Rows(n).Cells("tblnurpfad").Value = RTrim(reader("spalte15"))
                    End If
                    If Not IsDBNull(reader("spalte16")) = True Then
                        .Rows(n).Cells("tblordnerstruktur").Value = RTrim(reader("spalte16"))
                    End If
                    If Not IsDBNull(reader("spalte17")) = True Then
                        .Rows(n).Cells("tblordnerstrukturorginal").Value = RTrim(reader("spalte17"))
                    End If
                    If Not IsDBNull(reader("spalte24")) = True Then
                        .Rows(n).Cells("tblornerstrukturid").Value = RTrim(reader("spalte24"))
                    End If
                End With
            End While
            reader.Close()
        Catch myerror As Exception
            ' The fixed message comes first, then the exception text in a second box.
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, xProduktName)
            MsgBox(myerror.Message)
        Finally
            ' Finally closes con both after a normal read and after an exception.
            con.Close()
        End Try
        DGVFormDokumente.Visible = True
        txtdatensätze2.Text = DGVFormDokumente.Rows.Count
        ' The two loaders leave different values here: 0 after this one and 1 after
        ' DatenbanksehenDokumenteOCR.
        xZugriffDatenbank = 0
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Counts the active rows for the current group and record ID and keeps the count in
    ''' xDokumenteAnzahl1. There is no Try block, so an exception from Open or ExecuteScalar goes to
    ''' the caller.
    ''' </summary>
    Sub DatenbankDokumenteOCRCount()
        Dim xGruppe As String = txtgruppe.Text
        con.Open()
        xCmdCommandText = "select count(*) from tbldokumente where ablage = 'nein' and spalte7 = '1'"
        ' KUNDE and LIEFERANT match the ID in spalte30 with the group in spalte40, while VERKAUF
        ' and EINKAUF use spalte33 and spalte38. Any other group adds no filter and counts all
        ' active rows.
        Select Case xGruppe
            Case "KUNDE"
                ' Doubling single quotes keeps the ID one SQL literal, e.g. O'Neil becomes
                ' 'O''Neil'. xGruppe goes in unescaped because at this point it equals the Case
                ' literal.
                xCmdCommandText += " and spalte30 = '" & txtID.Text.Replace("'", "''") & "' and spalte40 = '" & xGruppe & "'"
            Case "VERKAUF"
                xCmdCommandText += " and spalte33 = '" & txtID.Text.Replace("'", "''") & "' and spalte38 = '" & xGruppe & "'"
            Case "LIEFERANT"
                xCmdCommandText += " and spalte30 = '" & txtID.Text.Replace("'", "''") & "' and spalte40 = '" & xGruppe & "'"
            Case "EINKAUF"
                xCmdCommandText += " and spalte33 = '" & txtID.Text.Replace("'", "''") & "' and spalte38 = '" & xGruppe & "'"
        End Select

        cmd.CommandText = xCmdCommandText
        Dim n As Integer
        ' CInt turns the scalar into an Integer whatever numeric type the provider returns for
        ' count(*).
        n = CInt(cmd.ExecuteScalar)
        ' A count of zero leaves xDokumenteAnzahl1 at its earlier value.
        If n > 0 Then
            xDokumenteAnzahl1 = n
        End If

        con.Close()
    End Sub
    ''' <summary>
    ''' Appends the documents whose spalte22 carries the record ID between markers. The grid is not
    ''' cleared here, so the rows are added after any that are already present.
    ''' </summary>
    Sub DatenbanksehenDokumenteOCR()
        DGVFormDokumente.Visible = False
        Dim xGruppe As String = txtgruppe.Text

        con.Open()
        Try
            xCmdCommandText = "select * from tbldokumente where ablage = 'nein' and spalte7 = '1'"
            Select Case xGruppe
                Case "KUNDE"
                    ' With txtID 4711 the filter becomes spalte22 like '%@KID@4711@KID@%'. VERKAUF
                    ' uses @OID@ in the same way, and any other group gets no extra filter.
                    xCmdCommandText += " and spalte22 like '%@KID@" & txtID.Text.Replace("'", "''") & "@KID@%'"
                Case "VERKAUF"
                    xCmdCommandText += " and spalte22 like '%@OID@" & txtID.Text.Replace("'", "''") & "@OID@%'"
            End Select
            xCmdCommandText += " ORDER BY spalte9 ASC"
            cmd.CommandText = xCmdCommandText

            reader = cmd.ExecuteReader
            Dim n As Integer
            While reader.Read()

                With DGVFormDokumente
                    n = .Rows.Add()
                    .Rows(n).Cells("txtbildid").Value = RTrim(reader("id"))
                    .Rows(n).Cells("txtbildpfad").Value = RTrim(reader("spalte2"))
                    ' Every row shows the current txtID instead of the stored spalte1.
                    .Rows(n).Cells("txtartid").Value = txtID.Text
                    .Rows(n).Cells("tpos").Value = RTrim(reader("spalte3"))
                    .Rows(n).Cells("bildbesch").Value = RTrim(reader("spalte4"))
                    If Not IsDBNull(reader("spalte6")) = True Then
                        .Rows(n).Cells("tlastwritedatum").Value = RTrim(reader("spalte6"))
                    End If
                    If Not IsDBNull(reader("spalte8")) = True Then
                        .Rows(n).Cells("tldateilength").Value = RTrim(reader("spalte8"))
                    End If
                    If Not IsDBNull(reader("spalte9")) = True Then
                        .Rows(n).Cells("tlfilename").Value = RTrim(reader("spalte9"))
                    End If
                    If Not IsDBNull(reader("spalte10")) = True Then
                        .Rows(n).Cells("tlfileart").Value = RTrim(reader("spalte10"))
                    End If

                    If Not IsDBNull(reader("spalte14")) = True Then
                        ' Here spalte14 only decides whether the cell is filled. The value is
                        ' built from gid and dmsnamekriegfb, e.g. "12-abc".
                        .Rows(n).Cells("tbldmsid").Value = gid + "-" + dmsnamekriegfb
                    End If
                    If Not IsDBNull(reader("spalte15")) = True Then
                        .Rows(n).Cells("tblnurpfad").Value = RTrim(reader("spalte15"))
                    End If
                    If Not IsDBNull(reader("spalte16")) = True Then
                        .Rows(n).Cells("tblordnerstruktur").Value = RTrim(reader("spalte16"))
                    End If
                    If Not IsDBNull(reader("spalte17")) = True Then
                        .Rows(n).Cells("tblordnerstrukturorginal").Value = RTrim(reader("spalte17"))
                    End If
                    If Not IsDBNull(reader("spalte24")) = True Then
                        .Rows(n).Cells("tblornerstrukturid").Value = RTrim(reader("spalte24"))
                    End If
                End With
            End While
            reader.Close()
        Catch myerror As Exception
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, xProduktName)
            MsgBox(myerror.Message)
        Finally
            con.Close()
        End Try
        DGVFormDokumente.Visible = True

        txtdatensätze2.Text = DGVFormDokumente.Rows.Count
        xZugriffDatenbank = 1

    End Sub


    ''' <summary>
    ''' Releases the selection: every row tagged with xpwid gets '0' in spalte26 and spalte27. xpwid
    ''' is inserted without quotes, so the database receives it as a plain literal. An error is
    ''' shown, and con is still closed afterwards because the Catch handles it.
    ''' </summary>
    Sub DatenbankDokumenteMarkierenauf0()
        con.Open()
        Try
            xCommandText = "update tbldokumente set spalte26 = '0', spalte27 = '0'"
            xCommandText += " where spalte26 = " & xpwid
            cmd.CommandText = xCommandText
            Dim n As Integer
            n = cmd.ExecuteNonQuery()
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
        con.Close()

    End Sub

    ''' <summary>
    ''' Selects all active documents, or only those whose spalte19 contains the search text. The old
    ''' tags are cleared in a first statement with its own connection cycle, and a failure there is
    ''' shown but does not stop the tagging step.
    ''' </summary>
    Sub DatenbankDokumenteMarkierenSelektionAlles()
        ''auf 0 setzen !!
        Me.Cursor = Cursors.WaitCursor

        Dim n, Z As Integer
        Z = DGVFormDokumente.Rows.Count - 1

        con.Open()
        Try
            xCommandText = "update tbldokumente set spalte26 = '0', spalte27 = '0'"
            xCommandText += " where spalte26 = " & xpwid
            cmd.CommandText = xCommandText
            n = cmd.ExecuteNonQuery()
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
        con.Close()

        con.Open()
        Try
            ' In VB, comparing with vbNullString is true for both Nothing and "", so either value
            ' takes the unfiltered branch. The filter text itself comes from xnewfilesearch.
            If xsearchfile = vbNullString Then
                xCommandText = "update tbldokumente set spalte26 = '" & xpwid & "' , spalte27 = '" & txtID.Text.Replace("'", "''") & "'"
                xCommandText += " where ablage = 'nein' and spalte7 = '1' "
            Else
                xCommandText = "update tbldokumente set spalte26 = '" & xpwid & "' , spalte27 = '" & txtID.Text.Replace("'", "''") & "'"
                ' UPPER on the column and ToUpper on the text make the match case-insensitive:
                ' "rechnung" becomes like '%RECHNUNG%'.
                xCommandText += " where ablage = 'nein' and spalte7 = '1' and UPPER(spalte19) like '%" & xnewfilesearch.ToUpper.Replace("'", "''") & "%'"

            End If

            cmd.CommandText = xCommandText
            n = cmd.ExecuteNonQuery()
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
        con.Close()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Selects the documents of the current record: after the reset, rows whose spalte5 equals the
    ''' group and spalte1 equals txtID are tagged with xpwid and the ID. Extra group-specific
    ''' statements then tag linked rows. Each runs in its own Open/Try/Close, so one failing does
    ''' not stop the later ones.
    ''' </summary>
    Sub DatenbankDokumenteMarkierenSelektion()
        Dim n, Z As Integer
        Z = DGVFormDokumente.Rows.Count - 1
        Dim xgruppe As String = txtgruppe.Text
        '' auf 0 setzen !!!
        con.Open()
        Try
            xCommandText = "update tbldokumente set spalte26 = '0', spalte27 = '0'"
            xCommandText += " where spalte26 = " & xpwid
            cmd.CommandText = xCommandText
            n = cmd.ExecuteNonQuery()
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
        con.Close()

        con.Open()
        Try
            xCommandText = "update tbldokumente set spalte26 = '" & xpwid & "' , spalte27 = '" & txtID.Text.Replace("'", "''") & "'"
            xCommandText += " where spalte5 = '" & xgruppe.Replace("'", "''") & "'"

            xCommandText += " and ablage = 'nein' and spalte7 = '1' and spalte1 = '" & txtID.Text.Replace("'", "''") & "'"
            cmd.CommandText = xCommandText
            n = cmd.ExecuteNonQuery()
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
        con.Close()

        ' The pattern needs exactly ten characters with J in second place: "NJNNNNNNNN" matches,
        ' but "NNNNNNNNNN" and a nine-character text do not.
        If xgruppe = "KUNDE" And txtzuordnung.Text Like "?J????????" Then
            con.Open()
            Try
                '' update, wenn Zuordnung bei Kunden Andrucknummer von Bestellungen eingetragen ist
                xCommandText = "update tbldokumente set spalte26 = '" & xpwid & "'"
                xCommandText += " where spalte5 = 'VERKAUF'"

                ' xgruppe is "KUNDE" in this branch, so this matches the same spalte30/spalte40
                ' link that DatenbankDokumenteOCRCount counts for KUNDE. Only spalte26 is set and
                ' spalte27 keeps its value.
                xCommandText += " and ablage = 'nein' and spalte7 = '1' and spalte30 = '" & txtID.Text.Replace("'", "''") & "' and spalte40 = '" & xgruppe & "'"
                cmd.CommandText = xCommandText
                n = cmd.ExecuteNonQuery()
            Catch myerror As Exception
                MsgBox(myerror.Message)
            End Try
            con.Close()

            con.Open()
            Try
                '' update, wenn Zuordnung bei Kunden Andrucknummer von Einkauf eingetragen ist
                xCommandText = "update tbldokumente set spalte26 = '" & xpwid & "'"
                xCommandText += " where spalte5 = 'EINKAUF'"

                xCommandText += " and ablage = 'nein' and spalte7 = '1' and spalte30 = '" & txtID.Text.Replace("'", "''") & "' and spalte40 = '" & xgruppe & "'"
                cmd.CommandText = xCommandText
                n = cmd.ExecuteNonQuery()
            Catch myerror As Exception
                MsgBox(myerror.Message)
            End Try
            con.Close()
        End If

        '' ######################################################
        '' update, wenn Gruppe VERKAUF ist
        '' Auftragsdokumente kommen mit !!! BIS 27.04.2016
        If xgruppe = "VERKAUF" Then
            con.Open()
            Try
                ' The WHERE clause already requires spalte33 = txtID, so rewriting spalte33 leaves
                ' it unchanged and the only effect is the tag in spalte26.
                xCommandText = "update tbldokumente set spalte26 = '" & xpwid & "' , spalte33 = '" & txtID.Text.Replace("'", "''") & "'"
                xCommandText += " where spalte38 = 'VERKAUF'"

                xCommandText += " and ablage = 'nein' and spalte7 = '1' and spalte33 = '" & txtID.Text.Replace("'", "''") & "'"
                cmd.CommandText = xCommandText
                n = cmd.ExecuteNonQuery()
            Catch myerror As Exception
                MsgBox(myerror.Message)
            End Try
            con.Close()

        End If
        '' ########################################
        '' Vom 04.09.2015 -> geändert von LIEFERANT auf  EINKAUF, weil zwischen EINKAUF und LIEFERANT unterschieden
        '' wurde (Zuordnung); mal war auch das LIEFERANTENKÜRZEL mit gelaufen
        '' ########################################
        If xgruppe = "LIEFERANT" And txtzuordnung.Text Like "?J????????" Then
            '' ########################################
            '' update, wenn Zuordnungs-ArtikelNr je Lieferant ( E+12345678)
            '' ########################################

            con.Open()
            Try
                ' Unlike the KUNDE branches, this one also writes the ID to spalte27 and does not
                ' check spalte40.
                xCommandText = "update tbldokumente set spalte26 = '" & xpwid & "' , spalte27 = '" & txtID.Text.Replace("'", "''") & "'"
                xCommandText += " where spalte5 = 'EINKAUF'"
                xCommandText += " and ablage = 'nein' and spalte7 = '1' and spalte30 = '" & txtID.Text.Replace("'", "''") & "'"
                cmd.CommandText = xCommandText
                n = cmd.ExecuteNonQuery()
            Catch myerror As Exception
                MsgBox(myerror.Message)
            End Try
            con.Close()
        End If
        '' update, wenn Gruppe = EINKAUF ist
        '' Auftragsdokumente kommen mit  BIS 27.04.2016
        If xgruppe = "EINKAUF" Then
            '' ########################################
            '' update, wenn Zuordnungs-Einkaufs ID Lieferant
            '' ########################################
            con.Open()
            Try
                ' As in the VERKAUF branch, spalte33 keeps its value and only spalte26 changes.
                xCommandText = "update tbldokumente set spalte26 = '" & xpwid & "' , spalte33 = '" & txtID.Text.Replace("'", "''") & "'"
                xCommandText += " where spalte38 = 'EINKAUF'"

                xCommandText += " and ablage = 'nein' and spalte7 = '1' and spalte33 = '" & txtID.Text.Replace("'", "''") & "'"
                cmd.CommandText = xCommandText
                n = cmd.ExecuteNonQuery()
            Catch myerror As Exception
                MsgBox(myerror.Message)
            End Try
            con.Close()

        End If
    End Sub


    ''' <summary>
    ''' The labels name function keys, but this method only sets the tooltip texts.
    ''' </summary>
    Sub ToolTip1Text()
        ToolTip1.SetToolTip(cmdspeichern, "Speichern (F1)")
        ToolTip1.SetToolTip(cmdschließen, "Fenster schließen (F10)")
        ToolTip1.SetToolTip(cmdneu, "Neu (F4)")
        ToolTip1.SetToolTip(cmdkopieren, "Kopieren (F5)")
        ToolTip1.SetToolTip(cmdzeigen, "Zeigen (F2)")
        ToolTip1.SetToolTip(cmdändern, "Bearbeiten (F3)")
        ToolTip1.SetToolTip(cmdlöschen, "Löschen")
        ToolTip1.SetToolTip(btnrueckwaerts, "Datensatz zurück (F8)")
        ToolTip1.SetToolTip(btnvorwaerts, "Datensatz vorwärts (F9)")
    End Sub
    Sub Maskeleeren()
        ' Controls holds only the direct children of each tab page, so fields inside nested
        ' containers are not cleared. The grid rows are cleared at the end.
        For Each ctrl As Control In Me.TabPage1.Controls 'Gruppe Textboxen leeren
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
        For Each ctrl As Control In Me.TabPage2.Controls 'Gruppe Textboxen leeren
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
        DGVFormDokumente.Rows.Clear()
    End Sub
    Sub Funktionen()
        ' Only mode "Z" is handled here. Other modes leave cmdspeichern as it was, so nothing in
        ' this method turns it back on.
        Select Case txtModus.Text
            Case "Z"
                cmdspeichern.Enabled = False
        End Select
    End Sub
    Sub Labeltext()
        ' xSoftwareArt "A" selects the freeware text, and any other value selects the full version
        ' text.
        If xSoftwareArt = "A" Then
            xToolStripStatusLabel3Text = "Lizenzart : FREEWARE"
        Else
            xToolStripStatusLabel3Text = "Lizenzart : VOLLVERSION"
        End If


        ToolStripStatusLabel1.Text = "Angemeldet : " & xbenutzer & "     |"

        ' With xToolStripArt "A", the status text also gets a separator and xdatetoday after the
        ' version.
        If xToolStripArt = "A" Then
            ToolStripStatusLabel2.Text = xToolStripStatusLabel2Text + xversion + "    |     " & xdatetoday
        Else
            ToolStripStatusLabel2.Text = xToolStripStatusLabel2Text + xversion
        End If

        ToolStripStatusLabel3.Text = xToolStripStatusLabel3Text
    End Sub
End Class
