' Runs three separate parts of the main form: a per-character undo history, switching every
' caption between English and Spanish, and registering the .K2F extension with Windows. The undo
' history lives in ImagenDesacer and CaracterDesacer, in slots 1 to 20 counted by NumeroDesacer.
' GuardaDesacer pushes a copy of the selected character's bitmap, and Desace, reached through
' Ctrl+Z in KeyPress, pops it back; both act only while ModoEdicion is True. File association
' needs administrator rights, so a user without them is offered an elevated restart instead of a
' registry change.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub AsociacionDeArchivos_Click(sender As Object, e As EventArgs) Handles MenuAsociarArchivos.Click

        If Bloquea Then Return

        Dim rutaAplicacion As String = My.Application.Info.DirectoryPath & "\K2CaracteresMSP430.exe"

        Dim myPrincipal As Security.Principal.WindowsPrincipal
        Dim re As DialogResult

        'OBTIENE INFORMACIÓN DE IDENTIFICACIÓN
        Threading.Thread.GetDomain().SetPrincipalPolicy(Security.Principal.PrincipalPolicy.WindowsPrincipal)

        myPrincipal = TryCast(System.Threading.Thread.CurrentPrincipal, System.Security.Principal.WindowsPrincipal)


        'VERIFICA SI ES UN ADMINISTRADOR
        If myPrincipal.IsInRole(System.Security.Principal.WindowsBuiltInRole.Administrator) = False Then

            ' Writing under HKEY_CLASSES_ROOT needs administrator rights, so an ordinary user is
            ' asked to restart elevated; answering No leaves the registry and this instance
            ' unchanged.
            re = MsgBox("Para poder registrar o quitar extensiones en Windows es necesario ejecutar este programa como administrador." & vbNewLine & vbNewLine & "¿ Ejecutar como Administrador ?", MsgBoxStyle.YesNo)

            If re = vbYes Then

                'RELANZA COMO ADMINISTRADOR 

                Dim info As New System.Diagnostics.ProcessStartInfo

                info.FileName = rutaAplicacion
                ' The runas verb asks Windows to start the program with elevation; the new process
                ' is given no arguments.
                info.Verb = "runas"

                Dim p As New System.Diagnostics.Process

                p.StartInfo = info

                ' Cancelling the elevation prompt throws here, and this instance stays open.
                Try
                    p.Start()
                Catch ex As System.ComponentModel.Win32Exception
                    Return
                End Try

                ' This instance closes only after the elevated one has started, so the elevated
                ' one takes its place.
                Me.Close()

            End If


        Else

            'ES ADMINISTRADOR 

            If MenuAsociarArchivos.Checked Then
                ' The menu's check state picks the action: checked registers .K2F with this
                ' executable and a description, unchecked deletes both the extension key and its
                ' file-type key.
                UtilRegistry.AsociarExtension(".K2F", rutaAplicacion, "Caracteres para MSP430")
            Else
                UtilRegistry.DesasociarExtension(".K2F")
            End If

        End If

    End Sub

    Public Structure SegmentosDigito
        Dim A1 As Boolean
        Dim A2 As Boolean
        Dim A3 As Boolean

        Dim L1 As Boolean
        Dim L2 As Boolean
        Dim L3 As Boolean
        Dim L4 As Boolean
    End Structure

    Public Class ClaseFuente

        Public Left As Short
        Public Top As Short
        Public Width As Short
        Public Height As Short

        Public Sub Clear()

            Me.Left = 10000
            Me.Top = 10000
            Me.Width = 0
            Me.Height = 0

        End Sub

    End Class


    'Esta funcion guarda en Stack el estado anterior de la imagen para poder desacerla
    Private Sub GuardaDesacer()

        ' Outside edit mode nothing is recorded, and Desace likewise does nothing then.
        If ModoEdicion = False Then Return

        NumeroDesacer += 1

        ' The history holds at most 20 entries in slots 1 to 20. On overflow the oldest bitmap in
        ' slot 1 is disposed, slots 2 to 20 shift down, and the new entry goes into slot 20; e.g.
        ' with 20 entries NumeroDesacer rises to 21, is clamped back to 20, and slot 20 is
        ' overwritten.
        If NumeroDesacer > 20 Then

            NumeroDesacer = 20

            'Mueve las imagenes un puesto hacia abajo
            ImagenDesacer(1).Dispose()
            For n As Integer = 1 To 19
                ImagenDesacer(n) = ImagenDesacer(n + 1)
                CaracterDesacer(n) = CaracterDesacer(n + 1)
            Next

        End If

        CaracterDesacer(NumeroDesacer) = ImagenSeleccionada
        ' New Bitmap copies the current image, so later drawing on Imagen does not change the
        ' saved state.
        ImagenDesacer(NumeroDesacer) = New Bitmap(Imagen(ImagenSeleccionada))

    End Sub

    'Esta funcion desace cambios anteriores
    Private Sub Desace()

        If ModoEdicion = False Then Return

        ' An empty history gives a beep instead of an undo.
        If ImagenDesacer(NumeroDesacer) Is Nothing Or NumeroDesacer < 1 Then
            Beep()
            Return
        End If

        ' When another character is selected, the first Ctrl+Z only selects the character the top
        ' entry belongs to, without popping it; the next Ctrl+Z restores that entry.
        If ImagenSeleccionada <> CaracterDesacer(NumeroDesacer) Then

            ImagenSeleccionada = CaracterDesacer(NumeroDesacer)

        Else

            ' The saved bitmap object itself becomes the current image, and the entry is then
            ' popped. The replaced image is released.
            Imagen(CaracterDesacer(NumeroDesacer)).Dispose()
            Imagen(CaracterDesacer(NumeroDesacer)) = ImagenDesacer(NumeroDesacer)

            NumeroDesacer -= 1

        End If

        ' Both views are redrawn after either kind of step, so the new selection or the restored
        ' bitmap shows at once.
        PresentaImagenes()
        PresentaAmpliacion()

    End Sub

    Private Sub Form1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        ' Every key press is marked handled, not only Ctrl+Z.
        e.Handled = True

        Select Case e.KeyChar

            ' Ctrl+Z arrives in KeyPress as control character 26.
            Case Chr(26) '^Z = Ctrl + z

                Desace()
        End Select

    End Sub

    Private Sub MenuIngles_Click(sender As Object, e As EventArgs) Handles MenuIngles.Click

        MenuIngles.Checked = True
        MenuEspañol.Checked = False

        MenuArchi.Text = "Archive"
        MenuNuevo.Text = "New"
        MenuCargar.Text = "Open"
        MenuGuardar.Text = "Save"
        MenuSalir.Text = "Close"
        MenuConfigurar.Text = "Configuration"
        MenuAsociarArchivos.Text = "Associate files .K2F"
        MenuEjemploNumeros.Text = "Sample text for Numbers"
        MenuEjemploMayusculas.Text = "Sample text for Uppercase"
        MenuEjemploMinusculas.Text = "Sample text for Lowercase"
        ' The language menu and its two items are captioned in Spanish while everything else
        ' becomes English.
        MenuLenguaje.Text = "Lenguaje"
        MenuIngles.Text = "Ingles"
        MenuEspañol.Text = "Español"
        MenuAcercaDe.Text = "About..."

        Label1.Text = "Image size"
        LabelMargen.Text = "Font position"
        LabelMCaracter.Text = "CHAR"
        BAnterior.Text = "Previous"
        BSiguiente.Text = "Later"
        LabelModo.Text = "Edit Mode"
        LabelMHagaClickSobre.Text = "Click on the character to zoom"

        AutoTamaño.Text = "Auto Size"
        AutoCentradoHorizontal.Text = "Center Horizontal"
        AutoCentradoVertical.Text = "Center Vertical"
        EliminarMargen.Text = "Remove Font Margin"

        ONumeros.Text = "Numbers"
        OMayusculas.Text = "Uppercase characters"
        OMinusculas.Text = "Lowercase characters"
        ODigitos1.Text = "Digits Classic"
        ODigitos2.Text = "Digits Modern"

        LabelMFuente.Text = "Font"

        CNegrita.Text = "Bold"
        CCursiva.Text = "Italics"

        LabelMTamañoFuente.Text = "Font Size"

        BNuevo.Text = "New"
        BCargar.Text = "Open"
        BGuardar.Text = "Save"
        BGenerar.Text = "Generate Code"

        Me.Text = "K2FontLCD - Character Design for LCD with MSP430 - PribeTra.NET"

        GuardaConfiguracion(TiposDeEjemplos.Idioma)

    End Sub

    Private Sub MenuEspañol_Click(sender As Object, e As EventArgs) Handles MenuEspañol.Click

        MenuIngles.Checked = False
        MenuEspañol.Checked = True

        MenuArchi.Text = "Archivo"
        MenuNuevo.Text = "Nuevo"
        MenuCargar.Text = "Abrir"
        MenuGuardar.Text = "Guardar"
        MenuSalir.Text = "Salir"
        MenuConfigurar.Text = "Configuración"
        MenuAsociarArchivos.Text = "Asociar archivos .K2F"
        MenuEjemploNumeros.Text = "Texto de ejemplo para Numeros"
        MenuEjemploMayusculas.Text = "Texto de ejemplo para Mayusculas"
        MenuEjemploMinusculas.Text = "Texto de ejemplo para Minusculas"
        ' Here the language menu reads in English while the rest is Spanish, mirroring the English
        ' handler.
        MenuLenguaje.Text = "Language"
        MenuIngles.Text = "English"
        MenuEspañol.Text = "Spanish"
        MenuAcercaDe.Text = "Acerca de..."

        Label1.Text = "Tamaño Imagen"
        LabelMargen.Text = "Posición Fuente"
        LabelMCaracter.Text = "Caracter"
        BAnterior.Text = "Anterior"
        BSiguiente.Text = "Siguiente"
        LabelModo.Text = "Modo Edición"
        LabelMHagaClickSobre.Text = "Haga clic sobre el caracter para ampliar"

        AutoTamaño.Text = "Tamaño Automatico"
        AutoCentradoHorizontal.Text = "Centrado Horizontal"
        AutoCentradoVertical.Text = "Centrado Vertical"
        EliminarMargen.Text = "Eliminar Margen Fte."


        ONumeros.Text = "Numeros"
        OMayusculas.Text = "Letras Mayusculas"
        OMinusculas.Text = "Letras Minusculas"
        ODigitos1.Text = "Digitos Clasico"
        ODigitos2.Text = "Digitos Moderno"

        LabelMFuente.Text = "Fuente"

        CNegrita.Text = "Negrita"
        CCursiva.Text = "Cursiva"

        LabelMTamañoFuente.Text = "Tamaño Fuente"

        BNuevo.Text = "Nuevo"
        BCargar.Text = "Cargar"
        BGuardar.Text = "Guardar"

        BGenerar.Text = "Generar Codigo"

        Me.Text = "K2FontLCD - Diseño de caracteres para LCD con MSP430 - PribeTra.NET"

        GuardaConfiguracion(TiposDeEjemplos.Idioma)

    End Sub

    Private Sub Timer4_Tick(sender As Object, e As EventArgs) Handles Timer4.Tick

        ' Stopping first makes each start of the timer produce a single delayed redraw.
        Timer4.Stop()

        If BGuardar.Enabled Then

            PresentaAmpliacion()
            PresentaImagenes()

        End If

    End Sub

    ''' <summary>
    ''' Decimal_ carries a trailing underscore because Decimal is a Visual Basic keyword; the
    ''' members take the values 0, 1 and 2.
    ''' </summary>
    Public Enum ModoCodigo
        Binario
        Decimal_
        Hexadecimal
    End Enum

    ''' <summary>
    ''' Idioma is the member both language handlers pass to GuardaConfiguracion.
    ''' </summary>
    Public Enum TiposDeEjemplos
        Directorio
        Numeros
        Mayusculas
        Minusculas
        Idioma
    End Enum

    Private Sub ODigitos1_CheckedChanged(sender As Object, e As EventArgs) Handles ODigitos1.CheckedChanged


    End Sub

    Private Sub ONumeros_CheckedChanged(sender As Object, e As EventArgs) Handles ONumeros.CheckedChanged

    End Sub

End Class
