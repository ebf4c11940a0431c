Namespace My.Resources

    ''' <summary>
    ''' The program's pictures, read from Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private m_ResourceManager As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If m_ResourceManager Is Nothing Then
                    m_ResourceManager = New Global.System.Resources.ResourceManager("ConfigurationTool.Resources", GetType(Resources).Assembly)
                End If
                Return m_ResourceManager
            End Get
        End Property

        Friend ReadOnly Property led_circle_red_svg_hi() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("led_circle_red_svg_hi"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property led_circle_yellow_svg_hi() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("led_circle_yellow_svg_hi"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property led_circle_green_svg_hi() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("led_circle_green_svg_hi"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property led_circle_grey_svg() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("led_circle_grey_svg"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _0_500_H2O_Flow_Black_Face() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_0_500_H2O_Flow_Black_Face"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _0_500_H2O_Flow_White_Face() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_0_500_H2O_Flow_White_Face"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _0_1000_H2O_Flow_Black_Face_() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_0_1000_H2O_Flow_Black_Face_"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _0_1000_H2O_Flow_White_Face_() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_0_1000_H2O_Flow_White_Face_"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _0_100_INJ__Black_Faceplate() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_0_100_INJ__Black_Faceplate"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _0_100_INJ__White_Faceplate() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_0_100_INJ__White_Faceplate"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FlowGauge_transp_half() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FlowGauge_transp_half"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GALRILOR_electronics_transparent_opq2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GALRILOR_electronics_transparent_opq2"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
