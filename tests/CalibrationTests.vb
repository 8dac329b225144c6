''' <summary>
''' Tests drive the program's calibration and date-time pages against the SimModule shared through
''' the "Module" collection. Each test starts the program on one page and answers its password
''' prompt through a Dialogs helper. It clicks page buttons and polls until the program's periodic
''' reads show the new register values. It quits the program in Finally so that a failed assertion
''' leaves no instance running.
''' </summary>
<Collection("Module")>
Public Class CalibrationTests
    Private ReadOnly Sim As SimModule

    ''' <summary>
    ''' xUnit passes in the single SimModule that the collection fixture creates, so every test in
    ''' the collection shares one serial connection.
    ''' </summary>
    Public Sub New(ByVal sim As SimModule)
        Me.Sim = sim
    End Sub

    Friend Shared Sub EnterPassword(ByVal f As Form)
        Dim pw = CType(f, Global.HP16S100.InPW)
        pw.PasswordTextBox.Text = "1234"
        pw.OK.PerformClick()
    End Sub

    ''' <summary>Clicks a button of the calibration page and waits until Case 9 has written its value and the poll shows it.</summary>
    Private Shared Sub SetAndWait(ByVal button As Button, ByVal shown As Func(Of Boolean))
        button.PerformClick()
        ' A nonzero WriteJZData right after the click shows that a write was queued. The wait
        ' below then needs it back at 0, meaning the write finished, before checking the polled
        ' value.
        Assert.NotEqual(0UI, Common.ComCmd.WriteJZData)
        Assert.True(Dialogs.WaitFor(Function() Common.ComCmd.WriteJZData = 0 AndAlso shown()), button.Name)
    End Sub

    <Fact>
    Public Sub VoltageCalibrationWritesFactorAndRefusesFarOffReference()
        Dim main = ProgramTests.Start("DataAdjust")
        Dim page = CType(Common.fr, Global.HP16S100.frm_Adjust)
        Try
            Using d As New Dialogs With {.OnForm = AddressOf EnterPassword}
                ' The baseline factor must be read back first, so the later comparisons have a
                ' known starting point.
                Assert.True(Dialogs.WaitFor(Function() Global.HP16S100.JZSJData(0) = 24354))
                Dim volt As Decimal = Global.HP16S100.RealTimeData(1) / 100
                page.NumericUpDown1.Value = Math.Round(volt / 2, 2)
                page.Button1.PerformClick()
                Assert.True(Dialogs.WaitFor(Function() d.Texts.Count = 1))
                Assert.Equal(Global.HP16S100.Info(Global.HP16S100.info_Text.误差太大_不能写入), d.Texts(0))
                Assert.Equal(0UI, Common.ComCmd.WriteJZData)
                ' A reference of 0.9 times the measured voltage is accepted. The factor should
                ' scale inversely: 24354 / 0.9 ≈ 27060, within a tolerance of 100.
                Dim reference As Decimal = Math.Round(volt * 0.9D, 2)
                page.NumericUpDown1.Value = reference
                SetAndWait(page.Button1, Function() Math.Abs(Global.HP16S100.JZSJData(0) - 24354 / 0.9) < 100)
                ' The polled voltage must then match the reference to within 1%.
                Assert.True(Dialogs.WaitFor(Function() Math.Abs(Global.HP16S100.RealTimeData(1) / 100 - reference) < reference / 100))
                ' Button11 must bring the factor back to 24354.
                SetAndWait(page.Button11, Function() Global.HP16S100.JZSJData(0) = 24354)
            End Using
        Finally
            ProgramTests.Quit(main)
        End Try
    End Sub

    ''' <summary>Open-circuit corrections, the two pull-up calibrations, remaining capacity, cycle count and hardware version.</summary>
    <Fact>
    Public Sub EachSetButtonWritesItsRegister()
        Dim main = ProgramTests.Start("DataAdjust")
        Dim page = CType(Common.fr, Global.HP16S100.frm_Adjust)
        Try
            Using d As New Dialogs With {.OnForm = AddressOf EnterPassword}
                Assert.True(Dialogs.WaitFor(Function() Global.HP16S100.JZSJData(0) <> 0))
                SetAndWait(page.Button20, Function() Global.HP16S100.JZSJData(8) = 1)
                SetAndWait(page.Button21, Function() Global.HP16S100.JZSJData(10) = 1)
                SetAndWait(page.Button22, Function() Global.HP16S100.JZSJData(12) = 1)
                ' The displayed value is two 16-bit words, high × 65536 + low. For example, words
                ' 1 and 100 with +50 give 65686, and register 15 should receive only the offset,
                ' 50.
                page.NumericUpDown9.Value = Global.HP16S100.RealTimeData(67) * 65536 + Global.HP16S100.RealTimeData(66) + 50
                SetAndWait(page.Button7, Function() Global.HP16S100.JZSJData(15) = 50)
                page.NumericUpDown10.Value = Global.HP16S100.RealTimeData(69) * 65536 + Global.HP16S100.RealTimeData(68) - 30
                ' Cint16 reads the register as signed, so a −30 offset appears as −30, not 65506.
                SetAndWait(page.Button9, Function() Common.Cint16(Global.HP16S100.JZSJData(17)) = -30)
                page.NumericUpDown14.Value = 42.5D
                ' 42.5 is expected as 4250 in hundredths, give or take 5.
                SetAndWait(page.Button30, Function() Math.Abs(Global.HP16S100.RealTimeData(2) - 4250) <= 5)
                page.NumericUpDown3.Value = 345
                SetAndWait(page.Button26, Function() Global.HP16S100.RealTimeData(4) = 345)
                page.NumericUpDown15.Value = 2.5D
                page.Button33.PerformClick()
                Assert.True(Dialogs.WaitFor(Function() Common.ComCmd.WriteJZData = 0))
                Common.ComCmd.isOpen = False
                ' This reads register &H2704 back directly, expecting 25 for the entered 2.5.
                Assert.True(Common.ReadWriteData(1, 3, &H2704, 1))
                Assert.Equal(25US, Common.InData(0))
                Assert.Empty(d.Texts)
            End Using
        Finally
            ProgramTests.Quit(main)
        End Try
    End Sub

    <Fact>
    Public Sub DateTimePageSetsModuleClockToPcClock()
        ' The module clock is first set to a 2020 date, so that matching the PC clock afterwards
        ' can only come from the page's write.
        For Each line In {"set 210 2020", "set 211 2", "set 212 3", "set 214 4", "set 215 5", "set 216 6"}
            Sim.Send(line)
        Next
        Dim main = ProgramTests.Start("TimeAdjust")
        Dim moduleClock = Function() New Date(Global.HP16S100.RealTimeData(80), Global.HP16S100.RealTimeData(81), Global.HP16S100.RealTimeData(82), Global.HP16S100.RealTimeData(84), Global.HP16S100.RealTimeData(85), Global.HP16S100.RealTimeData(86))
        Try
            Using d As New Dialogs With {.OnForm = AddressOf EnterPassword}
                Assert.True(Dialogs.WaitFor(Function() moduleClock().Year = 2020))
                CType(Common.fr, Global.HP16S100.Frm_DateTime).Button1.PerformClick()
                Assert.True(Dialogs.WaitFor(Function() Math.Abs((Now - moduleClock()).TotalSeconds) < 5))
                ' Register 83 holds the day of week, compared as the numeric DayOfWeek value.
                Assert.Equal(CInt(Now.DayOfWeek), CInt(Global.HP16S100.RealTimeData(83)))
            End Using
        Finally
            ProgramTests.Quit(main)
        End Try
    End Sub
End Class
