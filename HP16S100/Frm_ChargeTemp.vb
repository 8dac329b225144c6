' Edits the charge over-temperature and under-temperature thresholds and their alarm-enable flags
' held in the shared BigConfig_Protect.ConfigList. On load, the captions are set for the current
' language and the six editors and two checkboxes are filled from the list. On closing, the edited
' values are written back. When the form becomes enabled again, the shared ReadValueFlag decides
' whether to refresh the controls from the list or push the current edits into it. Each checkbox
' enables or disables its own panel.
Imports NorleNix

Public Class Frm_ChargeTemp

    Private Sub Frm_ChargeTemp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Linguister()
        ReadValue()
    End Sub

    Private Sub Frm_ChargeTemp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing always writes back, so edits reach the shared list without any explicit save
        ' step in this class.
        WriteValue()
    End Sub

    Private Sub Frm_ChargeTemp_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        ' Only the change to enabled acts, and disabling does nothing. ReadValueFlag, set outside
        ' this class, picks the direction: True reloads the controls from the list and False
        ' stores the current edits into it.
        If Me.Enabled Then
            If ReadValueFlag Then
                ReadValue()
            Else
                WriteValue()
            End If
        End If
    End Sub

    Private Sub ReadValue()
        Try
            ' Each editor is paired with one Config_Protect entry, and WriteValue uses the same
            ' pairing, so changing one side means changing the other.
            Me.EditConfig_1.CValue = Cint16(BigConfig_Protect.ConfigList(Config_Protect.充电高温告警).IndataValue)
            Me.EditConfig_2.CValue = Cint16(BigConfig_Protect.ConfigList(Config_Protect.充电高温保护).IndataValue)
            Me.EditConfig_3.CValue = Cint16(BigConfig_Protect.ConfigList(Config_Protect.充电高温保护恢复).IndataValue)
            Me.EditConfig_4.CValue = Cint16(BigConfig_Protect.ConfigList(Config_Protect.充电低温告警).IndataValue)
            Me.EditConfig_5.CValue = Cint16(BigConfig_Protect.ConfigList(Config_Protect.充电低温保护).IndataValue)
            Me.EditConfig_6.CValue = Cint16(BigConfig_Protect.ConfigList(Config_Protect.充电低温保护恢复).IndataValue)

            ' An enable entry counts as on only when it equals 1. Any other stored value leaves
            ' the box cleared, and WriteValue then stores 0.
            Me.CheckBox1.Checked = IIf(BigConfig_Protect.ConfigList(Config_Protect.充电高温告警使能).IndataValue = 1, True, False)
            Me.CheckBox2.Checked = IIf(BigConfig_Protect.ConfigList(Config_Protect.充电低温告警使能).IndataValue = 1, True, False)

            ' This is set directly because assigning Checked the value it already has raises no
            ' CheckedChanged, so the handlers below would not sync the panels.
            Me.Panel3.Enabled = Me.CheckBox1.Checked
            Me.Panel5.Enabled = Me.CheckBox2.Checked

        Catch ex As Exception
            ' A failure, such as a missing entry, stops filling the remaining controls, which keep
            ' their earlier values.
            MsgBox(ex.Message & vbCr & "Error:" & Me.Name & ".ReadValue", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub WriteValue()
        ' There is no handler here, so a conversion failure propagates to the closing or
        ' enabled-changed event that called it.
        BigConfig_Protect.ConfigList(Config_Protect.充电高温告警).IndataValue = Cuint16(Me.EditConfig_1.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.充电高温保护).IndataValue = Cuint16(Me.EditConfig_2.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.充电高温保护恢复).IndataValue = Cuint16(Me.EditConfig_3.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.充电低温告警).IndataValue = Cuint16(Me.EditConfig_4.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.充电低温保护).IndataValue = Cuint16(Me.EditConfig_5.CValue)
        BigConfig_Protect.ConfigList(Config_Protect.充电低温保护恢复).IndataValue = Cuint16(Me.EditConfig_6.CValue)

        BigConfig_Protect.ConfigList(Config_Protect.充电高温告警使能).IndataValue = IIf(Me.CheckBox1.Checked, 1, 0)
        BigConfig_Protect.ConfigList(Config_Protect.充电低温告警使能).IndataValue = IIf(Me.CheckBox2.Checked, 1, 0)
    End Sub

    Private Sub Linguister()
        ' Traditional Chinese matches neither branch, so the controls keep their existing
        ' captions. Every other language gets English.
        If Common.Language = Common._Language.简体中文 Then
            Me.GroupBox1.Text = "充电高温保护"
            Me.CheckBox1.Text = "充电高温告警使能"
            Me.EditConfig_1.CName = "告警阈值"
            Me.EditConfig_2.CName = "保护阈值"
            Me.EditConfig_3.CName = "保护恢复"

            Me.GroupBox3.Text = "充电低温保护"
            Me.CheckBox2.Text = "充电低温告警使能"
            Me.EditConfig_4.CName = "告警阈值"
            Me.EditConfig_5.CName = "保护阈值"
            Me.EditConfig_6.CName = "保护恢复"
        ElseIf Common.Language <> Common._Language.繁体中文 Then
            Me.GroupBox1.Text = "CHG OverTemp Protect"
            Me.CheckBox1.Text = "CHG OverTemp Alarm Enable"
            Me.EditConfig_1.CName = "Alarm Value"
            Me.EditConfig_2.CName = "Protect Value"
            Me.EditConfig_3.CName = "Release"

            Me.GroupBox3.Text = "CHG UnderTemp Protect"
            Me.CheckBox2.Text = "CHG UnderTemp Alarm Enable"
            Me.EditConfig_4.CName = "Alarm Value"
            Me.EditConfig_5.CName = "Protect Value"
            Me.EditConfig_6.CName = "Release"
        End If
    End Sub


    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' A disabled panel locks its controls, but WriteValue still stores their values.
        Me.Panel3.Enabled = Me.CheckBox1.Checked
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        Me.Panel5.Enabled = Me.CheckBox2.Checked
    End Sub
End Class
