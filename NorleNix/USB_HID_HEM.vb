''' <summary>
''' The USB HID link to the module. A report is one report-ID byte (0) and 192 data bytes; the
''' Modbus frame starts at the first data byte and the rest is zero. On Linux DevicePath names a
''' hidraw-like character device, and a reader thread queues whole reports as they arrive.
''' </summary>
Public Module USB_HID_HEM
    Public Const ReportLength As Integer = 193

    Public DevicePath As String = ""

    Private Device As System.IO.FileStream
    Private Reader As System.Threading.Thread
    Private ReadOnly Reports As New System.Collections.Concurrent.ConcurrentQueue(Of Byte())

    Public Function Open() As Boolean
        Close()
        Try
            Device = New System.IO.FileStream(DevicePath, System.IO.FileMode.Open, System.IO.FileAccess.ReadWrite, System.IO.FileShare.ReadWrite, 1)
        Catch ex As Exception
            Device = Nothing
            Return False
        End Try
        Dim dummy() As Byte = Nothing
        While Reports.TryDequeue(dummy)
        End While
        Reader = New System.Threading.Thread(AddressOf ReadLoop)
        Reader.IsBackground = True
        Reader.Start(Device)
        Return True
    End Function

    Public Sub Close()
        If Device IsNot Nothing Then
            Try
                Device.Close()
            Catch ex As Exception
            End Try
            Device = Nothing
        End If
    End Sub

    Private Sub ReadLoop(ByVal state As Object)
        Dim stream As System.IO.FileStream = state
        Dim report(ReportLength - 1) As Byte
        Dim count As Integer = 0
        Try
            While True
                Dim n As Integer = stream.Read(report, count, ReportLength - count)
                If n <= 0 Then Exit While
                count += n
                If count = ReportLength Then
                    Reports.Enqueue(report)
                    report = New Byte(ReportLength - 1) {}
                    count = 0
                End If
            End While
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Writes one output report holding data; returns the bytes written, 0 on failure.</summary>
    Public Function WriteReport(ByVal data() As Byte) As Integer
        If Device Is Nothing OrElse data.Length > ReportLength - 1 Then Return 0
        Dim report(ReportLength - 1) As Byte
        Array.Copy(data, 0, report, 1, data.Length)
        Try
            Device.Write(report, 0, ReportLength)
            Device.Flush()
        Catch ex As Exception
            Return 0
        End Try
        Return ReportLength
    End Function

    ''' <summary>Non-blocking: True and data filled from the next input report when one has arrived.</summary>
    Public Function ReadReport(ByVal data() As Byte) As Boolean
        Dim report() As Byte = Nothing
        If Not Reports.TryDequeue(report) Then Return False
        Array.Copy(report, 1, data, 0, Math.Min(data.Length, ReportLength - 1))
        Return True
    End Function
End Module
