' Reads and writes one block of consecutive device registers that starts at Addr, keeping one
' Config per register. Each Config holds three values: the default it was built with (InitValue),
' the value to send (IndataValue) and the value last read back (ModValue). ReadConfig reads the
' block in one ReadWriteData call with function code 3 and sets both working values from InData.
' ReadModValue refreshes only ModValue. WriteConfig then sends each register whose IndataValue
' differs from ModValue with function code 6, one call per register, and advances ProgressBar as
' it goes.
Imports NorleNix.Common

Public Class BigConfig
    Private _Addr As UInteger
    Private _Name As String

    Private _ReadValue As Boolean
    ''' <summary>
    ''' Created with the object, so ConfigList is not Nothing unless the setter assigns Nothing.
    ''' </summary>
    Private _ConfigList As New List(Of Config)

    Public Property Addr() As UInteger
        Get
            Return _Addr
        End Get
        Set(ByVal value As UInteger)
            _Addr = value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    '大参数模组是否刷新获取数据
    ''' <summary>
    ''' 是否读回参数
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IfRWValue() As Boolean
        Get
            Return _ReadValue
        End Get
        Set(ByVal value As Boolean)
            _ReadValue = value
        End Set
    End Property
    ''' <summary>
    ''' 参数列表
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ConfigList() As List(Of Config)
        Get
            Return _ConfigList
        End Get
        Set(ByVal value As List(Of Config))
            _ConfigList = value
        End Set
    End Property
    ''' <summary>
    ''' 初始化大参数模组配置数组
    ''' </summary>
    ''' <param name="InitValue"></param>
    ''' <param name="BigConfigAddr"></param>
    ''' <param name="ConfigNum"></param>
    ''' <param name="_Name"></param>
    ''' <remarks></remarks>
    Sub New(ByVal InitValue As UInt16(), ByVal BigConfigAddr As UInteger, ByVal ConfigNum As Int16, ByVal _Name As String)
        Me.Addr = BigConfigAddr
        Me.Name = _Name


        ' InitValue needs at least ConfigNum elements. Addresses run consecutively, so
        ' BigConfigAddr 100 with ConfigNum 3 gives 100, 101 and 102, and each sum must fit in
        ' UInt16.
        For i As Integer = 0 To ConfigNum - 1 Step 1
            Dim cf As New Config
            cf.InitValue = InitValue(i)
            cf.IndataValue = InitValue(i)
            cf.ModValue = InitValue(i)

            cf.Address = Me.Addr + i
            Me.ConfigList.Add(cf)
        Next

    End Sub
    ''' <summary>
    ''' P130E 读回参数列表的值
    ''' </summary>
    ''' <param name="limitLength">是否需要限制打印参数的个数</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ReadConfig(Optional ByVal limitLength As Integer = -1) As Boolean
        Dim iLength As Integer = 0
        iLength = Me.ConfigList.Count

        Dim SS As String = ""
        If Me.ConfigList Is Nothing Then Return False
        debugPrint("精彩纷呈" & Me._Name, False)

        ' The limit applies only when it is from 1 to Count. With 30 entries, 10 reads 10, while
        ' 40 or the default -1 reads all 30.
        If limitLength > 0 And limitLength <= Me.ConfigList.Count Then
            iLength = limitLength
        End If
        ' For the config module, RealTimeData(JianKong.控制器软件版本) sets the length and overrides limitLength: up to
        ' 12 gives 18, 13 to 16 gives 20.
        If Me._Addr = Addr_Config_Module And RealTimeData(JianKong.控制器软件版本) <= 12 Then
            iLength = 18
        ElseIf Me._Addr = Addr_Config_Module And RealTimeData(JianKong.控制器软件版本) <= 16 Then
            iLength = 20
        End If

        '一笔读回
        If ReadWriteData(ModAddr, 3, Me.Addr, iLength, 0) Then
            '将输入缓冲区的值赋值给各缓冲值
            For i = 0 To iLength - 1
                ' Both working values take the device value, so right after a read no register
                ' counts as changed for WriteConfig.
                ConfigList(i).IndataValue = InData(i)
                ConfigList(i).ModValue = InData(i)
                ' Marks in the debug output any register whose device value differs from its
                ' default.
                SS = IIf(ConfigList(i).InitValue.Equals(ConfigList(i).IndataValue), "", vbTab & "我们不一样")
                debugPrint(Me.ConfigList(i).Address & vbTab & _
                         Me.ConfigList(i).InitValue & vbTab & _
                         Me.ConfigList(i).IndataValue & _
                         SS, False)
            Next
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' 读回参数列表的值
    ''' </summary>
    ''' <param name="limitLength">是否需要限制打印参数的个数</param>
    ''' <returns></returns>
    Function ReadModValue(Optional ByVal limitLength As Integer = -1) As Boolean
        Dim iLength As Integer = 0
        iLength = Me.ConfigList.Count
        Dim SS As String = ""

        If Me.ConfigList Is Nothing Then Return False

        If limitLength > 0 And limitLength <= Me.ConfigList.Count Then
            iLength = limitLength
        End If

        If Me._Addr = Addr_Config_Module And RealTimeData(JianKong.控制器软件版本) <= 12 Then
            iLength = 18
        ElseIf Me._Addr = Addr_Config_Module And RealTimeData(JianKong.控制器软件版本) <= 16 Then
            iLength = 20
        End If
        '一笔读回
        If ReadWriteData(ModAddr, 3, Me.Addr, iLength, 0) Then
            '将输入缓冲区的值赋值给各缓冲值
            For i = 0 To iLength - 1
                ' Only the device copy changes, so edits in IndataValue are kept and still count
                ' as pending for WriteConfig.
                ConfigList(i).ModValue = InData(i)

                SS = IIf(ConfigList(i).ModValue.Equals(ConfigList(i).InitValue), "", vbTab & "我们不一样")
                debugPrint(Me.ConfigList(i).Address & vbTab & _
                            Me.ConfigList(i).InitValue & vbTab & _
                                  Me.ConfigList(i).ModValue & _
                                  SS, False)
            Next
            Return True
        Else
            Return False
        End If
    End Function

    Function WriteConfig(ByVal BarValue As Byte, ByVal AvgBar As Byte, Optional ByVal limitLength As Integer = -1) As Boolean
        Dim iLength As Integer = 0
        iLength = Me.ConfigList.Count
        If limitLength > 0 And limitLength <= Me.ConfigList.Count Then
            iLength = limitLength
        End If
        If Addr = Addr_Config_Module And RealTimeData(JianKong.控制器软件版本) <= 12 Then
            iLength = 18
        ElseIf Addr = Addr_Config_Module And RealTimeData(JianKong.控制器软件版本) <= 16 Then
            iLength = 20
        End If
        ' Spreads AvgBar across the registers. With BarValue 20, AvgBar 40 and iLength 20,
        ' PerValue is 2 and the bar shows 30 at i = 5.
        Dim PerValue As Double = AvgBar / iLength
        For i As Short = 0 To iLength - 1
            ' Only registers whose value to send differs from the last value read are written.
            If ConfigList(i).IndataValue <> ConfigList(i).ModValue Then
                debugPrint("写入参数地址" & Me.ConfigList(i).Address & vbTab & "新值是" & Me.ConfigList(i).IndataValue & vbTab & "旧值是" & Me.ConfigList(i).ModValue, False)
                ' For BigConfig_Module, index 0 is written only when IFWriteContrPassword is set,
                ' and indexes 1 to 10 are skipped.
                If Me Is BigConfig_Module Then
                    If i = 0 And Not IFWriteContrPassword Then
                        Continue For
                    End If
                End If
                If Me Is BigConfig_Module Then
                    If i >= 1 And i <= 10 Then
                        Continue For
                    End If
                End If
                If Not CancelFlag Then


                    If ReadWriteData(ModAddr, 6, Me.ConfigList(i).Address, Me.ConfigList(i).IndataValue, 0) = False Then
                        If MsgBox(Info(ParaSet_HP16S100.info_Text.写入数据失败), MsgBoxStyle.RetryCancel Or MsgBoxStyle.Exclamation) = MsgBoxResult.Retry Then
                            ' Lowering i makes Next return to the same index, so Retry resends the
                            ' same register.
                            i = i - 1
                        Else
                            Return False
                        End If
                    End If
                ElseIf CancelFlag Then
                    Return False
                End If
            End If
            ' Cancelling is also checked after each register, and the flag is cleared here so the
            ' next write starts uncancelled.
            If CancelFlag Then
                CancelFlag = False
                Return False
            End If
            ProgressBar.Value = BarValue + CInt(i * PerValue)

        Next

        Return True
    End Function
    ''' <summary>
    ''' Resets each value to send back to its default. ModValue is left alone, so entries that now
    ''' differ are written by the next WriteConfig.
    ''' </summary>
    Sub InitValue()
        For Each cf As Config In Me.ConfigList
            cf.IndataValue = cf.InitValue
        Next
    End Sub
End Class
