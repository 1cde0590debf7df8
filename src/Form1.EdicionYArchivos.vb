' Handles pixel editing of the selected character bitmap, whole-image shifts, saving and loading
' fonts, and exporting the character set to the clipboard as data lines. Imagen holds one bitmap
' per character, indices 0 to NumeroCaracteres, each (TamañoX + 1) by (TamañoY + 1) pixels;
' TamañoX and TamañoY are the last pixel indices, not the sizes. Every save and export treats any
' non-white pixel as set. Pixel changes happen only in edit mode: ContinuaEdicion asks the user to
' enter it, and the shift buttons check ModoEdicion afterwards. Sample texts, the last folder and
' a language flag are kept in a separate per-user settings file that CargaConfiguracion reads and
' GuardaConfiguracion rewrites.
Option Explicit On
Option Strict On
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finds the grid cell under the click and paints it, returning True only when a pixel changed.
    ''' A cell equal to the last edited one is skipped, so dragging within one cell sets it once
    ''' instead of flipping it over and over.
    ''' </summary>
    Private Function EditaCaracter(PosicionClick As Point) As Boolean
        EditaCaracter = False
        For PosicionY As Integer = 0 To TamañoY
            For PosicionX As Integer = 0 To TamañoX
                ' ContinuaEdicion runs only when the click is inside this cell and the cell
                ' differs from the last one, because AndAlso short-circuits after the And. Outside
                ' edit mode it returns False, so the click that starts editing paints nothing.
                If PosicionCuadrado(PosicionX, PosicionY).Contains(PosicionClick) And (UltimaPosicionEdicionX <> PosicionX Or UltimaPosicionEdicionY <> PosicionY) AndAlso ContinuaEdicion() Then
                    ' Transparent means no colour has been chosen yet. The first pixel inverts
                    ' itself: non-white becomes white and white becomes black. EdicionColor keeps
                    ' that value for later cells until something sets it back to Transparent, so a
                    ' drag either draws or erases throughout.
                    If EdicionColor = Color.Transparent Then
                        If Imagen(ImagenSeleccionada).GetPixel(PosicionX, PosicionY) <> Color.FromArgb(255, 255, 255) Then
                            EdicionColor = Color.White
                        Else
                            EdicionColor = Color.Black
                        End If
                    End If
                    Imagen(ImagenSeleccionada).SetPixel(PosicionX, PosicionY, EdicionColor)
                    PresentaImagenes()
                    ' Recording the cell makes the next call skip it, which stops a drag from
                    ' flipping the same pixel back.
                    PresentaAmpliacion() : UltimaPosicionEdicionX = PosicionX : UltimaPosicionEdicionY = PosicionY : EditaCaracter = True : Exit For
                End If
            Next PosicionX
        Next PosicionY
    End Function

    ''' <summary>
    ''' Returns True only when edit mode is already on. Otherwise it asks for confirmation and calls
    ''' PreparaModoEdicion on OK. The message index is 1 when MenuIngles is checked, because
    ''' CInt(True) is -1, and 0 otherwise. Either way it returns False, so the action that triggered
    ''' the prompt changes no pixels.
    ''' </summary>
    Private Function ContinuaEdicion() As Boolean
        If ModoEdicion = False Then

            If MsgBox(MsgComenzarEdicion(CInt(MenuIngles.Checked) * -1), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                PreparaModoEdicion()
            Else
                ' Cancel leaves both edit flags cleared.
                ModoEdicion = False : EdicionCaracter = False : Return False
            End If
            Return False
        End If
        Return True

    End Function

    Private Sub BSubir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BSubir.Click
        '*************************************************************************************
        'SUBE IMAGEN HACIA ARRIBA
        '*************************************************************************************
        ContinuaEdicion()
        ' GuardaDesacer is called before any pixel moves, and it is called even when edit mode is
        ' off.
        GuardaDesacer()
        If ModoEdicion Then
            ' Row Y takes row Y + 1, with Y walking upward so each source row is read before it is
            ' overwritten. The top row is lost and the bottom row (TamañoY) is then filled with
            ' white.
            For PosicionX As Integer = 0 To TamañoX
                For PosicionY As Integer = 0 To TamañoY - 1
                    Imagen(ImagenSeleccionada).SetPixel(PosicionX, PosicionY, Imagen(ImagenSeleccionada).GetPixel(PosicionX, PosicionY + 1))
                Next PosicionY
            Next PosicionX
            For PosicionX As Integer = 0 To TamañoX
                Imagen(ImagenSeleccionada).SetPixel(PosicionX, TamañoY, Color.White)
            Next PosicionX
        End If
        ' The view is redrawn even when the shift did not run.
        PresentaImagenes()
        PresentaAmpliacion()
    End Sub

    Private Sub BIzquierda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BIzquierda.Click
        '*************************************************************************************
        'DESPLAZA LA IMAGEN A LA IZQUIERDA
        '*************************************************************************************
        ContinuaEdicion()
        GuardaDesacer()
        If ModoEdicion Then
            ' Column X takes column X + 1, walking X upward. The leftmost column is lost and the
            ' last column is filled with white.
            For PosicionY As Integer = 0 To TamañoY
                For PosicionX As Integer = 0 To TamañoX - 1
                    Imagen(ImagenSeleccionada).SetPixel(PosicionX, PosicionY, Imagen(ImagenSeleccionada).GetPixel(PosicionX + 1, PosicionY))
                Next PosicionX
            Next PosicionY
            For PosicionY As Integer = 0 To TamañoY
                Imagen(ImagenSeleccionada).SetPixel(TamañoX, PosicionY, Color.White)
            Next PosicionY
        End If
        PresentaImagenes()
        PresentaAmpliacion()
    End Sub

    Private Sub BDerecha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BDerecha.Click
        '*************************************************************************************
        'DESPLAZA LA IMAGEN A LA DERECHA
        '*************************************************************************************
        ContinuaEdicion()
        GuardaDesacer()
        If ModoEdicion Then
            For PosicionY As Integer = 0 To TamañoY
                ' X walks downward because copying X - 1 into X in ascending order would smear
                ' pixel 0 across the row. For a row of black, white, white, ascending order gives
                ' black, black, black, while descending order gives black, black, white before
                ' column 0 is cleared.
                For PosicionX As Integer = TamañoX To 1 Step -1
                    Imagen(ImagenSeleccionada).SetPixel(PosicionX, PosicionY, Imagen(ImagenSeleccionada).GetPixel(PosicionX - 1, PosicionY))
                Next PosicionX
            Next PosicionY
            For PosicionY As Integer = 0 To TamañoY
                ' Column 0 is vacated by the right shift, so it becomes white.
                Imagen(ImagenSeleccionada).SetPixel(0, PosicionY, Color.White)
            Next PosicionY
        End If
        PresentaImagenes()
        PresentaAmpliacion()
    End Sub

    Private Sub BBajar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BBajar.Click
        '*************************************************************************************
        'DESPLAZA LA IMAGEN HACIA ABAJO
        '*************************************************************************************
        ContinuaEdicion()
        GuardaDesacer()
        If ModoEdicion Then
            For PosicionX As Integer = 0 To TamañoX
                ' Y walks downward for the same reason as the right shift. Row 0 is then cleared
                ' to white.
                For PosicionY As Integer = TamañoY To 1 Step -1
                    Imagen(ImagenSeleccionada).SetPixel(PosicionX, PosicionY, Imagen(ImagenSeleccionada).GetPixel(PosicionX, PosicionY - 1))
                Next PosicionY
            Next PosicionX
            For PosicionX As Integer = 0 To TamañoX
                Imagen(ImagenSeleccionada).SetPixel(PosicionX, 0, Color.White)
            Next PosicionX
        End If
        PresentaImagenes()
        PresentaAmpliacion()
    End Sub

    Private Sub BNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BNuevo.Click
        '*************************************************************************************
        'BOTON NUEVO ARCHIVO
        '*************************************************************************************
        NuevoArchivo()
    End Sub

    Private Sub NuevoArchivo()
        ' OrElse skips the discard prompt outside edit mode. Inside edit mode, only Cancel stops
        ' the new file.
        If ModoEdicion = False OrElse MsgBox(MsgNuevo(CInt(MenuIngles.Checked) * -1), MsgBoxStyle.OkCancel) <> MsgBoxResult.Cancel Then
            PreparaModoCrear()
            ' With no character set chosen, ONumeros becomes the default and the settings are
            ' reloaded so TextoEjemplo(0) picks up the numbers sample.
            If OMayusculas.Checked = False And OMinusculas.Checked = False And ODigitos1.Checked = False And ODigitos2.Checked = False Then
                ONumeros.Checked = True : CargaConfiguracion()
            End If
            ' Either digit option switches to the digit controls and CreaDigitos; otherwise the
            ' text controls and CreaDiseños are used.
            If ODigitos1.Checked = False And ODigitos2.Checked = False Then
                ActivaControlesCrearTexto(False) : CreaDiseños()
            Else
                ActivaControlesCrearDigitos() : CreaDigitos()
            End If
        End If
    End Sub

    Private Sub BGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BGuardar.Click
        '*************************************************************************************
        'GUARDA EL ARCHIVO
        '*************************************************************************************
        GuardaArchivo()
    End Sub

    ''' <summary>
    ''' Writes the font as text: a blank line, the header fields, a blank line, then one hex line
    ''' per pixel row for each character. Carga reads the same fields in the same order, so any
    ''' change to the layout must be made in both.
    ''' </summary>
    Private Sub GuardaArchivo()
        Dim ValorHexadecimal As Long
        Dim Modo As Integer
        SaveFile.FileName = ""
        SaveFile.InitialDirectory = DirectorioArchivos
        If SaveFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Saves with the Directorio type, which only rewrites the settings file and asks for
            ' no sample text.
            DirectorioArchivos = IO.Path.GetDirectoryName(SaveFile.FileName) : GuardaConfiguracion(TiposDeEjemplos.Directorio)
            ' The old file is deleted first, because Append mode would otherwise add after its
            ' contents.
            If Dir(SaveFile.FileName) <> "" Then Kill(SaveFile.FileName)
            FileOpen(1, SaveFile.FileName, OpenMode.Append, OpenAccess.Write)
            Print(1, "" & vbNewLine)
            Print(1, CStr(TamañoX) & vbNewLine)  'TAMAÑO EN X Y EN Y
            Print(1, CStr(TamañoY) & vbNewLine)
            Print(1, CStr(BPosicionInicialX.Value) & vbNewLine) 'POSICIONES DE COMIENZO
            Print(1, CStr(BPosicionInicialY.Value) & vbNewLine)
            ' The font size is written twice, and Carga reads two lines here, so both lines must
            ' stay.
            Print(1, CStr(BTamañoFuente.Value) & vbNewLine)
            Print(1, CStr(BTamañoFuente.Value) & vbNewLine) 'TAMAÑO DE LA FUENTE
            Print(1, NombreFuente.SelectedItem.ToString() & vbNewLine)
            ' The options are packed into one bitmask with one power of two each. For example,
            ' numbers, bold and horizontal centring give 1 + 8 + 64 = 73.
            If ONumeros.Checked Then Modo = Modo + 1
            If OMayusculas.Checked Then Modo = Modo + 2
            If OMinusculas.Checked Then Modo = Modo + 4
            If CNegrita.Checked Then Modo = Modo + 8
            If CCursiva.Checked Then Modo = Modo + 16
            If AutoTamaño.Checked Then Modo = Modo + 32
            If AutoCentradoHorizontal.Checked Then Modo = Modo + 64
            If AutoCentradoVertical.Checked Then Modo = Modo + 128
            If EliminarMargen.Checked Then Modo = Modo + 256
            If ODigitos1.Checked Then Modo = Modo + 512
            If ODigitos2.Checked Then Modo = Modo + 1024
            Print(1, CStr(Modo) & vbNewLine) 'CONFIGURACION
            Print(1, CStr(ImagenSeleccionada) & vbNewLine) 'EL ULTIMO CARACTER GUARDADO
            Print(1, "" & vbNewLine)
            ' NumeroCaracteres is the last index, so ten digits run from 0 to 9.
            For IndiceImagen As Integer = 0 To NumeroCaracteres
                For PosicionY As Integer = 0 To TamañoY
                    ValorHexadecimal = 0
                    ' Pixel X adds 2^(TamañoX - X), so the leftmost pixel is the most significant
                    ' bit. With TamañoX = 7, dark pixels at X = 0 and X = 7 give 128 + 1 = 129,
                    ' written as 81. Hex writes no leading zeros.
                    For PosicionX As Integer = TamañoX To 0 Step -1
                        If Imagen(IndiceImagen).GetPixel(PosicionX, PosicionY) <> Color.FromArgb(255, 255, 255) Then
                            ValorHexadecimal = CLng(ValorHexadecimal + Math.Pow(2, TamañoX - PosicionX))
                        End If
                    Next PosicionX
                    Print(1, Hex(ValorHexadecimal) & vbNewLine)
                Next PosicionY
            Next IndiceImagen
            FileClose(1)
        End If
    End Sub

    Private Sub BCargar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCargar.Click
        '*************************************************************************************
        'CARGA UNA FUENTE DEL DISCO DURO
        '*************************************************************************************
        CargaArchivo()
    End Sub

    Private Sub CargaArchivo()
        OpenFile.FileName = ""
        OpenFile.InitialDirectory = DirectorioArchivos
        If OpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            DirectorioArchivos = IO.Path.GetDirectoryName(OpenFile.FileName)
            GuardaConfiguracion(TiposDeEjemplos.Directorio)
            Carga(OpenFile.FileName)
            SaveFile.FileName = OpenFile.FileName
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the whole font from a file in the GuardaArchivo layout. Bloquea stays True until
    ''' the form is redrawn and edit mode is prepared at the end.
    ''' </summary>
    Private Sub Carga(ByVal Archivo As String)

        Dim ValorHexadecimal As Long
        Dim ColorPixel As Color
        Dim Modo As Integer

        Bloquea = True
        FileOpen(1, Archivo, OpenMode.Input, OpenAccess.Read)
        LineInput(1) 'COMENTARIO
        ' The file stores the last pixel index, so each bitmap is one pixel larger than the stored
        ' value.
        TamañoX = CInt(LineInput(1))
        TamañoY = CInt(LineInput(1))
        BTamañoX.Value = TamañoX + 1 'TAMAÑO EN X
        ' The Y bar runs inverted. With a Maximum of 32 and TamañoY 15, it is set to 17.
        BTamañoY.Value = BTamañoY.Maximum - TamañoY 'TAMAÑO EN Y
        BPosicionInicialX.Value = CInt(LineInput(1))
        BPosicionInicialY.Value = CInt(LineInput(1))
        BTamañoFuente.Value = CInt(LineInput(1))
        BTamañoFuente.Value = CInt(LineInput(1))
        NombreFuente.SelectedItem = LineInput(1)
        Modo = CInt(LineInput(1))
        ' Decodes the bitmask from the highest bit down, subtracting each bit it finds. For 73: 64
        ' is horizontal centring, which leaves 9; 8 is bold, which leaves 1; 1 is numbers. The
        ' four style flags are cleared when their bit is absent, but the character-set options are
        ' only ever checked here, never cleared.
        If Modo >= 1024 Then Modo = Modo - 1024 : ODigitos2.Checked = True
        If Modo >= 512 Then Modo = Modo - 512 : ODigitos1.Checked = True
        If Modo >= 256 Then Modo = Modo - 256 : EliminarMargen.Checked = True Else EliminarMargen.Checked = False
        If Modo >= 128 Then Modo = Modo - 128 : AutoCentradoVertical.Checked = True Else AutoCentradoVertical.Checked = False
        If Modo >= 64 Then Modo = Modo - 64 : AutoCentradoHorizontal.Checked = True Else AutoCentradoHorizontal.Checked = False
        If Modo >= 32 Then Modo = Modo - 32 : AutoTamaño.Checked = True Else AutoTamaño.Checked = False
        If Modo >= 16 Then Modo = Modo - 16 : CCursiva.Checked = True Else CCursiva.Checked = False
        If Modo >= 8 Then Modo = Modo - 8 : CNegrita.Checked = True Else CNegrita.Checked = False
        If Modo >= 4 Then Modo = Modo - 4 : OMinusculas.Checked = True
        If Modo >= 2 Then Modo = Modo - 2 : OMayusculas.Checked = True
        If Modo >= 1 Then Modo = Modo - 1 : ONumeros.Checked = True
        ImagenSeleccionada = CInt(LineInput(1))
        ' Later tests override earlier ones. Digits and numbers give 10 characters starting at
        ' ASCII 48 ('0'). Capitals give 26 starting at 65 ('A'), and lower case gives 26 starting
        ' at 97 ('a').
        If ODigitos1.Checked Or ODigitos2.Checked Then
            NumeroCaracteres = 9 : ComienzoAcsii = 48
        End If
        If ONumeros.Checked Then
            NumeroCaracteres = 9 : ComienzoAcsii = 48
        End If
        If OMayusculas.Checked Then
            NumeroCaracteres = 25 : ComienzoAcsii = 65
        End If
        If OMinusculas.Checked Then
            NumeroCaracteres = 25 : ComienzoAcsii = 97
        End If
        ' Skips the blank separator line that GuardaArchivo writes before the pixel data.
        LineInput(1)
        For IndiceImagen As Integer = 0 To NumeroCaracteres
            ' The previous bitmap is disposed before it is replaced, so its GDI resources are
            ' released.
            If Imagen(IndiceImagen) IsNot Nothing Then Imagen(IndiceImagen).Dispose()
            Imagen(IndiceImagen) = New Bitmap(TamañoX + 1, TamañoY + 1)
            For PosicionY As Integer = 0 To TamañoY
                ' Adding the &H prefix lets CLng parse the stored hex text.
                ValorHexadecimal = CLng("&H" & LineInput(1))
                ' Reverses the save packing: bit 2^PosicionX becomes the pixel at TamañoX -
                ' PosicionX, testing from the high bit down and subtracting each bit found. With
                ' TamažoX = 7, the value 81 parses as 129, so X = 0 and X = 7 are black and the
                ' rest are white.
                For PosicionX As Integer = TamañoX To 0 Step -1
                    If ValorHexadecimal >= Math.Pow(2, PosicionX) Then
                        ValorHexadecimal = CLng(ValorHexadecimal - Math.Pow(2, PosicionX)) : ColorPixel = Color.Black
                    Else
                        ColorPixel = Color.White
                    End If
                    Imagen(IndiceImagen).SetPixel(TamañoX - PosicionX, PosicionY, ColorPixel)
                Next PosicionX
            Next PosicionY
        Next IndiceImagen
        FileClose(1)
        ' Clears a 550 by 450 area at the margins with ColorFondo before the images are drawn
        ' again.
        PresentaLabes() : CargaConfiguracion() : CreateGraphics.FillRectangle(ColorFondo, MargenIzquierdo, MargenSuperior, 550, 450)
        ' ModoEdicion is held False only around PresentaAmpliacion, then set True before
        ' PreparaModoEdicion runs.
        PresentaImagenes() : ModoEdicion = False : PresentaAmpliacion() : ModoEdicion = True : PreparaModoEdicion() : Bloquea = False

    End Sub

    ''' <summary>
    ''' Exports every character as a label line followed by lines starting with DB, in binary,
    ''' decimal or hex. The lines are joined into one string that replaces the clipboard text. An
    ''' empty label prefix stops the export and reopens the options window.
    ''' </summary>
    Private Sub OpcionesCodigo_Crear() Handles OpcionesCodigo.Crear
        If OpcionesCodigo.TextBox1.Text = "" Then
            MsgBox(MsgComienzoEtiquetas(CInt(MenuIngles.Checked) * -1), MsgBoxStyle.ApplicationModal)
            OpcionesCodigo.Show() : Exit Sub
        End If
        Dim CodigoFinal As String = ""
        Dim Linea As String = ""
        Dim ValorHexadecimal As Short
        Dim PosicionXCodigo As Integer
        Dim PosicionYCodigo As Integer
        Dim Modo As ModoCodigo
        ' If none of the three format options is checked, Modo keeps the enum's zero value.
        If OpcionesCodigo.MBinario.Checked = True Then Modo = ModoCodigo.Binario
        If OpcionesCodigo.MDecimal.Checked = True Then Modo = ModoCodigo.Decimal_
        If OpcionesCodigo.MHexadecimal.Checked = True Then Modo = ModoCodigo.Hexadecimal
        Dim PixelesPorByte As Integer
        Dim PosicionXFinal As Integer
        Dim PosicionYFinal As Integer
        ' In the 6963 layout, each output byte holds BitsPorByte horizontal pixels from one row: 8
        ' with LCD8x8 and 6 otherwise.
        If OpcionesCodigo.Controlador6963.Checked Then
            PixelesPorByte = 1
            Dim BitsPorByte As Integer
            If OpcionesCodigo.LCD8x8.Checked Then
                BitsPorByte = 8
            Else
                BitsPorByte = 6
            End If
            Dim BitMasAlto As Integer = BitsPorByte - 1
            ' Number of horizontal bytes per row, rounded up. With 10 pixels and 6 bits: Int(10/6
            ' + 0.999) = 2, so the end is 2 * 6 - 1 = 11, giving X = 0 and 6, i.e. two bytes.
            PosicionXFinal = CInt(Int(((TamañoX + 1) / BitsPorByte) + 0.999) * (BitsPorByte) - 1)
            PosicionYFinal = TamañoY
            For Indice As Integer = 0 To NumeroCaracteres
                ' The bitmap is turned 180 degrees before reading and turned back after the
                ' character is written, so the stored image ends unchanged.
                If OpcionesCodigo.PinesArriba.Checked Then Imagen(Indice).RotateFlip(RotateFlipType.Rotate180FlipNone)

                ' Each character starts with the label text plus the character itself. For
                ' example, label CHAR_ with ComienzoAcsii 65 at index 0 gives CHAR_A.
                CodigoFinal = CodigoFinal & vbNewLine & OpcionesCodigo.TextBox1.Text & Chr(Indice + ComienzoAcsii) & vbNewLine

                For PosicionY As Integer = 0 To PosicionYFinal Step PixelesPorByte
                    Linea = "" : PosicionXCodigo = 0

                    For PosicionX As Integer = 0 To PosicionXFinal Step BitsPorByte

                        ValorHexadecimal = 0
                        ' The leftmost pixel of each group is the top bit, and positions past
                        ' TamañoX pad with zero. With 6 bits and dark pixels at offsets 0 and 5,
                        ' the value is 32 + 1 = 33.
                        For Multiplicador As Integer = 0 To BitMasAlto
                            If PosicionX + Multiplicador <= TamañoX Then
                                If Imagen(Indice).GetPixel(PosicionX + Multiplicador, PosicionY) <> Color.FromArgb(255, 255, 255) Then
                                    ValorHexadecimal = CShort(ValorHexadecimal + Math.Pow(2, BitMasAlto - Multiplicador))
                                End If
                            End If
                        Next Multiplicador

                        ' The first value on a line gets the DB prefix, and each later value is
                        ' preceded by a comma.
                        If Linea = "" Then Linea = Linea & "DB " Else Linea = Linea & ","
                        ' In binary, a 6-bit value gets two leading zeros so it still shows eight
                        ' digits: 33 becomes 00100001b.
                        If BitsPorByte = 6 And Modo = ModoCodigo.Binario Then Linea = Linea & "00" 'En codigo 6963 no se utilizas los 2 bits de arriba
                        Select Case Modo
                            Case ModoCodigo.Binario
                                ' Writes BitMasAlto + 1 digits, high bit first, by subtracting
                                ' powers of two. This consumes ValorHexadecimal, which is reset
                                ' before the next byte.
                                For PosicionBinario As Integer = BitMasAlto To 0 Step -1
                                    If ValorHexadecimal >= Math.Pow(2, PosicionBinario) Then
                                        ValorHexadecimal = CShort(ValorHexadecimal - Math.Pow(2, PosicionBinario))
                                        Linea = Linea & "1"
                                    Else
                                        Linea = Linea & "0"
                                    End If
                                Next PosicionBinario : Linea = Linea & "b"

                            Case ModoCodigo.Decimal_
                                Linea = Linea & CStr(ValorHexadecimal)

                            Case ModoCodigo.Hexadecimal
                                ' Hex adds no leading zeros, so 33 becomes 0x21 and 5 becomes 0x5.
                                Linea = Linea & "0x" & Hex(ValorHexadecimal)

                        End Select
                        ' PosicionXCodigo is reset on each row, so it ends as the byte count per
                        ' row. PosicionYCodigo counts rows across all characters and is later
                        ' divided by the character count.
                        PosicionXCodigo = PosicionXCodigo + 1

                    Next PosicionX
                    PosicionYCodigo = PosicionYCodigo + 1
                    CodigoFinal = CodigoFinal & Linea & vbNewLine
                Next PosicionY
                If OpcionesCodigo.PinesArriba.Checked Then Imagen(Indice).RotateFlip(RotateFlipType.Rotate180FlipNone)
            Next Indice
        Else
            ' For other controllers, each byte is a column of 8 rows. The loop covers every X and
            ' steps Y by 8.
            PosicionXFinal = TamañoX
            ' Rows are packed vertically 8 per byte. With 16 rows: Int(16/8 + 0.999) * 8 - 1 = 15,
            ' giving Y = 0 and 8, i.e. two lines per character.
            PosicionYFinal = CInt(Int(((TamañoY + 1) / 8) + 0.999) * 8 - 1)
            For Indice As Integer = 0 To NumeroCaracteres
                If OpcionesCodigo.PinesArriba.Checked Then Imagen(Indice).RotateFlip(RotateFlipType.Rotate180FlipNone)

                CodigoFinal = CodigoFinal & vbNewLine & OpcionesCodigo.TextBox1.Text & Chr(Indice + ComienzoAcsii) & vbNewLine

                For PosicionY As Integer = 0 To PosicionYFinal Step 8
                    Linea = ""

                    For PosicionX As Integer = 0 To PosicionXFinal

                        ValorHexadecimal = 0 : PosicionYCodigo = 0
                        ' Row PosicionY + Multiplicador adds 2^Multiplicador, so the top row of
                        ' each band is the low bit, and rows past TamañoY pad with zero. Dark
                        ' pixels in the band's first and last rows give 1 + 128 = 129.
                        For Multiplicador As Integer = 7 To 0 Step -1
                            If PosicionX <= TamañoX And PosicionY + Multiplicador <= TamañoY Then
                                If Imagen(Indice).GetPixel(PosicionX, PosicionY + Multiplicador) <> Color.FromArgb(255, 255, 255) Then
                                    ValorHexadecimal = CShort(ValorHexadecimal + Math.Pow(2, Multiplicador))
                                End If
                            End If
                        Next Multiplicador

                        If Linea = "" Then Linea = Linea & "DB " Else Linea = Linea & ","
                        Select Case Modo
                            Case ModoCodigo.Binario
                                Dim i As Integer
                                ' Writes eight binary digits, high bit first, then the b suffix.
                                For i = 7 To 0 Step -1
                                    If ValorHexadecimal >= Math.Pow(2, i) Then
                                        ValorHexadecimal = CShort(ValorHexadecimal - Math.Pow(2, i)) : Linea = Linea & "1"
                                    Else
                                        Linea = Linea & "0"
                                    End If
                                Next i : Linea = Linea & "b"

                            Case ModoCodigo.Decimal_
                                Linea = Linea & CStr(ValorHexadecimal)

                            Case ModoCodigo.Hexadecimal
                                Linea = Linea & "0x" & Hex(ValorHexadecimal)

                        End Select
                        PosicionYCodigo = PosicionYCodigo + 1

                    Next PosicionX
                    PosicionXCodigo = PosicionXCodigo + 1
                    CodigoFinal = CodigoFinal & Linea & vbNewLine
                Next PosicionY
                If OpcionesCodigo.PinesArriba.Checked Then Imagen(Indice).RotateFlip(RotateFlipType.Rotate180FlipNone)
            Next Indice
        End If
        My.Computer.Clipboard.SetText(CodigoFinal)
        MsgBox(MsgCodidoGenerado(CInt(MenuIngles.Checked) * -1) & vbNewLine & vbNewLine & "X=" & CStr(PosicionXCodigo) & _
               "  Y=" & CStr(PosicionYCodigo / (NumeroCaracteres + 1)), MsgBoxStyle.ApplicationModal)

    End Sub

    Private Sub Form1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' A file named in Llamada is loaded on the next paint, and Llamada is then cleared so
        ' later repaints do not load it again. Timer4 is started on every paint.
        If Llamada <> "" Then Carga(Llamada) : Llamada = ""
        Timer4.Start()
    End Sub

    ''' <summary>
    ''' Reads the per-user settings file in the order GuardaConfiguracion writes it: three sample
    ''' texts, the file folder and a flag. When the file is missing, the current values are kept and
    ''' only the defaults below apply.
    ''' </summary>
    Private Sub CargaConfiguracion()
        Dim Archivo As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\K2FontLCD.txt"
        If Dir(Archivo) <> "" Then
            FileOpen(2, Archivo, OpenMode.Input, OpenAccess.Read)
            TextoEjemplo(1) = LineInput(2)
            TextoEjemplo(2) = LineInput(2)
            TextoEjemplo(3) = LineInput(2)
            DirectorioArchivos = LineInput(2)
            ' The flag is the saved MenuEspañol state. When it is False, MenuIngles_Click is run
            ' as if the menu item had been clicked.
            Dim Ingles As Boolean = CBool(LineInput(2))
            FileClose(2)
            If Ingles = False Then
                MenuIngles_Click(Nothing, Nothing)
            End If
        End If
        ' Empty samples get defaults. Slot 1 is numbers, slot 2 capitals and slot 3 lower case.
        If TextoEjemplo(1) = "" Then TextoEjemplo(1) = "0123456789"
        If TextoEjemplo(2) = "" Then TextoEjemplo(2) = "EJEMPLO MAYUSCULAS"
        If TextoEjemplo(3) = "" Then TextoEjemplo(3) = "ejemplo minusculas"
        ' TextoEjemplo(0) is the sample in use, copied from the slot of the checked set. Either
        ' digit option overrides it with the fixed digit string.
        If ONumeros.Checked Then TextoEjemplo(0) = TextoEjemplo(1)
        If OMayusculas.Checked Then TextoEjemplo(0) = TextoEjemplo(2)
        If OMinusculas.Checked Then TextoEjemplo(0) = TextoEjemplo(3)
        If ODigitos1.Checked Or ODigitos2.Checked Then TextoEjemplo(0) = "0123456789"
    End Sub
    Private Sub GuardaConfiguracion(ByVal Tipo As TiposDeEjemplos)
        ' Directorio and Idioma only rewrite the settings file. Any other type first asks for a new
        ' sample text.
        If Tipo <> TiposDeEjemplos.Directorio And Tipo <> TiposDeEjemplos.Idioma Then
            CargaConfiguracion()
            ' Tipo is used as the TextoEjemplo index, and the current text for that slot is
            ' offered as the default answer.
            Dim Aux As String = InputBox("Texto de ejemplo", "Texto de ejemplo", TextoEjemplo(CInt(Tipo)))
            ' An empty answer, which is also what Cancel returns, leaves the settings file
            ' untouched.
            If Aux = "" Then Exit Sub
            ' Only the first 24 characters are kept, so a 30-character answer is cut to 24.
            TextoEjemplo(CInt(Tipo)) = Mid$(Aux, 1, 24)
            ' Both slots are forced to their case on every change, whichever slot was edited.
            TextoEjemplo(2) = UCase(TextoEjemplo(2))
            TextoEjemplo(3) = LCase(TextoEjemplo(3))
            If ONumeros.Checked Then TextoEjemplo(0) = TextoEjemplo(1)
            If OMayusculas.Checked Then TextoEjemplo(0) = TextoEjemplo(2)
            If OMinusculas.Checked Then TextoEjemplo(0) = TextoEjemplo(3)
        End If
        Dim Archivo As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\K2FontLCD.txt"

        ' The file is deleted and then recreated in Output mode, so it always holds exactly the
        ' five values below.
        If Dir(Archivo) <> "" Then Kill(Archivo)
        FileOpen(3, Archivo, OpenMode.Output, OpenAccess.Write)
        Print(3, TextoEjemplo(1) & vbNewLine)
        Print(3, TextoEjemplo(2) & vbNewLine)
        Print(3, TextoEjemplo(3) & vbNewLine)
        Print(3, DirectorioArchivos & vbNewLine)
        ' The MenuEspañol state is written last, and CargaConfiguracion reads it back as the
        ' language flag.
        Print(3, MenuEspañol.Checked)
        FileClose(3)
        ' The images are redrawn only after a sample-text change, and only while BGuardar is
        ' enabled.
        If BGuardar.Enabled And Tipo <> TiposDeEjemplos.Directorio And Tipo <> TiposDeEjemplos.Idioma Then PresentaImagenes()

    End Sub

End Class
