' The program's own common library: the file and registry helpers that Security.vb calls.

Namespace Global.Rennozo.Common.File

    Public NotInheritable Class File

        ''' <summary>
        ''' Replaces whatever the file held with the single line given.
        ''' </summary>
        Public Shared Sub WriteToFile(ByVal fileName As String, ByVal contents As String)
            Dim writer As New System.IO.StreamWriter(fileName, False)
            writer.WriteLine(contents)
            writer.Close()
        End Sub

    End Class

End Namespace

Namespace Global.Rennozo.Common.Registry

    ''' <summary>
    ''' Values under a key of HKEY_LOCAL_MACHINE when localMachine is True, else of HKEY_CURRENT_USER.
    ''' </summary>
    Public NotInheritable Class Registry

        Private Shared Function GetHive(ByVal localMachine As Boolean) As Microsoft.Win32.RegistryKey
            If localMachine Then Return Microsoft.Win32.Registry.LocalMachine
            Return Microsoft.Win32.Registry.CurrentUser
        End Function

        Public Shared Function DoesRegistryValueExist(ByVal key As String, ByVal valueName As String) As Boolean
            Dim regKey As Microsoft.Win32.RegistryKey = GetHive(True).OpenSubKey(key)
            If regKey Is Nothing Then Return False
            Dim exists As Boolean = regKey.GetValue(valueName) IsNot Nothing
            regKey.Close()
            Return exists
        End Function

        ''' <summary>
        ''' Answers "" when the key or the value is missing.
        ''' </summary>
        Public Shared Function ReadFromRegistry(ByVal key As String, ByVal valueName As String, ByVal localMachine As Boolean) As String
            Dim regKey As Microsoft.Win32.RegistryKey = GetHive(localMachine).OpenSubKey(key)
            If regKey Is Nothing Then Return ""
            Dim value As Object = regKey.GetValue(valueName, "")
            regKey.Close()
            Return CStr(value)
        End Function

        Public Shared Sub WriteToRegistry(ByVal key As String, ByVal valueName As String, ByVal value As String, ByVal localMachine As Boolean)
            Dim regKey As Microsoft.Win32.RegistryKey = GetHive(localMachine).CreateSubKey(key)
            regKey.SetValue(valueName, value)
            regKey.Close()
        End Sub

    End Class

End Namespace
