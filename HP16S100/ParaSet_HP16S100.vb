''' <summary>
''' 提示信息(info_Text 与 info_Text_C/_TW/_E 同序)及模块设置页的下拉选项.
''' </summary>
Module ParaSet_HP16S100

    ''' <summary>
    ''' Indexed by info_Text through Info: info_Text_C, info_Text_TW and info_Text_E must hold the
    ''' same 18 messages in the enum's order. A new message therefore goes into all three arrays and
    ''' the enum at the same position; for example, info_Text.提示 is 3 and picks 提示, 提示 or Info.
    ''' </summary>
    Public info_Text_C As String() = {"通讯失败!", _
              "读取数据失败!", _
              "写入数据失败!", _
              "提示", _
              "警告", _
              "读取配置完成!", _
              "模块配置写入完成!", _
              "此次操作将会从模块中彻底删除所" & vbCrLf & "有的事件日志,你确信这样做吗?", _
              "误差太大,不能写入!", _
              "清除历史记录失败", _
              "清除历史记录成功", _
              "保存历史记录成功", _
              "没有要保存的内容", _
              "密码错误或无权操作!", _
              "读历史记录成功", _
              "读历史记录失败", _
              "升级失败!", _
              "升级成功!"}

    Public info_Text_TW As String() = {"通訊失敗!", _
              "讀取數據失敗!", _
              "寫入數據失敗!", _
              "提示", _
              "警告", _
              "讀取配置完成!", _
              "模塊配置寫入完成!", _
              "此次操作將會從模塊中徹底删除所" & vbCrLf & "有的事件日志,你確信這樣做嗎?", _
              "誤差太大,不能寫入!", _
              "清除歷史記錄失敗", _
              "清除歷史記錄成功", _
              "保存歷史記錄成功", _
              "沒有要保存的內容", _
              "密碼錯誤或無權操作!", _
              "讀歷史記錄成功", _
              "讀歷史記錄失敗", _
              "升級失敗!", _
              "升級成功!"}

    Public info_Text_E As String() = {"The communication failure!", _
              "Read data failure!", _
              "The download data failure!", _
              "Info", _
              "Warn", _
              "The data reads to complete!", _
              "The data writes in to complete!", _
              "This time operation will from delete all " & vbCrLf & "clearance logs thoroughly in the module, " & vbCrLf & "do you make sure to do like this?", _
              "The error is too big so it can not write!", _
              "Clear eventLog failure!", _
              "Clear eventLog complete!", _
              "Save eventLog complete", _
              "Nothing to save!", _
              "The password err or no power to operate!", _
              "Read event log complete!", _
              "Read event log failure!", _
              "Update failed!", _
              "Update succeeded!"}

    ''' <summary>
    ''' Values run from 0 in declaration order and serve directly as array indexes, so moving a
    ''' member shifts every message after it.
    ''' </summary>
    Public Enum info_Text
        通讯失败
        读取数据失败
        写入数据失败
        提示
        警告
        读取配置完成
        模块配置写入完成
        清除历史记录提示
        误差太大_不能写入
        清除历史记录失败
        清除历史记录成功
        保存历史记录成功
        没有要保存的内容
        密码错误或无权操作
        读历史记录成功
        读历史记录失败
        升级失败
        升级成功
    End Enum

    '波特率、停止位(三种语言共用)
    Public Bit_C As String() = {"9600", "19200", "38400", "57600", "115200"}
    ''' <summary>
    ''' Shared by all three languages because the texts are numbers; Bit_C lists the baud rates in
    ''' ascending order.
    ''' </summary>
    Public StopBit_C As String() = {"1", "2"}

    '校验位
    Public Partial_C As String() = {"无校验", "奇校验", "偶校验"}
    ''' <summary>
    ''' The parity arrays share one index order: 0 None, 1 Odd, 2 Even. Frm_Communication keeps its
    ''' own copy of these texts in its Linguister, so changing one set leaves the other as it was.
    ''' </summary>
    Public Partial_TW As String() = {"無校驗", "奇校驗", "偶校驗"}
    Public Partial_E As String() = {"None", "Odd", "Even"}

    '输出口有效类型
    Public OutputAV_C As String() = {"常开", "常闭"}
    ''' <summary>
    ''' In each option group here, the _C, _TW and _E arrays must keep the same length and order, so
    ''' a stored index means the same option in every language.
    ''' </summary>
    Public OutputAV_TW As String() = {"常開", "常閉"}
    Public OutputAV_E As String() = {"Normally Open", "Normally Closed"}

    '输出口功能
    Public Output_C As String() = {"禁用", "报警", "保护", "故障"}
    Public Output_TW As String() = {"禁用", "報警", "保護", "故障"}
    Public Output_E As String() = {"Disabled", "Alarm", "Protect", "Fault"}

    '模块地址来源
    Public Address_C As String() = {"软件设置", "拨码开关"}
    Public Address_TW As String() = {"軟件設置", "撥碼開關"}
    Public Address_E As String() = {"Software", "DIP Switch"}

    '加热模式
    Public HeatMode_C As String() = {"模式1", "模式2", "关闭"}
    Public HeatMode_TW As String() = {"模式1", "模式2", "關閉"}
    Public HeatMode_E As String() = {"Mode 1", "Mode 2", "Off"}

    '逆变器型号
    Public ReChange_C As String() = {"型号1", "型号2", "型号3", "型号4", "型号5", "型号6", "型号7", "型号8"}
    ''' <summary>
    ''' Eight models, indexes 0 to 7 in each language.
    ''' </summary>
    Public ReChange_TW As String() = {"型號1", "型號2", "型號3", "型號4", "型號5", "型號6", "型號7", "型號8"}
    Public ReChange_E As String() = {"Model 1", "Model 2", "Model 3", "Model 4", "Model 5", "Model 6", "Model 7", "Model 8"}

End Module
