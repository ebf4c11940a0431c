' Represents one USB HID safety device: it finds the hardware by vendor and product ID, keeps the
' latest telemetry, log and configuration records as marshalable structures, and writes those
' records back out. The constructor sizes each structure's arrays and then allocates message
' buffers from Marshal.SizeOf of each structure. Incoming reports flow from the HID object's
' PiDataReceived event into m_RxMessages.ProcessRxData, whose MessageReceived event copies the
' decoded structure into the matching public field and is then re-raised through IDevice. Outgoing
' data goes the other way: Write picks a field by message ID, PiRawSerialize turns it into bytes,
' and PiPacketize splits those bytes into numbered output reports. Connection state lives in
' m_Connected and m_HIDUSB, and StatusChanged fires only when m_Connected flips or a version is
' set.
Option Strict Off
Option Explicit On
Imports UsbLibrary
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Math


Public Class CSafetyDevice
    Implements IDevice
    '-------------------------------------------------------------------------------------------------------------'
    ' Enumerations
    '-------------------------------------------------------------------------------------------------------------'
    Enum eSystemStatus
        Offline = 0
        Ready = 1
        Alarm = 2
    End Enum
    Enum eAlarmSource
        NoAlarm = 0
        LowFlow = 1
        HighFlow = 2
        AUX = 3
        AlarmTest = 4
    End Enum
    Enum eIDCPolarity
        Negative = 0
        Positive = 1
        AutoDetect = 2
    End Enum
    Enum eGaugeMaxFlow
        FACEPLATE_500 = 0
        FACEPLATE_1000 = 1
    End Enum
    '-------------------------------------------------------------------------------------------------------------'
    ' Structures
    '-------------------------------------------------------------------------------------------------------------'
    'Periodic telemetry data'
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Structure sPeriodicData
        ''' <summary>
        ''' With Pack:=1 the fields sit back to back, so six 16-bit values and three bytes make 15
        ''' bytes. That is the length PiInitializeBuffers gives the periodic receive buffer.
        ''' </summary>
        Dim FlowRate As UInt16
        Dim IDC As UInt16
        Dim dIDC As Int16
        Dim AlarmFlowRate As UInt16
        Dim AlarmIDC As UInt16
        Dim PointsLogged As UInt16
        Dim SystemStatus As Byte
        Dim AlarmSource As Byte
        Dim AuxState As Byte
    End Structure

#Region "Data Logging Stuff"
    ''' <summary>
    ''' Four 16-bit fields with no padding, so each entry marshals to 8 bytes and the 16-entry
    ''' sLoggedData to 128 bytes.
    ''' </summary>
    Structure PointPair
        Dim Flow As UInt16
        Dim IDC As UInt16
        Dim AlarmTimerFlags As UInt16
        Dim ResetTimerFlags As UInt16
    End Structure
    ''' <summary>
    ''' Used both as the marshaled SizeConst of PointPairs and by PiInitializeStructs for that
    ''' array's length, so changing it changes the byte size of logged data sent and expected.
    ''' </summary>
    Friend Const NUMBEROFLOGGEDDATAPOINTS As Integer = 16
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Structure sLoggedData
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=NUMBEROFLOGGEDDATAPOINTS)> Dim PointPairs() As PointPair
    End Structure
#End Region

