Imports System.Drawing
Imports System.Reflection

''' <summary>
''' What the program does from its main window, against the device stand-in.
''' </summary>
Public Class ProgramTests
    Implements IDisposable

    Private ReadOnly m_Device As New TestDevice
    Private m_Form As frmConfigurationTool

    Private ReadOnly Property Uc() As UCSafetyDevice
        Get
            Return m_Form.UcSafetyDevice1
        End Get
    End Property

    Private ReadOnly Property PiSafetyDevice() As CSafetyDevice
        Get
            Return CType(m_Form.m_CommsManager.ActiveDevice, CSafetyDevice)
        End Get
    End Property

    ''' <summary>
    ''' Opens the main window and waits for the configuration that it downloads on load.
    ''' </summary>
    Private Sub PiStart()
        m_Form = New frmConfigurationTool
        m_Form.Show()
        TestDevice.WaitFor(Function() Uc.nudGuardTime.Value = 300 AndAlso Uc.lblSystemStatus.Text = "System Ready")
    End Sub

    Private Sub PiSetPeriodic(ByVal Flow As UShort, ByVal IDC As UShort, Optional ByVal SystemStatus As Byte = 1, Optional ByVal AlarmSource As Byte = 0, Optional ByVal AlarmFlow As UShort = 0, Optional ByVal AlarmIDC As UShort = 0, Optional ByVal AuxState As Byte = 1)
        Dim Data As New List(Of Byte)
        For Each Value As UShort In {Flow, IDC, 0US, AlarmFlow, AlarmIDC, 0US}
            Data.AddRange(BitConverter.GetBytes(Value))
        Next
        Data.AddRange({SystemStatus, AlarmSource, AuxState})
        m_Device.Write("periodic", Data.ToArray())
    End Sub

    Private Function PiConfigWord(ByVal Offset As Integer) As UShort
        Return BitConverter.ToUInt16(m_Device.Read("config"), Offset)
    End Function

    Private Shared Sub PiCall(ByVal oTarget As Object, ByVal oType As Type, ByVal strMethod As String, ByVal oArgument As Object)
        oType.GetMethod(strMethod, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(oTarget, {oArgument})
    End Sub

    <Fact>
    Public Sub StartShowsTheDeviceConfiguration()
        PiStart()
        TestDevice.WaitFor(Function() Uc.chkDisableReset.Visible)

        Assert.Equal(5D, Uc.nudAlarmResetTime.Value)
        Assert.Equal(0, Uc.cboHSAlarmOn.SelectedIndex)
        Assert.Equal(1, Uc.cboLSAlarmOn.SelectedIndex)
        Assert.Equal({300.0, 330, 360, 390, 420, 450, 480, 510, 540, 570, 600}, Uc.TCUpperLimitLine.YValues.Value)
        Assert.Equal({100.0, 110, 120, 130, 140, 150, 160, 170, 180, 190, 200}, Uc.TCLowerLimitLine.YValues.Value)
        Assert.Equal(630.0, Uc.TChart1.Axes.Left.Maximum)
        Assert.Equal("v1.40", PiSafetyDevice.Version)
        Assert.True(Uc.grpConfig.Enabled)
    End Sub

    <Fact>
    Public Sub StartShowsADisabledAutoReset()
        Dim Config() As Byte = m_Device.Read("config")
        Config(236) = 99
        m_Device.Write("config", Config)
        PiStart()

        Assert.True(Uc.chkDisableReset.Checked)
        Assert.False(Uc.nudAlarmResetTime.Enabled)
        ' The rest of the configuration is shown too.
        Assert.Equal(1, Uc.cboLSAlarmOn.SelectedIndex)
        Assert.Equal(11, Uc.TCUpperLimitLine.Count)
        Assert.Equal("v1.40", PiSafetyDevice.Version)
    End Sub

    <Fact>
    Public Sub StartWithoutTheDeviceShowsTheDisconnectedStateUntilItIsFound()
        Environment.SetEnvironmentVariable("SAFETY_DEVICE_DIR", Nothing)
        m_Form = New frmConfigurationTool
        m_Form.Show()
        TestDevice.WaitFor(Function() Uc.lblSystemStatus.Text = "Offline")
        Assert.False(Uc.grpConfig.Enabled)
        Assert.False(Uc.TChart1.Enabled)

        Environment.SetEnvironmentVariable("SAFETY_DEVICE_DIR", m_Device.Folder)
        TestDevice.WaitFor(Function() Uc.grpConfig.Enabled AndAlso Uc.nudGuardTime.Value = 300 AndAlso Uc.lblSystemStatus.Text = "System Ready")
        Assert.True(Uc.TChart1.Enabled)
    End Sub

    <Fact>
    Public Sub LiveStatusFollowsTheDevice()
        PiStart()
        TestDevice.WaitFor(Function() Uc.lblLogger.Text = "1%" AndAlso Uc.TCFlowPoints.Count > 0)
        Assert.Equal(1, Uc.prgLogger.Value)
        Assert.Equal("Off", Uc.lblCurrentAuxState.Text)
        Assert.Equal({45.5}, Uc.TCCursor.XValues.Value)
        Assert.Equal({250.0}, Uc.TCCursor.YValues.Value)
        Assert.Equal("INJ (%): 45.5" & vbNewLine & "Flow (cc/min): 250", Uc.TCAnnotation.Text)

        ' Another process changes the live readings: a high flow alarm at 1500 cc/min.
        PiSetPeriodic(1500, 457, 2, 2, 700, 457, 0)
        TestDevice.WaitFor(Function() Uc.lblSystemStatus.Text = "Alarm Triggered!" AndAlso Uc.lblCurrentAuxState.Text = "Triggered!")
        Assert.Equal("High Flow", Uc.lblAlarmSource.Text)
        Assert.Equal("700", Uc.lblAlarmFlow.Text)
        Assert.Equal("45.7", Uc.lblAlarmIDC.Text)
        Assert.Equal(1650.0, Uc.TChart1.Axes.Left.Maximum)

        ' Below the logging threshold (5.0 %) no more points are plotted.
        PiSetPeriodic(200, 40)
        TestDevice.WaitFor(Function() Uc.TCCursor.XValues(0) = 4.0)
        Dim Count As Integer = Uc.TCFlowPoints.Count
        TestDevice.WaitFor(Function() Uc.lblSystemStatus.Text = "System Ready")
        Assert.Equal(Count, Uc.TCFlowPoints.Count)
    End Sub

    <Fact>
    Public Sub AlarmConfigurationEditsAreUploaded()
        PiStart()
        Uc.nudGuardTime.Value = 450
        Uc.chkDisableReset.Checked = True
        Uc.cboLSAlarmOn.SelectedIndex = 0

        TestDevice.WaitFor(Function() PiConfigWord(228) = 450, 6000)
        Dim Config() As Byte = m_Device.Read("config")
        Assert.Equal(Of Byte)(99, Config(236))   ' reset disabled
        Assert.Equal(Of Byte)(1, Config(234))    ' ground output on when the alarm is triggered
        Assert.False(Uc.nudAlarmResetTime.Enabled)
    End Sub

    <Fact>
    Public Sub LimitLinesFollowTheMouseAndTheKeys()
        PiStart()
        Dim Chart As Control = Uc.TChart1
        Dim X As Integer = Uc.TCUpperLimitLine.CalcXPos(3)
        Dim Y As Integer = Uc.TCUpperLimitLine.CalcYPos(3)
        ' Flow units per pixel, over the whole height of the chart, as the program works them out.
        Dim PixelY As Single = CSng(Uc.TChart1.Axes.Left.Maximum / Chart.Height)
        Dim Expected As Double = 390 + CDbl(20.0F * PixelY)

        ' Drag the upper limit at 30 % up by 20 pixels.
        PiCall(Chart, GetType(Control), "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, X, Y, 0))
        PiCall(Chart, GetType(Control), "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, X, Y - 20, 0))
        PiCall(Chart, GetType(Control), "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, X, Y - 20, 0))
        Assert.Equal(Expected, Uc.TCUpperLimitLine.YValues(3))

        ' Right moves to the next point, Down lowers it; Tab switches to the lower line, Up raises it.
        For Each Key As Keys In {Keys.Right, Keys.Down, Keys.Tab, Keys.Up}
            PiCall(Uc, GetType(UCSafetyDevice), "ProcessDialogKey", Key)
        Next
        Assert.Equal(395.0, Uc.TCUpperLimitLine.YValues(4))
        Assert.Equal(165.0, Uc.TCLowerLimitLine.YValues(4))

        ' The lower limit can't come within 75 of the upper one.
        For i As Integer = 1 To 10
            PiCall(Uc, GetType(UCSafetyDevice), "ProcessDialogKey", Keys.Up)
        Next
        Assert.Equal(320.0, Uc.TCLowerLimitLine.YValues(4))

        ' The changed limits are saved to the device.
        TestDevice.WaitFor(Function() PiConfigWord(2 + 4 * 2) = 395 AndAlso PiConfigWord(24 + 4 * 2) = 320, 6000)
        Assert.Equal(CUShort(Expected), PiConfigWord(2 + 3 * 2))
    End Sub

    <Fact>
    Public Sub GraphButtonsSetTheAxisAndTheLimits()
        PiStart()
        TestDevice.WaitFor(Function() Uc.TCFlowPoints.Count > 0)

        ' Auto Scale: the live points are at 250 cc/min, so the axis falls back to 350 and the
        ' upper limits are cut to it.
        Uc.cmdAutoScale.PerformClick()
        Assert.Equal(350.0, Uc.TChart1.Axes.Left.Maximum)
        Assert.Equal({300.0, 330, 350, 350, 350, 350, 350, 350, 350, 350, 350}, Uc.TCUpperLimitLine.YValues.Value)

        ' Auto Set Limits: every live point (45.5 %, 250) falls in the span of the 50 % breakpoint.
        Uc.cmdRecalculate.PerformClick()
        Assert.Equal(325.0, Uc.TCUpperLimitLine.YValues(5))
        Assert.Equal(212.0, Uc.TCLowerLimitLine.YValues(5))
        Assert.Equal(75.0, Uc.TCUpperLimitLine.YValues(0))
        Assert.Equal(0.0, Uc.TCLowerLimitLine.YValues(0))
        Assert.Equal(357.5, Uc.TChart1.Axes.Left.Maximum, 6)

        Uc.cmdResetGraph.PerformClick()
        Assert.Equal(1000.0, Uc.TChart1.Axes.Left.Maximum)
        Assert.All(Uc.TCUpperLimitLine.YValues.Value, Sub(v) Assert.Equal(1000.0, v))
        Assert.All(Uc.TCLowerLimitLine.YValues.Value, Sub(v) Assert.Equal(0.0, v))

        ' Clear Graph, with the live readings below the logging threshold.
        PiSetPeriodic(200, 40)
        TestDevice.WaitFor(Function() Uc.TCCursor.XValues(0) = 4.0)
        Uc.cmdClearPoints.PerformClick()
        TestDevice.WaitFor(Function() Uc.lblLogger.Text = "1%")
        Assert.Equal(0, Uc.TCFlowPoints.Count)
    End Sub

    <Fact>
    Public Sub EraseEmptiesTheDeviceLog()
        PiStart()
        TestDevice.WaitFor(Function() Uc.lblLogger.Text = "1%")
        Uc.cmdEraseLog.PerformClick()
        TestDevice.WaitFor(Function() Uc.lblLogger.Text = "0%")
        Assert.Empty(m_Device.Read("log"))
    End Sub

    <Fact>
    Public Sub TestAlarmShowsTheAlarm()
        PiStart()
        Uc.cmdTestAlarm.PerformClick()
        TestDevice.WaitFor(Function() Uc.lblSystemStatus.Text = "Alarm Triggered!")
        Assert.Equal("Alarm Test", Uc.lblAlarmSource.Text)
        Assert.Equal("N/A", Uc.lblAlarmFlow.Text)
    End Sub

    <Fact>
    Public Sub GaugeConfigurationIsDownloadedAndUploadedWhileItsTabIsOpen()
        PiStart()
        TestDevice.WaitFor(Function() Uc.sliderRed.Value = 100)
        Assert.Equal(0, Uc.RadioGroup1.SelectedIndex)   ' the red preset
        Assert.Equal("Backlighting", Uc.radioFlashType.EditValue)
        Assert.Equal("Slow", Uc.radioFlashSpeed.EditValue)

        Uc.tabSD.SelectedTabPageIndex = 1
        Uc.RadioGroup1.SelectedIndex = 5                ' the blue preset
        Uc.radioMaxFlow.EditValue = "1000"
        Uc.radioFlashSpeed.EditValue = "Fast"
        Assert.Equal({0, 15, 100, 15}, {Uc.sliderRed.Value, Uc.sliderGreen.Value, Uc.sliderBlue.Value, Uc.sliderNeedle.Value})
        Assert.Equal(Color.FromArgb(0, 15, 100).ToArgb(), Uc.gaugeWhite.BackColor.ToArgb())

        TestDevice.WaitFor(Function() m_Device.Read("gauge").SequenceEqual(New Byte() {0, 15, 100, 15, &HE8, 3, 0, 1, 1}), 3000)
    End Sub

    <Fact>
    Public Sub LiveGaugesFollowTheDevice()
        PiStart()
        Dim FlowScale As Object = GetType(UCSafetyDevice).GetProperty("ArcScaleComponent7", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Uc)
        Dim IDCScale As Object = GetType(UCSafetyDevice).GetProperty("ArcScaleComponent5", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Uc)

        Uc.tabSD.SelectedTabPageIndex = 2
        TestDevice.WaitFor(Function() FlowScale.Value = 250 AndAlso IDCScale.Value = 45.5F)
        PiSetPeriodic(300, 620)
        TestDevice.WaitFor(Function() FlowScale.Value = 300 AndAlso IDCScale.Value = 62.0F)

        ' The faceplate colour is kept in the settings.
        Uc.radioFaceplateColor.EditValue = "WHITE"
        Assert.Equal(Color.Black.ToArgb(), Uc.gaugeIDC.BackColor.ToArgb())
        Uc.radioFaceplateColor.EditValue = "BLACK"
        Assert.Equal(Color.White.ToArgb(), Uc.gaugeIDC.BackColor.ToArgb())
        ConfigurationTool.My.MySettings.Default.Reload()
        Assert.Equal("BLACK", ConfigurationTool.My.MySettings.Default.FacePlateColor)
    End Sub

    <Fact>
    Public Sub MenuItemsReachTheDevice()
        PiStart()
        ' Nothing else writes the configuration meanwhile.
        Uc.tmrConfigurationSave.Enabled = False

        Dim Config() As Byte = m_Device.Read("config")
        BitConverter.GetBytes(700US).CopyTo(Config, 228)
        m_Device.Write("config", Config)
        m_Form.mnuDownloadConfiguration.PerformClick()
        TestDevice.WaitFor(Function() Uc.nudGuardTime.Value = 700)

        PiSafetyDevice.DeviceConfigurationData.GuardTime = 650
        m_Form.mnuUploadConfiguration.PerformClick()
        TestDevice.WaitFor(Function() PiConfigWord(228) = 650)

        m_Form.mnuUploadData.PerformClick()
        TestDevice.WaitFor(Function() m_Device.Read("log").Length = 48 * 8 + 128)

        m_Form.mnuClearLoggedData.PerformClick()
        TestDevice.WaitFor(Function() m_Device.Read("log").Length = 0)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If m_Form IsNot Nothing Then m_Form.Dispose()
        m_Device.Dispose()
    End Sub

End Class
