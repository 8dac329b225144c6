''' <summary>
''' Unit tests of Common's helpers that need no module: the Modbus CRC, 16- and 32-bit conversions
''' and their text forms, curve loading into a grid, the error log, the EditConfig_ control, and USB
''' reports over a PtyPair. SettingsTests, in the same file, saves the settings file, reads it back,
''' and reads again once the file has been deleted.
''' </summary>
Public Class LibraryTests
    <Fact>
    Public Sub Calc_CRC_GivesModbusCrc()
        ' Both CRC bytes start at FF. Feeding 01 03 00 00 00 0A must leave CRCL = C5 and CRCH =
        ' CD, the low byte first, as in the frame that the USB test sends.
        Common.CRCH = &HFF
        Common.CRCL = &HFF
        For Each b As Byte In New Byte() {1, 3, 0, 0, 0, &HA}
            Common.Calc_CRC(b)
        Next
        Assert.Equal(&HC5, CInt(Common.CRCL))
        Assert.Equal(&HCD, CInt(Common.CRCH))
    End Sub
    <Fact>
    Public Sub ValueConversions()
        ' The 16-bit conversions reinterpret the bits: FFFF is -1, 8000 is -32768 and -1 is 65535.
        ' CU16toInt32 puts the first word high, so 1 and 2 give 65538. 7FFF/FFFF and 7FFF/FFFE
        ' come back as the marker texts "++++" and "####".
        Assert.Equal(-1S, Common.Cint16(&HFFFF))
        Assert.Equal(Short.MinValue, Common.Cint16(&H8000))
        Assert.Equal(65535US, Common.Cuint16(-1))
        Assert.Equal(-1, Common.Cint32(&HFFFFFFFFUI))
        Assert.Equal("65538", Common.CU16toInt32(1, 2))
        Assert.Equal("++++", Common.CU16toInt32(&H7FFF, &HFFFF))
        Assert.Equal("####", Common.CU16toInt32(&H7FFF, &HFFFE))
        ' GetMonitorValue reads the word as signed and places the given number of decimals: FF9C
        ' is -100, so one decimal gives "-10.0". 7FFF and 7FFE give the same markers as above.
        Assert.Equal("-10.0", Common.GetMonitorValue(&HFF9C, 1))
        Assert.Equal("12.34", Common.GetMonitorValue(1234, 2))
        Assert.Equal("-100", Common.GetMonitorValue(&HFF9C))
        Assert.Equal("++++", Common.GetMonitorValue(&H7FFF, 1))
        Assert.Equal("####", Common.GetMonitorValue(&H7FFE))
        ' 25 °C is 77 °F. 250 kPa gives 2.50 bar and 36.25 psi, and FFEC taken as signed is -20
        ' kPa.
        Assert.Equal("25°C , 77°F", Common.GetTempValue(25))
        Assert.Equal("250kPa , 2.50 bar , 36.25 psi", Common.GetPressValue(250))
        Assert.Equal("-20kPa , -0.20 bar , -2.90 psi", Common.GetPressValue(&HFFEC))
        ' &H4 has bit 2 set and bit 1 clear.
        Assert.True(Common.BitByteN(&H4, 2))
        Assert.False(Common.BitByteN(&H4, 1))
        Assert.True(Common.BitByteN(1, 16))
    End Sub

    <Fact>
    Public Sub CurveGridFillsFromThePassedDocument()
        Dim doc As New Xml.XmlDocument
        ' Each "(x,y)" point string becomes a Point in the row's CurveInfo Tag, and the curve's
        ' Name goes to column 2.
        doc.LoadXml("<Curves><Curve><PressCurve><C><Name>P1</Name><Point><P>(0,10)</P><P>(5,20)</P></Point></C></PressCurve></Curve></Curves>")
        Dim grid As New DataGridView With {.ColumnCount = 4}
        Mod_Curve.AddData(doc, grid)
        Assert.Equal("P1", grid(2, 0).Value)
        Assert.Equal(New Drawing.Point(5, 20), CType(grid.Rows(0).Tag, Common.CurveInfo).PointXY(1))
    End Sub

    <Fact>
    Public Sub ExceptionMessageGoesToTheErrorLog()
        ' With True, debugPrint writes the message to Error.txt under AllUsersApplicationData. The
        ' GUID makes the text unique to this run.
        Dim file As String = FileIO.SpecialDirectories.AllUsersApplicationData & "\Error.txt"
        Dim msg As String = "fault " & Guid.NewGuid().ToString()
        Common.debugPrint(msg, True)
        Try
            Assert.Contains(msg, System.IO.File.ReadAllText(file))
        Finally
            System.IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub EditConfigShowsScaledValueAndTakesUserChange()
        ' CNTScale 10 with one decimal shows CValue 1234 as 123.4 in the NumericUpDown.
        Dim row As New EditConfig_ With {.CNTScale = 10, .CNumMin = 1, .CNumMax = 600, .CNumPoint = 1, .CTrackMin = 10, .CTrackMax = 6000, .CUnit = "Ah"}
        Dim raised As Integer = 0
        AddHandler row.CValueChange, Sub(s, e) raised += 1
        row.CValue = 1234
        Dim num As NumericUpDown = row.Controls.OfType(Of NumericUpDown)().Single()
        Assert.Equal(123.4D, num.Value)
        Assert.Equal("123.4Ah", row.CView)
        ' Setting the same 1234 again still raises CValueChange, so the count reaches 2.
        row.CValue = 1234
        Assert.Equal(2, raised)
        ' A user change to 55.5 is scaled back to 555 and raises the third event.
        num.Value = 55.5D
        Assert.Equal(555L, row.CValue)
        Assert.Equal("55.5Ah", row.CView)
        Assert.Equal(3, raised)
    End Sub

    <Fact>
    Public Sub UsbReportsCrossTheDevice()
        ' PtyPair joins EndA, opened as the USB device path, and EndB, which the test opens with a
        ' 1-byte buffer to act as the device.
        Using pty As New PtyPair, device As New System.IO.FileStream(pty.EndB, System.IO.FileMode.Open, System.IO.FileAccess.ReadWrite, System.IO.FileShare.ReadWrite, 1)
            USB_HID_HEM.DevicePath = pty.EndA
            Assert.True(USB_HID_HEM.Open())
            Dim frame() As Byte = {1, 3, 0, 0, 0, &HA, &HC5, &HCD}
            ' WriteReport sends 193 bytes: report ID 0, then the 8-byte frame, then zeros. The
            ' read loop collects all 193 bytes, since one Read may return fewer.
            Assert.Equal(193, USB_HID_HEM.WriteReport(frame))
            Dim report(192) As Byte
            Dim got As Integer = 0
            While got < 193
                got += device.Read(report, got, 193 - got)
            End While
            Assert.Equal(0, CInt(report(0)))
            Assert.Equal(frame, report.Skip(1).Take(8).ToArray())
            Assert.True(report.Skip(9).All(Function(b) b = 0))
            Dim reply(6) As Byte
            ' No report has come in yet, so ReadReport must return False.
            Assert.False(USB_HID_HEM.ReadReport(reply))
            ' Byte 2 is the frame's function code. Setting it to 6 makes the echoed report
            ' distinct, and the reply must be the 7 bytes after the report ID.
            report(2) = 6
            device.Write(report, 0, 193)
            device.Flush()
            Dim sw = Stopwatch.StartNew()
            ' This polls for up to 2 seconds until the reply has arrived.
            While Not USB_HID_HEM.ReadReport(reply) And sw.ElapsedMilliseconds < 2000
            End While
            Assert.Equal(New Byte() {1, 6, 0, 0, 0, &HA, &HC5}, reply)
            USB_HID_HEM.Close()
        End Using
    End Sub
