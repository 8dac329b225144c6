Public Class Frm_Data
    Inherits Form
End Class
