' Resets the hiring figures for every job-group tab and opens the two hiring report forms. The
' clear handler walks the tabs in pnlMain and finds each tab's row in the shared DSHiring table by
' job group code. It writes zeros and "N/A" into that row through the class-level DRHiring field,
' then copies the row values into text boxes found by position and runs txt_Leave. The report
' handlers check for an image file under the startup folder before creating a report form as an
' MDI sibling. Their errors are shown either as a Crystal Reports install prompt or as the logged
' exception message.
Imports System.Data.SqlClient
Imports EVRAZO.FUNCTIONS.AAP_Functions

Partial Public Class Frm_AdvImpactAnalysisHiring
    Inherits MDIChild

#Region "Start Up"

#End Region

#Region "Code to clear all activities"

    ''' <summary>
    ''' Each child control of pnlMain is treated as one tab, and its Text is the job group code used
    ''' to find its data row. The row is updated before any text box is touched, so every box is
    ''' filled from a value that has just been set and never from DBNull. If pnlMain has no
    ''' controls, nothing is reset and the flag below is not set.
    ''' </summary>
    Private Sub PictureBoxClearAllActivity_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBoxClearAllActivity.Click
        log.Debug(">>")
        Dim jobGroupCode As String = ""
        For Each tabItem As Control In pnlMain.Controls
            ' Set on every pass, but only from inside the loop, so it stays unchanged when there
            ' are no tabs.
            Adv_ImpactAnalysisHiring = True
            jobGroupCode = tabItem.Text
            ' Single quotes are doubled so the code stays one string literal in the filter: a code
            ' A'B becomes 'A''B'. The empty sort string keeps the table's default order, and (0)
            ' takes the first match. If no row matches, indexing the empty result throws before
            ' anything on that tab changes.
            DRHiring = DSHiring.Tables(0).Select("JobGroupCode = '" & Replace(jobGroupCode, "'", "''") & "'", "")(0)
            ' Stamps the cleared row with the period currently held in Period_id.
            DRHiring("PeriodID") = Period_id
            ' Count columns are reset to the number 0, while the derived columns further down are
            ' set to text.
            DRHiring("Applicant_Job_Total") = 0
            DRHiring("Applicant_Job_Male") = 0
            DRHiring("Applicant_Job_Female") = 0
            DRHiring("Applicant_Job_SexUnknown") = 0
            DRHiring("Applicant_Job_NonMinorities") = 0
            DRHiring("Applicant_Job_Minorities") = 0
            DRHiring("Applicant_Job_RaceUnknown") = 0
            DRHiring("External_Hires_Total") = 0
            DRHiring("External_Hires_Males") = 0
            DRHiring("External_Hires_Female") = 0
            DRHiring("External_Hires_NonMinorities") = 0
            DRHiring("External_Hires_Minorities") = 0
            DRHiring("External_Hires_RaceUnknown") = 0
            ' Per-race applicant counts come first, then the matching per-race hire counts, in the
            ' same race order.
            DRHiring("Applicant_BlackorAfricanAmerican_B_1") = 0
            DRHiring("Applicant_HispanicorLatino_H_1") = 0
            DRHiring("Applicant_AsianPacificIslander_A_1") = 0
            DRHiring("Applicant_NativeHawaiian_I_1") = 0
            DRHiring("Applicant_AmericanIndian_AlaskanNative_N_1") = 0
            DRHiring("Applicant_TwoorMoreRaces_T_1") = 0
            DRHiring("Hire_BlackorAfricanAmerican_B_1") = 0
            DRHiring("Hire_HispanicorLatino_H_1") = 0
            DRHiring("Hire_AsianPacificIslander_A_1") = 0
            DRHiring("Hire_NativeHawaiian_I_1") = 0
            DRHiring("Hire_AmericanIndian_AlaskanNative_N_1") = 0
            DRHiring("Hire_TwoorMoreRaces_T_1") = 0
            ' Pool shares, hire rates, adverse impact and standard deviation are set to "N/A"
            ' rather than 0. These columns must therefore accept text, or the assignment would
            ' throw.
            DRHiring("Applicant_Pool_Male") = "N/A"
            DRHiring("Applicant_Pool_Females") = "N/A"
            DRHiring("Applicant_Pool_NonMinorities") = "N/A"
            DRHiring("Applicant_Pool_Minorities") = "N/A"
            DRHiring("Applicant_Pool_RaceUnknown") = "N/A"
            DRHiring("Rate_of_Hire_Total") = "N/A"
            DRHiring("Rate_of_Hire_Male") = "N/A"
            DRHiring("Rate_of_Hire_Female") = "N/A"
            DRHiring("Rate_of_Hire_SexUnknown") = "N/A"
            DRHiring("Rate_of_Hire_NonMinorities") = "N/A"
            DRHiring("Rate_of_Hire_Minorities") = "N/A"
            DRHiring("Rate_of_Hire_RaceUnknown") = "N/A"
            DRHiring("Adverse_impct_White") = "N/A"
            DRHiring("Adverse_impct_Minorities") = "N/A"
            DRHiring("Standard_deviation_white") = "N/A"
            DRHiring("Standard_deviation_Minorities") = "N/A"

            ' Every box is taken by its position in the Controls collection of the tab's first
            ' child, which is cast to a DotNetBar TabControlPanel. The indices depend on the order
            ' in which the controls were added to that panel, so reordering them silently fills
            ' the wrong boxes. If the first child is some other type, the cast throws.
            Dim txtApplicantJobTotal As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(13)
            Dim txtApplicantJobMale As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(14)
            Dim txtApplicantJobFemale As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(15)
            Dim txtApplicantJobSexUnknown As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(16)
            Dim txtApplicantJobNonMinorities As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(17)
            Dim txtApplicantJobMinorities As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(18)
            Dim txtApplicantJobRaceUnknown As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(19)
            ' The per-race applicant boxes sit 7 positions apart: 52, 59, 66, 73, 80, 87. Each
            ' matching hire box is one position later: 53, 60, 67, 74, 81, 88.
            Dim txtApplicantBlack As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(52)
            Dim txtApplicantHispanic As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(59)
            Dim txtApplicantAsian As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(66)
            Dim txtApplicantHawaiian As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(73)
            Dim txtApplicantAmericanIndian As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(80)
            Dim txtApplicantTwoOrMore As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(87)
            Dim txtHiresTotal As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(20)
            Dim txtHiresMale As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(21)
            Dim txtHiresFemale As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(22)
            Dim txtHiresNonMinorities As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(23)
            Dim txtHiresMinorities As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(24)
            Dim txtHireBlack As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(53)
            Dim txtHireHispanic As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(60)
            Dim txtHireAsian As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(67)
            Dim txtHireHawaiian As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(74)
            Dim txtHireAmericanIndian As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(81)
            Dim txtHireTwoOrMore As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(88)
            Dim txtPoolMale As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(25)
            Dim txtPoolFemale As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(26)
            Dim txtPoolNonMinorities As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(27)
            Dim txtPoolMinorities As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(28)
            Dim txtPoolRaceUnknown As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(29)
            Dim txtRateTotal As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(30)
            Dim txtRateMale As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(31)
            Dim txtRateFemale As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(32)
            ' Position 33 is skipped. Rate_of_Hire_SexUnknown, Rate_of_Hire_RaceUnknown and
            ' External_Hires_RaceUnknown are reset in the row, but none of them is copied to a box
            ' here.
            Dim txtRateNonMinorities As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(34)
            Dim txtRateMinorities As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(35)
            Dim txtAdverseWhite As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(36)
            Dim txtAdverseMinorities As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(37)
            Dim txtStdDevWhite As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(38)
            Dim txtStdDevMinorities As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(39)
            ' These two boxes have no backing column and are given the literal "N/A" below.
            Dim txtNotApplicable1 As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(43)
            Dim txtNotApplicable2 As Control = CType(tabItem.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls(44)

            ' CStr turns the numeric 0 into "0" and passes the "N/A" strings through unchanged.
            txtApplicantJobTotal.Text = CStr(DRHiring("Applicant_Job_Total"))
            txtApplicantJobMale.Text = CStr(DRHiring("Applicant_Job_Male"))
            txtApplicantJobFemale.Text = CStr(DRHiring("Applicant_Job_Female"))
            txtApplicantJobSexUnknown.Text = CStr(DRHiring("Applicant_Job_SexUnknown"))
            txtApplicantJobNonMinorities.Text = CStr(DRHiring("Applicant_Job_NonMinorities"))
            txtApplicantJobMinorities.Text = CStr(DRHiring("Applicant_Job_Minorities"))
            txtApplicantJobRaceUnknown.Text = CStr(DRHiring("Applicant_Job_RaceUnknown"))
            txtHiresTotal.Text = CStr(DRHiring("External_Hires_Total"))
            txtHiresMale.Text = CStr(DRHiring("External_Hires_Males"))
            txtHiresFemale.Text = CStr(DRHiring("External_Hires_Female"))
            txtHiresNonMinorities.Text = CStr(DRHiring("External_Hires_NonMinorities"))
            txtHiresMinorities.Text = CStr(DRHiring("External_Hires_Minorities"))
            txtPoolMale.Text = CStr(DRHiring("Applicant_Pool_Male"))
            txtPoolFemale.Text = CStr(DRHiring("Applicant_Pool_Females"))
            txtPoolNonMinorities.Text = CStr(DRHiring("Applicant_Pool_NonMinorities"))
            txtPoolMinorities.Text = CStr(DRHiring("Applicant_Pool_Minorities"))
            txtPoolRaceUnknown.Text = CStr(DRHiring("Applicant_Pool_RaceUnknown"))
            txtRateTotal.Text = CStr(DRHiring("Rate_of_Hire_Total"))
            txtRateMale.Text = CStr(DRHiring("Rate_of_Hire_Male"))
            txtRateFemale.Text = CStr(DRHiring("Rate_of_Hire_Female"))
            txtRateNonMinorities.Text = CStr(DRHiring("Rate_of_Hire_NonMinorities"))
            txtRateMinorities.Text = CStr(DRHiring("Rate_of_Hire_Minorities"))
            txtAdverseWhite.Text = CStr(DRHiring("Adverse_impct_White"))
            txtAdverseMinorities.Text = CStr(DRHiring("Adverse_impct_Minorities"))
            txtStdDevWhite.Text = CStr(DRHiring("Standard_deviation_white"))
            txtStdDevMinorities.Text = CStr(DRHiring("Standard_deviation_Minorities"))
            txtNotApplicable1.Text = "N/A"
            txtNotApplicable2.Text = "N/A"
            txtApplicantBlack.Text = CStr(DRHiring("Applicant_BlackorAfricanAmerican_B_1"))
            txtApplicantHispanic.Text = CStr(DRHiring("Applicant_HispanicorLatino_H_1"))
            txtApplicantAsian.Text = CStr(DRHiring("Applicant_AsianPacificIslander_A_1"))
            txtApplicantHawaiian.Text = CStr(DRHiring("Applicant_NativeHawaiian_I_1"))
            txtApplicantAmericanIndian.Text = CStr(DRHiring("Applicant_AmericanIndian_AlaskanNative_N_1"))
            txtApplicantTwoOrMore.Text = CStr(DRHiring("Applicant_TwoorMoreRaces_T_1"))
            txtHireBlack.Text = CStr(DRHiring("Hire_BlackorAfricanAmerican_B_1"))
            txtHireHispanic.Text = CStr(DRHiring("Hire_HispanicorLatino_H_1"))
            txtHireAsian.Text = CStr(DRHiring("Hire_AsianPacificIslander_A_1"))
            txtHireHawaiian.Text = CStr(DRHiring("Hire_NativeHawaiian_I_1"))
            txtHireAmericanIndian.Text = CStr(DRHiring("Hire_AmericanIndian_AlaskanNative_N_1"))
            txtHireTwoOrMore.Text = CStr(DRHiring("Hire_TwoorMoreRaces_T_1"))
            ' Calls the leave handler directly with the applicant-total box as sender. Whatever
            ' that handler does after an edit of that box then also runs after the reset, once per
            ' tab.
            txt_Leave(txtApplicantJobTotal, New EventArgs())
        Next
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Swaps in the alternate button image while the pointer is over the clear button.
    ''' </summary>
    Private Sub PictureBoxClearAllActivity_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBoxClearAllActivity.MouseEnter
        log.Debug(">>")
        PictureBoxClearAllActivity.BackgroundImage = My.Resources.ClearAllActivity2
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Restores the normal button image when the pointer leaves, undoing the MouseEnter swap.
    ''' </summary>
    Private Sub PictureBoxClearAllActivity_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBoxClearAllActivity.MouseLeave
        log.Debug(">>")
        PictureBoxClearAllActivity.BackgroundImage = My.Resources.ClearAllActivity1
        log.Debug("<<")
    End Sub

#End Region

#Region "Report opening functions"

    ''' <summary>
    ''' Opens the summary hiring report using the report form's parameterless constructor. The
    ''' report form is created only when the image file is present in the images folder under the
    ''' application's startup path.
    ''' </summary>
    Private Sub ViewImpactAnalysisHiringSummaryToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewImpactAnalysisHiringSummaryToolStripMenuItem.Click
        log.Debug(">>")
        If System.IO.File.Exists(Application.StartupPath & "\\images\\blank.gif") Then
            Try
                Dim frmReport As New Frm_Impact_Analysis_Hiring_Report()
                ' Using this form's own MdiParent makes the report a sibling child window in the
                ' same MDI container, not a child of this form.
                frmReport.MdiParent = MdiParent
                frmReport.Show()
            Catch ex As Exception
                Dim errorMessage As String = ex.Message
                ' The install message is shown only when the error text is recognised as a Crystal
                ' Reports engine error. Any other exception is logged and its message is shown.
                If CrystalReportesEngineMessageError(errorMessage) Then
                    MsgBox(PleaseInstallTheCrystalReports(), MsgBoxStyle.OkOnly)
                Else
                    ' The full exception, including its stack trace, goes to the log, while the
                    ' user sees only the message text.
                    log.Error(ex.ToString())
                    MsgBox(errorMessage, MsgBoxStyle.OkOnly)
                End If
            End Try
        Else
            ' If the file is missing, no report form is created and the user is asked to restart.
            MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.", MsgBoxStyle.OkOnly)
        End If
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Follows the same file check, error routing and MDI placement as the summary handler. The
    ''' only difference is that it builds the report form with the constructor that takes the
    ''' argument 0.
    ''' </summary>
    Private Sub ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem.Click
        log.Debug(">>")
        If System.IO.File.Exists(Application.StartupPath & "\\images\\blank.gif") Then
            Try
                ' Unlike the summary handler, the report form is created with the argument 0
                ' passed to its constructor.
                Dim frmReport As New Frm_Impact_Analysis_Hiring_Report(0)
                frmReport.MdiParent = MdiParent
                frmReport.Show()
            Catch ex As Exception
                Dim errorMessage As String = ex.Message
                ' The same check as in the summary handler decides between the install prompt and
                ' showing the raw message.
                If CrystalReportesEngineMessageError(errorMessage) Then
                    MsgBox(PleaseInstallTheCrystalReports(), MsgBoxStyle.OkOnly)
                Else
                    log.Error(ex.ToString())
                    MsgBox(errorMessage, MsgBoxStyle.OkOnly)
                End If
            End Try
        Else
            ' Shows the same restart prompt as the summary handler when the image file is missing.
            MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.", MsgBoxStyle.OkOnly)
        End If
        log.Debug("<<")
    End Sub

#End Region

End Class
