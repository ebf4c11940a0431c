' Stand-in for Steema TeeChart, which can't be had here: the TChart control. It paints the panel,
' the Left and Bottom axes (grid, ticks, labels, titles) inside the panel margins, each visible
' series in order, the active annotations, then raises AfterDraw. The chart's parts that only
' set appearance (aspect, walls, header, legend, zoom, panning) are plain properties.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Windows.Forms
Imports Steema.TeeChart.Drawing

Namespace Steema.TeeChart

#Region "Enums"

    Public Enum LegendAlignments
        Bottom
    End Enum

    Public Enum PanelMarginUnits
        Pixels
    End Enum

    Public Enum ScrollModes
        None
    End Enum

#End Region

#Region "TChart"

    ''' <summary>
    ''' A double-buffered chart control. Pixel positions are in its client coordinates: the
    ''' Bottom axis runs from Minimum at the plot's left edge to Maximum at its right edge, the
    ''' Left axis from Minimum at the plot's bottom edge to Maximum at its top edge.
    ''' </summary>
    Public Class TChart
        Inherits Control

        Private Const m_GAP As Integer = 2
        Private m_MeasureBitmap As Bitmap
        Private m_MeasureGraphics As Graphics

        ''' <summary>Raised at the end of each paint, over everything the chart drew.</summary>
        Public Event AfterDraw(sender As Object, g As Graphics3D)

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            DoubleBuffered = True
            Axes = New Axes(Me)
            Panel = New ChartPanel(Me)
            Series = New SeriesCollection(Me)
            Tools = New ToolsCollection(Me)
        End Sub

