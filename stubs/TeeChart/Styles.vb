' Stand-in for Steema TeeChart, which can't be had here: the series (Line draws lines between its
' points and its pointers, Points draws only the markers), their value lists and their pointers,
' with the pixel mapping of the chart they belong to.
Imports System.Drawing
Imports Steema.TeeChart.Drawing

Namespace Steema.TeeChart.Styles

#Region "Enums"

    Public Enum ArrowHeadStyles
        None
    End Enum

    Public Enum PointerStyles
        Rectangle
        Circle
        DiagCross
    End Enum

    Public Enum MarksStyles
        XY
    End Enum

    Public Enum ValueListOrder
        None
        Ascending
    End Enum

#End Region

#Region "ValueList"

    ''' <summary>
    ''' The X or Y values of a series, in the order they were added (Order is not applied).
    ''' </summary>
    Public Class ValueList
        Private ReadOnly m_Series As Series
        Private ReadOnly m_Values As New List(Of Double)

        Friend Sub New(series As Series)
            m_Series = series
        End Sub

        Public Property DataMember As String
        Public Property Order As ValueListOrder

        ''' <summary>Reading or writing value i; a write shows at the chart's next paint.</summary>
        Default Public Property Item(index As Integer) As Double
            Get
                Return m_Values(index)
            End Get
            Set(value As Double)
                m_Values(index) = value
                m_Series.InvalidateChart()
            End Set
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return m_Values.Count
            End Get
        End Property

        ''' <summary>A copy of the values, exactly Count long.</summary>
        Public ReadOnly Property Value As Double()
            Get
                Return m_Values.ToArray()
            End Get
        End Property

        Friend Sub Add(v As Double)
            m_Values.Add(v)
        End Sub

        Friend Sub RemoveAt(index As Integer)
            m_Values.RemoveAt(index)
        End Sub

        Friend Sub Clear()
            m_Values.Clear()
        End Sub
    End Class

#End Region

#Region "Series"

    ''' <summary>
    ''' A set of (X, Y) points plotted against the chart's Bottom and Left axes.
    ''' </summary>
    Public MustInherit Class Series
        Private m_Visible As Boolean = True

        Protected Sub New()
            XValues = New ValueList(Me)
            YValues = New ValueList(Me)
        End Sub

        ''' <summary>The chart that holds this series, set by TChart.Series.Add.</summary>
        Friend Property Chart As TChart

        Public ReadOnly Property XValues As ValueList
        Public ReadOnly Property YValues As ValueList
        Public ReadOnly Property Brush As New ChartBrush()
        Public ReadOnly Property LinePen As New ChartPen()
        Public ReadOnly Property Pointer As New SeriesPointer()
        Public ReadOnly Property Marks As New Marks()
        Public Property Depth As Integer
        Public Property Title As String

        Public Property Visible As Boolean
            Get
                Return m_Visible
            End Get
            Set(value As Boolean)
                m_Visible = value
                InvalidateChart()
            End Set
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return XValues.Count
            End Get
        End Property

        ''' <summary>Point index, whose Y can be read and written.</summary>
        Public ReadOnly Property Item(index As Integer) As SeriesPoint
            Get
                Return New SeriesPoint(Me, index)
            End Get
        End Property

        ''' <summary>The vertical axis: the chart's Left axis.</summary>
        Public ReadOnly Property GetVertAxis As Axis
            Get
                Return Chart.Axes.Left
            End Get
        End Property

        Public Sub Add(x As Double, y As Double)
            XValues.Add(x)
            YValues.Add(y)
            InvalidateChart()
        End Sub

        ''' <summary>
        ''' One point per element pair. Single elements are taken at their shown (7-digit) value, so
        ''' 45.3F is stored as 45.3 rather than 45.2999992370605.
        ''' </summary>
        Public Sub Add(xs As Array, ys As Array)
            For i As Integer = 0 To Math.Min(xs.Length, ys.Length) - 1
                XValues.Add(PiToDouble(xs.GetValue(i)))
                YValues.Add(PiToDouble(ys.GetValue(i)))
            Next
            InvalidateChart()
        End Sub

        Public Sub Clear()
            XValues.Clear()
            YValues.Clear()
            InvalidateChart()
        End Sub

        Public Sub Delete(index As Integer)
            XValues.RemoveAt(index)
            YValues.RemoveAt(index)
            InvalidateChart()
        End Sub

        ''' <summary>Pixel X of point index in the chart's client coordinates.</summary>
        Public Function CalcXPos(index As Integer) As Integer
            Return Chart.PlotLayout().XPos(XValues(index))
        End Function

        ''' <summary>Pixel Y of point index in the chart's client coordinates.</summary>
        Public Function CalcYPos(index As Integer) As Integer
            Return Chart.PlotLayout().YPos(YValues(index))
        End Function

        Public Function XScreenToValue(x As Integer) As Double
            Return Chart.PlotLayout().XValue(x)
        End Function

        Public Function YScreenToValue(y As Integer) As Double
            Return Chart.PlotLayout().YValue(y)
        End Function

        ''' <summary>
        ''' The index of the point nearest (x, y) within its pointer's size plus 3 pixels, or -1.
        ''' </summary>
        Friend Function PointAt(x As Integer, y As Integer) As Integer
            If Not Visible OrElse Chart Is Nothing Then Return -1
            Dim lay As ChartLayout = Chart.PlotLayout()
            Dim reach As Integer = Math.Max(Pointer.HorizSize, Pointer.VertSize) + 3
            Dim best As Integer = -1
            Dim bestDistance As Long = Long.MaxValue
            For i As Integer = 0 To Count - 1
                Dim dx As Long = lay.XPos(XValues(i)) - x
                Dim dy As Long = lay.YPos(YValues(i)) - y
                If Math.Abs(dx) <= reach AndAlso Math.Abs(dy) <= reach AndAlso dx * dx + dy * dy < bestDistance Then
                    best = i
                    bestDistance = dx * dx + dy * dy
                End If
            Next
            Return best
        End Function

        Friend Sub InvalidateChart()
            If Chart IsNot Nothing Then Chart.Invalidate()
        End Sub

        ''' <summary>Draws the series on the chart's paint Graphics.</summary>
        Friend MustOverride Sub Draw(g As Graphics, lay As ChartLayout)

        Friend Sub DrawPointers(g As Graphics, lay As ChartLayout)
            If Not Pointer.Visible Then Exit Sub
            For i As Integer = 0 To Count - 1
                Pointer.Draw(g, lay.XPos(XValues(i)), lay.YPos(YValues(i)))
            Next
        End Sub

        Private Shared Function PiToDouble(v As Object) As Double
            If TypeOf v Is Single Then Return CDbl(CDec(CSng(v)))
            Return CDbl(v)
        End Function
    End Class

    ''' <summary>Lines between consecutive points (LinePen), then the pointers.</summary>
    Public Class Line
        Inherits Series

        Public Sub New()
            Pointer.Visible = False
        End Sub

        Friend Overrides Sub Draw(g As Graphics, lay As ChartLayout)
            If Count >= 2 AndAlso LinePen.Visible Then
                Dim pts(Count - 1) As Point
                For i As Integer = 0 To Count - 1
                    pts(i) = New Point(lay.XPos(XValues(i)), lay.YPos(YValues(i)))
                Next
                Using p As Pen = LinePen.CreatePen()
                    g.DrawLines(p, pts)
                End Using
            End If
            DrawPointers(g, lay)
        End Sub
    End Class

    ''' <summary>Only the markers.</summary>
    Public Class Points
        Inherits Series

        Friend Overrides Sub Draw(g As Graphics, lay As ChartLayout)
            DrawPointers(g, lay)
        End Sub
    End Class

    ''' <summary>One point of a series; writing Y writes the series' YValues.</summary>
    Public Class SeriesPoint
        Private ReadOnly m_Series As Series
        Private ReadOnly m_Index As Integer

        Friend Sub New(series As Series, index As Integer)
            m_Series = series
            m_Index = index
        End Sub

        Public Property Y As Double
            Get
                Return m_Series.YValues(m_Index)
            End Get
            Set(value As Double)
                m_Series.YValues(m_Index) = value
            End Set
        End Property
    End Class

#End Region

#Region "Pointer and marks"

    ''' <summary>
    ''' The marker at each point: HorizSize and VertSize are half the width and height in pixels.
    ''' </summary>
    Public Class SeriesPointer
        Public Property Visible As Boolean = True
        Public Property Style As PointerStyles = PointerStyles.Rectangle
        Public Property HorizSize As Integer = 4
        Public Property VertSize As Integer = 4
        Public ReadOnly Property Brush As New ChartBrush()
        Public ReadOnly Property Pen As New ChartPen()
        Public Property Dark3D As Boolean
        Public Property Draw3D As Boolean

        Friend Sub Draw(g As Graphics, x As Integer, y As Integer)
            Dim r As New Rectangle(x - HorizSize, y - VertSize, HorizSize * 2, VertSize * 2)
            Using b As New SolidBrush(Brush.Color), p As Global.System.Drawing.Pen = Pen.CreatePen()
                Select Case Style
                    Case PointerStyles.Circle
                        If Brush.Color.A <> 0 Then g.FillEllipse(b, r)
                        If Pen.Visible Then g.DrawEllipse(p, r)
                    Case PointerStyles.DiagCross
                        If Pen.Visible Then
                            g.DrawLine(p, r.Left, r.Top, r.Right, r.Bottom)
                            g.DrawLine(p, r.Left, r.Bottom, r.Right, r.Top)
                        End If
                    Case Else
                        If Brush.Color.A <> 0 Then g.FillRectangle(b, r)
                        If Pen.Visible Then g.DrawRectangle(p, r)
                End Select
            End Using
        End Sub
    End Class

    ''' <summary>Appearance of the marks' callout; nothing draws it.</summary>
    Public Class Callout
        Inherits SeriesPointer

        Public Property ArrowHead As ArrowHeadStyles
        Public Property ArrowHeadSize As Integer
        Public Property Distance As Integer
        Public Property Length As Integer
    End Class

    ''' <summary>Appearance of a series' marks; nothing draws them.</summary>
    Public Class Marks
        Public ReadOnly Property Callout As New Callout()
        Public ReadOnly Property Shadow As New Shadow()
        Public ReadOnly Property Symbol As New TextShape()
    End Class

#End Region

End Namespace
