Option Strict On
Option Explicit On

Namespace My.Resources

    'The status lamps: plain green and red 12x12 squares from Resources.resx.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("BrilaLor.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property rojo_12x12() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rojo_12x12"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property verde_12x12() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("verde_12x12"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
