' Stand-in for HIDBootloader.exe, the firmware loader started by ConfigurationTool
' (UCSafetyDevice.PiStartBootloader), which can't be had here. It loads no firmware: it prints
' the arguments that it was started with on one line and exits with code 0 (Main returns normally).

Module HIDBootloader

#Region "Entry point"

    ''' <summary>
    ''' Prints "HIDBootloader stand-in started with:" and each argument in square brackets, e.g.
    ''' "HIDBootloader stand-in started with: [Vid_04d8&amp;Pid_fb87] [Water Methanol Failsafe]".
    ''' </summary>
    Sub Main(ByVal args As String())
        Dim line As String = "HIDBootloader stand-in started with:"
        For Each a As String In args
            line &= " [" & a & "]"
        Next
        Console.WriteLine(line)
    End Sub

#End Region

End Module
