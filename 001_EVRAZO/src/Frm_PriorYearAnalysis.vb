Public Class Frm_PriorYearAnalysis
    Inherits MDIChild
    Public Sub New()
    End Sub
    Public Sub New(ByVal dt As DataTable)
    End Sub
End Class