#Region "Device Settings Structures"
    ''' <summary>
    ''' Sets the SizeConst of the three breakpoint arrays and their length in PiInitializeStructs.
    ''' The four slope and intercept arrays are fixed separately at 10 elements, one fewer than this
    ''' count.
    ''' </summary>
    Friend Const NUMBEROFLIMITBREAKPOINTS As Integer = 11
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Structure sDeviceConfigurationData
        ' Allow for field scheduling by specifying device version
        Dim MajorVersion As Byte 'This will not necessarily require a Field Flash
        Dim MinorVersion As Byte 'This will not necessarily require a Field flash
        ' Flow Limits
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=NUMBEROFLIMITBREAKPOINTS)> Dim UpperFlowLimit() As UInt16
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=NUMBEROFLIMITBREAKPOINTS)> Dim LowerFlowLimit() As UInt16
        ' IDC to enter alarm from OK
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=NUMBEROFLIMITBREAKPOINTS)> Dim IDCBreakpoints() As UInt16
        ' This sets how far past the limit we log the alarm condition
        ' CHANGE GUARD TIME AS NECESSARY
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=10)> Dim UpperLimitSlope() As Single
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=10)> Dim UpperLimitIntercept() As Single
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=10)> Dim LowerLimitSlope() As Single
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=10)> Dim LowerLimitIntercept() As Single
        Dim GuardTime As UInt16
        Dim IDCLoggingThreshold As UInt16
        Dim AuxInvert As Byte
        Dim HSInvert As Byte
        Dim LSInvert As Byte
        Dim IDCPolarity As Byte
        Dim AlarmResetTime As Byte
    End Structure
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Structure sGaugeConfigurationData
        ''' <summary>
        ''' Packs to 9 bytes: four colour bytes, a 16-bit maximum flow and three single-byte
        ''' settings.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Dim ColorMixType() As Byte
        Dim GaugeMaxFlow As UInt16
        Dim DimmerInvert As Byte
        Dim AlarmFlashType As Byte
        Dim AlarmFlashSpeed As Byte
    End Structure
#End Region
#Region "Graphic Color Settings"
    ''' <summary>
    ''' Each preset holds four bytes, the same length as ColorMixType. Because they are typed as
    ''' Object, using one as Byte() relies on the implicit conversion that Option Strict Off allows.
    ''' </summary>
    Public Shared ReadOnly RGB_RED As Object = New Byte() {100, 0, 0, 10}
    Public Shared ReadOnly RGB_GMTEAL As Object = New Byte() {0, 126, 43, 20}
    Public Shared ReadOnly RGB_CIVICWHITE As Object = New Byte() {80, 110, 80, 20}
    Public Shared ReadOnly RGB_FORDGREEN As Object = New Byte() {12, 33, 3, 8}
    Public Shared ReadOnly RGB_BLUE As Object = New Byte() {0, 15, 100, 15}
    Public Shared ReadOnly RGB_ORANGE As Object = New Byte() {126, 10, 0, 20}
    Public Shared ReadOnly RGB_DODGEWHITE As Object = New Byte() {126, 90, 75, 20}
