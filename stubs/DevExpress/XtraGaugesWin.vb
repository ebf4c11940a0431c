' Stand-in for the DevExpress gauge control and its circular gauges, which can't be had here:
' the control paints its back colour, its stretched background image and, for each circular
' gauge, the needles at the angle that their scale's Value gives. Scales and background layers
' are kept but draw nothing (the program hides them and uses bitmap faces instead).
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports DevExpress.XtraGauges.Base
Imports DevExpress.XtraGauges.Core.Base
Imports DevExpress.XtraGauges.Core.Drawing
Imports DevExpress.XtraGauges.Core.Model
Imports DevExpress.XtraGauges.Win.Gauges.Circular

Namespace DevExpress.XtraGauges.Base

    ''' <summary>A gauge shown by a GaugeControl.</summary>
    Public Interface IGauge
    End Interface

End Namespace

Namespace DevExpress.XtraGauges.Win

    ''' <summary>
    ''' Paints BackColor, then BackgroundImage stretched over the client area, then the needles of
    ''' each circular gauge. A gauge's Bounds is its place in the control at the layout size
    ''' (Bounds.Left + Bounds.Right) by (Bounds.Top + Bounds.Bottom), scaled to the client size;
    ''' inside it, the model space is 250 by 250 units (Center 125,125 is its middle).
    ''' Never throws from painting.
    ''' </summary>
    Public Class GaugeControl
        Inherits Control

        Private m_Gauges As GaugeCollection

        Public Sub New()
            m_Gauges = New GaugeCollection(Me)
            Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

#Region "Properties"
        Public ReadOnly Property Gauges As GaugeCollection
            Get
                Return m_Gauges
            End Get
        End Property

        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
#End Region

