Imports EVRAZO.FUNCTIONS

''' <summary>
''' Step 1: the company and the plan year (tblCompanyInfo of the period), which every report
''' header prints through AAPCOMPONENTS; step 2 opens once this row exists.
''' </summary>
Public Class Frm_PreliminaryData
    ''' <summary>
    ''' True once any field changes after loading or after the last successful save.
    ''' Save_Before_Leaving reads it to decide whether to offer a save.
    ''' </summary>
    Dim Value_Status As Boolean
    Private log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Frm_PreliminaryData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loads the log4net settings from the application configuration each time the form opens.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Me.WindowState = FormWindowState.Maximized
        Try
            Hover_Images(Nothing, pictureBoxSave)
            lbl_AAPName.Text = New AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION).Get_AAPName()
            ' These defaults are January 1 and December 31 of the current year. Fill_Data replaces
            ' each one only when the saved text is a valid date.
            dtp_AAPYearStarted.Value = New Date(Today.Year, 1, 1)
            dtp_AAPYearEnded.Value = New Date(Today.Year, 12, 31)
            ' A new plan starts empty; an opened one (Fill_Data) or a revisit shows what is saved.
            If Not Frm_MDI.New_AAP OrElse Frm_OpenExistingAAP.Fill_Data Then Fill_Data()
            ' Both flags are cleared, so a later load of this form for the same plan fills the
            ' fields from what is saved.
            Frm_MDI.New_AAP = False
            Frm_OpenExistingAAP.Fill_Data = False
        Catch ex As Exception
            log.Error("", ex)
        End Try
        ' Reset after filling, because Fill_Data's writes fire TextChanged and ValueChanged, and
        ' those would otherwise mark the untouched form as changed.
        Value_Status = False
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Copies the period's company row into the fields. AAPCOMPONENTS supplies the address and
    ''' dates, and AAP_Functions supplies the logo path.
    ''' </summary>
    Private Sub Fill_Data()
        Dim company As New AAPCOMPONENTS(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
        txt_CompanyName.Text = company.CompanyName
        txt_CompanyAddress.Text = company.CompanyAddress
        txt_CompanyCity.Text = company.CompanyCity
        txt_CompanyState.Text = company.CompanyState
        txt_CompanyZipCode.Text = company.Companyzip
        ' The IsDate checks keep the year defaults when a stored date is empty or not a date.
        If IsDate(company.CompanyLastAAPYearstart) Then dtp_AAPYearStarted.Value = CDate(company.CompanyLastAAPYearstart)
        If IsDate(company.CompanyLastAAPYearEnded) Then dtp_AAPYearEnded.Value = CDate(company.CompanyLastAAPYearEnded)
        txt_LogoPath.Text = New AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION).CompanyLogoPath
    End Sub

    ''' <summary>
    ''' Writes the company row of the period, adding it when the plan has none yet. The dates are
    ''' kept as short date text, which the reports read back with CDate.
    ''' </summary>
    Public Function Save_Data() As Boolean
        log.Debug(">>")
        ' The values are trimmed, so a field of only spaces counts as empty. The logo path is
        ' optional.
        If Trim(txt_CompanyName.Text) = "" OrElse Trim(txt_CompanyAddress.Text) = "" OrElse Trim(txt_CompanyCity.Text) = "" _
            OrElse Trim(txt_CompanyState.Text) = "" OrElse Trim(txt_CompanyZipCode.Text) = "" Then
            MsgBox("Please enter the company name, address, city, state and zip code.", MsgBoxStyle.Exclamation, "EVRAZO")
            Return False
        End If
        ' Parameters are positional. The order here matches both the UPDATE (PeriodID last, in its
        ' WHERE) and the INSERT (PeriodID as the last column).
        Dim values() As Object = {Trim(txt_CompanyName.Text), Trim(txt_CompanyAddress.Text), Trim(txt_CompanyCity.Text),
            Trim(txt_CompanyState.Text), Trim(txt_CompanyZipCode.Text), dtp_AAPYearStarted.Value.ToShortDateString(),
            dtp_AAPYearEnded.Value.ToShortDateString(), Trim(txt_LogoPath.Text), Frm_MDI.Period_id}
        ' Because of OrElse, the INSERT runs only when the UPDATE call returns False. This is how
        ' the first save of a plan adds its row.
        Dim saved As Boolean = Execute("UPDATE tblCompanyInfo SET Company_Name=?, Company_Address=?, Company_City=?, Company_State=?, Company_ZipCode=?, LastAAPYearStarted=?, LastAAPYearEnded=?, Company_LogoPath=? WHERE PeriodID=?", values) _
            OrElse Execute("INSERT INTO tblCompanyInfo (Company_Name, Company_Address, Company_City, Company_State, Company_ZipCode, LastAAPYearStarted, LastAAPYearEnded, Company_LogoPath, PeriodID) VALUES (?,?,?,?,?,?,?,?,?)", values)
        If saved Then
            ' Cleared only on success, so a failed save still prompts before leaving.
            Value_Status = False
            MsgBox("Your data has been successfully saved.", 64, "EVRAZO")
        Else
            MsgBox("Your data could not be saved.", MsgBoxStyle.Critical, "EVRAZO")
        End If
        log.Debug("<<")
        Return saved
    End Function

    ''' <summary>
    ''' One handler marks the form as changed for every editable text box and date picker.
    ''' </summary>
    Private Sub Field_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles txt_CompanyName.TextChanged, txt_CompanyAddress.TextChanged, txt_CompanyCity.TextChanged, txt_CompanyState.TextChanged, txt_CompanyZipCode.TextChanged, txt_LogoPath.TextChanged, dtp_AAPYearStarted.ValueChanged, dtp_AAPYearEnded.ValueChanged
        Value_Status = True
    End Sub

    Private Sub pictureBoxSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictureBoxSave.Click
        log.Debug(">>")
        Try
            ' The result is not needed here, because Save_Data shows its own success or failure
            ' message.
            Save_Data()
        Catch ex As Exception
            log.Error("", ex)
        End Try
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictureBoxBrowse.Click
        log.Debug(">>")
        ' Only the path is stored. Setting it fires TextChanged and marks the form as changed.
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then txt_LogoPath.Text = OpenFileDialog1.FileName
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Next asks to save unsaved changes, then opens step 2 only once the company row exists, as
    ''' the GoTo menu requires.
    ''' </summary>
    Private Sub PictureBox5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox5.Click
        log.Debug(">>")
        Try
            ' The result of the save prompt is ignored. The row count below decides whether step 2
            ' opens, even if the user declined to save.
            Save_Before_Leaving(Value_Status, AddressOf Save_Data)
            If New AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION).Get_TblCompanyInfo_Count = 0 Then
                MsgBox("Please complete and save the company information before going to the next step.", MsgBoxStyle.Exclamation, "EVRAZO")
            Else
                Go_To(New Frm_EmployeeDatabase)
            End If
        Catch ex As Exception
            log.Error("", ex)
        End Try
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxInformation_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictureBoxInformation.Click
        ' Relative path of this step's help page.
        Show_Help("Pages\Completing Step 1 (The Preliminary Data).htm")
    End Sub

    Private Sub LinkLabelStep_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        ' The clicked step label is passed on as sender for Frm_MDI to act on.
        Frm_MDI.GoToStep(sender)
    End Sub

    Private Sub LinkLabelStep_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        Frm_MDI.DrawBorder(sender, e)
    End Sub
End Class
