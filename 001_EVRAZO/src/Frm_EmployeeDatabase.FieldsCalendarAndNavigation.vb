''' <summary>
''' Step 2 screen: entry fields, the date calendar, hover images, help and step navigation.
''' </summary>
Partial Public Class Frm_EmployeeDatabase

    Private Sub Field_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles txtEmpID.TextChanged, txtJobTitle.TextChanged, TxtJobGroupCode.TextChanged, TxtDept.TextChanged, txtSal.TextChanged, txtsalGrade.TextChanged, TxtDateofHire.TextChanged, txtdateCurJob.TextChanged, chkCarporate.CheckedChanged
        KEY_CHANGED = True
    End Sub

    Private Sub cmbGender_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbGender.SelectedIndexChanged
        Emp_Gen = GENDER_CODES.Substring(Math.Max(0, cmbGender.SelectedIndex), 1).Trim
        KEY_CHANGED = True
    End Sub

    Private Sub CmbEthnicCode_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbEthnicCode.SelectedIndexChanged
        EmpEthnicCode = RACE_CODES.Substring(Math.Max(0, CmbEthnicCode.SelectedIndex), 1).Trim
        KEY_CHANGED = True
    End Sub

    Private Sub Field_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtEmpID.GotFocus, txtJobTitle.GotFocus, TxtJobGroupCode.GotFocus, TxtDept.GotFocus, txtSal.GotFocus, txtsalGrade.GotFocus, TxtDateofHire.GotFocus, txtdateCurJob.GotFocus
        ' Unlike Field_LostFocus, this handler also covers the two date boxes, so they get the
        ' same entry behaviour.
        AAPFunction.TextBoxEnter(sender)
    End Sub

    ''' <summary>
    ''' The two date boxes are not trimmed here because the calendar fills them.
    ''' </summary>
    Private Sub Field_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtEmpID.LostFocus, txtJobTitle.LostFocus, TxtJobGroupCode.LostFocus, TxtDept.LostFocus, txtSal.LostFocus, txtsalGrade.LostFocus
        Dim box As TextBox = CType(sender, TextBox)
        ' Text is reassigned only when there is padding to remove. That assignment raises
        ' TextChanged, so Field_Changed then marks the record as changed.
        If box.Text <> box.Text.Trim Then box.Text = box.Text.Trim
    End Sub

    Private Sub TxtJobGroupCode_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TxtJobGroupCode.KeyPress
        ' Job group codes are kept in capitals, as the import stores them.
        e.KeyChar = Char.ToUpper(e.KeyChar)
    End Sub

    ''' <summary>Enter searches in the search box and moves to the next field elsewhere.</summary>
    Private Sub Frm_EmployeeDatabase_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        ' ChrW(Keys.Enter) is the carriage-return character that the Enter key produces in
        ' KeyPress.
        If e.KeyChar <> ChrW(Keys.Enter) Then Exit Sub
        If Me.ActiveControl Is txtSearch Then
            pictureBoxSearch_Click(sender, e)
        Else
            ' Moves forward through tab stops, including nested controls, and wraps past the last
            ' one, the same as pressing Tab.
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
        ' Marking the key handled keeps the Enter from reaching the active control.
        e.Handled = True
    End Sub

#Region "Calendar"

    ''' <summary>Opens the calendar under the date box; bHireCal tells which box it fills.</summary>
    Private Sub DateBox_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TxtDateofHire.Click, txtdateCurJob.Click
        Dim box As TextBox = CType(sender, TextBox)
        ' MCal_DateSelected and Calendar_Neighbour_MouseEnter both read this flag to know which
        ' date box the calendar belongs to.
        bHireCal = box Is TxtDateofHire
        ' The box's position is relative to panelEmployeeDetails, so the panel's offset is added
        ' to place the calendar 2 px below the box. Example: panel Top 100 and box Bottom 40 give
        ' Y = 142.
        MCal.Location = New Point(panelEmployeeDetails.Left + box.Left, panelEmployeeDetails.Top + box.Bottom + 2)
        pnlCalendarTitle1.Location = MCal.Location
        ' The calendar opens on the box's date when it parses, and on today otherwise.
        MCal.SetDate(If(IsDate(box.Text), CDate(box.Text), Today))
        ' Setting the month and year combos raises their SelectedIndexChanged handlers. Those call
        ' Move_Calendar with the date already shown, so its guard returns at once.
        Sync_CalendarTitle()
        MCal.Visible = True
        pnlCalendarTitle1.Visible = True
        ' The title panel is brought to the front last, so it stays on top of the calendar it
        ' overlays.
        MCal.BringToFront()
        pnlCalendarTitle1.BringToFront()
    End Sub

    Private Sub MCal_DateSelected(ByVal sender As Object, ByVal e As DateRangeEventArgs) Handles MCal.DateSelected
        ' ToShortDateString writes the current culture's short date format, which IsDate and CDate
        ' read back when the box is next clicked.
        If bHireCal Then TxtDateofHire.Text = e.Start.ToShortDateString Else txtdateCurJob.Text = e.Start.ToShortDateString
        Hide_Calendar()
    End Sub

    Private Sub Hide_Calendar()
        MCal.Visible = False
        pnlCalendarTitle1.Visible = False
    End Sub

    ''' <summary>The mouse on a field around the open calendar, other than its own date box, closes it.</summary>
    Private Sub Calendar_Neighbour_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Label9.MouseEnter, Label11.MouseEnter, TxtDateofHire.MouseEnter, txtdateCurJob.MouseEnter, pictureBoxDateofHire.MouseEnter, pictureBoxDateOfCurJob.MouseEnter, chkCarporate.MouseEnter, txtsalGrade.MouseEnter, DGEmployee.MouseEnter
        ' The open date box is exempt, so moving back onto it keeps the calendar open. The other
        ' date box, or any other listed control, closes it.
        If MCal.Visible AndAlso Not sender Is If(bHireCal, TxtDateofHire, txtdateCurJob) Then Hide_Calendar()
    End Sub

    Private Sub Sync_CalendarTitle()
        ' This relies on cmbMonths listing January to December at indexes 0 to 11.
        cmbMonths.SelectedIndex = MCal.SelectionStart.Month - 1
        cmbYear.SelectedItem = MCal.SelectionStart.Year
    End Sub

    Private Sub Move_Calendar(ByVal newDate As Date)
        ' This guard stops the feedback loop between Sync_CalendarTitle and the two combo
        ' handlers.
        If newDate = MCal.SelectionStart.Date Then Exit Sub
        MCal.SetDate(newDate)
        Sync_CalendarTitle()
    End Sub

    Private Sub CalendarButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrevYear.Click, btnPrevMonth.Click, btnNextMonth.Click, btnNextYear.Click
        ' AddMonths clamps the day to the target month. Example: 31 January plus one month gives
        ' the last day of February.
        Dim d As Date = MCal.SelectionStart
        If sender Is btnPrevYear Then
            Move_Calendar(d.AddYears(-1))
        ElseIf sender Is btnNextYear Then
            Move_Calendar(d.AddYears(1))
        Else
            Move_Calendar(d.AddMonths(If(sender Is btnPrevMonth, -1, 1)))
        End If
    End Sub

    Private Sub cmbMonths_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbMonths.SelectedIndexChanged
        ' Moves by the gap between the chosen month and the shown month. Example: shown March (3)
        ' and chosen index 0 (January) give 0 + 1 - 3 = -2 months.
        If cmbMonths.SelectedIndex >= 0 Then Move_Calendar(MCal.SelectionStart.AddMonths(cmbMonths.SelectedIndex + 1 - MCal.SelectionStart.Month))
    End Sub

    Private Sub cmbYear_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbYear.SelectedIndexChanged
        ' Moves by the difference in years. Example: 29 February moved to a non-leap year becomes
        ' 28 February through AddYears.
        If cmbYear.SelectedIndex >= 0 Then Move_Calendar(MCal.SelectionStart.AddYears(CInt(cmbYear.SelectedItem) - MCal.SelectionStart.Year))
    End Sub

    Private Sub pictureBoxDateClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictureBoxDateofHire.Click, pictureBoxDateOfCurJob.Click
        ' Clearing raises TextChanged, so Field_Changed marks the record as changed.
        If sender Is pictureBoxDateofHire Then TxtDateofHire.Clear() Else txtdateCurJob.Clear()
    End Sub

#End Region

#Region "Action images, help and navigation"

    Private Sub pictureBoxViewReport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictureBoxViewReport.Click
        ' PointToScreen turns panelAction's form position into screen coordinates. The button's
        ' offset inside the panel is then added so the menu opens 20 px in and just below the
        ' image.
        Dim p As Point = Me.PointToScreen(panelAction.Location)
        p.X += pictureBoxViewReport.Location.X + 20
        p.Y += pictureBoxViewReport.Location.Y + pictureBoxViewReport.Height
        ContextMenuStripViewReports.Show(p, ToolStripDropDownDirection.Right)
    End Sub

    Private Sub Help_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictureBoxInformation.Click, Pic_Help.Click
        Show_Help("Pages\Completing Step 2 (The Employee Database).htm")
    End Sub

    ''' <summary>Back to step 1 or on to step 3, after offering to save the record being edited.</summary>
    Private Sub PictureBox4_5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox4.Click, PictureBox5.Click
        log.Debug(">>")
        Try
            ' Save_Before_Leaving receives the dirty flag and the save routine. When it returns
            ' False, the step is not left.
            If Not Save_Before_Leaving(KEY_CHANGED, AddressOf Save_Employee) Then Exit Sub
            ' Only moving forward is blocked while there are no employees; going back to step 1 is
            ' always allowed.
            If sender Is PictureBox5 AndAlso Total_No_of_Employee = 0 Then
                MsgBox("Please enter or import your employees before going to the next step.", MsgBoxStyle.Exclamation, "EVRAZO")
                Exit Sub
            End If
            ' The CType to Form gives both branches of If a common type, since the two forms are
            ' different classes.
            Go_To(If(sender Is PictureBox4, CType(New Frm_PreliminaryData, Form), New Frm_FeederDatabase))
        Catch ex As Exception
            ' Failures are only logged, and the user stays on this step.
            log.Error("", ex)
        End Try
        log.Debug("<<")
    End Sub

    Private Sub LinkLabel_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelStep1.LinkClicked, LinkLabelStep2.LinkClicked, LinkLabelStep3.LinkClicked, LinkLabelStep4.LinkClicked, LinkLabelStep5.LinkClicked, LinkLabelStep6.LinkClicked, LinkLabelStep7.LinkClicked, LinkLabelStep8.LinkClicked, LinkLabelStep9.LinkClicked, LinkLabelStep10.LinkClicked, LinkLabelStep11.LinkClicked, LinkLabelStep12.LinkClicked
        ' The clicked link is passed on so that GoToStep can tell which step was chosen.
        Frm_MDI.GoToStep(sender)
    End Sub

    Private Sub LinkLabel_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles LinkLabelStep1.Paint, LinkLabelStep2.Paint, LinkLabelStep3.Paint, LinkLabelStep4.Paint, LinkLabelStep5.Paint, LinkLabelStep6.Paint, LinkLabelStep7.Paint, LinkLabelStep8.Paint, LinkLabelStep9.Paint, LinkLabelStep10.Paint, LinkLabelStep11.Paint, LinkLabelStep12.Paint, lblGoTo.Paint
        Frm_MDI.DrawBorder(sender, e)
    End Sub

#End Region
End Class
