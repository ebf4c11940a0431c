''' <summary>
''' CDataLog's rules through its public calls: the decoding of the logged records, the limits that
''' the calibration gives, and the CSV and STF files.
''' </summary>
Public Class CDataLogTests
    Implements IDisposable

    Private ReadOnly m_Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "datalog-" & Guid.NewGuid().ToString("N"))).FullName

    ''' <summary>
    ''' Breakpoints from First in steps of 9 or 10; upper limit 300 + 3 * IDC, lower 100 + IDC.
    ''' </summary>
    Private Shared Function PiCalibration(ByVal First As UShort, ByVal Stepping As UShort) As CSafetyDevice.sDeviceConfigurationData
        Dim Calibration As CSafetyDevice.sDeviceConfigurationData = New CSafetyDevice().DeviceConfigurationData
        For i As Integer = 0 To 10
            Calibration.IDCBreakpoints(i) = CUShort(First + i * Stepping)
        Next
        For i As Integer = 0 To 9
            Calibration.UpperLimitSlope(i) = 3 : Calibration.UpperLimitIntercept(i) = 300
            Calibration.LowerLimitSlope(i) = 1 : Calibration.LowerLimitIntercept(i) = 100
        Next
        Calibration.GuardTime = 300
        Calibration.AlarmResetTime = 5
        Return Calibration
    End Function

    Private Shared Function PiPoint(ByVal Flow As UShort, ByVal IDC As UShort, Optional ByVal AlarmTimerFlags As UShort = 0, Optional ByVal ResetTimerFlags As UShort = 0) As CSafetyDevice.PointPair
        Return New CSafetyDevice.PointPair With {.Flow = Flow, .IDC = IDC, .AlarmTimerFlags = AlarmTimerFlags, .ResetTimerFlags = ResetTimerFlags}
    End Function

    Private Function PiCSVRows(ByVal oLog As CDataLog) As String()
        Dim strFile As String = Path.Combine(m_Folder, "log.csv")
        Assert.True(oLog.ToCSV(strFile))
        Return File.ReadAllLines(strFile)
    End Function

    <Fact>
    Public Sub ToCSVDecodesTimersFlagsAndAlarmSource()
        Dim oLog As New CDataLog
        ' Alarm timer 5 counts with calibration changed and logging started; reset timer 3 counts
        ' with source 2 (high flow).
        oLog.Add(PiPoint(250, 455, &HC005US, &H4003US), PiCalibration(0, 10))
        oLog.Add(PiPoint(200, 300), PiCalibration(0, 10))

        Dim Rows() As String = PiCSVRows(oLog)
        Assert.Equal(3, Rows.Length)
        Assert.StartsWith("Time (s),INJ (%),Lower Flow Limit", Rows(0))
        Assert.Equal("0.000,46,146,250,438,1,2,1,1,50,30,300,5", Rows(1))
        Assert.Equal("0.050,30,130,200,390,0,0,0,0,0,0,300,5", Rows(2))
    End Sub

    <Fact>
    Public Sub LimitsAreZeroOutsideTheBreakpoints()
        Dim oLog As New CDataLog
        Dim Calibration As CSafetyDevice.sDeviceConfigurationData = PiCalibration(10, 9)
        oLog.Add(PiPoint(200, 50), Calibration)     ' 5 %, below the first breakpoint
        oLog.Add(PiPoint(200, 1000), Calibration)   ' 100 %, at the last breakpoint
        oLog.Add(PiPoint(200, 460), Calibration)    ' 46 %, the first point of segment 4

        Dim Rows() As String = PiCSVRows(oLog)
        Assert.Equal({"0", "0"}, {Rows(1).Split(","c)(2), Rows(1).Split(","c)(4)})
        Assert.Equal({"0", "0"}, {Rows(2).Split(","c)(2), Rows(2).Split(","c)(4)})
        Assert.Equal({"146", "438"}, {Rows(3).Split(","c)(2), Rows(3).Split(","c)(4)})
    End Sub

    <Fact>
    Public Sub ToCSVReportsAFileThatCannotBeWritten()
        Dim oLog As New CDataLog
        oLog.Add(PiPoint(200, 300), PiCalibration(0, 10))
        Assert.False(oLog.ToCSV(Path.Combine(m_Folder, "missing", "log.csv")))
    End Sub

    <Fact>
    Public Sub FromHEXReadsWholeRecordsAndReleasesTheFile()
        Dim strFile As String = Path.Combine(m_Folder, "log.hex")
        ' The two records of ToCSVDecodesTimersFlagsAndAlarmSource, and part of a third.
        File.WriteAllBytes(strFile, New Byte() {250, 0, &HC7, 1, 5, &HC0, 3, &H40, 200, 0, 44, 1, 0, 0, 0, 0, 1, 2})
        Dim oLog As New CDataLog
        TestDevice.CloseDialogs(Sub() oLog.FromHEX(strFile, PiCalibration(0, 10)))

        Assert.Equal({"0.000,46,146,250,438,1,2,1,1,50,30,300,5", "0.050,30,130,200,390,0,0,0,0,0,0,300,5"}, PiCSVRows(oLog).Skip(1))
        File.Open(strFile, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Dispose()
    End Sub

    <Fact>
    Public Sub ToSTFWritesEveryChannelAndOneMarkPerLoggingRun()
        Dim oLog As New CDataLog
        Dim Calibration As CSafetyDevice.sDeviceConfigurationData = PiCalibration(0, 10)
        For n As Integer = 0 To 5
            ' Logging started on samples 0, 2, 3 and 5: the run 2-3 gives one mark.
            Dim Flags As UShort = If(n = 0 OrElse n = 2 OrElse n = 3 OrElse n = 5, &H8000US, 0US)
            oLog.Add(PiPoint(CUShort(200 + n), CUShort(455 + n), Flags), Calibration)
        Next
        Dim strFile As String = Path.Combine(m_Folder, "log.daq")
        Assert.True(oLog.ToSTF(strFile))

        Dim Lines() As String = File.ReadAllLines(strFile)
        Dim Channels As List(Of String) = Lines.Where(Function(s) s.StartsWith("Channel: ")).Select(Function(s) s.Substring(9)).ToList()
        Assert.Equal({"Injection", "Lower Flow Limit", "Flow", "Upper Flow Limit", "Alarm Status", "Alarm Source", "Calibration Changed", "Alarm Delay Counter", "Alarm Reset Counter", "Alarm Delay Limit", "Alarm Reset Limit"}, Channels)
        Dim FlowValues As String = Lines(Array.IndexOf(Lines, "Channel: Flow") + 5)
        Assert.Equal("Values: 200 201 202 203 204 205", FlowValues)
        Assert.Equal({"Mark: LoggingStarted 0", "Mark: LoggingStarted 100", "Mark: LoggingStarted 250"}, Lines.Where(Function(s) s.StartsWith("Mark: ")))
        Assert.Contains("HighFlow = 2,", Lines)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(m_Folder, True)
    End Sub

End Class
