' Shows a help manual as a topic tree beside an embedded web browser. Each selected topic's HTML
' is written to a temporary file under the user directory, shown in the browser and then deleted.
' On load the form reads a date from the operating-data table and passes it to the DLL's licence
' routine; the fifth underscore-separated field of the result becomes the flag xHileJN, and "N"
' limits which topic numbers can be shown and sets the window title. TreeView1 reads per-topic
' HTML files from the server path and passes them through Entschluesseln3, while TreeView2 reads
' HTML from the tblhilfe table. Both paths share xListe, the client file path and the
' write-then-append file helpers, which must be called in that order.
Imports System.IO
Imports System.Text
Imports System.Text.UTF8Encoding
Imports System.Text.ASCIIEncoding
Imports System.IO.Compression
Public Class frmhilfe
    Dim xa3 As String
    ''' <summary>
    ''' Recursively sets every descendant's icon to the index given by its Name, converted
    ''' implicitly to an integer, then overrides it with 1 for expanded nodes. The node passed in is
    ''' not changed itself, only its children and their subtrees.
    ''' </summary>
    Private Sub checkNode(ByVal pParentNode As TreeNode)
        For Each llNode As TreeNode In pParentNode.Nodes
            If CInt(llNode.Tag) = 1030 Then
            End If
            llNode.SelectedImageIndex = llNode.Name
            llNode.ImageIndex = llNode.Name

            If llNode.IsExpanded = True Then
                llNode.SelectedImageIndex = 1
                llNode.ImageIndex = 1
            End If
            checkNode(llNode)
        Next
    End Sub

    ''' <summary>
    ''' The form stays hidden until the licence check passes, so a failing check closes it without
    ''' ever showing it.
    ''' </summary>
    Private Sub frmhilfe_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Visible = False
        ProviderStandardFB()
        DatenlesenBetriebsdaten()

        Dim xLizenzInformation As String
        ' xxLizenzdatum must already be filled by DatenlesenBetriebsdaten. If the result has fewer
        ' than five "_" fields, index 4 is out of range, and the Catch treats that as a missing
        ' licence key.
        xLizenzInformation = MyFreeArchivDLL.MyFreeArchivDLLFunktion.ObjektStreamIMG.objekt_lizenzwandel_zeigen(xxLizenzdatum)
        deinString = Split(xLizenzInformation, "_")
        Try
            xHileJN = CStr(deinString(4))
        Catch ex As Exception
            MsgBox("Lizenzschlüssel-Fehler. Lizenzschlüssel muss eingespielt werden. Hilfe kann nicht angezeigt werden." & Chr(13) & "Bitte informieren Sie Ihren Softwarepartner.", MsgBoxStyle.Critical, xProduktName)
            Me.Close()
            Exit Sub
        End Try


        ' The counter starts at "0", so the first temporary client file is Test0.htm.
        txtzahl.Text = 0
        txtzahl.Visible = False
        txthtmx.Visible = False

        If xHileJN = "N" Then
            Me.Text = "Installationshandbuch für " & xProduktName
        Else
            Me.Text = "Prozesshandbuch für " & xProduktName
        End If


        ' Only TreeView1 is shown, so topics are taken from the server files and not from the
        ' table-driven TreeView2.
        TreeView1.Dock = DockStyle.Fill
        TreeView2.Visible = False

        Me.Visible = True
        Me.WindowState = FormWindowState.Maximized

    End Sub
    ''' <summary>
    ''' Resets the icons below every root node from their Names, then marks the node just expanded
    ''' with icon 1 (open). Root nodes other than e.Node keep their current icon.
    ''' </summary>
    Private Sub TreeView1_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterExpand
        Dim i As Integer
        Dim myNode As TreeNode
        i = TreeView1.Nodes.Count - 1
        For j As Integer = 0 To i
            myNode = TreeView1.Nodes(j)
            checkNode(myNode)
        Next

        e.Node.SelectedImageIndex = 1
        e.Node.ImageIndex = 1

    End Sub

    Private Sub TreeView1_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterCollapse
        e.Node.SelectedImageIndex = 0
        e.Node.ImageIndex = 0
    End Sub

    ''' <summary>
    ''' Reads gdatum of the operating-data row with ID 2 into xxLizenzdatum. If several rows match,
    ''' the last non-null value wins; if none matches, the previous value stays.
    ''' </summary>
    Sub DatenlesenBetriebsdaten()
        Dim xxSerial As String
        xxSerial = 2
        Try
            con.Open() 'Datenbank-Verbindung öffnen
            cmd.CommandText = "select * from tblbetriebsdaten where ID = " & xxSerial ' SQL Statement
            reader = cmd.ExecuteReader() ' SQL ausführen
            While (reader.Read()) ' Datensatz lesen
                If IsDBNull(reader("gdatum")) = False Then
                    xxLizenzdatum = RTrim(reader("gdatum"))
                End If
            End While
            reader.Close() ' Datenbank schließen
        Catch ex As Exception ' Fehlerroutine des Datenbank-Zugriffs
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Truncates the client file to empty by deleting it and writing Nothing. It also clears
    ''' xListe, so it must run before DateiAufbauenMenueClient fills xListe and appends it.
    ''' </summary>
    Public Sub DateiSchreibenMenueClient()
        xListe = Nothing
        ' Veraltete Mneü-Datei löschen
        If System.IO.File.Exists(_DataFileClient) = True Then
            System.IO.File.Delete(_DataFileClient)
        End If
        Try
            System.IO.File.WriteAllText(_DataFileClient, xListe, System.Text.Encoding.Default)
        Catch ex As Exception
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Appends whatever is in xListe; on its own it does not remove older content.
    ''' </summary>
    Public Sub DateiAppendMenueClient()
        Try
            System.IO.File.AppendAllText(_DataFileClient, xListe, System.Text.Encoding.Default)
        Catch ex As Exception
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Text buffer shared by the client and server write helpers. Each "Aufbauen" method fills it
    ''' right before appending.
    ''' </summary>
    Dim xListe As String
    Private _DataFileClient As String
    Private _DataFileServer As String
    ''' <summary>
    ''' Counts topics shown through HilfeAufbauen and is mirrored into txtzahl, which names the next
    ''' client file, so each such topic uses a new file name.
    ''' </summary>
    Dim xzahl As Integer
    Public Sub DateiAufbauenMenueClient()
        xListe = Nothing
        xListe = txthtmx2.Text

        DateiAppendMenueClient()
    End Sub
    ''' <summary>
    ''' Loads the fixed tblhilfe row with ID 5 into txthtmx. If the row is missing or its spalte2 is
    ''' null, the old text stays.
    ''' </summary>
    Public Sub HilfeDatenLesen()
        ProviderStandardFB()
        Try
            con.Open() 'Datenbank-Verbindung öffnen
            cmd.CommandText = "select * from tblhilfe where ID = 5" ' SQL Statement
            reader = cmd.ExecuteReader() ' SQL ausführen
            While (reader.Read()) ' Datensatz lesen
                If IsDBNull(reader("spalte2")) = False Then
                    txthtmx.Text = CStr(reader("spalte2"))
                End If
            End While
            reader.Close() ' Datenbank schließen
        Catch ex As Exception ' Fehler-Routine des Datenbank-Zugriffs
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' With flag "N", topic numbers above 1999 other than 6000 are replaced by 9999. For example,
    ''' 2500 becomes 9999, while 1500 and 6000 stay unchanged. A missing row or null spalte2 leaves
    ''' txthtmx with the previous topic's text.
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
            con.Open() 'Datenbank-Verbindung öffnen
            cmd.CommandText = "select * from tblhilfe where ID = @ID" ' SQL Statement
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID", xTag)
            reader = cmd.ExecuteReader() ' SQL ausführen
            While (reader.Read()) ' Datensatz lesen
                If IsDBNull(reader("spalte2")) = False Then
                    txthtmx.Text = CStr(reader("spalte2"))
                End If
            End While
            reader.Close() ' Datenbank schließen
        Catch ex As Exception ' Fehlerroutine des Datenbank-Zugriffs
            MsgBox(ex.Message)
        Finally
            con.Close()
        End Try
    End Sub
    Public Sub HilfeAufbauen()
        ' A Tag that is not numeric makes the conversion throw; the caller's Catch then shows the
        ' message.
        HilfeDatenLesenTag(CInt(TreeView2.SelectedNode.Tag.ToString))
        txthtmx2.Text = txthtmx.Text
        ' Empty the file first, then append txthtmx2, so the file holds only this topic.
        DateiSchreibenMenueClient()
        DateiAufbauenMenueClient()
        WebBrowser1.Navigate("about:blank")

        ' Wait the browser for complete document loading
        WebBrowser1.Navigate(_DataFileClient)
        ' Pumps the message loop until the browser has finished loading, so the file is not
        ' deleted while it is still being read.
        While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While
        Try
            ' Delete Transferdatei
            If System.IO.File.Exists(_DataFileClient) = True Then
                System.IO.File.Delete(_DataFileClient)
            End If
        Catch ex As Exception
            ' Fehler - nichts
        End Try
        ' The counter changes only here, so the next selection in TreeView2 writes Test<n+1>.htm.
        xzahl += 1
        txtzahl.Text = xzahl

    End Sub
    Public Sub HilfeAufbauenDatei()
    End Sub
    Public Sub DateiSchreibenMenueServer()
        ' Shows the server file path before that file is truncated to empty, in the same way as
        ' the client version.
        MsgBox(_DataFileServer)
        xListe = Nothing
        If System.IO.File.Exists(_DataFileServer) = True Then
            System.IO.File.Delete(_DataFileServer)
        End If
        Try
            System.IO.File.WriteAllText(_DataFileServer, xListe, System.Text.Encoding.Default)
        Catch ex As Exception
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
            Exit Sub
        End Try
    End Sub
    Public Sub DateiAppendMenueServer()
        Try
            System.IO.File.AppendAllText(_DataFileServer, xListe, System.Text.Encoding.Default)
        Catch ex As Exception
            MessageBox.Show("Beim Speichern ist ein Fehler aufgetreten ")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Appends the server file's own HTML from txthtmx1 back to the server path.
    ''' </summary>
    Public Sub DateiAufbauenMenueServer()
        xListe = Nothing
        xListe = txthtmx1.Text
        DateiAppendMenueServer()
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim xTagWert As Integer
        ' Implicit conversion of the Tag text to Integer; a Tag that is not numeric throws here
        ' before anything is loaded.
        xTagWert = TreeView1.SelectedNode.Tag.ToString
        ' Same number mapping as HilfeDatenLesenTag: with flag "N", 2500 becomes 9999, so
        ' Hilfe9999.htm is read.
        If xHileJN = "N" Then
            If xTagWert > 1999 Then
                If xTagWert = 6000 Then
                Else
                    xTagWert = 9999
                End If
            End If
        End If

        ' The client name reuses txtzahl, which this handler never increments, so repeated
        ' TreeView1 selections overwrite the same Test<n>.htm.
        _DataFileClient = userDir & "\MyFreeArchiv\Test" & txtzahl.Text & ".htm"
        _DataFileServer = dbpathserver & "Hilfe\Hilfe" & xTagWert & ".htm"

        txthtmx1.Text = Nothing
        WebBrowser1.Navigate("about:blank")

        WebBrowser1.DocumentText = Nothing

        Dim filausSTRING As String ' Datenstrom
        Try
            Dim oReader = New StreamReader(_DataFileServer, Encoding.Default)
            ' ReadLine drops line endings, so the lines are joined without breaks; "ab" and "cd"
            ' become "abcd". If reading fails, the message is shown and filausSTRING stays
            ' Nothing.
            Do While Not oReader.EndOfStream()
                filausSTRING = filausSTRING & oReader.ReadLine
            Loop
            oReader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        txthtmx1.Text = Nothing
        txthtmx1.Text = filausSTRING


        DateiSchreibenMenueClient()
        ' Entschluesseln3 returns nothing here; its result is read from the shared xMyCodedText on
        ' the next line.
        Entschluesseln3(txthtmx1.Text)
        ' verschlüsselten Text lesen
        txthtmx2.Text = xMyCodedText
        filausSTRING = txthtmx2.Text

        ' Appends txthtmx2 to the client file that DateiSchreibenMenueClient emptied above.
        DateiAufbauenMenueClient()

        ' Wait the browser for complete document loading
        WebBrowser1.Navigate(_DataFileClient)
        ' The file is deleted only after loading has finished; a failed delete is ignored and the
        ' file stays.
        While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While
        Try
            ' Lösch-Operation ausführen
            If System.IO.File.Exists(_DataFileClient) = True Then
                System.IO.File.Delete(_DataFileClient)
            End If
        Catch ex As Exception
            ' Fehler - nichts
        End Try

    End Sub

    Private Sub Treeview2_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView2.AfterExpand
        Dim i As Integer
        Dim myNode As TreeNode
        i = TreeView2.Nodes.Count - 1
        For j As Integer = 0 To i
            myNode = TreeView2.Nodes(j)
            checkNode(myNode)
        Next

        e.Node.SelectedImageIndex = 1
        e.Node.ImageIndex = 1

    End Sub

    Private Sub TreeView2_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView2.AfterCollapse
        e.Node.SelectedImageIndex = 0
        e.Node.ImageIndex = 0
    End Sub

    Private Sub TreeView2_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView2.AfterSelect
        ' Sets the client path from the current counter before HilfeAufbauen writes to it;
        ' HilfeAufbauen increments the counter only afterwards.
        _DataFileClient = userDir & "\MyFreeArchiv\Test" & txtzahl.Text & ".htm"

        ' Flush-Webbrowser-Fenster
        Me.WebBrowser1.Navigate("about:blank")
        ' Anzeigen des HTML-Textes aus Datenbank-Tabelle 
        Try
            ' Errors from HilfeAufbauen, for example a node without a numeric Tag, are shown as a
            ' message and the handler goes on.
            HilfeAufbauen()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Wait the browser for complete document loading
        While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            ' Waits again, because HilfeAufbauen may have thrown before its own wait.
            Application.DoEvents()
        End While
        ' Delete Transferdatei
        If System.IO.File.Exists(_DataFileClient) = True Then
            ' Removes the file if HilfeAufbauen's own delete failed silently or was never reached.
            System.IO.File.Delete(_DataFileClient)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        MsgBox("Bitte fordern Sie den Softwaremietvertrag per Mail an!", MsgBoxStyle.Information, xProduktName)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim xdirPdf417 As String = ""
        xdirPdf417 = userDir & "\MyFreeArchiv\BestellungProzesshandbuchMyFreeArchiv.pdf"

        If System.IO.File.Exists(xdirPdf417) = True Then
            Try
                ' Opens the PDF with the program Windows associates with its extension; a start
                ' failure is shown as a critical message.
                System.Diagnostics.Process.Start(xdirPdf417)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, xProduktName)
            End Try
        Else
            MsgBox("BestellungProzesshandbuchMyFreeArchiv.pdf nicht vorhanden.", MsgBoxStyle.Critical, xProduktName)
        End If
    End Sub

End Class
