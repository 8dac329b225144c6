Namespace My
    Partial Friend Class MyApplication
        '启动时先检测更新, 它读取设置后显示主窗口
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            frmMain = My.Forms.Form1
            ' False marks this as the start-up check; ShowDialog holds start-up here until the
            ' update dialog closes.
            HAT.Define.Click_OnLineUpdate = False
            Dim frm As New HAT.Frm_UpDate
            frm.ShowDialog()
        End Sub
    End Class
End Namespace
