Namespace My.Resources
    ''' <summary>
    ''' The project's images, read from My Project/Resources.resx.
    ''' </summary>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Mux6xBarG3.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property arrow_double_left_icon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_double_left_icon"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_double_right_icon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_double_right_icon"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_down_icon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_down_icon"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_up_icon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_up_icon"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
