Public Class Frm_Report_All_Steps
    Inherits MDIChild
End Class
