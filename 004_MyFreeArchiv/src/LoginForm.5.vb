' Upgrades a Firebird database schema in place by running a fixed sequence of DDL statements
' through the class-level connection con and command cmd. Each statement opens con, loads its text
' into xCmdCommandText and cmd.CommandText, runs ExecuteNonQuery into anzahl, and closes con in a
' Finally. A failing statement is caught, so the later statements still run. Update11000 builds
' tbldokumentenart with its audit columns and sixteen described SPALTE columns. Update12000 adds
' eleven columns to TBLDOKUMENTE and then moves them to fixed positions, so it must run on a
' schema where those positions exist.
Imports System.IO.Compression
Imports System.Security.AccessControl
Imports System.Windows.Forms
Imports FirebirdSql.Data.FirebirdClient.FbCommand
Imports Microsoft.VisualBasic.PowerPacks
Imports FirebirdSql.Data.FirebirdClient
Partial Public Class LoginForm
    Inherits Form

#Region "Update von V1.1 nach V1.2"
    ''' <summary>
    ''' Builds tbldokumentenart column by column. CREATE TABLE must run before every ALTER, and each
    ''' COMMENT ON COLUMN must run after the ADD of the same column. Because each statement sits in
    ''' its own Try, a failure such as a column that already exists only skips that statement, so
    ''' the method can run again over a partly updated database. cmd must already be attached to
    ''' con, since its connection is never set here.
    ''' </summary>
    Public Sub Update11000()

        ' con.Open sits outside the Try, so if the connection cannot be opened the exception goes
        ' to the caller and none of the later statements run.
        con.Open()
        Try
            ' The table starts with only the integer id column. Every other column is added by a
            ' separate ALTER TABLE below, so each one can fail or already exist on its own.
            xCmdCommandText = "CREATE TABLE tbldokumentenart(id INTEGER)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' J marks that the statement just run has failed. The exception itself is discarded.
            xUpdatefehler = "J"
        Finally
            ' Closing in Finally, on success and on failure alike, leaves con closed before the
            ' next con.Open. Opening a connection that is already open would throw.
            con.Close()
        End Try
        ' Setting the flag back to N after every step means a J only describes the step just
        ' before it. It is not kept as a total for the method.
        xUpdatefehler = "N"
        con.Open()
        Try
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD SUCH VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open()
        Try
            ' The audit data comes in pairs of a TIMESTAMP column and a VARCHAR(254) name column:
            ' LOESCH/LOESCHNAME, ABLAGEDATUM/ABLAGENAME, ERFASS/ERFASSNAME and AENDER/AENDERNAME.
            ' ABLAGE is the one extra column without a pair.
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD LOESCH TIMESTAMP"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open()
        Try
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD LOESCHNAME VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open()
        Try
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD ABLAGEDATUM TIMESTAMP"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open()
        Try
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD ABLAGENAME VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open()
        Try
            ' ABLAGE is limited to 10 characters, while the other text columns of this table are
            ' mostly 254.
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD ABLAGE VARCHAR(10)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open()
        Try
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD ERFASS TIMESTAMP"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open()
        Try
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD ERFASSNAME VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open()
        Try
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD AENDER TIMESTAMP"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open()
        Try
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD AENDERNAME VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open()
        Try
            ' From SPALTE1 to SPALTE16, each numbered column is added first and then given a
            ' description with COMMENT ON COLUMN in the step that follows it.
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD SPALTE1 VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        ' No reset to N comes before this step, and its Catch is empty. A failed COMMENT therefore
        ' leaves xUpdatefehler as the ADD step left it.
        con.Open()
        Try
            ' The description is stored in the database metadata for the column. If the ADD above
            ' failed because the column is missing, this statement fails too and is passed over
            ' quietly.
            xCmdCommandText = "COMMENT ON COLUMN tbldokumentenart.SPALTE1 IS 'Name'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception

        Finally
            con.Close()
        End Try

        xUpdatefehler = "N"
        con.Open()
        Try
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD SPALTE2 VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open()
        Try
            xCmdCommandText = "COMMENT ON COLUMN tbldokumentenart.SPALTE2 IS 'Kuerzel'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception

        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open()
        Try
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD SPALTE3 VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open()
        Try
            xCmdCommandText = "COMMENT ON COLUMN tbldokumentenart.SPALTE3 IS 'Lebensdauer'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception

        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open()
        Try
            ' SPALTE4 allows only two characters. Its description names the one-letter codes K and
            ' P.
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD SPALTE4 VARCHAR(2)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open()
        Try
            xCmdCommandText = "COMMENT ON COLUMN tbldokumentenart.SPALTE4 IS 'Gruppe K(opf)/P(osition)'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception

        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open()
        Try
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD SPALTE5 VARCHAR(10)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open()
        Try
            xCmdCommandText = "COMMENT ON COLUMN tbldokumentenart.SPALTE5 IS 'Position'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception

        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open()
        Try
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD SPALTE6 VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open()
        Try
            xCmdCommandText = "COMMENT ON COLUMN tbldokumentenart.SPALTE6 IS 'Kopf-ID'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception

        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open()
        Try
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD SPALTE7 VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open()
        Try
            xCmdCommandText = "COMMENT ON COLUMN tbldokumentenart.SPALTE7 IS 'Feldname'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception

        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open()
        Try
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD SPALTE8 VARCHAR(10)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open()
        Try
            xCmdCommandText = "COMMENT ON COLUMN tbldokumentenart.SPALTE8 IS 'Feldname-ID'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception

        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open()
        Try
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD SPALTE9 VARCHAR(2)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open()
        Try
            ' SPALTE9 through SPALTE14 are all VARCHAR(2). Each description names a flag, and
            ' SPALTE9 states that its values are J or N.
            xCmdCommandText = "COMMENT ON COLUMN tbldokumentenart.SPALTE9 IS 'darf geloescht werden J/N'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception

        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open()
        Try
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD SPALTE10 VARCHAR(2)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open()
        Try
            xCmdCommandText = "COMMENT ON COLUMN tbldokumentenart.SPALTE10 IS 'Key-Feld'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception

        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open()
        Try
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD SPALTE11 VARCHAR(2)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open()
        Try
            xCmdCommandText = "COMMENT ON COLUMN tbldokumentenart.SPALTE11 IS 'Selektionsfeld'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception

        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open()
        Try
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD SPALTE12 VARCHAR(2)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open()
        Try
            xCmdCommandText = "COMMENT ON COLUMN tbldokumentenart.SPALTE12 IS 'von-bis Feld'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception

        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open()
        Try
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD SPALTE13 VARCHAR(2)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open()
        Try
            xCmdCommandText = "COMMENT ON COLUMN tbldokumentenart.SPALTE13 IS 'Loeschschutz'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception

        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open()
        Try
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD SPALTE14 VARCHAR(2)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open()
        Try
            xCmdCommandText = "COMMENT ON COLUMN tbldokumentenart.SPALTE14 IS 'wird automatisch durch Programm gesetzt'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception

        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        con.Open()
        Try
            ' SPALTE15 is the only column added at 20 characters. Its description calls it the
            ' database field.
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD SPALTE15 VARCHAR(20)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open()
        Try
            xCmdCommandText = "COMMENT ON COLUMN tbldokumentenart.SPALTE15 IS 'Datenbankfeld'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception

        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"

        con.Open()
        Try
            xCmdCommandText = "ALTER TABLE tbldokumentenart ADD SPALTE16 VARCHAR(10)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        con.Open()
        Try
            ' This is the last column that Update11000 adds, and its description is the longest of
            ' the comments set here.
            xCmdCommandText = "COMMENT ON COLUMN tbldokumentenart.SPALTE16 IS 'Gruppe = Wertemengen/Erweiterte Eigenschaften'"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception

        Finally
            con.Close()
        End Try
        ' Every path through the method that does not throw ends here. After a normal return
        ' xUpdatefehler is therefore always N, whichever steps failed on the way.
        xUpdatefehler = "N"

    End Sub
#End Region
#Region "Update von V1.2 nach 1.3 "
    ''' <summary>
    ''' Adds eleven text columns to TBLDOKUMENTE and then moves them into fixed positions. It
    ''' follows the same open/Try/Finally pattern as Update11000, but puts all eleven columns into
    ''' one statement and all eleven position moves into one more, so a single bad clause makes the
    ''' whole statement throw.
    ''' </summary>
    Public Sub Update12000()
        '28.06.2009 neue Dokumentart 30-40 anlegen , Sortierspalte
        con.Open()
        Try
            ' The line continuations break the text in the middle of identifiers, for example
            ' "SPALTE31_" and "1". The joined string is what the database receives, so any edit
            ' has to keep the pieces adjacent. The trailing comma links this piece to the += piece
            ' below.
            xCmdCommandText = "ALTER TABLE TBLDOKUMENTE ADD SPALTE30_1 VARCHAR(254),ADD SPALTE31_" & _
                    "1 VARCHAR(254),ADD SPALTE32_1 VARCHAR(254),ADD SPALTE33_1 VARCHAR(254),ADD SPAL" & _
                    "TE34_1 VARCHAR(254),"
            ' The two pieces together name SPALTE30_1 through SPALTE40_1, which makes eleven
            ' columns.
            xCmdCommandText += "ADD SPALTE35_1 VARCHAR(254),ADD SPALTE36_1 VARCHAR(254),ADD SPALTE37_1 VARCHAR(254),ADD SPALT" & _
                    "E38_1 VARCHAR(254),ADD SPALTE39_1 VARCHAR(254),ADD SPALTE40_1 VARCHAR(254)"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        xUpdatefehler = "N"
        ' Moving the columns needs them to exist already. If the ADD statement above failed, this
        ' statement fails as well and is caught the same way.
        con.Open()
        Try
            ' Each position is the column number plus 28. For example, SPALTE30_1 goes to 58,
            ' SPALTE35_1 to 63 and SPALTE40_1 to 68, so the eleven columns take positions 58 to 68
            ' in order.
            xCmdCommandText = "ALTER TABLE TBLDOKUMENTE ALTER COLUMN SPALTE30_1 POSITION 58,ALTER" & _
                    " COLUMN SPALTE31_1 POSITION 59,ALTER COLUMN SPALTE32_1 POSITION 60,ALTER COLUMN" & _
                    " SPALTE33_1 POSITION 61,"
            xCmdCommandText += "ALTER COLUMN SPALTE34_1 POSITION 62,ALTER COLUMN SPALTE35_1 POSITION 63," & _
                    "ALTER COLUMN SPALTE36_1 POSITION 64,ALTER COLUMN SPALTE37_1 POSITION 65,"
            ' The last clause carries no trailing comma, because it ends the statement.
            xCmdCommandText += "ALTER COLUMN SPALTE38_1 POSITION 66,ALTER COLUMN SPALTE39_1 POSITION 67," & _
                    "ALTER COLUMN SPALTE40_1 POSITION 68"
            cmd.CommandText = xCmdCommandText
            anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            xUpdatefehler = "J"
        Finally
            con.Close()
        End Try
        ' As in Update11000, the flag is reset to N after the last step, so on a normal return it
        ' is always N.
        xUpdatefehler = "N"

    End Sub
#End Region

End Class
