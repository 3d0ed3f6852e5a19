' Registers or unregisters the program's own startup folder as a trusted location for a chosen
' Access version, by adding or deleting a LocationN subkey with a Path value under that version's
' Trusted Locations key in HKEY_CURRENT_USER. The load handler fixes the folder in StrDossier, and
' the combo box enables the two buttons. Each button handler resets Stoppeur, picks StrKeyGen from
' the combo text and scans indexes 0 to 100. Stoppeur is the shared flag that CleExiste,
' ValeurCleExiste and the unapprove loop use to end a scan once a matching Path is found.
Imports Microsoft.Win32

Public Class Form1

    ''' <summary>
    ''' Folder written as Path and compared against stored Path values; it always ends with a
    ''' backslash, so a Path stored without one never matches.
    ''' </summary>
    Public StrDossier As String
    ''' <summary>
    ''' Set to True once a Path equal to StrDossier is found; every scan checks it to stop, and each
    ''' button click clears it first.
    ''' </summary>
    Public Stoppeur As Boolean
    ''' <summary>
    ''' Trusted Locations key path under HKEY_CURRENT_USER for the selected version, set by each
    ''' button click before any registry access.
    ''' </summary>
    Public StrKeyGen As String

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo L0

        StrDossier = ""
        ' Startup path plus a trailing backslash, for example C:\App becomes C:\App\, is the exact
        ' text stored and compared as Path.
        StrDossier = Application.StartupPath & "\"
        StrKeyGen = ""
        Stoppeur = False

        txt_DossierActuel.Text = StrDossier


        Exit Sub
' Any error raised in the handler is shown as its message text, and the handler then ends.
L0:
        MsgBox (ErrorToString())


    End Sub

    Private Sub btnApprouve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApprouve.Click
        On Error GoTo L0
        Dim CheminMiseAJour As String = ""
        Dim RegKey As RegistryKey
        Dim i As Integer
        i = 0
        Stoppeur = False
        ' Only these four exact texts map to a key; any other text stops here with a message.
        Select Case cmbChoixVersion.Text
            Case "2007"
                StrKeyGen = "Software\Microsoft\Office\12.0\Access\Security\Trusted Locations"
            Case "2010"
                StrKeyGen = "Software\Microsoft\Office\14.0\Access\Security\Trusted Locations"
            Case "2013"
                StrKeyGen = "Software\Microsoft\Office\15.0\Access\Security\Trusted Locations"
            Case "2016"
                StrKeyGen = "Software\Microsoft\Office\16.0\Access\Security\Trusted Locations"
            Case Else
                MsgBox("Choix de version d'Access non reconnu.", vbCritical, "Utilitaire d'approbation VBA")
                Exit Sub
        End Select

        RegKey = Registry.CurrentUser.OpenSubKey(StrKeyGen, True)

        ' Stops at the first absent LocationN, so i is the first free index, and CleExiste runs
        ' the duplicate check only at that gap. If StrDossier is already stored, it returns True
        ' with Stoppeur set and the click ends without writing. Example: Location0 and Location1
        ' exist but Location2 does not, so the Path scan runs at i = 2 and, with no match,
        ' Location2 is created.
        For i = 0 To 100
            If CleExiste(StrKeyGen & "\Location" & i) = True Then
                If Stoppeur = True Then
                    RegKey.Close()
                    Exit Sub
                End If
            Else
                Exit For
            End If
        Next

        ' The parent key is closed and the new subkey is reopened writable by path before Path is
        ' set; the key returned by CreateSubKey is not kept.
        RegKey.CreateSubKey("Location" & i)
        RegKey.Close()
        RegKey = Registry.CurrentUser.OpenSubKey(StrKeyGen & "\Location" & i, True)
        RegKey.SetValue("Path", StrDossier)
        ' RegKey.Name is the full path starting with HKEY_CURRENT_USER, so the message shows that
        ' path followed by the stored folder.
        CheminMiseAJour = RegKey.Name & "\" & RegKey.GetValue("Path")
        RegKey.Close()
        MsgBox("Clé [ " & CheminMiseAJour & " ] crée avec succès.", vbInformation, "Approbation de dossier")

        Exit Sub
