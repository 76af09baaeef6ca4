Imports DevComponents.DotNetBar
Partial Public Class Frm_ImpactAnalysisTermination_MostFavored
    Inherits MDIChild

#Region " Method:"

#Region " Private:"

    ''' <summary>
    ''' Builds the tab for one job group from DRTermination and stacks it under the last control in
    ''' pnlMain. It returns the new TabControl. If anything inside the Try throws, the error is
    ''' logged, a message box is shown, and the function returns Nothing, so callers must allow for
    ''' a Nothing result. strName becomes the visible tab caption. DRTermination supplies every
    ''' count and stored result, and it can be written to here (see the note field).
    ''' </summary>
    Private Function AddSegment(ByRef strName As String, ByRef DRTermination As DataRow) As DevComponents.DotNetBar.TabControl
        ' The matching Debug call at the end is reached only after an exception, because the
        ' normal path returns from inside the Try.
        log.Debug(">>")
        ' One Try covers the whole build, so the first failure anywhere stops every later step. A
        ' failure before pnlMain.Controls.Add leaves pnlMain untouched. A failure after it, in the
        ' txt_Leave call or in a Change_Color call, leaves the new tab already inside pnlMain
        ' while the function still returns Nothing. A caller that ignores a Nothing result can
        ' therefore still find that tab stacked in the panel.
        Try
            ' The three DotNetBar objects make up one tab. tabitemD is the clickable caption,
            ' tabpageD is the panel that holds every cell, and TabControlD is the container that
            ' pnlMain stacks. They are tied together near the end through Tabs.Add, Controls.Add,
            ' TabItem and AttachedControl, and each of those links is needed for the caption to
            ' show its panel.
            Dim tabitemD As DevComponents.DotNetBar.TabItem

            Dim TabControlD As DevComponents.DotNetBar.TabControl
            Dim tabpageD As DevComponents.DotNetBar.TabControlPanel

            ' These fourteen Labels are fixed captions: five column headers (Total, Male, Female,
            ' Non-Minority, Minority), eight row captions and the note caption. Their variable
            ' names don't follow their roles, so go by the Text each one is given below. For
            ' example, lbl_minority_termination_label carries "The Termination Pool :" and
            ' lblblack_termination_label carries "Minority".
            Dim lbl_termination_label As New Label
            Dim lbl_male_termination_label As New Label
            Dim lbl_female_termination_label As New Label
            Dim lbl_white_termination_label As New Label
            Dim lblblack_termination_label As New Label
            Dim lbl_minority_termination_label As New Label
            Dim lbl_termination_rate_label As New Label
            ' lbl_female_termination_percentage becomes the "% of Each Group in Termination Pool
            ' :" caption, and lbl_termination_rate_percentage becomes "Rate of Termination :".
            ' Neither one holds a number.
            Dim lbl_female_termination_percentage As New Label
            Dim lbl_termination_rate_percentage As New Label
            Dim lbl_MostFavored As New Label
            Dim lbl_impact_ratio As New Label
            Dim lbl_standard_deviation As New Label
            Dim lblFisherExactTest As New Label
            ' lmgnote is the caption beside the note box. It is the only caption whose row holds
            ' free text instead of counts and results.
            Dim lmgnote As New Label

            ' Y of the group header row (W, B, H, A, P, N, T). The count cells below it start at
            ' TextboxStartponit.
            Dim labelheight As Integer = 5
            ' Y of the first row of cells. Each later row adds gap, so the rows sit at 23, 45, 67,
            ' 89, 111, 133, 155 and 177. These match the caption rows on the left, which sit at
            ' 24, 46, 67, 90, 112, 134, 156 and 178.
            Dim TextboxStartponit As Integer = 23
            ' Vertical step between rows. A cell is 18 high, which leaves 4 px between rows.
            Dim gap = 22

            Dim cellspace As Integer = 10
            ' Works out to 317, the same X as the Total column. Group column k sits at 317 + 72 *
            ' k, so W (k = 5) is at 677, B at 749, H at 821, A at 893, P at 965, N at 1037 and T
            ' at 1109.
            Dim startpoint As Integer = 643 - 326
            ' Horizontal pitch of the group columns. Every cell is 56 wide, so 16 px separate
            ' neighbouring cells. The wide cells below subtract that 16 so they end flush with the
            ' last column they cover.
            Dim cellwidth As Integer = 72

            ' Cells for the five left-hand columns. Whether a cell can be edited depends only on
            ' its declared type. The TextBoxes take typing, while the Labels only display, and
            ' that includes txt_minroity_per and txt_lblfemaletermination despite their prefix.
            ' Each cell's Name is set from a shared constant, and txt_Enter and the row lookups go
            ' by that Name, not by the variable name.
            Dim txt_lblminority_termination As New TextBox
            Dim lbl_male_employee As New Label
            Dim txt_lblmaletermination As New TextBox
            Dim lbl_minroity_per As New Label
            ' txt_minroity_per is a Label, so the minority headcount it shows at (605, 23) cannot
            ' be typed into, even though it later gets the same Enter, Leave and KeyDown handlers
            ' as the text boxes.
            Dim txt_minroity_per As New Label
            Dim txt_lblerminationrate As New TextBox
            Dim lbl_termination_ratepercentage As New Label
            Dim txt_lblmaleterminationn As New TextBox
            Dim lbl_lblmaletermination As New Label
            ' txt_lblfemaletermination is a Label too. It displays the minority termination count
            ' at (605, 45).
            Dim txt_lblfemaletermination As New Label
            Dim lbl_lblfemaleterminationpercentage As New Label
            Dim lbl_lwhiteterminationpercenatege As New Label
            Dim txt_lblackterminationpercentage As New Label
            Dim txt_lminorityterminationpercentage As New Label
            Dim txt_lwhiteterminationrate As New Label
            Dim txt_lmaleterminationrate As New Label
            Dim txt_ltxthisptermination_rate As New Label
            Dim txt_lasianterminationpercentagee As New Label
            Dim txt_lasianterminationratee As New Label
            Dim txt_lnaiveterminationpercentagee As New Label
            Dim txt_lnaiveterminationratee As New Label
            Dim txt_lnativeterminationpercentagee As New Label
            Dim txt_lnativeterminationratee As New Label
            Dim lblblack_standard_deviation1 As New Label
            Dim lblblack_standard_deviation2 As New Label
            Dim lbl_Fisher_ExactTest_label1 As New Label
            Dim lbl_Fisher_ExactTest_label2 As New Label
            ' txt_note is the only free-text box in the tab. Its changes go back to the row
            ' through its own TextChanged handler rather than through the Leave handler the count
            ' boxes use.
            Dim txt_note As New TextBox

            '
            ' tabitemD
            '
            tabitemD = New TabItem(Me.components)
            '
            ' TabControlD
            '
            TabControlD = New DevComponents.DotNetBar.TabControl()
            '
            ' tabpageD
            '
            tabpageD = New DevComponents.DotNetBar.TabControlPanel()

            ' Layout is batched between BeginInit and EndInit. EndInit comes only after the
            ' control has been placed and added to pnlMain.
            CType(TabControlD, System.ComponentModel.ISupportInitialize).BeginInit()

            '
            'lbl_termination_label
            '
            lbl_termination_label.BackColor = System.Drawing.Color.Transparent
            ' Caption fonts scale with Frm_MDI.CurrentFactorX, while their Size and Location stay
            ' fixed. A factor of 1.25 gives 10.3125 pt text in the same 56 x 16 box.
            lbl_termination_label.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The fixed X values are written as an offset minus 326. Here that gives 317 for
            ' Total; Male is at 389, Female at 461, the Non-Minority header at 517 and Minority at
            ' 605.
            lbl_termination_label.Location = New System.Drawing.Point(643 - 326, 5)
            ' Every call to this method builds controls with these same fixed names, and the data
            ' cells also reuse the same constant names in every tab. A search by Name across all
            ' of pnlMain can therefore match one control per job group, so any lookup should start
            ' from the right tab panel.
            lbl_termination_label.Name = "Label60"
            lbl_termination_label.Size = New System.Drawing.Size(56, 16)
            ' A Label never takes focus, so this TabIndex only orders the control inside the
            ' panel. It plays no part when the Enter key walks the fields through
            ' SelectNextControl.
            lbl_termination_label.TabIndex = 259
            lbl_termination_label.Text = "Total"
            lbl_termination_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_male_termination_label
            '
            lbl_male_termination_label.BackColor = System.Drawing.Color.Transparent
            lbl_male_termination_label.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Male header at 715 - 326 = 389, one 72 px step right of Total, so it sits directly
            ' over the Male cells below it.
            lbl_male_termination_label.Location = New System.Drawing.Point(715 - 326, 5)
            lbl_male_termination_label.Name = "Label59"
            lbl_male_termination_label.Size = New System.Drawing.Size(56, 16)
            lbl_male_termination_label.TabIndex = 261
            lbl_male_termination_label.Text = "Male"
            lbl_male_termination_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_female_termination_label
            '
            lbl_female_termination_label.BackColor = System.Drawing.Color.Transparent
            lbl_female_termination_label.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_female_termination_label.Location = New System.Drawing.Point(787 - 326, 5)
            lbl_female_termination_label.Name = "Label96"
            ' The Female header is 55 wide while the cells under it are 56. It spans 461 to 516,
            ' so its centred text sits half a pixel left of the Female cells' centre.
            lbl_female_termination_label.Size = New System.Drawing.Size(55, 16)
            lbl_female_termination_label.TabIndex = 260
            lbl_female_termination_label.Text = "Female"
            lbl_female_termination_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_white_termination_label
            '
            lbl_white_termination_label.BackColor = System.Drawing.Color.Transparent
            lbl_white_termination_label.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_white_termination_label.Location = New System.Drawing.Point(843 - 326, 5)
            lbl_white_termination_label.Name = "Label57"
            lbl_white_termination_label.Size = New System.Drawing.Size(88, 16)
            lbl_white_termination_label.TabIndex = 262
            ' This header is 88 wide and starts at 517, so it is centred over the Non-Minority
            ' value cells at X = 533.
            lbl_white_termination_label.Text = "Non-Minority"
            lbl_white_termination_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lblblack_termination_label
            '
            lblblack_termination_label.BackColor = System.Drawing.Color.Transparent
            lblblack_termination_label.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lblblack_termination_label.Location = New System.Drawing.Point(931 - 326, 5)
            lblblack_termination_label.Name = "Label56"
            ' At 62 wide from 605, this header runs to 667, 6 px past the Minority cells (605 to
            ' 661). Its centred caption therefore sits 3 px right of their centre.
            lblblack_termination_label.Size = New System.Drawing.Size(62, 16)
            lblblack_termination_label.TabIndex = 263
            lblblack_termination_label.Text = "Minority"
            lblblack_termination_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_minority_termination_label
            '
            lbl_minority_termination_label.BackColor = System.Drawing.Color.Transparent
            lbl_minority_termination_label.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The row captions are right-aligned and end at X = 308, 9 px before the Total column
            ' at 317.
            lbl_minority_termination_label.Location = New System.Drawing.Point(93, 24)
            lbl_minority_termination_label.Name = "Label61"
            ' The caption font grows with Frm_MDI.CurrentFactorX but the 215 px width does not.
            ' Long captions such as this one have less spare room at higher factors.
            lbl_minority_termination_label.Size = New System.Drawing.Size(215, 16)
            lbl_minority_termination_label.TabIndex = 209
            lbl_minority_termination_label.Text = "The Termination Pool :"
            lbl_minority_termination_label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lbl_termination_rate_label
            '
            lbl_termination_rate_label.BackColor = System.Drawing.Color.Transparent
            lbl_termination_rate_label.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The "No. of Terminations" caption at Y 46 lines up with the termination count cells,
            ' which start at Y 45 on the left columns and at TextboxStartponit + gap = 45 on the
            ' group columns.
            lbl_termination_rate_label.Location = New System.Drawing.Point(93, 46)
            lbl_termination_rate_label.Name = "Label58"
            lbl_termination_rate_label.Size = New System.Drawing.Size(215, 16)
            lbl_termination_rate_label.TabIndex = 210
            lbl_termination_rate_label.Text = "No. of Terminations :"
            lbl_termination_rate_label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lbl_female_termination_percentage
            '
            lbl_female_termination_percentage.BackColor = System.Drawing.Color.Transparent
            ' The two count-row captions above are bold. This caption and every later row caption
            ' use the regular style.
            lbl_female_termination_percentage.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' This caption starts 13 px further left and is 13 px wider than the others, so its
            ' right edge still ends at 308, in line with the rest.
            lbl_female_termination_percentage.Location = New System.Drawing.Point(80, 67)
            lbl_female_termination_percentage.Name = "Label41"
            lbl_female_termination_percentage.Size = New System.Drawing.Size(228, 16)
            lbl_female_termination_percentage.TabIndex = 240
            lbl_female_termination_percentage.Text = "% of Each Group in Termination Pool :"
            lbl_female_termination_percentage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lbl_termination_rate_percentage
            '
            lbl_termination_rate_percentage.BackColor = System.Drawing.Color.Transparent
            lbl_termination_rate_percentage.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Y 90 matches the left-column Rate of Termination cells, which are also at 90. The
            ' group-column cells on this row sit one pixel higher, at 23 + 22 * 3 = 89.
            lbl_termination_rate_percentage.Location = New System.Drawing.Point(93, 90)
            lbl_termination_rate_percentage.Name = "Label40"
            lbl_termination_rate_percentage.Size = New System.Drawing.Size(215, 16)
            lbl_termination_rate_percentage.TabIndex = 241
            lbl_termination_rate_percentage.Text = "Rate of Termination :"
            lbl_termination_rate_percentage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lbl_MostFavored
            '
            lbl_MostFavored.BackColor = System.Drawing.Color.Transparent
            lbl_MostFavored.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' From here down the captions start at X = 94 instead of 93. With width 215 they end
            ' at 309, one pixel further right than the captions above.
            lbl_MostFavored.Location = New System.Drawing.Point(94, 112)
            lbl_MostFavored.Name = "LabelMostFavored"
            lbl_MostFavored.Size = New System.Drawing.Size(215, 16)
            lbl_MostFavored.TabIndex = 311
            lbl_MostFavored.Text = "Most Favored Group:"
            lbl_MostFavored.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lbl_impact_ratio
            '
            lbl_impact_ratio.BackColor = System.Drawing.Color.Transparent
            lbl_impact_ratio.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_impact_ratio.Location = New System.Drawing.Point(94, 134)
            lbl_impact_ratio.Name = "Label10"
            lbl_impact_ratio.Size = New System.Drawing.Size(215, 16)
            lbl_impact_ratio.TabIndex = 248
            lbl_impact_ratio.Text = "Impact Ratio :"
            lbl_impact_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lbl_standard_deviation
            '
            lbl_standard_deviation.BackColor = System.Drawing.Color.Transparent
            lbl_standard_deviation.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_standard_deviation.Location = New System.Drawing.Point(94, 156)
            lbl_standard_deviation.Name = "Label9"
            lbl_standard_deviation.Size = New System.Drawing.Size(215, 16)
            lbl_standard_deviation.TabIndex = 249
            lbl_standard_deviation.Text = "Number of Standard Deviations :"
            lbl_standard_deviation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lblFisherExactTest
            '
            lblFisherExactTest.BackColor = System.Drawing.Color.Transparent
            lblFisherExactTest.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Fisher Exact Test caption at Y 178 sits beside the two left-hand Fisher cells at
            ' 178 and the group Fisher cells at 177.
            lblFisherExactTest.Location = New System.Drawing.Point(94, 178)
            lblFisherExactTest.Name = "Label20"
            lblFisherExactTest.Size = New System.Drawing.Size(215, 16)
            ' TabIndex 901 here and 1001 on the note caption are higher than every other index in
            ' the tab. For Labels the value has no effect on keyboard order.
            lblFisherExactTest.TabIndex = 901
            lblFisherExactTest.Text = "Fisher Exact Test :"
            lblFisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lmgnote
            '
            lmgnote.BackColor = System.Drawing.Color.Transparent
            lmgnote.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The note caption at Y 200 sits beside the note box, which starts one pixel higher at
            ' 199.
            lmgnote.Location = New System.Drawing.Point(94, 200)
            lmgnote.Name = "Label21"
            lmgnote.Size = New System.Drawing.Size(215, 16)
            lmgnote.TabIndex = 1001
            lmgnote.Text = "Job Group Note :"
            lmgnote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lbl_lwhitetermination
            '
            Dim lbl_lwhitetermination As New Label
            ' The group header Labels are declared where they are configured rather than in the
            ' block above. They still live for the whole Try and are added to tabpageD further
            ' down with the rest.
            lbl_lwhitetermination.BackColor = System.Drawing.Color.Transparent
            ' The group headers use a fixed 8.25 pt font, unlike the scaled captions above. Their
            ' position comes from startpoint and cellwidth rather than fixed offsets.
            lbl_lwhitetermination.Font = New System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Column index 5 puts W at 317 + 72 * 5 = 677. The headers that follow use indexes 6
            ' to 11 in the same order as the count cells beneath them.
            lbl_lwhitetermination.Location = New System.Drawing.Point(startpoint + (cellwidth) * 5, labelheight)
            ' Header names such as "LabelWhites" are plain strings, unlike the data cells, whose
            ' Names come from shared constants that txt_Enter and the row lookups also use.
            lbl_lwhitetermination.Name = "LabelWhites"
            lbl_lwhitetermination.Size = New System.Drawing.Size(56, 16)
            lbl_lwhitetermination.TabIndex = 9
            ' The seven header letters are the same codes ResetValueInControls counts in Emp_Race:
            ' W, B, H, A, P, N and T, in that column order.
            lbl_lwhitetermination.Text = "W"
            lbl_lwhitetermination.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_lblblacktermination
            '
            Dim lbl_lblblacktermination As New Label
            lbl_lblblacktermination.BackColor = System.Drawing.Color.Transparent
            lbl_lblblacktermination.Font = New System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Index 6 gives 317 + 72 * 6 = 749 for the B header.
            lbl_lblblacktermination.Location = New System.Drawing.Point(startpoint + (cellwidth) * 6, labelheight)
            lbl_lblblacktermination.Name = "LabelBlacks"
            lbl_lblblacktermination.Size = New System.Drawing.Size(56, 16)
            lbl_lblblacktermination.TabIndex = 9
            lbl_lblblacktermination.Text = "B"
            lbl_lblblacktermination.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_ltxt_hisptermination
            '
            Dim lbl_ltxt_hisptermination As New Label
            lbl_ltxt_hisptermination.BackColor = System.Drawing.Color.Transparent
            lbl_ltxt_hisptermination.Font = New System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Index 7 gives 821 for the H header.
            lbl_ltxt_hisptermination.Location = New System.Drawing.Point(startpoint + (cellwidth) * 7, labelheight)
            lbl_ltxt_hisptermination.Name = "LabelHisp"
            lbl_ltxt_hisptermination.Size = New System.Drawing.Size(56, 16)
            lbl_ltxt_hisptermination.TabIndex = 10
            lbl_ltxt_hisptermination.Text = "H"
            lbl_ltxt_hisptermination.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_lasiantermination
            '
            Dim lbl_lasiantermination As New Label
            lbl_lasiantermination.BackColor = System.Drawing.Color.Transparent
            lbl_lasiantermination.Font = New System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Index 8 gives 893 for the A header.
            lbl_lasiantermination.Location = New System.Drawing.Point(startpoint + (cellwidth) * 8, labelheight)
            lbl_lasiantermination.Name = "LabelAsianPI"
            lbl_lasiantermination.Size = New System.Drawing.Size(56, 16)
            lbl_lasiantermination.TabIndex = 11
            lbl_lasiantermination.Text = "A"
            lbl_lasiantermination.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_lnativehawaiiantermination
            '
            Dim lbl_lnativehawaiiantermination As New Label
            lbl_lnativehawaiiantermination.BackColor = System.Drawing.Color.Transparent
            lbl_lnativehawaiiantermination.Font = New System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Index 9 gives 965. This header is named LabelNativeHawaiian and shows P, matching
            ' the txt_NativeHawaiian cells below it.
            lbl_lnativehawaiiantermination.Location = New System.Drawing.Point(startpoint + (cellwidth) * 9, labelheight)
            lbl_lnativehawaiiantermination.Name = "LabelNativeHawaiian"
            lbl_lnativehawaiiantermination.Size = New System.Drawing.Size(56, 16)
            lbl_lnativehawaiiantermination.TabIndex = 12
            lbl_lnativehawaiiantermination.Text = "P"
            lbl_lnativehawaiiantermination.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_lnativetermination
            '
            Dim lbl_lnativetermination As New Label
            lbl_lnativetermination.BackColor = System.Drawing.Color.Transparent
            lbl_lnativetermination.Font = New System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Index 10 gives 1037 for the N header.
            lbl_lnativetermination.Location = New System.Drawing.Point(startpoint + (cellwidth) * 10, labelheight)
            lbl_lnativetermination.Name = "LabelNative"
            lbl_lnativetermination.Size = New System.Drawing.Size(56, 16)
            lbl_lnativetermination.TabIndex = 13
            lbl_lnativetermination.Text = "N"
            lbl_lnativetermination.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_ltwo_moretermination
            '
            Dim lbl_ltwo_moretermination As New Label
            lbl_ltwo_moretermination.BackColor = System.Drawing.Color.Transparent
            lbl_ltwo_moretermination.Font = New System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Index 11 gives 1109 for T. The last column ends at 1109 + 56 = 1165, 21 px inside
            ' the 1186-wide tab.
            lbl_ltwo_moretermination.Location = New System.Drawing.Point(startpoint + (cellwidth) * 11, labelheight)
            lbl_ltwo_moretermination.Name = "LabelTwoorMore"
            lbl_ltwo_moretermination.Size = New System.Drawing.Size(56, 16)
            lbl_ltwo_moretermination.TabIndex = 14
            lbl_ltwo_moretermination.Text = "T"
            lbl_ltwo_moretermination.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'txt_lblminority_termination
            '
            txt_lblminority_termination.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            ' Cell text uses a fixed 6.75 pt font. It does not grow with Frm_MDI.CurrentFactorX
            ' the way the captions do, so scaling the captions never changes the size of text
            ' inside the cells.
            txt_lblminority_termination.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Blue text marks the boxes the user types into. The computed cells further down are
            ' drawn in black on the control colour.
            txt_lblminority_termination.ForeColor = System.Drawing.Color.Blue
            ' Total employees at (317, 23), the Total column on the first row. The literal 643 -
            ' 326 equals startpoint, so the five left-hand columns are simply indexes 0 to 4 of
            ' the same 72 px grid: Total 317, Male 389, Female 461, Non-Minority 533 and Minority
            ' 605. The group columns continue it at indexes 5 to 11.
            txt_lblminority_termination.Location = New System.Drawing.Point(643 - 326, TextboxStartponit)
            ' Counts are limited to 7 characters, so the largest value that can be typed is
            ' 9,999,999.
            txt_lblminority_termination.MaxLength = 7
            ' The control's Name is the same key used to read its value from the row. That keeps
            ' each editable box matched to its DataRow column by name, so changing one side
            ' without the other breaks the pairing.
            txt_lblminority_termination.Name = lbl_total_noofemployee_Name
            ' 56 x 18 is the size shared by every single-column cell in the grid.
            txt_lblminority_termination.Size = New System.Drawing.Size(56, 18)
            ' With txt_KeyDown moving along tab order, the Enter key visits the editable boxes as
            ' follows: total employees (0), female employees (1), total terminations (3), then
            ' index 4, shared by female terminations and the B headcount. Next come the H, A, P, N
            ' and T headcounts (5 to 9), the note (10), and last the B to T termination boxes (42
            ' to 47). The Labels with indexes 2 and 5 are skipped because they cannot take focus.
            txt_lblminority_termination.TabIndex = 0
            ' This column is read without a DBNull check, so the row must hold a value here. A
            ' DBNull cannot be turned into the string this Text expects, and the assignment would
            ' throw into the Catch below.
            txt_lblminority_termination.Text = DRTermination(lbl_total_noofemployee_Name)
            ' MaxLength limits only what the user types. A value loaded from the row above is
            ' shown in full even if it has more than 7 characters.
            txt_lblminority_termination.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            ' Controls created at run time can't use Handles, so the three handlers are attached
            ' here one control at a time. Any new count box needs all three to get the hint, the
            ' Enter-key move and the leave processing.
            AddHandler txt_lblminority_termination.Leave, AddressOf txt_Leave
            ' txt_Enter picks its hint from sender.Name. This box's Name,
            ' lbl_total_noofemployee_Name, falls in the employee-count branch there, so focusing
            ' it clears the hint.
            AddHandler txt_lblminority_termination.Enter, AddressOf txt_Enter
            ' txt_KeyDown reacts only to the Enter key and moves focus on. Every other key reaches
            ' the box as usual.
            AddHandler txt_lblminority_termination.KeyDown, AddressOf txt_KeyDown
            '
            'lbl_male_employee
            '
            lbl_male_employee.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            ' The male headcount is a read-only Label with a Fixed3D border. Across the tab,
            ' Fixed3D marks display-only cells and FixedSingle marks the text boxes.
            ' txt_minroity_per and txt_lblfemaletermination are the two Labels drawn with
            ' FixedSingle, so they look like boxes without being editable.
            lbl_male_employee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_male_employee.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (389, 23): Male column, first row.
            lbl_male_employee.Location = New System.Drawing.Point(715 - 326, TextboxStartponit)
            ' Its Name is lbl_male_noofemployee_Name, but its Text comes from the
            ' Termination_Job_Male_Employee column. For this cell the control name and the row
            ' column are therefore different keys.
            lbl_male_employee.Name = lbl_male_noofemployee_Name
            lbl_male_employee.Size = New System.Drawing.Size(56, 18)
            lbl_male_employee.TabIndex = 267
            ' Read-only cell that shows the stored male headcount. It is a Label, so it cannot be
            ' edited.
            lbl_male_employee.Text = DRTermination("Termination_Job_Male_Employee")
            lbl_male_employee.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'txt_lblmaletermination
            '
            txt_lblmaletermination.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_lblmaletermination.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_lblmaletermination.ForeColor = System.Drawing.Color.Blue
            ' (461, 23): Female column, first row. The female headcount is a TextBox and can be
            ' edited, while the male headcount beside it is a Label.
            txt_lblmaletermination.Location = New System.Drawing.Point(787 - 326, TextboxStartponit)
            txt_lblmaletermination.MaxLength = 7
            ' txt_Enter lists lbl_female_noofemployee_Name among the employee-count names, so
            ' focusing this box clears the hint.
            txt_lblmaletermination.Name = lbl_female_noofemployee_Name
            txt_lblmaletermination.Size = New System.Drawing.Size(56, 18)
            txt_lblmaletermination.TabIndex = 1
            ' Read with no DBNull test, like the total, so a null female headcount ends the whole
            ' build in the Catch.
            txt_lblmaletermination.Text = DRTermination(lbl_female_noofemployee_Name)
            txt_lblmaletermination.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_lblmaletermination.Leave, AddressOf txt_Leave
            AddHandler txt_lblmaletermination.Enter, AddressOf txt_Enter
            AddHandler txt_lblmaletermination.KeyDown, AddressOf txt_KeyDown
            '
            'lbl_lblwhitetermination
            '
            Dim lbl_lblwhitetermination As New Label
            ' The W headcount is a display-only Label at index 5 of the grid, (677, 23). Later
            ' calls read it as the W employee figure.
            lbl_lblwhitetermination.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_lblwhitetermination.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_lblwhitetermination.Location = New System.Drawing.Point(startpoint + (cellwidth) * 5, TextboxStartponit)
            ' Named with the txt_Whites_noofemployee_Name constant even though the control is a
            ' Label.
            lbl_lblwhitetermination.Name = txt_Whites_noofemployee_Name
            lbl_lblwhitetermination.Size = New System.Drawing.Size(56, 18)
            lbl_lblwhitetermination.TabIndex = 31
            ' Shows the same NonMinorities_Employee value as lbl_minroity_per. The W column
            ' therefore uses the non-minority headcount as its employee figure.
            lbl_lblwhitetermination.Text = DRTermination("Termination_Job_NonMinorities_Employee")
            ' TopCenter here, while the left-column Labels use MiddleCenter, so in an 18 px cell
            ' this text sits a little higher than theirs.
            lbl_lblwhitetermination.TextAlign = System.Drawing.ContentAlignment.TopCenter
            AddHandler lbl_lblwhitetermination.Leave, AddressOf txt_Leave
            AddHandler lbl_lblwhitetermination.Enter, AddressOf txt_Enter
            AddHandler lbl_lblwhitetermination.KeyDown, AddressOf txt_KeyDown

            '
            'lbl_lblblackwhitetermination
            '
            Dim lbl_lblblackwhitetermination As New Label
            ' Second Label of the W column, holding the W termination count that the W rate,
            ' impact ratio, standard deviation and Fisher calls below all read.
            lbl_lblblackwhitetermination.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_lblblackwhitetermination.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Second row of the W column, one gap below the headcount: 23 + 22 = 45.
            lbl_lblblackwhitetermination.Location = New System.Drawing.Point(startpoint + (cellwidth) * 5, TextboxStartponit + (gap))
            ' txt_Whites_nooftermination_Name is not among the names txt_Enter checks, so that
            ' handler's final branch would give it an empty hint.
            lbl_lblblackwhitetermination.Name = txt_Whites_nooftermination_Name
            lbl_lblblackwhitetermination.Size = New System.Drawing.Size(56, 18)
            lbl_lblblackwhitetermination.TabIndex = 42
            ' Shows Terminated_NonMinorities without a DBNull test. The Non-Minority termination
            ' cell at (533, 45) reads the same column behind a test, but a DBNull here still ends
            ' the build in the Catch.
            lbl_lblblackwhitetermination.Text = DRTermination("Terminated_NonMinorities")
            lbl_lblblackwhitetermination.TextAlign = System.Drawing.ContentAlignment.TopCenter
            AddHandler lbl_lblblackwhitetermination.Leave, AddressOf txt_Leave
            AddHandler lbl_lblblackwhitetermination.Enter, AddressOf txt_Enter
            AddHandler lbl_lblblackwhitetermination.KeyDown, AddressOf txt_KeyDown

            '
            ' txt_lblblacktermination
            '
            Dim txt_lblblacktermination As New TextBox
            ' B headcount, an editable TextBox at (749, 23). From B through T, both count cells in
            ' every group column are TextBoxes, unlike the two W Labels.
            txt_lblblacktermination.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_lblblacktermination.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_lblblacktermination.ForeColor = System.Drawing.Color.Blue
            txt_lblblacktermination.Location = New System.Drawing.Point(startpoint + (cellwidth) * 6, TextboxStartponit)
            txt_lblblacktermination.MaxLength = 7
            ' Every group column follows the same pattern. The top cell is the employee count at
            ' TextboxStartponit and the cell below is the termination count at TextboxStartponit +
            ' gap, each named after its row column.
            txt_lblblacktermination.Name = txt_Blacks_noofemployee_Name
            txt_lblblacktermination.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 4 is also used by the female termination box. Both are visited between
            ' total terminations (3) and the H headcount (5).
            txt_lblblacktermination.TabIndex = 4
            ' Loaded without a DBNull test. The same holds for every group count box through T, so
            ' each of those row columns must hold a value for the tab to be built.
            txt_lblblacktermination.Text = DRTermination(txt_Blacks_noofemployee_Name)
            txt_lblblacktermination.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_lblblacktermination.Leave, AddressOf txt_Leave
            AddHandler txt_lblblacktermination.Enter, AddressOf txt_Enter
            AddHandler txt_lblblacktermination.KeyDown, AddressOf txt_KeyDown
            '
            ' txtblacktermination_rate
            '
            Dim txtblacktermination_rate As New TextBox
            ' B termination count, the editable cell on the second row of the B column.
            txtblacktermination_rate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtblacktermination_rate.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtblacktermination_rate.ForeColor = System.Drawing.Color.Blue
            ' The B termination count sits on the second row at Y = 45, directly under the B
            ' headcount.
            txtblacktermination_rate.Location = New System.Drawing.Point(startpoint + (cellwidth) * 6, TextboxStartponit + (gap))
            txtblacktermination_rate.MaxLength = 7
            ' txt_Enter maps txt_Blacks_nooftermination_Name to the Black or African American
            ' termination hint.
            txtblacktermination_rate.Name = txt_Blacks_nooftermination_Name
            txtblacktermination_rate.Size = New System.Drawing.Size(56, 18)
            ' Index 42 starts the run 42 to 47 for the B to T termination boxes, so the Enter key
            ' reaches them only after the note box (10).
            txtblacktermination_rate.TabIndex = 42
            txtblacktermination_rate.Text = DRTermination(txt_Blacks_nooftermination_Name)
            txtblacktermination_rate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txtblacktermination_rate.Leave, AddressOf txt_Leave
            AddHandler txtblacktermination_rate.Enter, AddressOf txt_Enter
            AddHandler txtblacktermination_rate.KeyDown, AddressOf txt_KeyDown
            '
            ' txt_ltxt_hisptermination
            '
            Dim txt_ltxt_hisptermination As New TextBox
            ' H headcount at index 7, (821, 23).
            txt_ltxt_hisptermination.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_ltxt_hisptermination.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_ltxt_hisptermination.ForeColor = System.Drawing.Color.Blue
            txt_ltxt_hisptermination.Location = New System.Drawing.Point(startpoint + (cellwidth) * 7, TextboxStartponit)
            txt_ltxt_hisptermination.MaxLength = 7
            ' txt_Hisp_noofemployee_Name is in txt_Enter's employee-count list, so focusing this
            ' box clears the hint.
            txt_ltxt_hisptermination.Name = txt_Hisp_noofemployee_Name
            txt_ltxt_hisptermination.Size = New System.Drawing.Size(56, 18)
            txt_ltxt_hisptermination.TabIndex = 5
            txt_ltxt_hisptermination.Text = DRTermination(txt_Hisp_noofemployee_Name)
            txt_ltxt_hisptermination.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_ltxt_hisptermination.Leave, AddressOf txt_Leave
            AddHandler txt_ltxt_hisptermination.Enter, AddressOf txt_Enter
            AddHandler txt_ltxt_hisptermination.KeyDown, AddressOf txt_KeyDown
            '
            ' txt_ltxtHispterminationpercentage
            '
            Dim txt_ltxtHispterminationpercentage As New TextBox
            ' H termination count at (821, 45). txt_Enter shows the Hispanic or Latino hint for
            ' it.
            txt_ltxtHispterminationpercentage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_ltxtHispterminationpercentage.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_ltxtHispterminationpercentage.ForeColor = System.Drawing.Color.Blue
            txt_ltxtHispterminationpercentage.Location = New System.Drawing.Point(startpoint + (cellwidth) * 7, TextboxStartponit + (gap))
            txt_ltxtHispterminationpercentage.MaxLength = 7
            txt_ltxtHispterminationpercentage.Name = txt_Hisp_nooftermination_Name
            txt_ltxtHispterminationpercentage.Size = New System.Drawing.Size(56, 18)
            txt_ltxtHispterminationpercentage.TabIndex = 43
            txt_ltxtHispterminationpercentage.Text = DRTermination(txt_Hisp_nooftermination_Name)
            txt_ltxtHispterminationpercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_ltxtHispterminationpercentage.Leave, AddressOf txt_Leave
            AddHandler txt_ltxtHispterminationpercentage.Enter, AddressOf txt_Enter
            AddHandler txt_ltxtHispterminationpercentage.KeyDown, AddressOf txt_KeyDown
            '
            ' txt_lasianterminationpercentage
            '
            Dim txt_lasianterminationpercentage As New TextBox
            ' A headcount at index 8, (893, 23). The txt_AsianPI names pair this column with the
            ' Asian hint in txt_Enter.
            txt_lasianterminationpercentage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_lasianterminationpercentage.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_lasianterminationpercentage.ForeColor = System.Drawing.Color.Blue
            txt_lasianterminationpercentage.Location = New System.Drawing.Point(startpoint + (cellwidth) * 8, TextboxStartponit)
            txt_lasianterminationpercentage.MaxLength = 7
            txt_lasianterminationpercentage.Name = txt_AsianPI_noofemployee_Name
            txt_lasianterminationpercentage.Size = New System.Drawing.Size(56, 18)
            txt_lasianterminationpercentage.TabIndex = 6
            txt_lasianterminationpercentage.Text = DRTermination(txt_AsianPI_noofemployee_Name)
            txt_lasianterminationpercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_lasianterminationpercentage.Leave, AddressOf txt_Leave
            AddHandler txt_lasianterminationpercentage.Enter, AddressOf txt_Enter
            AddHandler txt_lasianterminationpercentage.KeyDown, AddressOf txt_KeyDown
            '
            ' txt_lasianterminationrate
            '
            Dim txt_lasianterminationrate As New TextBox
            ' A termination count at (893, 45).
            txt_lasianterminationrate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_lasianterminationrate.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_lasianterminationrate.ForeColor = System.Drawing.Color.Blue
            txt_lasianterminationrate.Location = New System.Drawing.Point(startpoint + (cellwidth) * 8, TextboxStartponit + (gap))
            txt_lasianterminationrate.MaxLength = 7
            txt_lasianterminationrate.Name = txt_AsianPI_nooftermination_Name
            txt_lasianterminationrate.Size = New System.Drawing.Size(56, 18)
            txt_lasianterminationrate.TabIndex = 44
            txt_lasianterminationrate.Text = DRTermination(txt_AsianPI_nooftermination_Name)
            txt_lasianterminationrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_lasianterminationrate.Leave, AddressOf txt_Leave
            AddHandler txt_lasianterminationrate.Enter, AddressOf txt_Enter
            AddHandler txt_lasianterminationrate.KeyDown, AddressOf txt_KeyDown
            '
            ' txt_lnaiveterminationpercentage
            '
            Dim txt_lnaiveterminationpercentage As New TextBox
            ' P headcount at index 9, (965, 23), under the LabelNativeHawaiian header. Its
            ' termination box gets the Native Hawaiian or Pacific Islander hint.
            txt_lnaiveterminationpercentage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_lnaiveterminationpercentage.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_lnaiveterminationpercentage.ForeColor = System.Drawing.Color.Blue
            txt_lnaiveterminationpercentage.Location = New System.Drawing.Point(startpoint + (cellwidth) * 9, TextboxStartponit)
            txt_lnaiveterminationpercentage.MaxLength = 7
            txt_lnaiveterminationpercentage.Name = txt_NativeHawaiian_noofemployee_Name
            txt_lnaiveterminationpercentage.Size = New System.Drawing.Size(56, 18)
            txt_lnaiveterminationpercentage.TabIndex = 7
            txt_lnaiveterminationpercentage.Text = DRTermination(txt_NativeHawaiian_noofemployee_Name)
            txt_lnaiveterminationpercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_lnaiveterminationpercentage.Leave, AddressOf txt_Leave
            AddHandler txt_lnaiveterminationpercentage.Enter, AddressOf txt_Enter
            AddHandler txt_lnaiveterminationpercentage.KeyDown, AddressOf txt_KeyDown
            '
            ' txt_lnaiveterminationrate
            '
            Dim txt_lnaiveterminationrate As New TextBox
            ' P termination count at (965, 45).
            txt_lnaiveterminationrate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_lnaiveterminationrate.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_lnaiveterminationrate.ForeColor = System.Drawing.Color.Blue
            txt_lnaiveterminationrate.Location = New System.Drawing.Point(startpoint + (cellwidth) * 9, TextboxStartponit + (gap))
            txt_lnaiveterminationrate.MaxLength = 7
            txt_lnaiveterminationrate.Name = txt_NativeHawaiian_nooftermination_Name
            txt_lnaiveterminationrate.Size = New System.Drawing.Size(56, 18)
            txt_lnaiveterminationrate.TabIndex = 45
            txt_lnaiveterminationrate.Text = DRTermination(txt_NativeHawaiian_nooftermination_Name)
            txt_lnaiveterminationrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_lnaiveterminationrate.Leave, AddressOf txt_Leave
            AddHandler txt_lnaiveterminationrate.Enter, AddressOf txt_Enter
            AddHandler txt_lnaiveterminationrate.KeyDown, AddressOf txt_KeyDown
            '
            ' txt_lnativeterminationpercentage
            '
            Dim txt_lnativeterminationpercentage As New TextBox
            ' N headcount at index 10, (1037, 23), named with txt_Native_noofemployee_Name.
            txt_lnativeterminationpercentage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_lnativeterminationpercentage.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_lnativeterminationpercentage.ForeColor = System.Drawing.Color.Blue
            txt_lnativeterminationpercentage.Location = New System.Drawing.Point(startpoint + (cellwidth) * 10, TextboxStartponit)
            txt_lnativeterminationpercentage.MaxLength = 7
            txt_lnativeterminationpercentage.Name = txt_Native_noofemployee_Name
            txt_lnativeterminationpercentage.Size = New System.Drawing.Size(56, 18)
            txt_lnativeterminationpercentage.TabIndex = 8
            txt_lnativeterminationpercentage.Text = DRTermination(txt_Native_noofemployee_Name)
            txt_lnativeterminationpercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_lnativeterminationpercentage.Leave, AddressOf txt_Leave
            AddHandler txt_lnativeterminationpercentage.Enter, AddressOf txt_Enter
            AddHandler txt_lnativeterminationpercentage.KeyDown, AddressOf txt_KeyDown
            '
            ' txt_lnativeterminationrate
            '
            Dim txt_lnativeterminationrate As New TextBox
            ' N termination count at (1037, 45). txt_Enter shows the American Indian/Alaskan
            ' Native hint for it.
            txt_lnativeterminationrate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_lnativeterminationrate.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_lnativeterminationrate.ForeColor = System.Drawing.Color.Blue
            txt_lnativeterminationrate.Location = New System.Drawing.Point(startpoint + (cellwidth) * 10, TextboxStartponit + (gap))
            txt_lnativeterminationrate.MaxLength = 7
            txt_lnativeterminationrate.Name = txt_Native_nooftermination_Name
            txt_lnativeterminationrate.Size = New System.Drawing.Size(56, 18)
            txt_lnativeterminationrate.TabIndex = 46
            txt_lnativeterminationrate.Text = DRTermination(txt_Native_nooftermination_Name)
            txt_lnativeterminationrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_lnativeterminationrate.Leave, AddressOf txt_Leave
            AddHandler txt_lnativeterminationrate.Enter, AddressOf txt_Enter
            AddHandler txt_lnativeterminationrate.KeyDown, AddressOf txt_KeyDown
            '
            ' txt_ltwo_monreterminationpercentage
            '
            Dim txt_ltwo_monreterminationpercentage As New TextBox
            ' T headcount at index 11, (1109, 23), the last column of the grid.
            txt_ltwo_monreterminationpercentage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_ltwo_monreterminationpercentage.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_ltwo_monreterminationpercentage.ForeColor = System.Drawing.Color.Blue
            txt_ltwo_monreterminationpercentage.Location = New System.Drawing.Point(startpoint + (cellwidth) * 11, TextboxStartponit)
            txt_ltwo_monreterminationpercentage.MaxLength = 7
            txt_ltwo_monreterminationpercentage.Name = txt_TwoorMore_noofemployee_Name
            txt_ltwo_monreterminationpercentage.Size = New System.Drawing.Size(56, 18)
            txt_ltwo_monreterminationpercentage.TabIndex = 9
            txt_ltwo_monreterminationpercentage.Text = DRTermination(txt_TwoorMore_noofemployee_Name)
            txt_ltwo_monreterminationpercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_ltwo_monreterminationpercentage.Leave, AddressOf txt_Leave
            AddHandler txt_ltwo_monreterminationpercentage.Enter, AddressOf txt_Enter
            AddHandler txt_ltwo_monreterminationpercentage.KeyDown, AddressOf txt_KeyDown
            '
            ' txt_ltwo_monreterminationrate
            '
            Dim txt_ltwo_monreterminationrate As New TextBox
            ' T termination count at (1109, 45). With TabIndex 47 it is the last box the Enter key
            ' reaches in this tab.
            txt_ltwo_monreterminationrate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_ltwo_monreterminationrate.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_ltwo_monreterminationrate.ForeColor = System.Drawing.Color.Blue
            txt_ltwo_monreterminationrate.Location = New System.Drawing.Point(startpoint + (cellwidth) * 11, TextboxStartponit + (gap))
            txt_ltwo_monreterminationrate.MaxLength = 7
            txt_ltwo_monreterminationrate.Name = txt_TwoorMore_nooftermination_Name
            txt_ltwo_monreterminationrate.Size = New System.Drawing.Size(56, 18)
            txt_ltwo_monreterminationrate.TabIndex = 47
            txt_ltwo_monreterminationrate.Text = DRTermination(txt_TwoorMore_nooftermination_Name)
            txt_ltwo_monreterminationrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_ltwo_monreterminationrate.Leave, AddressOf txt_Leave
            AddHandler txt_ltwo_monreterminationrate.Enter, AddressOf txt_Enter
            AddHandler txt_ltwo_monreterminationrate.KeyDown, AddressOf txt_KeyDown

            '
            ' lbl_minroity_per
            '
            lbl_minroity_per.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            ' Non-minority headcount, a Label at (533, 23), index 3 of the grid.
            lbl_minroity_per.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_minroity_per.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_minroity_per.Location = New System.Drawing.Point(859 - 326, TextboxStartponit)
            ' lbl_nonminority_noofemployee_Name is the control name. The value comes from
            ' Termination_Job_NonMinorities_Employee, the same column the W headcount shows.
            lbl_minroity_per.Name = lbl_nonminority_noofemployee_Name
            lbl_minroity_per.Size = New System.Drawing.Size(56, 18)
            lbl_minroity_per.TabIndex = 269
            ' No DBNull test, so a null non-minority headcount ends the build. This cell's Text is
            ' also the non-minority input to every group impact ratio, standard deviation and race
            ' most-favored call below.
            lbl_minroity_per.Text = DRTermination("Termination_Job_NonMinorities_Employee")
            lbl_minroity_per.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            ' txt_minroity_per
            '
            txt_minroity_per.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            ' Minority headcount at (605, 23), index 4 of the grid.
            txt_minroity_per.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_minroity_per.Location = New System.Drawing.Point(931 - 326, TextboxStartponit)
            txt_minroity_per.Name = lbl_minority_noofemployee_Name
            txt_minroity_per.Size = New System.Drawing.Size(56, 18)
            txt_minroity_per.TabIndex = 2
            ' Read without a DBNull test, so a DBNull minority headcount ends the build.
            txt_minroity_per.Text = DRTermination(lbl_minority_noofemployee_Name)
            txt_minroity_per.TextAlign = System.Drawing.ContentAlignment.TopCenter
            AddHandler txt_minroity_per.Leave, AddressOf txt_Leave
            AddHandler txt_minroity_per.Enter, AddressOf txt_Enter
            AddHandler txt_minroity_per.KeyDown, AddressOf txt_KeyDown
            '
            ' txt_lblerminationrate
            '
            txt_lblerminationrate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            ' Total terminations TextBox at (317, 45). Its Text is the total termination input to
            ' every group's standard deviation call.
            txt_lblerminationrate.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_lblerminationrate.ForeColor = System.Drawing.Color.Blue
            ' The Y is the literal 45, which equals TextboxStartponit + gap. Changing those
            ' variables moves the group cells but not the left-column cells, which all use literal
            ' Y values.
            txt_lblerminationrate.Location = New System.Drawing.Point(643 - 326, 45)
            txt_lblerminationrate.MaxLength = 7
            ' txt_total_termination_Name is the first name txt_Enter checks, which gives the
            ' "Number of terminations" hint.
            txt_lblerminationrate.Name = txt_total_termination_Name
            txt_lblerminationrate.Size = New System.Drawing.Size(56, 18)
            txt_lblerminationrate.TabIndex = 3
            ' From here on, values are copied only when the column is not DBNull. A null leaves
            ' the cell's Text empty instead of throwing.
            If Not IsDBNull(DRTermination(txt_total_termination_Name)) Then
                ' Only reached for a non-null value. A DBNull leaves this box empty, and that
                ' empty Text is then passed as total terminations to each standard deviation call
                ' below.
                txt_lblerminationrate.Text = DRTermination(txt_total_termination_Name)
            End If

            txt_lblerminationrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_lblerminationrate.Leave, AddressOf txt_Leave
            AddHandler txt_lblerminationrate.Enter, AddressOf txt_Enter
            AddHandler txt_lblerminationrate.KeyDown, AddressOf txt_KeyDown
            '
            'lbl_termination_ratepercentage
            '
            lbl_termination_ratepercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            ' Male termination count, a Label at (389, 45).
            lbl_termination_ratepercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_termination_ratepercentage.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_termination_ratepercentage.Location = New System.Drawing.Point(715 - 326, 45)
            lbl_termination_ratepercentage.Name = lbl_male_termination_Name
            lbl_termination_ratepercentage.Size = New System.Drawing.Size(56, 18)
            lbl_termination_ratepercentage.TabIndex = 271
            ' Terminated_Males is a fixed column name here, while the female count beside it uses
            ' the lbl_female_termination_Name constant as both control name and column.
            If Not IsDBNull(DRTermination("Terminated_Males")) Then
                lbl_termination_ratepercentage.Text = DRTermination("Terminated_Males")
            End If

            lbl_termination_ratepercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'txt_lblmaleterminationn
            '
            txt_lblmaleterminationn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_lblmaleterminationn.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_lblmaleterminationn.ForeColor = System.Drawing.Color.Blue
            ' Female termination TextBox at (461, 45).
            txt_lblmaleterminationn.Location = New System.Drawing.Point(787 - 326, 45)
            txt_lblmaleterminationn.MaxLength = 7
            ' lbl_female_termination_Name is also the row column read just below and the name
            ' txt_Enter matches for the female termination hint.
            txt_lblmaleterminationn.Name = lbl_female_termination_Name
            txt_lblmaleterminationn.Size = New System.Drawing.Size(56, 18)
            txt_lblmaleterminationn.TabIndex = 4
            If Not IsDBNull(DRTermination(lbl_female_termination_Name)) Then
                txt_lblmaleterminationn.Text = DRTermination(lbl_female_termination_Name)
            End If

            txt_lblmaleterminationn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_lblmaleterminationn.Leave, AddressOf txt_Leave
            AddHandler txt_lblmaleterminationn.Enter, AddressOf txt_Enter
            AddHandler txt_lblmaleterminationn.KeyDown, AddressOf txt_KeyDown
            '
            'lbl_lblmaletermination
            '
            lbl_lblmaletermination.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_lblmaletermination.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_lblmaletermination.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Non-minority termination Label at (533, 45). Its Text is the non-minority
            ' termination input to every group impact ratio, standard deviation and race
            ' most-favored call.
            lbl_lblmaletermination.Location = New System.Drawing.Point(859 - 326, 45)
            lbl_lblmaletermination.Name = lbl_nonminority_termination_Name
            lbl_lblmaletermination.Size = New System.Drawing.Size(56, 18)
            lbl_lblmaletermination.TabIndex = 272
            ' If the column is DBNull the cell stays empty, and those later calls receive that
            ' empty Text.
            If Not IsDBNull(DRTermination("Terminated_NonMinorities")) Then
                lbl_lblmaletermination.Text = DRTermination("Terminated_NonMinorities")
            End If

            lbl_lblmaletermination.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'txt_lblfemaletermination
            '
            txt_lblfemaletermination.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_lblfemaletermination.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Minority termination Label at (605, 45).
            txt_lblfemaletermination.Location = New System.Drawing.Point(931 - 326, 45)
            txt_lblfemaletermination.Name = txt_minority_termination_Name
            txt_lblfemaletermination.Size = New System.Drawing.Size(56, 18)
            txt_lblfemaletermination.TabIndex = 5
            ' A DBNull leaves the cell empty. The Non-Minority/Minority most-favored call reads
            ' the row directly, so it never sees this cell.
            If Not IsDBNull(DRTermination(txt_minority_termination_Name)) Then
                txt_lblfemaletermination.Text = DRTermination(txt_minority_termination_Name)
            End If

            txt_lblfemaletermination.TextAlign = System.Drawing.ContentAlignment.TopCenter
            AddHandler txt_lblfemaletermination.Leave, AddressOf txt_Leave
            AddHandler txt_lblfemaletermination.Enter, AddressOf txt_Enter
            AddHandler txt_lblfemaletermination.KeyDown, AddressOf txt_KeyDown


            '
            'lbl_lblfemaleterminationpercentage
            '
            lbl_lblfemaleterminationpercentage.BackColor = System.Drawing.SystemColors.Control
            ' The pool row (Y 67) starts in the Male column. Nothing sits at the Total position on
            ' this row.
            lbl_lblfemaleterminationpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_lblfemaleterminationpercentage.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_lblfemaleterminationpercentage.ForeColor = System.Drawing.Color.Black
            lbl_lblfemaleterminationpercentage.Location = New System.Drawing.Point(715 - 326, 67)
            lbl_lblfemaleterminationpercentage.Name = lbl_male_terminationpercentage_Name
            lbl_lblfemaleterminationpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_lblfemaleterminationpercentage.TabIndex = 273
            ' Shows the stored Termination_Pool_Male_Per value. None of the left-column
            ' percentages or rates are computed by this method; they all come from the row.
            If Not IsDBNull(DRTermination("Termination_Pool_Male_Per")) Then
                lbl_lblfemaleterminationpercentage.Text = DRTermination("Termination_Pool_Male_Per")
            End If

            lbl_lblfemaleterminationpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_lwhiteterminationpercenatege
            '
            lbl_lwhiteterminationpercenatege.BackColor = System.Drawing.SystemColors.Control
            ' Female pool percentage at (461, 67), from Termination_Pool_Females_Per.
            lbl_lwhiteterminationpercenatege.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_lwhiteterminationpercenatege.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_lwhiteterminationpercenatege.ForeColor = System.Drawing.Color.Black
            lbl_lwhiteterminationpercenatege.Location = New System.Drawing.Point(787 - 326, 67)
            lbl_lwhiteterminationpercenatege.Name = lbl_female_terminationpercentage_Name
            lbl_lwhiteterminationpercenatege.Size = New System.Drawing.Size(56, 18)
            lbl_lwhiteterminationpercenatege.TabIndex = 274
            If Not IsDBNull(DRTermination("Termination_Pool_Females_Per")) Then
                lbl_lwhiteterminationpercenatege.Text = DRTermination("Termination_Pool_Females_Per")
            End If

            lbl_lwhiteterminationpercenatege.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'txt_lblackterminationpercentage
            '
            txt_lblackterminationpercentage.BackColor = System.Drawing.SystemColors.Control
            ' Non-minority pool percentage at (533, 67), from Termination_Pool_NonMinorities_Per.
            txt_lblackterminationpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            txt_lblackterminationpercentage.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_lblackterminationpercentage.ForeColor = System.Drawing.Color.Black
            txt_lblackterminationpercentage.Location = New System.Drawing.Point(859 - 326, 67)
            txt_lblackterminationpercentage.Name = lbl_nonminority_terminationpercentage_Name
            txt_lblackterminationpercentage.Size = New System.Drawing.Size(56, 18)
            txt_lblackterminationpercentage.TabIndex = 275
            If Not IsDBNull(DRTermination("Termination_Pool_NonMinorities_Per")) Then
                txt_lblackterminationpercentage.Text = DRTermination("Termination_Pool_NonMinorities_Per")
            End If

            txt_lblackterminationpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'txt_lminorityterminationpercentage
            '
            txt_lminorityterminationpercentage.BackColor = System.Drawing.SystemColors.Control
            ' Minority pool percentage at (605, 67), from Termination_Pool_Minorities_Per.
            txt_lminorityterminationpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            txt_lminorityterminationpercentage.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_lminorityterminationpercentage.ForeColor = System.Drawing.Color.Black
            txt_lminorityterminationpercentage.Location = New System.Drawing.Point(931 - 326, 67)
            txt_lminorityterminationpercentage.Name = lbl_minority_terminationpercentage_Name
            txt_lminorityterminationpercentage.Size = New System.Drawing.Size(56, 18)
            txt_lminorityterminationpercentage.TabIndex = 276
            If Not IsDBNull(DRTermination("Termination_Pool_Minorities_Per")) Then
                txt_lminorityterminationpercentage.Text = DRTermination("Termination_Pool_Minorities_Per")
            End If

            txt_lminorityterminationpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'txt_lwhiteterminationrate
            '
            txt_lwhiteterminationrate.BackColor = System.Drawing.SystemColors.Control
            ' The rate row (Y 90) does have a Total cell, at (317, 90), showing the stored
            ' Rate_of_Termination_Total.
            txt_lwhiteterminationrate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            txt_lwhiteterminationrate.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_lwhiteterminationrate.ForeColor = System.Drawing.Color.Black
            txt_lwhiteterminationrate.Location = New System.Drawing.Point(643 - 326, 90)
            txt_lwhiteterminationrate.Name = lbl_total_rateoftermination_Name
            txt_lwhiteterminationrate.Size = New System.Drawing.Size(56, 18)
            txt_lwhiteterminationrate.TabIndex = 253
            If Not IsDBNull(DRTermination("Rate_of_Termination_Total")) Then
                txt_lwhiteterminationrate.Text = DRTermination("Rate_of_Termination_Total")
            End If

            txt_lwhiteterminationrate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'txt_lmaleterminationrate
            '
            txt_lmaleterminationrate.BackColor = System.Drawing.SystemColors.Control
            ' Male rate at (389, 90), from Rate_of_Termination_Male.
            txt_lmaleterminationrate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            txt_lmaleterminationrate.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_lmaleterminationrate.ForeColor = System.Drawing.Color.Black
            txt_lmaleterminationrate.Location = New System.Drawing.Point(715 - 326, 90)
            txt_lmaleterminationrate.Name = lbl_male_rateoftermination_Name
            txt_lmaleterminationrate.Size = New System.Drawing.Size(56, 18)
            txt_lmaleterminationrate.TabIndex = 235
            If Not IsDBNull(DRTermination("Rate_of_Termination_Male")) Then
                txt_lmaleterminationrate.Text = DRTermination("Rate_of_Termination_Male")
            End If

            txt_lmaleterminationrate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'txt_ltxthisptermination_rate
            '
            txt_ltxthisptermination_rate.BackColor = System.Drawing.SystemColors.Control
            ' Female rate at (461, 90), from Rate_of_Termination_Female.
            txt_ltxthisptermination_rate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            txt_ltxthisptermination_rate.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_ltxthisptermination_rate.ForeColor = System.Drawing.Color.Black
            txt_ltxthisptermination_rate.Location = New System.Drawing.Point(787 - 326, 90)
            txt_ltxthisptermination_rate.Name = lbl_female_rateoftermination_Name
            txt_ltxthisptermination_rate.Size = New System.Drawing.Size(56, 18)
            txt_ltxthisptermination_rate.TabIndex = 236
            If Not IsDBNull(DRTermination("Rate_of_Termination_Female")) Then
                txt_ltxthisptermination_rate.Text = DRTermination("Rate_of_Termination_Female")
            End If

            txt_ltxthisptermination_rate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'txt_lasianterminationpercentagee
            '
            txt_lasianterminationpercentagee.BackColor = System.Drawing.SystemColors.Control
            ' Non-minority rate at (533, 90), from Rate_of_Termination_NonMinorities.
            txt_lasianterminationpercentagee.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            txt_lasianterminationpercentagee.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_lasianterminationpercentagee.ForeColor = System.Drawing.Color.Black
            txt_lasianterminationpercentagee.Location = New System.Drawing.Point(859 - 326, 90)
            txt_lasianterminationpercentagee.Name = lbl_nonminority_rateoftermination_Name
            txt_lasianterminationpercentagee.Size = New System.Drawing.Size(56, 18)
            txt_lasianterminationpercentagee.TabIndex = 237
            If Not IsDBNull(DRTermination("Rate_of_Termination_NonMinorities")) Then
                txt_lasianterminationpercentagee.Text = DRTermination("Rate_of_Termination_NonMinorities")
            End If

            txt_lasianterminationpercentagee.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'txt_lasianterminationratee
            '
            txt_lasianterminationratee.BackColor = System.Drawing.SystemColors.Control
            ' Minority rate at (605, 90), from Rate_of_Termination_Minorities.
            txt_lasianterminationratee.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            txt_lasianterminationratee.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_lasianterminationratee.ForeColor = System.Drawing.Color.Black
            txt_lasianterminationratee.Location = New System.Drawing.Point(931 - 326, 90)
            txt_lasianterminationratee.Name = lbl_minority_rateoftermination_Name
            txt_lasianterminationratee.Size = New System.Drawing.Size(56, 18)
            txt_lasianterminationratee.TabIndex = 238
            If Not IsDBNull(DRTermination("Rate_of_Termination_Minorities")) Then
                txt_lasianterminationratee.Text = DRTermination("Rate_of_Termination_Minorities")
            End If

            txt_lasianterminationratee.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'txt_lnaiveterminationpercentagee
            '
            txt_lnaiveterminationpercentagee.BackColor = System.Drawing.SystemColors.Control
            ' First most-favored cell. It covers the Male and Female columns on row Y 111 and is
            ' computed here rather than loaded from the row.
            txt_lnaiveterminationpercentagee.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            txt_lnaiveterminationpercentagee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            txt_lnaiveterminationpercentagee.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_lnaiveterminationpercentagee.Location = New System.Drawing.Point(715 - 326, 111)
            txt_lnaiveterminationpercentagee.Name = lbl_MostFavored_MaleFemale_Name
            ' Width 72 * 2 - 16 = 128. The cell spans the Male and Female columns (389 to 517) and
            ' ends flush with the Female cell's right edge.
            txt_lnaiveterminationpercentagee.Size = New System.Drawing.Size(cellwidth * 2 - (cellwidth - 56), 18)
            ' TabIndex 294 is shared with several computed Labels. Being Labels, none of them is a
            ' tab stop.
            txt_lnaiveterminationpercentagee.TabIndex = 294

            ' The Male/Female most-favored result comes from the male and female headcounts and
            ' termination counts, read straight from the row. The last argument is True for this
            ' pair and False for the Non-Minority/Minority pair below.
            txt_lnaiveterminationpercentagee.Text = AAPFunctions.MostFavoredTermination(DRTermination("Termination_Job_Male_Employee"), DRTermination(lbl_female_noofemployee_Name), DRTermination("Terminated_Males"), DRTermination(lbl_female_termination_Name), True)

            ' The race-group calls further down read control Text, but this call and the
            ' Non-Minority/Minority one take raw DataRow values. A null column therefore reaches
            ' MostFavoredTermination as DBNull rather than as an empty string.
            txt_lnaiveterminationpercentagee.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'txt_lnaiveterminationratee
            '
            txt_lnaiveterminationratee.BackColor = System.Drawing.SystemColors.Control
            ' Second most-favored cell. It covers the Non-Minority and Minority columns on row Y
            ' 111.
            txt_lnaiveterminationratee.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            txt_lnaiveterminationratee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            txt_lnaiveterminationratee.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_lnaiveterminationratee.Location = New System.Drawing.Point(859 - 326, 111)
            txt_lnaiveterminationratee.Name = lbl_MostFavored_WhitesMinorities_Name
            ' Width 128 again. Here the cell spans the Non-Minority and Minority columns, from 533
            ' to 661.
            txt_lnaiveterminationratee.Size = New System.Drawing.Size(cellwidth * 2 - (cellwidth - 56), 18)
            txt_lnaiveterminationratee.TabIndex = 309

            ' Same call for the Non-Minority/Minority pair. The arguments are in the same order as
            ' the Male/Female call: first group headcount, second group headcount, first group
            ' terminations, second group terminations.
            txt_lnaiveterminationratee.Text = AAPFunctions.MostFavoredTermination(DRTermination("Termination_Job_NonMinorities_Employee"), DRTermination(lbl_minority_noofemployee_Name), DRTermination("Terminated_NonMinorities"), DRTermination(txt_minority_termination_Name), False)

            txt_lnaiveterminationratee.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'txt_lnativeterminationpercentagee
            '
            txt_lnativeterminationpercentagee.BackColor = System.Drawing.SystemColors.Control
            ' First impact ratio cell, over Male and Female on row Y 134. It shows the stored
            ' Adverse_impct_White value.
            txt_lnativeterminationpercentagee.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            txt_lnativeterminationpercentagee.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_lnativeterminationpercentagee.ForeColor = System.Drawing.Color.Black
            txt_lnativeterminationpercentagee.Location = New System.Drawing.Point(715 - 326, 134)
            txt_lnativeterminationpercentagee.Name = lbl_impact_ratio1_Name
            ' Impact ratio, standard deviation and Fisher cells in the two left-hand pairs are 128
            ' wide, the same span as the most-favored cell above them.
            txt_lnativeterminationpercentagee.Size = New System.Drawing.Size(128, 18)
            txt_lnativeterminationpercentagee.TabIndex = 243
            If Not IsDBNull(DRTermination("Adverse_impct_White")) Then
                ' A DBNull leaves the cell empty. Change_Color still runs on it at the end of the
                ' method.
                txt_lnativeterminationpercentagee.Text = DRTermination("Adverse_impct_White")
            End If

            txt_lnativeterminationpercentagee.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' The handler is attached after Text has already been set, so loading the stored value
            ' does not raise TextChanged. The initial colour comes from the explicit Change_Color
            ' calls at the end of this method.
            AddHandler txt_lnativeterminationpercentagee.TextChanged, AddressOf Change_Color_TextChanged
            '
            'txt_lnativeterminationratee
            '
            txt_lnativeterminationratee.BackColor = System.Drawing.SystemColors.Control
            ' Second impact ratio cell, over Non-Minority and Minority at (533, 134). It shows
            ' Adverse_impct_Minorities.
            txt_lnativeterminationratee.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            txt_lnativeterminationratee.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_lnativeterminationratee.ForeColor = System.Drawing.Color.Black
            txt_lnativeterminationratee.Location = New System.Drawing.Point(859 - 326, 134)
            txt_lnativeterminationratee.Name = lbl_impact_ratio2_Name
            txt_lnativeterminationratee.Size = New System.Drawing.Size(128, 18)
            txt_lnativeterminationratee.TabIndex = 244
            If Not IsDBNull(DRTermination("Adverse_impct_Minorities")) Then
                txt_lnativeterminationratee.Text = DRTermination("Adverse_impct_Minorities")
            End If

            txt_lnativeterminationratee.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' Once the handler is attached, any later assignment to this cell's Text re-runs the
            ' colouring through Change_Color_TextChanged.
            AddHandler txt_lnativeterminationratee.TextChanged, AddressOf Change_Color_TextChanged

            '
            'lblblack_standard_deviation1
            '
            lblblack_standard_deviation1.BackColor = System.Drawing.SystemColors.Control
            ' The standard deviation cells on row Y 156 show stored values only. No colour handler
            ' is attached to them.
            lblblack_standard_deviation1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lblblack_standard_deviation1.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lblblack_standard_deviation1.ForeColor = System.Drawing.Color.Black
            lblblack_standard_deviation1.Location = New System.Drawing.Point(715 - 326, 156)
            lblblack_standard_deviation1.Name = lbl_standard_deviation1_Name
            lblblack_standard_deviation1.Size = New System.Drawing.Size(128, 18)
            lblblack_standard_deviation1.TabIndex = 264
            If Not IsDBNull(DRTermination("Standard_deviation_white")) Then
                lblblack_standard_deviation1.Text = DRTermination("Standard_deviation_white")
            End If

            lblblack_standard_deviation1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lblblack_standard_deviation2
            '
            lblblack_standard_deviation2.BackColor = System.Drawing.SystemColors.Control
            ' Second standard deviation cell at (533, 156), from Standard_deviation_Minorities.
            lblblack_standard_deviation2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lblblack_standard_deviation2.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lblblack_standard_deviation2.ForeColor = System.Drawing.Color.Black
            lblblack_standard_deviation2.Location = New System.Drawing.Point(859 - 326, 156)
            lblblack_standard_deviation2.Name = lbl_standard_deviation2_Name
            lblblack_standard_deviation2.Size = New System.Drawing.Size(128, 18)
            lblblack_standard_deviation2.TabIndex = 265
            If Not IsDBNull(DRTermination("Standard_deviation_Minorities")) Then
                lblblack_standard_deviation2.Text = DRTermination("Standard_deviation_Minorities")
            End If

            lblblack_standard_deviation2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Fisher_ExactTest_label1
            '
            lbl_Fisher_ExactTest_label1.BackColor = System.Drawing.SystemColors.Control
            ' The two left-hand Fisher cells on row Y 178 show stored row values. They are named
            ' lbl_Female_FisherExactTest_Name and lbl_Min_FisherExactTest_Name, and only the group
            ' Fisher cells are computed.
            lbl_Fisher_ExactTest_label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Fisher_ExactTest_label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Fisher_ExactTest_label1.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Fisher_ExactTest_label1.Location = New System.Drawing.Point(715 - 326, 178)
            lbl_Fisher_ExactTest_label1.Name = lbl_Female_FisherExactTest_Name
            lbl_Fisher_ExactTest_label1.Size = New System.Drawing.Size(128, 18)
            lbl_Fisher_ExactTest_label1.TabIndex = 400
            If Not IsDBNull(DRTermination("Standard_deviation_white")) Then
                lbl_Fisher_ExactTest_label1.Text = DRTermination("Standard_deviation_white")
            End If

            lbl_Fisher_ExactTest_label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Fisher_ExactTest_label2
            '
            lbl_Fisher_ExactTest_label2.BackColor = System.Drawing.SystemColors.Control
            lbl_Fisher_ExactTest_label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Fisher_ExactTest_label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Fisher_ExactTest_label2.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Fisher_ExactTest_label2.Location = New System.Drawing.Point(859 - 326, 178)
            lbl_Fisher_ExactTest_label2.Name = lbl_Min_FisherExactTest_Name
            lbl_Fisher_ExactTest_label2.Size = New System.Drawing.Size(128, 18)
            lbl_Fisher_ExactTest_label2.TabIndex = 401
            If Not IsDBNull(DRTermination("Standard_deviation_Minorities")) Then
                lbl_Fisher_ExactTest_label2.Text = DRTermination("Standard_deviation_Minorities")
            End If

            lbl_Fisher_ExactTest_label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'txt_note
            '
            txt_note.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_note.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_note.ForeColor = System.Drawing.Color.Blue
            txt_note.Location = New System.Drawing.Point(643 - 326, 199)
            ' The job group note allows up to 250 characters, unlike the 7-character count boxes.
            txt_note.MaxLength = 250

            ' strNotes is both the control Name and the row column. txt_Enter matches it for the
            ' "Add a note" hint, and txt_Note_TextChanged writes the box text back to
            ' row(strNotes).
            txt_note.Name = strNotes
            ' Width 344 from X = 317 runs to 661, the right edge of the Minority cells, so the
            ' note spans the five left-hand columns on its own row below the grid.
            txt_note.Size = New System.Drawing.Size(344, 18)
            ' TabIndex 10 makes the note the stop after the T headcount (9) and before the group
            ' termination boxes (42 to 47).
            txt_note.TabIndex = 10
            ' Text is cleared first, so a DBNull note leaves the box empty.
            txt_note.Text = ""
            If Not IsDBNull(DRTermination(strNotes)) Then
                ' Assigned before the TextChanged handler is attached, so loading a stored note
                ' does not set impact_Termination.
                txt_note.Text = DRTermination(strNotes)
            Else
                ' A DBNull note is replaced in the row itself with an empty string. After this
                ' method runs, reading this column from the same row returns a string, never
                ' DBNull.
                DRTermination(strNotes) = ""
            End If
            txt_note.TextAlign = System.Windows.Forms.HorizontalAlignment.Left

            ' The note box gets Enter, TextChanged and KeyDown handlers but no Leave handler,
            ' unlike the count boxes.
            AddHandler txt_note.Enter, AddressOf txt_Enter
            ' txt_Note_TextChanged finds its row through Parent.Parent.Text. The note's parent is
            ' tabpageD, and tabpageD's parent is TabControlD, whose Text is set to the job group
            ' code near the end. Moving the note into another container, or a DBNull code that
            ' leaves that Text empty, stops the lookup from finding a row.
            AddHandler txt_note.TextChanged, AddressOf txt_Note_TextChanged
            AddHandler txt_note.KeyDown, AddressOf txt_KeyDown

            '
            'lbl_ljb_pext
            '
            Dim lbl_ljb_pext As New Label
            ' W pool percentage cell at (677, 67). W is the only group column whose pool
            ' percentage is computed when the tab is built.
            lbl_ljb_pext.BackColor = System.Drawing.SystemColors.Control
            lbl_ljb_pext.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_ljb_pext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_ljb_pext.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Third row of the W column: 23 + 22 * 2 = 67, the same row as "% of Each Group in
            ' Termination Pool".
            lbl_ljb_pext.Location = New System.Drawing.Point(startpoint + (cellwidth) * 5, TextboxStartponit + (gap * 2))
            lbl_ljb_pext.Name = lbl_Whites_terminationpercentage_Name
            lbl_ljb_pext.Size = New System.Drawing.Size(56, 18)
            lbl_ljb_pext.TabIndex = 285

            ' The W pool percentage is computed from two control texts that are already filled in:
            ' the total employee box and the non-minority headcount cell. Both controls must be
            ' set up before this line.
            lbl_ljb_pext.Text = AAPFunctions.Percentage(txt_lblminority_termination.Text, lbl_lblwhitetermination.Text)
            lbl_ljb_pext.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_w1rate
            '
            Dim lbl_w1rate As New Label
            ' W rate cell at (677, 89). It is computed once here from the loaded W texts.
            lbl_w1rate.BackColor = System.Drawing.SystemColors.Control
            lbl_w1rate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_w1rate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_w1rate.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Fourth row: 23 + 22 * 3 = 89, the "Rate of Termination" row.
            lbl_w1rate.Location = New System.Drawing.Point(startpoint + (cellwidth) * 5, TextboxStartponit + (gap * 3))
            lbl_w1rate.Name = lbl_Whites_Rt_Name
            lbl_w1rate.Size = New System.Drawing.Size(56, 18)
            lbl_w1rate.TabIndex = 289

            ' The W rate takes the W headcount first and the W termination count second. Every
            ' group column below passes its pair in the same order.
            lbl_w1rate.Text = AAPFunctions.RateofSubmission(lbl_lblwhitetermination.Text, lbl_lblblackwhitetermination.Text)

            lbl_w1rate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Both values start at 0 and are passed to MostFavored_ValuesFor_FisherExactTest
            ' below. Every Fisher cell in this tab reads them after that call, so the call must
            ' stay ahead of the first Fisher computation.
            Dim mostfavored As Integer = 0
            ' mostfavoredTerminated is the termination figure that every group Fisher call passes
            ' next to that group's headcount, paired with mostfavored.
            Dim mostfavoredTerminated As Integer = 0
            ' mostfavoredLG and mostfavoredNT start at Integer.MinValue, the lowest Integer, and
            ' are passed as the last two arguments of MostFavoredWBHAPNTTermination.
            Dim mostfavoredLG As Integer = Integer.MinValue
            Dim mostfavoredNT As Integer = Integer.MinValue

            '
            'lbl_blwxcl
            '
            Dim lbl_blwxcl As New Label
            ' One wide Label for the race most-favored result. Its Text is passed on as the
            ' most-favored choice to MostFavored_ValuesFor_FisherExactTest.
            lbl_blwxcl.BackColor = System.Drawing.SystemColors.Control
            lbl_blwxcl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_blwxcl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_blwxcl.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Fifth row: 23 + 22 * 4 = 111, the "Most Favored Group" row.
            lbl_blwxcl.Location = New System.Drawing.Point(startpoint + (cellwidth) * 5, TextboxStartponit + (gap * 4))
            lbl_blwxcl.Name = lbl_MostFavored_BHAPNT_Name
            ' Width 72 * 7 - 16 = 488. One cell spans all seven group columns, from 677 to 1165.
            lbl_blwxcl.Size = New System.Drawing.Size(cellwidth * 7 - (cellwidth - 56), 18)
            lbl_blwxcl.TabIndex = 294
            ' The most-favored group across the race columns is chosen from the seven headcounts
            ' (W, B, H, A, P, N, T) followed by the seven termination counts in the same order.
            ' All fourteen source controls must already hold their row values.
            lbl_blwxcl.Text = AAPFunctions.MostFavoredWBHAPNTTermination(lbl_minroity_per.Text, txt_lblblacktermination.Text,
                                                                         txt_ltxt_hisptermination.Text, txt_lasianterminationpercentage.Text,
                                                                         txt_lnaiveterminationpercentage.Text, txt_lnativeterminationpercentage.Text,
                                                                         txt_ltwo_monreterminationpercentage.Text, lbl_lblmaletermination.Text,
                                                                         txtblacktermination_rate.Text, txt_ltxtHispterminationpercentage.Text,
                                                                         txt_lasianterminationrate.Text, txt_lnaiveterminationrate.Text,
                                                                         txt_lnativeterminationrate.Text, txt_ltwo_monreterminationrate.Text,
                                                                         mostfavoredLG,
                                                                         mostfavoredNT)

            ' The W pair in the most-favored call comes from the non-minority cells at 533, which
            ' show the same two columns as the W cells. For the Fisher values that follow, CInt
            ' rounds any decimal text to the nearest whole number with halves going to the even
            ' number, so "2.5" becomes 2 and "3.5" becomes 4.
            lbl_blwxcl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' CInt turns each count text into an Integer. An empty or non-numeric count throws
            ' here, which sends the whole tab build to the Catch and returns Nothing. The group
            ' pairs are passed in the order W, B, H, A, P, N, T, each as headcount then
            ' terminations, followed by the most-favored text computed just above.
            AAPFunctions.MostFavored_ValuesFor_FisherExactTest(mostfavored, mostfavoredTerminated, lbl_blwxcl.Text,
                                                               CInt(lbl_lblwhitetermination.Text), CInt(lbl_lblblackwhitetermination.Text),
                                                               CInt(txt_lblblacktermination.Text), CInt(txtblacktermination_rate.Text),
                                                               CInt(txt_ltxt_hisptermination.Text), CInt(txt_ltxtHispterminationpercentage.Text),
                                                               CInt(txt_lasianterminationpercentage.Text), CInt(txt_lasianterminationrate.Text),
                                                               CInt(txt_lnaiveterminationpercentage.Text), CInt(txt_lnaiveterminationrate.Text),
                                                               CInt(txt_lnativeterminationpercentage.Text), CInt(txt_lnativeterminationrate.Text),
                                                               CInt(txt_ltwo_monreterminationpercentage.Text), CInt(txt_ltwo_monreterminationrate.Text))
            '
            'lbl_ljb_rext
            '
            Dim lbl_ljb_rext As New Label
            ' W impact ratio at (677, 133). Its Text feeds the W standard deviation and Fisher
            ' cells below, and it gets its first colour from Change_Color at the end.
            lbl_ljb_rext.BackColor = System.Drawing.SystemColors.Control
            lbl_ljb_rext.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_ljb_rext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_ljb_rext.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Sixth row: 23 + 22 * 5 = 133, the "Impact Ratio" row.
            lbl_ljb_rext.Location = New System.Drawing.Point(startpoint + (cellwidth) * 5, TextboxStartponit + (gap * 5))
            lbl_ljb_rext.Name = lbl_Whites_ImpctRatio_Name
            lbl_ljb_rext.Size = New System.Drawing.Size(56, 18)
            lbl_ljb_rext.TabIndex = 294
            ' Impact ratio arguments are, in order: non-minority headcount, group headcount,
            ' non-minority terminations and group terminations. For W the first two are the same
            ' non-minority value. The other columns keep this order with their own group pair.
            lbl_ljb_rext.Text = AAPFunctions.ImpactRatio(lbl_minroity_per.Text, lbl_lblwhitetermination.Text, lbl_lblmaletermination.Text, lbl_lblblackwhitetermination.Text)

            lbl_ljb_rext.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' As with the stored ratios, the colour handler is attached after the first Text, so
            ' the computed value is coloured by the explicit Change_Color call at the end.
            AddHandler lbl_ljb_rext.TextChanged, AddressOf Change_Color_TextChanged
            '
            'lbl_w_std
            '
            Dim lbl_w_std As New Label
            ' W standard deviation at (677, 155), which needs the W ratio just computed.
            lbl_w_std.BackColor = System.Drawing.SystemColors.Control
            lbl_w_std.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_w_std.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_w_std.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Seventh row: 23 + 22 * 6 = 155, the "Number of Standard Deviations" row.
            lbl_w_std.Location = New System.Drawing.Point(startpoint + (cellwidth) * 5, TextboxStartponit + (gap * 6))
            lbl_w_std.Name = lbl_Whites_StdDev_Name
            lbl_w_std.Size = New System.Drawing.Size(56, 18)
            lbl_w_std.TabIndex = 295
            ' The standard deviation cell takes the impact ratio text as its last argument, so the
            ' ratio cell must be computed before this line. The other arguments are: total
            ' employees, non-minority headcount, group headcount, total terminations, non-minority
            ' terminations and group terminations.
            lbl_w_std.Text = AAPFunctions.TwoStandardDeviationTestTerminationMostFavored(txt_lblminority_termination.Text, lbl_minroity_per.Text, lbl_lblwhitetermination.Text,
                                                                                         txt_lblerminationrate.Text, lbl_lblmaletermination.Text, lbl_lblblackwhitetermination.Text, lbl_ljb_rext.Text)
            lbl_w_std.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '
            'lbl_w_fisher
            '
            Dim lbl_w_fisher As New Label
            ' W Fisher cell at (677, 177). It takes the total employee text first, then
            ' interleaves the two most-favored integers with the W headcount and W termination
            ' texts.
            lbl_w_fisher.BackColor = System.Drawing.SystemColors.Control
            lbl_w_fisher.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_w_fisher.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_w_fisher.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Eighth row: 23 + 22 * 7 = 177, the "Fisher Exact Test" row.
            lbl_w_fisher.Location = New System.Drawing.Point(startpoint + (cellwidth) * 5, TextboxStartponit + (gap * 7))
            lbl_w_fisher.Name = lbl_Whites_FisherExactTest_Name
            lbl_w_fisher.Size = New System.Drawing.Size(56, 18)
            lbl_w_fisher.TabIndex = 400
            ' The Fisher result for a group needs the most-favored headcount and termination
            ' values filled in above, plus this group's ratio and standard deviation texts. It
            ' must therefore run after all three. Every group passes False as the last argument.
            lbl_w_fisher.Text = AAPFunctions.FisherExactProbabilityTest(txt_lblminority_termination.Text, mostfavored, lbl_lblwhitetermination.Text, mostfavoredTerminated,
                                                                        lbl_lblblackwhitetermination.Text, lbl_ljb_rext.Text, lbl_w_std.Text, False)
            lbl_w_fisher.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '
            'lbl_b_pext
            '
            Dim lbl_b_pext As New Label
            ' B pool percentage at (749, 67).
            lbl_b_pext.BackColor = System.Drawing.SystemColors.Control
            lbl_b_pext.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_b_pext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_b_pext.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_b_pext.Location = New System.Drawing.Point(startpoint + (cellwidth) * 6, TextboxStartponit + (gap * 2))
            lbl_b_pext.Name = lbl_Blacks_terminationpercentage_Name
            lbl_b_pext.Size = New System.Drawing.Size(56, 18)
            lbl_b_pext.TabIndex = 285
            ' The minority group columns start this row with an empty pool percentage. Only W gets
            ' a value when the tab is built.
            lbl_b_pext.Text = ""
            lbl_b_pext.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_b1rate
            '
            Dim lbl_b1rate As New Label
            ' B rate at (749, 89). With 10 B employees and 2 B terminations, the call receives
            ' "10" then "2", headcount before terminations.
            lbl_b1rate.BackColor = System.Drawing.SystemColors.Control
            lbl_b1rate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_b1rate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_b1rate.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_b1rate.Location = New System.Drawing.Point(startpoint + (cellwidth) * 6, TextboxStartponit + (gap * 3))
            lbl_b1rate.Name = lbl_Blacks_Rt_Name
            lbl_b1rate.Size = New System.Drawing.Size(56, 18)
            lbl_b1rate.TabIndex = 289
            ' B rate from the B headcount and B termination boxes, in the same order as W.
            lbl_b1rate.Text = AAPFunctions.RateofSubmission(txt_lblblacktermination.Text, txtblacktermination_rate.Text)

            lbl_b1rate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_bxcl
            '
            Dim lbl_bxcl As New Label
            ' B impact ratio at (749, 133). Row Y 111 is not used in the B to T columns, because
            ' the 488-wide most-favored cell already covers it.
            lbl_bxcl.BackColor = System.Drawing.SystemColors.Control
            lbl_bxcl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_bxcl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_bxcl.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_bxcl.Location = New System.Drawing.Point(startpoint + (cellwidth) * 6, TextboxStartponit + (gap * 5))
            lbl_bxcl.Name = lbl_Blacks_ImpctRatio_Name
            lbl_bxcl.Size = New System.Drawing.Size(56, 18)
            lbl_bxcl.TabIndex = 294
            ' B impact ratio, with the non-minority headcount and terminations as the comparison
            ' pair and B's own counts as the group pair.
            lbl_bxcl.Text = AAPFunctions.ImpactRatio(lbl_minroity_per.Text, txt_lblblacktermination.Text, lbl_lblmaletermination.Text, txtblacktermination_rate.Text)

            lbl_bxcl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' Gets its first colour from the Change_Color call at the end. Any later Text change
            ' recolours it through this handler.
            AddHandler lbl_bxcl.TextChanged, AddressOf Change_Color_TextChanged
            '
            'lbl_b_std
            '
            Dim lbl_b_std As New Label
            ' B standard deviation at (749, 155). It takes the total employee and total
            ' termination texts as well as the non-minority and B pairs.
            lbl_b_std.BackColor = System.Drawing.SystemColors.Control
            lbl_b_std.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_b_std.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_b_std.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_b_std.Location = New System.Drawing.Point(startpoint + (cellwidth) * 6, TextboxStartponit + (gap * 6))
            lbl_b_std.Name = lbl_Blacks_StdDev_Name
            lbl_b_std.Size = New System.Drawing.Size(56, 18)
            lbl_b_std.TabIndex = 295
            ' Depends on lbl_bxcl.Text just set above. Reordering these cells would pass an empty
            ' ratio.
            lbl_b_std.Text = AAPFunctions.TwoStandardDeviationTestTerminationMostFavored(txt_lblminority_termination.Text, lbl_minroity_per.Text,
                                                                        txt_lblblacktermination.Text, txt_lblerminationrate.Text,
                                                                        lbl_lblmaletermination.Text, txtblacktermination_rate.Text,
                                                                        lbl_bxcl.Text)
            lbl_b_std.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '
            'lbl_b_fisher
            '
            Dim lbl_b_fisher As New Label
            ' B Fisher cell at (749, 177).
            lbl_b_fisher.BackColor = System.Drawing.SystemColors.Control
            lbl_b_fisher.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_b_fisher.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_b_fisher.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_b_fisher.Location = New System.Drawing.Point(startpoint + (cellwidth) * 6, TextboxStartponit + (gap * 7))
            lbl_b_fisher.Name = lbl_Blacks_FisherExactTest_Name
            lbl_b_fisher.Size = New System.Drawing.Size(56, 18)
            lbl_b_fisher.TabIndex = 400
            ' Uses the shared mostfavored values, so every group's Fisher test is measured against
            ' the same reference group.
            lbl_b_fisher.Text = AAPFunctions.FisherExactProbabilityTest(txt_lblminority_termination.Text, mostfavored, txt_lblblacktermination.Text, mostfavoredTerminated,
                                                                        txtblacktermination_rate.Text, lbl_bxcl.Text, lbl_b_std.Text, False)
            lbl_b_fisher.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '
            'lbl_Hisp_terminationpercentage
            '
            Dim lbl_Hisp_terminationpercentage As New Label
            ' H pool percentage at (821, 67), left empty like the B cell.
            lbl_Hisp_terminationpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_Hisp_terminationpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hisp_terminationpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hisp_terminationpercentage.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Hisp_terminationpercentage.Location = New System.Drawing.Point(startpoint + (cellwidth) * 7, TextboxStartponit + (gap * 2))
            lbl_Hisp_terminationpercentage.Name = lbl_Hisp_terminationpercentage_Name
            lbl_Hisp_terminationpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_Hisp_terminationpercentage.TabIndex = 285
            lbl_Hisp_terminationpercentage.Text = ""
            lbl_Hisp_terminationpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Hisp_Rt
            '
            Dim lbl_Hisp_Rt As New Label
            ' H rate at (821, 89).
            lbl_Hisp_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_Hisp_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hisp_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hisp_Rt.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Hisp_Rt.Location = New System.Drawing.Point(startpoint + (cellwidth) * 7, TextboxStartponit + (gap * 3))
            lbl_Hisp_Rt.Name = lbl_Hisp_Rt_Name
            lbl_Hisp_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_Hisp_Rt.TabIndex = 289
            ' The H, A, P, N and T columns repeat the B sequence: rate, impact ratio, standard
            ' deviation from the ratio, then Fisher from the ratio and standard deviation. Only
            ' the column index and the source boxes change.
            lbl_Hisp_Rt.Text = AAPFunctions.RateofSubmission(txt_ltxt_hisptermination.Text, txt_ltxtHispterminationpercentage.Text)
            lbl_Hisp_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '
            'lbl_Hisp_ImpctRatio
            '
            Dim lbl_Hisp_ImpctRatio As New Label
            ' H impact ratio at (821, 133). Like B, it compares H against the non-minority cells:
            ' with 40 non-minority employees, 12 H employees, 4 non-minority and 3 H terminations,
            ' the call receives "40", "12", "4", "3".
            lbl_Hisp_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_Hisp_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hisp_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hisp_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Hisp_ImpctRatio.Location = New System.Drawing.Point(startpoint + (cellwidth) * 7, TextboxStartponit + (gap * 5))
            lbl_Hisp_ImpctRatio.Name = lbl_Hisp_ImpctRatio_Name
            lbl_Hisp_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_Hisp_ImpctRatio.TabIndex = 294
            lbl_Hisp_ImpctRatio.Text = AAPFunctions.ImpactRatio(lbl_minroity_per.Text, txt_ltxt_hisptermination.Text, lbl_lblmaletermination.Text, txt_ltxtHispterminationpercentage.Text)
            lbl_Hisp_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_Hisp_ImpctRatio.TextChanged, AddressOf Change_Color_TextChanged
            '
            'lbl_Hisp_StdDev
            '
            Dim lbl_Hisp_StdDev As New Label
            ' H standard deviation at (821, 155). Its last argument is the H ratio just set.
            lbl_Hisp_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_Hisp_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hisp_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hisp_StdDev.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Hisp_StdDev.Location = New System.Drawing.Point(startpoint + (cellwidth) * 7, TextboxStartponit + (gap * 6))
            lbl_Hisp_StdDev.Name = lbl_Hisp_StdDev_Name
            lbl_Hisp_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_Hisp_StdDev.TabIndex = 295
            lbl_Hisp_StdDev.Text = AAPFunctions.TwoStandardDeviationTestTerminationMostFavored(txt_lblminority_termination.Text, lbl_minroity_per.Text, txt_ltxt_hisptermination.Text,
                                               txt_lblerminationrate.Text, lbl_lblmaletermination.Text, txt_ltxtHispterminationpercentage.Text,
                                               lbl_Hisp_ImpctRatio.Text)
            lbl_Hisp_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Hisp_FisherExactTest
            '
            Dim lbl_Hisp_FisherExactTest As New Label
            ' H Fisher cell at (821, 177), measured against the shared most-favored values.
            lbl_Hisp_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_Hisp_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hisp_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hisp_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Hisp_FisherExactTest.Location = New System.Drawing.Point(startpoint + (cellwidth) * 7, TextboxStartponit + (gap * 7))
            lbl_Hisp_FisherExactTest.Name = lbl_Hisp_FisherExactTest_Name
            lbl_Hisp_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_Hisp_FisherExactTest.TabIndex = 400
            lbl_Hisp_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_lblminority_termination.Text, mostfavored, txt_ltxt_hisptermination.Text, mostfavoredTerminated,
                                                                        txt_ltxtHispterminationpercentage.Text, lbl_Hisp_ImpctRatio.Text, lbl_Hisp_StdDev.Text, False)
            lbl_Hisp_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Asian_PI_terminationpercentage_Name
            '
            Dim lbl_Asian_PI_terminationpercentage_Name As New Label
            ' A pool percentage at (893, 67), left empty. The variable has _Name in its own name,
            ' but it is a Label like the other pool cells. Its Name comes from
            ' lbl_AsianPI_terminationpercentage_Name.
            lbl_Asian_PI_terminationpercentage_Name.BackColor = System.Drawing.SystemColors.Control
            lbl_Asian_PI_terminationpercentage_Name.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Asian_PI_terminationpercentage_Name.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Asian_PI_terminationpercentage_Name.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Asian_PI_terminationpercentage_Name.Location = New System.Drawing.Point(startpoint + (cellwidth) * 8, TextboxStartponit + (gap * 2))
            lbl_Asian_PI_terminationpercentage_Name.Name = lbl_AsianPI_terminationpercentage_Name
            lbl_Asian_PI_terminationpercentage_Name.Size = New System.Drawing.Size(56, 18)
            lbl_Asian_PI_terminationpercentage_Name.TabIndex = 285
            lbl_Asian_PI_terminationpercentage_Name.Text = ""
            lbl_Asian_PI_terminationpercentage_Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Asian_PI_Rt
            '
            Dim lbl_Asian_PI_Rt As New Label
            ' A rate at (893, 89), from the txt_AsianPI headcount and termination boxes.
            lbl_Asian_PI_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_Asian_PI_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Asian_PI_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Asian_PI_Rt.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Asian_PI_Rt.Location = New System.Drawing.Point(startpoint + (cellwidth) * 8, TextboxStartponit + (gap * 3))
            lbl_Asian_PI_Rt.Name = lbl_AsianPI_Rt_Name
            lbl_Asian_PI_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_Asian_PI_Rt.TabIndex = 289
            lbl_Asian_PI_Rt.Text = AAPFunctions.RateofSubmission(txt_lasianterminationpercentage.Text, txt_lasianterminationrate.Text)
            lbl_Asian_PI_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Asian_PI_ImpctRatio
            '
            Dim lbl_Asian_PI_ImpctRatio As New Label
            ' A impact ratio at (893, 133).
            lbl_Asian_PI_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_Asian_PI_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Asian_PI_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Asian_PI_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Asian_PI_ImpctRatio.Location = New System.Drawing.Point(startpoint + (cellwidth) * 8, TextboxStartponit + (gap * 5))
            lbl_Asian_PI_ImpctRatio.Name = lbl_AsianPI_ImpctRatio_Name
            lbl_Asian_PI_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_Asian_PI_ImpctRatio.TabIndex = 294
            lbl_Asian_PI_ImpctRatio.Text = AAPFunctions.ImpactRatio(lbl_minroity_per.Text, txt_lasianterminationpercentage.Text, lbl_lblmaletermination.Text, txt_lasianterminationrate.Text)
            lbl_Asian_PI_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_Asian_PI_ImpctRatio.TextChanged, AddressOf Change_Color_TextChanged
            '
            'lbl_Asian_PI_StdDev
            '
            Dim lbl_Asian_PI_StdDev As New Label
            ' A standard deviation at (893, 155), fed by the A ratio.
            lbl_Asian_PI_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_Asian_PI_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Asian_PI_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Asian_PI_StdDev.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Asian_PI_StdDev.Location = New System.Drawing.Point(startpoint + (cellwidth) * 8, TextboxStartponit + (gap * 6))
            lbl_Asian_PI_StdDev.Name = lbl_AsianPI_StdDev_Name
            lbl_Asian_PI_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_Asian_PI_StdDev.TabIndex = 295
            lbl_Asian_PI_StdDev.Text = AAPFunctions.TwoStandardDeviationTestTerminationMostFavored(txt_lblminority_termination.Text, lbl_minroity_per.Text, txt_lasianterminationpercentage.Text,
                                              txt_lblerminationrate.Text, lbl_lblmaletermination.Text, txt_lasianterminationrate.Text,
                                              lbl_Asian_PI_ImpctRatio.Text)
            lbl_Asian_PI_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Asian_PI_FisherExactTest
            '
            Dim lbl_Asian_PI_FisherExactTest As New Label
            ' A Fisher cell at (893, 177).
            lbl_Asian_PI_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_Asian_PI_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Asian_PI_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Asian_PI_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Asian_PI_FisherExactTest.Location = New System.Drawing.Point(startpoint + (cellwidth) * 8, TextboxStartponit + (gap * 7))
            lbl_Asian_PI_FisherExactTest.Name = lbl_AsianPI_FisherExactTest_Name
            lbl_Asian_PI_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_Asian_PI_FisherExactTest.TabIndex = 400
            lbl_Asian_PI_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_lblminority_termination.Text, mostfavored, txt_lasianterminationpercentage.Text, mostfavoredTerminated,
                                                                        txt_lasianterminationrate.Text, lbl_Asian_PI_ImpctRatio.Text, lbl_Asian_PI_StdDev.Text, False)
            lbl_Asian_PI_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_NativeHawaiian_terminationpercentage
            '
            Dim lbl_NativeHawaiian_terminationpercentage As New Label
            ' P pool percentage at (965, 67), left empty.
            lbl_NativeHawaiian_terminationpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_terminationpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_terminationpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_terminationpercentage.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NativeHawaiian_terminationpercentage.Location = New System.Drawing.Point(startpoint + (cellwidth) * 9, TextboxStartponit + (gap * 2))
            lbl_NativeHawaiian_terminationpercentage.Name = lbl_NativeHawaiian_terminationpercentage_Name
            lbl_NativeHawaiian_terminationpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_terminationpercentage.TabIndex = 285
            lbl_NativeHawaiian_terminationpercentage.Text = ""
            lbl_NativeHawaiian_terminationpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_NativeHawaiian_Rt
            '
            Dim lbl_NativeHawaiian_Rt As New Label
            ' P rate at (965, 89), from the txt_NativeHawaiian headcount and termination boxes.
            lbl_NativeHawaiian_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_Rt.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NativeHawaiian_Rt.Location = New System.Drawing.Point(startpoint + (cellwidth) * 9, TextboxStartponit + (gap * 3))
            lbl_NativeHawaiian_Rt.Name = lbl_NativeHawaiian_Rt_Name
            lbl_NativeHawaiian_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_Rt.TabIndex = 289
            lbl_NativeHawaiian_Rt.Text = AAPFunctions.RateofSubmission(txt_lnaiveterminationpercentage.Text, txt_lnaiveterminationrate.Text)
            lbl_NativeHawaiian_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_NativeHawaiian_ImpctRatio
            '
            Dim lbl_NativeHawaiian_ImpctRatio As New Label
            ' P impact ratio at (965, 133).
            lbl_NativeHawaiian_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NativeHawaiian_ImpctRatio.Location = New System.Drawing.Point(startpoint + (cellwidth) * 9, TextboxStartponit + (gap * 5))
            lbl_NativeHawaiian_ImpctRatio.Name = lbl_NativeHawaiian_ImpctRatio_Name
            lbl_NativeHawaiian_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_ImpctRatio.TabIndex = 294
            lbl_NativeHawaiian_ImpctRatio.Text = AAPFunctions.ImpactRatio(lbl_minroity_per.Text, txt_lnaiveterminationpercentage.Text, lbl_lblmaletermination.Text, txt_lnaiveterminationrate.Text)
            lbl_NativeHawaiian_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_NativeHawaiian_ImpctRatio.TextChanged, AddressOf Change_Color_TextChanged
            '
            'lbl_NativeHawaiian_StdDev
            '
            Dim lbl_NativeHawaiian_StdDev As New Label
            ' P standard deviation at (965, 155), fed by the P ratio.
            lbl_NativeHawaiian_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_StdDev.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NativeHawaiian_StdDev.Location = New System.Drawing.Point(startpoint + (cellwidth) * 9, TextboxStartponit + (gap * 6))
            lbl_NativeHawaiian_StdDev.Name = lbl_NativeHawaiian_StdDev_Name
            lbl_NativeHawaiian_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_StdDev.TabIndex = 295
            lbl_NativeHawaiian_StdDev.Text = AAPFunctions.TwoStandardDeviationTestTerminationMostFavored(txt_lblminority_termination.Text, lbl_minroity_per.Text, txt_lnaiveterminationpercentage.Text,
                                                     txt_lblerminationrate.Text, lbl_lblmaletermination.Text, txt_lnaiveterminationrate.Text,
                                                     lbl_NativeHawaiian_ImpctRatio.Text)
            lbl_NativeHawaiian_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_NativeHawaiian_FisherExactTest
            '
            Dim lbl_NativeHawaiian_FisherExactTest As New Label
            ' P Fisher cell at (965, 177).
            lbl_NativeHawaiian_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NativeHawaiian_FisherExactTest.Location = New System.Drawing.Point(startpoint + (cellwidth) * 9, TextboxStartponit + (gap * 7))
            lbl_NativeHawaiian_FisherExactTest.Name = lbl_NativeHawaiian_FisherExactTest_Name
            lbl_NativeHawaiian_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_FisherExactTest.TabIndex = 400
            lbl_NativeHawaiian_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_lblminority_termination.Text, mostfavored, txt_lnaiveterminationpercentage.Text, mostfavoredTerminated,
                                                                        txt_lnaiveterminationrate.Text, lbl_NativeHawaiian_ImpctRatio.Text, lbl_NativeHawaiian_StdDev.Text, False)
            lbl_NativeHawaiian_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Native_terminationpercentage
            '
            Dim lbl_Native_terminationpercentage As New Label
            ' N pool percentage at (1037, 67), left empty.
            lbl_Native_terminationpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_terminationpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_terminationpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_terminationpercentage.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Native_terminationpercentage.Location = New System.Drawing.Point(startpoint + (cellwidth) * 10, TextboxStartponit + (gap * 2))
            lbl_Native_terminationpercentage.Name = lbl_Native_terminationpercentage_Name
            lbl_Native_terminationpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_Native_terminationpercentage.TabIndex = 285
            lbl_Native_terminationpercentage.Text = ""
            lbl_Native_terminationpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Native_Rt
            '
            Dim lbl_Native_Rt As New Label
            ' N rate at (1037, 89), from the txt_Native headcount and termination boxes.
            lbl_Native_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_Rt.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Native_Rt.Location = New System.Drawing.Point(startpoint + (cellwidth) * 10, TextboxStartponit + (gap * 3))
            lbl_Native_Rt.Name = lbl_Native_Rt_Name
            lbl_Native_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_Native_Rt.TabIndex = 289
            lbl_Native_Rt.Text = AAPFunctions.RateofSubmission(txt_lnativeterminationpercentage.Text, txt_lnativeterminationrate.Text)
            lbl_Native_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Native_ImpctRatio
            '
            Dim lbl_Native_ImpctRatio As New Label
            ' N impact ratio at (1037, 133).
            lbl_Native_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Native_ImpctRatio.Location = New System.Drawing.Point(startpoint + (cellwidth) * 10, TextboxStartponit + (gap * 5))
            lbl_Native_ImpctRatio.Name = lbl_Native_ImpctRatio_Name
            lbl_Native_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_Native_ImpctRatio.TabIndex = 294
            lbl_Native_ImpctRatio.Text = AAPFunctions.ImpactRatio(lbl_minroity_per.Text, txt_lnativeterminationpercentage.Text, lbl_lblmaletermination.Text, txt_lnativeterminationrate.Text)
            lbl_Native_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_Native_ImpctRatio.TextChanged, AddressOf Change_Color_TextChanged
            '
            'lbl_Native_StdDev
            '
            Dim lbl_Native_StdDev As New Label
            ' N standard deviation at (1037, 155), fed by the N ratio.
            lbl_Native_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_StdDev.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Native_StdDev.Location = New System.Drawing.Point(startpoint + (cellwidth) * 10, TextboxStartponit + (gap * 6))
            lbl_Native_StdDev.Name = lbl_Native_StdDev_Name
            lbl_Native_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_Native_StdDev.TabIndex = 295
            lbl_Native_StdDev.Text = AAPFunctions.TwoStandardDeviationTestTerminationMostFavored(txt_lblminority_termination.Text, lbl_minroity_per.Text, txt_lnativeterminationpercentage.Text,
                                      txt_lblerminationrate.Text, lbl_lblmaletermination.Text, txt_lnativeterminationrate.Text,
                                      lbl_Native_ImpctRatio.Text)
            lbl_Native_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Native_FisherExactTest
            '
            Dim lbl_Native_FisherExactTest As New Label
            ' N Fisher cell at (1037, 177).
            lbl_Native_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Native_FisherExactTest.Location = New System.Drawing.Point(startpoint + (cellwidth) * 10, TextboxStartponit + (gap * 7))
            lbl_Native_FisherExactTest.Name = lbl_Native_FisherExactTest_Name
            lbl_Native_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_Native_FisherExactTest.TabIndex = 400
            lbl_Native_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_lblminority_termination.Text, mostfavored, txt_lnativeterminationpercentage.Text, mostfavoredTerminated,
                                                                        txt_lnativeterminationrate.Text, lbl_Native_ImpctRatio.Text, lbl_Native_StdDev.Text, False)
            lbl_Native_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_TwoorMore_terminationpercentage
            '
            Dim lbl_TwoorMore_terminationpercentage As New Label
            ' T pool percentage at (1109, 67), left empty.
            lbl_TwoorMore_terminationpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_TwoorMore_terminationpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_TwoorMore_terminationpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_TwoorMore_terminationpercentage.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_TwoorMore_terminationpercentage.Location = New System.Drawing.Point(startpoint + (cellwidth) * 11, TextboxStartponit + (gap * 2))
            lbl_TwoorMore_terminationpercentage.Name = lbl_TwoorMore_terminationpercentage_Name
            lbl_TwoorMore_terminationpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_TwoorMore_terminationpercentage.TabIndex = 285
            lbl_TwoorMore_terminationpercentage.Text = ""
            lbl_TwoorMore_terminationpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_TwoorMore_Rt
            '
            Dim lbl_TwoorMore_Rt As New Label
            ' T rate at (1109, 89).
            lbl_TwoorMore_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_TwoorMore_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_TwoorMore_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_TwoorMore_Rt.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_TwoorMore_Rt.Location = New System.Drawing.Point(startpoint + (cellwidth) * 11, TextboxStartponit + (gap * 3))
            lbl_TwoorMore_Rt.Name = lbl_TwoorMore_Rt_Name
            lbl_TwoorMore_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_TwoorMore_Rt.TabIndex = 289
            lbl_TwoorMore_Rt.Text = AAPFunctions.RateofSubmission(txt_ltwo_monreterminationpercentage.Text, txt_ltwo_monreterminationrate.Text)
            lbl_TwoorMore_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_TwoorMore_ImpctRatio
            '
            Dim lbl_TwoorMore_ImpctRatio As New Label
            ' T impact ratio at (1109, 133), the last of the seven computed group ratios that are
            ' coloured at the end.
            lbl_TwoorMore_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_TwoorMore_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_TwoorMore_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_TwoorMore_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_TwoorMore_ImpctRatio.Location = New System.Drawing.Point(startpoint + (cellwidth) * 11, TextboxStartponit + (gap * 5))
            lbl_TwoorMore_ImpctRatio.Name = lbl_TwoorMore_ImpctRatio_Name
            lbl_TwoorMore_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_TwoorMore_ImpctRatio.TabIndex = 294
            lbl_TwoorMore_ImpctRatio.Text = AAPFunctions.ImpactRatio(lbl_minroity_per.Text, txt_ltwo_monreterminationpercentage.Text, lbl_lblmaletermination.Text, txt_ltwo_monreterminationrate.Text)
            lbl_TwoorMore_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_TwoorMore_ImpctRatio.TextChanged, AddressOf Change_Color_TextChanged
            '
            'lbl_TwoorMore_StdDev
            '
            Dim lbl_TwoorMore_StdDev As New Label
            ' T standard deviation at (1109, 155), fed by the T ratio.
            lbl_TwoorMore_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_TwoorMore_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_TwoorMore_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_TwoorMore_StdDev.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_TwoorMore_StdDev.Location = New System.Drawing.Point(startpoint + (cellwidth) * 11, TextboxStartponit + (gap * 6))
            lbl_TwoorMore_StdDev.Name = lbl_TwoorMore_StdDev_Name
            lbl_TwoorMore_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_TwoorMore_StdDev.TabIndex = 295
            lbl_TwoorMore_StdDev.Text = AAPFunctions.TwoStandardDeviationTestTerminationMostFavored(txt_lblminority_termination.Text, lbl_minroity_per.Text, txt_ltwo_monreterminationpercentage.Text,
                                                     txt_lblerminationrate.Text, lbl_lblmaletermination.Text, txt_ltwo_monreterminationrate.Text,
                                                     lbl_TwoorMore_ImpctRatio.Text)
            lbl_TwoorMore_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_TwoorMore_FisherExactTest
            '
            Dim lbl_TwoorMore_FisherExactTest As New Label
            ' T Fisher cell at (1109, 177), the last computed cell. From here on, every value the
            ' tab shows exists, and what follows only styles, parents and places the controls.
            lbl_TwoorMore_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_TwoorMore_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_TwoorMore_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_TwoorMore_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_TwoorMore_FisherExactTest.Location = New System.Drawing.Point(startpoint + (cellwidth) * 11, TextboxStartponit + (gap * 7))
            lbl_TwoorMore_FisherExactTest.Name = lbl_TwoorMore_FisherExactTest_Name
            lbl_TwoorMore_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_TwoorMore_FisherExactTest.TabIndex = 400
            lbl_TwoorMore_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_lblminority_termination.Text, mostfavored, txt_ltwo_monreterminationpercentage.Text, mostfavoredTerminated,
                                                                        txt_ltwo_monreterminationrate.Text, lbl_TwoorMore_ImpctRatio.Text, lbl_TwoorMore_StdDev.Text, False)
            lbl_TwoorMore_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'TabControlD
            '
            TabControlD.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left
            ' The tab colours are left transparent so the tab strip shows the control's white and
            ' grey gradient behind it.
            TabControlD.CanReorderTabs = True
            ' The strip behind the tabs blends from white (TabBackground) to a light grey
            ' (TabBackground2).
            TabControlD.ColorScheme.TabBackground = System.Drawing.Color.White
            TabControlD.ColorScheme.TabBackground2 = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(215, Byte), Integer))
            ' TabBorder and TabPanelBorder use RGB 172, 168, 153, the same colour as tabpageD's
            ' BorderColor, so the strip, tab and panel edges match.
            TabControlD.ColorScheme.TabBorder = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
            ' Every TabItem colour for the normal, hot and selected states is Transparent. Only
            ' the selected text colour is set, to black.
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
            TabControlD.ColorScheme.TabItemSelectedText = System.Drawing.Color.Black
            TabControlD.ColorScheme.TabPanelBackground = System.Drawing.Color.White
            TabControlD.ColorScheme.TabPanelBackground2 = System.Drawing.Color.White
            TabControlD.ColorScheme.TabPanelBorder = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
            ' The panel is placed inside TabControlD here. tabpageD.TabItem and
            ' tabitemD.AttachedControl below tie it to the tab caption.
            TabControlD.Controls.Add(tabpageD)
            TabControlD.Font = New System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Every TabControl built here has the same Name, "TabControlD". Tabs are told apart by
            ' their Text and by their tab item's Name.
            TabControlD.Name = "TabControlD"
            ' The control's Text is the job group code, or stays empty when the code is DBNull.
            ' The tab item name below is built from this Text, so it must be set first.
            If Not IsDBNull(DRTermination("JobGroupCode")) Then
                ' TabControlD.Text is what txt_Note_TextChanged matches against JobGroupCode, so
                ' it must hold the exact stored code.
                TabControlD.Text = DRTermination("JobGroupCode")
            End If
            ' The selected tab caption is drawn in bold. This method adds a single tab to each
            ' control.
            TabControlD.SelectedTabFont = New System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            TabControlD.SelectedTabIndex = 0
            ' 1186 x 261 leaves room for a 25 px tab strip above the 236 px panel. The panel is
            ' placed at Y = 25 with the same width.
            TabControlD.Size = New System.Drawing.Size(1186, 261)
            ' VS2005 strip style, with the tab layout fixed and a navigation box in the strip.
            TabControlD.Style = eTabStripStyle.VS2005
            TabControlD.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
            TabControlD.Tabs.Add(tabitemD)
            TabControlD.TabScrollAutoRepeat = True
            '
            'tabpageD
            '
            tabpageD.Anchor = System.Windows.Forms.AnchorStyles.Top
            tabpageD.AntiAlias = True
            ' No cell has a parent until these Adds run, so every computation above read Text from
            ' controls not yet shown. A control declared above but left out of this list is never
            ' displayed.
            tabpageD.Controls.Add(lbl_termination_label)
            tabpageD.Controls.Add(lbl_male_termination_label)
            tabpageD.Controls.Add(lbl_female_termination_label)
            tabpageD.Controls.Add(lbl_white_termination_label)
            tabpageD.Controls.Add(lblblack_termination_label)
            tabpageD.Controls.Add(lbl_minority_termination_label)
            tabpageD.Controls.Add(lbl_termination_rate_label)
            tabpageD.Controls.Add(lbl_female_termination_percentage)
            tabpageD.Controls.Add(lbl_termination_rate_percentage)
            tabpageD.Controls.Add(lbl_MostFavored)
            tabpageD.Controls.Add(lbl_impact_ratio)
            tabpageD.Controls.Add(lbl_standard_deviation)
            ' The editable boxes are added among the Labels. Keyboard order follows the TabIndex
            ' values set above, not the order of these Adds.
            tabpageD.Controls.Add(txt_lblminority_termination)
            tabpageD.Controls.Add(lbl_male_employee)
            tabpageD.Controls.Add(txt_lblmaletermination)
            tabpageD.Controls.Add(lbl_minroity_per)
            tabpageD.Controls.Add(txt_minroity_per)
            tabpageD.Controls.Add(txt_lblerminationrate)
            tabpageD.Controls.Add(lbl_termination_ratepercentage)
            tabpageD.Controls.Add(txt_lblmaleterminationn)
            tabpageD.Controls.Add(lbl_lblmaletermination)
            tabpageD.Controls.Add(txt_lblfemaletermination)
            tabpageD.Controls.Add(lbl_lblfemaleterminationpercentage)
            tabpageD.Controls.Add(lbl_lwhiteterminationpercenatege)
            tabpageD.Controls.Add(txt_lblackterminationpercentage)
            tabpageD.Controls.Add(txt_lminorityterminationpercentage)
            tabpageD.Controls.Add(txt_lwhiteterminationrate)
            tabpageD.Controls.Add(txt_lmaleterminationrate)
            tabpageD.Controls.Add(txt_ltxthisptermination_rate)
            tabpageD.Controls.Add(txt_lasianterminationpercentagee)
            tabpageD.Controls.Add(txt_lasianterminationratee)
            tabpageD.Controls.Add(txt_lnaiveterminationpercentagee)
            tabpageD.Controls.Add(txt_lnaiveterminationratee)
            tabpageD.Controls.Add(txt_lnativeterminationpercentagee)
            tabpageD.Controls.Add(txt_lnativeterminationratee)
            tabpageD.Controls.Add(lblblack_standard_deviation1)
            tabpageD.Controls.Add(lblblack_standard_deviation2)
            tabpageD.Controls.Add(lblFisherExactTest)
            tabpageD.Controls.Add(lmgnote)
            tabpageD.Controls.Add(lbl_lwhitetermination)
            tabpageD.Controls.Add(lbl_Fisher_ExactTest_label1)
            tabpageD.Controls.Add(lbl_Fisher_ExactTest_label2)
            ' The note box is added mid-list, but its TabIndex of 10 still places it after the T
            ' headcount when moving with the Enter key.
            tabpageD.Controls.Add(txt_note)
            tabpageD.Controls.Add(lbl_lblblacktermination)
            tabpageD.Controls.Add(lbl_ltxt_hisptermination)
            tabpageD.Controls.Add(lbl_lasiantermination)
            tabpageD.Controls.Add(lbl_lnativehawaiiantermination)
            tabpageD.Controls.Add(lbl_lnativetermination)
            tabpageD.Controls.Add(lbl_ltwo_moretermination)
            tabpageD.Controls.Add(lbl_lblwhitetermination)
            tabpageD.Controls.Add(lbl_lblblackwhitetermination)
            tabpageD.Controls.Add(lbl_ljb_pext)
            tabpageD.Controls.Add(lbl_blwxcl)
            tabpageD.Controls.Add(lbl_w1rate)
            tabpageD.Controls.Add(lbl_ljb_rext)
            tabpageD.Controls.Add(lbl_w_std)
            tabpageD.Controls.Add(lbl_w_fisher)
            tabpageD.Controls.Add(txt_lblblacktermination)
            tabpageD.Controls.Add(txtblacktermination_rate)
            tabpageD.Controls.Add(lbl_b_pext)
            tabpageD.Controls.Add(lbl_b1rate)
            tabpageD.Controls.Add(lbl_bxcl)
            tabpageD.Controls.Add(lbl_b_std)
            tabpageD.Controls.Add(lbl_b_fisher)
            tabpageD.Controls.Add(txt_ltxt_hisptermination)
            tabpageD.Controls.Add(txt_ltxtHispterminationpercentage)
            tabpageD.Controls.Add(lbl_Hisp_terminationpercentage)
            tabpageD.Controls.Add(lbl_Hisp_Rt)
            tabpageD.Controls.Add(lbl_Hisp_ImpctRatio)
            tabpageD.Controls.Add(lbl_Hisp_StdDev)
            tabpageD.Controls.Add(lbl_Hisp_FisherExactTest)
            tabpageD.Controls.Add(txt_lasianterminationpercentage)
            tabpageD.Controls.Add(txt_lasianterminationrate)
            tabpageD.Controls.Add(lbl_Asian_PI_terminationpercentage_Name)
            tabpageD.Controls.Add(lbl_Asian_PI_Rt)
            tabpageD.Controls.Add(lbl_Asian_PI_ImpctRatio)
            tabpageD.Controls.Add(lbl_Asian_PI_StdDev)
            tabpageD.Controls.Add(lbl_Asian_PI_FisherExactTest)
            tabpageD.Controls.Add(txt_lnaiveterminationpercentage)
            tabpageD.Controls.Add(txt_lnaiveterminationrate)
            tabpageD.Controls.Add(lbl_NativeHawaiian_terminationpercentage)
            tabpageD.Controls.Add(lbl_NativeHawaiian_Rt)
            tabpageD.Controls.Add(lbl_NativeHawaiian_ImpctRatio)
            tabpageD.Controls.Add(lbl_NativeHawaiian_StdDev)
            tabpageD.Controls.Add(lbl_NativeHawaiian_FisherExactTest)
            tabpageD.Controls.Add(txt_lnativeterminationpercentage)
            tabpageD.Controls.Add(txt_lnativeterminationrate)
            tabpageD.Controls.Add(lbl_Native_terminationpercentage)
            tabpageD.Controls.Add(lbl_Native_Rt)
            tabpageD.Controls.Add(lbl_Native_ImpctRatio)
            tabpageD.Controls.Add(lbl_Native_StdDev)
            tabpageD.Controls.Add(lbl_Native_FisherExactTest)
            tabpageD.Controls.Add(txt_ltwo_monreterminationpercentage)
            tabpageD.Controls.Add(txt_ltwo_monreterminationrate)
            tabpageD.Controls.Add(lbl_TwoorMore_terminationpercentage)
            tabpageD.Controls.Add(lbl_TwoorMore_Rt)
            tabpageD.Controls.Add(lbl_TwoorMore_ImpctRatio)
            tabpageD.Controls.Add(lbl_TwoorMore_StdDev)
            tabpageD.Controls.Add(lbl_TwoorMore_FisherExactTest)
            ' One pixel of dock padding on every side of the panel.
            tabpageD.DockPadding.All = 1
            tabpageD.Location = New System.Drawing.Point(0, 25)
            tabpageD.Name = "TabControlPanelD"
            ' 236 high. The lowest content, the note box at 199 with height 18, ends at 217,
            ' leaving 19 px above the panel's bottom edge.
            tabpageD.Size = New System.Drawing.Size(1186, 236)
            tabpageD.Style.Alignment = System.Drawing.StringAlignment.Center
            ' The panel blends from near-white (251, 251, 251) to a pale blue (213, 223, 238)
            ' along the 90-degree GradientAngle set below.
            tabpageD.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
            tabpageD.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(238, Byte), Integer))
            tabpageD.Style.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.Tile
            ' A single-line border in the same 172, 168, 153 colour as the tab strip.
            tabpageD.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            tabpageD.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
            ' Left, right and bottom sides only. The top edge is where the panel meets the tab
            ' strip.
            tabpageD.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right Or DevComponents.DotNetBar.eBorderSide.Bottom
            tabpageD.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
            tabpageD.Style.GradientAngle = 90
            tabpageD.StyleMouseDown.Alignment = System.Drawing.StringAlignment.Center
            tabpageD.StyleMouseDown.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarItemText
            ' The panel points to its caption here, and the caption points back to the panel
            ' through AttachedControl below, so both directions are set.
            tabpageD.TabItem = tabitemD
            ' The new tab is stacked under the last control already in pnlMain. This must be read
            ' before the new control is added, or the last control would be the new tab itself.
            If pnlMain.Controls.Count > 0 Then
                Dim lastControl6 As Control
                ' The last entry in pnlMain.Controls is the most recently added control, normally
                ' the previous job group's tab. Whatever that control is, the new tab goes under
                ' it.
                lastControl6 = pnlMain.Controls.Item(pnlMain.Controls.Count - 1)
                ' Starts 1 px above the previous control's bottom edge so the borders overlap. For
                ' example, a previous tab at Top 0 with height 261 puts this one at Y = 260.
                TabControlD.Location = New System.Drawing.Point(10, lastControl6.Top + lastControl6.Height - 1)
            Else
                ' The first tab in an empty pnlMain sits at (10, 0). With height 261, the next one
                ' lands at 260 and the third at 520.
                TabControlD.Location = New System.Drawing.Point(10, 0)
            End If

            tabitemD.AttachedControl = tabpageD
            ' The item name is "TabItemD" plus the job group code, or just "TabItemD" when the
            ' code was DBNull.
            tabitemD.Name = "TabItemD" & TabControlD.Text
            ' strName is only read, as the visible caption. It is passed ByRef, but nothing here
            ' assigns to it.
            tabitemD.Text = strName
            ' Added to pnlMain before EndInit, so the stacking position and parent are both in
            ' place when initialization completes.
            pnlMain.Controls.Add(TabControlD)
            CType(TabControlD, System.ComponentModel.ISupportInitialize).EndInit()

            ' Runs the Leave handler once for the total employee box after the tab is complete and
            ' parented. Every control the handler might look up by name already exists at this
            ' point.
            txt_Leave(txt_lblminority_termination, New System.EventArgs)
            ' These cells had their colour handler attached after their first value was set, so
            ' the initial colouring has to be applied here explicitly. That covers the two stored
            ' impact ratio cells and the seven computed group ratios.
            Change_Color(txt_lnativeterminationpercentagee)
            Change_Color(txt_lnativeterminationratee)
            ' The computed W ratio. Each group ratio below gets the same call, in column order B,
            ' H, A, P, N, T.
            Change_Color(lbl_ljb_rext)
            Change_Color(lbl_bxcl)
            Change_Color(lbl_Hisp_ImpctRatio)
            Change_Color(lbl_Asian_PI_ImpctRatio)
            Change_Color(lbl_NativeHawaiian_ImpctRatio)
            Change_Color(lbl_Native_ImpctRatio)
            Change_Color(lbl_TwoorMore_ImpctRatio)
            ' Only the normal path returns the control. After an exception the function falls
            ' through to End Function and returns Nothing.
            Return TabControlD

        Catch ex As Exception
            ' The full exception goes to the log, and only its message is shown to the user.
            log.Error("", ex)
            ' MsgBox is modal, so the caller gets its Nothing result only after the user closes
            ' this box.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try
        ' Reached only after the Catch, so in the log this entry follows the error entry written
        ' there.
        log.Debug(">>")
    End Function

#End Region

#End Region

End Class
