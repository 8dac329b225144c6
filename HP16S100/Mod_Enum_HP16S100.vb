''' <summary>
''' Lays out the HP16S100 register map: base addresses for the configuration, calibration and info
''' areas, plus enums whose values are indices inside those areas or bit positions inside 16-bit
''' status words. Config_Module, Config_Battery and Config_Protect index the arrays in
''' InitValue_HP16S100; SetInitvalue passes their 总数 values to BigConfig along with the Addr_Config
''' bases. JianKong indexes the 102-word RealTimeData buffer, JianKongBitData indexes the 30-word
''' BitData buffer, and JianKong0 to JianKong13 name the bits within single words. A member without
''' an explicit value takes the previous value plus one, so inserting a member mid-enum renumbers
''' every later member and every slot it addresses.
''' </summary>
Module Mod_Enum_HP16S100
    '串口相关地址
    Public JianKongAddr As UInt16 = 100
    ''' <summary>
    ''' JianKongAddr, MonitorAddr and the Addr_Config bases below are Public variables rather than
    ''' constants, so other code can reassign them at run time.
    ''' </summary>
    Public MonitorAddr As UInt16 = 130

    '==============
    '配置
    '==============
    Public Addr_Config_Module As UInt16 = 2000
    ''' <summary>
    ''' Counted as base plus enum index, Module's 22 entries would end at 2021, Battery's 14 at 2213
    ''' and Protect's 66 at 2365, each below the next base.
    ''' </summary>
    Public Addr_Config_Battery As UInt16 = 2200
    Public Addr_Config_Protect As UInt16 = 2300
    ''' <summary>
    ''' Config_Gens, Config_Input and Config_Output have 10, 24 and 20 entries at these bases, yet
    ''' SetInitvalue builds BigConfig objects only for Module, Battery and Protect.
    ''' </summary>
    Public Addr_Config_Gens As UInt16 = 2400
    Public Addr_Config_Input As UInt16 = 3000
    Public Addr_Config_Output As UInt16 = 3200

    ''' <summary>
    ''' Base of the calibration area. CompanyJZ counts 22 items, the length of JZSJData in
    ''' Define_HP16S100.
    ''' </summary>
    Public CompanyJZAddr As UInt16 = 9000

    ''' <summary>
    ''' Only the first member is set explicitly, so the rest follow as 1 to 21. The large-range
    ''' current, small-range current and AFE current items each pair a zero correction with a linear
    ''' calibration, at 1–2, 3–4 and 5–6.
    ''' </summary>
    Public Enum CompanyJZ
        总压校准系数 = 0                    '0‘000’00
        电流大量程零点修正                                        '1'0
        电流大量程线性校准                                     '2'1
        电流小量程零点修正                                        '3'2
        电流小量程线性校准                                     '4'3
        AFE电流小量程零点修正                      '5'4
        AFE电流小量程线性校准                       '6'5
        ''' <summary>
        ''' NTC sensors 1 to 6 take two items each, pull-up then divider correction, so sensor n
        ''' uses 2n+5 and 2n+6; for example, sensor 3 gives 11 and 12.
        ''' </summary>
        NTC温度传感器1上拉电阻校准                 '7'6
        NTC温度传感器1分压修正                '8'7
        NTC温度传感器2上拉电阻校准                 '9'8
        NTC温度传感器2分压修正                '10'9
        NTC温度传感器3上拉电阻校准                 '11'10
        NTC温度传感器3分压修正               '12'11
        NTC温度传感器4上拉电阻校准                 '13'12
        NTC温度传感器4分压修正                '14'13
        NTC温度传感器5上拉电阻校准                 '15'14
        NTC温度传感器5分压修正                '16'15
        NTC温度传感器6上拉电阻校准                 '17'16
        NTC温度传感器6分压修正                '18'17
        ''' <summary>
        ''' The three AFE temperature items close the list at 19 to 21, sharing names with
        ''' JianKong's AFE温度1 to AFE温度3 at 71 to 73.
        ''' </summary>
        AFE温度1校准                                              '19'18
        AFE温度2校准                                              '20'19
        AFE温度3校准                                              '21'20
        总数                                                                '22’21
    End Enum

    '数据校准页写入的校准项(CompanyJZAddr 起的偏移)
    Public Enum Mod_JZDATAINDEX
        ''' <summary>
        ''' Values here are explicit and skip 5 and 6, so RemainCap is 7; taken as an offset from
        ''' CompanyJZAddr, it would address 9007. IL_AD at 0 carries the same comment as
        ''' CompanyJZ.总压校准系数.
        ''' </summary>
        IL_AD = 0 '总压校准系数
        IL_AD_Speed = 1
        IL2_AD = 2
        IL2_AD_Speed = 3
        IL3_AD = 4
        RemainCap = 7
    End Enum

    ''' <summary>
    ''' Fourteen members, 0 to 13, with 总数 14, matching InitValue_Config_Battery(13) and every
    ''' battery assignment in SetInitvalue.
    ''' </summary>
    Public Enum Config_Battery 'InitValue_Config_Battery(0~13)
        系统标称容量 = 0                    '0‘000’00
        系统总容量                                        '1'0
        额定充电电流                                     '2'1
        额定放电电流                                        '3'2
        均衡开启电压                                     '4'3
        均衡开启压差                      '5'4
        单体休眠电压                       '6'5
        单体休眠延时                 '7'6
        满充电压                '8'7
        满充截止电流                 '9'8
        间歇式充电SOC                '10'9
        充电主动限流值                '11'10
        电芯个数                 '12'11
        被动限流值               '13'12
        总数                                                                '14’13
    End Enum

    '---------------------------------------------------------
    '发电机组相关
    '---------------------------------------------------------
    Public Enum Config_Gens
        发电机组开机延时时间 = 0            '0‘000’0
        发电机组停止延时时间                                        '1'0
        保留2                                               '2'1
        保留3                                               '3'2
        保留4                                               '4'3
        保留5                                               '5'4
        保留6                                               '6'5
        保留7                                               '7'6
        保留8                                               '8'7
        保留9                                               '9'8
        总数                                                                '10’9
    End Enum

    '---------------------------------------------------------
    '输入口类
    '---------------------------------------------------------
    Public Enum Config_Input 'InitValue_Config_Input(0~23)
        可编程输入口1设置 = 0             '0‘000’00
        输入口1有效类型                                     '1'0
        保留2                                                '2'1
        保留3                                     '3'2
        保留4                                               '4'3
        保留5                       '5'4
        保留6                       '6'5
        保留7             '7'6
        保留8                 '8'7
        保留9                 '9'8
        保留10                 '10'9
        保留11                 '11'10
        保留12                 '12'11
        保留13               '13'12
        保留14             '14'13
        保留15              '15'14
        保留16                 '16'15
        保留17                 '17'16
        保留18                 '18'17
        保留19                 '19'18
        保留20                  '20'19
        保留21                  '21'20
        保留22                  '22'21
        保留23                 '23'22
        总数                                             '24’23
    End Enum

    '---------------------------------------------------------
    '模块配置
    '---------------------------------------------------------
    Public Enum Config_Module 'InitValue_Config_Module(0~21)
        密码 = 0             '0‘000’00
        ''' <summary>
        ''' RS485_1, the cascade RS485 port and RS232 each take baud, stop bits and parity in that
        ''' order, at 1–3, 4–6 and 7–9. CAN follows at 10 with a baud slot only.
        ''' </summary>
        RS485_1通信波特率                                     '1'0
        RS485_1通信停止位                                        '2'1
        RS485_1奇偶校验位                                     '3'2
        级联RS485通信波特率                                       '4'3
        级联RS485通信停止位                      '5'4
        级联RS485奇偶校验位                       '6'5
        RS232通信波特率                 '7'6
        RS232通信停止位                '8'7
        RS232奇偶验位                 '9'8
        CAN通信波特率                 '10'9
        开关量输出口1有效类型                 '11'10
        开关量输出口1设置                '12'11
        开关量输出口2有效类型                 '13'12
        开关量输出口2设置               '14'13
        蜂鸣器静音             '15'14
        逆变器型号              '16'15
        采样电阻型号                 '17'16
        模块地址来源                 '18'17
        模块地址                 '19'18
        加热模式                 '20'19
        加热模式1关闭温度                 '21'20
        总数                                                                '22’21
    End Enum

    '---------------------------------------------------------
    '输出口类
    '---------------------------------------------------------
    Public Enum Config_Output 'InitValue_Config_Output(0~19)
        输出口1有效类型 = 0                 '0‘000’00
        输出口1设置                                        '1'0
        保留2                                                '2'1
        保留3                                     '3'2
        保留4                                               '4'3
        保留5                       '5'4
        保留6                       '6'5
        保留7             '7'6
        保留8                 '8'7
        保留9                 '9'8
        保留10                 '10'9
        保留11                 '11'10
        保留12                 '12'11
        保留13               '13'12
        保留14             '14'13
        保留15              '15'14
        保留16                 '16'15
        保留17                 '17'16
        保留18                 '18'17
        保留19                 '19'18
        总数                                                                '20’19
    End Enum

    '================================================================
    '保护定值 InitValue_Config_Protect(0~65)
    '================================================================
    Public Enum Config_Protect

        '  # 单体过充告警使能
        '  # 单体过充告警阈值
        '  # 单体过充保护阈值
        '  # 单体过充保护返回电压
        '  # 单体过充保护延时
        '  #单体过充保护返回SOC
        '  # 单体过充保护返回电流
        '  # 总体过充告警使能
        '  # 总体过充告警
        '  # 总体过充保护
        '  # 总体过充保护恢复
        '  # 总体过充保护延时
        '  #总体过充保护返回SOC
        '  # 总体过充保护返回电流
        '  # 单体过放告警使能
        '  # 单体过放告警
        '  # 单体过放保护
        '  # 单体过放保护恢复
        '  # 单体过放保护延时
        '  # 总体过放告警使能
        '  # 总体过放告警
        '  # 总体过放保护
        '  # 总体过放保护恢复
        '  # 总体过放保护延时
        '  # 充电过流告警使能
        '  # 充电过流告警
        '  # 充电过流保护
        '  # 充电过流保护延时
        '  # 充电过流返回电流
        '  # 放电过流告警使能
        '  # 放电过流告警
        '  # 放电过流保护1
        '  # 放电过流保护1延时
        '  # 放电过流保护2
        '  # 放电过流保护2延时
        '  # 放电过流返回电流
        '  # 短路保护延时
        '  # MOS高温告警使能
        '  # MOS高温告警
        '  # MOS高温保护
        '  # MOS高温保护恢复
        '  # 环境低温告警使能
        '  # 环境低温告警
        '  # 环境低温保护
        '  # 环境低温保护恢复
        '  # 环境高温告警使能
        '  # 环境高温告警
        '  # 环境高温保护
        '  # 环境高温保护恢复
        '  # 充电高温告警使能
        '  # 充电高温告警
        '  # 充电高温保护
        '  # 充电高温保护恢复
        '  # 充电低温告警使能
        '  # 充电低温告警
        '  # 充电低温保护
        '  # 充电低温保护恢复
        '  # 放电高温告警使能
        '  # 放电高温告警
        '  # 放电高温保护
        '  # 放电高温保护恢复
        '  # 放电低温告警使能
        '  # 放电低温告警
        '  # 放电低温保护
        '  # 放电低温保护恢复
        '  # 低电量告警
        单体过充告警使能 = 0                 '0‘000’00
        单体过充告警阈值                                        '1'0
        单体过充保护阈值                                     '2'1
        单体过充保护返回电压                                        '3'2
        单体过充保护延时                                     '4'3
        单体过充保护返回SOC                       '5'4
        单体过充保护返回电流                       '6'5
        总体过充告警使能                 '7'6
        总体过充告警                '8'7
        总体过充保护                 '9'8
        总体过充保护恢复                 '10'9
        总体过充保护延时                 '11'10
        总体过充保护返回SOC                 '12'11
        总体过充保护返回电流                 '13'12
        单体过放告警使能                 '14'13
        单体过放告警             '15'14
        单体过放保护              '16'15
        单体过放保护恢复                 '17'16
        单体过放保护延时                 '18'17
        总体过放告警使能                 '19'18
        总体过放告警                 '20'19
        总体过放保护                  '21'20
        总体过放保护恢复                  '22'21
        总体过放保护延时                 '23'22
        充电过流告警使能                 '24'23
        充电过流告警                 '25'24
        充电过流保护                 '26'25
        充电过流保护延时                '27'26
        充电过流返回电流                 '28'27
        '==============================================================
        放电过流告警使能                 '29'28 HP16S100   去掉了放电过流的P2 P3 告警延时和返回
        放电过流告警                 '30'29
        放电过流保护1                 '31'30
        放电过流保护1延时                 '32'31
        放电过流保护2                 '33'32
        放电过流保护2延时                  '34'33
        放电过流返回电流                 '35'34
        '==============================================================
        短路保护延时                 '36'35
        ''' <summary>
        ''' From here each temperature group has four slots, enable, alarm, protect and recovery,
        ''' with no delay. The groups therefore start at 37, 41, 45, 49, 53, 57 and 61, and 低电量告警
        ''' ends the list at 65 with 总数 66.
        ''' </summary>
        MOS高温告警使能                 '37'36
        MOS高温告警                 '38'37
        MOS高温保护                 '39'38
        MOS高温保护恢复                 '40'39
        环境低温告警使能                 '41'40
        环境低温告警                 '42'41
        环境低温保护                 '43'42
        环境低温保护恢复                 '44'43
        环境高温告警使能                 '45'44
        环境高温告警                   '46'45
        环境高温保护                   '47'46
        环境高温保护恢复                  '48'47
        充电高温告警使能                 '49'48
        充电高温告警                 '50'49
        充电高温保护                 '51'50
        充电高温保护恢复                 '52'51
        充电低温告警使能                 '53'52
        充电低温告警               '54'53
        充电低温保护               '55'54
        充电低温保护恢复               '56'55
        放电高温告警使能              '57'56
        放电高温告警                '58'57
        放电高温保护               '59'58
        放电高温保护恢复                '60'59
        放电低温告警使能              '61'60
        放电低温告警                 '62'61
        放电低温保护                 '63'62
        放电低温保护恢复                '64'63
        低电量告警                '65'64
        总数                                                  '66'65
    End Enum

    ''' <summary>
    ''' Values run from 0 to 20 without gaps, with 总数 21. Since Addr_05Info is 0, a base-plus-value
    ''' address equals the member value.
    ''' </summary>
    Public Enum Fun05

        放电MOS控制 = 0
        充电MOS控制 = 1
        限流控制 = 2
        加热控制 = 3
        系统重启 = 4
        蜂鸣器禁用 = 5
        遥控输出口1输出 = 6
        遥控输出口2输出 = 7
        恢复出厂值 = 8
        休眠 = 9
        主动限流20A = 10
        主动限流10A = 11
        充电回路导通 = 12
        充电回路关断 = 13
        ''' <summary>
        ''' Several names resemble JianKong9 output bits, but the numbers differ. For example, 限流值选择
        ''' is 18 here and bit 7 there, and 加热MOS输出 is 19 here and bit 8 there, so neither enum can
        ''' index the other.
        ''' </summary>
        VBAT供电 = 14
        V33供电 = 15
        限流MOS = 16
        限流电路电源 = 17
        限流值选择 = 18
        加热MOS输出 = 19
        加热故障MOS输出 = 20

        总数
    End Enum

    '=================================================================
    '监控 '1000~1048
    '=================================================================
    Public Enum JianKong
        电池模块电流 = 0
        电池模块总压 = 1
        剩余容量Ah = 2
        总容量 = 3
        循环次数 = 4
        电池模块SOC = 5
        电池SOH = 6
        充放电状态 = 7
        最终电流mAL = 8
        最终电流mAH = 9
        最终电流1L = 10
        最终电流1H = 11
        大量程实时电流L = 12
        大量程实时电流H = 13
        小量程实时电流L = 14
        小量程实时电流H = 15
        ''' <summary>
        ''' Members ending in L and H come in adjacent pairs, L first, and each half is a separate
        ''' UInt16 of RealTimeData; for example, AFE采集电流 sits at 16 and 17. A value split this way
        ''' needs both words.
        ''' </summary>
        AFE采集电流L = 16
        AFE采集电流H = 17
        最大充电电流A = 18
        最大放电电流A = 19
        充电电压上限 = 20
        放电电压下限 = 21
        单体电池个数 = 22
        电芯温度个数 = 23
        单体最高电压mV = 24
        单体最低电压mV = 25
        电池平均电压mV = 26
        电池组压差mV = 27
        单体最高电压电池编号 = 28
        单体最低电压电池编号 = 29
        电芯最高温度 = 30
        电芯最低温度 = 31
        平均温度 = 32
        电芯温差 = 33
        最高温度温度传感器编号 = 34
        最低温度温度传感器编号 = 35
        单体电压1 = 36
        单体电压2 = 37
        单体电压3 = 38
        单体电压4 = 39
        单体电压5 = 40
        单体电压6 = 41
        单体电压7 = 42
        单体电压8 = 43
        单体电压9 = 44
        单体电压10 = 45
        单体电压11 = 46
        单体电压12 = 47
        单体电压13 = 48
        单体电压14 = 49
        单体电压15 = 50
        单体电压16 = 51
        电芯温度1 = 52
        电芯温度2 = 53
        电芯温度3 = 54
        电芯温度4 = 55
        ''' <summary>
        ''' Cell voltages 1 to 16 fill 36 to 51, so cell n is at 35+n. Cell temperatures 1 to 4 fill
        ''' 52 to 55, before MOS at 56 and ambient at 57.
        ''' </summary>
        MOS温度 = 56
        环境温度 = 57
        电芯温度1阻值L = 58
        电芯温度1阻值H = 59
        电芯温度2阻值L = 60
        电芯温度2阻值H = 61
        电芯温度3阻值L = 62
        电芯温度3阻值H = 63
        电芯温度4阻值L = 64
        电芯温度4阻值H = 65
        ''' <summary>
        ''' Resistance pairs follow the temperatures in the same order, from 电芯温度1 at 58–59 through
        ''' MOS at 66–67 and ambient at 68–69.
        ''' </summary>
        MOS温度阻值L = 66
        MOS温度阻值H = 67
        环境温度阻值L = 68
        环境温度阻值H = 69
        ''' <summary>
        ''' MCU and AFE temperatures take 70 to 73. The list ends with 保留231 at 101 and an explicit
        ''' 总数 of 102, the length of RealTimeData and of each RealTimeDataPolling row.
        ''' </summary>
        MCU温度 = 70
        AFE温度1 = 71
        AFE温度2 = 72
        AFE温度3 = 73
        控制器型号 = 74
        控制器软件版本 = 75
        控制器硬件版本 = 76
        发布年 = 77
        发布月 = 78
        发布日 = 79
        实时时钟年 = 80
        实时时钟月 = 81
        实时时钟日 = 82
        实时时钟周 = 83
        实时时钟时 = 84
        实时时钟分 = 85
        实时时钟秒 = 86
        日充电容量AH = 87
        日放电容量AH = 88
        累计充电容量AHL = 89
        累计充电容量AHH = 90
        累计放电容量AHL = 91
        累计放电容量AHH = 92
        日充电电能L = 93
        日充电电能H = 94
        日放电电能L = 95
        日放电电能H = 96
        累计充电电能L = 97
        累计充电电能H = 98
        累计放电电能L = 99
        累计放电电能H = 100
        保留231 = 101
        总数 = 102
    End Enum

    ''' <summary>
    ''' JianKong0 to JianKong13 each name bit positions 0 to 15 of one status word.
    ''' JianKongBitData.JianKongN equals N, so indexed through it the matching word is BitData(N). A
    ''' test such as BitData(0) And (1 &lt;&lt; 9), mask 512, reads 充电 here.
    ''' </summary>
    Public Enum JianKong0 '1000+组
        电池系统故障报警 = 0
        告警 = 1
        保护 = 2
        故障 = 3
        保留4 = 4
        保留5 = 5
        保留6 = 6
        保留7 = 7
        放电 = 8
        充电 = 9
        静置 = 10
        保留11 = 11
        保留12 = 12
        保留13 = 13
        保留14 = 14
        保留15 = 15
    End Enum

    ''' <summary>
    ''' Alarm bits here and protection bits in JianKong4 cover similar conditions at different
    ''' positions. 充电过流 is bit 4 in both, but 放电过温 is 7 here and 10 there, and MOS过温 is 12 here and
    ''' 13 there.
    ''' </summary>
    Public Enum JianKong1 '1001 组
        单体过压 = 0
        单体低压 = 1
        总压过压 = 2
        总压低压 = 3
        充电过流 = 4
        放电过流 = 5
        充电过温 = 6
        放电过温 = 7
        充电低温 = 8
        放电低温 = 9
        环境过温 = 10
        环境低温 = 11
        MOS过温 = 12
        电量低 = 13
        保留14 = 14
        保留15 = 15
    End Enum

    ''' <summary>
    ''' Only bits 0 to 3 are named, one per switch position; bits 4 to 15 are reserved.
    ''' </summary>
    Public Enum JianKong10 '1010组
        拨码开关位置1状态 = 0
        拨码开关位置2状态 = 1
        拨码开关位置3状态 = 2
        拨码开关位置4状态 = 3
        保留4 = 4
        保留5 = 5
        保留6 = 6
        保留7 = 7
        保留8 = 8
        保留9 = 9
        保留10 = 10
        保留11 = 11
        保留12 = 12
        保留13 = 13
        保留14 = 14
        保留15 = 15
    End Enum

    ''' <summary>
    ''' Only the two programmable outputs, bits 0 and 1, are named.
    ''' </summary>
    Public Enum JianKong11 '1011 组
        可编程输出口1状态 = 0
        可编程输出口2状态 = 1
        保留2 = 2
        保留3 = 3
        保留4 = 4
        保留5 = 5
        保留6 = 6
        保留7 = 7
        保留8 = 8
        保留9 = 9
        保留10 = 10
        保留11 = 11
        保留12 = 12
        保留13 = 13
        保留14 = 14
        保留15 = 15
    End Enum

    ''' <summary>
    ''' Balance flags for 32 cells are split over two words. Cells 1 to 16 use bits 0 to 15 here,
    ''' and cells 17 to 32 use bits 0 to 15 of JianKong13, so cell 20 is bit 3 of JianKong13.
    ''' </summary>
    Public Enum JianKong12 '1012 组
        单体1均衡状态 = 0
        单体2均衡状态 = 1
        单体3均衡状态 = 2
        单体4均衡状态 = 3
        单体5均衡状态 = 4
        单体6均衡状态 = 5
        单体7均衡状态 = 6
        单体8均衡状态 = 7
        单体9均衡状态 = 8
        单体10均衡状态 = 9
        单体11均衡状态 = 10
        单体12均衡状态 = 11
        单体13均衡状态 = 12
        单体14均衡状态 = 13
        单体15均衡状态 = 14
        单体16均衡状态 = 15
    End Enum

    Public Enum JianKong13 '1013 组
        单体17均衡状态 = 0
        单体18均衡状态 = 1
        单体19均衡状态 = 2
        单体20均衡状态 = 3
        单体21均衡状态 = 4
        单体22均衡状态 = 5
        单体23均衡状态 = 6
        单体24均衡状态 = 7
        单体25均衡状态 = 8
        单体26均衡状态 = 9
        单体27均衡状态 = 10
        单体28均衡状态 = 11
        单体29均衡状态 = 12
        单体30均衡状态 = 13
        单体31均衡状态 = 14
        单体32均衡状态 = 15
    End Enum


    ''' <summary>
    ''' JianKong2, JianKong3, JianKong5 and JianKong6 name reserved bits only.
    ''' </summary>
    Public Enum JianKong2 '1002~1007
        保留0 = 0
        保留1 = 1
        保留2 = 2
        保留3 = 3
        保留4 = 4
        保留5 = 5
        保留6 = 6
        保留7 = 7
        保留8 = 8
        保留9 = 9
        保留10 = 10
        保留11 = 11
        保留12 = 12
        保留13 = 13
        保留14 = 14
        保留15 = 15
    End Enum

    Public Enum JianKong3 '1003~1007
        保留0 = 0
        保留1 = 1
        保留2 = 2
        保留3 = 3
        保留4 = 4
        保留5 = 5
        保留6 = 6
        保留7 = 7
        保留8 = 8
        保留9 = 9
        保留10 = 10
        保留11 = 11
        保留12 = 12
        保留13 = 13
        保留14 = 14
        保留15 = 15
    End Enum

    ''' <summary>
    ''' Names all 16 positions with none reserved, among them 短路 at 6 and the charger faults at 7
    ''' and 8.
    ''' </summary>
    Public Enum JianKong4 '1004
        单体过压 = 0
        单体过放 = 1
        总体过压 = 2
        总体过放 = 3
        充电过流 = 4
        放电过流 = 5
        短路 = 6
        充电器高压 = 7
        充电器反接 = 8
        充电过温 = 9
        放电过温 = 10
        充电低温 = 11
        放电低温 = 12
        MOS过温 = 13
        环境过温 = 14
        环境低温 = 15
    End Enum

    Public Enum JianKong5 '1005
        保留0 = 0
        保留1 = 1
        保留2 = 2
        保留3 = 3
        保留4 = 4
        保留5 = 5
        保留6 = 6
        保留7 = 7
        保留8 = 8
        保留9 = 9
        保留10 = 10
        保留11 = 11
        保留12 = 12
        保留13 = 13
        保留14 = 14
        保留15 = 15
    End Enum

    Public Enum JianKong6 '1006
        保留0 = 0
        保留1 = 1
        保留2 = 2
        保留3 = 3
        保留4 = 4
        保留5 = 5
        保留6 = 6
        保留7 = 7
        保留8 = 8
        保留9 = 9
        保留10 = 10
        保留11 = 11
        保留12 = 12
        保留13 = 13
        保留14 = 14
        保留15 = 15
    End Enum

    ''' <summary>
    ''' Fault bits 0 to 7 are named, from the MOS faults at 0 and 1 to the temperature sensor faults
    ''' at 6 and 7.
    ''' </summary>
    Public Enum JianKong7 '1007
        充电MOS故障 = 0
        放电MOS故障 = 1
        NTC故障 = 2
        电芯故障 = 3
        电流采样故障 = 4
        限流电路故障 = 5
        MOS管温度传感器故障 = 6
        环境温度传感器故障 = 7
        保留8 = 8
        保留9 = 9
        保留10 = 10
        保留11 = 11
        保留12 = 12
        保留13 = 13
        保留14 = 14
        保留15 = 15
    End Enum

    ''' <summary>
    ''' Signals sit at bits 0 to 6. The MOS conduction bits are 1 for discharge and 2 for charge,
    ''' the reverse of JianKong9, where CHGMOS is 3 and DSGMOS is 4.
    ''' </summary>
    Public Enum JianKong8 '1008
        过流信号 = 0
        放电MOS导通信号 = 1
        充电MOS导通信号 = 2
        加热状态 = 3
        充电器连接信号 = 4
        充电机反接信号 = 5
        负载连接信号 = 6
        保留7 = 7
        保留8 = 8
        保留9 = 9
        保留10 = 10
        保留11 = 11
        保留12 = 12
        保留13 = 13
        保留14 = 14
        保留15 = 15
    End Enum

    ''' <summary>
    ''' Output bits 0 to 9 are named. Fun05 has control items with similar names at other numbers.
    ''' </summary>
    Public Enum JianKong9 '1009
        主供电输出 = 0
        供电输出3D3V = 1
        预充MOS输出 = 2
        CHGMOS输出 = 3
        DSGMOS输出 = 4
        限流电路MOS输出 = 5
        限流电路供电输出 = 6
        限流电路限流值选择 = 7
        加热MOS输出 = 8
        加热异常断开MOS输出 = 9
        保留10 = 10
        保留11 = 11
        保留12 = 12
        保留13 = 13
        保留14 = 14
        保留15 = 15
    End Enum

    ''' <summary>
    ''' Thirty members take 0 to 29, and 总数 is 30, the length of BitData and of each BitDataPolling
    ''' row. Bit enums are declared here only for JianKong0 to JianKong13.
    ''' </summary>
    Public Enum JianKongBitData
        JianKong0
        JianKong1
        JianKong2
        JianKong3
        JianKong4
        JianKong5
        JianKong6
        JianKong7
        JianKong8
        JianKong9
        JianKong10
        JianKong11
        JianKong12
        JianKong13
        JianKong14
        JianKong15
        JianKong16
        JianKong17
        JianKong18
        JianKong19
        JianKong20
        JianKong21
        JianKong22
        JianKong23
        JianKong24
        JianKong25
        JianKong26
        JianKong27
        JianKong28
        JianKong29
        总数
    End Enum

    ''' <summary>
    ''' Twenty-three members, 0 to 22. BootLoader, software and hardware each take five consecutive
    ''' slots, version, revision, year, month and day, at 0–4, 5–9 and 10–14. Product name and model
    ''' follow at 15 and 16, and the module ID takes 17 for 低 and 18 for 高.
    ''' </summary>
    Public Enum ModuleInfo
        BootLoader版本 = 0
        BootLoader修订版本 = 1
        BootLoader发布年 = 2
        BootLoader发布月 = 3
        BootLoader发布日 = 4
        软件版本 = 5
        软件修订版本 = 6
        软件发布年 = 7
        软件发布月 = 8
        软件发布日 = 9
        硬件版本 = 10
        硬件修订版本 = 11
        硬件发布年 = 12
        硬件发布月 = 13
        硬件发布日 = 14
        产品名称 = 15
        产品型号 = 16
        模块ID低 = 17
        模块ID高 = 18
        保留19 = 19
        保留20 = 20
        保留21 = 21
        保留22 = 22
        总数 = 23
    End Enum

    ''' <summary>
    ''' &amp;H26AC is 9900, so the 23 ModuleInfo entries, counted as base plus index, span 9900 to
    ''' 9922, between CompanyJZAddr 9000 and EventAddr 10000.
    ''' </summary>
    Public Const Addr_ModuleInfo As UInt32 = &H26AC
    Public Const Addr_05Info As UInt32 = &H0

End Module
