Public Module Define
    ''' <summary>
    ''' True: 用户从菜单打开检测更新; False: 启动时的检测
    ''' </summary>
    Public Click_OnLineUpdate As Boolean
End Module
