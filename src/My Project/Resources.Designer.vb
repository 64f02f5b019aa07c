Option Strict Off
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The pictures of My Project\Resources.resx. They are blank placeholders; the bullets are
    ''' plain fills of their colour so that the USB state shows.
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("DynaDimmer.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property printer() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("printer"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property leftarrow() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("leftarrow"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bullet_yellow() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bullet_yellow"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bullet_green() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bullet_green"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bullet_red() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bullet_red"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Zentevik() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Zentevik"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
