' Handles field focus, keyboard moves, note edits and toolbar buttons for a form that collects
' termination counts per job group. Entering a field puts a guidance message in Label1 and the
' review period in Label2. Pressing Enter moves focus to the next control. A note edit is written
' into its job group's row in the first table of DSTerminations, and impact_Termination is set
' when the note changes. The widths of Label1 and Label2 are recomputed from pnlMain's left edge
' whenever a field is entered, the form is resized or the form is first shown.
Partial Public Class Frm_ImpactAnalysisTermination_MostFavored
    Inherits EVRAZO.MDIChild

#Region "Variables"

#End Region

    ''' <summary>
    ''' Chooses the guidance text by comparing the late-bound sender.Name against the stored field
    ''' names, and the first match wins. Employee-count fields clear Label1 instead of showing
    ''' guidance, so only termination fields and the note field get a message.
    ''' </summary>
    Private Sub txt_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        log.Debug(">>")

        AAPFunctions.TextBoxEnter(sender)
        ' Label1 is as wide as the space left of pnlMain, and Label2 is 5 pixels narrower. For
        ' example, pnlMain at X=200 gives widths of 200 and 195.
        Me.Label1.Size = New Size(pnlMain.Location.X, Me.Label1.Size.Height)
        Me.Label2.Size = New Size(pnlMain.Location.X - 5, Me.Label2.Size.Height)
        ' The period shown is the company's last AAP year start and end joined by " through ", and
        ' it is refreshed each time a field is entered.
        Label2.Text = _Const.CompanyLastAAPYearstart & " through " & _Const.CompanyLastAAPYearEnded
        If sender.Name = txt_total_termination_Name Then
            Label1.Text = "Number of terminations from this job group during the period under review."
        ElseIf sender.Name = lbl_female_termination_Name Then
            Label1.Text = "Number of female terminations from this job group during the period under review."
        ElseIf sender.Name = txt_minority_termination_Name Then
            Label1.Text = "Number of minority terminations from this job group during the period under review."
        ElseIf sender.Name = txt_Blacks_nooftermination_Name Then
            Label1.Text = "Enter the total number of Black or African American Employees who were terminated from this job group during the period under review."
        ElseIf sender.Name = txt_Hisp_nooftermination_Name Then
            Label1.Text = "Enter the total number of Hispanic or Latino employees who were terminated from this job group during the period under review."
        ElseIf sender.Name = txt_AsianPI_nooftermination_Name Then
            Label1.Text = "Enter the total number of Asian employees who were terminated from this job group during the period under review."
        ElseIf sender.Name = txt_NativeHawaiian_nooftermination_Name Then
            Label1.Text = "Enter the total number of Native Hawaiian or Pacific Islander employees who were terminated from this job group during the period under review."
        ElseIf sender.Name = txt_Native_nooftermination_Name Then
            Label1.Text = "Enter the total number of American Indian/Alaskan Native employees who were terminated from this job group during the period under review."
        ElseIf sender.Name = txt_TwoorMore_nooftermination_Name Then
            Label1.Text = "Enter the total number of Two or More Races employees who were terminated from this job group during the period under review."
        ElseIf sender.Name = strNotes Then
            Label1.Text = "Add a note for this job group."
        ElseIf sender.Name = lbl_total_noofemployee_Name Or sender.Name = lbl_female_noofemployee_Name Or _
            sender.Name = lbl_minority_noofemployee_Name Or sender.Name = txt_Blacks_noofemployee_Name Or _
            sender.Name = txt_Hisp_noofemployee_Name Or _
            sender.Name = txt_AsianPI_noofemployee_Name Or sender.Name = txt_NativeHawaiian_noofemployee_Name Or _
            sender.Name = txt_Native_noofemployee_Name Or sender.Name = txt_TwoorMore_noofemployee_Name Then
            Label1.Text = ""
        Else
            Label1.Text = ""
            log.Debug("<<")
            Exit Sub

        End If
    End Sub

    Private Sub Frm_ImpactAnalysisTermination_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

        Me.Label1.Size = New Size(pnlMain.Location.X, Me.Label1.Size.Height)
        Me.Label2.Size = New Size(pnlMain.Location.X - 5, Me.Label2.Size.Height)

    End Sub

    Private Sub Pic_Help_Click(sender As Object, e As EventArgs) Handles Pic_Help.Click
        log.Debug(">>")
        ' Display a topic in the help file
        Help.ShowHelp(Me, Application.StartupPath.ToString & "\EVRAZO.chm", "Pages\Completing Step 9 (Impact Analysis for Terminations).htm")
        log.Debug("<<")
    End Sub
    'Added to move to next field if the Return button is clicked.
    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' SelectNextControl moves forward through tab-stop controls, including nested ones. It
        ' wraps to the first control after the last.
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(CType(sender, Control), True, True, True, True)
        End If
    End Sub

    Private Sub txt_Note_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        log.Debug(">>")
        Dim row As DataRow = Nothing
        ' The job group code is read from the text of the note box's grandparent container. Single
        ' quotes are doubled so the filter expression stays valid, so O'Neil becomes 'O''Neil'.
        ' The first matching row is used.
        row = DSTerminations.Tables(0).Select("JobGroupCode='" & Replace(CType(sender, TextBox).Parent.Parent.Text, "'", "''") & "'", "")(0)
        ' A DBNull note counts as a change, so any edit to an empty note sets impact_Termination,
        ' even one that leaves the text empty.
        If IsDBNull(row(strNotes)) Then
            impact_Termination = True
        ElseIf row(strNotes) <> sender.Text Then
            impact_Termination = True
        End If
        ' The row is updated on every keystroke, whether or not the value changed.
        row(strNotes) = sender.Text

        log.Debug("<<")
    End Sub

#Region "Event handlers"

    Private Sub pictureBoxSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxSave.Click
        log.Debug(">>")
        ' Taking focus away from the field being edited lets that field's leave handling finish
        ' before SaveData runs.
        Me.pictureBoxSave.Focus()
        SaveData()
        MsgBox("Your work has been saved.")
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxSave_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxSave.MouseEnter
        log.Debug(">>")
        pictureBoxSave.BackgroundImage = My.Resources.Resources.Save2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxSave_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxSave.MouseLeave
        log.Debug(">>")
        pictureBoxSave.BackgroundImage = My.Resources.Resources.Save1
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxImport.Click
        log.Debug(">>")
        Dim buttonPosition As New Point
        ' The menu appears just below the button, 20 pixels in from its left edge. With
        ' panelAction at screen point (100,500) and the button at (40,5) with height 32, the menu
        ' opens at (160,537).
        buttonPosition = Me.PointToScreen(panelAction.Location)
        buttonPosition.X += (pictureBoxImport.Location.X + 20)
        buttonPosition.Y += (pictureBoxImport.Location.Y + pictureBoxImport.Height)
        ContextMenuStripImport.Show(buttonPosition, ToolStripDropDownDirection.Right)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxImport_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxImport.MouseEnter
        log.Debug(">>")
        pictureBoxImport.BackgroundImage = My.Resources.Resources.Import2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxImport_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxImport.MouseLeave
        log.Debug(">>")
        pictureBoxImport.BackgroundImage = My.Resources.Resources.Import1
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxViewReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxViewReport.Click
        log.Debug(">>")
        Dim buttonPosition As New Point
        ' Places the reports menu in the same way as the import menu.
        buttonPosition = Me.PointToScreen(panelAction.Location)
        buttonPosition.X += (pictureBoxViewReport.Location.X + 20)
        buttonPosition.Y += (pictureBoxViewReport.Location.Y + pictureBoxViewReport.Height)
        ContextMenuStripViewReports.Show(buttonPosition, ToolStripDropDownDirection.Right)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxViewReport_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxViewReport.MouseEnter
        log.Debug(">>")
        pictureBoxViewReport.BackgroundImage = My.Resources.Resources.ViewReport2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxViewReport_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxViewReport.MouseLeave
        log.Debug(">>")
        pictureBoxViewReport.BackgroundImage = My.Resources.Resources.ViewReport1
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxInformation_Click(sender As Object, e As EventArgs) Handles pictureBoxInformation.Click
        log.Debug(">>")
        ' Display a topic in the help file
        Help.ShowHelp(Me, Application.StartupPath.ToString & "\EVRAZO.chm", "Pages\Completing Step 9 (Impact Analysis for Terminations).htm")
        log.Debug("<<")
    End Sub

#End Region

    Private Sub Frm_ImpactAnalysisTermination_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The same sizing as on field entry and resize is applied once the form is shown.
        Me.Label1.Size = New Size(pnlMain.Location.X, Me.Label1.Size.Height)
        Me.Label2.Size = New Size(pnlMain.Location.X - 5, Me.Label2.Size.Height)
    End Sub
End Class
