Partial Class frm_Adjust
    Inherits System.Windows.Forms.Form
    Friend WithEvents Timer1 As New Timer
End Class
