' Builds and shows the glyph images of a bitmap character set in create mode: either seven-segment
' digits drawn pixel by pixel in two styles, or the digits or letters of a chosen system font
' rendered into equal cells. CreaDiseños is the entry point, and digit modes hand off to
' CreaDigitos; both read the size, position and thickness scroll bars, correct bars that are out
' of range, refill the shared Imagen array and the cell size TamañoX/TamañoY (last pixel index),
' then call PresentaImagenes and PresentaAmpliacion. PresentaImagenes draws the thumbnail grid and
' a sample text line and records their click rectangles, while PresentaAmpliacion draws the
' enlarged selected glyph and records each pixel square in PosicionCuadrado. The mouse handlers
' use those rectangles to change ImagenSeleccionada or pass drags to EditaCaracter, taking one
' undo snapshot per drag. Vertical bars are read inverted throughout, as Maximum minus Value.
Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Switches the form into create mode: turns on every size, style and navigation control and
    ''' the save menu, leaves pixel editing off and hides the mode label.
    ''' </summary>
    Private Sub PreparaModoCrear()

        BTamañoX.Enabled = True
        BTamañoY.Enabled = True
        BPosicionInicialX.Enabled = True
        BPosicionInicialY.Enabled = True
        BTamañoFuente.Enabled = True
        ODigitos1.Enabled = True
        ODigitos2.Enabled = True
        ONumeros.Enabled = True
        OMayusculas.Enabled = True
        OMinusculas.Enabled = True
        CNegrita.Enabled = True
        CCursiva.Enabled = True
        NombreFuente.Enabled = True
        AutoTamaño.Enabled = True
        AutoCentradoHorizontal.Enabled = True
        AutoCentradoVertical.Enabled = True
        EliminarMargen.Enabled = True
        BSiguiente.Enabled = True
        BAnterior.Enabled = True
        BSubir.Enabled = True
        BBajar.Enabled = True
        BIzquierda.Enabled = True
        BDerecha.Enabled = True
        BGuardar.Enabled = True
        BGenerar.Enabled = True

        MenuGuardar.Enabled = True

        ActivarBarras()

        ModoEdicion = False
        EdicionCaracter = False
        LabelModo.Visible = False

        ' Digits only have indexes 0 to 9, so a selection carried over from a letter set (up to
        ' 25) is reset to the first glyph.
        If ONumeros.Checked And ImagenSeleccionada > 9 Then
            ImagenSeleccionada = 0
        End If

    End Sub

    ''' <summary>
    ''' Draws the ten seven-segment digits 0 to 9 into Imagen(0..9) from the segment flags in D(i),
    ''' with stroke thickness T taken from the font-size bar and the style chosen by ODigitos1 or
    ''' ODigitos2. It first clamps the bars so a digit fits: the cell must be at least 2T+1 wide and
    ''' 3T+1 tall.
    ''' </summary>
    Private Sub CreaDigitos()
        Dim a, tx, ty, Px, Py, Ic As Integer
        Dim PuntoInflexion, AltoPar As Integer
        Dim Caracteres(,,) As Byte
        Dim x, y As Integer
        Dim yd As Double
        Dim g As Graphics
        Dim Bi As Bitmap
        Dim TamañoCaracter As Integer
        Dim TamañoAuxiliar, TamañoAuxiliarInferior As Single
        Dim PasoVertical As Integer
        Dim Fact_largo, i As Integer
        Dim k As Integer

        ' Blanks the thumbnail area, then paints a grey strip below it.
        CreateGraphics.FillRectangle(ColorFondo, MargenIzquierdo, MargenSuperior, 550, 450)
        a = MargenSuperior + (BTamañoY.Maximum * 3.5)
        CreateGraphics.FillRectangle(Brushes.DimGray, MargenIzquierdo, a, 550, 100)

        ' NumeroCaracteres is the last index, not a count: 9 gives the ten glyphs 0 to 9, starting
        ' at character code 48.
        NumeroCaracteres = 9
        ComienzoAcsii = 48
        ' This keeps the selection valid after switching from a set of letters.
        If ImagenSeleccionada > NumeroCaracteres Then ImagenSeleccionada = 0

        TamañoCaracter = BTamañoFuente.Value
        Px = BPosicionInicialX.Value
        ' The vertical bars run upside down, so Y values are Maximum minus Value; TamañoX and
        ' TamañoY are the last pixel index of the cell.
        Py = BPosicionInicialY.Maximum - BPosicionInicialY.Value
        TamañoX = BTamañoX.Value - 1
        TamañoY = BTamañoY.Maximum - BTamañoY.Value

        ' Px is on both sides, so the test is really TamañoX < 2T+1. Example: T = 3, Px = 2 and
        ' the bar at 5 give TamañoX 4 < 7, and the bar is raised to 9.
        If TamañoX + Px < (TamañoCaracter * 2) + Px + 1 Then
            BTamañoX.Value = (TamañoCaracter * 2) + Px + 1
        End If
        ' Same minimum for height, 3T+1, written through the inverted bar so that Maximum minus
        ' the new Value equals 3T+Py+1.
        If TamañoY + Py < (TamañoCaracter * 3) + Py + 1 Then
            BTamañoY.Value = BTamañoY.Maximum - ((TamañoCaracter * 3) + Py + 1)
        End If

        ' Re-read as full pixel counts to check that the start position still leaves room for the
        ' digit, pulling Px or Py back when it does not.
        TamañoX = BTamañoX.Value
        TamañoY = BTamañoY.Maximum - BTamañoY.Value + 1

        If Px + (TamañoCaracter * 2) + 1 > TamañoX Then
            BPosicionInicialX.Value = TamañoX - (TamañoCaracter * 2) - 1
        End If
        If Py + (TamañoCaracter * 3) + 2 > TamañoY Then
            BPosicionInicialY.Value = BPosicionInicialY.Maximum - (TamañoY - (TamañoCaracter * 3) - 2)
        End If

        ' Read the bars again, since the clamps above may have changed any of them.
        Px = BPosicionInicialX.Value
        Py = BPosicionInicialY.Maximum - BPosicionInicialY.Value
        TamañoX = BTamañoX.Value - 1
        TamañoY = BTamañoY.Maximum - BTamañoY.Value

        ' tx and ty are the width and height left for the digit after the start offset; the bitmap
        ' below is tx+Px by ty+Py, the whole cell, with every pixel shifted by Px and Py.
        tx = TamañoX + 1 - Px
        ty = TamañoY + 1 - Py

        PresentaLabes()

        ReDim Caracteres(9, 48, 64)

        ' For an even thickness the horizontal segments are inset one extra pixel at each end
        ' (PasoVertical = 1) and the middle bar's loop range is shifted.
        If TamañoCaracter Mod 2 > 0 Then
            PasoVertical = 0
        Else
            PasoVertical = 1
        End If

        ' PuntoInflexion adds one more row of shift to the middle bar when ty - T - 2 +
        ' PasoVertical is a multiple of 4; for example ty = 21 and T = 3 give 16, so it is 1.
        If ((ty - TamañoCaracter - 2 + PasoVertical) Mod 4) = 0 Then
            PuntoInflexion = 1
        Else
            PuntoInflexion = 0
        End If

        ' Fractional gaps used by the second style so the upper and lower vertical segments stop
        ' short of the middle bar.
        TamañoAuxiliar = 1.4
        TamañoAuxiliarInferior = 1.7

        ' AltoPar is 1 when ty is even; the second style uses it to move where the vertical
        ' segments end.
        If ty Mod 2 <> 0 Then
            AltoPar = 0
        Else
            AltoPar = 1
        End If

        ' Half the thickness, rounded down; the first style lets vertical segments run this far
        ' past the middle and uses it as the middle bar's half-height.
        Fact_largo = Int(TamañoCaracter / 2)
        i = 0

        Do
            ' A fresh bitmap per digit; it ends up in Imagen(i), so it is not disposed here.
            Bi = New Bitmap(tx + Px, ty + Py)
            g = Graphics.FromImage(Bi)
            g.Clear(Color.White)

            If ODigitos1.Checked Then
                ' Right-hand upper segment, columns tx-T+1 to tx. Ic shrinks across the first half
                ' of the stroke's columns and grows across the second, so middle columns reach
                ' further up and down and the segment ends come to points.
                If D(i).L1 Then
                    'Linea superior
                    Ic = TamañoCaracter
                    For x = tx - TamañoCaracter + 1 To tx
                        For yd = Ic To ty / 2 - Ic + Fact_largo
                            Bi.SetPixel(x - 1 + Px, yd + Py, ColorDigitos)
                            Caracteres(i, x - 1, yd) = 1
                        Next
                        If x < tx - TamañoCaracter / 2 Then
                            Ic = Ic - 1
                        Else
                            Ic = Ic + 1
                        End If
                    Next
                End If

                ' Left-hand upper segment, walked from column T down to 1 so the same taper rule
                ' mirrors the right-hand one.
                If D(i).L3 Then
                    'Linea superior izquierda
                    Ic = TamañoCaracter
                    For x = TamañoCaracter To 1 Step -1
                        For yd = Ic To ty / 2 - Ic + Fact_largo
                            Bi.SetPixel(x - 1 + Px, yd + Py, ColorDigitos)
                            Caracteres(i, x - 1, yd) = 1
                        Next

                        If x > TamañoCaracter / 2 + 1 Then
                            Ic = Ic - 1
                        Else
                            Ic = Ic + 1
                        End If
                    Next
                End If

                ' Right-hand lower segment: rows from just below the middle, less half the
                ' thickness, down to ty - Ic - 1, with the same pointed ends.
                If D(i).L2 Then
                    'Linea Inferior
                    Ic = TamañoCaracter
                    For x = tx - TamañoCaracter + 1 To tx
                        For yd = Int(ty / 2) + Ic - Fact_largo To ty - Ic - 1
                            Bi.SetPixel(x - 1 + Px, yd + Py, ColorDigitos)
                            Caracteres(i, x - 1, yd) = 1
                        Next
                        If x < tx - TamañoCaracter / 2 Then
                            Ic = Ic - 1
                        Else
                            Ic = Ic + 1
                        End If
                    Next
                End If

                If D(i).L4 Then
                    'Linea Inferior izquierda
                    Ic = TamañoCaracter
                    For x = TamañoCaracter To 1 Step -1
                        For yd = Int(ty / 2) + Ic - Fact_largo To ty - Ic - 1
                            Bi.SetPixel(x - 1 + Px, yd + Py, ColorDigitos)
                            Caracteres(i, x - 1, yd) = 1
                        Next
                        If x > TamañoCaracter / 2 + 1 Then
                            Ic = Ic - 1
                        Else
                            Ic = Ic + 1
                        End If
                    Next
                End If

                ' Top bar: rows 1 to T, with Ic falling over the first half of the rows and rising
                ' after, so the middle row is widest and the ends are pointed; PasoVertical trims
                ' one more pixel per end for even thickness.
                If D(i).A1 Then
                    'Linea central superior
                    Ic = TamañoCaracter
                    For y = 1 To TamañoCaracter Step 1
                        For x = Ic + PasoVertical To tx - Ic - PasoVertical - 1 Step 1
                            Bi.SetPixel(x + Px, y - 1 + Py, ColorDigitos)
                            Caracteres(i, x, y - 1) = 1
                        Next
                        If y > TamañoCaracter / 2 Then
                            Ic = Ic + 1
                        Else
                            Ic = Ic - 1
                        End If
                    Next
                End If

                If D(i).A2 Then
                    'Linea Central
                    Ic = TamañoCaracter
                    ' Each drawn row is y + PuntoInflexion + PasoVertical, cancelling the shift
                    ' subtracted in the bounds, so the shift only matters where ty/2 is fractional
                    ' and the bounds are rounded to the integer loop variable.
                    For y = (ty / 2) - Fact_largo - PuntoInflexion - PasoVertical To (ty / 2) + Fact_largo - PuntoInflexion - PasoVertical Step 1
                        For x = Ic + PasoVertical To tx - Ic - PasoVertical - 1 Step 1
                            Bi.SetPixel(x + Px, (y + PuntoInflexion + PasoVertical) + Py, ColorDigitos)
                            Caracteres(i, x, y + PuntoInflexion + PasoVertical) = 1
                        Next
                        If y > ty / 2 - 1 - PuntoInflexion - PasoVertical Then
                            Ic = Ic + 1
                        Else
                            Ic = Ic - 1
                        End If
                    Next
                End If

                If D(i).A3 Then
                    'Linea central inferior
                    Ic = TamañoCaracter
                    ' Bottom bar: rows counted up from ty and drawn at y - 1, tapered like the top
                    ' bar.
                    For y = ty To ty - TamañoCaracter + 1 Step -1
                        For x = Ic + PasoVertical To tx - Ic - PasoVertical - 1 Step 1
                            Bi.SetPixel(x + Px, y - 1 + Py, ColorDigitos)
                            Caracteres(i, x, y - 1) = 1
                        Next
                        If y < ty - TamañoCaracter / 2 + 1 Then
                            Ic = Ic + 1
                        Else
                            Ic = Ic - 1
                        End If
                    Next
                End If

            Else
                'Numeros digitos2
                If D(i).L1 Then
                    ' Second style: each column inward from the outer edge starts one row lower
                    ' and ends half a row higher, a bevel whose outer side is longest. Example ty
                    ' = 20, AltoPar 1: the outer column (Ic 0) spans rows 1 to 20/2 - 1.4 + 0.5 =
                    ' 9.1, so 1 to 9.
                    Ic = 0
                    For x = tx To tx - TamañoCaracter + 1 Step -1
                        For yd = Ic + 1 To ty / 2 - TamañoAuxiliar - (Ic - AltoPar) / 2
                            Bi.SetPixel(x - 1 + Px, yd + Py, ColorDigitos)
                            Caracteres(i, x - 1, yd) = 1
                        Next
                        Ic = Ic + 1
                    Next
                End If

                If D(i).L3 Then
                    ' Left upper segment, outer column first (x = 1), with the same bevel.
                    Ic = 0
                    For x = 1 To TamañoCaracter
                        For yd = Ic + 1 To ty / 2 - TamañoAuxiliar - (Ic - AltoPar) / 2
                            Bi.SetPixel(x - 1 + Px, yd + Py, ColorDigitos)
                            Caracteres(i, x - 1, yd) = 1
                        Next
                        Ic = Ic + 1
                    Next
                End If

                If D(i).L2 Then
                    ' Lower right segment: starts below the middle by TamañoAuxiliarInferior plus
                    ' half a row per column and ends one row higher per column; rows are drawn at
                    ' y - 1.
                    Ic = 0
                    For x = tx To tx - TamañoCaracter + 1 Step -1
                        For y = ty / 2 + TamañoAuxiliarInferior + (Ic - AltoPar) * 0.5 + AltoPar To ty - 1 - Ic Step 1
                            Bi.SetPixel(x - 1 + Px, y - 1 + Py, ColorDigitos)
                            Caracteres(i, x - 1, y - 1) = 1
                        Next
                        Ic = Ic + 1
                    Next
                End If

                If D(i).L4 Then
                    Ic = 0
                    For x = 1 To TamañoCaracter
                        For y = ty * 0.5 + TamañoAuxiliarInferior + (Ic - AltoPar) * 0.5 + AltoPar To ty - 1 - Ic Step 1
                            Bi.SetPixel(x - 1 + Px, y - 1 + Py, ColorDigitos)
                            Caracteres(i, x - 1, y - 1) = 1
                        Next
                        Ic = Ic + 1
                    Next
                End If

                If D(i).A1 Then
                    ' Top bar: each row down is one pixel shorter at both ends, a trapezoid whose
                    ' outer row is widest.
                    Ic = 0
                    For y = 1 To TamañoCaracter Step 1
                        For x = 1 + Ic To tx - 2 - Ic Step 1
                            Bi.SetPixel(x + Px, y - 1 + Py, ColorDigitos)
                            Caracteres(i, x, y - 1) = 1
                        Next
                        Ic = Ic + 1
                    Next
                End If

                If D(i).A2 Then
                    ' Middle bar drawn outward from row m = Int(ty/2): each step paints row yd and
                    ' the mirror row yd - Ic, Ic growing by 2, and narrows both ends by one pixel
                    ' per step. Example T = 4, m = 10: rows 10, then 11 and 9, then 12 and 8.
                    Ic = 0
                    For yd = Int(ty / 2) To Int(ty / 2) + TamañoCaracter * 0.5
                        ' The last row is widened by one pixel per end (k = 1); with an odd
                        ' thickness the end value is a half, which yd never equals, so no row is
                        ' widened.
                        If yd = Int(ty / 2) + TamañoCaracter * 0.5 Then
                            k = 1
                        Else
                            k = 0
                        End If
                        For x = 1 + Ic - k To tx - 2 - Ic + k Step 1
                            Bi.SetPixel(x + Px, yd + Py, ColorDigitos)
                            Bi.SetPixel(x + Px, yd - Ic + Py, ColorDigitos)
                            Caracteres(i, x, yd) = 1
                            Caracteres(i, x, yd - Ic) = 1
                        Next
                        Ic = Ic + 2
                    Next
                End If

                If D(i).A3 Then
                    ' Bottom bar, mirrored from the top bar by counting rows up from ty.
                    Ic = 0
                    For y = ty To ty - TamañoCaracter + 1 Step -1
                        For x = 1 + Ic To tx - 2 - Ic Step 1
                            Bi.SetPixel(x + Px, y - 1 + Py, ColorDigitos)
                            Caracteres(i, x, y - 1) = 1
                        Next
                        Ic = Ic + 1
                    Next
                End If

            End If

            ' All ten digit bitmaps are always rebuilt, regardless of the selection. The old ones are
            ' released.
            If Imagen(i) IsNot Nothing Then Imagen(i).Dispose()
            Imagen(i) = Bi
            g.Dispose()

            i = i + 1
        Loop While i <= 9

        Px = 0 : Py = 0

        PresentaImagenes()
        PresentaAmpliacion()

    End Sub

    ''' <summary>
    ''' Rebuilds every glyph image for the current settings unless Bloquea is set. Font glyphs take
    ''' two passes: each character is drawn at the top left of a scratch bitmap to measure its ink
    ''' box, then drawn again into a cell whose size and offset come from those boxes, the auto size
    ''' and centring options and the position bars.
    ''' </summary>
    Private Sub CreaDiseños()

        Dim a, TamañoFuenteImagen, Menor_X, Menor_Y As Integer
        Dim TamañoEntrada As Single
        Dim EstiloFuente As FontStyle
        Dim NuevaFuente As Font
        Dim AutoT, AutoCH, AutoCV, EMargen As Boolean
        Dim AltoFuenteImagen As Integer
        Dim A_w, A_h As Integer
        Dim Bi As Bitmap
        Dim g As Graphics
        Dim Px, Py, PosicionInicialX, PosicionInicialY As Integer

        If Bloquea = False Then

            ' Digit modes draw segments instead of text and do their own clearing, sizing and
            ' display.
            If ODigitos1.Checked Or ODigitos2.Checked Then
                CreaDigitos()
                Exit Sub
            End If

            'Crea Limpia Frame
            CreateGraphics.FillRectangle(ColorFondo, MargenIzquierdo, MargenSuperior, 550, 450)
            a = MargenSuperior + (BTamañoY.Maximum * 3.5)
            CreateGraphics.FillRectangle(Brushes.DimGray, MargenIzquierdo, a, 550, 100)

            TamañoEntrada = BTamañoFuente.Value

            ' Nothing is Regular (0); adding Bold and Italic combines them because each is a
            ' separate flag bit.
            EstiloFuente = Nothing
            If CNegrita.Checked Then EstiloFuente = EstiloFuente + FontStyle.Bold
            If CCursiva.Checked Then EstiloFuente = EstiloFuente + FontStyle.Italic
            ' The size is the bar value in points, the unit this Font constructor uses.
            NuevaFuente = New Font(NombreFuente.SelectedItem.ToString, TamañoEntrada, EstiloFuente)

            If ONumeros.Checked Then
                NumeroCaracteres = 9
                ComienzoAcsii = 48
            End If
            If OMayusculas.Checked Then
                NumeroCaracteres = 25
                ComienzoAcsii = 65
            End If
            If OMinusculas.Checked Then
                NumeroCaracteres = 25
                ComienzoAcsii = 97
            End If

            If ImagenSeleccionada > NumeroCaracteres Then ImagenSeleccionada = 0

            AutoT = AutoTamaño.Checked
            AutoCH = AutoCentradoHorizontal.Checked
            AutoCV = AutoCentradoVertical.Checked
            EMargen = EliminarMargen.Checked

            ' The scratch bitmap is 1.5 times the size wide and 1.7 times tall, plus one pixel so
            ' the scan can reach those indexes inclusive.
            TamañoFuenteImagen = BTamañoFuente.Value * 1.5 'Tamaño fuente imagen
            AltoFuenteImagen = BTamañoFuente.Value * 1.7

            Bi = New Bitmap(TamañoFuenteImagen + 1, AltoFuenteImagen + 1)
            g = Graphics.FromImage(Bi)
            ' Measuring pass: every non-white pixel widens the glyph's box; during the scan Width
            ' and Height hold the largest x and y found, not sizes.
            For x = 0 To NumeroCaracteres
                g.Clear(Color.White)
                g.DrawString(Chr(x + ComienzoAcsii), NuevaFuente, Brushes.Black, 0, 0)
                Fuente(x).Clear()
                For y = 0 To AltoFuenteImagen
                    For a = 0 To TamañoFuenteImagen
                        If Bi.GetPixel(a, y) <> Color.FromArgb(255, 255, 255) Then
                            If a < Fuente(x).Left Then
                                Fuente(x).Left = a
                            End If
                            If y < Fuente(x).Top Then
                                Fuente(x).Top = y
                            End If
                            If a > Fuente(x).Width Then
                                Fuente(x).Width = a
                            End If
                            If y > Fuente(x).Height Then
                                Fuente(x).Height = y
                            End If
                        End If
                    Next
                Next
                ' Turn the largest x and y into pixel counts. Example: ink in columns 3 to 10
                ' gives Width = 10 - (3 - 1) = 8.
                Fuente(x).Width -= (Fuente(x).Left - 1)
                Fuente(x).Height -= (Fuente(x).Top - 1)
            Next

            g.Dispose()
            Bi.Dispose()

            ' Menor_X and Menor_Y become the smallest Left and Top over the set, the shared ink
            ' edge that keeps glyphs aligned with each other when they are not centred or trimmed.
            Menor_X = 10000 : Menor_Y = 10000

            For a = 0 To NumeroCaracteres
                If Menor_X > Fuente(a).Left Then Menor_X = Fuente(a).Left
                If Menor_Y > Fuente(a).Top Then Menor_Y = Fuente(a).Top
            Next

            Dim A_wo As Integer = 0
            Dim A_ho As Integer = 0

            ' Cell size needed by the largest glyph. A centred or trimmed glyph needs only its own
            ' ink size; otherwise it also needs the space from the shared edge, e.g. Left 5, Width
            ' 8 and Menor_X 2 need 11 columns.
            For a = 0 To NumeroCaracteres
                If AutoCH Or EMargen Then
                    A_w = Fuente(a).Width
                Else
                    A_w = Fuente(a).Width + Fuente(a).Left - Menor_X
                End If

                If A_wo < A_w Then A_wo = A_w
                If AutoCV Or EMargen Then
                    A_h = Fuente(a).Height
                Else
                    A_h = Fuente(a).Height + Fuente(a).Top - Menor_Y
                End If
                If A_ho < A_h Then A_ho = A_h
            Next

            ' The size labels turn red below when the needed cell is outside the bar range.
            LabelTamañoX.BackColor = Color.Black
            LabelTamañoY.BackColor = Color.Black

            ' Auto size: the position bars are plain offsets from the top left, and the cell
            ' becomes the largest glyph plus that offset.
            If AutoT Then
                PosicionInicialX = BPosicionInicialX.Value
                PosicionInicialY = BPosicionInicialY.Maximum - BPosicionInicialY.Value
                A_w = A_wo + PosicionInicialX

                If A_w > BTamañoX.Maximum Then
                    BTamañoX.Value = BTamañoX.Maximum
                    LabelTamañoX.BackColor = Color.Red
                Else
                    If A_w < 1 Then A_w = 1
                    BTamañoX.Value = A_w
                End If

                ' Height goes through the inverted bar: Value = Maximum - A_ho - PosY + 1 makes
                ' TamañoY below equal A_ho + PosY - 1; a result under 1 means the glyphs are
                ' taller than the bar allows.
                A_w = BTamañoY.Maximum - A_ho - PosicionInicialY + 1
                If A_w < 1 Then
                    BTamañoY.Value = BTamañoY.Minimum
                    LabelTamañoY.BackColor = Color.Red
                Else
                    If A_w < 1 Then A_w = 1
                    If A_w > BTamañoY.Maximum Then A_w = BTamañoY.Maximum
                    BTamañoY.Value = A_w
                End If
            Else
                ' Manual size: the position bars are centred, giving signed offsets. Example:
                ' Maximum 100 and Value 60 give X = 10; on the inverted Y bar, Value 40 gives Y =
                ' 50 - 40 = 10.
                PosicionInicialX = BPosicionInicialX.Value - (BPosicionInicialX.Maximum / 2)
                PosicionInicialY = (BPosicionInicialY.Maximum / 2) - BPosicionInicialY.Value

            End If

            If BTamañoX.Value > BTamañoX.Maximum Then A_w = BTamañoX.Maximum
            ' Keep at least a 2 by 2 cell, so TamañoX and TamañoY, the last pixel indexes, are at
            ' least 1.
            If BTamañoX.Value < 2 Then BTamañoX.Value = 2
            If BTamañoY.Maximum - BTamañoY.Value < 1 Then BTamañoY.Value = BTamañoY.Maximum - 1

            TamañoX = BTamañoX.Value - 1
            TamañoY = BTamañoY.Maximum - BTamañoY.Value

            PresentaLabes()

            ' Drawing pass: each glyph gets its own white cell of TamañoX+1 by TamañoY+1 pixels.
            For x = 0 To NumeroCaracteres
                If Imagen(x) IsNot Nothing Then Imagen(x).Dispose()
                Imagen(x) = New Bitmap(TamañoX + 1, TamañoY + 1)
                g = Graphics.FromImage(Imagen(x))
                g.Clear(Color.White)

                If AutoCH Then
                    ' Centring divides the free space by 2.1, not 2, placing the glyph slightly
                    ' left or up of centre; e.g. a 20-pixel cell and 10-pixel ink give 10 / 2.1 =
                    ' 4.76, stored as 5.
                    Px = (((TamañoX + 1) - Fuente(x).Width) / 2.1)
                Else
                    Px = PosicionInicialX
                End If
                If AutoCV Then
                    Py = (((TamañoY + 1) - Fuente(x).Height) / 2.1)
                Else
                    Py = PosicionInicialY
                End If

                ' DrawString positions the drawing origin, not the ink, so the measured offset is
                ' subtracted: the glyph's own Left when centred or trimmed, else the shared
                ' Menor_X so all glyphs keep their relative placement.
                If EMargen Or AutoCH Then
                    Px -= Fuente(x).Left
                Else
                    Px -= Menor_X
                End If
                If EMargen Or AutoCV Then
                    Py -= Fuente(x).Top
                Else
                    Py -= Menor_Y
                End If

                g.DrawString(Chr(x + ComienzoAcsii), NuevaFuente, ColorCaracteres, Px, Py)

                g.Dispose()

            Next
            NuevaFuente.Dispose()

            PresentaImagenes()
            PresentaAmpliacion()

        End If

    End Sub

    ''' <summary>
    ''' Shows the cell size as pixel counts and the start position in the frame the drawing code
    ''' uses: plain offsets in auto-size and digit modes, centred signed offsets otherwise.
    ''' </summary>
    Private Sub PresentaLabes()

        LabelTamañoX.Text = TamañoX + 1
        LabelTamañoY.Text = TamañoY + 1
        LabelTamañoFuete.Text = BTamañoFuente.Value

        If AutoTamaño.Checked Or ODigitos1.Checked Or ODigitos2.Checked Then
            LabelPosicionX.Text = BPosicionInicialX.Value
            LabelPosicionY.Text = BPosicionInicialY.Maximum - BPosicionInicialY.Value
        Else
            LabelPosicionX.Text = BPosicionInicialX.Value - (BPosicionInicialX.Maximum / 2)
            LabelPosicionY.Text = (BPosicionInicialY.Maximum / 2) - BPosicionInicialY.Value
        End If

    End Sub

    ''' <summary>
    ''' Draws every glyph as a thumbnail in rows of ten, highlighting the selected one, then draws
    ''' the first TextoEjemplo string enlarged beneath; records PosicionImagen, PosicionEjemplo and
    ''' AsciiEjemplo for the click handler.
    ''' </summary>
    Private Sub PresentaImagenes()

        Dim x, y, a, IndiceCaracter, SeparacionEjemplo, AnchoEjemplo, AltoEjemplo, YEjemplo As Integer
        Dim XEjemplo As Integer
        Dim Bi As Bitmap
        Dim g As Graphics

        For i = 0 To NumeroCaracteres
            ' Column i mod 10 and row Int(i / 10): i = 13 gives column 3 of row 1.
            x = MargenIzquierdo + ((TamañoX + DistanciaEntreImagenes) * i)
            x -= (TamañoX + DistanciaEntreImagenes) * Int(i / 10) * 10

            y = MargenSuperior + ((TamañoY + DistanciaEntreImagenes) * Int(i / 10))

            If ImagenSeleccionada = i Then
                ' ColoreaImagen returns a new bitmap, which Using disposes after drawing.
                Using Coloreada As Bitmap = ColoreaImagen(Imagen(i))
                    CreateGraphics.DrawImage(Coloreada, x, y)
                End Using
            Else
                CreateGraphics.DrawImage(Imagen(i), x, y)
            End If

            PosicionImagen(i) = New Rectangle(x, y, TamañoX + 1, TamañoY + 1)
        Next

        ' Sample scale a is 2, or 1 when the cell is over 40 pixels high; digit modes add a
        ' 4-pixel gap between sample glyphs, other modes none.
        a = 2
        If TamañoY * 2 > 80 Then a = 1
        If ODigitos1.Checked Or ODigitos2.Checked Then SeparacionEjemplo = 4
        AnchoEjemplo = a * (TamañoX + 1)
        AltoEjemplo = a * (TamañoY + 1)

        Bi = New Bitmap(AnchoEjemplo, AltoEjemplo)
        g = Graphics.FromImage(Bi)

        YEjemplo = MargenSuperior + (BTamañoY.Maximum * 3.2)

        ' How many sample glyphs fit in about 450 pixels, used as the last index and capped at the
        ' sample text's last index.
        CaracteresEjemplo = 450 / (TamañoX * a)
        If CaracteresEjemplo > TextoEjemplo(0).Length - 1 Then CaracteresEjemplo = TextoEjemplo(0).Length - 1

        For i = 0 To CaracteresEjemplo
            XEjemplo = MargenIzquierdo + ((AnchoEjemplo + SeparacionEjemplo) * i)

            If i + 1 <= TextoEjemplo(0).Length Then

                ' Sample characters map to glyph indexes by subtracting the set's first code, e.g.
                ' C in the capital set gives 67 - 65 = 2; anything outside 0 to NumeroCaracteres
                ' stays a blank blue tile.
                IndiceCaracter = (Asc(Mid(TextoEjemplo(0), i + 1, 1)) - ComienzoAcsii)

                g.Clear(Color.FromArgb(20, 70, 150))

                If IndiceCaracter >= 0 And IndiceCaracter <= NumeroCaracteres Then
                    ' Each ink pixel becomes an a-by-a square.
                    For y = 0 To TamañoY
                        For x = 0 To TamañoX
                            If Imagen(IndiceCaracter).GetPixel(x, y) <> Color.FromArgb(255, 255, 255) Then g.FillRectangle(Brushes.WhiteSmoke, x * a, y * a, a, a)
                        Next
                    Next
                End If
                CreateGraphics.DrawImage(Bi, XEjemplo, YEjemplo, AnchoEjemplo, AltoEjemplo)

                ' Characters outside the set get no hit rectangle.
                If IndiceCaracter > -1 And IndiceCaracter <= NumeroCaracteres Then
                    PosicionEjemplo(i) = New Rectangle(XEjemplo, YEjemplo, AnchoEjemplo, AltoEjemplo)
                    AsciiEjemplo(i) = IndiceCaracter
                Else
                    PosicionEjemplo(i) = Nothing
                    AsciiEjemplo(i) = 0
                End If
            End If
        Next
        g.Dispose()
        Bi.Dispose()

    End Sub

    ''' <summary>
    ''' Builds a highlighted copy of a glyph at the current cell size: ink pixels dark blue, white
    ''' pixels gold. The caller owns and disposes the result, and Im must be at least TamañoX+1 by
    ''' TamañoY+1.
    ''' </summary>
    Private Function ColoreaImagen(Im As Bitmap) As Bitmap
        Dim Bi As Bitmap
        Dim ColorV As Color = Color.DarkBlue
        Dim ColorF As Color = Color.Gold
        Dim ColorPixel As Color

        Bi = New Bitmap(TamañoX + 1, TamañoY + 1)

        For Py = 0 To TamañoY
            For Px = 0 To TamañoX
                If Im.GetPixel(Px, Py) <> Color.FromArgb(255, 255, 255) Then
                    ColorPixel = ColorV
                Else
                    ColorPixel = ColorF
                End If
                Bi.SetPixel(Px, Py, ColorPixel)
            Next
        Next

        Return Bi
    End Function

    ''' <summary>
    ''' Draws the selected glyph enlarged, one square per pixel with a one-pixel grey gap, and
    ''' stores each square's form rectangle in PosicionCuadrado for hit tests.
    ''' </summary>
    Private Sub PresentaAmpliacion()

        Dim AX, AY As Integer
        Dim AnchoDisponible, AltoDisponible, Escala As Integer
        Dim Bi As Bitmap
        Dim G As Graphics
        Dim px1, py1, X1, Y1 As Integer
        Dim BR As Brush
        Dim EDCuadrado As Integer = 1

        'Estas variables guardan los datos de donde se va a pintar la ampliacion en el modo crear
        AnchoDisponible = 370
        AltoDisponible = 460
        px1 = 118
        py1 = 125

        ' Escala is the whole-number zoom that fits both dimensions. Example: a 20 by 30 cell
        ' gives 370/20 = 18.5 and 460/30 = 15.3, so height wins and Escala = 15.
        If AnchoDisponible / (TamañoX + 1) < AltoDisponible / (TamañoY + 1) Then
            Escala = AnchoDisponible / (TamañoX + 1)
        Else
            Escala = AltoDisponible / (TamañoY + 1)
        End If

        If Not ModoEdicion Then CreateGraphics.FillRectangle(ColorFondo, px1, py1, AnchoDisponible + 30, AltoDisponible + 30)

        If ONumeros.Checked Then ComienzoAcsii = 48
        If OMayusculas.Checked Then ComienzoAcsii = 65
        If OMinusculas.Checked Then ComienzoAcsii = 97
        ' The label shows the character the selected index stands for in the current set.
        LabelCaracter.Text = Chr(ComienzoAcsii + ImagenSeleccionada)

        Bi = New Bitmap((Escala * (TamañoX + 1)) + 1, (Escala * (TamañoY + 1)) + 1)
        G = Graphics.FromImage(Bi)
        G.Clear(Color.Gray)
        For Y1 = 0 To TamañoY
            For X1 = 0 To TamañoX
                If Imagen(ImagenSeleccionada).GetPixel(X1, Y1) <> Color.FromArgb(255, 255, 255) Then
                    BR = Brushes.Black
                Else
                    BR = Brushes.White
                End If
                ' Squares start one pixel in and are Escala - 1 wide, leaving the grey gap; the
                ' stored rectangle adds px1 and py1 to get form coordinates.
                AX = (Escala * X1) + 1 : AY = (Escala * Y1) + 1
                G.FillRectangle(BR, AX, AY, Escala - EDCuadrado, Escala - EDCuadrado)
                PosicionCuadrado(X1, Y1) = New Rectangle(AX + px1, AY + py1, Escala - EDCuadrado, Escala - EDCuadrado)
            Next
        Next
        CreateGraphics.DrawImage(Bi, px1, py1)
        G.Dispose()
        Bi.Dispose()

    End Sub

    ''' <summary>
    ''' A click goes to EditaCaracter first; only when it returns False does it select a glyph, from
    ''' the thumbnails, then from the sample line.
    ''' </summary>
    Private Sub Form1_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        Dim x As Integer
        Dim Punto As Point

        Punto = e.Location

        If Not EditaCaracter(Punto) Then
            For x = 0 To NumeroCaracteres
                If PosicionImagen(x).Contains(Punto) Then
                    ImagenSeleccionada = x
                    PresentaImagenes()
                    PresentaAmpliacion()

                    Exit For
                End If
            Next
            ' Sample tiles for out-of-set characters hold an empty Rectangle, which contains no
            ' point.
            For x = 0 To CaracteresEjemplo
                If PosicionEjemplo(x).Contains(Punto) Then
                    ImagenSeleccionada = AsciiEjemplo(x)
                    PresentaImagenes()
                    PresentaAmpliacion()
                    Exit For
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Takes an undo snapshot only at the start of a drag, so one drag is one undo step, then
    ''' resets the per-stroke values; -1 matches no pixel index.
    ''' </summary>
    Private Sub Form1_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        If Not EdicionCaracter Then GuardaDesacer()
        EdicionCaracter = True
        EdicionColor = Color.Transparent
        UltimaPosicionEdicionX = -1 : UltimaPosicionEdicionY = -1
    End Sub

    Private Sub Form1_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        ' While the button is held, each move passes the mouse position to EditaCaracter.
        If EdicionCaracter Then EditaCaracter(e.Location)
    End Sub

    Private Sub Form1_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp

        ' Ends the drag, so the next MouseDown takes a new undo snapshot.
        EdicionCaracter = False

    End Sub


End Class
