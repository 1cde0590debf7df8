''' <summary>Guardar and Cargar of .K2Font files, a file on the command line, and closing.</summary>
Public Class ArchivoTests

    ''' <summary>Guardar, with the path typed into the Save dialog.</summary>
    Private Shared Function Guardar(f As Form1) As String
        Dim archivo As String = Ruta()
        Responder(Sub() f.BGuardar.PerformClick(), Sub(d) Escribir(d, archivo, "Save"))
        Return archivo
    End Function

    <Fact>
    Public Sub GuardarEscribeElArchivoYCargarLoDevuelve()
        Dim f As Form1 = Nuevo()
        f.OMayusculas.PerformClick()
        Marcar(f.CNegrita)
        Marcar(f.AutoCentradoVertical)
        f.BSiguiente.PerformClick()
        f.BSiguiente.PerformClick()
        Responder(Sub() Clic(f, Celda(f, 0, 0)), Sub(d) Pulsar(d, "OK"))
        Clic(f, Celda(f, 0, 0))

        Dim archivo As String = Guardar(f)
        Dim lineas As String() = IO.File.ReadAllLines(archivo)

        ' Sizes, positions, the font size twice, the font, Modo (capitals 2 + bold 8 + vertical
        ' centring 128) and the chosen glyph; then a row of hex a line, the leftmost pixel the
        ' highest bit.
        Assert.Equal({"", "7", "7", "25", "30", "7", "7", "Microsoft Sans Serif", "138", "2", ""}, lineas.Take(11))
        Assert.Equal(11 + 26 * 8, lineas.Length)
        For i As Integer = 0 To 25
            Dim imagen As String() = Filas(f, i)
            For y As Integer = 0 To 7
                Assert.Equal(Convert.ToInt64(imagen(y).Replace("#", "1").Replace(".", "0"), 2).ToString("X"), lineas(11 + i * 8 + y))
            Next
        Next

        Dim g As Form1 = Cargar(Nuevo(), archivo)
        Assert.All(Enumerable.Range(0, 26), Sub(i) Assert.Equal(Pixeles(f, i), Pixeles(g, i)))
        Assert.True(g.OMayusculas.Checked AndAlso g.CNegrita.Checked AndAlso g.AutoCentradoVertical.Checked)
        Assert.False(g.CCursiva.Checked OrElse g.AutoTamaño.Checked)
        Assert.Equal("C", g.LabelCaracter.Text)
        Assert.True(g.LabelModo.Visible)
        Cerrar(f)
        Cerrar(g)
    End Sub

    <Fact>
    Public Sub UnArchivoDeLaLineaDeComandosSeAbre()
        Dim f As Form1 = Abrir()

        ' Form1_Load leaves the command line in Llamada; the next paint opens it.
        Asignar(f, "Llamada", Digitos(8, 8, "81"))
        f.Invalidate()
        Esperar()

        Assert.StartsWith("#......#" & vbLf & "........", Pixeles(f, 0))
        Assert.Equal("", Privado(Of String)(f, "Llamada"))
        Assert.True(f.ONumeros.Checked)
        Assert.True(f.LabelModo.Visible)
        Cerrar(f)
    End Sub

    <Fact>
    Public Sub CerrarPreguntaSiGuardarDespuesDeNuevo()
        Dim f As Form1 = Abrir()
        Assert.Empty(Responder(Sub() f.Close()))
        Assert.True(f.IsDisposed)

        f = Nuevo()
        Dim archivo As String = Ruta()
        Dim textos As List(Of String) = Responder(Sub() f.MenuSalir.PerformClick(), Sub(d) Pulsar(d, "Yes"), Sub(d) Escribir(d, archivo, "Save"))

        Assert.Equal("¿Guardar antes de salir?", textos(0))
        Assert.True(IO.File.Exists(archivo))
        Assert.True(f.IsDisposed)
    End Sub

End Class
