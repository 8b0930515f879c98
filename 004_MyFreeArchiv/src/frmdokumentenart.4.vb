' Loads, saves and soft-deletes document types and their field positions, which share the table
' tbldokumentenart. Type rows carry spalte4 = 'K', and position rows carry spalte4 = 'P' with
' spalte6 holding the type's ID as text. Datenlesen takes the ID from the selected DGVForm1 row
' and fills the type fields. It then calls DatenLesenDGVForm2, which fills DGVForm2 from the
' position rows and adds field details from tblwertemengen. BearbeitenPositionen writes the grid
' back, updating rows that carry a database ID and inserting the rest. All methods share the
' form's con, cmd and reader, each opening and closing con around its own work.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO

Partial Public Class frmdokumentenart
    Inherits Form

    Sub BearbeitenPositionen()
        Dim anzahl As Integer
        Dim i As Integer
        Dim rows As Integer


        ' anzahl is the last row index, so the loop covers every grid row. With an empty grid it
        ' is -1 and the loop body never runs.
        anzahl = DGVForm2.Rows.Count - 1

        ' The connection is closed first and then reopened with an empty Catch. If opening fails,
        ' the loop still runs, and each row's command fails inside its own Try and shows one
        ' message per row.
        con.Close()

        Try
            con.Open()

        Catch ex As Exception
        End Try

        For i = 0 To anzahl


            ' A row without a stored ID, such as a newly added grid row, yields 0 and takes the
            ' insert branch. Any positive value is treated as an existing position row.
            Dim dbid As Integer = DGVForm2.Rows(i).Cells("tbl2dbid").Value

            xCommandText = ""
            xfehler = "N"

            If dbid > 0 Then
                Try

                    'update 
                    xCommandText += "update tbldokumentenart set spalte5 = '" & Replace(Convert.ToString(DGVForm2.Rows(i).Cells("tbl2pos").Value), "'", "''")
                    ' spalte4 is rewritten to 'P', and the WHERE clause below also requires 'P',
                    ' so an update never touches a type row even when the ID belongs to one.
                    xCommandText += "', spalte4 = '" + "P"

                    ' Each checkbox column is stored as 'J' when checked and 'N' otherwise. The
                    ' insert branch writes the same four flags in the same order.
                    If DGVForm2.Rows(i).Cells("tbl2spalte10").Value = True Then
                        xCommandText += "', spalte10 = '" + "J"
                    Else
                        xCommandText += "', spalte10 = '" + "N"
                    End If

                    If DGVForm2.Rows(i).Cells("tbl2spalte11").Value = True Then
                        xCommandText += "', spalte11 = '" + "J"
                    Else
                        xCommandText += "', spalte11 = '" + "N"
                    End If

                    If DGVForm2.Rows(i).Cells("tbl2spalte12").Value = True Then
                        xCommandText += "', spalte12 = '" + "J"
                    Else
                        xCommandText += "', spalte12 = '" + "N"
                    End If

                    If DGVForm2.Rows(i).Cells("tbl2spalte13").Value = True Then
                        xCommandText += "', spalte13 = '" + "J"
                    Else
                        xCommandText += "', spalte13 = '" + "N"
                    End If

                    ' spalte14 is always saved as 'N'. The grid's tbl2spalte14 value is not
                    ' written back.
                    xCommandText += "', spalte14 = '" + "N"
                    xCommandText += "', spalte15 = '" & Replace(Convert.ToString(DGVForm2.Rows(i).Cells("tbl2dbfeld").Value), "'", "''")

                    ' A checked lkz1 soft-deletes the position by setting ablage to 'ja' with
                    ' deletion and filing stamps, so DatenLesenDGVForm2 no longer lists it.
                    ' Otherwise the row stays active and gets change stamps. Date.Now is
                    ' concatenated as text in the current culture's format.
                    If DGVForm2.Rows(i).Cells("lkz1").Value = True Then
                        xCommandText += "', loesch = '" + Date.Now + "', loeschname = '" + Replace(xbenutzer, "'", "''")
                        xCommandText += "', ablagedatum = '" + Date.Now + "', ablage = 'ja', "
                        xCommandText += "ablagename = '" + Replace(xbenutzer, "'", "''") + "'"
                    Else
                        xCommandText += "', ablage = 'nein', "
                        xCommandText += "aender = '" + Date.Now + "', "
                        xCommandText += "aendername = '" + Replace(xbenutzer, "'", "''") + "'"
                    End If

                    ' The ID goes into the SQL unquoted. rows receives the affected count, which
                    ' is 0 when no active 'P' row has that ID.
                    xCommandText += " where ID = " & DGVForm2.Rows(i).Cells("tbl2dbid").Value & " and spalte4 = 'P'"

                    cmd.CommandText = xCommandText
                    rows = cmd.ExecuteNonQuery()

                Catch ex As Exception

                    MsgBox(ex.Message)
                End Try
            Else 'insert
                xCommandText = ""
                Try

                    ' The column list must stay in step with the values appended below: 'P',
                    ' position, type ID (tbl2kopfid) into spalte6, field ID into spalte8, four
                    ' flags, 'N', field name, field group, new id, then ablage, capture date and
                    ' user.
                    xCommandText += "insert into tbldokumentenart "
                    xCommandText += "(spalte4,spalte5,spalte6,spalte8,spalte10,spalte11,spalte12,spalte13,spalte14,spalte15,spalte16,id,"
                    xCommandText += "ablage,erfass,erfassname )"
                    xCommandText += "values ('" + "P" + "', '"
                    xCommandText += Replace(Convert.ToString(DGVForm2.Rows(i).Cells("tbl2pos").Value), "'", "''") & "', '"
                    xCommandText += Replace(Convert.ToString(DGVForm2.Rows(i).Cells("tbl2kopfid").Value), "'", "''") & "', '"
                    xCommandText += Replace(Convert.ToString(DGVForm2.Rows(i).Cells("tbl2feldid").Value), "'", "''") & "', '"

                    If DGVForm2.Rows(i).Cells("tbl2spalte10").Value = True Then
                        xCommandText += "J" + "', '"
                    Else
                        xCommandText += "N" + "', '"
                    End If

                    If DGVForm2.Rows(i).Cells("tbl2spalte11").Value = True Then
                        xCommandText += "J" + "', '"
                    Else
                        xCommandText += "N" + "', '"
                    End If

                    If DGVForm2.Rows(i).Cells("tbl2spalte12").Value = True Then
                        xCommandText += "J" + "', '"
                    Else
                        xCommandText += "N" + "', '"
                    End If

                    If DGVForm2.Rows(i).Cells("tbl2spalte13").Value = True Then
                        xCommandText += "J" + "', '"
                    Else
                        xCommandText += "N" + "', '"
                    End If

                    xCommandText += "N" + "', '"
                    xCommandText += Replace(Convert.ToString(DGVForm2.Rows(i).Cells("tbl2dbfeld").Value), "'", "''") & "', '"
                    xCommandText += Replace(Convert.ToString(DGVForm2.Rows(i).Cells("tbl2feldgruppe").Value), "'", "''") & "', '"

                    ' letzteIDermitteln is called once per new row, before xnewid is appended, and
                    ' the id is written as a quoted value.
                    Call letzteIDermitteln()
                    xCommandText += xnewid & "', '"
                    xCommandText += "nein" + "', '" + Date.Now + "', '" + Replace(xbenutzer, "'", "''") + "')"
                    cmd.CommandText = xCommandText

                    ' A new row already marked for deletion is never inserted. xfehler is set to
                    ' 'J' for it and reset to 'N' after every row.
                    If DGVForm2.Rows(i).Cells("lkz1").Value = True Then
                        xfehler = "J"
                    Else
                        rows = cmd.ExecuteNonQuery()
                    End If

                Catch ex As Exception
                    ' Both the generated SQL and the error text are shown, so the failing
                    ' statement can be inspected.
                    MsgBox(xCommandText)
                    MsgBox(ex.Message)
                End Try
            End If
            xfehler = "N"

        Next
        con.Close()
    End Sub

    ''' <summary>
    ''' Soft-deletes the selected type and its positions by setting ablage = 'ja' with date and
    ''' user, so no row is physically removed. A type whose txtspalte9_1 is checked (loaded from
    ''' spalte9 = 'J') is refused.
    ''' </summary>
    Sub Löschen()

        If txtID.Text = "" Then
            MsgBox("Wählen Sie einen Datensatz aus.", MsgBoxStyle.Information, ("Achtung"))
        Else

            If txtspalte9_1.Checked = True Then
                MsgBox("Dieser Datensatz kann nicht gelöscht werden.", MsgBoxStyle.Information, ("Achtung"))
            Else
                If MsgBox("Wollen Sie den Datensatz " + txtspalte1.Text + " wirklich löschen?", _
                          MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If

                Dim rows As Integer

                Try
                    con.Open()
                    ' The type row is matched by the numeric value of txtID. Only active 'K' rows
                    ' are changed, so for txtID '17' only ID 17 is archived, and only if it is
                    ' still active.
                    cmd.CommandText = "update tbldokumentenart set ablage = 'ja', ablagedatum = '" + _
                                      Date.Now + "', ablagename = '" + Replace(xbenutzer, "'", "''") + "'  where ID = " & _
                                      Val(txtID.Text) & " and ablage = 'nein' and spalte4 = 'K'"
                    rows = cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.Message)
                Finally
                    con.Close()
                End Try

                Try
                    con.Open()
                    ' Positions are matched by comparing spalte6 with the ID text itself rather
                    ' than Val, so '17' matches positions whose spalte6 is '17'. This runs even
                    ' when the first update affected nothing.
                    cmd.CommandText = "update tbldokumentenart set ablage = 'ja', ablagedatum = '" + _
                                      Date.Now + "', ablagename = '" + Replace(xbenutzer, "'", "''") + "'  where spalte6 = '" + _
                                      Replace(txtID.Text, "'", "''") + "' and ablage = 'nein' and spalte4 = 'P'"
                    rows += cmd.ExecuteNonQuery()
                    ' The message counts the type row and its position rows, so a type without
                    ' positions is confirmed as well.
                    If rows > 0 Then
                        MsgBox("Der Datensatz wurde gelöscht.", MsgBoxStyle.Information, ("Information"))
                    End If

                Catch ex As Exception
                    MsgBox(ex.Message)
                Finally
                    con.Close()
                End Try

                ' The title shows the delete state while the log is written, the mask is cleared
                ' and the list is reloaded, and it then returns to the display state.
                Me.Text = xMaskenName & xlöschen

                Call Logfile()
                Call Maskeleeren()
                Call Datenbanksehen()

                Me.Text = xMaskenName & xanzeigen
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the type selected in DGVForm1 and then its positions.
    ''' </summary>
    Sub Datenlesen()

        Try

            Dim idSpaltenWert As String

            ' Cells(0) of the current row holds the ID. An error here is swallowed, and the label
            ' and positions below are not reloaded.
            idSpaltenWert = DGVForm1.CurrentRow.Cells(0).Value.ToString
            txtID.Text = idSpaltenWert
            ' An empty ID leaves early. The Finally block still calls con.Close, although the
            ' connection was not opened yet.
            If idSpaltenWert = "" Then Exit Sub

            con.Open()

            ' Only active type rows are read, so an archived ID finds nothing.
            cmd.CommandText = "select * from tbldokumentenart where ID = " & Val(txtID.Text) & _
                " and ablage = 'nein' and spalte4 = 'K'"
            reader = cmd.ExecuteReader()
            ' Null columns, or no matching row at all, leave the text boxes holding their previous
            ' values, because nothing clears them here. Only the checkbox is set on every row
            ' read.
            While reader.Read
                If Not IsDBNull(reader("spalte1")) Then
                    txtspalte1.Text = RTrim(reader("spalte1"))
                End If
                If Not IsDBNull(reader("spalte2")) Then
                    txtspalte2.Text = RTrim(reader("spalte2"))
                End If
                If Not IsDBNull(reader("spalte3")) Then
                    txtspalte3.Text = RTrim(reader("spalte3"))
                End If
                If Not IsDBNull(reader("spalte9")) Then
                    If RTrim(reader("spalte9")) = "J" Then
                        txtspalte9_1.Checked = True
                    Else
                        txtspalte9_1.Checked = False
                    End If
                Else
                    txtspalte9_1.Checked = False
                End If

            End While
            reader.Close()

        Catch ex As Exception
            Exit Sub
        Finally
            con.Close()
        End Try

        ' These steps run only after a successful read, because both Exit Sub paths above skip
        ' them.
        lblInfo.Text = txtID.Text + " - " + txtspalte1.Text
        Call DatenLesenDGVForm2()
        Call DGVFormat2()

    End Sub

    Sub DatenlesenFelder()

        Try
            con.Open()

            ' Reads one tblwertemengen row, selected by the numeric value of txtid_1, into the
            ' field-detail boxes. Null columns keep the previous text.
            cmd.CommandText = "select * from tblwertemengen where ID = " & Val(txtid_1.Text)
            reader = cmd.ExecuteReader()
            While reader.Read
                If Not IsDBNull(reader("spalte1")) Then
                    txtspalte1_1.Text = RTrim(reader("spalte1"))
                End If
                If Not IsDBNull(reader("spalte2")) Then
                    txtspalte2_1.Text = RTrim(reader("spalte2"))
                End If
                If Not IsDBNull(reader("spalte5")) Then
                    txtspalte5.Text = RTrim(reader("spalte5"))
                End If
                If Not IsDBNull(reader("spalte6")) Then
                    txtspalte6.Text = RTrim(reader("spalte6"))
                End If
                If Not IsDBNull(reader("spalte7")) Then
                    txtspalte7.Text = RTrim(reader("spalte7"))
                End If
                If Not IsDBNull(reader("spalte9")) Then
                    txtspalte9.Text = RTrim(reader("spalte9"))
                End If
            End While
            reader.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try


    End Sub

    Sub DatenLesenDGVForm2()
        ' The grid is hidden and the wait cursor is shown while it fills, and both are restored at
        ' the end.
        DGVForm2.Visible = False
        Me.Cursor = Cursors.WaitCursor

        DGVForm2.Rows.Clear()

        Dim i As Integer

        Try
            con.Open()
        Catch ex As Exception
        End Try

        Try
            ' Loads the active positions of the current type. ABS(spalte5) sorts them by number
            ' rather than text, so position 2 comes before 10.
            cmd.CommandText = "select * from tbldokumentenart where ablage = 'nein' and spalte4 = 'P' and spalte6 = '" + _
                Replace(txtID.Text, "'", "''") + "' order by ABS(spalte5)"
            reader = cmd.ExecuteReader()

            DGVForm2.Rows.Clear()
            While reader.Read
                With DGVForm2
                    i = .Rows.Add

                    ' A null in any of these columns makes RTrim throw. The Catch then reports the
                    ' error and keeps the rows added so far.
                    .Rows(i).Cells("tbl2dbid").Value = RTrim(reader("id"))
                    .Rows(i).Cells("tbl2pos").Value = RTrim(reader("spalte5"))
                    .Rows(i).Cells("tbl2feldid").Value = RTrim(reader("spalte8"))
                    .Rows(i).Cells("tbl2dbfeld").Value = RTrim(reader("spalte15"))
                    .Rows(i).Cells("tbl2feldgruppe").Value = RTrim(reader("spalte16"))

                    If RTrim(reader("spalte10")) = "J" Then
                        .Rows(i).Cells("tbl2spalte10").Value = True
                    Else
                        .Rows(i).Cells("tbl2spalte10").Value = False
                    End If

                    If RTrim(reader("spalte11")) = "J" Then
                        .Rows(i).Cells("tbl2spalte11").Value = True
                    Else
                        .Rows(i).Cells("tbl2spalte11").Value = False
                    End If

                    If RTrim(reader("spalte12")) = "J" Then
                        .Rows(i).Cells("tbl2spalte12").Value = True
                    Else
                        .Rows(i).Cells("tbl2spalte12").Value = False
                    End If

                    If RTrim(reader("spalte13")) = "J" Then
                        .Rows(i).Cells("tbl2spalte13").Value = True
                    Else
                        .Rows(i).Cells("tbl2spalte13").Value = False
                    End If

                    .Rows(i).Cells("tbl2spalte14").Value = RTrim(reader("spalte14"))
                End With
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, _
                   xProduktName)
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try


        ' The grid is shown only when at least one position was loaded.
        If DGVForm2.Rows.Count > 0 Then

            Dim anzahl As Integer
            anzahl = DGVForm2.Rows.Count - 1

            Try
                con.Open()
            Catch ex As Exception
            End Try

            Try
                For i = 0 To anzahl

                    ' In a second pass, each row's tbl2dbfeld is looked up in
                    ' tblwertemengen.spalte6 to fill name, data type and length. If several rows
                    ' match, the last one read wins, and if none match the cells stay empty.
                    cmd.CommandText = "select * from tblwertemengen where spalte6 = '" & Replace(Convert.ToString(DGVForm2.Rows(i).Cells("tbl2dbfeld").Value), "'", "''") & "'"
                    reader = cmd.ExecuteReader()

                    While reader.Read
                        With DGVForm2

                            .Rows(i).Cells("tbl2feldname").Value = RTrim(reader("spalte1"))
                            .Rows(i).Cells("tbl2datentyp").Value = RTrim(reader("spalte2"))

                            .Rows(i).Cells("tbl2feldl").Value = RTrim(reader("spalte7"))
                        End With
                    End While
                    reader.Close()
                Next
            Catch ex As Exception
                MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf, Daten lesen", MsgBoxStyle.Critical, _
                       xProduktName)
                MsgBox(ex.Message)
            Finally
                con.Close()
            End Try

            DGVForm2.Visible = True
        Else
            DGVForm2.Visible = False
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills ComboBox3 with the spalte1 texts of tblwertemengen rows whose spalte5 is '1'. Each
    ''' row's id is appended to IDs in the same order as the items.
    ''' </summary>
    Sub ComboBox3Laden()
        ComboBox3.Items.Clear()
        Try
            ' An open failure is swallowed here. The query below then fails and its error is shown
            ' instead.
            con.Open()
        Catch ex As Exception
        End Try
        Try

            cmd.CommandText = "select * from tblwertemengen where spalte5 = '1'"
            reader = cmd.ExecuteReader()
            While reader.Read
                ComboBox3.Items.Add(reader("spalte1"))
                IDs.Add(reader("id"))
            End While
            reader.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Fills ComboBox4 the same way for spalte5 = '2', appending ids to ID1s. Here an open failure
    ''' is reported by the same Catch as the query.
    ''' </summary>
    Sub ComboBox4Laden()
        ComboBox4.Items.Clear()
        Try
            con.Open()
            cmd.CommandText = "select * from tblwertemengen where spalte5 = '2'"
            reader = cmd.ExecuteReader()
            While reader.Read
                ComboBox4.Items.Add(reader("spalte1"))
                ID1s.Add(reader("id"))
            End While
            reader.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try

    End Sub

End Class
