Imports DevExpress.XtraEditors
Imports UsbLibrary
Imports TeeChart
Imports System.IO
Imports DevExpress.XtraGauges.Win.Gauges.Linear
Imports DevExpress.XtraGauges.Win


Partial Public Class UCSafetyDevice
    Inherits System.Windows.Forms.UserControl
    Implements IUCDevice

#Region " Graph Event Procedures."

    'Upper Limit line has been dragged.
    Private Sub TCDragPointUpper_Drag(ByVal sender As Steema.TeeChart.Tools.DragPoint, ByVal index As Integer) Handles TCDragPointUpper.Drag
        Dim SeriesDragPoint As Steema.TeeChart.Styles.Series = sender.Series
        Dim SeriesLowerLimit As Steema.TeeChart.Styles.Series = TCLowerLimitLine

        Dim dNewYValue As Double = SeriesDragPoint.YValues(index)

        'Only allow the upper limit to be dragged up to the max.
        If (dNewYValue > SeriesDragPoint.GetVertAxis.Maximum) Then
            SeriesDragPoint.YValues(index) = SeriesDragPoint.GetVertAxis.Maximum
        End If

        'Don't let the user adjust the upper limit to below the lower limit.
        If (dNewYValue <= SeriesLowerLimit.YValues(index) + m_LimitLineDragOffset) Then
            ' This check runs second and tests the original value, so when both checks apply, the
            ' gap above the lower line wins over the axis maximum.
            SeriesDragPoint.YValues(index) = SeriesLowerLimit.YValues(index) + m_LimitLineDragOffset
        End If

    End Sub

    'Lower Limit line has been dragged.
    'We make sure the dragpoint doesn't go below the
    'lower limit of the graph, or above the upper limit.
    Private Sub TCDragPointLower_Drag(ByVal sender As Steema.TeeChart.Tools.DragPoint, ByVal index As Integer) Handles TCDragPointLower.Drag
        Dim SeriesDragPoint As Steema.TeeChart.Styles.Series = sender.Series
        Dim SeriesUpperLimit As Steema.TeeChart.Styles.Series = TCUpperLimitLine

        Dim dNewYValue As Double = SeriesDragPoint.YValues(index)

        'Don't let the user adjust the lower limit to above the upper limit.
        If (dNewYValue >= SeriesUpperLimit.YValues(index) - m_LimitLineDragOffset) Then
            ' For the lower line the axis-minimum check runs second, so it wins when both apply.
            SeriesDragPoint.YValues(index) = SeriesUpperLimit.YValues(index) - m_LimitLineDragOffset
        End If
        'only allow the lower limit to be dragged up to the graph minimum.
        If (dNewYValue < SeriesDragPoint.GetVertAxis.Minimum) Then
            SeriesDragPoint.YValues(index) = SeriesDragPoint.GetVertAxis.Minimum
        End If

    End Sub

    'Given an x-value on the horizontal axis, finds the index of the closest point in the series.
    'This is necessary because we have a vertical line series and a
    'horizontal line series that overlap on the graph, so we need to snap the point to the
    'correct axis that was clicked.
    Private Function XValueToIndex(ByVal dXValue As Double, ByVal TCSeries As Steema.TeeChart.Styles.Series) As Integer
        Dim iHI As Integer
        Dim iLo As Integer
        Dim iLoX As Integer
        Dim iHiX As Integer
        Dim index As Integer
        Dim iClosestIndex As Integer = -1

        'For each pair of XY points in our scaled data...
        For iPoint As Integer = 0 To TCSeries.XValues.Count - 1

            'extract the two numbers of the pair...
            iLoX = CType(TCSeries.XValues(index), Integer)
            iHiX = CType(TCSeries.XValues(iPoint), Integer)

            'if the desired value is in between this pair, index to the
            'number that is closest.
            If (dXValue >= iLoX And dXValue <= iHiX Or dXValue <= iLoX And dXValue >= iHiX) Then
                iLo = Math.Abs(dXValue - iLoX)
                iHI = Math.Abs(iHiX - dXValue)
                ' Ties go to the later point of the pair. If dXValue lies outside every pair, -1
                ' is returned.
                If (iLo < iHI) Then
                    iClosestIndex = index
                    Exit For
                Else
                    iClosestIndex = iPoint
                    Exit For
                End If
            End If
            index = iPoint
        Next

        Return iClosestIndex
    End Function

    Private Sub tChart1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TChart1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            'Hide the helpful tooltip
            m_LimitToolTip.Hide(TChart1)
            'Change the cursor back to the default
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub tChart1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TChart1.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Left Then

            'Save off the original mouse down location
            'Drag point is the mouse click location
            m_eInitialDragLocation = e

            Dim dXValue As Integer
            Dim dUpperYDistance As Double
            Dim dLowerYDistance As Double

            Dim iUpperClosestIndex As Integer
            Dim iLowerClosestIndex As Integer

            'find the x-value of the click
            dXValue = CType(TCDragPointUpper.Series.XScreenToValue(e.X), Integer)
            'get the index of the segment we just clicked on in the upper series
            iUpperClosestIndex = XValueToIndex(dXValue, TCDragPointUpper.Series)
            'get the index of the segment we just clicked on in the lower series
            dXValue = CType(TCDragPointLower.Series.XScreenToValue(e.X), Integer)
            iLowerClosestIndex = XValueToIndex(dXValue, TCDragPointLower.Series)

            ' XValueToIndex returns -1 when the click lies outside a limit line's x range, and
            ' then any previous selection is cleared.
            If iLowerClosestIndex <> -1 And iUpperClosestIndex <> -1 Then
                'Compute the closest distance in y-value to each series at the current mouse location.
                dUpperYDistance = Math.Abs(TCDragPointUpper.Series.YValues(iUpperClosestIndex) - TCDragPointUpper.Series.YScreenToValue(e.Y))
                dLowerYDistance = Math.Abs(TCDragPointLower.Series.YValues(iLowerClosestIndex) - TCDragPointLower.Series.YScreenToValue(e.Y))
            Else
                m_eCurrentDragPointSeries = eCurrentDragPointSeries.None
                m_DragPointXValue = -1
                m_DragPointYValue = -1
                m_PointIndex = -1
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            'set the correct cursor depending on if we are over the upper series or the lower in the clicked segment.
            If dUpperYDistance < dLowerYDistance And dUpperYDistance < m_MAXCLICKDISTANCE Then
                m_eCurrentDragPointSeries = eCurrentDragPointSeries.Upper
                m_DragPointXValue = TCDragPointUpper.Series.CalcXPos(iUpperClosestIndex)
                m_DragPointYValue = TCDragPointUpper.Series.CalcYPos(iUpperClosestIndex)
                m_PointIndex = iUpperClosestIndex
                Me.Cursor = Cursors.SizeNS
            ElseIf dUpperYDistance >= dLowerYDistance And dLowerYDistance < m_MAXCLICKDISTANCE Then
                m_eCurrentDragPointSeries = eCurrentDragPointSeries.Lower
                m_DragPointXValue = TCDragPointLower.Series.CalcXPos(iLowerClosestIndex)
                m_DragPointYValue = TCDragPointLower.Series.CalcYPos(iLowerClosestIndex)
                m_PointIndex = iLowerClosestIndex
                Me.Cursor = Cursors.SizeNS
            Else
                'Invalid drag point selection
                m_eCurrentDragPointSeries = eCurrentDragPointSeries.None
                m_DragPointXValue = -1
                m_DragPointYValue = -1
                m_PointIndex = -1
                Me.Cursor = Cursors.Default
            End If
        End If

    End Sub

    Private Sub TChart1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TChart1.MouseMove

        ' Dragging only happens after MouseDown has stored a start location. The delta is positive
        ' when the mouse moves up, because screen Y grows downward.
        If e.Button = Windows.Forms.MouseButtons.Left And (Not m_eInitialDragLocation Is Nothing) Then
            PiDragPoints((m_eInitialDragLocation.Y - e.Y))
            ' Resetting the reference on every move makes each call add only the movement since
            ' the last event.
            m_eInitialDragLocation = e
        End If

    End Sub

    'Instead of physically moving the dragpoint, we elect here to "Emulate it" by adjusting
    'Our drag points dynamically during a mouse-down followed by a mouse-up event that has
    'been designated as an adjustment.
    Private Sub PiDragPoints(ByVal dY As System.Single)

        'Some validation on the point that is being dragged.
        If (m_PointIndex <> -1) And (m_DragPointXValue <> -1) Then

            Dim dNewYValue As Double

            'Adjust the limit line values if we need to.
            dNewYValue = LimitNewYPosition(m_eCurrentDragPointSeries, m_PointIndex, dY)

            If m_eCurrentDragPointSeries = eCurrentDragPointSeries.Upper Then
                'Update the position of the drag point to be used for the tooltip.
                m_DragPointXValue = TCDragPointUpper.Series.CalcXPos(m_PointIndex)

                m_DragPointYValue = TCDragPointUpper.Series.CalcYPos(m_PointIndex)

                'Update the text of the tooltip
                m_strDragPointText = "Upper Flow Limit: " & TCUpperLimitLine.YValues(m_PointIndex).ToString("N0") & " (cc/min)"

                TCDragPointUpper.Series.Item(m_PointIndex).Y = dNewYValue
            ElseIf m_eCurrentDragPointSeries = eCurrentDragPointSeries.Lower Then
                'Update the position of the drag point to be used for the tooltip.
                m_DragPointXValue = TCDragPointLower.Series.CalcXPos(m_PointIndex)
                m_DragPointYValue = TCDragPointLower.Series.CalcYPos(m_PointIndex)

                'Update the text of the tooltip
                m_strDragPointText = "Lower Flow Limit: " & TCLowerLimitLine.YValues(m_PointIndex).ToString("N0") & " (cc/min)"

                TCDragPointLower.Series.Item(m_PointIndex).Y = dNewYValue
            End If

            Dim ptTooltip As New Point(m_DragPointXValue, m_DragPointYValue)

            'Display the tooltip
            m_LimitToolTip.Show(m_strDragPointText, TChart1, ptTooltip)

        End If

        ' The chart is redrawn even when no point is selected.
        TChart1.Refresh()

    End Sub

    Private Function LimitNewYPosition(ByVal eSeries As eCurrentDragPointSeries, ByVal index As Integer, ByVal dY As System.Single) As Double

        Dim dNewYValue As Double
        Dim PixelY As Single

        ' This is flow units per pixel. An axis of 0 to 350 on a 700-pixel control gives 0.5, so a
        ' 10-pixel drag upward moves the limit by 5. It uses the whole control height, not just
        ' the plot area.
        PixelY = ((TChart1.Axes.Left.Maximum - (TChart1.Axes.Left.Minimum)) / TChart1.Height)
        'Adjusting the top?
        If eSeries = eCurrentDragPointSeries.Upper Then
            Dim SeriesDragPoint As Steema.TeeChart.Styles.Series = TCUpperLimitLine
            Dim SeriesLowerLimit As Steema.TeeChart.Styles.Series = TCLowerLimitLine
            'New Point
            dNewYValue = SeriesDragPoint.YValues(index) + (dY * PixelY)
            'Are we trying to set the upper limit above the graph?
            If dNewYValue > SeriesDragPoint.GetVertAxis.Maximum Then dNewYValue = SeriesDragPoint.GetVertAxis.Maximum
            'are we trying to adjust the upper limit below the lower limit?
            If dNewYValue <= (SeriesLowerLimit.YValues(index)) + m_LimitLineDragOffset Then
                dNewYValue = SeriesLowerLimit.YValues(index) + m_LimitLineDragOffset
            End If

        Else
            'Adjusting the bottom
            Dim SeriesDragPoint As Steema.TeeChart.Styles.Series = TCLowerLimitLine
            Dim SeriesUpperLimit As Steema.TeeChart.Styles.Series = TCUpperLimitLine
            'New Point
            dNewYValue = SeriesDragPoint.YValues(index) + (dY * PixelY)
            'are we trying to adjust the lower limit above the upper limit?
            If dNewYValue >= (SeriesUpperLimit.YValues(index) - m_LimitLineDragOffset) Then
                dNewYValue = SeriesUpperLimit.YValues(index) - m_LimitLineDragOffset
            End If
            'Are we trying to set the lower limit below the graph minimum?
            If dNewYValue < SeriesDragPoint.GetVertAxis.Minimum Then
                dNewYValue = SeriesDragPoint.GetVertAxis.Minimum
            End If
        End If

        Return dNewYValue

    End Function

