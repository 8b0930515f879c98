' Writes four status values into row ID 2 of tblbetriebsdaten and reads the current time from a
' network time server. The update routine uses the form's shared connection con and command cmd.
' It opens and closes con once for each column, so con must be closed on entry. AtomicTime reads
' one reply line from TCP port 13 and turns it into a local DateTime.
Imports System.Data.Common
Imports System.Data.OleDb
Imports FirebirdSql.Data.FirebirdClient
Imports MyFreeArchivDLL.MyFreeDLL
Imports System.Text
Imports System.Data
Imports System.Security.Cryptography
Imports System.Net.Sockets
Imports System.Security.Principal


Partial Public Class LoginForm
    Inherits Form


    ''' <summary>
    ''' Each update has its own Try, so a failing column shows a message box but does not stop the
    ''' later updates, and con.Close still runs after every block.
    ''' </summary>
    Public Sub betriebsdatenupdatedatuminternet()
        Dim xRowEffected As Integer

        '                                     **** Internetdatum merken

        Try

            con.Open()

            ' Doubling single quotes keeps a quote in the value from ending the SQL literal, so
            ' ab'c is stored as ab''c.
            xCmdCommandText = "update tblbetriebsdaten set spalte64 = '" & Replace(CStr(xdatetoday), "'", "''")
            xCmdCommandText &= "' where ID = 2"
            cmd.CommandText = xCmdCommandText
            xRowEffected = cmd.ExecuteNonQuery()

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

        con.Close()

        '                                     **** lokales Datum merken

        Try

            con.Open()

            xCmdCommandText = "update tblbetriebsdaten set spalte65 = '" & Replace(CStr(xdatenow), "'", "''")
            xCmdCommandText &= "' where ID = 2"
            cmd.CommandText = xCmdCommandText
            xRowEffected = cmd.ExecuteNonQuery()

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

        con.Close()

        '                                     **** Internet Status merken

        Try

            con.Open()

            xCmdCommandText = "update tblbetriebsdaten set spalte66 = '" & Replace(xNetWorkOK, "'", "''")
            xCmdCommandText &= "' where ID = 2"
            cmd.CommandText = xCmdCommandText
            xRowEffected = cmd.ExecuteNonQuery()

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

        con.Close()

        '                                     **** Benutzer merken

        xbenutzer = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "Benutzername", Nothing))

        Try

            con.Open()

            xCmdCommandText = "update tblbetriebsdaten set spalte67 = '" & Replace(xbenutzer, "'", "''")
            xCmdCommandText &= "' where ID = 2"
            cmd.CommandText = xCmdCommandText
            xRowEffected = cmd.ExecuteNonQuery()

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

        con.Close()

    End Sub
    ''' <summary>
    ''' Returns DateTime.MinValue when the connection, the read or the parse fails, or when the
    ''' reply lacks the expected fields.
    ''' </summary>
    Private Function AtomicTime(ByVal sTimeServer As String) As DateTime

        Dim dtReturn As DateTime = DateTime.MinValue

        Dim timeClient As TcpClient = New TcpClient

        Try

            timeClient.Connect(sTimeServer, 13)

            Dim nsDateTime As NetworkStream = timeClient.GetStream
            Dim c As Char
            Dim sb As New StringBuilder

            Dim q As Integer = 0

            ' Reads byte by byte until a carriage return (13) or end of stream, and the carriage
            ' return is kept in the buffer.
            Do
                q = nsDateTime.ReadByte
                If (q = -1) Then Exit Do
                c = Convert.ToChar(q)
                sb.Append(c.ToString)
            Loop While (q <> 13)

            timeClient.Close()
            If sb.Length > 0 Then

                Dim strBuffer As String = sb.ToString
                If strBuffer.Contains(" ") Then
                    Dim strParts() As String = strBuffer.Split(" "c)
                    ' Expects a date field yy-mm-dd at index 1 and a time field hh:mm:ss at index
                    ' 2. A reply with fewer fields throws, and the Catch returns MinValue.
                    If strParts(1).Length = 8 AndAlso strParts(2).Length = 8 Then
                        Dim dateparts() As String = Split(strParts(1), "-")
                        Dim timeparts() As String = Split(strParts(2), ":")

                        ' A two-digit year yy becomes 2000 + yy.
                        dtReturn = New DateTime(2000 + CInt(dateparts(0)), CInt(dateparts(1)), CInt(dateparts(2)), CInt(timeparts(0)), CInt(timeparts(1)), CInt(timeparts(2)))

                        ' Takes the full local UTC offset in minutes. "+02:00" gives 120
                        ' minutes, and "+05:30" gives 330.
                        Dim n As Integer = CInt(TimeZoneInfo.Local.GetUtcOffset(Now).TotalMinutes)
                        ' The reply is taken as UTC, so an offset of 120 turns 10:00:00 into
                        ' 12:00:00.
                        If n <> 0 Then
                            dtReturn = dtReturn.AddMinutes(n)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            dtReturn = DateTime.MinValue
        Finally
            timeClient.Close()
        End Try
        Return dtReturn
    End Function
End Class
