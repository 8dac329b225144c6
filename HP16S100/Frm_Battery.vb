' Edits the battery section of a shared configuration,
' Define_HP16S100.BigConfig_Battery.ConfigList, through twelve EditConfig controls and two combo
' boxes. ReadValue copies each entry's IndataValue into its control, and WriteValue copies the
' controls back using the same pairing of control and Config_Battery key. Load fills the combo
' boxes, sets captions for the current language and then reads. When the form is enabled again,
' the shared ReadValueFlag decides whether the list or the controls win. Closing always writes.
Imports NorleNix

Public Class Frm_Battery

    '当子窗体无效时，将数值先存起来，然后再激活窗体时读取
    Private Sub Frm_Battery_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        ' Only the change to enabled does anything, so disabling the form neither reads nor
        ' writes.
        If Me.Enabled = True Then
            ' When the flag is set, the stored list overwrites whatever is on screen. Otherwise
            ' the on-screen values overwrite the list.
            If Define_HP16S100.ReadValueFlag Then
                ReadValue()
            Else
                WriteValue()
            End If
        End If
    End Sub

    '关闭窗体时，将所有采集到的数值写入到参数数组中
    Private Sub Frm_Battery_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        WriteValue()
    End Sub


    Private Sub Frm_Battery_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The item order is part of the stored data, because the combo boxes save SelectedIndex
        ' rather than text. Here a stored 0 means "16" and a stored 1 means "15", so reordering or
        ' inserting items changes what existing values mean.
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("16")
        ComboBox1.Items.Add("15")

        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("20A")
        ComboBox2.Items.Add("10A")

        ' Captions are set before values, and ReadValue touches only values, so calling ReadValue
        ' later never resets the language.
        Call Linguister()

        Call ReadValue()

    End Sub

    Private Sub ReadValue()
        ' The first failing assignment stops the rest. For example, a stored index of 2 makes
        ' SelectedIndex throw, which leaves later controls unchanged and shows one message box.
        Try
            ' Each EditConfig_n must map to the same Config_Battery key here and in WriteValue, or
            ' values would move between fields on every read and write cycle.
            EditConfig_1.CValue = Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.系统标称容量).IndataValue
            EditConfig_2.CValue = Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.系统总容量).IndataValue
            EditConfig_3.CValue = Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.额定充电电流).IndataValue
            EditConfig_4.CValue = Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.额定放电电流).IndataValue
            EditConfig_5.CValue = Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.均衡开启电压).IndataValue
            EditConfig_6.CValue = Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.均衡开启压差).IndataValue
            EditConfig_7.CValue = Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.单体休眠电压).IndataValue
            EditConfig_8.CValue = Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.单体休眠延时).IndataValue
            EditConfig_9.CValue = Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.满充电压).IndataValue
            EditConfig_10.CValue = Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.满充截止电流).IndataValue
            EditConfig_11.CValue = Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.间歇式充电SOC).IndataValue
            EditConfig_12.CValue = Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.充电主动限流值).IndataValue
            ' IndataValue is used directly as the list position. For ComboBox2, 0 selects "20A"
            ' and 1 selects "10A".
            ComboBox1.SelectedIndex = Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.电芯个数).IndataValue
            ComboBox2.SelectedIndex = Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.被动限流值).IndataValue
        Catch ex As Exception
            MsgBox(ex.Message & vbCr & "Error:" & Me.Name & ".ReadValue", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' There is no Try here, so an exception reaches the caller: FormClosing or EnabledChanged.
    ''' </summary>
    Private Sub WriteValue()
        Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.系统标称容量).IndataValue = EditConfig_1.CValue
        Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.系统总容量).IndataValue = EditConfig_2.CValue
        Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.额定充电电流).IndataValue = EditConfig_3.CValue
        Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.额定放电电流).IndataValue = EditConfig_4.CValue
        Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.均衡开启电压).IndataValue = EditConfig_5.CValue
        Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.均衡开启压差).IndataValue = EditConfig_6.CValue
        Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.单体休眠电压).IndataValue = EditConfig_7.CValue
        Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.单体休眠延时).IndataValue = EditConfig_8.CValue
        Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.满充电压).IndataValue = EditConfig_9.CValue
        Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.满充截止电流).IndataValue = EditConfig_10.CValue
        Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.间歇式充电SOC).IndataValue = EditConfig_11.CValue
        Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.充电主动限流值).IndataValue = EditConfig_12.CValue
        ' If nothing is selected, SelectedIndex is -1 and that -1 is stored.
        Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.电芯个数).IndataValue = ComboBox1.SelectedIndex
        Define_HP16S100.BigConfig_Battery.ConfigList(Config_Battery.被动限流值).IndataValue = ComboBox2.SelectedIndex
    End Sub


    '多语言设置
    Private Sub Linguister()
        ' The 繁体中文 branch sets nothing, so the designer's Chinese text stays.
        If Common.Language = Common._Language.简体中文 Then

            ' The simplified Chinese branch sets captions only. It changes no values.
            GroupBox1.Text = "电池模块"
            EditConfig_1.CName = "系统标称容量"
            EditConfig_2.CName = "系统总容量"
            EditConfig_3.CName = "额定充电电流"
            EditConfig_4.CName = "额定放电电流"
            EditConfig_5.CName = "均衡开启电压"
            EditConfig_6.CName = "均衡开启压差"
            EditConfig_7.CName = "单体休眠电压"
            EditConfig_8.CName = "单体休眠延时"
            EditConfig_9.CName = "充满电压"
            EditConfig_10.CName = "充满截至电流"
            EditConfig_11.CName = "间歇式充电SOC"
            EditConfig_12.CName = "主动限流阈值"

            Label1.Text = "电芯个数"
            Label2.Text = "限制电流 "

        ElseIf Common.Language = Common._Language.繁体中文 Then
        Else

            ' Every language other than the two Chinese ones falls through to these English
            ' captions.
            GroupBox1.Text = "Battery"
            EditConfig_1.CName = "Nominal Capacity"
            EditConfig_2.CName = "Total Capacity"
            EditConfig_3.CName = "Rated Charge Current"
            EditConfig_4.CName = "Rated Discharge Current"
            EditConfig_5.CName = "Balanced Open"
            EditConfig_6.CName = "Balanced Open Volt Diff."
            EditConfig_7.CName = "Cell Sleep Volt"
            EditConfig_8.CName = "Cell Sleep Dealy"
            EditConfig_9.CName = "Full Volt"
            EditConfig_10.CName = "Full Cut-off Current"
            EditConfig_11.CName = "Intermittent Charge SOC"
            EditConfig_12.CName = "Active Current limit"

            Label1.Text = "Cell Num"
            Label2.Text = "Current limit"
        End If
    End Sub

End Class