#End Region

#Region " Graph Movement "

    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean

        'Move the active point/points to the left or right with the arrow keys
        Select Case keyData
            ' Tab toggles between the two lines. With no line selected it picks the upper line and
            ' takes focus so later arrow keys reach this control. Returning True stops Tab from
            ' moving focus to the next control.
            Case Keys.Tab
                'Advance to the next drag point
                'Check which chart active chart point
                'Move to the next one
                If m_eCurrentDragPointSeries = eCurrentDragPointSeries.Lower Then
                    m_eCurrentDragPointSeries = eCurrentDragPointSeries.Upper
                ElseIf m_eCurrentDragPointSeries = eCurrentDragPointSeries.Upper Then
                    m_eCurrentDragPointSeries = eCurrentDragPointSeries.Lower
                Else
                    'Select the Upper Limit Line
                    m_eCurrentDragPointSeries = eCurrentDragPointSeries.Upper
                    'Focus on the Chart
                    TChart1.Focus()
                End If
                ' Ensures the arrow keys have a valid index after Tab selects a line.
                If m_PointIndex = -1 Then
                    'select the first point
                    m_PointIndex = 0
                End If
                Return True
            Case Keys.Left
                'Move left a point
                PiShiftSelectedPoint(-1)
                Return True
            Case Keys.Right
                'Move right a point
                PiShiftSelectedPoint(1)
                Return True

            Case Keys.Down
                ' Each key press moves the limit by m_MANUALLIMITADJUSTMENT. With no line
                ' selected, Up and Down do nothing but are still consumed.
                If (m_eCurrentDragPointSeries = eCurrentDragPointSeries.Lower) Then
                    'Decrease the Y value of the Lower Point
                    PiIncrementLowerLine(m_PointIndex, -m_MANUALLIMITADJUSTMENT)

                ElseIf (m_eCurrentDragPointSeries = eCurrentDragPointSeries.Upper) Then
                    'Decrease the Y value of the Upper Point
                    PiIncrementUpperLine(m_PointIndex, -m_MANUALLIMITADJUSTMENT)
                End If
                Return True
            Case Keys.Up
                If (m_eCurrentDragPointSeries = eCurrentDragPointSeries.Lower) Then
                    'Increase the Y Value of the Lower Point
                    PiIncrementLowerLine(m_PointIndex, m_MANUALLIMITADJUSTMENT)
                ElseIf (m_eCurrentDragPointSeries = eCurrentDragPointSeries.Upper) Then
                    'Increase the Y Value of the Upper Point
                    PiIncrementUpperLine(m_PointIndex, m_MANUALLIMITADJUSTMENT)
                End If

                Return True
            Case Else
                Return MyBase.ProcessDialogKey(keyData)
        End Select
    End Function

    Private Sub PiIncrementLowerLine(ByVal index As Integer, ByVal increment As Integer)
        Dim dNewYValue As Double

        dNewYValue = TCLowerLimitLine.YValues(index)

        'Check to make sure we don't drag the lower limit line below the graph or above the upper limit line
        If dNewYValue + increment < (TCLowerLimitLine.GetVertAxis.Minimum) Then
            TCLowerLimitLine.YValues(index) = TCLowerLimitLine.GetVertAxis.Minimum
        ElseIf dNewYValue + increment > (TCUpperLimitLine.YValues(index) - m_LimitLineDragOffset) Then
            TCLowerLimitLine.YValues(index) = TCUpperLimitLine.YValues(index) - m_LimitLineDragOffset
        Else
            TCLowerLimitLine.YValues(index) += increment
        End If
    End Sub

    Private Sub PiIncrementUpperLine(ByVal index As Integer, ByVal increment As Integer)
        Dim dNewYValue As Double
        'Move the point up
        dNewYValue = TCUpperLimitLine.YValues(index)
        'Check to make sure we don't drag the upper limit line above the graph
        'First we check to see if we will hit the graph and have to increment the graph.
        If dNewYValue + increment > TCUpperLimitLine.GetVertAxis.Maximum Then
            'We are hitting the top of the graph, do we need to increment the graph, or limit the incrementation of the
            'limit line
            If TChart1.Axes.Left.Maximum + increment <= m_MAXDISPLAYEDFLOW Then
                'increment the graph and the upper limit
                TChart1.Axes.Left.Maximum += increment
                TCUpperLimitLine.YValues(index) += increment
            End If
        ElseIf dNewYValue + increment < TCLowerLimitLine.YValues(index) + m_LimitLineDragOffset Then
            TCUpperLimitLine.YValues(index) = TCLowerLimitLine.YValues(index) + m_LimitLineDragOffset
        Else
            TCUpperLimitLine.YValues(index) += increment
        End If
    End Sub

    'shifts the selected point right or left on the x-axis
    'Not actually shifting the point but moving the selected
    'point to the next point in the direction of the arrow key
    Private Sub PiShiftSelectedPoint(ByVal iOffset As Integer)


        ' The bounds come from m_UpperFlowOffsets, so its length must match the number of points
        ' on the limit lines.
        If m_PointIndex + iOffset >= m_UpperFlowOffsets.GetLowerBound(0) And m_PointIndex + iOffset <= m_UpperFlowOffsets.GetUpperBound(0) Then
            m_PointIndex += iOffset
        End If

    End Sub

