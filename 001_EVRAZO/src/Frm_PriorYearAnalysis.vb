Imports EVRAZO.FUNCTIONS
Imports EVRAZO.REGISTRY
Imports EVRAZO_CONNECTION
Imports log4net

''' <summary>
''' Step 6: progress on last year's placement goals, one TblPriorYearProgressReport row per job group.
''' Expected placements are goal × total placements; a goal is met (1) when the actual placements reach them.
''' </summary>
Public Class Frm_PriorYearAnalysis
    ''' <summary>
    ''' Bound to the period and database current when the form is created, and disposed when the
    ''' form closes.
    ''' </summary>
    Dim AAPFunctions As New AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    Dim _PeriodID As Integer = Frm_MDI.Period_id
    Dim DB_LOCATION As String = Frm_MDI.DB_LOCATION
    ''' <summary>
    ''' Grid source. Its columns are added without a type, so they are String columns, and numbers
    ''' written into them are stored as text.
    ''' </summary>
    Dim dtProgress As New DataTable("TblPriorYearProgressReport")
    ''' <summary>Goals previewed by Frm_ImportPreviousYearGoalValue (JobGroupCode, PlacementGoalFemale, PlacementGoalMinority), or Nothing.</summary>
    Dim dtImport As DataTable
    Dim Value_Status As Boolean = False
    ''' <summary>
    ''' This order sets the grid columns after JobGroupCode and JobGroupName, the defaults passed to
    ''' Rows.Add, and the INSERT column and parameter order.
    ''' </summary>
    Private ReadOnly Saved_Columns() As String = {"FemPlacementGoal", "MinPlacementGoal", "FemActualPlacement", "MinActualPlacement", "FemMetGoal", "MinMetGoal",
        "FemExpectedPlacement", "MinExpectedPlacement", "TotalPlacement"}
    ''' <summary>
    ''' The columns the user edits. Only changes to these trigger the recalculation and validation.
    ''' </summary>
    Private ReadOnly Input_Columns() As String = {"TotalPlacement", "FemPlacementGoal", "FemActualPlacement", "MinPlacementGoal", "MinActualPlacement"}
    Private log As ILog = LogManager.GetLogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal dt As DataTable)
        InitializeComponent()
        dtImport = dt
    End Sub

    Private Sub Frm_PriorYearAnalysis_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Me.WindowState = FormWindowState.Maximized
        Hover_Images(Nothing, pictureBoxImport, pictureBoxSave, pictureBoxViewReport)
        ' With renewal status set, the report button stays disabled.
        If AAP_Registry.RenewStatus = True Then
            pictureBoxViewReport.Enabled = False
        End If
        Try
            lbl_AAPName.Text = AAPFunctions.Get_AAPName
            dtProgress.Columns.Add("JobGroupCode")
            dtProgress.Columns.Add("JobGroupName")
            For Each column As String In Saved_Columns
                dtProgress.Columns.Add(column)
            Next
            Dim conn As New DB_CONNECTION(DB_LOCATION)
            conn.command_text("SELECT * FROM TblPriorYearProgressReport WHERE PeriodID=?", True)
            conn.add_parameter(_PeriodID)
            Dim saved As DataTable = conn.execute_dataset("TblPriorYearProgressReport").Tables(0)
            ' A job group without a saved row starts with no goals and no placements.
            For Each jobGroup As DataRow In AAPFunctions.distinct_empjobgroupcodeData.Tables(0).Rows
                Dim code As String = jobGroup("Emp_JobGroupCode").ToString
                ' Values are positional. After the code and name come the nine Saved_Columns: both
                ' goals "None", then zeros for the actual, met, expected and total columns.
                Dim row As DataRow = dtProgress.Rows.Add(code, AAPFunctions.get_TblJobGroups_Record(code), "None", "None", 0, 0, 0, 0, 0, 0, 0)
                ' Apostrophes are doubled for the Select filter syntax. If several saved rows
                ' share a code, the last one wins.
                For Each savedRow As DataRow In saved.Select("JobGroupCode='" & code.Replace("'", "''") & "'")
                    For Each column As String In Saved_Columns
                        Dim value As Object = savedRow(column)
                        ' A null keeps the default. Goals are copied as text (they may be "None"),
                        ' while every other value goes through CSng, and one that cannot convert
                        ' throws into the Catch below.
                        row(column) = If(IsDBNull(value), row(column), If(column.EndsWith("PlacementGoal"), value, CSng(value)))
                    Next
                Next
            Next
            ' Attached only after the saved rows are copied, so loading neither marks the form as
            ' changed nor recomputes the stored expected and met values. The imported goals set
            ' below do both.
            AddHandler dtProgress.ColumnChanged, AddressOf dtProgress_ColumnChanged
            ' Imported goals replace those on screen; the user saves them.
            If dtImport IsNot Nothing Then
                For Each goal As DataRow In dtImport.Rows
                    For Each row As DataRow In dtProgress.Select("JobGroupCode='" & goal("JobGroupCode").ToString.Replace("'", "''") & "'")
                        ' The percent sign is stripped, so "12.5%" is stored as "12.5".
                        row("FemPlacementGoal") = goal("PlacementGoalFemale").ToString.Replace("%", "")
                        row("MinPlacementGoal") = goal("PlacementGoalMinority").ToString.Replace("%", "")
                    Next
                Next
            End If
            grid_PYP.DataSource = dtProgress
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "EVRAZO")
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>Recomputes the expected placements and goals met of a row whose goals or placements change.</summary>
    Private Sub dtProgress_ColumnChanged(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
        ' The handler's own writes to the expected and met columns also raise ColumnChanged. They
        ' stop here because those columns are not inputs.
        If Array.IndexOf(Input_Columns, e.Column.ColumnName) < 0 Then Exit Sub
        Value_Status = True
        ' Recomputes both the Fem and Min pairs from the row's current values, whichever input
        ' changed.
        Dim total As String = e.Row("TotalPlacement").ToString
        For Each group As String In {"Fem", "Min"}
            Dim goal As String = e.Row(group & "PlacementGoal").ToString.Replace("%", "")
            Dim actual As String = e.Row(group & "ActualPlacement").ToString
            Dim expected As Double = 0
            Dim met As Integer = 0
            If IsNumeric(goal) AndAlso IsNumeric(total) Then
                ' Goal 20 with total 7 gives 20 × 7 / 100 = 1.4 expected. An actual of 1 leaves
                ' met at 0, while 2 sets it to 1. A goal of "None" is not numeric, so expected and
                ' met stay 0.
                expected = Math.Round(CDbl(goal) * CDbl(total) / 100, 1)
                met = If(IsNumeric(actual) AndAlso CDbl(actual) >= expected, 1, 0)
            End If
            e.Row(group & "ExpectedPlacement") = expected
            e.Row(group & "MetGoal") = met
        Next
    End Sub

    ''' <summary>Message for the first goal that is neither None nor a percentage, or placement count that is not a number; "" when all are valid.</summary>
    Private Function Validate_Progress() As String
        ' Checks rows in grid order, and within a row the Input_Columns order, stopping at the
        ' first problem.
        For Each row As DataRow In dtProgress.Rows
            For Each column As String In Input_Columns
                Dim value As String = row(column).ToString.Trim.Replace("%", "")
                ' Placements must be non-negative numbers. Goals may also be "None" in any case,
                ' and otherwise must lie between 0 and 100.
                Dim valid As Boolean = IsNumeric(value) AndAlso CDbl(value) >= 0
                If column.EndsWith("PlacementGoal") Then
                    valid = String.Compare(value, "None", True) = 0 OrElse (valid AndAlso CDbl(value) <= 100)
                End If
                If Not valid Then
                    ' The grid column is found by its data column name, so the message uses the
                    ' heading the user sees.
                    Return "Please enter a valid '" & grid_PYP.Columns(column).HeaderText & "' for job group " & row("JobGroupCode").ToString & "."
                End If
            Next
        Next
        Return ""
    End Function

    ''' <summary>Replaces the period's progress rows by those on screen; nothing is saved while a value is invalid.</summary>
    Private Function SaveData() As Boolean
        log.Debug(">>")
        ' Commits any cell still being edited, so validation and the save see its value.
        grid_PYP.EndEdit()
        Dim message As String = Validate_Progress()
        If message <> "" Then
            MsgBox(message, MsgBoxStyle.Exclamation, "EVRAZO")
            Return False
        End If
        Try
            Dim conn As New DB_CONNECTION(DB_LOCATION)
            ' Every row of the period is deleted and rewritten. The same connection runs the
            ' deletes and each insert.
            conn.command_text("DELETE FROM TblPriorYearProgressReport WHERE PeriodID=?", True)
            conn.add_parameter(_PeriodID)
            conn.execute_non_query()
            For Each row As DataRow In dtProgress.Rows
                ' Eleven placeholders: JobGroupCode, the nine Saved_Columns, and PeriodID.
                conn.command_text("INSERT INTO TblPriorYearProgressReport (JobGroupCode, " & String.Join(", ", Saved_Columns) & ", PeriodID) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", True)
                conn.add_parameter(row("JobGroupCode"))
                For Each column As String In Saved_Columns
                    Dim value As String = row(column).ToString.Trim.Replace("%", "")
                    If column.EndsWith("PlacementGoal") Then
                        ' Numeric goals are normalised, so "12.50" is saved as "12.5". Validation
                        ' leaves "None" as the only other goal that reaches this point.
                        conn.add_parameter(If(IsNumeric(value), CStr(CDbl(value)), "None"))
                    Else
                        ' Validation has already confirmed the input counts, and the computed
                        ' columns hold numbers, so the conversion succeeds.
                        conn.add_parameter(CSng(value))
                    End If
                Next
                conn.add_parameter(_PeriodID)
                conn.execute_non_query()
            Next
            conn.Dispose()
            Value_Status = False
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "EVRAZO")
            Return False
        End Try
        log.Debug("<<")
        Return True
    End Function

    ''' <summary>Offers to save unsaved changes, then replaces this form by the given one in the same MDI parent; a refused save keeps this form.</summary>
    Private Sub GoToStep(ByVal nextForm As Form)
        ' When the user stays on this form, the next form is disposed, because it was created but
        ' never shown.
        If Save_Before_Leaving(Value_Status, AddressOf SaveData) Then Go_To(nextForm) Else nextForm.Dispose()
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox4.Click
        log.Debug(">>")
        PictureBox4.Focus()
        GoToStep(New Frm_AvailabilityAnalysis)
        log.Debug("<<")
    End Sub

    Private Sub PictureBox5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox5.Click
        log.Debug(">>")
        PictureBox5.Focus()
        GoToStep(New Frm_AdvImpactAnalysisHiringStep7)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxImport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictureBoxImport.Click
        log.Debug(">>")
        GoToStep(New Frm_ImportPreviousYearGoal)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictureBoxSave.Click
        log.Debug(">>")
        pictureBoxSave.Focus()
        If SaveData() Then
            MsgBox("Your work has been saved.", MsgBoxStyle.Information, "EVRAZO")
        End If
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxViewReport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictureBoxViewReport.Click
        log.Debug(">>")
        ' Passes a factory, so the report form is created only when Show_Report calls it.
        Show_Report(Function() New Frm_Report_PriorYearAnalysis)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxInformation_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictureBoxInformation.Click
        Show_Help("Pages\Completing Step 6 (The Prior Year Progress).htm")
    End Sub

    Private Sub Frm_PriorYearAnalysis_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Releases the AAP_Functions object created with the form.
        AAPFunctions.Dispose()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelStep1.LinkClicked, LinkLabelStep2.LinkClicked,
        LinkLabelStep3.LinkClicked, LinkLabelStep4.LinkClicked, LinkLabelStep5.LinkClicked, LinkLabelStep6.LinkClicked, LinkLabelStep7.LinkClicked,
        LinkLabelStep8.LinkClicked, LinkLabelStep9.LinkClicked, LinkLabelStep10.LinkClicked, LinkLabelStep11.LinkClicked, LinkLabelStep12.LinkClicked
        ' Every step link shares this handler, and Frm_MDI picks the step from the clicked label.
        Frm_MDI.GoToStep(sender)
    End Sub

    Private Sub LinkLabelStep1_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles lblGoTo.Paint,
        LinkLabelStep1.Paint, LinkLabelStep2.Paint, LinkLabelStep3.Paint, LinkLabelStep4.Paint, LinkLabelStep5.Paint, LinkLabelStep6.Paint, LinkLabelStep7.Paint,
        LinkLabelStep8.Paint, LinkLabelStep9.Paint, LinkLabelStep10.Paint, LinkLabelStep11.Paint, LinkLabelStep12.Paint
        Frm_MDI.DrawBorder(sender, e)
    End Sub
End Class
