' Shows the short-circuit protection delay and the low-power alarm entries of
' BigConfig_Protect.ConfigList as two editable fields and keeps the two in step. On load it sets
' the captions, then fills the fields. Each time the form becomes enabled again, ReadValueFlag
' decides whether it reloads or stores. Closing always stores.
Imports NorleNix.Common

Public Class Frm_Other

    Private Sub Frm_Other_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Linguister()
        Me.ReadValue()
    End Sub

    Private Sub Frm_Other_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        If Me.Enabled Then
            ' ReadValueFlag is shared state set outside this form, and it picks the direction of
            ' transfer.
            If ReadValueFlag Then
                Me.ReadValue()
            Else
                Me.WriteValue()
            End If
        End If
    End Sub

    Private Sub Frm_Other_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WriteValue()
    End Sub

    Private Sub ReadValue()
        Try
            ' If the first assignment throws, the second field keeps its previous value and the
            ' error is only shown.
            EditConfig_1.CValue = Cint16(BigConfig_Protect.ConfigList(Config_Protect.短路保护延时).IndataValue)
            EditConfig_2.CValue = Cint16(BigConfig_Protect.ConfigList(Config_Protect.低电量告警).IndataValue)
        Catch ex As Exception
            MsgBox(ex.Message & vbCr & "Error:" & Me.Name & ".ReadValue", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub WriteValue()
        ' The edited value passes through CShort before Cuint16, which mirrors the Cint16 used on
        ' read.
        BigConfig_Protect.ConfigList(Config_Protect.短路保护延时).IndataValue = Cuint16(CShort(EditConfig_1.CValue))
        BigConfig_Protect.ConfigList(Config_Protect.低电量告警).IndataValue = Cuint16(CShort(EditConfig_2.CValue))
    End Sub

    Private Sub Linguister()
        ' Any language value other than the two Chinese ones gets the English captions.
        If Language = _Language.简体中文 Then
            GroupBox1.Text = "短路保护"
            EditConfig_1.CName = "短路保护延时"

            GroupBox3.Text = "低电量告警"
            EditConfig_2.CName = "低电量告警"
        ElseIf Language = _Language.繁体中文 Then

        Else
            GroupBox1.Text = "SCP Protect"
            EditConfig_1.CName = "SCP Protect Delay"

            GroupBox3.Text = "Low Power"
            EditConfig_2.CName = "Low Power Alarm"
        End If
    End Sub

End Class
