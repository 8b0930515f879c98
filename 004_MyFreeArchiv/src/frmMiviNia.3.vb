' Reads one setting from a Firebird database and works out the next free ID for several tables.
' DatenlesenBetrieb copies one column of a settings row into xSoftwareArt. Each letzteID method
' queries MAX(id) of one table and leaves that value plus one in a field. The document, menu and
' folder methods share conlid, cmdlid and xnewid, so a caller must read xnewid before calling
' another of them. Log IDs use their own connection and xnewidlog.
Imports MyFreeArchiv.MyFreeArchivDLL
Imports FirebirdSql.Data.FirebirdClient
Imports System.Security
Imports System.IO.Compression
Imports System.Net.Mail
Imports MyFreeArchiv.MyFreeArchivDLL.basFile.cls0Dateioperationen

Partial Public Class frmmivinia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the settings row whose ID is 2, with the ID joined into the SQL text as a string.
    ''' </summary>
    Public Sub DatenlesenBetrieb()
        Dim developt As String = "2"
        Try
            con.Open()
            cmd.CommandText = "select * from tblbetriebsdaten where ID = " + developt
            reader = cmd.ExecuteReader()
            ' Data is accessible through the DataReader object here.
            While reader.Read()

                ' A NULL column leaves xSoftwareArt at whatever value it already had.
                If IsDBNull(reader("spalte68")) = False Then
                    xSoftwareArt = RTrim(CStr(reader("spalte68")))
                End If

            End While
            reader.Close()
        Catch ex As Exception
            ' The error is only shown and not rethrown, so callers go on with the previous
            ' xSoftwareArt.
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
    End Sub

    Public Sub letzteIDermittelnLogbuch()


        Try

            conlidlog.Open()
            cmdlidlog.CommandText = "SELECT MAX(id) FROM tbllog "

            Dim anz As String
            ' ToString turns the NULL maximum of an empty log table into an empty string, so the
            ' Else branch sets 0 and the first log ID becomes 1.
            anz = cmdlidlog.ExecuteScalar().ToString()
            If Len(anz) > 0 Then
                Dim cnt As Integer
                ' Runs the same query a second time to get the number itself and converts it to
                ' Integer.
                cnt = CType(cmdlidlog.ExecuteScalar(), Integer)
                xnewidlog = cnt
            Else
                xnewidlog = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            ' The rethrow happens after the Finally closes the connection, and it skips the
            ' increment below.
            Throw
        Finally
            conlidlog.Close()
        End Try
        ' This increment only runs after a successful query, so xnewidlog becomes the maximum
        ' plus one. Example: a maximum of 41 gives 42.
        xnewidlog = xnewidlog + 1
    End Sub


    Public Sub letzteIDermitteln()

        Try


            conlid.Open()
            cmdlid.CommandText = "SELECT MAX(id) FROM dokumente "
            Dim anz As String
            ' An empty table yields NULL, which becomes an empty string, so counting starts at 1.
            ' A failed query is passed on to the caller after the message, so no ID is produced.
            anz = cmdlid.ExecuteScalar().ToString()
            If Len(anz) = 0 Then
                xnewid = 0
            Else
                Dim cnt As Integer
                ' Runs the query again for the numeric value, for example a maximum of 17 gives
                ' xnewid 18 after the increment below.
                cnt = CType(cmdlid.ExecuteScalar(), Integer)
                xnewid = cnt

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        Finally
            conlid.Close()
        End Try
        xnewid = xnewid + 1
    End Sub
    ''' <summary>
    ''' Same steps as letzteIDermitteln but for tblordnermenue, and it overwrites the same xnewid.
    ''' </summary>
    Public Sub letzteIDermittelnMenue()
        Try


            conlid.Open()
            cmdlid.CommandText = "SELECT MAX(id) FROM tblordnermenue "
            Dim anz As String
            anz = cmdlid.ExecuteScalar().ToString()
            If Len(anz) = 0 Then
                xnewid = 0
            Else
                Dim cnt As Integer
                cnt = CType(cmdlid.ExecuteScalar(), Integer)
                xnewid = cnt
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        Finally
            conlid.Close()
        End Try
        xnewid = xnewid + 1
    End Sub
    ''' <summary>
    ''' Same steps for tbldokumente, which is a different table from the dokumente table used by
    ''' letzteIDermitteln.
    ''' </summary>
    Public Sub letzteIDermittelnDoku()
        Try


            conlid.Open()
            cmdlid.CommandText = "SELECT MAX(id) FROM tbldokumente "
            Dim anz As String
            anz = cmdlid.ExecuteScalar().ToString()
            If Len(anz) = 0 Then
                xnewid = 0
            Else
                Dim cnt As Integer
                cnt = CType(cmdlid.ExecuteScalar(), Integer)
                xnewid = cnt
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        Finally
            conlid.Close()
        End Try
        xnewid = xnewid + 1
    End Sub
    ''' <summary>
    ''' Same steps for tblordnerstamm, and the result again lands in the shared xnewid.
    ''' </summary>
    Public Sub letzteIDermitteOrdnerStammdaten()
        Try
            ' holt die letzte vollständige ID aus der tabelle Ordnerstamm
            conlid.Open()
            cmdlid.CommandText = "SELECT MAX(id) FROM tblordnerstamm "
            Dim anz As String
            anz = cmdlid.ExecuteScalar().ToString()
            If Len(anz) = 0 Then
                xnewid = 0
            Else
                Dim cnt As Integer
                cnt = CType(cmdlid.ExecuteScalar(), Integer)
                xnewid = cnt
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        Finally
            conlid.Close()
        End Try
        xnewid = xnewid + 1
    End Sub
End Class
