Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens Form1 as Program.Main does and works it as a user would: the modal dialogs it opens
''' (MsgBox, InputBox, the file dialogs) are answered from a timer, like a person at the screen.
''' </summary>
Friend Module Ventana

    Private ReadOnly Todo As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>The settings file that Form1 reads and writes.</summary>
    Friend ReadOnly Property Configuracion As String
        Get
            Return Application.UserAppDataPath & "/K2FontLCD.txt"
        End Get
    End Property

    ''' <summary>A Form1 shown on a fresh settings file, or on the one left as it is.</summary>
    Friend Function Abrir(Optional conservarConfiguracion As Boolean = False) As Form1
        If Not conservarConfiguracion Then IO.File.Delete(Configuracion)
        Dim f As New Form1
        f.Show()
        Esperar()
        Return f
    End Function

    ''' <summary>A Form1 on which Nuevo has built the digits.</summary>
    Friend Function Nuevo() As Form1
        Dim f As Form1 = Abrir()
        f.BNuevo.PerformClick()
        Esperar()
        Return f
    End Function

    ''' <summary>Closes the window, answering No if it asks to save.</summary>
    Friend Sub Cerrar(f As Form)
        Responder(Sub() f.Close(), Sub(d) Pulsar(d, "No"))
    End Sub

    Friend Sub Esperar()
        Dim fin As Date = Now.AddMilliseconds(120)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop While Now < fin
    End Sub

    ''' <summary>
    ''' Runs the action and answers each modal dialog it opens, in turn, with the next answer.
    ''' Returns the text of each dialog answered: a message box's message, else the title.
    ''' </summary>
    Friend Function Responder(accion As Action, ParamArray respuestas As Action(Of Form)()) As List(Of String)
        Dim textos As New List(Of String)
        Dim abiertos As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
        Dim reloj As New Timer With {.Interval = 50}
        AddHandler reloj.Tick,
            Sub()
                Dim dialogo As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso Not abiertos.Contains(x))
                If dialogo Is Nothing OrElse textos.Count >= respuestas.Length Then Return
                abiertos.Add(dialogo)
                Dim mensaje As FieldInfo = dialogo.GetType().GetField("msgbox_text", Todo)
                textos.Add(If(mensaje Is Nothing, dialogo.Text, CStr(mensaje.GetValue(dialogo))))
                respuestas(textos.Count - 1)(dialogo)
            End Sub
        reloj.Start()
        Try
            accion()
            Esperar()
        Finally
            reloj.Dispose()
        End Try
        Return textos
    End Function

    ''' <summary>Presses the dialog's button that shows this text.</summary>
    Friend Sub Pulsar(dialogo As Form, boton As String)
        dialogo.Controls.OfType(Of Button).First(Function(b) b.Text = boton).PerformClick()
    End Sub

    ''' <summary>Types the text into the dialog's first box and presses its button.</summary>
    Friend Sub Escribir(dialogo As Form, texto As String, boton As String)
        Dim caja As Control = dialogo.Controls.Cast(Of Control).First(Function(c) TypeOf c Is TextBox OrElse (TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown))
        caja.Text = texto
        Pulsar(dialogo, boton)
    End Sub

    ''' <summary>A private member of the form, as the code holds it.</summary>
    Friend Function Privado(Of T)(objeto As Object, nombre As String) As T
        Dim campo As FieldInfo = objeto.GetType().GetField(nombre, Todo)
        If campo IsNot Nothing Then Return CType(campo.GetValue(objeto), T)
        Return CType(objeto.GetType().GetProperty(nombre, Todo).GetValue(objeto), T)
    End Function

    Friend Sub Asignar(objeto As Object, nombre As String, valor As Object)
        objeto.GetType().GetField(nombre, Todo).SetValue(objeto, valor)
    End Sub

    ''' <summary>Raises a protected event method such as OnMouseDown, as the input would.</summary>
    Friend Sub Evento(objeto As Object, metodo As String, argumentos As EventArgs)
        objeto.GetType().GetMethod(metodo, Todo, Nothing, New Type() {argumentos.GetType()}, Nothing).Invoke(objeto, New Object() {argumentos})
        Esperar()
    End Sub

    ''' <summary>A click on a point of the window: press, release and click.</summary>
    Friend Sub Clic(f As Form1, punto As Point)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, punto.X, punto.Y, 0)
        Evento(f, "OnMouseDown", e)
        Evento(f, "OnMouseUp", e)
        Evento(f, "OnMouseClick", e)
    End Sub

    ''' <summary>The centre of pixel (x, y) of the zoomed grid.</summary>
    Friend Function Celda(f As Form1, x As Integer, y As Integer) As Point
        Dim r As Rectangle = Privado(Of Rectangle(,))(f, "PosicionCuadrado")(x, y)
        Return New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2)
    End Function

    ''' <summary>Moves a bar as the user's drag would, raising Scroll.</summary>
    Friend Sub Mover(barra As TrackBar, valor As Integer)
        barra.Value = valor
        Evento(barra, "OnScroll", EventArgs.Empty)
    End Sub

    ''' <summary>A click on a check button: it toggles, then raises Click.</summary>
    Friend Sub Marcar(casilla As CheckBox)
        Evento(casilla, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Ctrl+Z, as the key press reaches the form.</summary>
    Friend Sub Deshacer(f As Form1)
        Evento(f, "OnKeyPress", New KeyPressEventArgs(Chr(26)))
    End Sub

    ''' <summary>The glyph's rows, as Pixeles shows them.</summary>
    Friend Function Filas(f As Form1, indice As Integer) As String()
        Return Pixeles(f, indice).Split(CChar(vbLf))
    End Function

    Friend Function Tinta(f As Form1, indice As Integer) As Integer
        Return Pixeles(f, indice).Count(Function(c) c = "#"c)
    End Function

    ''' <summary>The glyph's pixels, a row a line: "#" for ink, "." for white.</summary>
    Friend Function Pixeles(f As Form1, indice As Integer) As String
        Dim imagen As Bitmap = Privado(Of Bitmap())(f, "Imagen")(indice)
        Dim lineas As New List(Of String)
        For y As Integer = 0 To imagen.Height - 1
            Dim fila As String = ""
            For x As Integer = 0 To imagen.Width - 1
                fila &= If(imagen.GetPixel(x, y).ToArgb() = Color.White.ToArgb(), ".", "#")
            Next
            lineas.Add(fila)
        Next
        Return String.Join(vbLf, lineas)
    End Function

End Module

''' <summary>Small .K2Font files laid out as GuardaArchivo writes them.</summary>
Friend Module Archivos

    ''' <summary>
    ''' A file of ten digits, ancho by alto pixels, font "Microsoft Sans Serif" and Modo 1
    ''' (Numeros). Digit 0 holds the given hex rows (missing rows are blank); the others are blank.
    ''' </summary>
    Friend Function Digitos(ancho As Integer, alto As Integer, ParamArray filas As String()) As String
        Dim lineas As New List(Of String) From {"", CStr(ancho - 1), CStr(alto - 1), "25", "30", "7", "7", "Microsoft Sans Serif", "1", "0", ""}
        For indice As Integer = 0 To 9
            For y As Integer = 0 To alto - 1
                lineas.Add(If(indice = 0 AndAlso y < filas.Length, filas(y), "0"))
            Next
        Next
        Dim archivo As String = Ruta()
        IO.File.WriteAllText(archivo, String.Join(vbCrLf, lineas) & vbCrLf)
        Return archivo
    End Function

    ''' <summary>A new .K2Font path in the temporary folder.</summary>
    Friend Function Ruta() As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".K2Font")
    End Function

    ''' <summary>Opens the file with Cargar and the Open dialog, as a user would.</summary>
    Friend Function Cargar(f As Form1, ruta As String) As Form1
        Responder(Sub() f.BCargar.PerformClick(), Sub(d) Escribir(d, ruta, "Open"))
        Return f
    End Function

End Module
