''' <summary>The sample texts and the language, kept in the settings file.</summary>
Public Class ConfiguracionTests

    <Fact>
    Public Sub LosTextosDeEjemploSeGuardanYSeMuestran()
        Dim f As Form1 = Nuevo()

        Dim titulos As List(Of String) = Responder(Sub() f.MenuEjemploNumeros.PerformClick(), Sub(d) Escribir(d, "98765432109876543210987654321", "OK"))
        Assert.Equal({"Texto de ejemplo"}, titulos)
        ' The strip now starts with 9: a click on its first glyph selects it.
        Clic(f, Privado(Of Rectangle())(f, "PosicionEjemplo")(0).Location + New Size(1, 1))
        Assert.Equal("9", f.LabelCaracter.Text)

        ' Capitals are kept in capitals, whatever was typed.
        Responder(Sub() f.MenuEjemploMayusculas.PerformClick(), Sub(d) Escribir(d, "hola", "OK"))
        Dim guardado As String = IO.File.ReadAllText(Configuracion)
        Assert.Equal({"987654321098765432109876", "HOLA", "ejemplo minusculas", ""}, guardado.Split({vbCrLf}, StringSplitOptions.None).Take(4))

        ' An empty answer changes nothing.
        Responder(Sub() f.MenuEjemploMinusculas.PerformClick(), Sub(d) Escribir(d, "", "OK"))
        Assert.Equal(guardado, IO.File.ReadAllText(Configuracion))
        Cerrar(f)
    End Sub

    <Fact>
    Public Sub ElIdiomaCambiaLaVentanaSeGuardaYVuelveAlEmpezar()
        Dim f As Form1 = Abrir()
        f.MenuIngles.PerformClick()
        Assert.Equal({"New", "Generate Code", "Numbers"}, {f.BNuevo.Text, f.BGenerar.Text, f.ONumeros.Text})
        Assert.StartsWith("K2FontLCD - Character Design", f.Text)
        Cerrar(f)

        Dim g As Form1 = Abrir(conservarConfiguracion:=True)
        Assert.True(g.MenuIngles.Checked)
        Assert.False(g.MenuEspañol.Checked)
        Assert.Equal("New", g.BNuevo.Text)
        ' Its messages are in English too.
        g.BNuevo.PerformClick()
        Dim mensajes As List(Of String) = Responder(Sub() Clic(g, Celda(g, 0, 0)), Sub(d) Pulsar(d, "Cancel"))
        Assert.StartsWith("Started editing can not resize the images", mensajes.Single())

        g.MenuEspañol.PerformClick()
        Assert.Equal("Nuevo", g.BNuevo.Text)
        Cerrar(g)
        Dim h As Form1 = Abrir(conservarConfiguracion:=True)
        Assert.Equal("Nuevo", h.BNuevo.Text)
        Cerrar(h)
    End Sub

End Class
