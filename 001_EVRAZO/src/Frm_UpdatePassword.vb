Public Class Frm_UpdatePassword
    Inherits MDIChild
End Class
