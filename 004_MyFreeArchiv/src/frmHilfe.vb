' Runs a help editor and viewer built around a topic tree, where each node's Tag is the topic ID.
' Selecting a node reads that topic's server file, passes its last line to Entschluesseln3, and
' shows the result through Button9. Button9 writes the HTML to a temporary client file, shows it
' in WebBrowser1, waits for loading to finish and then deletes the file. Content can also come
' from a local file (Button3) or from tblhilfe (Button5, HilfeAufbauen), and Button6 saves it to
' that table. The fields xListe, _DataFileClient, _DataFileServer and xzahl carry state between
' methods, and each file write must run DateiSchreiben first and DateiAufbauen second.
Imports System.IO
Imports System.Text
Imports FirebirdSql.Data.FirebirdClient
Public Class frmHilfe


#Region " Globale "


    ''' <summary>
    ''' Holds the last hash computed by MD5FileHash; Button1 reads the hash from here instead of
    ''' using the return value.
    ''' </summary>
    Dim xa3 As String
    Private _DataFileClient As String
    Private _DataFileServer As String
    ''' <summary>
    ''' Carries text from the DateiAufbauen methods to the append methods; Button9 also copies it to
    ''' the clipboard after display.
    ''' </summary>
    Dim xListe As String
    ''' <summary>
    ''' Counts displayed pages and is never reset in this form; its value is copied into txtzahl,
    ''' which becomes part of the temporary file name, so successive displays write differently
    ''' named files.
    ''' </summary>
    Dim xzahl As Integer
#End Region

    ''' <summary>
    ''' Hashes the whole file through a read-only FileStream with an 8192-byte buffer, then turns
    ''' each byte into two uppercase hex digits. Hex drops leading zeros, so byte 10 gives "A",
    ''' which is padded to "0A". The 16-byte MD5 value therefore always yields 32 characters. A
    ''' missing file raises an exception out of this method.
    ''' </summary>
    Public Function MD5FileHash(ByVal sFile As String) As String


        Dim MD5 As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim MD5Hash() As Byte
        Dim Result As String = ""
        Dim Tmp As String = ""
        Dim Fs As New System.IO.FileStream(sFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read, 8192)

        MD5.ComputeHash(Fs)
        Fs.Close()

        ' Hash returns the value computed by the preceding ComputeHash call.
        MD5Hash = MD5.Hash

        For x As Integer = 0 To MD5Hash.Length - 1
            Tmp = Hex(MD5Hash(x))
            If Len(Tmp) = 1 Then Tmp = "0" & Tmp
            Result = Result & Tmp
        Next
        xa3 = Result

        Return Result
    End Function

    ''' <summary>
    ''' Recursively visits every descendant of pParentNode. Each node's image index comes from its
    ''' Name, converted implicitly to Integer, so Name must hold a number. Expanded nodes then get
    ''' index 1 instead.
    ''' </summary>
    Private Sub checkNode(ByVal pParentNode As TreeNode)
        For Each pNode As TreeNode In pParentNode.Nodes
            pNode.SelectedImageIndex = pNode.Name
            pNode.ImageIndex = pNode.Name
            If pNode.IsExpanded Then
                pNode.SelectedImageIndex = 1
                pNode.ImageIndex = 1
            End If
            checkNode(pNode)
        Next
    End Sub

    ''' <summary>
    ''' Deletes the client file and rewrites it with xListe set to Nothing, so the file exists but
    ''' is empty. DateiAufbauenMenueClient then appends the real content, so the two calls must run
    ''' in this order.
    ''' </summary>
    Public Sub DateiSchreibenMenueClient()
        ''Schreiben der Datei

        xListe = Nothing


        If System.IO.File.Exists(_DataFileClient) Then
            System.IO.File.Delete(_DataFileClient)
        End If

        Try
            System.IO.File.WriteAllText(_DataFileClient, xListe, System.Text.Encoding.Default)

        Catch ex As Exception
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
        End Try

        ''ende schreiben der Datei
    End Sub
    ''' <summary>
    ''' Server-side counterpart: empties the server file before DateiAufbauenMenueServer appends to
    ''' it.
    ''' </summary>
    Public Sub DateiSchreibenMenueServer()
        ''Schreiben der Datei

        xListe = Nothing

        If System.IO.File.Exists(_DataFileServer) Then
            System.IO.File.Delete(_DataFileServer)
        End If
        Try
            System.IO.File.WriteAllText(_DataFileServer, xListe, System.Text.Encoding.Default)

        Catch ex As Exception

            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")

        End Try

        ''ende schreiben der Datei
    End Sub


    ''' <summary>
    ''' AppendAllText creates the file if it is absent. Errors only show a message and are not
    ''' rethrown, so callers carry on with browser display regardless.
    ''' </summary>
    Public Sub DateiAppendMenueClient()
        ''Appen der zeilen in die datei

        Try

            System.IO.File.AppendAllText(_DataFileClient, xListe, System.Text.Encoding.Default)

        Catch ex As Exception

            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")

        End Try

        ''ende Schreiben der Zeile
    End Sub

    Public Sub DateiAppendMenueServer()
        ''Appen der zeilen in die datei

        Try

            System.IO.File.AppendAllText(_DataFileServer, xListe, System.Text.Encoding.Default)

        Catch ex As Exception

            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")

        End Try

        ''ende Schreiben der Zeile
    End Sub

    ''' <summary>
    ''' When run after DateiSchreibenMenueClient, the client file ends up holding exactly the text
    ''' of txthtmx.
    ''' </summary>
    Public Sub DateiAufbauenMenueClient()

        xListe = Nothing

        xListe = txthtmx.Text


        DateiAppendMenueClient()

    End Sub
    ''' <summary>
    ''' Uses txthtmx1, which Button7 fills with the Verschlüsseln3 output, so the server file
    ''' receives that text and not the plain HTML.
    ''' </summary>
    Public Sub DateiAufbauenMenueServer()

        xListe = Nothing

        xListe = txthtmx1.Text


        DateiAppendMenueServer()

    End Sub


    ''' <summary>
    ''' Each row read overwrites txthtmx, so if several rows match, the last one wins. A NULL
    ''' spalte2 leaves the box unchanged. The connection is closed in Finally even when the query
    ''' fails.
    ''' </summary>
    Public Sub HilfeDatenLesen()
        ProviderStandardFB()

        Try
            con.Open()

            cmd.CommandText = "select * from tblhilfe " & _
                            "where ID = 5"

            reader = cmd.ExecuteReader

            While reader.Read
                If Not IsDBNull(reader("spalte2")) Then : txthtmx.Text = reader("spalte2") : End If


            End While
            reader.Close()

        Catch ex As Exception

            MsgBox(ex.Message)

        Finally

            con.Close()

        End Try

    End Sub
    ''' <summary>
    ''' Like HilfeDatenLesen, but the ID comes from xTag and is written into the SQL as its decimal
    ''' text.
    ''' </summary>
    Public Sub HilfeDatenLesenTag(ByVal xTag As Integer)
        ProviderStandardFB()
        Try
            con.Open()

            cmd.CommandText = "select * from tblhilfe " & _
                            "where ID = " & CStr(xTag)

            reader = cmd.ExecuteReader

            While reader.Read
                If Not IsDBNull(reader("spalte2")) Then : txthtmx.Text = reader("spalte2") : End If


            End While
            reader.Close()

        Catch ex As Exception

            MsgBox(ex.Message)

        Finally

            con.Close()

        End Try
    End Sub

    Public Sub HilfeAufbauen()
        ' The selected node's Tag must convert to Integer, and a node must be selected.
        HilfeDatenLesenTag(CInt(TreeView1.SelectedNode.Tag.ToString))

        DateiSchreibenMenueClient()
        DateiAufbauenMenueClient()

        ' Loading about:blank first clears the previous page before the new file is shown.
        WebBrowser1.Navigate("about:blank")

        WebBrowser1.Navigate(_DataFileClient)

        ' This waits until the browser has finished loading before the temporary file is deleted
        ' below. Other UI events can run during DoEvents while the wait lasts. Under Mono the
        ' browser has no engine and never completes, so there the wait is skipped.
        While Not WebBrowser1.ReadyState = WebBrowserReadyState.Complete AndAlso Type.GetType("Mono.Runtime") Is Nothing
            Application.DoEvents()
        End While
        ' A failed delete is ignored, so the temporary file may remain.
        Try

            ''löschen der html datei
            If System.IO.File.Exists(_DataFileClient) Then
                System.IO.File.Delete(_DataFileClient)
            End If
        Catch ex As Exception
        End Try
        ' _DataFileClient is not rebuilt here; only Button3, Button5 and Button9 build a new name
        ' from txtzahl.
        xzahl += 1
        txtzahl.Text = CStr(xzahl)

    End Sub
    Private Sub btn01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn01.Click
    End Sub

    ''' <summary>
    ''' Lets the user pick a file into txtdbpath. The hash box is cleared even on cancel, so no hash
    ''' stays next to a changed path.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Files As OpenFileDialog
        Files = New OpenFileDialog
        Files.InitialDirectory = "C:\Users\Benutzer\Documents\BookME\MYCAFA~1"
        Files.Filter = "Datenbank (*.*)|*.*"
        Files.Title = "Datei zum Öffnen auswählen"
        If Files.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtdbpath.Text = Files.FileName
        Else
        End If
        txthash.Text = Nothing
    End Sub

    ''' <summary>
    ''' Hashes the file named in txtdbpath, shows the hash and copies it to the clipboard.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        MD5FileHash(txtdbpath.Text)
        txthash.Text = xa3
        My.Computer.Clipboard.SetText(xa3)
    End Sub


    ''' <summary>
    ''' Reads a file, joins its lines with single spaces, removes every "=unicode", then shows the
    ''' result in the browser through a temporary client file and copies it to the clipboard.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim xLine As String
        txthtml.Text = Nothing
        WebBrowser1.Navigate("about:blank")
        WebBrowser1.DocumentText = Nothing
        Try
            Dim sReader As New StreamReader(txtdbpath.Text, System.Text.Encoding.Default)

            Do While sReader.EndOfStream = False
                ' An empty string compares equal to Nothing here, so a space goes only between
                ' non-empty text. For example, lines "a" and "b" give "a b", and leading empty
                ' lines add no spaces.
                If xLine <> Nothing Then xLine += " "
                xLine += sReader.ReadLine
            Loop
            sReader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            txthtmx.Text = Nothing
            Exit Sub
        End Try

        ' Start 1 and count -1 replace every occurrence, and binary comparison makes the match
        ' case-sensitive.
        xLine = Replace(xLine, "=unicode", "", 1, -1, CompareMethod.Binary)

        txthtmx.Text = xLine

        _DataFileClient = "C:\MyFreeArchiv\Test" & txtzahl.Text & ".htm"
        DateiSchreibenMenueClient()
        DateiAufbauenMenueClient()

        WebBrowser1.Navigate("about:blank")

        WebBrowser1.Navigate(_DataFileClient)

        ' Waits for loading to finish before deleting the file, as in HilfeAufbauen.
        While Not WebBrowser1.ReadyState = WebBrowserReadyState.Complete AndAlso Type.GetType("Mono.Runtime") Is Nothing
            Application.DoEvents()
        End While
        If System.IO.File.Exists(_DataFileClient) Then
            System.IO.File.Delete(_DataFileClient)
        End If
        xzahl += 1
        txtzahl.Text = CStr(xzahl)
        ' Clipboard failures are ignored, since the page has already been displayed.
        Try
            My.Computer.Clipboard.SetText(xLine)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Resets the images of the whole tree through checkNode on each root's children, then gives
    ''' the node just expanded image 1.
    ''' </summary>
    Private Sub TreeView1_AfterExpand(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterExpand
        Dim nd As TreeNode
        Dim count As Integer = TreeView1.Nodes.Count - 1
        For i As Integer = 0 To count
            nd = TreeView1.Nodes.Item(i)
            checkNode(nd)
        Next

        e.Node.SelectedImageIndex = 1
        e.Node.ImageIndex = 1
    End Sub

    ''' <summary>
    ''' Collapsed nodes get image 0, the counterpart of the 1 set on expand.
    ''' </summary>
    Private Sub TreeView1_AfterCollapse(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterCollapse
        e.Node.SelectedImageIndex = 0
        e.Node.ImageIndex = 0
    End Sub

    Private Sub TreeView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeView1.Click
    End Sub

    Private Sub TreeView1_doubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeView1.DoubleClick
    End Sub


    ''' <summary>
    ''' Clears every field, then loads and shows the selected topic. Because txtzahl is cleared
    ''' first, the client path here ends in "Test.htm" with no number. Button9 later replaces that
    ''' path with its own C: path anyway. A Tag of "12" gives the server file
    ''' "c:\MyFreeArchiv\Hilfe\Hilfe12.htm".
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        txthtml.Text = Nothing
        txthtmx.Text = Nothing
        WebBrowser1.Navigate("about:blank")
        txtdbpath.Text = Nothing
        txthash.Text = Nothing
        txthtmx1.Text = Nothing
        txthtmx2.Text = Nothing
        txthtmx3.Text = Nothing
        txtzahl.Text = Nothing
        txtid.Text = Nothing

        _DataFileClient = userDir & "\MyFreeArchiv\Test" & txtzahl.Text & ".htm"
        _DataFileServer = "c:\MyFreeArchiv\Hilfe\Hilfe" & TreeView1.SelectedNode.Tag.ToString & ".htm"


        txtid.Text = TreeView1.SelectedNode.Tag.ToString
        txttreeviewname.Text = TreeView1.SelectedNode.Text.ToString

        Try
            Dim sReader As New StreamReader(_DataFileServer, System.Text.Encoding.Default)
            Dim sVal As String = String.Empty
            Dim dr As DataRow = Nothing
            Dim i As Integer = 0
            ' sVal is overwritten on each pass, so only the file's last line is kept; a multi-line
            ' file contributes just that line.
            Do While sReader.EndOfStream = False
                sVal = sReader.ReadLine
            Loop
            sReader.Close()
            txthtmx1.Text = sVal
            ' Entschluesseln3 returns its result through xMyCodedText, which must be read right
            ' after the call.
            Call Entschluesseln3(txthtmx1.Text)

            txthtmx2.Text = xMyCodedText
            Button9.PerformClick()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Starting at "0" makes the first temporary file from Button3, Button5 or Button9 "Test0.htm".
    ''' </summary>
    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtzahl.Text = "0"


    End Sub


    ''' <summary>
    ''' Resets all text boxes and the browser, much like the start of node selection but without
    ''' loading anything.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        txthtml.Text = Nothing
        txthtmx.Text = Nothing
        WebBrowser1.Navigate("about:blank")
        txtdbpath.Text = Nothing
        txthash.Text = Nothing
        txthtmx1.Text = Nothing
        txthtmx2.Text = Nothing
        txthtmx3.Text = Nothing
        txtzahl.Text = Nothing
        txtid.Text = Nothing

        WebBrowser1.Navigate("about:blank")

    End Sub

    ''' <summary>
    ''' Loads the fixed record ID 5 from tblhilfe and displays it the same way Button3 does.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        HilfeDatenLesen()

        _DataFileClient = "C:\MyFreeArchiv\Test" & txtzahl.Text & ".htm"
        DateiSchreibenMenueClient()
        DateiAufbauenMenueClient()

        WebBrowser1.Navigate("about:blank")

        WebBrowser1.Navigate(_DataFileClient)

        While Not WebBrowser1.ReadyState = WebBrowserReadyState.Complete AndAlso Type.GetType("Mono.Runtime") Is Nothing
            Application.DoEvents()
        End While
        If System.IO.File.Exists(_DataFileClient) Then
            System.IO.File.Delete(_DataFileClient)
        End If
        xzahl += 1
        txtzahl.Text = CStr(xzahl)

    End Sub

    ''' <summary>
    ''' Saves txthtmx to tblhilfe under the ID in txtid. A count query decides between update ("B")
    ''' and insert ("N"). If the count query fails, xRecFound stays "N" and an insert is attempted.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If txtid.Text = Nothing Then
            MsgBox("Bitte ID eintragen")
        Else
            Dim xRecFound As String = "N"
            ProviderStandardFB()
            Try
                con.Open()
                cmd.CommandText = "select count(*) from tblhilfe " & _
                                "where id = @id"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(New FbParameter("@id", txtid.Text))
                ' The scalar count is converted implicitly to Integer.
                Dim xxx As Integer = cmd.ExecuteScalar

                If xxx > 0 Then : xRecFound = "B" : End If
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                cmd.Parameters.Clear()
                con.Close()
            End Try

            Dim rows As Integer ''zeilen angabe

            Dim sql As String

            ' An insert also stores the node caption, the fixed ablage value 'nein', the current
            ' time as text and xbenutzer. An update changes only spalte2.
            If xRecFound = "N" Then
                ''Insert
                Try
                    con.Open()

                    sql = "insert into tblhilfe "
                    sql = sql & "(id,spalte2,spalte1,"
                    sql = sql & "ablage,erfass,erfassname )"
                    sql = sql & "values (@id, "
                    sql = sql & "@spalte2, "
                    sql = sql & "@spalte1, "
                    sql = sql & "'nein', @erfass, @erfassname)"

                    cmd.CommandText = sql
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(New FbParameter("@id", txtid.Text))
                    cmd.Parameters.Add(New FbParameter("@spalte2", txthtmx.Text))
                    cmd.Parameters.Add(New FbParameter("@spalte1", txttreeviewname.Text))
                    cmd.Parameters.Add(New FbParameter("@erfass", CStr(Date.Now)))
                    cmd.Parameters.Add(New FbParameter("@erfassname", xbenutzer))


                    rows = cmd.ExecuteNonQuery

                Catch ex As Exception
                    MsgBox("1")
                    MsgBox(ex.Message)
                    MsgBox(sql)

                Finally
                    cmd.Parameters.Clear()
                    con.Close()
                End Try
            Else
                ''Update
                Try
                    con.Open()


                    sql = "update tblhilfe set spalte2 = @spalte2"
                    sql = sql & " where ID = @id"

                    cmd.CommandText = sql
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(New FbParameter("@spalte2", txthtmx.Text))
                    cmd.Parameters.Add(New FbParameter("@id", txtid.Text))


                    rows = cmd.ExecuteNonQuery

                Catch ex As Exception

                    MsgBox(ex.Message)

                Finally

                    cmd.Parameters.Clear()
                    con.Close()
                End Try
            End If
        End If


    End Sub

    ''' <summary>
    ''' Verschlüsseln3 returns its result through xMyCodedText, which goes to txthtmx1 for Button10
    ''' to write.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Call Verschlüsseln3(txthtmx.Text)
        txthtmx1.Text = xMyCodedText
    End Sub

    ''' <summary>
    ''' Reverse of Button7: passes txthtmx1 to Entschluesseln3 and shows the result in txthtmx2.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Call Entschluesseln3(txthtmx1.Text)
        txthtmx2.Text = xMyCodedText
    End Sub

    ''' <summary>
    ''' Displays the text of txthtmx2 by copying it into txthtmx and writing it to
    ''' "Test&lt;txtzahl&gt;.htm". After loading, the file is deleted, the counter advances and
    ''' xListe, which still holds the displayed text, is copied to the clipboard.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        txthtml.Text = Nothing
        txthtmx.Text = txthtmx2.Text
        WebBrowser1.Navigate("about:blank")
        WebBrowser1.DocumentText = Nothing

        _DataFileClient = "C:\MyFreeArchiv\Test" & txtzahl.Text & ".htm"
        DateiSchreibenMenueClient()
        DateiAufbauenMenueClient()

        WebBrowser1.Navigate("about:blank")

        WebBrowser1.Navigate(_DataFileClient)

        While Not WebBrowser1.ReadyState = WebBrowserReadyState.Complete AndAlso Type.GetType("Mono.Runtime") Is Nothing
            Application.DoEvents()
        End While
        If System.IO.File.Exists(_DataFileClient) Then
            System.IO.File.Delete(_DataFileClient)
        End If
        xzahl += 1
        txtzahl.Text = CStr(xzahl)
        Try
            My.Computer.Clipboard.SetText(xListe)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The path is built from txtid before the boxes are cleared, so the order matters. The server
    ''' file is replaced with the contents of txthtmx1.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ''schreiben im Servertxtbox1 in server file
        _DataFileServer = "C:\MyFreeArchiv\Hilfe\Hilfe" & txtid.Text & ".htm"
        DateiSchreibenMenueServer()
        DateiAufbauenMenueServer()

        txthtml.Text = Nothing
        txthtmx.Text = Nothing
        WebBrowser1.Navigate("about:blank")
        txtdbpath.Text = Nothing
        txthash.Text = Nothing
        txthtmx1.Text = Nothing
        txthtmx2.Text = Nothing
        txthtmx3.Text = Nothing
        txtzahl.Text = Nothing
        txtid.Text = Nothing
    End Sub

    ''' <summary>
    ''' Chains import, encode and save: Button3 loads the file into txthtmx, and an empty result
    ''' stops the chain. Button7 then fills txthtmx1, and Button10 writes it to the server file for
    ''' the current txtid.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Button3.PerformClick()
        If String.IsNullOrEmpty(txthtmx.Text) Then Exit Sub
        Button7.PerformClick()
        Button10.PerformClick()

    End Sub
End Class
