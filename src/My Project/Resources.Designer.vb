Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up the images in Resources.resx.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Legend_1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Legend_1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gds_rotate_up() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("gds_rotate_up", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gds_rotate_down() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("gds_rotate_down", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gds_rotate_left() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("gds_rotate_left", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gds_rotate_right() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("gds_rotate_right", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Central1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Central1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_left() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_left", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_right() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_right", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_up() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_up", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_down() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_down", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property stop_sign() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("stop_sign", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
