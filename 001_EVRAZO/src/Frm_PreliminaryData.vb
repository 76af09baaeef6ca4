Public Class Frm_PreliminaryData
    Inherits MDIChild
End Class
