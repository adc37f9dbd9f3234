' A small working replacement for the Microsoft.Bootstrapper manifest library, which no package registry serves.

Public Class Paths

    Private Const BootstrapperKey As String = "SOFTWARE\Microsoft\GenericBootstrapper\11.0"

    ''' <summary>
    ''' The Packages folder under the bootstrapper path that the registry records.
    ''' </summary>
    Public Shared ReadOnly Property Packages() As DirectoryInfo
        Get
            Dim bootstrapperPath As String = Nothing
            Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(BootstrapperKey)
                If key IsNot Nothing Then
                    bootstrapperPath = CStr(key.GetValue("Path"))
                End If
            End Using
            If String.IsNullOrEmpty(bootstrapperPath) Then
                Throw New Exception("The bootstrapper's Packages folder was not found: HKEY_LOCAL_MACHINE\" & BootstrapperKey & " has no Path value.")
            End If
            Return New DirectoryInfo(Path.Combine(bootstrapperPath, "Packages"))
        End Get
    End Property

End Class
