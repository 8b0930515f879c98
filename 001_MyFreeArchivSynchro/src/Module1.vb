' Holds the shared Firebird connections, commands and path settings, and ProviderStandardFB wires
' them up. It fills five connection strings from ProviderStandardDLL(1) to ProviderStandardDLL(5)
' and binds each command to its connection. It then reads the server drive paths from the current
' user's registry. Last, it opens and closes only the main connection as a reachability check. Any
' exception in these steps shows its message and ends the whole program.
Imports MyFreeArchivDLL

Module Module1


    'User.LaufwerkServerFBORG
    Public dbpathserver As String
    Public xdbpath As String
    Public xserverreadvalue As String
    Public xServerLaufwerkPfad As String
    Public xdbpathpruef As String



    Public dbpatharchive As String
    Public userDir As String = System.Environment.GetEnvironmentVariable("USERPROFILE")


    Public reader As FirebirdSql.Data.FirebirdClient.FbDataReader

    Public xxLizenzdatum As String
    Public xInstallationsServer As String
    Public xAnlageInstallDatum As String
    Public xPfadDatum As Date
    Public xbenutzer As String = "Administrator"
    Public xpwid As String = "1"

    Public xnewid As Integer
    Public xERPSynchro As String

    ''' <summary>
    ''' Each connection pairs with the command of matching suffix: con with cmd, cona with cmda,
    ''' condoku with cmddoku, conlidlog with cmdlidlog, conlid with cmdlid.
    ''' </summary>
    Public con As New FirebirdSql.Data.FirebirdClient.FbConnection
    Public conlid As New FirebirdSql.Data.FirebirdClient.FbConnection
    Public condoku As New FirebirdSql.Data.FirebirdClient.FbConnection
    Public cona As New FirebirdSql.Data.FirebirdClient.FbConnection
    Public conlidlog As New FirebirdSql.Data.FirebirdClient.FbConnection

    Public cmd As New FirebirdSql.Data.FirebirdClient.FbCommand
    Public cmda As New FirebirdSql.Data.FirebirdClient.FbCommand
    Public cmddoku As New FirebirdSql.Data.FirebirdClient.FbCommand
    Public cmdlid As New FirebirdSql.Data.FirebirdClient.FbCommand
    Public cmdlidlog As New FirebirdSql.Data.FirebirdClient.FbCommand
    Public xFehler = "N"
    Public xlizenzfehler As String = "N"
    Public xProduktName As String = "MyFreeArchiv"

    Public xSoftwareArt As String = "N"
    Public yanzahldsfreeware As Integer = 2


    ''' <summary>
    ''' Declares no return type and assigns no result, so it returns Nothing; callers rely only on
    ''' the shared fields it sets.
    ''' </summary>
    Function ProviderStandardFB()


        Try
            con.ConnectionString = MyFreeArchivDLL.MyFreeArchivDLLFunktion.ObjektStreamIMG.ProviderStandardDLL(1)


            cmd.Connection = con

            cona.ConnectionString = MyFreeArchivDLL.MyFreeArchivDLLFunktion.ObjektStreamIMG.ProviderStandardDLL(2)


            cmda.Connection = cona

            condoku.ConnectionString = MyFreeArchivDLL.MyFreeArchivDLLFunktion.ObjektStreamIMG.ProviderStandardDLL(3)


            cmddoku.Connection = condoku

            conlidlog.ConnectionString = MyFreeArchivDLL.MyFreeArchivDLLFunktion.ObjektStreamIMG.ProviderStandardDLL(4)

            cmdlidlog.Connection = conlidlog


            conlid.ConnectionString = MyFreeArchivDLL.MyFreeArchivDLLFunktion.ObjektStreamIMG.ProviderStandardDLL(5)

            cmdlid.Connection = conlid

            dbpathserver = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "LaufwerkServerFBORG", Nothing)
            Dim xserverwert As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "LaufwerkServerFB", Nothing)

            ' The LaufwerkServerFB value goes unchanged into three fields; a missing value leaves
            ' all three as Nothing.
            xdbpath = xserverwert
            xserverreadvalue = xserverwert
            xServerLaufwerkPfad = xserverwert

            ' The LaufwerkServerFBORG value read here replaces the value stored in dbpathserver
            ' earlier, so both end equal.
            xserverwert = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "LaufwerkServerFBORG", Nothing)
            xdbpathpruef = xserverwert


            ' Appends the archive subfolder, e.g. "S:\Data\" becomes "S:\Data\Archiv\"; the
            ' registry value must end with a backslash for this join.
            dbpatharchive = xserverwert & "Archiv\"
            dbpathserver = xserverwert

            ' If the main database cannot be reached, Open throws and control goes to the Catch
            ' below.
            con.Open()


            con.Close()


            ' These four connections are only closed here, never opened.
            cona.Close()
            condoku.Close()
            conlidlog.Close()
            conlid.Close()
        Catch ex As Exception
            ' End stops the process right after the message, so no caller sees the failure.
            MsgBox(ex.Message)
            End
        End Try

    End Function


End Module
