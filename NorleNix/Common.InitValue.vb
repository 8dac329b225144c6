Partial Public Class Common
    ''' <summary>
    ''' 更新服务器(host:port); 为空时使用程序中的地址
    ''' </summary>
    Public Shared UpdateHost As String = ""

    ''' <summary>
    ''' 设置文件 Init.xml, 在程序所在目录
    ''' </summary>
    Public Shared Function InitFileName() As String
        Return System.IO.Path.Combine(Application.StartupPath, "Init.xml")
    End Function

    '读取设置, 文件或元素不存在时保持默认值
    Public Shared Sub ReadInitValue()
        StartUpdate = True
        If Not System.IO.File.Exists(InitFileName) Then Exit Sub
        Dim xmlD As New System.Xml.XmlDocument
        Try
            xmlD.Load(InitFileName)
        Catch ex As Exception
            Exit Sub
        End Try
        Dim root As System.Xml.XmlNode = xmlD.DocumentElement
        If root("Language") IsNot Nothing Then Language = CInt(root("Language").InnerText)
        If root("StartUpdate") IsNot Nothing Then StartUpdate = CBool(root("StartUpdate").InnerText)
        If root("PortName") IsNot Nothing Then PortName = root("PortName").InnerText
        If root("BaudRate") IsNot Nothing Then _BaudRate = CInt(root("BaudRate").InnerText)
        If root("Parity") IsNot Nothing Then _Parity = CInt(root("Parity").InnerText)
        If root("StopBits") IsNot Nothing Then _StopBits = CInt(root("StopBits").InnerText)
        If root("ModAddr") IsNot Nothing Then ModAddr = CByte(root("ModAddr").InnerText)
        If root("USB") IsNot Nothing Then USB_Com = (root("USB").InnerText = "1")
        If root("USBPath") IsNot Nothing Then USB_HID_HEM.DevicePath = root("USBPath").InnerText
        If root("UpdateHost") IsNot Nothing Then UpdateHost = root("UpdateHost").InnerText
    End Sub

    '保存设置
    Public Shared Sub SaveInitValue()
        Dim xmlD As New System.Xml.XmlDocument
        Dim root As System.Xml.XmlElement = xmlD.AppendChild(xmlD.CreateElement("Init"))
        root.AppendChild(xmlD.CreateElement("Language")).InnerText = CInt(Language)
        root.AppendChild(xmlD.CreateElement("StartUpdate")).InnerText = IIf(StartUpdate, "1", "0")
        root.AppendChild(xmlD.CreateElement("PortName")).InnerText = PortName
        root.AppendChild(xmlD.CreateElement("BaudRate")).InnerText = _BaudRate
        root.AppendChild(xmlD.CreateElement("Parity")).InnerText = _Parity
        root.AppendChild(xmlD.CreateElement("StopBits")).InnerText = _StopBits
        root.AppendChild(xmlD.CreateElement("ModAddr")).InnerText = ModAddr
        root.AppendChild(xmlD.CreateElement("USB")).InnerText = IIf(USB_Com, "1", "0")
        root.AppendChild(xmlD.CreateElement("USBPath")).InnerText = USB_HID_HEM.DevicePath
        root.AppendChild(xmlD.CreateElement("UpdateHost")).InnerText = UpdateHost
        Try
            xmlD.Save(InitFileName)
        Catch ex As Exception
        End Try
    End Sub
End Class
