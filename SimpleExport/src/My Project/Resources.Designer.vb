Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The images that the forms' buttons and menus show, read from Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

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
                Return CType(ResourceManager.GetObject("book"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cog() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cog"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property control_play() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("control_play"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property control_repeat() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("control_repeat"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property control_stop() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("control_stop"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cross() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cross"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property disk() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("disk"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property door_in() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("door_in"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property drawer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("drawer"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property house() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("house"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property inbox() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("inbox"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property key() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("key"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property link() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("link"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property link_break() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("link_break"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property page() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("page"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property page_white_camera() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("page_white_camera"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property page_white_code() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("page_white_code"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property page_white_go() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("page_white_go"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property page_white_text() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("page_white_text"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property plugin() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("plugin"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property textfield_rename() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("textfield_rename"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property traffic() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("traffic"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property wand() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("wand"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
