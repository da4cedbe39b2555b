Namespace Global.SyriRia

    ''' <summary>
    ''' Reads and writes values on a full registry path such as "HKEY_CURRENT_USER\Software\...".
    ''' </summary>
    Public Class RegEdit
        ''' <summary>
        ''' The value, or defaultValue when the key or the value is missing.
        ''' </summary>
        Public Shared Function GetSetting(ByVal keyPath As String, ByVal name As String, ByVal defaultValue As Object) As Object
            Dim value As Object = Microsoft.Win32.Registry.GetValue(keyPath, name, defaultValue)
            If value Is Nothing Then Return defaultValue
            Return value
        End Function

        Public Shared Sub SaveSetting(ByVal keyPath As String, ByVal name As String, ByVal value As Object)
            Microsoft.Win32.Registry.SetValue(keyPath, name, value)
        End Sub
    End Class

End Namespace