#End Region

#Region " Graph Calculations "

    Private Sub PiUpdateTChartLimitLines()
        'This procedure updates the two TChart LineSeries components based on the
        'IDC Break points and the defined Upper Flow Limit and Lower Flow Limit values.
        '
        'Clear them up
        TCUpperLimitLine.Clear()
        TCLowerLimitLine.Clear()

        'Add the same X(IDC) value to the Upper and Lower limit line series and
        'pull the upper and lower flow limits as the Y series
        With m_SafetyDevice
            ' Both lines use the breakpoints as X, with one point per breakpoint, so their indexes
            ' line up.
            TCUpperLimitLine.Add(.DeviceConfigurationData.IDCBreakpoints, .DeviceConfigurationData.UpperFlowLimit)
            TCLowerLimitLine.Add(.DeviceConfigurationData.IDCBreakpoints, .DeviceConfigurationData.LowerFlowLimit)
        End With
    End Sub

    'Sorts the points logged from the IDC into comparable groups between each range
    'Of the IDC breakpoints on the graph and saves the average flow within each range
    'as offsets above the calculated value.
    Private Sub PiCalculateLimitLines()
        Dim iIndex As Int32
        Dim Tmp As Integer
        Dim LowerIDC As Double
        Dim UpperIDC As Double
        Dim dAverageFlow As Double


        Dim MaxFlowRate As UShort = PiDetermineMaxFlowRate()
        Dim MajorMax As Integer
        Dim BreakPoints As Integer
        'Create an array of structures that compares each point on the graph
        Dim PointPairs(TCFlowPoints.Count - 1) As CSafetyDevice.PointPair
        ' This copy of the plotted points is what the span averages use. IDC and flow are
        ' converted to UShort, so values outside 0-65535 fail the conversion.
        For iPoint As Integer = 0 To TCFlowPoints.XValues.Count - 1
            PointPairs(iPoint).Flow = CType(TCFlowPoints.YValues(iPoint), UShort)
            PointPairs(iPoint).IDC = CType(TCFlowPoints.XValues(iPoint), UShort)
        Next
        'Now we sort the logged data points by IDC
        System.Array.Sort(m_SafetyDevice.LoggedData.PointPairs, New PointCompareIDC)

        'Now run through each range and find the ranges and look at the average limits
        BreakPoints = m_SafetyDevice.DeviceConfigurationData.IDCBreakpoints.Length
        With m_SafetyDevice
            For iIndex = 0 To BreakPoints - 1
                If iIndex = 0 Then
                    LowerIDC = .DeviceConfigurationData.IDCBreakpoints(iIndex)
                    ' Each breakpoint owns the IDC span from the midpoint with its left neighbour
                    ' to the midpoint with its right neighbour. The first and last spans stop at
                    ' their own breakpoint. For example, breakpoints 0, 20 and 60 give spans 0-10,
                    ' 10-40 and 40-60. Index 0 reads index 1, so at least two breakpoints are
                    ' needed.
                    UpperIDC = ((CType((.DeviceConfigurationData.IDCBreakpoints(iIndex + 1) - .DeviceConfigurationData.IDCBreakpoints(iIndex)), UShort) / 2) + .DeviceConfigurationData.IDCBreakpoints(iIndex))
                ElseIf iIndex = (BreakPoints - 1) Then
                    UpperIDC = .DeviceConfigurationData.IDCBreakpoints(iIndex)
                    LowerIDC = ((CType((.DeviceConfigurationData.IDCBreakpoints(iIndex) - .DeviceConfigurationData.IDCBreakpoints(iIndex - 1)), UShort) / 2) + .DeviceConfigurationData.IDCBreakpoints(iIndex - 1))
                Else
                    LowerIDC = ((CType((.DeviceConfigurationData.IDCBreakpoints(iIndex) - .DeviceConfigurationData.IDCBreakpoints(iIndex - 1)), UShort) / 2) + .DeviceConfigurationData.IDCBreakpoints(iIndex - 1))
                    UpperIDC = ((CType((.DeviceConfigurationData.IDCBreakpoints(iIndex + 1) - .DeviceConfigurationData.IDCBreakpoints(iIndex)), UShort) / 2) + .DeviceConfigurationData.IDCBreakpoints(iIndex))
                End If

                dAverageFlow = PiComputeAverageFlow(PointPairs, LowerIDC, UpperIDC)

                'Calculate Lower Limit Flow
                Tmp = dAverageFlow + (MaxFlowRate * (0.01 * m_LowerFlowOffsets(iIndex)))
                If Tmp < 0 Then Tmp = 0
                .DeviceConfigurationData.LowerFlowLimit(iIndex) = CType(Tmp, UShort)
                ' The last breakpoint always takes the lower limit of the one before it,
                ' overriding the value just computed.
                If iIndex = BreakPoints - 1 Then
                    .DeviceConfigurationData.LowerFlowLimit(iIndex) = .DeviceConfigurationData.LowerFlowLimit(iIndex - 1)
                End If

                'Calculate Upper Limit Flow
                Tmp = dAverageFlow + (dAverageFlow * (0.01 * m_UpperFlowOffsets(iIndex)))
                If Tmp < 0 Then Tmp = 0
                ' Keeps the upper limit at least m_LimitLineDragOffset above the lower limit, the
                ' same gap the drag and key handlers enforce.
                If Tmp < (.DeviceConfigurationData.LowerFlowLimit(iIndex) + m_LimitLineDragOffset) Then
                    .DeviceConfigurationData.UpperFlowLimit(iIndex) = .DeviceConfigurationData.LowerFlowLimit(iIndex) + m_LimitLineDragOffset
                Else
                    .DeviceConfigurationData.UpperFlowLimit(iIndex) = CType(Tmp, UShort)
                End If

                If .DeviceConfigurationData.UpperFlowLimit(iIndex) >= MajorMax Then
                    MajorMax = .DeviceConfigurationData.UpperFlowLimit(iIndex)
                End If
            Next

            ' The axis grows to 10% above the highest upper limit only when that limit is positive
            ' and below m_MAXDISPLAYEDFLOW. Otherwise the axis is left as it is.
            If MajorMax > 0 And MajorMax < m_MAXDISPLAYEDFLOW Then
                'Figure out if we need to resize the graph
                TChart1.Axes.Left.Maximum = MajorMax * 1.1
            End If

            'Now run through again and compute the slopes
            PiComputeLimitSlopes()

        End With

    End Sub

    Private Function PiDetermineMaxFlowRate()
        Dim dMaxFlowRate As Double
        Dim dTmp As Double

        Dim dFlowPointValues() As Double = TCFlowPoints.YValues.Value

        ' The search starts at 0, so an empty series or all-negative flows return 0.
        For Each dTmp In dFlowPointValues
            If dTmp > dMaxFlowRate Then dMaxFlowRate = dTmp
        Next
        Return dMaxFlowRate

    End Function

    Private Sub PiAutoScaleGraph()
        Dim iIndex As Int32
        Dim MaxFlowRate As Double
        MaxFlowRate = PiDetermineMaxFlowRate()

        ' A flow above 350 and below 2000 sets the axis with 10% headroom, so 500 gives 550.
        ' Anything else, including an empty log, falls back to 350.
        If MaxFlowRate > 350 And MaxFlowRate < m_MAXDISPLAYEDFLOW Then
            TChart1.Axes.Left.Maximum = CInt(MaxFlowRate + (MaxFlowRate * 0.1))
        Else
            TChart1.Axes.Left.Maximum = 350
        End If

        'Do a final check to see if any of the limits are above the max
        'Flow rate, if so, bring it down to the max.
        Dim BreakPoints As Int32 = m_SafetyDevice.DeviceConfigurationData.IDCBreakpoints.Length
        With m_SafetyDevice

            For iIndex = 0 To (BreakPoints - 1)
                If .DeviceConfigurationData.UpperFlowLimit(iIndex) > TChart1.Axes.Left.Maximum Then
                    .DeviceConfigurationData.UpperFlowLimit(iIndex) = CType(TChart1.Axes.Left.Maximum, UShort)
                End If
                ' When an upper limit has been cut down to the axis maximum, the lower limit is
                ' pushed down to keep the required gap.
                If .DeviceConfigurationData.UpperFlowLimit(iIndex) < (.DeviceConfigurationData.LowerFlowLimit(iIndex) + m_LimitLineDragOffset) Then
                    .DeviceConfigurationData.LowerFlowLimit(iIndex) = .DeviceConfigurationData.UpperFlowLimit(iIndex) - m_LimitLineDragOffset
                End If
            Next
            'Now we can recompute the slope factors and update the graph
            PiComputeLimitSlopes()
            PiUpdateTChartLimitLines()
        End With
    End Sub

    Private Sub PiComputeLimitSlopes()
        Dim iIndex As Int32
        Dim fSlope As Single
        Dim fIntercept As Single
        Dim fFlow1 As Single
        Dim fFlow2 As Single
        Dim fIDC1 As Single
        Dim fIDC2 As Single

        With m_SafetyDevice

            ' There is one slope per segment: N breakpoints give N-1 slope and intercept pairs,
            ' each indexed by the segment's left breakpoint.
            For iIndex = 0 To .DeviceConfigurationData.LowerFlowLimit.GetUpperBound(0) - 1
                'First extract the flow and IDC values.
                'First for the Lower Limit Line
                fIDC1 = .DeviceConfigurationData.IDCBreakpoints(iIndex)
                fIDC2 = .DeviceConfigurationData.IDCBreakpoints(iIndex + 1)
                fFlow1 = .DeviceConfigurationData.LowerFlowLimit(iIndex)
                fFlow2 = .DeviceConfigurationData.LowerFlowLimit(iIndex + 1)

                'Now calculate the slope
                fSlope = (fFlow2 - fFlow1) / (fIDC2 - fIDC1)
                fIntercept = fFlow2 - (fSlope * fIDC2)

                .DeviceConfigurationData.LowerLimitSlope(iIndex) = fSlope
                .DeviceConfigurationData.LowerLimitIntercept(iIndex) = fIntercept

                fFlow1 = .DeviceConfigurationData.UpperFlowLimit(iIndex)
                fFlow2 = .DeviceConfigurationData.UpperFlowLimit(iIndex + 1)

                'Now calculate the slope
                fSlope = (fFlow2 - fFlow1) / (fIDC2 - fIDC1)
                fIntercept = fFlow2 - (fSlope * fIDC2)

                .DeviceConfigurationData.UpperLimitSlope(iIndex) = fSlope
                .DeviceConfigurationData.UpperLimitIntercept(iIndex) = fIntercept

            Next
        End With
    End Sub

    'actually calculates the average flow between given IDC values
    'This Function computes the average flow between the LowerIDC and UpperIDC
    'range
    Private Function PiComputeAverageFlow(ByVal PointPairs() As CSafetyDevice.PointPair, ByVal LowerIDC As Double, ByVal UpperIDC As Double) As Double
        Dim AverageFlow As Double
        Dim iCounter As Integer
        Dim dTotalFlow As Double

        For iIndex As Integer = 0 To PointPairs.GetUpperBound(0)
            ' Bounds are inclusive, so a point exactly on a span midpoint is counted in both
            ' neighbouring spans.
            If PointPairs(iIndex).IDC >= LowerIDC And PointPairs(iIndex).IDC <= UpperIDC Then
                'Add up the flow values.
                dTotalFlow += PointPairs(iIndex).Flow
                'increment the counter
                iCounter += 1

            End If
        Next

        'Once we have reached our upper range difference
        'let's average the flow rate.
        If iCounter > 0 Then
            AverageFlow = dTotalFlow / iCounter
        Else
            'someone didn't set their IDC limits correctly.
            AverageFlow = 0
        End If

        Return AverageFlow

    End Function

