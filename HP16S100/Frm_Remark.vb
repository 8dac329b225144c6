''' <summary>
''' Frm_Module 的提示窗口: Label1 显示提示, Panel2 / Panel3 为上下边条.
''' </summary>
Public Class Frm_Remark
    Inherits Form

    Friend WithEvents Label1 As New Label
    Friend WithEvents Panel2 As New Panel
    Friend WithEvents Panel3 As New Panel

    ''' <summary>
    ''' Label1 is added before the two bars, so WinForms docks it last and it fills only the space
    ''' between the 6-pixel top and bottom bars.
    ''' </summary>
    Public Sub New()
        Panel2.Dock = DockStyle.Top
        Panel2.Height = 6
        Panel2.BackColor = Color.SteelBlue
        Panel3.Dock = DockStyle.Bottom
        Panel3.Height = 6
        Panel3.BackColor = Color.SteelBlue
        Label1.Dock = DockStyle.Fill
        Label1.BackColor = Color.LightYellow
        Controls.Add(Label1)
        Controls.Add(Panel2)
        Controls.Add(Panel3)
        FormBorderStyle = FormBorderStyle.None
        ' With a manual start position, the caller's Location decides where this borderless,
        ' topmost tip appears.
        StartPosition = FormStartPosition.Manual
        TopMost = True
        ShowInTaskbar = False
    End Sub
End Class
