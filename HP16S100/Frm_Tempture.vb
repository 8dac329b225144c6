''' <summary>
''' A settings form for seven temperature groups, each with an alarm-enable checkbox and three
''' numeric fields (alarm value, protect value, release). Values come from and go back to the shared
''' BigConfig_Protect.ConfigList, indexed by Config_Protect members. ReadValue copies list entries
''' into the controls and WriteValue copies the controls back. Loading the form reads the values,
''' closing it writes them, and re-enabling the form does one or the other depending on
''' Define_HP16S100.ReadValueFlag. Each checkbox enables or disables the panel that holds its
''' group's fields, so the two must stay paired in both the handlers and ReadValue.
''' </summary>
Public Class Frm_Tempture

    ''' <summary>
    ''' Captions are set first, then the controls are filled from the shared config list, so the
    ''' form shows the current stored settings on first display.
    ''' </summary>
    Private Sub Frm_Tempture_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Linguister()
        ReadValue()
    End Sub

    ''' <summary>
    ''' Edits are copied into the shared config list when the form closes, so other code that reads
    ''' the list sees them. WriteValue has no exception handler of its own, so a conversion failure
    ''' there surfaces from this event.
    ''' </summary>
    Private Sub Frm_Tempture_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        WriteValue()
    End Sub

    ''' <summary>
    ''' Only the change to enabled does anything; disabling the form is ignored. The flag, which is
    ''' set outside this form, picks the direction: True refreshes the controls from the config
    ''' list, False commits the controls into it.
    ''' </summary>
    Private Sub Frm_Tempture_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        If Me.Enabled = True Then
            If Define_HP16S100.ReadValueFlag = True Then
                ReadValue()
            Else
                WriteValue()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Each numeric entry is converted with NorleNix.Common.Cint16 here and with Cuint16 in
    ''' WriteValue. The two are used as a pair, so changing one means checking that a value still
    ''' survives a read then write unchanged. Every control here must map to the same Config_Protect
    ''' index that WriteValue uses.
    ''' </summary>
    Private Sub ReadValue()
        Try

            EditConfig_1.CValue = NorleNix.Common.Cint16(BigConfig_Protect.ConfigList(Config_Protect.MOS高温告警).IndataValue)
            EditConfig_2.CValue = NorleNix.Common.Cint16(BigConfig_Protect.ConfigList(Config_Protect.MOS高温保护).IndataValue)
            EditConfig_3.CValue = NorleNix.Common.Cint16(BigConfig_Protect.ConfigList(Config_Protect.MOS高温保护恢复).IndataValue)
            EditConfig_4.CValue = NorleNix.Common.Cint16(BigConfig_Protect.ConfigList(Config_Protect.环境低温告警).IndataValue)
            EditConfig_5.CValue = NorleNix.Common.Cint16(BigConfig_Protect.ConfigList(Config_Protect.环境低温保护).IndataValue)
            EditConfig_6.CValue = NorleNix.Common.Cint16(BigConfig_Protect.ConfigList(Config_Protect.环境低温保护恢复).IndataValue)
            EditConfig_7.CValue = NorleNix.Common.Cint16(BigConfig_Protect.ConfigList(Config_Protect.环境高温告警).IndataValue)
            EditConfig_8.CValue = NorleNix.Common.Cint16(BigConfig_Protect.ConfigList(Config_Protect.环境高温保护).IndataValue)
            EditConfig_9.CValue = NorleNix.Common.Cint16(BigConfig_Protect.ConfigList(Config_Protect.环境高温保护恢复).IndataValue)

            ' A flag counts as enabled only when the stored value is exactly 1. For example, a
            ' stored 2 shows as unchecked, and the next WriteValue stores 0 for it.
            CheckBox1.Checked = IIf(BigConfig_Protect.ConfigList(Config_Protect.MOS高温告警使能).IndataValue = 1, True, False)
            CheckBox2.Checked = IIf(BigConfig_Protect.ConfigList(Config_Protect.环境低温告警使能).IndataValue = 1, True, False)
            CheckBox3.Checked = IIf(BigConfig_Protect.ConfigList(Config_Protect.环境高温告警使能).IndataValue = 1, True, False)

            ' Within the charge group the field numbers run backwards: EditConfig_12 is the alarm,
            ' 11 the protect value and 10 the release. Linguister and WriteValue use the same
            ' mapping.
            EditConfig_12.CValue = NorleNix.Common.Cint16(BigConfig_Protect.ConfigList(Config_Protect.充电高温告警).IndataValue)
            EditConfig_11.CValue = NorleNix.Common.Cint16(BigConfig_Protect.ConfigList(Config_Protect.充电高温保护).IndataValue)
            EditConfig_10.CValue = NorleNix.Common.Cint16(BigConfig_Protect.ConfigList(Config_Protect.充电高温保护恢复).IndataValue)
            EditConfig_15.CValue = NorleNix.Common.Cint16(BigConfig_Protect.ConfigList(Config_Protect.充电低温告警).IndataValue)
            EditConfig_14.CValue = NorleNix.Common.Cint16(BigConfig_Protect.ConfigList(Config_Protect.充电低温保护).IndataValue)
            EditConfig_13.CValue = NorleNix.Common.Cint16(BigConfig_Protect.ConfigList(Config_Protect.充电低温保护恢复).IndataValue)

            CheckBox4.Checked = IIf(BigConfig_Protect.ConfigList(Config_Protect.充电高温告警使能).IndataValue = 1, True, False)
            CheckBox5.Checked = IIf(BigConfig_Protect.ConfigList(Config_Protect.充电低温告警使能).IndataValue = 1, True, False)

            ' The discharge group also runs backwards: EditConfig_18, 17 and 16 for
            ' over-temperature, and 21, 20 and 19 for under-temperature.
            EditConfig_18.CValue = NorleNix.Common.Cint16(BigConfig_Protect.ConfigList(Config_Protect.放电高温告警).IndataValue)
            EditConfig_17.CValue = NorleNix.Common.Cint16(BigConfig_Protect.ConfigList(Config_Protect.放电高温保护).IndataValue)
            EditConfig_16.CValue = NorleNix.Common.Cint16(BigConfig_Protect.ConfigList(Config_Protect.放电高温保护恢复).IndataValue)
            EditConfig_21.CValue = NorleNix.Common.Cint16(BigConfig_Protect.ConfigList(Config_Protect.放电低温告警).IndataValue)
            EditConfig_20.CValue = NorleNix.Common.Cint16(BigConfig_Protect.ConfigList(Config_Protect.放电低温保护).IndataValue)
            EditConfig_19.CValue = NorleNix.Common.Cint16(BigConfig_Protect.ConfigList(Config_Protect.放电低温保护恢复).IndataValue)

            CheckBox6.Checked = IIf(BigConfig_Protect.ConfigList(Config_Protect.放电高温告警使能).IndataValue = 1, True, False)
            CheckBox7.Checked = IIf(BigConfig_Protect.ConfigList(Config_Protect.放电低温告警使能).IndataValue = 1, True, False)

            ' The panels are set here explicitly because CheckedChanged fires only when Checked
            ' actually changes. If a reload leaves a checkbox as it was, its handler never runs,
            ' and the panel could otherwise disagree with the checkbox.
            Panel3.Enabled = CheckBox1.Checked
            Panel5.Enabled = CheckBox2.Checked
            Panel7.Enabled = CheckBox3.Checked
            Panel9.Enabled = CheckBox4.Checked
            Panel11.Enabled = CheckBox5.Checked
            Panel13.Enabled = CheckBox6.Checked
            Panel15.Enabled = CheckBox7.Checked
        Catch ex As Exception
            MsgBox(ex.Message + vbCr + "Error:" + Me.Name + ".ReadValue", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' This mirrors ReadValue index for index and writes every field, including those in disabled
    ''' panels. Disabling a group hides nothing from the stored configuration; only its enable flag
    ''' changes.
    ''' </summary>
    Private Sub WriteValue()
        BigConfig_Protect.ConfigList(Config_Protect.MOS高温告警).IndataValue = NorleNix.Common.Cuint16(EditConfig_1.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.MOS高温保护).IndataValue = NorleNix.Common.Cuint16(EditConfig_2.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.MOS高温保护恢复).IndataValue = NorleNix.Common.Cuint16(EditConfig_3.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.环境低温告警).IndataValue = NorleNix.Common.Cuint16(EditConfig_4.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.环境低温保护).IndataValue = NorleNix.Common.Cuint16(EditConfig_5.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.环境低温保护恢复).IndataValue = NorleNix.Common.Cuint16(EditConfig_6.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.环境高温告警).IndataValue = NorleNix.Common.Cuint16(EditConfig_7.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.环境高温保护).IndataValue = NorleNix.Common.Cuint16(EditConfig_8.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.环境高温保护恢复).IndataValue = NorleNix.Common.Cuint16(EditConfig_9.CValue)

        ' Checkbox states are stored as 1 or 0, which is the form ReadValue tests for.
        BigConfig_Protect.ConfigList(Config_Protect.MOS高温告警使能).IndataValue = IIf(CheckBox1.Checked = True, 1, 0)
        BigConfig_Protect.ConfigList(Config_Protect.环境低温告警使能).IndataValue = IIf(CheckBox2.Checked = True, 1, 0)
        BigConfig_Protect.ConfigList(Config_Protect.环境高温告警使能).IndataValue = IIf(CheckBox3.Checked = True, 1, 0)

        ' Same reversed field order as in ReadValue. EditConfig_12 feeds the alarm entry and
        ' EditConfig_10 feeds the release entry.
        BigConfig_Protect.ConfigList(Config_Protect.充电高温告警).IndataValue = NorleNix.Common.Cuint16(EditConfig_12.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.充电高温保护).IndataValue = NorleNix.Common.Cuint16(EditConfig_11.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.充电高温保护恢复).IndataValue = NorleNix.Common.Cuint16(EditConfig_10.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.充电低温告警).IndataValue = NorleNix.Common.Cuint16(EditConfig_15.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.充电低温保护).IndataValue = NorleNix.Common.Cuint16(EditConfig_14.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.充电低温保护恢复).IndataValue = NorleNix.Common.Cuint16(EditConfig_13.CValue)

        BigConfig_Protect.ConfigList(Config_Protect.充电高温告警使能).IndataValue = IIf(CheckBox4.Checked = True, 1, 0)
        BigConfig_Protect.ConfigList(Config_Protect.充电低温告警使能).IndataValue = IIf(CheckBox5.Checked = True, 1, 0)

        ' The discharge entries follow the same reversed pattern, so a maintainer adding a field
        ' must keep all three methods in step.
        BigConfig_Protect.ConfigList(Config_Protect.放电高温告警).IndataValue = NorleNix.Common.Cuint16(EditConfig_18.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.放电高温保护).IndataValue = NorleNix.Common.Cuint16(EditConfig_17.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.放电高温保护恢复).IndataValue = NorleNix.Common.Cuint16(EditConfig_16.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.放电低温告警).IndataValue = NorleNix.Common.Cuint16(EditConfig_21.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.放电低温保护).IndataValue = NorleNix.Common.Cuint16(EditConfig_20.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.放电低温保护恢复).IndataValue = NorleNix.Common.Cuint16(EditConfig_19.CValue)

        BigConfig_Protect.ConfigList(Config_Protect.放电高温告警使能).IndataValue = IIf(CheckBox6.Checked = True, 1, 0)
        BigConfig_Protect.ConfigList(Config_Protect.放电低温告警使能).IndataValue = IIf(CheckBox7.Checked = True, 1, 0)

    End Sub

    ''' <summary>
    ''' Sets the captions from NorleNix.Common.Language. 简体中文 gets Chinese text and any language
    ''' other than the two Chinese options gets English. The 繁体中文 branch assigns nothing, so the
    ''' controls keep whatever text they already have.
    ''' </summary>
    Private Sub Linguister()
        If NorleNix.Common.Language = NorleNix.Common._Language.简体中文 Then
            ' The field captions are the same in every group. The group box and checkbox texts are
            ' what tell the seven sets apart on screen.
            GroupBox1.Text = "MOS高温保护"
            CheckBox1.Text = "MOS高温告警使能"
            EditConfig_1.CName = "告警阈值"
            EditConfig_2.CName = "保护阈值"
            EditConfig_3.CName = "保护恢复"

            GroupBox3.Text = "环境低温保护"
            CheckBox2.Text = "环境低温告警使能"
            EditConfig_4.CName = "告警阈值"
            EditConfig_5.CName = "保护阈值"
            EditConfig_6.CName = "保护恢复"

            GroupBox5.Text = "环境高温保护"
            CheckBox3.Text = "环境高温告警使能"
            EditConfig_7.CName = "告警阈值"
            EditConfig_8.CName = "保护阈值"
            EditConfig_9.CName = "保护恢复"

            GroupBox7.Text = "充电高温保护"
            CheckBox4.Text = "充电高温告警使能"
            EditConfig_12.CName = "告警阈值"
            EditConfig_11.CName = "保护阈值"
            EditConfig_10.CName = "保护恢复"

            GroupBox9.Text = "充电低温保护"
            CheckBox5.Text = "充电低温告警使能"
            EditConfig_15.CName = "告警阈值"
            EditConfig_14.CName = "保护阈值"
            EditConfig_13.CName = "保护恢复"

            GroupBox11.Text = "放电高温保护"
            CheckBox6.Text = "放电高温告警使能"
            EditConfig_18.CName = "告警阈值"
            EditConfig_17.CName = "保护阈值"
            EditConfig_16.CName = "保护恢复"

            GroupBox13.Text = "放电低温保护"
            CheckBox7.Text = "放电低温告警使能"
            EditConfig_21.CName = "告警阈值"
            EditConfig_20.CName = "保护阈值"
            EditConfig_19.CName = "保护恢复"
            ' GroupBox15 through GroupBox21 all receive the same caption, one for each of the
            ' seven groups.
            GroupBox15.Text = "保护"
            GroupBox16.Text = "保护"
            GroupBox17.Text = "保护"
            GroupBox18.Text = "保护"
            GroupBox19.Text = "保护"
            GroupBox20.Text = "保护"
            GroupBox21.Text = "保护"

        ElseIf NorleNix.Common.Language = NorleNix.Common._Language.繁体中文 Then

        Else

            ' The English branch follows the same control order as the Chinese one, including the
            ' reversed EditConfig numbering for the charge and discharge groups.
            GroupBox1.Text = "MOS OverTemp Protect"
            CheckBox1.Text = "MOS OverTemp Alarm Enable"
            EditConfig_1.CName = "Alarm Value"
            EditConfig_2.CName = "Protect Value"
            EditConfig_3.CName = "Release"

            GroupBox3.Text = "ENV UnderTemp Protect"
            CheckBox2.Text = "ENV UnderTemp Alarm Enable"
            EditConfig_4.CName = "Alarm Value"
            EditConfig_5.CName = "Protect Value"
            EditConfig_6.CName = "Release"

            GroupBox5.Text = "ENV OverTemp Protect"
            CheckBox3.Text = "ENV OverTempAlarm Enable"
            EditConfig_7.CName = "Alarm Value"
            EditConfig_8.CName = "Protect Value"
            EditConfig_9.CName = "Release"

            GroupBox7.Text = "CHG OverTemp Protect"
            CheckBox4.Text = "CHG OverTemp Alarm Enable"
            EditConfig_12.CName = "Alarm Value"
            EditConfig_11.CName = "Protect Value"
            EditConfig_10.CName = "Release"

            GroupBox9.Text = "CHG UnderTemp Protect"
            CheckBox5.Text = "CHG UnderTemp Alarm Enable"
            EditConfig_15.CName = "Alarm Value"
            EditConfig_14.CName = "Protect Value"
            EditConfig_13.CName = "Release"

            GroupBox11.Text = "DSG OverTemp Protect"
            CheckBox6.Text = "DSG OverTemp Alarm Enable"
            EditConfig_18.CName = "Alarm Value"
            EditConfig_17.CName = "Protect"
            EditConfig_16.CName = "Release"

            GroupBox13.Text = "DSG UnderTemp Protect"
            CheckBox7.Text = "DSG UnderTemp Alarm Enable"
            EditConfig_21.CName = "Alarm Value"
            EditConfig_20.CName = "Protect"
            EditConfig_19.CName = "Release"

            GroupBox15.Text = "Protect"
            GroupBox16.Text = "Protect"
            GroupBox17.Text = "Protect"
            GroupBox18.Text = "Protect"
            GroupBox19.Text = "Protect"
            GroupBox20.Text = "Protect"
            GroupBox21.Text = "Protect"
        End If

    End Sub

    ''' <summary>
    ''' Each handler keeps one group's threshold panel enabled only while its alarm-enable box is
    ''' checked. The pairs are CheckBox1 with Panel3, CheckBox2 with Panel5, and so on in steps of
    ''' two up to CheckBox7 with Panel15.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Panel3.Enabled = CheckBox1.Checked
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        Panel5.Enabled = CheckBox2.Checked
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        Panel7.Enabled = CheckBox3.Checked
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        Panel9.Enabled = CheckBox4.Checked
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        Panel11.Enabled = CheckBox5.Checked
    End Sub

    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        Panel13.Enabled = CheckBox6.Checked
    End Sub

    ''' <summary>
    ''' The last pair, which ReadValue also sets directly after loading so the panel matches even
    ''' when the check state does not change.
    ''' </summary>
    Private Sub CheckBox7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged
        Panel15.Enabled = CheckBox7.Checked
    End Sub
End Class
