' Adds two tables to a Firebird database, one DDL statement at a time, through the shared con and
' cmd. Each step stores its SQL in xCmdCommandText, hands it to cmd, runs ExecuteNonQuery into
' anzahl, and closes con either in Finally or right after the Try. Every statement has its own
' Catch, so a failing statement is swallowed and the next one still runs, for example when a table
' or column already exists. Order matters: each table is created first, each column is added
' before its COMMENT ON COLUMN, and con is closed before every following Open.
Imports FirebirdSql.Data.FirebirdClient
Imports FirebirdSql.Data.Isql

Partial Public Class LoginForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds tblwertemengen from nothing or completes a partial one. On a database that already
    ''' has the table and all columns, every statement raises, is caught, and the method ends
    ''' without changes. The Open calls sit outside the Try blocks, so a connection failure escapes
    ''' the method and stops the remaining steps.
    ''' </summary>
    Public Sub Update9000() ' erweitert Tabelle tblwertemengen...
        '#######################################################################################
        ''Ablagefeld
        con.Open() 'ID
        ' CREATE TABLE comes first because every later ALTER TABLE targets this table. If the
        ' table already exists, the error is caught and the ALTERs go on to extend the existing
        ' table.
        Try
            xCmdCommandText = "CREATE TABLE tblwertemengen(id INTEGER)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            ' The flag set to J on a failed statement is overwritten with N after the step. When
            ' the method returns normally, it reads N.
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        ' Resets the flag before the next step, so a J only ever describes the statement just run.
        xUpdatefehler = "N"
        con.Open() 'ABLAGEDATUM
        Try
            ' ABLAGEDATUM, ABLAGENAME and ABLAGE are each added in a separate execution. A column
            ' that already exists therefore does not keep the others from being added.
            xCmdCommandText = "ALTER TABLE tblwertemengen ADD ABLAGEDATUM TIMESTAMP"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open() 'ABLAGENAME
        Try
            xCmdCommandText = "ALTER TABLE tblwertemengen ADD ABLAGENAME VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"

        con.Open() 'ABLAGE
        Try
            xCmdCommandText = "ALTER TABLE tblwertemengen ADD ABLAGE VARCHAR(10)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        '#######################################################################################
        ''Bearbeitungsfelder
        con.Open() 'ERFASSDATUM
        Try
            ' The column is created as ERFASS, although the marker comment above says ERFASSDATUM.
            ' Code reading this table has to use ERFASS.
            xCmdCommandText = "ALTER TABLE tblwertemengen ADD ERFASS TIMESTAMP"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open() 'ERFASSNAME
        Try
            xCmdCommandText = "ALTER TABLE tblwertemengen ADD ERFASSNAME VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        '#######################################################################################
        'Spaltendefinition
        con.Open() 'SPALTE1
        Try
            ' SPALTE1 to SPALTE13 are generic columns. Their meaning is recorded only in the
            ' Firebird column description set by the COMMENT ON COLUMN step that follows each ADD.
            xCmdCommandText = "ALTER TABLE tblwertemengen ADD SPALTE1 VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open() 'Comment
        Try
            ' This must run after the ADD above, because Firebird rejects COMMENT ON COLUMN for a
            ' column that does not exist. Its Catch is empty, so a failed description sets no
            ' flag.
            xCmdCommandText = "COMMENT ON COLUMN tblwertemengen.SPALTE1 IS 'Bezeichnung'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        '#######################################################################################
        con.Open() 'SPALTE2
        Try
            xCmdCommandText = "ALTER TABLE tblwertemengen ADD SPALTE2 VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open()
        Try
            xCmdCommandText = "COMMENT ON COLUMN tblwertemengen.SPALTE2 IS 'Datentyp'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        '#######################################################################################
        con.Open() 'SPALTE3
        Try
            xCmdCommandText = "ALTER TABLE tblwertemengen ADD SPALTE3 VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open() 'comment
        Try
            xCmdCommandText = "COMMENT ON COLUMN tblwertemengen.SPALTE3 IS 'Sortierung'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        '#######################################################################################
        con.Open() 'SPALTE4
        Try
            ' BLOB SUB_TYPE 1 is a Firebird text blob, so SPALTE4 can hold value-set content
            ' longer than the 254-character VARCHAR columns. SEGMENT SIZE only declares the blob
            ' segment size.
            xCmdCommandText = "ALTER TABLE tblwertemengen ADD SPALTE4 BLOB SUB_TYPE 1 SEGMENT SIZE 16385"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open()
        Try
            xCmdCommandText = "COMMENT ON COLUMN tblwertemengen.SPALTE4 IS 'Inhalt Wertemenge'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
        Finally
            con.Close()
        End Try
        '#######################################################################################
        con.Open() 'SPALTE5
        Try
            ' SPALTE5 is VARCHAR(10), so any group value stored here must fit in ten characters.
            xCmdCommandText = "ALTER TABLE tblwertemengen ADD SPALTE5 VARCHAR(10)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open()
        Try
            ' The description text sits inside a single-quoted SQL literal. A single quote within
            ' it would have to be doubled, while the = and / shown need no escaping.
            xCmdCommandText = "COMMENT ON COLUMN tblwertemengen.SPALTE5 IS 'Gruppe = Wertemengen/Erweiterte Eigenschaften'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        '#######################################################################################
        con.Open() 'SPALTE6
        Try
            xCmdCommandText = "ALTER TABLE tblwertemengen ADD SPALTE6 VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open()
        Try
            xCmdCommandText = "COMMENT ON COLUMN tblwertemengen.SPALTE6 IS 'DB-Feld'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        '#######################################################################################
        con.Open() 'SPALTE7
        Try
            ' SPALTE7 and SPALTE8 are VARCHAR(20) even though their descriptions name a length and
            ' an ID. Their values are stored as text, and readers must convert them.
            xCmdCommandText = "ALTER TABLE tblwertemengen ADD SPALTE7 VARCHAR(20)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open()
        Try
            xCmdCommandText = "COMMENT ON COLUMN tblwertemengen.SPALTE7 IS 'Lange'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        '#######################################################################################
        con.Open() 'SPALTE8
        Try
            xCmdCommandText = "ALTER TABLE tblwertemengen ADD SPALTE8 VARCHAR(20)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open()
        Try
            xCmdCommandText = "COMMENT ON COLUMN tblwertemengen.SPALTE8 IS 'interne ID'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        '#######################################################################################
        con.Open() 'SPALTE9
        Try
            ' SPALTE9 is the only integer column in the SPALTE series, so the column count it
            ' holds can be compared numerically in SQL.
            xCmdCommandText = "ALTER TABLE tblwertemengen ADD SPALTE9 INTEGER"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
        End Try
        ' Close follows End Try here instead of sitting in Finally. The Catch takes every
        ' Exception, so control still reaches this line after a failed ALTER, and con is closed
        ' before the next Open.
        con.Close()
        xUpdatefehler = "N"
        con.Open()
        Try
            xCmdCommandText = "COMMENT ON COLUMN tblwertemengen.SPALTE9 IS 'Spaltenanzahl'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        '#######################################################################################
        con.Open() 'SPALTE10
        Try
            ' SPALTE10 and SPALTE11 are limited to two characters, which suits the short yes/no
            ' marker their descriptions name.
            xCmdCommandText = "ALTER TABLE tblwertemengen ADD SPALTE10 VARCHAR(2)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
        End Try
        con.Close()
        xUpdatefehler = "N"
        con.Open()
        Try
            xCmdCommandText = "COMMENT ON COLUMN tblwertemengen.SPALTE10 IS 'Selektion Bereich ja/nein'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
        Finally
            con.Close()
        End Try
        '#######################################################################################
        con.Open() 'SPALTE11
        Try
            xCmdCommandText = "ALTER TABLE tblwertemengen ADD SPALTE11 VARCHAR(2)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
        End Try
        con.Close()
        xUpdatefehler = "N"
        con.Open()
        Try
            xCmdCommandText = "COMMENT ON COLUMN tblwertemengen.SPALTE11 IS 'Loeschschutz'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
        Finally
            con.Close()
        End Try
        '#######################################################################################
        con.Open() 'SPALTE12
        Try
            ' SPALTE12, the linked column, and SPALTE13, the numeric format, are both kept as text
            ' of at most 20 characters.
            xCmdCommandText = "ALTER TABLE tblwertemengen ADD SPALTE12 VARCHAR(20)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
        End Try
        con.Close()
        xUpdatefehler = "N"
        con.Open()
        Try
            xCmdCommandText = "COMMENT ON COLUMN tblwertemengen.SPALTE12 IS 'Verknuepfte spalte'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
        Finally
            con.Close()
        End Try
        '#######################################################################################
        con.Open() 'SPALTE13
        Try
            ' SPALTE13 is the last generic column this method adds. Later code that expects
            ' further SPALTE columns in tblwertemengen will not find them after this update alone.
            xCmdCommandText = "ALTER TABLE tblwertemengen ADD SPALTE13 VARCHAR(20)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
        End Try
        con.Close()
        xUpdatefehler = "N"
        con.Open()
        Try
            xCmdCommandText = "COMMENT ON COLUMN tblwertemengen.SPALTE13 IS 'Format bei Numerisch'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
        Finally
            con.Close()
        End Try
        '#######################################################################################
        '#######################################################################################
        con.Close()
        ' This final reset leaves the flag at N for the caller, whatever failures were caught
        ' along the way.
        xUpdatefehler = "N"
    End Sub
    ''' <summary>
    ''' Creates or extends tblrechtepos with the same pattern as Update9000. A CREATE TABLE whose
    ''' failure is caught comes first, then one ADD per column, each with its own Open, Catch and
    ''' Close. Unlike Update9000, it adds the search column SUCH and, of the generic columns, only
    ''' SPALTE1 with its description.
    ''' </summary>
    Public Sub Update10000() ' erweitert Tabelle tblRechtepos
        '#######################################################################################
        ''Ablagefeld
        con.Open() 'ID
        Try
            ' Whether the CREATE succeeds or fails because the table exists, the column additions
            ' below proceed. A rerun of the method on an updated database only produces caught
            ' errors.
            xCmdCommandText = "CREATE TABLE tblrechtepos(id INTEGER)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open() 'Suchstring
        Try
            ' SUCH is added directly after the CREATE. On a fresh table it therefore follows ID in
            ' column order, since Firebird appends each added column at the end.
            xCmdCommandText = "ALTER TABLE tblrechtepos ADD SUCH VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open() 'ABLAGEDATUM
        Try
            xCmdCommandText = "ALTER TABLE tblrechtepos ADD ABLAGEDATUM TIMESTAMP"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open() 'ABLAGENAME
        Try
            xCmdCommandText = "ALTER TABLE tblrechtepos ADD ABLAGENAME VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"

        con.Open() 'ABLAGE
        Try
            xCmdCommandText = "ALTER TABLE tblrechtepos ADD ABLAGE VARCHAR(10)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        '#######################################################################################
        ''Bearbeitungsfelder
        con.Open() 'ERFASSDATUM
        Try
            ' tblrechtepos gets the same ERFASS and ERFASSNAME columns as tblwertemengen, so both
            ' tables carry capture data under identical names.
            xCmdCommandText = "ALTER TABLE tblrechtepos ADD ERFASS TIMESTAMP"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open() 'ERFASSNAME
        Try
            xCmdCommandText = "ALTER TABLE tblrechtepos ADD ERFASSNAME VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        '#######################################################################################
        'Spaltendefinition
        con.Open() 'SPALTE1
        Try
            xCmdCommandText = "ALTER TABLE tblrechtepos ADD SPALTE1 VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open() 'Comment
        Try
            ' As in Update9000, the description runs only after SPALTE1 has been added, and a
            ' failure here is swallowed without setting the flag.
            xCmdCommandText = "COMMENT ON COLUMN tblrechtepos.SPALTE1 IS 'Bezeichnung'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery
        Catch ex As Exception
        Finally
            con.Close()
        End Try
        ' This last reset means that after a normal return the flag reads N, as it does at the end
        ' of Update9000.
        xUpdatefehler = "N"
    End Sub
End Class
