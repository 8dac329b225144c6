' Drives the HP16S100 module screens on top of the shared NorleNix.Common base class. LoadTree
' builds a navigation tree whose node keys TreeViewEvents maps to MDI child forms. SaveFile and
' LoadFile move the three settings groups (module, battery, protection) to and from an indented
' XML file. Each setting's value is stored in list order under numbered elements. LoadBigConfig
' writes values back by that same position, so save and load must walk the lists in the same
' order.
Imports NorleNix.Common
Imports System.Xml
Public Class HP16S100
    Inherits NorleNix.Common
    ''' <summary>
    ''' The one name is stored as both ModName and ContrMonitorName. Initial values are applied only
    ''' while ComCmd reports the port closed. The real-time timer is set up on every construction.
    ''' </summary>
    Public Sub New(ByVal _Name As String)
        NorleNix.Common.ModName = _Name
        NorleNix.Common.ContrMonitorName = _Name
        If ComCmd.isOpen = False Then SetInitvalue()
        initTimer_RealTime()
    End Sub
    '************************************************************************
    '  Description   按照语言要求加载树形结构
    '************************************************************************
    Public Overrides Sub LoadTree(ByRef TV As System.Windows.Forms.TreeView)
        ' The tree is rebuilt from scratch on each call. Only the captions differ between
        ' languages, because TreeViewEvents matches on the node keys. The traditional Chinese
        ' branch builds a smaller tree with no Protect or BlackBox nodes.
        TV.Nodes.Clear()
        Select Case Language
            Case _Language.简体中文
                TV.Nodes.Add("Config", "模块配置")
                With TV.Nodes("Config").Nodes
                    .Add("Module", "模块设置")
                    .Add("Battery", "电池模块")
                    .Add("Protect", "保护设置")
                End With
                With TV.Nodes("Config").Nodes("Protect").Nodes
                    .Add("ChargeOver", "过充保护")
                    .Add("DisChargeOver", "过放保护")
                    .Add("CurrentOver", "过流保护")
                    .Add("Tempture", "温度保护")
                    .Add("Other", "低电量和短路保护")
                    .Add("ChargeTemp", "充电温度保护")
                    .Add("DisChargeTemp", "放电温度保护")
                End With
                TV.Nodes.Add("Monitor", "模块监控")
                With TV.Nodes("Monitor").Nodes
                    .Add("Engine Status", "实时监控")
                    .Add("History", "历史记录")
                    .Add("Realtime", "实时记录")
                    .Add("BlackBox", "黑匣子")
                End With
                TV.Nodes.Add("Adjust", "模块校准")
                With TV.Nodes("Adjust").Nodes
                    .Add("TimeAdjust", "日期/时间及累计数据")
                    .Add("Comm", "通讯设置")
                    .Add("DataAdjust", "数据校准")
                End With
            Case _Language.繁体中文
                TV.Nodes.Add("Config", "模塊配置")
                With TV.Nodes("Config").Nodes
                    .Add("Module", "模塊設置")
                    .Add("Battery", "電池模塊")
                End With

                TV.Nodes.Add("Monitor", "模塊監控")
                With TV.Nodes("Monitor").Nodes
                    .Add("Engine Status", "實時監控")
                    .Add("Realtime", "实时记录")
                    .Add("History", "历史记录")

                End With
                TV.Nodes.Add("Adjust", "模塊校準")
                With TV.Nodes("Adjust").Nodes
                    .Add("TimeAdjust", "日期/時間及累計數據")
                    .Add("Comm", "通讯设置")
                    .Add("DataAdjust", "數據校準")
                End With
            Case Else
                TV.Nodes.Add("Config", "Module")
                With TV.Nodes("Config").Nodes
                    .Add("Module", "Module Set")
                    .Add("Battery", "Battery Set")
                    .Add("Protect", "Protect Set")
                End With
                With TV.Nodes("Config").Nodes("Protect").Nodes
                    .Add("ChargeOver", "OverCharge")
                    .Add("DisChargeOver", "OverDisCharge")
                    .Add("CurrentOver", "OverCurrent")
                    .Add("Tempture", "Temp.")
                    .Add("Other", "Low Power & SCP Protect")
                    .Add("ChargeTemp", "Charge Temp.")
                    .Add("DisChargeTemp", "DisCharge Temp.")
                End With
                TV.Nodes.Add("Monitor", "Module Monitor")
                With TV.Nodes("Monitor").Nodes
                    .Add("Engine Status", "Monitor")
                    .Add("History", "Event")
                    .Add("Realtime", "Realtime Event")
                    .Add("BlackBox", "Black Box")
                End With
                TV.Nodes.Add("Adjust", "Mudule Calibrate")
                With TV.Nodes("Adjust").Nodes
                    .Add("TimeAdjust", "Data & Time")
                    .Add("Comm", "Communication")
                    .Add("DataAdjust", "Data Calibrate")
                End With
        End Select
        ' The first root ("Config") is expanded and selected, so the tree opens on the module
        ' settings.
        TV.Nodes(0).Expand()
        TV.SelectedNode = TV.Nodes(0)
    End Sub
    '************************************************************************
    '  Description   实现树形结构的菜单事件
    '************************************************************************
    Public Overrides Sub TreeViewEvents(ByVal e As System.Windows.Forms.TreeViewEventArgs)
        ' The form from the previous selection is closed before another is picked, so only one
        ' settings page is open at a time.
        If fr IsNot Nothing Then fr.Close()
        TopLable.Text = e.Node.Text
        Select Case e.Node.Name
            ' A parent node opens the same form as its first child: Config opens the module page,
            ' Protect the over-charge page, Monitor the live page and Adjust the date/time page.
            Case "Config", "Module"
                fr = Frm_Module '模块设置
            Case "Battery"
                fr = Frm_Battery
            Case "Protect", "ChargeOver"
                fr = Frm_ChargeOver  '过充保护
            Case "DisChargeOver"
                fr = Frm_DisChargeOver
            Case "CurrentOver"
                fr = Frm_CurrentOver
            Case "Tempture"
                fr = Frm_Tempture
            Case "ChargeTemp"
                fr = Frm_ChargeTemp
            Case "DisChargeTemp"
                fr = Frm_DisChargeTemp
            Case "Other"
                fr = Frm_Other
            Case "Monitor", "Engine Status"
                fr = Frm_Monitor
            Case "History"
                fr = Frm_Event '历史记录
            Case "Realtime"
                fr = Frm_Event2  '实时记录
            Case "BlackBox"
                fr = Frm_DataAnalysis
            Case "Adjust", "TimeAdjust"
                fr = Frm_DateTime
            Case "Comm"
                fr = Frm_Communication '通讯设置
            Case "DataAdjust"
                fr = frm_Adjust
        End Select
        If fr Is Nothing Then Exit Sub
        ' The chosen page is shown as a maximized MDI child of Frm_MDI with no control box, titled
        ' with the clicked node's caption.
        fr.Text = e.Node.Text
        fr.AutoScroll = True
        fr.AutoSize = True
        fr.AutoSizeMode = AutoSizeMode.GrowAndShrink
        fr.MdiParent = Frm_MDI
        fr.ControlBox = False
        fr.WindowState = FormWindowState.Maximized
        fr.Show()
    End Sub
    '************************************************************************
    '  Description  保存文件
    '************************************************************************
    Public Overrides Function SaveFile(ByVal FileName As String) As Boolean
        Dim I As Integer = 0
        ' The name must be at least five characters and end in ".hgm" in any case. For "a.HGM",
        ' Len is 5 and Mid(FileName, 2, 4) gives ".HGM", which lowercases to ".hgm" and passes.
        ' "x.hg" fails the length test.
        If Len(FileName) < 5 Then
            Return False
        End If
        If LCase(Mid(FileName, Len(FileName) - 3, 4)) <> ".hgm" Then
            Return False
        End If
        SaveFile = False
        ' ReadValueFlag is lowered before the Enabled off/on toggle, the opposite of the raised
        ' flag LoadFile uses around the same toggle.
        ReadValueFlag = False
        fr.Enabled = False
        fr.Enabled = True
        Dim settings As XmlWriterSettings = New XmlWriterSettings
        settings.Indent = True
        Using writer As XmlWriter = XmlWriter.Create(FileName, settings)
            writer.WriteStartElement("Controller")
            '********************信息*************************
            writer.WriteStartElement("Info")
            writer.WriteElementString("Version", Application.ProductVersion)
            writer.WriteElementString("ConName", "HP16S100")
            ' The Boolean is written as the text 1 or 0; LoadFile turns it back to True only when
            ' Val of that text equals 1.
            writer.WriteElementString("IFWriteContrPassword", IIf(IFWriteContrPassword, 1, 0))
            writer.WriteEndElement()
            '********************配置*************************
            writer.WriteStartElement("Config")
            '模块设置
            writer.WriteStartElement(BigConfig_Module.Name)
            I = 0
            For Each con As Config In BigConfig_Module.ConfigList
                I += 1
                ' Children are named by position, so the third setting becomes "N0003".
                ' LoadBigConfig ignores these names and relies only on their order.
                writer.WriteStartElement("N" + Format(I, "0000"))
                writer.WriteAttributeString("Value", con.IndataValue)
                writer.WriteEndElement()
            Next
            writer.WriteEndElement()
            '电池设置
            writer.WriteStartElement(BigConfig_Battery.Name)
            I = 0
            For Each con As Config In BigConfig_Battery.ConfigList
                I += 1
                writer.WriteStartElement("N" + Format(I, "0000"))
                writer.WriteAttributeString("Value", con.IndataValue)
                writer.WriteEndElement()
            Next
            writer.WriteEndElement()
            '保护设置
            writer.WriteStartElement(BigConfig_Protect.Name)
            I = 0
            For Each con As Config In BigConfig_Protect.ConfigList
                I += 1
                writer.WriteStartElement("N" + Format(I, "0000"))
                writer.WriteAttributeString("Value", con.IndataValue)
                writer.WriteEndElement()
            Next
            writer.WriteEndElement()

            '*********************************************
            writer.WriteEndElement()
            ' These two calls close Config and then Controller. The writer is disposed when the
            ' Using block exits, after Flush, and Return True is reached only if no write threw.
            writer.WriteEndElement()
            writer.Flush()
            Return True
        End Using
    End Function
    '************************************************************************
    '  Name         加载文件
    '************************************************************************
    Public Overrides Function LoadFile(ByVal FileName As String) As Boolean
        '读取XML文件
        Dim xmlDoc As New XmlDocument
        ' With no resolver set, external DTDs and entities referenced by the file are not fetched
        ' while it loads.
        xmlDoc.XmlResolver = Nothing
        Try
            xmlDoc.Load(FileName)
            Dim Node As XmlNode = xmlDoc.SelectSingleNode("//ConName")
            ' A file without a ConName element makes Node Nothing, and the exception is caught
            ' below so the method returns False. Any values assigned before a failure, such as
            ' ModName, stay changed.
            ModName = Node.InnerText
            ReadOrNot = True
            frmMain.Text = ModName + "  V" + Application.ProductVersion
            Node = xmlDoc.SelectSingleNode("//IFWriteContrPassword")
            IFWriteContrPassword = IIf(Val(Node.InnerText) = 1, True, False)
            LoadBigConfig(BigConfig_Module, xmlDoc)
            LoadBigConfig(BigConfig_Battery, xmlDoc)
            LoadBigConfig(BigConfig_Protect, xmlDoc)
            ' ReadValueFlag is raised only while the Enabled off/on toggle runs, so anything
            ' reacting to that toggle sees the flag set. It is cleared again before returning.
            ReadValueFlag = True
            fr.Enabled = False
            fr.Enabled = True
            ReadValueFlag = False
            Return True
        Catch ex As Exception
            Return False
        Finally
            xmlDoc = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Copies values into BigCon.ConfigList by position from the children of the first element
    ''' named BigCon.Name. If the file has 5 children and the list has 3, the extra two are ignored.
    ''' If the file has 2, the third entry keeps its old value. A missing section leaves the whole
    ''' list unchanged. Val turns non-numeric text into 0. A child without a Value attribute throws,
    ''' which LoadFile reports as False.
    ''' </summary>
    Private Sub LoadBigConfig(ByRef BigCon As BigConfig, ByVal xmlDoc As XmlDocument)
        Dim count As Integer = 0
        Dim parentNode As XmlNode = xmlDoc.SelectSingleNode("//" + BigCon.Name)
        If parentNode Is Nothing Then Exit Sub
        For Each node As XmlNode In parentNode.ChildNodes
            If count >= BigCon.ConfigList.Count Then Exit Sub
            BigCon.ConfigList(count).IndataValue = Val(node.Attributes("Value").Value)
            count += 1
        Next
    End Sub
    Private Sub LoadStringConfig(ByVal xmlDoc As XmlDocument)
    End Sub
    '************************************************************************
    '  Description   主循环
    '************************************************************************
    Public Overrides Sub Main_Cycle()
        ' The base class cycle runs first, then Main_BigCycle runs on each pass.
        MyBase.Main_Cycle()
        Main_BigCycle()
    End Sub
End Class