End Class

Public Class SettingsTests
    <Fact>
    Public Sub SettingsComeBackAndMissingFileKeepsDefaults()
        ' An existing settings file is copied aside here and moved back in Finally.
        Dim saved As String = Common.InitFileName() & ".keep"
        If System.IO.File.Exists(Common.InitFileName()) Then System.IO.File.Copy(Common.InitFileName(), saved, True)
        Try
            ' The values are saved, overwritten with others, and then read back, so each assert
            ' shows a value that came from the file.
            Common.PortName = "/dev/ttyX9" : Common._BaudRate = 19200 : Common.ModAddr = 7
            Common.Language = Common._Language.繁体中文 : Common.StartUpdate = False
            Common.SaveInitValue()
            Common.PortName = "" : Common._BaudRate = 9600 : Common.ModAddr = 1
            Common.Language = Common._Language.简体中文 : Common.StartUpdate = True
            Common.ReadInitValue()
            Assert.Equal("/dev/ttyX9", Common.PortName)
            Assert.Equal(19200, Common._BaudRate)
            Assert.Equal(7, CInt(Common.ModAddr))
            Assert.Equal(Common._Language.繁体中文, Common.Language)
            Assert.False(Common.StartUpdate)
            ' With the file gone, ReadInitValue must set StartUpdate back to True while PortName
            ' keeps "/dev/ttyX9".
            System.IO.File.Delete(Common.InitFileName())
            Common.ReadInitValue()
            Assert.True(Common.StartUpdate)
            Assert.Equal("/dev/ttyX9", Common.PortName)
        Finally
            System.IO.File.Delete(Common.InitFileName())
            If System.IO.File.Exists(saved) Then System.IO.File.Move(saved, Common.InitFileName())
            Common.ModAddr = 1
            Common.Language = Common._Language.简体中文
        End Try
    End Sub
End Class
