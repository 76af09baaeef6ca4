' Drives the action bar and navigation of a per-job-group promotion impact form, where each tab
' page in pnlMain holds one job group's counts and computed results, backed by a row of
' DSPromotionData.Tables(0). The picture-box buttons save that table, open import and report
' menus, clear every job group, show help, or swap this MDI child for a neighbouring step.
' Clearing and saving share the Impact_Promotion flag: clearing sets it True and saving sets it
' False. Imports hand a dialog a worker procedure plus the bPromotion flag, and a successful
' import replaces this form with a fresh instance of itself.
Imports System.ComponentModel
Imports System.Threading
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports EVRAZO.FUNCTIONS
Imports EVRAZO.MAINDATABASE
Imports log4net
Imports EVRAZO_CONNECTION

Imports System.Data.SqlClient

Partial Public Class Frm_ImpactAnalysisforPromotions_Step85_MostFavored
    Inherits MDIChild

    ''' <summary>
    ''' Text written into every computed column and result label when activity is cleared, in place
    ''' of a number.
    ''' </summary>
    Private Const strNaN As String = "N/A"

    ''' <summary>
    ''' Opens the step's page in the compiled help file kept beside the executable;
    ''' pictureBoxInformation_Click opens the same page.
    ''' </summary>
    Private Sub img_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles img_Help.Click
        log.Debug(">>")

        Help.ShowHelp(Me, Application.StartupPath.ToString & "\EVRAZO.chm", "Pages\" & "Completing Step 8 (Impact Analysis for Promotions).htm")
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' A mouse-down on the toolbar manager moves focus onto the help image, so whichever text box
    ''' was being edited loses focus and its leave handling runs.
    ''' </summary>
    Private Sub DotNetBarManager1_MouseDown(sender As Object, e As MouseEventArgs) Handles DotNetBarManager1.MouseDown
        log.Debug(">>")
        img_Help.Focus()

        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Shows help text for the focused input in Label1 and the review period in Label2. It is not
    ''' bound with Handles here, so it only runs for controls wired to it elsewhere. The text is
    ''' chosen by the sender's Name, so renaming a designer control silently drops its help text.
    ''' </summary>
    Private Sub txt_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

        log.Debug(">>")

        ' Shared enter behaviour from AAPFunctions runs before any label is touched.
        AAPFunctions.TextBoxEnter(sender)

        ' Label1 is as wide as the strip left of pnlMain, and Label2 is 5 pixels narrower; with
        ' pnlMain at X = 300 they become 300 and 295 wide. The same sizing is repeated on Resize
        ' and Shown.
        Label1.Size = New System.Drawing.Size(pnlMain.Location.X, Label1.Size.Height)
        Label2.Size = New System.Drawing.Size(pnlMain.Location.X - 5, Label2.Size.Height)

        ' The period text is built from _Const's last plan year start and end, joined by " through
        ' ".
        Label2.Text = _Const.CompanyLastAAPYearstart & " through " & _Const.CompanyLastAAPYearEnded

        ' All the pool fields share one popup text, strPoolTextPopUp: the total, female and
        ' minority employee counts and the six "Promotion_" race counts.
        If sender.Name = "totalemployee" Or _
         sender.Name = "femaleemployee" Or _
         sender.Name = "minorityemployee" Or _
         sender.Name = "Promotion_BlackorAfricanAmerican_B_2" Or _
         sender.Name = "Promotion_HispanicorLatino_H_2" Or _
         sender.Name = "Promotion_AsianPacificIslander_A_2" Or _
         sender.Name = "Promotion_NativeHawaiian_I_2" Or _
         sender.Name = "Promotion_AmericanIndian_AlaskanNative_N_2" Or _
         sender.Name = "Promotion_TwoorMoreRaces_T_2" Then

            Label1.Text = strPoolTextPopUp

        ElseIf sender.Name = "totalpromotion" Then

            Label1.Text = "Number of employees who were promoted during the period under review."

        ElseIf sender.Name = "femalepromotion" Then

            Label1.Text = "Enter total number of females who got promoted WITHIN or OUT OF this job group during the " & _
                            "period under review."

        ElseIf sender.Name = "minoritypromotion" Then

            Label1.Text = "Enter total number of minorities who got promoted WITHIN or OUT OF this job group during the " & _
                            "period under review."

        ElseIf sender.Name = "Promoted_BlackorAfricanAmerican_B_2" Then

            Label1.Text = "Enter total number of Black or African American employees who got promoted WITHIN or OUT OF this job group " & _
                         "during the period" & " " & _
                            "under review."

        ElseIf sender.Name = "Promoted_HispanicorLatino_H_2" Then

            Label1.Text = "Enter total number of Hispanic or Latino who got promoted WITHIN or OUT OF this job group " & _
                           "during the period" & " " & _
                           "under review."

        ElseIf sender.Name = "Promoted_AsianPacificIslander_A_2" Then

            Label1.Text = "Enter total number of Asian employees who got promoted WITHIN or OUT OF this job group " & _
                           "during the period" & " " & _
                           "under review."

        ElseIf sender.Name = "Promoted_NativeHawaiian_I_2" Then

            Label1.Text = "Enter total number of Native Hawaiian or Other Pacific Islander employees who got promoted" & " " & _
                        "WITHIN or OUT OF this job group during the period under review."

        ElseIf sender.Name = "Promoted_AmericanIndian_AlaskanNative_N_2" Then

            Label1.Text = "Enter total number of American Indian/Alaskan Native employees who got promoted" & " " & _
                        "WITHIN or OUT OF this job group during the period under review."

        ElseIf sender.Name = "Promoted_TwoorMoreRaces_T_2" Then

            Label1.Text = "Enter total number of Two or More races employees who got promoted" & " " & _
                       "WITHIN or OUT OF this job group during the period under review."


        ElseIf sender.Name = "txt_Note" Then

            ' Any name not matched above leaves Label1 as it was and exits early.
            Label1.Text = "Add a note for this job group."
        Else

            log.Debug("<<")
            Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' Keeps the two help labels fitted to the space left of pnlMain while the form is resized.
    ''' </summary>
    Private Sub Frm_ImpactAnalysisforPromotions_Step85_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Label1.Size = New System.Drawing.Size(pnlMain.Location.X, Label1.Size.Height)
        Label2.Size = New System.Drawing.Size(pnlMain.Location.X - 5, Label2.Size.Height)
    End Sub

    ''' <summary>
    ''' Any close of the form, including the Close() calls in the navigation handlers, runs
    ''' IsTimeToSaveData here.
    ''' </summary>
    Private Sub Frm_ImpactAnalysisforPromotions_Step85_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        log.Debug(">>")
        IsTimeToSaveData()
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Writes the promotion table to storage and marks the form as having no unsaved impact
    ''' changes.
    ''' </summary>
    Private Sub pictureBoxSave_Click(sender As Object, e As EventArgs) Handles pictureBoxSave.Click
        log.Debug(">>")
        ' Taking focus first makes the edited text box lose focus, so its leave handling runs
        ' before the table is written.
        pictureBoxSave.Focus()
        ' Only table 0 of DSPromotionData is passed to UPDATE_DATASET; that is the same table the
        ' clear-all handler edits row by row.
        IPromotionDataConnection.UPDATE_DATASET(DSPromotionData.Tables(0))
        ' Set back to False after saving; PictureBoxClearAllActivity_Click sets it to True.
        Impact_Promotion = False
        MsgBox("Your work has been saved.")
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Hover swaps between the "2" and "1" images; the Import, View Report and Clear All Activity
    ''' buttons follow the same pattern.
    ''' </summary>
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
    ''' Pops the import menu just below and to the right of the button. panelAction.Location is
    ''' converted to screen coordinates through the form, then offset by the button's position
    ''' inside the panel. With the panel at screen (110, 450) and the button at (60, 5) with a
    ''' height of 32, the menu opens at X = 110 + 80 = 190 and Y = 450 + 37 = 487.
    ''' </summary>
    Private Sub pictureBoxImport_Click(sender As Object, e As EventArgs) Handles pictureBoxImport.Click
        log.Debug(">>")
        Dim Location As Point = Me.PointToScreen(panelAction.Location)
        Location.X = Location.X + (pictureBoxImport.Location.X + 20)
        Location.Y = Location.Y + (pictureBoxImport.Location.Y + pictureBoxImport.Height)
        ContextMenuStripImport.Show(Location, ToolStripDropDownDirection.Right)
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
    ''' Positions the reports menu under its button, using the same screen-offset arithmetic as the
    ''' import button.
    ''' </summary>
    Private Sub pictureBoxViewReport_Click(sender As Object, e As EventArgs) Handles pictureBoxViewReport.Click
        log.Debug(">>")
        Dim Location As Point = Me.PointToScreen(panelAction.Location)
        Location.X = Location.X + (pictureBoxViewReport.Location.X + 20)
        Location.Y = Location.Y + (pictureBoxViewReport.Location.Y + pictureBoxViewReport.Height)
        ContextMenuStripViewReports.Show(Location, ToolStripDropDownDirection.Right)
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
    ''' Runs an import through the shared import dialog. isPromotions picks the caption and sets
    ''' bPromotion, which is read together with the ImportImpactAnalysisPromotions procedure the
    ''' dialog is given. frmImportPromotions is a field, so it stays set only while the dialog is
    ''' open and is cleared afterwards.
    ''' </summary>
    Private Sub Import(isPromotions As Boolean)
        log.Debug(">>")
        frmImportPromotions = New frmImportImpactAnalysisForHiring
        frmImportPromotions.Owner = Me
        If isPromotions Then
            frmImportPromotions.Text = "Import Competitive Promotions"
            bPromotion = True
        Else
            frmImportPromotions.Text = "Import the Competitive Pool"
            bPromotion = False
        End If
        ' The dialog receives the import work as a ThreadStart and decides how and when to run it.
        ' ShowDialog blocks until the dialog closes.
        frmImportPromotions.ImportProc = New ThreadStart(AddressOf ImportImpactAnalysisPromotions)
        frmImportPromotions.ShowDialog()

        ' After a successful import, this form is replaced by a new instance of itself in the same
        ' MDI parent. The parent is read before Close() so the new form can be attached to it.
        If frmImportPromotions.bImported Then
            Dim ImpactAnalysisPromotionStep8 As New Frm_ImpactAnalysisforPromotions_Step85_MostFavored()
            ImpactAnalysisPromotionStep8.MdiParent = Me.MdiParent
            Close()
            ImpactAnalysisPromotionStep8.Show()
        End If

        ' Disposed and cleared on every path, whether the import succeeded or not.
        frmImportPromotions.Dispose()
        frmImportPromotions = Nothing
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Menu entry for importing the competitive pool, which calls Import with False.
    ''' </summary>
    Private Sub ImportTheCompetitivePoolToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportTheCompetitivePoolToolStripMenuItem.Click
        log.Debug(">>")
        Import(False)
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Menu entry for importing competitive promotions, which calls Import with True.
    ''' </summary>
    Private Sub ImportCompetitivePromotionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportCompetitivePromotionsToolStripMenuItem.Click
        log.Debug(">>")
        Import(True)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxInformation_Click(sender As Object, e As EventArgs) Handles pictureBoxInformation.Click
        log.Debug(">>")
        Help.ShowHelp(Me, Application.StartupPath.ToString & "\EVRAZO.chm", "Pages\" & "Completing Step 8 (Impact Analysis for Promotions).htm")
        log.Debug("<<")
    End Sub


    ''' <summary>
    ''' Moves on to the termination analysis form. IsTimeToSaveData runs here and again from the
    ''' Closing handler when Close() fires.
    ''' </summary>
    Private Sub PictureBox5_Click(sender As Object, e As EventArgs) Handles PictureBox5.Click
        log.Debug(">>")
        IsTimeToSaveData()
        Dim ImpactAnalysisTermination As New Frm_ImpactAnalysisTermination_MostFavored()
        ImpactAnalysisTermination.MdiParent = Me.MdiParent
        Close()
        ImpactAnalysisTermination.Show()
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Returns to the earlier promotion step form, with the same save-check, close and show order
    ''' as PictureBox5_Click.
    ''' </summary>
    Private Sub PictureBox4_Click(sender As Object, e As EventArgs) Handles PictureBox4.Click
        log.Debug(">>")
        IsTimeToSaveData()
        Dim ImpactAnalysisStep8 As New Frm_ImpactAnalysisPromotionStep8()
        ImpactAnalysisStep8.MdiParent = Me.MdiParent
        Close()
        ImpactAnalysisStep8.Show()
        log.Debug("<<")
    End Sub


    ''' <summary>
    ''' Sizes the help labels once the form is first displayed, when pnlMain has its final position.
    ''' </summary>
    Private Sub Frm_ImpactAnalysisforPromotions_Step85_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Label1.Size = New System.Drawing.Size(pnlMain.Location.X, Label1.Size.Height)
        Label2.Size = New System.Drawing.Size(pnlMain.Location.X - 5, Label2.Size.Height)
    End Sub

    ''' <summary>
    ''' Resets every job group tab on pnlMain. The matching table row gets zero counts and "N/A"
    ''' results, and the tab's controls are refilled from that row. Each child of pnlMain must have
    ''' Text equal to a JobGroupCode in table 0, and Controls(0) must be a TabControlPanel holding
    ''' controls with the names used below.
    ''' </summary>
    Private Sub PictureBoxClearAllActivity_Click(sender As Object, e As EventArgs) Handles PictureBoxClearAllActivity.Click
        log.Debug(">>")

        Dim arrPercentage(9) As Single
        Dim strJobGroup As String = ""

        For Each ctl As Control In pnlMain.Controls
            ' Setting this to True flags the table as changed; only pictureBoxSave_Click clears
            ' it.
            Impact_Promotion = True
            strJobGroup = ctl.Text

            ' Single quotes are doubled for the DataTable.Select filter, so a code O'Neil becomes
            ' 'O''Neil'. Only the first matching row is used, and if no row matches, indexing (0)
            ' throws.
            DRPromotionData = DSPromotionData.Tables(0).Select("JobGroupCode = '" & Replace(strJobGroup, "'", "''") & "'", "")(0)
            ' Input counts are reset to 0. The male and nonminority columns are zeroed here as
            ' well, even though on screen they are labels rather than text boxes.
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

            ' Percentage, rate, impact ratio and standard deviation columns hold text, so they are
            ' reset to strNaN instead of 0.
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

            ' Controls are looked up by name inside the tab panel. Inputs reuse their column
            ' names, while derived values use "lbl_" names, for example maleemployee is shown in
            ' lbl_male_noofemployee.
            Dim txt_totalemployee As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("totalemployee")
            Dim txt_maleemployee As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_male_noofemployee")
            Dim txt_femaleemployee As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("femaleemployee")
            Dim txt_nonminorityemployee As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_non_minoritynoofemployee")
            Dim txt_minorityemployee As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("minorityemployee")

            Dim txt_Promotion_BlackorAfricanAmerican_B_2 As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promotion_BlackorAfricanAmerican_B_2")
            Dim txt_Promotion_HispanicorLatino_H_2 As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promotion_HispanicorLatino_H_2")
            Dim txt_Promotion_AsianPacificIslander_A_2 As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promotion_AsianPacificIslander_A_2")
            Dim txt_Promotion_NativeHawaiian_I_2 As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promotion_NativeHawaiian_I_2")
            Dim txt_Promotion_AmericanIndian_AlaskanNative_N_2 As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promotion_AmericanIndian_AlaskanNative_N_2")
            Dim txt_Promotion_TwoorMoreRaces_T_2 As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promotion_TwoorMoreRaces_T_2")

            Dim txt_totalpromotion As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("totalpromotion")
            Dim txt_malepromotion As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_male_noofpromotion")
            Dim txt_femalepromotion As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("femalepromotion")
            Dim txt_nonminoritypromotion As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_non_minority_noofpromotion")
            Dim txt_minoritypromotion As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("minoritypromotion")

            Dim txt_Promoted_BlackorAfricanAmerican_B_2 As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promoted_BlackorAfricanAmerican_B_2")
            Dim txt_Promoted_HispanicorLatino_H_2 As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promoted_HispanicorLatino_H_2")
            Dim txt_Promoted_AsianPacificIslander_A_2 As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promoted_AsianPacificIslander_A_2")
            Dim txt_Promoted_NativeHawaiian_I_2 As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promoted_NativeHawaiian_I_2")
            Dim txt_Promoted_AmericanIndian_AlaskanNative_N_2 As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promoted_AmericanIndian_AlaskanNative_N_2")
            Dim txt_Promoted_TwoorMoreRaces_T_2 As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("Promoted_TwoorMoreRaces_T_2")

            Dim txt_malepromotionpercentage As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_male_promotionpercentage")
            Dim txt_femalepromotionpercentage As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_female_promotionpercentage")
            Dim txt_nonminoritypromotionpercentage As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_nonminoritypromotionpercentage")
            Dim txt_minoritypromotionpercentage As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_minoritypromotionpercentage")

            Dim txt_totalrateofpromotion As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_total_rateofpromotion")
            Dim txt_malerateofpromotion As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_male_rateofpromotion")
            Dim txt_femalerateofpromotion As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_femalerateofpromotion")
            Dim txt_nonminorityrateofpromotion As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_nonminorityrateofpromotion")
            Dim txt_minorityrateofpromotion As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_minorityrateofpromotion")
            Dim txt_impactratio1 As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_impact_ratio_1")
            Dim txt_impactratio2 As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_impact_ratio_2")

            Dim txt_standarddeviation1 As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_standarddeviation_1")
            Dim txt_standarddeviation2 As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_standarddeviation_2")

            ' The Fisher exact test labels have no column in this row; they are only reset on
            ' screen.
            Dim lbl_Female_FisherExactTest As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_Female_FisherExactTest")
            Dim lbl_Min_FisherExactTest As Control = CType(ctl.Controls(0), DevComponents.DotNetBar.TabControlPanel).Controls("lbl_Min_FisherExactTest")

            ' Each control is refilled from the row just cleared, so the screen and the table show
            ' the same zeros and "N/A".
            txt_totalemployee.Text = DRPromotionData("totalemployee")
            txt_maleemployee.Text = DRPromotionData("maleemployee")
            txt_femaleemployee.Text = DRPromotionData("femaleemployee")
            txt_nonminorityemployee.Text = DRPromotionData("nonminorityemployee")

            txt_minorityemployee.Text = DRPromotionData("minorityemployee")

            txt_Promotion_BlackorAfricanAmerican_B_2.Text = DRPromotionData("Promotion_BlackorAfricanAmerican_B_2")
            txt_Promotion_HispanicorLatino_H_2.Text = DRPromotionData("Promotion_HispanicorLatino_H_2")
            txt_Promotion_AsianPacificIslander_A_2.Text = DRPromotionData("Promotion_AsianPacificIslander_A_2")
            txt_Promotion_NativeHawaiian_I_2.Text = DRPromotionData("Promotion_NativeHawaiian_I_2")
            txt_Promotion_AmericanIndian_AlaskanNative_N_2.Text = DRPromotionData("Promotion_AmericanIndian_AlaskanNative_N_2")
            txt_Promotion_TwoorMoreRaces_T_2.Text = DRPromotionData("Promotion_TwoorMoreRaces_T_2")

            txt_totalpromotion.Text = DRPromotionData("totalpromotion")
            txt_malepromotion.Text = DRPromotionData("malepromotion")
            txt_femalepromotion.Text = DRPromotionData("femalepromotion")
            txt_nonminoritypromotion.Text = DRPromotionData("nonminoritypromotion")
            txt_minoritypromotion.Text = DRPromotionData("minoritypromotion")

            txt_Promoted_BlackorAfricanAmerican_B_2.Text = DRPromotionData("Promoted_BlackorAfricanAmerican_B_2")
            txt_Promoted_HispanicorLatino_H_2.Text = DRPromotionData("Promoted_HispanicorLatino_H_2")
            txt_Promoted_AsianPacificIslander_A_2.Text = DRPromotionData("Promoted_AsianPacificIslander_A_2")
            txt_Promoted_NativeHawaiian_I_2.Text = DRPromotionData("Promoted_NativeHawaiian_I_2")
            txt_Promoted_AmericanIndian_AlaskanNative_N_2.Text = DRPromotionData("Promoted_AmericanIndian_AlaskanNative_N_2")
            txt_Promoted_TwoorMoreRaces_T_2.Text = DRPromotionData("Promoted_TwoorMoreRaces_T_2")

            txt_malepromotionpercentage.Text = DRPromotionData("malepromotionpercentage")
            txt_femalepromotionpercentage.Text = DRPromotionData("femalepromotionpercentage")
            txt_nonminoritypromotionpercentage.Text = DRPromotionData("nonminoritypromotionpercentage")
            txt_minoritypromotionpercentage.Text = DRPromotionData("minoritypromotionpercentage")

            txt_totalrateofpromotion.Text = DRPromotionData("totalrateofpromotion")

            txt_malerateofpromotion.Text = DRPromotionData("malerateofpromotion")
            txt_femalerateofpromotion.Text = DRPromotionData("femalerateofpromotion")
            txt_nonminorityrateofpromotion.Text = DRPromotionData("nonminorityrateofpromotion")
            txt_minorityrateofpromotion.Text = DRPromotionData("minorityrateofpromotion")

            txt_impactratio1.Text = DRPromotionData("impactratio1")
            txt_impactratio2.Text = DRPromotionData("impactratio2")
            txt_standarddeviation1.Text = DRPromotionData("standarddeviation1")
            txt_standarddeviation2.Text = DRPromotionData("standarddeviation2")
            lbl_Female_FisherExactTest.Text = strNaN
            lbl_Min_FisherExactTest.Text = strNaN

            ' Calls txt_Leave as if focus had just left the total employee box, so that handler
            ' runs on the cleared tab.
            txt_Leave(txt_totalemployee, New EventArgs())
        Next

        log.Debug("<<")
    End Sub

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
