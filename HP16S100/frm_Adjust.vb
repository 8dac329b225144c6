' Calibration screen for a battery unit on the HP16S100 register map. A timer refreshes live
' readings from RealTimeData and enables or disables every calibration button according to the
' link error flags. Each button writes one calibration or monitor register: the handler computes a
' value into JZDataBuf, usually from the live reading, the stored factor in JZSJData and the
' user's entry, and checks it against an allowed band. It then sets ComCmd.WriteJZData to a base
' address (CompanyJZAddr or MonitorAddr) plus the register index. Every handler returns early
' while ComCmd.WriteJZData is nonzero, so one write address is set at a time, and a value outside
' its band gets a message box and no address.
Imports NorleNix

Partial Public Class frm_Adjust
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "


    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown14 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown15 As System.Windows.Forms.NumericUpDown
#End Region

#Region "常量申明"
    Private Shared Version_No As Double = 1.0 '软件主版本
    Private Shared Volt_Battery As Double = 700 '蓄电池标称
    Private Shared Volt_Charge As Double = 700 '充电机标称
    Private Shared Hall_Current As Double = 50 '50A霍尔电流
    Private Shared Hall_Current_1 As Double = 15 '低档霍尔电流15A
    Private Shared Temp_Sensor As Double = 10000 '温度传感器10K@25度
    Private Shared RemainCap As Double = 0 '剩余电量
    Private Shared Bat_Cycle As Double = 0 '蓄电池循环
