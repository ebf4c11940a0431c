' Stand-in for the DevComponents DotNetBar slider, which can't be had here: Text as a label
' above a horizontal track with a thumb for Value between Minimum and Maximum, moved by
' clicking or dragging, and ValueChanged on every change of Value.
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevComponents.DotNetBar

    Public Enum eSliderLabelPosition
        Top
    End Enum

End Namespace

Namespace DevComponents.DotNetBar.Controls

    ''' <summary>
    ''' A slider. Value is kept between Minimum and Maximum (a value outside is clamped, never
    ''' an error). The label (Text) is drawn above the track; the track spans the width less a
    ''' margin of half a thumb on each side.
    ''' </summary>
    Public Class Slider
        Inherits Control

#Region "Fields"
        Private Const m_THUMBWIDTH As Integer = 10
        Private m_Value As Integer
        Private m_Minimum As Integer
        Private m_Maximum As Integer = 100
#End Region

        Public Event ValueChanged(ByVal sender As Object, ByVal e As EventArgs)

        Public Sub New()
            Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            ' Its own text colour, not the parent's: the designer makes the gauge group's ForeColor transparent.
            Me.ForeColor = SystemColors.ControlText
        End Sub

#Region "Properties"
        Public Property LabelPosition As eSliderLabelPosition
        Public Property TrackMarker As Boolean

        Public Property Minimum As Integer
            Get
                Return m_Minimum
            End Get
            Set(ByVal value As Integer)
                m_Minimum = value
                Me.Value = m_Value
                Me.Invalidate()
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return m_Maximum
            End Get
            Set(ByVal value As Integer)
                m_Maximum = value
                Me.Value = m_Value
                Me.Invalidate()
            End Set
        End Property

        Public Property Value As Integer
            Get
                Return m_Value
            End Get
            Set(ByVal value As Integer)
                value = Math.Max(m_Minimum, Math.Min(m_Maximum, value))
                If value = m_Value Then Return
                m_Value = value
                Me.Invalidate()
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
#End Region

#Region "Layout"
        ' The track band: below the label, the rest of the height.
        Private Function PiTrackTop() As Integer
            Return Me.Font.Height + 2
        End Function

        Private Function PiTrackLeft() As Integer
            Return m_THUMBWIDTH \ 2
        End Function

        Private Function PiTrackWidth() As Integer
            Return Math.Max(1, Me.ClientSize.Width - m_THUMBWIDTH)
        End Function

        Private Function PiValueToX(ByVal value As Integer) As Integer
            If m_Maximum <= m_Minimum Then Return PiTrackLeft()
            Return PiTrackLeft() + CInt(CDbl(value - m_Minimum) / (m_Maximum - m_Minimum) * PiTrackWidth())
        End Function

        Private Function PiXToValue(ByVal x As Integer) As Integer
            Dim fraction As Double = CDbl(x - PiTrackLeft()) / PiTrackWidth()
            Return m_Minimum + CInt(Math.Round(fraction * (m_Maximum - m_Minimum)))
        End Function
#End Region

#Region "Painting"
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Try
                Dim g As Graphics = e.Graphics
                Using back As New SolidBrush(Me.BackColor)
                    g.FillRectangle(back, Me.ClientRectangle)
                End Using
                TextRenderer.DrawText(g, Me.Text, Me.Font, New Point(0, 0), Me.ForeColor)

                Dim top As Integer = PiTrackTop()
                Dim height As Integer = Math.Max(6, Me.ClientSize.Height - top)
                Dim middle As Integer = top + height \ 2
                Dim track As New Rectangle(PiTrackLeft(), middle - 2, PiTrackWidth(), 4)
                g.FillRectangle(SystemBrushes.ControlDark, track)
                g.DrawRectangle(SystemPens.ControlDarkDark, track)

                Dim thumbHeight As Integer = Math.Min(height - 2, 16)
                Dim thumb As New Rectangle(PiValueToX(m_Value) - m_THUMBWIDTH \ 2, middle - thumbHeight \ 2, m_THUMBWIDTH, thumbHeight)
                g.FillRectangle(SystemBrushes.ControlLight, thumb)
                g.DrawRectangle(SystemPens.ControlDarkDark, thumb)
            Catch ex As Exception
                ' Painting must never throw (Mono ends the process).
            End Try
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Me.Invalidate()
        End Sub
#End Region

#Region "Mouse"
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button = MouseButtons.Left Then
                Me.Capture = True
                Me.Value = PiXToValue(e.X)
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If e.Button = MouseButtons.Left AndAlso Me.Capture Then
                Me.Value = PiXToValue(e.X)
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Me.Capture = False
        End Sub
#End Region

    End Class

End Namespace
