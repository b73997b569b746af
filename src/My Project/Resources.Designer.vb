Namespace My.Resources

    ''' <summary>
    ''' The project's images. The art is not in this tree: its keys are left out of Resources.resx,
    ''' so each image reads as Nothing and the buttons show only their captions.
    ''' </summary>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("GalneVik.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Private Function Resim(name As String) As Global.System.Drawing.Bitmap
            Return CType(ResourceManager.GetObject(name), Global.System.Drawing.Bitmap)
        End Function

        Friend ReadOnly Property adateoccurring_16x16() As Global.System.Drawing.Bitmap
            Get
                Return Resim("adateoccurring_16x16")
            End Get
        End Property
        Friend ReadOnly Property adateoccurring_16x161() As Global.System.Drawing.Bitmap
            Get
                Return Resim("adateoccurring_16x161")
            End Get
        End Property
        Friend ReadOnly Property adateoccurring_16x162() As Global.System.Drawing.Bitmap
            Get
                Return Resim("adateoccurring_16x162")
            End Get
        End Property
        Friend ReadOnly Property adateoccurring_16x163() As Global.System.Drawing.Bitmap
            Get
                Return Resim("adateoccurring_16x163")
            End Get
        End Property
        Friend ReadOnly Property employee_16x16() As Global.System.Drawing.Bitmap
            Get
                Return Resim("employee_16x16")
            End Get
        End Property
        Friend ReadOnly Property employee_16x161() As Global.System.Drawing.Bitmap
            Get
                Return Resim("employee_16x161")
            End Get
        End Property
        Friend ReadOnly Property employee_16x162() As Global.System.Drawing.Bitmap
            Get
                Return Resim("employee_16x162")
            End Get
        End Property
        Friend ReadOnly Property employee_16x163() As Global.System.Drawing.Bitmap
            Get
                Return Resim("employee_16x163")
            End Get
        End Property
        Friend ReadOnly Property export_16x161() As Global.System.Drawing.Bitmap
            Get
                Return Resim("export_16x161")
            End Get
        End Property
        Friend ReadOnly Property export_32x321() As Global.System.Drawing.Bitmap
            Get
                Return Resim("export_32x321")
            End Get
        End Property
    End Module
End Namespace
