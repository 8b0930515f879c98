/*
  MyFreeArchiv.sql - Datenbankschema und Startdaten fuer MyFreeArchiv.fdb (Firebird 3, isql-fb).

  Aufruf (die Datenbank wird vorher angelegt, dieses Skript enthaelt kein CREATE DATABASE/CONNECT):
    echo "create database 'localhost:/pfad/MyFreeArchiv.fdb' user 'SYSDBA' password 'masterkey' default character set UTF8;" | isql-fb -q
    isql-fb -q -user SYSDBA -password masterkey localhost:/pfad/MyFreeArchiv.fdb -i MyFreeArchiv.sql

  Das Skript baut die Datenbank so, wie sie VOR den Updates der Anmeldung stand
  (LoginForm.Update8000 .. Update12000, UpdateFelderErweiterteEigenschaften, UpdateFelderCBGRUPPE).
  Was diese Updates anlegen oder ergaenzen, steht deshalb hier nicht:
    - tbldokumentenart und tblrechtepos legen Update11000/Update10000 ganz an;
    - tbldokumente.spalte29..spalte40 und spalte30_1..spalte40_1 (Update8000/Update12000);
    - tblpasswortstammsatz.spalte13 (Update8000) steht doch hier: der Startbenutzer Demo braucht
      seine Dokumentenrechte-Gruppe 1; das ALTER des Updates scheitert dann und wird abgefangen;
    - tblcbgruppe (Update8000) und tblwertemengen (Update9000): hier stehen nur id und die
      Spalten, die der Code benutzt, die aber kein Update anlegt. Das CREATE TABLE des Updates
      scheitert dann ("already exists"); der Code faengt das ab, und die ALTER TABLE ADD des
      Updates ergaenzen die uebrigen Spalten.
  Datumswerte schreibt der Code als Text (Date.Now in deutscher Schreibweise), daher VARCHAR.
  Ids berechnet der Code selbst als MAX(id)+1: keine Generatoren, keine Trigger.
  Startdaten: Neuinstallation ohne Lizenz (kein Lizenzschluessel, Freeware "A", Lizenz nicht abgelaufen).
*/

SET SQL DIALECT 3;

/* ---------------------------------------------------------------------------------------
   Archiv: Dokumente (ein Satz je abgelegter Datei). Grundspalten wie DatenbankUpdate.Button20.
   spalte1..spalte28: Objekt-ID, Pfad, Position, Beschreibung, Bereich, Dateidatum, Herkunft ('1'),
   Groesse, Dateiname, Suffix, PDF-Text, Zeitstempel, Vergleichsdatei, DMS-ID, Nur-Pfad,
   Ordnerstruktur, Ordnerstruktur original, Anleger, Dateiname normal, OCR-Text,
   Berechtigungsgruppe, OCR-Suchinhalt (@KID@..@OID@.., LIKE), Zuordnung, Register (Baumschluessel),
   Hauptsatz, Markierung (xpwid), Markierung Objekt-ID, Hash.
   spalte1001..spalte1099: die "erweiterten Eigenschaften" (Wertemengen Gruppe 2, spalte9 = 1001..1099,
   Namen "spalte" + 4 Ziffern, von tbldokumentenart.spalte15 benannt; frmzuordnungdokumente,
   frmseldokuart, frmimportsynchro). Der Code schreibt sie als Text ('' fuer leer).
   Breite 60: mit den Spalten der Updates (spalte29..40, spalte30_1..40_1) bleibt der Satz so unter
   der Firebird-Grenze von 64 KB je Satz (UTF8 = 4 Byte je Zeichen); darum auch spalte22 als BLOB.
   --------------------------------------------------------------------------------------- */
