Imports System.Collections.Concurrent
Imports System.Threading

''' <summary>
''' The device protocol: CSafetyDevice as CCommsManager drives it, against the device stand-in.
''' </summary>
Public Class DeviceTests
    Implements IDisposable

    Private ReadOnly m_Device As New TestDevice
    Private ReadOnly m_Received As New BlockingCollection(Of KeyValuePair(Of System.Enum, Object))
    Private ReadOnly m_StatusChanged As New AutoResetEvent(False)
    Private WithEvents m_Comms As CCommsManager

    Private Sub PiHandleMessageReceived(ByVal MessageID As System.Enum, ByVal oMessage As Object) Handles m_Comms.MessageReceived
        m_Received.Add(New KeyValuePair(Of System.Enum, Object)(MessageID, oMessage))
    End Sub

    Private Sub PiHandleStatusChanged() Handles m_Comms.StatusChanged
        m_StatusChanged.Set()
    End Sub

    Private Function PiNextMessage() As KeyValuePair(Of System.Enum, Object)
        Dim Message As KeyValuePair(Of System.Enum, Object) = Nothing
        Assert.True(m_Received.TryTake(Message, 5000), "The device did not reply.")
        Return Message
    End Function

    Private Function PiRequest(ByVal MessageID As SDTxMessages.eTxMessageID, ByVal Reply As SDRxMessages.eRxMessageID) As Object
        m_Comms.QueueTxMessage(MessageID)
        Dim Message As KeyValuePair(Of System.Enum, Object) = PiNextMessage()
        Assert.Equal(Of System.Enum)(Reply, Message.Key)
        Return Message.Value
    End Function

    Private ReadOnly Property PiSafetyDevice() As CSafetyDevice
        Get
            Return CType(m_Comms.ActiveDevice, CSafetyDevice)
        End Get
    End Property

    <Fact>
    Public Sub ConnectFindsTheDeviceOnlyWhileItsFolderIsNamed()
        Environment.SetEnvironmentVariable("SAFETY_DEVICE_DIR", Nothing)
        m_Comms = New CCommsManager
        Assert.False(m_Comms.ActiveDevice.IsConnected)

        ' The comms manager tries again about once a second.
        Environment.SetEnvironmentVariable("SAFETY_DEVICE_DIR", m_Device.Folder)
        Assert.True(m_StatusChanged.WaitOne(3000))
        Assert.True(m_Comms.ActiveDevice.IsConnected)
    End Sub

    <Fact>
    Public Sub ConfigurationRequestIsReassembledIntoDeviceConfigurationData()
        m_Comms = New CCommsManager
        PiRequest(SDTxMessages.eTxMessageID.DeviceConfigurationDataRequest, SDRxMessages.eRxMessageID.DeviceConfigurationData)

        ' 237 bytes in four packets: the last fields come from the last packet.
        With PiSafetyDevice.DeviceConfigurationData
            Assert.Equal(Of Byte)(1, .MajorVersion)
            Assert.Equal(Of Byte)(40, .MinorVersion)
            Assert.Equal(New UShort() {0, 10, 20, 30, 40, 50, 60, 70, 80, 90, 100}, .IDCBreakpoints)
            Assert.Equal(Of UShort)(600, .UpperFlowLimit(10))
            Assert.Equal(Of UShort)(200, .LowerFlowLimit(10))
            Assert.Equal(3.0F, .UpperLimitSlope(9))
            Assert.Equal(Of UShort)(300, .GuardTime)
            Assert.Equal(Of Byte)(5, .AlarmResetTime)
        End With
    End Sub

    <Fact>
    Public Sub ConfigurationWriteIsStoredAndAcknowledged()
        m_Comms = New CCommsManager
        PiRequest(SDTxMessages.eTxMessageID.DeviceConfigurationDataRequest, SDRxMessages.eRxMessageID.DeviceConfigurationData)
        Dim Original() As Byte = m_Device.Read("config")

        PiSafetyDevice.DeviceConfigurationData.GuardTime = 450
        PiSafetyDevice.DeviceConfigurationData.AlarmResetTime = 7
        PiRequest(SDTxMessages.eTxMessageID.DeviceConfigurationData, SDRxMessages.eRxMessageID.DeviceConfigurationDataACK)

        Dim Stored() As Byte = m_Device.Read("config")
        Assert.Equal(237, Stored.Length)
        Assert.Equal(Original.Take(228), Stored.Take(228))
        Assert.Equal(Of UShort)(450, BitConverter.ToUInt16(Stored, 228))
        Assert.Equal(Of Byte)(7, Stored(236))
    End Sub

    <Fact>
    Public Sub LogDownloadArrivesAsOneMessagePerSixteenRecords()
        m_Comms = New CCommsManager
        Dim Log() As Byte = m_Device.Read("log")
        m_Comms.QueueTxMessage(SDTxMessages.eTxMessageID.LoggedDataRequest)

        For Block As Integer = 0 To 2
            Dim Message As KeyValuePair(Of System.Enum, Object) = PiNextMessage()
            Assert.Equal(Of System.Enum)(SDRxMessages.eRxMessageID.LoggedData, Message.Key)
            Dim Points() As CSafetyDevice.PointPair = CType(Message.Value, CSafetyDevice.sLoggedData).PointPairs
            For i As Integer = 0 To 15
                Dim Offset As Integer = (Block * 16 + i) * 8
                Assert.Equal(BitConverter.ToUInt16(Log, Offset), Points(i).Flow)
                Assert.Equal(BitConverter.ToUInt16(Log, Offset + 2), Points(i).IDC)
                Assert.Equal(BitConverter.ToUInt16(Log, Offset + 6), Points(i).ResetTimerFlags)
            Next
        Next
        Assert.Equal(Of System.Enum)(SDRxMessages.eRxMessageID.LoggedDataUploadComplete, PiNextMessage().Key)
    End Sub

    <Fact>
    Public Sub ProcessRxDataRejectsPacketZeroAndOverrun()
        Dim oRx As SDRxMessages = New CSafetyDevice().RxMessages
        Dim Raised As Integer = 0
        AddHandler oRx.MessageReceived, Sub(MessageID, oMessage) Raised += 1
        Dim Packet(63) As Byte
        Packet(0) = SDRxMessages.eRxMessageID.DeviceConfigurationData

        Packet(1) = 0 : Packet(2) = 4
        Assert.False(oRx.ProcessRxData(Packet))
        ' Packet 5 of 6 would be written past the 237-byte buffer.
        Packet(1) = 5 : Packet(2) = 6
        Assert.False(oRx.ProcessRxData(Packet))
        Assert.Equal(0, Raised)

        Packet(1) = 4 : Packet(2) = 4
        Assert.True(oRx.ProcessRxData(Packet))
        Assert.Equal(1, Raised)
    End Sub

    <Fact>
    Public Sub ProcessRxDataCopiesAWholeLastPacket()
        Dim oRx As SDRxMessages = New CSafetyDevice().RxMessages
        Dim Gauge As CSafetyDevice.sGaugeConfigurationData = Nothing
        AddHandler oRx.MessageReceived, Sub(MessageID, oMessage) Gauge = CType(oMessage, CSafetyDevice.sGaugeConfigurationData)
        ' A buffer of exactly one packet's data: the single packet is also the last.
        oRx.m_GaugeConfigurationDataBuffer = New Byte(CHIDDevice.HID_NUM_DATA_BYTES - 1) {}
        Dim Packet(63) As Byte
        Packet(0) = SDRxMessages.eRxMessageID.GaugeConfigurationData
        Packet(1) = 1 : Packet(2) = 1
        Packet(3) = 100 : Packet(6) = 10

        Assert.True(oRx.ProcessRxData(Packet))
        Assert.Equal(New Byte() {100, 0, 0, 10}, Gauge.ColorMixType)
    End Sub

    <Fact>
    Public Sub WriteToARemovedDeviceDisconnects()
        m_Comms = New CCommsManager
        Assert.True(m_Comms.ActiveDevice.IsConnected)

        Directory.Delete(m_Device.Folder, True)
        m_Comms.QueueTxMessage(SDTxMessages.eTxMessageID.PeriodicDataRequest)
        Assert.True(m_StatusChanged.WaitOne(3000))
        Assert.False(m_Comms.ActiveDevice.IsConnected)
        Directory.CreateDirectory(m_Device.Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Device.Dispose()
    End Sub

End Class
