' Event handlers for the main form's controls and menus. Form1_Load lists the fonts that can
' actually be created, strips quotes from a command-line path, fills the two-language text arrays
' and the D entries, then loads the saved configuration. Text options (numbers, upper case, lower
' case) redraw through CreaDiseños, and the two digit options redraw through CreaDigitos.
' UltimoEsDigito records which kind of option was last chosen, so the bar ranges are reset only
' when switching between the two kinds. PreparaModoEdicion locks every creation control and sets
' ModoEdicion, which Form1_FormClosing checks before asking whether to save.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Disable Warning BC42105 ' Se ha deshabilitado las advertencias de "Funciones sin valores retornados"
#Disable Warning BC42106 

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' The save prompt is skipped only when BSubir is disabled and edit mode is off. Either
        ' BSubir being enabled or ModoEdicion being True makes it ask.
        If Not (Not BSubir.Enabled And ModoEdicion = False) Then

            ' In VB a checked Boolean converts to -1, so MenuIngles.Checked * -1 gives 1 for
            ' English and 0 for Spanish; the same index is used for every two-language array.
            ' Answering No lets the form close without saving, because the close is never
            ' cancelled here.
            If MsgBox(MsgGuardarLosCambios(MenuIngles.Checked * -1), vbQuestion + vbYesNo) = vbYes Then GuardaArchivo()

        End If

    End Sub

    Private Sub Form1_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' ******************************************************************************************
        ' Se inicia el formulario y se preparan los controles
        ' ******************************************************************************************

        Dim FuentesInstaladas As New InstalledFontCollection
        Dim Familia() As FontFamily = FuentesInstaladas.Families
        Dim Fuentes As FontFamily

        Dim i As Integer

        ' Se carga en el combobox todas las fuentes instaladas comprobando que se puedan escribir
        For i = 0 To Familia.Length - 1
            ' A family whose Font constructor throws is skipped silently, so NombreFuente lists
            ' only families that produced a usable 8-point font.
            Fuentes = Familia(i)
            Try
                Dim Prueba As New Font(Fuentes.Name, 8)
                ' The test font is disposed at once; it only proves the family can be built before
                ' its name is added.
                Prueba.Dispose()
                NombreFuente.Items.Add(Fuentes.Name)
            Catch ex As System.Exception
            End Try
        Next


        For i = 0 To 25
            ' Fills indices 0 to 25, so Fuente must have room for at least 26 entries.
            Fuente(i) = New ClaseFuente
        Next



        ' If this changes the selection, SelectedIndexChanged fires and calls CreaDiseños while
        ' Load is still running, before the text arrays and configuration below are set.
        NombreFuente.SelectedItem = "Microsoft Sans Serif"

        ' Carga el valor que se ha podido introducir en la línea de comando (Llamada)
        Llamada = Command()
        ' Compruebo si el parámetro es un archivo con la ruta entre "
        If Llamada <> "" Then

            ' Each double quote is removed by joining the text before it to the text after it. The
            ' bound is the original length, and Mid past the end returns an empty string, so the
            ' extra passes do nothing. With a quoted path "C:\f.x" of length 8, j=1 drops the
            ' leading quote and j=7 drops the trailing one, leaving C:\f.x.
            Dim Tamaño As Integer = Llamada.Length
            For j As Integer = 1 To Tamaño
                If Mid(Llamada, j, 1) = Chr(34) Then Llamada = Mid(Llamada, 1, j - 1) & Mid(Llamada, j + 1)
            Next
            ' The cleaned path becomes the save dialog's file name; nothing here checks that the
            ' file exists.
            SaveFile.FileName = Llamada
        End If


        ' Carga en las variables, según el lenguaje, los textos a mostrar
        LabelPosicionTextoMargen(0) = "Margen"
        ' Index 0 holds the Spanish text and index 1 the English text, matching MenuIngles.Checked
        ' * -1.
        LabelPosicionTextoMargen(1) = "Margin"

        LabelPosicionTextoPosicion(0) = "Posición Fuente"
        LabelPosicionTextoPosicion(1) = "Font Position"

        LabelTamañoTextoTamaño(0) = "Tamaño Fuente"
        LabelTamañoTextoTamaño(1) = "Font Size"

        LabelTamañoTextoGrosor(0) = "Grosor Lineas"
        LabelTamañoTextoGrosor(1) = "Lines Thick "

        MsgComenzarEdicion(0) = "Una vez comenzada la edición no se podra cambiar el tamaño de las imágenes." & vbCrLf & vbCrLf & "¿Comenzar a editar?"
        MsgComenzarEdicion(1) = "Started editing can not resize the images" & vbCrLf & vbCrLf & "Start editing ?"

        MsgNuevo(0) = "Esta acción eliminara las modificaciones realizadas" & vbCrLf & vbCrLf & "¿ Esta seguro de continuar ?"
        MsgNuevo(1) = "This eliminated the modifications" & vbCrLf & vbCrLf & "Continue ?"

        MsgCodidoGenerado(0) = "Código generado y copiado en el portapapeles." & vbCrLf & vbCrLf & "Utilice pegar para copiar el código en su aplicación"
        MsgCodidoGenerado(1) = "Code generated and copied to the clipboard. " & vbCrLf & vbCrLf & "Use Paste to copy the code in your application."

        MsgComienzoEtiquetas(0) = "Debe establecer el comienzo de las etiquetas"
        MsgComienzoEtiquetas(1) = "Set the start of the tags"

        MsgGuardarLosCambios(0) = "¿Guardar antes de salir?"
        MsgGuardarLosCambios(1) = "Save before exiting?"

        ' Preparamos la fuente para que contenga los datos del abecedario

        D(0).A1 = True
        ' Each of D(0) to D(9) gets its own combination of True flags below; only the flags named
        ' here are set.
        D(0).A3 = True
        D(0).L1 = True
        D(0).L2 = True
        D(0).L3 = True
        D(0).L4 = True

        D(1).L1 = True
        D(1).L2 = True

        D(2).A1 = True
        D(2).A2 = True
        D(2).A3 = True
        D(2).L1 = True
        D(2).L4 = True

        D(3).A1 = True
        D(3).A2 = True
        D(3).A3 = True
        D(3).L1 = True
        D(3).L2 = True

        D(4).A2 = True
        D(4).L1 = True
        D(4).L2 = True
        D(4).L3 = True

        D(5).A1 = True
        D(5).A2 = True
        D(5).A3 = True
        D(5).L2 = True
        D(5).L3 = True

        D(6).A1 = True
        D(6).A2 = True
        D(6).A3 = True
        D(6).L2 = True
        D(6).L3 = True
        D(6).L4 = True

        D(7).A1 = True
        D(7).L1 = True
        D(7).L2 = True

        D(8).A1 = True
        D(8).A2 = True
        D(8).A3 = True
        D(8).L1 = True
        D(8).L2 = True
        D(8).L3 = True
        D(8).L4 = True

        D(9).A1 = True
        D(9).A2 = True
        D(9).A3 = True
        D(9).L1 = True
        D(9).L2 = True
        D(9).L3 = True

        ' Carga la última configuración
        CargaConfiguracion()

        ' Once this is cleared, AutoTamaño_Click runs its body; while Bloquea is True that handler
        ' does nothing.
        Bloquea = False

    End Sub


    Private Sub BTamañoX_Scroll(sender As System.Object, e As System.EventArgs) Handles BTamañoX.Scroll

        ' Every scroll step of the size, position and font-size bars, and each bold or italic
        ' click, rebuilds the images through CreaDiseños.
        CreaDiseños()
    End Sub

    Private Sub BTamañoY_Scroll(sender As System.Object, e As System.EventArgs) Handles BTamañoY.Scroll

        CreaDiseños()

    End Sub

    Private Sub BPosicionInicialX_Scroll(sender As System.Object, e As System.EventArgs) Handles BPosicionInicialX.Scroll

        CreaDiseños()
    End Sub

    Private Sub BPosicionInicialY_Scroll(sender As System.Object, e As System.EventArgs) Handles BPosicionInicialY.Scroll

        CreaDiseños()
    End Sub

    Private Sub BTamañoFuente_Scroll(sender As System.Object, e As System.EventArgs) Handles BTamañoFuente.Scroll

        CreaDiseños()
    End Sub

    ' *******************************************************************************************************
    ' *******************************************************************************************************
    ' *******************************************************************************************************

    Private Sub CNegrita_Click(sender As System.Object, e As System.EventArgs) Handles CNegrita.Click
        CreaDiseños()
    End Sub

    Private Sub CCursiva_Click(sender As System.Object, e As System.EventArgs) Handles CCursiva.Click
        CreaDiseños()

    End Sub

    Private Sub ActivaControlesCrearTexto(ByVal Inicializar As Boolean)


        ' Lowering Maximum below the current Value pulls Value down to Maximum. Text mode allows
        ' up to 65 and segment digits up to 20 (see ODigitos1_Click).
        BTamañoFuente.Maximum = 65

        ' A font size of 1, which is what the digit options set, is raised to 7. The positions are
        ' then centered: Maximum / 2 is a Double that is rounded to even when stored, so a Maximum
        ' of 25 gives 12 and a Maximum of 27 gives 14. Coming from digit mode this always runs,
        ' because digit mode unchecks AutoTamaño.
        If Inicializar = True And AutoTamaño.Checked = False Then
            If BTamañoFuente.Value = 1 Then BTamañoFuente.Value = 7

            BPosicionInicialX.Value = BPosicionInicialX.Maximum / 2
            BPosicionInicialY.Value = BPosicionInicialY.Maximum / 2
        End If

        ' The font-size bar and the position bar get their text-mode captions back.
        LabelMTamañoFuente.Text = LabelTamañoTextoTamaño(MenuIngles.Checked * -1)
        LabelMargen.Text = LabelPosicionTextoPosicion(MenuIngles.Checked * -1)

        AutoTamaño.Enabled = True
        AutoCentradoHorizontal.Enabled = True
        AutoCentradoVertical.Enabled = True
        EliminarMargen.Enabled = True

        NombreFuente.Enabled = True
        CNegrita.Enabled = True
        CCursiva.Enabled = True

        ' Runs after the controls are reset, so any value it sets wins over the centering above.
        CargaConfiguracion()

    End Sub

    Private Sub ActivaControlesCrearDigitos()


        ' In digit mode the font-size bar is captioned as line thickness and the position bars as
        ' a margin.
        LabelMTamañoFuente.Text = LabelTamañoTextoGrosor(MenuIngles.Checked * -1)
        LabelMargen.Text = LabelPosicionTextoMargen(MenuIngles.Checked * -1)

        ' Desactivamos AutoCentrado y AutoTamaño
        AutoTamaño.Checked = False
        ' The auto options are unchecked before ActivarBarras runs, so all four position and size
        ' bars end up enabled.
        AutoTamaño.Enabled = False
        AutoCentradoHorizontal.Checked = False
        AutoCentradoHorizontal.Enabled = False
        AutoCentradoVertical.Checked = False
        AutoCentradoVertical.Enabled = False
        EliminarMargen.Checked = False
        EliminarMargen.Enabled = False

        ' Desactivamos las elecciones de creación de la fuente
        NombreFuente.Enabled = False
        CNegrita.Enabled = False
        CCursiva.Enabled = False

        ' Esto se hace para que se pueda ampliar el tamaño del dígito
        ActivarBarras()


        ' NumeroCaracteres is the last image index, so 9 means ten images, 0 to 9.
        ' BSiguiente_Click clamps to this value. 48 is the ASCII code of '0', and
        ' ImagenSeleccionada 8 selects the ninth image.
        NumeroCaracteres = 9
        ComienzoAcsii = 48
        ImagenSeleccionada = 8
        TextoEjemplo(0) = "0123456789"

    End Sub

    Private Sub ODigitos1_Click(sender As Object, e As EventArgs) Handles ODigitos1.Click

        ' The bars are reset only when arriving from a text option. Switching between ODigitos1
        ' and ODigitos2 keeps the user's thickness and margin and just repaints.
        If UltimoEsDigito = False Then
            BTamañoFuente.Maximum = 20
            BTamañoFuente.Value = 1
            BPosicionInicialX.Value = 0

            ' Y is set to the bar's maximum and X to 0, while the thickness starts at 1 under a
            ' range of 20.
            BPosicionInicialY.Value = BPosicionInicialY.Maximum

            ' Activa los controles
            ActivaControlesCrearDigitos()

        End If

        ' Pinta los dígitos
        CreaDigitos()
        UltimoEsDigito = True
    End Sub

    Private Sub ODigitos2_Click(sender As Object, e As EventArgs) Handles ODigitos2.Click

        If UltimoEsDigito = False Then
            BTamañoFuente.Maximum = 20
            BTamañoFuente.Value = 1
            BPosicionInicialX.Value = 0

            BPosicionInicialY.Value = BPosicionInicialY.Maximum

            ' Activa los controles
            ActivaControlesCrearDigitos()

        End If

        ' Pinta los dígitos
        CreaDigitos()

        UltimoEsDigito = True
    End Sub

    Private Sub ONumeros_Click(sender As System.Object, e As System.EventArgs) Handles ONumeros.Click

        ' Unlike the digit options, every text option reinitializes, even when switching from one
        ' text option to another, restoring the 65 maximum.
        ActivaControlesCrearTexto(True)
        CreaDiseños()
        UltimoEsDigito = False

    End Sub

    Private Sub OMayusculas_Click(sender As System.Object, e As System.EventArgs) Handles OMayusculas.Click

        ActivaControlesCrearTexto(True)
        CreaDiseños()
        UltimoEsDigito = False

    End Sub

    Private Sub OMinusculas_Click(sender As System.Object, e As System.EventArgs) Handles OMinusculas.Click

        ActivaControlesCrearTexto(True)
        CreaDiseños()
        UltimoEsDigito = False

    End Sub

    Private Sub NombreFuente_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles NombreFuente.SelectedIndexChanged

        CreaDiseños()

    End Sub


    ' *******************************************************************************************************
    ' *******************************************************************************************************
    ' *******************************************************************************************************

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        PresentaAcerca()
    End Sub


    Private Sub BAnterior_Click(sender As System.Object, e As System.EventArgs) Handles BAnterior.Click

        ImagenSeleccionada -= 1
        ' Clamped at the first image; the thumbnails and the enlarged view are both redrawn.
        If ImagenSeleccionada < 0 Then ImagenSeleccionada = 0
        PresentaImagenes()
        PresentaAmpliacion()
    End Sub

    Private Sub BSiguiente_Click(sender As System.Object, e As System.EventArgs) Handles BSiguiente.Click

        ImagenSeleccionada += 1
        ' Clamped at NumeroCaracteres, the last valid index, not at a count.
        If ImagenSeleccionada > NumeroCaracteres Then ImagenSeleccionada = NumeroCaracteres

        PresentaImagenes()
        PresentaAmpliacion()

    End Sub

    ' *******************************************************************************************************
    ' *******************************************************************************************************
    ' *******************************************************************************************************

    Private Sub BGenerar_Click(sender As System.Object, e As System.EventArgs) Handles BGenerar.Click

        ' Only the three text options set a code. When a digit option is checked none of these
        ' match, and TextBox1 keeps whatever it held before.
        If ONumeros.Checked = True Then OpcionesCodigo.TextBox1.Text = "N"
        If OMayusculas.Checked = True Then OpcionesCodigo.TextBox1.Text = "CMA"
        If OMinusculas.Checked = True Then OpcionesCodigo.TextBox1.Text = "CMI"

        ' Show opens the window without waiting, so this handler returns at once.
        OpcionesCodigo.Show()

    End Sub

    Private Sub EliminarMargen_Click(sender As System.Object, e As System.EventArgs) Handles EliminarMargen.Click

        CreaDiseños()

    End Sub

    Private Sub AutoTamaño_Click(sender As System.Object, e As System.EventArgs) Handles AutoTamaño.Click

        ' While Bloquea is True the click changes nothing: no bar moves, no caption changes and no
        ' redraw happens.
        If Bloquea = False Then


            ' Coloca en el mimo sitio tanto el margen como la posición de la fuente

            If AutoTamaño.Checked = True Then
                ' Maximum / 2 is a Double, so the comparison is done in Double. Turning the option
                ' on moves X down and Y up by half the range, clamped to the bar limits, and
                ' turning it off moves them back, clamped the same way. With Maximum 20, X 14
                ' becomes 4 and turning it off gives 14 back. X 6 clamps to 0, and turning it off
                ' gives 10, not 6.
                If BPosicionInicialX.Value - BPosicionInicialX.Maximum / 2 < 0 Then
                    BPosicionInicialX.Value = 0
                Else
                    BPosicionInicialX.Value = BPosicionInicialX.Value - BPosicionInicialX.Maximum / 2
                End If

                If BPosicionInicialY.Value + BPosicionInicialY.Maximum / 2 > BPosicionInicialY.Maximum Then
                    BPosicionInicialY.Value = BPosicionInicialY.Maximum
                Else
                    BPosicionInicialY.Value = BPosicionInicialY.Value + BPosicionInicialY.Maximum / 2
                End If
                ' With auto size on, the position bars act as a margin and are labelled that way;
                ' turning it off restores the position caption.
                LabelMargen.Text = LabelPosicionTextoMargen(MenuIngles.Checked * -1)
            Else
                BPosicionInicialX.Value = Math.Min(BPosicionInicialX.Value + BPosicionInicialX.Maximum / 2, BPosicionInicialX.Maximum)
                BPosicionInicialY.Value = Math.Max(BPosicionInicialY.Value - BPosicionInicialY.Maximum / 2, 0)
                LabelMargen.Text = LabelPosicionTextoPosicion(MenuIngles.Checked * -1)
            End If

            ' ActivarBarras runs before the redraw so the size bars are disabled or enabled to
            ' match the new auto-size state.
            ActivarBarras()
            CreaDiseños()
        End If

    End Sub

    Private Sub AutoCentradoHorizontal_Click(sender As System.Object, e As System.EventArgs) Handles AutoCentradoHorizontal.Click
        ' A centering box disables its position bar only while auto size is off; with auto size on
        ' that bar stays usable.
        ActivarBarras()
        CreaDiseños()
    End Sub

    Private Sub AutoCentradoVertical_Click(sender As System.Object, e As System.EventArgs) Handles AutoCentradoVertical.Click
        ActivarBarras()
        CreaDiseños()
    End Sub

    ' *******************************************************************************************************
    ' *******************************************************************************************************
    ' *******************************************************************************************************

    Private Sub MenuNuevo_Click(sender As System.Object, e As System.EventArgs) Handles MenuNuevo.Click
        NuevoArchivo()
    End Sub

    Private Sub MenuCargar_Click(sender As System.Object, e As System.EventArgs) Handles MenuCargar.Click
        CargaArchivo()
    End Sub

    Private Sub MenuGuardar_Click(sender As System.Object, e As System.EventArgs) Handles MenuGuardar.Click

        GuardaArchivo()
    End Sub

    Private Sub MenuSalir_Click(sender As Object, e As System.EventArgs) Handles MenuSalir.Click

        ' Closing through the menu goes through Form1_FormClosing, so the same save prompt
        ' applies.
        Me.Close()

    End Sub

    '**************************************************************************************************

    Private Sub MenuEjemploNumeros_Click(sender As System.Object, e As System.EventArgs) Handles MenuEjemploNumeros.Click
        GuardaConfiguracion(TiposDeEjemplos.Numeros)
    End Sub

    Private Sub MenuEjemploMayusculas_Click(sender As System.Object, e As System.EventArgs) Handles MenuEjemploMayusculas.Click
        GuardaConfiguracion(TiposDeEjemplos.Mayusculas)
    End Sub

    Private Sub MenuEjemploMinusculas_Click(sender As System.Object, e As System.EventArgs) Handles MenuEjemploMinusculas.Click
        GuardaConfiguracion(TiposDeEjemplos.Minusculas)
    End Sub

    '**************************************************************************************************

    Private Sub MenuAcercaDe_Click(sender As System.Object, e As System.EventArgs) Handles MenuAcercaDe.Click
        PresentaAcerca()
    End Sub

    Private Sub PresentaAcerca()
        ' Each call creates a new window, so repeated clicks open several copies.
        Dim p As New Acercade

        ' Only the English texts are set here; with Spanish selected the window keeps the texts it
        ' was created with.
        If MenuIngles.Checked = True Then
            p.Label1.Text = "Software created by"
            p.Label2.Text = "This software has no limitations. We wanted you to decide its price with a donation. No matter how small, you will help us create more software like this."
            p.Button1.Text = "Close"
            p.Button2.Text = "Donate"
        End If
        p.Show()
    End Sub


    '**************************************************************************************************

    Private Sub ActivarBarras()
        ' Activa el scroll de Posición Inicial si no está TamañoAuto y el CentradoHorizontal
        If AutoCentradoHorizontal.Checked = True And AutoTamaño.Checked = False Then
            ' X is locked only when horizontal centering is on and auto size is off, so both
            ' checks must agree before the bar is disabled.
            BPosicionInicialX.Enabled = False
        Else
            BPosicionInicialX.Enabled = True
        End If

        ' Activa el scroll de Posición Inicial si no está TamañoAuto y el CentradoVertical
        If AutoCentradoVertical.Checked = True And AutoTamaño.Checked = False Then
            BPosicionInicialY.Enabled = False

        Else
            BPosicionInicialY.Enabled = True

        End If

        ' Activado el scroll de Tamaño si no está TamañoAuto
        If AutoTamaño.Checked = True Then

            ' Auto size disables both size bars regardless of the centering options.
            BTamañoX.Enabled = False
            BTamañoY.Enabled = False
        Else
            BTamañoX.Enabled = True
            BTamañoY.Enabled = True
        End If

    End Sub

    Private Sub PreparaModoEdicion()

        ' Desactivamos todos los controles
        BTamañoX.Enabled = False
        ' Every creation option is disabled here, and nothing in this file enables them again.
        BTamañoY.Enabled = False
        BPosicionInicialX.Enabled = False
        BPosicionInicialY.Enabled = False
        BTamañoFuente.Enabled = False
        ONumeros.Enabled = False
        OMayusculas.Enabled = False
        OMinusculas.Enabled = False
        ODigitos1.Enabled = False
        ODigitos2.Enabled = False
        CNegrita.Enabled = False
        CCursiva.Enabled = False
        NombreFuente.Enabled = False
        AutoTamaño.Enabled = False
        AutoCentradoHorizontal.Enabled = False
        AutoCentradoVertical.Enabled = False
        EliminarMargen.Enabled = False

        ' Estado inicial
        ModoEdicion = True
        ' ModoEdicion being True makes Form1_FormClosing always offer to save.
        EdicionCaracter = False
        ' Undo starts empty, so it never brings back an image of an earlier set or size.
        NumeroDesacer = 0

        ' LabelModo is shown only on entry to edit mode; nothing in this file hides it again.
        LabelModo.Visible = True

    End Sub

End Class
