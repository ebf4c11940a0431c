Imports UsbLibrary

Public Class CHIDDevice
    Inherits HIDDevice

    'constants:
    Friend Const HID_IDX_REPORTID As Byte = 0
    ''' <summary>
    ''' After the report ID is removed, bytes 0-2 are the header and bytes 3-63 are data, giving 64
    ''' - 4 + 1 = 61 data bytes per packet.
    ''' </summary>
    Friend Const HID_START_DATA_BYTES As Integer = 4
    Friend Const HID_END_DATA_BYTES As Integer = 64
    Friend Const HID_NUM_DATA_BYTES As Integer = HID_END_DATA_BYTES - HID_START_DATA_BYTES + 1
    Friend Const HID_TOTAL_BYTES As Integer = HID_END_DATA_BYTES

    Friend Const HID_IDX_MESSAGEID As Byte = 0
    Friend Const HID_IDX_PACKETNUMBER As Byte = 1
    Friend Const HID_IDX_PACKETCOUNT As Byte = 2
    Friend Const HID_IDX_DATASTART As Byte = 3

    Public Event PiDeviceRemoved()
    ''' <summary>
    ''' Buffer is 64 bytes without the report ID, indexed by the HID_IDX constants.
    ''' </summary>
    Public Event PiDataReceived(ByVal Buffer() As Byte)

    Sub New()

    End Sub

    Public Sub WriteReport(ByVal oOutRep As OutputReport)
        Try
            Me.Write(oOutRep)
        Catch ex As HIDDeviceException
            Throw ex
        End Try
    End Sub

    Protected Overrides Sub HandleDataReceived(ByVal oInRep As InputReport)
        ' oInRep will never be empty
        ' handling will vary for different devices.
        ' Data is contained in oInRep.Buffer

        Dim Rx_Buffer(HID_TOTAL_BYTES - 1) As Byte ' must long enough to hold data sent back
        ' Skips byte 0, the report ID, so oInRep.Buffer must hold at least 65 bytes. A new array
        ' each time lets handlers keep it.
        Buffer.BlockCopy(oInRep.Buffer, 1, Rx_Buffer, 0, HID_TOTAL_BYTES)
        RaiseEvent PiDataReceived(Rx_Buffer)
        oInRep = Nothing
    End Sub

    Private Sub PiPreDump(ByVal HIDPacket() As Byte)
        Dim sw As New System.IO.StreamWriter("c:\predmp.csv", True)


        If HIDPacket(1) <> 130 Then
            MsgBox("doh")
        End If
        If HIDPacket(1) = 130 Then
            For i As Integer = 4 To HIDPacket.GetUpperBound(0)
                sw.Write(HIDPacket(i).ToString("X2"))
            Next
        End If
        sw.Close()
    End Sub

    Protected Overrides Sub HandleDeviceRemoved()
        RaiseEvent PiDeviceRemoved()
    End Sub


    ' Decides what kind of input reports to report for particular usages and product ids
    ' Input report should be derived from InputReport class
    Public Overrides Function CreateInputReport() As InputReport
        ' The library calls this to create reports of type CSDInputReport.
        Return New CSDInputReport(Me)
    End Function

End Class
