' An OutputReport built for a CHIDDevice, which it keeps in m_HIDDev.
Imports UsbLibrary

Public Class CSDOutputReport
    Inherits OutputReport

    Private m_HIDDev As CHIDDevice

    Sub New(ByVal oDev As CHIDDevice)
        MyBase.New(oDev)
        m_HIDDev = oDev
    End Sub


End Class
