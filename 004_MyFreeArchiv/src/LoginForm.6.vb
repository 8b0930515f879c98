' Imports semicolon-separated CSV files into two lookup tables, and shuts the application down
' after logging the logout. Both import methods share the form-level connection con and command
' cmd. Each reads the whole file first, deletes the old rows, inserts one row per line with a
' fresh id, and then renames the file to an x-prefixed backup so it is imported only once. Both
' logout methods write a tbllog row, kill the MyFreeArchivMasken and MyFreeArchivOCR processes,
' and delete marker and temporary files. They then empty tblanmeldung and end the process with
' End. Most steps catch their own errors, so a failure shows a message box or is ignored and later
' steps still run.
Imports System.IO
Imports FirebirdSql.Data.FirebirdClient
Imports System.Net.Mail
Imports MyFreeArchivDLL.MyfreeUtils
Imports System.Management

Partial Public Class LoginForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Loads DataMapper.csv from dbpathserver into tblwertemengen. Inserted rows take spalte5 from
    ''' the fifth field of each line, so a later import replaces them only where that field is '2'.
    ''' The connection is opened before the Try, so a failed Open leaves the method by an exception
    ''' rather than a message box.
    ''' </summary>
    Sub UpdateFelderErweiterteEigenschaften()
        Const delim As String = ";"
        Dim spl() As String
        Dim xdir As String = dbpathserver & "DataMapper.csv"
        Dim readdir As String = dbpathserver
        Dim str() As String = Nothing
        con.Open()
        Dim x As Integer, Length As Integer
        Dim z As String
        Try
            If System.IO.File.Exists(xdir) Then

                Try
                    str = System.IO.File.ReadAllLines(xdir, System.Text.Encoding.Default)
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                End Try
                Try
                    ' This removes only the rows whose spalte5 is '2' once the file is read, so
                    ' the import replaces that group rather than appending to it.
                    cmd.CommandText = "delete from tblwertemengen where spalte5 = '2'"
                    x = cmd.ExecuteNonQuery
                Catch ex As Exception
                    MsgBox(ex.Message)

                End Try

                ' Length becomes the last index and the loop starts at 1, so the first line of the
                ' file is never inserted. A 4-line file gives indexes 1 to 3. An empty file gives
                ' Length -1, so the loop does not run, but the old rows are already deleted.
                Length = str.GetLength(0)
                Length -= 1
                For i2 As Integer = 1 To Length
                    z = str(i2)

                    ' Split keeps empty fields, so "a;;c" gives three fields, and the empty middle
                    ' one is inserted as an empty string.
                    spl = Split(z, delim)
                    Dim uBound As Integer = spl.Length - 1

                    If uBound < 0 Then
                    Else
                        Try
                            xCmdCommandText = "insert into tblwertemengen "
                            ' Fields 0 to 6 fill spalte1 to spalte7, fields 7 to 9 fill spalte8 to
                            ' spalte10, and fields 10 and 11 fill spalte12 and spalte13. For
                            ' example, field 10 of a line lands in spalte12.
                            xCmdCommandText &= "(spalte1,spalte2,spalte3,spalte4,spalte5,spalte6,spalte7,ablage,spalte8,spalte9,spalte10,spalte11,spalte12,spalte13,id)"
                            xCmdCommandText &= " values (@s0, "
                            xCmdCommandText &= "@s1, "
                            xCmdCommandText &= "@s2, "
                            xCmdCommandText &= "@s3, "
                            xCmdCommandText &= "@s4, "
                            xCmdCommandText &= "@s5, "
                            xCmdCommandText &= "@s6, "
                            ' ablage gets the literal 'nein' for every imported row, and spalte11
                            ' gets 'J' the same way a few parameters later; neither comes from the
                            ' file.
                            xCmdCommandText &= "'" & "nein" & "', "
                            xCmdCommandText &= "@s7, "
                            xCmdCommandText &= "@s8, "
                            xCmdCommandText &= "@s9, "
                            xCmdCommandText &= "'" & "J" & "', "
                            xCmdCommandText &= "@s10, "
                            xCmdCommandText &= "@s11, "
                            ' Called once per line, before @id is bound from xnewid, so each
                            ' insert reads the value current after this call.
                            letzteIDermittelnWertemengen()
                            xCmdCommandText &= "@id)"
                            cmd.CommandText = xCmdCommandText
                            cmd.Parameters.Clear()
                            ' Exactly twelve fields are bound, @s0 to @s11. A line with fewer
                            ' fields throws here, its message is shown and that line is not
                            ' inserted; fields past the twelfth are ignored.
                            For p As Integer = 0 To 11
                                cmd.Parameters.AddWithValue("@s" & p, spl(p))
                            Next
                            cmd.Parameters.AddWithValue("@id", CStr(xnewid))
                            x = cmd.ExecuteNonQuery
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        Finally
                            ' Clearing in Finally keeps a failed line's parameters from reaching
                            ' the next line's insert.
                            cmd.Parameters.Clear()
                        End Try
                    End If
                Next
                con.Close()

                'datensicherung

                Try
                    ' File.Move fails if the target exists, so the old backup is removed first.
                    ' After the move the source is gone, so a later call finds no DataMapper.csv
                    ' and changes nothing.
                    If System.IO.File.Exists(readdir & "xDataMapper.csv") Then
                        System.IO.File.Delete(readdir & "xDataMapper.csv")
                    End If
                    System.IO.File.Move(xdir, readdir & "xDataMapper.csv")
                Catch ex As Exception
                    MsgBox(ex.Message)

                End Try

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Also closes con when the CSV file is missing, so the next Open finds it closed.
            con.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Same steps as the DataMapper import, but from CBGruppe.csv into tblcbgruppe. Here a failed
    ''' Open is swallowed, so the error shows only later, as a message box from the first command.
    ''' </summary>
    Sub UpdateFelderCBGRUPPE()
        Const delim As String = ";"
        Dim spl() As String
        ' This file is read from readValue (Module1, the LaufwerkServerFBORG folder set by
        ' ProviderStandardFB), not from dbpathserver like DataMapper.csv.
        Dim xdir As String = readValue & "CBGruppe.csv"
        Dim readdir As String = readValue
        Dim str() As String = Nothing
        Try
            con.Open()
        Catch ex As Exception

        End Try
        Dim x As Integer, Length As Integer
        Dim z As String
        Try
            If System.IO.File.Exists(xdir) Then


                Try
                    str = System.IO.File.ReadAllLines(xdir, System.Text.Encoding.Default)
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                End Try
                Try
                    ' This empties the whole table, not just one group, once the file is read.
                    cmd.CommandText = "delete from tblcbgruppe "
                    x = cmd.ExecuteNonQuery
                Catch ex As Exception
                    MsgBox(ex.Message)

                End Try

                Length = str.GetLength(0)
                Length -= 1
                ' As above, index 0 is skipped and Length is the last index, so an n-line file
                ' gives at most n-1 inserts.
                For i2 As Integer = 1 To Length
                    z = str(i2)

                    spl = Split(z, delim)
                    Dim uBound As Integer = spl.Length - 1

                    If uBound < 0 Then
                    Else
                        Try
                            xCmdCommandText = "insert into tblcbgruppe "
                            ' Fields 0 to 4 go to spalte1 to spalte5 and field 5 goes to ablage.
                            ' In the line "a;b;c;d;e;f", the value f becomes ablage.
                            xCmdCommandText &= "(spalte1,spalte2,spalte3,spalte4,spalte5,ablage,id)"
                            xCmdCommandText &= " values (@s0, "
                            xCmdCommandText &= "@s1, "
                            xCmdCommandText &= "@s2, "
                            xCmdCommandText &= "@s3, "
                            xCmdCommandText &= "@s4, "
                            xCmdCommandText &= "@s5, "
                            letzteIDermittelnCBGruppe()
                            xCmdCommandText &= "@id)"
                            cmd.CommandText = xCmdCommandText
                            cmd.Parameters.Clear()
                            ' Six parameters, @s0 to @s5, are bound; a line with fewer fields
                            ' raises an exception that is shown for that line only.
                            For p As Integer = 0 To 5
                                cmd.Parameters.AddWithValue("@s" & p, spl(p))
                            Next
                            cmd.Parameters.AddWithValue("@id", CStr(xnewid))
                            x = cmd.ExecuteNonQuery
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        Finally
                            cmd.Parameters.Clear()
                        End Try
                    End If
                Next
                con.Close()

                Try
                    If System.IO.File.Exists(readdir & "xCBGruppe.csv") Then
                        System.IO.File.Delete(readdir & "xCBGruppe.csv")
                    End If
                    System.IO.File.Move(xdir, readdir & "xCBGruppe.csv")
                Catch ex As Exception
                    MsgBox(ex.Message)

                End Try

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Also closes con when the CSV file is missing, so the next Open finds it closed.
            con.Close()
        End Try
    End Sub


    ''' <summary>
    ''' This logs a logout (by default one caused by a missing internet connection; the main menu
    ''' passes "Abmeldung"), ends the helper programs, removes temporary files and login rows, and
    ''' then ends the application.
    ''' </summary>
    Sub Abmeldung(Optional ByVal xfunktion As String = "Abmeldung fehlende Internetverbindung.")
        Dim x As Integer
        Try
            ' A failed Open is ignored here. The insert below then fails and its message is shown,
            ' but the shutdown still continues.
            con.Open()

        Catch ex As Exception

        End Try
        Try
            ' Called before binding @id, which reads xnewidlog.
            letzteIDermittelnLogbuch()
            cmd.CommandText = "insert into tbllog(id,benutzerid, benutzer, datum, funktion, seriennummer, logdatum)" &
            "values (@id, @benutzerid, @benutzer, @datum, @funktion, @seriennummer, @logdatum)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@id", CStr(xnewidlog))
            cmd.Parameters.AddWithValue("@funktion", xfunktion)
            ' If(value, "") passes an empty string when the value is Nothing, so these columns get
            ' text rather than a null.
            cmd.Parameters.AddWithValue("@benutzerid", If(xpwid, ""))
            cmd.Parameters.AddWithValue("@benutzer", If(xbenutzer, ""))
            ' Both dates are stored as text through CStr, so their format follows the current
            ' culture.
            cmd.Parameters.AddWithValue("@datum", CStr(xdatenow))
            cmd.Parameters.AddWithValue("@seriennummer", If(mycomputer, ""))
            cmd.Parameters.AddWithValue("@logdatum", CStr(Date.Today))
            x = cmd.ExecuteNonQuery

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
        Me.Visible = False
        Try
            Dim myProcesses() As Process
            Dim myprocess As Process
            ' Every process with this name is killed. An empty result skips the loop, and a failed
            ' Kill ends the loop silently, leaving any later processes running.
            myProcesses = Process.GetProcessesByName("MyFreeArchivMasken")
            For Each myprocess In myProcesses

                myprocess.Kill()

            Next

        Catch ex As Exception

        End Try
        If System.IO.File.Exists(DateiSynchroArchiv) Then
            System.IO.File.Delete(DateiSynchroArchiv)
        End If
        Try
            Dim myProcesses() As Process
            Dim myprocess As Process
            myProcesses = Process.GetProcessesByName("MyFreeArchivOCR")
            For Each myprocess In myProcesses

                myprocess.Kill()

            Next

        Catch ex As Exception

        End Try
        If System.IO.File.Exists(DateiSynchroArchiv) Then
            System.IO.File.Delete(DateiSynchroArchiv)
        End If
        If System.IO.File.Exists(DateiInProcess) Then
            System.IO.File.Delete(DateiInProcess)
        End If

        Try
            ' Deletes every file directly inside userDir\MyFreeArchiv\TMP; subfolders stay. A
            ' missing folder or a locked file ends this step silently, and the files after a
            ' locked one remain.
            Dim myBildStoreFiles As String() = Directory.GetFiles(userDir & "\MyFreeArchiv\TMP")
            Dim myBildStoreFile As String
            For Each myBildStoreFile In myBildStoreFiles
                File.Delete(myBildStoreFile)
            Next
        Catch ex As Exception

        End Try

        ' The delete has no Where clause, so all login rows go, not only this user's. The End
        ' after this block stops the process at once, so nothing later runs.
        Try
            con.Open()
            cmd.CommandText = "delete from tblanmeldung "
            x = cmd.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
        End
    End Sub
    ''' <summary>
    ''' Same shutdown as Abmeldung, with the log text fixed in the SQL. Here Open sits in the same
    ''' Try as the insert, so a failed Open skips the log row and shows its message.
    ''' </summary>
    Sub AbmeldungFehlendeLizenzdatei()
        Dim x As Integer
        Try
            con.Open()
            ' Called before binding @id, which reads xnewidlog.
            letzteIDermittelnLogbuch()
            cmd.CommandText = "insert into tbllog(id,benutzerid, benutzer, datum, funktion, seriennummer, logdatum)" &
            "values (@id, @benutzerid, @benutzer, @datum, 'Abmeldung fehlende Lizenzdatei.', @seriennummer, @logdatum)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@id", CStr(xnewidlog))
            cmd.Parameters.AddWithValue("@benutzerid", If(xpwid, ""))
            cmd.Parameters.AddWithValue("@benutzer", If(xbenutzer, ""))
            cmd.Parameters.AddWithValue("@datum", CStr(xdatenow))
            cmd.Parameters.AddWithValue("@seriennummer", If(mycomputer, ""))
            cmd.Parameters.AddWithValue("@logdatum", CStr(Date.Today))
            x = cmd.ExecuteNonQuery

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
        Me.Visible = False
        Try
            Dim myProcesses() As Process
            Dim myprocess As Process
            myProcesses = Process.GetProcessesByName("MyFreeArchivMasken")
            For Each myprocess In myProcesses

                myprocess.Kill()

            Next

        Catch ex As Exception

        End Try
        If System.IO.File.Exists(DateiSynchroArchiv) Then
            System.IO.File.Delete(DateiSynchroArchiv)
        End If
        Try
            Dim myProcesses() As Process
            Dim myprocess As Process
            myProcesses = Process.GetProcessesByName("MyFreeArchivOCR")
            For Each myprocess In myProcesses

                myprocess.Kill()

            Next

        Catch ex As Exception

        End Try
        If System.IO.File.Exists(DateiSynchroArchiv) Then
            System.IO.File.Delete(DateiSynchroArchiv)
        End If
        If System.IO.File.Exists(DateiInProcess) Then
            System.IO.File.Delete(DateiInProcess)
        End If

        Try
            ' As in Abmeldung, only top-level files are removed, and a missing folder or locked
            ' file is ignored.
            Dim myBildStoreFiles As String() = Directory.GetFiles(userDir & "\MyFreeArchiv\TMP")
            Dim myBildStoreFile As String
            For Each myBildStoreFile In myBildStoreFiles
                File.Delete(myBildStoreFile)
            Next
        Catch ex As Exception

        End Try

        Try
            con.Open()
            cmd.CommandText = "delete from tblanmeldung "
            x = cmd.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
        ' Close raises the form's closing events, and End then stops the process whatever they do.
        Me.Close()
        End

    End Sub

End Class
