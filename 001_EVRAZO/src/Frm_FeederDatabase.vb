' -----------------------------------------------------------------------------
' This form allow to user to close define different job group seporatly for Employees work under any federal-and contractor-
' -----------------------------------------------------------------------------
Imports EVRAZO.FUNCTIONS
Imports EVRAZO_CONNECTION
Imports EVRAZO.REGISTRY
Imports EVRAZO.REPORTS
Imports System.ComponentModel
Imports log4net

Partial Public Class Frm_FeederDatabase
    Inherits MDIChild

    ''' <summary>
    ''' Builds one editable row per distinct employee job group code and lets the user choose, for
    ''' each row, which other job group codes feed it; the choices are saved for the current period.
    ''' Load reads the codes and creates, per row, a code label, an editable name box, a read-only
    ''' multiline feeder box and a radio button, each named with the row index as suffix. Clicking a
    ''' radio button loads every other code into the hidden checked list, pre-checking that row's
    ''' current feeders; each change in the list rewrites the row's feeder string and lays all rows
    ''' out again. CodeArray, FeederArray and the control name suffixes share one row index, and
    ''' Rad_SenderIndex records which row the list is editing. Update_val replaces the period's job
    ''' group and feeder rows from the controls and keeps the history tables in step, while
    ''' Value_Status tracks unsaved edits so the navigation buttons can offer to save.
    ''' </summary>
    Dim JobGroupCodeLabel As New Label
    ''' <summary>
    ''' Job group codes in the order their rows were built. Entry i belongs to the controls whose
    ''' names end in i and to FeederArray(i).
    ''' </summary>
    Dim CodeArray As New ArrayList
    Dim JobGroupNameText As New TextBox
    Dim JobGroupFeederText As New TextBoxEx
    ''' <summary>
    ''' Each row's feeder codes as one comma-separated string, in step with CodeArray. Editing a row
    ''' replaces its entry in place, so the indexes never shift.
    ''' </summary>
    Dim FeederArray As New ArrayList
    Dim Rad_Select As New RadioButton
    ''' <summary>
    ''' Built once with the period and database location from Frm_MDI, and disposed when the form
    ''' closes.
    ''' </summary>
    Dim AAPFunctions As New AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    ''' <summary>
    ''' Row whose feeders the checked list is editing, taken from the clicked radio button's name.
    ''' It defaults to 0, but the list stays hidden until some radio button has been clicked.
    ''' </summary>
    Dim Rad_SenderIndex As Integer
    ''' <summary>
    ''' Distinct job group codes read at load. Its row count also drives the relayout loop in
    ''' chk_jobcode_SelectedIndexChanged.
    ''' </summary>
    Dim ds As DataSet
    Dim _PeriodID As Integer = Frm_MDI.Period_id
    ''' <summary>
    ''' Unsaved-changes flag. Name edits, radio clicks and footnote edits set it; Update_val and
    ''' Load clear it.
    ''' </summary>
    Dim Value_Status As Boolean = False
    Private log As ILog = log4net.LogManager.GetLogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Public Sub New()
        InitializeComponent()
        Call DrawStringTab()
    End Sub

    ''' <summary>
    ''' Fills the header and footnote, then builds the rows top to bottom, with y holding the top
    ''' edge of the next row.
    ''' </summary>
    Private Sub Frm_FeederDatabase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Dim TrackIndex As Integer = 0
        Dim Count As Integer
        Dim y As Integer = 10
        Me.WindowState = Windows.Forms.FormWindowState.Maximized
        lbl_AAPName.Text = AAPFunctions.Get_AAPName
        TextBoxFootnote.Text = AAPFunctions.Get_WorkFootnote

        ' Assigning the footnote text just above fires TextBoxFootnote_TextChanged, which sets the
        ' flag, so it has to be cleared after that assignment.
        Value_Status = False 'set Value_Status to false, if screen is loaded and user haven't made any changes

        If AAP_Registry.RenewStatus = True Then
            Me.pictureBoxViewReport.Enabled = False
        End If
        ' Each row of this table becomes one row of controls. With zero rows the loop body never
        ' runs and the panel stays empty.
        Me.ds = AAPFunctions.distinct_empjobgroupcodeData
        Count = ds.Tables(0).Rows.Count
        Do Until Count = TrackIndex
            Call CodeArray.Insert(TrackIndex, ds.Tables(0).Rows(TrackIndex)("Emp_JobGroupCode").ToString)
            ' Reads the stored feeder string for this code; it fills the feeder box and the later
            ' radio and save steps.
            Call FeederArray.Insert(TrackIndex, AAPFunctions.get_TblFeederJobs_Record(ds.Tables(0).Rows(TrackIndex)("Emp_JobGroupCode").ToString))

            JobGroupCodeLabel = New Label
            JobGroupCodeLabel.Location = New System.Drawing.Point(9, y)                       'Add new Label
            ' Suffixes match TrackIndex and CodeArray. The relayout code looks controls up by
            ' "Lbl_Code", "Txt_Name", "Txt_Feeder" and "Rad" plus the index, so these names must
            ' stay in this form.
            JobGroupCodeLabel.Name = "Lbl_Code" + CStr(TrackIndex)
            JobGroupCodeLabel.Text = CodeArray(TrackIndex)
            JobGroupCodeLabel.BorderStyle = Windows.Forms.BorderStyle.Fixed3D
            JobGroupCodeLabel.Size = New System.Drawing.Size(80, 20)
            JobGroupCodeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            JobGroupCodeLabel.BackColor = System.Drawing.SystemColors.Control
            JobGroupCodeLabel.Font = New Drawing.Font("Verdana", 8, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))

            JobGroupNameText = New TextBox
            JobGroupNameText.Location = New System.Drawing.Point(95, y)                       'Add new Txt_field
            JobGroupNameText.Name = "Txt_Name" & CStr(TrackIndex)
            JobGroupNameText.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
            JobGroupNameText.Size = New System.Drawing.Size(290, 20)
            JobGroupNameText.Font = New Drawing.Font("Verdana", 8, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
            JobGroupNameText.ForeColor = Color.Blue
            ' Reads the saved name for this code from the job group records. It is assigned before
            ' the TextChanged handler is attached, so filling the box does not mark the form as
            ' changed.
            JobGroupNameText.Text = AAPFunctions.get_TblJobGroups_Record(ds.Tables(0).Rows(TrackIndex)("Emp_JobGroupCode").ToString)
            JobGroupNameText.MaxLength = 100
            BalloonTip1.SetBalloonCaption(JobGroupNameText, "Job Group Name")
            BalloonTip1.SetBalloonText(JobGroupNameText, "Enter a name for this Job Group Code.")

            JobGroupFeederText = New TextBoxEx
            JobGroupFeederText.Location = New System.Drawing.Point(390, y)                       'Add new Txt_Field For Feeder
            JobGroupFeederText.Name = "Txt_Feeder" & CStr(TrackIndex)
            JobGroupFeederText.Text = FeederArray.Item(TrackIndex)
            JobGroupFeederText.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
            JobGroupFeederText.Multiline = True
            JobGroupFeederText.Font = New Drawing.Font("Curier", 8, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
            JobGroupFeederText.ForeColor = Color.Blue
            JobGroupFeederText.ReadOnly = True
            JobGroupFeederText.TabStop = False
            ' Height grows with the feeder text: 20 pixels for the first line plus 15 for each
            ' extra line. Three lines give 20 + 30 = 50.
            JobGroupFeederText.Size = New Size(200, 20 + (15 * (JobGroupFeederText.LineCount - 1)))
            JobGroupFeederText.Size = New Size(200, 20 + (15 * (JobGroupFeederText.LineCount - 1)))

            Rad_Select = New RadioButton
            Rad_Select.Location = New System.Drawing.Point(605, y)
            Rad_Select.Name = "Rad" & CStr(TrackIndex)
            Rad_Select.Text = String.Empty
            Rad_Select.Checked = False
            Rad_Select.Size = New Size(44, 24)
            Rad_Select.FlatStyle = FlatStyle.Flat
            BalloonTip1.SetBalloonCaption(Rad_Select, "Select Feeder Job Group")
            BalloonTip1.SetBalloonText(Rad_Select, "Click this button to select feeder job groups to the right.")

            ' Initial fill of the hidden list; Rad_Select_Check_Changed clears and rebuilds it
            ' anyway.
            Me.chk_jobcode.Items.Add(ds.Tables(0).Rows(TrackIndex)("Emp_JobGroupCode"), False)

            ' The next row starts below the tallest control of this one: 22 pixels for a one-line
            ' feeder box, or 22 + 30 = 52 for three lines. The relayout code uses the same
            ' formula.
            y = y + (22) + (15 * (JobGroupFeederText.LineCount - 1))    ''Increase y-Coordinate to Y2
            TrackIndex = TrackIndex + 1                             ''Increase Counter by 1
            Me.Panel1.Controls.Add(JobGroupCodeLabel)               ''Add Label to Panel
            Me.Panel1.Controls.Add(JobGroupNameText)                ''Add Text_field to Panel
            Me.Panel1.Controls.Add(JobGroupFeederText)
            Me.Panel1.Controls.Add(Rad_Select)

            AddHandler Rad_Select.Click, AddressOf Rad_Select_Check_Changed
            ' Only the name box changes mark the form dirty. The feeder box is read-only and
            ' changes only through the checked list.
            AddHandler JobGroupNameText.TextChanged, AddressOf Feeder_Text_Changed

            ' Enter key moves focus; entering a box is passed to AAPFunctions.TextBoxEnter.
            AddHandler JobGroupNameText.KeyDown, AddressOf txt_KeyDown
            AddHandler JobGroupNameText.Enter, AddressOf txt_Enter
            AddHandler JobGroupFeederText.Enter, AddressOf txt_Enter

        Loop
        ' Hidden until a row's radio button picks which row the list edits.
        chk_jobcode.Visible = False

        log.Debug("<<")

    End Sub

    Private Sub Feeder_Text_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        Value_Status = True
    End Sub
    ''' <summary>
    ''' Opens the feeder picker for the clicked row. The list is refilled with all codes so that the
    ''' code removed on the previous click comes back.
    ''' </summary>
    Private Sub Rad_Select_Check_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        log.Debug(">>")

        Me.chk_jobcode.Visible = True
        Me.chk_jobcode.ClearSelected()
        Me.chk_jobcode.Items.Clear()

        Dim index2 As Integer = 0

        Do Until CodeArray.Count = index2

            Me.chk_jobcode.Items.Add(CodeArray(index2), False)

            index2 += 1

        Loop

        Dim LastYearFeeder() As String
        Dim index As Integer = 0
        ' Row index from the radio button's name, for example "Rad3" gives 3.
        Me.Rad_SenderIndex = CInt(Replace(sender.Name, "Rad", ""))

        ' Spaces are removed and the string is split on commas, so "A1, C3" becomes {"A1","C3"}.
        ' Any matching list item is pre-checked; parts that match no item are ignored.
        LastYearFeeder = Split(Replace(FeederArray.Item(Me.Rad_SenderIndex), " ", ""), ",")

        Do Until (index = LastYearFeeder.Length)
            If Me.chk_jobcode.Items.IndexOf(LastYearFeeder.GetValue(index)) <> -1 Then
                Me.chk_jobcode.SetItemChecked(Me.chk_jobcode.Items.IndexOf(LastYearFeeder.GetValue(index)), True)
            End If
            index += 1
        Loop

        ' The row's own code leaves the list, so a job group cannot be picked as its own feeder.
        Me.chk_jobcode.Items.Remove(CodeArray(Me.Rad_SenderIndex))

        ' Counts as a change even if the user then edits nothing.
        Value_Status = True

        log.Debug("<<")

    End Sub

    ''' <summary>
    ''' Rebuilds the selected row's feeder string from the checked items, in list order: checking
    ''' "A1" and "C3" gives "A1, C3". The rows are then laid out again because the feeder box height
    ''' may change.
    ''' </summary>
    Private Sub chk_jobcode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_jobcode.SelectedIndexChanged
        log.Debug(">>")
        Dim index As Integer = 0
        Dim index2 As Integer = 0
        Dim FeederValue As String

        ' RemoveAt followed by Insert at the same index replaces the entry without disturbing the
        ' other rows' indexes.
        FeederArray.RemoveAt(Me.Rad_SenderIndex)

        For Index3 As Integer = 0 To Me.chk_jobcode.Items.Count - 1
            If Me.chk_jobcode.GetItemChecked(Index3) = True Then
                ' index acts as a first-item flag: the first checked item starts the string and
                ' later ones are appended after ", ". If nothing is checked, FeederValue is never
                ' assigned and the row's entry becomes Nothing.
                If index = False Then
                    FeederValue = Me.chk_jobcode.Items(Index3).ToString
                    index = 1
                Else
                    FeederValue = FeederValue + ", " + Me.chk_jobcode.Items(Index3).ToString
                End If
            End If
        Next

        FeederArray.Insert(CInt(Me.Rad_SenderIndex), FeederValue)

        ' Finds the row's feeder box by counting feeder boxes in panel order. This works because
        ' Load added them in row order.
        For Each EditText As Control In Panel1.Controls
            If (EditText.Name.IndexOf("Txt_Feeder") = 0) Then
                If (index2 = CInt(Me.Rad_SenderIndex)) Then
                    Dim FeederBox As TextBox = EditText
                    FeederBox.Text = FeederArray.Item(index2)
                End If

                index2 += 1
            End If
        Next

        ' Every row is moved, because a taller or shorter feeder box shifts all the rows below it.
        ' The positions and height formula match Load.
        Dim y As Integer = 10

        For count As Integer = 0 To ds.Tables(0).Rows.Count - 1
            ' Find returns the matches for the exact name, and (0) takes the control Load created
            ' for that index.
            Me.Panel1.Controls.Find("Lbl_Code" & CStr(count), False)(0).Location = New System.Drawing.Point(9, y)
            Me.Panel1.Controls.Find("Txt_Name" & CStr(count), False)(0).Location = New System.Drawing.Point(95, y)
            Dim JobGroupFeederText As TextBoxEx
            JobGroupFeederText = Me.Panel1.Controls.Find("Txt_Feeder" & CStr(count), False)(0)
            JobGroupFeederText.Location = New System.Drawing.Point(390, y)
            JobGroupFeederText.Size = New Size(200, 20 + (15 * (JobGroupFeederText.LineCount - 1)))
            Me.Panel1.Controls.Find("Rad" & CStr(count), False)(0).Location = New System.Drawing.Point(605, y)
            y = y + (22) + (15 * (JobGroupFeederText.LineCount - 1)) ''Increase y-Coordinate to Y2
        Next

        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Returns False as soon as any job group name box is empty; otherwise returns True.
    ''' </summary>
    Public Function Validate_JobGroupName() As Boolean
        log.Debug(">>")
        Dim txt As TextBox

        For Each Update As Control In Panel1.Controls
            If (Update.Name.IndexOf("Txt_Name") = 0) Then
                txt = Update

                If (CType(txt, TextBox).Text = vbNullString) Then
                    Validate_JobGroupName = False
                    Exit Function
                End If
            End If
        Next
        log.Debug("<<")
        Validate_JobGroupName = True

    End Function

    ''' <summary>
    ''' Save order: snapshot HistoryJobGroup, delete this period's feeder and job group rows, clear
    ''' HistoryFeederGroup and read it, then reinsert names and feeders from the form and update the
    ''' footnote.
    ''' </summary>
    Public Sub Update_val()

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Function: Updates database
        '
        ' Inputs:   none
        ' Outputs:  none
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        log.Debug(">>")

        Dim TrackIndex As Integer = 0
        Dim TrackFeederCount As Integer = 0
        Dim Current_array() As String
        Dim Connection_Transaction As DB_CONNECTION
        ' HistoryJobGroup is read before any delete; the insert-or-update choice below checks
        ' against this snapshot.
        Dim ADA_JobGroup As New ADAPTER("Select * From HistoryJobGroup ORDER BY JobGroupCode ", Frm_MDI.DB_LOCATION)
        Dim ADA_FeederGroup As New ADAPTER("Select * From HistoryFeederGroup ORDER BY JGCode ", Frm_MDI.DB_LOCATION)
        Dim History_JobGroup As New DataSet
        Dim History_FeederGroup As New DataSet

        'fix history problem
        History_JobGroup = ADA_JobGroup.RETURN_FILLED_DATASET

        Connection_Transaction = New DB_CONNECTION(Frm_MDI.DB_LOCATION)

        ' Only rows of the current period are deleted, so other periods keep their data.
        Connection_Transaction.command_text("Delete From tblFeederJobs where PeriodID=" & _PeriodID & ";", True)
        Connection_Transaction.execute_NonQueryTransactional()

        Connection_Transaction.command_text("Delete From tblJobGroups Where PeriodID=" & _PeriodID & ";", True)
        Connection_Transaction.execute_NonQueryTransactional()

        ' HistoryFeederGroup is cleared as a whole table, not per period. It is read again right
        ' after this.
        Connection_Transaction.command_text("DELETE FROM HistoryFeederGroup;", True)
        Connection_Transaction.execute_NonQueryTransactional()

        History_FeederGroup = ADA_FeederGroup.RETURN_FILLED_DATASET
        Dim Txt As TextBox

        ' Name boxes are visited in panel order, and the nth box is paired with CodeArray(n)
        ' through TrackIndex. That pairing relies on Load adding controls in the same order as the
        ' codes.
        For Each Update As Control In Panel1.Controls
            If (Update.Name.IndexOf("Txt_Name") = 0) Then
                Txt = Update

                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                ' Inserts value from form controls into the tables.
                ' Note that Replace() is used to escape quotes.
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                Connection_Transaction.command_text("Insert Into tblJobGroups (JobGroupCode,JobGroupName,PeriodID) Values ('" & Replace(CodeArray(TrackIndex), "'", "''") & "','" & Replace(Txt.Text, "'", "''") & "'," & _PeriodID & ");", True)
                Connection_Transaction.execute_NonQueryTransactional()

                'fix history problem
                If History_JobGroup.Tables(0).Select("JobGroupCode='" & Replace(CodeArray(TrackIndex), "'", "''") & "'", "").Length = False Then
                    ' The code is missing from the history snapshot, so it is added with its name;
                    ' otherwise the branch below overwrites the stored name.
                    Connection_Transaction.command_text("INSERT INTO HistoryJobGroup" & _
                    " (JobGroupCode, JobGroupName)" & _
                    " VALUES('" & Replace(CodeArray(TrackIndex), "'", "''") & "', '" & Replace(Txt.Text, "'", "''") & "');", True)
                    Connection_Transaction.execute_NonQueryTransactional()
                Else
                    Connection_Transaction.command_text("Update HistoryJobGroup set JobGroupName='" & Replace(Txt.Text, "'", "''") & "' where JobGroupCode='" & Replace(CodeArray(TrackIndex), "'", "''") & "';", True)
                    Connection_Transaction.execute_NonQueryTransactional()
                End If

                TrackIndex = TrackIndex + 1

            End If

        Next
        TrackIndex = 0

        ' One pass per row. Each feeder code becomes its own tblFeederJobs record for this period.
        Do Until (TrackIndex = CodeArray.Count)

            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' Delimits string into an array of strings.
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Current_array = Split(Replace(FeederArray.Item(TrackIndex), " ", ""), ",")
            ' Splitting on ", " matches how chk_jobcode_SelectedIndexChanged joins the codes: "A1,
            ' C3" gives {"A1","C3"}.
            Current_array = Split(FeederArray.Item(TrackIndex), ", ")

            TrackFeederCount = 0


            Do Until (TrackFeederCount = Current_array.Length)
                ' Empty parts, such as those from a row with no feeders, insert nothing.
                If Current_array(TrackFeederCount) = "" Then

                Else
                    Connection_Transaction.command_text("Insert into tblFeederJobs (JobGroupCode,FeederGroup,PeriodID)" & _
                    " Values ('" & Replace(CodeArray(TrackIndex), "'", "''") & "','" & Replace(Current_array(TrackFeederCount), "'", "''") & "'," & _PeriodID & ");", True)
                    Connection_Transaction.execute_NonQueryTransactional()

                    'fix history problem
                    If History_FeederGroup.Tables(0).Select("JGCode='" & Replace(CodeArray(TrackIndex), "'", "''") & "' and FeederGroup='" & Replace(Current_array(TrackFeederCount), "'", "''") & "'", "").Length = 0 Then
                        ' A code-and-feeder pair goes into HistoryFeederGroup only if it is not
                        ' already in the data read after the clear.
                        Connection_Transaction.command_text("INSERT INTO HistoryFeederGroup" & _
                        " (JGCode, FeederGroup)" & _
                        " VALUES('" & Replace(CodeArray(TrackIndex), "'", "''") & "', '" & Replace(Current_array(TrackFeederCount), "'", "''") & "');", True)
                        Connection_Transaction.execute_NonQueryTransactional()
                    End If
                End If

                TrackFeederCount = TrackFeederCount + 1

            Loop

            TrackIndex = TrackIndex + 1

        Loop

        Me.Focus()

        ' The footnote is written with the non-transactional call, and the statement has no WHERE
        ' clause, so every row of tblWorkFootnote gets this text.
        Connection_Transaction.command_text("Update tblWorkFootnote Set WorkFootnote='" & TextBoxFootnote.Text.Replace("'", "''") & "'", True)
        Connection_Transaction.execute_non_query()


        Connection_Transaction.Dispose()
        ' Cleared after the save so that navigating away does not ask again.
        Value_Status = False
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Opens the help file's keyword index for the feeder page.
    ''' </summary>
    Private Sub Pic_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        log.Debug(">>")
        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath.ToString() + "\EVRAZO.chm", HelpNavigator.KeywordIndex, "Pages\Feeder.htm")
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Releases the helper object created with the form.
    ''' </summary>
    Private Sub Frm_FeederDatabase_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        AAPFunctions.Dispose()
    End Sub
    ''' <summary>
    ''' Goes back to the employee database form. It closes this form without checking Value_Status,
    ''' so unsaved edits are not offered for saving.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click

        log.Debug(">>")
        Dim frm_ED As New Frm_EmployeeDatabase

        frm_ED.MdiParent = MdiParent

        Close()
        frm_ED.Show()
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Moves forward to the census form. It first asks about missing names, then offers to save if
    ''' anything changed; it leaves only if the user did not refuse at the first question, and a
    ''' save made here stays even when the form does not leave.
    ''' </summary>
    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        log.Debug("<<")
        Dim ValidateJobName As Boolean = True

        If Me.Validate_JobGroupName = False Then
            Select Case MsgBox("Please complete this step. Do you want to continue anyway?", MsgBoxStyle.YesNo, "EVRAZO")
                Case MsgBoxResult.Yes
                    ValidateJobName = True
                Case MsgBoxResult.No
                    ValidateJobName = False
            End Select
        End If

        If Value_Status = True Then 'Prompt user to save changes to database if there's any altered data
            Select Case MsgBox("You have made changes to your AAP. Do you want to save them?", MsgBoxStyle.YesNo, "EVRAZO")
                Case MsgBoxResult.Yes
                    Me.Update_val()
                Case MsgBoxResult.No
            End Select
        End If

        If ValidateJobName = True Then
            Dim frm_CD As New Frm_CensusDatabase

            frm_CD.MdiParent = MdiParent

            Me.Close()
            frm_CD.Show()
        Else
            log.Debug("<<")
        End If
    End Sub

    ''' <summary>
    ''' Opens this step's help page.
    ''' </summary>
    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        log.Debug(">>")
        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath.ToString() + "\EVRAZO.chm", "Pages\Completing Step 3 (The Feeder Pool Analysis).htm")
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Lets Enter move through the name boxes like Tab, wrapping from the last control to the
    ''' first.
    ''' </summary>
    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        'Enter moves to the next control
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(CType(sender, System.Windows.Forms.Control), True, True, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Any footnote edit, including the one made during Load, marks the form as changed.
    ''' </summary>
    Private Sub TextBoxFootnote_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxFootnote.TextChanged 'workforce analysis footnote changed
        Value_Status = True
    End Sub

    ''' <summary>
    ''' Shared Enter handler for the name and feeder boxes built in Load.
    ''' </summary>
    Private Sub txt_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        AAPFunctions.TextBoxEnter(sender)
    End Sub

    ''' <summary>
    ''' The footnote calls the same helper both when it gains focus and when it loses focus.
    ''' </summary>
    Private Sub TextBoxFootnote_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxFootnote.GotFocus
        AAPFunctions.TextBoxEnter(sender)
    End Sub

    Private Sub TextBoxFootnote_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxFootnote.LostFocus
        AAPFunctions.TextBoxEnter(sender)
    End Sub
#Region "FUNCTIONS Command part of GUI"

    ''' <summary>
    ''' Called from the constructor; it only writes entry and exit log lines.
    ''' </summary>
    Private Sub DrawStringTab()
        log.Debug(">>")
        log.Debug("<<")
    End Sub

#End Region

    ''' <summary>
    ''' Focus moves to the save button first, so the box being edited loses focus before validation.
    ''' Saving goes ahead when all names are filled, or when the user accepts the warning about
    ''' missing names.
    ''' </summary>
    Private Sub pictureBoxSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxSave.Click
        log.Debug(">>")
        Me.pictureBoxSave.Focus()
        If Validate_JobGroupName() = False Then
            Select Case MsgBox("You must provide all Job Group names! Do you want to save anyway?", MsgBoxStyle.YesNo, "EVRAZO")
                Case MsgBoxResult.Yes
                    Update_val()
                    MsgBox("Your work has been saved.")
                Case MsgBoxResult.No
            End Select
        Else
            Update_val()
            MsgBox("Your work has been saved.")
        End If
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Hover effect: swaps in the highlighted save image; MouseLeave restores the normal one.
    ''' </summary>
    Private Sub pictureBoxSave_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxSave.MouseEnter
        log.Debug(">>")
        Me.pictureBoxSave.BackgroundImage = My.Resources.Save2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxSave.MouseLeave
        log.Debug(">>")
        Me.pictureBoxSave.BackgroundImage = My.Resources.Save1
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Shows the report menu just below the report button and 20 pixels in from its left edge. The
    ''' point is the screen position of panelAction plus the button's offset inside it.
    ''' </summary>
    Private Sub pictureBoxViewReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxViewReport.Click
        log.Debug(">>")
        Dim p As New Point

        p = Me.PointToScreen(panelAction.Location)
        p.X += pictureBoxViewReport.Location.X + 20
        p.Y += pictureBoxViewReport.Location.Y + pictureBoxViewReport.Height

        ContextMenuStripViewReports.Show(p, ToolStripDropDownDirection.Right)

        log.Debug("<<")
    End Sub

    Private Sub pictureBoxViewReport_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxViewReport.MouseEnter
        log.Debug(">>")
        Me.pictureBoxViewReport.BackgroundImage = My.Resources.ViewReport2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxViewReport_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxViewReport.MouseLeave
        log.Debug(">>")
        Me.pictureBoxViewReport.BackgroundImage = My.Resources.ViewReport1
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Opens the report as a child of the same MDI parent. If the exception message is recognised
    ''' by CrystalReportesEngineMessageError, the user sees the install message instead of the raw
    ''' error.
    ''' </summary>
    Private Sub ViewFeederPoolAnalysisToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewFeederPoolAnalysisToolStripMenuItem.Click
        log.Debug(">>")
        Dim frm As Frm_Report_InternalFeederPoolAnalysis
        Try
            frm = New Frm_Report_InternalFeederPoolAnalysis
            frm.MdiParent = Me.MdiParent
            frm.Show()
        Catch ex As Exception
            If AAP_Functions.CrystalReportesEngineMessageError(ex.Message) = True Then
                MsgBox(AAP_Functions.PleaseInstallTheCrystalReports)
            Else
                MsgBox(ex.Message)
            End If
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Same open-and-report-errors pattern for the job group analysis report.
    ''' </summary>
    Private Sub ViewJobGroupAnalysisToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewJobGroupAnalysisToolStripMenuItem.Click
        log.Debug(">>")
        Dim frm As Frm_Report_JobGroupAnalysis
        Try
            frm = New Frm_Report_JobGroupAnalysis
            frm.MdiParent = Me.MdiParent
            frm.Show()
        Catch ex As Exception
            If AAP_Functions.CrystalReportesEngineMessageError(ex.Message) = True Then
                MsgBox(AAP_Functions.PleaseInstallTheCrystalReports)
            Else
                MsgBox(ex.Message)
            End If
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Same pattern for the job group key report.
    ''' </summary>
    Private Sub ViewJobGroupKeyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewJobGroupKeyToolStripMenuItem.Click
        log.Debug(">>")
        Dim frm As Frm_Report_JobGroup
        Try
            frm = New Frm_Report_JobGroup
            frm.MdiParent = Me.MdiParent
            frm.Show()
        Catch ex As Exception
            If AAP_Functions.CrystalReportesEngineMessageError(ex.Message) = True Then
                MsgBox(AAP_Functions.PleaseInstallTheCrystalReports)
            Else
                MsgBox(ex.Message)
            End If
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Same pattern for the workforce analysis report.
    ''' </summary>
    Private Sub ViewWorkforceAnalysisToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewWorkforceAnalysisToolStripMenuItem.Click
        log.Debug(">>")
        Dim frm As Frm_Report_WorkForceAnalysis
        Try
            frm = New Frm_Report_WorkForceAnalysis
            frm.MdiParent = Me.MdiParent
            frm.Show()
        Catch ex As Exception
            If AAP_Functions.CrystalReportesEngineMessageError(ex.Message) = True Then
                MsgBox(AAP_Functions.PleaseInstallTheCrystalReports)
            Else
                MsgBox(ex.Message)
            End If
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Same pattern for the job group listing report.
    ''' </summary>
    Private Sub ViewJobGroupListingToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewJobGroupListingToolStripMenuItem.Click
        log.Debug(">>")
        Dim frm As Frm_Report_JobGroupListing
        Try
            frm = New Frm_Report_JobGroupListing
            frm.MdiParent = Me.MdiParent
            frm.Show()
        Catch ex As Exception
            If AAP_Functions.CrystalReportesEngineMessageError(ex.Message) = True Then
                MsgBox(AAP_Functions.PleaseInstallTheCrystalReports)
            Else
                MsgBox(ex.Message)
            End If
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Opens the same help page as PictureBox7.
    ''' </summary>
    Private Sub pictureBoxInformation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxInformation.Click
        log.Debug(">>")
        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath.ToString() + "\EVRAZO.chm", "Pages\Completing Step 3 (The Feeder Pool Analysis).htm")
        log.Debug("<<")
    End Sub

