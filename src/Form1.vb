' Holds the window state for a form built around up to 26 editable bitmap images. Each image is
' paired with a screen rectangle, a sample rectangle, a character code and a font object in
' parallel arrays indexed 0 to 25. A 49 by 65 grid of rectangles, selection and edit flags, and a
' 21-slot undo buffer of images with their character values sit beside these arrays. Menu items
' and radio buttons are declared WithEvents so handlers can attach through Handles clauses. The
' constructor must run InitializeComponent before any of them are touched.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Resources


<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' The Finally ensures the base form is disposed even if disposing the component container
        ' throws.
        Try
            ' Components are released only on an explicit Dispose, where disposing is True, and
            ' are skipped during finalization or when no container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ' Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuConfigurar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAsociarArchivos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuEjemploNumeros As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEjemploMayusculas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEjemploMinusculas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLenguaje As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEspañol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuIngles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAcercaDe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ODigitos1 As System.Windows.Forms.RadioButton
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents ODigitos2 As RadioButton
#End Region

    Private Bloquea As Boolean = True
    Private ColorCaracteres As Brush = Brushes.DarkBlue
    Private ColorDigitos As Color = Color.DarkBlue
    Private MargenIzquierdo As Integer = 540
    Private MargenSuperior As Integer = 67
    Private DistanciaEntreImagenes As Integer = 4
    Private TamañoX As Integer
    Private TamañoY As Integer
    ''' <summary>
    ''' VB array bounds are inclusive, so this array and the others sized 25 hold 26 entries each
    ''' and share one index.
    ''' </summary>
    Private Imagen(25) As Bitmap
    Private PosicionImagen(25) As Rectangle
    Private PosicionEjemplo(25) As Rectangle
    Private AsciiEjemplo(25) As Integer
    ''' <summary>
    ''' Two-dimensional grid of 49 by 65 rectangles, indexed 0 to 48 and 0 to 64.
    ''' </summary>
    Private PosicionCuadrado(48, 64) As Rectangle
    Private ImagenSeleccionada As Integer
    Private NumeroCaracteres As Integer
    Private CaracteresEjemplo As Integer
    Private ColorFondo As Brush = Brushes.DimGray
    Private ModoEdicion As Boolean
    Private EdicionCaracter As Boolean
    Private UltimaPosicionEdicionX As Integer
    Private UltimaPosicionEdicionY As Integer
    Private EdicionColor As Color
    Private DirectorioArchivos As String
    Private Llamada As String
    Private ComienzoAcsii As Integer
    Private TextoEjemplo(3) As String
    ''' <summary>
    ''' Undo buffer of 21 slots, indexed 0 to 20; ImagenDesacer and CaracterDesacer are parallel and
    ''' share an index.
    ''' </summary>
    Private ImagenDesacer(20) As Bitmap
    Private CaracterDesacer(20) As Integer
    Private NumeroDesacer As Integer
    ''' <summary>
    ''' Created together with the form and declared WithEvents, so its events can be handled through
    ''' Handles clauses.
    ''' </summary>
    Private WithEvents OpcionesCodigo As CrearCodigo = New CrearCodigo()
    ''' <summary>
    ''' Each text array from here down to MsgGuardarLosCambios has two entries, indices 0 and 1.
    ''' </summary>
    Private LabelPosicionTextoPosicion(1) As String
    Private LabelPosicionTextoMargen(1) As String
    Private LabelTamañoTextoGrosor(1) As String
    Private LabelTamañoTextoTamaño(1) As String
    Private MsgComenzarEdicion(1) As String
    Private MsgNuevo(1) As String
    Private MsgCodidoGenerado(1) As String
    Private MsgComienzoEtiquetas(1) As String
    Private MsgGuardarLosCambios(1) As String
    Private UltimoEsDigito As Boolean
    Private D(9) As SegmentosDigito
    Private Fuente(25) As ClaseFuente

    ''' <summary>
    ''' InitializeComponent must come first, because the WithEvents controls stay Nothing until it
    ''' creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
