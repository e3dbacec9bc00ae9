' Tests, creates, writes and reads keys under HKEY_LOCAL_MACHINE through Microsoft.Win32.Registry.
' Each method opens the key named by percorso, optionally joined to chiave with a backslash, does
' one operation and closes it, passing any error on to the caller. Creating and writing open the
' key for writing, which normally requires administrator rights.
Imports Microsoft.Win32

Public Module GestioneRegistroSistema

    ''' <summary>
    ''' Returns False rather than throwing when the key is missing, since OpenSubKey gives Nothing
    ''' then; e.g. percorso "SOFTWARE\X" with chiave "Y" tests "SOFTWARE\X\Y".
    ''' </summary>
    Public Function verificaEsistenzaChiaveRegistro_LOCAL_MACHINE(ByVal percorso As String, Optional ByVal chiave As String = "") As Boolean
        'la chiave passata non deve iniziare con la \
        verificaEsistenzaChiaveRegistro_LOCAL_MACHINE = False
        Try

            Dim SubKey As Microsoft.Win32.RegistryKey = Nothing
            If chiave = "" Then
                SubKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(percorso, False)
            Else
                SubKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(percorso & "\" & chiave, False)
            End If

            If Not SubKey Is Nothing Then
                verificaEsistenzaChiaveRegistro_LOCAL_MACHINE = True
                SubKey.Close()
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Sub creazioneSottoChiaveRegistro_LOCAL_MACHINE(ByVal percorso As String, ByVal chiave As String)

        Try
            Dim permessiMacchinaLocale As Microsoft.Win32.RegistryKey
            ' The parent key must exist; CreateSubKey then makes chiave, or opens it if it is
            ' already there.
            permessiMacchinaLocale = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(percorso, True)
            permessiMacchinaLocale.CreateSubKey(chiave).Close()
            permessiMacchinaLocale.Close()
            permessiMacchinaLocale = Nothing
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' sottoChiave is the value name written inside the key; tipo is passed where SetValue expects
    ''' a RegistryValueKind.
    ''' </summary>
    Public Sub scritturaSottoChiaveRegistro_LOCAL_MACHINE(ByVal percorso As String, ByVal sottoChiave As String, ByVal valore As String, ByVal tipo As Int32, Optional ByVal chiave As String = "")
        Try
            Dim SubKey As Microsoft.Win32.RegistryKey = Nothing

            If chiave = "" Then
                SubKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(percorso, True)
            Else
                SubKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(percorso & "\" & chiave, True)
            End If

            ' The key must already exist; this method does not create it.
            SubKey.SetValue(sottoChiave, valore, tipo)

            SubKey.Close()
            SubKey = Nothing
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Function letturaSottoChiaveRegistro_LOCAL_MACHINE(ByVal percorso As String, ByVal sottoChiave As String, ByVal chiave As String) As String
        letturaSottoChiaveRegistro_LOCAL_MACHINE = ""

        Try

            Dim SubKey As Microsoft.Win32.RegistryKey = Nothing

            If (chiave = "") Then
                SubKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(percorso, False)
            Else
                SubKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(percorso & "\" & chiave, False)
            End If

            ' The key and the value must both exist: if either is missing the call throws instead
            ' of returning "".
            Dim valoreLetto As Object = SubKey.GetValue(sottoChiave)
            SubKey.Close()
            letturaSottoChiaveRegistro_LOCAL_MACHINE = valoreLetto.ToString
            SubKey = Nothing

        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Module
