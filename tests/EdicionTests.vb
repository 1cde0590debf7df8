''' <summary>Editing on the zoomed grid, the shift buttons and Ctrl+Z.</summary>
Public Class EdicionTests

    Private Shared Function Pixel(f As Form1, x As Integer, y As Integer) As Char
        ' Filas splits glyph 0 into rows, so y picks the row first and x then picks the character.
        Return Filas(f, 0)(y)(x)
    End Function

    Private Shared Function Contrario(pixel As Char) As Char
        Return If(pixel = "#"c, "."c, "#"c)
    End Function

    ''' <summary>The first click on the grid asks to start edit mode; the answer is OK.</summary>
    Private Shared Function Editar() As Form1
        Dim f As Form1 = Nuevo()
        Dim original As String = Pixeles(f, 0)
        Dim mensajes As List(Of String) = Responder(Sub() Clic(f, Celda(f, 0, 0)), Sub(d) Pulsar(d, "OK"))
        Assert.StartsWith("Una vez comenzada la edición", mensajes.Single())
        ' The click that starts edit mode only asks; the pixel under it is not flipped.
        Assert.Equal(original, Pixeles(f, 0))
        Return f
    End Function

    <Fact>
    Public Sub ClicYArrastreEditanLosPixeles()
        Dim f As Form1 = Editar()
        Assert.True(f.LabelModo.Visible)
        ' Edit mode locks the size bars, since edited images can no longer be resized.
        Assert.False(f.BTamañoX.Enabled)

        Dim antes As Char = Pixel(f, 0, 0)
        Clic(f, Celda(f, 0, 0))
        ' Each click flips the pixel, and a second click restores it.
        Assert.Equal(Contrario(antes), Pixel(f, 0, 0))
        Clic(f, Celda(f, 0, 0))
        Assert.Equal(antes, Pixel(f, 0, 0))

        ' A drag paints every cell it crosses with the opposite of the first one.
        Dim pintura As Char = Contrario(Pixel(f, 1, 7))
        ' The press on cell (1, 7) fixes the paint as the opposite of that cell; the moves over x
        ' 1 to 4 then paint each cell with it, whatever it held.
        Evento(f, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, Celda(f, 1, 7).X, Celda(f, 1, 7).Y, 0))
        For x As Integer = 1 To 4
            Evento(f, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, Celda(f, x, 7).X, Celda(f, x, 7).Y, 0))
        Next
        Evento(f, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, Celda(f, 4, 7).X, Celda(f, 4, 7).Y, 0))
        Assert.Equal(New String(pintura, 4), Filas(f, 0)(7).Substring(1, 4))
        Cerrar(f)
    End Sub

    <Fact>
    Public Sub CancelarNoEmpiezaLaEdicion()
        Dim f As Form1 = Nuevo()
        Dim original As String = Pixeles(f, 0)

        Responder(Sub() Clic(f, Celda(f, 0, 0)), Sub(d) Pulsar(d, "Cancel"))
        Dim mensajes As List(Of String) = Responder(Sub() Clic(f, Celda(f, 0, 0)), Sub(d) Pulsar(d, "Cancel"))

        ' Cancel leaves edit mode off, so the second click asks again, exactly once.
        Assert.Single(mensajes)
        Assert.False(f.LabelModo.Visible)
        Assert.True(f.BTamañoX.Enabled)
        Assert.Equal(original, Pixeles(f, 0))
        Cerrar(f)
    End Sub

    <Fact>
    Public Sub LasFlechasDesplazanElCaracterYCtrlZLoDeshace()
        Dim f As Form1 = Editar()
        Dim original As String() = Filas(f, 0)

        f.BDerecha.PerformClick()
        ' BDerecha shifts every row one place right: a white pixel enters at column 0 and column 7
        ' drops off.
        Assert.Equal(original.Select(Function(fila) "." & fila.Substring(0, 7)), Filas(f, 0))
        f.BBajar.PerformClick()
        Assert.Equal("........", Filas(f, 0)(0))
        ' The two Ctrl+Z undo the down shift, then the right shift.
        Deshacer(f)
        Deshacer(f)
        Assert.Equal(original, Filas(f, 0))

        f.BIzquierda.PerformClick()
        Assert.Equal(original.Select(Function(fila) fila.Substring(1) & "."), Filas(f, 0))
        f.BSubir.PerformClick()
        ' BSubir drops the top row, so the first seven rows are the old rows 1 to 7, each still
        ' shifted left.
        Assert.Equal(original.Skip(1).Select(Function(fila) fila.Substring(1) & "."), Filas(f, 0).Take(7))
        Cerrar(f)
    End Sub

    <Fact>
    Public Sub CtrlZDeshaceHastaVeintePasosYVuelveAlCaracterCambiado()
        Dim f As Form1 = Editar()
        Dim original As String = Pixeles(f, 0)
        ' One click more than the twenty steps Ctrl+Z keeps; clicks fill the cells row by row, so
        ' click 20 is cell (4, 2).
        Dim celdas As Integer = 21
        For i As Integer = 0 To celdas - 1
            Clic(f, Celda(f, i Mod 8, i \ 8))
        Next
        Dim primero As Char() = original.ToCharArray()
        ' Only the last twenty clicks are undone, so the first click's flip of cell (0, 0) remains
        ' after 21 Ctrl+Z.
        primero(0) = Contrario(primero(0))

        For i As Integer = 1 To celdas
            Deshacer(f)
        Next
        Assert.Equal(New String(primero), Pixeles(f, 0))

        ' After another character is chosen, the first Ctrl+Z goes back to the changed one.
        f.BDerecha.PerformClick()
        f.BSiguiente.PerformClick()
        Deshacer(f)
        Assert.Equal("0", f.LabelCaracter.Text)
        ' The first Ctrl+Z only reselects glyph 0; its shift stays until the next one.
        Assert.NotEqual(New String(primero), Pixeles(f, 0))
        Deshacer(f)
        Assert.Equal(New String(primero), Pixeles(f, 0))
        Cerrar(f)
    End Sub

    <Fact>
    Public Sub NuevoMientrasSeEditaPregunta()
        Dim f As Form1 = Editar()
        Clic(f, Celda(f, 0, 0))
        Dim editado As String = Pixeles(f, 0)

        Dim mensajes As List(Of String) = Responder(Sub() f.BNuevo.PerformClick(), Sub(d) Pulsar(d, "Cancel"))
        Assert.StartsWith("Esta acción eliminara las modificaciones", mensajes.Single())
        Assert.Equal(editado, Pixeles(f, 0))

        ' The menu item asks the same question; OK discards the edits and leaves edit mode.
        Responder(Sub() f.MenuNuevo.PerformClick(), Sub(d) Pulsar(d, "OK"))
        Assert.NotEqual(editado, Pixeles(f, 0))
        Assert.False(f.LabelModo.Visible)
        Assert.True(f.BTamañoX.Enabled)

        ' Ctrl+Z in the next edit doesn't bring back the glyph edited before Nuevo.
        Mover(f.BTamañoX, 12)
        Responder(Sub() Clic(f, Celda(f, 0, 0)), Sub(d) Pulsar(d, "OK"))
        Dim nuevo As String = Pixeles(f, 0)
        ' Nuevo emptied the undo steps, so the entry click's unflipped glyph stays as it is.
        Deshacer(f)
        Assert.Equal(nuevo, Pixeles(f, 0))
        Cerrar(f)
    End Sub

End Class
