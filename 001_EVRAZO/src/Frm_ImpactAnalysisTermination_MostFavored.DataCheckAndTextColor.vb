' Checks every row of the terminations data set's first table and warns if any termination count
' exceeds its matching employee count. The counts checked are total, sex, minority status and each
' race group. Only the first failing row produces a warning. A text-changed handler passes its
' sender to Change_Color.
Imports EVRAZO.FUNCTIONS

Partial Public Class Frm_ImpactAnalysisTermination_MostFavored
    Inherits MDIChild

    Private Sub CheckYourData()

        ' make sure that no of termination IS LES TAHN THE NO OF EMPLOYEE
        If DSTerminations IsNot Nothing Then
            ' Nothing is checked when the data set is missing or has no tables.
            If DSTerminations.Tables.Count > 0 Then

                For Each drRows As DataRow In DSTerminations.Tables(0).Rows
                    ' Because Or is used rather than OrElse, all eleven comparisons run for each
                    ' row, even after one is true.
                    If drRows(txt_total_termination_Name) > drRows(lbl_total_noofemployee_Name) _
                        Or drRows("Terminated_Males") > drRows("Termination_Job_Male_Employee") _
                        Or drRows(lbl_female_termination_Name) > drRows(lbl_female_noofemployee_Name) _
                        Or drRows("Terminated_NonMinorities") > drRows("Termination_Job_NonMinorities_Employee") _
                        Or drRows(txt_minority_termination_Name) > drRows(lbl_minority_noofemployee_Name) _
                        Or drRows(txt_Blacks_nooftermination_Name) > drRows(txt_Blacks_noofemployee_Name) _
                        Or drRows(txt_Hisp_nooftermination_Name) > drRows(txt_Hisp_noofemployee_Name) _
                        Or drRows(txt_AsianPI_nooftermination_Name) > drRows(txt_AsianPI_noofemployee_Name) _
                        Or drRows(txt_NativeHawaiian_nooftermination_Name) > drRows(txt_NativeHawaiian_noofemployee_Name) _
                        Or drRows(txt_Native_nooftermination_Name) > drRows(txt_Native_noofemployee_Name) _
                        Or drRows(txt_TwoorMore_nooftermination_Name) > drRows(txt_TwoorMore_noofemployee_Name) Then

                        MsgBox("Please double check your data. For each job group, row 2 cannot be greater than row 1.")
                        ' Leaving the loop means the user sees one message, however many rows
                        ' fail.
                        Exit For
                    End If
                Next
            End If
        End If


    End Sub

    Private Sub Change_Color_TextChanged(sender As Object, e As EventArgs)
        ' Only the sender is forwarded; the event arguments are not used.
        Change_Color(sender)
    End Sub

End Class
