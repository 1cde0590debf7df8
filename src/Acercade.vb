Public Class Acercade

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Close()
    End Sub

    ''' <summary>
    ''' Opens the maker's page in the default browser; donations are made there.
    ''' Where the system can't open an address itself (Mono on Linux), the desktop's xdg-open does.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim pagina As String = "http://www.pribetra.net"
        Try
            Process.Start(pagina)
        Catch ex As System.ComponentModel.Win32Exception
            Process.Start("xdg-open", pagina)
        End Try
    End Sub

End Class
