Imports Microsoft.VisualBasic.PowerPacks
Imports System.IO

Public Class Form4
    ''' <summary>
    ''' xCmdCommandText holds the SQL text assigned to cmd.CommandText. Each update in Button3_Click
    ''' reuses it and overwrites it.
    ''' </summary>
    Dim xCmdCommandText As String
    Dim xa3 As String
    Dim PBox(Anzahl) As CheckBox
    Dim Anzahl As Integer = 3
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' GetValue reads from the current user's hive and returns Nothing when the key or value is
        ' absent. With & in VB, Nothing joins as an empty string, so the gsec command would then
        ' carry no folder.
        Dim xServerPfad As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "LaufwerkServerFB", Nothing)
        ' xdbpath is not a local, so Button7_Click later builds its gsec path from the value
        ' stored here.
        xdbpath = xServerPfad
        ' Each flag uses "J" or "N" instead of a Boolean. It starts at "N" and becomes "J" only
        ' when its file is found.
        Dim xFB25_1 As String = "N"
        Dim xFB25_1_Path As String = "C:\Program Files\Firebird\Firebird_2_5\bin\fbserver.exe"
        Dim xFB25_2 As String = "N"
        Dim xFB25_2_Path As String = "C:\Program Files (x86)\Firebird\Firebird_2_5\bin\fbserver.exe"

        Dim xConnectionServer As String = "J"
        ' The password change runs only if a Firebird 2.5 server executable exists in either
        ' Program Files folder.
        If File.Exists(xFB25_1_Path) Then
            xFB25_1 = "J"
        Else
        End If
        If File.Exists(xFB25_2_Path) Then
            xFB25_2 = "J"
        Else
        End If
        ' Or evaluates both sides, and either location is enough. For example, if only the x86
        ' path exists, "N" = "J" Or "J" = "J" gives True.
        If xFB25_1 = "J" Or xFB25_2 = "J" Then
            xConnectionServer = "N"


            Dim xShell As Object
            ' xShell is typed Object, so Run is resolved by late binding at runtime.
            xShell = CreateObject("WScript.Shell")
            Try
                ' Window style 0 hides the console, and Run does not wait, so this catch sees only
                ' a failure to start gsec, never gsec's own error.
                xShell.Run("""" & xdbpath & "gsec.exe"" -user SYSDBA -password masterkey -modify SYSDBA -pw CHANGE_ME", 0)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else
            MsgBox("NIX")
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' ProviderStandardFB is called before any con.Open here, just as Form4_Load calls it.
        ProviderStandardFB()

     
        Dim i As Integer
        ' Each column is cleared in its own open/close block, so a failure on one column still
        ' lets the later columns be cleared.
        Try
            con.Open()

            ' The statement sets a single column to an empty string, and only for the row whose ID
            ' is 2. i gets the affected-row count, which is 0 when no such row exists, and each
            ' later update overwrites it.
            xCmdCommandText = "update tblbetriebsdaten set spalte60 = ''"
            xCmdCommandText &= " where ID = 2"
            cmd.CommandText = xCmdCommandText
            i = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' con.Close sits outside the Try, so it still runs when Open or ExecuteNonQuery threw.
        con.Close()
        Try
            con.Open()

            xCmdCommandText = "update tblbetriebsdaten set spalte63 = ''"
            xCmdCommandText &= " where ID = 2"
            cmd.CommandText = xCmdCommandText
            i = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        con.Close()
        Try
            con.Open()

            xCmdCommandText = "update tblbetriebsdaten set spalte64 = ''"
            xCmdCommandText &= " where ID = 2"
            cmd.CommandText = xCmdCommandText
            i = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        con.Close()
        Try
            con.Open()

            xCmdCommandText = "update tblbetriebsdaten set spalte65 = ''"
            xCmdCommandText &= " where ID = 2"
            cmd.CommandText = xCmdCommandText
            i = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        con.Close()
        Try
            con.Open()

            xCmdCommandText = "update tblbetriebsdaten set spalte66 = ''"
            xCmdCommandText &= " where ID = 2"
            cmd.CommandText = xCmdCommandText
            i = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        con.Close()
        Try
            con.Open()

            xCmdCommandText = "update tblbetriebsdaten set spalte67 = ''"
            xCmdCommandText &= " where ID = 2"
            cmd.CommandText = xCmdCommandText
            i = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        con.Close()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' This handler sets the connection string from the DLL's provider with argument 1 and
        ' binds cmd to con. It then only opens and closes the connection, so an error message is
        ' its only visible result.
        con.ConnectionString = MyFreeArchivDLL.MyFreeArchivDLLFunktion.ObjektStreamIMG.ProviderStandardDLL(1)
        cmd.Connection = con
        ' The connection is closed again before this handler returns.
        Try
            con.Open()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        con.Close()


    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' VB names are case-insensitive, so this local constant anzahl shadows the class field
        ' Anzahl inside this method.
        Const anzahl As Integer = 200
        Dim container As New PowerPacks.ShapeContainer()
        ' lines(200) has 201 slots, indices 0 to 200, which matches the loop bounds.
        Dim lines(anzahl) As PowerPacks.LineShape
        ' shape_top starts at 200 and grows by 1 per line. The 201 blue horizontal lines therefore
        ' cover y = 200 through y = 400, from x = 15 to x = 500.
        Dim shape_top As Integer = 200
        Dim i As Integer
        For i = 0 To 200
            lines(i) = New PowerPacks.LineShape
            lines(i).StartPoint = New Drawing.Point(15, shape_top)
            lines(i).EndPoint = New Drawing.Point(500, shape_top)
            lines(i).BorderColor = Color.Blue
            container.Shapes.Add(lines(i))
            shape_top += 1
        Next i
        ' The container is added once all lines are in it. Each click adds a further container to
        ' the form.
        Me.Controls.Add(container)
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' Each click adds another 1000-pixel-wide label at y = 500, colored by xLineShapFarbe.
        Dim tb1 As New Label
        tb1.Text = "Whatever"
        tb1.Height = 15
        tb1.Width = 1000
        tb1.Location = New Point(0, 500)
        tb1.BackColor = xLineShapFarbe
        Me.Controls.Add(tb1)
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim xShell As Object
        xShell = CreateObject("WScript.Shell")
        Try
            ' Reverses the password change made by Button1, back to the default password.
            xShell.Run("""" & xdbpath & "gsec.exe"" -user SYSDBA -password CHANGE_ME -modify SYSDBA -pw masterkey", 0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Form4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Besides setting the start position, Load calls ProviderStandardFB, the same call
        ' Button3_Click makes before its updates.
        StartPosition = FormStartPosition.Manual

        ProviderStandardFB()
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim i As Integer = 30
        Dim mytb(10) As TextBox

        ' mytb(10) holds 11 boxes, named txtdbid30 to txtdbid40; for example Z = 2 gives txtdbid32
        ' with Top 84.
        For Z As Integer = 0 To mytb.GetUpperBound(0)
            mytb(Z) = New TextBox
            mytb(Z).Name = "txtdbid" & i.ToString
            ' Left = Z moves each box one pixel further right per index. Tag holds Z, while Name
            ' and Text carry i, which equals Z + 30.
            mytb(Z).Left = Z
            mytb(Z).Top = (28 * Z) + 28
            mytb(Z).Height = 24
            mytb(Z).Text = "txtdbid" & i.ToString
            mytb(Z).Tag = Z.ToString
      
            Me.Controls.Add(mytb(Z))
            i += 1
        Next
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        ' The two spalte1020 bounds are both 1928, so only rows with spalte1020 exactly 1928 are
        ' counted.
        xsqldb = " from tbldokumente where ablage = 'nein' and spalte7 = '1' and spalte24 = '13' and spalte1029 between '03.09.2019' and '30.09.2019' and spalte1020 >= 1928 and spalte1020 <= 1928"
        Dim xwertsql As Integer = 0
        ' xsqldb starts with " from", so it is appended directly after the select list.
        cmd.CommandText = "select count(*) " & xsqldb
        Try
            con.Open()
            ' ExecuteScalar returns Object, and the assignment converts it implicitly to Integer.
            ' A failing conversion lands in the Catch below.
            Dim y As Integer = cmd.ExecuteScalar

            ' count(*) is never negative, so xwertsql always ends equal to y.
            If y > 0 Then
                xwertsql = y
            Else
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Finally closes con whether or not the query failed. If it failed, the message box
            ' after it shows 0.
            con.Close()
        End Try
        MsgBox(xwertsql)
    End Sub
End Class
