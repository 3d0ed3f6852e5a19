<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The assembly turns off parallel runs, so no two tests share the registry keys or open forms at
''' once.
''' </summary>
Public Class FenetreTests

    <Fact>
    Public Sub LeDemarrageMontreLeDossierEtDesactiveLesBoutons()
        Dim dossier As String = Nothing, enLecture, boutonsActifs As Boolean
        ' The program's own start, closed once its main form is up.
        Using minuteur As New Timer With {.Interval = 50}
            ' Tick runs on the UI thread while the program's message loop pumps, so it can read
            ' and close the form.
            AddHandler minuteur.Tick,
                Sub()
                    For Each form In Application.OpenForms.OfType(Of ApprouveDossier.Form1)().ToList()
                        Dim boite = CType(form.Controls("txt_DossierActuel"), TextBox)
                        dossier = boite.Text
                        enLecture = boite.ReadOnly
                        boutonsActifs = form.Controls("btnApprouve").Enabled Or form.Controls("btnDesapprouve").Enabled
                        form.Close()
                    Next
                End Sub
            minuteur.Start()
            ' Invoke blocks until form.Close ends the main form and the loop returns.
            GetType(ApprouveDossier.Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        End Using
        ' The folder box shows StartupPath with a trailing backslash appended.
        Assert.Equal(Application.StartupPath & "\", dossier)
        Assert.True(enLecture)
        Assert.False(boutonsActifs)
    End Sub

    <Fact>
    Public Sub ChoisirUneVersionActiveLesBoutons()
        Using fenetre As New Fenetre()
            ' Buttons start disabled, so picking any version is what enables both.
            fenetre.Choisir("2010")
            Assert.True(fenetre.Controle(Of Button)("btnApprouve").Enabled)
            Assert.True(fenetre.Controle(Of Button)("btnDesapprouve").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub AideMontreLeMessageDAide()
        Using fenetre As New Fenetre()
            fenetre.Cliquer("btnAide")
            ' Help shows a single box whose caption is this text.
            Assert.Equal({"Utilitaire d'approbation VBA"}, fenetre.Messages)
        End Using
    End Sub
End Class
