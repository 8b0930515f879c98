' Sets up a Firebird database by running DDL statements through the connection `con` and command
' `cmd` that the form uses. Two buttons write a CREATE TABLE script into `txtsql` and pass it to
' `Tabelleanlegen`. Two more buttons loop over fixed statements that add column comments and
' indexes to `tbldokumente`. Those two need the table from `Button20` to exist first; otherwise
' each statement fails and shows its own error message. Every statement opens and closes the
' connection itself, so a failed step never blocks the next one.
Imports FirebirdSql.Data.FirebirdClient
Public Class DatenbankUpdate

    ''' <summary>
    ''' Holds the SQL of the current step, shared by all handlers and overwritten before each
    ''' execution.
    ''' </summary>
    Dim xCmdCommandText As String
    ''' <summary>
    ''' Receives the return value of `ExecuteNonQuery`; the code here only stores it.
    ''' </summary>
    Dim Anzahl As Integer

    ''' <summary>
    ''' Runs whatever text `txtsql` contains when called, so the script comes from the text box, not
    ''' from a parameter. Errors are shown in a message box rather than rethrown.
    ''' </summary>
    Public Sub Tabelleanlegen()
        Try
            ' The connection is opened per call and closed again in `Finally`, so it is never left
            ' open between button clicks.
            con.Open()
            xCmdCommandText = txtsql.Text
            cmd.CommandText = xCmdCommandText
            Anzahl = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            con.Close()
        Finally
            ' Runs after both success and failure, so the connection is closed on every path.
            con.Close()
        End Try
        ' Appears after every run, including one where an error was already shown, because it sits
        ' outside the `Try` block.
        MsgBox("FERTIG DATENBANK")
    End Sub
    Private Sub DatenbankUpdate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Runs on form load, so it completes before any of the buttons can be clicked.
        ProviderStandardFB()
        Me.Text = "Datenbank MYFREEARCHIV UPDATE"

    End Sub

    ''' <summary>
    ''' Builds the `tbldokumente` script and runs it at once. The first 17 columns are the same ones
    ''' `tblrechtepos` gets in `Button2`.
    ''' </summary>
    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click

        ' After the 17 common columns come `spalte1` to `spalte29`, the same numbering that
        ' `Button1` comments and `Button96` indexes. `BLOB SUB_TYPE 1` is Firebird's text blob,
        ' used here for the long text fields.
        txtsql.Text = "CREATE TABLE tbldokumente (" & vbNewLine & _
                        "id INTEGER," & vbNewLine & _
                        "such VARCHAR(50)," & vbNewLine & _
                        "erfass TIMESTAMP," & vbNewLine & _
                        "erfassname VARCHAR(50)," & vbNewLine & _
                        "aender TIMESTAMP," & vbNewLine & _
                        "aendername VARCHAR(50)," & vbNewLine & _
                        "ablage VARCHAR(50)," & vbNewLine & _
                        "ablagedatum TIMESTAMP," & vbNewLine & _
                        "ablagename VARCHAR(50)," & vbNewLine & _
                        "loesch TIMESTAMP," & vbNewLine & _
                        "loeschname VARCHAR(50)," & vbNewLine & _
                        "erledigt VARCHAR(10)," & vbNewLine & _
                        "erledigtdatum TIMESTAMP," & vbNewLine & _
                        "erledigtname VARCHAR(50)," & vbNewLine & _
                        "gesperrt VARCHAR(10)," & vbNewLine & _
                        "gesperrtdatum TIMESTAMP," & vbNewLine & _
                        "gesperrtname VARCHAR(50)," & vbNewLine & _
                        "spalte1 VARCHAR(254)," & vbNewLine & _
                        "spalte2 BLOB SUB_TYPE 1 SEGMENT SIZE 16385," & vbNewLine & _
                        "spalte3 VARCHAR(254)," & vbNewLine & _
                        "spalte4 BLOB SUB_TYPE 1 SEGMENT SIZE 16385," & vbNewLine & _
                        "spalte5 VARCHAR(254)," & vbNewLine & _
                        "spalte6 VARCHAR(254)," & vbNewLine & _
                        "spalte7 VARCHAR(2)," & vbNewLine & _
                        "spalte8 VARCHAR(254)," & vbNewLine & _
                        "spalte9 VARCHAR(254)," & vbNewLine & _
                        "spalte10 VARCHAR(254)," & vbNewLine & _
                        "spalte11 BLOB SUB_TYPE 1 SEGMENT SIZE 16385," & vbNewLine & _
                        "spalte12 VARCHAR(254)," & vbNewLine & _
                        "spalte13 VARCHAR(254)," & vbNewLine & _
                        "spalte14 BLOB SUB_TYPE 1 SEGMENT SIZE 16385," & vbNewLine & _
                        "spalte15 BLOB SUB_TYPE 1 SEGMENT SIZE 16385," & vbNewLine & _
                        "spalte16 BLOB SUB_TYPE 1 SEGMENT SIZE 16385," & vbNewLine & _
                        "spalte17 BLOB SUB_TYPE 1 SEGMENT SIZE 16385," & vbNewLine & _
                        "spalte18 VARCHAR(254)," & vbNewLine & _
                        "spalte19 VARCHAR(254)," & vbNewLine & _
                        "spalte20 BLOB SUB_TYPE 1 SEGMENT SIZE 16385," & vbNewLine & _
                        "spalte21 VARCHAR(254)," & vbNewLine & _
                        "spalte22 VARCHAR(2000)," & vbNewLine & _
                        "spalte23 VARCHAR(10)," & vbNewLine & _
                        "spalte24 INTEGER," & vbNewLine & _
                        "spalte25 INTEGER," & vbNewLine & _
                        "spalte26 INTEGER," & vbNewLine & _
                        "spalte27 INTEGER," & vbNewLine & _
                        "spalte28 VARCHAR(500)," & vbNewLine & _
                        "spalte29 VARCHAR(100))" & vbNewLine


        ' If the table already exists, Firebird rejects the CREATE and `Tabelleanlegen` shows that
        ' error.
        Tabelleanlegen()

    End Sub

    ''' <summary>
    ''' Adds a Firebird description to each of the 29 numbered columns, one statement per loop pass.
    ''' The unquoted upper-case `TBLDOKUMENTE` matches the table created as `tbldokumente`, because
    ''' Firebird folds unquoted names to upper case.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        For n As Integer = 1 To 29
            ' Each pass opens and closes its own connection, so a failing statement shows its
            ' message and the loop moves on to the next column.
            Try
                con.Open()

                ' `n` is the column number: for example, n = 7 selects the comment for `SPALTE7`
                ' and n = 29 the one for `SPALTE29`. Any n outside 1 to 29 would leave the
                ' previous statement in place.
                Select Case n
                    Case 1
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE1 IS 'Objekt-ID Artikel,Kunde etc'"
                    Case 2
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE2 IS 'Pfad'"
                    Case 3
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE3 IS 'Position'"
                    Case 4
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE4 IS 'Beschreibung Suchfeld'"
                    Case 5
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE5 IS 'Bereich ARTIKEL,KUNDE etc'"
                    Case 6
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE6 IS 'Datum Datei'"
                    Case 7
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE7 IS 'Woher Anlage, 1=Anlage aus Objekt'"
                    Case 8
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE8 IS 'Dateigrosse'"
                    Case 9
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE9 IS 'Dateiname'"
                    Case 10
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE10 IS 'Dateisuffix'"
                    Case 11
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE11 IS 'PDF Text'"
                    Case 12
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE12 IS 'Dateidatum'"
                    Case 13
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE13 IS 'Dateiname vgldateiFileName'"
                    Case 14
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE14 IS 'Objekt ID'"
                    Case 15
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE15 IS 'Nur Pfad'"
                    Case 16
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE16 IS 'Ordnerstruktur'"
                    Case 17
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE17 IS 'Ordnerstruktur Orginal'"
                    Case 18
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE18 IS 'ID Anleger'"
                    Case 19
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE19 IS 'Dateiname Normal'"
                    Case 20
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE20 IS 'OCR Text'"
                    Case 21
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE21 IS 'ID Berechtigungsgruppe'"
                    Case 22
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE22 IS 'Inhalte aus OCR zum Suchen'"
                    Case 23
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE23 IS '0=Zuordnung Objekt, 1=Zuordnung automatisch'"
                    Case 24
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE24 IS 'ID Stamm Menue'"
                    Case 25
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE25 IS 'Identnummer fuer Verweis auf Hauptsatz'"
                    Case 26
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE26 IS 'Selektion fuer Dokumente = xpwid'"
                    Case 27
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE27 IS 'ID zum slektieren in TreeView'"
                    Case 28
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE28 IS 'Hash'"
                    Case 29
                        xCmdCommandText = "COMMENT ON COLUMN TBLDOKUMENTE.SPALTE29 IS 'ID Bild'"

                End Select
                ' Executes the comment chosen above for this pass.
                cmd.CommandText = xCmdCommandText
                Anzahl = cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message)
                con.Close()
            Finally
                con.Close()
            End Try
        Next
        MsgBox("FERTIG BESCHREIBUNG")
    End Sub

    ''' <summary>
    ''' Creates seven indexes on `tbldokumente`. The index names are fixed, so running it a second
    ''' time gives one "already exists" message per index and creates nothing new.
    ''' </summary>
    Private Sub Button96_Click(sender As Object, e As EventArgs) Handles Button96.Click

        ' n picks the index and its column; for example, n = 4 builds `TBLDOKUMENTE_IDX4` on
        ' `spalte26`, and n = 6 builds `TBLDOKUMENTE_IDX6` on `spalte7`.
        For n As Integer = 1 To 7
            Select Case n
                Case 1
                    xCmdCommandText = "CREATE INDEX TBLDOKUMENTE_IDX1 ON TBLDOKUMENTE (id)"
                Case 2
                    xCmdCommandText = "CREATE INDEX TBLDOKUMENTE_IDX2 ON TBLDOKUMENTE (such)"
                Case 3
                    xCmdCommandText = "CREATE INDEX TBLDOKUMENTE_IDX3 ON TBLDOKUMENTE (ablage)"
                Case 4
                    xCmdCommandText = "CREATE INDEX TBLDOKUMENTE_IDX4 ON TBLDOKUMENTE (spalte26)"
                Case 5
                    xCmdCommandText = "CREATE INDEX TBLDOKUMENTE_IDX5 ON TBLDOKUMENTE (spalte27)"
                Case 6
                    xCmdCommandText = "CREATE INDEX TBLDOKUMENTE_IDX6 ON TBLDOKUMENTE (spalte7)"
                Case 7
                    xCmdCommandText = "CREATE INDEX TBLDOKUMENTE_IDX7 ON TBLDOKUMENTE (spalte19)"
            End Select
            ' The statement is chosen before the `Try`, so only opening and executing are guarded.
            Try
                con.Open()

                cmd.CommandText = xCmdCommandText
                Anzahl = cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message)
                con.Close()
            End Try
            ' The `Catch` handles every exception, so this line is reached after both success and
            ' failure and closes the connection each time.
            con.Close()
        Next
        ' Appears once after all seven attempts, whether or not any of them failed.
        MsgBox("FERTIG INDEX")
    End Sub

    ''' <summary>
    ''' Builds the `tblrechtepos` script: the 17 common columns plus `spalte1` to `spalte8`.
    ''' `spalte3` to `spalte6` take a single character and `spalte7` is a text blob. This form adds
    ''' no comments or indexes for this table.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        txtsql.Text = "CREATE TABLE tblrechtepos (" & vbNewLine & _
                        "id INTEGER," & vbNewLine & _
                        "such VARCHAR(50)," & vbNewLine & _
                        "erfass TIMESTAMP," & vbNewLine & _
                        "erfassname VARCHAR(50)," & vbNewLine & _
                        "aender TIMESTAMP," & vbNewLine & _
                        "aendername VARCHAR(50)," & vbNewLine & _
                        "ablage VARCHAR(50)," & vbNewLine & _
                        "ablagedatum TIMESTAMP," & vbNewLine & _
                        "ablagename VARCHAR(50)," & vbNewLine & _
                        "loesch TIMESTAMP," & vbNewLine & _
                        "loeschname VARCHAR(50)," & vbNewLine & _
                        "erledigt VARCHAR(10)," & vbNewLine & _
                        "erledigtdatum TIMESTAMP," & vbNewLine & _
                        "erledigtname VARCHAR(50)," & vbNewLine & _
                        "gesperrt VARCHAR(10)," & vbNewLine & _
                        "gesperrtdatum TIMESTAMP," & vbNewLine & _
                        "gesperrtname VARCHAR(50)," & vbNewLine & _
                        "spalte1 VARCHAR(254)," & vbNewLine & _
                        "spalte2 VARCHAR(3)," & vbNewLine & _
                        "spalte3 VARCHAR(1)," & vbNewLine & _
                        "spalte4 VARCHAR(1)," & vbNewLine & _
                        "spalte5 VARCHAR(1)," & vbNewLine & _
                        "spalte6 VARCHAR(1)," & vbNewLine & _
                        "spalte7 BLOB SUB_TYPE 1 SEGMENT SIZE 16385," & vbNewLine & _
                        "spalte8 INTEGER)" & vbNewLine

        ' Runs the script now in `txtsql`, the same way `Button20` does for `tbldokumente`.
        Tabelleanlegen()

    End Sub
End Class