CREATE TABLE tbldokumente (
    id INTEGER,
    such VARCHAR(50),
    erfass VARCHAR(30),
    erfassname VARCHAR(50),
    aender VARCHAR(30),
    aendername VARCHAR(50),
    ablage VARCHAR(50),
    ablagedatum VARCHAR(30),
    ablagename VARCHAR(50),
    loesch VARCHAR(30),
    loeschname VARCHAR(50),
    erledigt VARCHAR(10),
    erledigtdatum VARCHAR(30),
    erledigtname VARCHAR(50),
    gesperrt VARCHAR(10),
    gesperrtdatum VARCHAR(30),
    gesperrtname VARCHAR(50),
    spalte1 VARCHAR(254),
    spalte2 BLOB SUB_TYPE TEXT,
    spalte3 VARCHAR(254),
    spalte4 BLOB SUB_TYPE TEXT,
    spalte5 VARCHAR(254),
    spalte6 VARCHAR(254),
    spalte7 VARCHAR(2),
    spalte8 VARCHAR(254),
    spalte9 VARCHAR(254),
    spalte10 VARCHAR(254),
    spalte11 BLOB SUB_TYPE TEXT,
    spalte12 VARCHAR(254),
    spalte13 VARCHAR(254),
    spalte14 BLOB SUB_TYPE TEXT,
    spalte15 BLOB SUB_TYPE TEXT,
    spalte16 BLOB SUB_TYPE TEXT,
    spalte17 BLOB SUB_TYPE TEXT,
    spalte18 VARCHAR(254),
    spalte19 VARCHAR(254),
    spalte20 BLOB SUB_TYPE TEXT,
    spalte21 VARCHAR(254),
    spalte22 BLOB SUB_TYPE TEXT,
    spalte23 VARCHAR(10),
    spalte24 INTEGER,
    spalte25 INTEGER,
    spalte26 INTEGER,
    spalte27 VARCHAR(254),
    spalte28 VARCHAR(500),
    spalte1001 VARCHAR(60), spalte1002 VARCHAR(60), spalte1003 VARCHAR(60), spalte1004 VARCHAR(60), spalte1005 VARCHAR(60),
    spalte1006 VARCHAR(60), spalte1007 VARCHAR(60), spalte1008 VARCHAR(60), spalte1009 VARCHAR(60), spalte1010 VARCHAR(60),
    spalte1011 VARCHAR(60), spalte1012 VARCHAR(60), spalte1013 VARCHAR(60), spalte1014 VARCHAR(60), spalte1015 VARCHAR(60),
    spalte1016 VARCHAR(60), spalte1017 VARCHAR(60), spalte1018 VARCHAR(60), spalte1019 VARCHAR(60), spalte1020 VARCHAR(60),
    spalte1021 VARCHAR(60), spalte1022 VARCHAR(60), spalte1023 VARCHAR(60), spalte1024 VARCHAR(60), spalte1025 VARCHAR(60),
    spalte1026 VARCHAR(60), spalte1027 VARCHAR(60), spalte1028 VARCHAR(60), spalte1029 VARCHAR(60), spalte1030 VARCHAR(60),
    spalte1031 VARCHAR(60), spalte1032 VARCHAR(60), spalte1033 VARCHAR(60), spalte1034 VARCHAR(60), spalte1035 VARCHAR(60),
    spalte1036 VARCHAR(60), spalte1037 VARCHAR(60), spalte1038 VARCHAR(60), spalte1039 VARCHAR(60), spalte1040 VARCHAR(60),
    spalte1041 VARCHAR(60), spalte1042 VARCHAR(60), spalte1043 VARCHAR(60), spalte1044 VARCHAR(60), spalte1045 VARCHAR(60),
    spalte1046 VARCHAR(60), spalte1047 VARCHAR(60), spalte1048 VARCHAR(60), spalte1049 VARCHAR(60), spalte1050 VARCHAR(60),
    spalte1051 VARCHAR(60), spalte1052 VARCHAR(60), spalte1053 VARCHAR(60), spalte1054 VARCHAR(60), spalte1055 VARCHAR(60),
    spalte1056 VARCHAR(60), spalte1057 VARCHAR(60), spalte1058 VARCHAR(60), spalte1059 VARCHAR(60), spalte1060 VARCHAR(60),
    spalte1061 VARCHAR(60), spalte1062 VARCHAR(60), spalte1063 VARCHAR(60), spalte1064 VARCHAR(60), spalte1065 VARCHAR(60),
    spalte1066 VARCHAR(60), spalte1067 VARCHAR(60), spalte1068 VARCHAR(60), spalte1069 VARCHAR(60), spalte1070 VARCHAR(60),
    spalte1071 VARCHAR(60), spalte1072 VARCHAR(60), spalte1073 VARCHAR(60), spalte1074 VARCHAR(60), spalte1075 VARCHAR(60),
    spalte1076 VARCHAR(60), spalte1077 VARCHAR(60), spalte1078 VARCHAR(60), spalte1079 VARCHAR(60), spalte1080 VARCHAR(60),
    spalte1081 VARCHAR(60), spalte1082 VARCHAR(60), spalte1083 VARCHAR(60), spalte1084 VARCHAR(60), spalte1085 VARCHAR(60),
    spalte1086 VARCHAR(60), spalte1087 VARCHAR(60), spalte1088 VARCHAR(60), spalte1089 VARCHAR(60), spalte1090 VARCHAR(60),
    spalte1091 VARCHAR(60), spalte1092 VARCHAR(60), spalte1093 VARCHAR(60), spalte1094 VARCHAR(60), spalte1095 VARCHAR(60),
    spalte1096 VARCHAR(60), spalte1097 VARCHAR(60), spalte1098 VARCHAR(60), spalte1099 VARCHAR(60)
);

