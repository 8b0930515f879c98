Imports FirebirdSql.Data.FirebirdClient

Module Module1

    ''' <summary>
    ''' Used by Benutzerauslesen together with the shared reader; ProviderStandardFB must have set
    ''' its connection string before any query runs on it.
    ''' </summary>
    Public con As New FbConnection
    Public cmd As New FbCommand
    Public reader As FbDataReader
    Public conlid As New FbConnection
    Public cmdlid As New FbCommand
    Public condoku As New FbConnection
    Public cmddoku As New FbCommand
    Public cona As New FbConnection
    Public cmda As New FbCommand
    Public conlidlog As New FbConnection
    Public cmdlidlog As New FbCommand
    Public xHileJN As String = "J"
    Public xlizenzfehler As String = "N"
    Public xbenutzer As String = "Administrator"
    Public xpwid As String = "1"
    Public xversion As String = "1.0.0.0"
    Public xSoftwareVersion As String = "1.0.0.0"
    Public xProduktName As String = "MyFreeArchiv"
    Public xdatetoday As Date = Date.Today
    Public xdatenow As Date = Date.Now
    Public xFehler = "N"
    Public xOCREXE As String = "N"
    Public mycomputer As String = My.Computer.Name
    Public dbpathserver As String
    Public xdbpath As String
    Public xserverreadvalue As String
    Public xServerLaufwerkPfad As String
    Public xdbpathpruef As String
    Public dbpatharchive As String
    ''' <summary>
    ''' If USERPROFILE is unset, VB concatenates Nothing as an empty string, so the path then starts
    ''' with a backslash.
    ''' </summary>
    Public dbpathimagetmp As String = Environment.GetEnvironmentVariable("USERPROFILE") & "\" & "MyFreeArchiv" & "\" & "TMP" & "\"
    Public dmsidkriegfb As String
    ''' <summary>
    ''' This is the alphabet for the shift in Verschlüsseln3 and Entschluesseln3. The order of its
    ''' characters is the mapping, so reordering or inserting characters changes how text already
    ''' encoded with it decodes.
    ''' </summary>
    Public myAlphabet3 As String = " 7zbVDBcZdR3LKeMX61fJghi0jklTPmnH4YoI5pUEq8.SrsCNtQuOv9wWxyA_FaG2<>!/&;-=äöüÄÖÜ{}[]:#()ß®,•§|€–" & """" & "~"
    Public userDir As String = System.Environment.GetEnvironmentVariable("USERPROFILE")
    Public gid As String
    Public xnewid As Integer
    Public xnewidlog As Integer = 0
    Public dmsnamekriegfb As String
    Public dmsgruppekriegfb As String
    Public xa3 As String
    Public xxLizenzdatum As String
    Public xInstallationsServer As String
    Public xAnlageInstallDatum As String
    Public xPfadDatum As Date
    Public xWoherLizenzschluessel As String
    Public xxServerLizenz As String
    Public xMyCodedText As String
    Public deinString() As String
    Public xZUDatumTage As Integer = 180
    ''' <summary>
    ''' Assigns the DLL's connection strings 1 to 5 to the five connection/command pairs and reads
    ''' the server paths from the current user's registry. Open-then-close on con checks that the
    ''' first database is reachable. Any exception shows a message box and End terminates the whole
    ''' application, so this must run before any other database access.
    ''' </summary>
    Public Function ProviderStandardFB()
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
            Dim xregwert As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "LaufwerkServerFB", Nothing)

            xdbpath = xregwert
            xserverreadvalue = xregwert
            xServerLaufwerkPfad = xregwert

            xregwert = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "LaufwerkServerFBORG", Nothing)
            xdbpathpruef = xregwert

            ' The registry value is expected to end with a backslash, e.g. "D:\Data\" becomes
            ' "D:\Data\Archiv\". If the value is missing, Nothing concatenates as empty and the
            ' result is just "Archiv\".
            dbpatharchive = xregwert & "Archiv\"
            dbpathserver = xregwert

            con.Open()
            con.Close()

            cona.Close()
            condoku.Close()

            conlidlog.Close()
            conlid.Close()

            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try

    End Function
    ''' <summary>
    ''' Returns the file's MD5 as 32 uppercase hex characters, two per byte, and also leaves the
    ''' same value in the global xa3. A missing or locked file throws from the FileStream
    ''' constructor, and there is no Catch here, so the caller gets the exception.
    ''' </summary>
    Public Function MD5FileHash(ByVal sFile As String) As String
        Dim oMD5Hasher As System.Security.Cryptography.MD5CryptoServiceProvider
        Dim arrbytHash() As Byte
        Dim arrbytFile() As Byte
        Dim fstrmSource As System.IO.FileStream
        Dim iCounter As Integer
        Dim strHashVal As String
        Dim strAppendVal As String

        'Neues MD5CryptoServiceProvider-Object erstellen 
        oMD5Hasher = New System.Security.Cryptography.MD5CryptoServiceProvider

        strHashVal = "" : strAppendVal = ""
        'FileStream-Object erstellen
        fstrmSource = New System.IO.FileStream(sFile, System.IO.FileMode.Open, System.IO.FileAccess.Read, IO.FileShare.Read, 8192)

        'Hash von Datei erstellen 
        oMD5Hasher.ComputeHash(fstrmSource)

        '.Close UNBEDINGT aufrufen, da sonst Datei
        'bis zum Beenden der Applikation gesperrt bleibt 
        fstrmSource.Close()

        'Ausgabe-Bytes vom Hash in Variable containen 
        arrbytHash = oMD5Hasher.Hash

        'Über die Hash-Bytes gehen und in einen formatierten String
        'umwandeln. Ausgabekonvertierung der Bytes in einen
        'anzeigefähigen String bei gleichzeitigem Anfügen von Nullen 
        'am Anfang. D.h. an einzelstelligen Hex-Werten wird eine Null angefügt 
        For iCounter = 0 To arrbytHash.Length - 1

            ' Hex gives uppercase digits without a leading zero, e.g. byte 10 gives "A", which is
            ' padded to "0A" so every byte takes exactly two characters.
            strAppendVal = Hex(arrbytHash(iCounter))

            If Len(strAppendVal) = 1 Then
                strAppendVal = "0" + strAppendVal
            End If

            'Anfügen von Hash-Byte 
            strHashVal = strHashVal + strAppendVal

        Next
        xa3 = strHashVal
        MD5FileHash = strHashVal
    End Function
    ''' <summary>
    ''' Loads the login row(s) for this computer's name into xpwid and xbenutzer. With several rows,
    ''' the last one read wins. With none, the values already held stay, initially "1" and
    ''' "Administrator". Errors only show a message.
    ''' </summary>
    Public Function Benutzerauslesen()
        Try
            con.Open()
            cmd.CommandText = "select * from tblanmeldung where pc = @pc"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@pc", mycomputer)
            reader = cmd.ExecuteReader
            Do While reader.Read
                ' RTrim removes the blank padding that fixed-width CHAR columns return.
                xpwid = RTrim(reader!benutzerid)
                xbenutzer = RTrim(reader!benutzer)
            Loop
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message & ".....Benutzerauslesen")
        Finally
            ' Runs even after a failure, so the shared cmd carries no stale parameter and con is
            ' closed for the next user of these globals.
            cmd.Parameters.Clear()
            con.Close()
        End Try
    End Function
    ''' <summary>
    ''' Shifts each character five places forward in myAlphabet3, wrapping at the end. For example,
    ''' the character at index L-2 (with L the alphabet length) goes to (L-2+5) Mod L = 3. The
    ''' result is put in the global xMyCodedText.
    ''' </summary>
    Public Function Verschlüsseln3(xmyCleartext As String) As String
        Dim aktuellesZeichenPos As Integer
        Dim neueZeichenPos As Integer
        Dim key As Integer = 5
        Dim strGuteWaren = xmyCleartext
        Dim strSchlechteWaren = ""

        For i As Integer = 0 To strGuteWaren.Length - 1
            ' A character not in the alphabet gives IndexOf -1 and is written as the character at
            ' index 4. Decoding that yields index L-1, not the original character.
            aktuellesZeichenPos = myAlphabet3.IndexOf(strGuteWaren.ElementAt(i))
            neueZeichenPos = (aktuellesZeichenPos + key) Mod myAlphabet3.Length
            strSchlechteWaren &= myAlphabet3.ElementAt(neueZeichenPos)
        Next

        xMyCodedText = strSchlechteWaren
    End Function
    Public Function Entschluesseln3(xmyCleartext As String) As String
        Dim aktuellesZeichenPos As Integer
        Dim neueZeichenPos As Integer
        Dim key As Integer = 5
        Dim strGuteWaren = ""
        Dim strSchlechteWaren As String = xmyCleartext

        For i As Integer = 0 To strSchlechteWaren.Length - 1
            aktuellesZeichenPos = myAlphabet3.IndexOf(strSchlechteWaren.ElementAt(i))
            ' Adding the length before subtracting keeps the value non-negative before Mod, e.g.
            ' index 2 gives (2+L-5) Mod L = L-3, which reverses the forward shift.
            neueZeichenPos = (aktuellesZeichenPos + myAlphabet3.Length - key) Mod myAlphabet3.Length
            strGuteWaren &= myAlphabet3.ElementAt(neueZeichenPos)
        Next

        ' Both functions write the same global, so callers must read xMyCodedText right after the
        ' call, before another encode or decode overwrites it.
        xMyCodedText = strGuteWaren
    End Function

End Module
