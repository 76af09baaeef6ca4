' Routes a label's text-change event to Change_Color, passing along the control that raised it.
Imports EVRAZO.FUNCTIONS
Imports Excel = Microsoft.Office.Interop.Excel
Imports Word = Microsoft.Office.Interop.Word

Partial Public Class Frm_AdvImpactAnalysisHiring
    Inherits MDIChild

    ''' <summary>
    ''' Has no Handles clause, so this runs only after being attached to an event with AddHandler.
    ''' </summary>
    Private Sub lbl_ImpctRatio_TextChanged(sender As Object, e As EventArgs)
        Change_Color(sender)
    End Sub

End Class
