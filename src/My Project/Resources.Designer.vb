Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  Clase de recurso fuertemente tipado para buscar cadenas traducidas, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        '''<summary>
        '''  Devuelve la instancia de ResourceManager almacenada en caché utilizada por esta clase.
        '''</summary>
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("K2FontLCD.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property abajo10x10() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("abajo10x10"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arriba10x10() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arriba10x10"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property derecha10x10() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("derecha10x10"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property izquierda10x10() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("izquierda10x10"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