/* Dateiinhalt je Dokument (MyFreeArchivDLL.ObjektStreamIMG: update or insert ... matching (id)). */
CREATE TABLE tblobjektstream (
    id INTEGER NOT NULL PRIMARY KEY,
    inhalt BLOB SUB_TYPE BINARY
);

/* DMS-Zuordnung eines Objekts (frmdmssuche/DmsSearchForm, frmauswahlbenutzer, Synchro):
   spalte1 Objekt-ID, spalte2 DB-Spalte/Gruppe, spalte3 Kurzbeschreibung, spalte4 Beschreibung. */
CREATE TABLE tbldokumentedaten (
    id INTEGER,
    spalte1 VARCHAR(254),
    spalte2 VARCHAR(254),
    spalte3 VARCHAR(254),
    spalte4 VARCHAR(1000),
    ablage VARCHAR(10),
    erfass VARCHAR(30),
    erfassname VARCHAR(254),
    loesch VARCHAR(30),
    loeschname VARCHAR(254),
    ablagedatum VARCHAR(30),
    ablagename VARCHAR(254)
);

/* Dokumentenrechte, Kopf (frmdokrechte, frmauswahlbenutzer "BGruppe"). */
CREATE TABLE tbldokrechte (
    id INTEGER,
    such VARCHAR(254),
    spalte1 VARCHAR(254),
    gesperrt VARCHAR(10),
    ablage VARCHAR(10),
    erfass VARCHAR(30),
    erfassname VARCHAR(254),
    aender VARCHAR(30),
    aendername VARCHAR(254),
    loesch VARCHAR(30),
    loeschname VARCHAR(254),
    ablagedatum VARCHAR(30),
    ablagename VARCHAR(254)
);

/* Dokumentenrechte, Positionen: spalte1 Kopf-ID, spalte2 Benutzer-ID, spalte3 Benutzer,
   spalte4..spalte6 Anzeigen/Bearbeiten/Loeschen (True/False), spalte7 Menue, spalte8 Tabelle
   (A Benutzer, B Menuesperre), spalte9 Menue gesperrt. spalte7..spalte9 legt auch Update8000 an
   (dessen ALTER scheitert dann, der Code faengt das ab); sie stehen hier, weil der Startsatz
   der Gruppe 1 spalte8 braucht. */
CREATE TABLE tbldokrechtep (
    id INTEGER,
    spalte1 VARCHAR(254),
    spalte2 VARCHAR(254),
    spalte3 VARCHAR(254),
    spalte4 VARCHAR(254),
    spalte5 VARCHAR(254),
    spalte6 VARCHAR(254),
    spalte7 BLOB SUB_TYPE TEXT,
    spalte8 VARCHAR(10),
    spalte9 VARCHAR(10),
    ablage VARCHAR(10),
    erfass VARCHAR(30),
    erfassname VARCHAR(254),
    aender VARCHAR(30),
    aendername VARCHAR(254),
    loesch VARCHAR(30),
    loeschname VARCHAR(254),
    ablagedatum VARCHAR(30),
    ablagename VARCHAR(254)
);

