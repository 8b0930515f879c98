Imports System.Diagnostics
Imports MyFreeArchiv

''' <summary>
''' MyFreeArchiv.exe's start (LoginForm): start-up, login, main menu, licence entry, call files and
''' logout, driven through LoginForm's own handlers on a fresh database.
''' </summary>
Public Class LoginTests
    Implements IClassFixture(Of Testumgebung)

    Private ReadOnly umgebung As Testumgebung

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this constructor resets the program's
    ''' module-level login values before each one: user id "1", user "Administrator", flag "N", and
    ''' the rest cleared. It also empties tblanmeldung, so session counts start from zero.
    ''' </summary>
    Public Sub New(u As Testumgebung)
        umgebung = u
        xpwid = "1"
        xbenutzer = "Administrator"
        xAnmeldungOK = "N"
        gid = Nothing
        dmsgruppekriegfb = Nothing
        dmsnamekriegfb = Nothing
        dmsidkriegfb = Nothing
        dmsspalte = Nothing
        xDokumentenRechte = Nothing
        umgebung.Sql("delete from tblanmeldung")
    End Sub

    ''' <summary>A login form after its start-up (Timer8, Timer9: database updates, user list).</summary>
    Private Function Anmeldemaske() As LoginForm
        ' Show starts the form's start-up timers. The loop below pumps events until they have
        ' filled the user list.
        Dim f As New LoginForm()
        f.Show()
        ' If the list never fills, the form is still returned after 20 s, so the test's assertions
        ' fail instead of the test hanging.
        Dim ende As Date = Date.Now.AddSeconds(20)
        Do Until f.ComboBox1.Items.Count > 0 OrElse Date.Now > ende
            Meldungen.Warten(100)
        Loop
        ' Pumps a little longer after the list appears, so that events queued right after the fill
        ' still run before the test drives the form.
        Meldungen.Warten(200)
        Return f
    End Function

    ''' <summary>
    ''' Acts as a user would: it picks the seeded user "Demo", types the password and clicks OK. Any
    ''' message box that the click shows is answered only if a Meldungen is open around the call.
    ''' </summary>
    Private Sub Anmelden(f As LoginForm, passwort As String)
        f.ComboBox1.SelectedItem = "Demo"
        f.PasswordTextBox.Text = passwort
        f.OK.PerformClick()
    End Sub

    ''' <summary>
    ''' SingleOrDefault throws if two main menus are open. This way a leftover window cannot pass
    ''' for this test's one, and Nothing means no menu was opened.
    ''' </summary>
    Private Shared Function Hauptmenue() As frmhauptmenue
        Return Application.OpenForms.OfType(Of frmhauptmenue)().SingleOrDefault()
    End Function

    ''' <summary>
    ''' Skips Nothing and already disposed forms. Finally blocks can therefore pass forms that were
    ''' never created or that the code under test has already closed.
    ''' </summary>
    Private Shared Sub Schliessen(ParamArray formulare As Form())
        For Each f As Form In formulare
            If f IsNot Nothing AndAlso Not f.IsDisposed Then f.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' The start imports the document groups of CBGruppe.csv and the field list DataMapper.csv that
    ''' ships with the program: extended properties (group 2) on columns of tbldokumente.
    ''' </summary>
    <Fact>
    Public Sub StartAktualisiertDatenbankUndZeigtAnmeldung()
        ' A header row plus one group row. The second field, KUNDE, is what the assertion below
        ' reads back from tblcbgruppe.spalte2 for the group Kundenakte.
        File.WriteAllLines(Path.Combine(umgebung.Ordner, "CBGruppe.csv"), {"s1;s2;s3;s4;s5;ablage", "Kundenakte;KUNDE;1;J;spalte30;nein"})
        ' Uses the field list from the program's source tree, so the check below covers the
        ' shipped group-2 entries.
        File.Copy(Path.Combine(Testumgebung.Projekt, "004_MyFreeArchiv", "src", "DataMapper.csv"), Path.Combine(umgebung.Ordner, "DataMapper.csv"), True)
        Dim f As LoginForm = Nothing
        Try
            Using m As New Meldungen()
                f = Anmeldemaske()
                ' The start-up, including both imports, must run without showing a single message
                ' box.
                Assert.Empty(m.Texte)
            End Using
            Assert.Contains("Demo", f.ComboBox1.Items.Cast(Of Object).Select(Function(o) CStr(o)))
            Assert.False(f.lbldb.Visible)
            Assert.Equal(FormWindowState.Normal, f.WindowState)
            Assert.Equal(370, f.Height)
            Assert.Equal("KUNDE", CStr(umgebung.Sql("select spalte2 from tblcbgruppe where spalte1 = 'Kundenakte'")).Trim())
            ' The imported csv leaves an x-prefixed file behind. Only its existence is checked,
            ' not whether the original name is gone.
            Assert.True(File.Exists(Path.Combine(umgebung.Ordner, "xCBGruppe.csv")))
            ' The shipped field list must produce group-2 rows in tblwertemengen with spalte9
            ' between 1001 and 1099.
            Assert.True(CInt(umgebung.Sql("select count(*) from tblwertemengen where spalte5 = '2' and spalte9 between 1001 and 1099")) > 0)
            ' Each group-2 row must name an existing tbldokumente column, checked against
            ' rdb$relation_fields. The name must also be "spalte" plus its spalte9. For example,
            ' spalte9 1001 needs spalte6 = 'spalte1001' and a column SPALTE1001. Any row that
            ' breaks this is counted, and the count must be 0.
            Assert.Equal(0, CInt(umgebung.Sql("select count(*) from tblwertemengen w where spalte5 = '2' and not exists (select 1 from rdb$relation_fields f where f.rdb$relation_name = 'TBLDOKUMENTE' and trim(f.rdb$field_name) = upper(trim(w.spalte6)) and w.spalte6 = 'spalte' || w.spalte9)")))
            Assert.True(File.Exists(Path.Combine(umgebung.Ordner, "xDataMapper.csv")))
        Finally
            Schliessen(f)
        End Try
    End Sub

    <Fact>
    Public Sub UpdateFelderOhneCsvLassenVerbindungZu()
        Dim f = Anmeldemaske()
        Try
            ' Calls both update routines directly after start-up. Whatever path they take, the
            ' shared connection con must be Closed afterwards.
            f.UpdateFelderErweiterteEigenschaften()
            f.UpdateFelderCBGRUPPE()
            Assert.Equal(ConnectionState.Closed, con.State)
        Finally
            Schliessen(f)
        End Try
    End Sub

    ''' <summary>A CBGruppe.csv that another program holds open keeps the stored groups.</summary>
    <Fact>
    Public Sub GesperrteCsvLaesstDieGruppenStehen()
        Dim f = Anmeldemaske()
        Dim csv As String = Path.Combine(umgebung.Ordner, "CBGruppe.csv")
        File.WriteAllLines(csv, {"s1;s2;s3;s4;s5;ablage", "Lieferakte;LIEFERANT;1;J;spalte30;nein"})
        ' Puts a stored group in the table, so the count taken next is above zero and any removal
        ' of stored groups would show as a change.
        umgebung.Sql("insert into tblcbgruppe (id, spalte1, spalte2, ablage) values (990, 'Kundenakte', 'KUNDE', 'nein')")
        Dim vorher As Integer = CInt(umgebung.Sql("select count(*) from tblcbgruppe"))
        Try
            ' FileShare.None keeps every other open of the csv from succeeding, reading included,
            ' until this Using ends.
            Using gesperrt As New FileStream(csv, FileMode.Open, FileAccess.ReadWrite, FileShare.None), m As New Meldungen()
                f.UpdateFelderCBGRUPPE()
                ' The failed read must be reported exactly once.
                Assert.Single(m.Texte)
            End Using
            Assert.Equal(vorher, CInt(umgebung.Sql("select count(*) from tblcbgruppe")))
        Finally
            ' Removes the csv so no later start of the form imports it.
            File.Delete(csv)
            Schliessen(f)
        End Try
    End Sub

    <Fact>
    Public Sub DemoWirdAngemeldet()
        ' As on the first login: no user in the registry yet.
        Using schluessel = My.Computer.Registry.CurrentUser.OpenSubKey("Software\MyFreeArchiv\User", True)
            ' Passing False makes DeleteValue ignore a value that is absent. Flush writes the
            ' change before the form reads the key.
            schluessel.DeleteValue("Benutzer", False)
            schluessel.DeleteValue("Benutzername", False)
            schluessel.Flush()
        End Using
        Dim f = Anmeldemaske()
        Try
            ' The user takes a while to type: what the start wrote to the registry is on disk by then.
            Meldungen.Warten(3500)
            Using m As New Meldungen()
                Anmelden(f, "demo")
                Meldungen.Warten(500)
                ' The login has to pass without any message box.
                Assert.Empty(m.Texte)
            End Using
            Assert.False(f.Visible)
            Assert.True(Hauptmenue().Visible)
            Dim id As String = CStr(umgebung.Sql("select id from tblpasswortstammsatz where benutzer = 'Demo'")).Trim()
            ' The login writes its session with serialnr built as user id, "--", machine name. For
            ' example, id 1 on machine PC1 gives "1--PC1", and exactly one such row must exist.
            Assert.Equal(1, CInt(umgebung.Sql("select count(*) from tblanmeldung where serialnr = @p0", id & "--" & My.Computer.Name)))
            Assert.True(CInt(umgebung.Sql("select count(*) from tbllog where funktion = 'Anmeldung' and benutzer = 'Demo'")) > 0)
            ' MyFreeArchivSynchro, started 2 s after the login, reads the user for its imports in a
            ' process of its own.
            Dim skript As String = Path.Combine(umgebung.Ordner, "benutzer.cs")
            ' A C# script for Mono's csharp shell. It prints both registry values, each followed
            ' by a space. For id 1 the output is "1 Demo ", which Trim turns into the expected "1
            ' Demo".
            File.WriteAllText(skript, "foreach (var n in new[] {""Benutzer"", ""Benutzername""}) System.Console.Write(Microsoft.Win32.Registry.GetValue(@""HKEY_CURRENT_USER\Software\MyFreeArchiv\User"", n, null) + "" "");")
            Assert.Equal(id & " Demo", Testumgebung.Ausfuehren("csharp", """" & skript & """").Trim())
        Finally
            ' Timer1 and Timer4 are still running after the login. They are stopped before the
            ' forms are disposed so they cannot tick during cleanup.
            f.Timer1.Enabled = False
            f.Timer4.Enabled = False
            Schliessen(Hauptmenue(), f)
        End Try
    End Sub

    ''' <summary>
    ''' Demo's document rights (group 1 of the seed) let the archive window, opened from the main
    ''' menu, show the registers that hold documents, not only the root.
    ''' </summary>
    <Fact>
    Public Sub DemoSiehtImArchivRegisterUndDokumente()
        ' Three registers, passed unchanged to umgebung.Aktenplan. The third field of the Kunden
        ' line, 24, is the register the document below is filed under.
        Dim plan As String = "Archiv,0,22,0,-1," & vbCrLf & "Eingang,1,23,0,0," & vbCrLf & "Kunden,1,24,0,1," & vbCrLf
        umgebung.Aktenplan(plan)
        Dim f = Anmeldemaske()
        Dim archiv As frmmivinia = Nothing
        Try
            Using m As New Meldungen()
                ' The document is stored before the login, so the archive window finds it on its
                ' first load.
                ArchivTests.Dokument(umgebung, 1, "4711", "24", "Brief 1.pdf", New Byte() {1})
                Anmelden(f, "demo")
                Meldungen.Warten(300)
                f.Timer1.Enabled = False
                f.Timer4.Enabled = False
                Hauptmenue().btnmivinia.PerformClick()
                Meldungen.Warten(300)
                ' Single requires exactly one archive window, the one the button opened.
                archiv = Application.OpenForms.OfType(Of frmmivinia)().Single()
                Assert.Empty(m.Texte)
            End Using
            ' Alle flattens the tree. All three registers must appear in this order, not only the
            ' root "Archiv".
            Assert.Equal({"Archiv", "Eingang", "Kunden"}, ArchivTests.Alle(archiv.TreeView1.Nodes).Select(Function(n) n.Text).ToArray())
            archiv.TreeView1.SelectedNode = ArchivTests.Knoten(archiv, "Kunden")
            ' The grid shows the file name in upper case without its type: "Brief 1.pdf" becomes
            ' "BRIEF 1".
            Assert.Equal("BRIEF 1", archiv.DGVForm1.Rows(0).Cells("tlfilename1").Value)
        Finally
            Schliessen(archiv, Hauptmenue(), f)
        End Try
    End Sub

    <Fact>
    Public Sub FalschesKennwortUndLeereAuswahlWerdenAbgewiesen()
        Dim f = Anmeldemaske()
        Try
            Using m As New Meldungen()
                Anmelden(f, "falsch")
                ' Clearing the selection makes the second click fail on the empty user, even
                ' though the password is right.
                f.ComboBox1.SelectedIndex = -1
                f.PasswordTextBox.Text = "demo"
                f.OK.PerformClick()
                ' Both rejections are reported in order, each with its own text.
                Assert.Equal({"Bitte zuerst richtigen Benutzer und Passwort eingeben!", "Bitte zuerst Benutzer und Passwort eingeben!"}, m.Texte)
            End Using
            Assert.True(f.Visible)
            Assert.Equal(0, CInt(umgebung.Sql("select count(*) from tblanmeldung")))
        Finally
            Schliessen(f)
        End Try
    End Sub

    <Fact>
    Public Sub HauptmenueOeffnetJedesFormular()
        Dim f = Anmeldemaske()
        Try
            Using m As New Meldungen()
                ' DMS-Zuordnung asks for the mode first.
                m.Dialog = Sub(d) DirectCast(d, frmzuordnung).OK.PerformClick()
                Anmelden(f, "demo")
                Meldungen.Warten(300)
                f.Timer1.Enabled = False
                f.Timer4.Enabled = False
                Assert.True(Hauptmenue() IsNot Nothing, String.Join(" | ", m.Texte))
                ' The help button is left for the end because it shows a message instead of
                ' opening a form.
                For Each knopf As Button In Hauptmenue().Controls.OfType(Of Button)().Where(Function(b) b.Name <> "btnhilfe")
                    ' Comparing the open forms before and after each click isolates the one form
                    ' the button opened. Exactly one new visible form must appear.
                    Dim vorher = Application.OpenForms.Cast(Of Form)().ToList()
                    knopf.PerformClick()
                    Meldungen.Warten(200)
                    Dim neu = Application.OpenForms.Cast(Of Form)().Except(vorher).ToList()
                    Assert.True(neu.Count = 1 AndAlso neu(0).Visible, knopf.Text & ": " & String.Join(" | ", m.Texte))
                    ' frmdbpfad ends the program when it is closed, so it is only disposed.
                    If neu(0).Name <> "frmdbpfad" Then neu(0).Close()
                    Schliessen(neu(0))
                Next
                Assert.Empty(m.Texte)
                Hauptmenue().btnhilfe.PerformClick()
                ' No MyFreeArchivMasken.exe is present here, so the help button shows exactly one
                ' message about it.
                Assert.Contains("MyFreeArchivMasken.exe nicht vorhanden", m.Texte.Single())
            End Using
        Finally
            Schliessen(Hauptmenue(), f)
        End Try
    End Sub

    <Fact>
    Public Sub LizenzschluesselWirdGespeichertAberNichtAngenommen()
        Dim f = Anmeldemaske()
        ' Sets the licence flag on row 2 so that f.Lizenz() asks for a key.
        umgebung.Sql("update tblbetriebsdaten set abglizenz = 'J' where id = 2")
        Try
            Using m As New Meldungen()
                ' Answers the key dialog by typing into its only TextBox and confirming. Single
                ' throws if the dialog has more or fewer than one TextBox.
                m.Dialog = Sub(d)
                               d.Controls.OfType(Of TextBox)().Single().Text = "ABCDE-12345"
                               d.DialogResult = DialogResult.OK
                           End Sub
                f.Lizenz()
                f.btnlizenz.PerformClick()
                ' Two messages come up. The second starts with the key error and ends with what
                ' objekt_lizenz_zeigen returns for xdbpathpruef.
                Assert.Equal(2, m.Texte.Count)
                Assert.StartsWith("Lizenzschlüssel-Fehler", m.Texte(1))
                Assert.EndsWith(MyFreeArchivDLL.MyFreeArchivDLLFunktion.ObjektStreamIMG.objekt_lizenz_zeigen(xdbpathpruef), m.Texte(1))
            End Using
            ' The rejected key is still stored in gdatum of row 2, and the login button stays
            ' disabled.
            Assert.Equal("ABCDE-12345", CStr(umgebung.Sql("select gdatum from tblbetriebsdaten where id = 2")).Trim())
            Assert.False(f.OK.Enabled)
        Finally
            ' Restores row 2 so later tests start unlicensed and without a key.
            umgebung.Sql("update tblbetriebsdaten set abglizenz = 'N', gdatum = NULL where id = 2")
            Schliessen(f)
        End Try
    End Sub

    <Fact>
    Public Sub AufrufdateiOeffnetArchivFuerDasObjekt()
        Dim ordner As String = Path.Combine(umgebung.Daten, "DMS")
        Dim datei As String = Path.Combine(ordner, "DMS.4711.txt")
        Dim f = Anmeldemaske()
        Dim archiv As Form = Nothing
        Try
            Using m As New Meldungen()
                Anmelden(f, "demo")
                Meldungen.Warten(300)
                f.Timer1.Enabled = False
                ' The call file's fields are separated by "~". The archive must show 4711 as ID,
                ' "Müller GmbH, Hamburg" as the long name, KUNDE as the group, "Müller" as the
                ' short name and spalte30 as the column.
                File.WriteAllText(datei, "4711~Müller GmbH, Hamburg~KUNDE~Müller~4711~spalte30~")
                ' A 100 ms interval lets Timer4 find the file within the following one-second
                ' wait.
                f.Timer4.Interval = 100
                Meldungen.Warten(1000)
                archiv = Application.OpenForms.OfType(Of frmmivinia)().Single()
                Assert.Empty(m.Texte)
            End Using
            Dim a = DirectCast(archiv, frmmivinia)
            Assert.Equal("4711", a.txtID.Text)
            Assert.Equal("KUNDE", a.txtgruppe.Text)
            Assert.Equal("Müller", a.txtkdkurz.Text)
            Assert.Equal("Müller GmbH, Hamburg", a.txtkdlang.Text)
            Assert.Equal("spalte30", a.txtdbspalte.Text)
            ' The call file is consumed once the archive window has opened.
            Assert.False(File.Exists(datei))
        Finally
            f.Timer4.Enabled = False
            Schliessen(archiv, Hauptmenue(), f)
        End Try
    End Sub

    <Fact>
    Public Sub AufrufdateiWartetSolangeStopdateiDa()
        Dim ordner As String = Path.Combine(umgebung.Daten, "DMS")
        Dim datei As String = Path.Combine(ordner, "DMS.4712.txt")
        Dim stopp As String = Path.Combine(ordner, "xStopMaskenaufruf.txt")
        Dim f = Anmeldemaske()
        Try
            File.WriteAllText(stopp, "")
            File.WriteAllText(datei, "4712~Lang~KUNDE~Kurz~4712~spalte30~")
            f.Timer4.Interval = 100
            ' Enabled by hand here because no login has started Timer4.
            f.Timer4.Enabled = True
            Meldungen.Warten(500)
            Assert.True(File.Exists(datei))
            ' While the stop file exists, Timer4 leaves the call file in place, turns itself off
            ' and hands over to Timer5.
            Assert.False(f.Timer4.Enabled)
            Assert.True(f.Timer5.Enabled)
        Finally
            f.Timer4.Enabled = False
            f.Timer5.Enabled = False
            File.Delete(stopp)
            File.Delete(datei)
            Schliessen(f)
        End Try
    End Sub

    ''' <summary>
    ''' Abmeldung ends the program (End), so it runs in a process of its own: Mono's csharp shell
    ''' loads MyFreeArchiv.exe (its dependencies from the test's bin folder) and calls it as the main
    ''' menu does.
    ''' </summary>
    <Fact>
    Public Sub AbmeldungLoeschtSitzungen()
        ' A session row in the same serialnr format the login writes ("1--" plus machine name).
        ' Abmeldung must remove it.
        umgebung.Sql("insert into tblanmeldung (id, benutzerid, benutzer, serialnr, art) values (90, '1', 'Demo', @p0, 'Anmeldung')", "1--" & My.Computer.Name)
        ' A file in the user's TMP folder that Abmeldung must delete.
        Dim tmp As String = Path.Combine(Environment.GetEnvironmentVariable("USERPROFILE"), "MyFreeArchiv", "TMP", "bild.jpg")
        File.WriteAllText(tmp, "x")
        Dim skript As String = Path.Combine(umgebung.Ordner, "abmelden.cs")
        ' The trailing "/" lets the script append file names directly.
        Dim bin As String = Path.GetDirectoryName(GetType(LoginForm).Assembly.Location) & "/"
        ' In order, the script resolves dependencies by their simple name from the test's bin
        ' folder, loads the exe and calls the static ProviderStandardFB with no target. Only then
        ' does it create a LoginForm and invoke Abmeldung with "Abmeldung".
        File.WriteAllText(skript,
            "System.AppDomain.CurrentDomain.AssemblyResolve += (s, e) => System.Reflection.Assembly.LoadFrom(@""" & bin & """ + new System.Reflection.AssemblyName(e.Name).Name + "".dll"");" & vbLf &
            "var a = System.Reflection.Assembly.LoadFrom(@""" & bin & "MyFreeArchiv.exe"");" & vbLf &
            "a.GetType(""MyFreeArchiv.Module1"").GetMethod(""ProviderStandardFB"").Invoke(null, null);" & vbLf &
            "var t = a.GetType(""MyFreeArchiv.LoginForm"");" & vbLf &
            "t.GetMethod(""Abmeldung"").Invoke(System.Activator.CreateInstance(t), new object[] { ""Abmeldung"" });" & vbLf)
        ' The run counts as passing when the shell's output contains no "Exception".
        Assert.DoesNotContain("Exception", Testumgebung.Ausfuehren("csharp", "-r:System.Windows.Forms.dll """ & skript & """"))
        Assert.Equal(0, CInt(umgebung.Sql("select count(*) from tblanmeldung")))
        Assert.Equal(1, CInt(umgebung.Sql("select count(*) from tbllog where funktion = 'Abmeldung'")))
        Assert.False(File.Exists(tmp))
    End Sub

End Class
