Imports Microsoft.Win32

''' <summary>
''' Registry keys and the read, write and delete helpers the forms use for their settings. Per-user
''' values live under HKEY_CURRENT_USER, the system ones under HKEY_LOCAL_MACHINE. A missing key or
''' value reads as "", which every caller tests for.
''' </summary>
Module modRegistry

    ''' <summary>
    ''' Per-user key of this program: FirstRun sits directly under it, and the option values sit in
    ''' its Settings subkey.
    ''' </summary>
    Friend Const AppRegKey As String = "Software\TormeRix\PCSummarizer 2005"
    Friend Const OSInfoRegKey As String = "SOFTWARE\Microsoft\Windows NT\CurrentVersion"
    ''' <summary>
    ''' Machine-wide Run key, where each value names a command that Windows starts at logon.
    ''' </summary>
    Friend Const RunRegKey As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run"

    Friend Function ReadUserRegValue(ByVal keyName As String, ByVal valueName As String) As String
        Return ReadRegValue(Registry.CurrentUser, keyName, valueName)
    End Function

    Friend Sub WriteUserRegValue(ByVal keyName As String, ByVal valueName As String, ByVal value As String)
        WriteRegValue(Registry.CurrentUser, keyName, valueName, value)
    End Sub

    Friend Function ReadSystemRegValue(ByVal keyName As String, ByVal valueName As String) As String
        Return ReadRegValue(Registry.LocalMachine, keyName, valueName)
    End Function

    Friend Sub WriteSystemRegValue(ByVal keyName As String, ByVal valueName As String, ByVal value As String)
        WriteRegValue(Registry.LocalMachine, keyName, valueName, value)
    End Sub

    ''' <summary>
    ''' The key is opened writable. A missing key is skipped, and DeleteValue with False ignores an
    ''' absent value, so repeated deletes throw nothing.
    ''' </summary>
    Friend Sub DeleteSystemRegValue(ByVal keyName As String, ByVal valueName As String)
        Using key As RegistryKey = Registry.LocalMachine.OpenSubKey(keyName, True)
            If Not key Is Nothing Then key.DeleteValue(valueName, False)
        End Using
    End Sub

    ''' <summary>
    ''' Returns "" both when the key is missing and when the value is. Convert.ToString turns a
    ''' non-string value, such as a DWORD, into its text.
    ''' </summary>
    Private Function ReadRegValue(ByVal root As RegistryKey, ByVal keyName As String, ByVal valueName As String) As String
        Using key As RegistryKey = root.OpenSubKey(keyName)
            If key Is Nothing Then Return ""
            Return Convert.ToString(key.GetValue(valueName, ""))
        End Using
    End Function

    ''' <summary>
    ''' CreateSubKey opens the key or creates it along with any missing parents, so a first write
    ''' needs no setup. The value is stored as a string.
    ''' </summary>
    Private Sub WriteRegValue(ByVal root As RegistryKey, ByVal keyName As String, ByVal valueName As String, ByVal value As String)
        Using key As RegistryKey = root.CreateSubKey(keyName)
            key.SetValue(valueName, value)
        End Using
    End Sub

End Module