/* Dokumentengruppen: Update8000 legt die Tabelle mit id an und ergaenzt ablage*, erfass*,
   spalte1..spalte4. spalte5 (DB-Feld; dokugruppe, frmdmssuche, CBGruppe.csv) und
   aender/aendername (dokugruppe.Bearbeiten) legt kein Update an. */
CREATE TABLE tblcbgruppe (
    id INTEGER,
    spalte5 VARCHAR(254),
    aender VARCHAR(30),
    aendername VARCHAR(1000)
);

/* Wertemengen und erweiterte Eigenschaften: Update9000 legt die Tabelle mit id an und ergaenzt
   ablage*, erfass*, spalte1..spalte13. aender/aendername (frmwertemenge.Bearbeiten) legt kein
   Update an. */
CREATE TABLE tblwertemengen (
    id INTEGER,
    aender VARCHAR(30),
    aendername VARCHAR(254)
);

/* Betriebsdaten; die Anwendung liest fest den Satz ID 2.
   gdatum Lizenzschluessel, abglizenz Lizenz abgelaufen J/N, spalte53 Arbeitstage,
   spalte59 J/N, spalte60 Installationsserver, spalte61 Menue Archiv generell,
   spalte63 Installationsdatum, spalte64/65 Internet-/lokales Datum, spalte66 Internet J/N,
   spalte67 Benutzer, spalte68 Softwareart (A = Freeware), spalte69 Lizenzlaufzeit,
   spalte70 Anzahl Lizenzen (Sitzungen), spalte71 Version, spalte73 Menuetext, spalte74 Bereiche. */
CREATE TABLE tblbetriebsdaten (
    id INTEGER,
    such12 VARCHAR(254),
    name VARCHAR(254),
    ans1 VARCHAR(254),
    ans2 VARCHAR(254),
    ans3 VARCHAR(254),
    str VARCHAR(254),
    lakenn VARCHAR(254),
    plz VARCHAR(254),
    nort VARCHAR(254),
    finamt VARCHAR(254),
    finlakenn VARCHAR(254),
    steunr VARCHAR(254),
    ustid VARCHAR(254),
    gesf VARCHAR(254),
    ilnum VARCHAR(254),
    iban VARCHAR(254),
    gdatum VARCHAR(4000),
    gesperrt VARCHAR(10),
    gesperrtdatum VARCHAR(30),
    gesperrtname VARCHAR(254),
    abglizenz VARCHAR(10),
    spalte53 VARCHAR(254),
    spalte59 VARCHAR(10),
    spalte60 VARCHAR(254),
    spalte61 VARCHAR(10),
    spalte63 VARCHAR(30),
    spalte64 VARCHAR(30),
    spalte65 VARCHAR(30),
    spalte66 VARCHAR(10),
    spalte67 VARCHAR(254),
    spalte68 VARCHAR(10),
    spalte69 VARCHAR(30),
    spalte70 VARCHAR(10),
    spalte71 VARCHAR(30),
    spalte73 BLOB SUB_TYPE TEXT,
    spalte74 VARCHAR(1000)
);

/* Benutzer. Anmeldung: UPPER(benutzer) = Eingabe in Grossbuchstaben und passwort = Eingabe
   (Klartext, Gross-/Kleinschreibung zaehlt). tblrechtev verweist auf tblrechte.id.
   spalte6 Startbild maximiert, spalte7 WaWi-Synchro, spalte8 Dateiliste, spalte10 letzte
   Anmeldung, spalte12, spalte13 Verweis auf die Dokumentenrechte (tbldokrechte.id). */
