Imports EVRAZO.FUNCTIONS
Imports EVRAZO_CONNECTION
Imports System.Threading
Imports EVRAZO.MESSAGESTRING
Imports System.ComponentModel

Partial Public Class Frm_ImpactAnalysisforPromotions_Step85
    Inherits EVRAZO.MDIChild

    ''' <summary>
    ''' Opens the step 8 promotions topic in the EVRAZO.chm help file, which is expected in the
    ''' application's startup folder; pictureBoxInformation_Click opens the same page.
    ''' </summary>
    Private Sub img_Help_Click(sender As Object, e As EventArgs) Handles img_Help.Click
        log.Debug(">>")
        'DESCRIPTION: This event handler will show the help.
        ' Open the Help page for this section.
        Help.ShowHelp(Me, Application.StartupPath.ToString & "\EVRAZO.chm", "Pages\Completing Step 8 (Impact Analysis for Promotions).htm")
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Moving focus to the help image when the bar manager is clicked takes focus off any field
    ''' being edited, so that field's leave handling runs before the bar action.
    ''' </summary>
    Private Sub DotNetBarManager1_MouseDown(sender As Object, e As MouseEventArgs) Handles DotNetBarManager1.MouseDown
        log.Debug(">>")

        img_Help.Focus()
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Has no Handles clause, so it only runs for controls whose Enter event is wired to it
    ''' elsewhere; sender is read through late-bound .Name, which needs Option Strict Off.
    ''' </summary>
    Private Sub txt_Enter(sender As Object, e As System.EventArgs)
        log.Debug(">>")
        AAPFunctions.TextBoxEnter(sender)
        ' Label1 is made exactly as wide as pnlMain's left edge and Label2 five pixels narrower,
        ' so both fit the strip to the left of the panel; with pnlMain at X = 300, Label1 becomes
        ' 300 wide and Label2 295.
        Label1.Size = New Size(pnlMain.Location.X, Label1.Size.Height)
        Label2.Size = New Size(pnlMain.Location.X - 5, Label2.Size.Height)
        ' Shows the review period from the company's last AAP year start to its end, refreshed on
        ' every field entry.
        Label2.Text = _Const.CompanyLastAAPYearstart & " through " & _Const.CompanyLastAAPYearEnded

        ' All pool-count fields, meaning total, female, minority and the six race/ethnicity
        ' Promotion_ columns, share the one strPoolTextPopUp hint.
        If sender.Name = "totalemployee" Or sender.Name = "femaleemployee" Or sender.Name = "minorityemployee" Or sender.Name = "Promotion_BlackorAfricanAmerican_B_2" Or sender.Name = "Promotion_HispanicorLatino_H_2" Or _
            sender.Name = "Promotion_AsianPacificIslander_A_2" Or sender.Name = "Promotion_NativeHawaiian_I_2" Or sender.Name = "Promotion_AmericanIndian_AlaskanNative_N_2" Or sender.Name = "Promotion_TwoorMoreRaces_T_2" Then
            Label1.Text = strPoolTextPopUp
        Else
            ' Each promotion-count field gets its own hint, matched by exact control name; the
            ' race/ethnicity ones use the Promoted_ prefix, not the Promotion_ prefix used by the
            ' pool fields.
            If sender.Name = "totalpromotion" Then
                Label1.Text = "Number of employees who were promoted during the period under review."
            ElseIf sender.Name = "femalepromotion" Then
                Label1.Text = "Enter total number of females who got promoted WITHIN or OUT OF this job group during the period under review."
            ElseIf sender.Name = "minoritypromotion" Then
                Label1.Text = "Enter total number of minorities who got promoted WITHIN or OUT OF this job group during the period under review."
            ElseIf sender.Name = "Promoted_BlackorAfricanAmerican_B_2" Then
                Label1.Text = "Enter total number of Black or African American employees who got promoted WITHIN or OUT OF this job group during the period under review."
            ElseIf sender.Name = "Promoted_HispanicorLatino_H_2" Then
                Label1.Text = "Enter total number of Hispanic or Latino who got promoted WITHIN or OUT OF this job group during the period under review."
            ElseIf sender.Name = "Promoted_AsianPacificIslander_A_2" Then
                Label1.Text = "Enter total number of Asian employees who got promoted WITHIN or OUT OF this job group during the period under review."
            ElseIf sender.Name = "Promoted_NativeHawaiian_I_2" Then
                Label1.Text = "Enter total number of Native Hawaiian or Other Pacific Islander employees who got promoted WITHIN or OUT OF this job group during the period under review."
            ElseIf sender.Name = "Promoted_AmericanIndian_AlaskanNative_N_2" Then
                Label1.Text = "Enter total number of American Indian/Alaskan Native employees who got promoted WITHIN or OUT OF this job group during the period under review."
            ElseIf sender.Name = "Promoted_TwoorMoreRaces_T_2" Then
                Label1.Text = "Enter total number of Two or More races employees who got promoted WITHIN or OUT OF this job group during the period under review."
            ElseIf sender.Name = "txt_Note" Then
                Label1.Text = "Add a note for this job group."
            Else
                ' For any other control name Label1 keeps its previous text, although the label
                ' sizes and the Label2 period have already been updated above.
                log.Debug("<<")
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Repeats the label sizing from txt_Enter so that the hint and period labels track pnlMain's
    ''' position whenever the form changes size.
    ''' </summary>
    Private Sub Frm_ImpactAnalysisforPromotions_Step85_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        'Size is used to correct the Text length in step 8.5
        Label1.Size = New Size(pnlMain.Location.X, Label1.Size.Height)
        Label2.Size = New Size(pnlMain.Location.X - 5, Label2.Size.Height)
    End Sub

    ''' <summary>
    ''' Runs on every close, including the Me.Close calls made during navigation and re-import, so
    ''' IsTimeToSaveData gets a chance to act before the form goes away.
    ''' </summary>
    Private Sub Frm_ImpactAnalysisforPromotions_Step85_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        log.Debug(">>")
        IsTimeToSaveData()
        log.Debug("<<")
    End Sub


    ''' <summary>
    ''' Writes the promotions table back and tells the user the work is saved.
    ''' </summary>
    Private Sub pictureBoxSave_Click(sender As Object, e As EventArgs) Handles pictureBoxSave.Click
        log.Debug(">>")
        ' Taking focus onto the save button first makes a text box that is still being edited
        ' raise its Leave event before the table is written.
        pictureBoxSave.Focus()
        ' Only table 0 of DSPromotionData is passed to the connection's UPDATE_DATASET.
        IPromotionDataConnection.UPDATE_DATASET(DSPromotionData.Tables(0))
        ' Clears the flag that PictureBoxClearAllActivity_Click sets, marking the current data as
        ' saved.
        Impact_Promotion = False
        MsgBox("Your work has been saved.", MsgBoxStyle.OkOnly, Nothing)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxSave_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxSave.MouseEnter
        log.Debug(">>")
        pictureBoxSave.BackgroundImage = My.Resources.Save2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxSave_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxSave.MouseLeave
        log.Debug(">>")
        pictureBoxSave.BackgroundImage = My.Resources.Save1
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Drops the import menu down from just below the import button. From it the user chooses
    ''' either pool import or promotions import.
    ''' </summary>
    Private Sub pictureBoxImport_Click(sender As Object, e As EventArgs) Handles pictureBoxImport.Click
        log.Debug(">>")
        ' The panel's client position is converted to screen coordinates, then the button's offset
        ' is added. For example, panelAction at (10, 400) on a form whose client origin is at
        ' screen (100, 50) gives (110, 450). A button at (60, 5) with height 40 then gives (190,
        ' 495), which is 20 px right of the button's left edge and level with its bottom.
        Dim pnlbtnLocation As Point = PointToScreen(panelAction.Location)
        pnlbtnLocation.X += (pictureBoxImport.Location.X + 20)
        pnlbtnLocation.Y += pictureBoxImport.Location.Y + pictureBoxImport.Height

        ContextMenuStripImport.Show(pnlbtnLocation, ToolStripDropDownDirection.Right)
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

    ''' <summary>
    ''' Uses the same positioning as pictureBoxImport_Click, but shows the reports menu.
    ''' </summary>
    Private Sub pictureBoxViewReport_Click(sender As Object, e As EventArgs) Handles pictureBoxViewReport.Click
        log.Debug(">>")
        Dim pnlbtnLocation As Point = PointToScreen(panelAction.Location)

        pnlbtnLocation.X += (pictureBoxViewReport.Location.X + 20)
        pnlbtnLocation.Y += pictureBoxViewReport.Location.Y + pictureBoxViewReport.Height

        ContextMenuStripViewReports.Show(pnlbtnLocation, ToolStripDropDownDirection.Right)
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
    ''' Runs one modal import and, when it reports success, replaces this form with a fresh instance
    ''' so the new data is loaded from scratch.
    ''' </summary>
    Private Sub Import(ByVal isPromotions As Boolean)
        log.Debug(">>")
        ' A new dialog is created for each call and kept in the frmImportPromotions field until it
        ' is disposed at the end of this method.
        frmImportPromotions = New frmImportImpactAnalysisForHiring()
        frmImportPromotions.Owner = Me
        ' True titles the dialog "Import Competitive Promotions" and sets bPromotion True; False
        ' gives the other title and False.
        If isPromotions Then
            frmImportPromotions.Text = "Import Competitive Promotions"
            Me.bPromotion = True
        Else
            frmImportPromotions.Text = "Import the Competitive Pool"
            Me.bPromotion = False
        End If

        ' ImportImpactAnalysisPromotions is handed to the dialog as a ThreadStart, and the dialog
        ' decides when to run it; bPromotion must already be set above, because that routine may
        ' read it.
        frmImportPromotions.ImportProc = New ThreadStart(AddressOf ImportImpactAnalysisPromotions)

        ' ShowDialog blocks until the dialog closes, so bImported is only read after the import
        ' attempt has finished.
        frmImportPromotions.ShowDialog()

        ' The new instance gets the same MDI parent. Closing this form triggers the Closing
        ' handler, and therefore IsTimeToSaveData, before the replacement is shown.
        If (frmImportPromotions.bImported) Then
            Dim NextForm As New Frm_ImpactAnalysisforPromotions_Step85()
            NextForm.MdiParent = Me.MdiParent
            Me.Close()
            NextForm.Show()
        End If

        ' The dialog is disposed and the field cleared whether or not the import succeeded, so
        ' every call to Import starts with no dialog left over.
        Me.frmImportPromotions.Dispose()
        Me.frmImportPromotions = Nothing
        log.Debug("<<")
    End Sub

    Private Sub ImportTheCompetitivePoolToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportTheCompetitivePoolToolStripMenuItem.Click
        log.Debug(">>")
        ' False here gives the dialog the title "Import the Competitive Pool" and clears
        ' bPromotion.
        Import(False)
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Passing True titles the dialog for competitive promotions and sets bPromotion.
    ''' </summary>
    Private Sub ImportCompetitivePromotionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportCompetitivePromotionsToolStripMenuItem.Click
        log.Debug(">>")
        Import(True)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxInformation_Click(sender As Object, e As EventArgs) Handles pictureBoxInformation.Click
        log.Debug(">>")
        'DESCRIPTION: This event handler will show the help.
        ' Open the Help page for this section.
        Help.ShowHelp(Me, Application.StartupPath.ToString & "\EVRAZO.chm", "Pages\Completing Step 8 (Impact Analysis for Promotions).htm")
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Saves if needed, then switches to Frm_ImpactAnalysisTermination in the same MDI parent.
    ''' Because Me.Close raises Closing, IsTimeToSaveData is called here and again in that handler.
    ''' </summary>
    Private Sub PictureBox5_Click(sender As Object, e As EventArgs) Handles PictureBox5.Click
        log.Debug(">>")
        IsTimeToSaveData()

        Dim NextForm As New Frm_ImpactAnalysisTermination()
        NextForm.MdiParent = Me.MdiParent
        Me.Close()
        NextForm.Show()
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Follows the same save-then-switch order as PictureBox5_Click, but the target is
    ''' Frm_ImpactAnalysisPromotionStep8.
    ''' </summary>
    Private Sub PictureBox4_Click(sender As Object, e As EventArgs) Handles PictureBox4.Click
        log.Debug(">>")
        IsTimeToSaveData()

        Dim NextForm As New Frm_ImpactAnalysisPromotionStep8()
        NextForm.MdiParent = Me.MdiParent
        Me.Close()
        NextForm.Show()
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Sizes the labels once the form is first displayed, when pnlMain's final position is known;
    ''' Resize handles any later changes.
    ''' </summary>
    Private Sub Frm_ImpactAnalysisforPromotions_Step85_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        'Size is used to correct the Text length in step 8.5
        Label1.Size = New Size(pnlMain.Location.X, Label1.Size.Height)
        Label2.Size = New Size(pnlMain.Location.X - 5, Label2.Size.Height)
    End Sub

    ''' <summary>
    ''' Resets every job group on the form to an empty state, both in the data row and in the
    ''' controls that display it.
    ''' </summary>
    Private Sub PictureBoxClearAllActivity_Click(sender As Object, e As EventArgs) Handles PictureBoxClearAllActivity.Click
        log.Debug(">>")
        Dim arr(9) As Single

        Dim txtName As String = ""
        ' Each child of pnlMain stands for one job group, and its Text must equal a JobGroupCode
        ' in table 0. Each child's first control must be a TabControlPanel holding all the named
        ' fields used below.
        For Each ctlKid As Control In Me.pnlMain.Controls
            ' Set inside the loop, so the flag only becomes True when pnlMain has at least one
            ' child.
            Impact_Promotion = True
            txtName = ctlKid.Text
            ' Single quotes are doubled so that the code can sit inside the filter string: a code
            ' of O'B becomes JobGroupCode = 'O''B'. Only the first matching row is used, and an
            ' empty match makes the (0) index throw.
            DRPromotionData = DSPromotionData.Tables(0).Select("JobGroupCode = '" & Replace(txtName, "'", "''") & "'", "")(0)
            ' Every entered and derived count is set to 0, including the male and non-minority
            ' totals that are shown in labels rather than edited.
            DRPromotionData("totalemployee") = 0
            DRPromotionData("maleemployee") = 0
            DRPromotionData("femaleemployee") = 0
            DRPromotionData("nonminorityemployee") = 0
            DRPromotionData("minorityemployee") = 0
            DRPromotionData("Promotion_BlackorAfricanAmerican_B_2") = 0
            DRPromotionData("Promotion_HispanicorLatino_H_2") = 0
            DRPromotionData("Promotion_AsianPacificIslander_A_2") = 0
            DRPromotionData("Promotion_NativeHawaiian_I_2") = 0
            DRPromotionData("Promotion_AmericanIndian_AlaskanNative_N_2") = 0
            DRPromotionData("Promotion_TwoorMoreRaces_T_2") = 0
            DRPromotionData("totalpromotion") = 0
            DRPromotionData("malepromotion") = 0
            DRPromotionData("femalepromotion") = 0
            DRPromotionData("nonminoritypromotion") = 0
            DRPromotionData("minoritypromotion") = 0
            DRPromotionData("Promoted_BlackorAfricanAmerican_B_2") = 0
            DRPromotionData("Promoted_HispanicorLatino_H_2") = 0
            DRPromotionData("Promoted_AsianPacificIslander_A_2") = 0
            DRPromotionData("Promoted_NativeHawaiian_I_2") = 0
            DRPromotionData("Promoted_AmericanIndian_AlaskanNative_N_2") = 0
            DRPromotionData("Promoted_TwoorMoreRaces_T_2") = 0
            ' Percentages, rates, impact ratios and standard deviations have no value with zero
            ' counts, so they are set to the strNaN marker instead of a number.
            DRPromotionData("malepromotionpercentage") = strNaN
            DRPromotionData("femalepromotionpercentage") = strNaN
            DRPromotionData("nonminoritypromotionpercentage") = strNaN
            DRPromotionData("minoritypromotionpercentage") = strNaN

            DRPromotionData("totalrateofpromotion") = strNaN
            DRPromotionData("malerateofpromotion") = strNaN
            DRPromotionData("femalerateofpromotion") = strNaN
            DRPromotionData("nonminorityrateofpromotion") = strNaN
            DRPromotionData("minorityrateofpromotion") = strNaN

            DRPromotionData("impactratio1") = strNaN
            DRPromotionData("impactratio2") = strNaN

            DRPromotionData("standarddeviation1") = strNaN
            DRPromotionData("standarddeviation2") = strNaN

            ' Controls(name) finds each field on the group's tab panel by its exact name. A name
            ' that is not present yields Nothing, and the .Text assignment below then fails, so
            ' control names must match these strings.
            Dim obj_totalemployee As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("totalemployee")
            Dim obj_lbl_male_noofemployee As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_male_noofemployee")
            Dim obj_femaleemployee As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("femaleemployee")
            Dim obj_lbl_non_minoritynoofemployee As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_non_minoritynoofemployee")
            Dim obj_minorityemployee As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("minorityemployee")
            Dim obj_Promotion_BlackorAfricanAmerican_B_2 As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promotion_BlackorAfricanAmerican_B_2")
            Dim obj_Promotion_HispanicorLatino_H_2 As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promotion_HispanicorLatino_H_2")
            Dim obj_Promotion_AsianPacificIslander_A_2 As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promotion_AsianPacificIslander_A_2")
            Dim obj_Promotion_NativeHawaiian_I_2 As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promotion_NativeHawaiian_I_2")
            Dim obj_Promotion_AmericanIndian_AlaskanNative_N_2 As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promotion_AmericanIndian_AlaskanNative_N_2")
            Dim obj_Promotion_TwoorMoreRaces_T_2 As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promotion_TwoorMoreRaces_T_2")

            Dim obj_totalpromotion As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("totalpromotion")
            Dim obj_lbl_male_noofpromotion As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_male_noofpromotion")
            Dim obj_femalepromotion As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("femalepromotion")
            Dim obj_lbl_non_minority_noofpromotion As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_non_minority_noofpromotion")
            Dim obj_minoritypromotion As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("minoritypromotion")
            Dim obj_Promoted_BlackorAfricanAmerican_B_2 As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promoted_BlackorAfricanAmerican_B_2")
            Dim obj_Promoted_HispanicorLatino_H_2 As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promoted_HispanicorLatino_H_2")
            Dim obj_Promoted_AsianPacificIslander_A_2 As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promoted_AsianPacificIslander_A_2")
            Dim obj_Promoted_NativeHawaiian_I_2 As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promoted_NativeHawaiian_I_2")
            Dim obj_Promoted_AmericanIndian_AlaskanNative_N_2 As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promoted_AmericanIndian_AlaskanNative_N_2")
            Dim obj_Promoted_TwoorMoreRaces_T_2 As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promoted_TwoorMoreRaces_T_2")

            Dim obj_lbl_male_promotionpercentage As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_male_promotionpercentage")
            Dim obj_lbl_female_promotionpercentage As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_female_promotionpercentage")
            Dim obj_lbl_nonminoritypromotionpercentage As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_nonminoritypromotionpercentage")
            Dim obj_lbl_minoritypromotionpercentage As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_minoritypromotionpercentage")

            Dim obj_lbl_total_rateofpromotion As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_total_rateofpromotion")
            Dim obj_lbl_male_rateofpromotion As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_male_rateofpromotion")
            Dim obj_lbl_femalerateofpromotion As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_femalerateofpromotion")
            Dim obj_lbl_nonminorityrateofpromotion As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_nonminorityrateofpromotion")
            Dim obj_lbl_minorityrateofpromotion As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_minorityrateofpromotion")

            Dim obj_lbl_impact_ratio_1 As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_impact_ratio_1")
            Dim obj_lbl_impact_ratio_2 As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_impact_ratio_2")

            Dim obj_lbl_standarddeviation_1 As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_standarddeviation_1")
            Dim obj_lbl_standarddeviation_2 As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_standarddeviation_2")

            Dim obj_Female_FisherExactTest As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_Female_FisherExactTest")
            Dim obj_lbl_Min_FisherExactTest As Control = CType(ctlKid.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_Min_FisherExactTest")

            ' The displayed text is read back from the row, not set directly, so the screen shows
            ' exactly what was stored, with each Object converted to a String.
            obj_totalemployee.Text = DRPromotionData("totalemployee")
            obj_lbl_male_noofemployee.Text = DRPromotionData("maleemployee")
            obj_femaleemployee.Text = DRPromotionData("femaleemployee")
            obj_lbl_non_minoritynoofemployee.Text = DRPromotionData("nonminorityemployee")
            obj_minorityemployee.Text = DRPromotionData("minorityemployee")
            obj_Promotion_BlackorAfricanAmerican_B_2.Text = DRPromotionData("Promotion_BlackorAfricanAmerican_B_2")
            obj_Promotion_HispanicorLatino_H_2.Text = DRPromotionData("Promotion_HispanicorLatino_H_2")
            obj_Promotion_AsianPacificIslander_A_2.Text = DRPromotionData("Promotion_AsianPacificIslander_A_2")
            obj_Promotion_NativeHawaiian_I_2.Text = DRPromotionData("Promotion_NativeHawaiian_I_2")
            obj_Promotion_AmericanIndian_AlaskanNative_N_2.Text = DRPromotionData("Promotion_AmericanIndian_AlaskanNative_N_2")
            obj_Promotion_TwoorMoreRaces_T_2.Text = DRPromotionData("Promotion_TwoorMoreRaces_T_2")

            obj_totalpromotion.Text = DRPromotionData("totalpromotion")
            obj_lbl_male_noofpromotion.Text = DRPromotionData("malepromotion")
            obj_femalepromotion.Text = DRPromotionData("femalepromotion")
            obj_lbl_non_minority_noofpromotion.Text = DRPromotionData("nonminoritypromotion")
            obj_minoritypromotion.Text = DRPromotionData("minoritypromotion")
            obj_Promoted_BlackorAfricanAmerican_B_2.Text = DRPromotionData("Promoted_BlackorAfricanAmerican_B_2")
            obj_Promoted_HispanicorLatino_H_2.Text = DRPromotionData("Promoted_HispanicorLatino_H_2")
            obj_Promoted_AsianPacificIslander_A_2.Text = DRPromotionData("Promoted_AsianPacificIslander_A_2")
            obj_Promoted_NativeHawaiian_I_2.Text = DRPromotionData("Promoted_NativeHawaiian_I_2")
            obj_Promoted_AmericanIndian_AlaskanNative_N_2.Text = DRPromotionData("Promoted_AmericanIndian_AlaskanNative_N_2")
            obj_Promoted_TwoorMoreRaces_T_2.Text = DRPromotionData("Promoted_TwoorMoreRaces_T_2")

            obj_lbl_male_promotionpercentage.Text = DRPromotionData("malepromotionpercentage")
            obj_lbl_female_promotionpercentage.Text = DRPromotionData("femalepromotionpercentage")
            obj_lbl_nonminoritypromotionpercentage.Text = DRPromotionData("nonminoritypromotionpercentage")
            obj_lbl_minoritypromotionpercentage.Text = DRPromotionData("minoritypromotionpercentage")

            obj_lbl_total_rateofpromotion.Text = DRPromotionData("totalrateofpromotion")
            obj_lbl_male_rateofpromotion.Text = DRPromotionData("malerateofpromotion")
            obj_lbl_femalerateofpromotion.Text = DRPromotionData("femalerateofpromotion")
            obj_lbl_nonminorityrateofpromotion.Text = DRPromotionData("nonminorityrateofpromotion")
            obj_lbl_minorityrateofpromotion.Text = DRPromotionData("minorityrateofpromotion")

            obj_lbl_impact_ratio_1.Text = DRPromotionData("impactratio1")
            obj_lbl_impact_ratio_2.Text = DRPromotionData("impactratio2")

            obj_lbl_standarddeviation_1.Text = DRPromotionData("standarddeviation1")
            obj_lbl_standarddeviation_2.Text = DRPromotionData("standarddeviation2")

            ' The Fisher exact test labels have no column in the row that is reset here, so they
            ' are set straight to strNaN.
            obj_Female_FisherExactTest.Text = strNaN
            obj_lbl_Min_FisherExactTest.Text = strNaN

            ' txt_Leave is called as if the total-employee field had just lost focus, so its leave
            ' handling runs once per group on the cleared values.
            txt_Leave(obj_totalemployee, New System.EventArgs())
        Next
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' The two Clear All hover handlers swap between ClearAllActivity2 and ClearAllActivity1, the
    ''' same hover pattern used by the save, import and report buttons.
    ''' </summary>
    Private Sub PictureBoxClearAllActivity_MouseEnter(sender As Object, e As EventArgs) Handles PictureBoxClearAllActivity.MouseEnter
        log.Debug(">>")
        PictureBoxClearAllActivity.BackgroundImage = My.Resources.ClearAllActivity2
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClearAllActivity_MouseLeave(sender As Object, e As EventArgs) Handles PictureBoxClearAllActivity.MouseLeave
        log.Debug(">>")
        PictureBoxClearAllActivity.BackgroundImage = My.Resources.ClearAllActivity1
        log.Debug("<<")
    End Sub


End Class
