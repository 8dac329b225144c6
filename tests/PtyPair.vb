''' <summary>A socat pty pair: the cable between the program and a stand-in.</summary>
Public Class PtyPair
    Implements IDisposable
    Public ReadOnly EndA As String
    Public ReadOnly EndB As String
    Private ReadOnly Socat As Process

    Public Sub New()
        ' A fresh GUID-named directory for each pair keeps the link names of separate pairs apart.
        Dim dir As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "pty" & Guid.NewGuid().ToString("N"))
        System.IO.Directory.CreateDirectory(dir)
        EndA = System.IO.Path.Combine(dir, "a")
        EndB = System.IO.Path.Combine(dir, "b")
        ' socat creates two raw pseudo-terminals with echo off and symlinks them at EndA and EndB.
        ' Bytes written to one end are read at the other.
        Socat = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & EndA & " pty,raw,echo=0,link=" & EndB) With {.UseShellExecute = False})
        ' socat creates the links asynchronously, so the constructor blocks until both exist.
        While Not (System.IO.File.Exists(EndA) And System.IO.File.Exists(EndB))
            Threading.Thread.Sleep(50)
        End While
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Socat.Kill()
    End Sub
End Class

''' <summary>A device on the far end of a pty pair, with the program's serial port opened on the near end: each 8-byte request gets Reply(request).</summary>
Public Class FakeDevice
    Implements IDisposable
    Private ReadOnly Cable As New PtyPair
    Private ReadOnly Device As System.IO.FileStream

    Public Sub New(ByVal reply As Func(Of Byte(), Byte()))
        ' A buffer size of 1 keeps FileStream from holding replies back in its own buffer.
        Device = New System.IO.FileStream(Cable.EndB, System.IO.FileMode.Open, System.IO.FileAccess.ReadWrite, System.IO.FileShare.ReadWrite, 1)
        Dim serve As New Threading.Thread(Sub()
                                              Dim request(7) As Byte
                                              Try
                                                  While True
                                                      Dim got As Integer = 0
                                                      ' A read on a pty can return fewer bytes than asked
                                                      ' for, so the loop accumulates until a full 8-byte
                                                      ' request is in hand.
                                                      While got < 8
                                                          got += Device.Read(request, got, 8 - got)
                                                      End While
                                                      Dim answer = reply(request)
                                                      Device.Write(answer, 0, answer.Length)
                                                      Device.Flush()
                                                  End While
                                              Catch ex As Exception
                                              End Try
                                          End Sub) With {.IsBackground = True}
        serve.Start()
        ' SerialPort does not allow PortName to change while the port is open, so the port is
        ' closed first.
        If Common.COM.IsOpen Then Common.COM.Close()
        Common.COM.PortName = Cable.EndA
        Common.COM.Open()
        Common.Com_Err = False
    End Sub

    ''' <summary>The bytes followed by their Modbus CRC.</summary>
    Public Shared Function Frame(ByVal ParamArray bytes() As Byte) As Byte()
        ' Both CRC registers start at FF, the Modbus initial value. Calc_CRC folds in each byte,
        ' and the low byte is appended before the high byte, so Frame(1, 3) returns four bytes.
        Common.CRCH = &HFF
        Common.CRCL = &HFF
        For Each b As Byte In bytes
            Common.Calc_CRC(b)
        Next
        Return bytes.Concat({Common.CRCL, Common.CRCH}).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' COM closes first, then the device stream, which ends the serving thread through an
        ' exception, and finally socat.
        Common.COM.Close()
        Device.Dispose()
        Cable.Dispose()
    End Sub
End Class
