''' <summary>
''' Collects device log samples and exports them as STF or CSV files. Raw records arrive through Add
''' or FromHEX. Convert unpacks their flag bits, scales the timers to milliseconds, divides the
''' injection value by ten, and asks ComputeThreshold for lower and upper flow limits from the
''' calibration's linear segments. m_DataPoints keeps the points in arrival order, and both exports
''' treat point n as lying n × 50 ms after the first. Add and FromHEX only append, so Clear is what
''' empties the log.
''' </summary>
Public Class CDataLog

    ''' <summary>
    ''' Chooses the calibration pair that ComputeThreshold applies: Low uses the lower-limit slope
    ''' and intercept, High uses the upper pair.
    ''' </summary>
    Private Enum eThresholdLevel
        Low
        High
    End Enum

    ''' <summary>
    ''' Values 0 to 4 match the codes in the STF notes. Convert fills this from a 3-bit field, so
    ''' the unnamed values 5 to 7 can also arrive.
    ''' </summary>
    Private Enum eAlarmSource
        NoSource
        LowFlow
        HighFlow
        AUX
        AlarmTest

    End Enum

    ' internal structures

    Private Structure m_DataPoint
        Public Flow As Integer
        Public IDC As Single
        ''' <summary>
        ''' After Convert, AlarmTimer and ResetTimer hold milliseconds, and CalibrationChanged,
        ''' LoggingStarted and AlarmOnFlag hold 0 or 1.
        ''' </summary>
        Public AlarmTimer As Integer
        Public CalibrationChanged As Integer
        Public LoggingStarted As Integer
        Public ResetTimer As Integer
        Public AlarmOnFlag As Integer
        Public AlarmSource As eAlarmSource
        ''' <summary>
        ''' Every point from one Add call shares the same AlarmDelayTime and AlarmResetTime, because
        ''' both are copied from that call's calibration.
        ''' </summary>
        Public LowerFlowLimit As Integer
        Public UpperFlowLimit As Integer
        Public AlarmDelayTime As Integer
        Public AlarmResetTime As Integer
    End Structure

    ' internal data
    Private Const m_RESET_TIMER_SCALER As Single = 10 '(10ms/count)
    Private Const m_ALARM_TIMER_SCALER As Single = 10 '(10ms/count)
    ''' <summary>
    ''' Both exports assume this rate. ToSTF places marks at n × 50 ms and ToCSV steps each row by
    ''' 0.05 s, which matches the Hz20 rate given to every STF channel.
    ''' </summary>
    Private Const m_INTERNAL_LOG_RATE As Integer = 20 '20 samples/ per sec
    Private m_DataPoints As New ArrayList()

    ' internal methods
    ' data conversion
    Private Function Convert(ByVal pp As CSafetyDevice.PointPair, ByVal Calibration As CSafetyDevice.sDeviceConfigurationData) As m_DataPoint

        Convert.Flow = pp.Flow
        Convert.IDC = pp.IDC / 10


        ' The low 14 bits are the alarm timer in 10 ms counts, and bits 14 and 15 are single
        ' flags. Dividing each masked bit by its own value leaves 0 or 1. Example: &H8005 gives
        ' AlarmTimer 50, CalibrationChanged 0 and LoggingStarted 1.
        Convert.AlarmTimer = (pp.AlarmTimerFlags And &H3FFF) * m_ALARM_TIMER_SCALER
        Convert.CalibrationChanged = (pp.AlarmTimerFlags And &H4000) / 16384
        Convert.LoggingStarted = (pp.AlarmTimerFlags And &H8000) / 32768
        ' The low 13 bits are the reset timer, and the top three bits are the alarm source,
        ' shifted down by dividing by 8192. Example: &H4064 gives ResetTimer 1000 and AlarmSource
        ' 2.
        Convert.ResetTimer = (pp.ResetTimerFlags And &H1FFF) * m_RESET_TIMER_SCALER
        Convert.AlarmSource = (pp.ResetTimerFlags And &HE000) / 8192

        If Convert.AlarmSource <> 0 Then
            Convert.AlarmOnFlag = 1
        Else
            Convert.AlarmOnFlag = 0
        End If

        ' Both limits use the same segment lookup, so a sample whose IDC lies outside the
        ' breakpoints gets 0 for both.
        Convert.LowerFlowLimit = ComputeThreshold(Convert.Flow, Convert.IDC, eThresholdLevel.Low, Calibration)
        Convert.UpperFlowLimit = ComputeThreshold(Convert.Flow, Convert.IDC, eThresholdLevel.High, Calibration)

        Convert.AlarmDelayTime = Calibration.GuardTime
        Convert.AlarmResetTime = Calibration.AlarmResetTime

    End Function

    ' data extraction
    Private Function ComputeThreshold(Flow As Integer, IDC As Integer, LowHigh As eThresholdLevel, Calibration As CSafetyDevice.sDeviceConfigurationData)


        ' IDC is declared Integer, so the tenth-scaled value from Convert is rounded before the
        ' lookup. The loop stops at the i where breakpoint(i) <= IDC < breakpoint(i + 1); reaching
        ' the last breakpoint returns 0. Example: with breakpoints 0, 20, 50, 100, an IDC of 30
        ' picks segment 1, while 100 or -5 returns 0.
        Dim i As Integer = 0
        Dim Threshold As Single
        For i = 0 To Calibration.IDCBreakpoints.GetUpperBound(0)
            If i = Calibration.IDCBreakpoints.GetUpperBound(0) Then
                Return 0
            End If
            If IDC >= Calibration.IDCBreakpoints(i) And IDC < Calibration.IDCBreakpoints(i + 1) Then


                Exit For
            End If
        Next

        ' The threshold is slope × IDC + intercept for segment i. It is returned untyped, and
        ' Convert stores it as an Integer, which rounds it.
        If LowHigh = eThresholdLevel.Low Then
            Threshold = Calibration.LowerLimitSlope(i) * IDC + Calibration.LowerLimitIntercept(i)
        Else

            Threshold = Calibration.UpperLimitSlope(i) * IDC + Calibration.UpperLimitIntercept(i)
        End If
        Return Threshold
    End Function

    ' public methods
    ' adding data
    Public Sub Add(ByVal PP As CSafetyDevice.PointPair, ByVal Calibration As CSafetyDevice.sDeviceConfigurationData)
        m_DataPoints.Add(Convert(PP, Calibration))
    End Sub

    ''' <summary>
    ''' Every element is converted in order with the same calibration. An empty array adds nothing.
    ''' </summary>
    Public Sub Add(ByVal PPArray As CSafetyDevice.PointPair(), ByVal Calibration As CSafetyDevice.sDeviceConfigurationData)
        Dim i As Integer
        For i = 0 To PPArray.GetUpperBound(0)
            m_DataPoints.Add(Convert(PPArray(i), Calibration))
        Next


    End Sub

    ' file reading
    Public Sub FromHEX(ByVal FilePath As String, ByVal Calibration As CSafetyDevice.sDeviceConfigurationData)
        ' Points are appended to any already held, so call Clear first if the file should stand
        ' alone.
        Dim fs As New System.IO.FileStream(FilePath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        Dim Point As CSafetyDevice.PointPair
        Dim r As New System.IO.BinaryReader(fs)
        Try
            ' Records are four little-endian UInt16 values (8 bytes). The loop ends at the end of
            ' the file; any other error reaches the caller. A trailing partial record is dropped,
            ' because Add runs only after all four reads.
            While True
                Point.Flow = r.ReadUInt16()
                Point.IDC = r.ReadUInt16()
                Point.AlarmTimerFlags = r.ReadUInt16()
                Point.ResetTimerFlags = r.ReadUInt16()
                Me.Add(Point, Calibration)
            End While
        Catch ex As System.IO.EndOfStreamException
            ' Reaching the end of the file is the loop's only normal exit, so this message appears
            ' after every complete read.
            MsgBox("end of file")
        Finally
            r.Close()
        End Try

    End Sub

    ' file writing
    Public Function ToSTF(ByVal FilePath As String) As Boolean
        ' Any exception below, including one from WriteToFile, is shown in a message box and makes
        ' the function return False.
        Try
            Dim STF As New GALRILOR.Emerald4.STFLog
            ' i is the last index, so each array below has Count elements. An empty log gives -1
            ' and zero-length arrays.
            Dim i As Integer = m_DataPoints.Count - 1

            'define the arrays
            Dim LowerFlowLimit(i) As UInt16
            Dim Flow(i) As UInt16
            Dim UpperFlowLimit(i) As UInt16
            Dim AlarmStatus(i) As UInt16
            Dim AlarmSource(i) As UInt16
            Dim CalibrationChanged(i) As UInt16
            Dim LoggingStarted(i) As UInt16
            Dim AlarmDelayCounter(i) As UInt16
            Dim AlarmResetCounter(i) As UInt16
            Dim AlarmDelayLimit(i) As UInt16
            Dim AlarmResetLimit(i) As UInt16
            Dim Injection(i) As Single
            Dim n As Integer = 0
            ' Before any mark, so that a flag on the first or second sample gives one too.
            Dim LastMarkVal As Long = -1000
            For Each p As CDataLog.m_DataPoint In m_DataPoints

                Injection(n) = p.IDC
                ' CType to UInt16 throws OverflowException for values below 0 or above 65535, such
                ' as a negative flow limit. The exception lands in the Catch, and the function
                ' returns False.
                LowerFlowLimit(n) = CType(p.LowerFlowLimit, UInt16)
                Flow(n) = CType(p.Flow, UInt16)
                UpperFlowLimit(n) = CType(p.UpperFlowLimit, UInt16)

                If p.AlarmSource <> 0 Then
                    AlarmStatus(n) = 1
                Else
                    AlarmStatus(n) = 0
                End If

                AlarmSource(n) = CType(p.AlarmSource, UInt16)
                CalibrationChanged(n) = CType(p.CalibrationChanged, UInt16)
                LoggingStarted(n) = CType(p.LoggingStarted, UInt16)

                ' LastMarkVal follows every flagged sample, so a run of consecutive flags yields a
                ' single mark at its start. Flags at n = 3, 4 and 5 give 150, 200 and 250 ms, and
                ' only 150 is more than 50 ms from the time before it. A later flag at n = 8 (400
                ' ms) adds a new mark.
                If p.LoggingStarted <> 0 Then

                    Dim m As GALRILOR.Emerald4.STFMark = New GALRILOR.Emerald4.STFMark(GALRILOR.Emerald4.STFMarkType.LoggingStarted, n * (1000 / m_INTERNAL_LOG_RATE))
                    If Math.Abs(m.Milliseconds - LastMarkVal) > 1000 / m_INTERNAL_LOG_RATE Then
                        STF.Marks.Add(m)
                    End If
                    LastMarkVal = m.Milliseconds
                End If

                AlarmDelayCounter(n) = CType(p.AlarmTimer, UInt16)
                AlarmResetCounter(n) = CType(p.ResetTimer, UInt16)
                AlarmDelayLimit(n) = CType(p.AlarmDelayTime, UInt16)
                AlarmResetLimit(n) = CType(p.AlarmResetTime, UInt16)
                n = n + 1
            Next p

            STF.Channels.Add(GALRILOR.Emerald4.STFChannel.Create("Injection", GALRILOR.Emerald4.STFLoggingRates.Hz20, "fraction:%", Injection, GALRILOR.Emerald4.STFMinMaxMode.Auto, 0.0, 100.0))
            STF.Channels.Add(GALRILOR.Emerald4.STFChannel.Create("Lower Flow Limit", GALRILOR.Emerald4.STFLoggingRates.Hz20, "volume_flow:ml/min", LowerFlowLimit, GALRILOR.Emerald4.STFMinMaxMode.Auto, 0.0, 2000.0))
            STF.Channels.Add(GALRILOR.Emerald4.STFChannel.Create("Flow", GALRILOR.Emerald4.STFLoggingRates.Hz20, "volume_flow:ml/min", Flow, GALRILOR.Emerald4.STFMinMaxMode.Auto, 0.0, 2000.0))
            STF.Channels.Add(GALRILOR.Emerald4.STFChannel.Create("Upper Flow Limit", GALRILOR.Emerald4.STFLoggingRates.Hz20, "volume_flow:ml/min", UpperFlowLimit, GALRILOR.Emerald4.STFMinMaxMode.Auto, 0.0, 2000.0))
            STF.Channels.Add(GALRILOR.Emerald4.STFChannel.Create("Alarm Status", GALRILOR.Emerald4.STFLoggingRates.Hz20, "", AlarmStatus, GALRILOR.Emerald4.STFMinMaxMode.Auto, 0.0, 1.0))
            STF.Channels.Add(GALRILOR.Emerald4.STFChannel.Create("Alarm Source", GALRILOR.Emerald4.STFLoggingRates.Hz20, "", AlarmSource, GALRILOR.Emerald4.STFMinMaxMode.Auto, 0.0, 5))
            STF.Channels.Add(GALRILOR.Emerald4.STFChannel.Create("Calibration Changed", GALRILOR.Emerald4.STFLoggingRates.Hz20, "", CalibrationChanged, GALRILOR.Emerald4.STFMinMaxMode.Auto, 0.0, 1))
            STF.Channels.Add(GALRILOR.Emerald4.STFChannel.Create("Alarm Delay Counter", GALRILOR.Emerald4.STFLoggingRates.Hz20, "time:ms", AlarmDelayCounter, GALRILOR.Emerald4.STFMinMaxMode.Auto, 0.0, 1500.0))
            STF.Channels.Add(GALRILOR.Emerald4.STFChannel.Create("Alarm Reset Counter", GALRILOR.Emerald4.STFLoggingRates.Hz20, "time:ms", AlarmResetCounter, GALRILOR.Emerald4.STFMinMaxMode.Auto, 0.0, 5000.0))
            STF.Channels.Add(GALRILOR.Emerald4.STFChannel.Create("Alarm Delay Limit", GALRILOR.Emerald4.STFLoggingRates.Hz20, "time:ms", AlarmDelayLimit, GALRILOR.Emerald4.STFMinMaxMode.Auto, 0.0, 1500.0))
            STF.Channels.Add(GALRILOR.Emerald4.STFChannel.Create("Alarm Reset Limit", GALRILOR.Emerald4.STFLoggingRates.Hz20, "time:ms", AlarmResetLimit, GALRILOR.Emerald4.STFMinMaxMode.Auto, 0.0, 5000.0))

            ' The listed codes are the numeric eAlarmSource values written to the Alarm Source
            ' channel.
            Dim Notes As String = "Alarm Source:" & vbCrLf & "NoSource = 0," & vbCrLf & "LowFlow = 1," & vbCrLf & "HighFlow = 2," & vbCrLf & "AUX = 3," & vbCrLf & "AlarmTest = 4"
            STF.Notes = Notes
            STF.WriteToFile(FilePath)
            Return True
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return False
        End Try


    End Function

    Public Function ToCSV(ByVal FilePath As String) As Boolean
        Try
            Dim Dp As m_DataPoint
            ' FileMode.Create overwrites any existing file.
            ' The file is closed whether or not every line is written.
            Using CSVFS As New System.IO.FileStream(FilePath, IO.FileMode.Create, IO.FileAccess.Write)
                Dim SW As New System.IO.StreamWriter(CSVFS)

                ' header
                SW.WriteLine("Time (s),INJ (%),Lower Flow Limit (cc/min),Flow (cc/min),Upper Flow Limit (cc/min),Alarm Status,Alarm Source,Calibration Changed,Logging Started,Alarm Delay Counter (ms),Alarm Reset Counter (ms),Alarm Delay Limit (ms),Alarm Reset Limit (s)")

                ' Row time starts at 0 and grows by 1/20 s per row, printed with three decimals:
                ' 0.000, 0.050, 0.100.
                Dim TotalSeconds As Double = 0

                For Each Dp In m_DataPoints

                    ' Log file format
                    ' Time,INJ,LowerFlowLimit,Flow,UpperFlowLimit,AlarmStatus,AlarmSource ,CalibrationChanged,LoggingFlag,AlarmDelayCounter(ms), AlarmResetCounter(ms), AlarmDelayLimit(ms), AlarmResetLimit(sec)
                    SW.WriteLine(TotalSeconds.ToString("F3") & "," & CInt(Dp.IDC).ToString() & "," & Dp.LowerFlowLimit.ToString() & "," & Dp.Flow.ToString() & "," & Dp.UpperFlowLimit.ToString() & "," & Dp.AlarmOnFlag.ToString() & "," & CInt(Dp.AlarmSource).ToString() & "," & Dp.CalibrationChanged.ToString() & "," & Dp.LoggingStarted.ToString() & "," & Dp.AlarmTimer.ToString() & "," & Dp.ResetTimer.ToString() & "," & Dp.AlarmDelayTime.ToString() & "," & Dp.AlarmResetTime.ToString())
                    TotalSeconds = TotalSeconds + 1 / m_INTERNAL_LOG_RATE
                Next

                ' Closing the writer flushes its buffered text into CSVFS; the Using block
                ' disposes only the stream.
                SW.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ' misc
    Public Sub Clear()
        m_DataPoints.Clear()
    End Sub

    ' public properties
    ReadOnly Property Count As Integer

        Get
            Return m_DataPoints.Count
        End Get

    End Property

    ''' <summary>
    ''' Returns each point's scaled IDC in insertion order. An empty log gives a zero-length Single
    ''' array.
    ''' </summary>
    ReadOnly Property IDCValues As Array
        Get
            Dim IDCArray(0 To m_DataPoints.Count - 1) As Single
            Dim i As Integer = 0
            For Each DP As m_DataPoint In m_DataPoints
                IDCArray(i) = DP.IDC
                i = i + 1
            Next
            Return IDCArray
        End Get
    End Property

    ReadOnly Property FlowValues As Array
        Get
            Dim FlowArray(0 To m_DataPoints.Count - 1) As Single
            Dim i As Integer = 0
            For Each DP As m_DataPoint In m_DataPoints
                FlowArray(i) = DP.Flow
                i = i + 1
            Next
            Return FlowArray
        End Get
    End Property

End Class
