' Reads and writes string values in the Windows registry: GetKeyValue and SetKeyValue use
' HKEY_CURRENT_USER, and the HKLU pair uses HKEY_LOCAL_MACHINE. Each call opens its key with
' CreateSubKey, which creates a missing key path, so even a read leaves the key behind. Failures
' come back as "" or False, and the key is closed in Finally.
Imports System
Imports Microsoft.Win32

Friend Module RegistryAccess
    Public Function GetKeyValue(ByVal KeyName As String, ByVal SubKeyEntry As String) As String

        Dim regkey As RegistryKey

        Try
            regkey = Registry.CurrentUser.CreateSubKey(KeyName)
            ' GetValue falls back to "" when the entry is absent, so a missing entry and a stored
            ' empty value look the same to callers.
            Return (regkey.GetValue(SubKeyEntry, "").ToString)

        Catch ex As NullReferenceException

            'Return blank if exception occured i.e. Key not found
            Return ""

        Finally

            regkey.Close()

        End Try

    End Function

    Public Function SetKeyValue(ByVal KeyName As String, ByVal SubKeyEntry As String, ByVal SubKeyValue As String) As Boolean

        Dim regkey As RegistryKey

        Try
            regkey = Registry.CurrentUser.CreateSubKey(KeyName)
            ' A String argument is stored as a string value and overwrites any entry of the same
            ' name.
            regkey.SetValue(SubKeyEntry, SubKeyValue)

            Return True

        Catch

            'Return False if exception occured
            Return False

        Finally

            If regkey IsNot Nothing Then regkey.Close()

        End Try

    End Function

    Public Function GetKeyValueHKLU(ByVal KeyName As String, ByVal SubKeyEntry As String) As String

        Dim regkey As RegistryKey

        Try
            ' This catches every exception, so any failure returns "".
            regkey = Registry.LocalMachine.CreateSubKey(KeyName)
            Return (regkey.GetValue(SubKeyEntry, "").ToString)

        Catch ex As Exception

            'Return blank if exception occured i.e. Key not found
            Return ""

        Finally

            If regkey IsNot Nothing Then regkey.Close()

        End Try

    End Function

    Public Function SetKeyValueHKLU(ByVal KeyName As String, ByVal SubKeyEntry As String, ByVal SubKeyValue As String) As Boolean

        Dim regkey As RegistryKey

        Try
            regkey = Registry.LocalMachine.CreateSubKey(KeyName)
            regkey.SetValue(SubKeyEntry, SubKeyValue)

            Return True

        Catch

            'Return False if exception occured
            Return False

        Finally

            If regkey IsNot Nothing Then regkey.Close()

        End Try

    End Function
End Module
