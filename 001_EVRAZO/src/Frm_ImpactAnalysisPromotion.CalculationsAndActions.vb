Imports EVRAZO.FUNCTIONS
Imports System.Threading
Imports log4net

Partial Public Class Frm_ImpactAnalysisPromotion
    Inherits MDIChild

    ''' <summary>
    ''' Names of a job group's controls in the order Calculate_Standard_Values_Control1 takes them;
    ''' the first 35 hold the values of the row columns in RowColumns.
    ''' </summary>
    Friend Shared ReadOnly StandardValueNames() As String = {"totalemployee", "lbl_male_noofemployee", "femaleemployee", "lbl_non_minoritynoofemployee", "minorityemployee",
        "totalpromotion", "lbl_male_noofpromotion", "femalepromotion", "lbl_non_minority_noofpromotion", "minoritypromotion",
        "lbl_male_promotionpercentage", "lbl_female_promotionpercentage", "lbl_nonminoritypromotionpercentage", "lbl_minoritypromotionpercentage",
        "lbl_total_rateofpromotion", "lbl_male_rateofpromotion", "lbl_femalerateofpromotion", "lbl_nonminorityrateofpromotion", "lbl_minorityrateofpromotion",
        "lbl_impact_ratio_1", "lbl_impact_ratio_2", "lbl_standarddeviation_1", "lbl_standarddeviation_2",
        "Promotion_BlackorAfricanAmerican_B_2", "Promotion_HispanicorLatino_H_2", "Promotion_AsianPacificIslander_A_2", "Promotion_NativeHawaiian_I_2", "Promotion_AmericanIndian_AlaskanNative_N_2", "Promotion_TwoorMoreRaces_T_2",
        "Promoted_BlackorAfricanAmerican_B_2", "Promoted_HispanicorLatino_H_2", "Promoted_AsianPacificIslander_A_2", "Promoted_NativeHawaiian_I_2", "Promoted_AmericanIndian_AlaskanNative_N_2", "Promoted_TwoorMoreRaces_T_2",
        "lbl_Blacks_promotionpercentage", "lbl_Hisp_promotionpercentage", "lbl_AsianPI_promotionpercentage", "lbl_NativeHawaiian_promotionpercentage", "lbl_Native_promotionpercentage", "lbl_TwoorMore_promotionpercentage",
        "lbl_Blacks_Rt", "lbl_Hisp_Rt", "lbl_AsianPI_Rt", "lbl_NativeHawaiian_Rt", "lbl_Native_Rt", "lbl_TwoorMore_Rt",
        "lbl_Blacks_ImpctRatio", "lbl_Hisp_ImpctRatio", "lbl_AsianPI_ImpctRatio", "lbl_NativeHawaiian_ImpctRatio", "lbl_Native_ImpctRatio", "lbl_TwoorMore_ImpctRatio",
        "lbl_Blacks_StdDev", "lbl_Hisp_StdDev", "lbl_AsianPI_StdDev", "lbl_NativeHawaiian_StdDev", "lbl_Native_StdDev", "lbl_TwoorMore_StdDev"}
    ''' <summary>
    ''' These are the row columns that pair, index for index, with the first 35 entries of
    ''' StandardValueNames; txt_Leave copies ctl(i).Text into dr(RowColumns(i)). Many names differ
    ''' between the two arrays, so any insertion or reordering must be made in both at the same
    ''' position.
    ''' </summary>
    Friend Shared ReadOnly RowColumns() As String = {"totalemployee", "maleemployee", "femaleemployee", "nonminorityemployee", "minorityemployee",
        "totalpromotion", "malepromotion", "femalepromotion", "nonminoritypromotion", "minoritypromotion",
        "malepromotionpercentage", "femalepromotionpercentage", "nonminoritypromotionpercentage", "minoritypromotionpercentage",
        "totalrateofpromotion", "malerateofpromotion", "femalerateofpromotion", "nonminorityrateofpromotion", "minorityrateofpromotion",
        "impactratio1", "impactratio2", "standarddeviation1", "standarddeviation2",
        "Promotion_BlackorAfricanAmerican_B_2", "Promotion_HispanicorLatino_H_2", "Promotion_AsianPacificIslander_A_2", "Promotion_NativeHawaiian_I_2", "Promotion_AmericanIndian_AlaskanNative_N_2", "Promotion_TwoorMoreRaces_T_2",
        "Promoted_BlackorAfricanAmerican_B_2", "Promoted_HispanicorLatino_H_2", "Promoted_AsianPacificIslander_A_2", "Promoted_NativeHawaiian_I_2", "Promoted_AmericanIndian_AlaskanNative_N_2", "Promoted_TwoorMoreRaces_T_2"}
    ''' <summary>
    ''' Builds the label names "lbl_&lt;name&gt;_FisherExactTest". The order must match the race
    ''' headcount columns at 23–28 and the race promotion columns at 29–34.
    ''' </summary>
    Private Shared ReadOnly RaceNames() As String = {"Blacks", "Hisp", "AsianPI", "NativeHawaiian", "Native", "TwoorMore"}

    ''' <summary>
    ''' Derived counts of a job group (male = total - female, minorities = sum of the six race
    ''' columns, non-minorities = total - minorities, for employees and promotions), its shares and
    ''' rates; the controls come in StandardValueNames order.
    ''' </summary>
    Friend Shared Sub CountsSharesRates(ByVal f As AAP_Functions, ByVal ctl() As Control)
        ' CInt throws on text that is not numeric, which is why txt_Leave calls CheckedCount
        ' first.
        Dim n As Func(Of Integer, Integer) = Function(i) CInt(ctl(i).Text)
        ' Example: total 10 and female 4 give male 6.
        ctl(1).Text = n(0) - n(2)
        ' Minorities are the sum of the six race headcounts at 23–28, for example 2+1+0+1+0+0 = 4.
        ' This must be written before the next line reads n(4).
        ctl(4).Text = Enumerable.Range(23, 6).Sum(n)
        ctl(3).Text = n(0) - n(4)
        ' The promotion block at 5–9 is derived the same way, from the race promotion counts at
        ' 29–34.
        ctl(6).Text = n(5) - n(7)
        ctl(9).Text = Enumerable.Range(29, 6).Sum(n)
        ctl(8).Text = n(5) - n(9)
        ' For i = 1 to 4 this writes ctl(10) to ctl(13): the share of total employees held by
        ' male, female, non-minority and minority. For example, i = 1 writes ctl(10) =
        ' Percentage(n(0), n(1)).
        For i As Integer = 1 To 4
            ctl(9 + i).Text = f.Percentage(n(0), n(i))
        Next
        ' This writes ctl(14) to ctl(18), pairing each headcount n(i) with its promotions n(5+i):
        ' total with total promotions, male with male promotions, and so on.
        For i As Integer = 0 To 4
            ctl(14 + i).Text = f.RateofSubmission(n(i), n(5 + i))
        Next
    End Sub

    ''' <summary>
    ''' CountsSharesRates, then the impact ratios and deviation tests; each race is compared with the
    ''' non-minorities.
    ''' </summary>
    Friend Shared Sub StandardValues(ByVal f As AAP_Functions, ByVal ctl() As Control)
        ' This call must run first, because the ratios below read the male and minority counts it
        ' derives.
        CountsSharesRates(f, ctl)
        Dim n As Func(Of Integer, Integer) = Function(i) CInt(ctl(i).Text)
        ' The comparison group goes first: male (1 and 6) against female (2 and 7), and then
        ' non-minority against minority.
        ctl(19).Text = f.ImpactRatio(n(1), n(2), n(6), n(7))
        ctl(20).Text = f.ImpactRatio(n(3), n(4), n(8), n(9))
        ctl(21).Text = f.TwoStandardDeviationTest(n(0), n(1), n(2), n(5), n(6), n(7))
        ctl(22).Text = f.TwoStandardDeviationTest(n(0), n(3), n(4), n(5), n(8), n(9))
        ' Race r takes its headcount at 23+r and its promotions at 29+r. Results land in four
        ' blocks of six, compared with non-minorities: share at 35, rate at 41, impact ratio at 47
        ' and deviation test at 53. Example: r = 0 uses 23 and 29 and writes 35, 41, 47 and 53.
        For r As Integer = 0 To 5
            Dim emp As Integer = n(23 + r), pro As Integer = n(29 + r)
            ctl(35 + r).Text = f.Percentage(n(0), emp)
            ctl(41 + r).Text = f.RateofSubmission(emp, pro)
            ctl(47 + r).Text = f.ImpactRatio(n(3), emp, n(8), pro)
            ctl(53 + r).Text = f.TwoStandardDeviationTest(n(0), n(3), emp, n(5), n(8), pro)
        Next
    End Sub

    ''' <summary>
    ''' ParamArray lets the caller list the controls one by one, in StandardValueNames order.
    ''' </summary>
    Private Sub Calculate_Standard_Values_Control1(ByVal ParamArray ctl() As Control)
        log.Debug(">>")
        StandardValues(AAPFunctions, ctl)
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Recomputes the job group tab p from its count boxes (StandardValues, then the Fisher tests)
    ''' and returns its controls in StandardValueNames order.
    ''' </summary>
    Friend Shared Function RecalculateTab(ByVal f As AAP_Functions, ByVal p As Control) As Control()
        ' Each control is looked up by name. A name missing from p gives Nothing, which throws on
        ' its first use.
        Dim ctl() As Control = StandardValueNames.Select(Function(name) p.Controls(name)).ToArray()
        StandardValues(f, ctl)
        ' Reads by name after StandardValues has rewritten the tab, so the Fisher tests see the
        ' new values.
        Dim c As Func(Of String, String) = Function(name) p.Controls(name).Text
        ' The last argument is True only for the female test; the minority and race tests pass
        ' False.
        p.Controls("lbl_Female_FisherExactTest").Text = f.FisherExactProbabilityTest(c("totalemployee"), c("lbl_male_noofemployee"), c("femaleemployee"), c("lbl_male_noofpromotion"), c("femalepromotion"), c("lbl_impact_ratio_1"), c("lbl_standarddeviation_1"), True)
        p.Controls("lbl_Min_FisherExactTest").Text = f.FisherExactProbabilityTest(c("totalemployee"), c("lbl_non_minoritynoofemployee"), c("minorityemployee"), c("lbl_non_minority_noofpromotion"), c("minoritypromotion"), c("lbl_impact_ratio_2"), c("lbl_standarddeviation_2"), False)
        For r As Integer = 0 To 5
            ' Each race uses its own headcount, promotions, impact ratio and deviation result from
            ' the array, against the non-minority counts.
            p.Controls("lbl_" & RaceNames(r) & "_FisherExactTest").Text = f.FisherExactProbabilityTest(c("totalemployee"), c("lbl_non_minoritynoofemployee"), ctl(23 + r).Text, c("lbl_non_minority_noofpromotion"), ctl(29 + r).Text, ctl(47 + r).Text, ctl(53 + r).Text, False)
        Next
        Return ctl
    End Function

    ''' <summary>The row of the job group whose tab holds the box.</summary>
    Friend Shared Function TabRow(ByVal data As DataSet, ByVal box As Control) As DataRow
        ' box.Parent.Parent is taken as the tab page whose Text is the job group code. Apostrophes
        ' are doubled for the filter, and (0) throws when no row matches.
        Return data.Tables(0).Select("JobGroupCode='" & Replace(box.Parent.Parent.Text, "'", "''") & "'", "")(0)
    End Function

    ''' <summary>
    ''' True when the count box that was left holds a number. An emptied box gets back its stored
    ''' value in dr; other text is refused with a message and the stored value put back.
    ''' </summary>
    Friend Shared Function CheckedCount(ByVal txt As Control, ByVal dr As DataRow) As Boolean
        ' An emptied box takes back its stored value, so clearing a box undoes the edit instead of
        ' being refused.
        If txt.Text.Length = 0 Then txt.Text = dr(txt.Name)
        If IsNumeric(txt.Text) Then Return True
        MsgBox("This field must have a numeric value", MsgBoxStyle.OkOnly, "EVRAZO")
        ' Focus returns to the box, and its restored text is selected so the user can type over
        ' it. The CType throws if txt is not a TextBox.
        txt.Focus()
        txt.Text = dr(txt.Name)
        CType(txt, TextBox).SelectAll()
        Return False
    End Function

    ''' <summary>Keeps the note box's text in its job group's row; True when it differs from the stored note.</summary>
    Friend Shared Function KeepNote(ByVal data As DataSet, ByVal note As Control) As Boolean
        Dim dr As DataRow = TabRow(data, note)
        ' The return value is decided before the row is overwritten, so it compares against the
        ' old note. A Null note always counts as a change.
        KeepNote = IsDBNull(dr("Notes")) OrElse dr("Notes").ToString <> note.Text
        ' The row is written on every change, whether or not the text differs.
        dr("Notes") = note.Text
    End Function

    ''' <summary>
    ''' Recomputes a job group's tab when one of its count boxes is left and saves the counts and
    ''' results in its row.
    ''' </summary>
    Private Sub txt_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        log.Debug(">>")
        Try
            Dim txt As Control = CType(sender, Control)
            Dim dr As DataRow = TabRow(DSPromotionData, txt)
            If CheckedCount(txt, dr) Then
                Dim ctl() As Control = RecalculateTab(AAPFunctions, txt.Parent)
                ' The stored value is compared before the loop below overwrites it, so leaving a
                ' box unedited does not set the flag.
                If dr(txt.Name).ToString <> txt.Text Then Impact_Promotion = True
                ' Only the first 35 controls are stored in the row. The race shares, rates,
                ' ratios, deviation results and the Fisher labels live only on screen.
                For i As Integer = 0 To RowColumns.Length - 1
                    dr(RowColumns(i)) = ctl(i).Text
                Next
            End If
        Catch ex As Exception
            log.Error("", ex)
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>Shows the guidance of the entered box in Label1.</summary>
    Private Sub txt_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        log.Debug(">>")
        AAPFunctions.TextBoxEnter(sender)
        ' Label1 is stretched to pnlMain's left edge and Label2 to 5 px less, matching the Resize
        ' handler.
        Label1.Size = New Size(pnlMain.Location.X, Label1.Size.Height)
        Label2.Size = New Size(pnlMain.Location.X - 5, Label2.Size.Height)
        Label2.Text = _Const.CompanyLastAAPYearstart & " through " & _Const.CompanyLastAAPYearEnded
        ' The current text is passed in, so boxes with no guidance of their own leave Label1
        ' unchanged.
        Label1.Text = PromotionGuidance(sender.Name, strPoolTextPopUp, Label1.Text)
        log.Debug("<<")
    End Sub

    ''' <summary>Guidance text for a box of the promotion tabs (pool boxes get poolText); other names keep current.</summary>
    Friend Shared Function PromotionGuidance(ByVal name As String, ByVal poolText As String, ByVal current As String) As String
        ' The three pool headcount boxes and every Promotion_ race headcount box share the pool
        ' text.
        If name = "totalemployee" OrElse name = "femaleemployee" OrElse name = "minorityemployee" OrElse name.StartsWith("Promotion_") Then Return poolText
        Dim races() As String = {"Black or African American employees", "Hispanic or Latino", "Asian employees", "Native Hawaiian or Other Pacific Islander employees", "American Indian/Alaskan Native employees", "Two or More races employees"}
        ' Subtracting 29 maps the Promoted_ boxes at positions 29–34 onto 0–5. Example:
        ' "Promoted_AsianPacificIslander_A_2" sits at 31, gives 2, and selects "Asian employees".
        ' A name not in the array gives -30 and fails the range test.
        Dim i As Integer = Array.IndexOf(StandardValueNames, name) - 29
        If i >= 0 AndAlso i < 6 Then Return "Enter total number of " & races(i) & " who got promoted WITHIN or OUT OF this job group during the period under review."
        Select Case name
            Case "totalpromotion" : Return "Number of employees who were promoted during the period under review."
            Case "femalepromotion" : Return "Enter total number of females who got promoted WITHIN or OUT OF this job group during the period under review."
            Case "minoritypromotion" : Return "Enter total number of minorities who got promoted WITHIN or OUT OF this job group during the period under review."
            Case "txt_Note" : Return "Add a note for this job group."
        End Select
        Return current
    End Function

    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Enter moves forward through tab stops, the same as Tab.
        If e.KeyCode = Keys.Enter Then SelectNextControl(CType(sender, Control), True, True, True, True)
    End Sub

    Private Sub txt_Note_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        log.Debug(">>")
        If KeepNote(DSPromotionData, sender) Then Impact_Promotion = True
        log.Debug("<<")
    End Sub

    Private Sub SaveData()
        ' If the update throws, the flag below stays set, because the exception leaves before it
        ' is cleared.
        IPromotionDataConnection.UPDATE_DATASET(DSPromotionData.Tables(0))
        Impact_Promotion = False
        ' Steps 8 and 9 share the employee counts.
        AAPFunctions.UpadateFirstRowtblImpactAnalysisTermination()
    End Sub

    ''' <summary>Offers to save unsaved changes before the step is left.</summary>
    Private Sub IsTimeToSaveData()
        ' There is no prompt when nothing changed. Answering No leaves the edits unsaved, and each
        ' caller still closes the form afterwards.
        If Impact_Promotion AndAlso MsgBox("You have made changes to your AAP. Do you want to save them?", MsgBoxStyle.YesNo, "EVRAZO") = MsgBoxResult.Yes Then SaveData()
    End Sub

    Private Sub Frm_ImpactAnalysisPromotion_Resize(sender As Object, e As EventArgs) Handles Me.Resize, Me.Shown
        ' Runs on both Resize and Shown, so the labels always reach pnlMain's left edge.
        Label1.Size = New Size(pnlMain.Location.X, Label1.Size.Height)
        Label2.Size = New Size(pnlMain.Location.X - 5, Label2.Size.Height)
    End Sub

    Private Sub img_Help_Click(sender As Object, e As EventArgs) Handles img_Help.Click, pictureBoxInformation.Click
        log.Debug(">>")
        Help.ShowHelp(Me, Application.StartupPath.ToString & "\EVRAZO.chm", "Pages\Completing Step 8 (Impact Analysis for Promotions).htm")
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxSave_Click(sender As Object, e As EventArgs) Handles pictureBoxSave.Click
        log.Debug(">>")
        ' Moving focus first makes the edited box raise Leave, so txt_Leave stores the last edit
        ' before the table is written.
        pictureBoxSave.Focus()
        SaveData()
        MsgBox("Your work has been saved.", MsgBoxStyle.OkOnly, "EVRAZO")
        log.Debug("<<")
    End Sub

    ''' <summary>Step 8.5, competitive promotions.</summary>
    Private Sub pictureBoxConductCompetitivePromoIRA_Click(sender As Object, e As EventArgs) Handles pictureBoxConductCompetitivePromoIRA.Click
        log.Debug(">>")
        ' Same focus step as Save, so the last edit is stored before the save prompt.
        pictureBoxConductCompetitivePromoIRA.Focus()
        IsTimeToSaveData()
        Dim NextForm As New Frm_ImpactAnalysisforPromotions_Step85()
        ' MdiParent is read before Close, while this form is still attached to its parent.
        NextForm.MdiParent = Me.MdiParent
        Me.Close()
        NextForm.Show()
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxUseJobGroupCount_Click(sender As Object, e As EventArgs) Handles pictureBoxUseJobGroupCount.Click
        log.Debug(">>")
        ' Refreshes the headcounts from the employee table while keeping the stored promotion
        ' counts.
        ResetValueInControls()
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxImport_Click(sender As Object, e As EventArgs) Handles pictureBoxImport.Click, pictureBoxViewReport.Click
        log.Debug(">>")
        Dim button As Control = CType(sender, Control)
        Dim pnt As Point = PointToScreen(panelAction.Location)
        pnt.X += button.Location.X + 20
        pnt.Y += button.Location.Y + button.Height
        ' The two buttons share this handler; the sender decides which menu opens, placed the same
        ' way as on step 2.
        If sender Is pictureBoxImport Then ContextMenuStripImport.Show(pnt, ToolStripDropDownDirection.Right) Else ContextMenuStripViewReports.Show(pnt, ToolStripDropDownDirection.Right)
        log.Debug("<<")
    End Sub

    Private Sub pictureBox_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxSave.MouseEnter, pictureBoxImport.MouseEnter, pictureBoxViewReport.MouseEnter, pictureBoxUseJobGroupCount.MouseEnter, pictureBoxConductCompetitivePromoIRA.MouseEnter
        SetActionImage(CType(sender, PictureBox), 2)
    End Sub

    Private Sub pictureBox_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxSave.MouseLeave, pictureBoxImport.MouseLeave, pictureBoxViewReport.MouseLeave, pictureBoxUseJobGroupCount.MouseLeave, pictureBoxConductCompetitivePromoIRA.MouseLeave
        SetActionImage(CType(sender, PictureBox), 1)
    End Sub

    Private Sub ImportNoOfEmpPerJobGroupsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportNoOfEmpPerJobGroupsToolStripMenuItem.Click, ImportNoOfPromotionsToolStripMenuItem.Click
        log.Debug(">>")
        ' True only for the promotions item, and set before the dialog runs.
        bPromotion = sender Is ImportNoOfPromotionsToolStripMenuItem
        frmImportPromotions = New frmImportImpactAnalysisForHiring()
        frmImportPromotions.Owner = Me
        frmImportPromotions.Text = CType(sender, ToolStripMenuItem).Text
        frmImportPromotions.ImportProc = New ThreadStart(AddressOf ImportImpactAnalysisPromotions)
        ' The dialog is modal, so the code below runs only after it closes.
        frmImportPromotions.ShowDialog()
        ' After an import a fresh instance replaces this one, so the tabs reload from the plan.
        If frmImportPromotions.bImported Then
            Dim NextForm As New Frm_ImpactAnalysisPromotion()
            NextForm.MdiParent = Me.MdiParent
            Me.Close()
            NextForm.Show()
        End If
        ' The dialog is disposed and released whether or not the import succeeded.
        frmImportPromotions.Dispose()
        frmImportPromotions = Nothing
        log.Debug("<<")
    End Sub

End Class
