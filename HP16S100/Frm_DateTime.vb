''' <summary>
''' Shows the module's clock and its daily and total charge and discharge counters, and sets the
''' clock from the PC. Each Timer1 tick rereads RealTimeData; while ComData_Err or Com_Err is set,
''' every value shows "---" and the sync button is disabled. Totals and energies join a high and a
''' low register through CU16toInt32, and the weekday register is taken Mod 7, so a 7 names Sunday
''' like 0. Syncing works only while ComCmd.WriteJZData is 0: it fills JZDataBuf from Now (a
''' Saturday gives 6) and only then sets WriteJZData to the start register, MonitorAddr + 实时时钟年.
''' </summary>
Public Class Frm_DateTime

    Private Sub Frm_DateTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Linguister()
    End Sub

    '实时数据
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If ComData_Err Or Com_Err Then
            Label2.Text = "---"
            Label4.Text = "---"
            Label6.Text = "---"
            Label8.Text = "---"
            Label10.Text = "---"
            Label12.Text = "---"
            Label14.Text = "---"
            Label16.Text = "---"
            Label18.Text = "---"
            Label20.Text = "---"
            Label22.Text = "---"
            Button1.Enabled = False
        Else
            Button1.Enabled = True
            Label2.Text = RealTimeData(JianKong.实时时钟年) & "-" & Format(RealTimeData(JianKong.实时时钟月), "00") & "-" & Format(RealTimeData(JianKong.实时时钟日), "00")
            ' 0 is Sunday, as DayOfWeek writes it.
            Label4.Text = WeekStr(RealTimeData(JianKong.实时时钟周) Mod 7)
            Label6.Text = Format(RealTimeData(JianKong.实时时钟时), "00") & ":" & Format(RealTimeData(JianKong.实时时钟分), "00") & ":" & Format(RealTimeData(JianKong.实时时钟秒), "00")
            Label8.Text = RealTimeData(JianKong.日充电容量AH) & "Ah"
            Label10.Text = RealTimeData(JianKong.日放电容量AH) & "Ah"
            Label12.Text = CU16toInt32(RealTimeData(JianKong.累计充电容量AHH), RealTimeData(JianKong.累计充电容量AHL)) & "Ah"
            Label14.Text = CU16toInt32(RealTimeData(JianKong.累计放电容量AHH), RealTimeData(JianKong.累计放电容量AHL)) & "Ah"
            Label16.Text = CU16toInt32(RealTimeData(JianKong.日充电电能H), RealTimeData(JianKong.日充电电能L)) & "Wh"
            Label18.Text = CU16toInt32(RealTimeData(JianKong.日放电电能H), RealTimeData(JianKong.日放电电能L)) & "Wh"
            Label20.Text = CU16toInt32(RealTimeData(JianKong.累计充电电能H), RealTimeData(JianKong.累计充电电能L)) & "Wh"
            Label22.Text = CU16toInt32(RealTimeData(JianKong.累计放电电能H), RealTimeData(JianKong.累计放电电能L)) & "Wh"
        End If
    End Sub

    '写入电脑时间
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ComCmd.WriteJZData <> 0 Then Exit Sub
        Dim t As DateTime = Now
        ' Seven registers from 实时时钟年: year, month, day, weekday, hour, minute, second.
        ReDim JZDataBuf(6)
        JZDataBuf(0) = t.Year
        JZDataBuf(1) = t.Month
        JZDataBuf(2) = t.Day
        JZDataBuf(3) = t.DayOfWeek
        JZDataBuf(4) = t.Hour
        JZDataBuf(5) = t.Minute
        JZDataBuf(6) = t.Second
        ComCmd.WriteJZData = Mod_Enum_HP16S100.MonitorAddr + Mod_Enum_HP16S100.JianKong.实时时钟年
    End Sub

    Private Function WeekStr(ByVal Index As Integer) As String
        If Language = _Language.简体中文 Or Language = _Language.繁体中文 Then
            Return New String() {"星期日", "星期一", "星期二", "星期三", "星期四", "星期五", "星期六"}(Index)
        Else
            Return New String() {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"}(Index)
        End If
    End Function

    Private Sub Linguister()
        If Language = _Language.简体中文 Then
            GroupBox1.Text = "模块时钟"
            Label1.Text = "日期"
            Label3.Text = "星期"
            Label5.Text = "时间"
            Button1.Text = "同步电脑时间"
            GroupBox2.Text = "累计数据"
            Label7.Text = "日充电容量"
            Label9.Text = "日放电容量"
            Label11.Text = "累计充电容量"
            Label13.Text = "累计放电容量"
            Label15.Text = "日充电电能"
            Label17.Text = "日放电电能"
            Label19.Text = "累计充电电能"
            Label21.Text = "累计放电电能"
        ElseIf Language = _Language.繁体中文 Then
            GroupBox1.Text = "模組時鐘"
            Label1.Text = "日期"
            Label3.Text = "星期"
            Label5.Text = "時間"
            Button1.Text = "同步電腦時間"
            GroupBox2.Text = "累計數據"
            Label7.Text = "日充電容量"
            Label9.Text = "日放電容量"
            Label11.Text = "累計充電容量"
            Label13.Text = "累計放電容量"
            Label15.Text = "日充電電能"
            Label17.Text = "日放電電能"
            Label19.Text = "累計充電電能"
            Label21.Text = "累計放電電能"
        Else
            GroupBox1.Text = "Module Clock"
            Label1.Text = "Date"
            Label3.Text = "Weekday"
            Label5.Text = "Time"
            Button1.Text = "Sync PC Time"
            GroupBox2.Text = "Accumulated Data"
            Label7.Text = "Day Charge Cap."
            Label9.Text = "Day Discharge Cap."
            Label11.Text = "Total Charge Cap."
            Label13.Text = "Total Discharge Cap."
            Label15.Text = "Day Charge Energy"
            Label17.Text = "Day Discharge Energy"
            Label19.Text = "Total Charge Energy"
            Label21.Text = "Total Discharge Energy"
        End If
    End Sub

End Class
