Imports Microsoft.Win32

''' <summary>
''' Checks that the file association menu writes the .K2F extension and its file type under the
''' classes root and removes both keys when cleared. The click handler is private, so it is found by
''' reflection and called after the menu item has been checked or cleared, as a real click would
''' leave it. Valor reads a key's default value and returns Nothing when the key is absent.
''' </summary>
Public Class RegistroTests

    Private Shared Function Valor(clave As String) As Object
        Using abierta As RegistryKey = Registry.ClassesRoot.OpenSubKey(clave)
            Return abierta?.GetValue("")
        End Using
    End Function

    <Fact>
    Public Sub AsociarArchivosRegistraYQuitaLaExtension()
        Dim f As Form1 = Abrir()
        Dim manejador As Reflection.MethodInfo = GetType(Form1).GetMethod("AsociacionDeArchivos_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim programa As String = IO.Path.GetDirectoryName(GetType(Form1).Assembly.Location) & "\K2CaracteresMSP430.exe"

        f.MenuAsociarArchivos.Checked = True
        manejador.Invoke(f, {f.MenuAsociarArchivos, EventArgs.Empty})

        Dim tipo As String = CStr(Valor(".K2F"))
        Assert.Equal("Caracteres para MSP430", Valor(tipo))
        Assert.Equal(programa & ",0", Valor(tipo & "\DefaultIcon"))
        Assert.Equal(Chr(34) & programa & Chr(34) & " " & Chr(34) & "%1" & Chr(34), Valor(tipo & "\shell\open\command"))
        Assert.True(IO.File.Exists(programa), programa)

        f.MenuAsociarArchivos.Checked = False
        manejador.Invoke(f, {f.MenuAsociarArchivos, EventArgs.Empty})

        Assert.Null(Registry.ClassesRoot.OpenSubKey(".K2F"))
        Assert.Null(Registry.ClassesRoot.OpenSubKey(tipo))
        Cerrar(f)
    End Sub

End Class
