Namespace My.Resources
    ''' <summary>
    ''' The project's images, read from My Project/Resources.resx.
    ''' </summary>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("MoRong.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property BoChon() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("BoChon"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Chon() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Chon"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ChonCauKien() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("ChonCauKien"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Down() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Down"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Thoat_Sub_Form() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Thoat_Sub_Form"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Up() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Up"), Bitmap)
            End Get
        End Property
    End Module
End Namespace
