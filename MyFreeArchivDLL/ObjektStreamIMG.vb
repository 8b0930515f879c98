Imports System.IO
Imports System.IO.Compression
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports FirebirdSql.Data.FirebirdClient

Namespace MyFreeArchivDLLFunktion

    ''' <summary>
    ''' Die gemeinsamen Funktionen der vier Programme: Verbindung zur Firebird-Datenbank
    ''' MyFreeArchiv.fdb, Ablage und Ausgabe der Dokumentinhalte (Tabelle tblobjektstream),
    ''' Prüfsumme einer Datei und Kennung der Installation.
    ''' </summary>
    Public Class ObjektStreamIMG

        Private Const RegistryUser As String = "HKEY_CURRENT_USER\Software\MyFreeArchiv\User"
        Private Const Datenbankname As String = "MyFreeArchiv.fdb"

        ''' <summary>
        ''' Verbindungszeichenfolge für die Verbindungen 1 bis 5 (con, cona, condoku, conlidlog,
        ''' conlid): Server localhost, Datenbank im Installationsordner LaufwerkServerFBORG.
        ''' </summary>
        Public Shared Function ProviderStandardDLL(ByVal nummer As Integer) As String
            Dim builder As New FbConnectionStringBuilder()
            builder.DataSource = "localhost"
            builder.Database = DatenbankPfad()
            builder.UserID = "SYSDBA"
            builder.Password = "masterkey"
            builder.Charset = "UTF8"
            Return builder.ConnectionString
        End Function

        ''' <summary>
        ''' Die Verbindungszeichenfolge aus dem Datenbankpfad der Registry (LaufwerkServerFBORG).
        ''' </summary>
        Public Shared Function ProviderStandardRegestryDLL() As String
            Return ProviderStandardDLL(1)
        End Function

        ''' <summary>
        ''' True, wenn auf diesem Rechner ein Firebird-Server Verbindungen annimmt (Port 3050).
        ''' </summary>
        Public Shared Function FirebirdInstalliert() As Boolean
            Try
                Using client As New TcpClient()
                    client.Connect("localhost", 3050)
                    Return True
                End Using
            Catch ex As SocketException
                Return False
            End Try
        End Function

        ''' <summary>
        ''' MD5-Prüfsumme des Dateiinhalts als Hex-Zeichenfolge.
        ''' </summary>
        Public Shared Function MyFreeArchivHash(ByVal datei As String) As String
            Using md5 As MD5 = MD5.Create(), quelle As New FileStream(datei, FileMode.Open, FileAccess.Read, FileShare.Read)
                Return BitConverter.ToString(md5.ComputeHash(quelle)).Replace("-", "").ToLowerInvariant()
            End Using
        End Function

        ''' <summary>
        ''' Bereitet die Ablage vor: packt die Datei pfad in eine Zip-Datei unter ihrem Dateinamen
        ''' und gibt den Pfad dieser Zip-Datei zurück ("" wenn die Datei nicht lesbar ist).
        ''' quelle ist die Quelle des Aufrufers (derselbe Pfad).
        ''' </summary>
        Public Shared Function objekt_stream_MyFreeArchiv_anlegen_vor(ByVal quelle As String, ByVal pfad As String) As String
            If String.IsNullOrEmpty(pfad) Then pfad = quelle
            Try
                Dim zip As String = Path.Combine(Path.GetTempPath(), "MyFreeArchiv_" & Guid.NewGuid().ToString("N") & ".zip")
                Using archiv As ZipArchive = ZipFile.Open(zip, ZipArchiveMode.Create)
                    Dim eintrag As ZipArchiveEntry = archiv.CreateEntry(Dateiname(pfad), CompressionLevel.Optimal)
                    Using ziel As Stream = eintrag.Open(), inhalt As New FileStream(pfad, FileMode.Open, FileAccess.Read, FileShare.Read)
                        inhalt.CopyTo(ziel)
                    End Using
                End Using
                Return zip
            Catch ex As Exception
                Return ""
            End Try
        End Function

        ''' <summary>
        ''' Legt die vorbereitete Zip-Datei als Inhalt des Dokuments dokumentId ab und löscht sie.
        ''' Gibt "N" zurück, bei einem Fehler "J". zaehler ist der Dateizähler des Aufrufers.
        ''' </summary>
        Public Shared Function objekt_stream_MyFreeArchiv_anlegen(ByVal vorbereitet As String, ByVal dokumentId As Integer, ByVal zaehler As Integer) As String
            Try
                Dim inhalt As Byte() = File.ReadAllBytes(vorbereitet)
                Using verbindung As New FbConnection(ProviderStandardDLL(3))
                    verbindung.Open()
                    Using befehl As New FbCommand("update or insert into tblobjektstream (id, inhalt) values (@id, @inhalt) matching (id)", verbindung)
                        befehl.Parameters.AddWithValue("@id", dokumentId)
                        befehl.Parameters.Add("@inhalt", FbDbType.Binary).Value = inhalt
                        befehl.ExecuteNonQuery()
                    End Using
                End Using
                File.Delete(vorbereitet)
                Return "N"
            Catch ex As Exception
                Return "J"
            End Try
        End Function

        ''' <summary>
        ''' Schreibt den abgelegten Inhalt des Dokuments dokumentId als Zip-Datei nach zipPfad.
        ''' </summary>
        Public Shared Sub objekt_stream_MyFreeArchiv_zeigenOCR(ByVal zipPfad As String, ByVal dokumentId As Integer)
            Using verbindung As New FbConnection(ProviderStandardDLL(3))
                verbindung.Open()
                Using befehl As New FbCommand("select inhalt from tblobjektstream where id = @id", verbindung)
                    befehl.Parameters.AddWithValue("@id", dokumentId)
                    Dim inhalt As Object = befehl.ExecuteScalar()
                    If inhalt IsNot Nothing AndAlso Not IsDBNull(inhalt) Then
                        File.WriteAllBytes(zipPfad, CType(inhalt, Byte()))
                    End If
                End Using
            End Using
        End Sub

        ''' <summary>
        ''' Lizenztext aus tblbetriebsdaten. Dieses Programm enthält keine Entschlüsselung: der
        ''' Wert ergibt keine gültige Lizenz.
        ''' </summary>
        Public Shared Function objekt_lizenzwandel_zeigen(ByVal lizenztext As String) As String
            Return ""
        End Function

        ''' <summary>
        ''' Kennung dieser Installation (Rechner und Installationsordner), die der Anwender dem
        ''' Softwarepartner für eine Lizenz nennt.
        ''' </summary>
        Public Shared Function objekt_lizenz_zeigen(ByVal pfad As String) As String
            Using md5 As MD5 = MD5.Create()
                Dim kennung As Byte() = md5.ComputeHash(Text.Encoding.UTF8.GetBytes(Environment.MachineName & "|" & pfad))
                Return "MFA-" & BitConverter.ToString(kennung, 0, 8).Replace("-", "")
            End Using
        End Function

        Private Shared Function DatenbankPfad() As String
            Dim ordner As String = CStr(Microsoft.Win32.Registry.GetValue(RegistryUser, "LaufwerkServerFBORG", Nothing))
            If ordner Is Nothing Then ordner = ""
            ordner = ordner.TrimEnd("\"c, "/"c)
            If Path.DirectorySeparatorChar = "/"c Then ordner = ordner.Replace("\"c, "/"c)
            Return ordner & Path.DirectorySeparatorChar & Datenbankname
        End Function

        Private Shared Function Dateiname(ByVal pfad As String) As String
            Dim teile As String() = pfad.Split("\"c, "/"c)
            Return teile(teile.Length - 1)
        End Function

    End Class

End Namespace
