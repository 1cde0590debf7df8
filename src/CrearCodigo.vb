''' <summary>
''' Opciones del código generado. Form1 keeps one instance and shows it again on each Generar
''' Codigo, so the form is hidden rather than closed.
''' </summary>
Public Class CrearCodigo

    ''' <summary>
    ''' Raised when the user asks for the code; Form1 reads the options and builds it.
    ''' </summary>
    Public Event Crear()

    Private Sub BCrear_Click(sender As Object, e As EventArgs) Handles BCrear.Click
        Hide()
        RaiseEvent Crear()
    End Sub

    Private Sub CrearCodigo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The close box only hides the form, so it can be shown again.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Hide()
        End If
    End Sub

End Class