CREATE TABLE tblpasswortstammsatz (
    id INTEGER,
    such12 VARCHAR(254),
    benutzer VARCHAR(254),
    passwort VARCHAR(254),
    sprache VARCHAR(10),
    abteilung VARCHAR(254),
    textfont VARCHAR(254),
    textforecolor VARCHAR(254),
    xadmin VARCHAR(10),
    tblrechtev INTEGER,
    spalte6 VARCHAR(10),
    spalte7 VARCHAR(10),
    spalte8 BLOB SUB_TYPE TEXT,
    spalte10 VARCHAR(30),
    spalte12 VARCHAR(10),
    spalte13 VARCHAR(10)
);

/* Rechteprofile. Je Maske ein Rechtetext "J????" (1 anzeigen, 2 aendern, 3 neu, 4 loeschen):
   rechte frmbetriebsdatenIcon, rechte1 frmRechteIcon, rechte6 frmlogbuchIcon, rechte7
   frmStandardIcon, rechte38 frmmivinia, rechte4 (nur im Profil); J/N: rechte2 DMS-Zuordnung,
   rechte3 B-Gruppe aendern, rechte5 frmauswahlbenutzer. */
CREATE TABLE tblrechte (
    id INTEGER,
    such VARCHAR(254),
    name VARCHAR(254),
    rechte VARCHAR(20),
    rechte1 VARCHAR(20),
    rechte2 VARCHAR(20),
    rechte3 VARCHAR(20),
    rechte4 VARCHAR(20),
    rechte5 VARCHAR(20),
    rechte6 VARCHAR(20),
    rechte7 VARCHAR(20),
    rechte38 VARCHAR(20),
    ablage VARCHAR(10),
    erfass VARCHAR(30),
    erfassname VARCHAR(254),
    aender VARCHAR(30),
    aendername VARCHAR(254),
    loesch VARCHAR(30),
    loeschname VARCHAR(254),
    ablagedatum VARCHAR(30),
    ablagename VARCHAR(254)
);

/* Aktive Sitzungen (serialnr = Benutzer-ID + "--" + Rechnername). */
CREATE TABLE tblanmeldung (
    id INTEGER,
    benutzerid VARCHAR(254),
    benutzer VARCHAR(254),
    anmeldung VARCHAR(30),
    serialnr VARCHAR(254),
    process VARCHAR(254),
    pc VARCHAR(254),
    art VARCHAR(254),
    spalte1 VARCHAR(254)
);

/* Logbuch (frmlogbuchIcon filtert datum mit LIKE; LogErfass liest MAX(datum)). */
CREATE TABLE tbllog (
    id INTEGER,
    benutzerid VARCHAR(254),
    benutzer VARCHAR(254),
    datum VARCHAR(30),
    funktion VARCHAR(1000),
    barbid VARCHAR(1000),
    seriennummer VARCHAR(254),
    logdatum VARCHAR(30)
);

/* Standardmenues (Aktenplan). spalte2 "Suchwort" (der Code schreibt die Anlagezeit hinein),
   spalte3 der Menuebaum: eine Zeile je Eintrag "Name,Ebene,Schluessel[,Indexpfad]", CRLF,
   die erste Zeile hat Ebene 0. */
CREATE TABLE tblstandardmenue (
    id INTEGER,
    spalte2 VARCHAR(254),
    spalte3 BLOB SUB_TYPE TEXT,
    gesperrt VARCHAR(10),
    ablage VARCHAR(10),
    erfass VARCHAR(30),
    erfassname VARCHAR(254),
    aender VARCHAR(30),
    ablagedatum VARCHAR(30),
    ablagename VARCHAR(254)
);

/* Ordnerstamm (frmmivinia: je Ordnerstruktur ein Satz). */
CREATE TABLE tblordnerstamm (
    id INTEGER,
    spalte1 VARCHAR(4000),
    ablage VARCHAR(10),
    erfass VARCHAR(30),
    erfassname VARCHAR(254)
);

/* Nur SELECT MAX(id) im Code (frmordnerstrukturneuTV, frmmivinia). */
CREATE TABLE tblordnermenue (
    id INTEGER
);

/* Nur SELECT MAX(id) im Code (frmbetriebsdatenIcon). */
CREATE TABLE tblkalender (
    id INTEGER
);

