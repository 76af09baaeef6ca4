Imports EVRAZO.FUNCTIONS
Imports EVRAZO.MAINDATABASE

Partial Public Class Frm_ImpactAnalysisTermination

    Inherits MDIChild

End Class