#End Region

#Region " Dialogue Boxes "

    Private Sub ShowOptionsDialog() Implements IUCDevice.ShowOptionsDialog

        Dim frmOptions As New frmOptions

        'Disable OK button if the device isn't connected
        If m_CommsManager.ActiveDevice.IsConnected Then
            frmOptions.OK_Button.Enabled = True
        Else
            frmOptions.OK_Button.Enabled = False
        End If

        ' Polarity codes are 0 for black, 1 for red and 2 for auto. The same mapping is used when
        ' reading the dialog back.
        Select Case m_SafetyDevice.DeviceConfigurationData.IDCPolarity
            Case 0
                frmOptions.btnBlack.Checked = True
            Case 1
                frmOptions.btnRed.Checked = True
            Case 2
                frmOptions.btnAuto.Checked = True
        End Select
        ' The threshold is stored in tenths: a stored 25 shows as 2.5, and the dialog value is
        ' multiplied by 10 on the way back.
        frmOptions.nudLoggingThreshold.Value = CType(m_SafetyDevice.DeviceConfigurationData.IDCLoggingThreshold / 10, Decimal)

        If frmOptions.ShowDialog = DialogResult.OK Then
            If frmOptions.btnBlack.Checked Then
                m_SafetyDevice.DeviceConfigurationData.IDCPolarity = 0
            ElseIf frmOptions.btnRed.Checked Then
                m_SafetyDevice.DeviceConfigurationData.IDCPolarity = 1
            ElseIf frmOptions.btnAuto.Checked Then
                m_SafetyDevice.DeviceConfigurationData.IDCPolarity = 2
            End If

            m_SafetyDevice.DeviceConfigurationData.IDCLoggingThreshold = CType(frmOptions.nudLoggingThreshold.Value * 10, UShort)

            UploadConfiguration()

        End If
        frmOptions.Dispose()
        frmOptions = Nothing
    End Sub

