' Drives the display side of the safety-device user control. It sets up the DevExpress arc gauges
' and pushes periodic IDC and flow readings into the live pair. It lays out the chart, groups and
' gauges whenever the control, the chart or the selected tab changes size or page, and switches
' the comms and polling flags per tab. It copies device configuration between
' m_SafetyDevice.DeviceConfigurationData and the editors and TeeChart limit lines, recomputing
' limit slopes after a write-back. It also draws a reticle around the dragged chart point and
' relabels the chart's mark tips.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTab
Imports System.Runtime.InteropServices

Partial Public Class UCSafetyDevice
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The image choice and the scale maximums run on separate tests. A MaxFlow other than 500 or
    ''' m_TYPICALMAXDISPLAYEDFLOW keeps each gauge's existing background image but still becomes the
    ''' scale maximum. For an Integer, Nothing equals 0, so only a MaxFlow of 0 leaves the maximums
    ''' untouched.
    ''' </summary>
    Private Sub PiSetupGauges(Optional ByVal MaxFlow As Integer = 500)

        'Setup the flow display gauge
        gaugeBlack.Top = grpGaugeConfig.Top + 10
        gaugeBlack.Left = grpGaugeConfig.Left + 20


        If MaxFlow = 500 Then
            gaugeBlack.BackgroundImage = My.Resources._0_500_H2O_Flow_Black_Face
        ElseIf MaxFlow = m_TYPICALMAXDISPLAYEDFLOW Then
            gaugeBlack.BackgroundImage = My.Resources._0_1000_H2O_Flow_Black_Face_
        End If

        gaugeBlack.BackgroundImageLayout = ImageLayout.Stretch
        gaugeBlack.BorderStyle = BorderStyles.NoBorder

        ' An opacity of 0 makes these scale and background layers invisible, so the stretched
        ' faceplate bitmap supplies the visible dial markings.
        ArcScaleComponent1.Shader = New DevExpress.XtraGauges.Core.Drawing.OpacityShader("Opacity[0]")
        ArcScaleComponent2.Shader = New DevExpress.XtraGauges.Core.Drawing.OpacityShader("Opacity[0]")

        ArcScaleBackgroundLayerComponent1.Shader = New DevExpress.XtraGauges.Core.Drawing.OpacityShader("Opacity[0]")
        ArcScaleBackgroundLayerComponent2.Shader = New DevExpress.XtraGauges.Core.Drawing.OpacityShader("Opacity[0]")

        ArcScaleNeedleComponent1.ShapeType = DevExpress.XtraGauges.Core.Model.NeedleShapeType.ArrowWithRoundFulcrum
        ArcScaleNeedleComponent1.Shader = New DevExpress.XtraGauges.Core.Drawing.OpacityShader("Opacity[0]")

        ' The scale sweeps 320 degrees from -250 to 70. With MaxFlow 500, the midpoint value 250
        ' lands at -90 degrees. The same angles are repeated on every gauge so that all of them
        ' match their faceplate bitmaps.
        ArcScaleComponent1.StartAngle = -250
        ArcScaleComponent1.EndAngle = 70


        If MaxFlow <> Nothing Then
            ArcScaleComponent1.MaxValue = MaxFlow
        End If

        ' Only Top is copied from gaugeBlack, so gaugeWhite sits at the same height and keeps its
        ' own Left.
        gaugeWhite.Top = gaugeBlack.Top

        If MaxFlow = 500 Then
            gaugeWhite.BackgroundImage = My.Resources._0_500_H2O_Flow_White_Face
        ElseIf MaxFlow = m_TYPICALMAXDISPLAYEDFLOW Then
            gaugeWhite.BackgroundImage = My.Resources._0_1000_H2O_Flow_White_Face_
        End If

        gaugeWhite.BackgroundImageLayout = ImageLayout.Stretch
        gaugeWhite.BorderStyle = BorderStyles.NoBorder

        ArcScaleComponent3.Shader = New DevExpress.XtraGauges.Core.Drawing.OpacityShader("Opacity[0]")
        ArcScaleComponent4.Shader = New DevExpress.XtraGauges.Core.Drawing.OpacityShader("Opacity[0]")

        ArcScaleBackgroundLayerComponent3.Shader = New DevExpress.XtraGauges.Core.Drawing.OpacityShader("Opacity[0]")
        ArcScaleBackgroundLayerComponent4.Shader = New DevExpress.XtraGauges.Core.Drawing.OpacityShader("Opacity[0]")

        ArcScaleNeedleComponent2.ShapeType = DevExpress.XtraGauges.Core.Model.NeedleShapeType.ArrowWithRoundFulcrum
        ArcScaleNeedleComponent2.Shader = New DevExpress.XtraGauges.Core.Drawing.OpacityShader("Opacity[0]")

        ArcScaleComponent3.StartAngle = -250
        ArcScaleComponent3.EndAngle = 70


        If MaxFlow <> Nothing Then
            ArcScaleComponent3.MaxValue = MaxFlow
        End If


        'Setup the IDC gauge
        gaugeIDC.Top = grpGaugeConfig.Top + 10
        gaugeIDC.Left = grpGaugeConfig.Left + 20

        ' Only the exact strings "WHITE" and "BLACK" are matched; any other setting leaves the IDC
        ' gauge's image and BackColor unchanged. The BackColor is set to the opposite colour of
        ' the faceplate.
        If My.Settings.FacePlateColor = "WHITE" Then
            gaugeIDC.BackgroundImage = My.Resources._0_100_INJ__White_Faceplate
            gaugeIDC.BackColor = Color.Black
        ElseIf My.Settings.FacePlateColor = "BLACK" Then
            gaugeIDC.BackgroundImage = My.Resources._0_100_INJ__Black_Faceplate
            gaugeIDC.BackColor = Color.White
        End If


        gaugeIDC.BackgroundImageLayout = ImageLayout.Stretch
        gaugeIDC.BorderStyle = BorderStyles.NoBorder


        ArcScaleComponent5.Shader = New DevExpress.XtraGauges.Core.Drawing.OpacityShader("Opacity[0]")
        ArcScaleComponent6.Shader = New DevExpress.XtraGauges.Core.Drawing.OpacityShader("Opacity[0]")

        ArcScaleBackgroundLayerComponent5.Shader = New DevExpress.XtraGauges.Core.Drawing.OpacityShader("Opacity[0]")
        ArcScaleBackgroundLayerComponent6.Shader = New DevExpress.XtraGauges.Core.Drawing.OpacityShader("Opacity[0]")

        ArcScaleNeedleComponent3.ShapeType = DevExpress.XtraGauges.Core.Model.NeedleShapeType.ArrowWithRoundFulcrum
        ' Unlike the two configuration gauges, whose needles are given opacity 0, the live IDC
        ' needle keeps a visible red/white style shader.
        ArcScaleNeedleComponent3.Shader = New DevExpress.XtraGauges.Core.Drawing.StyleShader("Colors[Style1:Red;Style2:White]")

        ArcScaleComponent5.StartAngle = -250
        ArcScaleComponent5.EndAngle = 70
        ' The IDC scale is fixed at 0–100 whatever MaxFlow is. PiUpdateGauges divides the raw IDC
        ' by 10 to fit it, so a raw 455 shows as 45.5.
        ArcScaleComponent5.MaxValue = 100

        gaugeFlow.Top = gaugeIDC.Top

        ' The live flow gauge picks its bitmap from both the MaxFlow range and the faceplate
        ' colour setting; a combination outside these four keeps the previous image.
        If MaxFlow = 500 Then
            If My.Settings.FacePlateColor = "WHITE" Then
                gaugeFlow.BackgroundImage = My.Resources._0_500_H2O_Flow_White_Face
                gaugeFlow.BackColor = Color.Black
            ElseIf My.Settings.FacePlateColor = "BLACK" Then
                gaugeFlow.BackgroundImage = My.Resources._0_500_H2O_Flow_Black_Face
                gaugeFlow.BackColor = Color.White
            End If
        ElseIf MaxFlow = m_TYPICALMAXDISPLAYEDFLOW Then
            If My.Settings.FacePlateColor = "WHITE" Then
                gaugeFlow.BackgroundImage = My.Resources._0_1000_H2O_Flow_White_Face_
                gaugeFlow.BackColor = Color.Black
            ElseIf My.Settings.FacePlateColor = "BLACK" Then
                gaugeFlow.BackgroundImage = My.Resources._0_1000_H2O_Flow_Black_Face_
                gaugeFlow.BackColor = Color.White
            End If
        End If

        gaugeFlow.BackgroundImageLayout = ImageLayout.Stretch
        gaugeFlow.BorderStyle = BorderStyles.NoBorder

        ArcScaleComponent7.Shader = New DevExpress.XtraGauges.Core.Drawing.OpacityShader("Opacity[0]")
        ArcScaleComponent8.Shader = New DevExpress.XtraGauges.Core.Drawing.OpacityShader("Opacity[0]")

        ArcScaleBackgroundLayerComponent7.Shader = New DevExpress.XtraGauges.Core.Drawing.OpacityShader("Opacity[0]")
        ArcScaleBackgroundLayerComponent8.Shader = New DevExpress.XtraGauges.Core.Drawing.OpacityShader("Opacity[0]")

        ArcScaleNeedleComponent4.ShapeType = DevExpress.XtraGauges.Core.Model.NeedleShapeType.ArrowWithRoundFulcrum
        ArcScaleNeedleComponent4.Shader = New DevExpress.XtraGauges.Core.Drawing.StyleShader("Colors[Style1:Red;Style2:White]")

        ArcScaleComponent7.StartAngle = -250
        ArcScaleComponent7.EndAngle = 70

        If MaxFlow <> Nothing Then
            ArcScaleComponent7.MaxValue = MaxFlow
        End If

    End Sub
    ''' <summary>
    ''' Only the live scales are updated: ArcScaleComponent7 (flow) takes FlowRate directly, and
    ''' ArcScaleComponent5 (IDC) takes IDC scaled by 1/10. The configuration gauges are not touched
    ''' here.
    ''' </summary>
    Private Sub PiUpdateGauges()

        ArcScaleComponent7.Value = m_SafetyDevice.PeriodicData.FlowRate
        ArcScaleComponent5.Value = m_SafetyDevice.PeriodicData.IDC / 10
    End Sub
    ''' <summary>
    ''' Order matters here: TChart1 is sized first, because the table panel, the configuration
    ''' groups and the annotation are all positioned from its new bounds. Fractional results are
    ''' assigned to Integer properties and rounded by VB's implicit conversion.
    ''' </summary>
    Private Sub PiHandleResize()
        Dim iSpacer As Integer = 5

        '-----------------------------------------------------------------
        'Resize certain parts of the display
        '-----------------------------------------------------------------

        '-----------------------------------------------------------------
        'Resize the TeeChart Control
        '-----------------------------------------------------------------
        'Take up the TOP part of the screen
        TChart1.Height = TChart1.Parent.Height - grpConfig.Height - 20
        ' The chart fills the parent's height minus the config group and a 20-pixel gap, and its
        ' width leaves room for TableLayoutPanel1, which is then placed at the chart's right edge.
        TChart1.Width = TChart1.Parent.Width - TableLayoutPanel1.Width - 5

        '-----------------------------------------------------------------
        'Resize the table layout panel
        '-----------------------------------------------------------------
        TableLayoutPanel1.Top = TChart1.Top
        TableLayoutPanel1.Left = TChart1.Right
        TableLayoutPanel1.Height = TChart1.Height + 10


        '-----------------------------------------------------------------
        'Resize and Relocate the configuration group
        '-----------------------------------------------------------------
        grpConfig.Top = TChart1.Bottom + 10
        grpConfig.Left = (TChart1.Parent.Width / 2) - (grpConfig.Width / 2)
        grpConfig.Left = TChart1.Left
        ' With a parent 1000 wide, grpConfig becomes 700 wide, so grpAlarmStatus below gets 1000 -
        ' 700 - 10 = 290 and starts 5 pixels right of grpConfig.
        grpConfig.Width = (TChart1.Parent.Width * 0.7)

        'Center the tableAlarm in the grpConfig
        tableAlarm.Top = (grpConfig.Height - tableAlarm.Height) / 2
        ' These offsets are relative to grpConfig's own client area, so tableAlarm stays centred
        ' however the group is resized.
        tableAlarm.Left = (grpConfig.Width - tableAlarm.Width) / 2


        '-----------------------------------------------------------------
        'Resize and Relocate the ALarm Status Group
        '-----------------------------------------------------------------
        grpAlarmStatus.Width = TChart1.Parent.Width - grpConfig.Width - 10
        grpAlarmStatus.Top = grpConfig.Top
        grpAlarmStatus.Left = grpConfig.Right + 5


        '-----------------------------------------------------------------
        'Relocate the TEchart annotation
        '-----------------------------------------------------------------

        TCAnnotation.Left = TChart1.Width - 140
        ' The annotation is kept 140 pixels in from the chart's right edge and 80 above its
        ' vertical middle, so it follows the chart on every resize.
        TCAnnotation.Top = TChart1.Height / 2 - 80

        '-----------------------------------------------------------------
        'Relocate and Resize the elements in the Gauge Group
        '-----------------------------------------------------------------

        'MAX FLOW  ( RADIO BUTTON )
        grpMaxFlow.Width = (grpGaugeConfig.Width - (iSpacer * 4)) / 2
        grpDimmer.Width = grpMaxFlow.Width

        grpMaxFlow.Left = grpGaugeConfig.Left + iSpacer
        grpDimmer.Left = grpMaxFlow.Right + iSpacer

        'FLASING
        grpColorPicker.Width = grpMaxFlow.Width
        grpColorPicker.Left = grpMaxFlow.Left

        grpAlarmFlash.Width = grpColorPicker.Width
        grpAlarmFlash.Left = grpDimmer.Left

        ' The upper flash and colour groups take 80% of the height, and the radio rows get the
        ' rest minus four spacers. A height of 300 gives 240 for the upper groups and 300 - 240 -
        ' 20 = 40 for the rows.
        grpColorPicker.Height = grpGaugeConfig.Height * 0.8
        grpAlarmFlash.Height = grpColorPicker.Height

        grpMaxFlow.Height = grpGaugeConfig.Height - grpColorPicker.Height - (iSpacer * 4)
        grpDimmer.Height = grpMaxFlow.Height

        grpColorPicker.Top = grpGaugeConfig.Top + iSpacer
        grpAlarmFlash.Top = grpColorPicker.Top

        grpMaxFlow.Top = grpColorPicker.Bottom + iSpacer
        grpDimmer.Top = grpMaxFlow.Top

        'Color Picker
        Dim iLeft As Integer = grpColorPicker.Width / 2

        sliderRed.Left = iLeft - (sliderRed.Width / 2)
        sliderGreen.Left = iLeft - (sliderGreen.Width / 2)
        sliderBlue.Left = iLeft - (sliderBlue.Width / 2)



        sliderNeedle.Left = iLeft - (sliderNeedle.Width / 2)
        lblPresets.Left = iLeft - (lblPresets.Width / 2)
        RadioGroup1.Left = iLeft - (RadioGroup1.Width / 2)

        'Flashing
        iLeft = grpAlarmFlash.Width / 2

        lblFlash.Left = iLeft - (lblFlash.Width / 2)
        radioFlashType.Left = iLeft - (radioFlashType.Width / 2)

        lblSpeed.Left = lblFlash.Left
        radioFlashSpeed.Left = radioFlashType.Left

        iLeft = grpMaxFlow.Width / 2
        radioMaxFlow.Left = iLeft - (radioMaxFlow.Width / 2)

        iLeft = grpDimmer.Width / 2
        radioDimmer.Left = iLeft - (radioDimmer.Width / 2)

        ' Both radio rows use grpMaxFlow's height because grpDimmer was given the same height
        ' above.
        Dim iTop As Integer = (grpMaxFlow.Height / 2)
        radioMaxFlow.Top = iTop - (radioMaxFlow.Height / 2)
        radioDimmer.Top = iTop - (radioDimmer.Height / 2)


        'Relocate and Resize the Guage Color Group
        grpFaceplateColor.Width = grpLiveGauges.Width * 0.2
        grpFaceplateColor.Left = grpLiveGauges.Width * 0.4
        grpFaceplateColor.Height = grpLiveGauges.Height * 0.5

        iLeft = grpFaceplateColor.Width / 2
        radioFaceplateColor.Left = iLeft - (radioFaceplateColor.Width / 2)

        'Make sure that the lower section is tall enough
        If grpLiveGauges.Height < (grpFaceplateColor.Height + 20) Then
            grpLiveGauges.Height = grpFaceplateColor.Height + 20
        End If

        'Resize and Relocate the Gauge Group
        Dim mw As Integer = (grpLiveGauges.Width * 0.4) - 20
        If mw > (grpLiveGauges.Height - 20) Then
            gaugeIDC.Width = (grpLiveGauges.Height - 20)
        Else
            gaugeIDC.Width = (mw - 20)
        End If

        gaugeIDC.Height = gaugeIDC.Width

        gaugeFlow.Width = gaugeIDC.Width
        gaugeFlow.Height = gaugeFlow.Width

        ' The grpLiveGauges.Left terms cancel, leaving group width - gauge width - gaugeIDC.Left.
        ' The flow gauge's right margin therefore mirrors the IDC gauge's left margin.
        gaugeFlow.Left = grpLiveGauges.Left + grpLiveGauges.Width - (gaugeFlow.Width + (grpLiveGauges.Left + gaugeIDC.Left))

    End Sub
    ''' <summary>
    ''' Each tab index sets which comms path and whether polling runs; an index other than 0–2
    ''' leaves all the flags as they were.
    ''' </summary>
    Private Sub tabSD_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabSD.SelectedPageChanged

        'Handle resizing issues
        PiHandleResize()

        'Conditionally enable the polling and comms
        Select Case tabSD.SelectedTabPageIndex
            Case 0
                m_GaugeConfigurationCommsEnabled = False
                m_DeviceConfigurationCommsEnabled = True
                m_POLLINGENABLED = True
                tmrConfigurationSave.Interval = 1000

            Case 1
                m_GaugeConfigurationCommsEnabled = True
                m_DeviceConfigurationCommsEnabled = False
                m_POLLINGENABLED = False
                'Speed up the comms when updating the gauges
                tmrConfigurationSave.Interval = 500

            ' The save timer interval is not set here, so it keeps whatever the previously
            ' selected tab set.
            Case 2
                m_GaugeConfigurationCommsEnabled = False
                m_DeviceConfigurationCommsEnabled = False
                m_POLLINGENABLED = True

        End Select

    End Sub
    Private Sub UCSafetyDevice_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        PiHandleResize()
    End Sub


    ''' <summary>
    ''' Loads the editors and chart from the device data. Any exception is swallowed, for example a
    ''' value outside a spinner's Minimum–Maximum range, which NumericUpDown rejects. The update
    ''' then stops at that point, and later controls keep their old values.
    ''' </summary>
    Private Sub PiGetDeviceConfigurationValues()
        Dim iMaxTopFlow As Integer
        Dim iCurrent As Integer

        Try
            With m_SafetyDevice

                nudGuardTime.Value = .DeviceConfigurationData.GuardTime
                ' The disable value (99) is outside the spinner's range: it checks Disable Auto Reset instead.
                Dim AlarmResetTime As Byte = .DeviceConfigurationData.AlarmResetTime
                chkDisableReset.Checked = (AlarmResetTime = CSafetyDevice.ALARMRESETDISABLEVALUE)
                If Not chkDisableReset.Checked Then nudAlarmResetTime.Value = AlarmResetTime

                ' AuxInvert maps directly to the combo index, while the HS and LS mappings are
                ' reversed: an invert flag of 1 selects index 0. PiSetDeviceConfigurationValues
                ' applies the inverse of each mapping.
                If .DeviceConfigurationData.AuxInvert = 1 Then
                    cboAuxInput.SelectedIndex = 1
                Else
                    cboAuxInput.SelectedIndex = 0
                End If

                If .DeviceConfigurationData.HSInvert = 1 Then
                    cboHSAlarmOn.SelectedIndex = 0
                Else
                    cboHSAlarmOn.SelectedIndex = 1
                End If

                If .DeviceConfigurationData.LSInvert = 1 Then
                    cboLSAlarmOn.SelectedIndex = 0
                Else
                    cboLSAlarmOn.SelectedIndex = 1
                End If

                'Update the TChart
                PiUpdateTChartLimitLines()

                'calculate the maximum y value of the limits
                iMaxTopFlow = -1
                For Each iCurrent In .DeviceConfigurationData.UpperFlowLimit

                    If iCurrent > iMaxTopFlow Then
                        iMaxTopFlow = iCurrent
                    End If

                Next
                TChart1.Axes.Left.Maximum = CInt(iMaxTopFlow * 1.05)

                ' Builds a label such as "v2.3" from major version 2 and minor version 3.
                .SetVersion("v" + .DeviceConfigurationData.MajorVersion.ToString + "." + .DeviceConfigurationData.MinorVersion.ToString)
            End With
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Writes the editors back into the shared device data; it does nothing when no device is
    ''' attached. Convert.ToUInt16 rounds the spinner decimals and throws OverflowException outside
    ''' 0–65535; nothing here catches that.
    ''' </summary>
    Private Sub PiSetDeviceConfigurationValues()
        Dim index As Integer

        If m_SafetyDevice Is Nothing Then Exit Sub


        'Set the delay time(in mmS)
        m_SafetyDevice.DeviceConfigurationData.GuardTime = Convert.ToUInt16(nudGuardTime.Value)

        'Set the alarm delay time(in seconds)
        If chkDisableReset.Checked Then
            m_SafetyDevice.DeviceConfigurationData.AlarmResetTime = Convert.ToUInt16(CSafetyDevice.ALARMRESETDISABLEVALUE)
        Else
            m_SafetyDevice.DeviceConfigurationData.AlarmResetTime = Convert.ToUInt16(nudAlarmResetTime.Value)
        End If

        'Set Aux switch input... Invert or Direct
        If cboAuxInput.SelectedIndex = 0 Then
            m_SafetyDevice.DeviceConfigurationData.AuxInvert = 0
        Else
            m_SafetyDevice.DeviceConfigurationData.AuxInvert = 1
        End If

        'Set the high flow switch input... normally open or normally closed
        If cboHSAlarmOn.SelectedIndex = 0 Then
            m_SafetyDevice.DeviceConfigurationData.HSInvert = 1
        ElseIf cboHSAlarmOn.SelectedIndex = 1 Then
            m_SafetyDevice.DeviceConfigurationData.HSInvert = 0
        End If

        'Set the low flow switch input... normally open or normally closed
        If cboLSAlarmOn.SelectedIndex = 0 Then
            m_SafetyDevice.DeviceConfigurationData.LSInvert = 1
        ElseIf cboLSAlarmOn.SelectedIndex = 1 Then
            m_SafetyDevice.DeviceConfigurationData.LSInvert = 0
        End If


        ' The loop length comes from the lower line, and the upper line is read at the same
        ' indexes. Both series therefore need at least that many points, and both limit arrays
        ' must be at least that long.
        For index = 0 To TCLowerLimitLine.YValues.Count - 1
            m_SafetyDevice.DeviceConfigurationData.LowerFlowLimit(index) = TCLowerLimitLine.YValues.Item(index)
            m_SafetyDevice.DeviceConfigurationData.UpperFlowLimit(index) = TCUpperLimitLine.YValues.Item(index)
        Next

        ' The slopes are recomputed only after both limit arrays hold the new points, so they
        ' reflect the edited values rather than the old ones.
        PiComputeLimitSlopes()


    End Sub

    ''' <summary>
    ''' Marking every key press as handled discards typed characters, so this spinner changes only
    ''' through its up/down buttons.
    ''' </summary>
    Private Sub nudGuardTime_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nudGuardTime.KeyPress
        e.Handled = True
    End Sub

    Private Sub nudGuardTime_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGuardTime.ValueChanged

        ' Controls(1) of a NumericUpDown is its edit box; hiding its caret after each change keeps
        ' the field looking read-only alongside the blocked typing.
        HideCaret(nudGuardTime.Controls(1).Handle)

    End Sub


    Private Sub nudAlarmResetTime_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nudAlarmResetTime.KeyPress
        e.Handled = True
    End Sub

    Private Sub nudAlarmResetTime_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudAlarmResetTime.ValueChanged
        HideCaret(nudAlarmResetTime.Controls(1).Handle)
    End Sub

    ''' <summary>
    ''' The XY marks-tip style produces "x y" text, which TCMarkTips_GetText splits on the space.
    ''' Both drag-point tools start inactive until code elsewhere turns them on.
    ''' </summary>
    Private Sub PiSetupTeeChart()
        With Me.TChart1
            .Dock = DockStyle.Top
        End With

        TCMarkTips.MouseDelay = 150
        TCMarkTips.Style = Steema.TeeChart.Styles.MarksStyles.XY

        TCDragPointUpper.Active = False
        TCDragPointLower.Active = False
    End Sub


    ''' <summary>
    ''' Drawing the reticle after every repaint keeps it on top of the series and lets it follow the
    ''' chart when it is redrawn.
    ''' </summary>
    Private Sub TChart1_AfterDraw(sender As Object, g As Steema.TeeChart.Drawing.Graphics3D) Handles TChart1.AfterDraw

        PiDrawDragPointReticle(g)
    End Sub

    ''' <summary>
    ''' m_eCurrentDragPointSeries picks the series, and an m_PointIndex of -1 means no point is
    ''' selected. The circle's half-size is the pointer size plus 8, so a HorizSize of 4 gives a
    ''' ring 24 pixels wide centred on the point.
    ''' </summary>
    Private Sub PiDrawDragPointReticle(g As Steema.TeeChart.Drawing.Graphics3D)
        Dim series As Steema.TeeChart.Styles.Line

        Select Case m_eCurrentDragPointSeries
            Case eCurrentDragPointSeries.Lower
                series = Me.TCDragPointLower.Series
            Case eCurrentDragPointSeries.Upper
                series = Me.TCDragPointUpper.Series

            Case eCurrentDragPointSeries.None
                Exit Sub
        End Select

        If m_PointIndex <> -1 Then
            Dim p As Point = New Point(series.CalcXPos(m_PointIndex), series.CalcYPos(m_PointIndex))
            Dim r As Rectangle = New Rectangle(p.X - series.Pointer.HorizSize - 8,
                                               p.Y - series.Pointer.VertSize - 8,
                                               (series.Pointer.HorizSize + 8) * 2,
                                               (series.Pointer.VertSize + 8) * 2)


            ' A transparent brush leaves only a 3-pixel white outline, so the point underneath
            ' stays visible.
            g.Brush.Color = System.Drawing.Color.Transparent
            g.Pen.Color = System.Drawing.Color.White
            g.Pen.Width = 3

            g.Ellipse(r)
        End If


    End Sub

    Private Sub TChart1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TChart1.Resize

        PiHandleResize()
    End Sub


    ''' <summary>
    ''' The first token is labelled as the INJ percentage and the second as flow, so "45 300"
    ''' becomes "INJ:45% Flow:300 ml/min". The text must contain at least two space-separated
    ''' tokens.
    ''' </summary>
    Private Sub TCMarkTips_GetText(sender As Steema.TeeChart.Tools.MarksTip, e As Steema.TeeChart.Tools.MarksTipGetTextEventArgs) Handles TCMarkTips.GetText
        Dim sData() As String

        sData = Split(e.Text, " ")

        'Add a Label to the value
        sData(0) = "INJ:" + sData(0) + "%"
        sData(1) = "Flow:" + sData(1) + " ml/min"

        e.Text = sData(0) + " " + sData(1)

    End Sub


End Class
