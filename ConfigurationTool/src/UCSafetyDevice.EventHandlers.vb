Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Threading
Imports Steema.TeeChart.Tools
Imports Steema.TeeChart.Styles

Partial Public Class UCSafetyDevice
    Inherits System.Windows.Forms.UserControl

    Private WithEvents m_LimitToolTip As System.Windows.Forms.ToolTip = New System.Windows.Forms.ToolTip
    Private m_eCurrentDragPointSeries As eCurrentDragPointSeries = eCurrentDragPointSeries.None
    Private m_REDLED As Image = My.Resources.led_circle_red_svg_hi
    Private m_YELLOWLED As Image = My.Resources.led_circle_yellow_svg_hi
    Private m_GREENLED As Image = My.Resources.led_circle_green_svg_hi
    Private m_GREYLED As Image = My.Resources.led_circle_grey_svg
    Private m_MANUALLIMITADJUSTMENT As Integer = 25
    Private m_LimitLineDragOffset As Integer = 75 'The number of pixels off that a user must get when selecting a limit line to drag
    Private m_VistaFlag As Boolean = False
    Private m_frmProgress As frmProgress = New frmProgress()

    'These arrays store the amount of padding we add to the current flow depending on the idc breakpoint that the current flow belongs to
    Private m_UpperFlowOffsets() As Integer = {100, 100, 100, 30, 30, 30, 20, 15, 15, 15, 15}
    Private m_LowerFlowOffsets() As Integer = {-100, -100, -100, -25, -20, -15, -15, -15, -15, -15, -15}

    Private m_LiveGraphPopulate As Boolean = True
    Private m_POLLINGENABLED As Boolean = True
    Private m_GaugeConfigurationCommsEnabled As Boolean = False
    Private m_DeviceConfigurationCommsEnabled As Boolean = True
    Private m_GaugeDataInitialized As Boolean = False
    Private m_DeviceDataInitialized As Boolean = False
    Private m_LastConnectionState As Boolean = False
    Dim maxdidc As Int32 = -500

    Public Sub New()
        InitializeComponent()
    End Sub


