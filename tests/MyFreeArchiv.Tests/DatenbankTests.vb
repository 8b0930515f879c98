Imports MyFreeArchiv

''' <summary>
''' The shipped schema and seed (004_MyFreeArchiv/src/MyFreeArchiv.sql) with the start-up updates
''' of LoginForm, and the id rule the forms rest on.
''' </summary>
Public Class DatenbankTests
    Implements IClassFixture(Of Testumgebung)

    ''' <summary>
    ''' xUnit creates one Testumgebung per test class and hands the same instance to every test
    ''' here, so rows written by one test stay visible to the next.
    ''' </summary>
    Private ReadOnly umgebung As Testumgebung

    ''' <summary>
    ''' xUnit constructs this class anew for every test, so ProviderStandardFB runs before each of
    ''' them.
    ''' </summary>
    Public Sub New(u As Testumgebung)
        umgebung = u
        ProviderStandardFB()
    End Sub

    <Fact>
    Public Sub StartUpdatesLaufenZweimalUndLegenDieSpaltenAn()
        Using m As New Meldungen(), anmeldung As New LoginForm()
            ' Running all five updates a second time on the already updated database checks that
            ' each one can be repeated, and after every call the shared connection con must be
            ' closed again.
            For lauf As Integer = 1 To 2
                anmeldung.Update8000()
                anmeldung.Update9000()
                anmeldung.Update10000()
                anmeldung.Update11000()
                anmeldung.Update12000()
                Assert.Equal(ConnectionState.Closed, con.State)
            Next
            ' No message may have been collected during either pass.
            Assert.Empty(m.Texte)
        End Using
        ' Columns and tables that only the updates create, read by the later code.
        umgebung.Sql("select count(spalte29), count(spalte40), count(spalte1099) from tbldokumente")
        umgebung.Sql("select count(spalte13) from tblpasswortstammsatz")
        umgebung.Sql("select count(spalte9) from tblwertemengen")
        umgebung.Sql("select count(*) from tbldokumentenart")
        umgebung.Sql("select count(*) from tblrechtepos")
    End Sub

    <Fact>
    Public Sub SeedIstUnlizenzierteFreewareMitDemo()
        Assert.Equal("demo", CStr(umgebung.Sql("select passwort from tblpasswortstammsatz where upper(benutzer) = 'DEMO'")).Trim())
        Assert.Equal("N", CStr(umgebung.Sql("select abglizenz from tblbetriebsdaten where id = 2")).Trim())
        Assert.Equal("A", CStr(umgebung.Sql("select spalte68 from tblbetriebsdaten where id = 2")).Trim())
        Assert.True(IsDBNull(umgebung.Sql("select gdatum from tblbetriebsdaten where id = 2")))
    End Sub

    <Fact>
    Public Sub NeueIdIstHoechsteIdPlusEins()
        Using anmeldung As New LoginForm()
            ' Emptying tbllog first makes the expected ids independent of log rows left by other
            ' tests: with no rows the next id is 1, and after a row with id 41 it is 41 + 1 = 42.
            umgebung.Sql("delete from tbllog")
            anmeldung.letzteIDermittelnLogbuch()
            Assert.Equal(1, xnewidlog)
            umgebung.Sql("insert into tbllog (id, funktion) values (41, 'x')")
            anmeldung.letzteIDermittelnLogbuch()
            Assert.Equal(42, xnewidlog)
        End Using
    End Sub

End Class
