' Declares the contract for a device: connect and disconnect, write messages chosen by enum ID,
' events for status changes and incoming messages, plus identity properties.
Option Explicit On
Option Strict On

Public Interface IDevice

    Function Connect() As Boolean
    Sub Disconnect()

    Sub Write(ByVal MessageID As System.Enum)

    Event StatusChanged()
    ''' <summary>
    ''' Handlers receive the payload untyped, so they must cast oMessage according to MessageID.
    ''' </summary>
    Event MessageReceived(ByVal MessageID As System.Enum, ByVal oMessage As Object)

    ReadOnly Property Name() As String
    ReadOnly Property Version() As String
    ReadOnly Property DeviceType() As System.Enum
    ReadOnly Property IsConnected() As Boolean

    Property TxMessages() As SDTxMessages
    Property RxMessages() As SDRxMessages

End Interface
