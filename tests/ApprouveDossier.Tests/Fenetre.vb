''' <summary>
''' Form1 as the program opens it, driven through its controls. Each message box that a click
''' shows is closed by a timer and its caption recorded in Messages.
''' </summary>
Public Class Fenetre
    Implements IDisposable

    Public ReadOnly Form As New ApprouveDossier.Form1()
    Public ReadOnly Messages As New List(Of String)

    Public Sub New()
        Form.Show()
        Application.DoEvents()
    End Sub

    Public Function Controle(Of T As Control)(nom As String) As T
        Return CType(Form.Controls(nom), T)
    End Function

    Public Sub Choisir(version As String)
        Controle(Of ComboBox)("cmbChoixVersion").SelectedItem = version
    End Sub

    Public Sub Cliquer(nom As String)
        Using minuteur As New Timer With {.Interval = 50}
            AddHandler minuteur.Tick,
                Sub()
                    For Each boite As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot Form).ToList()
                        Messages.Add(boite.Text)
                        boite.Close()
                    Next
                End Sub
            minuteur.Start()
            Controle(Of Button)(nom).PerformClick()
        End Using
    End Sub

    ''' <summary>Opens the window for this folder, picks the version, clicks, and returns the captions.</summary>
    Public Shared Function Cliquer(version As String, dossier As String, bouton As String) As List(Of String)
        Using fenetre As New Fenetre()
            fenetre.Form.StrDossier = dossier
            fenetre.Choisir(version)
            fenetre.Cliquer(bouton)
            Return fenetre.Messages
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
    End Sub
End Class