#End Region
    '-------------------------------------------------------------------------------------------------------------'
    ' Constants
    '-------------------------------------------------------------------------------------------------------------'
    Friend Const ALARMRESETDISABLEVALUE As Integer = 99
    ''' <summary>
    ''' IDevice_Connect passes this pair to FindDevice to locate the hardware.
    ''' </summary>
    Public Shared ReadOnly VID As UInt16 = &H4D8
    Public Shared ReadOnly PID As UInt16 = &HFC8D
    Public Shared ReadOnly DefinedDeviceType As CCommsManager.DeviceTypes = CCommsManager.DeviceTypes.SafetyDevice
    '-------------------------------------------------------------------------------------------------------------'
    ' Private Declarations
    '-------------------------------------------------------------------------------------------------------------'
    Private m_Name As String = "Water/Methanol Failsafe Device"
    Private m_Version As String
    Private m_DeviceType As CCommsManager.DeviceTypes = CCommsManager.DeviceTypes.SafetyDevice
    Private m_Connected As Boolean = False
    ''' <summary>
    ''' Nothing whenever disconnected. PiHandleDeviceConnected and PiHandleDeviceRemoved attach and
    ''' detach its event handlers, so they are wired only while the reference is held.
    ''' </summary>
    Private m_HIDUSB As CHIDDevice
    'Messages Objects
    Private WithEvents m_TxMessages As New SDTxMessages
    Private WithEvents m_RxMessages As New SDRxMessages
    'Logging Object
    Private m_DataLog As New CDataLog
    '-------------------------------------------------------------------------------------------------------------'
    ' Public Declarations
    '-------------------------------------------------------------------------------------------------------------'
    'Periodic telemetry data'
    Public PeriodicData As sPeriodicData = New sPeriodicData
    'Logged data'
    Public LoggedData As sLoggedData = New sLoggedData
    'Device config data'
    Public DeviceConfigurationData As sDeviceConfigurationData = New sDeviceConfigurationData
    'Gauge config data'
    Public GaugeConfigurationData As sGaugeConfigurationData = New sGaugeConfigurationData
    '-------------------------------------------------------------------------------------------------------------'
    ' Public Events
    '-------------------------------------------------------------------------------------------------------------'
    Private Event StatusChanged As IDevice.StatusChangedEventHandler Implements IDevice.StatusChanged
    Private Event MessageReceived As IDevice.MessageReceivedEventHandler Implements IDevice.MessageReceived
    Public ReadOnly Property DataLog() As CDataLog
        Get
            Return m_DataLog
        End Get
    End Property
    Public ReadOnly Property DeviceType() As System.Enum Implements IDevice.DeviceType
        Get
            Return DefinedDeviceType
        End Get
    End Property
    Public ReadOnly Property Name() As String Implements IDevice.Name
        Get
            Return m_Name
        End Get
    End Property
    Public ReadOnly Property Version() As String Implements IDevice.Version
        Get
            Return m_Version
        End Get
    End Property
    Public ReadOnly Property IsConnected() As Boolean Implements IDevice.IsConnected
        Get
            Return m_Connected
        End Get
    End Property
    Public Property TxMessages() As SDTxMessages Implements IDevice.TxMessages
        Get
            Return m_TxMessages
        End Get
        Set(ByVal TxMessage As SDTxMessages)
            m_TxMessages = TxMessage
        End Set
    End Property
    Public Property RxMessages() As SDRxMessages Implements IDevice.RxMessages
        Get
            Return m_RxMessages
        End Get
        Set(ByVal RxMessage As SDRxMessages)
            m_RxMessages = RxMessage
        End Set
    End Property
    '------------------------------------------------------------------------------------------------------------'
    ' Private Subroutines
    '-------------------------------------------------------------------------------------------------------------'
    Private Sub PiInitializeStructs()
        ' ReDim with upper bound N-1 gives N elements, so every array matches its SizeConst before
        ' Write serializes a structure that has not yet been received.
        ReDim LoggedData.PointPairs(NUMBEROFLOGGEDDATAPOINTS - 1)
        'Device Configuration Data
        ReDim DeviceConfigurationData.LowerFlowLimit(NUMBEROFLIMITBREAKPOINTS - 1)
        ReDim DeviceConfigurationData.UpperFlowLimit(NUMBEROFLIMITBREAKPOINTS - 1)
        ReDim DeviceConfigurationData.IDCBreakpoints(NUMBEROFLIMITBREAKPOINTS - 1)
        ReDim DeviceConfigurationData.UpperLimitSlope(9)
        ReDim DeviceConfigurationData.UpperLimitIntercept(9)
        ReDim DeviceConfigurationData.LowerLimitSlope(9)
        ReDim DeviceConfigurationData.LowerLimitIntercept(9)
        'Gauge Configuration Data'
        ReDim GaugeConfigurationData.ColorMixType(3)
        GaugeConfigurationData.GaugeMaxFlow = 0
    End Sub
    Private Sub PiInitializeBuffers()
        With m_RxMessages
            ' Lengths come from the marshaled sizes: 15 bytes for periodic data, 128 for the log,
            ' 237 for device configuration and 9 for gauge configuration.
            .m_PeriodicDataBuffer = New Byte(Marshal.SizeOf(PeriodicData) - 1) {}
            .m_LoggedDataBuffer = New Byte(Marshal.SizeOf(LoggedData) - 1) {}
            .m_DeviceConfigurationDataBuffer = New Byte(Marshal.SizeOf(DeviceConfigurationData) - 1) {}
            .m_GaugeConfigurationDataBuffer = New Byte(Marshal.SizeOf(GaugeConfigurationData) - 1) {}
        End With
        With m_TxMessages
            ' The transmit side gets no periodic buffer, and Write has no periodic case either.
            .m_LoggedDataBuffer = New Byte(Marshal.SizeOf(LoggedData) - 1) {}
            .m_DeviceConfigurationDataBuffer = New Byte(Marshal.SizeOf(DeviceConfigurationData) - 1) {}
            .m_GaugeConfigurationDataBuffer = New Byte(Marshal.SizeOf(GaugeConfigurationData) - 1) {}
        End With
    End Sub
    ''' <summary>
    ''' Raised by m_RxMessages after it decodes a message. The matching public field is replaced
    ''' before MessageReceived is re-raised, so listeners that read the fields see the new values.
    ''' Unrecognised IDs update nothing but are still forwarded.
    ''' </summary>
    Private Sub PiHandleMessageReceived(ByVal MessageID As System.Enum, ByVal oMessage As Object) Handles m_RxMessages.MessageReceived
        Select Case Convert.ToInt32(MessageID)
            Case SDRxMessages.eRxMessageID.DeviceConfigurationData
                Me.DeviceConfigurationData = CType(oMessage, sDeviceConfigurationData)
            Case SDRxMessages.eRxMessageID.LoggedData
                Me.LoggedData = CType(oMessage, sLoggedData)
            Case SDRxMessages.eRxMessageID.PeriodicData
                Me.PeriodicData = CType(oMessage, sPeriodicData)
            Case SDRxMessages.eRxMessageID.GaugeConfigurationData
                Me.GaugeConfigurationData = CType(oMessage, sGaugeConfigurationData)
        End Select
        RaiseEvent MessageReceived(MessageID, oMessage)
    End Sub
    Private Function IDevice_Connect() As Boolean Implements IDevice.Connect
        'Attempt to open the specifed device
        Try
            ' FindDevice searches for the VID and PID pair and creates the result as a CHIDDevice.
            ' A Nothing result takes the same path as a removal.
            m_HIDUSB = CType(UsbLibrary.HIDDevice.FindDevice(VID, PID, GetType(CHIDDevice)), CHIDDevice)
            'Check if we successfully connected
            If m_HIDUSB Is Nothing Then
                PiHandleDeviceRemoved()
            Else
                PiHandleDeviceConnected()
            End If
        Catch ex As UsbLibrary.HIDDeviceException
            'Handle the exception
            PiHandleDeviceRemoved()
        Catch ex As Exception
        End Try
        ' Returns whatever state the handlers left, so a missing device or a HID exception yields
        ' False.
        Return m_Connected
    End Function
    Private Sub IDevice_Disconnect() Implements IDevice.Disconnect
        PiHandleDeviceRemoved()
    End Sub
    ''' <summary>
    ''' Also serves as the handler for PiDeviceRemoved. Both handlers are detached before the
    ''' reference is dropped, so the old HID object stops calling into this instance. StatusChanged
    ''' fires only on a True-to-False change, so repeated disconnects raise nothing.
    ''' </summary>
    Private Sub PiHandleDeviceRemoved()
        If m_HIDUSB IsNot Nothing Then
            RemoveHandler m_HIDUSB.PiDeviceRemoved, AddressOf PiHandleDeviceRemoved
            RemoveHandler m_HIDUSB.PiDataReceived, AddressOf PiHandleDataReceived
        End If
        m_HIDUSB = Nothing
        If m_Connected = True Then
            m_Connected = False
            RaiseEvent StatusChanged()
        Else
            m_Connected = False
        End If
    End Sub
    ''' <summary>
    ''' Attaches the removal and data handlers to the newly found device. StatusChanged fires only
    ''' on a False-to-True change.
    ''' </summary>
    Private Sub PiHandleDeviceConnected()
        If m_HIDUSB IsNot Nothing Then
            AddHandler m_HIDUSB.PiDeviceRemoved, AddressOf PiHandleDeviceRemoved
            AddHandler m_HIDUSB.PiDataReceived, AddressOf PiHandleDataReceived
        End If
        If m_Connected = False Then
            m_Connected = True
            RaiseEvent StatusChanged()
        Else
            m_Connected = True
        End If
    End Sub
    Private Sub PiHandleDataReceived(ByVal HIDPacket() As Byte)
        '-------------------------------------------------------------------------------------------------------------------------------------------'
        'This subroutine handles all the data which is returned from the device.  It formats the data and calls an appropriate function to handle
        'the data based on its content
        '-------------------------------------------------------------------------------------------------------------------------------------------'
        m_RxMessages.ProcessRxData(HIDPacket)
    End Sub
    'Coverts any data structure into a byte
    Private Function PiRawSerialize(ByVal anything As Object) As Byte()
        ' Copies the structure into unmanaged memory in its marshaled layout and back into a
        ' managed array, so the bytes follow the StructLayout and SizeConst declarations. For
        ' example, gauge configuration yields 9 bytes. fDeleteOld is False because the new block
        ' holds no earlier structure to release.
        Dim rawsize As Integer = Marshal.SizeOf(anything)
        Dim rawdatas As IntPtr = Marshal.AllocHGlobal(rawsize)
        Marshal.StructureToPtr(anything, rawdatas, False)
        Dim rawbytes(rawsize - 1) As Byte
        Marshal.Copy(rawdatas, rawbytes, 0, rawsize)
        Marshal.FreeHGlobal(rawdatas)
        Return rawbytes
    End Function
    Private Function PiPacketize(ByVal RawDataBytes As Byte(), ByVal MessageID As SDTxMessages.eTxMessageID) As Byte()()
        '-------------------------------------------------------------------------------------------------------------------------------------------'
        'This subroutine takes the data as a byte array, adds the appropriate header information to form a packet.
        '-------------------------------------------------------------------------------------------------------------------------------------------'
        Dim PackagedData()() As Byte
        Dim opBytes() As Byte
        Dim i, j As Integer
        Dim ipByteCounter As Integer = 0
        Dim PacketCount, PacketIntegerPart, PacketRemainder As Integer
        'Calculate the number of packets to be sent
        PacketIntegerPart = RawDataBytes.Length \ CHIDDevice.HID_NUM_DATA_BYTES
        PacketRemainder = RawDataBytes.Length Mod CHIDDevice.HID_NUM_DATA_BYTES
        If PacketRemainder > 0 Then
            PacketCount = PacketIntegerPart + 1
        Else
            PacketCount = PacketIntegerPart
        End If
        ' A zero-length payload would give zero packets. Write never passes one, because it always
        ' sends at least one byte.
        ReDim PackagedData(PacketCount - 1)
        For i = 0 To PacketCount - 1
            ReDim PackagedData(i)(CHIDDevice.HID_TOTAL_BYTES - 1)
        Next
        For i = 0 To PackagedData.GetUpperBound(0)
            ' Every packet repeats the message ID and carries its 1-based number and the total
            ' count, each in one byte. CByte throws above 255, so a payload must fit in 255
            ' packets.
            PackagedData(i)(CHIDDevice.HID_IDX_MESSAGEID) = CByte(MessageID)
            PackagedData(i)(CHIDDevice.HID_IDX_PACKETNUMBER) = CByte(i + 1)
            PackagedData(i)(CHIDDevice.HID_IDX_PACKETCOUNT) = CByte(PacketCount)
            For j = CHIDDevice.HID_IDX_DATASTART To CHIDDevice.HID_TOTAL_BYTES - 1
                ' Once the payload runs out, the rest of the last packet's data area keeps the
                ' zeros set by ReDim.
                If ipByteCounter > RawDataBytes.GetUpperBound(0) Then Exit For
                PackagedData(i)(j) = RawDataBytes(ipByteCounter)
                ipByteCounter += 1
            Next j
            '------------------------------------------------------------------------------------------------------------------'
            'Resize the array to take into account the HID prefix (0)
            '------------------------------------------------------------------------------------------------------------------'
            ReDim opBytes(m_HIDUSB.OutputReportLength - 1)
            ' The packet is shifted one byte right into a buffer as long as the device's output
            ' report, leaving byte 0 for the prefix. OutputReportLength must be at least
            ' HID_TOTAL_BYTES + 1 or BlockCopy throws, and m_HIDUSB must be set, so packetizing
            ' needs a connected device.
            System.Buffer.BlockCopy(PackagedData(i), 0, opBytes, 1, PackagedData(i).Length)
            opBytes(0) = 0
            PackagedData(i) = opBytes
        Next
        Return PackagedData
        '-------------------------------------------------------------------------------------------------------------------------------------------'
    End Function
    ''' <summary>
    ''' Arrays and buffers are sized here, before any message can arrive or be written.
    ''' </summary>
    Public Sub New()
        'Initialize mmsg Buffers
        PiInitializeStructs()
        PiInitializeBuffers()
    End Sub
    ''' <summary>
    ''' Stores the reported version and raises StatusChanged even if the value is unchanged, so
    ''' listeners re-read Version.
    ''' </summary>
    Public Sub SetVersion(ByVal strVersion As String)
        m_Version = strVersion
        RaiseEvent StatusChanged()
    End Sub
    '-------------------------------------------------------------------------------------------------------------'
    ' Public Functions
    '-------------------------------------------------------------------------------------------------------------'
    'Communicates to the device to write the corresponding message
    Public Sub Write(ByVal MessageID As System.Enum) Implements IDevice.Write
        ' Sends the current contents of the chosen public field, so a caller edits
        ' DeviceConfigurationData, LoggedData or GaugeConfigurationData and then calls Write. A
        ' boxed structure is never Nothing, so only IDs outside those three cases take the
        ' one-byte branch.
        Dim key As SDTxMessages.eTxMessageID
        Dim TxReport As CSDOutputReport
        Dim Packets()() As Byte
        Dim packetdata As Object
        Dim RawData() As Byte
        Dim packetnumber As Integer
        Try
            key = CType(MessageID, SDTxMessages.eTxMessageID)
            ' One report object is reused, and SetBuffer replaces its contents before each
            ' WriteReport, so packets go out in order from 1 to PacketCount.
            TxReport = New CSDOutputReport(m_HIDUSB)
            Select Case key
                Case SDTxMessages.eTxMessageID.DeviceConfigurationData
                    packetdata = Me.DeviceConfigurationData
                Case SDTxMessages.eTxMessageID.LoggedData
                    packetdata = Me.LoggedData
                Case SDTxMessages.eTxMessageID.GaugeConfigurationData
                    packetdata = Me.GaugeConfigurationData
                Case Else
                    packetdata = Nothing
            End Select
            If packetdata Is Nothing Then
                '-----------------------------------------------------------'
                'In this case, the message ID is just one byte, so create
                'a byte array of size 1
                '-----------------------------------------------------------'
                ReDim RawData(0)
                ' A single zero byte makes PiPacketize build exactly one packet, carrying the
                ' header and one zero data byte.
                Packets = PiPacketize(RawData, key)
            Else
                '-----------------------------------------------------------'
                'Get the RawBytes array of data
                '-----------------------------------------------------------'
                Packets = PiPacketize(PiRawSerialize(packetdata), key)
            End If
            '-----------------------------------------------------------'
            'Write each report
            '-----------------------------------------------------------'
            For packetnumber = 0 To Packets.GetUpperBound(0)
                TxReport.SetBuffer(Packets(packetnumber))
                ' A HID exception on any write stops the loop, so later packets are not sent, and
                ' the connection is marked removed.
                m_HIDUSB.WriteReport(TxReport)
            Next packetnumber
        Catch ex As UsbLibrary.HIDDeviceException
            'Handle the exception
            PiHandleDeviceRemoved()
        Catch ex As Exception
        End Try
    End Sub
End Class
