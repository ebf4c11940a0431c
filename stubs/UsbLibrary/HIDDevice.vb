' Stand-in for UsbLibrary, the HID library, which can't be had here. It holds only the members that
' ConfigurationTool calls. Instead of the operating system's HID driver it talks to SafetyDevice,
' the stand-in for the safety device (see SafetyDevice.vb), and hands each reply to the program on a
' background thread, as the read loop of a real HID library does.
Imports System.Collections.Concurrent
Imports System.Threading

Namespace UsbLibrary

    ''' <summary>
    ''' Thrown by Write when the device is no longer there.
    ''' </summary>
    Public Class HIDDeviceException
        Inherits ApplicationException

        Public Sub New(ByVal strMessage As String)
            MyBase.New(strMessage)
        End Sub
    End Class

    Public MustInherit Class HIDDevice

#Region "Constants"
        ' Report ID 0 plus 64 bytes.
        Private Const m_REPORTLENGTH As Integer = 65
#End Region

#Region "Fields and Private Properties"
        Private m_Device As SafetyDevice
        Private m_Received As New BlockingCollection(Of Byte())
#End Region

#Region "Public Methods"
        ''' <summary>
        ''' Creates a device of the given HIDDevice subclass when a device with this vendor and product
        ''' ID is present, otherwise returns Nothing.
        ''' </summary>
        Public Shared Function FindDevice(ByVal VendorID As Integer, ByVal ProductID As Integer, ByVal oType As Type) As HIDDevice
            Dim oDevice As SafetyDevice = SafetyDevice.Find(VendorID, ProductID)
            If oDevice Is Nothing Then Return Nothing

            Dim oHID As HIDDevice = CType(Activator.CreateInstance(oType), HIDDevice)
            oHID.m_Device = oDevice
            Dim oReader As New Thread(AddressOf oHID.PiReadLoop)
            oReader.IsBackground = True
            oReader.Start()
            Return oHID
        End Function

        Public ReadOnly Property OutputReportLength() As Integer
            Get
                Return m_REPORTLENGTH
            End Get
        End Property

        Public Sub Write(ByVal oOutRep As OutputReport)
            If Not m_Device.IsPresent Then
                Throw New HIDDeviceException("The device has been removed.")
            End If
            ' The report ID in byte 0 is not part of the packet.
            Dim Packet(m_REPORTLENGTH - 2) As Byte
            System.Buffer.BlockCopy(oOutRep.Buffer, 1, Packet, 0, Packet.Length)
            For Each Reply As Byte() In m_Device.Receive(Packet)
                m_Received.Add(Reply)
            Next
        End Sub

        Public MustOverride Function CreateInputReport() As InputReport
#End Region

#Region "Protected Methods"
        Protected Overridable Sub HandleDataReceived(ByVal oInRep As InputReport)
        End Sub

        Protected Overridable Sub HandleDeviceRemoved()
        End Sub
#End Region

#Region "Private Methods"
        Private Sub PiReadLoop()
            For Each Packet As Byte() In m_Received.GetConsumingEnumerable()
                Dim oInRep As InputReport = CreateInputReport()
                oInRep.SetData(Packet)
                Try
                    oInRep.ProcessData()
                    HandleDataReceived(oInRep)
                Catch ex As Exception
                    ' A report that the program can't take is dropped, as a read loop would.
                    Console.Error.WriteLine("UsbLibrary: report dropped: " & ex.Message)
                End Try
            Next
        End Sub
#End Region

    End Class

    Public MustInherit Class InputReport

        Private m_Buffer() As Byte

        Public Sub New(ByVal oDev As HIDDevice)
        End Sub

        ''' <summary>
        ''' The report as received: report ID 0 first, then the 64-byte packet.
        ''' </summary>
        Public ReadOnly Property Buffer() As Byte()
            Get
                Return m_Buffer
            End Get
        End Property

        Friend Sub SetData(ByVal Packet() As Byte)
            ReDim m_Buffer(Packet.Length)
            System.Buffer.BlockCopy(Packet, 0, m_Buffer, 1, Packet.Length)
        End Sub

        Public MustOverride Sub ProcessData()

    End Class

    Public Class OutputReport

        Private m_Buffer() As Byte

        Public Sub New(ByVal oDev As HIDDevice)
        End Sub

        Public ReadOnly Property Buffer() As Byte()
            Get
                Return m_Buffer
            End Get
        End Property

        Public Sub SetBuffer(ByVal Buffer() As Byte)
            m_Buffer = Buffer
        End Sub

    End Class

End Namespace
