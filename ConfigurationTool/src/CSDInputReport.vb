Imports UsbLibrary

Public Class CSDInputReport
    Inherits InputReport

    Sub New(ByVal oDev As HIDDevice)
        MyBase.New(oDev)
    End Sub

    ''' <summary>
    ''' Left empty. Received data reaches callers through CHIDDevice.HandleDataReceived, which
    ''' raises PiDataReceived.
    ''' </summary>
    Public Overrides Sub ProcessData()
        ' This function is called on a seperate thread each time a report is received
        ' Use if you don't need to access the UI from this routine
        ' Use Invoke if you do need to update the UI

    End Sub
End Class
