Imports Microsoft.Win32

Module mRegister
    Public Function GetString(ByVal keyName As String) As String
        '******************************************************************************
        '* Return a String value from the Registry.                                   *
        Dim result As String = Registry.GetValue(keyName, "", "")
        ' result is "" when the key's default value is unset, but Nothing when the key is missing.
        Return result
    End Function
End Module
