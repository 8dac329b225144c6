Imports NorleNix

Public Class Frm_DisChargeTemp
    ''' <summary>
    ''' Labels are set for the current language first, then the six limit editors and two check
    ''' boxes are filled from the stored protection configuration.
    ''' </summary>
    Private Sub Frm_DisChargeTemp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call Linguister()
        Call ReadValue()
    End Sub
    Private Sub Frm_DisChargeTemp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing always copies the controls back into ConfigList, so edits made on this form are
        ' kept without any separate save step.
        Call WriteValue()
    End Sub
    ''' <summary>
    ''' When the form is re-enabled, ReadValueFlag decides the direction: True reloads the controls
    ''' from ConfigList, otherwise the current control values are pushed back into it.
    ''' </summary>
    Private Sub Frm_DisChargeTemp_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        ' Only the change to enabled acts. Losing enabled state does nothing, and ReadValueFlag
        ' alone chooses whether the controls or ConfigList win.
        If Me.Enabled = True Then
            If ReadValueFlag = True Then
                ReadValue()
            Else
                WriteValue()
            End If
        End If
    End Sub
    Private Sub ReadValue()
        Try
            ' Values are read through Cint16 but written back through Cuint16 in WriteValue, so
            ' those two helpers must undo each other for a value to survive a load-close cycle
            ' unchanged.
            EditConfig_1.CValue = Cint16(BigConfig_Protect.ConfigList(Config_Protect.放电高温告警).IndataValue)
            EditConfig_2.CValue = Cint16(BigConfig_Protect.ConfigList(Config_Protect.放电高温保护).IndataValue)
            EditConfig_3.CValue = Cint16(BigConfig_Protect.ConfigList(Config_Protect.放电高温保护恢复).IndataValue)
            EditConfig_4.CValue = Cint16(BigConfig_Protect.ConfigList(Config_Protect.放电低温告警).IndataValue)
            EditConfig_5.CValue = Cint16(BigConfig_Protect.ConfigList(Config_Protect.放电低温保护).IndataValue)
            EditConfig_6.CValue = Cint16(BigConfig_Protect.ConfigList(Config_Protect.放电低温保护恢复).IndataValue)
            ' Only a stored value of exactly 1 checks the box; any other value leaves the group
            ' disabled.
            CheckBox1.Checked = IIf(BigConfig_Protect.ConfigList(Config_Protect.放电高温告警使能).IndataValue = 1, True, False)
            CheckBox2.Checked = IIf(BigConfig_Protect.ConfigList(Config_Protect.放电低温告警使能).IndataValue = 1, True, False)
            ' Set explicitly because CheckedChanged fires only when Checked actually changes, so a
            ' stored 0 would otherwise leave the panels enabled.
            Panel3.Enabled = CheckBox1.Checked
            Panel5.Enabled = CheckBox2.Checked
        Catch ex As Exception
            ' A failure stops at the failing line: controls assigned before it show stored values,
            ' later ones keep whatever they held, and nothing is written back here.
            MsgBox(ex.Message + vbCr + "Error:" + Me.Name + ".ReadValue", MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Each editor and check box is written to the same ConfigList entry ReadValue loads it from.
    ''' Unlike ReadValue, this catches nothing, so a conversion error propagates to the caller.
    ''' </summary>
    Private Sub WriteValue()
        ' Indices must match ReadValue: 57 and 61 are the enable flags, 58-60 and 62-64 the alarm,
        ' protect and release limits.
        BigConfig_Protect.ConfigList(Config_Protect.放电高温告警).IndataValue = Cuint16(EditConfig_1.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.放电高温保护).IndataValue = Cuint16(EditConfig_2.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.放电高温保护恢复).IndataValue = Cuint16(EditConfig_3.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.放电低温告警).IndataValue = Cuint16(EditConfig_4.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.放电低温保护).IndataValue = Cuint16(EditConfig_5.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.放电低温保护恢复).IndataValue = Cuint16(EditConfig_6.CValue)
        ' Always stored as 1 or 0.
        BigConfig_Protect.ConfigList(Config_Protect.放电高温告警使能).IndataValue = IIf(CheckBox1.Checked = True, 1, 0)
        BigConfig_Protect.ConfigList(Config_Protect.放电低温告警使能).IndataValue = IIf(CheckBox2.Checked = True, 1, 0)
    End Sub
    Private Sub Linguister()
        ' The simplified Chinese branch and the final branch label the same eight controls. The
        ' traditional Chinese branch sets nothing, so those controls keep their designer text.
        If Common.Language = Common._Language.简体中文 Then
            GroupBox1.Text = "放电高温保护"
            CheckBox1.Text = "放电高温告警使能"
            EditConfig_1.CName = "告警阈值"
            EditConfig_2.CName = "保护阈值"
            EditConfig_3.CName = "保护恢复"

            GroupBox3.Text = "放电低温保护"
            CheckBox2.Text = "放电低温告警使能"
            EditConfig_4.CName = "告警阈值"
            EditConfig_5.CName = "保护阈值"
            EditConfig_6.CName = "保护恢复"
        ElseIf Common.Language = Common._Language.繁体中文 Then

        Else
            ' Every language other than the two Chinese options falls through to these English
            ' labels.
            GroupBox1.Text = "DSG OverTemp Protect"
            CheckBox1.Text = "DSG OverTemp Alarm Enable"
            EditConfig_1.CName = "Alarm Value"
            EditConfig_2.CName = "Protect"
            EditConfig_3.CName = "Release"

            GroupBox3.Text = "DSG UnderTemp Protect"
            CheckBox2.Text = "DSG UnderTemp Alarm Enable"
            EditConfig_4.CName = "Alarm Value"
            EditConfig_5.CName = "Protect"
            EditConfig_6.CName = "Release"
        End If
    End Sub
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Disabling the panel only blocks editing. WriteValue still saves the three high-side
        ' limits while the alarm is switched off.
        Panel3.Enabled = CheckBox1.Checked
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' The low-temperature panel follows the same rule as the high-temperature one: its limits
        ' stay in place and are still written back when the box is cleared.
        Panel5.Enabled = CheckBox2.Checked
    End Sub
End Class
