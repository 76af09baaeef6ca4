Imports EVRAZO.FUNCTIONS

Partial Public Class Frm_AdvImpactAnalysisHiring
    Inherits MDIChild

    ''' <summary>
    ''' Builds one job group's tab from its DataRow: count inputs, derived pool shares, hire rates,
    ''' impact ratios, deviation and Fisher results, and a note. The tab is added to pnlMain under
    ''' the previous one and returned. On any exception the user sees a message and the function
    ''' returns Nothing.
    ''' </summary>
    Private Function AddHiringDataSegment(ByRef strName As String, ByRef DRHiring As DataRow) As DevComponents.DotNetBar.TabControl

        ' This is the log4net entry marker; the matching exit marker is written only on the
        ' failure path.
        log.Debug(">>")

        ' Every step from creating the first control to the Return runs inside this one Try. A
        ' failure before the pnlMain add leaves pnlMain unchanged, so the next job group's tab is
        ' placed under the previous tab. A failure in fill_data_datarow or a Change_Color call
        ' happens after that add, so this tab stays in pnlMain even though the function returns
        ' Nothing.
        Try
            ' yFirst is the header row and yFirst2 the applicant row. findSpace is the pitch
            ' between rows, so yFirst2 + findSpace × n gives 45, 67, 89, 111, 133 and 155 for n =
            ' 1 to 6. These match the fixed Y values used in the left columns.
            Dim yFirst As Integer = 5
            ' The header row runs from Y 5 to 21, because headers are 16 high. The applicant row
            ' starts at 23, so the two rows are 2 pixels apart.
            Dim yFirst2 As Integer = 23
            ' Cells are 18 high and the pitch is 22, which leaves 4 pixels between rows. For
            ' example, the applicant cells span 23 to 41 and the hire cells 45 to 63.
            Dim findSpace As Integer = 22
            Dim yFirstExt As Integer = 10
            ' xFirst is the left edge of the Total column and intervalIncrement the column pitch;
            ' 56-pixel cells 66 apart leave a 10-pixel gap. The fixed columns were placed by hand
            ' at 250, 318, 384, 450, 516, 582 and 648, so the step from Total to Male is 68, not
            ' 66.
            Dim xFirst As Integer = 250
            ' Only the race columns are computed as xFirst + intervalIncrement × k, with k from 7
            ' to 12. Using k = 1 to 6 would give 316, 382, 448, 514, 580 and 646, each 2 pixels
            ' left of the hand-placed fixed columns. The fixed columns therefore cannot be
            ' switched to this formula without moving them. The Race Unkn cells end at 648 + 56 =
            ' 704, so the gap before the B column at 712 is 8 pixels, not 10.
            Dim intervalIncrement As Integer = 66
            ' Several label cells below give 56 directly instead of txt_wdt; change both together
            ' to keep the columns aligned.
            Const txt_wdt = 56

            ' These are the seven fixed-column headers. Each one sits in the header row over one
            ' of the hand-placed cell columns from Total to Race Unkn.
            Dim lbl_Total_Header As New Label
            Dim lbl_Male_Header As New Label
            Dim lbl_Female_Header As New Label
            Dim lbl_SexUnknown_Header As New Label
            Dim lbl_NonMin_Header As New Label
            Dim lbl_Min_Header As New Label
            Dim lbl_RaceUnknown_Header As New Label
            ' These are the row captions, one for each row from applicants down to the note. All
            ' are right-aligned in the strip from x 30 to 238.
            Dim lbl_NoOf_Applicants As New Label
            Dim lbl_No_Total_Off_Hir As New Label
            Dim lbl_Pct_ApplicantPool As New Label
            Dim lbl_Rate_of_Hire As New Label
            Dim lbl_Impact_Ratio As New Label
            Dim lbl_No_of_StdDev As New Label
            Dim lbl_Fisher_Exact_Test As New Label
            Dim lbl_Job_Group_Note As New Label
            ' In the applicant row, Total, Female, Sex Unkn and Race Unkn are TextBoxes, while
            ' Male, Non-Min and Min are Labels. Only the TextBoxes can be typed in.
            Dim txt_Total_Applicant As New TextBox
            Dim lbl_Male_Applicant As New Label
            Dim txt_Female_Applicant As New TextBox
            Dim txt_Sunknown_Applicant As New TextBox
            Dim lbl_NonMin_Applicant As New Label
            Dim lbl_Min_Applicant As New Label
            Dim txt_RUnknown_Applicant As New TextBox
            ' In the hire row, only Total and Female are TextBoxes. The Male, Non-Min, Min and
            ' Race Unkn hire counts are Labels, and the sex-unknown hire label is declared further
            ' down.
            Dim txt_Total_ExtHire As New TextBox
            Dim lbl_Male_ExtHire As New Label
            Dim txt_Female_ExtHire As New TextBox
            Dim lbl_NonMin_ExtHire As New Label
            Dim lbl_Min_ExtHire As New Label
            Dim lbl_Runknown_Exthire As New Label
            ' These are the pool-share labels for the fixed columns. The sex-unknown share is
            ' declared separately further down. The Total column has no share cell.
            Dim lbl_Male_ApplicantPool As New Label
            Dim lbl_female_ApplicantPool As New Label
            Dim lbl_NonMin_ApplicantPool As New Label
            Dim lbl_Min_ApplicantPool As New Label
            Dim lbl_RaceUnknown_ApplicantPool As New Label
            ' These are the rate-of-hire labels. The Total column has a rate even though it has no
            ' pool share.
            Dim lbl_Total_RtHire As New Label
            Dim lbl_Male_RtHire As New Label
            Dim lbl_Female_RtHire As New Label
            Dim lbl_Sunknown_RtHire As New Label
            Dim lbl_NonMin_RtHire As New Label
            Dim lbl_Min_RtHire As New Label
            ' Among the fixed columns, only Female and Min get impact-ratio, deviation and Fisher
            ' cells. The male and non-minority counts enter those calculations as the other group.
            Dim lbl_Female_ImpctRatio As New Label
            Dim lbl_Min_ImpctRatio As New Label
            Dim lbl_Runknown_RtHire As New Label
            Dim lbl_Female_StdDev As New Label
            Dim lbl_Min_StdDev As New Label
            Dim lbl_Sunknown_Exthire As New Label
            Dim lbl_Sunknown_ApplicantPool As New Label
            Dim lbl_Female_FisherExactTest As New Label
            Dim lbl_Min_FisherExactTest As New Label
            ' This is the single-line note box. It is the only editable control on the tab that is
            ' not a count.
            Dim txt_Note As New TextBox
            ' Passing Me.components registers the tab item with the form's component container.
            ' The labels and boxes are owned only through the panel they are added to.
            Dim TabItemD As New DevComponents.DotNetBar.TabItem(Me.components)
            ' Each call creates its own TabControl with one TabItem, instead of adding a TabItem
            ' to a shared control. The job groups therefore appear as separate tab controls
            ' stacked in pnlMain.
            Dim TabControlD As New DevComponents.DotNetBar.TabControl
            ' Every grid cell is placed on this panel, so all cell coordinates are relative to it.
            ' For example, x 250 is measured from the panel's left edge, and the panel sits at x 0
            ' inside TabControlD.
            Dim TabControlPanelD As New DevComponents.DotNetBar.TabControlPanel

            ' All TabControlD settings sit between BeginInit and EndInit; keep new ones inside
            ' this bracket. EndInit comes only after the tab is on pnlMain.
            CType(TabControlD, System.ComponentModel.ISupportInitialize).BeginInit()

            ' Headers and captions use a Transparent background so the panel's gradient shows
            ' behind their text. Cells use SystemColors.Control or their default background
            ' instead.
            lbl_Total_Header.BackColor = System.Drawing.Color.Transparent
            ' Caption fonts are multiplied by Frm_MDI.CurrentFactorX, while Location, Size and the
            ' 6.75-point cell fonts stay fixed. Example: a factor of 1.25 gives 10.3125-point text
            ' in the same 56 × 16 box.
            lbl_Total_Header.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The fixed headers use literal coordinates rather than xFirst and yFirst. Changing
            ' those variables moves only the race headers and race cells.
            lbl_Total_Header.Location = New System.Drawing.Point(250, 5)
            ' Names such as Label60 repeat in every job group's tab, because each call builds a
            ' fresh set of controls with the same names. A lookup by Name must be limited to one
            ' tab's panel.
            lbl_Total_Header.Name = "Label60"
            lbl_Total_Header.Size = New System.Drawing.Size(56, 16)
            ' Labels cannot receive focus, so the TabIndex values on headers and captions have no
            ' effect on the Tab key order.
            lbl_Total_Header.TabIndex = 300
            lbl_Total_Header.Text = "Total"
            ' MiddleCenter centres the word in its 56-pixel box, so it lines up with the centre of
            ' the 56-pixel cell column below.
            lbl_Total_Header.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_Male_Header.BackColor = System.Drawing.Color.Transparent
            lbl_Male_Header.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Male header at 318 sits directly over the male cells, which also start at 318.
            ' It is 68 pixels right of Total, not the 66-pixel race pitch.
            lbl_Male_Header.Location = New System.Drawing.Point(318, 5)
            lbl_Male_Header.Name = "Label59"
            lbl_Male_Header.Size = New System.Drawing.Size(56, 16)
            lbl_Male_Header.TabIndex = 302
            lbl_Male_Header.Text = "Male"
            lbl_Male_Header.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_Female_Header.BackColor = System.Drawing.Color.Transparent
            lbl_Female_Header.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Female header at 384 matches the female cells at 384, 66 pixels after Male.
            lbl_Female_Header.Location = New System.Drawing.Point(384, 5)
            lbl_Female_Header.Name = "Label96"
            lbl_Female_Header.Size = New System.Drawing.Size(56, 16)
            lbl_Female_Header.TabIndex = 301
            lbl_Female_Header.Text = "Female"
            lbl_Female_Header.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_SexUnknown_Header.BackColor = System.Drawing.Color.Transparent
            lbl_SexUnknown_Header.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_SexUnknown_Header.Location = New System.Drawing.Point(446, 5)
            lbl_SexUnknown_Header.Name = "Label54"
            ' The Sex Unkn header is 8 pixels wider than its cells and starts 4 pixels to their
            ' left, so both centre on x 478 (446 + 32 = 450 + 28).
            lbl_SexUnknown_Header.Size = New System.Drawing.Size(64, 16)
            lbl_SexUnknown_Header.TabIndex = 306
            lbl_SexUnknown_Header.Text = "Sex Unkn"
            lbl_SexUnknown_Header.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_NonMin_Header.BackColor = System.Drawing.Color.Transparent
            lbl_NonMin_Header.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NonMin_Header.Location = New System.Drawing.Point(512, 5)
            lbl_NonMin_Header.Name = "Label57"
            ' The Non-Min header, 64 wide at 512, centres on 544 like its 56-wide cells at 516.
            lbl_NonMin_Header.Size = New System.Drawing.Size(64, 16)
            lbl_NonMin_Header.TabIndex = 303
            lbl_NonMin_Header.Text = "Non- Min"
            lbl_NonMin_Header.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_Min_Header.BackColor = System.Drawing.Color.Transparent
            lbl_Min_Header.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Min header starts at 582 and is 56 wide, exactly like its cells. Unlike the
            ' Non-Min and unknown headers, it needs no offset to stay centred.
            lbl_Min_Header.Location = New System.Drawing.Point(582, 5)
            lbl_Min_Header.Name = "Label56"
            lbl_Min_Header.Size = New System.Drawing.Size(56, 16)
            lbl_Min_Header.TabIndex = 304
            lbl_Min_Header.Text = "Min"
            lbl_Min_Header.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_RaceUnknown_Header.BackColor = System.Drawing.Color.Transparent
            lbl_RaceUnknown_Header.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_RaceUnknown_Header.Location = New System.Drawing.Point(640, 5)
            lbl_RaceUnknown_Header.Name = "Label55"
            ' The Race Unkn header, 72 wide at 640, centres on 676 like its 56-wide cells at 648.
            lbl_RaceUnknown_Header.Size = New System.Drawing.Size(72, 16)
            lbl_RaceUnknown_Header.TabIndex = 305
            lbl_RaceUnknown_Header.Text = "Race Unkn"
            lbl_RaceUnknown_Header.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Race headers are single letters. The letters match the column suffixes _B_1, _H_1,
            ' _A_1, _N_1 and _T_1, except Native Hawaiian, whose header is P and whose columns end
            ' in _I_1.
            Dim lbl_Black_App_Tot_Job_Grp_Hires2 As New Label
            lbl_Black_App_Tot_Job_Grp_Hires2.BackColor = System.Drawing.Color.Transparent
            ' Race headers use a plain 8.25-point font that is not multiplied by
            ' Frm_MDI.CurrentFactorX. When the fixed captions are scaled up, the single-letter
            ' race headers keep their original size.
            lbl_Black_App_Tot_Job_Grp_Hires2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Race columns continue the grid to the right of the seven fixed columns: 250 + 66 × 7
            ' = 712 for B, then 778, 844, 910, 976 and 1042 for T. The last cell ends at 1042 + 56
            ' = 1098, inside the 1120-pixel tab. A seventh race column would start at 1108 and not
            ' fit.
            lbl_Black_App_Tot_Job_Grp_Hires2.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 7), yFirst)
            ' Race header Names are descriptive strings such as LabelBlacks, unlike the numbered
            ' Label names on the fixed headers.
            lbl_Black_App_Tot_Job_Grp_Hires2.Name = "LabelBlacks"
            lbl_Black_App_Tot_Job_Grp_Hires2.Size = New System.Drawing.Size(56, 16)
            lbl_Black_App_Tot_Job_Grp_Hires2.TabIndex = 9
            lbl_Black_App_Tot_Job_Grp_Hires2.Text = "B"
            lbl_Black_App_Tot_Job_Grp_Hires2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_Hisp_App_Tot_Job_Grp_Hires2 As New Label
            lbl_Hisp_App_Tot_Job_Grp_Hires2.BackColor = System.Drawing.Color.Transparent
            lbl_Hisp_App_Tot_Job_Grp_Hires2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Hispanic header sits at 250 + 66 × 8 = 778, one pitch right of B.
            lbl_Hisp_App_Tot_Job_Grp_Hires2.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 8), yFirst)
            lbl_Hisp_App_Tot_Job_Grp_Hires2.Name = "LabelHisp"
            lbl_Hisp_App_Tot_Job_Grp_Hires2.Size = New System.Drawing.Size(56, 16)
            lbl_Hisp_App_Tot_Job_Grp_Hires2.TabIndex = 10
            lbl_Hisp_App_Tot_Job_Grp_Hires2.Text = "H"
            lbl_Hisp_App_Tot_Job_Grp_Hires2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_AsianPI_App_Tot_Job_Grp_Hires2 As New Label
            lbl_AsianPI_App_Tot_Job_Grp_Hires2.BackColor = System.Drawing.Color.Transparent
            lbl_AsianPI_App_Tot_Job_Grp_Hires2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Asian/PI header sits at 250 + 66 × 9 = 844.
            lbl_AsianPI_App_Tot_Job_Grp_Hires2.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 9), yFirst)
            lbl_AsianPI_App_Tot_Job_Grp_Hires2.Name = "LabelAsianPI"
            lbl_AsianPI_App_Tot_Job_Grp_Hires2.Size = New System.Drawing.Size(56, 16)
            lbl_AsianPI_App_Tot_Job_Grp_Hires2.TabIndex = 11
            lbl_AsianPI_App_Tot_Job_Grp_Hires2.Text = "A"
            lbl_AsianPI_App_Tot_Job_Grp_Hires2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_NativeHawaiian_App_Tot_Job_Grp_Hires2 As New Label
            lbl_NativeHawaiian_App_Tot_Job_Grp_Hires2.BackColor = System.Drawing.Color.Transparent
            lbl_NativeHawaiian_App_Tot_Job_Grp_Hires2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Native Hawaiian header sits at 250 + 66 × 10 = 910 and shows the letter P.
            lbl_NativeHawaiian_App_Tot_Job_Grp_Hires2.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 10), yFirst)
            lbl_NativeHawaiian_App_Tot_Job_Grp_Hires2.Name = "LabelNativeHawaiian"
            lbl_NativeHawaiian_App_Tot_Job_Grp_Hires2.Size = New System.Drawing.Size(56, 16)
            lbl_NativeHawaiian_App_Tot_Job_Grp_Hires2.TabIndex = 12
            lbl_NativeHawaiian_App_Tot_Job_Grp_Hires2.Text = "P"
            lbl_NativeHawaiian_App_Tot_Job_Grp_Hires2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_Native_App_Tot_Job_Grp_Hires2 As New Label
            lbl_Native_App_Tot_Job_Grp_Hires2.BackColor = System.Drawing.Color.Transparent
            lbl_Native_App_Tot_Job_Grp_Hires2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Native header sits at 250 + 66 × 11 = 976.
            lbl_Native_App_Tot_Job_Grp_Hires2.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 11), yFirst)
            lbl_Native_App_Tot_Job_Grp_Hires2.Name = "LabelNative"
            lbl_Native_App_Tot_Job_Grp_Hires2.Size = New System.Drawing.Size(56, 16)
            lbl_Native_App_Tot_Job_Grp_Hires2.TabIndex = 13
            lbl_Native_App_Tot_Job_Grp_Hires2.Text = "N"
            lbl_Native_App_Tot_Job_Grp_Hires2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_TwoMore_App_Tot_Job_Grp_Hires2 As New Label
            lbl_TwoMore_App_Tot_Job_Grp_Hires2.BackColor = System.Drawing.Color.Transparent
            lbl_TwoMore_App_Tot_Job_Grp_Hires2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The two-or-more header sits at 250 + 66 × 12 = 1042. Its 56-pixel box ends at 1098,
            ' the rightmost edge of any control on the panel.
            lbl_TwoMore_App_Tot_Job_Grp_Hires2.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 12), yFirst)
            lbl_TwoMore_App_Tot_Job_Grp_Hires2.Name = "LabelTwoorMore"
            lbl_TwoMore_App_Tot_Job_Grp_Hires2.Size = New System.Drawing.Size(56, 16)
            lbl_TwoMore_App_Tot_Job_Grp_Hires2.TabIndex = 14
            lbl_TwoMore_App_Tot_Job_Grp_Hires2.Text = "T"
            lbl_TwoMore_App_Tot_Job_Grp_Hires2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_NoOf_Applicants.BackColor = System.Drawing.Color.Transparent
            ' Caption fonts scale with Frm_MDI.CurrentFactorX, but the 208 × 16 box does not. A
            ' large factor can make longer captions such as the pool-share one outgrow their box.
            lbl_NoOf_Applicants.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Row captions run from x 30 to 238 and are right-aligned, so they end 12 pixels
            ' before the Total column at 250.
            lbl_NoOf_Applicants.Location = New System.Drawing.Point(30, 24)
            lbl_NoOf_Applicants.Name = "Label61"
            lbl_NoOf_Applicants.Size = New System.Drawing.Size(208, 16)
            lbl_NoOf_Applicants.TabIndex = 273
            lbl_NoOf_Applicants.Text = "No. of Applicants :"
            lbl_NoOf_Applicants.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            lbl_No_Total_Off_Hir.BackColor = System.Drawing.Color.Transparent
            lbl_No_Total_Off_Hir.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Captions are 16 high and cells 18, so a caption one pixel below its cell row shares
            ' the cell's centre. Here the caption spans 46 to 62 and the cells 45 to 63, both
            ' centred on 54.
            lbl_No_Total_Off_Hir.Location = New System.Drawing.Point(30, 46)
            lbl_No_Total_Off_Hir.Name = "Label58"
            lbl_No_Total_Off_Hir.Size = New System.Drawing.Size(208, 16)
            lbl_No_Total_Off_Hir.TabIndex = 274
            lbl_No_Total_Off_Hir.Text = "No. of External Hires :"
            lbl_No_Total_Off_Hir.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            ' The two count rows have bold captions; the derived rows from here down use regular
            ' text.
            lbl_Pct_ApplicantPool.BackColor = System.Drawing.Color.Transparent
            lbl_Pct_ApplicantPool.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The pool-share caption starts at 67, the same Y as its cells. Its centre is
            ' therefore 75, while the 18-high cells at 67 centre on 76.
            lbl_Pct_ApplicantPool.Location = New System.Drawing.Point(30, 67)
            lbl_Pct_ApplicantPool.Name = "Label41"
            lbl_Pct_ApplicantPool.Size = New System.Drawing.Size(208, 16)
            lbl_Pct_ApplicantPool.TabIndex = 292
            lbl_Pct_ApplicantPool.Text = "% of Each Group in Applicant Pool :"
            lbl_Pct_ApplicantPool.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            lbl_Rate_of_Hire.BackColor = System.Drawing.Color.Transparent
            lbl_Rate_of_Hire.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The rate caption at 90 centres on 98, the same as the rate cells at 89 (89 + 9).
            lbl_Rate_of_Hire.Location = New System.Drawing.Point(30, 90)
            lbl_Rate_of_Hire.Name = "Label40"
            lbl_Rate_of_Hire.Size = New System.Drawing.Size(208, 16)
            lbl_Rate_of_Hire.TabIndex = 293
            lbl_Rate_of_Hire.Text = "Rate of Hire :"
            lbl_Rate_of_Hire.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            lbl_Impact_Ratio.BackColor = System.Drawing.Color.Transparent
            lbl_Impact_Ratio.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The impact-ratio caption at 112 centres on 120, in line with the ratio cells at 111.
            lbl_Impact_Ratio.Location = New System.Drawing.Point(30, 112)
            lbl_Impact_Ratio.Name = "Label10"
            lbl_Impact_Ratio.Size = New System.Drawing.Size(208, 16)
            lbl_Impact_Ratio.TabIndex = 311
            lbl_Impact_Ratio.Text = "Impact Ratio :"
            lbl_Impact_Ratio.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            lbl_No_of_StdDev.BackColor = System.Drawing.Color.Transparent
            lbl_No_of_StdDev.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The deviation caption at 134 centres on 142, in line with the cells at 133.
            lbl_No_of_StdDev.Location = New System.Drawing.Point(30, 134)
            lbl_No_of_StdDev.Name = "Label9"
            lbl_No_of_StdDev.Size = New System.Drawing.Size(208, 16)
            lbl_No_of_StdDev.TabIndex = 296
            lbl_No_of_StdDev.Text = "No. of Standard Deviations :"
            lbl_No_of_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            lbl_Fisher_Exact_Test.BackColor = System.Drawing.Color.Transparent
            lbl_Fisher_Exact_Test.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Fisher caption at 156 centres on 164, in line with the Fisher cells at 155.
            lbl_Fisher_Exact_Test.Location = New System.Drawing.Point(30, 156)
            lbl_Fisher_Exact_Test.Name = "Label20"
            lbl_Fisher_Exact_Test.Size = New System.Drawing.Size(208, 16)
            lbl_Fisher_Exact_Test.TabIndex = 901
            lbl_Fisher_Exact_Test.Text = "Fisher Exact Test :"
            lbl_Fisher_Exact_Test.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            lbl_Job_Group_Note.BackColor = System.Drawing.Color.Transparent
            lbl_Job_Group_Note.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The note caption at 178 centres on 186, in line with the note box at 177.
            lbl_Job_Group_Note.Location = New System.Drawing.Point(30, 178)
            lbl_Job_Group_Note.Name = "Label21"
            lbl_Job_Group_Note.Size = New System.Drawing.Size(208, 16)
            lbl_Job_Group_Note.TabIndex = 1001
            lbl_Job_Group_Note.Text = "Job Group Note :"
            lbl_Job_Group_Note.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            txt_Total_Applicant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Total_Applicant.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Blue text is set on every TextBox in this tab and on no Label, so blue marks the
            ' cells a user can type in.
            txt_Total_Applicant.ForeColor = System.Drawing.Color.Blue
            ' The Total applicant box at (250, 23) is the origin of the grid: xFirst and yFirst2
            ' hold these same two numbers.
            txt_Total_Applicant.Location = New System.Drawing.Point(250, 23)
            ' For typed values, seven digits cap a count at 9,999,999, so the sum of two counts
            ' stays far below Int32's 2,147,483,647. MaxLength limits only typing; text loaded
            ' from the row is not cut.
            txt_Total_Applicant.MaxLength = 7
            ' For the fixed boxes, the Name equals the variable name. The race boxes use different
            ' Names, such as txt_Blacks_Applicant for txt_Black_App_Tot_Job_Grp_Hires.
            txt_Total_Applicant.Name = "txt_Total_Applicant"
            txt_Total_Applicant.Size = New System.Drawing.Size(txt_wdt, 18)
            ' Tab order follows the TabIndex values: applicant boxes 0-3, 5 and 8-12, then hire
            ' boxes 13-15 and 18-22, then the note at 200. The Tab key therefore crosses the whole
            ' applicant row before the hire row.
            txt_Total_Applicant.TabIndex = 0
            ' Count columns are read with no DBNull check. Assigning DBNull to Text throws
            ' InvalidCastException, which ends the whole build in the Catch, so every count column
            ' used in this method must hold a value.
            txt_Total_Applicant.Text = DRHiring("Applicant_Job_Total")
            ' Count boxes centre their text so numbers sit under the centred headers.
            txt_Total_Applicant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            ' Every count box in every tab shares these three handlers, so a handler can tell the
            ' boxes apart only through its sender.
            AddHandler txt_Total_Applicant.Leave, AddressOf txt_Leave
            AddHandler txt_Total_Applicant.Enter, AddressOf txt_Enter
            AddHandler txt_Total_Applicant.KeyDown, AddressOf txt_KeyDown

            ' Male, non-minority and minority counts are Labels, so they cannot be edited on this
            ' tab; they show the row's value.
            lbl_Male_Applicant.BackColor = System.Drawing.SystemColors.Control
            ' The Fixed3D border marks read-only label cells, while editable boxes use
            ' FixedSingle. The two kinds of cell can be told apart by their border as well as by
            ' the blue text.
            lbl_Male_Applicant.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Male_Applicant.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Male_Applicant.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Male_Applicant.Location = New System.Drawing.Point(318, 23)
            lbl_Male_Applicant.Name = "lbl_Male_Applicant"
            lbl_Male_Applicant.Size = New System.Drawing.Size(56, 18)
            lbl_Male_Applicant.TabIndex = 312
            ' The DataRow returns Object, and assigning it to Text converts it to a String. For
            ' example, a stored 60 shows as "60".
            lbl_Male_Applicant.Text = DRHiring("Applicant_Job_Male")
            lbl_Male_Applicant.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Black applicant input sits at x 712, row 23. Its TabIndex of 5 puts it after the
            ' four fixed applicant boxes in the Tab order.
            Dim txt_Black_App_Tot_Job_Grp_Hires As New TextBox
            txt_Black_App_Tot_Job_Grp_Hires.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Black_App_Tot_Job_Grp_Hires.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Black_App_Tot_Job_Grp_Hires.ForeColor = System.Drawing.Color.Blue
            ' The Black applicant box sits at (712, 23). Its x is the B header's x, so each race
            ' column's cells share one left edge.
            txt_Black_App_Tot_Job_Grp_Hires.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 7), yFirst2)
            txt_Black_App_Tot_Job_Grp_Hires.MaxLength = 7
            ' The control's Name, txt_Blacks_Applicant, differs from the variable name. Lookups by
            ' Name must use this string.
            txt_Black_App_Tot_Job_Grp_Hires.Name = "txt_Blacks_Applicant"
            txt_Black_App_Tot_Job_Grp_Hires.Size = New System.Drawing.Size(txt_wdt, 18)
            txt_Black_App_Tot_Job_Grp_Hires.TabIndex = 5
            ' Race applicant columns are named Applicant_..._1. The matching hire columns are
            ' named Hire_..._1, not External_Hires_..., which the fixed columns use.
            txt_Black_App_Tot_Job_Grp_Hires.Text = DRHiring("Applicant_BlackorAfricanAmerican_B_1")
            txt_Black_App_Tot_Job_Grp_Hires.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Black_App_Tot_Job_Grp_Hires.Leave, AddressOf txt_Leave
            AddHandler txt_Black_App_Tot_Job_Grp_Hires.Enter, AddressOf txt_Enter
            AddHandler txt_Black_App_Tot_Job_Grp_Hires.KeyDown, AddressOf txt_KeyDown

            Dim txt_Black_Off_Race_Tot_Job_Grp_Hires As New TextBox
            txt_Black_Off_Race_Tot_Job_Grp_Hires.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Black_Off_Race_Tot_Job_Grp_Hires.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Black_Off_Race_Tot_Job_Grp_Hires.ForeColor = System.Drawing.Color.Blue
            ' The hire box sits one row pitch below the applicant box: 23 + 22 = 45, the same Y as
            ' the fixed hire cells.
            txt_Black_Off_Race_Tot_Job_Grp_Hires.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 7), yFirst2 + findSpace)
            txt_Black_Off_Race_Tot_Job_Grp_Hires.MaxLength = 7
            ' The hire box Name follows the pattern txt_<race>_ExtHire, matching the fixed
            ' columns' txt_Female_ExtHire.
            txt_Black_Off_Race_Tot_Job_Grp_Hires.Name = "txt_Blacks_ExtHire"
            txt_Black_Off_Race_Tot_Job_Grp_Hires.Size = New System.Drawing.Size(txt_wdt, 18)
            ' TabIndex 15 places the Black hire box after Total (13) and Female (14) hires in the
            ' hire row's Tab order.
            txt_Black_Off_Race_Tot_Job_Grp_Hires.TabIndex = 15
            txt_Black_Off_Race_Tot_Job_Grp_Hires.Text = DRHiring("Hire_BlackorAfricanAmerican_B_1")
            txt_Black_Off_Race_Tot_Job_Grp_Hires.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Black_Off_Race_Tot_Job_Grp_Hires.Leave, AddressOf txt_Leave
            AddHandler txt_Black_Off_Race_Tot_Job_Grp_Hires.Enter, AddressOf txt_Enter
            AddHandler txt_Black_Off_Race_Tot_Job_Grp_Hires.KeyDown, AddressOf txt_KeyDown

            Dim txt_Hispanic_App_Tot_Job_Grp_Hires As New TextBox
            txt_Hispanic_App_Tot_Job_Grp_Hires.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Hispanic_App_Tot_Job_Grp_Hires.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Hispanic_App_Tot_Job_Grp_Hires.ForeColor = System.Drawing.Color.Blue
            ' The Hispanic applicant box sits at (778, 23), under the H header.
            txt_Hispanic_App_Tot_Job_Grp_Hires.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 8), yFirst2)
            txt_Hispanic_App_Tot_Job_Grp_Hires.MaxLength = 7
            txt_Hispanic_App_Tot_Job_Grp_Hires.Name = "txt_Hisp_Applicant"
            txt_Hispanic_App_Tot_Job_Grp_Hires.Size = New System.Drawing.Size(txt_wdt, 18)
            ' TabIndex 8 puts Hispanic right after Black (5) in the Tab order. No box on this tab
            ' uses 6 or 7, so Tab moves straight from 5 to 8.
            txt_Hispanic_App_Tot_Job_Grp_Hires.TabIndex = 8
            txt_Hispanic_App_Tot_Job_Grp_Hires.Text = DRHiring("Applicant_HispanicorLatino_H_1")
            txt_Hispanic_App_Tot_Job_Grp_Hires.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Hispanic_App_Tot_Job_Grp_Hires.Leave, AddressOf txt_Leave
            AddHandler txt_Hispanic_App_Tot_Job_Grp_Hires.Enter, AddressOf txt_Enter
            AddHandler txt_Hispanic_App_Tot_Job_Grp_Hires.KeyDown, AddressOf txt_KeyDown

            Dim txt_Hispanic_Off_Race_Tot_Job_Grp_Hires As New TextBox
            txt_Hispanic_Off_Race_Tot_Job_Grp_Hires.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Hispanic_Off_Race_Tot_Job_Grp_Hires.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Hispanic_Off_Race_Tot_Job_Grp_Hires.ForeColor = System.Drawing.Color.Blue
            ' The Hispanic hire box sits at (778, 45), one row pitch below its applicant box.
            txt_Hispanic_Off_Race_Tot_Job_Grp_Hires.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 8), yFirst2 + findSpace)
            txt_Hispanic_Off_Race_Tot_Job_Grp_Hires.MaxLength = 7
            txt_Hispanic_Off_Race_Tot_Job_Grp_Hires.Name = "txt_Hisp_ExtHire"
            txt_Hispanic_Off_Race_Tot_Job_Grp_Hires.Size = New System.Drawing.Size(txt_wdt, 18)
            ' TabIndex 18 follows Black's 15 in the hire row. No box uses 16 or 17, so Tab skips
            ' from 15 to 18.
            txt_Hispanic_Off_Race_Tot_Job_Grp_Hires.TabIndex = 18
            txt_Hispanic_Off_Race_Tot_Job_Grp_Hires.Text = DRHiring("Hire_HispanicorLatino_H_1")
            txt_Hispanic_Off_Race_Tot_Job_Grp_Hires.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Hispanic_Off_Race_Tot_Job_Grp_Hires.Leave, AddressOf txt_Leave
            AddHandler txt_Hispanic_Off_Race_Tot_Job_Grp_Hires.Enter, AddressOf txt_Enter
            AddHandler txt_Hispanic_Off_Race_Tot_Job_Grp_Hires.KeyDown, AddressOf txt_KeyDown

            Dim txt_AsianPI_App_Tot_Job_Grp_Hires As New TextBox
            txt_AsianPI_App_Tot_Job_Grp_Hires.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_AsianPI_App_Tot_Job_Grp_Hires.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_AsianPI_App_Tot_Job_Grp_Hires.ForeColor = System.Drawing.Color.Blue
            ' The Asian/PI applicant box sits at (844, 23).
            txt_AsianPI_App_Tot_Job_Grp_Hires.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 9), yFirst2)
            txt_AsianPI_App_Tot_Job_Grp_Hires.MaxLength = 7
            txt_AsianPI_App_Tot_Job_Grp_Hires.Name = "txt_AsianPI_Applicant"
            txt_AsianPI_App_Tot_Job_Grp_Hires.Size = New System.Drawing.Size(txt_wdt, 18)
            txt_AsianPI_App_Tot_Job_Grp_Hires.TabIndex = 9
            txt_AsianPI_App_Tot_Job_Grp_Hires.Text = DRHiring("Applicant_AsianPacificIslander_A_1")
            txt_AsianPI_App_Tot_Job_Grp_Hires.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_AsianPI_App_Tot_Job_Grp_Hires.Leave, AddressOf txt_Leave
            AddHandler txt_AsianPI_App_Tot_Job_Grp_Hires.Enter, AddressOf txt_Enter
            AddHandler txt_AsianPI_App_Tot_Job_Grp_Hires.KeyDown, AddressOf txt_KeyDown

            Dim txt_AsianPI_Off_Race_Tot_Job_Grp_Hires As New TextBox
            txt_AsianPI_Off_Race_Tot_Job_Grp_Hires.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_AsianPI_Off_Race_Tot_Job_Grp_Hires.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_AsianPI_Off_Race_Tot_Job_Grp_Hires.ForeColor = System.Drawing.Color.Blue
            ' The Asian/PI hire box sits at (844, 45), with TabIndex 19.
            txt_AsianPI_Off_Race_Tot_Job_Grp_Hires.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 9), yFirst2 + findSpace)
            txt_AsianPI_Off_Race_Tot_Job_Grp_Hires.MaxLength = 7
            txt_AsianPI_Off_Race_Tot_Job_Grp_Hires.Name = "txt_AsianPI_ExtHire"
            txt_AsianPI_Off_Race_Tot_Job_Grp_Hires.Size = New System.Drawing.Size(txt_wdt, 18)
            txt_AsianPI_Off_Race_Tot_Job_Grp_Hires.TabIndex = 19
            txt_AsianPI_Off_Race_Tot_Job_Grp_Hires.Text = DRHiring("Hire_AsianPacificIslander_A_1")
            txt_AsianPI_Off_Race_Tot_Job_Grp_Hires.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_AsianPI_Off_Race_Tot_Job_Grp_Hires.Leave, AddressOf txt_Leave
            AddHandler txt_AsianPI_Off_Race_Tot_Job_Grp_Hires.Enter, AddressOf txt_Enter
            AddHandler txt_AsianPI_Off_Race_Tot_Job_Grp_Hires.KeyDown, AddressOf txt_KeyDown

            Dim txt_NativeHawaiian_App_Tot_Job_Grp_Hires As New TextBox
            txt_NativeHawaiian_App_Tot_Job_Grp_Hires.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_NativeHawaiian_App_Tot_Job_Grp_Hires.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_NativeHawaiian_App_Tot_Job_Grp_Hires.ForeColor = System.Drawing.Color.Blue
            ' The Native Hawaiian applicant box sits at (910, 23). Its column is read from
            ' Applicant_NativeHawaiian_I_1.
            txt_NativeHawaiian_App_Tot_Job_Grp_Hires.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 10), yFirst2)
            txt_NativeHawaiian_App_Tot_Job_Grp_Hires.MaxLength = 7
            txt_NativeHawaiian_App_Tot_Job_Grp_Hires.Name = "txt_NativeHawaiian_Applicant"
            txt_NativeHawaiian_App_Tot_Job_Grp_Hires.Size = New System.Drawing.Size(txt_wdt, 18)
            txt_NativeHawaiian_App_Tot_Job_Grp_Hires.TabIndex = 10
            txt_NativeHawaiian_App_Tot_Job_Grp_Hires.Text = DRHiring("Applicant_NativeHawaiian_I_1")
            txt_NativeHawaiian_App_Tot_Job_Grp_Hires.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_NativeHawaiian_App_Tot_Job_Grp_Hires.Leave, AddressOf txt_Leave
            AddHandler txt_NativeHawaiian_App_Tot_Job_Grp_Hires.Enter, AddressOf txt_Enter
            AddHandler txt_NativeHawaiian_App_Tot_Job_Grp_Hires.KeyDown, AddressOf txt_KeyDown

            Dim txt_NativeHawaiian_Off_Race_Tot_Job_Grp_Hires As New TextBox
            txt_NativeHawaiian_Off_Race_Tot_Job_Grp_Hires.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_NativeHawaiian_Off_Race_Tot_Job_Grp_Hires.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_NativeHawaiian_Off_Race_Tot_Job_Grp_Hires.ForeColor = System.Drawing.Color.Blue
            ' The Native Hawaiian hire box sits at (910, 45), with TabIndex 20.
            txt_NativeHawaiian_Off_Race_Tot_Job_Grp_Hires.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 10), yFirst2 + findSpace)
            txt_NativeHawaiian_Off_Race_Tot_Job_Grp_Hires.MaxLength = 7
            txt_NativeHawaiian_Off_Race_Tot_Job_Grp_Hires.Name = "txt_NativeHawaiian_ExtHire"
            txt_NativeHawaiian_Off_Race_Tot_Job_Grp_Hires.Size = New System.Drawing.Size(txt_wdt, 18)
            txt_NativeHawaiian_Off_Race_Tot_Job_Grp_Hires.TabIndex = 20
            txt_NativeHawaiian_Off_Race_Tot_Job_Grp_Hires.Text = DRHiring("Hire_NativeHawaiian_I_1")
            txt_NativeHawaiian_Off_Race_Tot_Job_Grp_Hires.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_NativeHawaiian_Off_Race_Tot_Job_Grp_Hires.Leave, AddressOf txt_Leave
            AddHandler txt_NativeHawaiian_Off_Race_Tot_Job_Grp_Hires.Enter, AddressOf txt_Enter
            AddHandler txt_NativeHawaiian_Off_Race_Tot_Job_Grp_Hires.KeyDown, AddressOf txt_KeyDown

            Dim txt_Native_App_Tot_Job_Grp_Hires As New TextBox
            txt_Native_App_Tot_Job_Grp_Hires.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Native_App_Tot_Job_Grp_Hires.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Native_App_Tot_Job_Grp_Hires.ForeColor = System.Drawing.Color.Blue
            ' The Native applicant box sits at (976, 23), with TabIndex 11.
            txt_Native_App_Tot_Job_Grp_Hires.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 11), yFirst2)
            txt_Native_App_Tot_Job_Grp_Hires.MaxLength = 7
            txt_Native_App_Tot_Job_Grp_Hires.Name = "txt_Native_Applicant"
            txt_Native_App_Tot_Job_Grp_Hires.Size = New System.Drawing.Size(txt_wdt, 18)
            txt_Native_App_Tot_Job_Grp_Hires.TabIndex = 11
            txt_Native_App_Tot_Job_Grp_Hires.Text = DRHiring("Applicant_AmericanIndian_AlaskanNative_N_1")
            txt_Native_App_Tot_Job_Grp_Hires.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Native_App_Tot_Job_Grp_Hires.Leave, AddressOf txt_Leave
            AddHandler txt_Native_App_Tot_Job_Grp_Hires.Enter, AddressOf txt_Enter
            AddHandler txt_Native_App_Tot_Job_Grp_Hires.KeyDown, AddressOf txt_KeyDown

            Dim txt_Native_Off_Race_Tot_Job_Grp_Hires As New TextBox
            txt_Native_Off_Race_Tot_Job_Grp_Hires.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Native_Off_Race_Tot_Job_Grp_Hires.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Native_Off_Race_Tot_Job_Grp_Hires.ForeColor = System.Drawing.Color.Blue
            ' The Native hire box sits at (976, 45), with TabIndex 21.
            txt_Native_Off_Race_Tot_Job_Grp_Hires.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 11), yFirst2 + findSpace)
            txt_Native_Off_Race_Tot_Job_Grp_Hires.MaxLength = 7
            txt_Native_Off_Race_Tot_Job_Grp_Hires.Name = "txt_Native_ExtHire"
            txt_Native_Off_Race_Tot_Job_Grp_Hires.Size = New System.Drawing.Size(txt_wdt, 18)
            txt_Native_Off_Race_Tot_Job_Grp_Hires.TabIndex = 21
            txt_Native_Off_Race_Tot_Job_Grp_Hires.Text = DRHiring("Hire_AmericanIndian_AlaskanNative_N_1")
            txt_Native_Off_Race_Tot_Job_Grp_Hires.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Native_Off_Race_Tot_Job_Grp_Hires.Leave, AddressOf txt_Leave
            AddHandler txt_Native_Off_Race_Tot_Job_Grp_Hires.Enter, AddressOf txt_Enter
            AddHandler txt_Native_Off_Race_Tot_Job_Grp_Hires.KeyDown, AddressOf txt_KeyDown

            Dim txt_TwoorMore_App_Tot_Job_Grp_Hires As New TextBox
            txt_TwoorMore_App_Tot_Job_Grp_Hires.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_TwoorMore_App_Tot_Job_Grp_Hires.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_TwoorMore_App_Tot_Job_Grp_Hires.ForeColor = System.Drawing.Color.Blue
            ' The two-or-more applicant box sits at (1042, 23). Its TabIndex 12 is the last in the
            ' applicant row.
            txt_TwoorMore_App_Tot_Job_Grp_Hires.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 12), yFirst2)
            txt_TwoorMore_App_Tot_Job_Grp_Hires.MaxLength = 7
            txt_TwoorMore_App_Tot_Job_Grp_Hires.Name = "txt_TwoorMore_Applicant"
            txt_TwoorMore_App_Tot_Job_Grp_Hires.Size = New System.Drawing.Size(txt_wdt, 18)
            txt_TwoorMore_App_Tot_Job_Grp_Hires.TabIndex = 12
            txt_TwoorMore_App_Tot_Job_Grp_Hires.Text = DRHiring("Applicant_TwoorMoreRaces_T_1")
            txt_TwoorMore_App_Tot_Job_Grp_Hires.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_TwoorMore_App_Tot_Job_Grp_Hires.Leave, AddressOf txt_Leave
            AddHandler txt_TwoorMore_App_Tot_Job_Grp_Hires.Enter, AddressOf txt_Enter
            AddHandler txt_TwoorMore_App_Tot_Job_Grp_Hires.KeyDown, AddressOf txt_KeyDown

            Dim txt_TwoorMore_Off_Race_Tot_Job_Grp_Hires As New TextBox
            txt_TwoorMore_Off_Race_Tot_Job_Grp_Hires.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_TwoorMore_Off_Race_Tot_Job_Grp_Hires.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_TwoorMore_Off_Race_Tot_Job_Grp_Hires.ForeColor = System.Drawing.Color.Blue
            ' The two-or-more hire box sits at (1042, 45). Its TabIndex 22 is the last count box
            ' in the Tab order, before the note at 200.
            txt_TwoorMore_Off_Race_Tot_Job_Grp_Hires.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 12), yFirst2 + findSpace)
            txt_TwoorMore_Off_Race_Tot_Job_Grp_Hires.MaxLength = 7
            txt_TwoorMore_Off_Race_Tot_Job_Grp_Hires.Name = "txt_TwoorMore_ExtHire"
            txt_TwoorMore_Off_Race_Tot_Job_Grp_Hires.Size = New System.Drawing.Size(txt_wdt, 18)
            txt_TwoorMore_Off_Race_Tot_Job_Grp_Hires.TabIndex = 22
            txt_TwoorMore_Off_Race_Tot_Job_Grp_Hires.Text = DRHiring("Hire_TwoorMoreRaces_T_1")
            txt_TwoorMore_Off_Race_Tot_Job_Grp_Hires.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_TwoorMore_Off_Race_Tot_Job_Grp_Hires.Leave, AddressOf txt_Leave
            AddHandler txt_TwoorMore_Off_Race_Tot_Job_Grp_Hires.Enter, AddressOf txt_Enter
            AddHandler txt_TwoorMore_Off_Race_Tot_Job_Grp_Hires.KeyDown, AddressOf txt_KeyDown

            txt_Female_Applicant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Female_Applicant.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Female_Applicant.ForeColor = System.Drawing.Color.Blue
            ' The Female applicant box is at 384, over the Female header.
            txt_Female_Applicant.Location = New System.Drawing.Point(384, 23)
            txt_Female_Applicant.MaxLength = 7
            txt_Female_Applicant.Name = "txt_Female_Applicant"
            txt_Female_Applicant.Size = New System.Drawing.Size(txt_wdt, 18)
            ' TabIndex 1 makes Tab move from Total straight to Female. The Male label between them
            ' cannot take focus.
            txt_Female_Applicant.TabIndex = 1
            txt_Female_Applicant.Text = DRHiring("Applicant_Job_Female")
            txt_Female_Applicant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Female_Applicant.Leave, AddressOf txt_Leave
            AddHandler txt_Female_Applicant.Enter, AddressOf txt_Enter
            AddHandler txt_Female_Applicant.KeyDown, AddressOf txt_KeyDown

            txt_Sunknown_Applicant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Sunknown_Applicant.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Sunknown_Applicant.ForeColor = System.Drawing.Color.Blue
            ' The Sex Unkn applicant box starts at 450, 4 pixels right of its wider header.
            txt_Sunknown_Applicant.Location = New System.Drawing.Point(450, 23)
            txt_Sunknown_Applicant.MaxLength = 7
            txt_Sunknown_Applicant.Name = "txt_Sunknown_Applicant"
            txt_Sunknown_Applicant.Size = New System.Drawing.Size(txt_wdt, 18)
            ' TabIndex 2 follows Female. Race Unkn has 3, so Tab crosses the three sex and unknown
            ' boxes before the race columns.
            txt_Sunknown_Applicant.TabIndex = 2
            txt_Sunknown_Applicant.Text = DRHiring("Applicant_Job_SexUnknown")
            txt_Sunknown_Applicant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Sunknown_Applicant.Leave, AddressOf txt_Leave
            AddHandler txt_Sunknown_Applicant.Enter, AddressOf txt_Enter
            AddHandler txt_Sunknown_Applicant.KeyDown, AddressOf txt_KeyDown

            lbl_NonMin_Applicant.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NonMin_Applicant.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NonMin_Applicant.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Non-Min applicant label sits at 516, inside the 64-wide Non-Min header that
            ' starts at 512.
            lbl_NonMin_Applicant.Location = New System.Drawing.Point(516, 23)
            ' This Label's Name starts with txt_ although it is not a TextBox. Code that finds
            ' controls by Name must use these strings, not the variable names.
            lbl_NonMin_Applicant.Name = "txt_NonMin_Applicant"
            lbl_NonMin_Applicant.Size = New System.Drawing.Size(txt_wdt, 18)
            lbl_NonMin_Applicant.TabIndex = 316
            ' Every race column below reads this label's Text as its comparison count, so it must
            ' be set before the race blocks.
            lbl_NonMin_Applicant.Text = DRHiring("Applicant_Job_NonMinorities")
            lbl_NonMin_Applicant.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Unlike the Male label, this Min label sets neither BackColor nor FlatStyle, so it
            ' keeps the Label defaults for both.
            lbl_Min_Applicant.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Min_Applicant.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Min_Applicant.Location = New System.Drawing.Point(582, 23)
            lbl_Min_Applicant.Name = "txt_Min_Applicant"
            lbl_Min_Applicant.Size = New System.Drawing.Size(txt_wdt, 18)
            lbl_Min_Applicant.TabIndex = 4
            lbl_Min_Applicant.Text = DRHiring("Applicant_Job_Minorities")
            ' TopCenter draws the number at the top of the 18-pixel cell, while the cells next to
            ' it centre their text vertically.
            lbl_Min_Applicant.TextAlign = System.Drawing.ContentAlignment.TopCenter
            AddHandler lbl_Min_Applicant.Leave, AddressOf txt_Leave
            AddHandler lbl_Min_Applicant.Enter, AddressOf txt_Enter
            AddHandler lbl_Min_Applicant.KeyDown, AddressOf txt_KeyDown

            txt_RUnknown_Applicant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_RUnknown_Applicant.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_RUnknown_Applicant.ForeColor = System.Drawing.Color.Blue
            ' The Race Unkn applicant box is at 648, the last of the fixed columns.
            txt_RUnknown_Applicant.Location = New System.Drawing.Point(648, 23)
            txt_RUnknown_Applicant.MaxLength = 7
            txt_RUnknown_Applicant.Name = "txt_RUnknown_Applicant"
            txt_RUnknown_Applicant.Size = New System.Drawing.Size(txt_wdt, 18)
            txt_RUnknown_Applicant.TabIndex = 3
            txt_RUnknown_Applicant.Text = DRHiring("Applicant_Job_RaceUnknown")
            txt_RUnknown_Applicant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_RUnknown_Applicant.Leave, AddressOf txt_Leave
            AddHandler txt_RUnknown_Applicant.Enter, AddressOf txt_Enter
            AddHandler txt_RUnknown_Applicant.KeyDown, AddressOf txt_KeyDown

            ' The Total hire box is at (250, 45), one row pitch below the Total applicant box.
            txt_Total_ExtHire.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Total_ExtHire.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Total_ExtHire.ForeColor = System.Drawing.Color.Blue
            txt_Total_ExtHire.Location = New System.Drawing.Point(250, 45)
            txt_Total_ExtHire.MaxLength = 7
            txt_Total_ExtHire.Name = "txt_Total_ExtHire"
            txt_Total_ExtHire.Size = New System.Drawing.Size(txt_wdt, 18)
            txt_Total_ExtHire.TabIndex = 13
            ' This Text is a hire count. The rate, ratio and deviation calls further down read the
            ' same External_Hires_Total column straight from the row.
            txt_Total_ExtHire.Text = DRHiring("External_Hires_Total")
            txt_Total_ExtHire.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Total_ExtHire.Leave, AddressOf txt_Leave
            AddHandler txt_Total_ExtHire.Enter, AddressOf txt_Enter
            AddHandler txt_Total_ExtHire.KeyDown, AddressOf txt_KeyDown

            lbl_Male_ExtHire.BackColor = System.Drawing.SystemColors.Control
            lbl_Male_ExtHire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Male_ExtHire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Male_ExtHire.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Male hire label is at (318, 45), under the Male applicant label.
            lbl_Male_ExtHire.Location = New System.Drawing.Point(318, 45)
            lbl_Male_ExtHire.Name = "lbl_Male_ExtHire"
            lbl_Male_ExtHire.Size = New System.Drawing.Size(56, 18)
            lbl_Male_ExtHire.TabIndex = 313
            ' The male hire column is External_Hires_Males, plural, while the female one is
            ' External_Hires_Female. The rate, ratio and deviation calls below use the same names.
            lbl_Male_ExtHire.Text = DRHiring("External_Hires_Males")
            lbl_Male_ExtHire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            txt_Female_ExtHire.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Female_ExtHire.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Female_ExtHire.ForeColor = System.Drawing.Color.Blue
            ' The Female hire box is at (384, 45). Its TabIndex 14 comes right after the Total
            ' hire box.
            txt_Female_ExtHire.Location = New System.Drawing.Point(384, 45)
            txt_Female_ExtHire.MaxLength = 7
            txt_Female_ExtHire.Name = "txt_Female_ExtHire"
            txt_Female_ExtHire.Size = New System.Drawing.Size(txt_wdt, 18)
            txt_Female_ExtHire.TabIndex = 14
            txt_Female_ExtHire.Text = DRHiring("External_Hires_Female")
            txt_Female_ExtHire.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Female_ExtHire.Leave, AddressOf txt_Leave
            AddHandler txt_Female_ExtHire.Enter, AddressOf txt_Enter
            AddHandler txt_Female_ExtHire.KeyDown, AddressOf txt_KeyDown

            lbl_Sunknown_Exthire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Sunknown_Exthire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Sunknown_Exthire.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Sunknown_Exthire.Location = New System.Drawing.Point(450, 45)
            lbl_Sunknown_Exthire.Name = "lbl_Sunknown_Exthire"
            lbl_Sunknown_Exthire.Size = New System.Drawing.Size(txt_wdt, 18)
            lbl_Sunknown_Exthire.TabIndex = 314
            lbl_Sunknown_Exthire.Text = "0"
            lbl_Sunknown_Exthire.Visible = False
            lbl_Sunknown_Exthire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_NonMin_ExtHire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NonMin_ExtHire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NonMin_ExtHire.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NonMin_ExtHire.Location = New System.Drawing.Point(516, 45)
            ' As with the Non-Min applicant label, the Name starts with txt_ although the control
            ' is a Label.
            lbl_NonMin_ExtHire.Name = "txt_NonMin_ExtHire"
            lbl_NonMin_ExtHire.Size = New System.Drawing.Size(txt_wdt, 18)
            lbl_NonMin_ExtHire.TabIndex = 317
            ' Every race column below reads this label's Text as the comparison hire count, so it
            ' must be set before the race blocks.
            lbl_NonMin_ExtHire.Text = DRHiring("External_Hires_NonMinorities")
            lbl_NonMin_ExtHire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_Min_ExtHire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Min_ExtHire.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Min hire label is at (582, 45). It is aligned TopCenter like the Min applicant
            ' label.
            lbl_Min_ExtHire.Location = New System.Drawing.Point(582, 45)
            lbl_Min_ExtHire.Name = "txt_Min_ExtHire"
            lbl_Min_ExtHire.Size = New System.Drawing.Size(txt_wdt, 18)
            lbl_Min_ExtHire.TabIndex = 9
            lbl_Min_ExtHire.Text = DRHiring("External_Hires_Minorities")
            lbl_Min_ExtHire.TextAlign = System.Drawing.ContentAlignment.TopCenter
            AddHandler lbl_Min_ExtHire.Leave, AddressOf txt_Leave
            AddHandler lbl_Min_ExtHire.Enter, AddressOf txt_Enter
            AddHandler lbl_Min_ExtHire.KeyDown, AddressOf txt_KeyDown

            lbl_Runknown_Exthire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Runknown_Exthire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Runknown_Exthire.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Runknown_Exthire.Location = New System.Drawing.Point(648, 45)
            lbl_Runknown_Exthire.Name = "lbl_Runknown_Exthire"
            lbl_Runknown_Exthire.Size = New System.Drawing.Size(txt_wdt, 18)
            lbl_Runknown_Exthire.TabIndex = 314
            lbl_Runknown_Exthire.Text = DRHiring("External_Hires_RaceUnknown")
            lbl_Runknown_Exthire.Visible = False
            lbl_Runknown_Exthire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_Male_ApplicantPool.BackColor = System.Drawing.SystemColors.Control
            lbl_Male_ApplicantPool.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Male_ApplicantPool.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Male_ApplicantPool.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The male pool share sits at (318, 67), in the first derived row.
            lbl_Male_ApplicantPool.Location = New System.Drawing.Point(318, 67)
            lbl_Male_ApplicantPool.Name = "lbl_Male_ApplicantPool"
            lbl_Male_ApplicantPool.Size = New System.Drawing.Size(56, 18)
            lbl_Male_ApplicantPool.TabIndex = 284
            ' Percentage takes the total first and the part second. Every pool share on this tab
            ' uses Applicant_Job_Total as its base, so applicants of unknown sex or race are part
            ' of that base.
            lbl_Male_ApplicantPool.Text = AAPFunctions.Percentage(DRHiring("Applicant_Job_Total"), DRHiring("Applicant_Job_Male"))
            lbl_Male_ApplicantPool.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_female_ApplicantPool.BackColor = System.Drawing.SystemColors.Control
            lbl_female_ApplicantPool.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_female_ApplicantPool.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_female_ApplicantPool.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_female_ApplicantPool.Location = New System.Drawing.Point(384, 67)
            lbl_female_ApplicantPool.Name = "lbl_female_ApplicantPool"
            lbl_female_ApplicantPool.Size = New System.Drawing.Size(56, 18)
            lbl_female_ApplicantPool.TabIndex = 285
            ' Each share is its own count over the same base, so the sex shares add to 100% only
            ' when every applicant has a known sex. For example, 120 applicants with 60 male, 50
            ' female and 10 unknown pass 60, 50 and 10 against 120 in the three calls.
            lbl_female_ApplicantPool.Text = AAPFunctions.Percentage(DRHiring("Applicant_Job_Total"), DRHiring("Applicant_Job_Female"))
            lbl_female_ApplicantPool.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_Sunknown_ApplicantPool.BackColor = System.Drawing.SystemColors.Control
            lbl_Sunknown_ApplicantPool.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Sunknown_ApplicantPool.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Sunknown_ApplicantPool.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Sunknown_ApplicantPool.Location = New System.Drawing.Point(450, 67)
            lbl_Sunknown_ApplicantPool.Name = "lbl_Sunknown_ApplicantPool"
            lbl_Sunknown_ApplicantPool.Size = New System.Drawing.Size(56, 18)
            lbl_Sunknown_ApplicantPool.TabIndex = 308
            ' The sex-unknown share is computed and shown like the others, even though the
            ' sex-unknown rate further down is not computed.
            lbl_Sunknown_ApplicantPool.Text = AAPFunctions.Percentage(DRHiring("Applicant_Job_Total"), DRHiring("Applicant_Job_SexUnknown"))
            lbl_Sunknown_ApplicantPool.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_NonMin_ApplicantPool.BackColor = System.Drawing.SystemColors.Control
            lbl_NonMin_ApplicantPool.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NonMin_ApplicantPool.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NonMin_ApplicantPool.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NonMin_ApplicantPool.Location = New System.Drawing.Point(516, 67)
            lbl_NonMin_ApplicantPool.Name = "lbl_NonMin_ApplicantPool"
            lbl_NonMin_ApplicantPool.Size = New System.Drawing.Size(56, 18)
            lbl_NonMin_ApplicantPool.TabIndex = 286
            ' The non-minority share uses the same base as the sex shares. For example, 80
            ' non-minority applicants out of 120 pass 120 as base and 80 as part.
            lbl_NonMin_ApplicantPool.Text = AAPFunctions.Percentage(DRHiring("Applicant_Job_Total"), DRHiring("Applicant_Job_NonMinorities"))
            lbl_NonMin_ApplicantPool.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_Min_ApplicantPool.BackColor = System.Drawing.SystemColors.Control
            lbl_Min_ApplicantPool.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Min_ApplicantPool.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Min_ApplicantPool.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Min_ApplicantPool.Location = New System.Drawing.Point(582, 67)
            lbl_Min_ApplicantPool.Name = "lbl_Min_ApplicantPool"
            lbl_Min_ApplicantPool.Size = New System.Drawing.Size(56, 18)
            lbl_Min_ApplicantPool.TabIndex = 307
            ' The minority share uses the same 120-style total as its base. Applicants of unknown
            ' race are not taken out of it, unlike in the minority deviation test.
            lbl_Min_ApplicantPool.Text = AAPFunctions.Percentage(DRHiring("Applicant_Job_Total"), DRHiring("Applicant_Job_Minorities"))
            lbl_Min_ApplicantPool.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_RaceUnknown_ApplicantPool.BackColor = System.Drawing.SystemColors.Control
            lbl_RaceUnknown_ApplicantPool.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_RaceUnknown_ApplicantPool.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_RaceUnknown_ApplicantPool.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_RaceUnknown_ApplicantPool.Location = New System.Drawing.Point(648, 67)
            lbl_RaceUnknown_ApplicantPool.Name = "lbl_Runknown_ApplicantPool"
            lbl_RaceUnknown_ApplicantPool.Size = New System.Drawing.Size(56, 18)
            lbl_RaceUnknown_ApplicantPool.TabIndex = 308
            ' The Race Unkn share is computed against Applicant_Job_Total like every other share
            ' on this tab.
            lbl_RaceUnknown_ApplicantPool.Text = AAPFunctions.Percentage(DRHiring("Applicant_Job_Total"), DRHiring("Applicant_Job_RaceUnknown"))
            lbl_RaceUnknown_ApplicantPool.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_Total_RtHire.BackColor = System.Drawing.SystemColors.Control
            lbl_Total_RtHire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Total_RtHire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Total_RtHire.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Total column's first derived cell is this rate at Y 89, because the Total column
            ' has no pool-share cell at Y 67.
            lbl_Total_RtHire.Location = New System.Drawing.Point(250, 89)
            lbl_Total_RtHire.Name = "lbl_Total_RtHire"
            lbl_Total_RtHire.Size = New System.Drawing.Size(56, 18)
            lbl_Total_RtHire.TabIndex = 287
            ' RateofSubmission takes the applicant count first and the hire count second, for
            ' every group on this tab.
            lbl_Total_RtHire.Text = AAPFunctions.RateofSubmission(DRHiring("Applicant_Job_Total"), DRHiring("External_Hires_Total"))
            lbl_Total_RtHire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_Male_RtHire.BackColor = System.Drawing.SystemColors.Control
            lbl_Male_RtHire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Male_RtHire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Male_RtHire.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Male_RtHire.Location = New System.Drawing.Point(318, 89)
            lbl_Male_RtHire.Name = "lbl_Male_RtHire"
            lbl_Male_RtHire.Size = New System.Drawing.Size(56, 18)
            lbl_Male_RtHire.TabIndex = 288
            ' The male rate pairs Applicant_Job_Male with External_Hires_Males. For example, 60
            ' applicants and 5 hires pass 60 and 5.
            lbl_Male_RtHire.Text = AAPFunctions.RateofSubmission(DRHiring("Applicant_Job_Male"), DRHiring("External_Hires_Males"))
            lbl_Male_RtHire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_Female_RtHire.BackColor = System.Drawing.SystemColors.Control
            lbl_Female_RtHire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Female_RtHire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Female_RtHire.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Female_RtHire.Location = New System.Drawing.Point(384, 89)
            lbl_Female_RtHire.Name = "lbl_Female_RtHire"
            lbl_Female_RtHire.Size = New System.Drawing.Size(56, 18)
            lbl_Female_RtHire.TabIndex = 289
            ' The female rate pairs the female applicant and hire columns. For example, 50
            ' applicants and 3 hires pass 50 and 3.
            lbl_Female_RtHire.Text = AAPFunctions.RateofSubmission(DRHiring("Applicant_Job_Female"), DRHiring("External_Hires_Female"))
            lbl_Female_RtHire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_Sunknown_RtHire.BackColor = System.Drawing.SystemColors.Control
            lbl_Sunknown_RtHire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Sunknown_RtHire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Sunknown_RtHire.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Sunknown_RtHire.Location = New System.Drawing.Point(450, 89)
            lbl_Sunknown_RtHire.Name = "lbl_Sunknowne_RtHire"
            lbl_Sunknown_RtHire.Size = New System.Drawing.Size(56, 18)
            lbl_Sunknown_RtHire.TabIndex = 299
            ' No rate is computed for applicants of unknown sex. The text is N/A when there are
            ' none and a fixed 0.0% otherwise, and the label is hidden.
            If DRHiring("Applicant_Job_SexUnknown") = 0 Then
                lbl_Sunknown_RtHire.Text = "N/A"
            Else
                lbl_Sunknown_RtHire.Text = "0.0%"
            End If
            lbl_Sunknown_RtHire.Visible = False
            lbl_Sunknown_RtHire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_NonMin_RtHire.BackColor = System.Drawing.SystemColors.Control
            lbl_NonMin_RtHire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NonMin_RtHire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NonMin_RtHire.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NonMin_RtHire.Location = New System.Drawing.Point(516, 89)
            lbl_NonMin_RtHire.Name = "lbl_NonMin_RtHire"
            lbl_NonMin_RtHire.Size = New System.Drawing.Size(56, 18)
            lbl_NonMin_RtHire.TabIndex = 290
            ' The non-minority rate uses the non-minority columns for both counts. For example, 80
            ' applicants and 8 hires pass 80 and 8.
            lbl_NonMin_RtHire.Text = AAPFunctions.RateofSubmission(DRHiring("Applicant_Job_NonMinorities"), DRHiring("External_Hires_NonMinorities"))
            lbl_NonMin_RtHire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_Min_RtHire.BackColor = System.Drawing.SystemColors.Control
            lbl_Min_RtHire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Min_RtHire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Min_RtHire.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Min_RtHire.Location = New System.Drawing.Point(582, 89)
            lbl_Min_RtHire.Name = "lbl_Min_RtHire"
            lbl_Min_RtHire.Size = New System.Drawing.Size(56, 18)
            lbl_Min_RtHire.TabIndex = 291
            ' The minority rate pairs Applicant_Job_Minorities with External_Hires_Minorities in
            ' the same order: applicants first, hires second.
            lbl_Min_RtHire.Text = AAPFunctions.RateofSubmission(DRHiring("Applicant_Job_Minorities"), DRHiring("External_Hires_Minorities"))
            lbl_Min_RtHire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_Female_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_Female_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Female_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Female_ImpctRatio.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The female ratio sits at (384, 111). Among the fixed columns, only Female and Min
            ' have a cell in the ratio row.
            lbl_Female_ImpctRatio.Location = New System.Drawing.Point(384, 111)
            lbl_Female_ImpctRatio.Name = "lbl_Female_ImpctRatio"
            lbl_Female_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_Female_ImpctRatio.TabIndex = 294
            ' The argument order is male applicants, female applicants, male hires, female hires.
            ' The minority and race ratios keep this order, with the non-minority counts in the
            ' male positions.
            lbl_Female_ImpctRatio.Text = AAPFunctions.ImpactRatio(DRHiring("Applicant_Job_Male"), DRHiring("Applicant_Job_Female"), DRHiring("External_Hires_Males"), DRHiring("External_Hires_Female"))
            lbl_Female_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' The female and minority ratios each have their own TextChanged handler, while the
            ' six race ratios share one. The handler is attached after Text is set, so it does not
            ' run for this first value.
            AddHandler lbl_Female_ImpctRatio.TextChanged, AddressOf lbl_Female_ImpctRatio_TextChanged

            lbl_Min_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_Min_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Min_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Min_ImpctRatio.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The minority ratio sits at (582, 111), under the Min column.
            lbl_Min_ImpctRatio.Location = New System.Drawing.Point(582, 111)
            lbl_Min_ImpctRatio.Name = "lbl_Min_ImpctRatio"
            lbl_Min_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_Min_ImpctRatio.TabIndex = 309
            ' This follows the female ratio's order, with non-minorities where males were and
            ' minorities where females were.
            lbl_Min_ImpctRatio.Text = AAPFunctions.ImpactRatio(DRHiring("Applicant_Job_NonMinorities"), DRHiring("Applicant_Job_Minorities"), DRHiring("External_Hires_NonMinorities"), DRHiring("External_Hires_Minorities"))
            lbl_Min_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_Min_ImpctRatio.TextChanged, AddressOf lbl_Min_ImpctRatio_TextChanged

            lbl_Runknown_RtHire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Runknown_RtHire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Runknown_RtHire.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Runknown_RtHire.Location = New System.Drawing.Point(648, 89)
            lbl_Runknown_RtHire.Name = "lbl_Runknown_RtHire"
            lbl_Runknown_RtHire.Size = New System.Drawing.Size(56, 18)
            lbl_Runknown_RtHire.TabIndex = 315
            ' Every other rate is computed from two counts, but this one is copied from the stored
            ' column Rate_of_Hire_RaceUnknown.
            lbl_Runknown_RtHire.Text = DRHiring("Rate_of_Hire_RaceUnknown")
            lbl_Runknown_RtHire.Visible = False
            lbl_Runknown_RtHire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_Female_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_Female_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Female_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Female_StdDev.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The female deviation sits at (384, 133), in the deviation row.
            lbl_Female_StdDev.Location = New System.Drawing.Point(384, 133)
            lbl_Female_StdDev.Name = "lbl_Female_StdDev"
            lbl_Female_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_Female_StdDev.TabIndex = 295
            ' Applicants of unknown sex are taken out of the pool before the test. Example: 120
            ' applicants with 10 of unknown sex pass 110, next to the male and female counts.
            ' External_Hires_Total goes in without any adjustment.
            lbl_Female_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(CInt(DRHiring("Applicant_Job_Total")) - CInt(DRHiring("Applicant_Job_SexUnknown")), DRHiring("Applicant_Job_Male"), DRHiring("Applicant_Job_Female"), _
                                                                           DRHiring("External_Hires_Total"), DRHiring("External_Hires_Males"), DRHiring("External_Hires_Female"))
            lbl_Female_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_Min_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_Min_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Min_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Min_StdDev.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The minority deviation sits at (582, 133).
            lbl_Min_StdDev.Location = New System.Drawing.Point(582, 133)
            lbl_Min_StdDev.Name = "lbl_Min_StdDev"
            lbl_Min_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_Min_StdDev.TabIndex = 310
            ' Applicants of unknown race are taken out of the pool the same way. Example: 120
            ' applicants with 6 of unknown race pass 114, next to the non-minority and minority
            ' counts. External_Hires_Total is again passed unadjusted.
            lbl_Min_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(CInt(DRHiring("Applicant_Job_Total")) - CInt(DRHiring("Applicant_Job_RaceUnknown")), DRHiring("Applicant_Job_NonMinorities"), DRHiring("Applicant_Job_Minorities"), _
                                                                        DRHiring("External_Hires_Total"), DRHiring("External_Hires_NonMinorities"), DRHiring("External_Hires_Minorities"))
            lbl_Min_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_Female_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_Female_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Female_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Female_FisherExactTest.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The female Fisher cell sits at (384, 155), the last derived row.
            lbl_Female_FisherExactTest.Location = New System.Drawing.Point(384, 155)
            lbl_Female_FisherExactTest.Name = "lbl_Female_FisherExactTest"
            lbl_Female_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_Female_FisherExactTest.TabIndex = 400
            ' This call reads the finished Text of lbl_Female_ImpctRatio and lbl_Female_StdDev, so
            ' this label must stay after both. A new Label starts with empty Text, and building
            ' this one earlier would pass empty strings. The last argument is True only on this
            ' row; the minority row and all six race columns pass False.
            lbl_Female_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_Total_Applicant.Text,
                                                                             lbl_Male_Applicant.Text,
                                                                             txt_Female_Applicant.Text,
                                                                             lbl_Male_ExtHire.Text,
                                                                             txt_Female_ExtHire.Text,
                                                                             lbl_Female_ImpctRatio.Text,
                                                                             lbl_Female_StdDev.Text,
                                                                             True)
            lbl_Female_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_Min_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_Min_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Min_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Min_FisherExactTest.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The minority Fisher cell sits at (582, 155).
            lbl_Min_FisherExactTest.Location = New System.Drawing.Point(582, 155)
            lbl_Min_FisherExactTest.Name = "lbl_Min_FisherExactTest"
            lbl_Min_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_Min_FisherExactTest.TabIndex = 401
            ' Like the female row, this reads lbl_Min_ImpctRatio and lbl_Min_StdDev, which must
            ' already hold their values. The groups passed are the non-minority and minority
            ' labels, with the Total applicant box first.
            lbl_Min_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_Total_Applicant.Text,
                                                                             lbl_NonMin_Applicant.Text,
                                                                             lbl_Min_Applicant.Text,
                                                                             lbl_NonMin_ExtHire.Text,
                                                                             lbl_Min_ExtHire.Text,
                                                                             lbl_Min_ImpctRatio.Text,
                                                                             lbl_Min_StdDev.Text,
                                                                             False)
            lbl_Min_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            txt_Note.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Note.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Note.ForeColor = System.Drawing.Color.Blue
            ' The note box starts at x 250, the Total column's left edge, on the row at Y 177.
            txt_Note.Location = New System.Drawing.Point(250, 177)
            ' MaxLength limits only what the user types. A note longer than 250 characters loaded
            ' from Notes is still shown in full.
            txt_Note.MaxLength = 250
            txt_Note.Name = "txt_Note"
            ' At 454 wide from x 250, the note ends at 704, the right edge of the Race Unkn column
            ' (648 + 56). It spans the seven fixed columns but not the race columns.
            txt_Note.Size = New System.Drawing.Size(454, 18)
            txt_Note.TabIndex = 200
            ' Text starts empty, so a row whose Notes is DBNull shows a blank note.
            txt_Note.Text = ""
            ' Notes is the only column checked for DBNull. A null note is replaced with an empty
            ' string in the caller's DataRow, so later reads of Notes from this row get a String.
            ' The write also turns an Unchanged row into Modified, so building the tab alone
            ' leaves a pending change on the row.
            If Not IsDBNull(DRHiring("Notes")) Then
                txt_Note.Text = DRHiring("Notes")
            Else
                DRHiring("Notes") = ""
            End If
            ' The note is left-aligned, unlike the centred counts, because it holds free text.
            txt_Note.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
            ' Unlike the counts, the note has no Leave handler; txt_Note_TextChanged runs on every
            ' change. It is attached after Text was loaded from Notes, so loading does not trigger
            ' it.
            AddHandler txt_Note.Enter, AddressOf txt_Enter
            AddHandler txt_Note.TextChanged, AddressOf txt_Note_TextChanged
            AddHandler txt_Note.KeyDown, AddressOf txt_KeyDown

            ' First of five derived Black cells, stacked at Y 67, 89, 111, 133 and 155 (yFirst2 +
            ' findSpace × 2 to 6) under the Black input column at x 712.
            Dim lbl_Black_App_Applicant_Job_Group_Hires As New Label
            lbl_Black_App_Applicant_Job_Group_Hires.BackColor = System.Drawing.SystemColors.Control
            lbl_Black_App_Applicant_Job_Group_Hires.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Black_App_Applicant_Job_Group_Hires.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Black_App_Applicant_Job_Group_Hires.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Black pool share sits at (712, 67), on the same row as the fixed pool shares.
            lbl_Black_App_Applicant_Job_Group_Hires.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 7), yFirst2 + (findSpace * 2))
            lbl_Black_App_Applicant_Job_Group_Hires.Name = "lbl_Blacks_ApplicantPool"
            lbl_Black_App_Applicant_Job_Group_Hires.Size = New System.Drawing.Size(56, 18)
            lbl_Black_App_Applicant_Job_Group_Hires.TabIndex = 285
            ' This is the share of the job group's total applicants. Its base is the Total box,
            ' which at this point holds the same value as Applicant_Job_Total.
            lbl_Black_App_Applicant_Job_Group_Hires.Text = AAPFunctions.Percentage(txt_Total_Applicant.Text, txt_Black_App_Tot_Job_Grp_Hires.Text)
            lbl_Black_App_Applicant_Job_Group_Hires.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_Black_App_Job_Group_Hires As New Label
            lbl_Black_App_Job_Group_Hires.BackColor = System.Drawing.SystemColors.Control
            lbl_Black_App_Job_Group_Hires.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Black_App_Job_Group_Hires.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Black_App_Job_Group_Hires.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Black rate cell sits at (712, 89), on the same row as the fixed rates.
            lbl_Black_App_Job_Group_Hires.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 7), yFirst2 + (findSpace * 3))
            lbl_Black_App_Job_Group_Hires.Name = "lbl_Blacks_RtHire"
            lbl_Black_App_Job_Group_Hires.Size = New System.Drawing.Size(56, 18)
            lbl_Black_App_Job_Group_Hires.TabIndex = 289
            ' The applicant count comes first and the hire count second, as for the sex and
            ' minority rates.
            lbl_Black_App_Job_Group_Hires.Text = AAPFunctions.RateofSubmission(txt_Black_App_Tot_Job_Grp_Hires.Text, txt_Black_Off_Race_Tot_Job_Grp_Hires.Text)
            lbl_Black_App_Job_Group_Hires.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_Black_Impact_Ratio As New Label
            lbl_Black_Impact_Ratio.BackColor = System.Drawing.SystemColors.Control
            lbl_Black_Impact_Ratio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Black_Impact_Ratio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Black_Impact_Ratio.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Black ratio cell sits at (712, 111), on the impact-ratio row.
            lbl_Black_Impact_Ratio.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 7), yFirst2 + (findSpace * 4))
            lbl_Black_Impact_Ratio.Name = "lbl_Blacks_ImpctRatio"
            lbl_Black_Impact_Ratio.Size = New System.Drawing.Size(56, 18)
            lbl_Black_Impact_Ratio.TabIndex = 294
            ' Each race is compared with non-minorities, not with all other applicants. The
            ' non-minority counts fill the first and third arguments and the Black counts the
            ' second and fourth.
            lbl_Black_Impact_Ratio.Text = AAPFunctions.ImpactRatio(lbl_NonMin_Applicant.Text, txt_Black_App_Tot_Job_Grp_Hires.Text, lbl_NonMin_ExtHire.Text, txt_Black_Off_Race_Tot_Job_Grp_Hires.Text)
            lbl_Black_Impact_Ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' All six race ratio labels share lbl_ImpctRatio_TextChanged. Because it is attached
            ' after the first Text, the value set at build time is covered by the Change_Color
            ' calls at the end.
            AddHandler lbl_Black_Impact_Ratio.TextChanged, AddressOf lbl_ImpctRatio_TextChanged

            Dim lbl_Black_Variance_Above_Below_Mean_StdDev As New Label
            lbl_Black_Variance_Above_Below_Mean_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_Black_Variance_Above_Below_Mean_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Black_Variance_Above_Below_Mean_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Black_Variance_Above_Below_Mean_StdDev.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Black deviation cell sits at (712, 133), on the deviation row.
            lbl_Black_Variance_Above_Below_Mean_StdDev.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 7), yFirst2 + (findSpace * 5))
            lbl_Black_Variance_Above_Below_Mean_StdDev.Name = "lbl_Blacks_StdDev"
            lbl_Black_Variance_Above_Below_Mean_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_Black_Variance_Above_Below_Mean_StdDev.TabIndex = 295
            ' Each race is tested only against non-minorities. The pool and hire total are the
            ' sums of those two groups, not the job-group totals, and every other race is left
            ' out. Example: 80 non-minority and 20 Black applicants give 100; 8 and 1 hires give
            ' 9. CInt throws on empty or non-numeric text, which ends the build in the Catch.
            lbl_Black_Variance_Above_Below_Mean_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(CInt(lbl_NonMin_Applicant.Text) + CInt(txt_Black_App_Tot_Job_Grp_Hires.Text), lbl_NonMin_Applicant.Text,
                                                                                     txt_Black_App_Tot_Job_Grp_Hires.Text,
                                                                                     CInt(lbl_NonMin_ExtHire.Text) + CInt(txt_Black_Off_Race_Tot_Job_Grp_Hires.Text),
                                                                                     lbl_NonMin_ExtHire.Text,
                                                                                     txt_Black_Off_Race_Tot_Job_Grp_Hires.Text)
            lbl_Black_Variance_Above_Below_Mean_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_Black_Fisher_Exact_Test As New Label
            lbl_Black_Fisher_Exact_Test.BackColor = System.Drawing.SystemColors.Control
            lbl_Black_Fisher_Exact_Test.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Black_Fisher_Exact_Test.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Black_Fisher_Exact_Test.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Black Fisher cell sits at (712, 155), on the Fisher row.
            lbl_Black_Fisher_Exact_Test.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 7), yFirst2 + (findSpace * 6))
            lbl_Black_Fisher_Exact_Test.Name = "lbl_Blacks_FisherExactTest"
            lbl_Black_Fisher_Exact_Test.Size = New System.Drawing.Size(56, 18)
            lbl_Black_Fisher_Exact_Test.TabIndex = 400
            ' This reads the Text of lbl_Black_Impact_Ratio and
            ' lbl_Black_Variance_Above_Below_Mean_StdDev, so it must stay the last of the five
            ' Black cells. The first argument is the Total applicant box; the second and third are
            ' the non-minority and Black applicant counts.
            lbl_Black_Fisher_Exact_Test.Text = AAPFunctions.FisherExactProbabilityTest(txt_Total_Applicant.Text,
                                                                             lbl_NonMin_Applicant.Text,
                                                                             txt_Black_App_Tot_Job_Grp_Hires.Text,
                                                                             lbl_NonMin_ExtHire.Text,
                                                                             txt_Black_Off_Race_Tot_Job_Grp_Hires.Text,
                                                                             lbl_Black_Impact_Ratio.Text,
                                                                             lbl_Black_Variance_Above_Below_Mean_StdDev.Text,
                                                                             False)
            lbl_Black_Fisher_Exact_Test.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' The Hispanic column at x 778 has the same five derived cells and the same build
            ' order as the Black column. Its Fisher cell must stay after this column's ratio and
            ' deviation cells.
            Dim lbl_Hispanic_App_Applicant_Job_Group_Hires As New Label
            lbl_Hispanic_App_Applicant_Job_Group_Hires.BackColor = System.Drawing.SystemColors.Control
            lbl_Hispanic_App_Applicant_Job_Group_Hires.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hispanic_App_Applicant_Job_Group_Hires.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hispanic_App_Applicant_Job_Group_Hires.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Hispanic pool share sits at (778, 67).
            lbl_Hispanic_App_Applicant_Job_Group_Hires.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 8), yFirst2 + (findSpace * 2))
            lbl_Hispanic_App_Applicant_Job_Group_Hires.Name = "lbl_Hisp_ApplicantPool"
            lbl_Hispanic_App_Applicant_Job_Group_Hires.Size = New System.Drawing.Size(56, 18)
            lbl_Hispanic_App_Applicant_Job_Group_Hires.TabIndex = 285
            ' For example, a Total box of 120 and 15 Hispanic applicants pass 120 as base and 15
            ' as part. The base includes every other race, not only non-minorities.
            lbl_Hispanic_App_Applicant_Job_Group_Hires.Text = AAPFunctions.Percentage(txt_Total_Applicant.Text, txt_Hispanic_App_Tot_Job_Grp_Hires.Text)
            lbl_Hispanic_App_Applicant_Job_Group_Hires.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_Hispanic_App_Job_Group_Hires As New Label
            lbl_Hispanic_App_Job_Group_Hires.BackColor = System.Drawing.SystemColors.Control
            lbl_Hispanic_App_Job_Group_Hires.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hispanic_App_Job_Group_Hires.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hispanic_App_Job_Group_Hires.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Hispanic_App_Job_Group_Hires.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 8), yFirst2 + (findSpace * 3))
            lbl_Hispanic_App_Job_Group_Hires.Name = "lbl_Hisp_RtHire"
            lbl_Hispanic_App_Job_Group_Hires.Size = New System.Drawing.Size(56, 18)
            lbl_Hispanic_App_Job_Group_Hires.TabIndex = 289
            ' The Hispanic rate uses only the Hispanic boxes. For example, 15 applicants and 2
            ' hires pass "15" and "2".
            lbl_Hispanic_App_Job_Group_Hires.Text = AAPFunctions.RateofSubmission(txt_Hispanic_App_Tot_Job_Grp_Hires.Text, txt_Hispanic_Off_Race_Tot_Job_Grp_Hires.Text)
            lbl_Hispanic_App_Job_Group_Hires.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_Hispanic_Impact_Ratio As New Label
            lbl_Hispanic_Impact_Ratio.BackColor = System.Drawing.SystemColors.Control
            lbl_Hispanic_Impact_Ratio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hispanic_Impact_Ratio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hispanic_Impact_Ratio.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Hispanic_Impact_Ratio.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 8), yFirst2 + (findSpace * 4))
            lbl_Hispanic_Impact_Ratio.Name = "lbl_Hisp_ImpctRatio"
            lbl_Hispanic_Impact_Ratio.Size = New System.Drawing.Size(56, 18)
            lbl_Hispanic_Impact_Ratio.TabIndex = 294
            ' For example, non-minority counts 80 and 8 fill the first and third places, and
            ' Hispanic counts 15 and 2 fill the second and fourth.
            lbl_Hispanic_Impact_Ratio.Text = AAPFunctions.ImpactRatio(lbl_NonMin_Applicant.Text, txt_Hispanic_App_Tot_Job_Grp_Hires.Text, lbl_NonMin_ExtHire.Text, txt_Hispanic_Off_Race_Tot_Job_Grp_Hires.Text)
            lbl_Hispanic_Impact_Ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' This handler is attached after the first Text is set, like the Black one. The
            ' initial value is handled by the Change_Color list at the end.
            AddHandler lbl_Hispanic_Impact_Ratio.TextChanged, AddressOf lbl_ImpctRatio_TextChanged

            Dim lbl_Hispanic_Variance_Above_Below_Mean_StdDev As New Label
            lbl_Hispanic_Variance_Above_Below_Mean_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_Hispanic_Variance_Above_Below_Mean_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hispanic_Variance_Above_Below_Mean_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hispanic_Variance_Above_Below_Mean_StdDev.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Hispanic_Variance_Above_Below_Mean_StdDev.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 8), yFirst2 + (findSpace * 5))
            lbl_Hispanic_Variance_Above_Below_Mean_StdDev.Name = "lbl_Hisp_StdDev"
            lbl_Hispanic_Variance_Above_Below_Mean_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_Hispanic_Variance_Above_Below_Mean_StdDev.TabIndex = 295
            ' Example: 80 non-minority and 15 Hispanic applicants give a pool of 95; 8 and 2 hires
            ' give 10.
            lbl_Hispanic_Variance_Above_Below_Mean_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(CInt(lbl_NonMin_Applicant.Text) + CInt(txt_Hispanic_App_Tot_Job_Grp_Hires.Text), lbl_NonMin_Applicant.Text,
                                                                                     txt_Hispanic_App_Tot_Job_Grp_Hires.Text,
                                                                                     CInt(lbl_NonMin_ExtHire.Text) + CInt(txt_Hispanic_Off_Race_Tot_Job_Grp_Hires.Text),
                                                                                     lbl_NonMin_ExtHire.Text,
                                                                                     txt_Hispanic_Off_Race_Tot_Job_Grp_Hires.Text)
            lbl_Hispanic_Variance_Above_Below_Mean_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_Hispanic_Fisher_Exact_Test As New Label
            lbl_Hispanic_Fisher_Exact_Test.BackColor = System.Drawing.SystemColors.Control
            lbl_Hispanic_Fisher_Exact_Test.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hispanic_Fisher_Exact_Test.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hispanic_Fisher_Exact_Test.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Hispanic_Fisher_Exact_Test.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 8), yFirst2 + (findSpace * 6))
            lbl_Hispanic_Fisher_Exact_Test.Name = "lbl_Hisp_FisherExactTest"
            lbl_Hispanic_Fisher_Exact_Test.Size = New System.Drawing.Size(56, 18)
            lbl_Hispanic_Fisher_Exact_Test.TabIndex = 400
            ' For example, with 120 applicants in all, 80 non-minority and 15 Hispanic, Fisher
            ' gets 120, 80 and 15, then hires 8 and 2, then the ratio and deviation texts of this
            ' column.
            lbl_Hispanic_Fisher_Exact_Test.Text = AAPFunctions.FisherExactProbabilityTest(txt_Total_Applicant.Text,
                                                                             lbl_NonMin_Applicant.Text,
                                                                             txt_Hispanic_App_Tot_Job_Grp_Hires.Text,
                                                                             lbl_NonMin_ExtHire.Text,
                                                                             txt_Hispanic_Off_Race_Tot_Job_Grp_Hires.Text,
                                                                             lbl_Hispanic_Impact_Ratio.Text,
                                                                             lbl_Hispanic_Variance_Above_Below_Mean_StdDev.Text,
                                                                             False)
            lbl_Hispanic_Fisher_Exact_Test.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' The Asian/PI column is at x 844 (250 + 66 × 9), with the same five cells and build
            ' order.
            Dim lbl_AsianPI_App_Applicant_Job_Group_Hires As New Label
            lbl_AsianPI_App_Applicant_Job_Group_Hires.BackColor = System.Drawing.SystemColors.Control
            lbl_AsianPI_App_Applicant_Job_Group_Hires.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_AsianPI_App_Applicant_Job_Group_Hires.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_AsianPI_App_Applicant_Job_Group_Hires.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Asian/PI pool share sits at (844, 67).
            lbl_AsianPI_App_Applicant_Job_Group_Hires.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 9), yFirst2 + (findSpace * 2))
            lbl_AsianPI_App_Applicant_Job_Group_Hires.Name = "lbl_AsianPI_ApplicantPool"
            lbl_AsianPI_App_Applicant_Job_Group_Hires.Size = New System.Drawing.Size(56, 18)
            lbl_AsianPI_App_Applicant_Job_Group_Hires.TabIndex = 285
            ' For example, a Total box of 120 and 25 Asian/PI applicants pass 120 and 25.
            lbl_AsianPI_App_Applicant_Job_Group_Hires.Text = AAPFunctions.Percentage(txt_Total_Applicant.Text, txt_AsianPI_App_Tot_Job_Grp_Hires.Text)
            lbl_AsianPI_App_Applicant_Job_Group_Hires.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_AsianPI_App_Job_Group_Hires As New Label
            lbl_AsianPI_App_Job_Group_Hires.BackColor = System.Drawing.SystemColors.Control
            lbl_AsianPI_App_Job_Group_Hires.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_AsianPI_App_Job_Group_Hires.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_AsianPI_App_Job_Group_Hires.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_AsianPI_App_Job_Group_Hires.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 9), yFirst2 + (findSpace * 3))
            lbl_AsianPI_App_Job_Group_Hires.Name = "lbl_AsianPI_RtHire"
            lbl_AsianPI_App_Job_Group_Hires.Size = New System.Drawing.Size(56, 18)
            lbl_AsianPI_App_Job_Group_Hires.TabIndex = 289
            ' For example, 25 Asian/PI applicants and 3 hires pass "25" and "3".
            lbl_AsianPI_App_Job_Group_Hires.Text = AAPFunctions.RateofSubmission(txt_AsianPI_App_Tot_Job_Grp_Hires.Text, txt_AsianPI_Off_Race_Tot_Job_Grp_Hires.Text)
            lbl_AsianPI_App_Job_Group_Hires.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_AsianPI_Impact_Ratio As New Label
            lbl_AsianPI_Impact_Ratio.BackColor = System.Drawing.SystemColors.Control
            lbl_AsianPI_Impact_Ratio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_AsianPI_Impact_Ratio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_AsianPI_Impact_Ratio.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_AsianPI_Impact_Ratio.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 9), yFirst2 + (findSpace * 4))
            lbl_AsianPI_Impact_Ratio.Name = "lbl_AsianPI_ImpctRatio"
            lbl_AsianPI_Impact_Ratio.Size = New System.Drawing.Size(56, 18)
            lbl_AsianPI_Impact_Ratio.TabIndex = 294
            ' For example, 80 and 8 non-minority counts sit in the first and third places, and 25
            ' and 3 Asian/PI counts in the second and fourth.
            lbl_AsianPI_Impact_Ratio.Text = AAPFunctions.ImpactRatio(lbl_NonMin_Applicant.Text, txt_AsianPI_App_Tot_Job_Grp_Hires.Text, lbl_NonMin_ExtHire.Text, txt_AsianPI_Off_Race_Tot_Job_Grp_Hires.Text)
            lbl_AsianPI_Impact_Ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_AsianPI_Impact_Ratio.TextChanged, AddressOf lbl_ImpctRatio_TextChanged

            Dim lbl_AsianPI_Variance_Above_Below_Mean_StdDev As New Label
            lbl_AsianPI_Variance_Above_Below_Mean_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_AsianPI_Variance_Above_Below_Mean_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_AsianPI_Variance_Above_Below_Mean_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_AsianPI_Variance_Above_Below_Mean_StdDev.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_AsianPI_Variance_Above_Below_Mean_StdDev.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 9), yFirst2 + (findSpace * 5))
            lbl_AsianPI_Variance_Above_Below_Mean_StdDev.Name = "lbl_AsianPI_StdDev"
            lbl_AsianPI_Variance_Above_Below_Mean_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_AsianPI_Variance_Above_Below_Mean_StdDev.TabIndex = 295
            ' Example: 80 non-minority and 25 Asian/PI applicants give 105; 8 and 3 hires give 11.
            lbl_AsianPI_Variance_Above_Below_Mean_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(CInt(lbl_NonMin_Applicant.Text) + CInt(txt_AsianPI_App_Tot_Job_Grp_Hires.Text), lbl_NonMin_Applicant.Text,
                                                                                     txt_AsianPI_App_Tot_Job_Grp_Hires.Text,
                                                                                     CInt(lbl_NonMin_ExtHire.Text) + CInt(txt_AsianPI_Off_Race_Tot_Job_Grp_Hires.Text),
                                                                                     lbl_NonMin_ExtHire.Text,
                                                                                     txt_AsianPI_Off_Race_Tot_Job_Grp_Hires.Text)
            lbl_AsianPI_Variance_Above_Below_Mean_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_AsianPI_Fisher_Exact_Test As New Label
            lbl_AsianPI_Fisher_Exact_Test.BackColor = System.Drawing.SystemColors.Control
            lbl_AsianPI_Fisher_Exact_Test.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_AsianPI_Fisher_Exact_Test.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_AsianPI_Fisher_Exact_Test.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_AsianPI_Fisher_Exact_Test.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 9), yFirst2 + (findSpace * 6))
            lbl_AsianPI_Fisher_Exact_Test.Name = "lbl_AsianPI_FisherExactTest"
            lbl_AsianPI_Fisher_Exact_Test.Size = New System.Drawing.Size(56, 18)
            lbl_AsianPI_Fisher_Exact_Test.TabIndex = 400
            ' For example, Fisher gets the Total box's 120, then 80 and 25 applicants, 8 and 3
            ' hires, and this column's ratio and deviation texts. This cell must stay after both
            ' of those cells.
            lbl_AsianPI_Fisher_Exact_Test.Text = AAPFunctions.FisherExactProbabilityTest(txt_Total_Applicant.Text,
                                                                             lbl_NonMin_Applicant.Text,
                                                                             txt_AsianPI_App_Tot_Job_Grp_Hires.Text,
                                                                             lbl_NonMin_ExtHire.Text,
                                                                             txt_AsianPI_Off_Race_Tot_Job_Grp_Hires.Text,
                                                                             lbl_AsianPI_Impact_Ratio.Text,
                                                                             lbl_AsianPI_Variance_Above_Below_Mean_StdDev.Text,
                                                                             False)
            lbl_AsianPI_Fisher_Exact_Test.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '*************NATIVE HAWAIIAN

            Dim lbl_NativeHawaiian_App_Applicant_Job_Group_Hires As New Label
            ' The Native Hawaiian column is at x 910 under the header P, although its columns end
            ' in _I_1.
            lbl_NativeHawaiian_App_Applicant_Job_Group_Hires.BackColor = System.Drawing.SystemColors.Control
            ' Apart from its position at x 910 and its _I_1 columns, this column is built exactly
            ' like the Black one.
            lbl_NativeHawaiian_App_Applicant_Job_Group_Hires.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_App_Applicant_Job_Group_Hires.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_App_Applicant_Job_Group_Hires.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NativeHawaiian_App_Applicant_Job_Group_Hires.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 10), yFirst2 + (findSpace * 2))
            lbl_NativeHawaiian_App_Applicant_Job_Group_Hires.Name = "lbl_NativeHawaiian_ApplicantPool"
            lbl_NativeHawaiian_App_Applicant_Job_Group_Hires.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_App_Applicant_Job_Group_Hires.TabIndex = 285
            ' For example, a Total box of 120 and 4 Native Hawaiian applicants pass 120 and 4.
            lbl_NativeHawaiian_App_Applicant_Job_Group_Hires.Text = AAPFunctions.Percentage(txt_Total_Applicant.Text, txt_NativeHawaiian_App_Tot_Job_Grp_Hires.Text)
            lbl_NativeHawaiian_App_Applicant_Job_Group_Hires.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_NativeHawaiian_App_Job_Group_Hires As New Label
            lbl_NativeHawaiian_App_Job_Group_Hires.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_App_Job_Group_Hires.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_App_Job_Group_Hires.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_App_Job_Group_Hires.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NativeHawaiian_App_Job_Group_Hires.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 10), yFirst2 + (findSpace * 3))
            lbl_NativeHawaiian_App_Job_Group_Hires.Name = "lbl_NativeHawaiian_RtHire"
            lbl_NativeHawaiian_App_Job_Group_Hires.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_App_Job_Group_Hires.TabIndex = 289
            ' A hire count of 0 is passed as "0". For example, 4 applicants and no hires pass "4"
            ' and "0".
            lbl_NativeHawaiian_App_Job_Group_Hires.Text = AAPFunctions.RateofSubmission(txt_NativeHawaiian_App_Tot_Job_Grp_Hires.Text, txt_NativeHawaiian_Off_Race_Tot_Job_Grp_Hires.Text)
            lbl_NativeHawaiian_App_Job_Group_Hires.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_NativeHawaiian_Impact_Ratio As New Label
            lbl_NativeHawaiian_Impact_Ratio.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_Impact_Ratio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_Impact_Ratio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_Impact_Ratio.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NativeHawaiian_Impact_Ratio.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 10), yFirst2 + (findSpace * 4))
            lbl_NativeHawaiian_Impact_Ratio.Name = "lbl_NativeHawaiian_ImpctRatio"
            lbl_NativeHawaiian_Impact_Ratio.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_Impact_Ratio.TabIndex = 294
            ' For example, 80 and 8 non-minority counts with 4 and 0 Native Hawaiian counts pass
            ' "80", "4", "8" and "0".
            lbl_NativeHawaiian_Impact_Ratio.Text = AAPFunctions.ImpactRatio(lbl_NonMin_Applicant.Text, txt_NativeHawaiian_App_Tot_Job_Grp_Hires.Text, lbl_NonMin_ExtHire.Text, txt_NativeHawaiian_Off_Race_Tot_Job_Grp_Hires.Text)
            lbl_NativeHawaiian_Impact_Ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_NativeHawaiian_Impact_Ratio.TextChanged, AddressOf lbl_ImpctRatio_TextChanged

            Dim lbl_NativeHawaiian_Variance_Above_Below_Mean_StdDev As New Label
            lbl_NativeHawaiian_Variance_Above_Below_Mean_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_Variance_Above_Below_Mean_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_Variance_Above_Below_Mean_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_Variance_Above_Below_Mean_StdDev.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NativeHawaiian_Variance_Above_Below_Mean_StdDev.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 10), yFirst2 + (findSpace * 5))
            lbl_NativeHawaiian_Variance_Above_Below_Mean_StdDev.Name = "lbl_NativeHawaiian_StdDev"
            lbl_NativeHawaiian_Variance_Above_Below_Mean_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_Variance_Above_Below_Mean_StdDev.TabIndex = 295
            ' Example: 80 non-minority and 4 Native Hawaiian applicants give 84; 8 and 0 hires
            ' give 8.
            lbl_NativeHawaiian_Variance_Above_Below_Mean_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(CInt(lbl_NonMin_Applicant.Text) + CInt(txt_NativeHawaiian_App_Tot_Job_Grp_Hires.Text), lbl_NonMin_Applicant.Text,
                                                                                     txt_NativeHawaiian_App_Tot_Job_Grp_Hires.Text,
                                                                                     CInt(lbl_NonMin_ExtHire.Text) + CInt(txt_NativeHawaiian_Off_Race_Tot_Job_Grp_Hires.Text),
                                                                                     lbl_NonMin_ExtHire.Text,
                                                                                     txt_NativeHawaiian_Off_Race_Tot_Job_Grp_Hires.Text)
            lbl_NativeHawaiian_Variance_Above_Below_Mean_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_NativeHawaiian_Fisher_Exact_Test As New Label
            lbl_NativeHawaiian_Fisher_Exact_Test.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_Fisher_Exact_Test.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_Fisher_Exact_Test.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_Fisher_Exact_Test.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NativeHawaiian_Fisher_Exact_Test.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 10), yFirst2 + (findSpace * 6))
            lbl_NativeHawaiian_Fisher_Exact_Test.Name = "lbl_NativeHawaiian_FisherExactTest"
            lbl_NativeHawaiian_Fisher_Exact_Test.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_Fisher_Exact_Test.TabIndex = 400
            ' For example, Fisher gets 120, 80 and 4, then hires 8 and 0, and this column's ratio
            ' and deviation texts.
            lbl_NativeHawaiian_Fisher_Exact_Test.Text = AAPFunctions.FisherExactProbabilityTest(txt_Total_Applicant.Text,
                                                                             lbl_NonMin_Applicant.Text,
                                                                             txt_NativeHawaiian_App_Tot_Job_Grp_Hires.Text,
                                                                             lbl_NonMin_ExtHire.Text,
                                                                             txt_NativeHawaiian_Off_Race_Tot_Job_Grp_Hires.Text,
                                                                             lbl_NativeHawaiian_Impact_Ratio.Text,
                                                                             lbl_NativeHawaiian_Variance_Above_Below_Mean_StdDev.Text,
                                                                             False)
            lbl_NativeHawaiian_Fisher_Exact_Test.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '*****************NATIVE

            Dim lbl_Native_App_Applicant_Job_Group_Hires As New Label
            ' The Native column is at x 976 under the header N, with the same five cells and build
            ' order.
            lbl_Native_App_Applicant_Job_Group_Hires.BackColor = System.Drawing.SystemColors.Control
            ' This column is built at x 976 from the _N_1 columns.
            lbl_Native_App_Applicant_Job_Group_Hires.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_App_Applicant_Job_Group_Hires.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_App_Applicant_Job_Group_Hires.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Native_App_Applicant_Job_Group_Hires.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 11), yFirst2 + (findSpace * 2))
            lbl_Native_App_Applicant_Job_Group_Hires.Name = "lbl_Native_ApplicantPool"
            lbl_Native_App_Applicant_Job_Group_Hires.Size = New System.Drawing.Size(56, 18)
            lbl_Native_App_Applicant_Job_Group_Hires.TabIndex = 285
            ' For example, a Total box of 120 and 3 Native applicants pass 120 and 3.
            lbl_Native_App_Applicant_Job_Group_Hires.Text = AAPFunctions.Percentage(txt_Total_Applicant.Text, txt_Native_App_Tot_Job_Grp_Hires.Text)
            lbl_Native_App_Applicant_Job_Group_Hires.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_Native_App_Job_Group_Hires As New Label
            lbl_Native_App_Job_Group_Hires.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_App_Job_Group_Hires.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_App_Job_Group_Hires.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_App_Job_Group_Hires.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Native_App_Job_Group_Hires.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 11), yFirst2 + (findSpace * 3))
            lbl_Native_App_Job_Group_Hires.Name = "lbl_Native_RtHire"
            lbl_Native_App_Job_Group_Hires.Size = New System.Drawing.Size(56, 18)
            lbl_Native_App_Job_Group_Hires.TabIndex = 289
            ' For example, 3 Native applicants and 1 hire pass "3" and "1".
            lbl_Native_App_Job_Group_Hires.Text = AAPFunctions.RateofSubmission(txt_Native_App_Tot_Job_Grp_Hires.Text, txt_Native_Off_Race_Tot_Job_Grp_Hires.Text)
            lbl_Native_App_Job_Group_Hires.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_Native_Impact_Ratio As New Label
            lbl_Native_Impact_Ratio.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_Impact_Ratio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_Impact_Ratio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_Impact_Ratio.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Native_Impact_Ratio.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 11), yFirst2 + (findSpace * 4))
            lbl_Native_Impact_Ratio.Name = "lbl_Native_ImpctRatio"
            lbl_Native_Impact_Ratio.Size = New System.Drawing.Size(56, 18)
            lbl_Native_Impact_Ratio.TabIndex = 294
            ' For example, non-minority 80 and 8 with Native 3 and 1 pass "80", "3", "8" and "1".
            lbl_Native_Impact_Ratio.Text = AAPFunctions.ImpactRatio(lbl_NonMin_Applicant.Text, txt_Native_App_Tot_Job_Grp_Hires.Text, lbl_NonMin_ExtHire.Text, txt_Native_Off_Race_Tot_Job_Grp_Hires.Text)
            lbl_Native_Impact_Ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_Native_Impact_Ratio.TextChanged, AddressOf lbl_ImpctRatio_TextChanged

            Dim lbl_Native_Variance_Above_Below_Mean_StdDev As New Label
            lbl_Native_Variance_Above_Below_Mean_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_Variance_Above_Below_Mean_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_Variance_Above_Below_Mean_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_Variance_Above_Below_Mean_StdDev.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Native_Variance_Above_Below_Mean_StdDev.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 11), yFirst2 + (findSpace * 5))
            lbl_Native_Variance_Above_Below_Mean_StdDev.Name = "lbl_Native_StdDev"
            lbl_Native_Variance_Above_Below_Mean_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_Native_Variance_Above_Below_Mean_StdDev.TabIndex = 295
            ' Example: 80 non-minority and 3 Native applicants give 83; 8 and 1 hires give 9.
            lbl_Native_Variance_Above_Below_Mean_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(CInt(lbl_NonMin_Applicant.Text) + CInt(txt_Native_App_Tot_Job_Grp_Hires.Text), lbl_NonMin_Applicant.Text,
                                                                                     txt_Native_App_Tot_Job_Grp_Hires.Text,
                                                                                     CInt(lbl_NonMin_ExtHire.Text) + CInt(txt_Native_Off_Race_Tot_Job_Grp_Hires.Text),
                                                                                     lbl_NonMin_ExtHire.Text,
                                                                                     txt_Native_Off_Race_Tot_Job_Grp_Hires.Text)
            lbl_Native_Variance_Above_Below_Mean_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_Native_Fisher_Exact_Test As New Label
            lbl_Native_Fisher_Exact_Test.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_Fisher_Exact_Test.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_Fisher_Exact_Test.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_Fisher_Exact_Test.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Native_Fisher_Exact_Test.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 11), yFirst2 + (findSpace * 6))
            lbl_Native_Fisher_Exact_Test.Name = "lbl_Native_FisherExactTest"
            lbl_Native_Fisher_Exact_Test.Size = New System.Drawing.Size(56, 18)
            lbl_Native_Fisher_Exact_Test.TabIndex = 400
            ' For example, Fisher gets 120, 80 and 3, then hires 8 and 1, and this column's ratio
            ' and deviation texts.
            lbl_Native_Fisher_Exact_Test.Text = AAPFunctions.FisherExactProbabilityTest(txt_Total_Applicant.Text,
                                                                             lbl_NonMin_Applicant.Text,
                                                                             txt_Native_App_Tot_Job_Grp_Hires.Text,
                                                                             lbl_NonMin_ExtHire.Text,
                                                                             txt_Native_Off_Race_Tot_Job_Grp_Hires.Text,
                                                                             lbl_Native_Impact_Ratio.Text,
                                                                             lbl_Native_Variance_Above_Below_Mean_StdDev.Text,
                                                                             False)
            lbl_Native_Fisher_Exact_Test.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '****************TWO

            Dim lbl_TwoorMore_App_Applicant_Job_Group_Hires As New Label
            ' The two-or-more column at x 1042 is the last that fits; its cells end at 1098 of the
            ' 1120-pixel tab.
            lbl_TwoorMore_App_Applicant_Job_Group_Hires.BackColor = System.Drawing.SystemColors.Control
            ' This column is built at x 1042 from the _T_1 columns and is the last race column
            ' built.
            lbl_TwoorMore_App_Applicant_Job_Group_Hires.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_TwoorMore_App_Applicant_Job_Group_Hires.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_TwoorMore_App_Applicant_Job_Group_Hires.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_TwoorMore_App_Applicant_Job_Group_Hires.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 12), yFirst2 + (findSpace * 2))
            lbl_TwoorMore_App_Applicant_Job_Group_Hires.Name = "lbl_TwoorMore_ApplicantPool"
            lbl_TwoorMore_App_Applicant_Job_Group_Hires.Size = New System.Drawing.Size(56, 18)
            lbl_TwoorMore_App_Applicant_Job_Group_Hires.TabIndex = 285
            ' For example, a Total box of 120 and 12 two-or-more applicants pass 120 and 12.
            lbl_TwoorMore_App_Applicant_Job_Group_Hires.Text = AAPFunctions.Percentage(txt_Total_Applicant.Text, txt_TwoorMore_App_Tot_Job_Grp_Hires.Text)
            lbl_TwoorMore_App_Applicant_Job_Group_Hires.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_TwoorMore_App_Job_Group_Hires As New Label
            lbl_TwoorMore_App_Job_Group_Hires.BackColor = System.Drawing.SystemColors.Control
            lbl_TwoorMore_App_Job_Group_Hires.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_TwoorMore_App_Job_Group_Hires.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_TwoorMore_App_Job_Group_Hires.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_TwoorMore_App_Job_Group_Hires.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 12), yFirst2 + (findSpace * 3))
            lbl_TwoorMore_App_Job_Group_Hires.Name = "lbl_TwoorMore_RtHire"
            lbl_TwoorMore_App_Job_Group_Hires.Size = New System.Drawing.Size(56, 18)
            lbl_TwoorMore_App_Job_Group_Hires.TabIndex = 289
            ' For example, 12 applicants and 2 hires pass "12" and "2".
            lbl_TwoorMore_App_Job_Group_Hires.Text = AAPFunctions.RateofSubmission(txt_TwoorMore_App_Tot_Job_Grp_Hires.Text, txt_TwoorMore_Off_Race_Tot_Job_Grp_Hires.Text)
            lbl_TwoorMore_App_Job_Group_Hires.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_TwoorMore_Impact_Ratio As New Label
            lbl_TwoorMore_Impact_Ratio.BackColor = System.Drawing.SystemColors.Control
            lbl_TwoorMore_Impact_Ratio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_TwoorMore_Impact_Ratio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_TwoorMore_Impact_Ratio.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_TwoorMore_Impact_Ratio.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 12), yFirst2 + (findSpace * 4))
            lbl_TwoorMore_Impact_Ratio.Name = "lbl_TwoorMore_ImpctRatio"
            lbl_TwoorMore_Impact_Ratio.Size = New System.Drawing.Size(56, 18)
            lbl_TwoorMore_Impact_Ratio.TabIndex = 294
            ' For example, non-minority 80 and 8 with two-or-more 12 and 2 pass "80", "12", "8"
            ' and "2".
            lbl_TwoorMore_Impact_Ratio.Text = AAPFunctions.ImpactRatio(lbl_NonMin_Applicant.Text, txt_TwoorMore_App_Tot_Job_Grp_Hires.Text, lbl_NonMin_ExtHire.Text, txt_TwoorMore_Off_Race_Tot_Job_Grp_Hires.Text)
            lbl_TwoorMore_Impact_Ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_TwoorMore_Impact_Ratio.TextChanged, AddressOf lbl_ImpctRatio_TextChanged

            Dim lbl_TwoorMore_Variance_Above_Below_Mean_StdDev As New Label
            lbl_TwoorMore_Variance_Above_Below_Mean_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_TwoorMore_Variance_Above_Below_Mean_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_TwoorMore_Variance_Above_Below_Mean_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_TwoorMore_Variance_Above_Below_Mean_StdDev.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_TwoorMore_Variance_Above_Below_Mean_StdDev.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 12), yFirst2 + (findSpace * 5))
            lbl_TwoorMore_Variance_Above_Below_Mean_StdDev.Name = "lbl_TwoorMore_StdDev"
            lbl_TwoorMore_Variance_Above_Below_Mean_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_TwoorMore_Variance_Above_Below_Mean_StdDev.TabIndex = 295
            ' Example: 80 non-minority and 12 two-or-more applicants give 92; 8 and 2 hires give
            ' 10.
            lbl_TwoorMore_Variance_Above_Below_Mean_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(CInt(lbl_NonMin_Applicant.Text) + CInt(txt_TwoorMore_App_Tot_Job_Grp_Hires.Text), lbl_NonMin_Applicant.Text,
                                                                                     txt_TwoorMore_App_Tot_Job_Grp_Hires.Text,
                                                                                     CInt(lbl_NonMin_ExtHire.Text) + CInt(txt_TwoorMore_Off_Race_Tot_Job_Grp_Hires.Text),
                                                                                     lbl_NonMin_ExtHire.Text,
                                                                                     txt_TwoorMore_Off_Race_Tot_Job_Grp_Hires.Text)
            lbl_TwoorMore_Variance_Above_Below_Mean_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_TwoorMore_Fisher_Exact_Test As New Label
            lbl_TwoorMore_Fisher_Exact_Test.BackColor = System.Drawing.SystemColors.Control
            lbl_TwoorMore_Fisher_Exact_Test.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_TwoorMore_Fisher_Exact_Test.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_TwoorMore_Fisher_Exact_Test.Font = New System.Drawing.Font("Verdana", CSng(6.75), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_TwoorMore_Fisher_Exact_Test.Location = New System.Drawing.Point(xFirst + (intervalIncrement * 12), yFirst2 + (findSpace * 6))
            lbl_TwoorMore_Fisher_Exact_Test.Name = "lbl_TwoorMore_FisherExactTest"
            lbl_TwoorMore_Fisher_Exact_Test.Size = New System.Drawing.Size(56, 18)
            lbl_TwoorMore_Fisher_Exact_Test.TabIndex = 400
            ' For example, Fisher gets 120, 80 and 12, then hires 8 and 2, and this column's ratio
            ' and deviation texts. This is the last derived cell computed before the tab itself is
            ' configured.
            lbl_TwoorMore_Fisher_Exact_Test.Text = AAPFunctions.FisherExactProbabilityTest(txt_Total_Applicant.Text,
                                                                             lbl_NonMin_Applicant.Text,
                                                                             txt_TwoorMore_App_Tot_Job_Grp_Hires.Text,
                                                                             lbl_NonMin_ExtHire.Text,
                                                                             txt_TwoorMore_Off_Race_Tot_Job_Grp_Hires.Text,
                                                                             lbl_TwoorMore_Impact_Ratio.Text,
                                                                             lbl_TwoorMore_Variance_Above_Below_Mean_StdDev.Text,
                                                                             False)
            lbl_TwoorMore_Fisher_Exact_Test.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            TabControlD.Anchor = System.Windows.Forms.AnchorStyles.Top
            ' Anchored top-left, each tab keeps its place in pnlMain when the panel is resized.
            TabControlD.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left
            TabControlD.CanReorderTabs = True
            ' The tab strip background is set as a blend from white to a fixed RGB value.
            TabControlD.ColorScheme.TabBackground = System.Drawing.Color.White
            TabControlD.ColorScheme.TabBackground2 = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(215, Byte), Integer))
            ' The RGB triple 172, 168, 153 is used for the tab border here, the panel border in
            ' the colour scheme, and the panel style's BorderColor. Keep all three equal so the
            ' border lines match.
            TabControlD.ColorScheme.TabBorder = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
            ' Every tab-item state, whether normal, hot or selected, has a Transparent background
            ' and border. The only item colour set to something visible is the selected text
            ' colour below.
            TabControlD.ColorScheme.TabItemBackground = System.Drawing.Color.Transparent
            TabControlD.ColorScheme.TabItemBackground2 = System.Drawing.Color.Transparent
            TabControlD.ColorScheme.TabItemBorder = System.Drawing.Color.Transparent
            TabControlD.ColorScheme.TabItemBorderDark = System.Drawing.Color.Transparent
            TabControlD.ColorScheme.TabItemBorderLight = System.Drawing.Color.Transparent
            TabControlD.ColorScheme.TabItemHotBackground = System.Drawing.Color.Transparent
            TabControlD.ColorScheme.TabItemHotBackground2 = System.Drawing.Color.Transparent
            TabControlD.ColorScheme.TabItemHotBorder = System.Drawing.Color.Transparent
            TabControlD.ColorScheme.TabItemHotBorderDark = System.Drawing.Color.Transparent
            TabControlD.ColorScheme.TabItemHotBorderLight = System.Drawing.Color.Transparent
            TabControlD.ColorScheme.TabItemSelectedBackground = System.Drawing.Color.Transparent
            TabControlD.ColorScheme.TabItemSelectedBackground2 = System.Drawing.Color.Transparent
            TabControlD.ColorScheme.TabItemSelectedBorder = System.Drawing.Color.Transparent
            TabControlD.ColorScheme.TabItemSelectedBorderDark = System.Drawing.Color.Transparent
            TabControlD.ColorScheme.TabItemSelectedBorderLight = System.Drawing.Color.Transparent
            ' Selected tab text is Black. Because each control holds a single item, that item is
            ' always the selected one.
            TabControlD.ColorScheme.TabItemSelectedText = System.Drawing.Color.Black
            ' The panel background in the colour scheme is white at both ends, so no gradient
            ' comes from the scheme. The gradient comes from the panel's own Style further down.
            TabControlD.ColorScheme.TabPanelBackground = System.Drawing.Color.White
            TabControlD.ColorScheme.TabPanelBackground2 = System.Drawing.Color.White
            TabControlD.ColorScheme.TabPanelBorder = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
            ' The panel becomes a child of TabControlD here, before its cells are added further
            ' down.
            TabControlD.Controls.Add(TabControlPanelD)
            ' TabControlD's own font is a fixed 8.25 points and is not multiplied by
            ' Frm_MDI.CurrentFactorX, unlike the row captions.
            TabControlD.Font = New System.Drawing.Font("Verdana", CSng(8.25), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' DRHiring returns Object, so + here is late-bound. With a text code it concatenates,
            ' but a numeric JobGroupCode would make VB attempt numeric addition and throw. The
            ' name is unique across tabs only while job group codes are unique.
            TabControlD.Name = "TabControlD" + DRHiring("JobGroupCode")
            TabControlD.Text = DRHiring("JobGroupCode")
            ' The selected tab's caption uses the bold variant of the same 8.25-point font.
            TabControlD.SelectedTabFont = New System.Drawing.Font("Verdana", CSng(8.25), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Each TabControl built here holds exactly one TabItem, so index 0 is that item.
            TabControlD.SelectedTabIndex = 0
            ' Height 239 is the 25-pixel tab strip plus the 214-pixel panel placed at Y 25. The
            ' stacking code below places the next tab using this Height.
            TabControlD.Size = New System.Drawing.Size(1120, 239)
            TabControlD.Style = CType(2, DevComponents.DotNetBar.eTabStripStyle)
            TabControlD.TabLayoutType = CType(1, DevComponents.DotNetBar.eTabLayoutType)
            ' This adds the single TabItem. Its panel link is completed later through
            ' TabItemD.AttachedControl.
            TabControlD.Tabs.Add(TabItemD)
            TabControlD.TabScrollAutoRepeat = True

            ' Only the panel's Anchor is set to Top. Its size is fixed by the explicit 1120 × 214.
            TabControlPanelD.Anchor = System.Windows.Forms.AnchorStyles.Top
            TabControlPanelD.AntiAlias = True
            ' The order of these adds does not set the Tab order, which the TabIndex values fix.
            ' The adds put every grid control on the panel. A control built above but not added
            ' here never appears on the tab.
            TabControlPanelD.Controls.Add(lbl_Total_Header)
            TabControlPanelD.Controls.Add(lbl_Male_Header)
            TabControlPanelD.Controls.Add(lbl_Female_Header)
            TabControlPanelD.Controls.Add(lbl_SexUnknown_Header)
            TabControlPanelD.Controls.Add(lbl_NonMin_Header)
            TabControlPanelD.Controls.Add(lbl_Min_Header)
            TabControlPanelD.Controls.Add(lbl_RaceUnknown_Header)
            TabControlPanelD.Controls.Add(lbl_NoOf_Applicants)
            TabControlPanelD.Controls.Add(lbl_No_Total_Off_Hir)
            TabControlPanelD.Controls.Add(lbl_Pct_ApplicantPool)
            TabControlPanelD.Controls.Add(lbl_Rate_of_Hire)
            TabControlPanelD.Controls.Add(lbl_Impact_Ratio)
            TabControlPanelD.Controls.Add(lbl_No_of_StdDev)
            ' The count cells of both rows are added after the captions, in their left-to-right
            ' order.
            TabControlPanelD.Controls.Add(txt_Total_Applicant)
            TabControlPanelD.Controls.Add(lbl_Male_Applicant)
            TabControlPanelD.Controls.Add(txt_Female_Applicant)
            TabControlPanelD.Controls.Add(txt_Sunknown_Applicant)
            TabControlPanelD.Controls.Add(lbl_NonMin_Applicant)
            TabControlPanelD.Controls.Add(lbl_Min_Applicant)
            TabControlPanelD.Controls.Add(txt_RUnknown_Applicant)
            TabControlPanelD.Controls.Add(txt_Total_ExtHire)
            TabControlPanelD.Controls.Add(lbl_Male_ExtHire)
            TabControlPanelD.Controls.Add(txt_Female_ExtHire)
            TabControlPanelD.Controls.Add(lbl_NonMin_ExtHire)
            TabControlPanelD.Controls.Add(lbl_Min_ExtHire)
            TabControlPanelD.Controls.Add(lbl_Male_ApplicantPool)
            TabControlPanelD.Controls.Add(lbl_female_ApplicantPool)
            TabControlPanelD.Controls.Add(lbl_NonMin_ApplicantPool)
            TabControlPanelD.Controls.Add(lbl_Min_ApplicantPool)
            TabControlPanelD.Controls.Add(lbl_RaceUnknown_ApplicantPool)
            TabControlPanelD.Controls.Add(lbl_Total_RtHire)
            TabControlPanelD.Controls.Add(lbl_Male_RtHire)
            TabControlPanelD.Controls.Add(lbl_Female_RtHire)
            TabControlPanelD.Controls.Add(lbl_Sunknown_RtHire)
            TabControlPanelD.Controls.Add(lbl_NonMin_RtHire)
            TabControlPanelD.Controls.Add(lbl_Min_RtHire)
            TabControlPanelD.Controls.Add(lbl_Female_ImpctRatio)
            TabControlPanelD.Controls.Add(lbl_Min_ImpctRatio)
            TabControlPanelD.Controls.Add(lbl_Female_StdDev)
            TabControlPanelD.Controls.Add(lbl_Min_StdDev)
            TabControlPanelD.Controls.Add(lbl_Sunknown_ApplicantPool)
            TabControlPanelD.Controls.Add(lbl_Fisher_Exact_Test)
            TabControlPanelD.Controls.Add(lbl_Job_Group_Note)
            TabControlPanelD.Controls.Add(lbl_Female_FisherExactTest)
            TabControlPanelD.Controls.Add(lbl_Min_FisherExactTest)
            ' The note box is added after the fixed Fisher cells and before the race headers.
            TabControlPanelD.Controls.Add(txt_Note)
            ' The six race headers are added in column order B, H, A, P, N and T.
            TabControlPanelD.Controls.Add(lbl_Black_App_Tot_Job_Grp_Hires2)
            TabControlPanelD.Controls.Add(lbl_Hisp_App_Tot_Job_Grp_Hires2)
            TabControlPanelD.Controls.Add(lbl_AsianPI_App_Tot_Job_Grp_Hires2)
            TabControlPanelD.Controls.Add(lbl_NativeHawaiian_App_Tot_Job_Grp_Hires2)
            TabControlPanelD.Controls.Add(lbl_Native_App_Tot_Job_Grp_Hires2)
            TabControlPanelD.Controls.Add(lbl_TwoMore_App_Tot_Job_Grp_Hires2)
            ' Each race column's controls go in as a group: applicant box, hire box, then the five
            ' derived cells from pool share down to Fisher.
            TabControlPanelD.Controls.Add(txt_Black_App_Tot_Job_Grp_Hires)
            TabControlPanelD.Controls.Add(txt_Black_Off_Race_Tot_Job_Grp_Hires)
            TabControlPanelD.Controls.Add(lbl_Black_App_Applicant_Job_Group_Hires)
            TabControlPanelD.Controls.Add(lbl_Black_App_Job_Group_Hires)
            TabControlPanelD.Controls.Add(lbl_Black_Impact_Ratio)
            TabControlPanelD.Controls.Add(lbl_Black_Variance_Above_Below_Mean_StdDev)
            TabControlPanelD.Controls.Add(lbl_Black_Fisher_Exact_Test)
            TabControlPanelD.Controls.Add(txt_Hispanic_App_Tot_Job_Grp_Hires)
            TabControlPanelD.Controls.Add(txt_Hispanic_Off_Race_Tot_Job_Grp_Hires)
            TabControlPanelD.Controls.Add(lbl_Hispanic_App_Applicant_Job_Group_Hires)
            TabControlPanelD.Controls.Add(lbl_Hispanic_App_Job_Group_Hires)
            TabControlPanelD.Controls.Add(lbl_Hispanic_Impact_Ratio)
            TabControlPanelD.Controls.Add(lbl_Hispanic_Variance_Above_Below_Mean_StdDev)
            TabControlPanelD.Controls.Add(lbl_Hispanic_Fisher_Exact_Test)
            TabControlPanelD.Controls.Add(txt_AsianPI_App_Tot_Job_Grp_Hires)
            TabControlPanelD.Controls.Add(txt_AsianPI_Off_Race_Tot_Job_Grp_Hires)
            TabControlPanelD.Controls.Add(lbl_AsianPI_App_Applicant_Job_Group_Hires)
            TabControlPanelD.Controls.Add(lbl_AsianPI_App_Job_Group_Hires)
            TabControlPanelD.Controls.Add(lbl_AsianPI_Impact_Ratio)
            TabControlPanelD.Controls.Add(lbl_AsianPI_Variance_Above_Below_Mean_StdDev)
            TabControlPanelD.Controls.Add(lbl_AsianPI_Fisher_Exact_Test)
            TabControlPanelD.Controls.Add(txt_NativeHawaiian_App_Tot_Job_Grp_Hires)
            TabControlPanelD.Controls.Add(txt_NativeHawaiian_Off_Race_Tot_Job_Grp_Hires)
            TabControlPanelD.Controls.Add(lbl_NativeHawaiian_App_Applicant_Job_Group_Hires)
            TabControlPanelD.Controls.Add(lbl_NativeHawaiian_App_Job_Group_Hires)
            TabControlPanelD.Controls.Add(lbl_NativeHawaiian_Impact_Ratio)
            TabControlPanelD.Controls.Add(lbl_NativeHawaiian_Variance_Above_Below_Mean_StdDev)
            TabControlPanelD.Controls.Add(lbl_NativeHawaiian_Fisher_Exact_Test)
            TabControlPanelD.Controls.Add(txt_Native_App_Tot_Job_Grp_Hires)
            TabControlPanelD.Controls.Add(txt_Native_Off_Race_Tot_Job_Grp_Hires)
            TabControlPanelD.Controls.Add(lbl_Native_App_Applicant_Job_Group_Hires)
            TabControlPanelD.Controls.Add(lbl_Native_App_Job_Group_Hires)
            TabControlPanelD.Controls.Add(lbl_Native_Impact_Ratio)
            TabControlPanelD.Controls.Add(lbl_Native_Variance_Above_Below_Mean_StdDev)
            TabControlPanelD.Controls.Add(lbl_Native_Fisher_Exact_Test)
            TabControlPanelD.Controls.Add(txt_TwoorMore_App_Tot_Job_Grp_Hires)
            TabControlPanelD.Controls.Add(txt_TwoorMore_Off_Race_Tot_Job_Grp_Hires)
            TabControlPanelD.Controls.Add(lbl_TwoorMore_App_Applicant_Job_Group_Hires)
            TabControlPanelD.Controls.Add(lbl_TwoorMore_App_Job_Group_Hires)
            TabControlPanelD.Controls.Add(lbl_TwoorMore_Impact_Ratio)
            TabControlPanelD.Controls.Add(lbl_TwoorMore_Variance_Above_Below_Mean_StdDev)
            TabControlPanelD.Controls.Add(lbl_TwoorMore_Fisher_Exact_Test)
            ' DockPadding of 1 on every side keeps docked content one pixel in from the panel
            ' edge.
            TabControlPanelD.DockPadding.All = 1
            TabControlPanelD.Location = New System.Drawing.Point(0, 25)
            ' Every job group's panel gets this same Name; only the TabControl and TabItem names
            ' carry the job group code.
            TabControlPanelD.Name = "TabControlPanelD"
            ' The panel starts at Y 25, so it must stay 25 pixels shorter than TabControlD (239 -
            ' 25 = 214).
            TabControlPanelD.Size = New System.Drawing.Size(1120, 214)
            ' Alignment in the panel Style centres any text the panel itself draws. It does not
            ' affect the child controls' own alignment.
            TabControlPanelD.Style.Alignment = System.Drawing.StringAlignment.Center
            ' BackColor1 and BackColor2 are the two ends of the panel's gradient. The Transparent
            ' headers and captions show it through.
            TabControlPanelD.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
            TabControlPanelD.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(238, Byte), Integer))
            TabControlPanelD.Style.BackgroundImagePosition = CType(2, DevComponents.DotNetBar.eBackgroundImagePosition)
            ' SingleLine border on the left, right and bottom only. The top edge, where the panel
            ' meets the tab strip at Y 25, has no line of its own.
            TabControlPanelD.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            TabControlPanelD.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
            TabControlPanelD.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
            TabControlPanelD.Style.ForeColor.ColorSchemePart = CType(36, DevComponents.DotNetBar.eColorSchemePart)
            ' GradientAngle 90 sets the direction of the blend from BackColor1 to BackColor2
            ' across the panel.
            TabControlPanelD.Style.GradientAngle = 90
            TabControlPanelD.StyleMouseDown.Alignment = System.Drawing.StringAlignment.Center
            TabControlPanelD.StyleMouseDown.ForeColor.ColorSchemePart = CType(33, DevComponents.DotNetBar.eColorSchemePart)
            TabControlPanelD.StyleMouseOver.Alignment = System.Drawing.StringAlignment.Center
            TabControlPanelD.StyleMouseOver.ForeColor.ColorSchemePart = CType(29, DevComponents.DotNetBar.eColorSchemePart)
            ' Panel and tab item are linked both ways, here and through TabItemD.AttachedControl
            ' below.
            TabControlPanelD.TabItem = TabItemD

            ' Tabs stack down pnlMain, each placed under the control at the end of
            ' pnlMain.Controls, which is the one added last. Example: a first tab at Y 0 with
            ' Height 239 puts the next at 238 (0 + 239 - 1), overlapping it by one pixel, and the
            ' third at 476. This relies on the last control in pnlMain being the previous job
            ' group's tab.
            If Me.pnlMain.Controls.Count > 0 Then
                ' tc is whatever control is last in pnlMain.Controls. Only its Top and Height are
                ' used.
                Dim tc As Control = Me.pnlMain.Controls.Item(Me.pnlMain.Controls.Count - 1)
                ' The new tab's x is always 10, whatever tc's x is. Only the vertical position
                ' follows the previous control.
                TabControlD.Location = New Point(10, tc.Top + tc.Height + -1)
            Else
                ' An empty pnlMain means this is the first job group, so its tab goes at the top
                ' with the same 10-pixel left margin as the rest.
                TabControlD.Location = New Point(10, 0)
            End If

            ' AttachedControl is the item-to-panel half of the two-way link. Together with the
            ' panel's TabItem set earlier, it ties the page to this tab item.
            TabItemD.AttachedControl = TabControlPanelD
            ' The item's Name, like TabControlD's Name, carries the job group code, so both are
            ' distinct per job group while the codes are distinct.
            TabItemD.Name = "TabItemD" + DRHiring("JobGroupCode")
            ' The caption shown on the tab is strName. The job group code goes only into the
            ' control names and TabControlD.Text.
            TabItemD.Text = strName
            ' This add is what makes this tab the last control in pnlMain, which the next job
            ' group's tab is placed under. It happens before EndInit and before fill_data_datarow.
            Me.pnlMain.Controls.Add(TabControlD)
            ' EndInit closes the BeginInit bracket opened before the first TabControlD setting. It
            ' comes after the tab is on pnlMain, so the control finishes initialising already
            ' parented.
            CType(TabControlD, System.ComponentModel.ISupportInitialize).EndInit()

            ' This runs after the tab is on pnlMain and initialised. It receives the job group
            ' code and the count controls, both editable boxes and read-only labels, but none of
            ' the derived share, rate, ratio, deviation or Fisher labels.
            fill_data_datarow(DRHiring("JobGroupCode"), txt_Total_Applicant, lbl_Male_Applicant, txt_Female_Applicant, txt_Sunknown_Applicant, lbl_NonMin_Applicant, lbl_Min_Applicant, txt_RUnknown_Applicant, _
                            txt_Total_ExtHire, lbl_Male_ExtHire, txt_Female_ExtHire, lbl_NonMin_ExtHire, lbl_Min_ExtHire, _
                            txt_Black_App_Tot_Job_Grp_Hires, txt_Hispanic_App_Tot_Job_Grp_Hires, txt_AsianPI_App_Tot_Job_Grp_Hires, txt_NativeHawaiian_App_Tot_Job_Grp_Hires, _
                            txt_Native_App_Tot_Job_Grp_Hires, txt_TwoorMore_App_Tot_Job_Grp_Hires, txt_Black_Off_Race_Tot_Job_Grp_Hires, txt_Hispanic_Off_Race_Tot_Job_Grp_Hires, _
                            txt_AsianPI_Off_Race_Tot_Job_Grp_Hires, txt_NativeHawaiian_Off_Race_Tot_Job_Grp_Hires, txt_Native_Off_Race_Tot_Job_Grp_Hires, txt_TwoorMore_Off_Race_Tot_Job_Grp_Hires)

            ' The impact-ratio labels got their TextChanged handlers only after their first Text
            ' was set, so no handler ran for the values shown when the tab is built. Each of the
            ' eight ratio labels is passed to Change_Color here instead. A new ratio label added
            ' above needs its own call in this list.
            Change_Color(lbl_Female_ImpctRatio)
            ' The minority ratio is passed second, after the female ratio, matching their order on
            ' the tab.
            Change_Color(lbl_Min_ImpctRatio)
            ' The six race ratio labels follow in column order B, H, A, P, N and T.
            Change_Color(lbl_Black_Impact_Ratio)
            ' Each race label gets its own call, since lbl_ImpctRatio_TextChanged did not run for
            ' any of them at build time.
            Change_Color(lbl_Hispanic_Impact_Ratio)
            Change_Color(lbl_AsianPI_Impact_Ratio)
            Change_Color(lbl_NativeHawaiian_Impact_Ratio)
            Change_Color(lbl_Native_Impact_Ratio)
            ' This is the two-or-more ratio, the last of the eight labels that hold an impact
            ' ratio on this tab.
            Change_Color(lbl_TwoorMore_Impact_Ratio)

            ' The caller receives a control that is already placed in pnlMain and already filled.
            Return TabControlD

        Catch ex As Exception
            ' Any exception during the build ends here and the function falls through without a
            ' Return, so the caller gets Nothing instead of a tab. Examples are a DBNull count
            ' column or count text that CInt cannot parse. The error is logged with log4net and
            ' its message is shown to the user.
            log.Error("", ex)
            ' MsgBox blocks until the user closes it. Only then does execution leave the Catch,
            ' and the function returns Nothing.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try

        ' The success path returns from inside the Try, so this exit marker is written only after
        ' a caught exception.
        log.Debug("<<")

    End Function


End Class
