' Shows help pages in a Windows Forms window. Selecting a tree node gives a numeric page ID. The
' page's HTML is read from a server-side file or from the tblhilfe table, written to a temporary
' file under userDir and shown in WebBrowser1. That file is deleted once loading has finished. On
' load a license value read from the database is converted and split on underscores, and its fifth
' field becomes xHileJN, which sets the window title and redirects page IDs. Text boxes carry
' content between the steps: txthtmx1 holds the raw server text, txthtmx2 the text to write, and
' xListe is the buffer the write helpers use.
Imports FirebirdSql.Data.FirebirdClient
Imports System.IO
Imports System.Text
Imports MyFreeArchivDLL.MyFreeArchivDLLFunktion

Public Class frmhilfe
    Dim xa3 As String
    Dim _DataFileClient As String
    Dim _DataFileServer As String
    Dim xListe As String

    Dim xzahl As Integer
    ''' <summary>
    ''' Recursively visits every descendant of pParentNode (not pParentNode itself). Each node's
    ''' image index is first set from its Name, so Name must convert to an integer index, then
    ''' overridden with 1 when the node is expanded.
    ''' </summary>
    Private Sub checkNode(ByVal pParentNode As TreeNode)
        Dim ua As String
        For Each deinNode As TreeNode In pParentNode.Nodes
            If CInt(deinNode.Tag) = 1030 Then
            End If
            deinNode.SelectedImageIndex = deinNode.Name
            deinNode.ImageIndex = deinNode.Name
            If deinNode.IsExpanded = True Then
                deinNode.SelectedImageIndex = 1
                deinNode.ImageIndex = 1
            End If
            checkNode(deinNode)
        Next
    End Sub

    ''Unterprogramme
    Public Sub DatenlesenBetriebsdaten()
        ' Only the tblbetriebsdaten row with ID 2 is read.
        Dim psuche As String = "2"
        Try
            con.Open()
            'SQL Anweisung
            cmd.CommandText = "select * from tblbetriebsdaten where ID = " & psuche
            'lesen
            reader = cmd.ExecuteReader
            'Daten werden zugewiesen
            While reader.Read
                ' If several rows match, the last non-null gdatum wins; frmhilfe_Load later
                ' converts xxLizenzdatum into the license fields.
                If Not IsDBNull(reader("gdatum")) Then xxLizenzdatum = RTrim(reader("gdatum"))
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Resets the client file: xListe is cleared first, so the write leaves an empty file for later
    ''' appends to extend.
    ''' </summary>
    Public Sub DateiSchreibenMenueClient()
        xListe = Nothing
        If File.Exists(_DataFileClient) Then
            File.Delete(_DataFileClient)
        End If
        Try
            File.WriteAllText(_DataFileClient, xListe, System.Text.Encoding.Default)
        Catch ex As Exception
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
        End Try
    End Sub
    ''' <summary>
    ''' Appends xListe with Encoding.Default, the same encoding the server file is read with at 228,
    ''' so characters keep their byte values.
    ''' </summary>
    Public Sub DateiAppendMenueClient()
        Try
            File.AppendAllText(_DataFileClient, xListe, System.Text.Encoding.Default)
        Catch ex As Exception
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
        End Try
    End Sub
    ''' <summary>
    ''' Callers must put the text in txthtmx2 first and normally call DateiSchreibenMenueClient
    ''' before it, otherwise text piles up on a previous page.
    ''' </summary>
    Public Sub DateiAufbauenMenueClient()
        xListe = Nothing
        xListe = txthtmx2.Text
        DateiAppendMenueClient()
    End Sub
    ''' <summary>
    ''' Reads the fixed tblhilfe row with ID 5 into txthtmx.
    ''' </summary>
    Public Sub HilfeDatenLesen()
        ProviderStandardFB()
        Try
            con.Open()
            'SQL Anweisung
            cmd.CommandText = "select * from tblhilfe where ID = 5"
            'lesen
            reader = cmd.ExecuteReader
            'Daten werden zugewiesen
            While reader.Read
                If Not IsDBNull(reader("spalte2")) Then txthtmx.Text = reader("spalte2")
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' When xHileJN is "N", every ID above 1999 except 6000 is redirected to 9999. For example 2500
    ''' becomes 9999, while 6000 and 1500 stay unchanged. TreeView1_AfterSelect repeats the same
    ''' rule.
    ''' </summary>
    Public Sub HilfeDatenLesenTag(ByVal xTag As Integer)
        If xHileJN = "N" Then
            If xTag > 1999 Then
                If xTag = 6000 Then
                Else
                    xTag = 9999
                End If
            End If
        End If
        ProviderStandardFB()
        Try
            con.Open()
            'SQL Anweisung
            cmd.CommandText = "select * from tblhilfe where ID = " & xTag
            'lesen
            reader = cmd.ExecuteReader
            'Daten werden zugewiesen
            While reader.Read
                ' If no row matches, txthtmx keeps the previous page's text.
                If Not IsDBNull(reader("spalte2")) Then txthtmx.Text = reader("spalte2")
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The node's Tag is passed as a string and converted implicitly to the Integer parameter, so
    ''' it must hold a whole number.
    ''' </summary>
    Public Sub HilfeAufbauen()
        HilfeDatenLesenTag(TreeView2.SelectedNode.Tag.ToString)
        DateiSchreibenMenueClient()
        ' DateiAufbauenMenueClient writes txthtmx2, so the page just read into txthtmx goes there.
        txthtmx2.Text = txthtmx.Text
        DateiAufbauenMenueClient()
        ' Navigating to a blank page first releases the previously shown file before it is
        ' overwritten.
        WebBrowser1.Navigate("about:blank")
        WebBrowser1.Navigate(_DataFileClient)
        While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete AndAlso Type.GetType("Mono.Runtime") Is Nothing
            Application.DoEvents()
        End While
        Try
            If File.Exists(_DataFileClient) Then
                File.Delete(_DataFileClient)
            End If
        Catch ex As Exception
        End Try
        ' The counter shown in txtzahl becomes part of the next temporary file name (Test0.htm,
        ' then Test1.htm, ...), so a following page does not reuse a file the browser may still
        ' hold.
        xzahl = xzahl + 1
        txtzahl.Text = xzahl
    End Sub
    Public Sub HilfeAufbauenDatei()
    End Sub
    ''' <summary>
    ''' Mirrors DateiSchreibenMenueClient for the server path: it shows the path, deletes the file
    ''' and recreates it empty.
    ''' </summary>
    Public Sub DateiSchreibenMenueServer()
        MsgBox(_DataFileServer)
        xListe = Nothing
        If File.Exists(_DataFileServer) Then
            File.Delete(_DataFileServer)
        End If
        Try
            File.WriteAllText(_DataFileServer, xListe, System.Text.Encoding.Default)
        Catch ex As Exception
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
        End Try
    End Sub
    Public Sub DateiAppendMenueServer()
        Try
            File.AppendAllText(_DataFileServer, xListe, System.Text.Encoding.Default)
        Catch ex As Exception
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
        End Try
    End Sub
    ''' <summary>
    ''' Appends the contents of txthtmx1 to the server file; DateiSchreibenMenueServer should run
    ''' first to start it empty.
    ''' </summary>
    Public Sub DateiAufbauenMenueServer()
        xListe = Nothing
        xListe = txthtmx1.Text
        DateiAppendMenueServer()
    End Sub

    ''Ereignisse
    Private Sub frmhilfe_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form stays hidden while the license is checked, so a failed check closes it before
        ' it is ever shown.
        Me.Visible = False
        ProviderStandardFB()
        DatenlesenBetriebsdaten()

        ' The field order after the split matters: index 4 is the fifth underscore-separated part.
        Dim EinString2 As String = ObjektStreamIMG.objekt_lizenzwandel_zeigen(xxLizenzdatum)
        deinString = Split(EinString2, "_")

        Try
            ' With fewer than five parts the index throws, which is how a missing or unreadable
            ' license ends up in the catch.
            xHileJN = deinString(4)
        Catch ex As Exception
            MsgBox("Lizenzschlüssel-Fehler. Lizenzschlüssel muss eingespielt werden. Hilfe kann nicht angezeigt werden." & vbCr &
                   "Bitte informieren Sie Ihren Softwarepartner.", MsgBoxStyle.Critical, xProduktName)
            Me.Close()
            ' Exit Sub is needed because Close does not stop this handler, and the setup below
            ' would otherwise still run.
            Exit Sub
        End Try
        txtzahl.Text = 0
        txtzahl.Visible = False
        txthtmx.Visible = False
        If xHileJN = "N" Then
            Me.Text = "Installationshandbuch für " & xProduktName
        Else
            Me.Text = "Prozesshandbuch für " & xProduktName
        End If
        ' Only TreeView1 is used in this layout; TreeView2 is hidden, so its handlers run only if
        ' it is shown elsewhere.
        TreeView1.Dock = DockStyle.Fill
        TreeView2.Visible = False
        Me.Visible = True
        Me.WindowState = FormWindowState.Maximized
    End Sub
    ''' <summary>
    ''' After any expansion, icons across all trees below the root nodes are recomputed; the
    ''' expanded node is then set to icon 1.
    ''' </summary>
    Private Sub TreeView1_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterExpand
        Dim i As Integer
        Dim hauptNode As TreeNode
        For i = 0 To TreeView1.Nodes.Count - 1
            hauptNode = TreeView1.Nodes(i)
            checkNode(hauptNode)
        Next

        e.Node.SelectedImageIndex = 1
        e.Node.ImageIndex = 1
    End Sub
    Private Sub TreeView1_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterCollapse
        ' Only the collapsed node gets icon 0; its descendants keep their icons until the next
        ' expansion refreshes them.
        e.Node.SelectedImageIndex = 0
        e.Node.ImageIndex = 0
    End Sub
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TreeView1.AfterSelect 'Selectwert ermitteln
        Dim xTag As Integer = TreeView1.SelectedNode.Tag.ToString
        If xHileJN = "N" Then
            If xTag > 1999 Then
                If xTag = 6000 Then
                Else
                    xTag = 9999
                End If
            End If
        End If
        ' The client file name uses the counter, and the server file uses the redirected ID. For
        ' example, Tag 2500 with xHileJN "N" reads Hilfe9999.htm.
        _DataFileClient = userDir & "\MyFreeArchiv\Test" & txtzahl.Text & ".htm"
        _DataFileServer = dbpathserver & "Hilfe\Hilfe" & xTag & ".htm"
        txthtmx1.Text = Nothing
        WebBrowser1.Navigate("about:blank")
        WebBrowser1.DocumentText = Nothing
        Dim EinText As String
        Try
            ' Create an instance of StreamReader to read from a file.
            Dim sr As StreamReader = New StreamReader(_DataFileServer, System.Text.Encoding.Default)
            ' ReadLine drops the line breaks, so the lines are joined with no separator. If
            ' reading fails, EinText stays empty and an empty page is built.
            Do While sr.EndOfStream <> True
                EinText = EinText & sr.ReadLine
            Loop
            sr.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        txthtmx1.Text = Nothing
        txthtmx1.Text = EinText
        ' Order matters: the client file is emptied, Entschluesseln3 processes txthtmx1 and leaves
        ' its result in xMyCodedText, and that text goes through txthtmx2 into the file.
        DateiSchreibenMenueClient()
        Entschluesseln3(txthtmx1.Text)
        txthtmx2.Text = xMyCodedText
        EinText = txthtmx2.Text
        DateiAufbauenMenueClient()
        WebBrowser1.Navigate(_DataFileClient)
        ' Messages are pumped until the browser has finished loading, because the file is deleted
        ' right after and must still be there while it loads. Under Mono the browser has no engine
        ' and never completes, so there the wait is skipped.
        While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete AndAlso Type.GetType("Mono.Runtime") Is Nothing
            Application.DoEvents()
        End While
        ' Deletion errors are ignored so that a file still locked by the browser does not
        ' interrupt the display.
        Try
            If File.Exists(_DataFileClient) Then
                File.Delete(_DataFileClient)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Treeview2_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView2.AfterExpand
        Dim i As Integer
        Dim hauptNode As TreeNode
        For i = 0 To TreeView2.Nodes.Count - 1
            hauptNode = TreeView2.Nodes(i)
            checkNode(hauptNode)
        Next

        e.Node.SelectedImageIndex = 1
        e.Node.ImageIndex = 1
    End Sub
    Private Sub TreeView2_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView2.AfterCollapse
        e.Node.SelectedImageIndex = 0
        e.Node.ImageIndex = 0
    End Sub
    Private Sub TreeView2_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TreeView2.AfterSelect 'Selectwert ermitteln
        ' The file name must be set before HilfeAufbauen, which writes and shows that file.
        _DataFileClient = userDir & "\MyFreeArchiv\Test" & txtzahl.Text & ".htm"
        WebBrowser1.Navigate("about:blank")
        Try
            HilfeAufbauen()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' This repeats the wait and the delete so the temporary file is also removed when
        ' HilfeAufbauen failed before its own cleanup.
        While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete AndAlso Type.GetType("Mono.Runtime") Is Nothing
            Application.DoEvents()
        End While
        If File.Exists(_DataFileClient) Then
            File.Delete(_DataFileClient)
        End If
    End Sub
    ''' <summary>
    ''' Opens the PDF with the program registered for it in the shell; a missing file gives a
    ''' message instead.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If File.Exists(userDir & "\MyFreeArchiv\SoftwaremietvertragMyFreeArchiv.pdf") Then
            Try
                Process.Start(userDir & "\MyFreeArchiv\SoftwaremietvertragMyFreeArchiv.pdf")
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, xProduktName)
            End Try
        Else
            MsgBox("SoftwaremietvertragMyFreeArchiv.pdf nicht vorhanden.", MsgBoxStyle.Critical, xProduktName)

        End If

    End Sub

    ''' <summary>
    ''' Same pattern as Button1_Click, for another PDF in the same folder.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If File.Exists(userDir & "\MyFreeArchiv\BestellungProzesshandbuchMyFreeArchiv.pdf") Then
            Try
                Process.Start(userDir & "\MyFreeArchiv\BestellungProzesshandbuchMyFreeArchiv.pdf")
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, xProduktName)
            End Try
        Else
            MsgBox("BestellungProzesshandbuchMyFreeArchiv.pdf nicht vorhanden.", MsgBoxStyle.Critical, xProduktName)

        End If
    End Sub
End Class
