Imports Microsoft.Win32

Module mRegister
    Public Function GetString(ByVal keyName As String) As String
        '******************************************************************************
        '* Return a String value from the Registry.                                   *
        ' The result is "" when the key's default value is unset, but Nothing when the key is missing.
        Return Registry.GetValue(keyName, "", "")
    End Function
End Module
