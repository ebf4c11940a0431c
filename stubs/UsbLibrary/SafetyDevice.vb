' Stand-in for the water/methanol failsafe device itself (USB vendor 0x04D8, product 0xFC8D), which
' can't be had here. It is present while the environment variable SAFETY_DEVICE_DIR names a folder
' holding its memory: config (the 237-byte device configuration), gauge (9 bytes), periodic (15 bytes
' of live readings) and log (8-byte records). It reads and writes those files at each message, so
' another process may change the live readings, and prints one line for each message it receives.
Imports System.IO

Namespace UsbLibrary

    Friend Class SafetyDevice

#Region "Constants"
        Friend Const FOLDERVARIABLE As String = "SAFETY_DEVICE_DIR"
        Private Const m_VID As Integer = &H4D8
        Private Const m_PID As Integer = &HFC8D
        Private Const m_DATABYTES As Integer = 61
        Private Const m_RECORDBYTES As Integer = 8
        Private Const m_BLOCKBYTES As Integer = 16 * m_RECORDBYTES
        Private Const m_LOGCAPACITY As Integer = 9000
        Private Const m_CONFIGBYTES As Integer = 237
        Private Const m_GAUGEBYTES As Integer = 9
        ' Offsets in the periodic data.
        Private Const m_IDXPOINTSLOGGED As Integer = 10
        Private Const m_IDXSYSTEMSTATUS As Integer = 12
        Private Const m_IDXALARMSOURCE As Integer = 13
#End Region

#Region "Fields and Private Properties"
        Private m_Folder As String
        Private m_Message As New List(Of Byte)
#End Region

#Region "Constructors"
        Private Sub New(ByVal Folder As String)
            m_Folder = Folder
        End Sub
#End Region

#Region "Public Methods"
        Friend Shared Function Find(ByVal VendorID As Integer, ByVal ProductID As Integer) As SafetyDevice
            Dim Folder As String = Environment.GetEnvironmentVariable(FOLDERVARIABLE)
            If VendorID <> m_VID OrElse ProductID <> m_PID OrElse String.IsNullOrEmpty(Folder) OrElse Not Directory.Exists(Folder) Then
                Return Nothing
            End If
            Return New SafetyDevice(Folder)
        End Function

        Friend ReadOnly Property IsPresent() As Boolean
            Get
                Return Directory.Exists(m_Folder)
            End Get
        End Property

        ''' <summary>
        ''' Takes one 64-byte packet (message ID, packet number from 1, packet count, 61 data bytes)
        ''' and, once the last packet of a message is in, returns the reports of the reply.
        ''' </summary>
        Friend Function Receive(ByVal Packet() As Byte) As List(Of Byte())
            Dim Replies As New List(Of Byte())
            If Packet(1) = 1 Then m_Message.Clear()
            m_Message.AddRange(Packet.Skip(3).Take(m_DATABYTES))
            If Packet(1) = Packet(2) Then
                Console.WriteLine("Safety device: message 0x{0:X2} received", Packet(0))
                PiProcessMessage(Packet(0), m_Message.ToArray(), Replies)
            End If
            Return Replies
        End Function
#End Region

#Region "Private Methods"
        Private Sub PiProcessMessage(ByVal MessageID As Byte, ByVal Data() As Byte, ByVal Replies As List(Of Byte()))
            Select Case MessageID
                Case &H1
                    Dim Periodic() As Byte = PiRead("periodic")
                    Dim Records As Integer = PiRead("log").Length \ m_RECORDBYTES
                    Dim Percent As Integer = CInt(Math.Ceiling(Records * 100.0 / m_LOGCAPACITY))
                    BitConverter.GetBytes(CUShort(Percent)).CopyTo(Periodic, m_IDXPOINTSLOGGED)
                    PiReply(&H81, Periodic, Replies)
                Case &H2
                    Dim Log() As Byte = PiRead("log")
                    For Offset As Integer = 0 To Log.Length - 1 Step m_BLOCKBYTES
                        Dim Block(m_BLOCKBYTES - 1) As Byte
                        Array.Copy(Log, Offset, Block, 0, Math.Min(m_BLOCKBYTES, Log.Length - Offset))
                        PiReply(&H82, Block, Replies)
                    Next
                    PiReply(&HA0, New Byte() {}, Replies)
                Case &H3
                    PiReply(&H83, PiRead("config"), Replies)
                Case &H4
                    Using fs As New FileStream(Path.Combine(m_Folder, "log"), FileMode.Append)
                        fs.Write(Data, 0, m_BLOCKBYTES)
                    End Using
                    PiReply(&H84, New Byte() {}, Replies)
                Case &H5
                    PiWrite("config", Data.Take(m_CONFIGBYTES).ToArray())
                    PiReply(&H85, New Byte() {}, Replies)
                Case &H6
                    PiReply(&H86, PiRead("gauge"), Replies)
                Case &H7
                    PiWrite("gauge", Data.Take(m_GAUGEBYTES).ToArray())
                    PiReply(&H87, New Byte() {}, Replies)
                Case &H8
                    PiWrite("log", New Byte() {})
                    PiReply(&H88, New Byte() {}, Replies)
                Case &H9
                    Dim Periodic() As Byte = PiRead("periodic")
                    Periodic(m_IDXSYSTEMSTATUS) = 2
                    Periodic(m_IDXALARMSOURCE) = 4
                    PiWrite("periodic", Periodic)
                Case &HA
                    PiReply(&H8A, New Byte() {}, Replies)
            End Select
        End Sub

        ''' <summary>
        ''' Splits a reply into reports of report ID 0 and a 64-byte packet, at least one packet.
        ''' </summary>
        Private Sub PiReply(ByVal MessageID As Byte, ByVal Data() As Byte, ByVal Replies As List(Of Byte()))
            Dim Count As Integer = Math.Max(1, CInt(Math.Ceiling(Data.Length / m_DATABYTES)))
            For Number As Integer = 1 To Count
                Dim Packet(63) As Byte
                Packet(0) = MessageID
                Packet(1) = CByte(Number)
                Packet(2) = CByte(Count)
                Dim Offset As Integer = (Number - 1) * m_DATABYTES
                Array.Copy(Data, Offset, Packet, 3, Math.Min(m_DATABYTES, Data.Length - Offset))
                Replies.Add(Packet)
            Next
        End Sub

        Private Function PiRead(ByVal Name As String) As Byte()
            Return File.ReadAllBytes(Path.Combine(m_Folder, Name))
        End Function

        ''' <summary>
        ''' Replaces the file whole, so that another process never reads half of it.
        ''' </summary>
        Private Sub PiWrite(ByVal Name As String, ByVal Data() As Byte)
            Dim strFile As String = Path.Combine(m_Folder, Name)
            File.WriteAllBytes(strFile & ".new", Data)
            File.Replace(strFile & ".new", strFile, Nothing)
        End Sub
#End Region

    End Class

End Namespace
