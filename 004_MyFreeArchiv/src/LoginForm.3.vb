' Brings the Firebird database schema up to the layout this build expects by running a fixed
' series of DDL statements against TBLDOKUMENTE, tbldokrechtep, TBLPASSWORTSTAMMSATZ and a newly
' created tblcbgruppe. Update8000 works only through form-level state it shares with the other
' parts of this partial class: the connection con, the command cmd, the text holder
' xCmdCommandText, the result holder anzahl and the flag xUpdatefehler. Every statement runs in
' its own open, execute and close cycle with its own Try block, so a failing statement does not
' stop the ones after it. Most added columns are followed by a COMMENT ON COLUMN step that stores
' a description in the database metadata.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Threading.Thread 'Für Warten sleep
Imports FirebirdSql.Data.FirebirdClient
Imports Microsoft.VisualBasic
Imports System.IO 'Nötig für Dateifunktionen
Partial Public Class LoginForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing. It needs con and cmd to be ready before the call and
    ''' reports only through the shared fields it overwrites. It can be run again on an updated
    ''' database: statements that fail because their column or table already exists are caught, and
    ''' the remaining steps still run.
    ''' </summary>
    Public Sub Update8000()
        '******************************************************************************
        'Last Change           : 06.08.2015
        'Description           : Updates Buildnummer: 8000
        '******************************************************************************

        xUpdatefehler = "N"
        ' con.Open is outside the Try, so an error while opening is not caught by these handlers.
        ' It leaves the method at this point and passes the exception to the caller.
        con.Open() 'Updatedatei 7991
        Try
            ' xCmdCommandText holds the text of the most recently attempted statement. After any
            ' step it shows which statement ran last.
            xCmdCommandText = "ALTER TABLE TBLDOKUMENTE ADD SPALTE29 VARCHAR(100)"
            cmd.CommandText = xCmdCommandText
            ' anzahl is overwritten by every step, and nothing in this method reads it.
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            ' Only the ALTER and CREATE steps set the flag. On a repeated run this ALTER fails
            ' because the column already exists, and that failure is swallowed rather than
            ' stopping the update.
            xUpdatefehler = "J"
        Finally
            ' Closing in Finally happens whether or not the statement failed, so the next step
            ' always starts from a closed connection.
            con.Close()
        End Try
        ' The comment step runs even when the ALTER above failed. On a database that already has
        ' the column, its description is simply written again.
        con.Open() 'Updatedatei 7991
        Try
            ' COMMENT ON COLUMN only changes metadata and needs the column to exist. Its failures
            ' are ignored and do not touch xUpdatefehler.
            xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE29 IS 'ID Bild'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception

        Finally
            con.Close()
        End Try

        'Vorlaufende Spalte TBLDOKUMENTE SPALTE30 Kunde/Lieferant_ID (ist ein Tabulatorsatz)
        xUpdatefehler = "N"
        con.Open() 'Updatedatei 7991
        Try
            ' SPALTE30 through SPALTE40 follow the same ALTER-then-COMMENT pair as SPALTE29, but
            ' as VARCHAR(254) instead of VARCHAR(100). Values longer than 254 characters cannot be
            ' stored in them.
            xCmdCommandText = "ALTER TABLE TBLDOKUMENTE ADD SPALTE30 VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open() 'Updatedatei 7991
        Try
            xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE30 IS 'Kunde/Lieferant_ID'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception

        Finally
            con.Close()
        End Try

        'Vorlaufende Spalte TBLDOKUMENTE SPALTE31 Suchwort_Kunde/Lieferant (ist ein Tabulatorsatz)
        xUpdatefehler = "N"
        con.Open() 'Updatedatei 7991
        Try
            xCmdCommandText = "ALTER TABLE TBLDOKUMENTE ADD SPALTE31 VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open() 'Updatedatei 7991
        Try
            xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE31 IS 'Kunde/Lieferant_Suchwort'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception

        Finally
            con.Close()
        End Try

        'Vorlaufende Spalte TBLDOKUMENTE SPALTE32 Objekt_Kundenname 
        xUpdatefehler = "N"
        con.Open() 'Updatedatei 7991
        Try
            xCmdCommandText = "ALTER TABLE TBLDOKUMENTE ADD SPALTE32 VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open() 'Updatedatei 7991
        Try
            xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE32 IS 'Objekt_Kundenname'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception

        Finally
            con.Close()
        End Try

        'Vorlaufende Spalte TBLDOKUMENTE SPALTE33 Objekt(Verkauf/Bestellung)_ID
        xUpdatefehler = "N"
        con.Open() 'Updatedatei 7991
        Try
            ' The flag set by a failing ALTER lasts only until the next reset to "N", so it never
            ' describes more than one step.
            xCmdCommandText = "ALTER TABLE TBLDOKUMENTE ADD SPALTE33 VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open() 'Updatedatei 7991
        Try
            xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE33 IS 'Objekt(Verkauf/Bestellung)_ID'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception

        Finally
            con.Close()
        End Try

        'Vorlaufende Spalte TBLDOKUMENTE SPALTE34 Objekt(Verkauf/Bestellung)_Suchwort
        xUpdatefehler = "N"
        con.Open() 'Updatedatei 7991
        Try
            xCmdCommandText = "ALTER TABLE TBLDOKUMENTE ADD SPALTE34 VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try

        ' Unlike the other comment steps, this one is preceded by a reset, which clears a failure
        ' of the SPALTE34 ALTER one step early. The outcome is the same, because the next column
        ' block resets the flag again.
        xUpdatefehler = "N"
        con.Open() 'Updatedatei 7991
        Try
            xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE34 IS 'Objekt(Verkauf/Bestellung)_Suchwort'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception

        Finally
            con.Close()
        End Try

        'Vorlaufende Spalte TBLDOKUMENTE SPALTE35 Objektdatum_Vom)
        xUpdatefehler = "N"
        con.Open() 'Updatedatei 7991
        Try
            ' SPALTE35 is VARCHAR(254) like its neighbours, so a date kept here is stored as text.
            ' Its format is whatever the writing code puts in.
            xCmdCommandText = "ALTER TABLE TBLDOKUMENTE ADD SPALTE35 VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open() 'Updatedatei 7991
        Try
            xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE35 IS 'Objektdatum_Vom'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception

        Finally
            con.Close()
        End Try

        'Vorlaufende Spalte TBLDOKUMENTE SPALTE36 Objekt_Kzeich (Kuerzel Objekt)
        xUpdatefehler = "N"
        con.Open() 'Updatedatei 7991
        Try
            ' ADD appends each column at the end of TBLDOKUMENTE. Because the steps run in source
            ' order, SPALTE29 to SPALTE40 end up in ascending order when none of them existed
            ' before.
            xCmdCommandText = "ALTER TABLE TBLDOKUMENTE ADD SPALTE36 VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open() 'Updatedatei 7991
        Try
            xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE36 IS 'Objekt_Kzeich'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception

        Finally
            con.Close()
        End Try

        'Vorlaufende Spalte TBLDOKUMENTE SPALTE37 Objekt_Kundennachricht (Bspl. Kunde: )
        xUpdatefehler = "N"
        con.Open() 'Updatedatei 7991
        Try
            xCmdCommandText = "ALTER TABLE TBLDOKUMENTE ADD SPALTE37 VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open() 'Updatedatei 7991
        Try
            xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE37 IS 'Objekt_Kundennachricht'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception

        Finally
            con.Close()
        End Try

        'Vorlaufende Spalte TBLDOKUMENTE SPALTE38 Objekt_Gruppe (VERKAUF/EINKAUF)
        xUpdatefehler = "N"
        con.Open() 'Updatedatei 7991
        Try
            xCmdCommandText = "ALTER TABLE TBLDOKUMENTE ADD SPALTE38 VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open() 'Updatedatei 7991
        Try
            ' Only the string inside the SQL literal ends up in the database. Here it uses commas
            ' where the source comment above uses slashes.
            xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE38 IS 'Objekt_Gruppe(VERKAUF,EINKAUF)'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception

        Finally
            con.Close()
        End Try

        'Vorlaufende Spalte TBLDOKUMENTE SPALTE39 Untergruppe (VKAN,VKAB,VKLS,VKRE,VKGS)
        xUpdatefehler = "N"
        con.Open() 'Updatedatei 7991
        Try
            xCmdCommandText = "ALTER TABLE TBLDOKUMENTE ADD SPALTE39 VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open() 'Updatedatei 7991
        Try
            xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE39 IS 'Objekt_Untergruppe (VKAN,VKAB,VKLS,VKRE,VKGS)'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception

        Finally
            con.Close()
        End Try

        'Vorlaufende Spalte TBLDOKUMENTE SPALTE40 Objekt_Gruppe (Verkauf/Einkauf/Mitarbeiter/Allgemein)
        xUpdatefehler = "N"
        con.Open() 'Updatedatei 7991
        Try
            xCmdCommandText = "ALTER TABLE TBLDOKUMENTE ADD SPALTE40 VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open() 'Updatedatei 7991
        Try
            ' The description is a single-quoted SQL literal, so it must not itself contain a
            ' single quote, or the statement fails and the failure is silently ignored.
            xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE40 IS 'Objekt_Gruppe(VERKAUF,EINKAUF,MITARBEITER,ALLGEMEIN)'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception

        Finally
            con.Close()
        End Try

        'Vorlaufende Spalte TBLDOKRECHTEP SPALTE7 Gruppe Pfade kopieren/einfügen sperren
        xUpdatefehler = "N"
        ' From here on the steps target other tables, with the same per-statement open and close
        ' pattern.
        con.Open() 'Updatedatei 8000
        Try
            ' SUB_TYPE 1 makes SPALTE7 a text blob, so it has no VARCHAR-style length limit. The
            ' segment size does not cap how much text it can hold.
            xCmdCommandText = "ALTER TABLE tbldokrechtep ADD SPALTE7 BLOB SUB_TYPE 1 SEGMENT SIZE 16385"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open() 'Updatedatei 8000
        Try
            ' Firebird folds unquoted identifiers to upper case, so tbldokrechtep here and
            ' TBLDOKRECHTEP in the comments name the same table.
            xCmdCommandText = "COMMENT ON COLUMN tbldokrechtep.SPALTE7 IS 'Menues die gesperrt werden'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception

        Finally
            con.Close()
        End Try

        'Vorlaufende Spalte TBLPASSWORTSTAMMSATZ SPALTE13 Verweis auf Dokumentenrechte
        xUpdatefehler = "N"
        con.Open() 'Updatedatei 8000
        Try
            ' SPALTE13 is only VARCHAR(10), so whatever value is stored in it must fit in ten
            ' characters.
            xCmdCommandText = "ALTER TABLE TBLPASSWORTSTAMMSATZ ADD SPALTE13 VARCHAR(10)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open() 'Updatedatei 8000
        Try
            xCmdCommandText = "COMMENT ON COLUMN TBLPASSWORTSTAMMSATZ.SPALTE13 IS 'Verweis auf Dokumentenrechte'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception

        Finally
            con.Close()
        End Try

        'Vorlaufende Spalte TBLDOKRECHTEP SPALTE8 Gruppenkennzeichen Tabelle (zusammengehörige Menues erhalten dieselbige GK (mit + in der letzten Buchstelle)
        xUpdatefehler = "N"
        con.Open() 'Updatedatei 8000
        Try
            ' SPALTE8 and SPALTE9 are also limited to ten characters. A trailing + in a group key
            ' counts toward that limit.
            xCmdCommandText = "ALTER TABLE tbldokrechtep ADD SPALTE8 VARCHAR(10)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open() 'Updatedatei 8000
        Try
            xCmdCommandText = "COMMENT ON COLUMN tbldokrechtep.SPALTE8 IS 'Gruppenkennzeichen Tabelle'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception

        Finally
            con.Close()
        End Try

        'Vorlaufende Spalte TBLDOKRECHTEP SPALTE9 ist die Menue-ID
        xUpdatefehler = "N"
        con.Open() 'Updatedatei 8000
        Try
            xCmdCommandText = "ALTER TABLE tbldokrechtep ADD SPALTE9 VARCHAR(10)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open() 'Updatedatei 8000
        Try
            xCmdCommandText = "COMMENT ON COLUMN tbldokrechtep.SPALTE9 IS 'Menue-ID'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception

        Finally
            con.Close()
        End Try

        'Neue Tabelle tblcbgruppe für die Menuefreigabe
        xUpdatefehler = "N"
        ' tblcbgruppe is created with the single column id. Every following ALTER on it depends on
        ' this step succeeding now or on an earlier run.
        con.Open() 'Updatedatei 8000
        Try
            ' On a repeated run the table already exists, so CREATE fails and sets the flag. The
            ' column additions below still run, and each one succeeds or fails on its own.
            xCmdCommandText = "CREATE TABLE tblcbgruppe (id INTEGER)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try

        'Aufnahmefeld für das Erfassungsdatum
        xUpdatefehler = "N"
        con.Open() 'Updatedatei 8000
        Try
            ' ABLAGEDATUM, ABLAGENAME, ABLAGE, ERFASS and ERFASSNAME get no COMMENT ON COLUMN
            ' step, unlike the SPALTE columns of this and the other tables.
            xCmdCommandText = "ALTER TABLE tblcbgruppe ADD ABLAGEDATUM TIMESTAMP"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try

        'Aufnahmefeld für den Ablagenamen
        xUpdatefehler = "N"
        con.Open() 'Updatedatei 8000
        Try
            ' ABLAGENAME and ERFASSNAME each allow up to 1000 characters, while ABLAGE below
            ' allows only ten.
            xCmdCommandText = "ALTER TABLE tblcbgruppe ADD ABLAGENAME VARCHAR(1000)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try

        'Aufnahmefeld für die Ablage
        xUpdatefehler = "N"
        con.Open() 'Updatedatei 8000
        Try
            xCmdCommandText = "ALTER TABLE tblcbgruppe ADD ABLAGE VARCHAR(10)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try

        'Aufnahmefeld für das Erfassungsdatum
        xUpdatefehler = "N"
        con.Open() 'Updatedatei 8000
        Try
            ' ERFASS and ABLAGEDATUM are both TIMESTAMP columns, so each holds a date together
            ' with a time of day.
            xCmdCommandText = "ALTER TABLE tblcbgruppe ADD ERFASS TIMESTAMP"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try

        'Aufnahmefeld für das Erfassungsname
        xUpdatefehler = "N"
        con.Open() 'Updatedatei 8000
        Try
            xCmdCommandText = "ALTER TABLE tblcbgruppe ADD ERFASSNAME VARCHAR(1000)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try

        'Vorlaufende Spalte TBLCBGRUPPE SPALTE1 CB-Gruppenauswahl
        xUpdatefehler = "N"
        con.Open() 'Updatedatei 8000
        Try
            ' SPALTE1 and SPALTE2 take up to 254 characters, while SPALTE3 and SPALTE4 below take
            ' only five.
            xCmdCommandText = "ALTER TABLE tblcbgruppe ADD SPALTE1 VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open() 'Updatedatei 8000
        Try
            xCmdCommandText = "COMMENT ON COLUMN tblcbgruppe.SPALTE1 IS 'CB-Gruppenauswahl'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception

        Finally
            con.Close()
        End Try

        'Vorlaufende Spalte TBLCBGRUPPE SPALTE2 CB-Gruppenwandel
        xUpdatefehler = "N"
        con.Open() 'Updatedatei 8000
        Try
            xCmdCommandText = "ALTER TABLE tblcbgruppe ADD SPALTE2 VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open() 'Updatedatei 8000
        Try
            xCmdCommandText = "COMMENT ON COLUMN tblcbgruppe.SPALTE2 IS 'CB-Gruppenwandel'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception

        Finally
            con.Close()
        End Try

        'Vorlaufende Spalte TBLCBGRUPPE SPALTE3 Auswahl SQL
        xUpdatefehler = "N"
        con.Open() 'Updatedatei 8000
        Try
            ' SPALTE3 holds at most five characters. The database rejects longer values written
            ' later with a string truncation error.
            xCmdCommandText = "ALTER TABLE tblcbgruppe ADD SPALTE3 VARCHAR(5)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open() 'Updatedatei 8000
        Try
            xCmdCommandText = "COMMENT ON COLUMN tblcbgruppe.SPALTE3 IS 'Auswahl SQL'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception

        Finally
            con.Close()
        End Try

        'Vorlaufende Spalte TBLCBGRUPPE SPALTE4 CB-Gruppenmenue
        xUpdatefehler = "N"
        con.Open() 'Updatedatei 8000
        Try
            xCmdCommandText = "ALTER TABLE tblcbgruppe ADD SPALTE4 VARCHAR(5)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open() 'Updatedatei 8000
        Try
            xCmdCommandText = "COMMENT ON COLUMN tblcbgruppe.SPALTE4 IS 'CB-Gruppenmenue'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery

        Catch ex As Exception

        Finally
            con.Close()
        End Try
        ' This final reset means that, after a normal return, a caller reading xUpdatefehler sees
        ' "N" whichever steps failed along the way.
        xUpdatefehler = "N"
    End Sub

End Class
