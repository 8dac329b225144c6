' Edits the charge and discharge overcurrent settings held in BigConfig_Protect through ten
' EditConfig_ controls and two alarm-enable check boxes. Values are copied from the config list
' into the controls when the form loads, and copied back when it closes. Re-enabling the form does
' one or the other, depending on the shared ReadValueFlag. Linguister sets the captions before the
' first read. Threshold controls show their value as a percentage plus an amp figure, derived from
' the battery's rated current in BigConfig_Battery.
Imports NorleNix.Common

Public Class Frm_CurrentOver

    Private Sub Frm_CurrentOver_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Linguister()
        Call ReadValue()
    End Sub
    ''' <summary>
    ''' Edits are committed to BigConfig_Protect on every close. WriteValue has no Try, so a failing
    ''' lookup raises out of this handler.
    ''' </summary>
    Private Sub Frm_CurrentOver_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call WriteValue()
    End Sub

    ''' <summary>
    ''' Only the change to enabled acts; disabling does nothing. ReadValueFlag, set elsewhere, picks
    ''' the direction: True refreshes the controls from the config, and False saves the controls
    ''' into it.
    ''' </summary>
    Private Sub Frm_CurrentOver_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        If Me.Enabled = True Then
            If ReadValueFlag = True Then
                Call ReadValue()
            Else
                Call WriteValue()
            End If
        End If
    End Sub

#Region "数值设定与读出"
    ''' <summary>
    ''' Any exception is shown as a critical message naming this form and method. The assignments
    ''' after the failing one are then skipped.
    ''' </summary>
    Private Sub ReadValue()
        Try
            EditConfig_1.CValue = BigConfig_Protect.ConfigList(Config_Protect.充电过流告警).IndataValue
            EditConfig_2.CValue = BigConfig_Protect.ConfigList(Config_Protect.充电过流保护).IndataValue
            EditConfig_3.CValue = BigConfig_Protect.ConfigList(Config_Protect.充电过流保护延时).IndataValue
            EditConfig_4.CValue = BigConfig_Protect.ConfigList(Config_Protect.充电过流返回电流).IndataValue

            EditConfig_5.CValue = BigConfig_Protect.ConfigList(Config_Protect.放电过流告警).IndataValue
            EditConfig_6.CValue = BigConfig_Protect.ConfigList(Config_Protect.放电过流保护1).IndataValue
            EditConfig_7.CValue = BigConfig_Protect.ConfigList(Config_Protect.放电过流保护1延时).IndataValue
            EditConfig_8.CValue = BigConfig_Protect.ConfigList(Config_Protect.放电过流保护2).IndataValue
            EditConfig_9.CValue = BigConfig_Protect.ConfigList(Config_Protect.放电过流保护2延时).IndataValue
            EditConfig_10.CValue = BigConfig_Protect.ConfigList(Config_Protect.放电过流返回电流).IndataValue

            ' A flag counts as enabled only when it equals exactly 1. A value of 0, or any other
            ' value, leaves the box unchecked.
            CheckBox1.Checked = IIf(BigConfig_Protect.ConfigList(Config_Protect.充电过流告警使能).IndataValue = 1, True, False)
            CheckBox2.Checked = IIf(BigConfig_Protect.ConfigList(Config_Protect.放电过流告警使能).IndataValue = 1, True, False)

            ' The panels are set directly because CheckedChanged does not fire when Checked is
            ' assigned the value it already has. Without this, the panels could stay out of step
            ' with the boxes.
            Panel3.Enabled = CheckBox1.Checked
            Panel5.Enabled = CheckBox2.Checked
        Catch ex As Exception
            MsgBox(ex.Message & vbCr & "Error:" & Me.Name & ".ReadValue", MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the same twelve entries that ReadValue reads. The check boxes become 1 or 0, which
    ''' ReadValue maps back to the same state.
    ''' </summary>
    Private Sub WriteValue()
        BigConfig_Protect.ConfigList(Config_Protect.充电过流告警).IndataValue = EditConfig_1.CValue
        BigConfig_Protect.ConfigList(Config_Protect.充电过流保护).IndataValue = EditConfig_2.CValue
        BigConfig_Protect.ConfigList(Config_Protect.充电过流保护延时).IndataValue = EditConfig_3.CValue
        BigConfig_Protect.ConfigList(Config_Protect.充电过流返回电流).IndataValue = EditConfig_4.CValue

        BigConfig_Protect.ConfigList(Config_Protect.放电过流告警).IndataValue = EditConfig_5.CValue
        BigConfig_Protect.ConfigList(Config_Protect.放电过流保护1).IndataValue = EditConfig_6.CValue
        BigConfig_Protect.ConfigList(Config_Protect.放电过流保护1延时).IndataValue = EditConfig_7.CValue
        BigConfig_Protect.ConfigList(Config_Protect.放电过流保护2).IndataValue = EditConfig_8.CValue
        BigConfig_Protect.ConfigList(Config_Protect.放电过流保护2延时).IndataValue = EditConfig_9.CValue
        BigConfig_Protect.ConfigList(Config_Protect.放电过流返回电流).IndataValue = EditConfig_10.CValue

        BigConfig_Protect.ConfigList(Config_Protect.充电过流告警使能).IndataValue = IIf(CheckBox1.Checked, 1, 0)
        BigConfig_Protect.ConfigList(Config_Protect.放电过流告警使能).IndataValue = IIf(CheckBox2.Checked, 1, 0)
    End Sub
#End Region

    Private Sub Linguister()
        ' Simplified Chinese gets Chinese captions. The 繁体中文 branch leaves the designer captions
        ' untouched, and every other language falls through to English.
        If NorleNix.Common.Language = _Language.简体中文 Then
            GroupBox1.Text = "充电过流保护"
            CheckBox1.Text = "充电过流告警使能"

            EditConfig_1.CName = "告警阈值"
            EditConfig_2.CName = "保护阈值"
            EditConfig_3.CName = "保护延时"
            EditConfig_4.CName = "返回电流"

            GroupBox3.Text = "放电过流保护"
            CheckBox2.Text = "放电过流告警使能"

            EditConfig_5.CName = "告警阈值"
            EditConfig_6.CName = "保护阈值1"
            EditConfig_7.CName = "保护延时1"
            EditConfig_8.CName = "保护阈值2"
            EditConfig_9.CName = "保护延时2"
            EditConfig_10.CName = "返回电流"

            GroupBox5.Text = "保护"
            GroupBox6.Text = "保护"

        ElseIf Language = _Language.繁体中文 Then

        Else
            GroupBox1.Text = "CHG OverCurrent Protect"
            CheckBox1.Text = "CHG OverCurrent Alarm Enable"

            EditConfig_1.CName = "Alarm Value"
            EditConfig_2.CName = "Protect Value"
            EditConfig_3.CName = "Protect Delay"
            EditConfig_4.CName = "Return"

            GroupBox3.Text = "DSG OverCurrent Protect"
            CheckBox2.Text = "DSG OverCurrent Alarm Enable"

            EditConfig_5.CName = "Alarm Value"
            EditConfig_6.CName = "Protect Value 1"
            EditConfig_7.CName = "Protect Delay 1"
            EditConfig_8.CName = "Protect Value 2"
            EditConfig_9.CName = "Protect Delay 2"
            EditConfig_10.CName = "Return"

            GroupBox5.Text = "Protect"
            GroupBox6.Text = "Protect"
        End If

    End Sub

    ''' <summary>
    ''' Unchecking disables Panel3 and every control inside it, so they cannot be edited while the
    ''' charge alarm is off.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Panel3.Enabled = CheckBox1.Checked
    End Sub

    ''' <summary>
    ''' Same gating as CheckBox1, applied to Panel5 for the discharge alarm.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        Panel5.Enabled = CheckBox2.Checked

    End Sub

    ''' <summary>
    ''' Shared by EditConfig_1 and EditConfig_2 only; the delay and return controls 3 and 4 keep
    ''' their own display. The amp figure uses the rated current at the moment of the change, and it
    ''' is not refreshed if that rating changes later.
    ''' </summary>
    Private Sub EditConfig_1_CValueChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditConfig_1.CValueChange, EditConfig_2.CValueChange
        ' The sender must be an EditConfig_, so the text is rebuilt on whichever control raised
        ' the event.
        Dim cedit = CType(sender, EditConfig_)
        ' CValue is in tenths of a percent, so 1500 shows as 150.0%. Amps are CValue times the
        ' charge base 额定充电电流 over 10000. With a base of 1000, 1500 gives 150.00A.
        cedit.CView = Format(cedit.CValue / 10, "0.0") & "%" & "(" & Format((cedit.CValue * BigConfig_Battery.ConfigList(Config_Battery.额定充电电流).IndataValue) / 10000, "0.00") & "A)"
    End Sub
    ''' <summary>
    ''' Covers EditConfig_5, 6 and 8, but not the delays 7 and 9 or the return control 10. For
    ''' example, 800 against a rated discharge current of 500 shows 80.0%(40.00A).
    ''' </summary>
    Private Sub EditConfig_5_CValueChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditConfig_5.CValueChange, EditConfig_6.CValueChange, EditConfig_8.CValueChange
        Dim cedit = CType(sender, EditConfig_)
        ' Same scaling as the charge handler, but against 额定放电电流. EditConfig_8 allows up to
        ' 2000, which is 200.0%.
        cedit.CView = Format(cedit.CValue / 10, "0.0") & "%" & "(" & Format((cedit.CValue * BigConfig_Battery.ConfigList(Config_Battery.额定放电电流).IndataValue) / 10000, "0.00") & "A)"
    End Sub
End Class
