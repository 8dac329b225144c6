' Keeps this form's controls in step with a group of settings in the shared
' Define_HP16S100.BigConfig_Protect.ConfigList, which the English captions describe as cell and
' pack overvoltage protection. Twelve numeric entries map one-to-one onto EditConfig_1 to
' EditConfig_12, and two enable entries map onto CheckBox1 and CheckBox2, stored as 1 or 0. On
' load the captions are set and then the values are read in. Each time the form becomes enabled,
' the shared ReadValueFlag picks the direction: list to controls, or controls to list. Closing
' always writes back to the list. Each checkbox enables or disables its own panel.
Imports NorleNix

Public Class Frm_ChargeOver
    ''' <summary>
    ''' Captions are set before values are read, so the form opens with labels for the current
    ''' language and the stored configuration.
    ''' </summary>
    Private Sub Frm_ChargeOver_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Linguister()
        ReadValue()
    End Sub

    ''' <summary>
    ''' Only the change to enabled does anything. With ReadValueFlag True, unsaved edits in the
    ''' controls are overwritten from the list. Otherwise the controls are pushed into the list.
    ''' </summary>
    Private Sub Frm_ChargeOver_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.EnabledChanged
        If Me.Enabled = True Then
            If Define_HP16S100.ReadValueFlag = True Then
                ReadValue()
            Else
                WriteValue()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes on every close, so edits reach the shared list even when the form is never
    ''' re-enabled.
    ''' </summary>
    Private Sub Frm_ChargeOver_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        WriteValue()
    End Sub

    ''' <summary>
    ''' A failure on any entry shows a message naming this form and method, and skips all later
    ''' assignments. Controls filled before the failure keep their new values, and the rest keep
    ''' their old ones.
    ''' </summary>
    Private Sub ReadValue()
        Try
            EditConfig_1.CValue = Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.单体过充告警阈值).IndataValue
            EditConfig_2.CValue = Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.单体过充保护阈值).IndataValue
            EditConfig_3.CValue = Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.单体过充保护返回电压).IndataValue
            EditConfig_4.CValue = Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.单体过充保护延时).IndataValue
            EditConfig_5.CValue = Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.单体过充保护返回SOC).IndataValue
            EditConfig_6.CValue = Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.单体过充保护返回电流).IndataValue

            EditConfig_7.CValue = Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.总体过充告警).IndataValue
            EditConfig_8.CValue = Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.总体过充保护).IndataValue
            EditConfig_9.CValue = Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.总体过充保护恢复).IndataValue
            EditConfig_10.CValue = Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.总体过充保护延时).IndataValue
            EditConfig_11.CValue = Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.总体过充保护返回SOC).IndataValue
            EditConfig_12.CValue = Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.总体过充保护返回电流).IndataValue

            ' Only a stored 1 gives a checked box. Any other value, such as 0 or 2, gives
            ' unchecked.
            Me.CheckBox1.Checked = IIf(Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.单体过充告警使能).IndataValue = 1, True, False)
            Me.CheckBox2.Checked = IIf(Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.总体过充告警使能).IndataValue = 1, True, False)

            ' Panels are set here directly because setting Checked to its current value raises no
            ' CheckedChanged. The handlers below would then not run, and a panel could stay out of
            ' step with its box.
            Me.Panel3.Enabled = Me.CheckBox1.Checked
            Me.Panel5.Enabled = Me.CheckBox2.Checked
        Catch ex As Exception
            MsgBox(ex.Message + vbCr + "Error:" + Me.Name + ".ReadValue", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Has no Try block, unlike ReadValue, so an exception goes to the calling event handler. All
    ''' twelve values are written whatever the checkbox or panel state.
    ''' </summary>
    Private Sub WriteValue()
        Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.单体过充告警阈值).IndataValue = EditConfig_1.CValue
        Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.单体过充保护阈值).IndataValue = EditConfig_2.CValue
        Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.单体过充保护返回电压).IndataValue = EditConfig_3.CValue
        Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.单体过充保护延时).IndataValue = EditConfig_4.CValue
        Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.单体过充保护返回SOC).IndataValue = EditConfig_5.CValue
        Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.单体过充保护返回电流).IndataValue = EditConfig_6.CValue

        Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.总体过充告警).IndataValue = EditConfig_7.CValue
        Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.总体过充保护).IndataValue = EditConfig_8.CValue
        Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.总体过充保护恢复).IndataValue = EditConfig_9.CValue
        Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.总体过充保护延时).IndataValue = EditConfig_10.CValue
        Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.总体过充保护返回SOC).IndataValue = EditConfig_11.CValue
        Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.总体过充保护返回电流).IndataValue = EditConfig_12.CValue

        ' This reverses the read at the top of ReadValue. A stored 2 would be shown unchecked and
        ' then saved back as 0.
        Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.单体过充告警使能).IndataValue = IIf(CheckBox1.Checked = True, 1, 0)
        Define_HP16S100.BigConfig_Protect.ConfigList(Config_Protect.总体过充告警使能).IndataValue = IIf(CheckBox2.Checked = True, 1, 0)
    End Sub

    ''' <summary>
    ''' Simplified Chinese gets Chinese captions. Traditional Chinese returns early and keeps the
    ''' designer captions. Every other language gets English.
    ''' </summary>
    Private Sub Linguister()
        If Common.Language = Common._Language.简体中文 Then
            GroupBox1.Text = "单体过充保护"
            CheckBox1.Text = "单体过充告警使能"
            EditConfig_1.CName = "告警阈值"
            EditConfig_2.CName = "保护阈值"
            EditConfig_3.CName = "返回电压"
            EditConfig_4.CName = "保护延时"
            EditConfig_5.CName = "返回SOC"
            EditConfig_6.CName = "返回电流"

            GroupBox3.Text = "总体过充保护"
            CheckBox2.Text = "总体过充告警使能"
            EditConfig_7.CName = "告警阈值"
            EditConfig_8.CName = "保护阈值"
            EditConfig_9.CName = "保护恢复"
            EditConfig_10.CName = "保护延时"
            EditConfig_11.CName = "返回SOC"
            EditConfig_12.CName = "返回电流"

            ' Both inner group boxes get the same short caption in each language.
            GroupBox5.Text = "保护"
            GroupBox6.Text = "保护"
        ElseIf Common.Language = Common._Language.繁体中文 Then
            Return
        Else
            GroupBox1.Text = "Cell OverVolt Protect"
            CheckBox1.Text = "Cell OverVolt Alarm Enable"
            EditConfig_1.CName = "Alarm Value"
            EditConfig_2.CName = "Protect Value"
            EditConfig_3.CName = "Return Volt"
            EditConfig_4.CName = "Protect Delay"
            EditConfig_5.CName = "Return SOC"
            EditConfig_6.CName = "Return Current"

            GroupBox3.Text = "Pack OverVolt Protect"
            CheckBox2.Text = "Pack OverVolt Alarm Enable"
            EditConfig_7.CName = "Alarm Value"
            EditConfig_8.CName = "Protect Value"
            EditConfig_9.CName = "Release"
            EditConfig_10.CName = "Protect Delay"
            EditConfig_11.CName = "Return SOC"
            EditConfig_12.CName = "Return Current"

            GroupBox5.Text = "Protect"
            GroupBox6.Text = "Protect"
        End If
    End Sub

    ''' <summary>
    ''' Runs only when the checked state changes. The panel's controls become read-only to the user,
    ''' but WriteValue still saves their values.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Me.Panel3.Enabled = Me.CheckBox1.Checked
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        Me.Panel5.Enabled = Me.CheckBox2.Checked
    End Sub
End Class
