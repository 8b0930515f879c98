Imports System.Text.RegularExpressions

Partial Public Class frmmivinia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the documents of the selected register (spalte24 = txttreekey) for the object: the
    ''' column named in txtdbspalte must hold txtID. Without an object column only the register
    ''' filters. The count is left in txtdatensätze4.
    ''' </summary>
    Sub DGVForm1Dokumente()

        Me.DGVForm1.Visible = False
        txtdatensätze4.Text = "0"
        Me.DGVForm1.Rows.Clear()

        If Me.txttreeviewname.Text = Nothing Then
            Exit Sub
        End If

        Dim spalte As String = txtdbspalte.Text
        If spalte <> "" AndAlso Not Regex.IsMatch(spalte, "^[A-Za-z][A-Za-z0-9_$]*$") Then
            Exit Sub
        End If

        cmd.Parameters.Clear()
        cmd.CommandText = "select * from tbldokumente where ablage = 'nein' and spalte7 = '1' and spalte24 = @treekey"
        cmd.Parameters.AddWithValue("@treekey", Me.txttreekey.Text)
        If spalte <> "" Then
            cmd.CommandText &= " and " & spalte & " = @id"
            cmd.Parameters.AddWithValue("@id", Me.txtID.Text)
        End If
        cmd.CommandText &= " ORDER BY spalte13 ASC"
        DGVForm1Lesen()

    End Sub

    ''' <summary>
    ''' Shows the documents that the selection of frmseldokuart finds: xsqldb holds its SQL text
    ''' from " from tbldokumente where ..." on. It is used up here, so a selection closed without
    ''' searching does not run the previous one again.
    ''' </summary>
    Sub DGVForm1DokumenteSelektionDokumentenart()

        If xsqldb = Nothing Then
            Exit Sub
        End If

        Me.DGVForm1.Visible = False
        txtdatensätze4.Text = "0"
        Me.DGVForm1.Rows.Clear()

        cmd.Parameters.Clear()
        cmd.CommandText = "select * " & xsqldb & " ORDER BY spalte13 ASC"
        xsqldb = Nothing
        DGVForm1Lesen()

    End Sub

    ''' <summary>
    ''' In the freeware edition: sets xfehler to "J" when the stored documents and the new rows of
    ''' the grid, less the rows marked deleted, exceed yanzahldsfreeware.
    ''' </summary>
    Sub AnzahlDokumente()

        Dim Anzahl As Integer
        con.Open()
        Try
            cmd.Parameters.Clear()
            cmd.CommandText = "select count(*) from tbldokumente where ablage = 'nein'"
            Anzahl = cmd.ExecuteScalar
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        con.Close()

        For Each zeile As DataGridViewRow In DGVForm1.Rows
            If zeile.IsNewRow = False AndAlso zeile.Cells("txtbildid1").Value & "" = "" AndAlso zeile.Cells("lkz1").Value <> True Then
                Anzahl += 1
            End If
            ' A stored row marked deleted is no longer counted.
            If zeile.IsNewRow = False AndAlso zeile.Cells("txtbildid1").Value & "" <> "" AndAlso zeile.Cells("lkz1").Value = True Then
                Anzahl -= 1
            End If
        Next

        If Anzahl > yanzahldsfreeware Then xfehler = "J"

    End Sub

    ''' <summary>
    ''' Opens the description column (index 10) of DGVForm1 for editing in the edit colour and
    ''' locks the others, as FelderSchreibenDGVForm2 does in frmdokrechte. Rows marked deleted
    ''' keep their red.
    ''' </summary>
    Public Sub FelderSchreibenDGVForm1()
        For Each zeile As DataGridViewRow In DGVForm1.Rows
            If zeile.IsNewRow Then Continue For
            For Each zelle As DataGridViewCell In zeile.Cells
                zelle.ReadOnly = zelle.ColumnIndex <> 10
                If zeile.Cells("lkz1").Value <> True Then
                    zelle.Style.BackColor = If(zelle.ColumnIndex = 10, xFelderFarbeBearbeiten, xFelderTabelleDefaultColor)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Runs cmd and fills DGVForm1 with the rows it returns, as DGVForm1Dokumente_AlterZugriff
    ''' does; the count goes to txtdatensätze4.
    ''' </summary>
    Private Sub DGVForm1Lesen()

        Me.Cursor = Cursors.WaitCursor
        Try
            con.Open()
            reader = cmd.ExecuteReader()
            Do While reader.Read()
                Dim i As Integer = DGVForm1.Rows.Add()
                With DGVForm1.Rows(i)
                    .Cells("txtbildid1").Value = RTrim(reader("id"))
                    .Cells("txtbildpfad1").Value = RTrim(reader("spalte2") & "")
                    .Cells("txtartid1").Value = RTrim(reader("spalte1") & "")
                    .Cells("tpos1").Value = RTrim(reader("spalte3") & "")
                    .Cells("bildbesch1").Value = RTrim(reader("spalte4") & "")
                    .Cells("tlastwritedatum1").Value = RTrim(reader("spalte6") & "")
                    .Cells("tldateilength1").Value = RTrim(reader("spalte8") & "")
                    .Cells("tlfilename1").Value = RTrim(reader("spalte9") & "")
                    Dim strAry1() As String = RTrim(reader("spalte2") & "").Split("\"c)
                    .Cells("tbldateinamesuffix").Value = strAry1(strAry1.Length - 1)
                    .Cells("tlfileart1").Value = RTrim(reader("spalte10") & "")
                    .Cells("tbl1vgldatei").Value = RTrim(reader("spalte13") & "")
                    .Cells("tbldmsid1").Value = RTrim(reader("spalte14") & "")
                    .Cells("tblnurpfad1").Value = RTrim(reader("spalte15") & "")
                    .Cells("tblordnerstruktur1").Value = RTrim(reader("spalte16") & "")
                    .Cells("tblordnerstrukturorginal1").Value = RTrim(reader("spalte17") & "")
                    .Cells("tblxpwid1").Value = RTrim(reader("spalte18") & "")
                    ' Only the owner of a document may view, delete and edit it here.
                    Dim eigener As Boolean = IsDBNull(reader("spalte18")) = False AndAlso xpwid = .Cells("tblxpwid1").Value
                    .Cells("tblanzeigen1").Value = eigener
                    .Cells("tblloeschen1").Value = eigener
                    .Cells("tblbearbeiten1").Value = eigener
                    .Cells("tblichbins").Value = eigener
                    .Cells("tblanzgruppe").Value = RTrim(reader("spalte21") & "")
                    .Cells("tbltreekey").Value = RTrim(reader("spalte24") & "")
                    .Cells("tbl1bildid").Value = RTrim(reader("spalte29") & "")
                    For s As Integer = 30 To 40
                        .Cells("spalte" & s).Value = RTrim(reader("spalte" & s) & "")
                    Next
                    .Cells("tblhash").Value = RTrim(reader("spalte28") & "")
                End With
            Loop
            reader.Close()
        Catch ex As Exception
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, xProduktName)
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try

        Me.txtdatensätze4.Text = Me.DGVForm1.Rows.Count
        Me.Cursor = Cursors.Default
        Me.DGVForm1.Visible = Me.DGVForm1.Rows.Count > 0

    End Sub

    ''' <summary>The "Z" column opens the document, as in the DMS search.</summary>
    Private Sub DGVForm1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVForm1.CellClick
        frmdmssuche.DokumentZeigen(DGVForm1)
    End Sub

End Class
