Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The images that the forms' buttons and menus show, read from Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("SimpleExport.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property book() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("book", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cog() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cog", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property control_play() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("control_play", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property control_repeat() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("control_repeat", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property control_stop() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("control_stop", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cross() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cross", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property disk() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("disk", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property door_in() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("door_in", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property drawer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("drawer", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property house() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("house", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property inbox() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("inbox", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property key() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("key", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property link() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("link", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property link_break() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("link_break", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property page() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("page", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property page_white_camera() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("page_white_camera", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property page_white_code() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("page_white_code", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property page_white_go() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("page_white_go", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property page_white_text() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("page_white_text", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property plugin() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("plugin", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property textfield_rename() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("textfield_rename", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property traffic() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("traffic", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property wand() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("wand", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
