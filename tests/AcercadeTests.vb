''' <summary>
''' Opens the about window from the menu and from the link label and checks its texts, first in
''' Spanish, then in English. Mostrada looks the window up among the open forms, so each step relies
''' on the previous window having been closed. The donate button is observed through a recording
''' xdg-open placed first on PATH. PATH is restored in Finally even if the wait fails, so later
''' tests run with the real search path.
''' </summary>
Public Class AcercadeTests

    Private Shared Function Mostrada() As Acercade
        ' Single fails when no Acercade is open and when more than one is.
        Return Application.OpenForms.OfType(Of Acercade).Single()
    End Function

    <Fact>
    Public Sub AcercaDeSeMuestraEnElIdiomaElegidoYCerrarLaCierra()
        Dim f As Form1 = Abrir()

        f.MenuAcercaDe.PerformClick()
        Dim acerca As Acercade = Mostrada()
        Assert.Equal({"Software creado por", "Cerrar", "Donar"}, {acerca.Label1.Text, acerca.Button1.Text, acerca.Button2.Text})
        Assert.StartsWith("Este software no tiene limitaciones.", acerca.Label2.Text)

        ' Donar hands the maker's page to the desktop's opener, a recording xdg-open here, and the program goes on.
        Dim carpeta As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Dim abierta As String = IO.Path.Combine(carpeta, "abierta")
        ' The script writes its arguments to a .tmp file and then renames it, so the polling loop
        ' below never reads a half-written file.
        IO.File.WriteAllText(IO.Path.Combine(carpeta, "xdg-open"), "#!/bin/sh" & vbLf & "printf %s ""$*"" > """ & abierta & ".tmp"" && mv """ & abierta & ".tmp"" """ & abierta & """" & vbLf)
        Process.Start("chmod", "+x " & IO.Path.Combine(carpeta, "xdg-open")).WaitForExit()
        Dim camino As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", carpeta & IO.Path.PathSeparator & camino)
        Try
            acerca.Button2.PerformClick()
            Dim fin As Date = Now.AddSeconds(10)
            ' Polls for up to ten seconds, pumping messages between checks; a missing file then
            ' fails at ReadAllText.
            Do Until IO.File.Exists(abierta) OrElse Now > fin
                Esperar()
            Loop
        Finally
            Environment.SetEnvironmentVariable("PATH", camino)
        End Try
        Assert.Equal("http://www.pribetra.net", IO.File.ReadAllText(abierta))
        Assert.False(acerca.IsDisposed Or f.IsDisposed)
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
