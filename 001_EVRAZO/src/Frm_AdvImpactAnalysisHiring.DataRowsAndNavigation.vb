Imports EVRAZO.FUNCTIONS
Imports log4net

Partial Public Class Frm_AdvImpactAnalysisHiring
    Inherits MDIChild

    ''' <summary>Count boxes of a tab (Name) and their row columns, in the order fill_data_datarow takes them.</summary>
    Private Shared ReadOnly CountBoxNames() As String = {"txt_Total_Applicant", "lbl_Male_Applicant", "txt_Female_Applicant", "txt_Sunknown_Applicant", "txt_NonMin_Applicant", "txt_Min_Applicant", "txt_RUnknown_Applicant",
        "txt_Total_ExtHire", "lbl_Male_ExtHire", "txt_Female_ExtHire", "txt_NonMin_ExtHire", "txt_Min_ExtHire",
        "txt_Blacks_Applicant", "txt_Hisp_Applicant", "txt_AsianPI_Applicant", "txt_NativeHawaiian_Applicant", "txt_Native_Applicant", "txt_TwoorMore_Applicant",
        "txt_Blacks_ExtHire", "txt_Hisp_ExtHire", "txt_AsianPI_ExtHire", "txt_NativeHawaiian_ExtHire", "txt_Native_ExtHire", "txt_TwoorMore_ExtHire"}
    Friend Shared ReadOnly CountColumns() As String = {"Applicant_Job_Total", "Applicant_Job_Male", "Applicant_Job_Female", "Applicant_Job_SexUnknown", "Applicant_Job_NonMinorities", "Applicant_Job_Minorities", "Applicant_Job_RaceUnknown",
        "External_Hires_Total", "External_Hires_Males", "External_Hires_Female", "External_Hires_NonMinorities", "External_Hires_Minorities",
        "Applicant_BlackorAfricanAmerican_B_1", "Applicant_HispanicorLatino_H_1", "Applicant_AsianPacificIslander_A_1", "Applicant_NativeHawaiian_I_1", "Applicant_AmericanIndian_AlaskanNative_N_1", "Applicant_TwoorMoreRaces_T_1",
        "Hire_BlackorAfricanAmerican_B_1", "Hire_HispanicorLatino_H_1", "Hire_AsianPacificIslander_A_1", "Hire_NativeHawaiian_I_1", "Hire_AmericanIndian_AlaskanNative_N_1", "Hire_TwoorMoreRaces_T_1"}
    ''' <summary>Result labels of a tab ("" where the tab shows none) and their row columns, in the order of CalculateJGAnalysisForHiring's results.</summary>
    Private Shared ReadOnly ResultLabelNames() As String = {"lbl_Male_ApplicantPool", "lbl_female_ApplicantPool", "lbl_NonMin_ApplicantPool", "lbl_Min_ApplicantPool", "lbl_Runknown_ApplicantPool",
        "lbl_Total_RtHire", "lbl_Male_RtHire", "lbl_Female_RtHire", "lbl_Sunknowne_RtHire", "lbl_NonMin_RtHire", "lbl_Min_RtHire", "",
        "lbl_Female_ImpctRatio", "lbl_Min_ImpctRatio", "lbl_Female_StdDev", "lbl_Min_StdDev"}
    Friend Shared ReadOnly ResultColumns() As String = {"Applicant_Pool_Male", "Applicant_Pool_Females", "Applicant_Pool_NonMinorities", "Applicant_Pool_Minorities", "Applicant_Pool_RaceUnknown",
        "Rate_of_Hire_Total", "Rate_of_Hire_Male", "Rate_of_Hire_Female", "Rate_of_Hire_SexUnknown", "Rate_of_Hire_NonMinorities", "Rate_of_Hire_Minorities", "Rate_of_Hire_RaceUnknown",
        "Adverse_impct_White", "Adverse_impct_Minorities", "Standard_deviation_white", "Standard_deviation_Minorities"}
    Private Shared ReadOnly RaceNames() As String = {"Blacks", "Hisp", "AsianPI", "NativeHawaiian", "Native", "TwoorMore"}

    ''' <summary>
    ''' Loads the period's rows (adding a zeroed row for each job group of the employees that has
    ''' none yet), builds one tab per job group and saves the added rows.
    ''' </summary>
    Public Sub Initialization()
        log.Debug(">>")
        DSHiring = Impact_HiringCon.RETURN_FILLED_DATASET()
        If DSHiring Is Nothing OrElse DSHiring.Tables.Count = 0 Then
            log.Debug("<<")
            Exit Sub
        End If
        Dim table As DataTable = DSHiring.Tables(0)
        Dim code As String
        For Each DRHiring In CompletedRows(AAPFunctions, table, Period_id)
            code = DRHiring("JobGroupCode")
            AddHiringDataSegment(code & " - " & AAPFunctions.FormattedjobGroupName(code, AAPFunctions.get_TblJobGroups_Record(code)), DRHiring)
        Next
        Impact_HiringCon.UPDATE_DATASET(table)

        Label1.Size = New Size(pnlMain.Location.X, Label1.Size.Height)
        Label2.Size = New Size(pnlMain.Location.X - 5, Label2.Size.Height)
        Label2.Text = _Const.CompanyLastAAPYearstart & " through " & _Const.CompanyLastAAPYearEnded
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Adds a row for each job group of the employees that has none yet in table, zeroes the empty
    ''' values of every row but its Notes and returns the rows by job group code.
    ''' </summary>
    Friend Shared Function CompletedRows(ByVal f As AAP_Functions, ByVal table As DataTable, ByVal periodId As Short) As DataRow()
        For Each jg As DataRow In f.distinct_empjobgroupcodeData().Tables(0).Rows
            Dim code As String = If(IsDBNull(jg(0)), "", CStr(jg(0)))
            If code <> "" AndAlso table.Select("JobGroupCode='" & Replace(code, "'", "''") & "'").Length = 0 Then
                Dim dr As DataRow = table.NewRow()
                dr("JobGroupCode") = code
                dr("PeriodID") = periodId
                table.Rows.Add(dr)
            End If
        Next
        Dim rows() As DataRow = table.Select("", "JobGroupCode")
        For Each dr As DataRow In rows
            For Each dc As DataColumn In table.Columns
                If IsDBNull(dr(dc)) AndAlso dc.ColumnName <> "Notes" Then dr(dc) = 0
            Next
        Next
        Return rows
    End Function

    ''' <summary>Warns once when a job group has more hires than applicants in a group.</summary>
    Friend Shared Sub CheckHires(ByVal ds As DataSet)
        If ds Is Nothing OrElse ds.Tables.Count = 0 Then Return
        For Each Row As DataRow In ds.Tables(0).Rows
            If Row("External_Hires_Total") > Row("Applicant_Job_Total") Or Row("External_Hires_Males") > Row("Applicant_Job_Male") Or Row("External_Hires_Female") > Row("Applicant_Job_Female") Or Row("External_Hires_NonMinorities") > Row("Applicant_Job_NonMinorities") Or Row("External_Hires_Minorities") > Row("Applicant_Job_Minorities") Then
                MsgBox("Please double check your data. For each job group, row 2 cannot be greater than row 1.")
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes a job group's counts (controls in CountColumns order) and the results worked out
    ''' from them into its row.
    ''' </summary>
    Private Sub fill_data_datarow(ByVal JobGroupCode As String, ByVal ParamArray counts() As Control)
        log.Debug(">>")
        Dim dr As DataRow = DSHiring.Tables(0).Select("JobGroupCode='" & Replace(JobGroupCode, "'", "''") & "'")(0)
        For i As Integer = 0 To counts.Length - 1
            dr(CountColumns(i)) = CInt(counts(i).Text)
        Next
        Dim applicants() As Integer = {CInt(counts(0).Text), CInt(counts(1).Text), CInt(counts(2).Text), CInt(counts(3).Text), CInt(counts(4).Text), CInt(counts(5).Text), CInt(counts(6).Text)}
        Dim hires() As Integer = {CInt(counts(7).Text), CInt(counts(8).Text), CInt(counts(9).Text), CInt(counts(10).Text), CInt(counts(11).Text)}
        Dim results(15) As String
        CalculateJGAnalysisForHiring(applicants, hires, results)
        For i As Integer = 0 To 15
            dr(ResultColumns(i)) = results(i)
        Next
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Recomputes a job group's tab when one of its count boxes is left: the derived counts
    ''' (male = total - female - sex unknown, minorities = sum of the race columns, non-minorities
    ''' = total - minorities - race unknown), then the shares, rates, ratios and tests, and saves
    ''' them in the row. A box that is not a number gets back its stored value.
    ''' </summary>
    Private Sub txt_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        log.Debug(">>")
        Try
            Dim txt As Control = CType(sender, Control)
            Dim p As Control = txt.Parent
            Dim dr As DataRow = DSHiring.Tables(0).Select("JobGroupCode='" & Replace(p.Parent.Text, "'", "''") & "'")(0)
            If Not IsNumeric(txt.Text) Then
                MsgBox("This field must have a numeric value", MsgBoxStyle.OkOnly, "EVRAZO")
                txt.Focus()
                txt.Text = dr(CountColumns(Array.IndexOf(CountBoxNames, txt.Name)))
                CType(txt, TextBox).SelectAll()
                log.Debug("<<")
                Exit Sub
            End If
            Dim c As Func(Of String, Control) = Function(n) p.Controls(n)
            Dim v As Func(Of String, Integer) = Function(n) CInt(p.Controls(n).Text)
            If dr(CountColumns(Array.IndexOf(CountBoxNames, txt.Name))).ToString <> txt.Text Then Adv_ImpactAnalysisHiring = True

            c("lbl_Male_Applicant").Text = v("txt_Total_Applicant") - v("txt_Female_Applicant") - v("txt_Sunknown_Applicant")
            c("txt_Min_Applicant").Text = RaceNames.Sum(Function(r) v("txt_" & r & "_Applicant"))
            c("txt_NonMin_Applicant").Text = v("txt_Total_Applicant") - v("txt_Min_Applicant") - v("txt_RUnknown_Applicant")
            c("lbl_Male_ExtHire").Text = v("txt_Total_ExtHire") - v("txt_Female_ExtHire")
            c("txt_Min_ExtHire").Text = RaceNames.Sum(Function(r) v("txt_" & r & "_ExtHire"))
            c("txt_NonMin_ExtHire").Text = v("txt_Total_ExtHire") - v("txt_Min_ExtHire")

            fill_data_datarow(p.Parent.Text, CountBoxNames.Select(c).ToArray())
            For i As Integer = 0 To ResultLabelNames.Length - 1
                If ResultLabelNames(i) <> "" Then c(ResultLabelNames(i)).Text = dr(ResultColumns(i))
            Next
            Dim total As String = c("txt_Total_Applicant").Text
            c("lbl_Sunknown_ApplicantPool").Text = AAPFunctions.Percentage(total, c("txt_Sunknown_Applicant").Text)
            c("lbl_Female_FisherExactTest").Text = AAPFunctions.FisherExactProbabilityTest(total, c("lbl_Male_Applicant").Text, c("txt_Female_Applicant").Text, c("lbl_Male_ExtHire").Text, c("txt_Female_ExtHire").Text, c("lbl_Female_ImpctRatio").Text, c("lbl_Female_StdDev").Text, True)
            c("lbl_Min_FisherExactTest").Text = AAPFunctions.FisherExactProbabilityTest(total, c("txt_NonMin_Applicant").Text, c("txt_Min_Applicant").Text, c("txt_NonMin_ExtHire").Text, c("txt_Min_ExtHire").Text, c("lbl_Min_ImpctRatio").Text, c("lbl_Min_StdDev").Text, False)

            ' Each race is compared with the non-minorities, as when the tab is built.
            Dim nmA As Integer = v("txt_NonMin_Applicant"), nmH As Integer = v("txt_NonMin_ExtHire")
            For Each r As String In RaceNames
                Dim app As Integer = v("txt_" & r & "_Applicant"), hire As Integer = v("txt_" & r & "_ExtHire")
                c("lbl_" & r & "_ApplicantPool").Text = AAPFunctions.Percentage(total, app)
                c("lbl_" & r & "_RtHire").Text = AAPFunctions.RateofSubmission(app, hire)
                c("lbl_" & r & "_ImpctRatio").Text = AAPFunctions.ImpactRatio(nmA, app, nmH, hire)
                c("lbl_" & r & "_StdDev").Text = AAPFunctions.TwoStandardDeviationTest(nmA + app, nmA, app, nmH + hire, nmH, hire)
                c("lbl_" & r & "_FisherExactTest").Text = AAPFunctions.FisherExactProbabilityTest(total, nmA, app, nmH, hire, c("lbl_" & r & "_ImpctRatio").Text, c("lbl_" & r & "_StdDev").Text, False)
            Next
        Catch ex As Exception
            log.Error("", ex)
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>An impact ratio below 80% is shown in red, any other value (or N/A) in black.</summary>
    Private Sub Change_Color(ByVal Sender As Label)
        Dim ratio As String = Replace(Sender.Text, "%", "")
        Sender.ForeColor = If(IsNumeric(ratio) AndAlso CDbl(ratio) < 80, Color.Red, Color.Black)
    End Sub

    Private Sub lbl_Female_ImpctRatio_TextChanged(sender As Object, e As EventArgs)
        Change_Color(sender)
    End Sub

    Private Sub lbl_Min_ImpctRatio_TextChanged(sender As Object, e As EventArgs)
        Change_Color(sender)
    End Sub

    ''' <summary>Previous step: step 6, prior year analysis.</summary>
    Private Sub PictureBox4_Click(sender As Object, e As EventArgs) Handles PictureBox4.Click
        log.Debug(">>")
        PictureBox4.Focus()
        GoToStep(New Frm_PriorYearAnalysis)
        log.Debug("<<")
    End Sub

    ''' <summary>Next step: step 8, promotions. Warns once when a group has more hires than applicants.</summary>
    Private Sub PictureBox5_Click(sender As Object, e As EventArgs) Handles PictureBox5.Click
        log.Debug(">>")
        PictureBox5.Focus()
        CheckHires(DSHiring)
        GoToStep(New Frm_ImpactAnalysisPromotion)
        log.Debug("<<")
    End Sub

    ''' <summary>Offers to save unsaved changes, then replaces this form by the given step in the same MDI parent.</summary>
    Private Sub GoToStep(ByVal nextForm As Form)
        If Adv_ImpactAnalysisHiring AndAlso MsgBox("You have made changes to your AAP. Do you want to save them?", MsgBoxStyle.YesNo, "EVRAZO") = MsgBoxResult.Yes Then
            Impact_HiringCon.UPDATE_DATASET(DSHiring.Tables(0))
            Adv_ImpactAnalysisHiring = False
        End If
        nextForm.MdiParent = Me.MdiParent
        Me.Close()
        nextForm.Show()
    End Sub

End Class
