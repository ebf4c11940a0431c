''' <summary>
''' Lists the message IDs sent to the device, with values 1 to &amp;HB. Each receive ID in
''' SDRxMessages up to &amp;H8A equals a value here plus &amp;H80; for example, LoggedDataRequest is
''' 2 and LoggedData is &amp;H82. The three byte-array fields are Protected Friend, so other code in
''' the assembly can read and set them.
''' </summary>
Public Class SDTxMessages
#Region "Constructors"
#End Region
#Region "Structures, Enumerations and Types"
    Public Enum eTxMessageID
        PeriodicDataRequest = &H1
        LoggedDataRequest = &H2
        DeviceConfigurationDataRequest = &H3
        LoggedData = &H4
        DeviceConfigurationData = &H5
        GaugeConfigurationDataRequest = &H6
        GaugeConfigurationData = &H7
        ClearLogRequest = &H8
        AlarmTestRequest = &H9
        EnterBootloaderRequest = &HA
        ResetToFactoryRequest = &HB
    End Enum
#End Region
#Region "Events and Delegates"
#End Region
#Region "Constants"
#End Region
#Region "Fields and Private Properties"
    Protected Friend m_LoggedDataBuffer() As Byte
    Protected Friend m_DeviceConfigurationDataBuffer() As Byte
    Protected Friend m_GaugeConfigurationDataBuffer() As Byte
#End Region
#Region "Protected Methods"
#End Region
#Region "Public Methods"
#End Region
#Region "Private Methods"
#End Region

End Class
