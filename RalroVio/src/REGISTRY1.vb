' Wraps three operations on keys below the current user's registry hive: creating a subkey under
' an existing key, writing a string value only when it differs from the stored one, and reading a
' value back as a string. Each function opens the parent key by path itself, returns False when
' that key does not exist, and closes what it opened before returning True. Exceptions are caught,
' reported through MsgBox1 with the names involved, and turned into False.
Option Strict On
Option Explicit On 

Imports Microsoft.Win32.Registry
Imports Microsoft.Win32.RegistryKey
Imports Microsoft.Win32.RegistryValueKind

Module REGISTRY1
    Public Function CreateNewUserKey(ByVal sKeyName As String, ByVal sNewSubKeyName As String) As Boolean
        Dim nKey As Microsoft.Win32.RegistryKey, nKeyEntry As Microsoft.Win32.RegistryKey

        Try
            nKey = CurrentUser.OpenSubKey(sKeyName, True)
            If nKey Is Nothing Then
                Return False
            End If
            ' CreateSubKey also opens a subkey that already exists, so repeating a name still
            ' returns True.
            nKeyEntry = nKey.CreateSubKey(sNewSubKeyName)
            If nKeyEntry Is Nothing Then
                nKey.Close()
                Return False
            End If
            nKeyEntry.Close()

            nKey.Close()

            Return True
        Catch Exc As Exception
            MsgBox1(using2S("Error: Registry.CreateSubKey(#, #)", sKeyName, sNewSubKeyName) + Chr(13) + Chr(10) + Exc.Message, MsgBoxStyle.Exclamation, "")
            Return False
        End Try
    End Function

    Public Function SetUserKeyString(ByVal sKeyName As String, ByVal sValueName As String, _
                                     ByVal vValueSetting As String) As Boolean
        Dim nKey As Microsoft.Win32.RegistryKey
        Dim sRead As String

        Try
            nKey = CurrentUser.OpenSubKey(sKeyName, True)
            If nKey Is Nothing Then
                Return False
            End If
            'MODE: Neuen Wert setzen, wenn nötig
            sRead = nKey.GetValue(sValueName, "").ToString
            ' A missing value reads as an empty string, so writing an empty string where no value
            ' exists writes nothing yet returns True.
            If sRead <> vValueSetting Then
                nKey.SetValue(sValueName, vValueSetting, Microsoft.Win32.RegistryValueKind.String)
            End If

            nKey.Close()

            Return True
        Catch Exc As Exception
            MsgBox1(using2S("Error: Registry.SetValue(#, #)", sValueName, vValueSetting) + Chr(13) + Chr(10) + Exc.Message, MsgBoxStyle.Exclamation, "")
            Return False
        End Try
    End Function

    Public Function QueryUserKeyString(ByVal sKeyName As String, ByVal sValueName As String, _
                                       ByRef vValueSetting As String) As Boolean
        Dim nKey As Microsoft.Win32.RegistryKey
        Try
            nKey = CurrentUser.OpenSubKey(sKeyName, False)
            If nKey Is Nothing Then
                Return False
            End If

            ' A missing value also yields an empty string and True, so callers cannot tell it
            ' apart from a stored empty value.
            vValueSetting = nKey.GetValue(sValueName, "").ToString

            nKey.Close()

            Return True
        Catch Exc As Exception
            MsgBox1(using1S("Error: Registry.GetValue(#)", sValueName) + Chr(13) + Chr(10) + Exc.Message, MsgBoxStyle.Exclamation, "")
            Return False
        End Try
    End Function

End Module
