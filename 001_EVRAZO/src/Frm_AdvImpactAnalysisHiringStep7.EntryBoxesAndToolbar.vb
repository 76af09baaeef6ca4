' Shows field-specific guidance while hiring counts are entered, keeps the side labels sized to
' the main panel, and runs the save, import and report toolbar buttons. Entering a field puts a
' hint chosen by the control's name into Label1 and the AAP year range into Label2. Note edits go
' straight into the first table of DSHiring and set Adv_ImpactAnalysisHiring. Saving sends that
' table to Impact_HiringCon.UPDATE_DATASET and then clears the flag. A successful import replaces
' this form with a new instance under the same MDI parent.
Imports EVRAZO.FUNCTIONS

Partial Public Class Frm_AdvImpactAnalysisHiringStep7
    Inherits EVRAZO.MDIChild

    ''' <summary>
    ''' This has no Handles clause, so it runs only for text boxes it is attached to with
    ''' AddHandler, or when it is called directly.
    ''' </summary>
    Private Sub txt_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        log.Debug(">>")
        AAPFunctions.TextBoxEnter(sender)

        ' Label1 is as wide as the strip left of pnlMain and Label2 is 5 pixels narrower. The
        ' Resize and Shown handlers repeat this sizing, so the labels also follow the panel when
        ' no field has focus.
        Label1.Size = New System.Drawing.Size(pnlMain.Location.X, Label1.Size.Height)
        Label2.Size = New System.Drawing.Size(pnlMain.Location.X - 5, Label2.Size.Height)
        ' The period shown here is the one the field hints refer to as "shown at top left of this
        ' screen".
        Label2.Text = _Const.CompanyLastAAPYearstart & " through " & _Const.CompanyLastAAPYearEnded
        ' sender is declared As Object, so .Name is resolved late-bound at run time. Each branch
        ' must match a control name exactly.
        If sender.Name = "txt_Total_Applicant" Then
            Label1.Text = "Enter the total number of applicants who applied for jobs that were filled in this job group during the period under review."
        ElseIf sender.Name = "txt_Female_Applicant" Then
            Label1.Text = "Enter the TOTAL number of females who applied for jobs that were filled in this job group during the period under review."
        ElseIf sender.Name = "txt_Sunknown_Applicant" Then
            Label1.Text = "Enter a number here only if you had applicants from whom you were unable to collect gender identification (through invitation to self id or visual observation)."
        ElseIf sender.Name = "txt_Min_Applicant" Then
            Label1.Text = "Enter the TOTAL number of minorities who applied for jobs that were filled in this job group during the period under review."
        ElseIf sender.Name = "txt_RUnknown_Applicant" Then
            Label1.Text = "Enter a number here only if you had applicants from whom you were unable to collect race identification (through invitation to self id or visual observation)."
        ElseIf sender.Name = "txt_Total_ExtHire" Then
            Label1.Text = "Enter the total number of hires into this job group during the period under review."
        ElseIf sender.Name = "txt_Female_ExtHire" Then
            Label1.Text = "Enter the total number of females hired into this job group during the period under review."
        ElseIf sender.Name = "txt_Min_ExtHire" Then
            Label1.Text = "Enter the total number of minorities hired into this job group during the period under review."
        ElseIf sender.Name = "txt_Note" Then
            Label1.Text = "Add a note for this job group."
        ElseIf sender.Name = "txt_Blacks_Applicant" Then
            Label1.Text = "Enter the total number of Black or African American applicants who applied for jobs that were filled in this job group during the period under review (period shown at top left of this screen)."
        ElseIf sender.Name = "txt_Blacks_ExtHire" Then
            Label1.Text = "Enter the total number of Black or African American applicants hired into this job group during the period under review (period shown at top left of this screen)."
        ElseIf sender.Name = "txt_Hisp_Applicant" Then
            Label1.Text = "Enter the total number of Hispanic or Latino applicants who applied for jobs that were filled in this job group during the period under review (period shown at top left of this screen)."
        ElseIf sender.Name = "txt_Hisp_ExtHire" Then
            Label1.Text = "Enter the total number of Hispanic or Latino applicants hired into this job group during the period under review (period shown at top left of this screen)."
        ElseIf sender.Name = "txt_AsianPI_Applicant" Then
            Label1.Text = "Enter the total number of Asian applicants who applied for jobs that were filled in this job group during the period under review (period shown at top left of this screen)."
        ElseIf sender.Name = "txt_AsianPI_ExtHire" Then
            Label1.Text = "Enter the total number of Asian applicants hired into this job group during the period under review (period shown at top left of this screen)."
        ElseIf sender.Name = "txt_NativeHawaiian_Applicant" Then
            Label1.Text = "Enter the total number of Native Hawaiian or Other Pacific Islander applicants who applied for jobs that were filled in this job group during the period under review (period shown at top left of this screen)."
        ElseIf sender.Name = "txt_NativeHawaiian_ExtHire" Then
            Label1.Text = "Enter the total number of Native Hawaiian or Other Pacific Islander applicants hired into this job group during the period under review (period shown at top left of this screen)."
        ElseIf sender.Name = "txt_Native_Applicant" Then
            Label1.Text = "Enter the total number of American Indian/Alaskan Native applicants who applied for jobs that were filled in this job group during the period under review (period shown at top left of this screen)."
        ElseIf sender.Name = "txt_Native_ExtHire" Then
            Label1.Text = "Enter the total number of American Indian/Alaskan Native applicants hired into this job group during the period under review (period shown at top left of this screen)."
        ElseIf sender.Name = "txt_TwoorMore_Applicant" Then
            Label1.Text = "Enter the total number of Two or More races applicants who applied for jobs that were filled in this job group during the period under review (period shown at top left of this screen)."
        ElseIf sender.Name = "txt_TwoorMore_ExtHire" Then
            Label1.Text = "Enter the total number of Two or More races applicants hired into this job group during the period under review (period shown at top left of this screen)."
        Else
            log.Debug("<<")
        End If
    End Sub
    ''' <summary>
    ''' Keeps both labels tracking pnlMain's X position whenever the form's size changes.
    ''' </summary>
    Private Sub Frm_AdvImpactAnalysisHiring_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Label1.Size = New System.Drawing.Size(pnlMain.Location.X, Label1.Size.Height)
        Label2.Size = New System.Drawing.Size(pnlMain.Location.X - 5, Label2.Size.Height)
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        log.Debug(">>")
        ' The help file is looked up in the executable's folder. The second argument is the topic
        ' page inside that compiled help file.
        Help.ShowHelp(Me, Application.StartupPath.ToString & "\EVRAZO.chm", "Pages\Completing Step 7 (Adverse Impact Analysis For Hiring).htm")
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Enter acts like Tab. The arguments are forward, tab-stop controls only, nested containers
    ''' included, and wrap, so the last field passes focus back to the first. Like txt_Enter, this
    ''' has no Handles clause.
    ''' </summary>
    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub

    Private Sub txt_Note_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        log.Debug(">>")
        Dim dr As DataRow

        ' Finds the row whose JobGroupCode equals the text of the note box's grandparent control.
        ' Single quotes are doubled for the filter syntax, so O'Neil becomes 'O''Neil'. If no row
        ' matches, indexing (0) throws.
        dr = DSHiring.Tables(0).Select("JobGroupCode='" & Replace(CType(sender, TextBox).Parent.Parent.Text, "'", "''") & "'", "")(0)
        ' The DBNull test comes first so that a null note never reaches the string comparison. Any
        ' text, even an empty box, marks a null note as changed.
        If IsDBNull(dr.Item("Notes")) Then
            Adv_ImpactAnalysisHiring = True
        ElseIf dr.Item("Notes") <> sender.Text Then
            Adv_ImpactAnalysisHiring = True
        End If
        ' The note is written on every change, so the row always mirrors the box even when the
        ' flag is not raised.
        dr.Item("Notes") = sender.Text

        log.Debug("<<")
    End Sub

    Private Sub pictureBoxSave_Click(sender As Object, e As EventArgs) Handles pictureBoxSave.Click
        log.Debug(">>")
        ' Moving focus to the button first makes the field being edited lose focus before the
        ' table is written.
        pictureBoxSave.Focus()
        ' Only table 0 of DSHiring is saved. If this call throws, the message is not shown and the
        ' flag stays set.
        Impact_HiringCon.UPDATE_DATASET(DSHiring.Tables(0))
        MsgBox("Your work has been saved.")
        Adv_ImpactAnalysisHiring = False
        log.Debug("<<")
    End Sub
    Private Sub pictureBoxSave_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxSave.MouseEnter
        log.Debug(">>")
        ' Hover swaps to the "2" image, and MouseLeave restores the "1" image. The other toolbar
        ' buttons follow the same pattern.
        pictureBoxSave.BackgroundImage = My.Resources.Save2
        log.Debug("<<")

    End Sub
    Private Sub pictureBoxSave_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxSave.MouseLeave
        log.Debug(">>")
        pictureBoxSave.BackgroundImage = My.Resources.Save1
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxImport_Click(sender As Object, e As EventArgs) Handles pictureBoxImport.Click
        log.Debug(">>")
        ' The form's PointToScreen treats panelAction.Location as client coordinates. The button's
        ' offsets are then added. For a panel at (10,400) and a 32-pixel-high button at (50,5),
        ' the menu opens at client point (80,437), just below the button's left edge.
        Dim ptLoc As Point = Me.PointToScreen(panelAction.Location)

        ' The 20-pixel X offset moves the menu right of the button's left edge.
        ptLoc.X = ptLoc.X + (pictureBoxImport.Location.X + 20)
        ptLoc.Y = ptLoc.Y + (pictureBoxImport.Location.Y + pictureBoxImport.Height)

        ContextMenuStripImport.Show(ptLoc, ToolStripDropDownDirection.Right)
        log.Debug("<<")
    End Sub
    Private Sub pictureBoxImport_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxImport.MouseEnter
        log.Debug(">>")
        pictureBoxImport.BackgroundImage = My.Resources.Import2
        log.Debug("<<")
    End Sub
    Private Sub pictureBoxImport_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxImport.MouseLeave
        log.Debug(">>")
        pictureBoxImport.BackgroundImage = My.Resources.Import1
        log.Debug("<<")
    End Sub
    Private Sub pictureBoxViewReport_Click(sender As Object, e As EventArgs) Handles pictureBoxViewReport.Click
        log.Debug(">>")
        ' The menu is positioned the same way as for Import, using this button's offsets.
        Dim ptLoc As Point = Me.PointToScreen(panelAction.Location)

        ptLoc.X = ptLoc.X + (pictureBoxViewReport.Location.X + 20)
        ptLoc.Y = ptLoc.Y + (pictureBoxViewReport.Location.Y + pictureBoxViewReport.Height)

        ContextMenuStripViewReports.Show(ptLoc, ToolStripDropDownDirection.Right)
        log.Debug("<<")
    End Sub
    Private Sub pictureBoxViewReport_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxViewReport.MouseEnter
        log.Debug(">>")
        pictureBoxViewReport.BackgroundImage = My.Resources.ViewReport2
        log.Debug("<<")
    End Sub
    Private Sub pictureBoxViewReport_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxViewReport.MouseLeave
        log.Debug(">>")
        pictureBoxViewReport.BackgroundImage = My.Resources.ViewReport1
        log.Debug("<<")
    End Sub


    ''' <summary>
    ''' isApplicant chooses the dialog title and sets bApplicant, which marks whether applicant
    ''' counts or external hire counts are being imported. ImportImpactAnalysisForHiring is handed
    ''' to the dialog as its ImportProc delegate.
    ''' </summary>
    Private Sub Import(ByVal isApplicant As Boolean)
        Frm_importHiring = New frmImportImpactAnalysisForHiring
        Frm_importHiring.Owner = Me
        If isApplicant = False Then
            Frm_importHiring.Text = "Import No. of External Hires"
            bApplicant = False
        Else
            Frm_importHiring.Text = "Import No. of Applicants"
            bApplicant = True
        End If
        Frm_importHiring.ImportProc = AddressOf ImportImpactAnalysisForHiring
        ' ShowDialog blocks until the import dialog closes, so bImported is final when it is read
        ' below.
        Frm_importHiring.ShowDialog()
        If Frm_importHiring.bImported = True Then
            ' The replacement form is created and given this form's MdiParent before Me.Close
            ' runs, so the parent is still available. The new instance loads the imported data
            ' from scratch.
            Dim Frm_AdvImpactHiring As New Frm_AdvImpactAnalysisHiringStep7
            Frm_AdvImpactHiring.MdiParent = Me.MdiParent
            Me.Close()
            Frm_AdvImpactHiring.Show()
        End If
        ' The dialog is disposed and the field cleared whether or not anything was imported.
        Frm_importHiring.Dispose()
        Frm_importHiring = Nothing
    End Sub
    Private Sub ImportApplicantsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportApplicantsToolStripMenuItem.Click
        log.Debug(">>")
        ' True selects applicant counts.
        Call Import(True)
        log.Debug("<<")
    End Sub
    Private Sub ImportExternalHiresToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportExternalHiresToolStripMenuItem.Click
        log.Debug(">>")
        ' False selects external hire counts.
        Call Import(False)
        log.Debug("<<")
    End Sub
    Private Sub pictureBoxInformation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxInformation.Click
        log.Debug(">>")
        ' Opens the same help topic as PictureBox2.
        Help.ShowHelp(Me, Application.StartupPath.ToString & "\EVRAZO.chm", "Pages\Completing Step 7 (Adverse Impact Analysis For Hiring).htm")
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Sizes the labels once on first display, after layout has placed pnlMain.
    ''' </summary>
    Private Sub Frm_AdvImpactAnalysisHiring_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Label1.Size = New System.Drawing.Size(pnlMain.Location.X, Label1.Size.Height)
        Label2.Size = New System.Drawing.Size(pnlMain.Location.X - 5, Label2.Size.Height)
    End Sub
 
End Class
