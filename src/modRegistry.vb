Imports Microsoft.Win32

''' <summary>
''' Reads and writes string values under HKEY_CURRENT_USER ("HKCU") or HKEY_CLASSES_ROOT ("HKCR").
''' Key paths are relative to the hive; a leading backslash is ignored.
''' </summary>
Module modRegistry

    Function GetHive(strHive As String) As RegistryKey
        If strHive.ToUpper = "HKCR" Then Return Registry.ClassesRoot
        Return Registry.CurrentUser
    End Function

    ''' <summary>
    ''' Returns strDefault when the key or the value does not exist.
    ''' </summary>
    Function GetRegKey(strHive As String, strKeyPath As String, strValueName As String, strDefault As String) As String
        Using regKey As RegistryKey = GetHive(strHive).OpenSubKey(strKeyPath.TrimStart("\"))
            If regKey Is Nothing Then Return strDefault
            Dim objValue As Object = regKey.GetValue(strValueName)
            If objValue Is Nothing Then Return strDefault
            Return objValue.ToString
        End Using
    End Function

    ''' <summary>
    ''' Stores strValue as a string, creating the key if it is missing.
    ''' </summary>
    Sub SetRegKey(strHive As String, strKeyPath As String, strValueName As String, strValue As String)
        Using regKey As RegistryKey = GetHive(strHive).CreateSubKey(strKeyPath.TrimStart("\"))
            regKey.SetValue(strValueName, strValue)
        End Using
    End Sub

    Sub CreateRegSubKey(strHive As String, strParentPath As String, strNewKey As String)
        Using regKey As RegistryKey = GetHive(strHive).CreateSubKey(strParentPath.TrimStart("\") & "\" & strNewKey)
        End Using
    End Sub

End Module
