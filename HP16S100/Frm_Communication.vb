''' <summary>
''' Edits how the program reaches the module (a serial port or a USB HID device path), plus the
''' module address, and opens or closes that link. Load fills the parity list through Linguister
''' before ReadValue copies the shared settings into the controls. Parity is the list index (0 None,
''' 1 Odd, 2 Even, as SerialPort's Parity values), stop bits sit one below their value, and the
''' address is clamped to 1-15. Connect copies the controls back through WriteValue, closes both
''' links and opens the chosen one. Any exception counts as closed, Com_Err becomes the inverse of
''' ComCmd.isOpen, and the settings are saved even when the open fails.
''' </summary>
Public Class Frm_Communication

    Private Sub Frm_Communication_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The parity items are filled by Linguister, so it runs before ReadValue selects one.
        Me.Linguister()
        Me.ReadValue()
    End Sub

    Private Sub ReadValue()
        Try
            ComboBox1.Items.Clear()
            ComboBox1.Items.AddRange(System.IO.Ports.SerialPort.GetPortNames())
            ComboBox1.Text = PortName
            ComboBox2.SelectedItem = CStr(_BaudRate)
            ComboBox3.SelectedIndex = _Parity
            ComboBox4.SelectedIndex = _StopBits - 1
            ' ModAddr is 0 until a setting is read; the editor's range is 1-15.
            NumericUpDown1.Value = Math.Min(Math.Max(CInt(ModAddr), 1), 15)
            RadioButton1.Checked = Not USB_Com
            RadioButton2.Checked = USB_Com
            TextBox1.Text = USB_HID_HEM.DevicePath
        Catch ex As Exception
            MsgBox(ex.Message & vbCr & "Error:" & Me.Name & ".ReadValue", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub WriteValue()
        PortName = ComboBox1.Text
        _BaudRate = ComboBox2.Text
        _Parity = ComboBox3.SelectedIndex
        _StopBits = ComboBox4.SelectedIndex + 1
        ModAddr = NumericUpDown1.Value
        USB_Com = RadioButton2.Checked
        USB_HID_HEM.DevicePath = TextBox1.Text
    End Sub

    Private Sub CloseLink()
        COM.Close()
        USB_HID_HEM.Close()
    End Sub

    '连接
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        WriteValue()
        ' The port settings cannot change while the port is open.
        CloseLink()
        Try
            If USB_Com Then
                ComCmd.isOpen = USB_HID_HEM.Open()
            Else
                COM.PortName = PortName
                COM.BaudRate = _BaudRate
                COM.Parity = _Parity
                COM.StopBits = _StopBits
                COM.Open()
                ComCmd.isOpen = True
            End If
        Catch ex As Exception
            ComCmd.isOpen = False
        End Try
        Com_Err = Not ComCmd.isOpen
        If Com_Err Then MsgBox(Info(info_Text.通讯失败), MsgBoxStyle.Information, Info(info_Text.提示))
        SaveInitValue()
    End Sub

    '断开
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        CloseLink()
        Com_Err = True
        ComCmd.isOpen = False
    End Sub

    Private Sub Linguister()
        ComboBox3.Items.Clear()
        If Language = _Language.简体中文 Then
            GroupBox1.Text = "通讯方式"
            RadioButton1.Text = "串口"
            Label5.Text = "模块地址"
            GroupBox2.Text = "串口设置"
            Label1.Text = "端口"
            Label2.Text = "波特率"
            Label3.Text = "校验位"
            Label4.Text = "停止位"
            ComboBox3.Items.AddRange(New Object() {"无校验", "奇校验", "偶校验"})
            Label6.Text = "设备路径"
            Button1.Text = "连接"
            Button2.Text = "断开"
        ElseIf Language = _Language.繁体中文 Then
            GroupBox1.Text = "通訊方式"
            RadioButton1.Text = "串口"
            Label5.Text = "模組地址"
            GroupBox2.Text = "串口設定"
            Label1.Text = "端口"
            Label2.Text = "鮑率"
            Label3.Text = "校驗位"
            Label4.Text = "停止位"
            ComboBox3.Items.AddRange(New Object() {"無校驗", "奇校驗", "偶校驗"})
            Label6.Text = "設備路徑"
            Button1.Text = "連接"
            Button2.Text = "斷開"
        Else
            GroupBox1.Text = "Link"
            RadioButton1.Text = "Serial"
            Label5.Text = "Module Address"
            GroupBox2.Text = "Serial Port"
            Label1.Text = "Port"
            Label2.Text = "Baud Rate"
            Label3.Text = "Parity"
            Label4.Text = "Stop Bits"
            ComboBox3.Items.AddRange(New Object() {"None", "Odd", "Even"})
            Label6.Text = "Device Path"
            Button1.Text = "Connect"
            Button2.Text = "Disconnect"
        End If
    End Sub

End Class