#Region "Parts"

        Public ReadOnly Property Axes As Axes
        Public ReadOnly Property Panel As ChartPanel
        Public ReadOnly Property Series As SeriesCollection
        Public ReadOnly Property Tools As ToolsCollection
        Public ReadOnly Property Aspect As New Aspect()
        ''' <summary>
        ''' Never drawn here, unlike TeeChart, which shows the header's text above the plot when the
        ''' header is visible.
        ''' </summary>
        Public ReadOnly Property Header As New TextShape()
        Public ReadOnly Property Legend As New Legend()
        Public ReadOnly Property Walls As New Walls()
        Public ReadOnly Property Zoom As New Zoom()
        Public ReadOnly Property Panning As New Panning()

        ''' <summary>
        ''' Kept, not applied. The program sizes and places the chart itself from its Resize
        ''' handler; under Mono a docked control is docked again at once when that handler sets its
        ''' size, which raises Resize again without end.
        ''' </summary>
        Public Shadows Property Dock As DockStyle

#End Region

#Region "Layout"

        ''' <summary>
        ''' Where the plot lies now, from the client size, the panel margins, the axes' ranges and
        ''' the room their labels and titles take. Painting and the series' CalcXPos, CalcYPos,
        ''' XScreenToValue and YScreenToValue all use it.
        ''' </summary>
        Friend Function PlotLayout() As ChartLayout
            Dim g As Graphics = PiMeasureGraphics()
            Dim lay As New ChartLayout(Axes.Left.Minimum, Axes.Left.Maximum, Axes.Bottom.Minimum, Axes.Bottom.Maximum)
            Using leftLabelFont As Font = Axes.Left.Labels.Font.CreateFont(),
                  leftTitleFont As Font = Axes.Left.Title.Font.CreateFont(),
                  bottomLabelFont As Font = Axes.Bottom.Labels.Font.CreateFont(),
                  bottomTitleFont As Font = Axes.Bottom.Title.Font.CreateFont()

                Dim leftLabelHeight As Integer = PiTextSize(g, "0", leftLabelFont).Height
                Dim bottomLabelHeight As Integer = PiTextSize(g, "0", bottomLabelFont).Height
                Dim leftTitleHeight As Integer = PiTextSize(g, Axes.Left.Title.Caption, leftTitleFont).Height
                Dim bottomTitleHeight As Integer = PiTextSize(g, Axes.Bottom.Title.Caption, bottomTitleFont).Height

                Dim top As Integer = CInt(Panel.MarginTop) + leftLabelHeight \ 2
                Dim bottom As Integer = ClientSize.Height - CInt(Panel.MarginBottom) - bottomTitleHeight - bottomLabelHeight - Axes.Bottom.Ticks.Length - m_GAP
                lay.LeftStep = ChartLayout.NiceStep(lay.LeftMax - lay.LeftMin, bottom - top, leftLabelHeight * 2)

                Dim leftLabelWidth As Integer = 0
                For Each v As Double In lay.LeftLabels()
                    leftLabelWidth = Math.Max(leftLabelWidth, PiTextSize(g, lay.LeftLabelText(v), leftLabelFont).Width)
                Next
                Dim left As Integer = CInt(Panel.MarginLeft) + leftTitleHeight + m_GAP + leftLabelWidth + Axes.Left.Ticks.Length + m_GAP

                Dim bottomLabelWidth As Integer = Math.Max(PiTextSize(g, lay.BottomMin.ToString(), bottomLabelFont).Width,
                                                           PiTextSize(g, lay.BottomMax.ToString(), bottomLabelFont).Width)
                Dim right As Integer = ClientSize.Width - CInt(Panel.MarginRight) - bottomLabelWidth \ 2
                lay.BottomStep = ChartLayout.NiceStep(lay.BottomMax - lay.BottomMin, right - left, bottomLabelWidth + 12)

                lay.Plot = New Rectangle(left, top, Math.Max(1, right - left), Math.Max(1, bottom - top))
            End Using
            Return lay
        End Function

        Private Function PiMeasureGraphics() As Graphics
            If m_MeasureGraphics Is Nothing Then
                m_MeasureBitmap = New Bitmap(1, 1)
                m_MeasureGraphics = Graphics.FromImage(m_MeasureBitmap)
            End If
            Return m_MeasureGraphics
        End Function

        ''' <summary>The whole-pixel size of text; empty text takes no room.</summary>
        Private Shared Function PiTextSize(g As Graphics, text As String, f As Font) As Size
            If String.IsNullOrEmpty(text) Then Return Size.Empty
            Return Size.Ceiling(g.MeasureString(text, f))
        End Function

#End Region

#Region "Painting"

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim lay As ChartLayout = PlotLayout()

            ' Only the panel brush's colour is filled here; the panel's gradient, bevel, shadow
            ' and pen are not drawn, unlike TeeChart, which draws each of them when it is visible.
            Using b As New SolidBrush(Panel.Brush.Color)
                g.FillRectangle(b, ClientRectangle)
            End Using
            PiDrawAxes(g, lay)

            For Each s As Styles.Series In Series
                If s.Visible Then s.Draw(g, lay)
            Next
            For Each t As Tools.Tool In Tools
                If t.Active Then t.Draw(g)
            Next

            MyBase.OnPaint(e)
            RaiseEvent AfterDraw(Me, New Graphics3D(g))
        End Sub

        Private Sub PiDrawAxes(g As Graphics, lay As ChartLayout)
            Dim plot As Rectangle = lay.Plot
            Dim leftAxis As Axis = Axes.Left
            Dim bottomAxis As Axis = Axes.Bottom

            ' Grid lines, one a label, under everything else.
            Using leftGrid As Pen = leftAxis.Grid.CreatePen(), bottomGrid As Pen = bottomAxis.Grid.CreatePen()
                For Each v As Double In lay.LeftLabels()
                    Dim y As Integer = lay.YPos(v)
                    If leftAxis.Grid.Visible AndAlso y <> plot.Bottom Then g.DrawLine(leftGrid, plot.Left, y, plot.Right, y)
                Next
                For Each v As Double In lay.BottomLabels()
                    Dim x As Integer = lay.XPos(v)
                    If bottomAxis.Grid.Visible AndAlso x <> plot.Left Then g.DrawLine(bottomGrid, x, plot.Top, x, plot.Bottom)
                Next
            End Using

            ' The left axis: line, ticks and labels right-aligned against the ticks, title turned.
            Using f As Font = leftAxis.Labels.Font.CreateFont(),
                  ink As New SolidBrush(leftAxis.Labels.Font.Brush.Color),
                  p As New Pen(leftAxis.Labels.Font.Brush.Color)
                g.DrawLine(p, plot.Left, plot.Top, plot.Left, plot.Bottom)
                Using fmt As New StringFormat() With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
                    For Each v As Double In lay.LeftLabels()
                        Dim y As Integer = lay.YPos(v)
                        g.DrawLine(p, plot.Left - leftAxis.Ticks.Length, y, plot.Left, y)
                        g.DrawString(lay.LeftLabelText(v), f, ink, plot.Left - leftAxis.Ticks.Length - m_GAP, y, fmt)
                    Next
                End Using
            End Using
            Dim leftTitle As String = leftAxis.Title.Caption
            If leftAxis.Title.Visible AndAlso leftTitle <> "" Then
                Using f As Font = leftAxis.Title.Font.CreateFont(),
                      ink As New SolidBrush(leftAxis.Title.Font.Brush.Color),
                      fmt As New StringFormat() With {.Alignment = StringAlignment.Center}
                    Dim state As Global.System.Drawing.Drawing2D.GraphicsState = g.Save()
                    g.TranslateTransform(CSng(Panel.MarginLeft), plot.Top + plot.Height / 2.0F)
                    g.RotateTransform(-90)
                    g.DrawString(leftTitle, f, ink, 0, 0, fmt)
                    g.Restore(state)
                End Using
            End If

            ' The bottom axis: line, ticks, labels centred under the ticks, title centred below.
            Dim labelHeight As Integer
            Using f As Font = bottomAxis.Labels.Font.CreateFont(),
                  ink As New SolidBrush(bottomAxis.Labels.Font.Brush.Color),
                  p As New Pen(bottomAxis.Labels.Font.Brush.Color),
                  fmt As New StringFormat() With {.Alignment = StringAlignment.Center}
                labelHeight = PiTextSize(PiMeasureGraphics(), "0", f).Height
                g.DrawLine(p, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
                For Each v As Double In lay.BottomLabels()
                    Dim x As Integer = lay.XPos(v)
                    g.DrawLine(p, x, plot.Bottom, x, plot.Bottom + bottomAxis.Ticks.Length)
                    g.DrawString(lay.BottomLabelText(v), f, ink, x, plot.Bottom + bottomAxis.Ticks.Length + m_GAP, fmt)
                Next
            End Using
            Dim bottomTitle As String = bottomAxis.Title.Caption
            If bottomAxis.Title.Visible AndAlso bottomTitle <> "" Then
                Using f As Font = bottomAxis.Title.Font.CreateFont(),
                      ink As New SolidBrush(bottomAxis.Title.Font.Brush.Color),
                      fmt As New StringFormat() With {.Alignment = StringAlignment.Center}
                    g.DrawString(bottomTitle, f, ink, plot.Left + plot.Width / 2.0F,
                                 plot.Bottom + bottomAxis.Ticks.Length + m_GAP + labelHeight, fmt)
                End Using
            End If
        End Sub

#End Region

#Region "Mouse"

        ' The control raises its own events first, then the tools get the mouse.

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            For Each t As Tools.Tool In Tools
                t.ChartMouseDown(e)
            Next
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            For Each t As Tools.Tool In Tools
                t.ChartMouseMove(e)
            Next
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            For Each t As Tools.Tool In Tools
                t.ChartMouseUp(e)
            Next
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            For Each t As Tools.Tool In Tools
                t.ChartMouseLeave()
            Next
        End Sub

#End Region

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso m_MeasureGraphics IsNot Nothing Then
                m_MeasureGraphics.Dispose()
                m_MeasureBitmap.Dispose()
                m_MeasureGraphics = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

#End Region

#Region "Layout"

    ''' <summary>
    ''' The plot rectangle and the axes' ranges and label steps of one moment, with the mapping
    ''' between values and pixels.
    ''' </summary>
    Friend Class ChartLayout
        Private Const m_PIXEL_LIMIT As Double = 1000000.0

        Public Plot As Rectangle
        Public ReadOnly LeftMin As Double
        Public ReadOnly LeftMax As Double
        Public ReadOnly BottomMin As Double
        Public ReadOnly BottomMax As Double
        Public LeftStep As Double
        Public BottomStep As Double

        Public Sub New(leftMin As Double, leftMax As Double, bottomMin As Double, bottomMax As Double)
            Me.LeftMin = leftMin
            Me.LeftMax = leftMax
            Me.BottomMin = bottomMin
            Me.BottomMax = bottomMax
        End Sub

        Public Function XPos(v As Double) As Integer
            Return PiPixel(Plot.Left + (v - BottomMin) * Plot.Width / PiSpan(BottomMin, BottomMax))
        End Function

        Public Function YPos(v As Double) As Integer
            Return PiPixel(Plot.Bottom - (v - LeftMin) * Plot.Height / PiSpan(LeftMin, LeftMax))
        End Function

        Public Function XValue(x As Integer) As Double
            Return BottomMin + (x - Plot.Left) * PiSpan(BottomMin, BottomMax) / Plot.Width
        End Function

        Public Function YValue(y As Integer) As Double
            Return LeftMin + (Plot.Bottom - y) * PiSpan(LeftMin, LeftMax) / Plot.Height
        End Function

        Public Function LeftLabels() As List(Of Double)
            Return PiLabels(LeftMin, LeftMax, LeftStep)
        End Function

        Public Function BottomLabels() As List(Of Double)
            Return PiLabels(BottomMin, BottomMax, BottomStep)
        End Function

        Public Function LeftLabelText(v As Double) As String
            Return PiLabelText(v, LeftStep)
        End Function

        Public Function BottomLabelText(v As Double) As String
            Return PiLabelText(v, BottomStep)
        End Function

        ''' <summary>
        ''' The smallest step of 1, 2 or 5 times a power of ten that keeps labels at least
        ''' minSpacing pixels apart over the given pixels.
        ''' </summary>
        Public Shared Function NiceStep(span As Double, pixels As Integer, minSpacing As Integer) As Double
            span = Math.Abs(span)
            If span = 0 OrElse Double.IsNaN(span) OrElse Double.IsInfinity(span) Then Return 1
            Dim raw As Double = span * Math.Max(1, minSpacing) / Math.Max(1, pixels)
            Dim magnitude As Double = Math.Pow(10, Math.Floor(Math.Log10(raw)))
            For Each m As Double In New Double() {1, 2, 5}
                If m * magnitude >= raw Then Return m * magnitude
            Next
            Return 10 * magnitude
        End Function

        Private Shared Function PiLabels(min As Double, max As Double, stepSize As Double) As List(Of Double)
            Dim values As New List(Of Double)
            If stepSize <= 0 OrElse max < min Then Return values
            Dim first As Double = Math.Ceiling(min / stepSize - 0.000000001) * stepSize
            Dim i As Integer = 0
            Do
                Dim v As Double = first + i * stepSize
                If v > max + stepSize * 0.000000001 OrElse i > 1000 Then Exit Do
                values.Add(v)
                i += 1
            Loop
            Return values
        End Function

        Private Shared Function PiLabelText(v As Double, stepSize As Double) As String
            Dim decimals As Integer = Math.Max(0, Math.Min(15, CInt(Math.Ceiling(-Math.Log10(stepSize)))))
            Return (Math.Round(v, decimals) + 0.0).ToString()
        End Function

        Private Shared Function PiSpan(min As Double, max As Double) As Double
            If max = min Then Return 1
            Return max - min
        End Function

        Private Shared Function PiPixel(p As Double) As Integer
            If Double.IsNaN(p) Then Return 0
            Return CInt(Math.Round(Math.Max(-m_PIXEL_LIMIT, Math.Min(m_PIXEL_LIMIT, p))))
        End Function
    End Class

#End Region

#Region "Collections"

    ''' <summary>The chart's series, drawn in this order.</summary>
    Public Class SeriesCollection
        Inherits Collection(Of Styles.Series)

        Private ReadOnly m_Chart As TChart

        Friend Sub New(chart As TChart)
            m_Chart = chart
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Styles.Series)
            item.Chart = m_Chart
            MyBase.InsertItem(index, item)
            m_Chart.Invalidate()
        End Sub
    End Class

    Public Class ToolsCollection
        Inherits Collection(Of Tools.Tool)

        Private ReadOnly m_Chart As TChart

        Friend Sub New(chart As TChart)
            m_Chart = chart
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Tools.Tool)
            item.Chart = m_Chart
            MyBase.InsertItem(index, item)
            m_Chart.Invalidate()
        End Sub
    End Class

