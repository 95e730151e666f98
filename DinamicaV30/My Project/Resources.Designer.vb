Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' Images of the program, read from Resources.resx.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("DinamicaV3._0.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Private Function Imagen(ByVal Nombre As String) As Global.System.Drawing.Bitmap
            Return CType(ResourceManager.GetObject(Nombre), Global.System.Drawing.Bitmap)
        End Function

        Friend ReadOnly Property Apariencia() As Global.System.Drawing.Bitmap
            Get
                Return Imagen("Apariencia")
            End Get
        End Property
        Friend ReadOnly Property Desblo() As Global.System.Drawing.Bitmap
            Get
                Return Imagen("Desblo")
            End Get
        End Property
        Friend ReadOnly Property Dibujo() As Global.System.Drawing.Bitmap
            Get
                Return Imagen("Dibujo")
            End Get
        End Property
        Friend ReadOnly Property Espectro() As Global.System.Drawing.Bitmap
            Get
                Return Imagen("Espectro")
            End Get
        End Property
        Friend ReadOnly Property FlechaDown2() As Global.System.Drawing.Bitmap
            Get
                Return Imagen("FlechaDown2")
            End Get
        End Property
        Friend ReadOnly Property FlechaUp2() As Global.System.Drawing.Bitmap
            Get
                Return Imagen("FlechaUp2")
            End Get
        End Property
        Friend ReadOnly Property Fondo() As Global.System.Drawing.Bitmap
            Get
                Return Imagen("Fondo")
            End Get
        End Property
        Friend ReadOnly Property J() As Global.System.Drawing.Bitmap
            Get
                Return Imagen("J")
            End Get
        End Property
        Friend ReadOnly Property K() As Global.System.Drawing.Bitmap
            Get
                Return Imagen("K")
            End Get
        End Property
        Friend ReadOnly Property M() As Global.System.Drawing.Bitmap
            Get
                Return Imagen("M")
            End Get
        End Property
        Friend ReadOnly Property Respuesta2() As Global.System.Drawing.Bitmap
            Get
                Return Imagen("Respuesta2")
            End Get
        End Property
        Friend ReadOnly Property Run() As Global.System.Drawing.Bitmap
            Get
                Return Imagen("Run")
            End Get
        End Property
        Friend ReadOnly Property SAVE() As Global.System.Drawing.Bitmap
            Get
                Return Imagen("SAVE")
            End Get
        End Property
        Friend ReadOnly Property tablas() As Global.System.Drawing.Bitmap
            Get
                Return Imagen("tablas")
            End Get
        End Property
        Friend ReadOnly Property Todas() As Global.System.Drawing.Bitmap
            Get
                Return Imagen("Todas")
            End Get
        End Property
        Friend ReadOnly Property Vo() As Global.System.Drawing.Bitmap
            Get
                Return Imagen("Vo")
            End Get
        End Property
        Friend ReadOnly Property Xi() As Global.System.Drawing.Bitmap
            Get
                Return Imagen("Xi")
            End Get
        End Property
        Friend ReadOnly Property Xo() As Global.System.Drawing.Bitmap
            Get
                Return Imagen("Xo")
            End Get
        End Property
    End Module
End Namespace
