''' <summary>
''' These tests share one SimModule fixture through the "Module" collection. In each test, Send sets
''' values on the BmsSim process, Connect opens the link from the Communication page and switches to
''' the Monitor page, and Cell reads values back from the grid. Disconnect always runs in a Finally
''' block. Because the fixture and Common's fields are shared across the collection, Disconnect must
''' put USB_Com, ModAddr, the open port and Com_Err back as the fixture set them, or later tests
''' would start on the wrong link.
''' </summary>
<Collection("Module")>
Public Class MonitorTests
    Private ReadOnly Sim As SimModule

    Public Sub New(ByVal sim As SimModule)
        Me.Sim = sim
    End Sub

    ''' <summary>Starts the program in English, connects from the Communication page, then opens the Monitor page.</summary>
    Private Function Connect(ByVal usb As Boolean, ByVal address As Integer) As Global.HP16S100.Form1
        ' Language 1 gives the English texts that the "COM OK" and "COM Error" assertions compare
        ' against.
        Dim main = ProgramTests.StartProgram(1)
        main.TreeView1.SelectedNode = main.TreeView1.Nodes.Find("Comm", True)(0)
        Dim page = CType(Common.fr, Global.HP16S100.Frm_Communication)
        ' Both paths are filled, so the same helper serves the serial and USB tests, and the radio
        ' buttons decide which path is used.
        page.ComboBox1.Text = Sim.Cable & "/ttyPC"
        page.TextBox1.Text = Sim.Cable & "/usbPC"
        page.RadioButton2.Checked = usb
        page.RadioButton1.Checked = Not usb
        page.NumericUpDown1.Value = address
        page.Button1.PerformClick()
        ' The link must be open before the Monitor page is selected; otherwise the later waits
        ' would time out instead of failing here.
        Assert.True(Common.ComCmd.isOpen)
        main.TreeView1.SelectedNode = main.TreeView1.Nodes.Find("Engine Status", True)(0)
        Return main
    End Function

    Private Sub Disconnect(ByVal main As Global.HP16S100.Form1)
        main.Close()
        Common.USB_Com = False
        Common.ModAddr = 1
        ' COM is reopened because the SimModule constructor left it open for every test in the
        ' collection.
        Common.COM.Open()
        Common.Com_Err = False
    End Sub

    Private Shared Function Cell(ByVal row As Integer) As String
        ' Column 1 holds the displayed values. Row 3 is compared with RealTimeData(1)/100 as
        ' volts, so a raw 1234 must show as "12.34V". Row 1 holds protection names.
        Return CStr(CType(Common.fr, Global.HP16S100.Frm_Monitor).DataGridView1(1, row).Value)
    End Function

    <Fact>
    Public Sub SerialLinkFillsMonitorAndWrongAddressShowsDashes()
        Sim.Send("set 134 77")
        Sim.Send("set 129 4321")
        Dim main = Connect(False, 1)
        Try
            ' WaitFor polls because the values reach the program asynchronously, not at the moment
            ' Connect returns.
            Assert.True(Dialogs.WaitFor(Function() Global.HP16S100.RealTimeData(4) = 77 And Global.HP16S100.BitData(29) = 4321))
            Assert.True(Dialogs.WaitFor(Function() Cell(3) = Format(Global.HP16S100.RealTimeData(1) / 100, "0.00") & "V"))
            Assert.Equal("COM OK", main.StatusLabel1.Text)
            main.TreeView1.SelectedNode = main.TreeView1.Nodes.Find("Comm", True)(0)
            Dim page = CType(Common.fr, Global.HP16S100.Frm_Communication)
            ' Address 9 differs from the fixture's ModAddr 1, so the module does not answer. The
            ' test expects ComData_Err to be set, and the grid and status label to fall back to
            ' "---" and "COM Error".
            page.NumericUpDown1.Value = 9
            page.Button1.PerformClick()
            Assert.True(Dialogs.WaitFor(Function() Common.ComData_Err))
            main.TreeView1.SelectedNode = main.TreeView1.Nodes.Find("Engine Status", True)(0)
            Assert.True(Dialogs.WaitFor(Function() Cell(3) = "---" And main.StatusLabel1.Text = "COM Error"))
        Finally
            Disconnect(main)
        End Try
    End Sub

    <Fact>
    Public Sub UsbLinkFillsMonitor()
        Sim.Send("set 134 78")
        Dim main = Connect(True, 1)
        Try
            Assert.True(Common.USB_Com)
            ' Checking Not ComData_Err confirms that replies over USB were accepted, not only that
            ' a value arrived.
            Assert.True(Dialogs.WaitFor(Function() Global.HP16S100.RealTimeData(4) = 78 And Not Common.ComData_Err))
            Assert.True(Dialogs.WaitFor(Function() Cell(3) = Format(Global.HP16S100.RealTimeData(1) / 100, "0.00") & "V"))
        Finally
            Disconnect(main)
        End Try
    End Sub

    <Fact>
    Public Sub ProtectionShowsByNameInMonitorAndRealTimeRecord()
        Sim.Send("set 104 1")
        Dim main = Connect(False, 1)
        Try
            ' The grid's protection text ends with a space, while the real-time record asserted
            ' below ends with "、".
            Assert.True(Dialogs.WaitFor(Function() Cell(1) = "Cell OverVolt "))
            Global.HP16S100.isWriteFile = False
            ' OnRealTimeEvent is called directly with Nothing arguments, with isWriteFile cleared
            ' first. The record it appends becomes the last entry of realTimeList.
            Global.HP16S100.OnRealTimeEvent(Nothing, Nothing)
            Assert.Equal("Cell OverVolt、", Global.HP16S100.realTimeList.Last().EventProtect)
        Finally
            ' The flag is cleared in Finally so later tests in the shared collection do not see
            ' the protection.
            Sim.Send("set 104 0")
            Disconnect(main)
        End Try
    End Sub
End Class
