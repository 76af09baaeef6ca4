Imports System.Reflection
Imports EVRAZO.FUNCTIONS

''' <summary>Step 1 (company and plan year) on a plan made by SUBDATABASE.</summary>
Public Class PreliminaryDataTests
    Inherits TestPlan

    Public Sub New()
        MyBase.New("Plan A")
    End Sub

    ''' <summary>
    ''' Sets the shared Frm_MDI state before the form is built: plan, period, and whether the plan
    ''' is new. It then shows the form so that Load runs. The caller disposes of it.
    ''' </summary>
    Private Function Open(ByVal newPlan As Boolean) As EVRAZO.Frm_PreliminaryData
        EVRAZO.Frm_MDI.DB_LOCATION = plan
        EVRAZO.Frm_MDI.Period_id = 1
        EVRAZO.Frm_MDI.New_AAP = newPlan
        Dim frm As New EVRAZO.Frm_PreliminaryData()
        frm.Show()
        Return frm
    End Function

    ''' <summary>
    ''' Values are matched to the five company boxes by position, so at least five must be given.
    ''' </summary>
    Private Shared Sub FillCompany(ByVal frm As Form, ByVal ParamArray values() As String)
        Dim names() As String = {"txt_CompanyName", "txt_CompanyAddress", "txt_CompanyCity", "txt_CompanyState", "txt_CompanyZipCode"}
        For i As Integer = 0 To names.Length - 1
            frm.Controls.Find(names(i), True).Single().Text = values(i)
        Next
    End Sub

    Private Shared Function Picker(ByVal frm As Form, ByVal name As String) As DateTimePicker
        Return CType(frm.Controls.Find(name, True).Single(), DateTimePicker)
    End Function

    <Fact>
    Public Sub Step1_company_and_plan_year_saved_are_the_report_header_and_last_year_of_the_next_plan()
        ' Using disposes in reverse order: the form first, then boxes. Any message raised while
        ' the form closes is still captured.
        Using boxes As New MsgBoxes(), frm As EVRAZO.Frm_PreliminaryData = Open(True)
            Assert.Equal("Plan A", frm.Controls.Find("lbl_AAPName", True).Single().Text)
            FillCompany(frm, "Acme Inc.", "1 Main St", "Springfield", "IL", "62701")
            Picker(frm, "dtp_AAPYearStarted").Value = #1/1/2023#
            Picker(frm, "dtp_AAPYearEnded").Value = #12/31/2023#
            Assert.True(frm.Save_Data())
            frm.Controls.Find("txt_CompanyCity", True).Single().Text = "Chicago"
            ' The second save updates the same company row, so the count below is 1, and the city
            ' reads back as Chicago.
            Assert.True(frm.Save_Data())
            Assert.Equal({"Your data has been successfully saved.", "Your data has been successfully saved."}, boxes.Texts)
        End Using
        Assert.Equal(1, New AAP_Functions(1, plan).Get_TblCompanyInfo_Count)
        Dim company As New AAPCOMPONENTS(1, plan)
        Assert.Equal({"Acme Inc.", "1 Main St", "Chicago", "IL", "62701"}, {company.CompanyName, company.CompanyAddress, company.CompanyCity, company.CompanyState, company.Companyzip})
        ' The plan-year dates come back as text, and CDate turns them into dates for comparison.
        Assert.Equal(#1/1/2023#, CDate(company.CompanyLastAAPYearstart))
        Assert.Equal(#12/31/2023#, CDate(company.CompanyLastAAPYearEnded))
        ' Opened again, the form shows what was saved.
        Using frm As EVRAZO.Frm_PreliminaryData = Open(False)
            Assert.Equal("Chicago", frm.Controls.Find("txt_CompanyCity", True).Single().Text)
            Assert.Equal(#12/31/2023#, Picker(frm, "dtp_AAPYearEnded").Value)
        End Using
        ' Next year's plan finds this one as its previous year.
        Assert.True(New EVRAZO.Frm_ImportPreviousYearGoal().CHECK_VALIDATE_PREVIOUS_AAP(plan, #12/31/2024#.ToShortDateString(), False))
    End Sub

    <Fact>
    Public Sub Step1_save_with_an_empty_required_field_is_refused_and_next_stays_on_step1()
        Using boxes As New MsgBoxes(), frm As EVRAZO.Frm_PreliminaryData = Open(True)
            ' A zip code of one space counts as empty, so the save is refused.
            FillCompany(frm, "Acme Inc.", "1 Main St", "Springfield", "IL", " ")
            Assert.False(frm.Save_Data())
            ' PictureBox5 moves to the next step. With unsaved changes, the form first asks about
            ' saving, then refuses to move on and stays open.
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm.Controls.Find("PictureBox5", True).Single(), {EventArgs.Empty})
            Assert.Equal({"Please enter the company name, address, city, state and zip code.",
                          "You have made changes to your AAP. Do you want to save them?",
                          "Please complete and save the company information before going to the next step."}, boxes.Texts)
            Assert.False(frm.IsDisposed)
        End Using
        ' Neither the refused save nor the refused move wrote a company row.
        Assert.Equal(0, New AAP_Functions(1, plan).Get_TblCompanyInfo_Count)
    End Sub
End Class
