Public Class AcercadeTests

    Private Shared Function Mostrada() As Acercade
        Return Application.OpenForms.OfType(Of Acercade).Single()
    End Function

    <Fact>
    Public Sub AcercaDeSeMuestraEnElIdiomaElegidoYCerrarLaCierra()
        Dim f As Form1 = Abrir()

        f.MenuAcercaDe.PerformClick()
        Dim acerca As Acercade = Mostrada()
        Assert.Equal({"Software creado por", "Cerrar", "Donar"}, {acerca.Label1.Text, acerca.Button1.Text, acerca.Button2.Text})
        Assert.StartsWith("Este software no tiene limitaciones.", acerca.Label2.Text)
        acerca.Button1.PerformClick()
        Esperar()
        Assert.True(acerca.IsDisposed)

        ' The PribeTra.NET link shows it too, in English once English is chosen.
        f.MenuIngles.PerformClick()
        Evento(f.LinkLabel1, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(f.LinkLabel1.Links(0)))
        acerca = Mostrada()
        Assert.Equal({"Software created by", "Close", "Donate"}, {acerca.Label1.Text, acerca.Button1.Text, acerca.Button2.Text})
        Assert.StartsWith("This software has no limitations.", acerca.Label2.Text)
        acerca.Button1.PerformClick()
        Esperar()
        Assert.Empty(Application.OpenForms.OfType(Of Acercade))
        Cerrar(f)
    End Sub

End Class
