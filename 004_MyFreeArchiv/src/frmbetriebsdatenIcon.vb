' Shows the rows of tblbetriebsdaten in the grid DGVForm1 and one chosen row in fields on the tab
' pages, and lets a user with the right flags edit and save that row. txtModus holds the state:
' "Z" shows, "B" edits, and "N" is also checked by FelderSchreiben and FormClosing. Load checks
' rights and login, formats the fields, fills the grid, writes a tbllog entry and restores the
' saved window layout. Grid click, forward, back and show release a record left in "B", clear the
' mask, reload the row by id, return to "Z" and log. Edit marks the row as locked (gesperrt = 'J')
' and makes the fields writable; save writes the fields back and sets gesperrt to 'N'. Queries
' share the con/cmd pair, and the parameterized ones clear cmd.Parameters before and after use, so
' their calls must not overlap.
Imports System.Data.SqlClient
Imports FirebirdSql.Data.FirebirdClient
Imports System.Management
Imports Microsoft.Win32
Public Class frmbetriebsdatenIcon
    Dim xBerechtigung As String
    Dim xnumb As Integer
    ''' <summary>
    ''' Title prefix; it and the four suffixes below are assigned only in Berechtigung when xSprache
    ''' is "D". Otherwise they stay Nothing, which &amp; treats as an empty string.
    ''' </summary>
    Dim xMaskenName As String
    Dim xanzeigen As String
    Dim xlöschen As String
    Dim xändern As String
    Dim xneu As String
    ''' <summary>
    ''' Scratch buffer in which DatensatzSperren, DatensatzEntSperren and Bearbeiten build their
    ''' UPDATE text before handing it to cmd.CommandText.
    ''' </summary>
    Dim xCmdCommandText As String
    ''' <summary>
    ''' Count of open application forms, filled by FormIsLoaded; cmdSpeichern_Click refuses to save
    ''' when it is above 3.
    ''' </summary>
    Dim xanzahlforms As Integer
    Dim xgesperrt As String = "N"
    ''' <summary>
    ''' Parts of xarbtageles after Datenlesen splits it at "|".
    ''' </summary>
    Dim xarbtage() As String
    ''' <summary>
    ''' Raw spalte53 text of the last row read; PflichtfelderPrüfen sets it to Nothing before
    ''' saving.
    ''' </summary>
    Dim xarbtageles As String
    Dim start As Date = "01.01.2015"
    Dim ende As Date
    Dim ergebnis As String
    Dim xtage(100000) As String
    Dim xabtlg(100000) As String
    Dim xabtlgxiz As Integer = 1
    Dim xabtlgmax As Integer
    Dim xmgr(100000) As String
    Dim xmgrxiz As Integer = 1
    Dim xmgrmax As Integer
    ''' <summary>
    ''' Number of rows in tblanmeldung, set by AnzahlAnmeldungen; cmdändern_Click allows editing
    ''' only when it is 0 or 1.
    ''' </summary>
    Dim xAnzahlAnmeldungen As Integer
    ''' <summary>
    ''' FormClosing builds "state|width|height|location|" here for SplitterDistanceSave to append.
    ''' SplitterDistanceVariabel sets it to the stored state field alone ("Max", "Min" or "Nor").
    ''' </summary>
    Dim xwindowstate As String
    ''' <summary>
    ''' Set to "J" as the last step of Load, so Resize events raised while Load sizes and maximizes
    ''' the window do not apply stored splitter values.
    ''' </summary>
    Dim xformloaded As String = "N"

    ''' <summary>
    ''' Puts the next free tblkalender id into xnewid through conlid/cmdlid, as MAX(id) + 1.
    ''' Example: highest id 41 gives 42. The scalar query runs twice, once for the empty test and
    ''' once for the value. After an exception xnewid keeps its earlier value and is still increased
    ''' by 1.
    ''' </summary>
    Public Sub letzteIDermitteln()
        ' letzte ID ermitteln und um 1 erhöhen
        Try
            conlid.Open()
            cmdlid.CommandText = "SELECT MAX(id) FROM tblkalender "
            ' On an empty table MAX returns DBNull, whose ToString is "", so xnewid becomes 0 and
            ' the first id is 1.
            If Len(cmdlid.ExecuteScalar.ToString) = 0 Then
                xnewid = 0
            Else
                Dim myID As Integer = cmdlid.ExecuteScalar
                xnewid = myID
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conlid.Close()
        End Try
        xnewid = xnewid + 1

    End Sub

    ''' <summary>
    ''' Same scheme for tbllog through conlidlog/cmdlidlog: xnewidlog becomes MAX(id) + 1, and 1 for
    ''' an empty table. Logfile calls it before opening con, so the two connections are never open
    ''' together here.
    ''' </summary>
    Public Sub letzteIDermittelnLogbuch()
        ' letzte ID ermitteln und um 1 erhöhen
        Try
            conlidlog.Open()
            cmdlidlog.CommandText = "SELECT MAX(id) FROM tbllog "
            If Len(cmdlidlog.ExecuteScalar.ToString) > 0 Then
                Dim myID As Integer = cmdlidlog.ExecuteScalar
                xnewidlog = myID
            Else
                xnewidlog = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conlidlog.Close()
        End Try
        xnewidlog = xnewidlog + 1

    End Sub

    ''' <summary>
    ''' Adds one named parameter with its value as given to the shared cmd. Parameters pile up
    ''' across calls, which is why the callers clear cmd.Parameters before adding and again in
    ''' Finally.
    ''' </summary>
    Private Sub ParameterSetzen(ByVal xname As String, ByVal xwert As Object)
        Dim xparameter = cmd.CreateParameter()
        xparameter.ParameterName = xname
        xparameter.Value = xwert
        cmd.Parameters.Add(xparameter)
    End Sub

    ''' <summary>
    ''' First reselects column 1 of the current row, then moves one row down. Example: 5 rows with
    ''' row 4 current gives i = 5, which is above 4, so the method exits and row 4 stays selected.
    ''' Callers then re-read whatever row is current.
    ''' </summary>
    Public Sub Vorwaerts()
        Dim gesamt As Integer
        gesamt = DGVForm1.Rows.Count
        Dim i As Integer
        i = DGVForm1.CurrentRow.Index
        DGVForm1.CurrentCell.Selected = False
        DGVForm1.CurrentCell = DGVForm1(1, i)
        DGVForm1.CurrentCell.Selected = True
        'rowindex
        i = i + 1
        If i > gesamt - 1 Then
            Exit Sub
        End If
        DGVForm1.CurrentCell.Selected = False
        DGVForm1.CurrentCell = DGVForm1(1, i)
        DGVForm1.CurrentCell.Selected = True
    End Sub
    ''' <summary>
    ''' Mirror of Vorwaerts: reselects column 1 of the current row, then moves one row up. At row 0,
    ''' i becomes -1 and the selection stays on row 0.
    ''' </summary>
    Public Sub Rueckwaerts()
        Dim gesamt As Integer
        gesamt = DGVForm1.Rows.Count
        Dim i As Integer
        i = DGVForm1.CurrentRow.Index
        DGVForm1.CurrentCell.Selected = False
        DGVForm1.CurrentCell = DGVForm1(1, i)
        DGVForm1.CurrentCell.Selected = True
        ' rowindex
        i = i - 1
        If i < 0 Then
            Exit Sub
        End If
        DGVForm1.CurrentCell.Selected = False
        DGVForm1.CurrentCell = DGVForm1(1, i)
        DGVForm1.CurrentCell.Selected = True
    End Sub
    ''' <summary>
    ''' Loads the rights string of user xpwid by joining tblpasswortstammsatz to tblrechte through
    ''' tblrechtev. The trimmed, non-null rechte of the last row read ends up in txtmrechte, which
    ''' RechteSetzen reads as five J/N positions.
    ''' </summary>
    Public Sub Berechtigung()
        Try
            con.Open()
            cmd.Parameters.Clear()
            ParameterSetzen("@pwid", xpwid)
            cmd.CommandText = "select * from tblpasswortstammsatz, tblrechte where tblpasswortstammsatz.ID = @pwid and tblpasswortstammsatz.tblrechtev = tblrechte.id"
            reader = cmd.ExecuteReader

            While reader.Read
                If Not IsDBNull(reader.Item("rechte")) Then
                    txtmrechte.Text = RTrim(reader.Item("rechte"))
                End If
            End While
            reader.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try

        ' An empty rights string closes the form. Load and CellClick also test txtmrechte
        ' themselves before loading data.
        If txtmrechte.Text = "" Then
            MsgBox("Sie haben keine Benutzerrechte", MsgBoxStyle.Information, "Information")
            Me.Close()
        End If

        ' The title texts are set only for "D"; FelderLesen, FelderSchreiben and the click
        ' handlers build Me.Text from them.
        If xSprache = "D" Then
            xMaskenName = "Betriebsdaten"
            xanzeigen = " - anzeigen"
            xändern = " - ändern"
            xlöschen = " - löschen"
            xneu = " - neu"

        End If

    End Sub
    ''' <summary>
    ''' Skips the check when xAnmeldungOK is "J". Otherwise it counts tblanmeldung rows whose
    ''' serialnr is "&lt;xpwid&gt;--&lt;mycomputer&gt;"; for example user 3 on computer WS01 gives
    ''' "3--WS01". A count of 0 shows a message, and End then stops the whole application at once.
    ''' </summary>
    Public Sub Anmeldungok()
        If xAnmeldungOK = "J" Then
            Exit Sub
        End If
        'Sind Sie angemeldet
        Dim xAnzahl As Integer
        Try
            con.Open()
            cmd.Parameters.Clear()
            ParameterSetzen("@serialnr", xpwid & "--" & mycomputer)
            cmd.CommandText = "select count(*) from tblanmeldung where serialnr = @serialnr"
            xAnzahl = cmd.ExecuteScalar
            If xAnzahl = 0 Then
                MsgBox("Keine aktive Anmeldung vorhanden. " & xProduktName & " mit " & xMaskenName & " wird geschlossen.", MsgBoxStyle.Information, "Information")
                End
            End If
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Counts every row of tblanmeldung with no filter. cmd.Parameters is not cleared here; the
    ''' parameterized methods leave it empty in their Finally blocks.
    ''' </summary>
    Public Sub AnzahlAnmeldungen()
        'Benutzer angemeldet
        Try
            con.Open()
            cmd.CommandText = "select count(*) from tblanmeldung "
            Dim xxAnzahl As Integer = cmd.ExecuteScalar
            xAnzahlAnmeldungen = xxAnzahl
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Writes one tbllog row for the current action. barbid is "&lt;txtid&gt; &lt;txtsuch12&gt;"
    ''' and funktion is the current window title, so the entry shows the mode, for example
    ''' "Betriebsdaten - ändern". After Maskeleeren both boxes are empty and barbid is a single
    ''' blank.
    ''' </summary>
    Public Sub Logfile()
        Dim xlogsuchwort As String
        xlogsuchwort = txtid.Text & " " & txtsuch12.Text
        ' Must run before con is opened: it fetches xnewidlog on its own connection, and that
        ' value is put into the INSERT text.
        letzteIDermittelnLogbuch()

        Try
            con.Open()
            cmd.Parameters.Clear()
            ParameterSetzen("@benutzerid", xpwid)
            ParameterSetzen("@benutzer", xbenutzer)
            ParameterSetzen("@funktion", Me.Text)
            ParameterSetzen("@barbid", xlogsuchwort)
            ParameterSetzen("@seriennummer", xxServerLizenz)
            ' id is inserted as a literal, and datum/logdatum as DateTime text in the current
            ' culture's format; the remaining values go in as parameters.
            cmd.CommandText = "insert into tbllog(id,benutzerid, benutzer, datum, funktion, barbid, seriennummer, logdatum)values (" & xnewidlog & ", @benutzerid, @benutzer, '" & DateTime.Now & "', @funktion, @barbid, @seriennummer, '" & DateTime.Today & "')"
            Dim myprt As Integer = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Disables every command button, then enables them from txtmrechte: position 1 show, 2 change,
    ''' 3 new and copy, 4 delete; position 5 is not used. Like "J????" needs exactly five
    ''' characters, so "JJNJN" enables show, change and delete, while a two-character "JJ" enables
    ''' nothing. Save is enabled only by FelderSchreiben.
    ''' </summary>
    Public Sub RechteSetzen()
        cmdzeigen.Enabled = False
        cmdändern.Enabled = False
        cmdneu.Enabled = False
        cmdlöschen.Enabled = False
        cmdspeichern.Enabled = False
        cmdkopieren.Enabled = False

        If txtmrechte.Text Like "J????" Then
            cmdzeigen.Enabled = True
        End If

        If txtmrechte.Text Like "?J???" Then
            cmdändern.Enabled = True
        End If

        If txtmrechte.Text Like "??J??" Then
            cmdneu.Enabled = True
            cmdkopieren.Enabled = True
        End If

        If txtmrechte.Text Like "???J?" Then
            cmdlöschen.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Refills the DataSet table "tblbetriebsdaten" with six columns and binds it to the grid.
    ''' DGVFormat depends on this column order: id, such12, ans1, str, plz, nort. Any exception
    ''' shows the same generic connection message.
    ''' </summary>
    Public Sub Datenbanksehen()
        Try
            con.Open()
            ds.Clear()
            cmd.CommandText = "select id,such12,ans1,str,plz,nort  from tblbetriebsdaten"
            da.SelectCommand = cmd
            da.Fill(ds, "tblbetriebsdaten")
            DGVForm1.DataSource = ds
            DGVForm1.DataMember = "tblbetriebsdaten"

        Catch
            MsgBox("Beim Verbinden mit der Datenbank trat ein Fehler auf", MsgBoxStyle.Critical, xProduktName)
        Finally
            con.Close()
        End Try
        DGVFormat()
    End Sub

    ''' <summary>
    ''' Needs a current grid row: it reads that row's id from column 0 and copies the matching
    ''' tblbetriebsdaten columns into the fields. Show, grid click, forward and back call
    ''' Maskeleeren first; FelderSchreiben does not.
    ''' </summary>
    Public Sub Datenlesen()
        Dim xid As String
        xid = DGVForm1.CurrentRow.Cells(0).Value.ToString
        Try
            'letzte Eingabe merken
            txtid.Text = xid
            'Neue Eingabe wieder löschen wenn gefunden
            If xid = "" Then
                ' Finally still runs on this exit and closes con, which was not opened yet.
                Exit Sub
            End If
            con.Open()
            cmd.Parameters.Clear()
            ParameterSetzen("@id", txtid.Text)
            cmd.CommandText = "select * from tblbetriebsdaten where ID = @id"
            reader = cmd.ExecuteReader
            ' Schreiben in Textboxen
            While reader.Read
                txtid.Text = RTrim(reader.Item("id"))
                If Not IsDBNull(reader.Item("such12")) Then
                    txtsuch12.Text = RTrim(reader.Item("such12"))
                End If
                If Not IsDBNull(reader.Item("name")) Then
                    txtname.Text = RTrim(reader.Item("name"))
                End If
                If Not IsDBNull(reader.Item("ans1")) Then
                    txtans1.Text = RTrim(reader.Item("ans1"))
                End If
                If Not IsDBNull(reader.Item("ans2")) Then
                    txtans2.Text = RTrim(reader.Item("ans2"))
                End If
                If Not IsDBNull(reader.Item("ans3")) Then
                    txtans3.Text = RTrim(reader.Item("ans3"))
                End If
                If Not IsDBNull(reader.Item("str")) Then
                    txtstr.Text = RTrim(reader.Item("str"))
                End If
                If Not IsDBNull(reader.Item("lakenn")) Then
                    txtlakenn.Text = RTrim(reader.Item("lakenn"))
                End If
                If Not IsDBNull(reader.Item("plz")) Then
                    txtplz.Text = RTrim(reader.Item("plz"))
                End If
                If Not IsDBNull(reader.Item("nort")) Then
                    txtnort.Text = RTrim(reader.Item("nort"))
                End If
                If Not IsDBNull(reader.Item("finamt")) Then
                    txtfinamt.Text = RTrim(reader.Item("finamt"))
                End If
                If Not IsDBNull(reader.Item("finlakenn")) Then
                    txtfinlakenn.Text = RTrim(reader.Item("finlakenn"))
                End If
                If Not IsDBNull(reader.Item("steunr")) Then
                    txtsteunr.Text = RTrim(reader.Item("steunr"))
                End If
                If Not IsDBNull(reader.Item("ustid")) Then
                    txtustid.Text = RTrim(reader.Item("ustid"))
                End If
                If Not IsDBNull(reader.Item("gesf")) Then
                    txtgesf.Text = RTrim(reader.Item("gesf"))
                End If
                If Not IsDBNull(reader.Item("ilnum")) Then
                    txtilnum.Text = RTrim(reader.Item("ilnum"))
                End If
                If Not IsDBNull(reader.Item("iban")) Then
                    txtiban.Text = RTrim(reader.Item("iban"))
                End If
                If Not IsDBNull(reader.Item("gdatum")) Then
                    txtgdatum.Text = RTrim(reader.Item("gdatum"))
                End If
                If Not IsDBNull(reader.Item("gesperrt")) Then
                    txtgesperrt.Text = RTrim(reader.Item("gesperrt"))
                End If
                If Not IsDBNull(reader.Item("spalte53")) Then
                    xarbtageles = RTrim(reader.Item("spalte53"))
                End If
                If Not IsDBNull(reader.Item("spalte59")) Then
                    ' "J" ticks the box and any other value clears it; Bearbeiten writes it back
                    ' as "J" or "N".
                    Dim xspalte59sel As String = RTrim(reader.Item("spalte59"))
                    If xspalte59sel = "J" Then
                        txtspalte59.Checked = True
                    Else
                        txtspalte59.Checked = False
                    End If
                End If
                If Not IsDBNull(reader.Item("spalte63")) Then
                    txtspalte63.Text = RTrim(reader.Item("spalte63"))
                End If
                If Not IsDBNull(reader.Item("spalte69")) Then
                    ' The same value goes to two boxes; Maskenaufbau shows txtlizenzlaufzeit_1
                    ' only for xpwid "1".
                    txtlizenzlaufzeit.Text = RTrim(reader.Item("spalte69"))
                    txtlizenzlaufzeit_1.Text = RTrim(reader.Item("spalte69"))
                End If
                If Not IsDBNull(reader.Item("spalte70")) Then
                    txtlizenzanzahl.Text = RTrim(reader.Item("spalte70"))
                    ' The value is also kept in xLizenzAnzahl for use outside this form.
                    xLizenzAnzahl = txtlizenzanzahl.Text
                End If
                If Not IsDBNull(reader.Item("spalte74")) Then
                    txtspalte74.Text = RTrim(reader.Item("spalte74"))
                End If
            End While
            ' Example: "A|B" gives {"A", "B"}. An empty or Nothing string gives one empty element.
            xarbtage = Split(xarbtageles, "|")
            reader.Close()
        Catch ex As Exception

            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
        ' The software type comes from the global xSoftwareArt, not from the row: "A" shows
        ' "Freeware" and any other value shows "Vollversion".
        txtsoftwareart.Text = "Vollversion"
        If xSoftwareArt = "A" Then
            txtsoftwareart.Text = "Freeware"
        Else
            txtsoftwareart.Text = "Vollversion"
        End If

        lblInfo.Text = txtid.Text & " - " & txtname.Text
        DGVFormat()
    End Sub
    ''' <summary>
    ''' Marks the row in txtid as being edited: gesperrt = 'J', plus the time and xbenutzer.
    ''' cmdändern_Click refuses to edit a row whose gesperrt was "J" when it was last read. The
    ''' affected row count is not checked, so an empty id changes nothing and shows no message.
    ''' </summary>
    Public Sub DatensatzSperren()
        Dim lRows As Integer
        Try
            con.Open()
            cmd.Parameters.Clear()
            ParameterSetzen("@gesperrtname", xbenutzer)
            ParameterSetzen("@id", txtid.Text)
            xCmdCommandText = "update tblbetriebsdaten set gesperrt = 'J', "
            xCmdCommandText = xCmdCommandText & "gesperrtdatum = '" & DateTime.Now & "', "
            xCmdCommandText = xCmdCommandText & "gesperrtname = @gesperrtname "
            xCmdCommandText = xCmdCommandText & "where id = @id"
            cmd.CommandText = xCmdCommandText
            lRows = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sets gesperrt back to 'N' and overwrites gesperrtdatum and gesperrtname with the current
    ''' time and user. It is called by save, by navigation out of mode "B" and by closing the form
    ''' in "N" or "B".
    ''' </summary>
    Public Sub DatensatzEntSperren()
        Dim lRows As Integer
        Try
            con.Open()
            cmd.Parameters.Clear()
            ParameterSetzen("@gesperrtname", xbenutzer)
            ParameterSetzen("@id", txtid.Text)
            xCmdCommandText = "update tblbetriebsdaten set gesperrt = 'N', "
            xCmdCommandText = xCmdCommandText & "gesperrtdatum = '" & DateTime.Now & "', "
            xCmdCommandText = xCmdCommandText & "gesperrtname = @gesperrtname "
            xCmdCommandText = xCmdCommandText & "where id = @id"
            cmd.CommandText = xCmdCommandText
            lRows = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Makes only the TextBoxes on tab pages 2 to 4 writable. Other control types keep their state,
    ''' unlike in FelderSchreiben.
    ''' </summary>
    Public Sub Schreiben()
        For Each tb In TabPage2.Controls.OfType(Of TextBox)
            tb.ReadOnly = False
        Next
        For Each tb In TabPage3.Controls.OfType(Of TextBox)
            tb.ReadOnly = False
        Next
        For Each tb In TabPage4.Controls.OfType(Of TextBox)
            tb.ReadOnly = False
        Next

    End Sub
    ''' <summary>
    ''' Switches to the writable "change" view only after a search word has been loaded; otherwise
    ''' it asks the user to choose a row first.
    ''' </summary>
    Public Sub txtsuch12Meldung()
        If txtsuch12.Text = "" Then
            MsgBox("Bitte wählen Sie einen Datensatz aus", MsgBoxStyle.Exclamation, "Achtung")
        Else
            Schreiben()
            Me.Text = xMaskenName & xändern
        End If
    End Sub

    ''' <summary>
    ''' Writes every editable field back to the row whose ID is txtid, with one parameter per
    ''' column. spalte59 becomes "J" or "N" from the checkbox. The success message appears only when
    ''' at least one row changed; a missing id silently updates nothing.
    ''' </summary>
    Public Sub Bearbeiten()
        Dim lrows As Integer
        Try
            con.Open()
            cmd.Parameters.Clear()
            ParameterSetzen("@such12", txtsuch12.Text)
            ParameterSetzen("@name", txtname.Text)
            ParameterSetzen("@ans1", txtans1.Text)
            ParameterSetzen("@ans2", txtans2.Text)
            ParameterSetzen("@ans3", txtans3.Text)
            ParameterSetzen("@str", txtstr.Text)
            ParameterSetzen("@lakenn", txtlakenn.Text)
            ParameterSetzen("@plz", txtplz.Text)
            ParameterSetzen("@nort", txtnort.Text)
            ParameterSetzen("@finamt", txtfinamt.Text)
            ParameterSetzen("@finlakenn", txtfinlakenn.Text)
            ParameterSetzen("@steunr", txtsteunr.Text)
            ParameterSetzen("@ustid", txtustid.Text)
            ParameterSetzen("@gesf", txtgesf.Text)
            ParameterSetzen("@ilnum", txtilnum.Text)
            ParameterSetzen("@iban", txtiban.Text)
            ParameterSetzen("@gdatum", txtgdatum.Text)
            xCmdCommandText = "update tblbetriebsdaten set such12 = @such12"
            xCmdCommandText = xCmdCommandText & ", name = @name"
            xCmdCommandText = xCmdCommandText & ", ans1 = @ans1"
            xCmdCommandText = xCmdCommandText & ", ans2 = @ans2"
            xCmdCommandText = xCmdCommandText & ", ans3 = @ans3"
            xCmdCommandText = xCmdCommandText & ", str = @str"
            xCmdCommandText = xCmdCommandText & ", lakenn = @lakenn"
            xCmdCommandText = xCmdCommandText & ", plz = @plz"
            xCmdCommandText = xCmdCommandText & ", nort = @nort"
            xCmdCommandText = xCmdCommandText & ", finamt = @finamt"
            xCmdCommandText = xCmdCommandText & ", finlakenn = @finlakenn"
            xCmdCommandText = xCmdCommandText & ", steunr = @steunr"
            xCmdCommandText = xCmdCommandText & ", ustid = @ustid"
            xCmdCommandText = xCmdCommandText & ", gesf = @gesf"
            xCmdCommandText = xCmdCommandText & ", ilnum = @ilnum"
            xCmdCommandText = xCmdCommandText & ", iban = @iban"
            xCmdCommandText = xCmdCommandText & ", gdatum = @gdatum"

            If txtspalte59.Checked = True Then
                ParameterSetzen("@spalte59", "J")
            Else
                ParameterSetzen("@spalte59", "N")
            End If
            xCmdCommandText = xCmdCommandText & ", spalte59 = @spalte59"

            ParameterSetzen("@spalte63", txtspalte63.Text)
            ParameterSetzen("@spalte74", txtspalte74.Text)
            xCmdCommandText = xCmdCommandText & ", spalte63 = @spalte63"
            xCmdCommandText = xCmdCommandText & ", spalte74 = @spalte74"
            ParameterSetzen("@id", txtid.Text)
            xCmdCommandText = xCmdCommandText & " where ID = @id"

            cmd.CommandText = xCmdCommandText
            lrows = cmd.ExecuteNonQuery()
            If lrows > 0 Then
                MsgBox("Der Betriebsdatensatz wurde geändert", MsgBoxStyle.Information, xProduktName)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Parameters.Clear()
            con.Close()
        End Try

    End Sub
    ''' <summary>
    ''' MaxLength limits only what the user types; text set by code, as in Datenlesen, can be
    ''' longer.
    ''' </summary>
    Public Sub Dimension()
        txtid.MaxLength = 6
        txtsuch12.MaxLength = 30
        txtname.MaxLength = 50
        txtans1.MaxLength = 100
        txtans2.MaxLength = 100
        txtans3.MaxLength = 100
        txtstr.MaxLength = 100
        txtlakenn.MaxLength = 50
        txtplz.MaxLength = 50
        txtnort.MaxLength = 100
        txtfinamt.MaxLength = 100
        txtfinlakenn.MaxLength = 10
        txtsteunr.MaxLength = 100
        txtustid.MaxLength = 100
        txtgesf.MaxLength = 100
        txtilnum.MaxLength = 100
        txtiban.MaxLength = 100

        txtid.TabIndex = 1
        txtsuch12.TabIndex = 2
        txtname.TabIndex = 3
        txtans1.TabIndex = 4
        txtans2.TabIndex = 5
        txtans3.TabIndex = 6
        txtstr.TabIndex = 7
        txtlakenn.TabIndex = 8
        txtplz.TabIndex = 9
        txtnort.TabIndex = 10
        txtfinamt.TabIndex = 20
    End Sub
    ''' <summary>
    ''' In mode "Z" save is disabled; other modes leave the button unchanged.
    ''' </summary>
    Public Sub Funktionen()
        Select Case txtModus.Text
            Case "Z"
                cmdspeichern.Enabled = False
        End Select
    End Sub
    ''' <summary>
    ''' Gives the direct children of SplitContainer2.Panel1 the edit color and the inputs on tab
    ''' pages 1 to 4 the default color. Controls are not searched recursively, so inputs inside a
    ''' GroupBox or Panel keep their color. This also holds for the loops in FelderLesen,
    ''' Maskeleeren, FelderSchreiben and FelderFarbeBearbeiten.
    ''' </summary>
    Public Sub FelderFarbeDefault()
        Dim ctrl As Control
        For Each ctrl In SplitContainer2.Panel1.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.BackColor = xFelderFarbeBearbeiten
            End If
            If TypeOf ctrl Is RichTextBox Then
                ctrl.BackColor = xFelderFarbeBearbeiten
            End If
            If TypeOf ctrl Is CheckBox Then
                ctrl.BackColor = xFelderFarbeBearbeiten
            End If
            If TypeOf ctrl Is ComboBox Then
                ctrl.BackColor = xFelderFarbeBearbeiten
            End If
        Next

        For Each ctrl In TabPage1.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is RichTextBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is CheckBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is ComboBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
        Next
        For Each ctrl In TabPage2.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is RichTextBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is CheckBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is ComboBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
        Next
        For Each ctrl In TabPage3.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is RichTextBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is CheckBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is ComboBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
        Next
        For Each ctrl In TabPage4.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is RichTextBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is CheckBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
            If TypeOf ctrl Is ComboBox Then
                ctrl.BackColor = xFelderFarbeDefaultColor
            End If
        Next

        StatusStrip1.BackColor = xStatusStrip1BackColor

        ToolStripStatusLabel1.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel2.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel3.ForeColor = xToolStripStatusLabelForeColor

    End Sub

    ''' <summary>
    ''' Read-only view: TextBoxes and RichTextBoxes on tab pages 2 to 4 become ReadOnly and get the
    ''' text font and color, and CheckBoxes and ComboBoxes are disabled. Page 1 is untouched.
    ''' </summary>
    Public Sub FelderLesen()
        Me.Text = xMaskenName & xanzeigen

        For Each tb In TabPage2.Controls.OfType(Of TextBox)
            tb.ReadOnly = True
            tb.Font = xTextFont
            tb.ForeColor = xTextForeColor
        Next
        For Each tb In TabPage2.Controls.OfType(Of RichTextBox)
            tb.ReadOnly = True
            tb.Font = xTextFont
            tb.ForeColor = xTextForeColor
        Next
        For Each tb In TabPage2.Controls.OfType(Of CheckBox)
            tb.Enabled = False
        Next
        For Each tb In TabPage2.Controls.OfType(Of ComboBox)
            tb.Enabled = False
        Next
        For Each tb In TabPage2.Controls.OfType(Of Label)
            tb.Font = xTextFont
        Next

        For Each tb In TabPage3.Controls.OfType(Of TextBox)
            tb.ReadOnly = True
            tb.Font = xTextFont
            tb.ForeColor = xTextForeColor
        Next
        For Each tb In TabPage3.Controls.OfType(Of RichTextBox)
            tb.ReadOnly = True
            tb.Font = xTextFont
            tb.ForeColor = xTextForeColor
        Next
        For Each tb In TabPage3.Controls.OfType(Of CheckBox)
            tb.Enabled = False
        Next
        For Each tb In TabPage3.Controls.OfType(Of ComboBox)
            tb.Enabled = False
        Next
        For Each tb In TabPage3.Controls.OfType(Of Label)
            tb.Font = xTextFont
        Next

        For Each tb In TabPage4.Controls.OfType(Of TextBox)
            tb.ReadOnly = True
            tb.Font = xTextFont
            tb.ForeColor = xTextForeColor
        Next
        For Each tb In TabPage4.Controls.OfType(Of RichTextBox)
            tb.ReadOnly = True
            tb.Font = xTextFont
            tb.ForeColor = xTextForeColor
        Next
        For Each tb In TabPage4.Controls.OfType(Of CheckBox)
            tb.Enabled = False
        Next
        For Each tb In TabPage4.Controls.OfType(Of ComboBox)
            tb.Enabled = False
        Next
        For Each tb In TabPage4.Controls.OfType(Of Label)
            tb.Font = xTextFont
        Next

        ' The buttons on tab page 4 are disabled here, and FelderSchreiben does not enable them
        ' again.
        For Each tb In TabPage4.Controls.OfType(Of Button)
            tb.Enabled = False
        Next


        DGVForm1.DefaultCellStyle.Font = xTextFont
        DGVForm1.ColumnHeadersDefaultCellStyle.Font = xTextFont

        TabControl1.Font = xTextFont
    End Sub

    Public Sub Labeltext()
        lblid.Text = "Identnummer"
        lblsuchwort.Text = "Suchwort"

        lblbezeichnung.Text = "Bezeichnung"
        lblanschrift.Text = "Anschrift"
        lblland.Text = "Land/PLZ/Ort"
        lblstrasse.Text = "Strasse"

        LineShape1.BorderColor = xLineShapFarbe

        ' Status line: logged-in user, then version and today's date, then a fixed third text.
        ToolStripStatusLabel1.Text = "Angemeldet : " & xbenutzer & "     |"
        ToolStripStatusLabel2.Text = xToolStripStatusLabel2Text & xversion & "    |     " & Date.Today
        ToolStripStatusLabel3.Text = xToolStripStatusLabel3Text

    End Sub
    ''' <summary>
    ''' Empties the text boxes on tab pages 2 to 4 and clears two checkboxes. ComboBoxes and
    ''' txtmrechte keep their values.
    ''' </summary>
    Public Sub Maskeleeren()
        lblInfo.Text = ""
        Dim ctrl As Control
        For Each ctrl In TabPage2.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.Text = ""
            End If
            If TypeOf ctrl Is RichTextBox Then
                ctrl.Text = ""
            End If
        Next
        For Each ctrl In TabPage3.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.Text = ""
            End If
            If TypeOf ctrl Is RichTextBox Then
                ctrl.Text = ""
            End If
        Next
        For Each ctrl In TabPage4.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.Text = ""
            End If
            If TypeOf ctrl Is RichTextBox Then
                ctrl.Text = ""
            End If
        Next

        txtspalte59.Checked = False
        txtspalte75.Checked = False
    End Sub
    ''' <summary>
    ''' Extra controls appear only for xpwid "1". txtspalte63 is hidden in both branches, although
    ''' Datenlesen fills it and Bearbeiten saves it.
    ''' </summary>
    Public Sub Maskenaufbau()
        If xpwid = "1" Then
            Label53.Visible = True
            txtspalte59.Visible = True
            Label54.Visible = True
            txtlizenzlaufzeit_1.Visible = True
            txtspalte63.Visible = False
        Else
            Label53.Visible = False
            txtspalte59.Visible = False
            Label54.Visible = False
            txtlizenzlaufzeit_1.Visible = False
            txtspalte63.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Enters edit mode. It reloads the current grid row first, so editing starts from the stored
    ''' values. It then makes every input on pages 2 to 4 writable, makes key and license fields
    ''' read-only again, switches the buttons, locks the row and colors the fields.
    ''' </summary>
    Public Sub FelderSchreiben()
        Datenlesen()
        ' A missing id stops only when the mode is not "N"; in "N" the method goes on with an
        ' empty id.
        If txtid.Text = "" And txtModus.Text <> "N" Then
            MsgBox("Bitte zuerst Betriebsdatensatz auswählen", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If

        Select Case txtModus.Text
            Case "B"
                Me.Text = xMaskenName & xändern
            Case "N"
                Me.Text = xMaskenName & xneu
        End Select

        For Each tb In TabPage2.Controls.OfType(Of TextBox)
            tb.ReadOnly = False
        Next

        For Each tb In TabPage2.Controls.OfType(Of RichTextBox)
            tb.ReadOnly = False
        Next

        For Each tb In TabPage2.Controls.OfType(Of CheckBox)
            tb.Enabled = True
        Next
        For Each tb In TabPage2.Controls.OfType(Of ComboBox)
            tb.Enabled = True
        Next

        For Each tb In TabPage3.Controls.OfType(Of TextBox)
            tb.ReadOnly = False
        Next

        For Each tb In TabPage3.Controls.OfType(Of RichTextBox)
            tb.ReadOnly = False
        Next

        For Each tb In TabPage3.Controls.OfType(Of CheckBox)
            tb.Enabled = True
        Next
        For Each tb In TabPage3.Controls.OfType(Of ComboBox)
            tb.Enabled = True
        Next

        For Each tb In TabPage4.Controls.OfType(Of TextBox)
            tb.ReadOnly = False
        Next

        For Each tb In TabPage4.Controls.OfType(Of RichTextBox)
            tb.ReadOnly = False
        Next

        For Each tb In TabPage4.Controls.OfType(Of CheckBox)
            tb.Enabled = True
        Next
        For Each tb In TabPage4.Controls.OfType(Of ComboBox)
            tb.Enabled = True
        Next

        ' These stay read-only; Bearbeiten still writes such12 and gdatum back with their loaded
        ' values.
        txtsuch12.ReadOnly = True
        txtid.ReadOnly = True
        txtlizenzanzahl.ReadOnly = True
        txtlizenzlaufzeit.ReadOnly = True
        txtsoftwareart.ReadOnly = True
        txtlizenzlaufzeit_1.ReadOnly = True
        cmdändern.Enabled = False
        cmdspeichern.Enabled = True
        cmdneu.Enabled = False
        cmdlöschen.Enabled = False
        txtgdatum.ReadOnly = True


        ' Runs after Datenlesen so txtid holds the row to lock. The lock stays in the table until
        ' DatensatzEntSperren runs.
        DatensatzSperren()
        FelderFarbeBearbeiten()
    End Sub
    ''' <summary>
    ''' Gives the inputs on pages 2 to 4 the edit color, then resets the read-only fields to the
    ''' default color so the user can tell which fields can be changed.
    ''' </summary>
    Public Sub FelderFarbeBearbeiten()

        Dim ctrl As Control
        For Each ctrl In TabPage2.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.BackColor = xFelderFarbeBearbeiten
            End If
            If TypeOf ctrl Is RichTextBox Then
                ctrl.BackColor = xFelderFarbeBearbeiten
            End If
        Next

        For Each ctrl In TabPage3.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.BackColor = xFelderFarbeBearbeiten
            End If
            If TypeOf ctrl Is RichTextBox Then
                ctrl.BackColor = xFelderFarbeBearbeiten
            End If
        Next

        For Each ctrl In TabPage4.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.BackColor = xFelderFarbeBearbeiten
            End If
            If TypeOf ctrl Is RichTextBox Then
                ctrl.BackColor = xFelderFarbeBearbeiten
            End If
            If TypeOf ctrl Is ComboBox Then
                ctrl.BackColor = xFelderFarbeBearbeiten
            End If
        Next

        txtsuch12.BackColor = xFelderFarbeDefaultColor
        txtModus.BackColor = xFelderFarbeDefaultColor
        txtid.BackColor = xFelderFarbeDefaultColor
        txtgdatum.BackColor = xFelderFarbeDefaultColor
        txtlizenzanzahl.BackColor = xFelderFarbeDefaultColor
        txtlizenzlaufzeit.BackColor = xFelderFarbeDefaultColor
        txtsoftwareart.BackColor = xFelderFarbeDefaultColor
        txtlizenzlaufzeit_1.BackColor = xFelderFarbeDefaultColor

        StatusStrip1.BackColor = xStatusStrip1BackColor

        ToolStripStatusLabel1.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel2.ForeColor = xToolStripStatusLabelForeColor
        ToolStripStatusLabel3.ForeColor = xToolStripStatusLabelForeColor
    End Sub

    ''' <summary>
    ''' Logs the save attempt, then acts only in mode "B". Any other mode saves nothing here.
    ''' xFehler = "J" tells cmdSpeichern_Click that the save was refused.
    ''' </summary>
    Public Sub PflichtfelderPrüfen()
        xFehler = "N"
        Logfile()

        Select Case txtModus.Text
            Case "B"

                ' Example: "Betriebsgruppe" becomes "BETRIEBSGRUPPE", which matches *BETRIEB*, so
                ' the save is refused. The record then stays locked and in edit mode.
                Dim TempText As String = txtspalte74.Text.ToUpper
                If TempText Like "*BETRIEB*" Then
                    MsgBox("Die Gruppe BETRIEB darf nicht angelegt werden.", MsgBoxStyle.Information, xProduktName)
                    TabControl1.SelectTab(txtspalte74.Parent.TabIndex)
                    txtspalte74.Focus()
                    xFehler = "J"
                    Exit Sub
                End If

                'Berechtigung über arbtage löschen
                xarbtageles = Nothing
                ' Saves first, then releases the lock, so the row is unlocked only after its
                ' fields were written.
                Bearbeiten()
                DatensatzEntSperren()
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Sets the headers and widths of the six columns that Datenbanksehen loads, by position;
    ''' column 1 keeps its default width. Then it colors every cell one by one, for example 200 rows
    ''' x 6 columns = 1200 style assignments. It runs again after each sort.
    ''' </summary>
    Public Sub DGVFormat()
        DGVForm1.Columns(0).HeaderText = "Nummer"
        DGVForm1.Columns(1).HeaderText = "Suchwort"
        DGVForm1.Columns(2).HeaderText = "Anschrift"
        DGVForm1.Columns(3).HeaderText = "Strasse"
        DGVForm1.Columns(4).HeaderText = "PLZ"
        DGVForm1.Columns(5).HeaderText = "Ort"

        DGVForm1.Columns(0).Width = 50
        DGVForm1.Columns(2).Width = 200
        DGVForm1.Columns(3).Width = 200
        DGVForm1.Columns(4).Width = 60
        DGVForm1.Columns(5).Width = 200

        For i As Integer = 0 To DGVForm1.Rows.Count - 1
            For j As Integer = 0 To DGVForm1.ColumnCount - 1
                DGVForm1.Rows(i).Cells(j).Style.BackColor = xFelderTabelleDefaultColor
            Next
        Next
    End Sub

    ''' <summary>
    ''' Sets the three splitters from the global distance values.
    ''' </summary>
    Public Sub SplitterDistance()
        SplitContainer1.SplitterDistance = spltcont1distance52
        SplitContainer2.SplitterDistance = spltcont2distance10
        SplitContainer3.SplitterDistance = spltcont3distanceVAR
    End Sub

    ''' <summary>
    ''' Counts all open forms of the application into xanzahlforms and returns Nothing; callers read
    ''' the field. Example: three open forms leave save allowed, a fourth blocks it.
    ''' </summary>
    Public Function FormIsLoaded() As Object
        xanzahlforms = 0
        For Each frm As Form In Application.OpenForms
            xanzahlforms = xanzahlforms + 1
        Next
        Return Nothing
    End Function

    Public Sub SplitterDistanceVariabel()
        Dim xlocation As String
        Dim xlocationarray(20) As String
        ' The registry value is a "|" list written by SplitterDistanceSave: fields 0 to 2 are the
        ' three splitter distances, 3 to 10 are zeros, 11 is the window state, 12 and 13 are width
        ' and height, and 14 is the location. Example:
        ' "65|47|969|0|0|0|0|0|0|0|0|Nor|1200|800|{X=10,Y=20}|". A written value holds at least
        ' 15 fields; one not written yet (first start) keeps the designer layout.
        Dim mysplitterdistance1 As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\Form", "frmbetriebsdaten111", Nothing)
        ' Without a stored value the designer layout stays and Load's maximized state is kept.
        If mysplitterdistance1 Is Nothing Then Exit Sub
        mysplitterdistance = Split(mysplitterdistance1, "|")
        ' The stored state overrides the maximized state that Load set just before this call.
        xwindowstate = mysplitterdistance(11)
        If mysplitterdistance(11) = "Min" Then
            Me.WindowState = FormWindowState.Minimized
        ElseIf mysplitterdistance(11) = "Nor" Then
            Me.WindowState = FormWindowState.Normal
            Me.Width = mysplitterdistance(12)
            Me.Height = mysplitterdistance(13)
            xlocation = mysplitterdistance(14)
            ' Location text comes from Point.ToString: "{X=10,Y=20}" is reduced to "10,20" and
            ' split into Point(10, 20).
            xlocation = Replace(xlocation, "Y=", "")
            xlocation = Replace(xlocation, "X=", "")
            xlocation = Replace(xlocation, "{", "")
            xlocation = Replace(xlocation, "}", "")
            xlocationarray = Split(xlocation, ",")
            Me.Location = New Point(xlocationarray(0), xlocationarray(1))
        End If
        SplitContainer1.SplitterDistance = mysplitterdistance(0)
        SplitContainer2.SplitterDistance = mysplitterdistance(1)
        SplitContainer3.SplitterDistance = mysplitterdistance(2)
        ' For a stored maximized window, splitters 1 and 3 come from the frmgenerell13 value
        ' instead; splitter 2 keeps the value from this form's own entry.
        If xwindowstate = "Max" Then
            mysplitterdistance1 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\Form", "frmgenerell13", Nothing)
            If mysplitterdistance1 Is Nothing Then Exit Sub
            mysplitterdistance = Split(mysplitterdistance1, "|")
            SplitContainer1.SplitterDistance = mysplitterdistance(0)
            SplitContainer3.SplitterDistance = mysplitterdistance(2)
        End If
    End Sub

    ''' <summary>
    ''' Writes two registry values. frmbetriebsdaten111 holds the three splitter distances, eight
    ''' zeros and xwindowstate, which must already hold the tail built by FormClosing. frmgenerell13
    ''' holds "splitter1|0|splitter3|" and is written only while the window is maximized.
    ''' </summary>
    Public Sub SplitterDistanceSave()
        Dim xsplitter As String = SplitContainer1.SplitterDistance.ToString & "|"
        xsplitter = xsplitter & SplitContainer2.SplitterDistance.ToString & "|"
        xsplitter = xsplitter & SplitContainer3.SplitterDistance.ToString & "|"
        xsplitter &= "0|"
        xsplitter &= "0|"
        xsplitter &= "0|0|0|0|0|0|"
        xsplitter &= xwindowstate
        ' CreateSubKey opens "Software\MyFreeArchiv\Form" for writing and creates it on the first
        ' close.
        Dim regKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\MyFreeArchiv\Form")
        regKey.SetValue("frmbetriebsdaten111", xsplitter)
        xsplitter = SplitContainer1.SplitterDistance.ToString & "|"
        xsplitter &= "0|"
        xsplitter = xsplitter & SplitContainer3.SplitterDistance.ToString & "|"
        If Me.WindowState = FormWindowState.Maximized Then
            regKey.SetValue("frmgenerell13", xsplitter)
        End If
        regKey.Close()
    End Sub

    ''' <summary>
    ''' Saves the layout before asking, so it is stored even when the user then cancels. In modes
    ''' "N" and "B" the user must confirm; "No" keeps the form open, and "Yes" releases the lock of
    ''' the row in txtid, if there is one.
    ''' </summary>
    Private Sub frmbetriebsdatenIcon_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        xwindowstate = Nothing
        If Me.WindowState = FormWindowState.Maximized Then
            xwindowstate = "Max"
        ElseIf Me.WindowState = FormWindowState.Minimized Then
            xwindowstate = "Min"
        ElseIf Me.WindowState = FormWindowState.Normal Then
            xwindowstate = "Nor"
        End If
        ' Example: a normal window of 1200 x 800 at (10, 20) gives "Nor|1200|800|{X=10,Y=20}|".
        xwindowstate = xwindowstate & "|" & Me.Width & "|" & Me.Height & "|" & Me.Location.ToString & "|"
        SplitterDistanceSave()
        If txtModus.Text = "N" Or txtModus.Text = "B" Then
            Dim choice As Integer
            choice = MessageBox.Show(xMaskenName & " Maske schließen?", xProduktName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If choice = System.Windows.Forms.DialogResult.No Then
                e.Cancel = True
            Else
                If txtid.Text = vbNullString Then
                Else
                    DatensatzEntSperren()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the form while it is hidden. The rights and login checks come before any data access,
    ''' and Anmeldungok may end the application. Mode "Z" is set before Funktionen, which reads it.
    ''' RechteSetzen runs before the grid is filled. The grid is filled and the entry logged only
    ''' when a rights string was found.
    ''' </summary>
    Private Sub frmbetriebsdatenIcon_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        ProviderStandardFB()

        Me.Visible = False
        Maskenaufbau()

        Berechtigung()
        Anmeldungok()

        txtModus.Text = "Z"
        Me.Text = xMaskenName & xanzeigen

        Funktionen()
        Dimension()
        FelderLesen()
        Labeltext()
        FelderFarbeDefault()
        RechteSetzen()

        If txtmrechte.Text <> "" Then
            Datenbanksehen()
            DGVFormat()
            Logfile()
        End If

        lblInfo.Text = vbNullString
        ' Maske Default Colors
        Me.BackColor = xTabPageColor
        TabPage1.BackColor = xTabPageColor
        TabPage2.BackColor = xTabPageColor
        TabPage3.BackColor = xTabPageColor
        TabPage4.BackColor = xTabPageColor

        DGVForm1.EnableHeadersVisualStyles = False
        DGVForm1.ColumnHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVForm1.RowHeadersDefaultCellStyle.BackColor = xFelderTabelleDefaultColor
        DGVForm1.RowsDefaultCellStyle.BackColor = xFelderTabelleDefaultColor

        For Each tp In TabControl1.Controls.OfType(Of TabPage)
            tp.AutoScroll = True
        Next

        ' Users other than "1" lose tab pages 3 and 4 from the tab control; the controls on them
        ' are still reached by the loops over those pages.
        If xpwid = "1" Then
        Else
            TabControl1.TabPages.Remove(TabPage3)
            TabControl1.TabPages.Remove(TabPage4)
        End If

        Me.Visible = True
        ' Maximized is the default; SplitterDistanceVariabel may replace it with the stored state.
        Me.WindowState = FormWindowState.Maximized
        SplitterDistanceVariabel()

        Cursor.Current = Cursors.Default

        xformloaded = "J"

    End Sub

    ''' <summary>
    ''' Each click rechecks rights and login, releases a lock left from mode "B" without saving the
    ''' edits, then clears the fields and loads the clicked row read-only.
    ''' </summary>
    Private Sub DGVForm1_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVForm1.CellClick
        If DGVForm1.Rows.Count = 0 Then
            Exit Sub
        End If

        If txtModus.Text = "B" Then
            DatensatzEntSperren()
        End If
        Berechtigung()
        Anmeldungok()

        FelderLesen()
        FelderFarbeDefault()
        Me.Text = xMaskenName & xanzeigen
        ' Rechtestufen prüfen
        If txtmrechte.Text = "" Then
            Exit Sub
        End If

        RechteSetzen()

        Maskeleeren()
        Datenlesen()
        txtModus.Text = "Z"
        Logfile()
    End Sub

    ''' <summary>
    ''' Trims only the displayed text; the DataSet values keep any trailing blanks, which is why
    ''' Datenlesen trims with RTrim.
    ''' </summary>
    Private Sub DGVForm1_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGVForm1.CellFormatting
        e.Value = e.Value.ToString.Trim
    End Sub

    ''' <summary>
    ''' Editing needs at most one row in tblanmeldung and a gesperrt value other than "J" as last
    ''' read by Datenlesen. Example: two logged-in users block editing.
    ''' </summary>
    Private Sub cmdändern_Click(sender As System.Object, e As System.EventArgs) Handles cmdändern.Click
        AnzahlAnmeldungen()
        If xAnzahlAnmeldungen > 1 Then
            MessageBox.Show("Bitte zuerst alle USER von " & xProduktName & " abmelden!", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If txtgesperrt.Text = "J" Then
            MessageBox.Show("Datensatz von " & xProduktName & " ist gesperrt!", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        txtModus.Text = "B"
        FelderSchreiben()

    End Sub

    ''' <summary>
    ''' Refuses to save while more than three forms are open. A refusal from PflichtfelderPrüfen
    ''' resets xFehler and leaves the form in edit mode. After a save it logs again, returns to
    ''' read-only mode "Z", reloads the grid and rechecks rights.
    ''' </summary>
    Private Sub cmdSpeichern_Click(sender As System.Object, e As System.EventArgs) Handles cmdspeichern.Click
        FormIsLoaded()
        If xanzahlforms > 3 Then
            MessageBox.Show("Bitte zuerst alle Fenster von " & xProduktName & " schließen!", xProduktName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor
        PflichtfelderPrüfen()
        If xFehler = "J" Then
            xFehler = "N"
            Exit Sub
        End If
        Logfile()
        Maskeleeren()
        FelderLesen()
        FelderFarbeDefault()
        txtModus.Text = "Z"
        Datenbanksehen()
        Berechtigung()
        RechteSetzen()


        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Releases a lock left from mode "B", reloads the current row read-only, logs, and switches to
    ''' the second tab page.
    ''' </summary>
    Private Sub cmdzeigen_Click(sender As System.Object, e As System.EventArgs) Handles cmdzeigen.Click
        If txtModus.Text = "B" Then
            DatensatzEntSperren()
        End If
        Maskeleeren()
        Berechtigung()
        RechteSetzen()

        FelderLesen()
        FelderFarbeDefault()
        Datenlesen()
        txtModus.Text = "Z"
        Logfile()
        TabControl1.SelectTab(1)

    End Sub

    ''' <summary>
    ''' Closing goes through FormClosing, which saves the layout and asks for confirmation in modes
    ''' "N" and "B".
    ''' </summary>
    Private Sub cmdschließen_Click(sender As System.Object, e As System.EventArgs) Handles cmdschließen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Releases a lock left from mode "B", moves one row up and reloads it read-only. At the first
    ''' row the same row is read again.
    ''' </summary>
    Private Sub btnrueckwaerts_Click(sender As System.Object, e As System.EventArgs) Handles btnrueckwaerts.Click
        If txtModus.Text = "B" Then
            DatensatzEntSperren()
        End If
        Rueckwaerts()
        FelderLesen()
        FelderFarbeDefault()
        Maskeleeren()
        Datenlesen()
        txtModus.Text = "Z"
        Berechtigung()
        RechteSetzen()
        Logfile()
    End Sub

    ''' <summary>
    ''' Same as the back button, one row down; at the last row the current row is read again.
    ''' </summary>
    Private Sub btnvorwaerts_Click(sender As System.Object, e As System.EventArgs) Handles btnvorwaerts.Click
        If txtModus.Text = "B" Then
            DatensatzEntSperren()
        End If
        Vorwaerts()
        FelderLesen()
        FelderFarbeDefault()
        Maskeleeren()
        Datenlesen()
        txtModus.Text = "Z"
        Berechtigung()
        RechteSetzen()
        Logfile()
    End Sub

    ''' <summary>
    ''' Sorting rebuilds the displayed rows, so the headers, widths and cell colors are applied
    ''' again.
    ''' </summary>
    Private Sub DGVForm1_Sorted(sender As Object, e As EventArgs) Handles DGVForm1.Sorted
        DGVFormat()
    End Sub

    ''' <summary>
    ''' Ignored until Load has finished. A maximized window takes splitters 1 and 3 from
    ''' frmgenerell13 and a normal one from frmbetriebsdaten111; splitter 2 and minimized windows
    ''' are left alone.
    ''' </summary>
    Private Sub frmbetriebsdatenIcon_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If xformloaded = "N" Then
            Exit Sub
        End If
        If Me.WindowState = FormWindowState.Maximized Then
            Dim mysplitterdistance1 As String
            mysplitterdistance1 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\Form", "frmgenerell13", Nothing)
            If mysplitterdistance1 Is Nothing Then Exit Sub
            mysplitterdistance = Split(mysplitterdistance1, "|")
            SplitContainer1.SplitterDistance = mysplitterdistance(0)
            SplitContainer3.SplitterDistance = mysplitterdistance(2)
        End If
        If Me.WindowState = FormWindowState.Normal Then
            Dim mysplitterdistance1 As String
            mysplitterdistance1 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\MyFreeArchiv\Form", "frmbetriebsdaten111", Nothing)
            If mysplitterdistance1 Is Nothing Then Exit Sub
            mysplitterdistance = Split(mysplitterdistance1, "|")
            SplitContainer1.SplitterDistance = mysplitterdistance(0)
            SplitContainer3.SplitterDistance = mysplitterdistance(2)
        End If
    End Sub

End Class
