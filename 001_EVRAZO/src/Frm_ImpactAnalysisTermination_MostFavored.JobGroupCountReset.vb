' Resets the form's per-job-group figures from fresh database counts. One query builds headcounts
' for each job group from the employee table: a total, counts for gender M and F, and counts for
' each race code. Each row of the first table in DSTerminations is then matched to its job group's
' counts. The matched counts go to FillValueInControl together with that row's termination counts
' and a position counter.
Imports Excel = Microsoft.Office.Interop.Excel
Imports Word = Microsoft.Office.Interop.Word
Imports System.Runtime.InteropServices
Imports System.reflection
Imports System.Type
Imports EVRAZO.MAINDATABASE
Imports System.Drawing.Color
Imports EVRAZO_CONNECTION
Imports EVRAZO.FUNCTIONS
Imports System.text
Imports EVRAZO.ENCRYPTION
Imports EVRAZO.SUBDATABASE
Imports System.Drawing.Printing
Imports DevComponents.DotNetBar
Imports log4net
Partial Public Class Frm_ImpactAnalysisTermination_MostFavored
    Inherits MDIChild

    Public Sub ResetValueInControls()
        log.Debug(">>")

        ' The derived table lists each distinct job group code once, so each JCode appears in at
        ' most one result row. Every subquery drops rows whose UCase(Emp_CorporateInit) is 'X' or
        ' null, because a comparison with null is not true. Emptotal also counts gender codes
        ' other than M and F. MinTotal counts race codes other than 'W', so MinTotal plus NMiTotal
        ' equals Emptotal only when no race is null.
        Dim strsqlstring_emp As String = "SELECT *, (Select Count(*) From TblEmployee Where UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as Emptotal, (Select Count(*) From TblEmployee where UCase(Emp_Gender) in ('M') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as MalTotal, (Select Count(*) From TblEmployee where UCase(Emp_Gender) in ('F') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as FemTotal, (Select Count(*) From TblEmployee where UCase(Emp_Race) in ('W') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as NMiTotal, (Select Count(*) From TblEmployee where UCase(Emp_Race) not in ('W') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as MinTotal, (Select Count(*) From TblEmployee where UCase(Emp_Race) in ('B') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as BTotal, (Select Count(*) From TblEmployee where UCase(Emp_Race) in ('H') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as HTotal, (Select Count(*) From TblEmployee where UCase(Emp_Race) in ('A') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as ATotal, (Select Count(*) From TblEmployee where UCase(Emp_Race) in ('P') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as ITotal, (Select Count(*) From TblEmployee where UCase(Emp_Race) in ('N') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as NTotal, (Select Count(*) From TblEmployee where UCase(Emp_Race) in ('T') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as TTotal FROM [SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode; ]. AS JGCode"
        Dim objclsADP As New ADAPTER(strsqlstring_emp, Frm_MDI.DB_LOCATION)
        Dim DSEmp As New DataSet
        DSEmp = objclsADP.RETURN_FILLED_DATASET
        Dim DR_Emp_Odd As DataRow

        Dim ctr As Integer = 0
        Dim JobGroupCode As String
        If Me.DSTerminations IsNot Nothing And DSEmp IsNot Nothing Then
            If Me.DSTerminations.Tables.Count > 0 And DSEmp.Tables.Count > 0 Then
                Dim DT_Term As DataTable
                DT_Term = Me.DSTerminations.Tables.Item(0)

                Dim DT_Emp As DataTable
                DT_Emp = DSEmp.Tables.Item(0)

                For Each DR_Term As DataRow In DT_Term.Rows
                    JobGroupCode = CStr(DR_Term("JobGroupCode"))
                    ' Doubling quotes keeps the DataTable.Select filter literal intact. For
                    ' example, A'1 becomes 'A''1'.
                    JobGroupCode = Replace(JobGroupCode, "'", "''")
                    If DT_Emp.Select("JCode='" & JobGroupCode & "'", "").Length > 0 Then
                        ' The first match is used. Because JCode values are distinct, it is the
                        ' only match.
                        DR_Emp_Odd = DT_Emp.Select("JCode='" & JobGroupCode & "'", "")(0)
                        ' CDbl throws if any count or termination column holds DBNull or
                        ' non-numeric text. Most termination columns are looked up through the
                        ' *_Name fields, but Terminated_Males and Terminated_NonMinorities are
                        ' fixed column names.
                        FillValueInControl(DR_Term("JobGroupCode"), ctr, CDbl(DR_Emp_Odd("Emptotal")), CDbl(DR_Emp_Odd("MalTotal")), CDbl(DR_Emp_Odd("FemTotal")), CDbl(DR_Emp_Odd("NMiTotal")), CDbl(DR_Emp_Odd("MinTotal")), CDbl(DR_Emp_Odd("BTotal")), CDbl(DR_Emp_Odd("HTotal")), CDbl(DR_Emp_Odd("ATotal")), CDbl(DR_Emp_Odd("ITotal")), CDbl(DR_Emp_Odd("NTotal")), CDbl(DR_Emp_Odd("TTotal")), CDbl(DR_Term(txt_total_termination_Name)), CDbl(DR_Term(lbl_female_termination_Name)), CDbl(DR_Term("Terminated_Males")), CDbl(DR_Term(txt_minority_termination_Name)), CDbl(DR_Term("Terminated_NonMinorities")), CDbl(DR_Term(txt_Blacks_nooftermination_Name)), CDbl(DR_Term(txt_Hisp_nooftermination_Name)), CDbl(DR_Term(txt_AsianPI_nooftermination_Name)), CDbl(DR_Term(txt_NativeHawaiian_nooftermination_Name)), CDbl(DR_Term(txt_Native_nooftermination_Name)), CDbl(DR_Term(txt_TwoorMore_nooftermination_Name)))
                    End If
                    ' The counter advances for every termination row, matched or not, so it tracks
                    ' the row's position. A job group with no employee counts leaves its slot
                    ' unfilled, and the next row still gets the next index.
                    ctr += 1
                Next
            End If
        End If

        log.Debug("<<")

    End Sub

End Class
