''' <summary>
''' Tests removing approved folders with year 2013, whose keys sit under Office 15.0. The
''' constructor deletes that key and recreates it empty, so each test approves its own folders
''' first. It then clicks btnDesapprouve and compares the remaining LocationN subkeys through
''' Registre.Chemins.
''' </summary>
Public Class DesapprouverTests
    Implements IDisposable

    Public Sub New()
        Registre.Effacer("15.0")
        Registry.CurrentUser.CreateSubKey(Registre.Emplacements("15.0")).Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Registre.Effacer("15.0")
    End Sub

    <Fact>
    Public Sub ChaqueDossierSeRetireSansToucherLAutre()
        Fenetre.Cliquer("2013", "/dossier/a\", "btnApprouve")
        Fenetre.Cliquer("2013", "/dossier/b\", "btnApprouve")
        Assert.Equal({"Désapprobation de dossier"}, Fenetre.Cliquer("2013", "/dossier/a\", "btnDesapprouve"))
        ' Removing location0 leaves location1 under its old name, with no renumbering.
        Assert.Equal(New Dictionary(Of String, String) From {{"location1", "/dossier/b\"}}, Registre.Chemins("15.0"))
        ' Location0 is gone: the folder under Location1 is still found and removed.
        Assert.Equal({"Désapprobation de dossier"}, Fenetre.Cliquer("2013", "/dossier/b\", "btnDesapprouve"))
        ' The key itself remains with no subkeys, so Chemins returns an empty dictionary rather
        ' than Nothing.
        Assert.Empty(Registre.Chemins("15.0"))
    End Sub

    <Fact>
    Public Sub UnDossierAbsentNeChangeAucuneCle()
        Fenetre.Cliquer("2013", "/dossier/a\", "btnApprouve")
        ' A folder that was never approved still gets the same caption, and location0 is left
        ' untouched.
        Assert.Equal({"Désapprobation de dossier"}, Fenetre.Cliquer("2013", "/dossier/b\", "btnDesapprouve"))
        Assert.Equal(New Dictionary(Of String, String) From {{"location0", "/dossier/a\"}}, Registre.Chemins("15.0"))
    End Sub
End Class
