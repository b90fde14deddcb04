Imports Microsoft.Win32


''' <summary>
''' The shared helpers work only on paths under HKEY_CLASSES_ROOT, while the instance method at the
''' end reads HKEY_LOCAL_MACHINE.
''' </summary>
Public Class funz_regedit

#Region "REGISTRY"

    ''' <summary>
    ''' Returns without changes when key1 is missing. Otherwise it empties or creates key2, copies
    ''' key1's subkeys and their values into it, and deletes key1 with its whole tree. Values stored
    ''' directly on key1 are not copied.
    ''' </summary>
    Public Shared Sub Rinomina_Key(ByVal key1 As String, ByVal key2 As String)

        ' Cancella il target se non esiste e lo ricrea
        ' Verifica se la key esiste
        Dim reg As RegistryKey = Registry.ClassesRoot.OpenSubKey(key1, False)
        If IsNothing(reg) Then
            ' La key non esiste
            Exit Sub
        End If

        ' Verifica se la key target esiste
        reg = Registry.ClassesRoot.OpenSubKey(key2, True)
        If IsNothing(reg) Then
            'La key destino non esiste, la crea
            Dim regnew As RegistryKey = Registry.ClassesRoot.CreateSubKey(key2)
        Else
            'La key destino esiste, cancella tutto quanto e la ricrea
            Registry.ClassesRoot.DeleteSubKeyTree(key2)
            Dim regnew As RegistryKey = Registry.ClassesRoot.CreateSubKey(key2)
        End If

        ' Copia tutto il ramo da key1 a key2
        Copia_Albero(key1, key2)

        ' Elimina il ramo
        Registry.ClassesRoot.DeleteSubKeyTree(key1)

    End Sub

    ''' <summary>
    ''' Takes the same steps as Rinomina_Key without the final delete, so key1 stays as it was.
    ''' </summary>
    Public Shared Sub Copia_Key(ByVal key1 As String, ByVal key2 As String)

        ' Cancella il target se non esiste e lo ricrea
        ' Verifica se la key esiste
        Dim reg As RegistryKey = Registry.ClassesRoot.OpenSubKey(key1, False)
        If IsNothing(reg) Then
            ' La key non esiste
            Exit Sub
        End If

        ' Verifica se la key target esiste
        reg = Registry.ClassesRoot.OpenSubKey(key2, True)
        If IsNothing(reg) Then
            'La key destino non esiste, la crea
            Dim regnew As RegistryKey = Registry.ClassesRoot.CreateSubKey(key2)
        Else
            'La key destino esiste, cancella tutto quanto e la ricrea
            Registry.ClassesRoot.DeleteSubKeyTree(key2)
            Dim regnew As RegistryKey = Registry.ClassesRoot.CreateSubKey(key2)
        End If

        ' Copia tutto il ramo da key1 a key2
        Copia_Albero(key1, key2)

    End Sub

    Public Shared Sub Elimina_Key(ByVal key1 As String)

        ' Verifica se la key esiste
        Dim reg As RegistryKey = Registry.ClassesRoot.OpenSubKey(key1, False)
        ' The existence check comes first because DeleteSubKeyTree throws when the key is missing.
        If IsNothing(reg) Then
            ' La key non esiste
            Exit Sub
        End If

        ' Elimina il ramo
        Registry.ClassesRoot.DeleteSubKeyTree(key1)

    End Sub

    ''' <summary>
    ''' Copies depth-first: for each subkey of key1 it creates the same name under key2, copies that
    ''' subkey's values, then recurses into it. Child paths are the parent path plus the name and a
    ''' backslash, so "a\" with subkey "b" gives "a\b\".
    ''' </summary>
    Private Shared Sub Copia_Albero(ByVal key1 As String, ByVal key2 As String)

        ' Apertura chiave da copiare
        Dim reg1 As RegistryKey = Registry.ClassesRoot.OpenSubKey(key1, False)

        ' Chi viene sovrascritto
        Dim reg2 As RegistryKey = Registry.ClassesRoot.OpenSubKey(key2, True)

        For i As Integer = 0 To reg1.SubKeyCount - 1

            Dim regnew As RegistryKey = reg2.CreateSubKey(reg1.GetSubKeyNames(i))

            Copia_Valori(key1 & reg1.GetSubKeyNames(i) & "\", key2 & reg1.GetSubKeyNames(i) & "\")
            Copia_Albero(key1 & reg1.GetSubKeyNames(i) & "\", key2 & reg1.GetSubKeyNames(i) & "\")
            regnew.Close()

        Next
        reg1.Close()
        reg2.Close()

    End Sub

    ''' <summary>
    ''' Each value is copied under its own name, replacing any value of that name already on key2.
    ''' </summary>
    Private Shared Sub Copia_Valori(ByVal key1 As String, ByVal key2 As String)

        ' Apertura chiave da copiare
        Dim reg1 As RegistryKey = Registry.ClassesRoot.OpenSubKey(key1, False)

        ' Chi viene sovrascritto
        Dim reg2 As RegistryKey = Registry.ClassesRoot.OpenSubKey(key2, True)

        For i As Integer = 0 To reg1.ValueCount - 1

            reg2.SetValue(reg1.GetValueNames(i), reg1.GetValue(reg1.GetValueNames(i), Nothing, RegistryValueOptions.DoNotExpandEnvironmentNames), reg1.GetValueKind(reg1.GetValueNames(i)))

        Next
        reg1.Close()
        reg2.Close()

    End Sub

#End Region

    ''' <summary>
    ''' Opens the Internet Explorer key under HKEY_LOCAL_MACHINE read-only and returns its Version
    ''' value as a String. If the key is absent, OpenSubKey returns Nothing and the GetValue call
    ''' then throws.
    ''' </summary>
    Public Function leggi_valore_versione_iexplorer() As String

        Dim REG As RegistryKey
        Dim _leggi_valore_versione_iexplorer As String

        REG = Registry.LocalMachine

        REG = REG.OpenSubKey("SOFTWARE\\Microsoft\\Internet Explorer")
        _leggi_valore_versione_iexplorer = REG.GetValue("Version")

        leggi_valore_versione_iexplorer = _leggi_valore_versione_iexplorer

    End Function

End Class
