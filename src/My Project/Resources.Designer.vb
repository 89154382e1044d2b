Namespace My.Resources
    ''' <summary>The toolbar images. The art is missing, so each is a blank placeholder.</summary>
    Friend Module Resources
        Friend ReadOnly Property Add As Bitmap
            Get
                Return New Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property Edit As Bitmap
            Get
                Return New Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property Delete As Bitmap
            Get
                Return New Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property Close As Bitmap
            Get
                Return New Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property Save As Bitmap
            Get
                Return New Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property Cancel As Bitmap
            Get
                Return New Bitmap(16, 16)
            End Get
        End Property

        Friend ReadOnly Property ChuyenLop As Bitmap
            Get
                Return New Bitmap(16, 16)
            End Get
        End Property
    End Module
End Namespace
