' Stand-in for Steema TeeChart, which can't be had here: the Graphics3D handed to AfterDraw and
' the small appearance classes (brush, pen, font, shadow, text shape, bevel, gradient) that the
' chart, its axes, series and tools share.
Imports System.Drawing
Imports System.Drawing.Drawing2D

Namespace Steema.TeeChart.Drawing

#Region "Enums"

    Public Enum BevelStyles
        None
    End Enum

#End Region

#Region "Graphics3D"

    ''' <summary>
    ''' Wraps the paint Graphics for AfterDraw handlers. Set Brush and Pen, then draw.
    ''' </summary>
    Public Class Graphics3D
        Private ReadOnly m_Graphics As Graphics

        Friend Sub New(g As Graphics)
            m_Graphics = g
        End Sub

        ''' <summary>The fill; a colour with alpha 0 (Color.Transparent) means no fill.</summary>
        Public ReadOnly Property Brush As New ChartBrush()

        ''' <summary>The outline: Color and Width in pixels.</summary>
        Public ReadOnly Property Pen As New ChartPen()

        ''' <summary>An ellipse inside r (pixels, the chart's client coordinates).</summary>
        Public Sub Ellipse(r As Rectangle)
            If Brush.Color.A <> 0 Then
                Using b As New SolidBrush(Brush.Color)
                    m_Graphics.FillEllipse(b, r)
                End Using
            End If
            If Pen.Visible Then
                Using p As Global.System.Drawing.Pen = Pen.CreatePen()
                    m_Graphics.DrawEllipse(p, r)
                End Using
            End If
        End Sub
    End Class

#End Region

#Region "Appearance"

    ''' <summary>A fill colour (ForegroundColor is kept but not drawn).</summary>
    Public Class ChartBrush
        Public Property Color As Color = Color.White
        Public Property ForegroundColor As Color
    End Class

    ''' <summary>A line colour, width in pixels and dash style.</summary>
    Public Class ChartPen
        Public Property Color As Color = Color.Black
        Public Property Width As Integer = 1
        Public Property Style As DashStyle = DashStyle.Solid
        Public Property Visible As Boolean = True

        Friend Function CreatePen() As Global.System.Drawing.Pen
            Dim p As New Global.System.Drawing.Pen(Color, Width)
            p.DashStyle = Style
            Return p
        End Function
    End Class

    ''' <summary>A text font: sans-serif, SizeFloat points, Bold, drawn in Brush.Color.</summary>
    Public Class ChartFont
        Public Property Bold As Boolean
        Public Property SizeFloat As Single = 8.0F
        Public ReadOnly Property Brush As New ChartBrush With {.Color = Color.Black}
        Public ReadOnly Property Shadow As New Shadow()

        ''' <summary>The size in whole points; the same value as SizeFloat.</summary>
        Public Property Size As Integer
            Get
                Return CInt(SizeFloat)
            End Get
            Set(value As Integer)
                SizeFloat = value
            End Set
        End Property

        Friend Function CreateFont() As Font
            Return New Font(FontFamily.GenericSansSerif, Math.Max(1.0F, SizeFloat),
                            If(Bold, FontStyle.Bold, FontStyle.Regular), GraphicsUnit.Point)
        End Function
    End Class

    Public Class Shadow
        Public ReadOnly Property Brush As New ChartBrush()
        Public Property Visible As Boolean
        Public Property Width As Integer
        Public Property Height As Integer
    End Class

    ''' <summary>
    ''' A box of text lines: axis titles and labels, the header, the legend and its title, the
    ''' marks symbol and the annotation's shape. Caption is the Lines joined by CR/LF.
    ''' </summary>
    Public Class TextShape
        Public Property Lines As String() = New String() {}
        Public ReadOnly Property Font As New ChartFont()
        Public ReadOnly Property Brush As New ChartBrush()
        Public ReadOnly Property Pen As New ChartPen()
        Public ReadOnly Property Shadow As New Shadow()
        Public Property Visible As Boolean = True
        Public Property AdjustFrame As Boolean
        Public Property CustomPosition As Boolean
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer

        Public Property Caption As String
            Get
                Return String.Join(vbCrLf, Lines)
            End Get
            Set(value As String)
                Lines = If(value, "").Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
            End Set
        End Property
    End Class

    Public Class Bevel
        Public Property ColorOne As Color
        Public Property Outer As BevelStyles
    End Class

    Public Class Gradient
        Public Property StartColor As Color
        Public Property MiddleColor As Color
        Public Property EndColor As Color
    End Class

#End Region

End Namespace
