' Supplies the default values of the three HP16S100 configuration blocks and wraps each block in a
' BigConfig stored in Define_HP16S100. SetInitvalue writes every slot of InitValue_Config_Module,
' InitValue_Config_Battery and InitValue_Config_Protect by Mod_Enum_HP16S100 index. It then passes
' each array to BigConfig with the block's base address, its 总数 count and a label. It must run
' before any use of BigConfig_Module, BigConfig_Battery or BigConfig_Protect, which are Nothing
' until then.
Imports NorleNix
Module InitValue_HP16S100
    '=============================================================
    '系统配置、AFE初始值定义
    '=============================================================
    Public InitValue_Config_Module(21) As UInt16
    ''' <summary>
    ''' Bounds 21, 13 and 65 give 22, 14 and 66 slots, equal to the 总数 of Config_Module,
    ''' Config_Battery and Config_Protect. If a member is added to one of those enums, the bound
    ''' must be raised too, or the assignment to the last slot throws IndexOutOfRangeException.
    ''' </summary>
    Public InitValue_Config_Battery(13) As UInt16
    Public InitValue_Config_Protect(65) As UInt16

    ''' <summary>
    ''' Writes all 22 module, 14 battery and 66 protect slots before constructing the BigConfig
    ''' objects, so each array is complete when handed over. Calling it again builds three new
    ''' BigConfig objects from the same arrays.
    ''' </summary>
    Public Sub SetInitvalue()
        ' Each line picks its slot by enum member, so reordering these lines changes nothing; only
        ' the member named matters.
        InitValue_Config_Module(Mod_Enum_HP16S100.Config_Module.密码) = 1234
        InitValue_Config_Module(Mod_Enum_HP16S100.Config_Module.RS485_1通信波特率) = 0
        InitValue_Config_Module(Mod_Enum_HP16S100.Config_Module.RS485_1通信停止位) = 0
        InitValue_Config_Module(Mod_Enum_HP16S100.Config_Module.RS485_1奇偶校验位) = 0
        InitValue_Config_Module(Mod_Enum_HP16S100.Config_Module.级联RS485通信波特率) = 0
        InitValue_Config_Module(Mod_Enum_HP16S100.Config_Module.级联RS485通信停止位) = 0
        InitValue_Config_Module(Mod_Enum_HP16S100.Config_Module.级联RS485奇偶校验位) = 0
        InitValue_Config_Module(Mod_Enum_HP16S100.Config_Module.RS232通信波特率) = 0
        InitValue_Config_Module(Mod_Enum_HP16S100.Config_Module.RS232通信停止位) = 0
        InitValue_Config_Module(Mod_Enum_HP16S100.Config_Module.RS232奇偶验位) = 0
        InitValue_Config_Module(Mod_Enum_HP16S100.Config_Module.CAN通信波特率) = 1
        InitValue_Config_Module(Mod_Enum_HP16S100.Config_Module.开关量输出口1有效类型) = 0
        InitValue_Config_Module(Mod_Enum_HP16S100.Config_Module.开关量输出口1设置) = 1
        InitValue_Config_Module(Mod_Enum_HP16S100.Config_Module.开关量输出口2有效类型) = 0
        InitValue_Config_Module(Mod_Enum_HP16S100.Config_Module.开关量输出口2设置) = 2
        InitValue_Config_Module(Mod_Enum_HP16S100.Config_Module.蜂鸣器静音) = 1
        InitValue_Config_Module(Mod_Enum_HP16S100.Config_Module.逆变器型号) = 0
        InitValue_Config_Module(Mod_Enum_HP16S100.Config_Module.采样电阻型号) = 2
        InitValue_Config_Module(Mod_Enum_HP16S100.Config_Module.模块地址来源) = 1
        InitValue_Config_Module(Mod_Enum_HP16S100.Config_Module.模块地址) = 1
        InitValue_Config_Module(Mod_Enum_HP16S100.Config_Module.加热模式) = 2
        InitValue_Config_Module(Mod_Enum_HP16S100.Config_Module.加热模式1关闭温度) = 100

        ' Nominal capacity, total capacity, rated charge current, rated discharge current and
        ' 充电主动限流值 below all start at 1000.
        InitValue_Config_Battery(Mod_Enum_HP16S100.Config_Battery.系统标称容量) = 1000
        InitValue_Config_Battery(Mod_Enum_HP16S100.Config_Battery.系统总容量) = 1000
        InitValue_Config_Battery(Mod_Enum_HP16S100.Config_Battery.额定充电电流) = 1000
        InitValue_Config_Battery(Mod_Enum_HP16S100.Config_Battery.额定放电电流) = 1000
        InitValue_Config_Battery(Mod_Enum_HP16S100.Config_Battery.均衡开启电压) = 3450
        InitValue_Config_Battery(Mod_Enum_HP16S100.Config_Battery.均衡开启压差) = 50
        InitValue_Config_Battery(Mod_Enum_HP16S100.Config_Battery.单体休眠电压) = 2500
        InitValue_Config_Battery(Mod_Enum_HP16S100.Config_Battery.单体休眠延时) = 5
        ' 满充电压 starts at 576, the same number as 总体过充保护 in the protect block; 电芯个数 starts at 0.
        InitValue_Config_Battery(Mod_Enum_HP16S100.Config_Battery.满充电压) = 576
        InitValue_Config_Battery(Mod_Enum_HP16S100.Config_Battery.满充截止电流) = 2000
        InitValue_Config_Battery(Mod_Enum_HP16S100.Config_Battery.间歇式充电SOC) = 95
        InitValue_Config_Battery(Mod_Enum_HP16S100.Config_Battery.充电主动限流值) = 1000
        InitValue_Config_Battery(Mod_Enum_HP16S100.Config_Battery.电芯个数) = 0
        InitValue_Config_Battery(Mod_Enum_HP16S100.Config_Battery.被动限流值) = 1

        ' Each protection group in these defaults follows one pattern: enable flag 1, an alarm
        ' level, a protect level beyond it, and a return level back on the alarm side. For
        ' single-cell overcharge that is alarm 3550, protect 3650 and return 3450, below both.
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.单体过充告警使能) = 1'0
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.单体过充告警阈值) = 3550 '1
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.单体过充保护阈值) = 3650 '2
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.单体过充保护返回电压) = 3450 '3
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.单体过充保护延时) = 30 '4
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.单体过充保护返回SOC) = 90 '5
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.单体过充保护返回电流) = 10 '6
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.总体过充告警使能) = 1 '7
        ' Pack overcharge repeats the pattern with alarm 560, protect 576 and recovery 544. It
        ' keeps the same delay 30, SOC 90 and current 10 as the single-cell group.
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.总体过充告警) = 560 '8
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.总体过充保护) = 576 '9
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.总体过充保护恢复) = 544 '10
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.总体过充保护延时) = 30 '11
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.总体过充保护返回SOC) = 90 '12
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.总体过充保护返回电流) = 10 '13
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.单体过放告警使能) = 1 '14
        ' For under-voltage the order flips: protect 2600 lies below alarm 2700, and recovery 2950
        ' lies above both. The pack group does the same with 424, 440 and 480.
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.单体过放告警) = 2700 '15
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.单体过放保护) = 2600 '16
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.单体过放保护恢复) = 2950 '17
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.单体过放保护延时) = 10 ' 18
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.总体过放告警使能) = 1 ' 19
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.总体过放告警) = 440 '20
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.总体过放保护) = 424 '21
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.总体过放保护恢复) = 480 '22
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.总体过放保护延时) = 20 '23
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.充电过流告警使能) = 1 '24
        ' Charge overcurrent has one protect stage, 1050, above the 1025 alarm. Discharge has two
        ' stages, 1050 and 1125, each with delay 1, then a return current of 10 like the charge
        ' side.
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.充电过流告警) = 1025 '25
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.充电过流保护) = 1050 '26
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.充电过流保护延时) = 20 '27
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.充电过流返回电流) = 10 '28
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.放电过流告警使能) = 1 '29
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.放电过流告警) = 1025 '30
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.放电过流保护1) = 1050 '31
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.放电过流保护1延时) = 1 '32
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.放电过流保护2) = 1125 '33
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.放电过流保护2延时) = 1 '34
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.放电过流返回电流) = 10 '35
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.短路保护延时) = 300 '36
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.MOS高温告警使能) = 1 '37
        ' High-temperature groups put protect above alarm and recovery below protect. MOS uses 95,
        ' 115 and 85, and ambient uses 60, 70 and 50. Charge and discharge use 50 and 65, with
        ' recovery 55 and 60.
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.MOS高温告警) = 95 '38
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.MOS高温保护) = 115 '39
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.MOS高温保护恢复) = 85 '40
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.环境低温告警使能) = 1 '41
        ' A UInt16 element cannot take -10 directly, and a plain assignment would overflow.
        ' Negative temperatures therefore pass through Common.Cuint16.
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.环境低温告警) = Common.Cuint16(-10) '42
        ' Low-temperature groups flip that order: ambient alarm -10, protect -20, recovery 0, so
        ' recovery lies above the alarm level.
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.环境低温保护) = Common.Cuint16(-20) '43
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.环境低温保护恢复) = 0 '44
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.环境高温告警使能) = 1 '45
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.环境高温告警) = 60 '46
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.环境高温保护) = 70 '47
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.环境高温保护恢复) = 50 '48
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.充电高温告警使能) = 1 '49
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.充电高温告警) = 50 '50
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.充电高温保护) = 65 '51
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.充电高温保护恢复) = 55 '52
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.充电低温告警使能) = 1 '53
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.充电低温告警) = 0 '54
        ' Charge low temperature uses alarm 0, protect -10 and recovery -1. Discharge low
        ' temperature below uses 0, -20 and -10. Every negative default goes through
        ' Common.Cuint16.
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.充电低温保护) = Common.Cuint16(-10) '55
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.充电低温保护恢复) = Common.Cuint16(-1) '56
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.放电高温告警使能) = 1 '57
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.放电高温告警) = 50 '58
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.放电高温保护) = 65 '59
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.放电高温保护恢复) = 60 '60
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.放电低温告警使能) = 1 '61
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.放电低温告警) = 0 '62
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.放电低温保护) = Common.Cuint16(-20) '63
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.放电低温保护恢复) = Common.Cuint16(-10) '64
        InitValue_Config_Protect(Mod_Enum_HP16S100.Config_Protect.低电量告警) = 5 '65

        ' The second argument is the block base from Mod_Enum_HP16S100: 2000, 2200 or 2300. The
        ' third is the enum's 总数, equal to the array length of 22, 14 or 66. The string labels the
        ' block.
        BigConfig_Module = New BigConfig(InitValue_Config_Module, Mod_Enum_HP16S100.Addr_Config_Module, Mod_Enum_HP16S100.Config_Module.总数, "Module")
        BigConfig_Battery = New BigConfig(InitValue_Config_Battery, Mod_Enum_HP16S100.Addr_Config_Battery, Mod_Enum_HP16S100.Config_Battery.总数, "Battery")
        BigConfig_Protect = New BigConfig(InitValue_Config_Protect, Mod_Enum_HP16S100.Addr_Config_Protect, Mod_Enum_HP16S100.Config_Protect.总数, "Protect")

    End Sub

End Module