L0:
        MsgBox (ErrorToString())


    End Sub

    ''' <summary>
    ''' Returns True when the key exists, without checking its Path; only for an absent key does it
    ''' fall through to ValeurCleExiste and pass on its result. Returns False at once if Stoppeur is
    ''' already set.
    ''' </summary>
    Function CleExiste(StrKey As String) As Boolean

        On Error GoTo L0
        If Stoppeur = True Then Exit Function
        Dim RegKey As RegistryKey
        RegKey = Registry.CurrentUser.OpenSubKey(StrKey)
        If Not RegKey Is Nothing Then
            RegKey.Close()
            Return True
        Else
            CleExiste = False
        End If

        If ValeurCleExiste(StrKey) = True Then
            Return True
        End If

        Exit Function
L0:
        MsgBox (ErrorToString())

    End Function
    ''' <summary>
    ''' Scans Location0 to Location100 beside StrKey for a Path equal to StrDossier, opening each
    ''' read-only. On the first match it warns, sets Stoppeur and returns True; otherwise it returns
    ''' False after all 101 indexes.
    ''' </summary>
    Function ValeurCleExiste(StrKey As String) As Boolean

        On Error GoTo L0
        If Stoppeur = True Then Exit Function
        Dim iRegKey As Integer = 0
        Dim RegKey As RegistryKey

        Dim iDernierSlash As Integer = InStrRev(StrKey, "\")

        ' Drops the last segment, for example ...\Trusted Locations\Location2 becomes ...\Trusted
        ' Locations, so the scan covers the siblings of the key passed in.
        Dim StrValeurKey As String = Mid(StrKey, 1, iDernierSlash - 1)
        For iRegKey = 0 To 100
            RegKey = Registry.CurrentUser.OpenSubKey(StrValeurKey & "\Location" & iRegKey)
            If Not RegKey Is Nothing Then
                If CStr(RegKey.GetValue("Path")) = StrDossier Then
                    ValeurCleExiste = True
                    MsgBox("La valeur [" & RegKey.GetValue("Path") & "] existe déjà.", vbExclamation, "Clé existante")
                    Stoppeur = True
                    RegKey.Close()
                    Exit Function
                End If
                RegKey.Close()
            End If
        Next

        Exit Function
L0:
        MsgBox (ErrorToString())

    End Function

    Private Sub btnDesapprouve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesapprouve.Click

        On Error GoTo L0
        Dim CheminSuppr As String = ""
        Dim RegKey As RegistryKey
        Dim i As Integer
        i = 0
        Stoppeur = False
        Select Case cmbChoixVersion.Text
            Case "2007"
                StrKeyGen = "Software\Microsoft\Office\12.0\Access\Security\Trusted Locations"
            Case "2010"
                StrKeyGen = "Software\Microsoft\Office\14.0\Access\Security\Trusted Locations"
            Case "2013"
                StrKeyGen = "Software\Microsoft\Office\15.0\Access\Security\Trusted Locations"
            Case "2016"
                StrKeyGen = "Software\Microsoft\Office\16.0\Access\Security\Trusted Locations"
            Case Else
                MsgBox("Choix de version d'Access non reconnu.", vbCritical, "Utilitaire d'approbation VBA")
                Exit Sub
        End Select

        ' RegKey starts as the parent key and is then swapped for each LocationN key that has a
        ' Path; the Close after the loop releases whichever key it last held.
        RegKey = Registry.CurrentUser.OpenSubKey(StrKeyGen, True)

        For i = 0 To 100
            ' Registry.GetValue gives Nothing when the LocationN key or its Path is absent, and
            ' closes the key it opens.
            If Stoppeur = False AndAlso Not Registry.GetValue(Registry.CurrentUser.Name & "\" & StrKeyGen & "\Location" & i, "Path", Nothing) Is Nothing Then
                RegKey.Close()
                RegKey = Registry.CurrentUser.OpenSubKey(StrKeyGen & "\Location" & i, True)
                If CStr(RegKey.GetValue("Path")) = StrDossier Then
                    CheminSuppr = RegKey.Name & "\" & RegKey.GetValue("Path")
                    ' The key is deleted by path from HKEY_CURRENT_USER; the text for the message
                    ' is read from RegKey before the deletion.
                    Registry.CurrentUser.DeleteSubKey(StrKeyGen & "\Location" & i)
                    MsgBox("Clé [ " & CheminSuppr & " ] supprimée avec succès.", vbInformation, "Désapprobation de dossier")
                    ' Once this is set, every later index is skipped, so one click deletes at
                    ' most one LocationN. It also suppresses the absent message below.
                    Stoppeur = True
                End If
            End If
        Next
        RegKey.Close()
        ' Stoppeur stays False only when no LocationN among 0 to 100 held this folder.
        If Stoppeur <> True Then
            MsgBox("Clé pour [ " & StrDossier & " ] absente.", vbExclamation, "Désapprobation de dossier")
        End If

        Exit Sub
L0:
        MsgBox (ErrorToString())


    End Sub

    Private Sub btnAide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAide.Click
        On Error GoTo L0
        MsgBox("Cette application permet d'approuver le dossier en cours" & vbCrLf & _
                "pour l'exécution de code VBA - Access, ce qui élimine " & vbCrLf & _
                "les avertissements relatifs à la sécurité d'Office." & vbCrLf & vbCrLf & _
                "Cet utilitaire est particulièrement requis pour les usagers" & vbCrLf & _
                "d'Access Runtime mais l'application est aussi compatible avec" & vbCrLf & _
                "les versions complètes de Microsoft Office Access." & vbCrLf & vbCrLf & _
                "1- Sélectionner la version d'Access installée où vous voulez" & vbCrLf & _
                "    appliquer une approbation de dossier;" & vbCrLf & vbCrLf & _
                "2- Utiliser la commande [Approuver] puis fermer l'application." & vbCrLf & vbCrLf & _
                "Pour désinscrire l''approbation du dossier," & vbCrLf & _
                "utiliser la commande [Désapprouver]." & vbCrLf & vbCrLf & _
                "----------------------------------------------" & vbCrLf & _
                "J. Exemple, Société Exemple", vbInformation, "Utilitaire d'approbation VBA")
        Exit Sub
L0:

        MsgBox (ErrorToString())
    End Sub

    Private Sub cmbChoixVersion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChoixVersion.SelectedIndexChanged


        On Error GoTo L0
        ' Both buttons are enabled for any non-empty text; the click handlers themselves reject
        ' text that is not one of the four versions.
        If cmbChoixVersion.Text <> "" Then
            btnApprouve.Enabled = True
            btnDesapprouve.Enabled = True
        Else
            btnApprouve.Enabled = False
            btnDesapprouve.Enabled = False

        End If
        Exit Sub
L0:
        MsgBox (ErrorToString())
    End Sub
End Class
