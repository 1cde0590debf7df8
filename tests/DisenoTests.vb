''' <summary>Character sets, the design controls and the selection of a glyph.</summary>
Public Class DisenoTests

    <Fact>
    Public Sub CadaJuegoDaSusImagenes()
        Dim f As Form1 = Nuevo()
        Assert.All(Enumerable.Range(0, 10), Sub(i) Assert.True(Tinta(f, i) > 0))

        f.OMayusculas.PerformClick()
        ' Esperar pumps messages for about 120 ms, so the images rebuilt after the set change
        ' exist before Pixeles reads them.
        Esperar()
        Assert.Equal("A", f.LabelCaracter.Text)
        Assert.All(Enumerable.Range(0, 26), Sub(i) Assert.True(Tinta(f, i) > 0))
        f.OMinusculas.PerformClick()
        Esperar()
        Assert.Equal("a", f.LabelCaracter.Text)
        Assert.True(Tinta(f, 25) > 0)

        ' Segment digits: the bar is the line thickness, the font is not used.
        f.ODigitos1.PerformClick()
        Esperar()
        Assert.Equal({"8", "Grosor Lineas", "Margen"}, {f.LabelCaracter.Text, f.LabelMTamañoFuente.Text, f.LabelMargen.Text})
        Assert.False(f.NombreFuente.Enabled)
        ' An 8 lights every segment and a 1 only two of them, so the 8 must hold more ink.
        Assert.True(Tinta(f, 8) > Tinta(f, 1))
        ' The 1 has only its two right-hand segments.
        Assert.All(Filas(f, 1), Sub(fila) Assert.DoesNotContain("#", fila.Substring(0, fila.Length \ 2)))

        Mover(f.BTamañoX, 16)
        ' The Y bar runs backwards, as LasBarrasYLaFuenteCambianLasImagenes shows with 64 - 15
        ' reading as 16, so this value gives a height of 24.
        Mover(f.BTamañoY, 64 - 23)
        Dim fina As Integer = Tinta(f, 8)
        ' In segment mode the font size bar sets the bar thickness, so thickness 3 must put more
        ' ink on the 8 than the thinner bars did.
        Mover(f.BTamañoFuente, 3)
        Assert.True(Tinta(f, 8) > fina)
        ' In segment mode the label shows the bar's value as it stands, while in font mode 27
        ' reads as 2.
        Mover(f.BPosicionInicialX, 2)
        Assert.Equal("2", f.LabelPosicionX.Text)
        ' Every row of all ten digits must start with two white columns.
        Assert.All(Enumerable.Range(0, 10), Sub(i) Assert.All(Filas(f, i), Sub(fila) Assert.StartsWith("..", fila)))

        Dim moderno As String = Pixeles(f, 8)
        f.ODigitos2.PerformClick()
        Esperar()
        Assert.NotEqual(moderno, Pixeles(f, 8))
        ' The second segment style keeps the thickness of 3 set above.
        Assert.Equal("3", f.LabelTamañoFuete.Text)

        ' A file of capitals saved at Z, opened from digit mode: after Nuevo, digit mode starts
        ' again from a digit.
        Dim letras As New List(Of String) From {"", "7", "7", "25", "30", "7", "7", "Microsoft Sans Serif", "2", "25", ""}
        letras.AddRange(Enumerable.Repeat("FF", 26 * 8))
        Dim archivo As String = Ruta()
        IO.File.WriteAllLines(archivo, letras)
        Cargar(f, archivo)
        ' Loading leaves the form in edit mode, so Nuevo asks before discarding the glyphs, and OK
        ' lets it go ahead.
        Responder(Sub() f.BNuevo.PerformClick(), Sub(d) Pulsar(d, "OK"))
        f.ODigitos1.PerformClick()
        Esperar()
        ' Index 25 from the file lies outside the ten digits, so the set starts again from 0.
        Assert.Equal("0", f.LabelCaracter.Text)
        Cerrar(f)
    End Sub

    <Fact>
    Public Sub NuevoConDigitosModernoPreparaLosControlesDeDigitos()
        Dim f As Form1 = Nuevo()
        f.ODigitos2.PerformClick()
        ' Nuevo with the second segment style chosen must set up the same digit controls that
        ' choosing the style does.
        f.BNuevo.PerformClick()
        Esperar()

        Assert.False(f.NombreFuente.Enabled)
        Assert.False(f.CNegrita.Enabled)
        Assert.Equal("Grosor Lineas", f.LabelMTamañoFuente.Text)
        Cerrar(f)
    End Sub

    <Fact>
    Public Sub LasBarrasYLaFuenteCambianLasImagenes()
        Dim f As Form1 = Nuevo()
        Mover(f.BTamañoX, 12)
        ' 64 - 15 = 49 on the Y bar shows a height of 16; the X bar reads directly, 12 giving 12.
        Mover(f.BTamañoY, 64 - 15)
        Assert.Equal({"12", "16"}, {f.LabelTamañoX.Text, f.LabelTamañoY.Text})
        Dim antes As String() = Filas(f, 0)
        ' Filas yields rows first, so the count is the height and a row's length is the width.
        Assert.Equal({16, 12}, {antes.Length, antes(0).Length})

        ' The position bars move the glyph from the middle of their range: 27 of 50 is 2 right.
        Mover(f.BPosicionInicialX, 27)
        Assert.Equal("2", f.LabelPosicionX.Text)
        ' Each row gains two white pixels on the left and loses its last two, so the width stays
        ' 12.
        Assert.Equal(antes.Select(Function(fila) ".." & fila.Substring(0, 10)), Filas(f, 0))
        ' Y counts the other way from its default of 30: 29 moves the glyph 1 down, so the top row
        ' turns white.
        Mover(f.BPosicionInicialY, 29)
        Assert.Equal("1", f.LabelPosicionY.Text)
        Assert.Equal(New String("."c, 12), Filas(f, 0)(0))

        Dim fina As Integer = Tinta(f, 8)
        ' The label shows the size 10 as set, and the larger font puts more ink on the 8; bold
        ' then adds still more.
        Mover(f.BTamañoFuente, 10)
        Assert.Equal("10", f.LabelTamañoFuete.Text)
        Dim grande As Integer = Tinta(f, 8)
        Assert.True(grande > fina)
        Marcar(f.CNegrita)
        Assert.True(Tinta(f, 8) > grande)
        Cerrar(f)
    End Sub

    <Fact>
    Public Sub TamañoAutomaticoAjustaLaImagenALaTinta()
        Dim f As Form1 = Nuevo()

        Marcar(f.AutoTamaño)

        ' The position bars become margins: X drops and Y rises by half their range.
        Assert.Equal({0, 60}, {f.BPosicionInicialX.Value, f.BPosicionInicialY.Value})
        Assert.Equal("Margen", f.LabelMargen.Text)
        Assert.False(f.BTamañoX.Enabled)
        Dim imagenes As List(Of String()) = Enumerable.Range(0, 10).Select(Function(i) Filas(f, i)).ToList()
        ' With automatic size each image is cut to its ink, so among the ten digits some glyph
        ' touches each of the four edges.
        Assert.Contains(imagenes, Function(i) i.Any(Function(fila) fila.StartsWith("#")))
        Assert.Contains(imagenes, Function(i) i.Any(Function(fila) fila.EndsWith("#")))
        Assert.Contains(imagenes, Function(i) i.First().Contains("#"))
        Assert.Contains(imagenes, Function(i) i.Last().Contains("#"))

        Marcar(f.AutoTamaño)
        ' Turning it off puts the bars back at the default positions, 25 and 30.
        Assert.Equal({25, 30}, {f.BPosicionInicialX.Value, f.BPosicionInicialY.Value})
        Assert.Equal("Posición Fuente", f.LabelMargen.Text)
        Assert.True(f.BTamañoX.Enabled)

        ' Margins at the far ends of their bars give positions inside the bars' range.
        Marcar(f.AutoTamaño)
        Mover(f.BPosicionInicialX, 50)
        Mover(f.BPosicionInicialY, 0)
        Marcar(f.AutoTamaño)
        Assert.Equal({50, 0}, {f.BPosicionInicialX.Value, f.BPosicionInicialY.Value})
        Cerrar(f)
    End Sub

    <Fact>
    Public Sub CentradoHorizontalRepartelosMargenes()
        Dim f As Form1 = Nuevo()
        ' A width of 20 is what the column scan below assumes.
        Mover(f.BTamañoX, 20)

        Marcar(f.AutoCentradoHorizontal)

        Assert.False(f.BPosicionInicialX.Enabled)
        For i As Integer = 0 To 9
            Dim imagen As String() = Filas(f, i)
            ' One character per column: '#' where any row of the glyph has ink in that column.
            Dim columnas As String = New String(Enumerable.Range(0, 20).Select(Function(x) If(imagen.Any(Function(fila) fila(x) = "#"c), "#"c, "."c)).ToArray())
            Dim izquierda As Integer = columnas.IndexOf("#"c)
            ' The right margin is counted from column 19; a difference of 0 or 1 means the odd
            ' pixel, if any, goes to the right.
            Dim derecha As Integer = 19 - columnas.LastIndexOf("#"c)
            Assert.InRange(derecha - izquierda, 0, 1)
        Next
        Cerrar(f)
    End Sub

    <Fact>
    Public Sub AnteriorSiguienteYUnClicSeleccionanUnCaracter()
        Dim f As Form1 = Nuevo()
        ' At the first digit Anterior stays on 0 rather than wrapping.
        f.BAnterior.PerformClick()
        Assert.Equal("0", f.LabelCaracter.Text)
        ' Twelve steps from 0 still end on 9, so Siguiente stops at the last digit.
        For i As Integer = 1 To 12
            f.BSiguiente.PerformClick()
        Next
        Assert.Equal("9", f.LabelCaracter.Text)
        f.BAnterior.PerformClick()
        Assert.Equal("8", f.LabelCaracter.Text)

        ' PosicionImagen holds each glyph's rectangle on the window; one pixel in from its corner
        ' lands inside glyph 5.
        Clic(f, Privado(Of Rectangle())(f, "PosicionImagen")(5).Location + New Size(1, 1))
        Assert.Equal("5", f.LabelCaracter.Text)

        ' The sample strip of capitals reads "EJEMPLO MAYUSCULAS": its second glyph is J.
        f.OMayusculas.PerformClick()
        Esperar()
        Clic(f, Privado(Of Rectangle())(f, "PosicionEjemplo")(1).Location + New Size(1, 1))
        Assert.Equal("J", f.LabelCaracter.Text)

        ' A character of the sample text outside the set, here ":" among the digits, selects
        ' nothing.
        f.ONumeros.PerformClick()
        Responder(Sub() f.MenuEjemploNumeros.PerformClick(), Sub(d) Escribir(d, "1:", "OK"))
        Dim primero As Rectangle = Privado(Of Rectangle())(f, "PosicionEjemplo")(0)
        ' One pixel past the first glyph's width lands on the ':' cell of the strip, which must
        ' leave the selection at 9.
        Clic(f, primero.Location + New Size(primero.Width + 1, 1))
        Assert.Equal("9", f.LabelCaracter.Text)
        Cerrar(f)
    End Sub

End Class
