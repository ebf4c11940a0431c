' Stand-in for Steema TeeChart, which can't be had here: the chart tools. DragPoint drags a point
' of its series vertically while Active; MarksTip shows "X Y" of the point under the resting
' mouse; Annotation draws a text box; NearestPoint only keeps its settings.
Imports System.Drawing
Imports System.Windows.Forms
Imports Steema.TeeChart.Drawing
Imports Steema.TeeChart.Styles

Namespace Steema.TeeChart.Tools

#Region "Enums"

    Public Enum DragPointStyles
        Y
    End Enum

    Public Enum NearestPointStyles
        None
    End Enum

    Public Enum AnnotationPositions
        RightTop
    End Enum

#End Region

#Region "Tool bases"

    ''' <summary>
    ''' A tool of a chart. The chart passes its mouse events on to every tool, after its own
    ''' MouseDown, MouseMove and MouseUp events have been raised.
    ''' </summary>
    Public MustInherit Class Tool
        Private m_Active As Boolean = True

        ''' <summary>The chart that holds this tool, set by TChart.Tools.Add.</summary>
        Friend Property Chart As TChart

        Public Property Active As Boolean
            Get
                Return m_Active
            End Get
            Set(value As Boolean)
                m_Active = value
                InvalidateChart()
            End Set
        End Property

        Friend Sub InvalidateChart()
            If Chart IsNot Nothing Then Chart.Invalidate()
        End Sub

        Friend Overridable Sub ChartMouseDown(e As MouseEventArgs)
        End Sub

        Friend Overridable Sub ChartMouseMove(e As MouseEventArgs)
        End Sub

        Friend Overridable Sub ChartMouseUp(e As MouseEventArgs)
        End Sub

        Friend Overridable Sub ChartMouseLeave()
        End Sub

        ''' <summary>Draws the tool after the series, when Active.</summary>
        Friend Overridable Sub Draw(g As Graphics)
        End Sub
    End Class

    ''' <summary>A tool that works on one series.</summary>
    Public MustInherit Class ToolSeries
        Inherits Tool

        Public Property Series As Series
    End Class

#End Region

#Region "DragPoint"

    ''' <summary>
    ''' While Active, a left-button drag that starts on a point of Series moves that point's Y
    ''' with the mouse and raises Drag after each move. While not Active it does nothing.
    ''' </summary>
    Public Class DragPoint
        Inherits ToolSeries

        Private m_DragIndex As Integer = -1

        Public Event Drag(ByVal sender As DragPoint, ByVal index As Integer)

        Public Property Style As DragPointStyles = DragPointStyles.Y
        Public Property Cursor As Cursor

        Friend Overrides Sub ChartMouseDown(e As MouseEventArgs)
            m_DragIndex = -1
            If Active AndAlso Series IsNot Nothing AndAlso e.Button = MouseButtons.Left Then
                m_DragIndex = Series.PointAt(e.X, e.Y)
            End If
        End Sub

        Friend Overrides Sub ChartMouseMove(e As MouseEventArgs)
            If Not Active OrElse m_DragIndex = -1 OrElse e.Button <> MouseButtons.Left Then Exit Sub
            If m_DragIndex >= Series.Count Then Exit Sub
            Series.YValues(m_DragIndex) = Series.YScreenToValue(e.Y)
            RaiseEvent Drag(Me, m_DragIndex)
        End Sub

        Friend Overrides Sub ChartMouseUp(e As MouseEventArgs)
            m_DragIndex = -1
        End Sub
    End Class

#End Region

#Region "MarksTip"

    Public Class MarksTipGetTextEventArgs
        Inherits EventArgs

        Friend Sub New(text As String)
            Me.Text = text
        End Sub

        ''' <summary>The tip's text; a handler may change it.</summary>
        Public Property Text As String
    End Class

    ''' <summary>
    ''' When the mouse has rested MouseDelay ms over a point of Series (within its pointer size
    ''' plus 3 pixels), shows a tooltip "X Y" with the point's values, passed through GetText.
    ''' </summary>
    Public Class MarksTip
        Inherits ToolSeries

        Private WithEvents m_Timer As New Timer()
        Private ReadOnly m_ToolTip As New ToolTip()
        Private m_MouseLocation As Point = New Point(-1, -1)
        Private m_ShownIndex As Integer = -1

        Public Event GetText(ByVal sender As MarksTip, ByVal e As MarksTipGetTextEventArgs)

        Public Property MouseDelay As Integer = 500
        Public Property Style As MarksStyles = MarksStyles.XY

        Friend Overrides Sub ChartMouseMove(e As MouseEventArgs)
            If e.Location = m_MouseLocation Then Exit Sub
            m_MouseLocation = e.Location
            m_Timer.Stop()
            If Not Active OrElse Series Is Nothing Then
                PiHide()
                Exit Sub
            End If
            If m_ShownIndex <> -1 AndAlso Series.PointAt(e.X, e.Y) <> m_ShownIndex Then PiHide()
            m_Timer.Interval = Math.Max(1, MouseDelay)
            m_Timer.Start()
        End Sub

        Friend Overrides Sub ChartMouseLeave()
            m_Timer.Stop()
            m_MouseLocation = New Point(-1, -1)
            PiHide()
        End Sub

        Private Sub PiTimerTick(sender As Object, e As EventArgs) Handles m_Timer.Tick
            m_Timer.Stop()
            If Not Active OrElse Series Is Nothing OrElse Chart Is Nothing Then Exit Sub
            Dim index As Integer = Series.PointAt(m_MouseLocation.X, m_MouseLocation.Y)
            If index = -1 Then
                PiHide()
            ElseIf index <> m_ShownIndex Then
                Dim args As New MarksTipGetTextEventArgs(Series.XValues(index).ToString() & " " & Series.YValues(index).ToString())
                RaiseEvent GetText(Me, args)
                m_ToolTip.Show(args.Text, Chart, m_MouseLocation.X + 12, m_MouseLocation.Y + 16)
                m_ShownIndex = index
            End If
        End Sub

        Private Sub PiHide()
            If m_ShownIndex <> -1 AndAlso Chart IsNot Nothing Then m_ToolTip.Hide(Chart)
            m_ShownIndex = -1
        End Sub
    End Class

#End Region

#Region "NearestPoint"

    ''' <summary>Settings only: with Style None it draws nothing.</summary>
    Public Class NearestPoint
        Inherits ToolSeries

        Public Property DrawLine As Boolean
        Public ReadOnly Property Pen As New ChartPen()
        Public Property Size As Integer
        Public Property Style As NearestPointStyles
    End Class

#End Region

#Region "Annotation"

    ''' <summary>
    ''' A box with the Text lines, its top-left corner at Left, Top (pixels); sized to the text.
    ''' </summary>
    Public Class Annotation
        Inherits Tool

        Private Const m_PADDING As Integer = 4

        Public ReadOnly Property Shape As New TextShape()
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Width As Integer
        Public Property Height As Integer
        Public Property Position As AnnotationPositions
        Public Property Cursor As Cursor

        ''' <summary>The lines, separated by CR/LF; the same as Shape.Lines.</summary>
        Public Property Text As String
            Get
                Return Shape.Caption
            End Get
            Set(value As String)
                Shape.Caption = value
                InvalidateChart()
            End Set
        End Property

        Friend Overrides Sub Draw(g As Graphics)
            Dim lines As String() = Shape.Lines
            If lines.Length = 0 Then Exit Sub
            Using f As Font = Shape.Font.CreateFont(),
                  fill As New SolidBrush(Shape.Brush.Color),
                  ink As New SolidBrush(Shape.Font.Brush.Color)
                Dim lineHeight As Single = f.GetHeight(g)
                Dim textWidth As Single = 0
                For Each s As String In lines
                    textWidth = Math.Max(textWidth, g.MeasureString(s, f).Width)
                Next
                If Shape.Brush.Color.A <> 0 Then
                    g.FillRectangle(fill, Left, Top, textWidth + 2 * m_PADDING, lineHeight * lines.Length + 2 * m_PADDING)
                End If
                For i As Integer = 0 To lines.Length - 1
                    g.DrawString(lines(i), f, ink, Left + m_PADDING, Top + m_PADDING + i * lineHeight)
                Next
            End Using
        End Sub
    End Class

#End Region

End Namespace
