Public Class Frm_AvailabilityAnalysis
    Inherits MDIChild
End Class