#Region "GO TO CONTROL"
    ''' <summary>
    ''' Every step link is passed to Frm_MDI.GoToStep, which receives the clicked link as sender.
    ''' The current form is not checked for unsaved changes first.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelStep1.LinkClicked, LinkLabelStep2.LinkClicked,
    LinkLabelStep3.LinkClicked, LinkLabelStep4.LinkClicked, LinkLabelStep5.LinkClicked, LinkLabelStep6.LinkClicked, LinkLabelStep7.LinkClicked,
    LinkLabelStep8.LinkClicked, LinkLabelStep9.LinkClicked, LinkLabelStep10.LinkClicked, LinkLabelStep11.LinkClicked, LinkLabelStep12.LinkClicked

        Frm_MDI.GoToStep(sender)
    End Sub

    ''' <summary>
    ''' One paint handler draws the border for the go-to label and all step links through
    ''' Frm_MDI.DrawBorder.
    ''' </summary>
    Private Sub LinkLabelStep1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles lblGoTo.Paint,
        LinkLabelStep1.Paint, LinkLabelStep2.Paint, LinkLabelStep3.Paint, LinkLabelStep4.Paint, LinkLabelStep5.Paint, LinkLabelStep6.Paint, LinkLabelStep7.Paint,
        LinkLabelStep8.Paint, LinkLabelStep9.Paint, LinkLabelStep10.Paint, LinkLabelStep11.Paint, LinkLabelStep12.Paint

        Frm_MDI.DrawBorder(sender, e)
    End Sub
#End Region

    ''' <summary>
    ''' Works like PictureBox5_Click, with the same two prompts in the same order, but opens
    ''' Frm_Step14 instead of the census form.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim ValidateJobName As Boolean = True

        If Me.Validate_JobGroupName = False Then
            Select Case MsgBox("Please complete this step. Do you want to continue anyway?", MsgBoxStyle.YesNo, "EVRAZO")
                Case MsgBoxResult.Yes
                    ValidateJobName = True
                Case MsgBoxResult.No
                    ValidateJobName = False
            End Select
        End If

        If Value_Status = True Then 'Prompt user to save changes to database if there's any altered data
            Select Case MsgBox("You have made changes to your AAP. Do you want to save them?", MsgBoxStyle.YesNo, "EVRAZO")
                Case MsgBoxResult.Yes
                    Me.Update_val()
                Case MsgBoxResult.No
            End Select
        End If

        If ValidateJobName = True Then
            Dim frm As New Frm_Step14

            frm.MdiParent = MdiParent

            Me.Close()
            frm.Show()
        Else

        End If
    End Sub
End Class
