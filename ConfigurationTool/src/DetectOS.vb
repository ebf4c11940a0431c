''' <summary>
''' Names the operating system that the program runs on.
''' </summary>
Public Module DetectOS

    ''' <summary>
    ''' Platform, version and type, e.g. "Win32NT Vista 6.0.6002 64-bit". Windows Vista is
    ''' Windows NT 6.0.
    ''' </summary>
    Public Function GetOSPlatVerType() As String
        Dim oOS As OperatingSystem = Environment.OSVersion
        Dim strName As String = oOS.Platform.ToString()
        If oOS.Platform = PlatformID.Win32NT AndAlso oOS.Version.Major = 6 AndAlso oOS.Version.Minor = 0 Then
            strName &= " Vista"
        End If
        Return strName & " " & oOS.Version.ToString() & " " & If(Environment.Is64BitOperatingSystem, "64-bit", "32-bit")
    End Function

End Module
