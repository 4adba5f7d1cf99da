Namespace My.Resources
    'The program's images, read from My Project\Resources.resx.
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("CAT_F.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property refresh() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("refresh"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property email() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("email"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property android() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("android"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bin() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bin"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
