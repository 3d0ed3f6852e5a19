''' <summary>
''' The Trusted Locations keys that the tests make and remove, in the registry that Mono serves.
''' </summary>
Public Module Registre

    Public Function Emplacements(office As String) As String
        Return "Software\Microsoft\Office\" & office & "\Access\Security\Trusted Locations"
    End Function

    Public Sub Effacer(office As String)
        Registry.CurrentUser.DeleteSubKeyTree(Emplacements(office), False)
    End Sub

    ''' <summary>The LocationN names under the key with their Path values, Nothing if the key is absent.</summary>
    Public Function Chemins(office As String) As Dictionary(Of String, String)
        Using cle = Registry.CurrentUser.OpenSubKey(Emplacements(office))
            If cle Is Nothing Then Return Nothing
            Return cle.GetSubKeyNames().ToDictionary(Function(n) n.ToLowerInvariant(), Function(n) CStr(cle.OpenSubKey(n).GetValue("Path")))
        End Using
    End Function
End Module