#End Region

#Region "Axes"

    Public Class Axes
        Friend Sub New(chart As TChart)
            Left = New Axis(chart)
            Right = New Axis(chart)
            Top = New Axis(chart)
            Bottom = New Axis(chart)
            Depth = New Axis(chart)
            DepthTop = New Axis(chart)
        End Sub

        ''' <summary>The vertical axis that is drawn.</summary>
        Public ReadOnly Property Left As Axis
        ''' <summary>The horizontal axis that is drawn.</summary>
        Public ReadOnly Property Bottom As Axis
        ''' <summary>Not drawn.</summary>
        Public ReadOnly Property Right As Axis
        ''' <summary>Not drawn.</summary>
        Public ReadOnly Property Top As Axis
        ''' <summary>Not drawn.</summary>
        Public ReadOnly Property Depth As Axis
        ''' <summary>Not drawn.</summary>
        Public ReadOnly Property DepthTop As Axis
    End Class

    ''' <summary>
    ''' An axis from Minimum to Maximum (changes show at the next paint). Labels are placed at
    ''' a round step that fits the pixels; Increment, the offsets and Automatic* are kept only.
    ''' </summary>
    Public Class Axis
        Private ReadOnly m_Chart As TChart
        Private m_Minimum As Double = 0
        Private m_Maximum As Double = 100

        Friend Sub New(chart As TChart)
            m_Chart = chart
        End Sub

        Public Property Minimum As Double
            Get
                Return m_Minimum
            End Get
            Set(value As Double)
                m_Minimum = value
                m_Chart.Invalidate()
            End Set
        End Property

        Public Property Maximum As Double
            Get
                Return m_Maximum
            End Get
            Set(value As Double)
                m_Maximum = value
                m_Chart.Invalidate()
            End Set
        End Property

        ''' <summary>Grid lines at each label: Color and Style (dash style).</summary>
        Public ReadOnly Property Grid As New AxisPen()
        ''' <summary>The tick marks: Length in pixels.</summary>
        Public ReadOnly Property Ticks As New AxisPen() With {.Length = 4}
        ''' <summary>Labels.Font gives the labels' (and the axis line's) font and colour.</summary>
        Public ReadOnly Property Labels As New TextShape()
        Public ReadOnly Property Title As New TextShape()
        ''' <summary>
        ''' Not read: the Left and Bottom axes and their labels are drawn and take room in the
        ''' layout whatever this holds, unlike TeeChart, which hides an axis that is not visible.
        ''' </summary>
        Public Property Visible As Boolean = True
        ''' <summary>
        ''' In TeeChart an automatic axis takes its range from the series' values; here the range
        ''' stays at Minimum and Maximum, 0 to 100 until they are set, whatever data the series
        ''' hold.
        ''' </summary>
        Public Property Automatic As Boolean
        Public Property AutomaticMaximum As Boolean
        Public Property AutomaticMinimum As Boolean
        Public Property Increment As Double
        Public Property MaximumOffset As Integer
        Public Property MinimumOffset As Integer
    End Class

    ''' <summary>The pen of an axis' grid or ticks.</summary>
    Public Class AxisPen
        Inherits ChartPen

        Public Property Length As Integer
        Public Property ZPosition As Double
    End Class

#End Region

#Region "Panel and appearance-only parts"

    ''' <summary>
    ''' The chart's background (Brush.Color) and its margins in pixels around the axes' area.
    ''' </summary>
    Public Class ChartPanel
        Private ReadOnly m_Chart As TChart
        Private m_MarginLeft As Double = 3
        Private m_MarginRight As Double = 3
        Private m_MarginTop As Double = 4
        Private m_MarginBottom As Double = 4

        Friend Sub New(chart As TChart)
            m_Chart = chart
        End Sub

        Public ReadOnly Property Brush As New ChartBrush()
        Public ReadOnly Property Pen As New ChartPen()
        Public ReadOnly Property Shadow As New Shadow()
        Public ReadOnly Property Bevel As New Bevel()
        Public ReadOnly Property Gradient As New Gradient()
        ''' <summary>
        ''' Kept only: the four margins are always read as pixels, unlike TeeChart, which applies
        ''' the unit this names.
        ''' </summary>
        Public Property MarginUnits As PanelMarginUnits

        Public Property MarginLeft As Double
            Get
                Return m_MarginLeft
            End Get
            Set(value As Double)
                m_MarginLeft = value
                m_Chart.Invalidate()
            End Set
        End Property

        Public Property MarginRight As Double
            Get
                Return m_MarginRight
            End Get
            Set(value As Double)
                m_MarginRight = value
                m_Chart.Invalidate()
            End Set
        End Property

        Public Property MarginTop As Double
            Get
                Return m_MarginTop
            End Get
            Set(value As Double)
                m_MarginTop = value
                m_Chart.Invalidate()
            End Set
        End Property

        Public Property MarginBottom As Double
            Get
                Return m_MarginBottom
            End Get
            Set(value As Double)
                m_MarginBottom = value
                m_Chart.Invalidate()
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Never drawn and takes no room in the layout, unlike TeeChart, which draws a visible legend
    ''' of the series and shrinks the plot to fit it.
    ''' </summary>
    Public Class Legend
        Inherits TextShape

        Public Property Alignment As LegendAlignments
        Public ReadOnly Property Bevel As New Bevel()
        Public ReadOnly Property Title As New TextShape()
    End Class

    ''' <summary>
    ''' View3D is kept only and the chart is always drawn flat, unlike TeeChart, which draws the
    ''' series, walls and axes in 3D when View3D is set.
    ''' </summary>
    Public Class Aspect
        Public Property ElevationFloat As Double
        Public Property RotationFloat As Double
        Public Property View3D As Boolean
    End Class

    ''' <summary>
    ''' Never drawn, unlike TeeChart, which paints visible walls behind and beside the plot.
    ''' </summary>
    Public Class Walls
        Public ReadOnly Property Back As New Wall()
        Public ReadOnly Property Bottom As New Wall()
        Public ReadOnly Property Left As New Wall()
        Public ReadOnly Property Right As New Wall()
    End Class

    Public Class Wall
        Public Property AutoHide As Boolean
        Public ReadOnly Property Brush As New ChartBrush()
    End Class

    ''' <summary>
    ''' Allow is kept only: dragging the mouse never zooms here, unlike TeeChart, where a drag over
    ''' the plot zooms when Allow is set.
    ''' </summary>
    Public Class Zoom
        Public Property Allow As Boolean
    End Class

    Public Class Panning
        Public Property Allow As ScrollModes
    End Class

#End Region

End Namespace
