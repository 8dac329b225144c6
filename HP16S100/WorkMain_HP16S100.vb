' Runs a serial device through a state machine that does one step per call: each call of
' Main_BigCycle adds one to workNum, lets a pending calibration write or firmware update override
' it, and then runs only the case it lands on. Case 2 reads the device's status into the shared
' arrays from InData, or in polling mode reads addresses 1 to 15. It then picks the next request
' from the ComCmd flags by storing one less than the case that serves it. The cases after that one
' run one per call, and each does nothing unless its flag is set, until Case Else goes back to 1.
' Most failures set workNum to 0, so the next call lands in Case 1, which clears most request
' flags. The update path switches the port to boot settings, sends the file through StartUpdate in
' blocks and reports progress through Ev_SetBarValue.
Imports System.IO.Ports
Imports NorleNix.Common
Imports HP16S100.Define_HP16S100
Imports HP16S100.ParaSet_HP16S100

Module WorkMain_HP16S100
    ''' <summary>
    ''' Meant to be called again and again; at most one case runs per call, and all progress lives
    ''' in the shared workNum and ComCmd flags, so a case can stop with Exit Sub or Exit Select and
    ''' the next call simply moves on from the value left behind.
    ''' </summary>
    Public Sub Main_BigCycle()

        Dim i, k As Integer
        ' ucTemp holds one calibration entry after CUuint16 in Case 9; FrmTemp gives typed access
        ' to fr in Case 11.
        Dim ucTemp As UInt16
        Dim FrmTemp As Frm_DataAnalysis

        ' The increment comes before the overrides below, so they can put the machine straight
        ' into a case in this same call. Example: the dispatch stored 4, so this call runs Case 5.
        workNum += 1
        ' Every call jumps straight into Case 9 while WriteJZData is above zero, until that case
        ' sets it back to 0. The update check below is tested after this one, so a pending update
        ' wins when both are set.
        If ComCmd.WriteJZData > 0 Then
            workNum = 9
        End If

        ' Because this is tested on every call, Case 12 keeps running each call for as long as
        ' ReadyUpDate stays True, whatever workNum the previous call left.
        If ComCmd.ReadyUpDate Then
            '如果READY更新为TURE  准备更新程序  则不用进入多状态切换
            workNum = 12
        End If

        ' The port settings are brought back in line with _BaudRate, _StopBits and _Parity before
        ' this call sends anything, so a change made elsewhere takes effect on the next frame.
        If COM.BaudRate <> _BaudRate Then
            COM.BaudRate = _BaudRate
            debugPrint("切换了_BaudRate @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@", False)
        End If

        If COM.StopBits <> _StopBits Then
            COM.StopBits = _StopBits
            debugPrint("切换了_StopBit @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@", False)
        End If

        If COM.Parity <> _Parity Then
            COM.Parity = _Parity
        End If


        Select Case workNum
            ' Case 1 runs when the previous call left workNum at 0, as the failure branches below
            ' do. It clears the flags listed here but leaves ReadMoreEventLog_Big,
            ' ReadMoreEventLog_Small, ClrMoreEventLog, WirteAddress and ReadyUpDate alone. It also
            ' re-arms RModeConfig, so the next call's Case 2 reads the device and then routes to
            ' Case 3.
            Case 1
                ComCmd.RConfig = False
                ComCmd.WConfig = False
                ComCmd.WriteClearFlash = False
                ComCmd.WriteChars = False
                ComCmd.RLCDDisPlay = True
                ComCmd.RModeConfig = True
                ComCmd.WriteJZData = 0

                ComCmd.RemoteControl = 0

                ComCmd.ReadEventLog = False

                ComCmd.ClrEventLog = False
                ComCmd.WriteLangString = False

                ' The alarm state is cleared too; Case 2 sets it again from the next status read.
                AlarmType = _AlarmType.无报警

                ProgressBar.Visible = False
                ProgressBar.Value = 0

                ' Com_Refresh is raised only while Com_Err is False; otherwise it keeps its value.
                If Com_Err = False Then
                    Com_Refresh = True
                End If

            Case 2
                ' Storing 11 makes the next call land in Case 12, the same case the top of the
                ' cycle picks whenever ReadyUpDate is set.
                If ComCmd.ReadyUpDate Then
                    workNum = 11
                Else
                    ' Polling mode reads addresses i + 1, that is 1 to 15, instead of ModAddr, and
                    ' stores each device's data in row i of the polling arrays. The reads are
                    ' chained, so a device that fails the first or second read is marked not
                    ' connected and keeps its old row data.
                    If IsPolling Then
                        ProgressBar.Value = 10
                        ' The bar starts at 10 and gains 5 per address, so it stands at 85 after
                        ' all 15 and is then set to 100. Clearing IsPolling stops the loop after
                        ' the current address.
                        For i = 0 To 14
                            If ReadWriteDataPolling(i + 1, 3, JianKongAddr,
                                                    30, 0) Then
                                For k = 0 To 29
                                    BitDataPolling(i, k) = InData(k)
                                Next
                                If ReadWriteDataPolling(i + 1, 3,
                                                        MonitorAddr, 102, 0) Then
                                    For k = 0 To 101
                                        RealTimeDataPolling(i, k) = InData(k)
                                    Next
                                    ' Three words are read but only the first and third are kept,
                                    ' in columns 0 and 1. A failure of this read still leaves the
                                    ' device counted as connected.
                                    If ReadWriteDataPolling(i + 1, 3, 12 +
                                                            Addr_Config_Module,
                                                            3, 0) Then
                                        RealModulePolling(i, 0) =
                                            InData(0)
                                        RealModulePolling(i, 1) =
                                            InData(2)
                                    End If
                                    PollingConnectd(i) = True
                                Else
                                    PollingConnectd(i) = False
                                End If
                            Else
                                PollingConnectd(i) = False
                            End If
                            ProgressBar.Value += 5
                            If IsPolling = False Then
                                Exit For
                            End If
                        Next
                        ProgressBar.Value = 100
                        ProgressBar.Visible = False
                        ' Polling skips the single-device reads and the dispatch below. workNum 1
                        ' makes the next call land in Case 2 again, so in this mode only the
                        ' overrides at the top reach the other cases.
                        workNum = 1
                        Exit Select
                    End If
                    ' InData is overwritten by each read, so each copy into BitData or
                    ' RealTimeData has to follow its own read before the next one is sent.
                    If Not ReadWriteData(ModAddr, 3, JianKongAddr, 30, 0) Then
                        workNum = 0
                        Exit Select
                    Else
                        For i = 0 To 29
                            BitData(i) = InData(i)
                        Next
                    End If
                    If Not ReadWriteData(ModAddr, 3, MonitorAddr, 102, 0) Then
                        workNum = 0
                        Exit Select
                    Else
                        For i = 0 To 101
                            RealTimeData(i) = InData(i)
                        Next
                    End If

                    ' The live module and battery values are read only while ReadMonitorData asks
                    ' for them, and a failure of either one ends the status read like the reads
                    ' above.
                    If ComCmd.ReadMonitorData AndAlso Not BigConfig_Module.ReadModValue(-1) Then
                        workNum = 0
                        Exit Select
                    End If

                    If ComCmd.ReadMonitorData AndAlso Not BigConfig_Battery.ReadModValue(-1) Then
                        workNum = 0
                        Exit Select
                    End If


                    ' Bits of BitData(0) are tested in priority order, so a word with both 故障 and
                    ' 告警 set yields 停机报警; with none of the three set the alarm is cleared.
                    If BitByteN(BitData(0), JianKong0.故障) Then
                        AlarmType = _AlarmType.停机报警
                    ElseIf BitByteN(BitData(0), JianKong0.保护) Then
                        AlarmType = _AlarmType.保护
                    ElseIf BitByteN(BitData(0), JianKong0.告警) Then
                        AlarmType = _AlarmType.警告报警
                    Else
                        AlarmType = _AlarmType.无报警
                    End If
                    ' The 22 words from CompanyJZAddr go to JZSJData only when ReadJZData is set.
                    If ComCmd.ReadJZData Then
                        If Not ReadWriteData(ModAddr, 3, CompanyJZAddr, 22, 0) Then
                            workNum = 0
                            Exit Select
                        Else
                            For i = 0 To 21
                                JZSJData(i) = InData(i)
                            Next
                        End If
                    End If

                    ' The stored value is one less than the case that serves it, because the next
                    ' call adds 1 first: RModeConfig stores 2 for Case 3, RemoteControl 3 for Case
                    ' 4, and so on up to WirteAddress, which stores 12 for Case 13. Only the first
                    ' flag set in this order picks the case. The cases after it then run one per
                    ' call, so flags for later cases are served on the way, while flags for
                    ' earlier cases wait for the next pass through here.
                    If ComCmd.RModeConfig Then
                        workNum = 2
                    ElseIf ComCmd.RemoteControl <> 0 Then
                        workNum = 3
                    ElseIf ComCmd.RConfig Then
                        workNum = 4
                    ElseIf ComCmd.WConfig Then
                        workNum = 5
                    ElseIf ComCmd.ReadEventLog Then
                        workNum = 6
                    ElseIf ComCmd.ClrEventLog Then
                        workNum = 7
                    ElseIf ComCmd.WriteJZData = &HFFFFFFFFFFFFFFFFUL Then
                        workNum = 8
                    ElseIf ComCmd.ReadMoreEventLog_Big Or
                           ComCmd.ReadMoreEventLog_Small Then
                        workNum = 9
                    ElseIf ComCmd.ClrMoreEventLog Then
                        workNum = 10
                    ElseIf ComCmd.WirteAddress <> 0 Then
                        workNum = 12
                    Else
                        workNum = 1
                    End If
                End If
            ' Case 3 only takes down the RModeConfig request that Case 1 re-arms; no frame is sent
            ' here.
            Case 3
                If Not ComCmd.RModeConfig Then
                    Exit Select
                Else
                    ComCmd.RModeConfig = False
                End If
            ' RemoteControl holds the target address plus one, so 0 means no request;
            ' RemoteControl 3, for example, writes with function 5 at address 2. The value sent
            ' depends on RemoteContorlFlag: 0 sends 0, 10 sends &HAA55, any other value &HFF00.
            Case 4
                If ComCmd.RemoteControl = 0 Then
                    Exit Select
                Else
                    If RemoteContorlFlag = 0 Then
                        If Not ReadWriteData(ModAddr, 5, ComCmd.RemoteControl - 1, 0, 0) Then
                            workNum = 0
                            Exit Select
                        End If
                        '关机
                    ElseIf RemoteContorlFlag = 10 Then
                        If Not ReadWriteData(ModAddr, 5, ComCmd.RemoteControl - 1, &HAA55, 0) Then
                            workNum = 0
                            Exit Select
                        End If
                        '复位
                    Else
                        If Not ReadWriteData(ModAddr, 5, ComCmd.RemoteControl - 1, &HFF00, 0) Then
                            workNum = 0
                            Exit Select
                        End If
                    End If
                    ' After a successful write the flag becomes 1, so a later request sends &HFF00
                    ' unless it is set to 0 or 10 again. A failed write leaves the flag as it was.
                    RemoteContorlFlag = 1
                    ComCmd.RemoteControl = 0
                End If
            ' While Com_Hold is set, the request stays pending and workNum is unchanged, so it is
            ' tried again when the dispatch in Case 2 next picks RConfig.
            Case 5
                If Not ComCmd.RConfig Then
                    Exit Select
                Else
                    If Com_Hold Then
                        Exit Select
                    End If
                    ProgressBar.Value = 20
                    ' Module, battery and protection configs are read in that order, with the bar
                    ' at 20, 40 and 70. The first failure stops the chain, restores the password
                    ' entry and sends the next call through Case 1.
                    If Not BigConfig_Module.ReadConfig(-1) Then
                        workNum = 0
                        ComCmd.RConfig = False
                        ProgressBar.Visible = False
                        RestoreInitPassword()
                        MsgBox(Info(info_Text.读取数据失败), vbInformation,
                               Info(info_Text.提示))
                    Else
                        ProgressBar.Value = 40
                        If Not BigConfig_Battery.ReadConfig(-1) Then
                            workNum = 0
                            ComCmd.RConfig = False
                            ProgressBar.Visible = False
                            RestoreInitPassword()
                            MsgBox(Info(info_Text.读取数据失败), vbInformation,
                                   Info(info_Text.提示))
                        Else
                            ProgressBar.Value = 70
                            If Not BigConfig_Protect.ReadConfig(-1) Then
                                workNum = 0
                                ComCmd.RConfig = False
                                ProgressBar.Visible = False
                                RestoreInitPassword()
                                MsgBox(Info(info_Text.读取数据失败), vbInformation,
                                       Info(info_Text.提示))
                            Else
                                ProgressBar.Value = 100
                                ProgressBar.Visible = False
                                ProgressBar.Value = 0
                                ComCmd.RConfig = False

                                ' ReadValueFlag is True only while fr.Enabled is toggled off and
                                ' on, so anything that reacts to that toggle sees it set; it is
                                ' False again right after.
                                ReadValueFlag = True
                                fr.Enabled = False
                                fr.Enabled = True
                                ReadValueFlag = False
                                ' ReadOrNot is set here only after all three config reads have
                                ' succeeded.
                                frmMain.Text = ModName + "  V" + Application.ProductVersion
                                ReadOrNot = True
                                MsgBox(Info(info_Text.读取配置完成), vbInformation,
                                       Info(info_Text.提示))
                            End If
                        End If
                    End If
                End If
            Case 6
                If Not ComCmd.WConfig Then
                    Exit Select
                Else
                    ' 通讯失败 is a failure with a message, and 密码错误 is a silent abort. Exit Sub
                    ' keeps workNum at 6, so the next call carries on with Case 7.
                    Select Case ReadModulePassword()
                        Case ReadPWResult.通讯失败
                            ComCmd.WConfig = False
                            MsgBox(Info(info_Text.写入数据失败), vbInformation,
                                   Info(info_Text.提示))
                            Exit Sub
                        Case ReadPWResult.密码错误
                            ComCmd.WConfig = False
                            ProgressBar.Visible = False
                            Exit Sub
                        ' Once the password is accepted, ReadValueFlag is False while fr.Enabled
                        ' is toggled, unlike the read path in Case 5. Com_Hold leaves the request
                        ' pending in the same way as there.
                        Case Else
                            ReadValueFlag = False
                            fr.Enabled = False
                            fr.Enabled = True
                            If Com_Hold Then
                                Exit Select
                            End If
                            ProgressBar.Visible = True
                            ProgressBar.Value = 5
                            BtnCancel.Visible = True
                            ProgressBar.Visible = True
                            ProgressBar.Value = 5
                            ' The current module, battery and protection values are read from the
                            ' device first, so a communication failure ends the request before
                            ' anything is written.
                            If Not BigConfig_Module.ReadModValue(-1) Then
                                workNum = 0
                                ComCmd.WConfig = False
                                ProgressBar.Visible = False
                                BtnCancel.Visible = False
                                RestoreInitPassword()
                                MsgBox(Info(info_Text.写入数据失败), vbInformation,
                                       Info(info_Text.提示))
                            Else
                                ProgressBar.Value = 15
                                If Not BigConfig_Battery.ReadModValue(-1) Then
                                    workNum = 0
                                    ComCmd.WConfig = False
                                    ProgressBar.Visible = False
                                    BtnCancel.Visible = False
                                    RestoreInitPassword()
                                    MsgBox(Info(info_Text.写入数据失败), vbInformation,
                                           Info(info_Text.提示))
                                Else
                                    ProgressBar.Value = 25
                                    If Not BigConfig_Protect.ReadModValue(-1) Then
                                        workNum = 0
                                        ComCmd.WConfig = False
                                        ProgressBar.Visible = False
                                        BtnCancel.Visible = False
                                        RestoreInitPassword()
                                        MsgBox(Info(info_Text.写入数据失败),
                                               vbInformation,
                                               Info(info_Text.提示))
                                    Else
                                        ProgressBar.Value = 40
                                        ' The first two arguments chain: 40 + 15 = 55 starts the
                                        ' battery write, 55 + 15 = 70 starts the protection write,
                                        ' and 70 + 30 = 100, starting from the bar value 40 set
                                        ' just before.
                                        If Not BigConfig_Module.WriteConfig(40, 15, -1) Then
                                            workNum = 0
                                            ComCmd.WConfig = False
                                            ProgressBar.Visible = False
                                            BtnCancel.Visible =
                                                False
                                            RestoreInitPassword()
                                            MsgBox(
                                                Info(
                                                    info_Text.写入数据失败),
                                                vbInformation,
                                                Info(
                                                    info_Text.提示))
                                        Else
                                            If Not BigConfig_Battery.WriteConfig(55, 15, -1) Then
                                                workNum = 0
                                                ComCmd.WConfig = False
                                                ProgressBar.Visible = False
                                                BtnCancel.Visible = False
                                                RestoreInitPassword()
                                                MsgBox(
                                                    Info(info_Text.写入数据失败),
                                                    vbInformation,
                                                    Info(
                                                        info_Text.提示))
                                            Else
                                                If Not BigConfig_Protect.WriteConfig(70, 30, -1) Then
                                                    workNum = 0
                                                    ComCmd.WConfig = False
                                                    ProgressBar.Visible =
                                                        False
                                                    BtnCancel.Visible = False
                                                    RestoreInitPassword()
                                                    MsgBox(
                                                        Info(
                                                            info_Text.写入数据失败),
                                                        vbInformation,
                                                        Info(
                                                            info_Text.提示))
                                                Else
                                                    ' The success path does not call
                                                    ' RestoreInitPassword; only the failure branches of
                                                    ' this case do.
                                                    ComCmd.WConfig =
                                                        False
                                                    ProgressBar.Visible =
                                                        False
                                                    BtnCancel.Visible = False
                                                    MsgBox(
                                                        Info(
                                                            info_Text.
                                                                模块配置写入完成),
                                                        vbInformation,
                                                        Info(
                                                            info_Text.提示))
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                    End Select
                End If
            ' Case 7 runs ReadEventlog with the bar reset to 0 and the cancel button shown.
            Case 7
                If Not ComCmd.ReadEventLog Then
                    Exit Select
                Else
                    ProgressBar.Visible = True
                    BtnCancel.Visible = True
                    ProgressBar.Value = 0
                    If ReadEventlog() Then
                        ProgressBar.Visible = False
                        ComCmd.ReadEventLog = False
                        MsgBox(
                            Info(
                                info_Text.读历史记录成功),
                            vbInformation,
                            Info(
                                info_Text.提示))

                        BtnCancel.Visible = False
                    Else
                        ' A False result with ReadEventLog already cleared is taken as a stop, not
                        ' a failure: the bar and button are hidden, no message is shown, and
                        ' workNum stays at 7.
                        If Not ComCmd.ReadEventLog Then
                            ProgressBar.Visible = False
                            BtnCancel.Visible = False
                        Else
                            workNum = 0
                            ComCmd.ReadEventLog = False
                            ProgressBar.Visible = False
                            BtnCancel.Visible = False
                            MsgBox(
                                Info(
                                    info_Text.读历史记录失败),
                                vbInformation,
                                Info(
                                    info_Text.提示))
                        End If
                    End If
                End If
            Case 8
                If Not ComCmd.ClrEventLog Then
                    Exit Select
                Else
                    ' The password outcomes behave as in Case 6. A failed ClearEvent shows its
                    ' message but, unlike most failures, leaves workNum at 8, so the cycle simply
                    ' goes on.
                    Select Case ReadModulePassword()
                        Case ReadPWResult.通讯失败
                            ComCmd.ClrEventLog = False
                            MsgBox(
                                Info(
                                    info_Text.清除历史记录失败),
                                vbInformation,
                                Info(
                                    info_Text.提示))
                            Exit Sub
                        Case ReadPWResult.密码错误
                            ComCmd.ClrEventLog = False
                            ProgressBar.Visible = False
                            Exit Sub
                        Case Else
                            If Not ClearEvent() Then
                                MsgBox(
                                    Info(
                                        info_Text.清除历史记录失败),
                                    vbInformation,
                                    Info(
                                        info_Text.提示))
                                ComCmd.ClrEventLog = False
                            Else
                                MsgBox(
                                    Info(
                                        info_Text.清除历史记录成功),
                                    vbInformation,
                                    Info(
                                        info_Text.提示))
                            End If
                            ComCmd.ClrEventLog = False
                    End Select
                End If
            Case 9
                If ComCmd.WriteJZData = 0 Then
                    Exit Select
                Else
                    Select Case ReadModulePassword()
                        Case ReadPWResult.通讯失败
                            ComCmd.WriteJZData = 0
                            MsgBox(Info(info_Text.写入数据失败), vbInformation,
                                   Info(info_Text.提示))
                            Exit Sub
                        Case ReadPWResult.密码错误
                            ComCmd.WriteJZData = 0
                            ProgressBar.Visible = False
                            Exit Sub
                        Case Else
                            ' Entries equal to &HFFFF are skipped and never written. With
                            ' JZAddrUsed, each entry carries its own address in JZAddrDataBuf,
                            ' with only the low 16 bits kept, and JZAddrUsed is cleared afterwards
                            ' whether the writes succeed or fail.
                            If JZAddrUsed Then
                                For i = 0 To JZDataBuf.Length - 1
                                    If JZDataBuf(i) <> &HFFFFL Then
                                        ' A failed write stops the loop, so the entries after it
                                        ' are not written.
                                        If Not ReadWriteData(ModAddr, 6, JZAddrDataBuf(i) And &HFFFFL, JZDataBuf(i), 0) Then
                                            workNum = 0
                                            ComCmd.WriteJZData = 0
                                            JZAddrUsed = False
                                            Exit Select
                                        End If
                                    End If
                                Next
                                JZAddrUsed = False
                            Else
                                ' Without JZAddrUsed, the low 16 bits of WriteJZData give the
                                ' first address and entry i goes to that address plus i; for
                                ' example, base &H0100 and i = 3 give &H0103.
                                For i = 0 To JZDataBuf.Length - 1
                                    If JZDataBuf(i) <> &HFFFFL Then
                                        ' In this branch each entry goes through CUuint16 before
                                        ' the write; the JZAddrUsed branch sends it as it is.
                                        ucTemp =
                                            CUuint16(
                                                JZDataBuf(
                                                    i))

                                        If Not ReadWriteData(ModAddr, 6, (ComCmd.WriteJZData And &HFFFFUL) + i, ucTemp, 0) Then
                                            workNum = 0
                                            ComCmd.WriteJZData = 0
                                            Exit Select
                                        End If
                                    End If
                                Next
                            End If

                            ' Setting WriteJZData to 0 stops the jump to Case 9 at the top, so the
                            ' next call moves on to Case 10.
                            ComCmd.WriteJZData = 0
                    End Select
                End If

            ' Both the large and the small extended logs can be read in one call. A failed large
            ' read ends this call before the small one is tried, and leaves a small request
            ' pending, because Case 1 does not clear it.
            Case 10
                If Not ComCmd.ReadMoreEventLog_Big And Not ComCmd.ReadMoreEventLog_Small Then
                    Exit Select
                Else
                    If ComCmd.ReadMoreEventLog_Big Then
                        ProgressBar.Value = 0
                        ProgressBar.Visible = True
                        If ReadMoreEventlog_Big() Then
                            ProgressBar.Visible = False
                            ComCmd.ReadMoreEventLog_Big = False
                            MsgBox(Info(info_Text.读历史记录成功), vbInformation,
                                   Info(info_Text.提示))
                        Else
                            workNum = 0
                            ProgressBar.Visible = False
                            ComCmd.ReadMoreEventLog_Big = False
                            MsgBox(Info(info_Text.读历史记录失败), vbInformation,
                                   Info(info_Text.提示))
                            Exit Select
                        End If
                    End If

                    If ComCmd.ReadMoreEventLog_Small Then
                        ProgressBar.Value = 0
                        ProgressBar.Visible = True
                        If ReadMoreEventlog_Small(MoreEventRecord_SmallAddr) Then
                            ProgressBar.Visible = False
                            ComCmd.ReadMoreEventLog_Small = False
                            MsgBox(
                                Info(
                                    info_Text.读历史记录成功),
                                vbInformation,
                                Info(
                                    info_Text.提示))
                            ' ReadMoreOverEvent_Small is raised only after a successful small
                            ' read, once the message box has been closed.
                            RaiseEvent ReadMoreOverEvent_Small()
                        Else
                            workNum = 0
                            ProgressBar.Visible = False
                            ComCmd.ReadMoreEventLog_Small = False
                            MsgBox(
                                Info(
                                    info_Text.读历史记录失败),
                                vbInformation,
                                Info(
                                    info_Text.提示))
                            Exit Select
                        End If
                    Else
                        Exit Select
                    End If
                End If

            ' A failed ClearMoreEvent does not set workNum to 0; the flag is cleared after either
            ' outcome.
            Case 11
                If Not ComCmd.ClrMoreEventLog Then
                    Exit Select
                Else
                    If Not ClearMoreEvent() Then
                        MsgBox(
                            Info(
                                info_Text.清除历史记录失败),
                            vbInformation,
                            Info(
                                info_Text.提示))

                    Else
                        MsgBox(
                            Info(
                                info_Text.清除历史记录成功),
                            vbInformation,
                            Info(
                                info_Text.提示))
                        ' ClearLog_Handler is called only when the current form fr is a
                        ' Frm_DataAnalysis, through the typed FrmTemp.
                        If TypeOf fr Is Frm_DataAnalysis Then
                            FrmTemp = fr
                            FrmTemp.ClearLog_Handler()
                        End If
                        '不需要刷新事件记录 不然读取趋势图的时候会提示请先读模块事件记录
                    End If
                    ComCmd.ClrMoreEventLog = False
                End If
            Case 12
                ' workNum stays at 12, so the next call reaches Case 13 and then Case Else, which
                ' returns to polling.
                If Not ComCmd.ReadyUpDate Then Exit Sub
                If Not IsBoot Then
                    '进入BOOT
                    If Not ReadWritePic(ModAddr, 9, &H20000000UI, 0, 0, 0, Nothing) Then
                        workNum = 0
                        ComCmd.ReadyUpDate = False

                        MsgBox(Info(info_Text.升级失败), vbInformation,
                               Info(info_Text.提示))
                        Exit Select
                    Else
                        ReadWritePic(ModAddr, 9, &H20000000UI, 1, 0, 0, Nothing)
                        ' The current port settings are saved in ComBaudRate, ComParity and
                        ' ComStop, so they can be put back once the file has been sent later in
                        ' this same call.
                        ComBaudRate = COM.BaudRate
                        COM.BaudRate = 115200

                        ComParity = COM.Parity
                        COM.Parity = Parity.None     '波特率设置为115200  校验位设置为不设置

                        ComStop = COM.StopBits
                        COM.StopBits = StopBits.One

                        ' The device counts as in boot when word 39 of the 40 read from 9950
                        ' equals 21845. If it does not, workNum 11 and ReadyUpDate True bring the
                        ' next call back here, and entry is tried again because IsBoot is still
                        ' False.
                        If Not ReadWriteData(ModAddr, 3, 9950, 40, 0) Then
                            workNum = 0
                            ComCmd.ReadyUpDate = False
                            MsgBox(Info(info_Text.升级失败), vbInformation,
                                   Info(info_Text.提示))
                            Exit Select
                        End If
                        IsBoot = IIf(InData(39) = 21845, True, False)
                        If Not IsBoot Then
                            workNum = 11
                            ComCmd.ReadyUpDate = True
                            Exit Select
                        End If
                    End If
                End If


                ' With the device in boot, the file is sent at once in this same call. StartUpdate
                ' shows its own failure message, so this branch only drops the request.
                Raise_Ev_SetBarValue(10)
                If Not StartUpdate() Then  '停止设备   验证程序   读取iap文件 擦除flash
                    workNum = 0
                    ComCmd.ReadyUpDate = False
                    Exit Sub
                Else
                    Raise_Ev_SetBarValue(95)
                    ' After the file, the same two function 9 frames are sent, the saved port
                    ' settings are restored, and word 39 at 9950 is read again. If it is still
                    ' 21845, the device stayed in boot: the bar drops to 10 and the update is
                    ' retried on the next call, with IsBoot still True so boot entry is skipped.
                    If Not ReadWritePic(ModAddr, 9, &H20000000UI, 0, 0, 0, Nothing) Then
                        workNum = 0
                        ComCmd.ReadyUpDate = False
                        Exit Sub
                    Else
                        ReadWritePic(ModAddr, 9, &H20000000UI, 1, 0, 0, Nothing)
                        COM.BaudRate = ComBaudRate
                        COM.Parity = ComParity
                        COM.StopBits = ComStop

                        If Not ReadWriteData(ModAddr, 3, 9950, 40, 0) Then
                            workNum = 0
                            ComCmd.ReadyUpDate = False
                            Exit Sub
                        Else
                            If InData(39) = 21845 Then
                                Raise_Ev_SetBarValue(10)
                                workNum = 11
                                ComCmd.ReadyUpDate = True

                            Else
                                '已退出BOOT, 下次升级重新进入
                                IsBoot = False
                                ' UpdateSuccess is raised before the message box, and workNum 1
                                ' sends the next call to Case 2.
                                RaiseEvent UpdateSuccess()
                                ComCmd.ReadyUpDate = False
                                MsgBox(Info(info_Text.升级成功), vbInformation,
                                       Info(info_Text.提示))
                                workNum = 1
                            End If
                        End If
                    End If
                End If

            Case 13
                If ComCmd.WirteAddress = 0 Then
                    Exit Select
                Else
                    ' The new address is written to the module's own address register at the old
                    ' ModAddr. ModAddr switches only after that write succeeds, so later frames
                    ' reach the device at its new address; on failure it keeps the old one.
                    If Not ReadWriteData(ModAddr, 6, Addr_Config_Module + Config_Module.模块地址, ComCmd.WirteAddress, 0) Then
                        workNum = 0
                        ComCmd.WirteAddress = 0
                        MsgBox(Info(info_Text.写入数据失败), vbInformation,
                               Info(info_Text.提示))
                    Else
                        ModAddr = ComCmd.WirteAddress
                        ComCmd.WirteAddress = 0
                    End If
                End If

            ' Any state above 13 returns to polling on the next call.
            Case Else
                workNum = 1
        End Select
    End Sub



    ''' <summary>
    ''' Raised from Case 10 after the small extended log has been read.
    ''' </summary>
    Public Event ReadMoreOverEvent_Small()

    Public Event EnterBoot()

    ''' <summary>
    ''' Raised from Case 12 once the device has left boot after an update.
    ''' </summary>
    Public Event UpdateSuccess()

    ''' <summary>
    ''' The update steps report the progress bar value through this event.
    ''' </summary>
    Public Event Ev_SetBarValue(ByVal value As Integer)

    ''' <summary>
    ''' RaiseEvent can only be used inside the module that declares the event, so code outside this
    ''' module reports update progress by calling this.
    ''' </summary>
    Public Sub Raise_Ev_SetBarValue(ByVal value As Integer)
        RaiseEvent Ev_SetBarValue(value)
    End Sub

    '升级文件(主窗口的固件升级菜单选择)及其写入的flash起始地址
    Public UpDateFileName As String = ""
    ''' <summary>
    ''' Each block of StartUpdate is written at this base plus its byte offset in the file.
    ''' </summary>
    Public Const UpDateFlashAddr As UInt32 = &H8000000UI

    ''' <summary>
    ''' Writes the file UpDateFileName with ReadWritePic function 10 from UpDateFlashAddr on, in
    ''' blocks of 48000 bytes (ReadWritePic counts its offset in 16 bits), moving the bar from 10
    ''' to 95. A missing or empty file or a failed frame shows 升级失败 and returns False.
    ''' </summary>
    Public Function StartUpdate() As Boolean
        Dim Data() As Byte = {}
        Dim HexStr As String
        Dim Pos, Leng As Integer
        ' A missing file leaves Data as the empty array, so it ends in the same failure as an
        ' empty file.
        If System.IO.File.Exists(UpDateFileName) Then
            Data = System.IO.File.ReadAllBytes(UpDateFileName)
        End If
        If Data.Length = 0 Then
            MsgBox(Info(info_Text.升级失败), vbInformation, Info(info_Text.提示))
            Return False
        End If
        ' Each byte becomes two uppercase hex digits with the separators removed, so byte n starts
        ' at character 2n, and a block is cut with Substring(Pos * 2, Leng * 2).
        HexStr = BitConverter.ToString(Data).Replace("-", "")
        ' For a 100000-byte file, blocks start at 0, 48000 and 96000 with lengths 48000, 48000 and
        ' 4000. The bar ranges passed are 10 to 50, 50 to 91 and 91 to 95, since 85 * Pos is
        ' divided by the length with integer division.
        For Pos = 0 To Data.Length - 1 Step 48000
            Leng = Math.Min(48000, Data.Length - Pos)
            ' The first failed block ends the update, and the blocks before it stay written.
            If Not ReadWritePic(ModAddr, 10, UpDateFlashAddr + Pos, Leng, HexStr.Substring(Pos * 2, Leng * 2),
                                10 + 85 * Pos \ Data.Length, 10 + 85 * (Pos + Leng) \ Data.Length) Then
                MsgBox(Info(info_Text.升级失败), vbInformation, Info(info_Text.提示))
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Called on each failure branch of Cases 5 and 6 and on none of their success paths. It clears
    ''' IFWriteContrPassword and puts the password entry's IndataValue back to its InitValue.
    ''' </summary>
    Public Sub RestoreInitPassword()
        IFWriteContrPassword = False
        BigConfig_Module.ConfigList(Config_Module.密码).IndataValue =
            BigConfig_Module.ConfigList(Config_Module.密码).InitValue
    End Sub
End Module
