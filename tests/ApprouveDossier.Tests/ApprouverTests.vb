''' <summary>
''' Tests approving folders through Form1 against Access's Trusted Locations keys under the current
''' user. Each test calls Fenetre.Cliquer to open a fresh form, set its folder, pick a version year
''' and click, and collect the message box captions. It then reads the keys back with
''' Registre.Chemins. The constructor and Dispose both delete the Office 16.0 and 12.0 keys, so each
''' test starts and ends without them.
''' </summary>
Public Class ApprouverTests
    Implements IDisposable

    Public Sub New()
        Registre.Effacer("16.0")
        Registre.Effacer("12.0")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Registre.Effacer("16.0")
        Registre.Effacer("12.0")
    End Sub

    <Fact>
    Public Sub DeuxDossiersPrennentLocation0PuisLocation1()
        ' Year 2016 maps to key 16.0, which must exist beforehand for approval to write anything.
        Registry.CurrentUser.CreateSubKey(Registre.Emplacements("16.0")).Close()
        Assert.Equal({"Approbation de dossier"}, Fenetre.Cliquer("2016", "/dossier/a\", "btnApprouve"))
        Assert.Equal({"Approbation de dossier"}, Fenetre.Cliquer("2016", "/dossier/b\", "btnApprouve"))
        ' Chemins lowercases subkey names: the first folder lands in location0 and the next in
        ' location1.
        Assert.Equal(New Dictionary(Of String, String) From {{"location0", "/dossier/a\"}, {"location1", "/dossier/b\"}},
                     Registre.Chemins("16.0"))
    End Sub

    <Fact>
    Public Sub UnDossierDejaApprouveEstRefuse()
        Registry.CurrentUser.CreateSubKey(Registre.Emplacements("16.0")).Close()
        Fenetre.Cliquer("2016", "/dossier/a\", "btnApprouve")
        ' The second click on the same folder shows a different caption and adds no LocationN.
        Assert.Equal({"Clé existante"}, Fenetre.Cliquer("2016", "/dossier/a\", "btnApprouve"))
        Assert.Equal(New Dictionary(Of String, String) From {{"location0", "/dossier/a\"}}, Registre.Chemins("16.0"))
    End Sub

    <Fact>
    Public Sub SansCleDAccessRienNEstEcrit()
        ' The error handler's message carries the program's title.
        Assert.Equal({"ApprouveDossier"}, Fenetre.Cliquer("2007", "/dossier/a\", "btnApprouve"))
        ' No 12.0 key exists for year 2007, so the click ends in the error handler and the key
        ' stays absent.
        Assert.Null(Registre.Chemins("12.0"))
    End Sub
End Class
