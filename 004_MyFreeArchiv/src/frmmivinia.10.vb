Imports System.Data.SqlClient
Imports Microsoft
Imports FirebirdSql.Data.FirebirdClient
Imports System.Drawing.Imaging
Imports System.IO.Compression
Imports System.IO
Imports MyFreeArchivDLL
Imports MyFreeArchivDLL.MyFreeArchivDLLFunktion

Partial Public Class frmmivinia
    Inherits System.Windows.Forms.Form

    Sub BearbeitenDokumenteDGVForm1_AlterZugriff()
        Dim anti As Integer
        Dim dat2a3 As String
        Dim anti2 As Integer
        Dim anzaeh As Integer = DGVForm1.Rows.Count - 1
        Dim wfrage As String = "N"
        ProgressBar2.Value = 0
        ProgressBar2.Visible = True
        txtstatusbar2.Text = Nothing
        txtstatusbar2.Text = vbCrLf & vbCrLf & "Dokumente werden in DB eingetragen ..."
        txtstatusbar2.Visible = True
        Me.Refresh()
        Try
            con.Open()
        Catch ex As Exception
        End Try

        For anti2 = 0 To anzaeh
            Dim DGVForm1_id_handle As Integer = DGVForm1.Rows(anti2).Cells(0).Value
            Dim pfad_handle As String = DGVForm1.Rows(anti2).Cells("txtbildpfad1").Value
            Dim neuername_handle As String = DGVForm1.Rows(anti2).Cells("tblnurpfad1").Value
            Dim xNeuerFile As String = xFileNameNormal & "." & xFileArtNormal

            Dim d2() As String = Split(DGVForm1.Rows(anti2).Cells("txtbildpfad1").Value, "\")
            Dim anzahdannhich As Integer = d2.Length - 1
            xFileNameOrginal = d2(anzahdannhich)

            xCommandText = ""
            wfrage = "N"

            If DGVForm1_id_handle > 0 Then  'Update here
                Dim rowsAffected As Integer
                xPosLoesch = Nothing
                Try
                    xCommandText += "update tbldokumente set spalte1 = '" & DGVForm1.Rows(anti2).Cells("txtartid1").Value
                    xCommandText += "', spalte2 = '" & DGVForm1.Rows(anti2).Cells("txtbildpfad1").Value & "', "
                    xCommandText += "spalte3 = '" & DGVForm1.Rows(anti2).Cells("tpos1").Value & "', "
                    xCommandText += "spalte4 = '" & DGVForm1.Rows(anti2).Cells("bildbesch1").Value
                    xCommandText += "', spalte6 = '" & DGVForm1.Rows(anti2).Cells("tlastwritedatum1").Value
                    xCommandText += "', spalte8 = '" & DGVForm1.Rows(anti2).Cells("tldateilength1").Value
                    xCommandText += "', spalte9 = '" & DGVForm1.Rows(anti2).Cells("tlfilename1").Value
                    xCommandText += "', spalte10 = '" & DGVForm1.Rows(anti2).Cells("tlfileart1").Value
                    xCommandText += "', spalte14 = '" & DGVForm1.Rows(anti2).Cells("tbldmsid1").Value
                    xCommandText += "', spalte15 = '" & DGVForm1.Rows(anti2).Cells("tblnurpfad1").Value
                    xCommandText += "', spalte16 = '" & DGVForm1.Rows(anti2).Cells("tblordnerstruktur1").Value
                    xCommandText += "', spalte19 = '" & xFileNameOrginal

                    xCommandText += "', spalte21 = '" & DGVForm1.Rows(anti2).Cells("tblanzgruppe").Value
                    xCommandText += "', spalte30 = '" & DGVForm1.Rows(anti2).Cells("spalte30").Value
                    xCommandText += "', spalte31 = '" & DGVForm1.Rows(anti2).Cells("spalte31").Value
                    xCommandText += "', spalte32 = '" & DGVForm1.Rows(anti2).Cells("spalte32").Value
                    xCommandText += "', spalte33 = '" & DGVForm1.Rows(anti2).Cells("spalte33").Value
                    xCommandText += "', spalte34 = '" & DGVForm1.Rows(anti2).Cells("spalte34").Value
                    xCommandText += "', spalte35 = '" & DGVForm1.Rows(anti2).Cells("spalte35").Value
                    xCommandText += "', spalte36 = '" & DGVForm1.Rows(anti2).Cells("spalte36").Value
                    xCommandText += "', spalte37 = '" & DGVForm1.Rows(anti2).Cells("spalte37").Value
                    xCommandText += "', spalte38 = '" & DGVForm1.Rows(anti2).Cells("spalte38").Value
                    xCommandText += "', spalte39 = '" & DGVForm1.Rows(anti2).Cells("spalte39").Value
                    xCommandText += "', spalte40 = '" & DGVForm1.Rows(anti2).Cells("spalte40").Value


                    If DGVForm1.Rows(anti2).Cells("lkz1").Value = True Then
                        xPosLoesch = "Gelöscht " & "DMS__" & DGVForm1.Rows(anti2).Cells("tblordnerstruktur1").Value.ToString & "__" & DGVForm1.Rows(anti2).Cells("txtbildid1").Value.ToString & "__" & DGVForm1.Rows(anti2).Cells("txtbildpfad1").Value.ToString
                        LogfilePos()

                        xCommandText += "', loesch = '" & DateTime.Now
                        xCommandText += "', loeschname = '" & Module1.xbenutzer
                        xCommandText += "', ablagedatum = '" & DateTime.Now
                        xCommandText += "', ablage = 'ja', "
                        xCommandText += "ablagename = '" & Module1.xbenutzer & "'"
                    Else
                        xCommandText += "', ablage = 'nein', "
                        xCommandText += "aender = '" & DateTime.Now & "', "
                        xCommandText += "aendername = '" & Module1.xbenutzer & "'"
                    End If

                    xCommandText += " where ID = " & DGVForm1.Rows(anti2).Cells("txtbildid1").Value
                    cmd.CommandText = xCommandText
                    rowsAffected = cmd.ExecuteNonQuery()

                Catch e As Exception
                    MsgBox(e.Message)
                Finally
                End Try
            Else
                If DGVForm1.Rows(anti2).Cells("txtbildpfad1").Value = "" Then
                    Exit For
                ElseIf DGVForm1.Rows(anti2).Cells("txtbildpfad1").Value = Nothing Then
                Else
                    xa3 = MyFreeArchivDLLFunktion.ObjektStreamIMG.MyFreeArchivHash(DGVForm1.Rows(anti2).Cells("txtbildpfad1").Value)
                End If
                'Insert here
                xCommandText = ""
                If DGVForm1.Rows(anti2).Cells("txtartid1").Value <> "" Then
                    Try

                        xCommandText += "insert into tbldokumente "
                        xCommandText += "(spalte1,spalte2,spalte3,spalte4,spalte5,"
                        xCommandText += "spalte6,spalte7,spalte8,spalte9,spalte10,id,spalte12,spalte13,spalte14,spalte15,spalte16,spalte17,spalte18,spalte21,spalte19,spalte24,spalte28,spalte29,"
                        xCommandText += "spalte30,spalte31,spalte32,spalte33,spalte34,spalte35,spalte36,spalte37,spalte38,spalte39,spalte40,"
                        xCommandText += "ablage,erfass,erfassname )"
                        xCommandText += "values ('" & DGVForm1.Rows(anti2).Cells("txtartid1").Value & "', '"
                        xCommandText += DGVForm1.Rows(anti2).Cells("txtbildpfad1").Value & "', '"
                        If DGVForm1.Rows(anti2).Cells("tpos1").Value = "" Then
                            xCommandText += "0', '"
                        Else
                            xCommandText += DGVForm1.Rows(anti2).Cells("tpos1").Value & "', '"
                        End If
                        xCommandText += DGVForm1.Rows(anti2).Cells("bildbesch1").Value & "', '"
                        xCommandText += txtgruppe.Text & "', '"
                        xCommandText += DGVForm1.Rows(anti2).Cells("tlastwritedatum1").Value & "', '"
                        xCommandText += "1', '"
                        xCommandText += DGVForm1.Rows(anti2).Cells("tldateilength1").Value & "', '"
                        xCommandText += DGVForm1.Rows(anti2).Cells("tlfilename1").Value & "', '"
                        xCommandText += DGVForm1.Rows(anti2).Cells("tlfileart1").Value & "', '"

                        letzteIDermittelnDoku()

                        xCommandText += xnewid & "', '"

                        dat2a3 = DGVForm1.Rows(anti2).Cells("tlastwritedatum1").Value
                        dat2a3 = Replace(dat2a3, ".", "")
                        dat2a3 = Replace(dat2a3, ":", "")
                        dat2a3 = Replace(dat2a3, " ", "")

                        xCommandText += dat2a3 & "', '"
                        xCommandText += DGVForm1.Rows(anti2).Cells("tlfilename1").Value & dat2a3 & "." _
                                    & DGVForm1.Rows(anti2).Cells("tlfileart1").Value & "', '"
                        xCommandText += DGVForm1.Rows(anti2).Cells("tbldmsid1").Value & "', '"
                        xCommandText += DGVForm1.Rows(anti2).Cells("tblnurpfad1").Value & "', '"
                        xCommandText += DGVForm1.Rows(anti2).Cells("tblordnerstruktur1").Value & "', '"
                        xCommandText += DGVForm1.Rows(anti2).Cells("tblordnerstruktur1").Value & "', '"
                        xCommandText += xpwid & "', '"

                        xCommandText += DGVForm1.Rows(anti2).Cells("tblanzgruppe").Value & "', '"
                        xCommandText += xFileNameOrginal & "', '"
                        xCommandText += txttreekey.Text & "', '"
                        xCommandText += xa3 & "', '"
                        If DGVForm1.Rows(anti2).Cells("tbl1bildid").Value = Nothing Then
                            xCommandText += xnewid & "', '"
                        Else
                            xCommandText += DGVForm1.Rows(anti2).Cells("tbl1bildid").Value & "', '"
                            wfrage = "J"
                        End If
                        xCommandText += DGVForm1.Rows(anti2).Cells("spalte30").Value & "', '"
                        xCommandText += DGVForm1.Rows(anti2).Cells("spalte31").Value & "', '"
                        xCommandText += DGVForm1.Rows(anti2).Cells("spalte32").Value & "', '"
                        xCommandText += DGVForm1.Rows(anti2).Cells("spalte33").Value & "', '"
                        xCommandText += DGVForm1.Rows(anti2).Cells("spalte34").Value & "', '"
                        xCommandText += DGVForm1.Rows(anti2).Cells("spalte35").Value & "', '"
                        xCommandText += DGVForm1.Rows(anti2).Cells("spalte36").Value & "', '"
                        xCommandText += DGVForm1.Rows(anti2).Cells("spalte37").Value & "', '"
                        xCommandText += DGVForm1.Rows(anti2).Cells("spalte38").Value & "', '"
                        xCommandText += DGVForm1.Rows(anti2).Cells("spalte39").Value & "', '"
                        xCommandText += DGVForm1.Rows(anti2).Cells("spalte40").Value & "', '"


                        xCommandText += "nein', '" & DateTime.Now & "', '" & xbenutzer & "')"
                        cmd.CommandText = xCommandText
                        If DGVForm1.Rows(anti2).Cells("lkz1").Value = True Then
                            wfrage = "J"
                        Else
                            xPosLoesch = "Eingefügt " & "DMS__" & DGVForm1.Rows(anti2).Cells("tblordnerstruktur1").Value.ToString & "__" & xnewid & "__" & DGVForm1.Rows(anti2).Cells("txtbildpfad1").Value.ToString
                            LogfilePos()
                            Dim rowsAffected As Integer = cmd.ExecuteNonQuery()
                        End If

                    Catch e As Exception
                        MsgBox(xCommandText)
                        MsgBox(e.Message)
                    Finally

                    End Try
                Else
                    wfrage = "J"
                End If

                If wfrage = "J" Then GoTo weiterb

                Me.Cursor = Cursors.WaitCursor

                Dim retxaaz As String = ObjektStreamIMG.objekt_stream_MyFreeArchiv_anlegen_vor(pfad_handle, DGVForm1.Rows(anti2).Cells("txtbildpfad1").Value)

                Dim retxaaz2 As String = ObjektStreamIMG.objekt_stream_MyFreeArchiv_anlegen(retxaaz, xnewid, anti)

                anti = anti + 1

                Me.Cursor = Cursors.Default
                If retxaaz2 = "J" Then  'IMAGE Ja, lösche verweis
                    retxaaz2 = "N"
                    Try
                        xPosLoesch = Nothing
                        xPosLoesch = "Gelöscht " & "DMS__" & DGVForm1.Rows(anti2).Cells("tblordnerstruktur1").Value.ToString & "__" & xnewid & "__" & DGVForm1.Rows(anti2).Cells("txtbildpfad1").Value.ToString
                        LogfilePos()

                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try

                    Dim rowsAffected As Integer
                    Try
                        Try
                            con.Open()
                        Catch ex As Exception
                        End Try
                        xCommandText = "update tbldokumente set spalte1 = '" & DGVForm1.Rows(anti2).Cells("txtartid1").Value
                        xCommandText += "', loesch = '" & DateTime.Now
                        xCommandText += "', loeschname = '" & Module1.xbenutzer
                        xCommandText += "', ablagedatum = '" & DateTime.Now
                        xCommandText += "', ablage = 'ja', "
                        xCommandText += "ablagename = '" & Module1.xbenutzer & "'"
                        xCommandText += " where ID = " & xnewid
                        cmd.CommandText = xCommandText
                        rowsAffected = cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox(xCommandText)
                        MsgBox(ex.Message)
                    End Try
                    Exit For

                End If


            End If

weiterb:
            Dim inda As Integer = anti2

            If inda > 0 Then
                Me.ProgressBar2.Value = (inda / anzaeh) * 100
            End If

        Next

        con.Close()

        If System.IO.File.Exists(mjcfilename) = True Then
            System.IO.File.Delete(mjcfilename)
        End If

        Try
            Dim appFiles As String() = Directory.GetFiles("C:\MJCWAWIDMSFiles")
            For Each appFile As String In appFiles
                File.Delete(appFile)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


        ProgressBar2.Visible = False
        txtstatusbar2.Visible = False
        Me.Refresh()


    End Sub

End Class