#Region "Painting"
        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            Try
                If Me.BackgroundImageLayout <> ImageLayout.Stretch Then
                    MyBase.OnPaintBackground(e)
                    Return
                End If
                Using brush As New SolidBrush(Me.BackColor)
                    e.Graphics.FillRectangle(brush, Me.ClientRectangle)
                End Using
                If Me.BackgroundImage IsNot Nothing Then
                    e.Graphics.DrawImage(Me.BackgroundImage, Me.ClientRectangle)
                End If
            Catch ex As Exception
                ' Painting must never throw (Mono ends the process).
            End Try
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Try
                MyBase.OnPaint(e)
                e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
                For Each gauge As IGauge In m_Gauges.Items
                    Dim circular As CircularGauge = TryCast(gauge, CircularGauge)
                    If circular IsNot Nothing Then PiDrawCircularGauge(e.Graphics, circular)
                Next
            Catch ex As Exception
                ' Painting must never throw (Mono ends the process).
            End Try
        End Sub

        Private Sub PiDrawCircularGauge(ByVal g As Graphics, ByVal gauge As CircularGauge)
            Const MODELSIZE As Single = 250.0!
            Dim bounds As Rectangle = gauge.Bounds
            Dim area As RectangleF
            If bounds.Width <= 0 OrElse bounds.Height <= 0 Then
                area = Me.ClientRectangle
            Else
                Dim sx As Single = CSng(Me.ClientSize.Width / (bounds.Left + bounds.Right))
                Dim sy As Single = CSng(Me.ClientSize.Height / (bounds.Top + bounds.Bottom))
                area = New RectangleF(bounds.X * sx, bounds.Y * sy, bounds.Width * sx, bounds.Height * sy)
            End If
            Dim mx As Single = area.Width / MODELSIZE
            Dim my As Single = area.Height / MODELSIZE

            ' A higher ZOrder lies further back, so it is drawn first.
            Dim needles As New List(Of ArcScaleNeedleComponent)(gauge.Needles.Items)
            needles.Sort(Function(a, b) b.ZOrder.CompareTo(a.ZOrder))
            For Each needle As ArcScaleNeedleComponent In needles
                PiDrawNeedle(g, needle, area, mx, my)
            Next
        End Sub

        Private Sub PiDrawNeedle(ByVal g As Graphics, ByVal needle As ArcScaleNeedleComponent, ByVal area As RectangleF, ByVal mx As Single, ByVal my As Single)
            Dim scale As ArcScaleComponent = needle.ArcScale
            If scale Is Nothing Then Return
            Dim shader As ShaderObject = needle.Shader
            Dim opacity As Single = If(shader Is Nothing, 1.0!, shader.Opacity)
            If opacity <= 0 Then Return
            Dim fill As Color = Color.DimGray
            Dim outline As Color = Color.Black
            If shader IsNot Nothing AndAlso Not shader.FillColor.IsEmpty Then fill = shader.FillColor
            If shader IsNot Nothing AndAlso Not shader.OutlineColor.IsEmpty Then outline = shader.OutlineColor
            fill = Color.FromArgb(CInt(fill.A * opacity), fill)
            outline = Color.FromArgb(CInt(outline.A * opacity), outline)

            ' Angle in degrees, 0 pointing right and growing clockwise on screen.
            Dim fraction As Double = 0
            If scale.MaxValue <> scale.MinValue Then
                fraction = (scale.Value - scale.MinValue) / (scale.MaxValue - scale.MinValue)
            End If
            fraction = Math.Max(0, Math.Min(1, fraction))
            Dim angle As Double = (scale.StartAngle + fraction * (scale.EndAngle - scale.StartAngle)) * Math.PI / 180
            Dim cosA As Single = CSng(Math.Cos(angle))
            Dim sinA As Single = CSng(Math.Sin(angle))

            ' Model points: the tip on the scale's radius, the tail StartOffset along the needle
            ' (negative: behind the centre), the half width a small part of the radius.
            Dim cx As Single = scale.Center.X
            Dim cy As Single = scale.Center.Y
            Dim halfWidth As Single = Math.Max(scale.RadiusX, scale.RadiusY) * 0.035!
            Dim tail As Single = Math.Min(needle.StartOffset, 0)
            Dim tip As New PointF(cx + scale.RadiusX * cosA, cy + scale.RadiusY * sinA)
            Dim tailCentre As New PointF(cx + tail * cosA, cy + tail * sinA)
            Dim model() As PointF = {
                New PointF(tailCentre.X - halfWidth * sinA, tailCentre.Y + halfWidth * cosA),
                tip,
                New PointF(tailCentre.X + halfWidth * sinA, tailCentre.Y - halfWidth * cosA)}
            Dim screen(model.Length - 1) As PointF
            For i As Integer = 0 To model.Length - 1
                screen(i) = New PointF(area.X + model(i).X * mx, area.Y + model(i).Y * my)
            Next

            Using fillBrush As New SolidBrush(fill), outlinePen As New Pen(outline, 1.0!)
                g.FillPolygon(fillBrush, screen)
                g.DrawPolygon(outlinePen, screen)
                If needle.ShapeType = NeedleShapeType.ArrowWithRoundFulcrum Then
                    Dim rx As Single = halfWidth * 2.2! * mx
                    Dim ry As Single = halfWidth * 2.2! * my
                    Dim hub As New RectangleF(area.X + cx * mx - rx, area.Y + cy * my - ry, 2 * rx, 2 * ry)
                    g.FillEllipse(fillBrush, hub)
                    g.DrawEllipse(outlinePen, hub)
                End If
            End Using
        End Sub
