''' <summary>
''' Reassembles multi-packet HID reports into typed messages. ProcessRxData reads the message ID,
''' packet number and packet count from bytes 0 to 2. For the four data IDs, it copies up to 61
''' payload bytes from index 3 into that type's buffer at offset (number − 1) × 61, and it rejects
''' packets that would overrun either array. The buffers are Protected Friend fields that keep their
''' contents between calls. When the packet number equals the count, the buffer is marshaled into
''' the matching CSafetyDevice structure (Nothing for acknowledgements, or when the buffer is
''' shorter than that structure). MessageReceived is then raised and True returned; earlier packets
''' return False.
''' </summary>
Public Class SDRxMessages
#Region "Constructors"
#End Region
#Region "Structures, Enumerations and Types"
    Delegate Sub MessageReceivedEventHandler(eRxMessageID As [Enum],
                                             oMessage As Object)
    Public Enum eRxMessageID
        PeriodicData = &H81
        LoggedData = &H82
        DeviceConfigurationData = &H83
        LoggedDataACK = &H84
        DeviceConfigurationDataACK = &H85
        GaugeConfigurationData = &H86
        GaugeConfigurationDataACK = &H87
        ClearLogACK = &H88
        EnterBootloaderACK = &H8A
        LoggedDataUploadComplete = &HA0
    End Enum
#End Region
#Region "Events and Delegates"
    Public Event MessageReceived As MessageReceivedEventHandler
#End Region
#Region "Constants"
#End Region
#Region "Fields and Private Properties"
    Protected Friend m_PeriodicDataBuffer() As Byte
    Protected Friend m_LoggedDataBuffer() As Byte
    Protected Friend m_DeviceConfigurationDataBuffer() As Byte
    Protected Friend m_GaugeConfigurationDataBuffer() As Byte
#End Region
#Region "Protected Methods"
#End Region
#Region "Public Methods"
    Function ProcessRxData(ByVal HIDPacket() As Byte) As Boolean
        Dim Buffer() As Byte
        Dim Count As Integer
        Dim Offset As Integer

        Dim MessageID As eRxMessageID
        MessageID = HIDPacket(CHIDDevice.HID_IDX_MESSAGEID)
        Dim Packet_Number As Integer = HIDPacket(CHIDDevice.HID_IDX_PACKETNUMBER)
        Dim Packet_Count As Integer = HIDPacket(CHIDDevice.HID_IDX_PACKETCOUNT)
        Dim Message As Object

        Select Case MessageID
            Case eRxMessageID.PeriodicData
                Buffer = m_PeriodicDataBuffer
            Case eRxMessageID.LoggedData
                Buffer = m_LoggedDataBuffer
            Case eRxMessageID.GaugeConfigurationData
                Buffer = m_GaugeConfigurationDataBuffer
            Case eRxMessageID.DeviceConfigurationData
                Buffer = m_DeviceConfigurationDataBuffer
            Case Else
                Buffer = Nothing
        End Select

        If Not Buffer Is Nothing Then
            'determines if the whole buffer has been sent.
            'determines if it's the last packet.
            Offset = CHIDDevice.HID_NUM_DATA_BYTES * (Packet_Number - 1)
            If Packet_Number = Packet_Count Then
                ' The last packet carries the remainder, so a 150-byte buffer takes 61 + 61 + 28 and
                ' a 122-byte one 61 + 61.
                Count = (Buffer.Length - 1) Mod CHIDDevice.HID_NUM_DATA_BYTES + 1
            Else
                Count = CHIDDevice.HID_NUM_DATA_BYTES
            End If
            If Packet_Number < 1 OrElse Offset + Count > Buffer.Length OrElse CHIDDevice.HID_IDX_DATASTART + Count > HIDPacket.Length Then
                Return False
            End If
            System.Buffer.BlockCopy(HIDPacket, CHIDDevice.HID_IDX_DATASTART, Buffer, Offset, Count)
        End If

        If Packet_Number = Packet_Count Then
            'it is the last packet, processes the Rx Data.
            Select Case MessageID
                Case eRxMessageID.DeviceConfigurationData
                    Message = PiRawDeSerialize(Buffer, GetType(CSafetyDevice.sDeviceConfigurationData))
                Case eRxMessageID.PeriodicData
                    Message = PiRawDeSerialize(Buffer, GetType(CSafetyDevice.sPeriodicData))
                Case eRxMessageID.LoggedData
                    Message = PiRawDeSerialize(Buffer, GetType(CSafetyDevice.sLoggedData))
                Case eRxMessageID.GaugeConfigurationData
                    Message = PiRawDeSerialize(Buffer, GetType(CSafetyDevice.sGaugeConfigurationData))
                Case eRxMessageID.LoggedDataACK
                    Message = Nothing
                Case eRxMessageID.DeviceConfigurationDataACK
                    Message = Nothing
                Case eRxMessageID.GaugeConfigurationDataACK
                    Message = Nothing
                Case eRxMessageID.ClearLogACK
                    Message = Nothing
                Case eRxMessageID.LoggedDataUploadComplete
                    Message = Nothing
                Case Else
                    Message = Nothing
            End Select

            RaiseEvent MessageReceived(MessageID, Message)
            Return True
        End If

        Return False

    End Function

#End Region
#Region "Private Methods"
    Private Function PiRawDeSerialize(ByVal RawDatas() As Byte, ByVal AnyType As Type) As Object
        Dim size As Integer = Runtime.InteropServices.Marshal.SizeOf(AnyType)

        If size > RawDatas.Length Then
            Return Nothing
        End If

        Dim ptr As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(size)

        Runtime.InteropServices.Marshal.Copy(RawDatas, 0, ptr, size)

        Dim o As Object

        o = Runtime.InteropServices.Marshal.PtrToStructure(ptr, AnyType)
        Runtime.InteropServices.Marshal.FreeHGlobal(ptr)

        Return o
    End Function
#End Region


End Class
