<Collection("Module")>
Public Class CalibrationTests
    Private ReadOnly Sim As SimModule

    Public Sub New(ByVal sim As SimModule)
        Me.Sim = sim
    End Sub

    Friend Shared Sub EnterPassword(ByVal f As Form)
        Dim pw = CType(f, Global.HP16S100.InPW)
        pw.PasswordTextBox.Text = "1234"
        pw.OK.PerformClick()
    End Sub

    <Fact>
    Public Sub CalibrationWritesCyclesAndRefusesTooLargeCorrection()
        Dim main = ProgramTests.Start("DataAdjust")
        Dim page = CType(Common.fr, Global.HP16S100.frm_Adjust)
        Try
            Using d As New Dialogs With {.OnForm = AddressOf EnterPassword}
                page.NumericUpDown3.Value = 345
                page.Button26.PerformClick()
                Assert.True(Dialogs.WaitFor(Function() Global.HP16S100.RealTimeData(4) = 345))
                Assert.True(Dialogs.WaitFor(Function() Global.HP16S100.JZSJData.Any(Function(v) v <> 0)))
                page.NumericUpDown9.Value = page.NumericUpDown9.Maximum
                page.Button7.PerformClick()
                Assert.True(Dialogs.WaitFor(Function() d.Texts.Count = 1))
                Assert.Equal(Global.HP16S100.Info(Global.HP16S100.info_Text.误差太大_不能写入), d.Texts(0))
                Assert.Equal(0UI, Common.ComCmd.WriteJZData)
            End Using
        Finally
            ProgramTests.Quit(main)
        End Try
    End Sub

    <Fact>
    Public Sub DateTimePageSetsModuleClockToPcClock()
        Sim.Send("set 210 2020")
        Dim main = ProgramTests.Start("TimeAdjust")
        Try
            Using d As New Dialogs With {.OnForm = AddressOf EnterPassword}
                Assert.True(Dialogs.WaitFor(Function() Global.HP16S100.RealTimeData(80) = 2020))
                CType(Common.fr, Global.HP16S100.Frm_DateTime).Button1.PerformClick()
                Assert.True(Dialogs.WaitFor(Function() Global.HP16S100.RealTimeData(80) = Now.Year And Global.HP16S100.RealTimeData(81) = Now.Month And Global.HP16S100.RealTimeData(82) = Now.Day))
            End Using
        Finally
            ProgramTests.Quit(main)
        End Try
    End Sub
End Class
