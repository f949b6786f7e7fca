Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' Strongly typed access to the images in Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("TenderManClient.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Без_имени_11() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Без_имени_11"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cargando() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cargando"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property для_часов() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("для_часов"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module

End Namespace
