''' <summary>Read and write the module's configuration, save and open it as a file, the module address.</summary>
<Collection("Module")>
Public Class ConfigTests
    ''' <summary>
    ''' This is the fixture shared by the "Module" collection, which xUnit passes to the
    ''' constructor. The tests use it to send "set" commands that change module registers directly.
    ''' </summary>
    Private ReadOnly Sim As SimModule

    Public Sub New(ByVal sim As SimModule)
        Me.Sim = sim
    End Sub

    ''' <summary>Menu Read configuration: RConfig, then the cycle reads the three blocks.</summary>
    Private Shared Sub Read(ByVal d As Dialogs)
        ' Setting RConfig only requests the read; the program's cycle carries it out. The wait
        ' ends when the Dialogs instance has captured the completion text, within WaitFor's
        ' default 20 seconds, so callers must keep d alive for the whole call.
        Common.ComCmd.RConfig = True
        Assert.True(Dialogs.WaitFor(Function() d.Texts.Contains(Global.HP16S100.Info(Global.HP16S100.info_Text.读取配置完成))))
    End Sub

    ''' <summary>The stand-in's configuration blocks, read back past the program (the cycle paused).</summary>
    Private Shared Function Regs() As List(Of UShort)
        ' isOpen is cleared while the helper sends its own requests, so they do not run alongside
        ' the program's cycle. It is set back to True before returning.
        Common.ComCmd.isOpen = False
        Dim r As New List(Of UShort)
        ' The blocks are read in this order and joined, so an index into the result runs across
        ' Module, then Battery, then Protect. The tests below show 22 Module and 14 Battery
        ' registers, so Protect starts at 36.
        For Each b In {Global.HP16S100.BigConfig_Module, Global.HP16S100.BigConfig_Battery, Global.HP16S100.BigConfig_Protect}
            ' This uses function 3 at address 1, starting at the block's Addr. Only the first
            ' ConfigList.Count words of InData belong to this reply, which is why Take follows.
            Assert.True(Common.ReadWriteData(1, 3, b.Addr, b.ConfigList.Count))
            r.AddRange(Common.InData.Take(b.ConfigList.Count))
        Next
        Common.ComCmd.isOpen = True
        Return r
    End Function

    <Fact>
    Public Sub ReadFillsConfigurationAndOpenPage()
        Dim main = ProgramTests.Start("ChargeOver")
        Try
            Using d As New Dialogs
                Read(d)
                ' Skip(36) drops the Module and Battery registers. What remains, the Protect block
                ' as the module holds it, must equal the values the program parsed into its
                ' ConfigList.
                Assert.Equal(Regs().Skip(36), Global.HP16S100.BigConfig_Protect.ConfigList.Select(Function(c) c.IndataValue))
                ' 3500 is the same value that the write test's Finally puts back with "set 2301
                ' 3500".
                Assert.Equal(3500L, CType(Common.fr, Global.HP16S100.Frm_ChargeOver).EditConfig_1.CValue)
            End Using
        Finally
            ProgramTests.Quit(main)
        End Try
    End Sub

    <Fact>
    Public Sub WriteSendsOnlyTheChangedValueAndOnlyWithThePassword()
        Dim main = ProgramTests.Start("ChargeOver")
        Try
            Using d As New Dialogs
                Read(d)
                Dim before = Regs()
                ' Only the page is changed here; nothing goes to the module until WConfig is
                ' raised.
                CType(Common.fr, Global.HP16S100.Frm_ChargeOver).EditConfig_1.CValue = 3520
                ' Leaving for the Battery page and coming back checks that the edited 3520
                ' survives a page switch before any write happens.
                ProgramTests.Go(main, "Battery")
                ProgramTests.Go(main, "ChargeOver")
                Assert.Equal(3520L, CType(Common.fr, Global.HP16S100.Frm_ChargeOver).EditConfig_1.CValue)
                ' OnForm is armed before WConfig is raised, so the password dialog is filled and
                ' confirmed when it appears. BeginInvoke defers the clicks until the dialog's
                ' modal loop is running. If OK leaves DialogResult at None, Cancel is clicked so
                ' the dialog still closes and the wait can end.
                Dim answer = Sub(pw As String)
                                 d.OnForm = Sub(f) f.BeginInvoke(Sub()
                                                                     Dim dlg = CType(f, Global.HP16S100.InPW)
                                                                     dlg.PasswordTextBox.Text = pw
                                                                     dlg.OK.PerformClick()
                                                                     If dlg.DialogResult = DialogResult.None Then dlg.Cancel.PerformClick()
                                                                 End Sub)
                                 Common.ComCmd.WConfig = True
                                 ' This returns once the cycle has cleared WConfig, whether the
                                 ' write was accepted or refused.
                                 Assert.True(Dialogs.WaitFor(Function() Not Common.ComCmd.WConfig))
                             End Sub
                answer("1111")
                Assert.Equal(Global.HP16S100.Info(Global.HP16S100.info_Text.密码错误或无权操作), d.Texts.Last())
                ' A wrong password must leave every register exactly as it was before.
                Assert.Equal(before, Regs())
                answer("1234")
                Assert.Equal(Global.HP16S100.Info(Global.HP16S100.info_Text.模块配置写入完成), d.Texts.Last())
                ' Index 22 + 14 + 1 = 37 is entry 1 of the Protect block. Only that one register
                ' may change to 3520, which shows that only the edited value was sent.
                before(22 + 14 + 1) = 3520
                Assert.Equal(before, Regs())
            End Using
        Finally
            ' This runs even after a failed assert, so later tests still find 3500 in that
            ' register.
            Sim.Send("set 2301 3500")
            ProgramTests.Quit(main)
        End Try
    End Sub

    <Fact>
    Public Sub SaveThenOpenGivesThePageBackAndRefusesOtherFiles()
        Dim main = ProgramTests.StartProgram(1)
        Dim ctl As New Global.HP16S100.HP16S100("HP16S100")
        ' GetTempFileName creates an empty file. The test saves beside it under the same name plus
        ' ".hgm", and later overwrites the bare name with foreign XML.
        Dim file = System.IO.Path.GetTempFileName()
        Try
            Using d As New Dialogs
                Dim page = CType(Common.fr, Global.HP16S100.Frm_Module)
                page.CheckBox1.Checked = True
                page.EditConfig_5.CValue = -150
                ' A save to the ".hgm" name must succeed, while the same base with ".txt" below
                ' must return False.
                Assert.True(ctl.SaveFile(file & ".hgm"))
                ' These values differ from the saved ones, so LoadFile can be seen restoring the
                ' checkbox and the -150.
                page.CheckBox1.Checked = False
                page.EditConfig_5.CValue = 200
                Assert.True(ctl.LoadFile(file & ".hgm"))
                Assert.True(page.CheckBox1.Checked)
                Assert.Equal(-150L, page.EditConfig_5.CValue)
                Assert.False(ctl.SaveFile(file & ".txt"))
                ' This writes XML of another shape to a name without ".hgm", which LoadFile must
                ' refuse.
                System.IO.File.WriteAllText(file, "<Controller><Config/></Controller>")
                Assert.False(ctl.LoadFile(file))
            End Using
        Finally
            ' The two shared flags and the port are put back, so later tests in the collection
            ' start from the same state.
            Global.HP16S100.IFWriteContrPassword = False
            Global.HP16S100.ReadValueFlag = False
            main.Close()
            System.IO.File.Delete(file)
            System.IO.File.Delete(file & ".hgm")
            Common.COM.Open()
        End Try
    End Sub

    <Fact>
    Public Sub AddressSetMovesModuleAndLink()
        Dim main = ProgramTests.Start("Module")
        Try
            Dim page = CType(Common.fr, Global.HP16S100.Frm_Module)
            ' Button4 starts the address change to 5. The wait ends when the cycle has reset
            ' WirteAddress to 0 and ModAddr is 5.
            page.ComboBox7.SelectedIndex = 0
            page.EditConfig_3.CValue = 5
            page.Button4.PerformClick()
            Assert.True(Dialogs.WaitFor(Function() Common.ComCmd.WirteAddress = 0 And Common.ModAddr = 5))
            ' With the cycle held off, register 2019 is read at the new address 5. Reading back 5
            ' shows that the module itself moved, not only the program's setting.
            Common.ComCmd.isOpen = False
            Assert.True(Common.ReadWriteData(5, 3, 2019, 1))
            Assert.Equal(5US, Common.InData(0))
        Finally
            ' Function 6 at address 5, register 2019, is sent even after a failure, and its result
            ' is not checked.
            Common.ReadWriteData(5, 6, 2019, 1)
            ProgramTests.Quit(main)
        End Try
    End Sub
    ''' <summary>Factory Data Reset on the calibration page: coil 8 with AA55, then Read shows the defaults.</summary>
    <Fact>
    Public Sub FactoryResetRestoresDefaults()
        ' The register starts at 3520, so a reset to the 3500 default can be seen.
        Sim.Send("set 2301 3520")
        Dim main = ProgramTests.Start("DataAdjust")
        Try
            Using d As New Dialogs
                CType(Common.fr, Global.HP16S100.frm_Adjust).Button50.PerformClick()
                ' The reset is finished when the cycle has set RemoteControl back to 0. Read then
                ' fetches the blocks, so entry 1 of Protect shows the value after the reset.
                Assert.True(Dialogs.WaitFor(Function() Common.ComCmd.RemoteControl = 0))
                Read(d)
                Assert.Equal(3500L, CLng(Global.HP16S100.BigConfig_Protect.ConfigList(1).IndataValue))
            End Using
        Finally
            ProgramTests.Quit(main)
        End Try
    End Sub
End Class
