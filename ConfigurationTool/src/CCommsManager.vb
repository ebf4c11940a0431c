Imports System.Collections.Concurrent
Imports System.Threading

''' <summary>
''' Owns the active device. It connects it at start and tries again about once a second while it
''' is not connected, writes the queued messages in order on one background worker, and passes the
''' device's events on from the threads they arrive on.
''' </summary>
Public Class CCommsManager
#Region "Structures, Enumerations and Types"
    Public Enum DeviceTypes
        SafetyDevice
    End Enum
#End Region
#Region "Events and Delegates"
    Public Event MessageReceived(ByVal MessageID As System.Enum, ByVal oMessage As Object)
    Public Event StatusChanged()
#End Region
#Region "Constants"
    Private Const m_CONNECTRETRYINTERVAL As Integer = 1000 'ms
#End Region
#Region "Fields and Private Properties"
    Private WithEvents m_ActiveDevice As IDevice
    Private m_TxQueue As New BlockingCollection(Of System.Enum)
#End Region
#Region "Constructors"
    Public Sub New()
        m_ActiveDevice = New CSafetyDevice
        m_ActiveDevice.Connect()
        ' Background threads, so that they don't keep the program alive once the window closes.
        PiStartWorker(AddressOf PiConnectLoop)
        PiStartWorker(AddressOf PiWriteLoop)
    End Sub
#End Region
#Region "Public Methods"
    Public ReadOnly Property ActiveDevice() As IDevice
        Get
            Return m_ActiveDevice
        End Get
    End Property

    Public Sub QueueTxMessage(ByVal MessageID As System.Enum)
        m_TxQueue.Add(MessageID)
    End Sub
#End Region
#Region "Private Methods"
    Private Sub PiStartWorker(ByVal Work As ThreadStart)
        Dim oWorker As New Thread(Work)
        oWorker.IsBackground = True
        oWorker.Start()
    End Sub

    Private Sub PiConnectLoop()
        Do
            Thread.Sleep(m_CONNECTRETRYINTERVAL)
            If Not m_ActiveDevice.IsConnected Then m_ActiveDevice.Connect()
        Loop
    End Sub

    Private Sub PiWriteLoop()
        For Each MessageID As System.Enum In m_TxQueue.GetConsumingEnumerable()
            m_ActiveDevice.Write(MessageID)
        Next
    End Sub

    Private Sub PiHandleMessageReceived(ByVal MessageID As System.Enum, ByVal oMessage As Object) Handles m_ActiveDevice.MessageReceived
        RaiseEvent MessageReceived(MessageID, oMessage)
    End Sub

    Private Sub PiHandleStatusChanged() Handles m_ActiveDevice.StatusChanged
        RaiseEvent StatusChanged()
    End Sub
#End Region
End Class
