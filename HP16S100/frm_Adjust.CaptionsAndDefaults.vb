' Sets the form's captions to Chinese or English, keeps a battery voltage value in step with a
' numeric input, and queues calibration writes through the shared ComCmd fields. A write handler
' fills JZDataBuf first and then puts a nonzero register address into ComCmd.WriteJZData. While
' WriteJZData is nonzero, both write handlers here return at once, so only one request is pending
' at a time. Error markers on the numeric inputs are cleared by the write handlers and by Timer2,
' which switches itself off after one tick.
Imports System

Imports NorleNix.Common

Partial Public Class frm_Adjust
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Marks numeric inputs with error text; Timer2_Tick blanks the markers on six inputs, and each
    ''' write handler clears all of them at once.
    ''' </summary>
    Friend WithEvents Err As System.Windows.Forms.ErrorProvider
    Friend WithEvents Button50 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown19 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button

    ''' <summary>
    ''' Chooses caption text by the current Language value; group boxes, labels and buttons all
    ''' share one Select, so a control set in only one branch keeps its old text after a switch to
    ''' the other language.
    ''' </summary>
    Private Sub Linguister()
        ' Select Case stops at the first match, so 简体中文 must stay ahead of the broader Is <> test.
        Select Case Language
            Case _Language.简体中文
                Me.GroupBox1.Text = "数据校准"
                Me.GroupBox2.Text = "电压"
                Me.Button1.Text = "设置"
                Me.Button11.Text = "恢复默认"
                Me.GroupBox3.Text = "电流大量程"
                Me.Button3.Text = "零点校准"
                Me.Button16.Text = "设置"
                Me.Button15.Text = "恢复默认"
                Me.GroupBox4.Text = "电流小量程"
                Me.Button8.Text = "零点校准"
                Me.Button12.Text = "设置"
                Me.Button17.Text = "恢复默认"
                Me.GroupBox6.Text = "温度传感器阻值"
                Me.Label48.Text = "电芯温度1"
                Me.Label12.Text = "电芯温度2"
                Me.Label15.Text = "电芯温度3"
                Me.Label19.Text = "电芯温度4"
                Me.Label24.Text = "MOS温度"
                Me.Label27.Text = "环境温度"
                Me.Button29.Text = "设置"
                Me.Button4.Text = "设置"
                Me.Button5.Text = "设置"
                Me.Button6.Text = "设置"
                Me.Button7.Text = "设置"
                Me.Button9.Text = "设置"
                Me.Button28.Text = "恢复默认"
                Me.Button27.Text = "一键设置"
                Me.Button31.Text = "恢复默认"
                Me.Button10.Text = "设置"
                Me.Button13.Text = "设置"
                Me.Button14.Text = "设置"
                Me.Button2.Text = "恢复默认"
                Me.Button18.Text = "一键设置"
                Me.Button19.Text = "一键开路修正"
                Me.Button20.Text = "开路修正"
                Me.Button21.Text = "开路修正"
                Me.Button22.Text = "开路修正"
                Me.Button23.Text = "开路修正"
                Me.Button24.Text = "开路修正"
                Me.Button25.Text = "开路修正"

                Me.GroupBox5.Text = "电池特性"
                Me.Label2.Text = "剩余容量"
                Me.Button30.Text = "设置"
                Me.Label3.Text = "循环次数"
                Me.Button26.Text = "设置"

                Me.Button50.Text = "恢复出厂"
                Me.Label20.Text = "硬件版本"
                Me.Button33.Text = "设置"

            ' Every language other than 简体中文 and 繁体中文 gets the English captions. For 繁体中文,
            ' no case matches and the captions keep their current text.
            Case Is <> _Language.繁体中文
                Me.GroupBox1.Text = "Adjust"
                Me.GroupBox2.Text = "Volt"
                Me.Button1.Text = "Set"
                Me.Button11.Text = "Defult"
                Me.GroupBox3.Text = "Current Large Range"
                Me.Button3.Text = "Zero Adjust"
                Me.Button16.Text = "Set"
                Me.Button15.Text = "Defult"
                Me.GroupBox4.Text = "Current Small Range"
                Me.Button8.Text = "Zero Adjust"
                Me.Button12.Text = "Set"
                Me.Button17.Text = "Defult"
                Me.GroupBox6.Text = "Temp Sensor"
                Me.Label48.Text = "Cell Temp 1"
                Me.Label12.Text = "Cell Temp 2"
                Me.Label15.Text = "Cell Temp 3"
                Me.Label19.Text = "Cell Temp 4"
                Me.Label24.Text = "MOS Temp"
                Me.Label27.Text = "ENV Temp"
                Me.Button29.Text = "Set"
                Me.Button4.Text = "Set"
                Me.Button5.Text = "Set"
                Me.Button6.Text = "Set"
                Me.Button7.Text = "Set"
                Me.Button9.Text = "Set"
                Me.Button28.Text = "Defult"
                Me.Button27.Text = "Set All"
                Me.Button31.Text = "Defult"
                Me.Button10.Text = "Set"
                Me.Button13.Text = "Set"
                Me.Button14.Text = "Set"
                Me.Button2.Text = "Defult"
                Me.Button18.Text = "Set All"
                Me.Button19.Text = "Open Correct All"
                Me.Button20.Text = "Open Correct"
                Me.Button21.Text = "Open Correct"
                Me.Button22.Text = "Open Correct"
                Me.Button23.Text = "Open Correct"
                Me.Button24.Text = "Open Correct"
                Me.Button25.Text = "Open Correct"

                Me.GroupBox5.Text = "Battery Features"
                Me.Label2.Text = "Remain Cap."
                Me.Button30.Text = "Set"
                Me.Label3.Text = "Cycles"
                Me.Button26.Text = "Set"

                Me.Button50.Text = "Factory Data Reset"
                Me.Label20.Text = "Hardware"
                Me.Button33.Text = "Set"

        End Select
    End Sub

    Private Sub LoadXSValue()

    End Sub
    ''' <summary>
    ''' Copies the voltage input into Volt_Battery; InitXSValue below sets the same field to a fixed
    ''' 700 without touching NumericUpDown1, so the control and the field can differ until the next
    ''' save.
    ''' </summary>
    Private Sub SaveXSValue()
        Volt_Battery = Me.NumericUpDown1.Value

    End Sub
    Private Sub InitXSValue()
        Volt_Battery = 700
    End Sub
    ''' <summary>
    ''' Only sets two values, RemoteContorlFlag to 10 and ComCmd.RemoteControl to 9; nothing is sent
    ''' here, and unlike the write handlers it neither checks nor touches WriteJZData or JZDataBuf.
    ''' </summary>
    Private Sub Button50_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button50.Click
        RemoteContorlFlag = 10
        NorleNix.Common.ComCmd.RemoteControl = 9

    End Sub

    ''' <summary>
    ''' One-shot cleanup: it blanks each input's error text and then disables the timer, so markers
    ''' stay visible for one interval and the tick does not repeat until something enables Timer2
    ''' again.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer2.Tick
        Me.Err.SetError(Me.NumericUpDown19, "")
        Me.Err.SetError(Me.NumericUpDown5, "")
        Me.Err.SetError(Me.NumericUpDown6, "")
        Me.Err.SetError(Me.NumericUpDown8, "")
        Me.Err.SetError(Me.NumericUpDown9, "")
        Me.Err.SetError(Me.NumericUpDown10, "")
        Me.Timer2.Enabled = False
    End Sub
    Private Sub Button31_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button31.Click
        ' A nonzero WriteJZData means a request is still pending; returning here leaves that
        ' request's JZDataBuf untouched instead of overwriting data that has not been consumed
        ' yet.
        If Not ComCmd.WriteJZData = 0 Then
            Exit Sub
        End If
        ' ReDim without Preserve makes a fresh seven-element buffer (indexes 0 to 6), so the four
        ' elements not assigned below hold the element type's default value.
        ReDim JZDataBuf(6)

        JZDataBuf(0) = 0
        JZDataBuf(1) = 65535
        JZDataBuf(2) = 0
        ' Assigned last because the nonzero address is what makes the request pending, so the
        ' buffer must already hold 0, 65535, 0 by then; the target is CompanyJZAddr offset by the
        ' sensor-5 pull-up resistor calibration member.
        ComCmd.WriteJZData = Mod_Enum_HP16S100.CompanyJZAddr + Mod_Enum_HP16S100.CompanyJZ.NTC温度传感器5上拉电阻校准
        ' Clear removes every marker the provider shows on the form, not only those in this group.
        Me.Err.Clear()

    End Sub
    Private Sub Button33_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button33.Click
        If Not ComCmd.WriteJZData = 0 Then
            Exit Sub
        End If
        ' One-element buffer holding the input scaled by 10, so 1.2 in NumericUpDown15 is stored
        ' as 12.
        ReDim JZDataBuf(0)
        JZDataBuf(0) = Me.NumericUpDown15.Value * 10
        ' Unlike Button31, the address is a fixed literal rather than CompanyJZAddr plus an enum
        ' member; as there, it is set only after the buffer is filled.
        ComCmd.WriteJZData = &H2704
        Me.Err.Clear()
    End Sub
End Class
