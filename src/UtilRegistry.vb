''' <summary>
''' Handlers take one message String and return nothing.
''' </summary>
Public Delegate Sub UtilRegistryEventHandler(ByVal message As String)

''' <summary>
''' Registra y elimina en HKEY_CLASSES_ROOT la asociación de una extensión con el programa.
''' </summary>
Public Class UtilRegistry

    ''' <summary>
    ''' The extension's key names the file type (".K2F" gives "K2Ffile"); the type's key holds the
    ''' description, its DefaultIcon the program, and shell\open\command opens the file with it.
    ''' </summary>
    Public Shared Sub AsociarExtension(ByVal extension As String, ByVal rutaAplicacion As String, ByVal descripcion As String)
        Dim tipo As String = TipoDeArchivo(extension)
        Using claveExtension As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey(extension)
            claveExtension.SetValue("", tipo)
        End Using
        Using claveTipo As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey(tipo)
            claveTipo.SetValue("", descripcion)
            Using claveIcono As Microsoft.Win32.RegistryKey = claveTipo.CreateSubKey("DefaultIcon")
                claveIcono.SetValue("", rutaAplicacion & ",0")
            End Using
            Using claveComando As Microsoft.Win32.RegistryKey = claveTipo.CreateSubKey("shell\open\command")
                claveComando.SetValue("", Chr(34) & rutaAplicacion & Chr(34) & " " & Chr(34) & "%1" & Chr(34))
            End Using
        End Using
    End Sub

    Public Shared Sub DesasociarExtension(ByVal extension As String)
        Microsoft.Win32.Registry.ClassesRoot.DeleteSubKeyTree(extension, False)
        Microsoft.Win32.Registry.ClassesRoot.DeleteSubKeyTree(TipoDeArchivo(extension), False)
    End Sub

    Private Shared Function TipoDeArchivo(ByVal extension As String) As String
        Return extension.TrimStart("."c) & "file"
    End Function

End Class
