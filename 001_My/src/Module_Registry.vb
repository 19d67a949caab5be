''' <summary>
''' Reads, writes and deletes named values under an HKEY_CURRENT_USER subkey, turning any exception
''' into a default value or a False result.
''' </summary>
Module Module_Registry

    ''' <summary>
    ''' Creates a missing subkey and writes back a missing value as DefaultValue, so the first read
    ''' seeds the registry. On any exception, including a Nothing default, DefaultValue is returned.
    ''' </summary>
    Public Function ReadRegKey(ByVal KeyString As String, ByVal KeyName As String, ByVal DefaultValue As Object) As Object
        Try
            Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(KeyString)
                ReadRegKey = Key.GetValue(KeyName)
                If ReadRegKey Is Nothing Then
                    Key.SetValue(KeyName, DefaultValue)
                    ReadRegKey = DefaultValue
                End If
            End Using
            Microsoft.Win32.Registry.CurrentUser.Close()
        Catch
            ReadRegKey = DefaultValue
        End Try
    End Function

    Public Function WriteRegKey(ByVal KeyString As String, ByVal KeyName As String, ByVal KeyValue As Object) As Boolean
        Try
            Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(KeyString)
                Key.SetValue(KeyName, KeyValue)
            End Using
            Microsoft.Win32.Registry.CurrentUser.Close()
            Return True
        Catch
            Return False
        End Try
    End Function

    Public Function DeleteRegKey(ByVal KeyString As String, ByVal KeyName As String) As Boolean
        Try
            ' Returns False when the subkey or the value is absent.
            Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(KeyString, True)
                Key.DeleteValue(KeyName)
            End Using
            Microsoft.Win32.Registry.CurrentUser.Close()
            Return True
        Catch
            Return False
        End Try
    End Function
End Module
