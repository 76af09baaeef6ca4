Imports EVRAZO.FUNCTIONS
Imports DevComponents.DotNetBar
Imports log4net

Partial Public Class Frm_AdvImpactAnalysisHiringStep7
    Inherits MDIChild

    ''' <summary>Count controls of a tab, in Frm_AdvImpactAnalysisHiring.CountColumns order.</summary>
    Private Function CountBoxNames() As String()
        ' The 24 names run as 7 applicant counts (total, male, female, sex unknown, non-minority,
        ' minority, race unknown), then 5 hire counts (no unknown columns), then 6 applicant and 6
        ' hire race counts. Whites are left out because they are always derived, and
        ' fill_data_datarow depends on this order.
        Return {txt_Total_Applicant_Name, lbl_Male_Applicant_Name, txt_Female_Applicant_Name, txt_Sunknown_Applicant_Name, txt_NonMin_Applicant_Name, txt_Min_Applicant_Name, txt_RUnknown_Applicant_Name,
                txt_Total_ExtHire_Name, lbl_Male_ExtHire_Name, txt_Female_ExtHire_Name, txt_NonMin_ExtHire_Name, txt_Min_ExtHire_Name,
                txt_Blacks_Applicant_Name, txt_Hisp_Applicant_Name, txt_AsianPI_Applicant_Name, txt_NativeHawaiian_Applicant_Name, txt_Native_Applicant_Name, txt_TwoorMore_Applicant_Name,
                txt_Blacks_ExtHire_Name, txt_Hisp_ExtHire_Name, txt_AsianPI_ExtHire_Name, txt_NativeHawaiian_ExtHire_Name, txt_Native_ExtHire_Name, txt_TwoorMore_ExtHire_Name}
    End Function

    ''' <summary>
    ''' Loads the period's rows (adding a zeroed row for each job group of the employees that has
    ''' none yet), builds one tab per job group and saves the added rows.
    ''' </summary>
    Public Sub Initialization()
        log.Debug(">>")
        ' With no dataset or no table, the method returns before any tab is built, so the form
        ' stays empty and nothing is saved.
        DSHiring = Impact_HiringCon.RETURN_FILLED_DATASET()
        If DSHiring Is Nothing OrElse DSHiring.Tables.Count = 0 Then
            log.Debug("<<")
            Exit Sub
        End If
        Dim table As DataTable = DSHiring.Tables(0)
        Dim code As String
        ' Each row is paired with its tab through the JobGroupCode column, and the Select calls in
        ' the handlers below look rows up by that code.
        For Each DRHiring In Frm_AdvImpactAnalysisHiring.CompletedRows(AAPFunctions, table, Period_id)
            code = DRHiring("JobGroupCode")
            AddHiringDataSegment(code & " - " & AAPFunctions.FormattedjobGroupName(code, AAPFunctions.get_TblJobGroups_Record(code)), DRHiring)
        Next
        ' Saving right away stores any rows that CompletedRows added, even if the user leaves
        ' without saving.
        Impact_HiringCon.UPDATE_DATASET(table)

        ' This uses the same sizing as the Enter, Resize and Shown handlers, so the hint labels
        ' fill the strip left of pnlMain from the start.
        Label1.Size = New Size(pnlMain.Location.X, Label1.Size.Height)
        Label2.Size = New Size(pnlMain.Location.X - 5, Label2.Size.Height)
        Label2.Text = _Const.CompanyLastAAPYearstart & " through " & _Const.CompanyLastAAPYearEnded
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Writes a job group's counts (controls in Frm_AdvImpactAnalysisHiring.CountColumns order) and the results worked out
    ''' from them into its row.
    ''' </summary>
    Private Sub fill_data_datarow(ByVal JobGroupCode As String, ByVal ParamArray counts() As Control)
        log.Debug(">>")
        ' Single quotes are doubled for the filter. If no row has this code, the (0) index throws.
        Dim dr As DataRow = DSHiring.Tables(0).Select("JobGroupCode='" & Replace(JobGroupCode, "'", "''") & "'")(0)
        For i As Integer = 0 To counts.Length - 1
            ' CInt throws on a non-numeric box. From txt_Leave, that lands in its Catch.
            dr(Frm_AdvImpactAnalysisHiring.CountColumns(i)) = CInt(counts(i).Text)
        Next
        ' Indexes 0-6 and 7-11 depend on the CountBoxNames order: seven applicant values, then
        ' five hire values.
        Dim applicants() As Integer = {CInt(counts(0).Text), CInt(counts(1).Text), CInt(counts(2).Text), CInt(counts(3).Text), CInt(counts(4).Text), CInt(counts(5).Text), CInt(counts(6).Text)}
        Dim hires() As Integer = {CInt(counts(7).Text), CInt(counts(8).Text), CInt(counts(9).Text), CInt(counts(10).Text), CInt(counts(11).Text)}
        ' results(15) holds 16 elements, 0 to 15, one for each ResultColumns entry. Because arrays
        ' are references, CalculateJGAnalysisForHiring can fill them in place.
        Dim results(15) As String
        CalculateJGAnalysisForHiring(applicants, hires, results)
        For i As Integer = 0 To 15
            dr(Frm_AdvImpactAnalysisHiring.ResultColumns(i)) = results(i)
        Next
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Recomputes a job group's tab when one of its count boxes is left: the derived counts
    ''' (male = total - female - sex unknown, minorities = sum of the race columns, non-minorities
    ''' = total - minorities - race unknown, whites = non-minorities), then shares, rates, most
    ''' favored groups, impact ratios against the most favored group and the tests, and saves them
    ''' in the row. A box that is not a number gets back its stored value.
    ''' </summary>
    Private Sub txt_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        log.Debug(">>")
        Try
            Dim txt As Control = CType(sender, Control)
            Dim p As Control = txt.Parent
            Dim names() As String = CountBoxNames()
            ' The box's grandparent Text must equal the row's JobGroupCode.
            Dim dr As DataRow = DSHiring.Tables(0).Select("JobGroupCode='" & Replace(p.Parent.Text, "'", "''") & "'")(0)
            If Not IsNumeric(txt.Text) Then
                MsgBox("This field must have a numeric value", MsgBoxStyle.OkOnly, "EVRAZO")
                ' The stored value comes from the row column at the same index as the box's name
                ' in CountBoxNames. A name not in that list gives index -1, which throws and is
                ' logged.
                txt.Focus()
                txt.Text = dr(Frm_AdvImpactAnalysisHiring.CountColumns(Array.IndexOf(names, txt.Name)))
                CType(txt, TextBox).SelectAll()
                log.Debug("<<")
                Exit Sub
            End If
            Dim c As Func(Of String, Control) = Function(n) p.Controls(n)
            Dim v As Func(Of String, Integer) = Function(n) CInt(p.Controls(n).Text)
            ' The form is marked dirty only when the text differs from the stored value, so
            ' leaving a box unchanged never sets the flag.
            If dr(Frm_AdvImpactAnalysisHiring.CountColumns(Array.IndexOf(names, txt.Name))).ToString <> txt.Text Then Adv_ImpactAnalysisHiring = True
            Dim races() As String = {"Whites", "Blacks", "Hisp", "AsianPI", "NativeHawaiian", "Native", "TwoorMore"}
            Dim apps() As String = {txt_Whites_Applicant_Name, txt_Blacks_Applicant_Name, txt_Hisp_Applicant_Name, txt_AsianPI_Applicant_Name, txt_NativeHawaiian_Applicant_Name, txt_Native_Applicant_Name, txt_TwoorMore_Applicant_Name}
            Dim hires() As String = {txt_Whites_ExtHire_Name, txt_Blacks_ExtHire_Name, txt_Hisp_ExtHire_Name, txt_AsianPI_ExtHire_Name, txt_NativeHawaiian_ExtHire_Name, txt_Native_ExtHire_Name, txt_TwoorMore_ExtHire_Name}

            ' The order matters: minorities (145) must be set before non-minorities (146) reads
            ' them. Example: total 50, female 20, sex unknown 5 gives male 25. Blacks 4, Hisp 3,
            ' Asian 2 give minorities 9. Race unknown 6 gives non-minorities 50-9-6 = 35, and
            ' whites 35.
            c(lbl_Male_Applicant_Name).Text = v(txt_Total_Applicant_Name) - v(txt_Female_Applicant_Name) - v(txt_Sunknown_Applicant_Name)
            ' Skip(1) leaves out Whites, the derived first entry, so old white counts never feed
            ' the minority sum.
            c(txt_Min_Applicant_Name).Text = apps.Skip(1).Sum(Function(n) v(n))
            c(txt_NonMin_Applicant_Name).Text = v(txt_Total_Applicant_Name) - v(txt_Min_Applicant_Name) - v(txt_RUnknown_Applicant_Name)
            c(txt_Whites_Applicant_Name).Text = c(txt_NonMin_Applicant_Name).Text
            c(lbl_Male_ExtHire_Name).Text = v(txt_Total_ExtHire_Name) - v(txt_Female_ExtHire_Name)
            c(txt_Min_ExtHire_Name).Text = hires.Skip(1).Sum(Function(n) v(n))
            ' Hires have no unknown columns, so non-minority hires are simply total minus minority
            ' hires.
            c(txt_NonMin_ExtHire_Name).Text = v(txt_Total_ExtHire_Name) - v(txt_Min_ExtHire_Name)
            c(txt_Whites_ExtHire_Name).Text = c(txt_NonMin_ExtHire_Name).Text

            ' Each name is mapped to the control with that name in the same panel. The controls,
            ' in CountColumns order, write both the counts and the 16 results into the row.
            fill_data_datarow(p.Parent.Text, names.Select(c).ToArray())
            Dim resultLabels() As String = {lbl_Male_ApplicantPool_Name, lbl_female_ApplicantPool_Name, lbl_NonMin_ApplicantPool_Name, lbl_Min_ApplicantPool_Name, lbl_Runknown_ApplicantPool_Name,
                                            lbl_Total_RtHire_Name, lbl_Male_RtHire_Name, lbl_Female_RtHire_Name, lbl_Sunknowne_RtHire_Name, lbl_NonMin_RtHire_Name, lbl_Min_RtHire_Name}
            ' Only the first 11 results go back to labels here. Later labels are computed directly
            ' from the boxes.
            For i As Integer = 0 To resultLabels.Length - 1
                c(resultLabels(i)).Text = dr(Frm_AdvImpactAnalysisHiring.ResultColumns(i))
            Next

            Dim total As String = c(txt_Total_Applicant_Name).Text, totalHires As String = c(txt_Total_ExtHire_Name).Text
            Dim maleA As String = c(lbl_Male_Applicant_Name).Text, femA As String = c(txt_Female_Applicant_Name).Text
            Dim maleH As String = c(lbl_Male_ExtHire_Name).Text, femH As String = c(txt_Female_ExtHire_Name).Text
            Dim nmA As String = c(txt_NonMin_Applicant_Name).Text, minA As String = c(txt_Min_Applicant_Name).Text
            Dim nmH As String = c(txt_NonMin_ExtHire_Name).Text, minH As String = c(txt_Min_ExtHire_Name).Text
            c(lbl_Sunknown_ApplicantPool_Name).Text = AAPFunctions.Percentage(total, c(txt_Sunknown_Applicant_Name).Text)
            c(lbl_MostFavored_MaleFemale_Name).Text = AAPFunctions.MostFavored(maleA, femA, maleH, femH, True)
            c(lbl_MostFavored_WhitesMinorities_Name).Text = AAPFunctions.MostFavored(nmA, minA, nmH, minH, False)
            c(lbl_Female_ImpctRatio_Name).Text = AAPFunctions.ImpactRatioMostFavored(maleA, femA, maleH, femH, True)
            c(lbl_Min_ImpctRatio_Name).Text = AAPFunctions.ImpactRatioMostFavored(nmA, minA, nmH, minH, False)
            ' The sex test uses only applicants of known sex (50-5 = 45 in the example above). The
            ' race test at 171 removes race unknown instead.
            c(lbl_Female_StdDev_Name).Text = AAPFunctions.TwoStandardDeviationTestMostFavored(v(txt_Total_Applicant_Name) - v(txt_Sunknown_Applicant_Name), maleA, femA, totalHires, maleH, femH, True)
            c(lbl_Min_StdDev_Name).Text = AAPFunctions.TwoStandardDeviationTestMostFavored(v(txt_Total_Applicant_Name) - v(txt_RUnknown_Applicant_Name), nmA, minA, totalHires, nmH, minH, False)
            c(lbl_Female_FisherExactTest_Name).Text = AAPFunctions.FisherExactProbabilityTest(total, maleA, femA, maleH, femH, c(lbl_Female_ImpctRatio_Name).Text, c(lbl_Female_StdDev_Name).Text, True)
            c(lbl_Min_FisherExactTest_Name).Text = AAPFunctions.FisherExactProbabilityTest(total, nmA, minA, nmH, minH, c(lbl_Min_ImpctRatio_Name).Text, c(lbl_Min_StdDev_Name).Text, False)

            ' Each race is compared with the most favored race group (W, B, H, A, P, N, T).
            Dim a() As String = apps.Select(Function(n) c(n).Text).ToArray(), h() As String = hires.Select(Function(n) c(n).Text).ToArray()
            Dim ratios As Group = AAPFunctions.ImpactRatioMostFavoredWBHAPNT(a(0), a(1), a(2), a(3), a(4), a(5), a(6), h(0), h(1), h(2), h(3), h(4), h(5), h(6))
            Dim ratio() As String = {ratios.WValue, ratios.BValue, ratios.HValue, ratios.AValue, ratios.PValue, ratios.NValue, ratios.TValue}
            ' The values these four variables hold after MostFavoredWBHAPNT and
            ' MostFavored_ValuesFor_FisherExactTest are the most favored group's pool and hires.
            ' Every race in the loop is tested against them.
            Dim mfPool As Integer = Integer.MinValue, mfHires As Integer = Integer.MinValue, mfPoolFisher As Integer, mfHiresFisher As Integer
            c(lbl_MostFavored_BHAPNT_Name).Text = AAPFunctions.MostFavoredWBHAPNT(a(0), a(1), a(2), a(3), a(4), a(5), a(6), h(0), h(1), h(2), h(3), h(4), h(5), h(6), mfPool, mfHires)
            AAPFunctions.MostFavored_ValuesFor_FisherExactTest(mfPoolFisher, mfHiresFisher, c(lbl_MostFavored_BHAPNT_Name).Text, a(0), h(0), a(1), h(1), a(2), h(2), a(3), h(3), a(4), h(4), a(5), h(5), a(6), h(6))
            ' Index i lines up races, a, h and ratio in W, B, H, A, P, N, T order. Labels are
            ' found by built names, so a renamed label makes c return Nothing and the loop throws.
            For i As Integer = 0 To 6
                Dim r As String = races(i)
                ' Pool shares divide by the full total, including race unknown, while the
                ' deviation test at 187 excludes it.
                c("lbl_" & r & "_ApplicantPool").Text = AAPFunctions.Percentage(total, a(i))
                c("lbl_" & r & "_RtHire").Text = AAPFunctions.RateofSubmission(a(i), h(i))
                c("lbl_" & r & "_ImpctRatio").Text = ratio(i)
                c("lbl_" & r & "_StdDev").Text = AAPFunctions.TwoStandardDeviationTest(v(txt_Total_Applicant_Name) - v(txt_RUnknown_Applicant_Name), mfPool, a(i), totalHires, mfHires, h(i))
                c("lbl_" & r & "_FisherExactTest").Text = AAPFunctions.FisherExactProbabilityTest(total, mfPoolFisher, a(i), mfHiresFisher, h(i), ratio(i), c("lbl_" & r & "_StdDev").Text, False)
            Next
            ' Rate labels are colored against the three most favored results shown above.
            AAPFunctions.Change_Color_RtHire(c(lbl_Male_RtHire_Name), c(lbl_Female_RtHire_Name), c(lbl_NonMin_RtHire_Name), c(lbl_Min_RtHire_Name),
                                             c(lbl_Whites_RtHire_Name), c(lbl_Blacks_RtHire_Name), c(lbl_Hisp_RtHire_Name), c(lbl_AsianPI_RtHire_Name), c(lbl_NativeHawaiian_RtHire_Name), c(lbl_Native_RtHire_Name), c(lbl_TwoorMore_RtHire_Name),
                                             c(lbl_MostFavored_MaleFemale_Name).Text, c(lbl_MostFavored_WhitesMinorities_Name).Text, c(lbl_MostFavored_BHAPNT_Name).Text)
        Catch ex As Exception
            ' Any failure leaves the tab partly updated and the row holding whatever was written
            ' before the error.
            log.Error("", ex)
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>An impact ratio below 80% is shown in red, any other value (or N/A) in black.</summary>
    Private Sub Change_Color(ByVal Sender As Label)
        ' For example, "79.5%" becomes 79.5 and shows red, "80%" shows black, and "N/A" is not
        ' numeric and shows black.
        Dim ratio As String = Replace(Sender.Text, "%", "")
        Sender.ForeColor = If(IsNumeric(ratio) AndAlso CDbl(ratio) < 80, Color.Red, Color.Black)
    End Sub

    Private Sub lbl_Female_ImpctRatio_TextChanged(sender As Object, e As EventArgs)
        ' sender is converted to Label implicitly, so a sender of another type throws
        ' InvalidCastException.
        Change_Color(sender)
    End Sub

    Private Sub lbl_Min_ImpctRatio_TextChanged(sender As Object, e As EventArgs)
        Change_Color(sender)
    End Sub

    ''' <summary>Previous step: step 6, prior year analysis.</summary>
    Private Sub PictureBox4_Click(sender As Object, e As EventArgs) Handles PictureBox4.Click
        log.Debug(">>")
        ' Taking focus first lets the active box's Leave run, so recalculated values and the dirty
        ' flag are current when GoToStep checks them.
        PictureBox4.Focus()
        GoToStep(New Frm_PriorYearAnalysis)
        log.Debug("<<")
    End Sub

    ''' <summary>Next step: step 8, promotions. Warns once when a group has more hires than applicants.</summary>
    Private Sub PictureBox5_Click(sender As Object, e As EventArgs) Handles PictureBox5.Click
        log.Debug(">>")
        PictureBox5.Focus()
        ' This runs before GoToStep, so its message appears ahead of the save prompt.
        Frm_AdvImpactAnalysisHiring.CheckHires(DSHiring)
        GoToStep(New Frm_ImpactAnalysisPromotionStep8)
        log.Debug("<<")
    End Sub

    ''' <summary>Offers to save unsaved changes, then replaces this form by the given step in the same MDI parent.</summary>
    Private Sub GoToStep(ByVal nextForm As Form)
        ' AndAlso skips the prompt when nothing changed. Answering No closes the form without
        ' writing the table, so the edits are lost.
        If Adv_ImpactAnalysisHiring AndAlso MsgBox("You have made changes to your AAP. Do you want to save them?", MsgBoxStyle.YesNo, "EVRAZO") = MsgBoxResult.Yes Then
            Impact_HiringCon.UPDATE_DATASET(DSHiring.Tables(0))
            Adv_ImpactAnalysisHiring = False
        End If
        ' MdiParent is copied before Close, while this form's parent is still set, and the new
        ' step is shown only after this one closes.
        nextForm.MdiParent = Me.MdiParent
        Me.Close()
        nextForm.Show()
    End Sub

End Class
