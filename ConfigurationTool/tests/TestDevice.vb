Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A fresh copy of the safety device stand-in's factory image for each test, named by
''' SAFETY_DEVICE_DIR, and a message pump for the tests that drive the program's windows.
''' </summary>
Public NotInheritable Class TestDevice
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "safety-device-" & Guid.NewGuid().ToString("N"))

    Shared Sub New()
        ' The program saves its settings there instead of in the user's home.
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(Path.GetTempPath(), "ConfigurationTool.Tests"))
    End Sub

    Public Sub New()
        Directory.CreateDirectory(Folder)
        For Each strFile As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "device"))
            File.Copy(strFile, Path.Combine(Folder, Path.GetFileName(strFile)))
        Next
        Environment.SetEnvironmentVariable("SAFETY_DEVICE_DIR", Folder)
    End Sub

    Public Function Read(ByVal Name As String) As Byte()
        Return File.ReadAllBytes(Path.Combine(Folder, Name))
    End Function

    ''' <summary>
    ''' Replaces the file whole, as another process would, so that the device never reads half of it.
    ''' </summary>
    Public Sub Write(ByVal Name As String, ByVal Data() As Byte)
        File.WriteAllBytes(Path.Combine(Folder, Name & ".new"), Data)
        File.Replace(Path.Combine(Folder, Name & ".new"), Path.Combine(Folder, Name), Nothing)
    End Sub

    ''' <summary>
    ''' Pumps the window messages of this thread until Condition holds, and fails after Timeout ms.
    ''' </summary>
    Public Shared Sub WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Timeout As Integer = 5000)
        Dim oWatch As Stopwatch = Stopwatch.StartNew()
        Do Until Condition()
            If oWatch.ElapsedMilliseconds > Timeout Then Throw New TimeoutException("The condition did not hold within " & Timeout & " ms.")
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Runs Action on this thread and closes each modal window that it opens, as a user would.
    ''' </summary>
    Public Shared Sub CloseDialogs(ByVal Action As Action)
        Using oTimer As New System.Windows.Forms.Timer With {.Interval = 50}
            AddHandler oTimer.Tick, Sub()
                                        For Each oForm As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToArray()
                                            oForm.Close()
                                        Next
                                    End Sub
            oTimer.Start()
            Action()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("SAFETY_DEVICE_DIR", Nothing)
        Directory.Delete(Folder, True)
    End Sub

End Class
