' Hands whichever control raised lbl_ImpctRatio_TextChanged to Change_Color.
Option Explicit On

Imports Jet.OleDb
Imports EVRAZO.FUNCTIONS

Partial Public Class Frm_AdvImpactAnalysisHiringStep7
    Inherits MDIChild

    Private Sub lbl_ImpctRatio_TextChanged(sender As Object, e As EventArgs)
        ' Passing sender means Change_Color works on whichever control raised the event.
        Change_Color(sender)
    End Sub

End Class
