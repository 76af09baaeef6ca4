Public Class Frm_About
    Inherits MDIChild
End Class
