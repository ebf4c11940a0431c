' Stand-in for the DevExpress gauge core types, which can't be had here: the model points,
' the shape enums that the designer sets, and the shaders (opacity, needle colours).
Imports System.Drawing
Imports System.Globalization

Namespace DevExpress.XtraGauges.Core.Base

    ''' <summary>A point in the gauge's model space (250 by 250 units, see GaugeControl).</summary>
    Public Structure PointF2D
        Private m_X As Single
        Private m_Y As Single

        Public Sub New(ByVal x As Single, ByVal y As Single)
            m_X = x
            m_Y = y
        End Sub

        Friend ReadOnly Property X As Single
            Get
                Return m_X
            End Get
        End Property

        Friend ReadOnly Property Y As Single
            Get
                Return m_Y
            End Get
        End Property
    End Structure

    ''' <summary>A pair of scale factors; kept, not used for drawing.</summary>
    Public Structure FactorF2D
        Private m_XFactor As Single
        Private m_YFactor As Single

        Public Sub New(ByVal xFactor As Single, ByVal yFactor As Single)
            m_XFactor = xFactor
            m_YFactor = yFactor
        End Sub
    End Structure

End Namespace

Namespace DevExpress.XtraGauges.Core.Model

    Public Enum NeedleShapeType
        Need6
        ArrowWithRoundFulcrum
    End Enum

    Public Enum BackgroundLayerShapeType
        CircularFull180
        CircularFull270
    End Enum

    Public Enum TickmarkShapeType
        CircularRuler_Major
        CircularRuler_Minor
        Style9_Major
        Style9_Minor
    End Enum

    Public Enum LabelOrientation
        LeftToRight
    End Enum

End Namespace

Namespace DevExpress.XtraGauges.Core.Drawing

    ''' <summary>
    ''' What a shader does to the part that it is set on: its opacity (0 hides the part, 1 by
    ''' default) and, for a needle, its fill and outline colours (Color.Empty: the default).
    ''' </summary>
    Public MustInherit Class ShaderObject
        Friend Property Opacity As Single = 1.0!
        Friend Property FillColor As Color = Color.Empty
        Friend Property OutlineColor As Color = Color.Empty

        ' The text between the first "[" and the last "]", or "" when there is none.
        Protected Shared Function PiInsideBrackets(ByVal text As String) As String
            If text Is Nothing Then Return ""
            Dim first As Integer = text.IndexOf("["c)
            Dim last As Integer = text.LastIndexOf("]"c)
            If first < 0 OrElse last <= first Then Return ""
            Return text.Substring(first + 1, last - first - 1)
        End Function
    End Class

    ''' <summary>"Opacity[x]": x from 0 (hidden) to 1 (opaque).</summary>
    Public Class OpacityShader
        Inherits ShaderObject

        Public Sub New(ByVal text As String)
            Dim opacity As Single
            If Single.TryParse(PiInsideBrackets(text), NumberStyles.Float, CultureInfo.InvariantCulture, opacity) Then
                Me.Opacity = Math.Max(0.0!, Math.Min(1.0!, opacity))
            End If
        End Sub
    End Class

    ''' <summary>"Colors[Style1:Red;Style2:White]": Style1 is the fill, Style2 the outline (colour names).</summary>
    Public Class StyleShader
        Inherits ShaderObject

        Public Sub New(ByVal text As String)
            For Each part As String In PiInsideBrackets(text).Split(";"c)
                Dim pair() As String = part.Split(":"c)
                If pair.Length <> 2 Then Continue For
                Dim clr As Color = Color.FromName(pair(1).Trim())
                If Not clr.IsKnownColor Then Continue For
                Select Case pair(0).Trim().ToUpperInvariant()
                    Case "STYLE1"
                        Me.FillColor = clr
                    Case "STYLE2"
                        Me.OutlineColor = clr
                End Select
            Next
        End Sub
    End Class

    ''' <summary>A brush given as text ("Color:Silver"); kept, not used for drawing.</summary>
    Public Class SolidBrushObject
        Private m_Text As String

        Public Sub New(ByVal text As String)
            m_Text = text
        End Sub
    End Class

End Namespace
