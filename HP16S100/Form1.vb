''' <summary>
''' 主窗口: 左侧树形菜单, 上方标题, 下方状态栏和进度条; 定时器运行 Main_Cycle.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' The HP16S100 controller built in Form1_Load; the tree, the timer and the file and menu
    ''' handlers all reach the module through it, so it must exist before Timer1 starts.
    ''' </summary>
    Dim Controller As Common
    ''' <summary>
    ''' Set and cleared only by Timer1_Tick, around Main_Cycle.
    ''' </summary>
    Dim CycleRunning As Boolean = False

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The shared references are filled before the controller is built and the tree is loaded,
        ' so any code that reaches this form's label, progress bar or cancel button through them
        ' finds them already set.
        frmMain = Me
        Frm_MDI = Me
        TopLable = Label1
        Common.ProgressBar = ToolStripProgressBar1
        BtnCancel = Button1
        ' Progress raised through Ev_SetBarValue lands in SetBarValue, which also makes the bar
        ' visible.
        AddHandler Ev_SetBarValue, AddressOf SetBarValue
        Controller = New HP16S100("HP16S100")
        Me.Text = ModName + "  V" + Application.ProductVersion
        Linguister()
        Controller.LoadTree(TreeView1)
        ' Enabled last, so the first tick calls Main_Cycle on a controller whose texts and tree
        ' are already set up.
        Timer1.Enabled = True
    End Sub

    Private Sub Linguister()
        If Language = _Language.简体中文 Then
            MenuFile.Text = "文件"
            MenuOpen.Text = "打开配置"
            MenuSave.Text = "保存配置"
            MenuExit.Text = "退出"
            MenuModule.Text = "模块"
            MenuRConfig.Text = "读取配置"
            MenuWConfig.Text = "写入配置"
            MenuUpDate.Text = "固件升级"
            MenuLanguage.Text = "语言"
            MenuHelp.Text = "帮助"
            MenuOnLineUpdate.Text = "检测更新"
            Button1.Text = "取消"
        ElseIf Language = _Language.繁体中文 Then
            MenuFile.Text = "文件"
            MenuOpen.Text = "打開配置"
            MenuSave.Text = "保存配置"
            MenuExit.Text = "退出"
            MenuModule.Text = "模塊"
            MenuRConfig.Text = "讀取配置"
            MenuWConfig.Text = "寫入配置"
            MenuUpDate.Text = "固件升級"
            MenuLanguage.Text = "語言"
            MenuHelp.Text = "幫助"
            MenuOnLineUpdate.Text = "檢測更新"
            Button1.Text = "取消"
        Else
            MenuFile.Text = "File"
            MenuOpen.Text = "Open Config"
            MenuSave.Text = "Save Config"
            MenuExit.Text = "Exit"
            MenuModule.Text = "Module"
            MenuRConfig.Text = "Read Config"
            MenuWConfig.Text = "Write Config"
            MenuUpDate.Text = "Firmware Update"
            MenuLanguage.Text = "Language"
            MenuHelp.Text = "Help"
            MenuOnLineUpdate.Text = "Check for Updates"
            Button1.Text = "Cancel"
        End If
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Controller.TreeViewEvents(e)
    End Sub

    '最大化的子窗口不需自动大小; Mono 中两者同时设置会反复重新布局
    Private Sub Form1_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MdiChildActivate
        If ActiveMdiChild IsNot Nothing Then ActiveMdiChild.AutoSize = False
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Shows the connected text only while the link is open and ComData_Err is clear; otherwise
        ' it shows the not-connected text.
        Dim linkText As String = Mod_Define.Info(IIf(ComCmd.isOpen And Not ComData_Err, Mod_Define.info_Text.已连接, Mod_Define.info_Text.未连接))
        ' Compared first, so the label is not reassigned and repainted on every tick.
        If StatusLabel1.Text <> linkText Then StatusLabel1.Text = linkText
        '交换中调用 DoEvents, 不可重入
        If Not ComCmd.isOpen Or CycleRunning Then Exit Sub
        CycleRunning = True
        ' Finally clears the flag even when Main_Cycle throws; without it, every later tick would
        ' return at the guard and the cycle would never run again.
        Try
            Controller.Main_Cycle()
        Finally
            CycleRunning = False
        End Try
    End Sub

    ''' <summary>
    ''' ToolStripProgressBar throws when value lies outside its Minimum..Maximum range, so whoever
    ''' raises Ev_SetBarValue must stay inside it.
    ''' </summary>
    Private Sub SetBarValue(ByVal value As Integer)
        Common.ProgressBar.Visible = True
        Common.ProgressBar.Value = value
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        CancelFlag = True
    End Sub

    Private Sub MenuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOpen.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = "*.hgm|*.hgm"
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' LoadFile returning False is reported as a wrong file type.
        If Not Controller.LoadFile(dlg.FileName) Then
            MsgBox(Mod_Define.Info(Mod_Define.info_Text.文件类型错误), vbInformation, Mod_Define.Info(Mod_Define.info_Text.提示))
        End If
    End Sub

    Private Sub MenuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSave.Click
        Dim dlg As New SaveFileDialog
        dlg.Filter = "*.hgm|*.hgm"
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' A failed save shows the same wrong-file-type message as a failed load.
        If Controller.SaveFile(dlg.FileName) Then
            MsgBox(Mod_Define.Info(Mod_Define.info_Text.文件保存成功), vbInformation, Mod_Define.Info(Mod_Define.info_Text.提示))
        Else
            MsgBox(Mod_Define.Info(Mod_Define.info_Text.文件类型错误), vbInformation, Mod_Define.Info(Mod_Define.info_Text.提示))
        End If
    End Sub

    Private Sub MenuRConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRConfig.Click
        Common.ProgressBar.Visible = True
        ' The read, write and update menu handlers only raise request flags on ComCmd; none of
        ' them talks to the module here.
        ComCmd.RConfig = True
    End Sub

    Private Sub MenuWConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuWConfig.Click
        ComCmd.WConfig = True
    End Sub

    Private Sub MenuUpDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUpDate.Click
        Dim dlg As New OpenFileDialog
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The path is stored before the flag is raised, so the code acting on ReadyUpDate finds
        ' it; the dialog has no filter, so any file can be chosen.
        UpDateFileName = dlg.FileName
        ComCmd.ReadyUpDate = True
    End Sub

    Private Sub MenuLanguage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuChinese.Click, MenuEnglish.Click, MenuTraditional.Click
        ' One handler serves three items: any sender other than MenuChinese or MenuEnglish selects
        ' 繁体中文.
        If sender Is MenuChinese Then
            Language = _Language.简体中文
        ElseIf sender Is MenuEnglish Then
            Language = _Language.英文
        Else
            Language = _Language.繁体中文
        End If
        SaveInitValue()
        Linguister()
        Dim nodeName As String = ""
        ' The node is remembered by Name because LoadTree rebuilds the nodes; Find searches all
        ' levels, and on an empty or vanished name nothing is reselected. Setting SelectedNode
        ' raises AfterSelect, so TreeViewEvents reopens the page in the new language.
        If TreeView1.SelectedNode IsNot Nothing Then nodeName = TreeView1.SelectedNode.Name
        Controller.LoadTree(TreeView1)
        Dim found() As TreeNode = TreeView1.Nodes.Find(nodeName, True)
        If found.Length > 0 Then TreeView1.SelectedNode = found(0)
    End Sub

    Private Sub MenuOnLineUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOnLineUpdate.Click
        ' True tells Frm_UpDate that this is a user request rather than the start-up check.
        HAT.Define.Click_OnLineUpdate = True
        Dim frm As New HAT.Frm_UpDate
        frm.ShowDialog()
    End Sub

    Private Sub MenuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuExit.Click
        Close()
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The timer stops first, so no Main_Cycle runs while the settings are saved and both
        ' links, serial and USB, are closed.
        Timer1.Enabled = False
        SaveInitValue()
        stopTimer_RealTime()
        COM.Close()
        USB_HID_HEM.Close()
    End Sub
End Class
