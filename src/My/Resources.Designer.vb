Namespace My.Resources
    ''' <summary>
    ''' The images of My/Resources.resx, read through one ResourceManager.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("FileSieve.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property folder() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("folder"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property preferences() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("preferences"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PayPal() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PayPal"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property product_blue() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("product_blue"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property users() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("users"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property earth() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("earth"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property delete() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delete"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property preferences_edit() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("preferences_edit"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property nav_right_green() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("nav_right_green"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
