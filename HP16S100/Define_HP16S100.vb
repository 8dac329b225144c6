' Holds the shared state for the HP16S100 controller screens as module-level fields: password
' settings, font-library flags and addresses in ZK, live-data buffers sized to the enums in
' Mod_Enum_HP16S100, calibration buffers, per-unit polling tables and the three BigConfig objects.
' No code runs here. The BigConfig fields stay Nothing until InitValue_HP16S100.SetInitvalue
' assigns them. The unbounded arrays stay Nothing until other code sizes them.
Imports NorleNix
Module Define_HP16S100
    'HP16S100控制器中变量定义
    Public ReadValueFlag As Boolean = False '是否读取过一次控制器数据

    '========
    Public IFWriteContrPassword As Boolean '是否要填写正确的控制器密码
    Public ContrPassword As UInt16 '当前正确的控制器密码
    Public SoftPassword As UInt16 = 318 '输入软件密码(模拟面板密码)
    '========
    Structure ZK
        ''' <summary>
        ''' Every field except Reserve is Shared, so ZK acts as one global set reached as
        ''' ZK.WritingLang and the like, with no instance needed. Reserve is there because a VB
        ''' Structure must declare at least one instance member.
        ''' </summary>
        Public Shared WriteZiKuFlag As Boolean = True
        ''' <summary>
        ''' Names listed before a single As String also take String, so all nine fields here are
        ''' Strings.
        ''' </summary>
        Public Shared MenuString, StrWord, StrWordUcode, OtherStrWord, OtherStrWordUcode As String, OtherStrAscUcode As String, OtherStrAsc As String, LabelStrWord As String, LabelStrWordUcode As String
        Public Shared WStrWordUcodeFlag As Boolean
        Public Shared ByteNum As String = ""
        Public Shared ZK_Num_HZ, ZK_Num_OHZ, ZK_Num_OASC, ZK_Num_Label As Integer
        Public Const Chinese_Addr As ULong = &H803C800
        Public Const Other_Addr As ULong = &H803E800
        Public Const MainotherString_Addr As ULong = &H8038000
        Public Const ChineseUcode_Addr As ULong = 20000
        Public Shared WriteChinese, WriteOther As Boolean '切换不同语言时写入中文,英文字库
        Public Shared WritingLang, WritingZK As Boolean
        Public Shared WriteChineseFail As Boolean '写中文字库失败
        Public Shared LanguagePath As String
        Public Shared LanguageNameStr As String
        Dim Reserve As Integer
    End Structure

    '====
    Public InData() As UInt16 '需要读取的数据
    Public Tmr_Rxd_Flag As Boolean
    Public WorkNum As Byte
    Public RemoteContorlFlag As Byte = 1

    Public ReadModdataCount As Integer

    Public ReadEventNum As Integer

    ''' <summary>
    ''' All fields are Strings, so a record carries its values as text. EventV1 to EventV16 parallel
    ''' the 16 单体电压 entries of JianKong, and EventTemp1 to EventTemp4 parallel its four 电芯温度
    ''' entries.
    ''' </summary>
    Public Structure _EventRecord
        Public EventType As String
        Public EventYear As String
        Public EventMonth As String
        Public EventDay As String
        Public EventHour As String
        Public EventMinute As String
        Public EventSecond As String
        Public EventWarn1 As String
        Public EventWarn2 As String
        Public EventProtect1 As String
        Public EventProtect2 As String
        Public EventFault1 As String
        Public EventVolt As String
        Public EventCurrent As String
        Public EventSOC As String
        Public EventSOH As String
        Public EventLeft As String
        Public EventTotal As String
        Public EventLoop As String
        Public EventMaxV As String
        Public EventMinV As String
        Public EventMaxNum As String
        Public EventMinNum As String
        Public EventMaxT As String
        Public EventMinT As String
        Public EventMaxTNum As String
        Public EventMinTNum As String
        Public EventV1 As String
        Public EventV2 As String
        Public EventV3 As String
        Public EventV4 As String
        Public EventV5 As String
        Public EventV6 As String
        Public EventV7 As String
        Public EventV8 As String
        Public EventV9 As String
        Public EventV10 As String
        Public EventV11 As String
        Public EventV12 As String
        Public EventV13 As String
        Public EventV14 As String
        Public EventV15 As String
        Public EventV16 As String
        Public EventTemp1 As String
        Public EventTemp2 As String
        Public EventTemp3 As String
        Public EventTemp4 As String
        Public EventMOSTemp As String
        Public EventETemp As String
    End Structure

    ''' <summary>
    ''' Declared without bounds, so it is Nothing until ReDim or assignment, and indexing it earlier
    ''' throws NullReferenceException. The same holds for InData, JZDataBuf and JZAddrDataBuf.
    ''' </summary>
    Public EventRecord() As _EventRecord

    '==============================================================
    '实时测量量 实时数据采集
    '==============================================================
    Public RealTimeData(101) As UInt16          '实时数据 
    ''' <summary>
    ''' Holds 30 words, indices 0 to 29, one per JianKongBitData member. JianKongBitData.JianKongN
    ''' equals N, and the JianKong0 to JianKong13 enums name the 16 bits of those words.
    ''' RealTimeData above has 102 words, matching JianKong.总数.
    ''' </summary>
    Public BitData(29) As UInt16                '告警包装
    ''' <summary>
    ''' Holds 22 words, one per CompanyJZ calibration item, whose 总数 is 22.
    ''' </summary>
    Public JZSJData(21) As UInt16                '遥测包装
    Public JZDataBuf() As Long                           '用于存放标定的数据
    Public JZAddrDataBuf() As Long                       '用于存放标定的数据地址下面的数据
    Public JZAddrUsed As Boolean                         '是否使用标定地址来进行修改
    Public Const EventAddr As UInt32 = 10000

    '==============================================================
    '多机组的轮询数据
    '==============================================================
    Public BitDataPolling(15, 29) As UShort
    ''' <summary>
    ''' The first index, 0 to 15, selects one of 16 units. The second index matches the single-unit
    ''' buffers, 30 BitData words and 102 RealTimeData words, so row n holds unit n's copy.
    ''' </summary>
    Public RealTimeDataPolling(15, 101) As UShort
    Public RealModulePolling(15, 1) As UShort
    Public PollingConnectd(15) As Boolean

    '================================================================
    '加载初始值
    '================================================================
    Structure Curve
        Public Points() As Point '记录曲线的点            
    End Structure

    Public DisCurve As Curve
    ''' <summary>
    ''' These stay Nothing until SetInitvalue runs, so reaching a member through them earlier throws
    ''' NullReferenceException.
    ''' </summary>
    Public BigConfig_Module As BigConfig
    Public BigConfig_Battery As BigConfig
    Public BigConfig_Protect As BigConfig

End Module
