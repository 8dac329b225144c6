''' <summary>History (Frm_Event, Cases 7/8), real-time records (OnRealTimeEvent) and the black box (Frm_DataAnalysis, Cases 10/11) against the module's stand-in.</summary>
<Collection("Module")>
Public Class EventTests
    Implements IDisposable
    Private ReadOnly Sim As SimModule
    ''' <summary>
    ''' Each Old field captures a shared value when xUnit constructs the class for a test, and
    ''' Dispose writes them all back. A test's changes to the language, Common.fr, the password, the
    ''' error flag, the progress bar and the cancel button therefore do not reach the next test.
    ''' </summary>
    Private ReadOnly OldLanguage As Common._Language = Common.Language
    Private ReadOnly OldFr As Form = Common.fr
    Private ReadOnly OldPassword As UShort = Global.HP16S100.Define_HP16S100.SoftPassword
    Private ReadOnly OldErr As Boolean = Common.ComData_Err
    Private ReadOnly OldBar As ToolStripProgressBar = Common.ProgressBar
    Private ReadOnly OldCancel As Button = Common.BtnCancel

    Public Sub New(ByVal sim As SimModule)
        Me.Sim = sim
        ' The texts below are compared in Simplified Chinese, so the language is fixed here. New
        ' ProgressBar and BtnCancel objects are given to the code under test for the length of the
        ' test.
        Common.Language = Common._Language.简体中文
        Common.ProgressBar = New ToolStripProgressBar
        Common.BtnCancel = New Button
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Common.Language = OldLanguage
        Common.fr = OldFr
        Global.HP16S100.Define_HP16S100.SoftPassword = OldPassword
        Common.ComData_Err = OldErr
        Common.ProgressBar = OldBar
        Common.BtnCancel = OldCancel
    End Sub

    ''' <summary>Runs the program's cycle, as Form1's timer does, from the status poll on while the command is pending.</summary>
    Private Shared Sub Cycle(ByVal pending As Func(Of Boolean))
        ' WorkNum = 1 makes each Main_BigCycle call start from the status poll. At most 30 passes
        ' run, and the loop returns as soon as pending() is False. The final assert makes a
        ' command that never finishes fail the test instead of hanging.
        Global.HP16S100.Define_HP16S100.WorkNum = 1
        For n As Integer = 1 To 30
            If Not pending() Then Exit Sub
            Global.HP16S100.WorkMain_HP16S100.Main_BigCycle()
        Next
        Assert.False(pending())
    End Sub

    ''' <summary>Registers of the stand-in read through the link, apart from the code under test.</summary>
    Private Shared Function Regs(ByVal addr As Integer, ByVal n As Integer) As UShort()
        ' This uses function 3 at address 1. ToArray copies the first n words, so later reads that
        ' overwrite InData do not change the result.
        Assert.True(Common.ReadWriteData(1, 3, addr, n))
        Return Common.InData.Take(n).ToArray()
    End Function

    Private Shared Function ModuleDate() As String
        Dim c = Regs(210, 3)
        ' Registers 210 to 212 hold the year, month and day. The year is taken mod 100 and added
        ' to 2000, so 2024 and 24 both give 2024. Month 3 and day 7 then give "2024-03-07", the
        ' form the record fields are compared with.
        Return (2000 + c(0) Mod 100) & "-" & Format(c(1), "00") & "-" & Format(c(2), "00")
    End Function

    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        ' The result is depth first: each control is followed by all of its descendants. It is
        ' used to find the editable combo box and the Save button inside the save dialog.
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    <Fact>
    Public Sub HistoryReadFillsPageCancelKeepsReadRecordsClearEmptiesLog()
        Dim page As New Global.HP16S100.Frm_Event
        page.Show()
        ' The program's password is set to the value the module holds at register 2000, so the
        ' clear below is accepted.
        Global.HP16S100.Define_HP16S100.SoftPassword = Regs(2000, 1)(0)
        Using d As New Dialogs
            ' Emptying the module's log first leaves the two events made below as the only
            ' records.
            Assert.True(Global.HP16S100.Common_HP16S100.ClearEvent())
            Sim.Send("set 104 1")
            ' Register 131 is in hundredths of a volt (3512 gives 35.12). It is sampled while 104
            ' is 1, to compare with the first record's voltage.
            Dim volt As Double = Regs(131, 1)(0) / 100
            Sim.Send("set 104 0")
            Sim.Send("set 107 1")
            Sim.Send("set 107 0")
            ' With CancelFlag already set, the first read must end after one record and keep it in
            ' the grid. The second read must then show both records.
            Common.CancelFlag = True
            page.Button1.PerformClick()
            Cycle(Function() Common.ComCmd.ReadEventLog)
            Assert.Equal(1, page.DataGridView1.Rows.Count)
            page.Button1.PerformClick()
            Cycle(Function() Common.ComCmd.ReadEventLog)
            Assert.Equal(2, page.DataGridView1.Rows.Count)
            Assert.Contains("读历史记录成功", d.Texts)
            ' EventRecord(0) is the first event. Its date must match the module's date registers
            ' and its voltage must be within 0.05 of the sample. The expected texts keep their
            ' trailing space.
            With Global.HP16S100.Define_HP16S100.EventRecord(0)
                Assert.Equal(ModuleDate(), .EventYear & "-" & .EventMonth & "-" & .EventDay)
                Assert.Equal("单体过充 ", .EventProtect1)
                Assert.EndsWith("V", .EventVolt)
                Assert.InRange(CDbl(.EventVolt.TrimEnd("V"c)), volt - 0.05, volt + 0.05)
            End With
            ' Column 4 of row 1 holds the second event's 充电MOS故障 text.
            Assert.Equal("充电MOS故障 ", page.DataGridView1(4, 1).Value)
            page.Button2.PerformClick()
            ' The clear first shows a confirmation box, which Dialogs answers with OK. Its text is
            ' checked by its opening words.
            Assert.Contains(d.Texts, Function(t) t.StartsWith("此次操作将会从模块中彻底删除"))
            Cycle(Function() Common.ComCmd.ClrEventLog)
            Assert.Contains("清除历史记录成功", d.Texts)
            Assert.Equal(0, page.DataGridView1.Rows.Count)
        End Using
        ' Outside the page, a direct read confirms that the log is empty: HistotyTotalNum is 0,
        ' and EventRecord holds a single entry whose EventVolt is Nothing.
        Assert.True(Global.HP16S100.Common_HP16S100.ReadEventlog())
        Assert.Equal(0, Common.HistotyTotalNum)
        Assert.Null(Global.HP16S100.Define_HP16S100.EventRecord.Single().EventVolt)
        page.Close()
    End Sub

    <Fact>
    Public Sub RealTimeTicksWriteCsvAndALostLinkStopsTheSampling()
        ' The timer must exist before the start, stop and enabled calls below use it.
        Global.HP16S100.Mod_RealTimeEvent_HPS16100.initTimer_RealTime()
        ' The expected file is RealTimeLog\<date>\<hour>-<next hour>.csv, for example 14-15.csv at
        ' 14:xx. Deleting it first makes the line counts start from an empty file.
        Dim file As String = System.IO.Path.Combine(Application.StartupPath, "RealTimeLog", Now.ToString("yyyy-MM-dd"), Now.Hour & "-" & Now.AddHours(1).Hour & ".csv")
        System.IO.File.Delete(file)
        Global.HP16S100.Define_HP16S100.WorkNum = 1
        ' One cycle pass fills the live values that OnRealTimeEvent records.
        Global.HP16S100.WorkMain_HP16S100.Main_BigCycle()
        Dim volt As Double = Regs(131, 1)(0) / 100
        Global.HP16S100.Mod_RealTimeEvent_HPS16100.isWriteFile = True
        Try
            Global.HP16S100.Mod_RealTimeEvent_HPS16100.OnRealTimeEvent(Nothing, Nothing)
            Global.HP16S100.Mod_RealTimeEvent_HPS16100.OnRealTimeEvent(Nothing, Nothing)
            Dim lines = System.IO.File.ReadAllLines(file)
            ' Two calls give three lines: the header followed by one row per call.
            Assert.Equal(3, lines.Length)
            ' The header is RealTimeEvent_Item_C joined with commas plus a trailing comma.
            Assert.Equal(String.Join(",", Global.HP16S100.Mod_RealTimeEvent_HPS16100.RealTimeEvent_Item_C) & ",", lines(0))
            For i As Integer = 1 To 2
                Dim row = lines(i).Split(","c)
                ' Column 0 numbers the rows from 1. Column 5 is the voltage with a "V" suffix,
                ' matched to the sample within 0.05.
                Assert.Equal(CStr(i), row(0))
                Assert.InRange(CDbl(row(5).TrimEnd("V"c)), volt - 0.05, volt + 0.05)
            Next
            Dim count As Integer = Global.HP16S100.Mod_RealTimeEvent_HPS16100.realTimeList.Count
            ' With ComData_Err set, one tick must switch the timer off and add neither an entry to
            ' realTimeList nor a line to the CSV.
            Common.ComData_Err = True
            Global.HP16S100.Mod_RealTimeEvent_HPS16100.startTimer_RealTime()
            Global.HP16S100.Mod_RealTimeEvent_HPS16100.OnRealTimeEvent(Nothing, Nothing)
            Assert.False(Global.HP16S100.Mod_RealTimeEvent_HPS16100.timer_RealTimeEnabled())
            Assert.Equal(count, Global.HP16S100.Mod_RealTimeEvent_HPS16100.realTimeList.Count)
            Assert.Equal(3, System.IO.File.ReadAllLines(file).Length)
            ' Dispose, init and start must give an enabled timer again, so sampling can be
            ' restarted after a lost link.
            Global.HP16S100.Mod_RealTimeEvent_HPS16100.disposeTimer_RealTime()
            Global.HP16S100.Mod_RealTimeEvent_HPS16100.initTimer_RealTime()
            Global.HP16S100.Mod_RealTimeEvent_HPS16100.startTimer_RealTime()
            Assert.True(Global.HP16S100.Mod_RealTimeEvent_HPS16100.timer_RealTimeEnabled())
            Global.HP16S100.Mod_RealTimeEvent_HPS16100.stopTimer_RealTime()
        Finally
            ' The flag and the file are cleaned up even when an assert fails.
            Global.HP16S100.Mod_RealTimeEvent_HPS16100.isWriteFile = False
            System.IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub BlackBoxListsEventsShowsSnapshotsExportsAndClears()
        ' Clearing the black box first leaves the grid with just the two events made below.
        Assert.True(Global.HP16S100.Mod_MoreEvent_HP16S100.ClearMoreEvent())
        Dim page As New Global.HP16S100.Frm_DataAnalysis
        page.Show()
        ' Common.fr is pointed at this page before any command runs.
        Common.fr = page
        Dim export As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "evt-blackbox.csv")
        System.IO.File.Delete(export)
        Dim snapshots As Integer = 0, lastVolt As String = ""
        Using d As New Dialogs
            ' Two kinds of modal form are handled. A Frm_Data window has its row count and the
            ' last row's column 1 recorded, then it is closed. Any other form is taken as the save
            ' dialog: its editable combo box gets the export path and its Save button is clicked.
            d.OnForm = Sub(f)
                           If TypeOf f Is Global.HP16S100.Frm_Data Then
                               Dim rows = CType(f, Global.HP16S100.Frm_Data).DataGridView1
                               snapshots = rows.Rows.Count
                               lastVolt = rows(1, snapshots - 1).Value
                               f.Close()
                           Else
                               AllControls(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = export
                               AllControls(f).OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
                           End If
                       End Sub
            Sim.Send("set 104 1")
            Dim volt As Double = Regs(131, 1)(0) / 100
            Sim.Send("set 104 0")
            Sim.Send("set 107 1")
            Sim.Send("set 107 0")
            page.Button1.PerformClick()
            Cycle(Function() Common.ComCmd.ReadMoreEventLog_Big)
            Dim grid = page.DataGridView1
            ' Row 0 must read 1, 无, 单体过充, 无 and the module's date, and row 1 carries 充电MOS故障 in
            ' the fault column. The texts keep their trailing space.
            Assert.Equal({"1", "无", "单体过充 ", "无", ModuleDate()}, Enumerable.Range(0, 5).Select(Function(c) CStr(grid(c, 0).Value)))
            Assert.Equal({"2", "无", "无", "充电MOS故障 "}, Enumerable.Range(0, 4).Select(Function(c) CStr(grid(c, 1).Value)))
            Assert.Matches("^\d\d:\d\d:\d\d$", CStr(grid(5, 0).Value))
            ' OnCellContentClick is protected, so it is called through reflection to click the
            ' details cell, column 6 of row 0. That click starts the small-record read.
            GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(6, 0)})
            Cycle(Function() Common.ComCmd.ReadMoreEventLog_Small)
            ' The event's snapshot must hold 60 rows, and the last row's voltage must match the
            ' sample within 0.05.
            Assert.Equal(60, snapshots)
            Assert.InRange(CDbl(lastVolt), volt - 0.05, volt + 0.05)
            page.Button2.PerformClick()
            ' The export is a header plus one line per event, so two events give 3 lines, and the
            ' columns follow the grid's order.
            Dim lines = System.IO.File.ReadAllLines(export)
            Assert.Equal(3, lines.Length)
            Assert.Equal("序号,告警,保护,故障,日期,时间,详细数据,", lines(0))
            Assert.StartsWith("2,无,无,充电MOS故障 ,", lines(2))
            ' After the clear, the grid must be empty, and a second export must show the 没有要保存的内容
            ' message.
            page.Button3.PerformClick()
            Cycle(Function() Common.ComCmd.ClrMoreEventLog)
            Assert.Contains("清除历史记录成功", d.Texts)
            Assert.Equal(0, grid.Rows.Count)
            page.Button2.PerformClick()
            Assert.Contains("没有要保存的内容", d.Texts)
        End Using
        ' A direct read confirms that the module's big records list is now empty.
        Assert.True(Global.HP16S100.Mod_MoreEvent_HP16S100.ReadMoreEventlog_Big())
        Assert.Empty(Global.HP16S100.Mod_MoreEvent_HP16S100.MoreEventRecord_Big)
        page.Close()
        System.IO.File.Delete(export)
    End Sub
End Class
