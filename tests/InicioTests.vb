''' <summary>
''' Checks Form1 as it opens, with saving disabled and the font list preselected, and that Nuevo
''' then draws the digits, selects 0 and enables saving.
''' </summary>
Public Class InicioTests

    <Fact>
    Public Sub NuevoDibujaLosDigitosConLaFuenteElegida()
        Dim f As Form1 = Abrir()
        Assert.Equal("Microsoft Sans Serif", f.NombreFuente.SelectedItem)
        Assert.False(f.BGuardar.Enabled)

        f.BNuevo.PerformClick()
        Esperar()

        Assert.True(f.ONumeros.Checked)
        Assert.Equal("0", f.LabelCaracter.Text)
        Assert.True(f.BGuardar.Enabled)
        Assert.Contains("#", Pixeles(f, 0))
        Cerrar(f)
    End Sub

End Class