#End Region

#Region " IUcDevice Interface "

    Private Sub ClearLoggedData() Implements IUCDevice.ClearLoggedData
        m_CommsManager.QueueTxMessage(SDTxMessages.eTxMessageID.ClearLogRequest)
    End Sub

    Private Sub DownloadConfiguration() Implements IUCDevice.DownloadConfiguration
        m_CommsManager.QueueTxMessage(SDTxMessages.eTxMessageID.DeviceConfigurationDataRequest)
    End Sub

    Private Sub UploadConfiguration() Implements IUCDevice.UploadConfiguration
        m_CommsManager.QueueTxMessage(SDTxMessages.eTxMessageID.DeviceConfigurationData)
    End Sub

    Private Sub DownloadData() Implements IUCDevice.DownloadData
        m_CommsManager.QueueTxMessage(SDTxMessages.eTxMessageID.LoggedDataRequest)
    End Sub

    Private Sub UploadData() Implements IUCDevice.UploadData
        m_CommsManager.QueueTxMessage(SDTxMessages.eTxMessageID.LoggedData)
    End Sub

    Private Sub UpdateFirmware() Implements IUCDevice.UpdateFirmware
        If MsgBox("You probably don't need to perform an upgrade!" & Microsoft.VisualBasic.vbCrLf & _
                    "Do not proceed unless instructed by GALRILOR Technical Support." & Microsoft.VisualBasic.vbCrLf & _
                    "Are you sure you wish to proceed?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If m_CommsManager.ActiveDevice.IsConnected Then
                m_CommsManager.QueueTxMessage(SDTxMessages.eTxMessageID.EnterBootloaderRequest)
            Else
                ' Choosing Cancel here launches the standalone bootloader, while OK returns
                ' without doing anything.
                If MsgBox("You must be connected to the device to enter bootload mode!", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                    PiStartBootloader()
                End If
            End If
        End If
    End Sub

    Private Sub PiUploadGaugeConfiguration()
        m_CommsManager.QueueTxMessage(SDTxMessages.eTxMessageID.GaugeConfigurationData)
    End Sub

    Private Sub PiDownloadGaugeConfiguration()
        m_CommsManager.QueueTxMessage(SDTxMessages.eTxMessageID.GaugeConfigurationDataRequest)
    End Sub

    ''' <summary>
    ''' Both configuration requests are only queued, so the controls below are enabled before any
    ''' data arrives.
    ''' </summary>
    Private Sub PiHandleDeviceConnect()
        DownloadConfiguration()
        PiDownloadGaugeConfiguration()

        grpConfig.Enabled = True

        TChart1.Panel.MarginRight = 140

        TCCursor.Visible = True
        TCAnnotation.Active = True
        grpDevice.Enabled = True
        grpAlarmStatus.Enabled = True
        prgLogger.Enabled = True
        TChart1.Enabled = True
        grpGraph.Enabled = True
        grpGaugeConfig.Enabled = True
        grpMaxFlow.Enabled = True
        grpDimmer.Enabled = True
        grpLiveGauges.Enabled = True
        PiWriteDebug("Device Status Updated.", False)
    End Sub

    Private Sub PiHandleDeviceDisconnect()

        grpConfig.Enabled = False
        TChart1.Panel.MarginRight = 15
        TCAnnotation.Active = False
        TCCursor.Visible = False
        grpDevice.Enabled = False
        grpAlarmStatus.Enabled = False
        prgLogger.Enabled = False
        TChart1.Enabled = False
        grpGraph.Enabled = False
        grpGaugeConfig.Enabled = False
        grpMaxFlow.Enabled = False
        grpDimmer.Enabled = False
        grpLiveGauges.Enabled = False
        m_GaugeDataInitialized = False
        m_DeviceDataInitialized = False
        PiWriteDebug("Device Status Updated.", False)
    End Sub

    'This procedure just finds the bootloader application directory and starts
    'the bootloader.
    Private Sub PiStartBootloader()
        Dim bootloader As String
        'Now we can look for the bootloader application.
        bootloader = AppDomain.CurrentDomain.BaseDirectory & "HIDBootloader.exe"
        Try
            ' The arguments are passed unchanged to the external program. A missing executable
            ' raises an exception here, which is reported to the user and not passed on.
            System.Diagnostics.Process.Start(bootloader, "Vid_04d8&Pid_fb87 ""Water Methanol Failsafe""")
        Catch ex As Exception
            MsgBox("Could not find " & bootloader & vbCrLf & _
                        "Please reinstall software or contact tech support.")
            Exit Sub
        End Try
    End Sub

    Private Sub PiHandleLogDownloadComplete()
        'Don't show the progress bar.
        m_frmProgress.Hide()
        'Plot the logged data.
        TCFlowPoints.Add(m_SafetyDevice.DataLog.IDCValues, m_SafetyDevice.DataLog.FlowValues)
        'Prompts the user to save a log file.
        If MsgBox("Would you like to save the data to disc?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            SaveLoggedData()
        End If

        ' After a download, device configuration comms and polling resume, while gauge
        ' configuration comms stay off.
        m_GaugeConfigurationCommsEnabled = False
        m_DeviceConfigurationCommsEnabled = True
        m_POLLINGENABLED = True
        tmrConfigurationSave.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default

        cmdDownloadLog.Enabled = True
    End Sub

#End Region

End Class