/* Hilfeseiten: spalte1 Themenname, spalte2 Seite (HTML). */
CREATE TABLE tblhilfe (
    id INTEGER,
    spalte1 VARCHAR(254),
    spalte2 BLOB SUB_TYPE TEXT,
    ablage VARCHAR(10),
    erfass VARCHAR(30),
    erfassname VARCHAR(254)
);

COMMIT;

/* ---------------------------------------------------------------------------------------
   Startdaten einer neuen, nicht lizenzierten Installation
   --------------------------------------------------------------------------------------- */

/* Betriebsdaten ID 2: Freeware (spalte68 'A'), Lizenz nicht abgelaufen (abglizenz 'N'),
   eine Sitzung (spalte70 '1'), kein Lizenzschluessel (gdatum NULL), Satz nicht gesperrt.
   Bereiche (spalte74, fuer die Dokumentengruppen): die Gruppen der DMS-Suche ausser BETRIEB,
   das frmbetriebsdatenIcon als Bereich abweist. */
INSERT INTO tblbetriebsdaten (id, such12, gesperrt, abglizenz, spalte68, spalte70, spalte74)
VALUES (2, 'MYFREEARCHIV', 'N', 'N', 'A', '1', 'KUNDE|LIEFERANT|ARTIKEL|VERKAUF|EINKAUF|MITARBEITER|ALLGEMEIN|');

/* Rechteprofil 1: alle Masken anzeigen/aendern/neu/loeschen, alle J/N-Rechte. */
INSERT INTO tblrechte (id, such, name, rechte, rechte1, rechte2, rechte3, rechte4, rechte5,
                       rechte6, rechte7, rechte38, ablage)
VALUES (1, 'DEMO', 'Demo', 'JJJJN', 'JJJJN', 'J', 'J', 'JJJJN', 'J',
        'JJJJN', 'JJJJN', 'JJJJN', 'nein');

/* Anmeldebenutzer Demo / demo. Id 3: die Ids 1 und 2 nimmt der Code von der Pruefung der
   Lizenzanzahl (PasswortPruefen) und von Freeware-Grenzen (frmstandardMenue, frmRechteIcon) aus.
   Dokumentenrechte-Gruppe 1 (spalte13): ohne sie zeigt das Archiv nur das oberste Register. */
INSERT INTO tblpasswortstammsatz (id, such12, benutzer, passwort, sprache, textfont,
                                  textforecolor, xadmin, tblrechtev, spalte6, spalte12, spalte13)
VALUES (3, 'DEMO', 'Demo', 'demo', 'D', 'Verdana', 'Black', 'N', 1, 'J', '0', '1');

/* Aktives Standardmenue: ein Eintrag der Ebene 0. Schluessel 23 ist der Register, den
   frmmivinia immer anzeigt und fuer den es keine Dokumentenart verlangt. */
INSERT INTO tblstandardmenue (id, spalte2, spalte3, gesperrt, ablage)
VALUES (1, 'Standard', 'Archiv,0,23,0,-1,' || ASCII_CHAR(13) || ASCII_CHAR(10), 'nein', 'nein');

/* Dokumentenrechte: Gruppe 1 (frmdokrechte loescht sie nie) mit dem Benutzer Demo. Nur eine Gruppe
   mit Benutzerzeile laesst sich in frmdokrechte bearbeiten; neue Gruppen entstehen als Kopie. */
INSERT INTO tbldokrechte (id, such, spalte1, gesperrt, ablage) VALUES (1, 'ALLE', 'Alle Benutzer', 'nein', 'nein');
INSERT INTO tbldokrechtep (id, spalte1, spalte2, spalte3, spalte4, spalte5, spalte6, spalte8, ablage)
VALUES (1, '1', '3', 'Demo', 'True', 'True', 'True', 'A', 'nein');

/* Hilfeseite ID 5 (frmHilfe/frmhilfe: HilfeDatenLesen). */
INSERT INTO tblhilfe (id, spalte1, spalte2, ablage)
VALUES (5, 'MyFreeArchiv', '<html><head><title>MyFreeArchiv</title></head><body><h1>MyFreeArchiv</h1><p>Hilfe</p></body></html>', 'nein');

COMMIT;