#Region "  Event Handlers  "

    Private Sub UCSafetyDevice_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The grandparent must be a frmConfigurationTool, otherwise this assignment fails and the
        ' load stops before comms are wired up.
        m_Parent = Me.Parent.Parent
        m_CommsManager = m_Parent.m_CommsManager
        m_SafetyDevice = m_CommsManager.ActiveDevice

        tabSD.Dock = DockStyle.Fill
        tabSD.SelectedTabPageIndex = 0
        grpConfig.Anchor = AnchorStyles.Bottom

        PiSetupTeeChart()

        tmrFastRefresh.Interval = 100
        tmrFastRefresh.Enabled = True
        tmrSlowRefresh.Enabled = True
        tmrConfigurationSave.Enabled = True

        ' The timers are already running, so their Tick handlers can fire during this message
        ' pump, before the configuration download below.
        Application.DoEvents()

        If m_CommsManager.ActiveDevice.IsConnected = True Then
            DownloadConfiguration()
            PiDownloadGaugeConfiguration()
        Else
            ' With no device connected, the configuration download is skipped and the screen shows
            ' the disconnected state instead.
            PiHandleDeviceDisconnect()
        End If

        'These calls to picupdate gauge make sure we don't display the old needle positions before we get a chance to get several status msgs
        'grpGaugeConfig is actually pretty low on the parent list, however we access it super early from this form so it doesn't block when loading
        'If it did block, the form load would become less responsive but also more important, a dummy value would appear on the 
        'gauge because we only update the maxf when the periodic update function is called, but that is never called until we get the flow factor setup messages back

        grpGaugeConfig.Parent = tabSD.TabPages(1) 'This needs to be done before setting up gauges
        PiSetupGauges(500)
        PiConfigureToolTips()

        'Figure out which OS we are using
        If DetectOS.GetOSPlatVerType.Contains("Vista") Then
            m_VistaFlag = True
        Else
            m_VistaFlag = False
        End If

        'Debug mode only.
        If Debugger.IsAttached Then
            cmdBL.Visible = True
            lblPointCount.Visible = True
        Else
            cmdBL.Visible = False
            lblPointCount.Visible = False
        End If

    End Sub


    Private Sub cmdTestAlarm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTestAlarm.Click
        m_CommsManager.QueueTxMessage(SDTxMessages.eTxMessageID.AlarmTestRequest)
    End Sub

    Private Sub cmdDownloadLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDownloadLog.Click
        If m_SafetyDevice.PeriodicData.PointsLogged > 0 Then
            ' The chart and the local data log are emptied first, so downloaded records are not
            ' mixed with earlier points.
            lblPointCount.Text = "0"
            TCFlowPoints.Clear()
            m_SafetyDevice.DataLog.Clear()
            ' All three flags and the save timer are switched off before DownloadData starts.
            ' This stops a timer tick from slipping a configuration upload or a poll into the
            ' download stream. Nothing in this handler turns them back on.
            m_GaugeConfigurationCommsEnabled = False 'Don't allow regular uploads while downloading or it will stop the flow in the middle.
            m_DeviceConfigurationCommsEnabled = False 'Don't allow regular uploads while downloading or it will stop the flow in the middle.
            m_POLLINGENABLED = False 'We can't have polled messages being interspersed with requested download info. Polls are set when response rxed
            tmrConfigurationSave.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            cmdDownloadLog.Enabled = False
            m_frmProgress.prgDownload.Value = 0
            m_frmProgress.Show()
            DownloadData()
        Else
            MsgBox("The logger is currently empty.")
        End If
    End Sub

    Private Sub cmdSaveLog_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        m_SafetyDevice.DataLog.ToCSV("c:\jdoe.csv")
    End Sub

    Private Sub cmdEraseLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEraseLog.Click
        ClearLoggedData()
    End Sub

    Private Sub cmdBL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBL.Click
        ' This button resets the device to factory settings and is visible only under a debugger.
        m_CommsManager.QueueTxMessage(SDTxMessages.eTxMessageID.ResetToFactoryRequest)
    End Sub

    Private Sub cmdAutoScale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAutoScale.Click
        PiAutoScaleGraph()
        ' Limit lines are redrawn after the axis changes so they match the new scale.
        PiUpdateTChartLimitLines()
    End Sub

    Private Sub cmdRecalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRecalculate.Click
        PiCalculateLimitLines()
        PiUpdateTChartLimitLines()
    End Sub

    ''' <summary>
    ''' Only the chart is cleared, and the logger memory on the device is left untouched.
    ''' </summary>
    Private Sub cmdClearPoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearPoints.Click
        TCFlowPoints.Clear()
    End Sub

    Private Sub cmdResetGraph_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdResetGraph.Click
        Dim i As Integer
        Dim breakpointCount As Integer = m_SafetyDevice.DeviceConfigurationData.IDCBreakpoints.Length
        ' The axis maximum is set first because each upper limit is copied from it. This puts
        ' every breakpoint's band at 0 to 1000.
        TChart1.Axes.Left.Maximum = m_TYPICALMAXDISPLAYEDFLOW
        With m_SafetyDevice
            For i = 0 To breakpointCount - 1
                .DeviceConfigurationData.LowerFlowLimit(i) = 0
                .DeviceConfigurationData.UpperFlowLimit(i) = CUShort(TChart1.Axes.Left.Maximum)
            Next
        End With
        ' Slopes must be recomputed from the new limits before the lines are redrawn.
        PiComputeLimitSlopes()
        PiUpdateTChartLimitLines()
    End Sub

    Private Sub PiConfigureToolTips()

        ToolTip1.AutoPopDelay = 5000
        ToolTip1.InitialDelay = 1000
        ToolTip1.ReshowDelay = 500
        ToolTip1.ShowAlways = True

        ToolTip1.SetToolTip(cmdAutoScale, "Scales graph to best resolution")
        ToolTip1.SetToolTip(cmdRecalculate, "Automatically createst a best suggested limit configuration")
        ToolTip1.SetToolTip(cmdClearPoints, "Clears all data points from graph")
        ToolTip1.SetToolTip(cmdResetGraph, "Resets limit lines to min and max")
        ToolTip1.SetToolTip(cmdDownloadLog, "Download and save data from logger")
        ToolTip1.SetToolTip(cmdEraseLog, "Clears all saved data from logger")
        ToolTip1.SetToolTip(cmdTestAlarm, "Simulates an alarm condition to test output configuration")
        ToolTip1.SetToolTip(nudGuardTime, "Period of time flow data points must occur outside the limit lines before an alarm condition is triggered")
        ToolTip1.SetToolTip(nudAlarmResetTime, "Period of time flow must return back to the normal range before the alarm will reset")
        ToolTip1.SetToolTip(cboHSAlarmOn, "Select to turn the 12V output on or off when alarm is triggered")
        ToolTip1.SetToolTip(cboLSAlarmOn, "Select to turn the ground output on or off when alarm is triggered")
        ToolTip1.SetToolTip(radioMaxFlow, "Select which faceplate is installed in gauge")
        ToolTip1.SetToolTip(chkDisableReset, "When disabled, power to the Injection Monitor will have to be cycled to reset an alarm condition.")

        ToolTip1.Active = True

    End Sub

    Private Sub chkDisableReset_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisableReset.CheckedChanged
        If chkDisableReset.Checked Then
            nudAlarmResetTime.Enabled = False
            Label11.Enabled = False
            ' 99 is the value written while reset is disabled. Unchecking writes the spinner value
            ' back instead.
            m_SafetyDevice.DeviceConfigurationData.AlarmResetTime = Convert.ToUInt16(CSafetyDevice.ALARMRESETDISABLEVALUE)

        Else
            nudAlarmResetTime.Enabled = True
            Label11.Enabled = True
            m_SafetyDevice.DeviceConfigurationData.AlarmResetTime = Convert.ToUInt16(nudAlarmResetTime.Value)
        End If
    End Sub

    Private Sub tmrConfigurationSave_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrConfigurationSave.Tick

        'Disable saves while data is being downloaded to the pc.
        If m_DeviceConfigurationCommsEnabled = True Then
            PiSetDeviceConfigurationValues()
            UploadConfiguration()
        End If
        ' Gauge uploads start disabled and stay off until something sets this flag.
        If m_GaugeConfigurationCommsEnabled = True Then
            PiSetGaugeConfiguration()
            PiUploadGaugeConfiguration()
        End If

    End Sub

    Private Sub tmrSlowRefresh_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrSlowRefresh.Tick
        'Update our data dependent fields/
        prgLogger.Value = m_SafetyDevice.PeriodicData.PointsLogged
        lblLogger.Text = m_SafetyDevice.PeriodicData.PointsLogged.ToString & "%"

        Select Case m_SafetyDevice.PeriodicData.SystemStatus
            Case CSafetyDevice.eSystemStatus.Alarm
                picSystemStatus.BackgroundImage = m_REDLED
                lblSystemStatus.Text = "Alarm Triggered!"
            Case CSafetyDevice.eSystemStatus.Ready
                picSystemStatus.BackgroundImage = m_GREENLED
                lblSystemStatus.Text = "System Ready"
            Case CSafetyDevice.eSystemStatus.Offline
                picSystemStatus.BackgroundImage = m_GREYLED
                lblSystemStatus.Text = "Offline"
        End Select

        Select Case m_SafetyDevice.PeriodicData.AlarmSource
            Case 0
                lblAlarmSource.Text = "No Alarm"
                lblAlarmFlow.Text = "N/A"
                lblAlarmIDC.Text = "N/A"
            Case 1
                lblAlarmSource.Text = "Low Flow"
                lblAlarmFlow.Text = m_SafetyDevice.PeriodicData.AlarmFlowRate.ToString
                ' AlarmIDC is held in tenths of a percent, e.g. 457 shows as "45.7".
                lblAlarmIDC.Text = (m_SafetyDevice.PeriodicData.AlarmIDC / 10).ToString("N1")
            Case 2
                lblAlarmSource.Text = "High Flow"
                lblAlarmFlow.Text = m_SafetyDevice.PeriodicData.AlarmFlowRate.ToString
                lblAlarmIDC.Text = (m_SafetyDevice.PeriodicData.AlarmIDC / 10).ToString("N1")
            Case 3
                lblAlarmSource.Text = "AUX Input"
                lblAlarmFlow.Text = "N/A"
                lblAlarmIDC.Text = "N/A"
            Case 4
                lblAlarmSource.Text = "Alarm Test"
                lblAlarmFlow.Text = "N/A"
                lblAlarmIDC.Text = "N/A"
        End Select

        ' An AuxState of 0 means the input is triggered. Any other value shows Off.
        Select Case m_SafetyDevice.PeriodicData.AuxState
            Case 0
                lblCurrentAuxState.Text = "Triggered!"
            Case Else
                lblCurrentAuxState.Text = "Off"
        End Select

        'Make the options dependent upon firmware version installed
        If m_CommsManager.ActiveDevice.Version IsNot Nothing Then
            ' Only the first character is dropped before parsing, and the rest is read with a
            ' decimal point whatever the PC's culture. Because versions are compared as floats,
            ' "1.10" reads as 1.1 and counts as older than 1.3.
            If Single.Parse(m_CommsManager.ActiveDevice.Version.Substring(1), Globalization.CultureInfo.InvariantCulture) >= 1.3F Then
                chkDisableReset.Visible = True
            Else
                chkDisableReset.Visible = False
                ' Clearing the box raises CheckedChanged, which writes the spinner value back into
                ' AlarmResetTime. Firmware below 1.3 is therefore never left holding the
                ' disabled-reset value.
                chkDisableReset.Checked = False
            End If
        End If

        'This behavior of hiding the caret from the text box is different between xp and vista (and presumably 7)
        'This makes sure we don't show a scrolling cursor in the upown controls if the user selects them
        HideCaret(nudGuardTime.Controls(1).Handle)
        ' This relies on child index 1 of the NumericUpDown being its text portion. It runs on
        ' every slow tick so the caret stays hidden.
        HideCaret(nudAlarmResetTime.Controls(1).Handle)

    End Sub

    Private Sub tmrFastRefresh_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrFastRefresh.Tick

        ' A poll request is queued on every fast tick, but only while connected and not
        ' downloading the log.
        If m_CommsManager.ActiveDevice.IsConnected And m_POLLINGENABLED = True Then
            'Update our periodic data fields.
            m_CommsManager.QueueTxMessage(SDTxMessages.eTxMessageID.PeriodicDataRequest)
        End If

        If m_LiveGraphPopulate = True Then
            'Add the data to the graph if we are above the threshold.
            If m_SafetyDevice.PeriodicData.IDC > m_SafetyDevice.DeviceConfigurationData.IDCLoggingThreshold Then
                ' The oldest point is dropped first, so the live series never holds more than
                ' m_MAXCHARTPOINTS points.
                If TCFlowPoints.Count >= m_MAXCHARTPOINTS Then TCFlowPoints.Delete(0)
                TCFlowPoints.Add(m_SafetyDevice.PeriodicData.IDC / 10, m_SafetyDevice.PeriodicData.FlowRate)
            End If
            ' The new interval takes effect from the next tick. While live plotting is on, the
            ' device is polled every 50 ms instead of every 100 ms.
            tmrFastRefresh.Interval = 50
        Else
            tmrFastRefresh.Interval = 100
        End If

        ' Gauges are refreshed only while the third tab is showing.
        If tabSD.SelectedTabPageIndex = 2 Then
            PiUpdateGauges()
        End If

        'Print out the current location of the cursor.
        TCAnnotation.Text = "INJ (%): " & (m_SafetyDevice.PeriodicData.IDC / 10).ToString("N1") & vbNewLine & "Flow (cc/min): " & m_SafetyDevice.PeriodicData.FlowRate.ToString("N0")

        'Update our trend line to the current flow point.
        TCCursor.Clear()
        TCCursor.Add(m_SafetyDevice.PeriodicData.IDC / 10, m_SafetyDevice.PeriodicData.FlowRate)

        'Dynamically change the chart size to accomidate the current max.
        If m_SafetyDevice.PeriodicData.FlowRate > TChart1.Axes.Left.Maximum Then
            If m_SafetyDevice.PeriodicData.FlowRate > m_MAXDISPLAYEDFLOW Then
                TChart1.Axes.Left.Maximum = m_MAXDISPLAYEDFLOW
            Else
                TChart1.Axes.Left.Maximum = CInt(m_SafetyDevice.PeriodicData.FlowRate + (m_SafetyDevice.PeriodicData.FlowRate * 0.1))
            End If
        End If

    End Sub


#End Region

End Class
