''' <summary>The module's stand-in (stubs/BmsSim) on its two cables, shared by the tests that talk to it.</summary>
Public Class SimModule
    Implements IDisposable
    Public ReadOnly Cable As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "sim" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Root As String = System.IO.Path.GetFullPath(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../.."))
    Private ReadOnly Sim As Process

    Public Sub New()
        Process.Start("bash", Root & "/stubs/cable.sh start " & Cable).WaitForExit()
        Sim = Process.Start(New ProcessStartInfo("mono", Root & "/stubs/BmsSim/bin/Debug/net48/BmsSim.exe --serial " & Cable & "/ttyBMS --usb " & Cable & "/usbBMS") With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        Sim.BeginOutputReadLine()
        Common.COM.PortName = Cable & "/ttyPC"
        Common.COM.BaudRate = 9600
        Common.COM.Open()
        Common.Com_Err = False
        Common.ModAddr = 1
        Threading.Thread.Sleep(1500)
    End Sub

    ''' <summary>A line on the stand-in's standard input, e.g. "set 104 1".</summary>
    Public Sub Send(ByVal line As String)
        Sim.StandardInput.WriteLine(line)
        Sim.StandardInput.Flush()
        Threading.Thread.Sleep(300)
    End Sub

    ''' <summary>The stand-in's flash image: the bytes the program wrote with function 10, in address order.</summary>
    Public Function Flash() As Byte()
        Send("flash " & Cable & "/flash")
        Return System.IO.File.ReadAllBytes(Cable & "/flash")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Common.COM.Close()
        Sim.Kill()
        Process.Start("bash", Root & "/stubs/cable.sh stop " & Cable).WaitForExit()
    End Sub
End Class

<CollectionDefinition("Module")>
Public Class ModuleCollection
    Implements ICollectionFixture(Of SimModule)
End Class
