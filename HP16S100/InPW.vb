' Asks the user for a password. OK compares the numeric value of the entry with ContrPassword, and
' on a match stores it in SoftPassword and closes with DialogResult.OK; Cancel closes with Cancel.
' On load the captions follow Language and the box is cleared, and the picture box toggles whether
' the password is shown.
Imports HP16S100.Define_HP16S100
Imports NorleNix.Common

Public Class InPW
    ''' <summary>
    ''' True while the password is shown in plain text.
    ''' </summary>
    Dim isOpen As Boolean = False

    Private Sub OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK.Click
        ' Val compares only the leading number, so "0123" matches "123", and text that does not
        ' start with a number counts as 0.
        If Val(ContrPassword) <> Val(PasswordTextBox.Text) Then
            MsgBox(Info(ParaSet_HP16S100.info_Text.密码错误或无权操作), MsgBoxStyle.Information, Info(ParaSet_HP16S100.info_Text.提示))
            PasswordTextBox.Focus()
            PasswordTextBox.SelectAll()
        Else
            SoftPassword = Val(Me.PasswordTextBox.Text)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub InPW_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Linguister()

        Me.PasswordTextBox.Text = ""
    End Sub

    Private Sub Linguister()
        If Language = NorleNix.Common._Language.简体中文 Then
            PasswordLabel.Text = "输入密码"
            OK.Text = "确定(&O)"
            Cancel.Text = "取消(&C)"
            Me.Text = "输入密码"
        ElseIf Language = NorleNix.Common._Language.繁体中文 Then
            PasswordLabel.Text = "輸入密碼"
            OK.Text = "確定(&O)"
            Cancel.Text = "取消(&C)"
            Me.Text = "輸入密碼"
        Else
            PasswordLabel.Text = "Input Password"
            OK.Text = "Ok(&O)"
            Cancel.Text = "Cancel(&C)"
            Me.Text = "Input Password"
        End If
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.Click
        If isOpen Then
            isOpen = False
            PictureBox1.Image = My.Resources.Resources.闭眼
            PasswordTextBox.PasswordChar = "*"c
        Else
            isOpen = True
            PictureBox1.Image = My.Resources.Resources.睁眼
            ' A PasswordChar of Chr(0) turns masking off, so the text shows as typed.
            PasswordTextBox.PasswordChar = Chr(0)
        End If
    End Sub

    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.MouseEnter
        ' The alpha of 255 * 1 / 25 is 10.2, which becomes 10, giving a faint tint on hover.
        Me.PictureBox1.BackColor = Color.FromArgb(255 * 1 / 25, 249, 207, 148)
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.MouseLeave
        ' Matching the text box background removes the hover tint.
        Me.PictureBox1.BackColor = Me.PasswordTextBox.BackColor
    End Sub
End Class
