''' <summary>
''' A settings form that edits ten over-discharge protection entries in the shared
''' Define_HP16S100.BigConfig_Protect.ConfigList: the cell and pack thresholds, recovery values and
''' delays, shown in eight EditConfig controls, plus two alarm-enable flags shown as checkboxes.
''' ReadValue copies entries into the controls, and WriteValue copies them back. Loading the form
''' reads, and closing it writes. Each time the form becomes enabled again,
''' Define_HP16S100.ReadValueFlag decides whether the controls are refreshed from the list or the
''' list is overwritten from the controls. Each checkbox sets whether its panel (Panel3 or Panel5)
''' is enabled.
''' </summary>
Public Class Frm_DisChargeOver

    Private Sub Frm_DisChargeOver_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Linguister sets only captions and names, so whether it runs before or after ReadValue
        ' has no effect on the loaded values.
        Call Linguister()
        Call Me.ReadValue()
    End Sub

    Private Sub Frm_DisChargeOver_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing always writes the control values into the shared list, with no validation and no
        ' cancel path.
        Call Me.WriteValue()
    End Sub

    Private Sub Frm_DisChargeOver_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        ' Nothing happens when the form is disabled; the read or write runs only when it becomes
        ' enabled.
        If (Me.Enabled = True) Then
            ' True refreshes the controls from ConfigList and drops any unsaved edits; False
            ' pushes the current control values into ConfigList.
            If (Define_HP16S100.ReadValueFlag = True) Then Call Me.ReadValue() Else Call Me.WriteValue()
        End If
    End Sub

    Private Sub ReadValue()
        ' If one lookup throws, the controls already assigned keep their new values and the rest
        ' keep their old ones, and a message box names this form and method.
        Try
            '='''''''''''''''''''''''''''''''''内部参数转换为控件数据''''''''''''''''''''''''''''''''''''''''''''
            '电压类
            Me.EditConfig_1.CValue = Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.单体过放告警).IndataValue
            Me.EditConfig_2.CValue = Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.单体过放保护).IndataValue
            Me.EditConfig_3.CValue = Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.单体过放保护恢复).IndataValue
            Me.EditConfig_4.CValue = Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.单体过放保护延时).IndataValue
            Me.EditConfig_7.CValue = Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.总体过放告警).IndataValue
            Me.EditConfig_8.CValue = Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.总体过放保护).IndataValue
            Me.EditConfig_9.CValue = Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.总体过放保护恢复).IndataValue
            Me.EditConfig_10.CValue = Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.总体过放保护延时).IndataValue
            ' The enable flags are stored as numbers, and only exactly 1 counts as checked, so a
            ' stored 2 shows the box unchecked.
            Me.CheckBox1.Checked = IIf(Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.单体过放告警使能).IndataValue = 1, True, False)
            Me.CheckBox2.Checked = IIf(Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.总体过放告警使能).IndataValue = 1, True, False)
            '='''''''''''''''''''''''''''''''''状态属性转换''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Me.Panel3.Enabled = Me.CheckBox1.Checked
            Me.Panel5.Enabled = Me.CheckBox2.Checked
        Catch ex As Exception
            MsgBox(ex.Message + vbCr + "Error:" + Me.Name + ".ReadValue", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike ReadValue this has no Try, so an exception reaches the FormClosing or EnabledChanged
    ''' handler that called it.
    ''' </summary>
    Private Sub WriteValue()
        '=========================控件数值转换为内部参数=============================
        '电压
        Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.单体过放告警).IndataValue = Me.EditConfig_1.CValue
        Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.单体过放保护).IndataValue = Me.EditConfig_2.CValue
        Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.单体过放保护恢复).IndataValue = Me.EditConfig_3.CValue
        Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.单体过放保护延时).IndataValue = Me.EditConfig_4.CValue
        Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.总体过放告警).IndataValue = Me.EditConfig_7.CValue
        Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.总体过放保护).IndataValue = Me.EditConfig_8.CValue
        Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.总体过放保护恢复).IndataValue = Me.EditConfig_9.CValue
        Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.总体过放保护延时).IndataValue = Me.EditConfig_10.CValue
        ' Checked writes 1 and unchecked writes 0, so a stored 2 that was read as unchecked
        ' becomes 0 after one read and write round trip.
        Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.单体过放告警使能).IndataValue = IIf(Me.CheckBox1.Checked = True, 1, 0)
        Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.总体过放告警使能).IndataValue = IIf(Me.CheckBox2.Checked = True, 1, 0)

    End Sub

    Private Sub Linguister()
        ' The Traditional Chinese branch is empty and leaves the designer captions as they are;
        ' every other language gets the English texts.
        If (NorleNix.Common.Language = NorleNix.Common._Language.简体中文) Then
            '单体过放保护
            Me.GroupBox1.Text = "单体过放保护"
            Me.CheckBox1.Text = "单体过放告警使能"
            Me.EditConfig_1.CName = "告警阈值"
            Me.EditConfig_2.CName = "保护阈值"

            Me.EditConfig_3.CName = "保护恢复"
            Me.EditConfig_4.CName = "保护延时"

            '总体过放保护
            Me.GroupBox3.Text = "总体过放保护"
            Me.CheckBox2.Text = "总体过放告警使能"
            Me.EditConfig_7.CName = "告警阈值"
            Me.EditConfig_8.CName = "保护阈值"

            Me.EditConfig_9.CName = "保护恢复"
            Me.EditConfig_10.CName = "保护延时"

            Me.GroupBox5.Text = "保护"
            Me.GroupBox6.Text = "保护"
        ElseIf (NorleNix.Common.Language = NorleNix.Common._Language.繁体中文) Then
        Else
            '单体过放保护
            Me.GroupBox1.Text = "Cell UnderVolt Protect"
            Me.CheckBox1.Text = "Cell UnderVolt Alarm Enable"
            Me.EditConfig_1.CName = "Alarm Value"
            Me.EditConfig_2.CName = "Protect Value"

            Me.EditConfig_3.CName = "Release"
            Me.EditConfig_4.CName = "Protect Delay"

            '总体过放保护
            Me.GroupBox3.Text = "Pack UnderVolt Protect"
            Me.CheckBox2.Text = "Pack UnderVolt Alarm Enable"
            Me.EditConfig_7.CName = "Alarm Value"
            Me.EditConfig_8.CName = "Protect Value"

            Me.EditConfig_9.CName = "Release"
            Me.EditConfig_10.CName = "Protect Delay"


            Me.GroupBox5.Text = "Protect"
            Me.GroupBox6.Text = "Protect"

        End If

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Keeps Panel3 enabled only while CheckBox1 is checked, the same rule ReadValue applies
        ' after loading.
        Me.Panel3.Enabled = Me.CheckBox1.Checked
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' Same rule as CheckBox1, for Panel5 and the pack alarm-enable flag.
        Me.Panel5.Enabled = Me.CheckBox2.Checked
    End Sub
End Class
