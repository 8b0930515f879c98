' Shows help pages kept as HTML text in the Firebird table tblhilfe (column spalte2), and saves
' edited text back to that table. It also hashes a chosen file with MD5 and previews a chosen
' file's text as HTML. Every display follows the same order: set _DataFileClient, recreate that
' file empty, append txthtmx.Text to it through xListe, navigate WebBrowser1 to it, wait for the
' page, then delete the file. The counter xzahl goes up after each display and is mirrored in
' txtzahl, whose text forms part of the next file name. The shared con, cmd and reader objects are
' used only after ProviderStandardFB has been called.
Imports System.IO
Imports System.Data.OleDb
Imports System.IO.Compression
Imports System.Security
Imports System.Security.Cryptography
Imports FirebirdSql.Data.FirebirdClient

Public Class Form3

    ''' <summary>
    ''' Holds the most recent MD5 result, which Button1_Click reads after calling MD5FileHash.
    ''' </summary>
    Private xa3 As String
    Private _DataFileClient As String
    Private _DataFileServer As String
    ''' <summary>
    ''' Text buffer handed from DateiAufbauenMenueClient to DateiAppendMenueClient.
    ''' </summary>
    Private xListe As String
    ''' <summary>
    ''' Display counter; Form3_Load sets txtzahl to "0" to match its start value, so the first
    ''' temporary file is named Test0.htm.
    ''' </summary>
    Private xzahl As Integer

    ''' <summary>
    ''' Turns the 16-byte digest into 32 uppercase hex characters, padding each byte to two digits
    ''' (byte 10 gives "A" and then "0A"), and stores the result in xa3 as well as returning it.
    ''' </summary>
    Public Function MD5FileHash(ByVal sFile As String) As String

        Dim oHash As New MD5CryptoServiceProvider
        Dim anHash() As Byte
        Dim xa1 As String = ""
        Dim xa2 As String = ""


        Dim fs As New FileStream(sFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read, 8192)
        oHash.ComputeHash(fs)
        fs.Close()

        anHash = oHash.Hash

        For iCtr As Integer = 0 To anHash.Length - 1
            xa2 = Hex(anHash(iCtr))
            If Len(xa2) = 1 Then xa2 = "0" + xa2
            xa1 += xa2
        Next
        xa3 = xa1
        Return xa1

    End Function

    ''' <summary>
    ''' Walks the subtree below pParentNode recursively and sets each node's icon from its Name,
    ''' which must hold an integer string or CType throws. Expanded nodes get icon 1 instead. The
    ''' parent node passed in is not changed itself.
    ''' </summary>
    Private Sub checkNode(ByVal pParentNode As TreeNode)

        Dim Node As TreeNode

        For Each Node In pParentNode.Nodes

            Node.SelectedImageIndex = CType(Node.Name, Integer)
            Node.ImageIndex = CType(Node.Name, Integer)
            If Node.IsExpanded = True Then
                Node.SelectedImageIndex = 1
                Node.ImageIndex = 1

            Else
            End If

            checkNode(Node)

        Next
    End Sub

    ''' <summary>
    ''' Clears xListe, deletes the target file and writes an empty one, so the append that follows
    ''' starts from an empty file. The delete sits outside the Try, so an error there reaches the
    ''' caller.
    ''' </summary>
    Public Sub DateiSchreibenMenueClient()
        'Datei schreiben

        xListe = vbNullString

        If System.IO.File.Exists(_DataFileClient) = True Then
            System.IO.File.Delete(_DataFileClient)
        End If

        Try

            System.IO.File.WriteAllText(_DataFileClient, xListe, System.Text.Encoding.Default)
        Catch ex As Exception
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
        End Try
    End Sub


    Public Sub DateiAppendMenueClient()
        'Datei anhängen

        Try
            System.IO.File.AppendAllText(_DataFileClient, xListe, System.Text.Encoding.Default)

        Catch ex As Exception
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
        End Try

    End Sub
    ''' <summary>
    ''' Must run after DateiSchreibenMenueClient, otherwise the text is appended to whatever the
    ''' file already holds.
    ''' </summary>
    Public Sub DateiAufbauenMenueClient()
        xListe = Nothing

        xListe = txthtmx.Text

        DateiAppendMenueClient()

    End Sub
    ''' <summary>
    ''' Reads the fixed record ID 5. If several rows come back, the last non-null spalte2 wins. If
    ''' there is no row, txthtmx keeps its previous text.
    ''' </summary>
    Public Sub HilfeDatenLesen()

        ProviderStandardFB()

        Try
            con.Open()


            cmd.CommandText = "select * from tblhilfe where ID = 5"

            reader = cmd.ExecuteReader
            Do While reader.Read
                If IsDBNull(reader("spalte2")) = False Then
                    txthtmx.Text = CType(reader("spalte2"), String)
                End If
            Loop

            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Unlike HilfeDatenLesen, this clears txthtmx before reading, so a missing record shows an
    ''' empty page rather than the previous one.
    ''' </summary>
    Public Sub HilfeDatenLesenTag(ByVal xTag As Integer)

        ProviderStandardFB()

        Try
            con.Open()


            cmd.CommandText = "select * from tblhilfe where ID = " & xTag

            txthtmx.Text = vbNullString

            reader = cmd.ExecuteReader
            Do While reader.Read
                If IsDBNull(reader("spalte2")) = False Then
                    txthtmx.Text = CType(reader("spalte2"), String)
                End If
            Loop

            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The selected node's Tag must convert to an integer. A missing selection or a non-numeric tag
    ''' throws here, and TreeView1_AfterSelect catches it.
    ''' </summary>
    Public Sub HilfeAufbauen()

        HilfeDatenLesenTag(CType(TreeView1.SelectedNode.Tag.ToString, Integer))


        DateiSchreibenMenueClient()

        DateiAufbauenMenueClient()

        WebBrowser1.Navigate("about:blank")

        WebBrowser1.Navigate(_DataFileClient)

        ' Pumps messages until the page is Complete; other events, including another selection,
        ' can run during this loop. Under Mono the browser has no engine and never completes, so
        ' there the wait is skipped.
        While Me.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete AndAlso Type.GetType("Mono.Runtime") Is Nothing

            Application.DoEvents()

        End While


        ' Errors on deleting the temporary file are ignored, so a failed delete does not stop the
        ' counter from advancing.
        Try
            If System.IO.File.Exists(_DataFileClient) = True Then
                System.IO.File.Delete(_DataFileClient)
            End If
        Catch ex As Exception

        End Try



        ' The counter advances, but _DataFileClient is not rebuilt here; the next AfterSelect or
        ' button click builds the new name from txtzahl.
        xzahl += 1

        txtzahl.Text = xzahl

    End Sub

    Private Sub btn01_Click(sender As Object, e As EventArgs) Handles btn01.Click


    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim ofdDBPath As New OpenFileDialog
        ofdDBPath.InitialDirectory = "C:\Users\Max Muster\Documents\BookME\MYCAFA~1"
        ofdDBPath.Filter = "Datenbank (*.*)|*.*"
        ofdDBPath.Title = "Datei zum Öffnen auswählen"

        If ofdDBPath.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtdbpath.Text = ofdDBPath.FileName

        Else

        End If
        ' Cleared so a hash of the previously chosen file is not shown next to the new path.
        txthash.Text = vbNullString
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' FileStream throws if the path is empty or the file is missing; the error is shown here.
        Try
            MD5FileHash(txtdbpath.Text)
            txthash.Text = xa3
            My.Computer.Clipboard.SetText(xa3)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the chosen file as text, shows it as HTML through the temporary-file sequence and
    ''' copies the text to the clipboard.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        txthtml.Text = vbNullString
        WebBrowser1.Navigate("about:blank")
        WebBrowser1.DocumentText = vbNullString

        Dim data As String
        Try
            Dim sr1 As New StreamReader(txtdbpath.Text, System.Text.Encoding.Default)

            Do While Not sr1.EndOfStream
                ' Lines are joined with a blank instead of the line break.
                If data <> Nothing Then data &= " "
                ' data starts as Nothing, which VB treats as an empty string in the comparison and
                ' the concatenation, so the first line gets no leading blank; lines "a" and "b"
                ' give "a b".
                data = data & sr1.ReadLine()

            Loop
            sr1.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' Removes every occurrence of "=unicode" from the joined text before it is displayed and
        ' copied.
        data = Replace(data, "=unicode", "")

        txthtmx.Text = data

        _DataFileClient = "C:\MyFreeArchiv\Test" & txtzahl.Text & ".htm"
        DateiSchreibenMenueClient()
        DateiAufbauenMenueClient()

        WebBrowser1.Navigate("about:blank")

        WebBrowser1.Navigate(_DataFileClient)

        While Me.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete AndAlso Type.GetType("Mono.Runtime") Is Nothing
            Application.DoEvents()

        End While

        If System.IO.File.Exists(_DataFileClient) = True Then
            System.IO.File.Delete(_DataFileClient)
        End If

        xzahl += 1
        txtzahl.Text = xzahl
        ' Clipboard errors are swallowed; the page has already been shown by this point.
        Try
            My.Computer.Clipboard.SetText(data)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' checkNode updates only the children of each root, never the roots themselves, so the
    ''' expanded node is set to icon 1 explicitly; that also covers a root node that was just
    ''' expanded.
    ''' </summary>
    Private Sub TreeView1_AfterExpand(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterExpand
        Dim TVNode As TreeNode
        Dim iCount As Integer

        For iCount = 0 To TreeView1.Nodes.Count - 1 Step 1

            TVNode = TreeView1.Nodes.Item(iCount)
            checkNode(TVNode)
        Next

        e.Node.SelectedImageIndex = 1
        e.Node.ImageIndex = 1

    End Sub

    Private Sub TreeView1_AfterCollapse(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterCollapse
        e.Node.SelectedImageIndex = 0
        e.Node.ImageIndex = 0

    End Sub


    Private Sub TreeView1_Click(sender As Object, e As EventArgs) Handles TreeView1.Click

    End Sub

    Private Sub TreeView1_doubleClick(sender As Object, e As EventArgs) Handles TreeView1.DoubleClick

    End Sub

    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtzahl.Text = "0"
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        txthtml.Text = vbNullString
        txthtmx.Text = vbNullString
        WebBrowser1.Navigate("about:blank")
    End Sub

    ''' <summary>
    ''' Shows the fixed help record ID 5 through the same write, navigate, wait and delete sequence
    ''' used by Button3_Click.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        HilfeDatenLesen()

        _DataFileClient = "C:\MyFreeArchiv\Test" & txtzahl.Text & ".htm"
        DateiSchreibenMenueClient()
        DateiAufbauenMenueClient()

        WebBrowser1.Navigate("about:blank")

        WebBrowser1.Navigate(_DataFileClient)

        While Me.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete AndAlso Type.GetType("Mono.Runtime") Is Nothing
            Application.DoEvents()

        End While

        If System.IO.File.Exists(_DataFileClient) = True Then
            System.IO.File.Delete(_DataFileClient)
        End If

        xzahl += 1
        txtzahl.Text = xzahl
    End Sub


    ''' <summary>
    ''' Saves txthtmx as the help text for txtid. A count query first decides between an insert
    ''' ("N") and an update ("B").
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        Dim hilfedaten As String
        Dim xaction As Integer

        Dim xhilfeneu As String = "N"
        If txtid.Text = vbNullString Then
            MsgBox("Bitte ID eintragen")
            Exit Sub

        End If

        ProviderStandardFB()

        Try
            con.Open()

            ' Single quotes are doubled so the ID stays inside the string literal; for example,
            ' it's becomes 'it''s'.
            cmd.CommandText = "select count(*) from tblhilfe where id = '" & Replace(txtid.Text, "'", "''") & "'"

            Dim scalar As Integer
            scalar = cmd.ExecuteScalar

            If scalar > 0 Then
                xhilfeneu = "B"
            End If
        Catch ex As Exception
            ' If the count query fails, xhilfeneu stays "N" and an insert is still attempted.
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try

        If xhilfeneu = "N" Then

            Try
                con.Open()

                hilfedaten = "insert into tblhilfe "

                hilfedaten = hilfedaten & "(id,spalte2,spalte1,"

                hilfedaten = hilfedaten & "ablage,erfass,erfassname )"

                hilfedaten = hilfedaten & "values ('" & Replace(txtid.Text, "'", "''") & "', '"

                hilfedaten = hilfedaten & Replace(txthtmx.Text, "'", "''") & "', '"
                hilfedaten = hilfedaten & Replace(txttreeviewname.Text, "'", "''") & "', '"

                ' The new row stores ablage as 'nein', erfass as the current date and time
                ' converted to text, and erfassname as xbenutzer.
                hilfedaten = hilfedaten & "nein', '" & DateTime.Now & "', '" & Replace(xbenutzer, "'", "''") & "')"

                cmd.CommandText = hilfedaten

                xaction = cmd.ExecuteNonQuery
            Catch ex As Exception
                ' On failure, the marker "1", the error and the generated SQL are shown one after
                ' another.
                MsgBox("1")
                MsgBox(ex.Message)
                MsgBox(hilfedaten)
            Finally
                con.Close()
            End Try
        Else
            Try
                con.Open()


                ' An existing record gets only spalte2 replaced; spalte1 and the capture fields
                ' keep their stored values.
                hilfedaten = "update tblhilfe " & "set spalte2 = '" & Replace(txthtmx.Text, "'", "''") & ""

                hilfedaten = hilfedaten & "' where ID = '" & Replace(txtid.Text, "'", "''") & "'"
                cmd.CommandText = hilfedaten

                xaction = cmd.ExecuteNonQuery
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                con.Close()
            End Try

        End If
    End Sub


    ''' <summary>
    ''' Fills txtid and txttreeviewname from the selected node, which Button6_Click later uses for
    ''' saving. It first navigates to the page file under c:\MyFreeArchiv\Hilfe and then lets
    ''' HilfeAufbauen replace that with the database text. The temporary file sits under userDir
    ''' here, while the button handlers use C:\MyFreeArchiv.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect

        txthtml.Text = vbNullString

        _DataFileClient = userDir & "\MyFreeArchiv\Test" & txtzahl.Text & ".htm"

        _DataFileServer = "c:\MyFreeArchiv\Hilfe\Hilfe" & TreeView1.SelectedNode.Tag.ToString & ".htm"
        txtid.Text = TreeView1.SelectedNode.Tag.ToString
        txttreeviewname.Text = TreeView1.SelectedNode.Text.ToString

        WebBrowser1.Navigate("about:blank")


        WebBrowser1.Navigate(_DataFileServer)

        Try
            HilfeAufbauen()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        While Me.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete AndAlso Type.GetType("Mono.Runtime") Is Nothing
            Application.DoEvents()

        End While

        ' Second cleanup of the temporary file, in case HilfeAufbauen failed before its own
        ' delete.
        Try
            If System.IO.File.Exists(_DataFileClient) = True Then
                System.IO.File.Delete(_DataFileClient)
            End If
        Catch ex As Exception
        End Try

    End Sub
End Class