#End Region


    ''' <summary>
    ''' Runs once when the form opens. The write handlers below compute their results from the
    ''' factors held in JZSJData, and ReadJZData is raised here after LoadXSValue and Linguister.
    ''' </summary>
    Private Sub frmAdjust_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadXSValue()

        Linguister()
        ComCmd.ReadJZData = True
    End Sub

    '实时数据
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Either error flag blanks every reading to "---" and disables every calibration button,
        ' so no write can be computed from stale RealTimeData. Because this runs on each tick, the
        ' buttons come back as soon as both flags clear.
        If ComData_Err Or Com_Err Then
            Label4.Text = "---" '电池电流
            Label23.Text = "---" '充电机输出电流
            Label10.Text = "---" '特定负载电流
            Label55.Text = "---" '蓄电池容量
            Label13.Text = "---" '辅助电源1电流
            Label17.Text = "---" '辅助电源2电流
            Label21.Text = "---" '辅助电源3电流
            Label25.Text = "---" '辅助电源4电流
            Label28.Text = "---" '辅助电源5电流
            Label32.Text = "---" '模块输出电压
            Label35.Text = "---" '电池电压
            Label39.Text = "---" '电池温度
            Label53.Text = "---" '设置剩余容量值
            Label6.Text = "---" '设置蓄电池循环
            Label40.Text = "---" '环境温度

            Button1.Enabled = False
            Button11.Enabled = False
            Button16.Enabled = False
            Button15.Enabled = False
            Button3.Enabled = False
            Button12.Enabled = False
            Button17.Enabled = False
            Button8.Enabled = False
            Button3.Enabled = False
            Button29.Enabled = False
            Button4.Enabled = False
            Button5.Enabled = False
            Button6.Enabled = False
            Button7.Enabled = False
            Button9.Enabled = False
            Button28.Enabled = False
            Button27.Enabled = False
            Button31.Enabled = False
            Button10.Enabled = False
            Button13.Enabled = False
            Button14.Enabled = False
            Button2.Enabled = False
            Button18.Enabled = False
            Button19.Enabled = False
            Button20.Enabled = False
            Button21.Enabled = False
            Button22.Enabled = False
            Button23.Enabled = False
            Button24.Enabled = False
            Button25.Enabled = False
            Button30.Enabled = False
            Button26.Enabled = False
            Button33.Enabled = False
        Else
            ' Enables the same set of buttons that the error branch disables, then refreshes the
            ' readings below.
            Button1.Enabled = True
            Button11.Enabled = True
            Button16.Enabled = True
            Button15.Enabled = True
            Button12.Enabled = True
            Button17.Enabled = True
            Button3.Enabled = True
            Button8.Enabled = True
            Button29.Enabled = True
            Button4.Enabled = True
            Button5.Enabled = True
            Button6.Enabled = True
            Button7.Enabled = True
            Button9.Enabled = True
            Button28.Enabled = True
            Button27.Enabled = True
            Button31.Enabled = True
            Button10.Enabled = True
            Button13.Enabled = True
            Button14.Enabled = True
            Button2.Enabled = True
            Button18.Enabled = True
            Button19.Enabled = True
            Button20.Enabled = True
            Button21.Enabled = True
            Button22.Enabled = True
            Button23.Enabled = True
            Button24.Enabled = True
            Button25.Enabled = True
            Button30.Enabled = True
            Button26.Enabled = True
            Button33.Enabled = True

            ' The pack voltage and the two currents are sent in hundredths.
            Label4.Text = Format(RealTimeData(JianKong.电池模块总压) / 100, "0.00")
            ' Each current is a 32-bit value that CU16toInt32 rebuilds from its H and L words
            ' before scaling.
            Label23.Text = Format(CU16toInt32(RealTimeData(JianKong.大量程实时电流H), RealTimeData(JianKong.大量程实时电流L), 0) / 100, "0.00")
            Label10.Text = Format(CU16toInt32(RealTimeData(JianKong.小量程实时电流H), RealTimeData(JianKong.小量程实时电流L), 0) / 100, "0.00")
            ' Joins the H and L words as H × 65536 + L, so H = 1 and L = 34 give 65570. The
            ' all-ones value 4294967295 (both words 65535) is shown as "++++" instead of a number,
            ' and the next five values use the same join and marker.
            Dim lngResult As Double = RealTimeData(JianKong.电芯温度1阻值H) * 65536 + RealTimeData(JianKong.电芯温度1阻值L)
            Label55.Text = IIf(lngResult <> 4294967295, lngResult, "++++") '容量
            Dim lngResult1 As Double = RealTimeData(JianKong.电芯温度2阻值H) * 65536 + RealTimeData(JianKong.电芯温度2阻值L)
            Label13.Text = IIf(lngResult1 <> 4294967295, lngResult1, "++++") '辅助电源1电流
            Dim lngResult2 As Double = RealTimeData(JianKong.电芯温度3阻值H) * 65536 + RealTimeData(JianKong.电芯温度3阻值L)
            Label17.Text = IIf(lngResult2 <> 4294967295, lngResult2, "++++") '辅助电源2电流
            Dim lngResult3 As Double = RealTimeData(JianKong.电芯温度4阻值H) * 65536 + RealTimeData(JianKong.电芯温度4阻值L)
            Label21.Text = IIf(lngResult3 <> 4294967295, lngResult3, "++++") '辅助电源3电流
            Dim lngResult4 As Double = RealTimeData(JianKong.MOS温度阻值H) * 65536 + RealTimeData(JianKong.MOS温度阻值L)
            Label25.Text = IIf(lngResult4 <> 4294967295, lngResult4, "++++") '辅助电源4电流
            Dim lngResult5 As Double = RealTimeData(JianKong.环境温度阻值H) * 65536 + RealTimeData(JianKong.环境温度阻值L)
            Label28.Text = IIf(lngResult5 <> 4294967295, lngResult5, "++++") '辅助电源5电流
            ' These three AFE values and the hardware version below arrive in tenths, so a raw 253
            ' shows as 25.3.
            Label32.Text = Format(RealTimeData(JianKong.AFE温度1) / 10, "0.0")
            Label35.Text = Format(RealTimeData(JianKong.AFE温度2) / 10, "0.0")
            Label39.Text = Format(RealTimeData(JianKong.AFE温度3) / 10, "0.0")
            ' A raw 5000 shows as 50.00Ah.
            Label53.Text = Format(RealTimeData(JianKong.剩余容量Ah) / 100, "0.00") & "Ah" '设置剩余容量值
            ' The cycle count is shown unscaled, in the same units Button26 writes.
            Label6.Text = RealTimeData(JianKong.循环次数) '设置蓄电池循环
            Label40.Text = Format(RealTimeData(JianKong.控制器硬件版本) / 10, "0.0")
        End If
    End Sub

