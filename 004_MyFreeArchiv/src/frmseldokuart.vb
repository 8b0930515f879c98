''' <summary>
''' Lets the user enter "von" (from) and "bis" (to) search values for the document fields configured
''' for the current menu key, and turns them into an SQL fragment. On load, DatenLesenDGVForm1
''' builds one grid column per field from tbldokumentenart. It then reads tblwertemengen to set
''' headers, input limits and the width|type|format entry in xara01, which DGVForm1_CellEndEdit uses
''' to validate and normalise each edited pair. btnsuchen_Click turns the filled cells into " from
''' tbldokumente where ..." text in sqldb and closes the form, and the Closing handler passes a
''' non-empty fragment to xsqldb and the clipboard. The field count kept in xanzahlfelder ties
''' column visibility, validation and query building together.
''' </summary>
Public Class frmseldokuart
    ''' <summary>
    ''' Fixed form size, applied on load and re-applied by every Resize, so the window keeps this
    ''' size.
    ''' </summary>
    Dim lngHeight As Long = 600
    Dim lngWidth As Long = 1200
    ''' <summary>
    ''' Row index returned by Rows.Add, reused by Load and DatenLesenDGVForm1.
    ''' </summary>
    Dim R As Integer
    ''' <summary>
    ''' Per-field metadata "maxlength|datatype|format|", indexed by the number in spalte9 of
    ''' tblwertemengen (0 to 9999); filled in DatenLesenDGVForm1 and split in DGVForm1_CellEndEdit.
    ''' </summary>
    Dim xara01(9999) As String
    ''' <summary>
    ''' Rebuilds the grid with row 0 ("von"), row 1 ("bis") and one column per configured field from
    ''' column 1 on, then loads per-field metadata and hides unused columns; the grid stays hidden
    ''' during the rebuild.
    ''' </summary>
    Sub DatenLesenDGVForm1()
        DGVForm1.Visible = False
        Cursor = Cursors.WaitCursor

        ' Clearing first makes the two rows added below get indexes 0 and 1, which the fixed
        ' Rows(0)/Rows(1) references rely on; it also discards the rows Load added.
        DGVForm1.Rows.Clear()

        Try
            ' An open failure is swallowed here; the query Try below reports database errors with
            ' its own messages.
            con.Open()
        Catch ex As Exception
        End Try

        With DGVForm1
            R = .Rows.Add
            .Rows.Item(R).Cells(0).Value = "von"
            .Rows(0).Cells(0).Style.BackColor = xFelderFarbeDefaultColor
            .Rows(0).Cells(0).ReadOnly = True
            R = .Rows.Add
            .Rows.Item(R).Cells(0).Value = "bis"
            .Rows(1).Cells(0).Style.BackColor = xFelderFarbeDefaultColor
            .Rows(1).Cells(0).ReadOnly = True
        End With

        Dim i As Integer = 0
        Try
            ' Selects the active fields for the current menu key, with quotes doubled;
            ' ABS(spalte5) sorts numerically, so the column order follows spalte5.
            cmd.CommandText = "select * from tbldokumentenart where ablage = 'nein' and spalte4 = 'P' and spalte6 = '" & Replace(xmenuekeysuche, "'", "''") & "' and spalte11 = 'J' order by ABS(spalte5)"
            reader = cmd.ExecuteReader
            Dim c As Integer = 1
            Do While reader.Read
                With DGVForm1
                    ' Column c (starting at 1) takes spalte15 as header and name; the name later
                    ' serves as SQL column name in btnsuchen_Click and as lookup key in
                    ' tblwertemengen.
                    .Columns(c).HeaderText = RTrim(reader.Item("spalte15"))
                    .Columns(c).Name = RTrim(reader.Item("spalte15"))
                    .Columns(c).Width = 200
                    ' Only fields flagged spalte12 = "J" allow a separate "bis" value; otherwise
                    ' the bis cell is locked and the field is searched by its "von" value.
                    If RTrim(reader.Item("spalte12")) = "J" Then
                        DGVForm1.Rows(1).Cells(c).ReadOnly = False
                        DGVForm1.Rows(1).Cells(c).Style.BackColor = xFelderFarbeBearbeiten
                    Else
                        DGVForm1.Rows(1).Cells(c).ReadOnly = True
                        DGVForm1.Rows(1).Cells(c).Style.BackColor = xFelderFarbeDefaultColor
                    End If


                    ' The field matching xdbfeld is preset to xdbfeldwert in both rows and locked,
                    ' so btnsuchen_Click always adds a condition for it.
                    If RTrim(reader.Item("spalte15")) = xdbfeld Then
                        DGVForm1.Rows(0).Cells(c).ReadOnly = True
                        DGVForm1.Rows(0).Cells(c).Style.BackColor = xFelderFarbeDefaultColor
                        DGVForm1.Rows(1).Cells(c).ReadOnly = True
                        DGVForm1.Rows(1).Cells(c).Style.BackColor = xFelderFarbeDefaultColor

                        DGVForm1.Rows(0).Cells(c).Value = xdbfeldwert
                        DGVForm1.Rows(1).Cells(c).Value = xdbfeldwert

                    End If
                    c = c + 1
                    i = i + 1
                End With
            Loop
            reader.Close()
        Catch ex As Exception
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", vbCritical, xProduktName)
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try

        DGVForm1.Columns(0).HeaderText = "Bereich"
        ' i now holds the number of fields read; stored in xanzahlfelder, it bounds the metadata
        ' loop, the column visibility and the query loop in btnsuchen_Click.
        Dim xanzahlfelddokuart As Integer = i
        xanzahlfelder.Text = xanzahlfelddokuart

        Try
            con.Open()


            ' One tblwertemengen query per field column, matched on spalte6 by column name; each
            ' reader is closed before the next ExecuteReader on the shared cmd.
            For i = 0 To xanzahlfelddokuart - 1
                With DGVForm1
                    cmd.CommandText = "select * from tblwertemengen where spalte6 = '" & Replace(.Columns(i + 1).Name, "'", "''") & "'"
                    reader = cmd.ExecuteReader
                    Dim spaltennummer As String
                    Do While reader.Read
                        ' Replaces the spalte15 header with the display label from spalte1.
                        .Columns(i + 1).HeaderText = RTrim(reader.Item("spalte1"))
                        spaltennummer = reader.Item("spalte9")
                        ' Entry layout is "spalte7|spalte2|spalte13|", i.e. max length, data type
                        ' and format; e.g. "10|INTEGER|0|" splits into 10, INTEGER, "0" and an
                        ' empty trailing element.
                        xara01(spaltennummer) = reader.Item("spalte7") & "|"
                        xara01(spaltennummer) += reader.Item("spalte2") & "|"
                        xara01(spaltennummer) += reader.Item("spalte13") & "|"
                        ' Requires a column named "spalte" followed by the spalte9 value;
                        ' MaxInputLength repeats the length stored first in the entry.
                        DirectCast(DGVForm1.Columns("spalte" & spaltennummer), DataGridViewTextBoxColumn).MaxInputLength = reader.Item("spalte7")
                    Loop
                    reader.Close()
                End With
            Next
        Catch ex As Exception
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf, Daten lesen", vbCritical, xProduktName)
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try

        ' Columns 1 to 10 are first shown, then those beyond the field count are hidden again;
        ' with 10 or more fields the second loop does nothing.
        For i = 1 To 10
            DGVForm1.Columns(i).Visible = True
        Next
        For i = CInt(xanzahlfelder.Text) + 1 To 10
            DGVForm1.Columns(i).Visible = False
        Next

        DGVForm1.Visible = True
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' A built fragment is published to xsqldb and the clipboard; closing without searching leaves
    ''' sqldb empty, so xsqldb keeps its previous value. The text box is cleared either way.
    ''' </summary>
    Private Sub frmseldokuart_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If sqldb.Text = vbNullString Then
        Else
            xsqldb = sqldb.Text
            My.Computer.Clipboard.SetText(xsqldb)
        End If
        sqldb.Text = vbNullString
    End Sub

    ''' <summary>
    ''' Sets colours, font, fixed size and centred position while invisible, then builds the grid;
    ''' the "von"/"bis" rows added here are replaced by DatenLesenDGVForm1, which clears the rows
    ''' first.
    ''' </summary>
    Private Sub frmseldokuart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        menuekeysuche.Text = xmenuekeysuche
        sqldb.Text = vbNullString
        ProviderStandardFB()
        Me.Text = "Dokumentenart - Suche -"
        Cursor.Current = Cursors.WaitCursor
        Me.Visible = False
        Me.BackColor = xTabPageColor
        DGVForm1.EnableHeadersVisualStyles = False
        DGVForm1.ColumnHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVForm1.RowHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVForm1.Font = xTextFont
        Me.Height = lngHeight
        Me.Width = lngWidth
        ' Centres on the primary screen's working area; e.g. a width of 1920 gives Left = (1920 -
        ' 1200) / 2 = 360.
        Me.Left = CInt((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2)
        Me.Top = CInt((Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2)
        With DGVForm1
            R = .Rows.Add
            .Rows(R).Cells(0).Value = "von"
            R = .Rows.Add
            .Rows(R).Cells(0).Value = "bis"
        End With
        DatenLesenDGVForm1()
        anzabf01.Text = "0"
        Me.Visible = True
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Any resize snaps back to 1200 x 600 and re-centres the form.
    ''' </summary>
    Private Sub frmseldokuart_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Height = lngHeight
        Me.Width = lngWidth
        Me.Left = CInt((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2)
        Me.Top = CInt((Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2)
    End Sub

    Private Sub frmseldokuart_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
    End Sub

    ''' <summary>
    ''' Validates and normalises the von/bis pair of the edited column by the data type stored in
    ''' xara01; invalid input clears both cells of that column and shows a message.
    ''' </summary>
    Private Sub DGVForm1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVForm1.CellEndEdit
        Dim xnr As Integer
        Dim xspaltennummer As String
        Dim xara02(10) As String
        Dim xara03(10) As String
        Dim xcspalte, xdatentyp, xformat As String

        xcspalte = DGVForm1.Columns(DGVForm1.CurrentCell.ColumnIndex).Name
        Dim x03 As String = xcspalte
        ' Takes the four characters after "spalte" (indexes 6 to 9), so column names need at least
        ' ten characters; e.g. "spalte0012" yields "0012", which converts to xara01 index 12.
        xspaltennummer = xcspalte.Substring(6, 4)

        ' Elements 0, 1 and 2 hold width, data type and format; the type is upper-cased so the
        ' Case labels match. A type matching no Case leaves the cells unchanged.
        xara02 = Split(xara01(xspaltennummer), "|")
        Dim xspaltenbreite As Integer = xara02(0)
        xdatentyp = (xara02(1)).ToUpper
        xformat = xara02(2)

        Select Case xdatentyp
            Case "INTEGER"
                ' Numeric input is reformatted with the stored format; an empty editable bis
                ' copies von and an empty von copies bis, so entering one value searches for
                ' exactly that value.
                If IsNumeric(DGVForm1.CurrentRow.Cells(x03).Value) Then
                    DGVForm1.CurrentRow.Cells(x03).Value = Format(CDec(DGVForm1.CurrentRow.Cells(x03).Value), xformat)
                    If DGVForm1.Rows(1).Cells(x03).ReadOnly() Then
                    Else
                        If DGVForm1.Rows(1).Cells(x03).Value Is Nothing Then
                            DGVForm1.Rows(1).Cells(x03).Value = DGVForm1.Rows(0).Cells(x03).Value
                        End If
                    End If
                    If DGVForm1.Rows(0).Cells(x03).Value Is Nothing Then
                        DGVForm1.Rows(0).Cells(x03).Value = DGVForm1.Rows(1).Cells(x03).Value
                    End If
                    If Not DGVForm1.Rows(1).Cells(x03).Value Is Nothing Then
                        ' A von greater than bis (as Integer) is rejected; e.g. von 20 and bis 10
                        ' clears both cells.
                        If CInt(DGVForm1.Rows(0).Cells(x03).Value) <= CInt(DGVForm1.Rows(1).Cells(x03).Value) Then
                            xara03(xnr) += " and " & x03 & " <= " & DGVForm1.Rows(1).Cells(x03).Value
                        Else
                            DGVForm1.Rows(0).Cells(x03).Value = Nothing
                            DGVForm1.Rows(1).Cells(x03).Value = Nothing
                            MsgBox("Auswahl nicht erlaubt.", vbOKOnly + vbInformation, xProduktName)
                            Exit Sub
                        End If
                    End If
                Else
                    DGVForm1.Rows(0).Cells(x03).Value = Nothing
                    DGVForm1.Rows(1).Cells(x03).Value = Nothing
                    MsgBox("Nur numerische Werte erlaubt.", vbOKOnly + vbInformation, xProduktName)
                    Exit Sub
                End If

            ' For text fields, numeric values are formatted and compared as numbers, while other
            ' text is only mirrored between empty cells.
            Case "ALPHANUMERISCH"
                If DGVForm1.CurrentRow.Cells(x03).ReadOnly() Then

                Else

                End If
                If IsNumeric(DGVForm1.Rows(0).Cells(x03).Value) Then
                    DGVForm1.Rows(0).Cells(x03).Value = Format(CDec(DGVForm1.Rows(0).Cells(x03).Value), xformat)
                    If DGVForm1.Rows(1).Cells(x03).ReadOnly() Then
                    Else
                        If IsNumeric(DGVForm1.Rows(1).Cells(x03).Value) Then
                            If DGVForm1.Rows(1).Cells(x03).Value Is Nothing Then
                                DGVForm1.Rows(1).Cells(x03).Value = DGVForm1.Rows(0).Cells(x03).Value
                            End If
                        Else
                            ' An editable bis that is not numeric is overwritten with the
                            ' formatted von, so both sides are numeric before the CDec comparison
                            ' below.
                            DGVForm1.Rows(1).Cells(x03).Value = DGVForm1.Rows(0).Cells(x03).Value
                        End If
                    End If
                    If Trim(DGVForm1.Rows(0).Cells(x03).Value) Is Nothing Then
                        DGVForm1.Rows(0).Cells(x03).Value = DGVForm1.Rows(1).Cells(x03).Value
                    End If
                    If Trim(DGVForm1.Rows(1).Cells(x03).Value) Is Nothing Then

                    Else
                        ' A von above bis only clears the pair when bis is editable; with a locked
                        ' bis the values are kept.
                        If CDec(DGVForm1.Rows(0).Cells(x03).Value) > CDec(DGVForm1.Rows(1).Cells(x03).Value) Then
                            If DGVForm1.Rows(1).Cells(x03).ReadOnly() Then

                            Else
                                DGVForm1.Rows(0).Cells(x03).Value = Nothing
                                DGVForm1.Rows(1).Cells(x03).Value = Nothing
                                MsgBox("Auswahl nicht erlaubt.", vbOKOnly + vbInformation, xProduktName)
                                Exit Sub
                            End If
                        End If
                    End If
                Else
                    ' For non-numeric text, each empty side takes the other side's value; a locked
                    ' bis is then emptied, so btnsuchen_Click builds a "like" condition from von
                    ' alone.
                    If Len(Trim(DGVForm1.Rows(0).Cells(x03).Value)) = 0 Then
                        DGVForm1.Rows(0).Cells(x03).Value = DGVForm1.Rows(1).Cells(x03).Value
                    End If
                    If Len(Trim(DGVForm1.Rows(1).Cells(x03).Value)) = 0 Then
                        DGVForm1.Rows(1).Cells(x03).Value = DGVForm1.Rows(0).Cells(x03).Value
                    End If
                    If DGVForm1.Rows(1).Cells(x03).ReadOnly() Then
                        DGVForm1.Rows(1).Cells(x03).Value = Nothing
                    End If
                End If

            ' Same flow as INTEGER, but the range check compares Decimal values, so fractional
            ' inputs are ordered correctly.
            Case "DECIMAL(2)"
                If IsNumeric(DGVForm1.CurrentRow.Cells(x03).Value) Then
                    DGVForm1.CurrentRow.Cells(x03).Value = Format(CDec(DGVForm1.CurrentRow.Cells(x03).Value), xformat)
                    If DGVForm1.Rows(1).Cells(x03).ReadOnly() Then
                    Else
                        If DGVForm1.Rows(1).Cells(x03).Value Is Nothing Then
                            DGVForm1.Rows(1).Cells(x03).Value = DGVForm1.Rows(0).Cells(x03).Value
                        End If
                    End If
                    If DGVForm1.Rows(0).Cells(x03).Value Is Nothing Then
                        DGVForm1.Rows(0).Cells(x03).Value = DGVForm1.Rows(1).Cells(x03).Value
                    End If
                    If Not DGVForm1.Rows(1).Cells(x03).Value Is Nothing Then
                        If CDec(DGVForm1.Rows(0).Cells(x03).Value) <= CDec(DGVForm1.Rows(1).Cells(x03).Value) Then
                        Else
                            DGVForm1.Rows(0).Cells(x03).Value = Nothing
                            DGVForm1.Rows(1).Cells(x03).Value = Nothing
                            MsgBox("Auswahl nicht erlaubt.", vbOKOnly + vbInformation, xProduktName)
                            Exit Sub
                        End If
                    End If
                Else
                    DGVForm1.Rows(0).Cells(x03).Value = Nothing
                    DGVForm1.Rows(1).Cells(x03).Value = Nothing
                    MsgBox("Nur numerische Werte erlaubt.", vbOKOnly + vbInformation, xProduktName)
                    Exit Sub
                End If
            Case "DATUM(TT.MM.JJJJ)"
                Dim x01 As Date
                Try
                    ' Implicit conversion of the cell value to Date; text that cannot be converted
                    ' clears both cells.
                    x01 = DGVForm1.CurrentRow.Cells(x03).Value
                Catch ex As Exception
                    DGVForm1.Rows(0).Cells(x03).Value = Nothing
                    DGVForm1.Rows(1).Cells(x03).Value = Nothing
                    MsgBox("Nur Datums Werte erlaubt.", vbOKOnly + vbInformation, xProduktName)
                    Exit Sub
                End Try
                ' An empty cell yields the default Date, which equals "00:00:00" and is replaced
                ' by today; values are cut to the first ten characters of the current culture's
                ' date string.
                If x01 = "00:00:00" Then
                    DGVForm1.CurrentRow.Cells(x03).Value = Now().Date.ToString.Substring(0, 10)
                Else
                    DGVForm1.CurrentRow.Cells(x03).Value = x01.ToString.Substring(0, 10)
                End If
                If DGVForm1.Rows(1).Cells(x03).ReadOnly() Then
                Else
                    If DGVForm1.Rows(1).Cells(x03).Value Is Nothing Then
                        DGVForm1.Rows(1).Cells(x03).Value = DGVForm1.Rows(0).Cells(x03).Value
                    End If
                End If
                If DGVForm1.Rows(0).Cells(x03).Value Is Nothing Then
                    DGVForm1.Rows(0).Cells(x03).Value = DGVForm1.Rows(1).Cells(x03).Value
                End If
                If Not DGVForm1.Rows(1).Cells(x03).Value Is Nothing Then
                    If DGVForm1.Rows(0).Cells(x03).Value = Nothing Then
                        DGVForm1.Rows(0).Cells(x03).Value = Now().Date.ToString.Substring(0, 10)
                    End If
                    ' Dates are compared with CDate; a start after the end clears both cells.
                    If CDate(DGVForm1.Rows(0).Cells(x03).Value) <= CDate(DGVForm1.Rows(1).Cells(x03).Value) Then
                    Else
                        DGVForm1.Rows(0).Cells(x03).Value = Nothing
                        DGVForm1.Rows(1).Cells(x03).Value = Nothing
                        MsgBox("Auswahl nicht erlaubt.", vbOKOnly + vbInformation, xProduktName)
                        Exit Sub
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Builds a FROM/WHERE fragment (no select list) in sqldb from the menu key and each visible
    ''' field's von/bis, then closes the form so the Closing handler publishes it.
    ''' </summary>
    Private Sub btnsuchen_Click(sender As System.Object, e As System.EventArgs) Handles btnsuchen.Click
        sqldb.Text = " from tbldokumente where ablage = 'nein' and spalte7 = '1' and spalte24 = '" & Replace(menuekeysuche.Text, "'", "''") & "'"
        For i As Integer = 1 To CInt(xanzahlfelder.Text)
            Dim xcspalte As String = DGVForm1.Columns(i).Name
            Dim von As String = DGVForm1.Rows(0).Cells(i).Value
            Dim bis As String = DGVForm1.Rows(1).Cells(i).Value
            ' A field with an empty von adds no condition, even if bis is filled.
            If Len(von) > 0 Then
                If Len(bis) > 0 Then
                    ' Values that are both numeric and dates form a quoted "between 'von' and
                    ' 'bis'" pair across the two branches; plain numbers use invariant culture, so
                    ' the decimal separator is "."; other text becomes quoted string comparisons
                    ' with doubled quotes.
                    If IsNumeric(von) Then
                        If IsDate(von) Then
                            sqldb.Text += " and " & xcspalte & " between '" & von & "'"
                        Else
                            sqldb.Text += " and " & xcspalte & " >= " & CDec(von).ToString(System.Globalization.CultureInfo.InvariantCulture)
                        End If
                    Else
                        sqldb.Text += " and " & xcspalte & " >= '" & Replace(von, "'", "''") & "'"
                    End If
                    If IsNumeric(bis) Then
                        If IsDate(bis) Then
                            sqldb.Text += " and '" & bis & "'"
                        Else
                            sqldb.Text += " and " & xcspalte & " <= " & CDec(bis).ToString(System.Globalization.CultureInfo.InvariantCulture)
                        End If
                    Else
                        sqldb.Text += " and " & xcspalte & " <= '" & Replace(bis, "'", "''") & "'"
                    End If
                Else
                    ' With only von, numbers and dates match exactly and text uses "like", so
                    ' wildcards typed by the user pass through.
                    If IsNumeric(von) Then
                        If IsDate(von) Then
                            sqldb.Text += " and " & xcspalte & " = '" & von & "'"
                        Else
                            sqldb.Text += " and " & xcspalte & " = " & CDec(von).ToString(System.Globalization.CultureInfo.InvariantCulture)
                        End If
                    Else
                        sqldb.Text += " and " & xcspalte & " like '" & Replace(von, "'", "''") & "'"
                    End If
                End If
            End If
        Next
        ' Closing raises frmseldokuart_Closing, which hands the fragment on.
        Me.Close()
    End Sub
End Class
