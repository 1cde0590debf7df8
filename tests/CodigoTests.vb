''' <summary>Generar Codigo: the CrearCodigo options, and the DB lines put on the clipboard.</summary>
Public Class CodigoTests

    ' Digit 0 of a 10 x 10 glyph: ink at (0, 0), (7, 0) and (9, 9); hex rows as GuardaArchivo
    ' writes them, the leftmost pixel the highest bit.
    Private Shared ReadOnly Muestra As String() = {"204", "0", "0", "0", "0", "0", "0", "0", "0", "1"}

    ''' <summary>
    ''' Generar Codigo, the options set, and Crear; the message is answered. Returns the lines of
    ''' each character's block on the clipboard, keyed by its label.
    ''' </summary>
    Private Shared Function Generar(f As Form1, opciones As Action(Of CrearCodigo)) As Dictionary(Of String, List(Of String))
        f.BGenerar.PerformClick()
        Dim formulario As CrearCodigo = Privado(Of CrearCodigo)(f, "OpcionesCodigo")
        Assert.True(formulario.Visible)
        opciones(formulario)
        Dim mensajes As List(Of String) = Responder(Sub() formulario.BCrear.PerformClick(), Sub(d) Pulsar(d, "OK"))
        Assert.StartsWith("Código generado y copiado en el portapapeles.", mensajes.Single())
        Assert.False(formulario.Visible)
        Dim bloques As New Dictionary(Of String, List(Of String))
        Dim actual As List(Of String) = Nothing
        For Each linea As String In Clipboard.GetText().Split({vbCrLf}, StringSplitOptions.None)
            If linea.StartsWith("DB ") Then
                actual.Add(linea)
            ElseIf linea <> "" Then
                actual = New List(Of String)
                bloques.Add(linea, actual)
            End If
        Next
        Return bloques
    End Function

    <Fact>
    Public Sub CrearCopiaLaEtiquetaYLasLineasDeCadaCaracter()
        Dim f As Form1 = Nuevo()
        Dim bloques = Generar(f, Sub(o) Assert.Equal("N", o.TextBox1.Text))

        Assert.Equal({"N0", "N1", "N2", "N3", "N4", "N5", "N6", "N7", "N8", "N9"}, bloques.Keys)
        ' The default glyph is 8 x 8: one band of eight rows, a byte a column.
        Assert.All(bloques.Values, Sub(lineas) Assert.Matches("^DB (0x[0-9A-F]+,){7}0x[0-9A-F]+$", lineas.Single()))
        Assert.NotEqual("DB 0x0,0x0,0x0,0x0,0x0,0x0,0x0,0x0", bloques("N8").Single())
        Cerrar(f)
    End Sub

    <Fact>
    Public Sub PrefijoVacioAvisaYVuelveAMostrarLasOpciones()
        Dim f As Form1 = Nuevo()
        Clipboard.SetText("antes")
        f.BGenerar.PerformClick()
        Dim formulario As CrearCodigo = Privado(Of CrearCodigo)(f, "OpcionesCodigo")
        formulario.TextBox1.Text = ""

        Dim mensajes As List(Of String) = Responder(Sub() formulario.BCrear.PerformClick(), Sub(d) Pulsar(d, "OK"))

        Assert.Equal({"Debe establecer el comienzo de las etiquetas"}, mensajes)
        Assert.True(formulario.Visible)
        Assert.Equal("antes", Clipboard.GetText())

        ' Its close box hides it, so Generar Codigo can show it again.
        formulario.Close()
        Assert.False(formulario.IsDisposed)
        f.BGenerar.PerformClick()
        Assert.True(formulario.Visible)
        formulario.Hide()
        Cerrar(f)
    End Sub

    <Fact>
    Public Sub CadaDisposicionColocaLosPixelesEnSusBits()
        Dim f As Form1 = Cargar(Nuevo(), Digitos(10, 10, Muestra))
        Dim vacia As String = "DB 0x0,0x0"

        ' T6963, 6-pixel bytes: a row is two bytes, the leftmost pixel of each is bit 5.
        Dim seis = Generar(f, Sub(o) o.Controlador6963.Checked = True)
        Assert.Equal({"DB 0x20,0x10", vacia, vacia, vacia, vacia, vacia, vacia, vacia, vacia, "DB 0x0,0x4"}, seis("N0"))
        Assert.Equal(Enumerable.Repeat(vacia, 10), seis("N1"))

        ' T6963, 8-pixel bytes: the leftmost pixel is bit 7.
        Dim ocho = Generar(f, Sub(o) o.LCD8x8.Checked = True)
        Assert.Equal({"DB 0x81,0x0", vacia, vacia, vacia, vacia, vacia, vacia, vacia, vacia, "DB 0x0,0x40"}, ocho("N0"))

        ' The other layout: eight rows to a byte, column by column, the top row bit 0.
        Dim columnas = Generar(f, Sub(o)
                                      o.Controlador6963.Checked = False
                                      o.LCD8x8.Checked = False
                                  End Sub)
        Assert.Equal({"DB 0x1,0x0,0x0,0x0,0x0,0x0,0x0,0x1,0x0,0x0", "DB 0x0,0x0,0x0,0x0,0x0,0x0,0x0,0x0,0x0,0x2"}, columnas("N0"))

        ' Pins up: the glyph is turned 180 degrees for the code only.
        Dim girada = Generar(f, Sub(o) o.PinesArriba.Checked = True)
        Assert.Equal({"DB 0x1,0x0,0x0,0x0,0x0,0x0,0x0,0x0,0x0,0x0", "DB 0x0,0x0,0x2,0x0,0x0,0x0,0x0,0x0,0x0,0x2"}, girada("N0"))
        Assert.StartsWith("#......#..", Pixeles(f, 0))
        Cerrar(f)
    End Sub

    <Fact>
    Public Sub CadaFormatoEscribeLosMismosValores()
        Dim f As Form1 = Cargar(Nuevo(), Digitos(10, 10, Muestra))

        Dim binario = Generar(f, Sub(o) o.MBinario.Checked = True)
        Assert.Equal("DB 00000001b,00000000b,00000000b,00000000b,00000000b,00000000b,00000000b,00000001b,00000000b,00000000b", binario("N0")(0))
        Dim decimales = Generar(f, Sub(o) o.MDecimal.Checked = True)
        Assert.Equal("DB 0,0,0,0,0,0,0,0,0,2", decimales("N0")(1))

        ' In the T6963 layout with 6-pixel bytes the two unused top bits are written as 00.
        Dim seis = Generar(f, Sub(o)
                                  o.MBinario.Checked = True
                                  o.Controlador6963.Checked = True
                              End Sub)
        Assert.Equal("DB 00100000b,00010000b", seis("N0")(0))
        Cerrar(f)
    End Sub

    <Fact>
    Public Sub UnaFilaAnchaLlevaTodosSusBytes()
        ' 36 pixels need six 6-pixel bytes; the last pixel is bit 0 of the sixth.
        Dim f As Form1 = Cargar(Nuevo(), Digitos(36, 2, "1"))

        Dim seis = Generar(f, Sub(o) o.Controlador6963.Checked = True)

        Assert.Equal({"DB 0x0,0x0,0x0,0x0,0x0,0x1", "DB 0x0,0x0,0x0,0x0,0x0,0x0"}, seis("N0"))
        Cerrar(f)
    End Sub

End Class
