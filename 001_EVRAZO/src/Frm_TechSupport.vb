Public Class Frm_TechSupport
    Inherits MDIChild
End Class
