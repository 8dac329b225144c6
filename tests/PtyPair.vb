''' <summary>A socat pty pair: the cable between the program and a stand-in.</summary>
Public Class PtyPair
    Implements IDisposable
    Public ReadOnly EndA As String
    Public ReadOnly EndB As String
    Private ReadOnly Socat As Process

    Public Sub New()
        Dim dir As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "pty" & Guid.NewGuid().ToString("N"))
        System.IO.Directory.CreateDirectory(dir)
        EndA = System.IO.Path.Combine(dir, "a")
        EndB = System.IO.Path.Combine(dir, "b")
        Socat = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & EndA & " pty,raw,echo=0,link=" & EndB) With {.UseShellExecute = False})
        While Not (System.IO.File.Exists(EndA) And System.IO.File.Exists(EndB))
            Threading.Thread.Sleep(50)
        End While
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Socat.Kill()
    End Sub
End Class
