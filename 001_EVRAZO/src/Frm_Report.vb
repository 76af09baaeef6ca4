Public Class Frm_Report
    Inherits MDIChild
    Public dateAllEmp As Boolean
    Public Sub New(ByVal periodId As Integer, ByVal reportKind As String)
    End Sub
End Class
