Namespace My.Resources

    ''' <summary>
    ''' The project's images, each read from Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("CS_DSP.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property imgBack() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imgBack", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgCal() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imgCal", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgClock() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imgClock", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgConvert() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imgConvert", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgDataManage() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imgDataManage", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgDelete() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imgDelete", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgDownload() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imgDownload", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgExit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imgExit", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgGraph() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imgGraph", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgInfo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imgInfo", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgPrint() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imgPrint", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgStart() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imgStart", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgStop() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imgStop", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgUSB() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imgUSB", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgVer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imgVer", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgZalmerix() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imgZalmerix", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
