Imports System.Text.RegularExpressions
Imports System.Xml
Imports NorleNix

Public Class Frm_UpDate
    ''' <summary>
    ''' Base URL of the version XML. UpDate_Load may replace its host with UpdateHost before
    ''' ReadInformation uses it.
    ''' </summary>
    Private httpURL_XML As String = "https://www.vendor.example/data/download/HEM4100.xml" '更新XML路径
    ''' <summary>
    ''' Prefix of the download URL. Button1_Click appends NetVersion and ".rar" to it.
    ''' </summary>
    Private httpURL_Exe As String = "https://www.vendor.example/data/download/HEM4100" '更新Exe路径
    ''' <summary>
    ''' Host that ReadInformation pings before any HTTP request. It is overwritten with the host
    ''' part of UpdateHost when that is set.
    ''' </summary>
    Private httpIP_Ping As String = "203.0.113.10"
    ''' <summary>
    ''' Holds the last downloaded XML, which ReadInformation, GetPara and LoadTreeview all share.
    ''' GetPara and LoadTreeview also share selectedNode as scratch.
    ''' </summary>
    Dim xmlDoc As New XmlDocument()
    Dim selectedNode As XmlNode
    Dim Net_Info As ReturnInfo
    ''' <summary>
    ''' Filled by ReadInformation from the VersionNumber node. It keeps any leading "V", which
    ''' ChkVersionType strips before comparing.
    ''' </summary>
    Dim NetVersion As String
    Dim ExitErr As Boolean = False

    Public ChkType_Result() As String = {"有最新版本是否更新?", "您的测试软件已经是最新版本!", "您的版本号有误，请通知厂商！", "版本号有误，请通知厂商！"}
    ''' <summary>
    ''' Sets the captions for the current language. Button2 reads as a cancel when the user opened
    ''' the check manually (Click_OnLineUpdate True), and as a postpone when the check runs at
    ''' startup.
    ''' </summary>
    Private Sub Linguister()
        If Common.Language = Common._Language.简体中文 Then
            Button1.Text = "升级"
            If Define.Click_OnLineUpdate = True Then
                Button2.Text = "取消"
            Else
                Button2.Text = "暂不升级"
            End If
            CheckBox1.Text = "以后不再提醒"
            Me.Text = "检测更新"
        ElseIf Common.Language = Common._Language.繁体中文 Then
            Button1.Text = "升級"
            If Define.Click_OnLineUpdate = True Then
                Button2.Text = "取消"
            Else
                Button2.Text = "暫不升級"
            End If
            CheckBox1.Text = "以後不再提醒"
            Me.Text = "檢測更新"
        Else
            Button1.Text = "Upgrade"
            If Define.Click_OnLineUpdate = True Then
                Button2.Text = "Cancel"
            Else
                Button2.Text = "Later"
            End If
            CheckBox1.Text = "Don't remind anymore."
            Me.Text = "Check for Updates"
        End If
    End Sub
    Private Sub UpDate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Adding the link label to the picture box's controls makes the picture box its parent, so
        ' the label draws over the image.
        PictureBox1.Controls.Add(LinkLabel1)
        If Define.Click_OnLineUpdate = False Then
            ReadInitValue()
        End If
        ' UpdateHost may carry a port, as in "host:port". The ping needs only the host part, while
        ' both URLs take the full value in place of the default host. This must run before
        ' CheckForUpdate, which reads these fields.
        If UpdateHost <> "" Then '更新服务器
            httpIP_Ping = UpdateHost.Split(":"c)(0)
            httpURL_XML = httpURL_XML.Replace("www.vendor.example", UpdateHost)
            httpURL_Exe = httpURL_Exe.Replace("www.vendor.example", UpdateHost)
        End If
        Linguister()
        CheckForUpdate()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Define.Click_OnLineUpdate = False Then '点击消息窗口加载
            Process.Start(httpURL_Exe & NetVersion & ".rar")
        Else '点击更新按钮加载
            Process.Start(httpURL_Exe & NetVersion & ".rar")
        End If
        Close() '关闭
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' In startup mode this form is shown before the main window, so FrmMain must be shown
        ' before closing. In manual mode the main window already exists, and the form only closes.
        If Define.Click_OnLineUpdate = False Then
            FrmMain.Show()
            Me.Close()
        Else
            Me.Close()
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Checking the box clears Common.StartUpdate, and CheckForUpdate then skips the startup
        ' check. The manual-mode branch of CheckForUpdate sets Checked from StartUpdate, which
        ' raises this handler and writes the same value back.
        If CheckBox1.Checked = True Then
            Common.StartUpdate = False
        Else
            Common.StartUpdate = True
        End If
    End Sub

    ''' <summary>
    ''' Runs in one of two modes. At startup (Click_OnLineUpdate False) it stays silent: a disabled
    ''' reminder, any ReadInformation failure, or any comparison result other than 0 shows FrmMain
    ''' and closes this form. Only a newer version keeps the form open. In manual mode every outcome
    ''' is reported in Label1, and Button1 is enabled only when a newer version exists.
    ''' </summary>
    Private Sub CheckForUpdate()
        Dim Ver1 As String = Application.ProductVersion.ToString() '当前版本号
        Dim CheckInfo As Byte '版本检测返回值
        Dim Index As Byte

        If Define.Click_OnLineUpdate = False Then
            If Common.StartUpdate = False Then
                FrmMain.Show()
                Me.Close()
                Exit Sub
            End If
            Net_Info = ReadInformation()
            If Net_Info <> ReturnInfo.OK Then
                FrmMain.Show()
                Me.Close()
                Exit Sub
            End If

            ' ChkVersionType returns 0 for a newer server version, 1 for up to date, and 2 or 3
            ' when the local or server version text is malformed.
            CheckInfo = ChkVersionType(Ver1, NetVersion)
            If CheckInfo = 0 Then
                If Common.Language = Common._Language.简体中文 Then
                    Label1.Text = "当前版本:V" & Ver1 & vbCrLf & "最新版本:" & NetVersion
                ElseIf Common.Language = Common._Language.繁体中文 Then
                    Label1.Text = "當前版本:V" & Ver1 & vbCrLf & "最新版本:" & NetVersion
                Else
                    Label1.Text = "Current Version:V" & Ver1 & vbCrLf & "Latest  Version:" & NetVersion
                End If
            Else
                FrmMain.Show()
                Me.Close()
            End If
        Else
            If Common.StartUpdate = False Then
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
            End If
            Net_Info = ReadInformation()
            ' Each failure status writes its message and disables Button1. An OK result falls
            ' through to the version comparison.
            Select Case Net_Info
                Case ReturnInfo.网络连接失败
                    Label1.Text = Info(Mod_Define.info_Text.网络检测失败)
                    Button1.Enabled = False
                    Exit Sub
                Case ReturnInfo.软件还未上传
                    Label1.Text = Info(Mod_Define.info_Text.该型号控制器的测试软件尚未上传)
                    Button1.Enabled = False
                    Exit Sub
                Case ReturnInfo.文件格式错误
                    Label1.Text = Info(Mod_Define.info_Text.文件错误请与厂家联系)
                    Button1.Enabled = False
                    Exit Sub
                Case ReturnInfo.网络连接超时
                    Label1.Text = Info(Mod_Define.info_Text.网络连接超时)
                    Button1.Enabled = False
                    Exit Sub
                Case Else

            End Select

            Index = ChkVersionType(Ver1, NetVersion)

            Select Case Index
                Case 0 '有新版本
                    Button1.Enabled = True
                    If Common.Language = Common._Language.简体中文 Then
                        Label1.Text = "当前版本:V" & Ver1 & vbCrLf & "最新版本:" & NetVersion
                    ElseIf Common.Language = Common._Language.繁体中文 Then
                        Label1.Text = "當前版本:V" & Ver1 & vbCrLf & "最新版本:" & NetVersion
                    Else
                        Label1.Text = "Current Version:V" & Ver1 & vbCrLf & "Latest  Version:" & NetVersion
                    End If
                Case 1 '已经是最新版本
                    ' The change history was loaded into the tree by ReadInformation. It is
                    ' cleared whenever there is nothing to upgrade to.
                    TreeView1.Nodes.Clear()
                    Button1.Enabled = False
                    If Common.Language = Common._Language.简体中文 Then
                        Label1.Text = "当前版本:V" & Ver1 & vbCrLf & "您的测试软件已经是最新版本!"
                    ElseIf Common.Language = Common._Language.繁体中文 Then
                        Label1.Text = "當前版本:V" & Ver1 & vbCrLf & "您的測試軟件已經是最新版本!"
                    Else
                        Label1.Text = "Current Version:V" & Ver1 & vbCrLf & "Your test software is the latest version!"
                    End If
                Case 2 '当前版本号有误
                    TreeView1.Nodes.Clear()
                    Button1.Enabled = False
                    If Common.Language = Common._Language.简体中文 Then
                        Label1.Text = "您的版本号有误，请通知厂商！"
                    ElseIf Common.Language = Common._Language.繁体中文 Then
                        Label1.Text = "您的版本號有誤，請通知廠商！"
                    Else
                        Label1.Text = "The version is wrong,inform the manufacturer  please!"
                    End If
                Case 3 '最新版本号有误
                    TreeView1.Nodes.Clear()
                    Button1.Enabled = False
                    If Common.Language = Common._Language.简体中文 Then
                        Label1.Text = "版本号有误，请通知厂商！"
                    ElseIf Common.Language = Common._Language.繁体中文 Then
                        Label1.Text = "版本號有誤，請通知廠商！"
                    Else
                        Label1.Text = "The version is wrong,inform the manufacturer  please!"
                    End If
                Case Else

            End Select
        End If

    End Sub

    ''' <summary>
    ''' 读取Web的信息
    ''' </summary>
    Public Function ReadInformation() As ReturnInfo
        ' Returns a status instead of throwing. The success path reaches the end without an
        ' explicit Return, so the function yields the default enum value 0, which is
        ' ReturnInfo.OK. As side effects it fills xmlDoc, TreeView1 and NetVersion.
        Dim request As Net.HttpWebRequest
        Dim response As Net.HttpWebResponse
        TreeView1.Nodes.Clear()
        Const TimeOutValue As Int32 = 3
        Try
            If My.Computer.Network.IsAvailable Then
                ' Ping waits at most 1000 ms. An unreachable host gives 网络连接失败 without attempting
                ' HTTP.
                If My.Computer.Network.Ping(httpIP_Ping, 1000) = False Then
                    Return ReturnInfo.网络连接失败
                End If
                request = Net.HttpWebRequest.Create(httpURL_XML)
                request.Method = "GET"
                ' The startup check uses a 3 second timeout (1000 * TimeOutValue), so it delays
                ' the main window less. The manual check allows 5000 ms.
                If Define.Click_OnLineUpdate = False Then
                    request.Timeout = 1000 * TimeOutValue
                Else
                    request.Timeout = 5000
                End If
                request.KeepAlive = False
                response = request.GetResponse
                Try
                    ' With no resolver, the document loads without fetching external DTDs or
                    ' entities. A body that fails to parse maps to 文件格式错误.
                    xmlDoc.XmlResolver = Nothing
                    xmlDoc.Load(response.GetResponseStream())
                Catch ex As Exception
                    Return ReturnInfo.文件格式错误
                End Try
                Try
                    ' The tree shows the section whose element name matches the UI language. A
                    ' missing section or VersionNumber node throws inside this Try, which also
                    ' yields 文件格式错误.
                    If Common.Language = Common._Language.简体中文 Then
                        LoadTreeview("Chinese")
                    ElseIf Common.Language = Common._Language.繁体中文 Then
                        LoadTreeview("Traditional")
                    Else
                        LoadTreeview("English")
                    End If

                    NetVersion = GetPara("VersionNumber")
                    NetVersion = NetVersion.Replace(" ", "") '去除字符串内的空格
                Catch ex As Exception
                    Return ReturnInfo.文件格式错误
                End Try
            Else
                Return ReturnInfo.网络连接失败
            End If
        Catch em As Net.WebException '用了CATCH只会出现错误才会进行
            ' An HTTP error status such as 404 surfaces as ProtocolError and is read as 软件还未上传. A
            ' timeout gets its own status, and any other web failure counts as 网络连接失败.
            Select Case em.Status
                Case Net.WebExceptionStatus.ProtocolError
                    Return ReturnInfo.软件还未上传
                Case Net.WebExceptionStatus.Timeout
                    Return ReturnInfo.网络连接超时
                Case Else
                    Return ReturnInfo.网络连接失败
            End Select
        Catch ee As Exception
            Return ReturnInfo.网络连接失败
        Finally
            If response IsNot Nothing Then response.Close()
        End Try

    End Function

    ''' <summary>
    ''' 查询子节点属性
    ''' </summary>
    ''' <param name="NodeName">子节点名称</param>
    ''' <returns>返回属性值</returns>
    Public Function GetPara(ByVal NodeName As String) As String
        ' Because the pattern starts with "//", it searches the whole document, not just under
        ' Controller. The Controller lookup only has to succeed, or RootX is Nothing and the next
        ' line throws. A missing node also throws, at InnerText, and the caller turns that into
        ' 文件格式错误.
        If xmlDoc Is Nothing Then Return Nothing
        Dim Info As String
        Dim RootX As XmlNode
        RootX = xmlDoc.SelectSingleNode("Controller")
        selectedNode = RootX.SelectSingleNode("//" & NodeName)
        Info = selectedNode.InnerText
        Return Info
    End Function

    ''' <summary>
    ''' Builds one top-level tree node per element child of the first element named NodeName
    ''' anywhere in xmlDoc. Each label is the element name, two spaces, and its "time" attribute, or
    ''' an empty suffix when the attribute is absent.
    ''' </summary>
    Public Sub LoadTreeview(ByVal NodeName As String)
        Dim CurNode As XmlNode
        Dim childList As XmlNodeList
        Dim counter As Integer
        '加载treeview控件上的所有节点
        Dim rootTN As TreeNode

        TreeView1.Nodes.Clear()
        selectedNode = xmlDoc.SelectSingleNode("//" & NodeName)

        If Not selectedNode Is Nothing Then
            '获取该节点的所有下级节点
            childList = selectedNode.ChildNodes
            counter = 0
            Dim Time As String = ""
            For Each CurNode In childList
                '循环遍历所有下级节点
                If CurNode.NodeType = XmlNodeType.Element Then
                    If Not CurNode.Attributes("time") Is Nothing Then
                        Time = CurNode.Attributes("time").Value
                    Else
                        Time = ""
                    End If
                    rootTN = New TreeNode(CurNode.Name & "  " & Time)
                    '创建根节点,并显示所有节点的名字
                    TreeView1.Nodes.Add(rootTN)
                    RecTreeNode(rootTN, CurNode)
                End If
                ' The counter advances for every child node, including comments and text, so at
                ' most the first ten child nodes are examined. Fewer than ten entries may appear
                ' if some are not elements.
                counter = counter + 1
                If counter >= 10 Then
                    Exit For
                End If
            Next
        End If
        ' Expands only the first top-level node.
        TreeView1.Nodes(0).ExpandAll() '加载所有节点
    End Sub

    '递归取节点
    Private Sub RecTreeNode(ByVal TNode As TreeNode, ByVal XN As XmlNode)
        Dim CurNode As XmlNode
        Dim childList As XmlNodeList
        If XN.HasChildNodes Then
            childList = XN.ChildNodes
            For Each CurNode In childList
                If CurNode.NodeType = XmlNodeType.Element Then
                    Dim childNode As TreeNode = New TreeNode(CurNode.InnerText)
                    TNode.Nodes.Add(childNode)

                    RecTreeNode(childNode, CurNode)
                End If
            Next
        End If
    End Sub

    '验证版本号类型
    '返回：0,有新版本;1,已经是最新版本,2,当前版本号有误,3,最新版本号有误
    Public Function ChkVersionType(ByVal Ver1 As String, ByVal Ver2 As String) As Byte
        Dim re As String = "^(\d+\.){3}\d+$"
        Dim reg As New System.Text.RegularExpressions.Regex(re)
        Dim Verarry1() As String
        Dim Verarry2() As String
        Dim i As Byte

        Ver1 = Trim(Ver1.Replace("V", ""))
        Ver1 = Trim(Ver1.Replace("v", ""))
        Ver2 = Trim(Ver2.Replace("V", ""))
        Ver2 = Trim(Ver2.Replace("v", ""))

        If Not reg.Match(Ver1).Success Then '当前版本号有误
            Return 2
        End If
        If Not reg.Match(Ver2).Success Then '最新版本号有误
            Return 3
        End If
        Verarry1 = Ver1.Split("."c)
        Verarry2 = Ver2.Split("."c)

        For i = 0 To Verarry1.Length - 1
            If Val(Verarry1(i)) < Val(Verarry2(i)) Then Exit For

            If Val(Verarry1(i)) > Val(Verarry2(i)) Then Return 1
        Next
        If i <= Verarry1.Length - 1 Then Return 0 '有新版本

        Return 1

    End Function

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("http://www.vendor.example")
    End Sub

    ''' <summary>
    ''' OK must stay 0, because ReadInformation returns this default on success without naming it.
    ''' </summary>
    Enum ReturnInfo '信息返回值
        OK = 0
        网络连接失败
        软件还未上传
        文件格式错误
        网络连接超时
    End Enum
End Class
