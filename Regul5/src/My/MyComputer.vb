' Stand-in for one member of the Visual Basic run-time library that fails under Mono:
' My.Computer.Registry.GetValue. Mono's version knows the root name only in capitals
' (the program writes "HKEY_Current_User\...") and closes the key it opens, and under Mono closing any
' handle to a key leaves every other open handle to that key unusable (ClassNV5RegKeys keeps one).
Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property Registry As RegistryStandIn
            Get
                Return New RegistryStandIn
            End Get
        End Property
    End Class

    Friend Class RegistryStandIn
        ''' <summary>
        ''' The value of valueName in the key keyName ("root\subkey"); Nothing when the key does not
        ''' exist, defaultValue when the value does not.
        ''' </summary>
        Public Function GetValue(ByVal keyName As String, ByVal valueName As String, ByVal defaultValue As Object) As Object
            Dim Cut As Integer = keyName.IndexOf("\"c)
            Dim RootName As String = If(Cut < 0, keyName, keyName.Substring(0, Cut))
            If RootName.ToUpperInvariant() <> "HKEY_CURRENT_USER" Then
                Throw New ArgumentException("Keyname does not start with a valid registry root", "keyName")
            End If
            Dim Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
            If Cut >= 0 Then Key = Key.OpenSubKey(keyName.Substring(Cut + 1))
            If Key Is Nothing Then Return Nothing
            ' The key is left open: closing it would also close the program's own handle to it.
            Return Key.GetValue(valueName, defaultValue)
        End Function
    End Class
End Namespace