#End Region

    End Class

    ''' <summary>The gauges of a GaugeControl.</summary>
    Public Class GaugeCollection
        Private m_Owner As GaugeControl
        Friend ReadOnly Items As New List(Of IGauge)

        Friend Sub New(ByVal owner As GaugeControl)
            m_Owner = owner
        End Sub

        Public Sub AddRange(ByVal gauges() As IGauge)
            For Each gauge As IGauge In gauges
                Items.Add(gauge)
                Dim circular As CircularGauge = TryCast(gauge, CircularGauge)
                If circular IsNot Nothing Then circular.Owner = m_Owner
            Next
            m_Owner.Invalidate()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGauges.Win.Gauges.Circular

    ''' <summary>A circular gauge: background layers, scales and needles in a rectangle of its GaugeControl.</summary>
    Public Class CircularGauge
        Implements IGauge, ISupportInitialize

        Friend Owner As GaugeControl

        Public Sub New()
            BackgroundLayers = New GaugeComponentCollection(Of ArcScaleBackgroundLayerComponent)(Me)
            Needles = New GaugeComponentCollection(Of ArcScaleNeedleComponent)(Me)
            Scales = New GaugeComponentCollection(Of ArcScaleComponent)(Me)
        End Sub

        Public ReadOnly Property BackgroundLayers As GaugeComponentCollection(Of ArcScaleBackgroundLayerComponent)
        Public ReadOnly Property Needles As GaugeComponentCollection(Of ArcScaleNeedleComponent)
        Public ReadOnly Property Scales As GaugeComponentCollection(Of ArcScaleComponent)
        Public Property Bounds As Rectangle
        Public Property Name As String

        Friend Sub Repaint()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The layers, scales or needles of a CircularGauge.</summary>
    Public Class GaugeComponentCollection(Of T As GaugeComponent)
        Private m_Gauge As CircularGauge
        Friend ReadOnly Items As New List(Of T)

        Friend Sub New(ByVal gauge As CircularGauge)
            m_Gauge = gauge
        End Sub

        Public Sub AddRange(ByVal components() As T)
            For Each component As T In components
                Items.Add(component)
                component.Gauge = m_Gauge
            Next
            m_Gauge.Repaint()
        End Sub
    End Class

    ''' <summary>What layers, scales and needles share: a name, a Z order (higher lies further back) and a shader.</summary>
    Public MustInherit Class GaugeComponent
        Implements ISupportInitialize

        Private m_Shader As ShaderObject
        Friend Gauge As CircularGauge

        Public Property Name As String
        Public Property ZOrder As Integer

        Public Property Shader As ShaderObject
            Get
                Return m_Shader
            End Get
            Set(ByVal value As ShaderObject)
                m_Shader = value
                Repaint()
            End Set
        End Property

        Friend Sub Repaint()
            If Gauge IsNot Nothing Then Gauge.Repaint()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' An arc scale: Value between MinValue and MaxValue maps to an angle between StartAngle and
    ''' EndAngle (degrees, 0 pointing right, clockwise on screen) around Center. Draws nothing itself.
    ''' </summary>
    Public Class ArcScaleComponent
        Inherits GaugeComponent

        Private m_Value As Single
        Private m_MinValue As Single
        Private m_MaxValue As Single = 100.0!
        Private m_StartAngle As Single
        Private m_EndAngle As Single

#Region "Values and angles (repaint when set)"
        Public Property Value As Single
            Get
                Return m_Value
            End Get
            Set(ByVal value As Single)
                m_Value = value
                Repaint()
            End Set
        End Property

        Public Property MinValue As Single
            Get
                Return m_MinValue
            End Get
            Set(ByVal value As Single)
                m_MinValue = value
                Repaint()
            End Set
        End Property

        Public Property MaxValue As Single
            Get
                Return m_MaxValue
            End Get
            Set(ByVal value As Single)
                m_MaxValue = value
                Repaint()
            End Set
        End Property

        Public Property StartAngle As Single
            Get
                Return m_StartAngle
            End Get
            Set(ByVal value As Single)
                m_StartAngle = value
                Repaint()
            End Set
        End Property

        Public Property EndAngle As Single
            Get
                Return m_EndAngle
            End Get
            Set(ByVal value As Single)
                m_EndAngle = value
                Repaint()
            End Set
        End Property
#End Region

#Region "Geometry and appearance (kept)"
        Public Property Center As PointF2D
        Public Property RadiusX As Single
        Public Property RadiusY As Single
        Public Property MajorTickCount As Integer
        Public Property MinorTickCount As Integer
        Public Property AppearanceTickmarkText As New TickmarkTextAppearance()
        Public Property MajorTickmark As New ScaleTickmark()
        Public Property MinorTickmark As New ScaleTickmark()
#End Region
    End Class

    ''' <summary>A needle on an arc scale, from StartOffset (negative: behind the centre) out to the scale's radius.</summary>
    Public Class ArcScaleNeedleComponent
        Inherits GaugeComponent

        Public Property ArcScale As ArcScaleComponent
        Public Property ShapeType As NeedleShapeType
        Public Property StartOffset As Single
    End Class

    ''' <summary>A background layer; kept, draws nothing.</summary>
    Public Class ArcScaleBackgroundLayerComponent
        Inherits GaugeComponent

        Public Property ArcScale As ArcScaleComponent
        Public Property ShapeType As BackgroundLayerShapeType
        Public Property Size As SizeF
    End Class

    Public Class TickmarkTextAppearance
        Public Property Font As Font
        Public Property TextBrush As SolidBrushObject
    End Class

    Public Class ScaleTickmark
        Public Property FormatString As String
        Public Property ShapeOffset As Single
        Public Property ShapeScale As FactorF2D
        Public Property ShapeType As TickmarkShapeType
        Public Property TextOffset As Single
        Public Property TextOrientation As LabelOrientation
    End Class

End Namespace
