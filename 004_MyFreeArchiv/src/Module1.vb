Module Module1

    Public xpasswort, xsbenutzer, xgrechte, xadmin,
           xpzeberechtigung As String
    Public xmandantgesperrtdatum As Date
    Public xmandantgesperrtname, xMaskenName, yformularfuss, ybtnkalender, ykomlisteid, xxTextForeColor, xxTextfont As String

    ''' <summary>
    ''' Aktueller Benutzer
    ''' </summary>
    Public xbenutzer As String = "Administrator"
    Public xpwid As String = "1"

    ''' <summary>
    ''' Sprache = D
    ''' </summary>
    Public xSprache As String = "D"

    ''' <summary>
    ''' Abteilung
    ''' </summary>
    Public xabteilung As String = "Geschäftsführung"

    ''' <summary>
    ''' USt-Dnr
    ''' </summary>
    Public xumstid As String = "DE4711"

    ''' <summary>
    ''' UserProfile Verzeichniss
    ''' </summary>
    Public userDir As String = Environment.GetEnvironmentVariable("USERPROFILE")

    ''' <summary>
    ''' Kan zugelassenen Lizenzen anzahl
    ''' </summary>
    Public xxServerLizenz, betriebssysstem, DateiSynchroArchiv, xlistrechte As String
    Public xxLizenzAnzahl As Integer

    ''' <summary>
    ''' Fehler Abfang 
    ''' </summary>
    Public xFehler As String

    ''' <summary>
    ''' Mandant, Projekt oder Firmen ID
    ''' </summary>
    Public xMid As Integer

    ''' <summary>
    ''' Projekt ID Anzahl der Mandanten
    ''' </summary>
    Public gid As String

    ''' <summary>
    ''' Projekt ID Suchfeld
    ''' </summary>
    Public gidsuch, dmsgruppekriegfb, dmsnamekriegfb, dmsidkriegfb, dmsspalte, xxordnerstruktur As String

    ''' <summary>
    ''' Masken Name
    ''' </summary>
    Public MaskName As String

    ''' <summary>
    ''' Masken Modus Bearbeiten oder Ansicht
    ''' </summary>
    Public MaskModus As String
    Public MaskFeld As String
    Public xdmsgruppe As String
    ''' <summary>
    ''' Kan zugelassenen Lizenzen anzahl
    ''' </summary>
    Public xLizenzAnzahl As Integer
    Public xruefind, xruefindordner, xlblinfo As String
    ''' <summary>
    ''' Dokumente Archivsystem anzeige
    ''' </summary>
    Public xspalte30, xspalte31, xspalte32, xspalte33, xspalte34, xspalte35, xspalte36, xspalte37, xspalte38, xspalte39, xspalte40 As String
    Public xspalte30_1, xspalte31_1, xspalte32_1, xspalte33_1, xspalte34_1, xspalte35_1, xspalte36_1, xspalte37_1, xspalte38_1, xspalte39_1, xspalte40_1 As String

    ''' <summary>
    ''' Treeview Key Baumanzeige Tools - Dokumentarchivsystem
    ''' </summary>
    Public xtreekey, xStatusMaskeDokumentenzuordnung, xMaskBerechtigung, xMaskGruppe, xMaskNameKurz, xMaskNameLang, xDokumentenRechte As String

    ''' <summary>
    ''' MenüKey nach sql Nummer suchen
    ''' </summary>
    Public xcbsqlid, xmenuekeysuche As String
    Public xdbfeld, xdbfeldwert, xidkey As String

    ''' <summary>
    ''' Datenabank Typ 1=Firebird, 2=MSSQL,3=MySql
    ''' </summary>
    Public xsqldb As String

    ''' <summary>
    ''' Datenbank Lese leere
    ''' </summary>
    Public reader, readera, readerb, readerc, readerd, readere, readerf, readerg, readerh, readerartikel As FirebirdSql.Data.FirebirdClient.FbDataReader

    ''' <summary>
    ''' Datenbank eigemheiten
    ''' </summary>
    Public xdatabesfb, dbpatharchive, dbpathserver, xInstallationsServer, xAnlageInstallDatum, xxLizenzDatum, xxLizenzDatumVerschluesselt As String

    ''' <summary>
    ''' Arbeitstage
    ''' </summary>
    Public xarbtage() As String

    Public xdruckkz As String
    Public xdbpath As String
    Public xdbpathpruef As String
    Public xServerLaufwerkPfad As String
    Public xMyCodedText As String
    Public xMyKey1DLL As String
    ''' <summary>
    ''' Registry server Pfad key lesen
    ''' </summary>
    Public xserverreadvalue, xsearchfile, readValue As String

    ''' <summary>
    ''' Lebenslauf - Kopieren /Auswahl Menü Registerkarten
    ''' </summary>
    Public xVKZeileEinfuegen As String

    ''' <summary>
    ''' Tree Button Key
    ''' </summary>
    Public xxtreekey As String

    ''' <summary>
    ''' Tree Button KeyName
    ''' </summary>
    Public xxtreekeyname As String

    ''' <summary>
    ''' Anmeldung Fehler 
    ''' </summary>
    Public xFehlerFTP As String

    ''' <summary>
    ''' Produkt Datenabank
    ''' </summary>
    Public xFertigung As String = "N"

    ''' <summary>
    ''' Archive Programm Übernommen nur, J
    ''' </summary>
    Public xDokuArchivnurWAWI As String = "J"

    ''' <summary>
    ''' Form Font Farben
    ''' </summary>
    Public yfarbe7 As Object = "207"
    Public yfarbe8 As Object = "39"
    Public yfarbe9 As Object = "228"

    Public xStatusStrip1BackColor As Color = Color.CornflowerBlue
    Public xStatusStrip1_1BackColor As Color = Color.Red
    Public xToolStripStatusLabelForeColor As Color = Color.Black
    Public xTextFont As New Font("Verdana", 9)
    Public xTextFontKommentar As New Font("Verdana", 9, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
    Public xTextFontInfo As New Font("Verdana", 12, FontStyle.Bold)
    Public xTextForeColor As Color = Color.Black

    ''' <summary>
    ''' Farben Zuordung
    ''' </summary>
    Public yfarbe1 As Object = "200"
    Public yfarbe2 As Object = "203"
    Public yfarbe3 As Object = "203"
    Public yfarbe4 As Object = "215"
    Public yfarbe5 As Object = "215"
    Public yfarbe6 As Object = "215"
    Public xTabPageARGB As Integer = "-1644826"
    Public xTabPageARGB1 As Integer = "-3217409"
    Public xTabPageColor As Color = Color.FromArgb(yfarbe1, yfarbe2, yfarbe3)
    Public xFelderFarbeDefaultColor As Color = Color.FromArgb(yfarbe4, yfarbe5, yfarbe6)
    Public xSplitContainer As Color = Color.FromArgb(yfarbe1, yfarbe2, yfarbe3)
    Public xFelderTabelleDefaultColor As Color = Color.FromArgb(yfarbe1, yfarbe2, yfarbe3)
    Public xFelderFarbeBearbeiten As Color = Color.White
    Public xLineShapFarbe As Color = Color.FromArgb(110, 110, 110)


    ''' <summary>
    ''' MyFreeArchiv Produkt Name
    ''' </summary>
    Public xProduktName As String = "MyFreeArchiv"

    ''' <summary>
    ''' MyFreeArchiv Version
    ''' </summary>
    Public xversion As String = "1.0.0.0"

    ''' <summary>
    ''' MyFreeArchiv Software Version
    ''' </summary>
    Public xSoftwareVersion As String = "1.0.0.0"

    ''' <summary>
    ''' Datenbank neu anlegen J/N
    ''' </summary>
    Public xdbloeschen As String = "N"

    ''' <summary>
    ''' Mandant Lizenziert J/N
    ''' </summary>
    Public xmandantgesperrt As String = "J"

    ''' <summary>
    ''' Symbole oder Normale Buttons B/S
    ''' </summary>
    Public xToolStripArt As String = "B"

    ''' <summary>
    ''' Statusleiste MyFreeArchiv anzeige
    ''' </summary>
    Public xToolStripStatusLabel2Text As String = "     " & "|" & "     " & xProduktName & "    " & "|" & "   Version "

    ''' <summary>
    ''' Abspann bei der Ausgabe 
    ''' </summary>
    Public xToolStripStatusLabel3Text As String = ""

    ''' <summary>
    ''' MyFreeArchiv Lizenzinhaber
    ''' </summary>
    Public xLizenz As String = "Lizenz : PelveLor, 12345 Musterstadt"

    ''' <summary>
    ''' MyFreeArchiv Lizenzinhaber
    ''' </summary>
    Public xLizenzFTP As String = "Lizenz : PelveLor, 12345 Musterstadt"

    ''' <summary>
    ''' MyFreeArchiv Lizenzdatum
    ''' </summary>
    Public xLizenzDatum As Date = "31.12.2099"

    ''' <summary>
    ''' MyFreeArchiv Lizenzfehler
    ''' </summary>
    Public xlizenzfehler As String = "N"

    ''' <summary>
    ''' MyFreeArchiv Lizenzdatum abgelaufen
    ''' </summary>
    Public xlizenzabgelaufen As String = "N"

    ''' <summary>
    ''' Firma Firmenstammdaten
    ''' </summary>
    Public firma As String = "ZZZ"

    ''' <summary>
    ''' Firmengruppe Firmenstammdaten
    ''' </summary>
    Public firmagenerell As String = "ZZZ"

    ''' <summary>
    ''' Rechte der jeweiligen Masken A/B/N
    ''' </summary>
    Public maskenrechte As String = "A|A|A|A|A|A|A|A|A|A|A|A|A|A|A|A|A|A|"

    ''' <summary>
    ''' Sprachausgabe D
    ''' </summary>
    Public sprache1 As String = "J"

    ''' <summary>
    ''' Sprachausgabe ENG
    ''' </summary>
    Public sprache2 As String = "N"

    ''' <summary>
    ''' Sprachausgabe FRA
    ''' </summary>
    Public sprache3 As String = "N"

    ''' <summary>
    ''' Sprache Import
    ''' </summary>
    Public isprache1 As String = "J"

    ''' <summary>
    ''' Sprache Import englisch
    ''' </summary>
    Public isprache2 As String = "N"

    ''' <summary>
    ''' Automatische vergabe der Kundennummer 
    ''' </summary>
    Public kundeidautomatisch As String = "N"

    ''' <summary>
    ''' Automatische vergabe der Lieferantennummer
    ''' </summary>
    Public lieferantidautomatisch As String = "N"

    ''' <summary>
    ''' Haus-Währung
    ''' </summary>
    Public yhauswaehrung As String = "EUR"

    ''' <summary>
    ''' Splitcontainer feste Laufbreite
    ''' </summary>
    Public spltcondistance160 As Integer = 160

    ''' <summary>
    ''' Splitcontainer feste Laufbreite
    ''' </summary>
    Public spltcont1distance52 As Integer = 52

    ''' <summary>
    ''' Splitcontainer feste Laufbreite
    ''' </summary>
    Public spltcont2distance10 As Integer = 10

    ''' <summary>
    ''' Splitcontainer feste Laufbreite
    ''' </summary>
    Public spltcont2distance50 As Integer = 50

    ''' <summary>
    ''' Splitcontainer feste Laufbreite
    ''' </summary>
    Public spltcont2distance90 As Integer = 90

    ''' <summary>
    ''' Splitcontainer feste Laufbreite
    ''' </summary>
    Public spltcont2distance135 As Integer = 135

    ''' <summary>
    ''' Splitcontainer feste Laufbreite
    ''' </summary>
    Public spltcont2distance110 As Integer = 110

    ''' <summary>
    ''' Splitcontainer feste Laufbreite
    ''' </summary>
    Public spltcont2distance275 As Integer = 275

    ''' <summary>
    ''' Splitcontainer feste Laufbreite
    ''' </summary>
    Public spltcont2distance310 As Integer = 310

    ''' <summary>
    ''' Splitcontainer feste Laufbreite
    ''' </summary>
    Public spltcont3distanceVAR As Integer = 650

    ''' <summary>
    ''' Splitcontainer feste Laufbreite
    ''' </summary>
    Public spltcont3distanceVAR1 As Integer = 800

    ''' <summary>
    ''' Splitcontainer feste Laufbreite
    ''' </summary>
    Public spltcont3distanceVAR2 As Integer = 850

    ''' <summary>
    ''' Splitcontainer feste Laufbreite
    ''' </summary>
    Public spltcont4distance0 As Integer = 0

    ''' <summary>
    ''' Splitcontainer feste Laufbreite
    ''' </summary>
    Public spltcont4distance50 As Integer = 50

    ''' <summary>
    ''' Splitcontainer feste Laufbreite
    ''' </summary>
    Public spltcont4distance60 As Integer = 60

    ''' <summary>
    ''' Splitcontainer feste Laufbreite
    ''' </summary>
    Public spltcont4distance70 As Integer = 70

    ''' <summary>
    ''' Splitcontainer feste Laufbreite
    ''' </summary>
    Public spltcont4distance135 As Integer = 135

    ''' <summary>
    ''' Splitcontainer feste Laufbreite
    ''' </summary>
    Public spltcont4distance170 As Integer = 170

    ''' <summary>
    ''' Splitcontainer feste Laufbreite
    ''' </summary>
    Public spltcont4distance200 As Integer = 225

    ''' <summary>
    ''' Splitcontainer feste Laufbreite
    ''' </summary>
    Public spltcont5distance500 As Integer = 350

    ''' <summary>
    ''' Splitcontainer feste Laufbreite
    ''' </summary>
    Public spltcont5distance450 As Integer = 400

    Public mysplitterdistance(20) As String
    Public yformularabsender As String = "PelveLor * Musterstraße 1 * 12345 Musterstadt"
    Public yimportspaltenmax As Integer = 200
    Public yimportspaltenmin As Integer = 199
    Public xdatetoday As Date = Date.Today
    Public xdatenow As Date = Date.Now
    Public xxClientLizenz As String = GetVolSerialNo("C:")

    Public xArtikelP2Width As String = "10"
    Public xArtikelP2Heigh As String = "10"

    Public xdokumentestammgruppe As String = "1"
    Public xdokumentestammgruppe1 As String = "1"


    ''' <summary>
    ''' Synchronisation Wawi 30 Tage J/N
    ''' </summary>
    Public xmjcwawisynchro As String = "J"

    ''' <summary>
    ''' Generell Menüarchiv anzeigen, J/N
    ''' </summary>
    Public xGenerellMenueArchiv As String = "J"

    ''' <summary>
    ''' Lizenz Archiv freeware für 1 Arbeiter
    ''' </summary>
    Public xDokuArchivLizenz As String = "F"

    ''' <summary>
    ''' Software Art Netzwerk = N oder Server = S oder Mobile = M
    ''' </summary>
    Public xSoftwareArt As String = "N"


    ''' <summary>
    ''' FTP Administrationsdaten administrator oder benutzer G = generell B = *Benutzer-sprachen
    ''' </summary>
    Public xfwart As String = "G"

    ''' <summary>
    ''' Arbeit mit Lieferanten-Dateien J/N
    ''' </summary>
    Public xmenue4 As String = "N"

    ''' <summary>
    ''' Arbeit mit Verkauf-Dateien J/N
    ''' </summary>
    Public xmenue5 As String = "N"

    ''' <summary>
    ''' DMS Anzeige Hauptmenü J/N
    ''' </summary>
    Public ydms As String = "N"

    ''' <summary>
    ''' DMS Zuordnung
    ''' </summary>
    Public ydmszuordnung As String = "N"

    ''' <summary>
    ''' Verwendung von DMS-Gruppen J/N
    ''' </summary>
    Public ydmsbgruppeobjektaendern As String = "N"

    Public xmenuepunkt As String = "2150"

    ''' <summary>
    ''' Aktion anzeige J/N
    ''' </summary>
    Public yaktion As String = "N"

    ''' <summary>
    ''' Aktionsumsatz anzeige J/N
    ''' </summary>
    Public yaktionumsatz As String = "N"

    ''' <summary>
    ''' Aktivitäten anzeige J/N
    ''' </summary>
    Public yaktivitaet As String = "N"

    ''' <summary>
    ''' Wie viel DMS-Anhänge anzeigen
    ''' </summary>
    Public yanzahldsfreeware As Integer = 1

    ''' <summary>
    ''' Anmeldung OK
    ''' </summary>
    Public xAnmeldungOK As String = "N"

    ''' <summary>
    ''' Startexe auf No-Exe Datein settzen J/N
    ''' </summary>
    Public xStartExe As String = "J"

    ''' <summary>
    ''' Internetverbindung pürfen
    ''' </summary>
    Public xInternetPruefen As Boolean = True

    ''' <summary>
    ''' Hilfeverzeichnis e-mail senden
    ''' </summary>
    Public xHileJN As String = "N"

    ''' <summary>
    ''' Lizenzspeicherort = 1 INI/Reg - 2 = PC = 3 Externer LW
    ''' </summary>
    Public xWoherLizenzschluessel As Integer = 1

    ''' <summary>
    ''' Kundennummer Lizenz
    ''' </summary>
    Public xKundennummerLizenz As String

    ''' <summary>
    ''' Register DMS zuordung Firma
    ''' </summary>
    Public xRegisterzuordnung As String

    ''' <summary>
    ''' Objekt DMS zuordung Objekt aktuell oder Altobjekt PV über EX
    ''' </summary>
    Public xObjektzuordnung As String

    ''' <summary>
    ''' Dms ohne Aktenplan = 1 / Aktenplan = 2
    ''' </summary>
    Public xAktenplan As String

    ''' <summary>
    ''' Accountkonto für ERP Synchro
    ''' </summary>
    Public xERPSynchro As String

    ''' <summary>
    ''' Release Nummer
    ''' </summary>
    Public xRelease As String = "1"
    Public xFormatFehler As String = "N"

    Public dbpathimagetmp As String = Environment.GetEnvironmentVariable("USERPROFILE") & "\MyFreeArchiv\TMP\"

    ''' <summary>
    ''' Startbildschrim maximiert J/N
    ''' </summary>
    Public xStartBildMaxi As String = "J"

    ''' <summary>
    ''' Arbeitsdaten
    ''' </summary>
    Public xxarbtage As String = "J|J|J|J|J|N|N|"

    ''' <summary>
    ''' Feiertage
    ''' </summary>
    Public xfeiertage As String = "01.01.2021|06.01.2021|01.05.2021|07.06.2021|03.10.2021|01.11.2021|25.12.2021|26.12.2021|"

    ''' <summary>
    ''' akt. Jahr
    ''' </summary>
    Public xgeschjahr As String = "2021"

    Public myAlphabet3 As String = " 7zbVDBcZdR3LKeMX61fJghi0jklTPmnH4YoI5pUEq8.SrsCNtQuOv9wWxyA_FaG2<>!/&;-=äöüÄÖÜ{}[]:#()ß®,•§|€–" & """" & "~" 'lg w-1

    ''' <summary>
    ''' Drucken sortieren
    ''' </summary>
    Public xordnerstrukturzuordnung As String = Nothing
    Public xordnerstrukturzuordnungkey As String = Nothing

    ''' <summary>
    ''' Menü aufrufen
    ''' </summary>
    Public xtreewoher As String = "2"

    ''' <summary>
    ''' mjcFile file 
    ''' </summary>
    Public mjcfilename As String = userDir & "\MyFreeArchiv\" & "INARBEIT.txt"

    ''' <summary>
    ''' Computer Name des Arbeitsplatzes
    ''' </summary>
    Public mycomputer As String = My.Computer.Name

    ''' <summary>
    ''' Rückgabewert Benutzersuche
    ''' </summary>
    Public xauswahlbenutzermenue As String = "1"

    ''' <summary>
    ''' Aktuelle dmssuchekey
    ''' </summary>
    Public xdmssuchekey As String = Nothing

    ''' <summary>
    ''' Belegt für Feldeigenschaftengruppe
    ''' </summary>
    Public xfeldeigenschaftengruppe As Integer = 0

    ''' <summary>
    ''' Lizenz Datenbanken Verbindungen
    ''' </summary>
    Public conlid As New FirebirdSql.Data.FirebirdClient.FbConnection
    Public cmdlid As New FirebirdSql.Data.FirebirdClient.FbCommand
    Public conlidlog As New FirebirdSql.Data.FirebirdClient.FbConnection
    Public cmdlidlog As New FirebirdSql.Data.FirebirdClient.FbCommand

    ''' <summary>
    ''' Dokumentationsdatenabankverbindungen
    ''' </summary>
    Public condoku As New FirebirdSql.Data.FirebirdClient.FbConnection
    Public cmddoku As New FirebirdSql.Data.FirebirdClient.FbCommand
    Public dadoku As New FirebirdSql.Data.FirebirdClient.FbDataAdapter

    ''' <summary>
    ''' Datenbankverbindungen
    ''' </summary>
    Public con As New FirebirdSql.Data.FirebirdClient.FbConnection
    Public cona As New FirebirdSql.Data.FirebirdClient.FbConnection
    Public conb As New FirebirdSql.Data.FirebirdClient.FbConnection
    Public conc As New FirebirdSql.Data.FirebirdClient.FbConnection
    Public conartikel As New FirebirdSql.Data.FirebirdClient.FbConnection

    ''' <summary>
    ''' Datenbankscript
    ''' </summary>
    Public da As New FirebirdSql.Data.FirebirdClient.FbDataAdapter
    Public dain As New FirebirdSql.Data.FirebirdClient.FbDataAdapter
    Public dalp As New FirebirdSql.Data.FirebirdClient.FbDataAdapter
    Public cmd As New FirebirdSql.Data.FirebirdClient.FbCommand
    Public cmda As New FirebirdSql.Data.FirebirdClient.FbCommand
    Public cmdb As New FirebirdSql.Data.FirebirdClient.FbCommand
    Public cmdc As New FirebirdSql.Data.FirebirdClient.FbCommand
    Public cmdd As New FirebirdSql.Data.FirebirdClient.FbCommand
    Public cmde As New FirebirdSql.Data.FirebirdClient.FbCommand
    Public cmdf As New FirebirdSql.Data.FirebirdClient.FbCommand
    Public cmdg As New FirebirdSql.Data.FirebirdClient.FbCommand
    Public cmdh As New FirebirdSql.Data.FirebirdClient.FbCommand
    Public cmdartikel As New FirebirdSql.Data.FirebirdClient.FbCommand


    ''' <summary>
    ''' DataSet 
    ''' </summary>
    Public ds As New DataSet
    Public ds1 As New DataSet
    Public dsvk As New DataSet
    Public dssa As New DataSet
    Public dslp As New DataSet
    Public dsauswahlgenerell As New DataSet
    Public dsvkan As New DataSet

    ''' <summary>
    ''' generierte AUto wicder ID Lizenz
    ''' </summary>
    Public xnewid As Integer = Nothing
    Public xnewidlog As Integer = Nothing

    Public Function ProviderStandardFB()
        '####### Neu 28.06.2017
        con.Close() ' versuche nicht die Datennab. Mandanten-Nr.1


        Try
            ' variable für die Datenbankoption aufbauen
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


            '########################################
            '###### 25.05.2019 Database pfad Register
            '######################################
            dbpathserver = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "LaufwerkServerFBORG", Nothing)
            readValue = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "LaufwerkServerFB", Nothing)
            xdbpath = readValue
            xserverreadvalue = readValue
            xServerLaufwerkPfad = readValue
            readValue = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\User", "LaufwerkServerFBORG", Nothing)
            xdbpathpruef = readValue
            dbpatharchive = readValue & "Archiv\"
            dbpathserver = readValue


            con.Open()
            con.Close()
            cona.Close()
            condoku.Close()
            conlidlog.Close()
            conlid.Close()
        Catch ex As Exception
            MsgBox("1")
            MsgBox(ex.Message)
        End Try

    End Function

    Private Function GetDriveSerialNumber(ByVal drive As String) As String

        Dim serialNumber As String = String.Empty

        'Gets the Serial Number of specified drive
        'Windows Management Instrumentation (WMI) provides access to management information in an enterprise through a common set of interfaces. 
        'WMI is the Microsoft implementation of the Web-Based Enterprise Management (WBEM) and Common Information Model (CIM) standards from 
        'the Distributed Management Task Force (DMTF).
        'You can use WMI to perform tasks such as the following:
        'Configure workstations and servers (set user accounts, screen savers, and event logs).
        'Modify components (modify access control lists, enable auditing, change permissions, or change the service account).
        'Back up and restore servers.

        'Query for WMI will be as follows: SELECT VolumeSerialNumber FROM Win32_LogicalDisk Where Name = 'C:'
        'For more information, please visit http://msdn.microsoft.com/en-us/library/windows/desktop/aa394173(v=vs.85).aspx
        'Get Drive root
        Dim myDrive As String = System.IO.Path.GetPathRoot(drive).Replace("\", "")

        Dim query As String = "SELECT VolumeSerialNumber FROM Win32_LogicalDisk Where Name = '" & myDrive & "'"

        Using mos As New System.Management.ManagementObjectSearcher(query)
            Using moc = mos.Get()
                For Each mo As System.Management.ManagementObject In moc
                    serialNumber = Convert.ToString(mo("VolumeSerialNumber"))
                Next mo
            End Using
        End Using

        Return serialNumber

    End Function
    Public Function GetVolSerialNo(ByVal sDrive As String) As Long
        ' Returns the volume serial number for the given drive letter

        Dim lngReturn As Long
        On Error GoTo GetVolSerialNo_Err

        sDrive = UCase$(sDrive)
        If Len(sDrive) > 2 Then sDrive = Left$(sDrive, 2)
        If Right(sDrive, 1) <> ":" Then sDrive = sDrive & ":"

        Dim sMachineToBind As String
        Dim sNSP As String
        Dim objWMIService As Object
        Dim objItems As Object
        Dim objItem As Object

        sMachineToBind = "."
        sNSP = "root\cimv2"

        objWMIService = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & sMachineToBind & "\" & sNSP)
        objItems = objWMIService.ExecQuery("Select * from Win32_LogicalDisk WHERE DeviceID='" & sDrive & "'")

        For Each objItem In objItems
            lngReturn = CLng("&H" & objItem.VolumeSerialNumber)
            Exit For
        Next

        On Error GoTo 0
        Return lngReturn

GetVolSerialNo_Err:
        On Error GoTo 0
        Return lngReturn

    End Function
    Public Function FormIsLoaded(ByVal sName As String) As Boolean
        Dim result As Boolean = False
        For Each frm As Form In Application.OpenForms
            If frm.Name.ToLower = sName.ToLower Then
                result = True
                Exit For
            End If
        Next
        Return result
    End Function

    Public Function LineShape(ByVal Width As Integer, ByVal Location As Integer)
        '###Ögrund
        Dim lbgrund As New Label
        lbgrund.Height = 15
        lbgrund.Width = Width
        lbgrund.Location = New Point(0, Location)
        lbgrund.BackColor = xLineShapFarbe
    End Function

    Public Function LabelWertemengen(ByVal xkey As String)
        '########################################################
        '#####  Artikelnummer automatisch füllen
        '########################################################
        Try
            con.Open()
        Catch ex As Exception
        End Try
        Try
            cmd.CommandText = "select * from tblwertemengen where ablage = 'nein'and spalte6 = @xkey "
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@xkey", If(xkey, ""))
            reader = cmd.ExecuteReader
            Do While reader.Read
                Dim xwert As String = RTrim(reader.Item("spalte1"))
                reader.Close()
                Return xwert
            Loop
            reader.Close()
        Catch ex As Exception
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, xProduktName)
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
    End Function

    Public Function Verschlüsseln3(ByVal xmyCleartext As String) As String


        Dim myCleartext As String = xmyCleartext
        Dim myCodedText As String = ""
        Dim myDest As Integer
        Dim myStart As Integer = 5

        For x = 0 To myCleartext.Length - 1
            Dim myStartPosition = myAlphabet3.IndexOf(myCleartext.ElementAt(x))
            myDest = (myStartPosition + myStart) Mod myAlphabet3.Length
            myCodedText = myCodedText + (myAlphabet3.ElementAt(myDest))
        Next

        xMyCodedText = myCodedText


    End Function

    Public Function Entschluesseln3(ByVal xmyCleartext As String) As String

        Dim myDest As Integer
        Dim myStart As Integer = 5
        Dim myCodedText As String = ""
        Dim myCleartext As String = xmyCleartext

        For x = 0 To myCleartext.Length - 1
            Dim myStartPosition = myAlphabet3.IndexOf(myCleartext.ElementAt(x))
            myDest = (myStartPosition + myAlphabet3.Length - myStart) Mod myAlphabet3.Length
            myCodedText = myCodedText + (myAlphabet3.ElementAt(myDest))
        Next

        xMyCodedText = myCodedText

    End Function

    ''' <summary>
    ''' The current user's start menu. Mono has none (empty path): the links then go into the
    ''' desktop's applications folder.
    ''' </summary>
    Public Function StartMenuPfad() As String
        StartMenuPfad = Environment.GetFolderPath(Environment.SpecialFolder.StartMenu)
        If StartMenuPfad = "" Then StartMenuPfad = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\applications"
    End Function

    Public Function FormatWertPruefen(ByVal xwert As String, ByVal xformat As String)
        Dim xArray(9) As String
        If Len(Trim(xwert)) = 0 Then
            Return ""
        Else
            Dim dat As Date
            Dim deci As Decimal
            Dim xdate As Integer
            xArray = Split(xformat, "|")
            Dim xart As String = xArray(0)

            Select Case xart
                Case "Al"
                    FormatWertPruefen = xwert
                Case "Da"
                    Try
                        dat = xwert
                    Catch ex As Exception
                        Return "Nur Datums Werte erlaubt."
                    End Try
                    Return dat
                Case "In"
                    Try
                        xdate = xwert
                    Catch ex As Exception
                        Return "Nur Integer Werte erlaubt."
                    End Try
                    Return xdate
                Case "De"
                    Try
                        deci = xwert
                    Catch ex As Exception
                        Return "Nur Decimal Werte erlaubt."
                    End Try
                    deci = Format(deci, xArray(2))
                    Return deci
                Case Else
            End Select

        End If

    End Function


End Module
