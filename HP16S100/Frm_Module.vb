' Edits module settings held in BigConfig_Module.ConfigList: ReadValue copies the stored entries
' into the controls and WriteValue copies them back, on closing or when the form is re-enabled
' with ReadValueFlag off. On load the captions are set first, then the combo lists are filled, and
' only then is ReadValue run, because its SelectedIndex assignments need the items in place. The
' RS485 set buttons send one value each straight away through JZDataBuf and
' Common.ComCmd.WriteJZData. Hovering the heating-mode icon shows a text for the chosen mode in a
' reusable Frm_Remark window.
Imports NorleNix

Public Class Frm_Module
  Private Const charSet As String = "0123456789" '密码只能输入数字
  ''' <summary>
  ''' True while the password is shown in plain text. It starts False, so the first click on the eye
  ''' icon reveals the password.
  ''' </summary>
  Private isOpen As Boolean = False
  ''' <summary>
  ''' Tip texts for heating modes 1 and 2, in Chinese and English, shown by PictureBox2_MouseEnter.
  ''' </summary>
  Dim Mod_1_Str_CN As String = "模式1:充电加热,结合充电低温保护状态和电芯温度开启和关闭加热"
  Dim Mod_1_Str_EN As String = "Mode 1: For heating during charging, it will start and stop based on the low temperature protection status and temperature of battery cell."
  Dim Mod_2_Str_CN As String = "模式2:对于充电加热,结合充电低温保护状态开启和关闭加热;对于放电加热,结合电芯温度和电芯电压开启和关闭加热"
  Dim Mod_2_Str_EN As String = "Mode 2: For heating during charging, it will start and stop based on the low temperature protection status. For heating during discharging, it will start and stop based on the temperature and voltage of battery cell."


  ''' <summary>
  ''' A single tip window, created with the form and reused: Set_Tip_Show sizes, places and shows
  ''' it, and Set_Tip_Hide hides it.
  ''' </summary>
  Public frm_Tip As New Frm_Remark

  Private Sub Frm_Module_EnabledChanged(sender As Object, e As EventArgs) Handles Me.EnabledChanged
    ' Only becoming enabled matters. ReadValueFlag decides whether the controls are refreshed from
    ' the config list or the config list is refreshed from the controls.
    If Me.Enabled Then

      If ReadValueFlag Then
        ReadValue()
      Else
        WriteValue()
      End If

    End If
  End Sub
  Private Sub Frm_Module_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    WriteValue()
  End Sub

  Private Sub Frm_Module_Load(sender As Object, e As EventArgs) Handles Me.Load
    Linguister()

    ' The items must exist before ReadValue sets SelectedIndex. An index past the list throws, and
    ' the exception is caught in ReadValue.
    AddComboItem(ComboBox13, ReChange_C, ReChange_TW, ReChange_E)

    AddComboItem(ComboBox1, Bit_C, Bit_C, Bit_C)
    AddComboItem(ComboBox4, Bit_C, Bit_C, Bit_C)
    AddComboItem(ComboBox10, Bit_C, Bit_C, Bit_C)
    AddComboItem(ComboBox2, StopBit_C, StopBit_C, StopBit_C)
    AddComboItem(ComboBox5, StopBit_C, StopBit_C, StopBit_C)
    AddComboItem(ComboBox11, StopBit_C, StopBit_C, StopBit_C)
    AddComboItem(ComboBox3, Partial_C, Partial_TW, Partial_E)
    AddComboItem(ComboBox6, Partial_C, Partial_TW, Partial_E)
    AddComboItem(ComboBox12, Partial_C, Partial_TW, Partial_E)

    AddComboItem(ComboBox14, OutputAV_C, OutputAV_TW, OutputAV_E)
    AddComboItem(ComboBox16, OutputAV_C, OutputAV_TW, OutputAV_E)
    AddComboItem(ComboBox15, Output_C, Output_TW, Output_E)
    AddComboItem(ComboBox17, Output_C, Output_TW, Output_E)


    AddComboItem(ComboBox7, Address_C, Address_TW, Address_E)
    AddComboItem(ComboBox8, HeatMode_C, HeatMode_TW, HeatMode_E)

    CheckBox1.Checked = False
    TextBox1.Enabled = CheckBox1.Checked

    ReadValue()
  End Sub

  Private Sub ReadValue()


    ' An exception stops the remaining assignments, so the controls after the failing one keep
    ' their old values. The message names this form.
    Try


      ' Setting this raises CheckBox1_CheckedChanged, which enables the password box and writes
      ' the same value back to IFWriteContrPassword.
      CheckBox1.Checked = IFWriteContrPassword
      TextBox1.Text = BigConfig_Module.ConfigList(Config_Module.密码).IndataValue
      ComboBox13.SelectedIndex = BigConfig_Module.ConfigList(Config_Module.逆变器型号).IndataValue
      CheckBox2.Checked = IIf(BigConfig_Module.ConfigList(Config_Module.蜂鸣器静音).IndataValue = 1, True, False)
      ComboBox14.SelectedIndex = BigConfig_Module.ConfigList(Config_Module.开关量输出口1有效类型).IndataValue
      ComboBox15.SelectedIndex = BigConfig_Module.ConfigList(Config_Module.开关量输出口1设置).IndataValue
      ComboBox16.SelectedIndex = BigConfig_Module.ConfigList(Config_Module.开关量输出口2有效类型).IndataValue
      ComboBox17.SelectedIndex = BigConfig_Module.ConfigList(Config_Module.开关量输出口2设置).IndataValue
      EditConfig_11.CValue = BigConfig_Module.ConfigList(Config_Module.采样电阻型号).IndataValue

      ' Assigning SelectedIndex here raises ComboBox7_SelectedIndexChanged, and for ComboBox8 its
      ' handler, so the address and temperature editors are enabled to match the loaded values.
      ComboBox7.SelectedIndex = BigConfig_Module.ConfigList(Config_Module.模块地址来源).IndataValue
      EditConfig_3.CValue = BigConfig_Module.ConfigList(Config_Module.模块地址).IndataValue
      ComboBox8.SelectedIndex = BigConfig_Module.ConfigList(Config_Module.加热模式).IndataValue
      ' The heating stop temperature is held in tenths of a degree (CNTScale 10), so -20.0 to 25.0
      ' ℃ is -200 to 250. It goes through Common.Cint16 here and Common.Cuint16 in
      ' WriteValue, so change both together.
      EditConfig_5.CValue = Common.Cint16(BigConfig_Module.ConfigList(Config_Module.加热模式1关闭温度).IndataValue)


    Catch ex As Exception
      MsgBox(ex.Message & vbCr & "Error:" & Name & ".ReadValue", MsgBoxStyle.Critical)

    End Try

  End Sub
  Private Sub WriteValue()

    ' Val of an empty box gives 0. TextBox1_TextChanged caps the value at 65534. Combo boxes with
    ' nothing selected are stored as -1.
    BigConfig_Module.ConfigList(Config_Module.密码).IndataValue = Val(TextBox1.Text)
    BigConfig_Module.ConfigList(Config_Module.逆变器型号).IndataValue = ComboBox13.SelectedIndex
    BigConfig_Module.ConfigList(Config_Module.蜂鸣器静音).IndataValue = IIf(CheckBox2.Checked, 1, 0)
    BigConfig_Module.ConfigList(Config_Module.开关量输出口1有效类型).IndataValue = ComboBox14.SelectedIndex
    BigConfig_Module.ConfigList(Config_Module.开关量输出口1设置).IndataValue = ComboBox15.SelectedIndex
    BigConfig_Module.ConfigList(Config_Module.开关量输出口2有效类型).IndataValue = ComboBox16.SelectedIndex
    BigConfig_Module.ConfigList(Config_Module.开关量输出口2设置).IndataValue = ComboBox17.SelectedIndex
    BigConfig_Module.ConfigList(Config_Module.采样电阻型号).IndataValue = EditConfig_11.CValue

    BigConfig_Module.ConfigList(Config_Module.模块地址来源).IndataValue = ComboBox7.SelectedIndex
    BigConfig_Module.ConfigList(Config_Module.模块地址).IndataValue = EditConfig_3.CValue
    BigConfig_Module.ConfigList(Config_Module.加热模式).IndataValue = ComboBox8.SelectedIndex
    BigConfig_Module.ConfigList(Config_Module.加热模式1关闭温度).IndataValue = Common.Cuint16(CShort(EditConfig_5.CValue))
  End Sub

  Private Sub Linguister()
    ' Any language other than the two Chinese ones falls through to the English captions.
    If Common.Language = Common._Language.简体中文 Then
      GroupBox7.Text = "模块设置"
      CheckBox1.Text = "密码设置"
      Label14.Text = "逆变器型号"
      CheckBox2.Text = "蜂鸣器静音"
      EditConfig_11.CName = "采样电阻值"

      Label2.Text = "波特率"
      Label3.Text = "停止位"
      Label4.Text = "校验位"
      Button1.Text = "设置"
      Button2.Text = "设置"
      Button3.Text = "设置"
      GroupBox2.Text = "级联RS485"
      Label7.Text = "波特率"
      Label6.Text = "停止位"
      Label5.Text = "校验位"
      Label13.Text = "波特率"
      Label12.Text = "停止位"
      Label11.Text = "校验位"
      GroupBox5.Text = "输出口"
      Label8.Text = "模块地址来源"
      EditConfig_3.CName = "模块地址"
      Button4.Text = "设置"
      Label9.Text = "加热模式"
      EditConfig_5.CName = "加热模式1关闭温度"

    ElseIf Common.Language = Common._Language.繁体中文 Then

    Else
      GroupBox7.Text = "Module Set"
      CheckBox1.Text = "PassWord"
      Label14.Text = "Inverter"
      CheckBox2.Text = "Buzzer Mute"
      EditConfig_11.CName = "Resistance Value"

      Label2.Text = "Baud Rate"
      Label3.Text = "Stop Bit"
      Label4.Text = "Check Bit"
      Button1.Text = "SET"
      Button2.Text = "SET"
      Button3.Text = "SET"
      GroupBox2.Text = "Cascade RS485"
      Label7.Text = "Baud Rate"
      Label6.Text = "Stop Bit"
      Label5.Text = "Check Bit"
      Label13.Text = "Baud Rate"
      Label12.Text = "Stop Bit"
      Label11.Text = "Check Bit"
      GroupBox5.Text = "Output"
      Label8.Text = "Module Address Source"
      EditConfig_3.CName = "Module Address"
      Button4.Text = "Set"
      Label9.Text = "Heat Mode"
      EditConfig_5.CName = "Heat Mode 1 Stop Temp."
    End If
  End Sub

  Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBox1.KeyPress
    ' Only digits and backspace get through. Every other key, including pasted control keys typed
    ' one by one, is marked handled and dropped.
    If (charSet.IndexOf(e.KeyChar) = -1 And e.KeyChar <> vbBack) Or e.KeyChar = "%"c Or e.KeyChar = "'"c Then
      e.Handled = True   '禁止键入非数字
    End If
  End Sub

  Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox1.TextChanged
    ' For example, typing 70000 resets the text to 65534. Setting Text raises this event again,
    ' but 65534 passes the test, so it stops there.
    If Val(TextBox1.Text) > 65534 Then TextBox1.Text = 65534
  End Sub
  Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox1.CheckedChanged
    TextBox1.Enabled = CheckBox1.Checked
    ' The eye icon only works while a password is being set. Its background follows the text box
    ' when enabled and the form when disabled, so it looks like part of the box.
    PictureBox1.Enabled = CheckBox1.Checked
    If CheckBox1.Checked Then
      PictureBox1.BackColor = TextBox1.BackColor
      ' This flag is what ReadValue reads back into CheckBox1.
      IFWriteContrPassword = True
    Else
      PictureBox1.BackColor = BackColor
      IFWriteContrPassword = False
    End If
  End Sub
  Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.Click
    If isOpen Then
      isOpen = False
      PictureBox1.Image = My.Resources.闭眼
      TextBox1.PasswordChar = "*"
    Else
      isOpen = True
      PictureBox1.Image = My.Resources.睁眼
      TextBox1.PasswordChar = Nothing '字符0不打印
    End If
  End Sub


  Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
    ' Nothing is sent unless a baud rate is chosen. A nonzero WriteJZData means a write is still
    ' pending, so the click is ignored until it is zero again.
    If ComboBox1.SelectedIndex < 0 Then Exit Sub

    If Common.ComCmd.WriteJZData <> 0 Then Exit Sub

    ' The one-element buffer is filled before the address is assigned, so the value is in place
    ' once WriteJZData becomes nonzero. The address is the module block base plus the entry
    ' offset.
    ReDim JZDataBuf(0)
    JZDataBuf(0) = ComboBox1.SelectedIndex
    Common.ComCmd.WriteJZData = Mod_Enum_HP16S100.Addr_Config_Module + Config_Module.RS485_1通信波特率


  End Sub

  Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
    If ComboBox2.SelectedIndex < 0 Then Exit Sub

    If Common.ComCmd.WriteJZData <> 0 Then Exit Sub


    ReDim JZDataBuf(0)
    JZDataBuf(0) = ComboBox2.SelectedIndex
    Common.ComCmd.WriteJZData = Mod_Enum_HP16S100.Addr_Config_Module + Config_Module.RS485_1通信停止位

  End Sub

  Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
    If ComboBox3.SelectedIndex < 0 Then Exit Sub

    If Common.ComCmd.WriteJZData <> 0 Then Exit Sub

    ReDim JZDataBuf(0)
    JZDataBuf(0) = ComboBox3.SelectedIndex
    Common.ComCmd.WriteJZData = Mod_Enum_HP16S100.Addr_Config_Module + Config_Module.RS485_1奇偶校验位

  End Sub

  Private Sub Button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.Click
    ' Unlike the other set buttons, this one has no busy check and no buffer. The address is
    ' assigned straight to WirteAddress.
    Common.ComCmd.WirteAddress = EditConfig_3.CValue
  End Sub

  Private Sub ComboBox7_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox7.SelectedIndexChanged
    ' Index 0 is the only address source that allows typing the address and sending it with
    ' Button4. Every other source disables both.
    If ComboBox7.SelectedIndex = 0 Then
      EditConfig_3.Enabled = True
      Button4.Enabled = True
    Else
      EditConfig_3.Enabled = False
      Button4.Enabled = False
    End If
  End Sub

  Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox2.MouseEnter
    ' Each mode gets a tip height per language, for example 100 in Chinese and 200 in English for
    ' mode 2, because the English text wraps over more lines. Any index other than 0 or 1 shows
    ' nothing, and the icon is hidden then anyway.
    If ComboBox8.SelectedIndex = 0 Then
      If Common.Language = Common._Language.简体中文 Then

        Set_Tip_Show(Mod_1_Str_CN, Mod_1_Str_CN, Mod_1_Str_EN, 300, 80)
      Else
        Set_Tip_Show(Mod_1_Str_CN, Mod_1_Str_CN, Mod_1_Str_EN, 300, 100)
      End If
    ElseIf ComboBox8.SelectedIndex = 1 Then
      If Common.Language = Common._Language.简体中文 Then
        Set_Tip_Show(Mod_2_Str_CN, Mod_2_Str_CN, Mod_2_Str_EN, 300, 100)
      Else
        Set_Tip_Show(Mod_2_Str_CN, Mod_2_Str_CN, Mod_2_Str_EN, 300, 200)
      End If
    End If


  End Sub

  Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox2.MouseLeave
    Set_Tip_Hide()
  End Sub

  Public Sub Set_Tip_Show(ByVal str_CN As String, ByVal str_TW As String, ByVal str_EN As String, Optional ByVal pw As Integer = 700, Optional ByVal ph As Integer = 350)

    frm_Tip.Width = pw
    ' The height requested for the text is increased by the heights of the window's two panels.
    frm_Tip.Height = ph + frm_Tip.Panel2.Height + frm_Tip.Panel3.Height

    If Common.Language = Common._Language.简体中文 Then
      frm_Tip.Label1.Text = str_CN
    ElseIf Common.Language = Common._Language.繁体中文 Then
      frm_Tip.Label1.Text = str_TW
    Else
      frm_Tip.Label1.Text = str_EN
    End If

    ' The tip's right edge sits at the cursor.
    frm_Tip.Left = MousePosition.X - frm_Tip.Width

    ' In the lower half of the screen the tip goes above the cursor, and in the upper half below
    ' it. If it does not fit on that side, it is centred vertically. For example, with a working
    ' area 1000 high, cursor Y 700 and a tip 150 high, Top is 550. With cursor Y 100 and a tip 950
    ' high, 950 > 900, so Top is (1000 - 950) / 2 = 25.
    If MousePosition.Y > SystemInformation.WorkingArea.Height / 2 Then
      If frm_Tip.Height > MousePosition.Y Then
        frm_Tip.Top = (SystemInformation.WorkingArea.Height - frm_Tip.Height) / 2
      Else
        frm_Tip.Top = MousePosition.Y - frm_Tip.Height
      End If
    Else
      If frm_Tip.Height > SystemInformation.WorkingArea.Height - MousePosition.Y Then
        frm_Tip.Top = (SystemInformation.WorkingArea.Height - frm_Tip.Height) / 2
      Else
        frm_Tip.Top = MousePosition.Y
      End If
    End If

    frm_Tip.Show()

  End Sub
  Public Sub Set_Tip_Hide()
    frm_Tip.Hide()
  End Sub

  Private Sub ComboBox8_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox8.SelectedIndexChanged
    ' The help icon shows only for the two modes that have tip texts. The stop temperature is
    ' editable only in the first mode, which matches its caption.
    If ComboBox8.SelectedIndex = 0 Or ComboBox8.SelectedIndex = 1 Then
      PictureBox2.Visible = True
    Else
      PictureBox2.Visible = False
    End If

    If ComboBox8.SelectedIndex = 0 Then
      EditConfig_5.Enabled = True
    Else
      EditConfig_5.Enabled = False
    End If
  End Sub

End Class