#Region "校准命令"

    '写校准电流
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A nonzero WriteJZData means a write address is already set, so the click is ignored
        ' rather than refilling JZDataBuf underneath it. Every handler below starts with this
        ' check.
        If ComCmd.WriteJZData <> 0 Then Exit Sub
        ' A zero voltage reading would produce a zero factor, so the click does nothing until
        ' a voltage is read.
        If RealTimeData(JianKong.电池模块总压) = 0 Then Exit Sub
        ' ReDim without Preserve makes a fresh one-element buffer holding 0, so no value from an
        ' earlier write carries over.
        ReDim JZDataBuf(0)
        ' Any exception in the arithmetic, such as a zero in NumericUpDown1 causing a Decimal
        ' division by zero, is swallowed and leaves WriteJZData at 0.
        Try
            Dim lngVolt As UInt64 = RealTimeData(JianKong.电池模块总压)
            Dim lngRate As UInt64 = JZSJData(Mod_JZDATAINDEX.IL_AD)
            ' New factor = reading × current factor ÷ (reference V × 100). For example, reading
            ' 2500 (25.00 V), factor 24354 and 25 V entered give 2500 × 24354 ÷ 2500 = 24354, so
            ' the factor is unchanged.
            Dim lngResult As UInt64 = lngVolt * lngRate / (NumericUpDown1.Value * 100)
            JZDataBuf(0) = lngResult
            ' The accepted band 17047–31660 is 24354 × 0.7 to 24354 × 1.3, i.e. within 30% of the
            ' factor Button11 restores. A result of 34000 would be refused with a message.
            If JZDataBuf(0) >= 17047 And JZDataBuf(0) <= 31660 Then
                ComCmd.WriteJZData = Mod_Enum_HP16S100.CompanyJZAddr + Mod_Enum_HP16S100.Mod_JZDATAINDEX.IL_AD
                Err.SetError(NumericUpDown1, "")
            Else
                MsgBox(Info(info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(info_Text.提示))
            End If
        Catch ex As Exception
        End Try
    End Sub

    '取消电流校准
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        If ComCmd.WriteJZData <> 0 Then Exit Sub
        ReDim JZDataBuf(1)
        ' Restores the IL_AD factor 24354, the centre of the Button1 band. Two buffer elements are
        ' allocated but only the first is set; the second stays 0.
        JZDataBuf(0) = 24354
        ComCmd.WriteJZData = Mod_Enum_HP16S100.CompanyJZAddr + Mod_Enum_HP16S100.Mod_JZDATAINDEX.IL_AD
        Err.Clear()
    End Sub

    '设置电流校准速率
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ComCmd.WriteJZData <> 0 Then Exit Sub
        ReDim JZDataBuf(0)
        ' Writes the fixed value 1 to the IL_AD_Speed register, independent of any reading or
        ' entry. Button8 does the same for IL2_AD_Speed, and Buttons 20–22 do it for the three
        ' 分压修正 registers.
        JZDataBuf(0) = 1
        ComCmd.WriteJZData = Mod_Enum_HP16S100.CompanyJZAddr + Mod_Enum_HP16S100.Mod_JZDATAINDEX.IL_AD_Speed
    End Sub

    '写充电机输出电流
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        If ComCmd.WriteJZData <> 0 Then Exit Sub
        ' A zero large-range current would make the division below divide by zero, so the click is
        ' ignored until the reading is nonzero.
        If CInt(CU16toInt32(RealTimeData(JianKong.大量程实时电流H), RealTimeData(JianKong.大量程实时电流L), 0)) = 0 Then Exit Sub
        ReDim JZDataBuf(0)
        ' New factor = entered value × 100 × current IL2_AD factor ÷ |reading|, and the absolute
        ' value keeps the factor positive for a negative reading. For example, entering 10 with
        ' factor 1000 and a reading of 1010 (10.10) gives 1000000 ÷ 1010 ≈ 990.
        JZDataBuf(0) = NumericUpDown7.Value * 100 * JZSJData(Mod_JZDATAINDEX.IL2_AD) / Math.Abs(CInt(CU16toInt32(RealTimeData(JianKong.大量程实时电流H), RealTimeData(JianKong.大量程实时电流L), 0)))
        ' 700–1300 is 1000 ± 30%, where 1000 is the value Button15 restores.
        If JZDataBuf(0) >= 700 And JZDataBuf(0) <= 1300 Then
            ComCmd.WriteJZData = Mod_Enum_HP16S100.CompanyJZAddr + Mod_Enum_HP16S100.Mod_JZDATAINDEX.IL2_AD
            Err.SetError(NumericUpDown7, "")
        Else
            MsgBox(Info(info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(info_Text.提示))
        End If
    End Sub

    '取消充电机输出电流
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        If ComCmd.WriteJZData <> 0 Then Exit Sub
        ReDim JZDataBuf(1)
        ' 1000 is the centre of the 700–1300 band that Button16 accepts.
        JZDataBuf(0) = 1000
        ComCmd.WriteJZData = Mod_Enum_HP16S100.CompanyJZAddr + Mod_Enum_HP16S100.Mod_JZDATAINDEX.IL2_AD
        Err.Clear()
    End Sub

    '充电机设置电流校准速率
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If ComCmd.WriteJZData <> 0 Then Exit Sub
        ReDim JZDataBuf(0)
        JZDataBuf(0) = 1
        ComCmd.WriteJZData = Mod_Enum_HP16S100.CompanyJZAddr + Mod_Enum_HP16S100.Mod_JZDATAINDEX.IL2_AD_Speed
    End Sub

    '写特定负载电流
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        If ComCmd.WriteJZData <> 0 Then Exit Sub
        ' Guards the division below against a zero small-range reading, as Button16 does.
        If CInt(CU16toInt32(RealTimeData(JianKong.小量程实时电流H), RealTimeData(JianKong.小量程实时电流L), 0)) = 0 Then Exit Sub
        ReDim JZDataBuf(0)
        ' Same scaling as the charger current, with factor JZSJData(Mod_JZDATAINDEX.IL3_AD). 1000 means no correction.
        JZDataBuf(0) = NumericUpDown4.Value * 100 * JZSJData(Mod_JZDATAINDEX.IL3_AD) / Math.Abs(CInt(CU16toInt32(RealTimeData(JianKong.小量程实时电流H), RealTimeData(JianKong.小量程实时电流L), 0)))
        If JZDataBuf(0) >= 700 And JZDataBuf(0) <= 1300 Then
            ComCmd.WriteJZData = Mod_Enum_HP16S100.CompanyJZAddr + Mod_Enum_HP16S100.Mod_JZDATAINDEX.IL3_AD
            Err.SetError(NumericUpDown4, "")
        Else
            MsgBox(Info(info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(info_Text.提示))
        End If
    End Sub

    '取消特定负载电流
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        If ComCmd.WriteJZData <> 0 Then Exit Sub
        ReDim JZDataBuf(1)
        ' Restores IL3_AD to 1000, the centre of the band Button12 accepts.
        JZDataBuf(0) = 1000
        ComCmd.WriteJZData = Mod_Enum_HP16S100.CompanyJZAddr + Mod_Enum_HP16S100.Mod_JZDATAINDEX.IL3_AD
        Err.Clear()
    End Sub

    '写蓄电池容量
    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        If ComCmd.WriteJZData <> 0 Then Exit Sub
        ' The value is built step by step in UInt32. The largest possible result, 65535 × 65536 +
        ' 65535, is exactly 4294967295, so the sum always fits.
        Dim lngResult As UInt32 = RealTimeData(JianKong.电芯温度1阻值H)
        lngResult = lngResult * 65536
        lngResult = lngResult + RealTimeData(JianKong.电芯温度1阻值L)
        ' Zero and the all-ones marker shown as "++++" are not used as readings, so the click is
        ' ignored for them.
        If lngResult = 0 Or lngResult = 4294967295 Then Exit Sub
        ReDim JZDataBuf(0)
        Try
            ' The new offset is the entered value minus the raw reading, where the raw reading is
            ' the shown value with the currently stored offset taken off. With a stored offset of
            ' 5 and a reading of 1005, the raw value is 1000, so entering 1010 writes 10.
            JZDataBuf(0) = NumericUpDown19.Value - (lngResult - Cint16(JZSJData(Mod_JZDATAINDEX.RemainCap)))
        Catch ex As Exception
        End Try


        ' Offsets beyond ±200 are refused with a message; the two pull-up handlers below use the
        ' same band.
        If JZDataBuf(0) >= -200 And JZDataBuf(0) <= 200 Then
            ComCmd.WriteJZData = Mod_Enum_HP16S100.CompanyJZAddr + Mod_Enum_HP16S100.Mod_JZDATAINDEX.RemainCap
            Err.SetError(NumericUpDown19, "")
        Else
            MsgBox(Info(info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(info_Text.提示))
        End If
    End Sub

    'MOS温度传感器上拉电阻
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If ComCmd.WriteJZData <> 0 Then Exit Sub
        Dim lngResult As UInt32 = RealTimeData(JianKong.MOS温度阻值H)
        lngResult = lngResult * 65536
        lngResult = lngResult + RealTimeData(JianKong.MOS温度阻值L)
        If lngResult = 0 Or lngResult = 4294967295 Then Exit Sub
        ReDim JZDataBuf(0)
        Try
            ' Same offset rule as Button29, applied to the MOS value. The stored offset is read
            ' from, and the result written to, the same CompanyJZ index for the NTC sensor 5
            ' pull-up.
            JZDataBuf(0) = NumericUpDown9.Value - (lngResult - Cint16(JZSJData(CompanyJZ.NTC温度传感器5上拉电阻校准)))
        Catch ex As Exception
        End Try

        If JZDataBuf(0) >= -200 And JZDataBuf(0) <= 200 Then
            ComCmd.WriteJZData = Mod_Enum_HP16S100.CompanyJZAddr + Mod_Enum_HP16S100.CompanyJZ.NTC温度传感器5上拉电阻校准
            Err.SetError(NumericUpDown9, "")
        Else
            MsgBox(Info(info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(info_Text.提示))
        End If
    End Sub

    '环境温度传感器上拉电阻
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If ComCmd.WriteJZData <> 0 Then Exit Sub
        Dim lngResult As UInt32 = RealTimeData(JianKong.环境温度阻值H)
        lngResult = lngResult * 65536
        lngResult = lngResult + RealTimeData(JianKong.环境温度阻值L)
        If lngResult = 0 Or lngResult = 4294967295 Then Exit Sub
        ReDim JZDataBuf(0)
        Try
            ' Same as Button7 for the ambient value, using the NTC sensor 6 pull-up index for both
            ' the stored offset and the write.
            JZDataBuf(0) = NumericUpDown10.Value - (lngResult - Cint16(JZSJData(CompanyJZ.NTC温度传感器6上拉电阻校准)))
        Catch ex As Exception
        End Try

        If JZDataBuf(0) >= -200 And JZDataBuf(0) <= 200 Then
            ComCmd.WriteJZData = Mod_Enum_HP16S100.CompanyJZAddr + Mod_Enum_HP16S100.CompanyJZ.NTC温度传感器6上拉电阻校准
            Err.SetError(NumericUpDown10, "")
        Else
            MsgBox(Info(info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(info_Text.提示))
        End If
    End Sub

    '温度传感器1开路修正
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        If ComCmd.WriteJZData <> 0 Then Exit Sub
        ReDim JZDataBuf(0)
        JZDataBuf(0) = 1
        ' Buttons 21 and 22 differ from this one only in the sensor number of the 分压修正 register.
        ComCmd.WriteJZData = Mod_Enum_HP16S100.CompanyJZAddr + Mod_Enum_HP16S100.CompanyJZ.NTC温度传感器1分压修正
    End Sub

    '温度传感器2开路修正
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        If ComCmd.WriteJZData <> 0 Then Exit Sub
        ReDim JZDataBuf(0)
        JZDataBuf(0) = 1
        ComCmd.WriteJZData = Mod_Enum_HP16S100.CompanyJZAddr + Mod_Enum_HP16S100.CompanyJZ.NTC温度传感器2分压修正
    End Sub

    '温度传感器3开路修正
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        If ComCmd.WriteJZData <> 0 Then Exit Sub
        ReDim JZDataBuf(0)
        JZDataBuf(0) = 1
        ComCmd.WriteJZData = Mod_Enum_HP16S100.CompanyJZAddr + Mod_Enum_HP16S100.CompanyJZ.NTC温度传感器3分压修正
    End Sub

    '设置剩余容量
    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click
        If ComCmd.WriteJZData <> 0 Then Exit Sub
        ReDim JZDataBuf(0)
        ' Sent in hundredths of an Ah, as Label53 reads it.
        JZDataBuf(0) = NumericUpDown14.Value * 100
        ' Unlike the calibration handlers, this address is based on MonitorAddr, so it writes the
        ' 剩余容量Ah register that Label53 displays rather than a calibration factor. No band check is
        ' applied.
        ComCmd.WriteJZData = Mod_Enum_HP16S100.MonitorAddr + Mod_Enum_HP16S100.JianKong.剩余容量Ah
    End Sub

    '设置循环次数
    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        If ComCmd.WriteJZData <> 0 Then Exit Sub
        ReDim JZDataBuf(0)
        ' The entered count is written as is, with no scaling or band check, to the 循环次数 register
        ' that Label6 shows.
        JZDataBuf(0) = NumericUpDown3.Value
        ComCmd.WriteJZData = Mod_Enum_HP16S100.MonitorAddr + Mod_Enum_HP16S100.JianKong.循环次数
    End Sub

#End Region

End Class
