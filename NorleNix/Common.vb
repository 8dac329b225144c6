' Holds the program's shared state: serial settings, controller version data, command flags,
' picture buffers and the UI objects other code reaches through the class name. It also supplies
' the helpers that turn raw 16-bit register words into display text, and ReadWriteData, which
' drives a request/reply exchange. ReadWriteData builds an 8-byte frame, runs each byte through
' Calc_CRC (which uses ShiftR) to append a checksum, and sends it on the shared serial port COM or
' over USB HID. It then waits on the one-shot timer Tmr_Rxd and unpacks the checked reply into
' InData. CRCL and CRCH are shared working registers, so a CRC run must set both to &HFF before
' its first byte, and two runs must not overlap.
Imports System.Xml
Imports System.Drawing

Public Class Common

    ''' <summary>
    ''' The overridable members down to ConvertConfigFile have empty bodies, so the functions return
    ''' False (the Boolean default) and the subs do nothing unless a derived class overrides them.
    ''' </summary>
    Public Overridable Sub LoadTree(ByRef TV As TreeView)

    End Sub
    Public Overridable Sub TreeViewEvents(ByVal e As TreeViewEventArgs)

    End Sub
    Public Overridable Sub Main_Cycle()

    End Sub
    Public Overridable Function SaveFile(ByVal FileName As String) As Boolean

    End Function
    Public Overridable Function LoadFile(ByVal FileName As String) As Boolean

    End Function
  
    Public Overridable Function ConvertConfigFile(ByVal Filename As String, _
                                                  ByVal tempStr As String) As Boolean

    End Function
    ''' <summary>
    ''' The constants are controller type names, and InitType is the structure's only instance
    ''' field; each BOOT name is its base name followed by "-BOOT".
    ''' </summary>
    Public Structure ContrType
        Public Const HAT360 As String = "HAT360"

        Public Const HP16S200 As String = "HP16S200"
        Public Const HP16S200BOOT As String = "HP16S200-BOOT"

        Public Const HP16S100 As String = "HP16S100"
        Public Const HP16S100BOOT As String = "HP16S100-BOOT"

        Public Const HP16S As String = "HP16S"

        Public InitType As String
    End Structure



    ''' <summary>
    ''' Groups the XML nodes that describe one curve with its type and its points; the shared
    ''' selectCurve field holds one such value.
    ''' </summary>
    Public Structure CurveInfo
        Public CurveTypeNode As XmlNode

        Public CurveNode As XmlNode

        Public CurveNameNode As XmlNode

        Public CurvePointNode As XmlNode

        Public CurveType As CurveType

        Public PointXY() As Point
    End Structure


   Public Enum CurveType
        温度
        压力
        液位
    End Enum

    '模块信息地址
    Public Const Addr_ModuleInfo As UInt32 = 9900

   
    ''' <summary>
    ''' Members take values 0 upward in declaration order, so each reserved name matches its own
    ''' value (保留19 = 19) and 总数 = 23, the count of members before it, which can be used as an array
    ''' size.
    ''' </summary>
    Public Enum ModuleInfo
        BootLoader版本
        BootLoader修订版本
        BootLoader发布年
        BootLoader发布月
        BootLoader发布日
        软件版本
        软件修订版本
        软件发布年
        软件发布月
        软件发布日
        硬件版本
        硬件修订版本
        硬件发布年
        硬件发布月
        硬件发布日
        产品名称
        产品型号
        模块ID低
        模块ID高
        保留19
        保留20
        保留21
        保留22
        总数

    End Enum


    ' 报警类型
    Public Enum _AlarmType
        停机报警 = 0
        警告报警 = 1
        公共散热停机报警 = 2
        公共故障怠速报警 = 3
        指示 = 4
        无报警 = 5
        保护 = 6
    End Enum

    ''' <summary>
    ''' The numeric values are the ones stored in ComStyle.
    ''' </summary>
    Public Enum _ComType
        COM = 0
        USB = 1
        TCP_IP = 2
    End Enum

    '增加语言选择
    Public Enum _Language
        简体中文 = 0
        英文 = 1
        繁体中文 = 2
    End Enum

    '串口配置
    Public Shared ComStop As System.IO.Ports.StopBits
    Public Shared ComParity As System.IO.Ports.Parity
    Public Shared ComBaudRate As Integer
    Public Shared TestConnect As Boolean = False   '连接模式检测功能，连接成功不提示，不成功提示
    Public Shared ContrMonitorName As String
    Public Shared compatibleVersion As UShort
    Public Shared notMatchVerFlag As Boolean = True '版本兼容性 不兼容时置FALSE,此时升级按钮不可用
    Public Shared ContrMonitorSubType As UShort
    Public Shared ContrCompatibleUpperSoftVer(3) As Byte
    Public Shared ContrCustumFlag As UShort
    Public Shared CommContrSoftVersion As UInt32
    Public Shared ContrMonitorSofVersionDate As String
    Public Shared ContrMonitorHardVersion As String
    Public Shared ContrMonitorHardVersionDate As String
    ''' <summary>
    ''' 总的历史记录数
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared HistotyTotalNum As Integer = 0
    ''' <summary>
    ''' 读取到的历史记录数
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared ReadHistotyNum As Integer = 0
    ''' <summary>
    ''' Shared initializers run in declaration order and ModAddr, declared further down, has no
    ''' initializer, so CurrentIndex starts at 0.
    ''' </summary>
    Public Shared CurrentIndex As UInt16 = ModAddr
    Public Shared IsPolling As Boolean = False
    ''' <summary>
    ''' 控制器的版本
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared ContrMonitorSofVersion As String
    Public Shared IsBoot As Boolean = False
    Public Shared Language As _Language = _Language.简体中文

    '用于监控下载
    Public Shared ModName As String
    Public Shared ShowName As String

   
    

    Public Shared MonitorName As String
    ''' <summary>
    ''' 监控程序的版本
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared MonitorVerson As UShort

    Public Shared PortName As String
    Public Shared StartUpdate As Boolean


    Public Shared ReadOrNot As Boolean = False

    ''' <summary>
    ''' These Integer settings are separate from ComBaudRate, ComParity and ComStop; 9600, 0 and 1
    ''' are only their starting values.
    ''' </summary>
    Public Shared _BaudRate As Integer = 9600 ''9600 ''250-500-1000-2000-4000-6000

    Public Shared _Parity As Integer = 0 ''校验

    Public Shared _StopBits As Integer = 1  ''停止位

    Public Shared Frm_MDI As Form
    Public Shared TopLable As Label

    ''' <summary>
    ''' Both forms are created when the class is first touched, because shared initializers run
    ''' then.
    ''' </summary>
    Public Shared fr As New Form
    Public Shared frmMain As New Form

    Public Shared ProgressBar As ToolStripProgressBar
    Public Shared CancelFlag As Boolean = False
    Public Shared ModAddr As Byte
    Public Shared RemoteContorlAddr As Byte
    Public Shared BtnCancel As Button
    Public Shared CommOk As Boolean = False

    ''' <summary>
    ''' PicData has 8 entries in its first dimension (bounds 0 to 7) and 132 in its second; 8 bytes
    ''' of 8 bits each span the 64 rows of picHeight.
    ''' </summary>
    Public Const picWidth As Integer = 132
    Public Const picHeight As Integer = 64
    Public Shared PicData(7, picWidth - 1) As Byte
    Public Const picWidth4300 As Integer = 480
    Public Const picHeight4300 As Integer = 272
    ''' <summary>
    ''' One UShort per pixel, indexed by row (0 to 271) and then column (0 to 479).
    ''' </summary>
    Public Shared PicData4300(picHeight4300 - 1, picWidth4300 - 1) As UShort
    Public Shared PicData4300PIC(picHeight4300 - 1, picWidth4300 - 1) As UShort
    Public Shared warnFrm As Form
    Public Shared warnFrmShow As Boolean = False
    Public Shared userPagePic As Bitmap

    Public Shared FrmSelectCurve As System.Windows.Forms.Form
    Public Shared selectCurve As CurveInfo
    Public Shared AlarmType As _AlarmType = _AlarmType.无报警

    ''' <summary>
    ''' Cmd is a value type, so flags must be set through Common.ComCmd itself; changing a local
    ''' copy leaves the shared command flags untouched.
    ''' </summary>
    Public Structure Cmd

        '微电脑控制器－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
        Public RConfig As Boolean '--读取逻辑配置
        Public WConfig As Boolean '--写入逻辑配置
        Public RemoteControl As Byte '--远程控制
        Public RData As Byte                 '实时数据

        '远程控制--读取面板设置--文件路径：ModbusFun.vb

        Public RModeConfig As Boolean 'this.config.ModeConfig
        Public RLCDDisPlay As Boolean 'this.config.LCDDisplay 

        Public ClrEventLog As Boolean
        Public ReadEventNum As Boolean
        Public ReadEventLog As Boolean '读写历史记录


        Public ReadJZData As Boolean '集中器数据
        Public WriteJZData As UInt32 '集中器数据

        Public ReadMonitorData As Boolean '模块检测读取实时数据

        Public WritePicture As Boolean   '写入图片数据
        Public WritePicturePIC As Boolean   '写入图片数据
        Public WriteClearFlash As Boolean  '擦除flash
        Public WriteChars As Boolean    '写汉字码库
        Public WriteLangString As Boolean '写语言字符
        Public ReadUcode As Boolean '读取ucode
        Public isOpen As Boolean

        Public ReadMoreEventLog_Big As Boolean '大字节数读取历史记录
        Public ReadMoreEventLog_Small As Boolean '小字节数读写历史记录
        Public ClrMoreEventLog As Boolean

        Public ReadyUpDate As Boolean
        Public UpdateControllor As Boolean
        Public WirteAddress As Byte
    End Structure

    Public Shared ComCmd As Cmd

    Public Shared WriteZKFlag As Boolean

    Public Shared MaintenanceCount As UShort '每次MAINTENANCE输入MAINTENANCE总累加时间
    Public Shared ComStyle As _ComType  '通讯方式

    ''' <summary>
    ''' Tmr_Rxd_Tick sets this flag on a timer thread, and ReadWriteData polls it to end its receive
    ''' wait.
    ''' </summary>
    Public Shared Tmr_Rxd_Flag As Boolean
    Public Shared Com_Hold As Boolean '通讯状态，初值为1 则USB乱码        
    Public Shared Com_Err As Boolean
    Public Shared Com_Refresh As Boolean = False '控制器修改保存时参数时U盘更新
    Public Shared ComData_Err As Boolean = True '通讯数据错误
    ''' <summary>
    ''' The one serial port that ReadWriteData writes to and reads from when USB_Com is False.
    ''' </summary>
    Public Shared COM As New System.IO.Ports.SerialPort() '串口通讯
    Public Shared CRCL As Byte
    Public Shared CRCH As Byte
    Public Shared USB_Com As Boolean '标记为USB通讯
    ''' <summary>
    ''' On USB, each ReadWriteData request increments this and sends it in place of the address
    ''' byte.
    ''' </summary>
    Public Shared YzCode As Byte
    ''' <summary>
    ''' Filled by ReadWriteData with one big-endian word per two reply data bytes, with each chunk
    ''' placed after the earlier ones.
    ''' </summary>
    Public Shared InData() As UShort


    Public Shared ReadContrName As Boolean = False
    ''' <summary>
    ''' Unlike the fields around it, ContrVer is not Shared, so each Common instance has its own
    ''' copy.
    ''' </summary>
    Public ContrVer As String
    ''' <summary>
    ''' Folds one byte into the 16-bit register CRCH:CRCL: the byte is XORed into the low half, then
    ''' there are 8 single-bit right shifts, least significant bit first. Before each shift whose
    ''' outgoing bit is 1, the register is XORed with &amp;HA001 (&amp;HA0 into the high byte and
    ''' &amp;H01 into the low byte). For example, &amp;H00:&amp;H03 has a low bit of 1, so the shift
    ''' gives &amp;H00:&amp;H01 and the XORs give &amp;HA0:&amp;H00.
    ''' </summary>
    Public Shared Sub Calc_CRC(ByVal Va As Byte)
        Dim i As Integer


        CRCL = CRCL Xor Va

        For i = 0 To 7

            'There have two way to cacl tne crc code.
            'First is to use a pre-calculation CRC table to fetch the CRC value.
            'Second is to compute the CRC code onle by one.
            'Here we choose the 
            'second.

            If ((CRCL And &H1) = 1) Then
                ' The low bit is tested before shifting, so the XOR applies when the bit shifted
                ' out is 1.
                Call ShiftR(CRCH, CRCL)
                CRCH = (CRCH Xor &HA0)
                CRCL = (CRCL Xor &H1)
            Else

                Call ShiftR(CRCH, CRCL)

            End If
        Next
    End Sub
    ''' <summary>
    ''' Shifts the 16-bit value VH:VL right by one bit. Byte division by 2 drops each low bit, and
    ''' VH's low bit is carried into bit 7 of VL before VH is halved; &amp;H01:&amp;H00 becomes
    ''' &amp;H00:&amp;H80.
    ''' </summary>
    Public Shared Sub ShiftR(ByRef VH As Byte, ByRef VL As Byte)

        VL = VL \ 2

        If ((VH And &H1) = 1) Then
            VL = VL Or &H80
        End If

        VH = VH \ 2

    End Sub

    '将采到的数据+65536
    '代码采用分散采集的形式，需将一起移到一起
    Public Shared Function GetMonitorValue(ByVal monitorValue As UInt16, Optional ByVal Point As Integer = -1) As String
        ' The sentinel words &H7FFF and &H7FFE return marker strings before any scaling. Otherwise
        ' the word is read as signed, and Point 1 divides by 10 while Point 2 divides by 100.
        ' &HFF9C becomes -100 and, with Point 1, "-10.0"; any other Point returns the signed
        ' integer as text.
        If monitorValue = &H7FFF Then
            Return "++++"
        ElseIf monitorValue = &H7FFE Then
            Return "####"
        Else
            If Point = 1 Then   ' temp
                Return Format(Cint16(monitorValue) / 10, "0.0")
            ElseIf Point = 2 Then ' press
                Return Format(Cint16(monitorValue) / 100, "0.00")
            Else
                Return Cint16(monitorValue)
            End If
        End If
    End Function
    '根据华氏度 摄氏度 获得表示形式
    Public Shared Function GetTempValue(ByVal TempValue As UInt16, Optional ByVal Flag As Byte = 0) As String

        ' The default Point is used here, so the raw word is treated as whole °C with no division
        ' by 10. With Flag = 1 only °C is shown; otherwise °F is added as 32 + value × 1.8, so 25
        ' gives "25°C , 77°F".
        If Flag = 1 Then
            '从设定处读取，若客户修改从那边修改，不在显示界面变更
            '"0--------华氏
            '1 --------摄氏
            Return GetMonitorValue(TempValue) & " °C"
        Else
            ' A sentinel word is repeated in both units rather than converted, since &H7FFF is not
            ' a real temperature.
            If GetMonitorValue(TempValue) = "++++" Or GetMonitorValue(TempValue) = "####" Then
                Return GetMonitorValue(TempValue) & "°C , " & GetMonitorValue(TempValue) & "°F"
            Else
                '温度特殊处理
                Return GetMonitorValue(TempValue) & "°C , " & Format(32 + Cint16(TempValue) * 1.8, "###") & "°F"
            End If

        End If

    End Function

    '根据KPA 计算 bar 、psi
    Public Shared Function GetPressValue(ByVal PressValue As UInt16, Optional ByVal Flag As Byte = 0) As String

        ' The raw word is whole kPa; bar is kPa / 100 and psi is kPa × 0.145, so 250 gives "250kPa
        ' , 2.50 bar , 36.25 psi".
        If Flag = 1 Then
            '从设定处读取，若客户修改从那边修改，不在显示界面变更
            Return GetMonitorValue(PressValue) & " kPa"
        Else
            If GetMonitorValue(PressValue) = "++++" Or GetMonitorValue(PressValue) = "####" Then
                Return GetMonitorValue(PressValue) & "kPa , " & GetMonitorValue(PressValue) & " bar , " & GetMonitorValue(PressValue) & " psi"
            Else

                Return GetMonitorValue(PressValue) & "kPa , " & Format(Cint16(PressValue) / 100, "0.00") & " bar , " & Format(Cint16(PressValue) * 0.145, "0.00") & " psi"

            End If

        End If
    End Function
    ''' <summary>
    ''' No scaling is done, and sentinels pass through, so &amp;H7FFF gives "++++ %".
    ''' </summary>
    Public Shared Function GetLevelValue(ByVal LevelValue As UInt16) As String

        Return GetMonitorValue(LevelValue) & " %"

    End Function

    '将从控制器接收到的小于32767.内部处理的数据进行转换
    Public Shared Function Cint16(ByVal Data As UInt16) As Int16
        ' Reinterprets the word as two's complement: &HFFFE (65534) becomes 65534 - 65536 = -2,
        ' and values below &H8000 are returned unchanged.
        If (Data >= &H8000) Then
            Return Data - &H10000
        End If
        Return Data
    End Function

    Public Shared Function Cuint16(ByVal Data As Int16) As UInt16
        ' Inverse of Cint16: -2 becomes 65536 - 2 = 65534.
        If (Data < 0) Then
            Return 65536 + Data
        End If
        Return Data


    End Function

    Public Shared Function Cint32(ByVal Data As UInt32) As Int32
        ' The same reinterpretation for 32 bits: &HFFFFFFFF becomes -1. The L suffix keeps the
        ' comparison in Long.
        If Data >= &H80000000L Then
            Return Data - &H100000000
        Else
            Return Data
        End If
    End Function
    Public Shared Function CU16toInt32(ByVal H16 As UInt16, ByVal L16 As UInt16) As String
        ' H16 is the high word and L16 the low word, combined as a signed 32-bit value. &H0001 and
        ' &H0002 give 65538, and &HFFFF and &HFFFE give -65536 + 65534 = -2. The low 16 bits of
        ' the shifted part are zero, so adding L16 cannot carry out. The sentinels are &H7FFFFFFF
        ' and &H7FFFFFFE.
        If (CInt(H16) << 16) + L16 = &H7FFFFFFF Then
            Return "++++"
        ElseIf (CInt(H16) << 16) + L16 = &H7FFFFFFE Then
            Return "####"
        End If
        Return (CInt(H16) << 16) + L16
    End Function


    ' 返回语言字符串
    Public Shared Function GetLanString(ByVal Index As UInt16, _
                                        ByVal Str_C() As String, _
                                        ByVal Str_TW() As String, _
                                        ByVal Str_E() As String, _
                                        Optional ByVal UserString As String = "") As String
        ' Index 1 with a non-empty UserString returns that text instead of the table entry. Any
        ' exception, such as an index past an array's end or a missing array, returns "******".
        Try
            If (Index = 1) And (UserString <> "") Then
                Return UserString
            End If
            If Language = _Language.简体中文 Then
                Return Str_C(Index)
            ElseIf Language = _Language.繁体中文 Then
                Return Str_TW(Index)
            Else
                Return Str_E(Index)
            End If
        Catch ex As Exception
            Return "******"
        End Try
    End Function

    'BIT
    'D   字或字节
    'D1  为0--15（0-7）
    Public Shared Function BitByteN(ByVal D As UInt16, ByVal d1 As UInt16) As Boolean
        ' d1 is masked to 0–15, so 17 tests bit 1; D = &H0004 with d1 = 2 gives (4 >> 2) And 1 =
        ' 1, which is True.
        Return IIf(((D >> (d1 And &HF)) And 1) = 1, True, False)
    End Function
    Public Shared debugFlag As Boolean = True
    Public Shared debugLogFile As Boolean = True
    Public Shared debugException As Boolean = True


    ''' <summary>
    ''' Writes a message to the debug output and to log files under the all-users application data
    ''' folder. Exception messages go to Error.txt, which AppendAllText creates if it is missing,
    ''' and to Log.txt only when that file already exists. Other messages obey debugFlag and
    ''' debugLogFile. A file larger than 512 KB is first copied to its own name with a timestamp and
    ''' ".txt" appended, then emptied. File errors are swallowed.
    ''' </summary>
    Public Shared Sub debugPrint(ByVal msg As String, Optional ByVal exceptionFlag As Boolean = False)
        Dim path As String = ""
        Dim pathUserData As String = ""

        If exceptionFlag Or debugLogFile Then
            path = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\Log.txt"
            pathUserData = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\Error.txt"
        End If
        ' When exceptionFlag is True but debugException is False, the message takes the Else
        ' branch and is handled like an ordinary message.
        If exceptionFlag And debugException = True Then
            Debug.Print(msg)
            Try
                If System.IO.File.Exists(pathUserData) AndAlso FileLen(pathUserData) > 512 * 1024 Then
                    FileCopy(pathUserData, pathUserData & Format(Now(), "yyyyMMddHHmmss").ToString & ".txt")
                    System.IO.File.Create(pathUserData).Close()
                End If
                System.IO.File.AppendAllText(pathUserData, msg & vbCrLf)

                If System.IO.File.Exists(path) Then

                    If FileLen(path) > 512 * 1024 Then
                        FileCopy(path, path & Format(Now(), "yyyyMMddHHmmss").ToString & ".txt")
                        System.IO.File.Create(path).Close()
                    End If

                    System.IO.File.AppendAllText(path, msg & vbCrLf)

                End If


            Catch ex As Exception

            End Try
        Else
            Try
                ' With debugFlag False, this branch writes nothing anywhere. The paths are set
                ' only when debugLogFile is True, which the early exits below ensure before they
                ' are used.
                If Not debugFlag Then
                    Exit Sub
                End If
                Debug.Print(msg)
                If debugLogFile = False Then
                    Exit Sub
                End If
            Catch ex As Exception

            End Try
            Try
                If System.IO.File.Exists(path) Then

                    If FileLen(path) > 512 * 1024 Then
                        FileCopy(path, path & Format(Now(), "yyyyMMddHHmmss").ToString & ".txt")
                        System.IO.File.Create(path).Close()
                    End If

                    System.IO.File.AppendAllText(path, msg & vbCrLf)

                End If
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Always prints, creates LogConnection.txt if it is absent, and appends. This file is not
    ''' rotated by size.
    ''' </summary>
    Public Shared Sub debugConnectionPrint(ByVal msg As String, Optional ByVal exceptionFlag As Boolean = False)
        Dim path As String = ""
        path = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\LogConnection.txt"

        Debug.Print(msg)
        Try
            If System.IO.File.Exists(path) Then
            Else
                System.IO.File.Create(path).Close()
            End If
            System.IO.File.AppendAllText(path, msg & vbCrLf)
        Catch ex As Exception

        End Try
    End Sub

    Public Shared Function GetDisplayStr(ByVal Str_C() As String, _
                                    ByVal Str_TW() As String, _
                                    ByVal Str_E() As String, _
                                    ByVal Index As Integer)
        ' Only Str_C's length is checked, and an index past its end returns "******". The function
        ' has no declared return type, so it returns Object.
        If Index > Str_C.Length - 1 Then
            Return "******"
        End If
        If Language = _Language.简体中文 Then
            Return Str_C(Index)
        ElseIf Language = _Language.繁体中文 Then
            Return Str_TW(Index)
        Else
            Return Str_E(Index)
        End If
    End Function
    ''' <summary>
    ''' The parameters hide the shared fields of the same names, so the Common. prefix is needed to
    ''' assign the shared fields; in both branches MonitorName becomes "HP16S200".
    ''' </summary>
    Public Shared Sub getModTypeAndVersion(ByVal MonitorName As UInt16, ByVal MonitorVerson As UInt16)
        If MonitorName = &H1004 Then
            Common.MonitorName = "HP16S200"
            Common.MonitorVerson = MonitorVerson
        Else

            Common.MonitorName = "HP16S200" '从控制器读取的型号
            Common.MonitorVerson = MonitorVerson
        End If


    End Sub


#Region "读写 Tmr_Rxd 计数器"

#Region "静态共享事件 Tmr_Rxd"
    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a worker thread. The handler disables the timer after
    ''' the first tick, making each arming a one-shot timeout that ReadWriteData watches through
    ''' Tmr_Rxd_Flag.
    ''' </summary>
    Public Shared WithEvents Tmr_Rxd As New System.Timers.Timer
    Public Shared Sub Tmr_Rxd_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Tmr_Rxd.Elapsed
        Tmr_Rxd_Flag = True
        Tmr_Rxd.Enabled = False
    End Sub

#End Region

#End Region

    '***************************************************************
    '功　能：向控制器发出指令或读取控制器传送的数据
    '输　入：Addr     控制器地址
    '        FunNum   功能码  
    '        StartAddr  起始地址
    '        DataLeng   长度
    '        ByteNum    字节数
    Public Shared Function ReadWriteData(ByVal Addr As Byte, ByVal FunNum As Byte, _
     ByVal StartAddr As Integer, ByVal DataLeng As UShort, Optional ByVal ByteNum As UShort = 0) As Boolean
        ' Sends one request and waits for the reply. Long FunNum 3/4 reads are split into chunks of
        ' 93 registers (USB) or 120 (serial). Results land in InData from index 0. Com_Hold is
        ' True while this runs, and ComData_Err mirrors the result.
        debugPrint("#############880 波特率" & COM.BaudRate & "停止位" & COM.StopBits)
        debugPrint(Format(Now(), "yyyy-MM-dd HH:mm:ss.fff").ToString & "ReadWriteData功能码" & FunNum & "起始地址" & vbTab & StartAddr & "长度" & CUInt(DataLeng))
        Dim A() As Byte
        Dim ByteNo As UShort  '数据字节数
        ' Never reset between chunks, so the whole call gets 3 attempts in total: the first two
        ' failures retry and the third jumps to Exs.
        Dim resendNum As Short = 3
        Dim flag As Boolean '返回标志
        Dim pos As Byte
        Dim DataNum As UShort

        Dim StartAddrTemp As UShort  '每次循环起始地址
        Dim ReadLen As UShort  '每次循环读取长度
        Dim MaxLen As UShort
        StartAddrTemp = 0
        ByteNo = 0
        ' pos is the offset in the reply where data bytes begin; ByteNo is how many data bytes
        ' there are.
        pos = 3
        ' Any runtime error from here on, such as a serial write timeout, jumps to Exs with
        ' whatever flag holds.
        On Error GoTo Exs
        Com_Hold = True
TestCountNum:
        If USB_Com Then
            MaxLen = 93
            ' On USB the Addr argument is replaced by a rolling counter that runs 1 to 255 and
            ' wraps from &HFF back to 1.
            If YzCode = &HFF Then
                YzCode = 0
            End If
            YzCode = YzCode + 1 '16进制验证码
            Addr = YzCode
        Else
            MaxLen = 120
        End If
        '需要循环的情况
        If DataLeng > MaxLen And (FunNum = 3 Or FunNum = 4) Then
            ' Only register reads (FunNum 3 and 4) are split here; other codes send DataLeng as one
            ' request.
            ReadLen = MaxLen  '每次循环的读取长度
        Else
            ReadLen = DataLeng
        End If
Read:
        flag = False

        ' A set Com_Err aborts before sending, so the call returns False.
        If Com_Err Then GoTo Exs


        ' The expected reply length is worked out only when the caller passed 0. For FunNum 1 with
        ' ReadLen 20, the result is 20\8 + 1 + 5 = 8 bytes with 3 data bytes. For FunNum 3/4 with
        ' ReadLen 10, it is 25 bytes with 20 data bytes. FunNum 5/6 expect an 8-byte echo whose 2
        ' data bytes start at offset 4. Other codes leave ByteNum at 0.
        If ByteNum = 0 Then
            If FunNum = 1 Then
                If ReadLen <= 8 Then ByteNum = 6
                If (ReadLen > 8) And (ReadLen <= 16) Then ByteNum = 7
                If ReadLen > 16 Then ByteNum = ReadLen \ 8 + IIf((ReadLen Mod 8) <> 0, 1, 0) + 5
                ByteNo = ByteNum - 5
                pos = 3
            ElseIf FunNum = 3 Or FunNum = 4 Then
                ByteNum = ReadLen * 2 + 5
                ByteNo = ByteNum - 5
                pos = 3
            ElseIf FunNum = 5 Then
                ByteNum = 8 '读取线圈/开关量
                ByteNo = ByteNum - 6
                pos = 4
            ElseIf FunNum = 6 Then
                ByteNum = 8 '写单个寄存器
                ByteNo = ByteNum - 6
                pos = 4
            End If
        Else
            ' With a caller-given ByteNum, FunNum 12 expects 4 overhead bytes with data from
            ' offset 2; other codes expect 5 with data from offset 3.
            If FunNum = 12 Then
                ByteNo = ByteNum - 4
                pos = 2
            Else
                ByteNo = ByteNum - 5
                pos = 3
            End If
        End If
        ' Frame: address, function, start high/low, length high/low, then CRC low byte and high
        ' byte. For FunNum 5 and 6, DataLeng is sent as-is in the length bytes.
        ReDim A(7)
        A(0) = Addr
        A(1) = FunNum
        ' StartAddrTemp moves each chunk's start past the registers already read.
        A(2) = CByte((StartAddr + StartAddrTemp) >> 8)
        A(3) = CByte((StartAddr + StartAddrTemp) And &HFF)
        A(4) = CByte(ReadLen >> 8)
        A(5) = CByte(ReadLen And &HFF)
        ' The CRC register must start at &HFFFF for every frame.
        CRCH = &HFF
        CRCL = &HFF
        Call Calc_CRC(A(0))
        Call Calc_CRC(A(1))
        Call Calc_CRC(A(2))
        Call Calc_CRC(A(3))
        Call Calc_CRC(A(4))
        Call Calc_CRC(A(5))
        A(6) = CRCL
        A(7) = CRCH

        If USB_Com Then
            ' A failed USB write is retried once after 5 ms; a second failure ends the call
            ' through Exs.
            If USB_HID_HEM.WriteReport(A) = 0 Then
                System.Threading.Thread.Sleep(5)
                If USB_HID_HEM.WriteReport(A) = 0 Then
                    GoTo Exs
                End If
            End If
        Else
            COM.WriteTimeout = 1000
            COM.ReadTimeout = 2000
            ' Discarding leftover bytes keeps an earlier reply from counting toward BytesToRead
            ' below.
            COM.DiscardOutBuffer()
            COM.DiscardInBuffer()
            COM.Write(A, 0, 8)
        End If
        '数据接收
        If ByteNum = 0 Then Return flag
        ReDim A(ByteNum - 1)
        ' Arms a 2-second timeout; Tmr_Rxd_Tick sets the flag when it expires.
        Tmr_Rxd_Flag = False
        Tmr_Rxd.Interval = 2000
        Tmr_Rxd.Enabled = True
        If USB_Com Then
            While (Tmr_Rxd_Flag = False)
                If USB_HID_HEM.ReadReport(A) Then
                    Exit While
                End If
                ' DoEvents keeps the UI responsive during the wait, which also lets other UI
                ' handlers run before this call returns.
                Application.DoEvents()
            End While

            Tmr_Rxd.Enabled = False

        Else
            While (Tmr_Rxd_Flag = False)
                ' The loop waits for exactly ByteNum bytes; a reply of another length waits out
                ' the timeout. It is then not read, so A keeps its zeroed contents and the CRC
                ' check below decides.
                If COM.BytesToRead = ByteNum Then
                    Exit While
                End If
                Application.DoEvents()
            End While
            Tmr_Rxd.Enabled = False

            If COM.BytesToRead = ByteNum Then COM.Read(A, 0, ByteNum)
        End If
        CRCH = &HFF
        CRCL = &HFF
        ' The CRC is run over every byte except the last two, which must equal CRCL and CRCH, in
        ' that order.
        For DataNum = 0 To ByteNum - 3
            Call Calc_CRC(A(DataNum))
            Application.DoEvents()
        Next
        ' Preserve keeps earlier chunks, and the size reaches this chunk's last word: ByteNo 20 at
        ' StartAddrTemp 240 gives an upper bound of 249, so there are 250 entries.
        ReDim Preserve InData((ByteNo + 1) \ 2 - 1 + StartAddrTemp)
        If (A(ByteNum - 2) = CRCL) And (A(ByteNum - 1) = CRCH) Then
            ' Bytes are paired big-endian, with the first as the high byte. DataNum is always
            ' even, so DataNum / 2 is a whole index.
            For DataNum = 0 To ByteNo - 1 Step 2
                InData(DataNum / 2 + StartAddrTemp) = A(DataNum + pos)
                ' An odd last byte (a coil read) is packed high with a zero low byte.
                InData(DataNum / 2 + StartAddrTemp) = (InData(DataNum / 2 + StartAddrTemp) << 8) + IIf(DataNum + 1 < ByteNo, A(DataNum + pos + 1), 0)
            Next
            flag = True
        End If

        ' A bad CRC or an empty reply retries the same chunk from Read, keeping the computed
        ' ByteNum.
        If flag = False Then
            resendNum = resendNum - 1
            If resendNum <= 0 Then GoTo Exs
            GoTo Read
        End If

        ' Advances to the next chunk. For DataLeng 250 over serial (MaxLen 120), reads run at
        ' offsets 0, 120 and 240 with lengths 120, 120 and 10. After the last one DataLeng is 10,
        ' so control falls through to Exs.
        If (DataLeng > MaxLen) And (FunNum <> 1) And (FunNum <> 5) And (FunNum <> 6) Then
            StartAddrTemp = StartAddrTemp + MaxLen
            DataLeng = DataLeng - MaxLen

            ' Clearing ByteNum makes the next chunk's reply length be recomputed from its own
            ' ReadLen; this also drops any ByteNum the caller gave.
            ByteNum = 0

            GoTo TestCountNum

        End If

' Reached by falling through, by On Error, by Com_Err, by a failed USB write or by running out of
' retries.
Exs:
        If flag = False Then
            ComData_Err = True
        Else
            ComData_Err = False
        End If
        Com_Hold = False
        Return flag
    End Function
End Class
