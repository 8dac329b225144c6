' Samples the monitored battery data once per second into an in-memory list of records. While
' isWriteFile is set, it also appends each sample as a 42-column CSV row to an hourly file under
' the application's RealTimeLog folder. initTimer_RealTime must run first: it creates the timer,
' wires OnRealTimeEvent to its Elapsed event and creates realTimeList, which the start, stop,
' query and dispose helpers and the tick handler all dereference. Each tick either stops the timer
' on a communication error or calls AddrealTimeList, which builds the record from BitData and
' RealTimeData, adds it to the list and returns the CSV text only when logging. The CSV header
' arrays, the record class and the row string must keep the same column order.
Imports HP16S100.Common_HP16S100
Imports HP16S100.Define_HP16S100

Module Mod_RealTimeEvent_HPS16100


    ''' <summary>
    ''' Created once by initTimer_RealTime and set back to Nothing by disposeTimer_RealTime; the
    ''' other helpers dereference it without a Nothing check, so calling them before init or after
    ''' dispose throws.
    ''' </summary>
    Private timer_RealTime As Timers.Timer


    ''' <summary>
    ''' Read by OnRealTimeEvent and read again inside AddrealTimeList; when it is False each tick
    ''' still adds a record to realTimeList but nothing is written to disk.
    ''' </summary>
    Public isWriteFile As Boolean = False

    ''' <summary>
    ''' Row number written into the first CSV column. It is reset to 0 on init and whenever a new
    ''' hourly file is created, and incremented once per row returned by AddrealTimeList, so it
    ''' counts this session's rows in the current file rather than records in realTimeList.
    ''' </summary>
    Public num_realTimeLog As Integer


    ''' <summary>
    ''' The order and count of these names (42) must match the row built in AddrealTimeList.
    ''' Language selects this array, the _TW one or the _E one.
    ''' </summary>
    Public RealTimeEvent_Item_C() As String = New String() {"序号", "日期", "告警", "保护", "故障", "总电池电压", "总电流", "SOC", "SOH", "剩余容量", "满充容量", "循环次数",
                                                             "单体最高电压", "单体最低电压", "最高电压编号", "最低电压编号", "最高温度", "最低温度", "最高温度编号", "最低温度编号", "单体电压1", "单体电压2",
                                                             "单体电压3", "单体电压4", "单体电压5", "单体电压6", "单体电压7", "单体电压8", "单体电压9", "单体电压10", "单体电压11", "单体电压12",
                                                             "单体电压13", "单体电压14", "单体电压15", "单体电压16", "温度1", "温度2", "温度3", "温度4", "MOS管温度", "环境温度"}
    ''' <summary>
    ''' Empty, so when it is selected the header loop leaves headstr empty and the new file starts
    ''' with a blank line instead of column names.
    ''' </summary>
    Public RealTimeEvent_Item_TW() As String = {}
    ''' <summary>
    ''' Same 42 columns in the same order as RealTimeEvent_Item_C; chosen for any language other
    ''' than the two Chinese ones.
    ''' </summary>
    Public RealTimeEvent_Item_E() As String = {"Num", "Date", "Alarm", "Protect", "Fault", "Volt", "Current", "SOC", "SOH",
                                "RemainCapacity", "FullCapacity", "Loop Times", "Max Volt", "Min Volt",
                                "Max Volt Num", "Min Volt Num", "Max Temp", "Min Temp",
                                "Max Temp Num", "Min Temp Num", "Cell 1", "Cell 2", "Cell 3", "Cell 4", "Cell 5", "Cell 6", "Cell 7",
                                "Cell 8", "Cell 9", "Cell 10", "Cell 11", "Cell 12", "Cell 13", "Cell 14", "Cell 15", "Cell 16",
                                "Temp 1", "Temp 2", "Temp 3", "Temp 4", "Temp MOS", "Temp ENV"}

    ''' <summary>
    ''' Holds every sample since the last initTimer_RealTime, whether or not it was logged; nothing
    ''' here trims it, and its count supplies the next EventID.
    ''' </summary>
    Public realTimeList As List(Of _RealTimeEventRecord)
    ''' <summary>
    ''' One sample with every value already formatted as display text, units included; properties
    ''' follow the CSV column order, except that the CSV writes num_realTimeLog in place of EventID.
    ''' </summary>
    Public Class _RealTimeEventRecord
        Public Property EventID As String
        Public Property EventDataTime As String
        Public Property EventWarn As String
        Public Property EventProtect As String
        Public Property EventFault As String
        Public Property EventVolt As String
        Public Property EventCurrent As String
        Public Property EventSOC As String
        Public Property EventSOH As String
        Public Property EventLeft As String
        Public Property EventTotal As String
        Public Property EventLoop As String
        Public Property EventMaxV As String
        Public Property EventMinV As String
        Public Property EventMaxNum As String
        Public Property EventMinNum As String
        Public Property EventMaxT As String
        Public Property EventMinT As String
        Public Property EventMaxTNum As String
        Public Property EventMinTNum As String
        Public Property EventV1 As String
        Public Property EventV2 As String
        Public Property EventV3 As String
        Public Property EventV4 As String
        Public Property EventV5 As String
        Public Property EventV6 As String
        Public Property EventV7 As String
        Public Property EventV8 As String
        Public Property EventV9 As String
        Public Property EventV10 As String
        Public Property EventV11 As String
        Public Property EventV12 As String
        Public Property EventV13 As String
        Public Property EventV14 As String
        Public Property EventV15 As String
        Public Property EventV16 As String
        Public Property EventTemp1 As String
        Public Property EventTemp2 As String
        Public Property EventTemp3 As String
        Public Property EventTemp4 As String
        Public Property EventMOSTemp As String
        Public Property EventETemp As String
    End Class

    ''' <summary>
    ''' Only acts while the timer is Nothing, so a second call keeps the existing timer, handler,
    ''' list and counter; after disposeTimer_RealTime it builds a fresh set and the old records are
    ''' dropped. The timer is created stopped, so startTimer_RealTime is still needed.
    ''' </summary>
    Public Sub initTimer_RealTime()
        If IsNothing(timer_RealTime) Then
            timer_RealTime = New Timers.Timer(1000)
            ' The handler is added inside the Nothing check so a timer never gets it twice, which
            ' would record two rows per tick.
            AddHandler timer_RealTime.Elapsed, New Timers.ElapsedEventHandler(AddressOf OnRealTimeEvent)
            ' AutoReset keeps raising Elapsed every 1000 ms until stopped, instead of only once.
            timer_RealTime.AutoReset = True
            realTimeList = New List(Of _RealTimeEventRecord)()
            num_realTimeLog = 0
        Else
        End If
    End Sub

    Public Sub disposeTimer_RealTime()

        If timer_RealTime.Enabled Then
            timer_RealTime.Stop()
        End If

        timer_RealTime.Dispose()
        ' Clearing the field is what lets the next initTimer_RealTime build a new timer.
        timer_RealTime = Nothing
    End Sub

    Public Sub startTimer_RealTime()
        ' Throws if initTimer_RealTime has not run.
        timer_RealTime.Start()
    End Sub

    Public Sub stopTimer_RealTime()
        ' Checking Enabled first makes this a no-op when the timer is already stopped.
        If timer_RealTime.Enabled Then
            timer_RealTime.Stop()
        End If
    End Sub

    ''' <summary>
    ''' Lets callers see whether sampling is still running, since both a communication error and a
    ''' file error stop the timer from inside the handler.
    ''' </summary>
    Public Function timer_RealTimeEnabled() As Boolean
        Return timer_RealTime.Enabled
    End Function


    ''' <summary>
    ''' Runs on each Elapsed tick. A set ComData_Err or Com_Err flag stops the timer and records
    ''' nothing, and sampling resumes only after startTimer_RealTime is called again; otherwise the
    ''' tick produces one record, and with isWriteFile set also one CSV row.
    ''' </summary>
    Public Sub OnRealTimeEvent(ByVal source As Object, ByVal e As Timers.ElapsedEventArgs)

        If (NorleNix.Common.ComData_Err Or NorleNix.Common.Com_Err) Then
            Dim running As Boolean = timer_RealTime.Enabled
            If running Then
                timer_RealTime.Stop()
            Else

            End If

        Else
            If isWriteFile Then
                Try
                    ' One folder per calendar day under the executable's folder, named by the
                    ' current date in yyyy-MM-dd form.
                    Dim path As String = String.Concat(Application.StartupPath, "\RealTimeLog\", DateTime.Now.ToString("yyyy-MM-dd"), "\")
                    If (Not IO.Directory.Exists(path)) Then
                        My.Computer.FileSystem.CreateDirectory(path)
                    End If

                    ' Hourly file named from the current hour and the following one: at 14:20 it
                    ' is 14-15.csv, and at 23:20 AddHours(1) wraps to give 23-0.csv. A new hour
                    ' therefore means a new file and a counter reset below.
                    Dim filepath As String = String.Concat(path, DateTime.Now().Hour.ToString(), "-", DateTime.Now().AddHours(1).Hour.ToString(), ".csv")
                    ' An existing file is appended to, as happens after a restart or re-init
                    ' within the same hour.
                    If (My.Computer.FileSystem.FileExists(filepath)) Then
                        Using fileSW As New IO.StreamWriter(filepath, True, System.Text.Encoding.UTF8)
                            ' A zero counter while appending means this is the session's first row
                            ' in a file that already holds older rows; the line of 42 commas is an
                            ' empty row that separates the two runs and matches the column count.
                            If num_realTimeLog = 0 Then
                                fileSW.WriteLine(",,,,,,,,,," & ",,,,,,,,,," & ",,,,,,,,,," & ",,,,,,,,,," & ",,")
                            End If
                            ' The row is empty when logging was turned off since the check above.
                            Dim row As String = AddrealTimeList()
                            If row <> "" Then fileSW.WriteLine(row)
                        End Using
                    Else
                        ' New file: numbering restarts at 1 because AddrealTimeList increments the
                        ' counter before building the row.
                        num_realTimeLog = 0
                        Dim Head() As String
                        ' The header language follows NorleNix.Common.Language at the moment the
                        ' file is created; a later language change does not rewrite an existing
                        ' file's header.
                        If NorleNix.Common.Language = NorleNix.Common._Language.简体中文 Then
                            Head = RealTimeEvent_Item_C
                        ElseIf NorleNix.Common.Language = NorleNix.Common._Language.繁体中文 Then
                            Head = RealTimeEvent_Item_TW
                        Else
                            Head = RealTimeEvent_Item_E
                        End If

                        ' Passing False for append creates or overwrites the file; this branch
                        ' only runs when FileExists returned False.
                        Using fileSW As New IO.StreamWriter(filepath, False, System.Text.Encoding.UTF8)

                            Dim headstr As String = ""

                            ' Each name is followed by a comma, giving a trailing comma that
                            ' matches the one at the end of every data row.
                            For Each s As String In Head
                                headstr += s + ","
                            Next
                            fileSW.WriteLine(headstr)
                            Dim row As String = AddrealTimeList()
                            If row <> "" Then fileSW.WriteLine(row)
                        End Using
                    End If
                Catch ex As Exception
                    ' Any exception while writing stops sampling altogether before the message is
                    ' shown; the timer must be restarted to continue.
                    timer_RealTime.Stop()
                    MsgBox(ex.Message)
                End Try

            Else
                ' The returned row is empty here and discarded; the call only keeps realTimeList
                ' growing while logging is off.
                AddrealTimeList()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds one record from the current BitData flags and RealTimeData values, adds it to
    ''' realTimeList, and returns its CSV row when isWriteFile is set or an empty string otherwise.
    ''' Callers treat the empty string as nothing to write.
    ''' </summary>
    Private Function AddrealTimeList() As String

        Dim rev As New _RealTimeEventRecord()

        ' 1-based position in realTimeList, so the tenth record gets "10"; it is independent of
        ' the CSV numbering.
        rev.EventID = CStr(realTimeList.Count + 1)
        rev.EventDataTime = DateTime.Now.ToString()

        ' Reused buffer: it is filled with the localized names of the set flag bits, flattened
        ' into one field, then cleared before the next group.
        Dim RealTimeWarn As New List(Of String)
        rev.EventWarn = ""
        If BitState(BitData(1), JianKong1.单体过压) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.单体过压_告警))
        If BitState(BitData(1), JianKong1.单体低压) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.单体低压_告警))
        If BitState(BitData(1), JianKong1.总压过压) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.总压过压_告警))
        If BitState(BitData(1), JianKong1.总压低压) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.总压低压_告警))
        If BitState(BitData(1), JianKong1.充电过流) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.充电过流_告警))
        If BitState(BitData(1), JianKong1.放电过流) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.放电过流_告警))
        If BitState(BitData(1), JianKong1.充电过温) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.充电过温_告警))
        If BitState(BitData(1), JianKong1.放电过温) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.放电过温_告警))
        If BitState(BitData(1), JianKong1.充电低温) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.充电低温_告警))
        If BitState(BitData(1), JianKong1.放电低温) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.放电低温_告警))
        If BitState(BitData(1), JianKong1.环境过温) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.环境过温_告警))
        If BitState(BitData(1), JianKong1.环境低温) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.环境低温_告警))
        If BitState(BitData(1), JianKong1.MOS过温) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.MOS过温_告警))
        If BitState(BitData(1), JianKong1.电量低) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.电量低_告警))
        ' Each name is followed by the ideographic comma 、, so two active alarms give "A、B、" and
        ' none gives an empty field. Using 、 rather than a comma keeps the list inside one CSV
        ' column.
        For Each s As String In RealTimeWarn
            rev.EventWarn += s + "、"
        Next

        ' Protection flags come from BitData(4) and are joined the same way into EventProtect.
        RealTimeWarn.Clear()
        rev.EventProtect = ""
        If BitState(BitData(4), JianKong4.单体过压) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.单体过压_保护))
        If BitState(BitData(4), JianKong4.单体过放) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.单体过放_保护))
        If BitState(BitData(4), JianKong4.总体过压) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.总体过压_保护))
        If BitState(BitData(4), JianKong4.总体过放) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.总体过放_保护))
        If BitState(BitData(4), JianKong4.充电过流) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.充电过流_保护))
        If BitState(BitData(4), JianKong4.放电过流) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.放电过流_保护))
        If BitState(BitData(4), JianKong4.短路) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.短路_保护))
        If BitState(BitData(4), JianKong4.充电器高压) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.充电器高压_保护))
        If BitState(BitData(4), JianKong4.充电器反接) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.充电器反接_保护))
        If BitState(BitData(4), JianKong4.充电过温) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.充电过温_保护))
        If BitState(BitData(4), JianKong4.放电过温) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.放电过温_保护))
        If BitState(BitData(4), JianKong4.充电低温) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.充电低温_保护))
        If BitState(BitData(4), JianKong4.放电低温) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.放电低温_保护))
        If BitState(BitData(4), JianKong4.MOS过温) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.MOS过温_保护))
        If BitState(BitData(4), JianKong4.环境过温) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.环境过温_保护))
        If BitState(BitData(4), JianKong4.环境低温) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.环境低温_保护))
        For Each s As String In RealTimeWarn
            rev.EventProtect += s + "、"
        Next

        ' Fault flags come from BitData(7) and are joined with 、 as well.
        RealTimeWarn.Clear()
        rev.EventFault = ""
        If BitState(BitData(7), JianKong7.充电MOS故障) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.充电MOS故障))
        If BitState(BitData(7), JianKong7.放电MOS故障) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.放电MOS故障))
        If BitState(BitData(7), JianKong7.NTC故障) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.NTC故障))
        If BitState(BitData(7), JianKong7.电芯故障) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.电芯故障))
        If BitState(BitData(7), JianKong7.电流采样故障) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.电流采样故障))
        If BitState(BitData(7), JianKong7.限流电路故障) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.限流电路故障))
        If BitState(BitData(7), JianKong7.MOS管温度传感器故障) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.MOS管温度传感器故障))
        If BitState(BitData(7), JianKong7.环境温度传感器故障) Then RealTimeWarn.Add(Frm_Monitor.GetStr(Frm_Monitor.UseStr.环境温度传感器故障))
        For Each s As String In RealTimeWarn
            rev.EventFault += s + "、"
        Next

        ' The raw value is in hundredths, so 5312 becomes "53.12V".
        rev.EventVolt = Format((RealTimeData(JianKong.电池模块总压) / 100), "0.00") + "V"
        ' Only the current passes through NorleNix.Common.Cint16 before scaling.
        rev.EventCurrent = Format((NorleNix.Common.Cint16(RealTimeData(JianKong.电池模块电流)) / 100), "0.00") + "A"
        ' SOC and SOH are in tenths of a percent, so 985 becomes "98.5%".
        rev.EventSOC = Format((RealTimeData(JianKong.电池模块SOC) / 10), "0.0") + "%"
        rev.EventSOH = Format((RealTimeData(JianKong.电池SOH) / 10), "0.0") + "%"


        ' Capacities are in hundredths of an ampere-hour, so 10000 becomes "100.00Ah".
        rev.EventLeft = Format((RealTimeData(JianKong.剩余容量Ah) / 100), "0.00") + "Ah"
        rev.EventTotal = Format((RealTimeData(JianKong.总容量) / 100), "0.00") + "Ah"
        ' The cycle count, cell numbers and voltages below are written unscaled; voltages just get
        ' "mV" appended, so 3312 becomes "3312mV".
        rev.EventLoop = CStr(RealTimeData(JianKong.循环次数))
        rev.EventMaxV = CStr(RealTimeData(JianKong.单体最高电压mV)) + "mV"
        rev.EventMinV = CStr(RealTimeData(JianKong.单体最低电压mV)) + "mV"
        rev.EventMaxNum = CStr(RealTimeData(JianKong.单体最高电压电池编号))
        rev.EventMinNum = CStr(RealTimeData(JianKong.单体最低电压电池编号))
        ' Temperatures go through NorleNix.Common.GetMonitorValue with 1 as its second argument,
        ' and the result gets a ℃ suffix; the six probe readings below use the same call.
        rev.EventMaxT = NorleNix.Common.GetMonitorValue(RealTimeData(JianKong.电芯最高温度), 1) + "℃"
        rev.EventMinT = NorleNix.Common.GetMonitorValue(RealTimeData(JianKong.电芯最低温度), 1) + "℃"
        rev.EventMaxTNum = CStr(RealTimeData(JianKong.最高温度温度传感器编号))
        rev.EventMinTNum = CStr(RealTimeData(JianKong.最低温度温度传感器编号))

        rev.EventV1 = CStr(RealTimeData(JianKong.单体电压1)) + "mV"
        rev.EventV2 = CStr(RealTimeData(JianKong.单体电压2)) + "mV"
        rev.EventV3 = CStr(RealTimeData(JianKong.单体电压3)) + "mV"
        rev.EventV4 = CStr(RealTimeData(JianKong.单体电压4)) + "mV"
        rev.EventV5 = CStr(RealTimeData(JianKong.单体电压5)) + "mV"
        rev.EventV6 = CStr(RealTimeData(JianKong.单体电压6)) + "mV"
        rev.EventV7 = CStr(RealTimeData(JianKong.单体电压7)) + "mV"
        rev.EventV8 = CStr(RealTimeData(JianKong.单体电压8)) + "mV"
        rev.EventV9 = CStr(RealTimeData(JianKong.单体电压9)) + "mV"
        rev.EventV10 = CStr(RealTimeData(JianKong.单体电压10)) + "mV"
        rev.EventV11 = CStr(RealTimeData(JianKong.单体电压11)) + "mV"
        rev.EventV12 = CStr(RealTimeData(JianKong.单体电压12)) + "mV"
        rev.EventV13 = CStr(RealTimeData(JianKong.单体电压13)) + "mV"
        rev.EventV14 = CStr(RealTimeData(JianKong.单体电压14)) + "mV"
        rev.EventV15 = CStr(RealTimeData(JianKong.单体电压15)) + "mV"
        rev.EventV16 = CStr(RealTimeData(JianKong.单体电压16)) + "mV"

        rev.EventTemp1 = NorleNix.Common.GetMonitorValue(RealTimeData(JianKong.电芯温度1), 1) + "℃"
        rev.EventTemp2 = NorleNix.Common.GetMonitorValue(RealTimeData(JianKong.电芯温度2), 1) + "℃"
        rev.EventTemp3 = NorleNix.Common.GetMonitorValue(RealTimeData(JianKong.电芯温度3), 1) + "℃"
        rev.EventTemp4 = NorleNix.Common.GetMonitorValue(RealTimeData(JianKong.电芯温度4), 1) + "℃"
        rev.EventMOSTemp = NorleNix.Common.GetMonitorValue(RealTimeData(JianKong.MOS温度), 1) + "℃"
        rev.EventETemp = NorleNix.Common.GetMonitorValue(RealTimeData(JianKong.环境温度), 1) + "℃"

        ' The record is added before the isWriteFile check, so it is kept even when no row is
        ' returned.
        realTimeList.Add(rev)
        If isWriteFile Then
            ' Incremented only for rows that are returned for writing.
            num_realTimeLog += 1
            ' 42 fields, each followed by a comma, in the same order as the header arrays. Adding
            ' or moving a field means changing this line, the record class, all three arrays and
            ' the 42-comma separator together.
            Dim str As String = CStr(num_realTimeLog) + "," + rev.EventDataTime + "," + rev.EventWarn + "," + rev.EventProtect + "," + rev.EventFault + "," + rev.EventVolt + "," + rev.EventCurrent + "," +
                rev.EventSOC + "," + rev.EventSOH + "," +
                rev.EventLeft + "," + rev.EventTotal + "," +
                rev.EventLoop + "," + rev.EventMaxV + "," + rev.EventMinV + "," + rev.EventMaxNum + "," + rev.EventMinNum + "," + rev.EventMaxT + "," + rev.EventMinT + "," + rev.EventMaxTNum + "," + rev.EventMinTNum + "," +
                rev.EventV1 + "," + rev.EventV2 + "," + rev.EventV3 + "," + rev.EventV4 + "," + rev.EventV5 + "," + rev.EventV6 + "," + rev.EventV7 + "," + rev.EventV8 + "," + rev.EventV9 + "," + rev.EventV10 + "," + rev.EventV11 + "," + rev.EventV12 + "," + rev.EventV13 + "," + rev.EventV14 + "," + rev.EventV15 + "," + rev.EventV16 + "," +
                rev.EventTemp1 + "," + rev.EventTemp2 + "," + rev.EventTemp3 + "," + rev.EventTemp4 + "," + rev.EventMOSTemp + "," + rev.EventETemp + ","
            Return str
        Else
            Return ""
        End If

    End Function



End Module
