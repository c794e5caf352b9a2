Imports Microsoft.Win32
Module RegistryAccess
    '---------------------------------------------------------------
    ' Procedure : GetKeyValue
    ' DateTime  : 11/15/2005 09:45
    ' Purpose   : Get a registry key value
    Public Function GetKeyValue(ByVal KeyName As String, ByVal SubKeyEntry As String) As String
        ' Reads a string value from HKEY_CURRENT_USER. CreateSubKey creates the key if it is
        ' missing, so a read also leaves an empty key behind. A missing entry returns an empty
        ' string.
        Dim OpenedKey As RegistryKey
        Try

            'open registry key in CurrentUser branch
            OpenedKey = Registry.CurrentUser.CreateSubKey(KeyName)
            'Get value for the specified subkey of opened key
            GetKeyValue = OpenedKey.GetValue(SubKeyEntry, "").ToString

        Catch ex As NullReferenceException
            ' Only NullReferenceException is caught; other errors, such as denied access, pass to
            ' the caller.
            GetKeyValue = ""

        Finally
            'close registry key
            If OpenedKey IsNot Nothing Then
                ' Runs on both success and failure so the key handle is released.
                OpenedKey.Close()
            End If
        End Try
    End Function

    '---------------------------------------------------------------
    ' Procedure : SetKeyValue
    ' DateTime  : 11/15/2005 09:46
    ' Purpose   : Create/Set up new registry key
    Public Function SetKeyValue(ByVal KeyName As String, ByVal SubKeyEntry As String, ByVal SubKeyValue As String) As Boolean
        ' Writes the value as a string under HKEY_CURRENT_USER, creating the key if needed. Any
        ' failure returns False instead of raising.
        Dim OpenedKey As RegistryKey
        Try

            OpenedKey = Registry.CurrentUser.CreateSubKey(KeyName)
            OpenedKey.SetValue(SubKeyEntry, SubKeyValue)
            SetKeyValue = True

        Catch
            SetKeyValue = False

        Finally
            'close registry key
            If OpenedKey IsNot Nothing Then
                OpenedKey.Close()
            End If
        End Try
    End Function

    '---------------------------------------------------------------
    ' Procedure : GetKeyValueHKLU
    ' DateTime  : 11/15/2005 09:45
    ' Purpose   : Get a registry key value
    Public Function GetKeyValueHKLU(ByVal KeyName As String, ByVal SubKeyEntry As String) As String
        ' Same as GetKeyValue but under HKEY_LOCAL_MACHINE; the key is opened read-only and is not
        ' created, so a missing key or entry returns an empty string.
        Dim OpenedKey As RegistryKey
        Try

            'open registry key in LocalMachine branch
            OpenedKey = Registry.LocalMachine.OpenSubKey(KeyName)
            'Get value for the specified subkey of opened key
            GetKeyValueHKLU = OpenedKey.GetValue(SubKeyEntry, "").ToString
        Catch ex As NullReferenceException
            GetKeyValueHKLU = ""

        Finally
            'close registry key
            If OpenedKey IsNot Nothing Then
                OpenedKey.Close()
            End If
        End Try
    End Function

    '---------------------------------------------------------------
    ' Procedure : SetKeyValueHKLU
    ' DateTime  : 11/15/2005 09:46
    ' Purpose   : Create/Set up new registry key
    Public Function SetKeyValueHKLU(ByVal KeyName As String, ByVal SubKeyEntry As String, ByVal SubKeyValue As String) As Boolean
        ' Any failure, including denied access to HKEY_LOCAL_MACHINE, returns False.
        Dim OpenedKey As RegistryKey
        Try

            OpenedKey = Registry.LocalMachine.CreateSubKey(KeyName)
            OpenedKey.SetValue(SubKeyEntry, SubKeyValue)
            SetKeyValueHKLU = True

        Catch
            SetKeyValueHKLU = False
        Finally
            'close registry key
            If OpenedKey IsNot Nothing Then
                OpenedKey.Close()
            End If
        End Try
    End Function
End Module
