Imports EVRAZO.FUNCTIONS
Imports excel = Microsoft.Office.Interop.Excel

Partial Public Class Frm_AdvImpactAnalysisHiringStep7
    Inherits MDIChild

End Class
