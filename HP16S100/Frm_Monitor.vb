Public Class Frm_Monitor

    ''' <summary>
    ''' Warnings (bits 0-13 of BitData(1)), protections (bits 0-15 of BitData(4)) and faults (bits
    ''' 0-7 of BitData(7)) in bit order, the order of Warn_, Protect_ and Fault_ in Common_HP16S100.
    ''' </summary>
    Public Enum UseStr
        单体过压_告警
        单体低压_告警
        总压过压_告警
        总压低压_告警
        充电过流_告警
        放电过流_告警
        充电过温_告警
        放电过温_告警
        充电低温_告警
        放电低温_告警
        环境过温_告警
        环境低温_告警
        MOS过温_告警
        电量低_告警
        单体过压_保护
        单体过放_保护
        总体过压_保护
        总体过放_保护
        充电过流_保护
        放电过流_保护
        短路_保护
        充电器高压_保护
        充电器反接_保护
        充电过温_保护
        放电过温_保护
        充电低温_保护
        放电低温_保护
        MOS过温_保护
        环境过温_保护
        环境低温_保护
        充电MOS故障
        放电MOS故障
        NTC故障
        电芯故障
        电流采样故障
        限流电路故障
        MOS管温度传感器故障
        环境温度传感器故障
    End Enum

    Public Shared Function GetStr(ByVal s As UseStr) As String
        If s < UseStr.单体过压_保护 Then
            Return GetLanString(s, Warn_C, Warn_TW, Warn_E)
        ElseIf s < UseStr.充电MOS故障 Then
            Return GetLanString(s - UseStr.单体过压_保护, Protect_C, Protect_TW, Protect_E)
        Else
            Return GetLanString(s - UseStr.充电MOS故障, Fault_C, Fault_TW, Fault_E)
        End If
    End Function

    Private Sub Frm_Monitor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Row r shows item 2 + r of RealTimeEvent_Item on the left and item 22 + r on the right.
        DataGridView1.RowCount = 20
        Linguister()
        ShowValue()
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ShowValue()
    End Sub

    Private Sub ShowValue()
        Dim v() As String = GetValue()
        For r As Integer = 0 To 19
            DataGridView1(1, r).Value = v(r)
            DataGridView1(3, r).Value = v(20 + r)
        Next
    End Sub

    ''' <summary>
    ''' The 40 readings in the order of RealTimeEvent_Item from 告警 on, scaled as AddrealTimeList
    ''' scales them.
    ''' </summary>
    Private Function GetValue() As String()
        Dim v(39) As String
        If ComData_Err Or Com_Err Then
            For i As Integer = 0 To 39
                v(i) = "---"
            Next
            Return v
        End If
        v(0) = GetNames(1, 14, UseStr.单体过压_告警)
        v(1) = GetNames(4, 16, UseStr.单体过压_保护)
        v(2) = GetNames(7, 8, UseStr.充电MOS故障)
        v(3) = Format(RealTimeData(JianKong.电池模块总压) / 100, "0.00") + "V"
        v(4) = Format(NorleNix.Common.Cint16(RealTimeData(JianKong.电池模块电流)) / 100, "0.00") + "A"
        v(5) = Format(RealTimeData(JianKong.电池模块SOC) / 10, "0.0") + "%"
        v(6) = Format(RealTimeData(JianKong.电池SOH) / 10, "0.0") + "%"
        v(7) = Format(RealTimeData(JianKong.剩余容量Ah) / 100, "0.00") + "Ah"
        v(8) = Format(RealTimeData(JianKong.总容量) / 100, "0.00") + "Ah"
        v(9) = CStr(RealTimeData(JianKong.循环次数))
        v(10) = CStr(RealTimeData(JianKong.单体最高电压mV)) + "mV"
        v(11) = CStr(RealTimeData(JianKong.单体最低电压mV)) + "mV"
        v(12) = CStr(RealTimeData(JianKong.单体最高电压电池编号))
        v(13) = CStr(RealTimeData(JianKong.单体最低电压电池编号))
        v(14) = NorleNix.Common.GetMonitorValue(RealTimeData(JianKong.电芯最高温度), 1) + "℃"
        v(15) = NorleNix.Common.GetMonitorValue(RealTimeData(JianKong.电芯最低温度), 1) + "℃"
        v(16) = CStr(RealTimeData(JianKong.最高温度温度传感器编号))
        v(17) = CStr(RealTimeData(JianKong.最低温度温度传感器编号))
        ' Cells 1-16 are words 36-51; temperatures 1-4, MOS and environment are words 52-57.
        For i As Integer = 0 To 15
            v(18 + i) = CStr(RealTimeData(JianKong.单体电压1 + i)) + "mV"
        Next
        For i As Integer = 0 To 5
            v(34 + i) = NorleNix.Common.GetMonitorValue(RealTimeData(JianKong.电芯温度1 + i), 1) + "℃"
        Next
        Return v
    End Function

    ''' <summary>
    ''' The names of the bits set among the first Count bits of BitData(N); bit 0 is First.
    ''' </summary>
    Private Function GetNames(ByVal N As Integer, ByVal Count As Integer, ByVal First As UseStr) As String
        Dim s As String = ""
        For b As Integer = 0 To Count - 1
            If BitState(BitData(N), b) Then s += GetStr(First + b) + " "
        Next
        Return s
    End Function

    Private Sub Linguister()
        ' RealTimeEvent_Item_TW holds no texts, so 繁体中文 keeps the Chinese names.
        Dim Item() As String = RealTimeEvent_Item_C
        If Language = _Language.简体中文 Then
            Column1.HeaderText = "名称"
            Column2.HeaderText = "数值"
            Column3.HeaderText = "名称"
            Column4.HeaderText = "数值"
        ElseIf Language = _Language.繁体中文 Then
            Column1.HeaderText = "名稱"
            Column2.HeaderText = "數值"
            Column3.HeaderText = "名稱"
            Column4.HeaderText = "數值"
        Else
            Column1.HeaderText = "Item"
            Column2.HeaderText = "Value"
            Column3.HeaderText = "Item"
            Column4.HeaderText = "Value"
            Item = RealTimeEvent_Item_E
        End If
        For r As Integer = 0 To 19
            DataGridView1(0, r).Value = Item(2 + r)
            DataGridView1(2, r).Value = Item(22 + r)
        Next
    End Sub

End Class
