' Supports a form where users enter, per job group, applicant and external-hire counts and a note.
' When a text box gains focus, guidance text for it appears in Label1 and the review period in
' Label2. The widths of both labels follow pnlMain's left edge on enter, resize and first show.
' Note edits are written straight into the first table of DSHiring and set
' Adv_ImpactAnalysisHiring, which Save clears after pushing that table through
' Impact_HiringCon.UPDATE_DATASET. Import runs a modal import dialog and, if it reports success,
' replaces this form with a new instance under the same MDI parent.
Imports System.Data.SqlClient
Imports Jet.OleDb
Imports System.Threading
Imports log4net

Partial Public Class Frm_AdvImpactAnalysisHiring
    Inherits EVRAZO.MDIChild

    ''FOR IMPORT APPLICANTS AND FOR EXTERNAL HIRES

#Region "FOR HIRING"
    ''' <summary>
    ''' Shared Enter handler for the entry text boxes. sender is late-bound, so .Name is resolved at
    ''' run time and the branch is chosen purely by control name.
    ''' </summary>
    Private Sub txt_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        log.Debug(">>")
        AAPFunctions.TextBoxEnter(sender)

        ' Label1 is as wide as the strip left of pnlMain and Label2 is 5 pixels narrower; with
        ' pnlMain at X=300, Label1 becomes 300 wide and Label2 295.
        Label1.Size = New Size(pnlMain.Location.X, Label1.Size.Height)
        Label2.Size = New Size(pnlMain.Location.X - 5, Label2.Size.Height)

        ' Label2 always shows the review period from _Const, even when the focused control matches
        ' none of the names below.
        Label2.Text = _Const.CompanyLastAAPYearstart & " through " & _Const.CompanyLastAAPYearEnded

        ' Matching is by designer name, so renaming a text box silently drops its guidance text
        ' and leaves Label1 showing whatever it showed before.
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

            ''race/ethnicity
        ElseIf sender.Name = "txt_Blacks_Applicant" Then
            Label1.Text = "Enter the total number of Black or African American applicants" _
               & " who applied for jobs that were filled in this job group" _
               & " during the period under review (period shown at top left of this screen)."
        ElseIf sender.Name = "txt_Blacks_ExtHire" Then
            Label1.Text = "Enter the total number of Black or African American applicants" _
               & " hired into this job group" _
               & " during the period under review (period shown at top left of this screen)."
        ElseIf sender.Name = "txt_Hisp_Applicant" Then
            Label1.Text = "Enter the total number of Hispanic or Latino applicants" _
               & " who applied for jobs that were filled in this job group" _
               & " during the period under review (period shown at top left of this screen)."
        ElseIf sender.Name = "txt_Hisp_ExtHire" Then
            Label1.Text = "Enter the total number of Hispanic or Latino applicants" _
               & " hired into this job group" _
               & " during the period under review (period shown at top left of this screen)."
        ElseIf sender.Name = "txt_AsianPI_Applicant" Then
            Label1.Text = "Enter the total number of Asian applicants" _
               & " who applied for jobs that were filled in this job group" _
               & " during the period under review (period shown at top left of this screen)."
        ElseIf sender.Name = "txt_AsianPI_ExtHire" Then
            Label1.Text = "Enter the total number of Asian applicants" _
               & " hired into this job group" _
               & " during the period under review (period shown at top left of this screen)."
        ElseIf sender.Name = "txt_NativeHawaiian_Applicant" Then
            Label1.Text = "Enter the total number of Native Hawaiian or Other Pacific Islander applicants" _
               & " who applied for jobs that were filled in this job group" _
               & " during the period under review (period shown at top left of this screen)."
        ElseIf sender.Name = "txt_NativeHawaiian_ExtHire" Then
            Label1.Text = "Enter the total number of Native Hawaiian or Other Pacific Islander applicants" _
               & " hired into this job group" _
               & " during the period under review (period shown at top left of this screen)."

        ElseIf sender.Name = "txt_Native_Applicant" Then
            Label1.Text = "Enter the total number of American Indian/Alaskan Native applicants" _
               & " who applied for jobs that were filled in this job group" _
               & " during the period under review (period shown at top left of this screen)."
        ElseIf sender.Name = "txt_Native_ExtHire" Then
            Label1.Text = "Enter the total number of American Indian/Alaskan Native applicants" _
               & " hired into this job group" _
               & " during the period under review (period shown at top left of this screen)."
        ElseIf sender.Name = "txt_TwoorMore_Applicant" Then
            Label1.Text = "Enter the total number of Two or More races applicants" _
               & " who applied for jobs that were filled in this job group" _
               & " during the period under review (period shown at top left of this screen)."
        ElseIf sender.Name = "txt_TwoorMore_ExtHire" Then
            Label1.Text = "Enter the total number of Two or More races applicants" _
               & " hired into this job group" _
               & " during the period under review (period shown at top left of this screen)."
        Else
            log.Debug("<<")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Applies the same width rule as txt_Enter, so the labels keep tracking pnlMain as the form is
    ''' resized.
    ''' </summary>
    Private Sub Frm_AdvImpactAnalysisHiring_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        Label1.Size = New Size(pnlMain.Location.X, Label1.Size.Height)
        Label2.Size = New Size(pnlMain.Location.X - 5, Label2.Size.Height)
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As System.EventArgs) Handles PictureBox2.Click
        log.Debug(">>")
        ' Opens the compiled help file in the application's startup folder at the Step 7 page;
        ' pictureBoxInformation opens the same page.
        Help.ShowHelp(Me, Application.StartupPath.ToString & "\EVRAZO.chm", "Pages\Completing Step 7 (Adverse Impact Analysis For Hiring).htm")
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Pressing Enter moves focus forward in tab order: tab stops only, nested controls included,
    ''' wrapping from the last control back to the first.
    ''' </summary>
    Private Sub txt_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        If (e.KeyCode = Keys.Enter) Then
            SelectNextControl(CType(sender, Control), True, True, True, True)
        End If
    End Sub

    Private Sub txt_Note_TextChanged(sender As Object, e As EventArgs)
        log.Debug(">>")
        Dim dr As DataRow
        ' The job group code is taken from the Text of the text box's parent's parent. Single
        ' quotes are doubled for the DataTable.Select filter, so O'Neil becomes 'O''Neil'.
        ' Indexing (0) throws if no row has that code.
        dr = DSHiring.Tables(0).Select("JobGroupCode='" & Replace(CType(sender, TextBox).Parent.Parent.Text, "'", "''") & "'", "")(0)

        ' A DBNull note counts as a change on any text event, even empty text; otherwise the flag
        ' is set only when the text differs.
        If IsDBNull(dr("Notes")) Then
            Adv_ImpactAnalysisHiring = True
        ElseIf dr("Notes") <> sender.Text Then
            Adv_ImpactAnalysisHiring = True
        End If

        ' The row is updated on every keystroke, so the data table always holds the current note
        ' text that Save will write.
        dr("Notes") = sender.Text
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxSave.Click
        log.Debug(">>")
        ' Moving focus onto the save button makes the active text box lose focus first, so its
        ' leave and validation events fire before the table is written.
        pictureBoxSave.Focus()

        ' The whole first table of DSHiring is passed in one call. If this throws, the message and
        ' the flag reset below are skipped, so the changes stay marked as unsaved.
        Impact_HiringCon.UPDATE_DATASET(DSHiring.Tables(0))

        MsgBox("Your work has been saved.")
        Adv_ImpactAnalysisHiring = False

        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' The hover handlers swap between the 1 and 2 images of each toolbar button and hold no other
    ''' state.
    ''' </summary>
    Private Sub pictureBoxSave_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxSave.MouseEnter
        log.Debug(">>")
        pictureBoxSave.BackgroundImage = My.Resources.Save2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxSave.MouseLeave
        log.Debug(">>")
        pictureBoxSave.BackgroundImage = My.Resources.Save1
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxImport.Click
        log.Debug(">>")
        ' Converts the panel origin to screen coordinates, then offsets by the button's position
        ' inside the panel. With the panel at screen (400,100) and the button at (60,5) with
        ' height 32, the menu opens at (480,137), just below the button's left side.
        Dim pnt As Point = Me.PointToScreen(panelAction.Location)
        pnt.X = pnt.X + (pictureBoxImport.Location.X + 20)
        pnt.Y = pnt.Y + (pictureBoxImport.Location.Y + pictureBoxImport.Height)
        ContextMenuStripImport.Show(pnt, ToolStripDropDownDirection.Right)

        log.Debug("<<")
    End Sub

    Private Sub pictureBoxImport_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxImport.MouseEnter
        log.Debug(">>")
        pictureBoxImport.BackgroundImage = My.Resources.Import2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxImport_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxImport.MouseLeave
        log.Debug(">>")
        pictureBoxImport.BackgroundImage = My.Resources.Import1
        log.Debug("<<")
    End Sub



    Private Sub pictureBoxViewReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxViewReport.Click
        log.Debug(">>")
        ' Places the reports menu under its button using the same screen-offset arithmetic as the
        ' import menu.
        Dim pnt As Point = Me.PointToScreen(panelAction.Location)
        pnt.X = pnt.X + (pictureBoxViewReport.Location.X + 20)
        pnt.Y = pnt.Y + (pictureBoxViewReport.Location.Y + pictureBoxViewReport.Height)
        ContextMenuStripViewReports.Show(pnt, ToolStripDropDownDirection.Right)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxViewReport_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxViewReport.MouseEnter
        log.Debug(">>")
        pictureBoxViewReport.BackgroundImage = My.Resources.ViewReport2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxViewReport_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxViewReport.MouseLeave
        log.Debug(">>")
        pictureBoxViewReport.BackgroundImage = My.Resources.ViewReport1
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Runs one import in either applicant or external-hire mode, chosen by isApplicant.
    ''' </summary>
    Private Sub Import(ByVal isApplicant As Boolean)
        ' A new dialog is created on each call and held in the form-level field Frm_importHiring
        ' until it is disposed below.
        Frm_importHiring = New frmImportImpactAnalysisForHiring()
        Frm_importHiring.Owner = Me
        If Not isApplicant Then
            Frm_importHiring.Text = "Import No. of External Hires"
            ' bApplicant is set before the dialog runs, so ImportImpactAnalysisForHiring can read
            ' which kind of count is being imported.
            bApplicant = False
        Else
            Frm_importHiring.Text = "Import No. of Applicants"
            bApplicant = True
        End If
        ' The dialog receives this form's ImportImpactAnalysisForHiring as a ThreadStart and
        ' decides itself when to run it; ShowDialog blocks until the dialog closes.
        Frm_importHiring.ImportProc = New System.Threading.ThreadStart(AddressOf ImportImpactAnalysisForHiring)
        Frm_importHiring.ShowDialog()

        ' After a successful import, the screen is rebuilt from a new instance under the same MDI
        ' parent rather than refreshed in place. This form is closed before the new one is shown.
        If Frm_importHiring.bImported = True Then
            Dim frmAdverse As Frm_AdvImpactAnalysisHiring = New Frm_AdvImpactAnalysisHiring()
            frmAdverse.MdiParent = Me.MdiParent
            Me.Close()
            frmAdverse.Show()
        End If

        ' Cleanup runs whether or not the import succeeded, including after Me.Close above, and
        ' clears the shared field for the next call.
        Frm_importHiring.Dispose()
        Frm_importHiring = Nothing
    End Sub

    ''' <summary>
    ''' Menu entry for importing applicant counts (isApplicant = True).
    ''' </summary>
    Private Sub ImportApplicantsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportApplicantsToolStripMenuItem.Click
        log.Debug(">>")

        Import(True)

        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Menu entry for importing external-hire counts (isApplicant = False).
    ''' </summary>
    Private Sub ImportExternalHiresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportExternalHiresToolStripMenuItem.Click
        log.Debug(">>")
        Import(False)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxInformation_Click(sender As Object, e As System.EventArgs) Handles pictureBoxInformation.Click
        log.Debug(">>")
        Help.ShowHelp(Me, Application.StartupPath.ToString & "\EVRAZO.chm", "Pages\Completing Step 7 (Adverse Impact Analysis For Hiring).htm")
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Applies the label width rule once the form is first displayed, so the labels line up with
    ''' pnlMain before any text box has taken focus.
    ''' </summary>
    Private Sub Frm_AdvImpactAnalysisHiring_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Label1.Size = New Size(pnlMain.Location.X, Label1.Size.Height)
        Label2.Size = New Size(pnlMain.Location.X - 5, Label2.Size.Height)
    End Sub


#End Region


End Class
