Imports DevComponents.DotNetBar
Imports EVRAZO.REPORTS
Partial Public Class Frm_ImpactAnalysisPromotion
    Inherits MDIChild

    ''' <summary>
    ''' Builds one DotNetBar TabControl holding a single tab for one job group and stacks it under
    ''' the last control in pnlMain. Total, gender and minority figures come from DRPromotionData,
    ''' and the six race columns come from DRHiring. Entry cells load their counts, then every
    ''' derived cell is computed once from them. Returns the new TabControl, or Nothing if any step
    ''' throws. strName is used only as the tab caption.
    ''' </summary>
    Private Function AddPromotionDataSegment(ByRef strName As String, ByRef DRHiring As DataRow) As TabControl
        ' This entry marker pairs with the one at the end of the method, which logs only on the
        ' exception path.
        log.Debug(">>")
        ' Every step is inside this Try. A DBNull or non-numeric count in either row makes a
        ' String or CInt conversion throw. Control then goes to the Catch, which logs, shows a
        ' message box and lets the function end without a Return, so the caller gets Nothing
        ' instead of a TabControl.
        Try
            ' TabItemD is the clickable entry in the tab strip. Its caption becomes strName, it is
            ' tied to TabControlPanelD near the end of the method, and it is added to
            ' TabControlD.Tabs as the control's only tab.
            Dim TabItemD As TabItem
            ' TabControlD is the container this method returns and places in pnlMain. It holds the
            ' one panel in its Controls collection and the one item in its Tabs collection.
            Dim TabControlD As TabControl

            ' TabControlPanelD is the page area under the strip. Every caption, count cell, result
            ' cell and the note box built below becomes a child of this panel, not of TabControlD
            ' directly.
            Dim TabControlPanelD As TabControlPanel
            ' In VB each name in a Dim list with As New gets its own Label, so these are five
            ' separate controls, not one shared one.
            Dim Label5, Label2, Label4, Label1, Label3 As New Label
            ' Label61 through Label21 are the left-hand row captions. All sit at X 93 with Y
            ' values that follow the data rows, and none of them is read by any calculation.
            Dim Label61, Label58, Label41, Label40, Label10, Label9, Label20, Label21 As New Label
            ' totalemployee is a TextBox because it is an entry cell. Its Text is read back by the
            ' race share, standard deviation and Fisher calls, and the box is also passed to
            ' Calculate_Standard_Values_Control1.
            Dim totalemployee As New TextBox
            ' The male count is a Label, not a TextBox. It shows the loaded count, and this method
            ' attaches no Enter, Leave or KeyDown handler to it.
            Dim lbl_male_noofemployee As New Label
            ' Female counts are TextBoxes like the totals. The female column therefore has entry
            ' cells, while the male column only has labels.
            Dim femaleemployee As New TextBox
            ' Both names get their own Label. The non-minority one is display only, while
            ' minorityemployee gets the shared entry handlers further down.
            Dim lbl_non_minoritynoofemployee, minorityemployee As New Label
            ' totalpromotion is the second entry cell in the Total column. Its Text is the total
            ' promotion count read by each race standard deviation call.
            Dim totalpromotion As New TextBox
            Dim lbl_male_noofpromotion As New Label
            Dim femalepromotion As New TextBox
            Dim lbl_non_minority_noofpromotion, minoritypromotion As New Label
            ' These four labels hold the male, female, non-minority and minority shares of the job
            ' group. No share label is built for the Total column.
            Dim lbl_male_promotionpercentage, lbl_female_promotionpercentage, lbl_nonminoritypromotionpercentage, lbl_minoritypromotionpercentage As New Label
            ' Five rate labels, one for each column from Total to Minority. Each is filled by
            ' RateofSubmission from that column's employee count and promotion count.
            Dim lbl_total_rateofpromotion, lbl_male_rateofpromotion, lbl_femalerateofpromotion, lbl_nonminorityrateofpromotion, lbl_minorityrateofpromotion As New Label
            ' The gender side has only two impact ratio, two standard deviation and two Fisher
            ' labels: female against male, and minority against non-minority. The reference
            ' columns get no result cells of their own.
            Dim lbl_impact_ratio_1, lbl_impact_ratio_2, lbl_standarddeviation_1, lbl_standarddeviation_2, lbl_FemaleFisherExactTest, lbl_MinFisherExactTest As New Label
            ' txt_Note is the only free-text box on the tab. It loads from the Notes column and is
            ' the only control wired to txt_Note_TextChanged.
            Dim txt_Note As New TextBox
            ' The race header row uses this; the Total, Male, Female, Non-Minority and Minority
            ' headers hard-code the same Y of 5.
            Dim blockTopY As Integer = 5
            ' Race cells put row k at 23 + 22*k: employees 23, promotions 45, share 67, rate 89,
            ' impact ratio 111, standard deviations 133, Fisher 155. The gender cells and
            ' left-hand captions use hard-coded Y values instead, so moving a row means editing
            ' both.
            Dim blockTopY_Label70 As Integer = 23
            ' 22 is the 18-pixel cell height plus a 4-pixel gap, so changing cell heights without
            ' this value makes rows overlap.
            Dim blockHeight As Integer = 22
            Dim labelTextY As Integer = 10
            ' Race column k starts at 317 + 72*k, with B at k=5 (677), H 749, A 821, P 893, N 965
            ' and T at k=10 (1037). The last cell ends at 1037 + 56 = 1093, inside the 1100-pixel
            ' panel. A seventh race column (k=11, 1109) would fall outside it. The gender columns
            ' hard-code their X values (389, 461, 533, 605) and do not use this step.
            Dim GenderColumnX As Integer = 317
            ' The gender X values are written as literals but sit on the same 72-pixel grid: 317 +
            ' 72 = 389, + 72 = 461, + 72 = 533, + 72 = 605 for k = 1 to 4. The race columns
            ' continue that grid from k = 5. Each step of 72 is a 56-pixel cell plus a 16-pixel
            ' gap.
            Dim ColumnWidth As Integer = 72
            'tab item
            TabItemD = New DevComponents.DotNetBar.TabItem(Me.components)
            TabControlD = New DevComponents.DotNetBar.TabControl()
            TabControlPanelD = New DevComponents.DotNetBar.TabControlPanel()
            ' This must be paired with the EndInit below. Keep all setup of TabControlD between
            ' the two calls.
            CType(TabControlD, System.ComponentModel.ISupportInitialize).BeginInit()

            '--Label5--Total Column Header Labels
            Label5.BackColor = System.Drawing.Color.Transparent
            ' Only the font size follows Frm_MDI.CurrentFactorX. For example, a factor of 1.25
            ' gives 8.25 * 1.25 = 10.3125 points, while Location and Size stay in fixed pixels.
            ' Text that grows past 56 pixels wide is clipped by the label.
            Label5.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Only this header among the five gender headers takes its X from GenderColumnX.
            ' Changing GenderColumnX moves this header, totalemployee, the race headers and the
            ' race cells. It does not move the Male, Female, Non-Minority or Minority headers, or
            ' totalpromotion, which hard-codes 317.
            Label5.Location = New System.Drawing.Point(GenderColumnX, 5)
            Label5.Name = "Label5"
            ' At 56 by 16 the header has the same width as the 56-pixel data cells, so the centred
            ' caption sits over the middle of the Total cells.
            Label5.Size = New System.Drawing.Size(56, 16)
            Label5.TabIndex = 298
            Label5.Text = "Total"
            Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '--Label2--Male Column Header Labels
            Label2.BackColor = System.Drawing.Color.Transparent
            Label2.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 389 is 317 + 72, one grid step right of the Total column. The male header, count
            ' labels, share label and rate label all use this X.
            Label2.Location = New System.Drawing.Point(389, 5)
            Label2.Name = "Label2"
            Label2.Size = New System.Drawing.Size(56, 16)
            Label2.TabIndex = 302
            Label2.Text = "Male"
            Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '--Label4--Female Column Header Label
            Label4.BackColor = System.Drawing.Color.Transparent
            Label4.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 461 is 317 + 2*72. The female header, entry boxes and every female result label,
            ' from share down to Fisher, sit at this X.
            Label4.Location = New System.Drawing.Point(461, 5)
            Label4.Name = "Label4"
            Label4.Size = New System.Drawing.Size(56, 16)
            Label4.TabIndex = 299
            Label4.Text = "Female"
            Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '--Label1--Non-Minority Column Header Labels
            Label1.BackColor = System.Drawing.Color.Transparent
            Label1.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' This header is 88 pixels wide, from 517 to 605. Its centre at 561 matches the centre
            ' of the non-minority cells, which run from 533 to 589, so the wider caption still
            ' lines up over them.
            Label1.Location = New System.Drawing.Point(517, 5)
            Label1.Name = "Label1"
            Label1.Size = New System.Drawing.Size(88, 16)
            Label1.TabIndex = 301
            Label1.Text = "Non-Minority"
            Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '--Label3--Minority Column Header Labels
            Label3.BackColor = System.Drawing.Color.Transparent
            Label3.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The header starts at 605 like the minority cells. At 62 pixels wide it ends at 667,
            ' six pixels past the cells' right edge at 661.
            Label3.Location = New System.Drawing.Point(605, 5)
            Label3.Name = "Label3"
            Label3.Size = New System.Drawing.Size(62, 16)
            Label3.TabIndex = 302
            Label3.Text = "Minority"
            Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '--Label61--Total Employees
            Label61.BackColor = System.Drawing.Color.Transparent
            Label61.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Captions run from X 93 to 93 + 215 = 308 and are right-aligned, so their text ends 9
            ' pixels before the Total column at 317. Y 24 is one pixel below the employee cells at
            ' 23.
            Label61.Location = New System.Drawing.Point(93, 24)
            Label61.Name = "Label61"
            Label61.Size = New System.Drawing.Size(215, 16)
            Label61.TabIndex = 209
            Label61.Text = "No. of Emp. In Job Group :"
            Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '--Label58--No. OF Promotions
            Label58.BackColor = System.Drawing.Color.Transparent
            Label58.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Y 46 is one pixel below the promotion cells at 45.
            Label58.Location = New System.Drawing.Point(93, 46)
            Label58.Name = "Label58"
            Label58.Size = New System.Drawing.Size(215, 16)
            Label58.TabIndex = 210
            Label58.Text = "No. of Promotions :"
            Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '--Label41--% of Each Group in Promotion Pool
            Label41.BackColor = System.Drawing.Color.Transparent
            ' From this caption down the font is Regular. Only the two count captions above it,
            ' for employees and promotions, are Bold.
            Label41.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Y 67 is level with both the gender and the race share cells, which sit at 67.
            Label41.Location = New System.Drawing.Point(93, 67)
            Label41.Name = "Label41"
            Label41.Size = New System.Drawing.Size(215, 16)
            Label41.TabIndex = 240
            Label41.Text = "% of Each Group in Promotion Pool :"
            Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '--Label40--Rate of Promotion
            Label40.BackColor = System.Drawing.Color.Transparent
            Label40.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Y 90 matches the Total, Male, Female, Non-Minority and Minority rate cells, which
            ' all sit at 90.
            Label40.Location = New System.Drawing.Point(93, 90)
            Label40.Name = "Label40"
            Label40.Size = New System.Drawing.Size(215, 16)
            Label40.TabIndex = 241
            Label40.Text = "Rate of Promotion :"
            Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '--Label10--Impact Ratio
            Label10.BackColor = System.Drawing.Color.Transparent
            Label10.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Y 112 matches the two gender impact ratio cells at 461 and 605.
            Label10.Location = New System.Drawing.Point(93, 112)
            Label10.Name = "Label10"
            Label10.Size = New System.Drawing.Size(215, 16)
            Label10.TabIndex = 248
            Label10.Text = "Impact Ratio :"
            Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '--Label9--Standard Deviations
            Label9.BackColor = System.Drawing.Color.Transparent
            Label9.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Y 134 matches the female and minority standard deviation cells.
            Label9.Location = New System.Drawing.Point(93, 134)
            Label9.Name = "Label9"
            Label9.Size = New System.Drawing.Size(215, 16)
            Label9.TabIndex = 249
            Label9.Text = "Number of Standard Deviations :"
            Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '--Fisher Exact Test--
            Label20.BackColor = System.Drawing.Color.Transparent
            Label20.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' This caption is 208 pixels wide instead of 215, so its right-aligned text ends at
            ' 301. That is 7 pixels further left than the captions above.
            Label20.Location = New System.Drawing.Point(93, 156)
            Label20.Name = "Label20"
            Label20.Size = New System.Drawing.Size(208, 16)
            Label20.TabIndex = 901
            Label20.Text = "Fisher Exact Test :"
            Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '--Label21--JOB GROUP NOTES Column Header Label
            Label21.BackColor = System.Drawing.Color.Transparent
            Label21.Font = New System.Drawing.Font("Verdana", 8.25! * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Y 178 is one pixel below the note box at 177. Like the Fisher caption, this label is
            ' 208 pixels wide.
            Label21.Location = New System.Drawing.Point(93, 178)
            Label21.Name = "Label21"
            Label21.Size = New System.Drawing.Size(208, 16)
            Label21.TabIndex = 1001
            Label21.Text = "Job Group Note :"
            Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            ' The six race headers are each declared where they are set up, not in the Dim block
            ' at the top. They are still locals of this method, like the gender headers.
            Dim LabelBlacks As New Label

            LabelBlacks.BackColor = System.Drawing.Color.Transparent
            ' Race header fonts stay at 8.25 points and do not follow Frm_MDI.CurrentFactorX like
            ' the gender headers do.
            LabelBlacks.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Race headers sit at the same X as the race cells below them, 317 + 72*5 = 677 for
            ' this one.
            LabelBlacks.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 5), blockTopY)
            LabelBlacks.Name = "LabelBlacks"
            LabelBlacks.Size = New System.Drawing.Size(56, 16)
            LabelBlacks.TabIndex = 9
            ' The one-letter caption matches the letter before _2 in this column's DRHiring keys,
            ' Promotion_BlackorAfricanAmerican_B_2 and Promoted_BlackorAfricanAmerican_B_2.
            LabelBlacks.Text = "B"
            LabelBlacks.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelHisp As New Label

            LabelHisp.BackColor = System.Drawing.Color.Transparent
            LabelHisp.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 317 + 72*6 = 749. This header sits over the boxes whose keys end in _H_2.
            LabelHisp.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 6), blockTopY)
            LabelHisp.Name = "LabelHisp"
            LabelHisp.Size = New System.Drawing.Size(56, 16)
            LabelHisp.TabIndex = 10
            LabelHisp.Text = "H"
            LabelHisp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelAsianPI As New Label

            LabelAsianPI.BackColor = System.Drawing.Color.Transparent
            LabelAsianPI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 317 + 72*7 = 821. This header sits over the boxes whose keys end in _A_2.
            LabelAsianPI.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 7), blockTopY)
            LabelAsianPI.Name = "LabelAsianPI"
            LabelAsianPI.Size = New System.Drawing.Size(56, 16)
            LabelAsianPI.TabIndex = 11
            LabelAsianPI.Text = "A"
            LabelAsianPI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelNativeHawaiian As New Label

            LabelNativeHawaiian.BackColor = System.Drawing.Color.Transparent
            LabelNativeHawaiian.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 317 + 72*8 = 893. The caption here is P, while the boxes below load keys that end in
            ' _I_2.
            LabelNativeHawaiian.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 8), blockTopY)
            LabelNativeHawaiian.Name = "LabelNativeHawaiian"
            LabelNativeHawaiian.Size = New System.Drawing.Size(56, 16)
            LabelNativeHawaiian.TabIndex = 12
            LabelNativeHawaiian.Text = "P"
            LabelNativeHawaiian.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelNative As New Label

            LabelNative.BackColor = System.Drawing.Color.Transparent
            LabelNative.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 317 + 72*9 = 965. This header sits over the boxes whose keys end in _N_2.
            LabelNative.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 9), blockTopY)
            LabelNative.Name = "LabelNative"
            LabelNative.Size = New System.Drawing.Size(56, 16)
            LabelNative.TabIndex = 13
            LabelNative.Text = "N"
            LabelNative.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelTwoorMore As New Label

            LabelTwoorMore.BackColor = System.Drawing.Color.Transparent
            LabelTwoorMore.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 317 + 72*10 = 1037, the last column. Its boxes load keys that end in _T_2.
            LabelTwoorMore.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 10), blockTopY)
            LabelTwoorMore.Name = "LabelTwoorMore"
            LabelTwoorMore.Size = New System.Drawing.Size(56, 16)
            LabelTwoorMore.TabIndex = 14
            LabelTwoorMore.Text = "T"
            LabelTwoorMore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter


            '--totalemployee--Total Column Data Cells
            totalemployee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            ' Data cells use a fixed 6.75-point font that is not multiplied by
            ' Frm_MDI.CurrentFactorX. Scaling therefore enlarges the gender headers and row
            ' captions but not the numbers inside the 18-pixel cells.
            totalemployee.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            totalemployee.ForeColor = System.Drawing.Color.Blue
            ' This box takes its X from GenderColumnX, while totalpromotion below it in the same
            ' column hard-codes 317. The two stay aligned only while GenderColumnX is 317.
            totalemployee.Location = New System.Drawing.Point(GenderColumnX, 23)
            ' MaxLength caps typed entries at seven characters, at most 9,999,999, which CInt can
            ' hold in an Integer. It does not limit the value loaded into Text from the row.
            totalemployee.MaxLength = 7
            totalemployee.Name = "totalemployee"
            totalemployee.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 0 makes this the first box the Tab key reaches on the panel.
            totalemployee.TabIndex = 0
            ' The Text of this box, not the row, feeds every race share, standard deviation and
            ' Fisher call below. A DBNull in totalemployee fails the conversion to String and ends
            ' the method through the Catch.
            totalemployee.Text = DRPromotionData.Item("totalemployee")
            totalemployee.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '--Leave Events--
            AddHandler totalemployee.Leave, AddressOf txt_Leave
            AddHandler totalemployee.Enter, AddressOf txt_Enter
            AddHandler totalemployee.KeyDown, AddressOf txt_KeyDown

            '--lbl_male_noofemployee--Male Column Data Cells
            lbl_male_noofemployee.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_male_noofemployee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_male_noofemployee.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Male employee count at 389, 23, in the employee row, level with totalemployee.
            lbl_male_noofemployee.Location = New System.Drawing.Point(389, 23)
            lbl_male_noofemployee.Name = "lbl_male_noofemployee"
            lbl_male_noofemployee.Size = New System.Drawing.Size(56, 18)
            lbl_male_noofemployee.TabIndex = 266
            ' Male counts are Fixed3D labels, so the user cannot type into them. Only the blue
            ' FixedSingle text boxes are entry cells.
            lbl_male_noofemployee.Text = DRPromotionData.Item("maleemployee")
            lbl_male_noofemployee.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '--femaleemployee--Female Column Data Cells
            femaleemployee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            femaleemployee.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            femaleemployee.ForeColor = System.Drawing.Color.Blue
            ' 461, 23 puts the female employee box in the employee row of the Female column.
            femaleemployee.Location = New System.Drawing.Point(461, 23)
            femaleemployee.MaxLength = 7
            femaleemployee.Name = "femaleemployee"
            femaleemployee.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 1 makes this the second Tab stop, right after totalemployee.
            femaleemployee.TabIndex = 1
            ' Female and male employee counts come from separate columns, femaleemployee and
            ' maleemployee. Nothing in this method checks that they add up to totalemployee.
            femaleemployee.Text = DRPromotionData.Item("femaleemployee")
            femaleemployee.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '--Leave Events--
            AddHandler femaleemployee.Leave, AddressOf txt_Leave
            AddHandler femaleemployee.Enter, AddressOf txt_Enter
            AddHandler femaleemployee.KeyDown, AddressOf txt_KeyDown
            '--lbl_non_minoritynoofemployee--Non-Minority Colunm Data Cells for Total Section
            lbl_non_minoritynoofemployee.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_non_minoritynoofemployee.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 533 is 317 + 3*72, the Non-Minority column.
            lbl_non_minoritynoofemployee.Location = New System.Drawing.Point(533, 23)
            lbl_non_minoritynoofemployee.Name = "lbl_non_minoritynoofemployee"
            lbl_non_minoritynoofemployee.Size = New System.Drawing.Size(56, 18)
            lbl_non_minoritynoofemployee.TabIndex = 269
            ' The non-minority employee and promotion labels are the reference group for every
            ' race: each race's impact ratio, standard deviations and Fisher test compare that
            ' race against these two numbers, not against all other employees.
            lbl_non_minoritynoofemployee.Text = DRPromotionData.Item("nonminorityemployee")
            lbl_non_minoritynoofemployee.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '--txtx_Blacks_noofemployee_B--Blacks or African-American Employees--
            Dim txtx_Blacks_noofemployee_B As New TextBox()
            txtx_Blacks_noofemployee_B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtx_Blacks_noofemployee_B.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtx_Blacks_noofemployee_B.ForeColor = System.Drawing.Color.Blue
            ' Employee row of race column k = 5: X 317 + 72*5 = 677, Y 23.
            txtx_Blacks_noofemployee_B.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 5), blockTopY_Label70)
            txtx_Blacks_noofemployee_B.MaxLength = 7
            ' Name repeats the DRHiring column key exactly, Promotion_ for the employee row and
            ' Promoted_ for the promotion row. The other race boxes follow the same pattern.
            txtx_Blacks_noofemployee_B.Name = "Promotion_BlackorAfricanAmerican_B_2"
            txtx_Blacks_noofemployee_B.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 31 is the first race employee box. In Tab order it comes after txt_Note at
            ' 10.
            txtx_Blacks_noofemployee_B.TabIndex = 31
            ' Race counts come from DRHiring, not DRPromotionData. The box Name is set to the same
            ' column key it loads from. Every race box keeps that pairing, so keep the two in step
            ' when renaming a column.
            txtx_Blacks_noofemployee_B.Text = DRHiring.Item("Promotion_BlackorAfricanAmerican_B_2")
            txtx_Blacks_noofemployee_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '--Leave Events--
            AddHandler txtx_Blacks_noofemployee_B.Leave, AddressOf txt_Leave
            AddHandler txtx_Blacks_noofemployee_B.Enter, AddressOf txt_Enter
            AddHandler txtx_Blacks_noofemployee_B.KeyDown, AddressOf txt_KeyDown

            '--txtx_Blacks_noofpromotion_B--Blacks or African-American Promotions--
            Dim txtx_Blacks_noofpromotion_B As New TextBox()
            txtx_Blacks_noofpromotion_B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtx_Blacks_noofpromotion_B.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtx_Blacks_noofpromotion_B.ForeColor = System.Drawing.Color.Blue
            ' Promotion row: 23 + 22 = 45, level with the gender promotion cells at Y 45.
            txtx_Blacks_noofpromotion_B.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 5), (blockTopY_Label70 + blockHeight))
            txtx_Blacks_noofpromotion_B.MaxLength = 7
            ' The Name is the Promoted_ key, which mirrors the column this box reads its Text from
            ' two lines below.
            txtx_Blacks_noofpromotion_B.Name = "Promoted_BlackorAfricanAmerican_B_2"
            txtx_Blacks_noofpromotion_B.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 42, so Tab walks all six race employee boxes, 31 to 36, before it reaches
            ' this first race promotion box.
            txtx_Blacks_noofpromotion_B.TabIndex = 42
            txtx_Blacks_noofpromotion_B.Text = DRHiring.Item("Promoted_BlackorAfricanAmerican_B_2")
            txtx_Blacks_noofpromotion_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '--Leave Events--
            AddHandler txtx_Blacks_noofpromotion_B.Leave, AddressOf txt_Leave
            AddHandler txtx_Blacks_noofpromotion_B.Enter, AddressOf txt_Enter
            AddHandler txtx_Blacks_noofpromotion_B.KeyDown, AddressOf txt_KeyDown

            '--txtx_Hispanic_noofemployee_H--Hispanic or Latino Employees--
            Dim txtx_Hispanic_noofemployee_H As New TextBox()
            txtx_Hispanic_noofemployee_H.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtx_Hispanic_noofemployee_H.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtx_Hispanic_noofemployee_H.ForeColor = System.Drawing.Color.Blue
            ' 317 + 72*6 = 749 in the employee row at Y 23.
            txtx_Hispanic_noofemployee_H.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 6), blockTopY_Label70)
            txtx_Hispanic_noofemployee_H.MaxLength = 7
            txtx_Hispanic_noofemployee_H.Name = "Promotion_HispanicorLatino_H_2"
            txtx_Hispanic_noofemployee_H.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 32, the second race employee stop.
            txtx_Hispanic_noofemployee_H.TabIndex = 32
            txtx_Hispanic_noofemployee_H.Text = DRHiring.Item("Promotion_HispanicorLatino_H_2")
            txtx_Hispanic_noofemployee_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '--Leave Events--
            AddHandler txtx_Hispanic_noofemployee_H.Leave, AddressOf txt_Leave
            AddHandler txtx_Hispanic_noofemployee_H.Enter, AddressOf txt_Enter
            AddHandler txtx_Hispanic_noofemployee_H.KeyDown, AddressOf txt_KeyDown


            '--txtx_Hispanic_noofpromotion_H--Hispanic or Latino Promotions--
            Dim txtx_Hispanic_noofpromotion_H As New TextBox()
            txtx_Hispanic_noofpromotion_H.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtx_Hispanic_noofpromotion_H.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtx_Hispanic_noofpromotion_H.ForeColor = System.Drawing.Color.Blue
            ' 749, 45: the promotion row under the employee box.
            txtx_Hispanic_noofpromotion_H.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 6), (blockTopY_Label70 + blockHeight))
            txtx_Hispanic_noofpromotion_H.MaxLength = 7
            txtx_Hispanic_noofpromotion_H.Name = "Promoted_HispanicorLatino_H_2"
            txtx_Hispanic_noofpromotion_H.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 43, the second race promotion stop.
            txtx_Hispanic_noofpromotion_H.TabIndex = 43
            txtx_Hispanic_noofpromotion_H.Text = DRHiring.Item("Promoted_HispanicorLatino_H_2")
            txtx_Hispanic_noofpromotion_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '--Leave Events--
            AddHandler txtx_Hispanic_noofpromotion_H.Leave, AddressOf txt_Leave
            AddHandler txtx_Hispanic_noofpromotion_H.Enter, AddressOf txt_Enter
            AddHandler txtx_Hispanic_noofpromotion_H.KeyDown, AddressOf txt_KeyDown

            '--txtx_AsianPacificIslander_A--Asian or Pacific Islander Employees--
            Dim txtx_AsianPacificIslander_A As New TextBox()
            txtx_AsianPacificIslander_A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtx_AsianPacificIslander_A.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtx_AsianPacificIslander_A.ForeColor = System.Drawing.Color.Blue
            ' 317 + 72*7 = 821 at Y 23.
            txtx_AsianPacificIslander_A.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 7), blockTopY_Label70)
            txtx_AsianPacificIslander_A.MaxLength = 7
            txtx_AsianPacificIslander_A.Name = "Promotion_AsianPacificIslander_A_2"
            txtx_AsianPacificIslander_A.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 33.
            txtx_AsianPacificIslander_A.TabIndex = 33
            txtx_AsianPacificIslander_A.Text = DRHiring.Item("Promotion_AsianPacificIslander_A_2")
            txtx_AsianPacificIslander_A.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '--Leave Events--
            AddHandler txtx_AsianPacificIslander_A.Leave, AddressOf txt_Leave
            AddHandler txtx_AsianPacificIslander_A.Enter, AddressOf txt_Enter
            AddHandler txtx_AsianPacificIslander_A.KeyDown, AddressOf txt_KeyDown

            '--txtx_AsianPacificIslander_noofpromotion_A--Asian or Pacific Islander Promotions--
            Dim txtx_AsianPacificIslander_noofpromotion_A As New TextBox()
            txtx_AsianPacificIslander_noofpromotion_A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtx_AsianPacificIslander_noofpromotion_A.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtx_AsianPacificIslander_noofpromotion_A.ForeColor = System.Drawing.Color.Blue
            ' 821, 45 in the promotion row.
            txtx_AsianPacificIslander_noofpromotion_A.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 7), (blockTopY_Label70 + blockHeight))
            txtx_AsianPacificIslander_noofpromotion_A.MaxLength = 7
            txtx_AsianPacificIslander_noofpromotion_A.Name = "Promoted_AsianPacificIslander_A_2"
            txtx_AsianPacificIslander_noofpromotion_A.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 44.
            txtx_AsianPacificIslander_noofpromotion_A.TabIndex = 44
            txtx_AsianPacificIslander_noofpromotion_A.Text = DRHiring.Item("Promoted_AsianPacificIslander_A_2")
            txtx_AsianPacificIslander_noofpromotion_A.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '--Leave Events--
            AddHandler txtx_AsianPacificIslander_noofpromotion_A.Leave, AddressOf txt_Leave
            AddHandler txtx_AsianPacificIslander_noofpromotion_A.Enter, AddressOf txt_Enter
            AddHandler txtx_AsianPacificIslander_noofpromotion_A.KeyDown, AddressOf txt_KeyDown

            '--txtx_NativeHawaiian_noofpromotion_I--Native Hawaiian or Pacific Islander Employees--
            Dim txtx_NativeHawaiian_noofpromotion_I As New TextBox()
            txtx_NativeHawaiian_noofpromotion_I.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtx_NativeHawaiian_noofpromotion_I.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtx_NativeHawaiian_noofpromotion_I.ForeColor = System.Drawing.Color.Blue
            ' 317 + 72*8 = 893 at Y 23.
            txtx_NativeHawaiian_noofpromotion_I.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 8), blockTopY_Label70)
            txtx_NativeHawaiian_noofpromotion_I.MaxLength = 7
            txtx_NativeHawaiian_noofpromotion_I.Name = "Promotion_NativeHawaiian_I_2"
            txtx_NativeHawaiian_noofpromotion_I.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 34, among the race employee stops.
            txtx_NativeHawaiian_noofpromotion_I.TabIndex = 34
            txtx_NativeHawaiian_noofpromotion_I.Text = DRHiring.Item("Promotion_NativeHawaiian_I_2")
            txtx_NativeHawaiian_noofpromotion_I.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '--Leave Events--
            AddHandler txtx_NativeHawaiian_noofpromotion_I.Leave, AddressOf txt_Leave
            AddHandler txtx_NativeHawaiian_noofpromotion_I.Enter, AddressOf txt_Enter
            AddHandler txtx_NativeHawaiian_noofpromotion_I.KeyDown, AddressOf txt_KeyDown


            '--txtx_NativeHawaiian_noofpromotion_I_1--Native Hawaiian or Pacific Islander Promotions--
            Dim txtx_NativeHawaiian_noofpromotion_I_1 As New TextBox()
            txtx_NativeHawaiian_noofpromotion_I_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtx_NativeHawaiian_noofpromotion_I_1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtx_NativeHawaiian_noofpromotion_I_1.ForeColor = System.Drawing.Color.Blue
            ' 893, 45 in the promotion row.
            txtx_NativeHawaiian_noofpromotion_I_1.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 8), (blockTopY_Label70 + blockHeight))
            txtx_NativeHawaiian_noofpromotion_I_1.MaxLength = 7
            txtx_NativeHawaiian_noofpromotion_I_1.Name = "Promoted_NativeHawaiian_I_2"
            txtx_NativeHawaiian_noofpromotion_I_1.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 45, among the race promotion stops.
            txtx_NativeHawaiian_noofpromotion_I_1.TabIndex = 45
            txtx_NativeHawaiian_noofpromotion_I_1.Text = DRHiring.Item("Promoted_NativeHawaiian_I_2")
            txtx_NativeHawaiian_noofpromotion_I_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '--Leave Events--
            AddHandler txtx_NativeHawaiian_noofpromotion_I_1.Leave, AddressOf txt_Leave
            AddHandler txtx_NativeHawaiian_noofpromotion_I_1.Enter, AddressOf txt_Enter
            AddHandler txtx_NativeHawaiian_noofpromotion_I_1.KeyDown, AddressOf txt_KeyDown

            '--txtx_AmericanIndian_AlaskanNative_N--American Indian or Alaskan Native Employees--
            Dim txtx_AmericanIndian_AlaskanNative_N As New TextBox()
            txtx_AmericanIndian_AlaskanNative_N.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtx_AmericanIndian_AlaskanNative_N.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtx_AmericanIndian_AlaskanNative_N.ForeColor = System.Drawing.Color.Blue
            ' 317 + 72*9 = 965 at Y 23.
            txtx_AmericanIndian_AlaskanNative_N.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 9), blockTopY_Label70)
            txtx_AmericanIndian_AlaskanNative_N.MaxLength = 7
            txtx_AmericanIndian_AlaskanNative_N.Name = "Promotion_AmericanIndian_AlaskanNative_N_2"
            txtx_AmericanIndian_AlaskanNative_N.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 35.
            txtx_AmericanIndian_AlaskanNative_N.TabIndex = 35
            txtx_AmericanIndian_AlaskanNative_N.Text = DRHiring.Item("Promotion_AmericanIndian_AlaskanNative_N_2")
            txtx_AmericanIndian_AlaskanNative_N.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '-- Leave Events--
            AddHandler txtx_AmericanIndian_AlaskanNative_N.Leave, AddressOf txt_Leave
            AddHandler txtx_AmericanIndian_AlaskanNative_N.Enter, AddressOf txt_Enter
            AddHandler txtx_AmericanIndian_AlaskanNative_N.KeyDown, AddressOf txt_KeyDown

            '--txtx_AmericanIndian_AlaskanNative_N_1--American Indian or Alaskan Native Promotions--
            Dim txtx_AmericanIndian_AlaskanNative_N_1 As New TextBox()
            txtx_AmericanIndian_AlaskanNative_N_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtx_AmericanIndian_AlaskanNative_N_1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtx_AmericanIndian_AlaskanNative_N_1.ForeColor = System.Drawing.Color.Blue
            ' 965, 45.
            txtx_AmericanIndian_AlaskanNative_N_1.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 9), (blockTopY_Label70 + blockHeight))
            txtx_AmericanIndian_AlaskanNative_N_1.MaxLength = 7
            txtx_AmericanIndian_AlaskanNative_N_1.Name = "Promoted_AmericanIndian_AlaskanNative_N_2"
            txtx_AmericanIndian_AlaskanNative_N_1.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 46.
            txtx_AmericanIndian_AlaskanNative_N_1.TabIndex = 46
            txtx_AmericanIndian_AlaskanNative_N_1.Text = DRHiring.Item("Promoted_AmericanIndian_AlaskanNative_N_2")
            txtx_AmericanIndian_AlaskanNative_N_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '-- Leave Events--
            AddHandler txtx_AmericanIndian_AlaskanNative_N_1.Leave, AddressOf txt_Leave
            AddHandler txtx_AmericanIndian_AlaskanNative_N_1.Enter, AddressOf txt_Enter
            AddHandler txtx_AmericanIndian_AlaskanNative_N_1.KeyDown, AddressOf txt_KeyDown


            '--txtx_TwoorMoreRaces_T--Two or More Races Employees--
            Dim txtx_TwoorMoreRaces_T As New TextBox()
            txtx_TwoorMoreRaces_T.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtx_TwoorMoreRaces_T.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtx_TwoorMoreRaces_T.ForeColor = System.Drawing.Color.Blue
            ' 317 + 72*10 = 1037 at Y 23. With its width of 56 the box ends at 1093.
            txtx_TwoorMoreRaces_T.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 10), blockTopY_Label70)
            txtx_TwoorMoreRaces_T.MaxLength = 7
            txtx_TwoorMoreRaces_T.Name = "Promotion_TwoorMoreRaces_T_2"
            txtx_TwoorMoreRaces_T.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 36, the last race employee stop.
            txtx_TwoorMoreRaces_T.TabIndex = 36
            txtx_TwoorMoreRaces_T.Text = DRHiring.Item("Promotion_TwoorMoreRaces_T_2")
            txtx_TwoorMoreRaces_T.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '--Leave Events--
            AddHandler txtx_TwoorMoreRaces_T.Leave, AddressOf txt_Leave
            AddHandler txtx_TwoorMoreRaces_T.Enter, AddressOf txt_Enter
            AddHandler txtx_TwoorMoreRaces_T.KeyDown, AddressOf txt_KeyDown

            '--txtx_TwoorMoreRaces_T_1--Two or More Races Promotions--
            Dim txtx_TwoorMoreRaces_T_1 As New TextBox()
            txtx_TwoorMoreRaces_T_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtx_TwoorMoreRaces_T_1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtx_TwoorMoreRaces_T_1.ForeColor = System.Drawing.Color.Blue
            ' 1037, 45.
            txtx_TwoorMoreRaces_T_1.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 10), (blockTopY_Label70 + blockHeight))
            txtx_TwoorMoreRaces_T_1.MaxLength = 7
            txtx_TwoorMoreRaces_T_1.Name = "Promoted_TwoorMoreRaces_T_2"
            txtx_TwoorMoreRaces_T_1.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 47 is the highest TabIndex among the focusable boxes, so this is the last
            ' Tab stop on the panel.
            txtx_TwoorMoreRaces_T_1.TabIndex = 47
            txtx_TwoorMoreRaces_T_1.Text = DRHiring.Item("Promoted_TwoorMoreRaces_T_2")
            txtx_TwoorMoreRaces_T_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '-- Leave Events--
            AddHandler txtx_TwoorMoreRaces_T_1.Leave, AddressOf txt_Leave
            AddHandler txtx_TwoorMoreRaces_T_1.Enter, AddressOf txt_Enter
            AddHandler txtx_TwoorMoreRaces_T_1.KeyDown, AddressOf txt_KeyDown

            '--minorityemployee--Minority Column Data Cells for Total Section
            minorityemployee.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            minorityemployee.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 605, 23 in the Minority column, employee row.
            minorityemployee.Location = New System.Drawing.Point(605, 23)
            minorityemployee.Name = "minorityemployee"
            minorityemployee.Size = New System.Drawing.Size(56, 18)
            minorityemployee.TabIndex = 2
            ' Minority and non-minority counts load from their own columns. Nothing in this method
            ' checks that they add up to totalemployee.
            minorityemployee.Text = DRPromotionData.Item("minorityemployee")
            ' Minority counts are Fixed3D labels like the male and non-minority counts, but unlike
            ' those they carry the same Enter, Leave and KeyDown handlers as the entry boxes.
            minorityemployee.TextAlign = System.Drawing.ContentAlignment.TopCenter
            '-- Leave Events--
            AddHandler minorityemployee.Leave, AddressOf txt_Leave
            AddHandler minorityemployee.Enter, AddressOf txt_Enter
            AddHandler minorityemployee.KeyDown, AddressOf txt_KeyDown
            '--totalpromotion--Total Column of the Number of Promotions
            totalpromotion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            totalpromotion.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            totalpromotion.ForeColor = System.Drawing.Color.Blue
            ' The literal 317 equals GenderColumnX as currently set, so this box lines up under
            ' totalemployee.
            totalpromotion.Location = New System.Drawing.Point(317, 45)
            totalpromotion.MaxLength = 7
            totalpromotion.Name = "totalpromotion"
            totalpromotion.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 3 makes this the stop after femaleemployee.
            totalpromotion.TabIndex = 3
            ' This value feeds lbl_total_rateofpromotion through the row, and it feeds the six
            ' race standard deviation calls through this box's Text.
            totalpromotion.Text = DRPromotionData.Item("totalpromotion")
            totalpromotion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '--Leave Events--
            AddHandler totalpromotion.Leave, AddressOf txt_Leave
            AddHandler totalpromotion.Enter, AddressOf txt_Enter
            AddHandler totalpromotion.KeyDown, AddressOf txt_KeyDown
            '-- lbl_male_noofpromotion--Male Column of the Number of Promotions
            lbl_male_noofpromotion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_male_noofpromotion.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 389, 45: the male promotion count under the male employee count.
            lbl_male_noofpromotion.Location = New System.Drawing.Point(389, 45)
            lbl_male_noofpromotion.Name = "lbl_male_noofpromotion"
            lbl_male_noofpromotion.Size = New System.Drawing.Size(56, 18)
            lbl_male_noofpromotion.TabIndex = 267
            ' Male promotions come from malepromotion. Together with maleemployee, this column is
            ' the reference side of the female impact ratio, standard deviation and Fisher calls.
            lbl_male_noofpromotion.Text = DRPromotionData.Item("malepromotion")
            lbl_male_noofpromotion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '--femalepromotion--Female Column of the Number of Promotions
            femalepromotion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            femalepromotion.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            femalepromotion.ForeColor = System.Drawing.Color.Blue
            ' 461, 45 in the Female column.
            femalepromotion.Location = New System.Drawing.Point(461, 45)
            femalepromotion.MaxLength = 7
            femalepromotion.Name = "femalepromotion"
            femalepromotion.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 4 makes this the next stop after totalpromotion.
            femalepromotion.TabIndex = 4
            femalepromotion.Text = DRPromotionData.Item("femalepromotion")
            femalepromotion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '-- Leave Evens--
            AddHandler femalepromotion.Leave, AddressOf txt_Leave
            AddHandler femalepromotion.Enter, AddressOf txt_Enter
            AddHandler femalepromotion.KeyDown, AddressOf txt_KeyDown
            '--lbl_non_minority_noofpromotion-Non-Minority Column of the Number of Promotions
            lbl_non_minority_noofpromotion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_non_minority_noofpromotion.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 533, 45 in the Non-Minority column.
            lbl_non_minority_noofpromotion.Location = New System.Drawing.Point(533, 45)
            lbl_non_minority_noofpromotion.Name = "lbl_non_minority_noofpromotion"
            lbl_non_minority_noofpromotion.Size = New System.Drawing.Size(56, 18)
            lbl_non_minority_noofpromotion.TabIndex = 268
            lbl_non_minority_noofpromotion.Text = DRPromotionData.Item("nonminoritypromotion")
            lbl_non_minority_noofpromotion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '--minoritypromotion--Minority Column of the Number of Promotions
            minoritypromotion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            minoritypromotion.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 605, 45 in the Minority column.
            minoritypromotion.Location = New System.Drawing.Point(605, 45)
            minoritypromotion.Name = "minoritypromotion"
            minoritypromotion.Size = New System.Drawing.Size(56, 18)
            minoritypromotion.TabIndex = 5
            minoritypromotion.Text = DRPromotionData.Item("minoritypromotion")
            minoritypromotion.TextAlign = System.Drawing.ContentAlignment.TopCenter
            '--Leave Events--
            AddHandler minoritypromotion.Leave, AddressOf txt_Leave
            AddHandler minoritypromotion.Enter, AddressOf txt_Enter
            AddHandler minoritypromotion.KeyDown, AddressOf txt_KeyDown
            '-- lbl_male_promotionpercentage--Male % of the Promotion Pool
            lbl_male_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_male_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_male_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_male_promotionpercentage.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_male_promotionpercentage.ForeColor = System.Drawing.Color.Black
            ' Share row at 389, 67, level with Label41.
            lbl_male_promotionpercentage.Location = New System.Drawing.Point(389, 67)
            lbl_male_promotionpercentage.Name = "lbl_male_promotionpercentage"
            lbl_male_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_male_promotionpercentage.TabIndex = 229
            ' Percentage takes the whole first and the part second, here total employees then the
            ' group's employees. The total row has no share cell because its share of itself is
            ' not shown.
            lbl_male_promotionpercentage.Text = AAPFunctions.Percentage(CInt(DRPromotionData.Item("totalemployee")), CInt(DRPromotionData.Item("maleemployee")))
            lbl_male_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '-- lbl_female_promotionpercentage--Female % of the Promotion Pool
            lbl_female_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_female_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_female_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_female_promotionpercentage.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_female_promotionpercentage.ForeColor = System.Drawing.Color.Black
            lbl_female_promotionpercentage.Location = New System.Drawing.Point(461, 67)
            lbl_female_promotionpercentage.Name = "lbl_female_promotionpercentage"
            lbl_female_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_female_promotionpercentage.TabIndex = 230
            ' Female share: total employees first, female employees second, read straight from
            ' DRPromotionData, not from the boxes.
            lbl_female_promotionpercentage.Text = AAPFunctions.Percentage(CInt(DRPromotionData.Item("totalemployee")), CInt(DRPromotionData.Item("femaleemployee")))
            lbl_female_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '--lbl_nonminoritypromotionpercentage--Non-Minority % of the Promotion Pool
            lbl_nonminoritypromotionpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_nonminoritypromotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_nonminoritypromotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_nonminoritypromotionpercentage.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_nonminoritypromotionpercentage.ForeColor = System.Drawing.Color.Black
            lbl_nonminoritypromotionpercentage.Location = New System.Drawing.Point(533, 67)
            lbl_nonminoritypromotionpercentage.Name = "lbl_nonminoritypromotionpercentage"
            lbl_nonminoritypromotionpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_nonminoritypromotionpercentage.TabIndex = 231
            ' Non-minority share, with the same argument order as the male and female shares.
            lbl_nonminoritypromotionpercentage.Text = AAPFunctions.Percentage(CInt(DRPromotionData.Item("totalemployee")), CInt(DRPromotionData.Item("nonminorityemployee")))
            lbl_nonminoritypromotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '--lbl_minoritypromotionpercentage--Minority % of the Promotion Pool
            lbl_minoritypromotionpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_minoritypromotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_minoritypromotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_minoritypromotionpercentage.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_minoritypromotionpercentage.ForeColor = System.Drawing.Color.Black
            lbl_minoritypromotionpercentage.Location = New System.Drawing.Point(605, 67)
            lbl_minoritypromotionpercentage.Name = "lbl_minoritypromotionpercentage"
            lbl_minoritypromotionpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_minoritypromotionpercentage.TabIndex = 232
            ' Minority share. The denominator is again the job group total, not non-minority plus
            ' minority.
            lbl_minoritypromotionpercentage.Text = AAPFunctions.Percentage(CInt(DRPromotionData.Item("totalemployee")), CInt(DRPromotionData.Item("minorityemployee")))
            lbl_minoritypromotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '--lbl_total_rateofpromotion--Total Rate of Promotion
            lbl_total_rateofpromotion.BackColor = System.Drawing.SystemColors.Control
            lbl_total_rateofpromotion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_total_rateofpromotion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_total_rateofpromotion.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_total_rateofpromotion.ForeColor = System.Drawing.Color.Black
            lbl_total_rateofpromotion.Location = New System.Drawing.Point(317, 90)
            lbl_total_rateofpromotion.Name = "lbl_total_rateofpromotion"
            lbl_total_rateofpromotion.Size = New System.Drawing.Size(56, 18)
            lbl_total_rateofpromotion.TabIndex = 234
            ' RateofSubmission takes employees first and promotions second, for the total and for
            ' every group. CInt throws on DBNull or text that is not a number. For a fractional
            ' value it rounds half to even, so 2.5 becomes 2.
            lbl_total_rateofpromotion.Text = AAPFunctions.RateofSubmission(CInt(DRPromotionData.Item("totalemployee")), CInt(DRPromotionData.Item("totalpromotion")))
            lbl_total_rateofpromotion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '-- lbl_male_rateofpromotion--Male Rate of Promotions
            lbl_male_rateofpromotion.BackColor = System.Drawing.SystemColors.Control
            lbl_male_rateofpromotion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_male_rateofpromotion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_male_rateofpromotion.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_male_rateofpromotion.ForeColor = System.Drawing.Color.Black
            lbl_male_rateofpromotion.Location = New System.Drawing.Point(389, 90)
            lbl_male_rateofpromotion.Name = "lbl_male_rateofpromotion"
            lbl_male_rateofpromotion.Size = New System.Drawing.Size(56, 18)
            lbl_male_rateofpromotion.TabIndex = 235
            ' Male rate: maleemployee, then malepromotion, both read from the row.
            lbl_male_rateofpromotion.Text = AAPFunctions.RateofSubmission(CInt(DRPromotionData.Item("maleemployee")), CInt(DRPromotionData.Item("malepromotion")))
            lbl_male_rateofpromotion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '--lbl_femalerateofpromotion--Female Rate of Promotions
            lbl_femalerateofpromotion.BackColor = System.Drawing.SystemColors.Control
            lbl_femalerateofpromotion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_femalerateofpromotion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_femalerateofpromotion.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_femalerateofpromotion.ForeColor = System.Drawing.Color.Black
            lbl_femalerateofpromotion.Location = New System.Drawing.Point(461, 90)
            lbl_femalerateofpromotion.Name = "lbl_femalerateofpromotion"
            lbl_femalerateofpromotion.Size = New System.Drawing.Size(56, 18)
            lbl_femalerateofpromotion.TabIndex = 236
            ' Female rate: femaleemployee, then femalepromotion.
            lbl_femalerateofpromotion.Text = AAPFunctions.RateofSubmission(CInt(DRPromotionData.Item("femaleemployee")), CInt(DRPromotionData.Item("femalepromotion")))
            lbl_femalerateofpromotion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '-- lbl_nonminorityrateofpromotion--Non-Minority Rate of Promotions
            lbl_nonminorityrateofpromotion.BackColor = System.Drawing.SystemColors.Control
            lbl_nonminorityrateofpromotion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_nonminorityrateofpromotion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_nonminorityrateofpromotion.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_nonminorityrateofpromotion.ForeColor = System.Drawing.Color.Black
            lbl_nonminorityrateofpromotion.Location = New System.Drawing.Point(533, 90)
            lbl_nonminorityrateofpromotion.Name = "lbl_nonminorityrateofpromotion"
            lbl_nonminorityrateofpromotion.Size = New System.Drawing.Size(56, 18)
            lbl_nonminorityrateofpromotion.TabIndex = 237
            ' Non-minority rate: nonminorityemployee, then nonminoritypromotion.
            lbl_nonminorityrateofpromotion.Text = AAPFunctions.RateofSubmission(CInt(DRPromotionData.Item("nonminorityemployee")), CInt(DRPromotionData.Item("nonminoritypromotion")))
            lbl_nonminorityrateofpromotion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '-- lbl_minorityrateofpromotion--Minority Rate of Promotions
            lbl_minorityrateofpromotion.BackColor = System.Drawing.SystemColors.Control
            lbl_minorityrateofpromotion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_minorityrateofpromotion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_minorityrateofpromotion.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_minorityrateofpromotion.ForeColor = System.Drawing.Color.Black
            lbl_minorityrateofpromotion.Location = New System.Drawing.Point(605, 90)
            lbl_minorityrateofpromotion.Name = "lbl_minorityrateofpromotion"
            lbl_minorityrateofpromotion.Size = New System.Drawing.Size(56, 18)
            lbl_minorityrateofpromotion.TabIndex = 238
            ' Minority rate: minorityemployee, then minoritypromotion.
            lbl_minorityrateofpromotion.Text = AAPFunctions.RateofSubmission(CInt(DRPromotionData.Item("minorityemployee")), CInt(DRPromotionData.Item("minoritypromotion")))
            lbl_minorityrateofpromotion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '-- lbl_impact_ratio_1--Female Impact Ratio
            lbl_impact_ratio_1.BackColor = System.Drawing.SystemColors.Control
            lbl_impact_ratio_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_impact_ratio_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_impact_ratio_1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_impact_ratio_1.ForeColor = System.Drawing.Color.Black
            ' Impact ratio cells exist only in the Female column at 461 and the Minority column at
            ' 605. No impact ratio cell is built at 389 or 533.
            lbl_impact_ratio_1.Location = New System.Drawing.Point(461, 112)
            lbl_impact_ratio_1.Name = "lbl_impact_ratio_1"
            lbl_impact_ratio_1.Size = New System.Drawing.Size(56, 18)
            lbl_impact_ratio_1.TabIndex = 252
            ' ImpactRatio's order is reference employees, group employees, reference promotions,
            ' group promotions. For gender, male is the reference and female the group; swapping
            ' the pairs swaps the roles.
            lbl_impact_ratio_1.Text = AAPFunctions.ImpactRatio(CInt(DRPromotionData.Item("maleemployee")), CInt(DRPromotionData.Item("femaleemployee")), CInt(DRPromotionData.Item("malepromotion")), CInt(DRPromotionData.Item("femalepromotion")))
            lbl_impact_ratio_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' The handler is attached after the first Text is assigned, so the initial value does
            ' not raise TextChanged. The starting colour comes from the explicit Change_Color
            ' calls at the end of the method. Any cell that moves its handler above its Text
            ' assignment would get coloured twice.
            AddHandler lbl_impact_ratio_1.TextChanged, AddressOf lbl_impact_ratio_TextChanged
            '-- lbl_impact_ratio_2--Minority Impact Ratio
            lbl_impact_ratio_2.BackColor = System.Drawing.SystemColors.Control
            lbl_impact_ratio_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_impact_ratio_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_impact_ratio_2.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_impact_ratio_2.ForeColor = System.Drawing.Color.Black
            ' Minority impact ratio at 605, 112.
            lbl_impact_ratio_2.Location = New System.Drawing.Point(605, 112)
            lbl_impact_ratio_2.Name = "lbl_impact_ratio_2"
            lbl_impact_ratio_2.Size = New System.Drawing.Size(56, 18)
            lbl_impact_ratio_2.TabIndex = 244
            ' For minority status, non-minority is the reference and minority the group, in the
            ' same argument order as the female ratio.
            lbl_impact_ratio_2.Text = AAPFunctions.ImpactRatio(CInt(DRPromotionData.Item("nonminorityemployee")), CInt(DRPromotionData.Item("minorityemployee")), CInt(DRPromotionData.Item("nonminoritypromotion")), CInt(DRPromotionData.Item("minoritypromotion")))
            lbl_impact_ratio_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' lbl_impact_ratio_TextChanged serves every impact ratio label on the tab. This second
            ' gender one also gets it after its Text has been set.
            AddHandler lbl_impact_ratio_2.TextChanged, AddressOf lbl_impact_ratio_TextChanged
            '-- lbl_standarddeviation_1--Number of Standard Deviations Female
            lbl_standarddeviation_1.BackColor = System.Drawing.SystemColors.Control
            lbl_standarddeviation_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_standarddeviation_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_standarddeviation_1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_standarddeviation_1.ForeColor = System.Drawing.Color.Black
            ' Female standard deviation cell at 461, 134.
            lbl_standarddeviation_1.Location = New System.Drawing.Point(461, 134)
            lbl_standarddeviation_1.Name = "lbl_standarddeviation_1"
            lbl_standarddeviation_1.Size = New System.Drawing.Size(56, 18)
            lbl_standarddeviation_1.TabIndex = 265
            ' TwoStandardDeviationTest's order is total employees, reference employees, group
            ' employees, total promotions, reference promotions, group promotions. The totals are
            ' the whole job group, not the sum of the two groups passed.
            lbl_standarddeviation_1.Text = AAPFunctions.TwoStandardDeviationTest(CInt(DRPromotionData.Item("totalemployee")), CInt(DRPromotionData.Item("maleemployee")), CInt(DRPromotionData.Item("femaleemployee")), CInt(DRPromotionData.Item("totalpromotion")), CInt(DRPromotionData.Item("malepromotion")), CInt(DRPromotionData.Item("femalepromotion")))
            lbl_standarddeviation_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '-- lbl_standarddeviation_2--Number of Standard Deviations Minority
            lbl_standarddeviation_2.BackColor = System.Drawing.SystemColors.Control
            lbl_standarddeviation_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_standarddeviation_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_standarddeviation_2.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_standarddeviation_2.ForeColor = System.Drawing.Color.Black
            ' Minority standard deviation cell at 605, 134.
            lbl_standarddeviation_2.Location = New System.Drawing.Point(605, 134)
            lbl_standarddeviation_2.Name = "lbl_standarddeviation_2"
            lbl_standarddeviation_2.Size = New System.Drawing.Size(56, 18)
            lbl_standarddeviation_2.TabIndex = 264
            ' This uses the whole job group totals, with non-minority as the reference and
            ' minority as the group, for both employees and promotions.
            lbl_standarddeviation_2.Text = AAPFunctions.TwoStandardDeviationTest(CInt(DRPromotionData.Item("totalemployee")), CInt(DRPromotionData.Item("nonminorityemployee")), CInt(DRPromotionData.Item("minorityemployee")), CInt(DRPromotionData.Item("totalpromotion")), CInt(DRPromotionData.Item("nonminoritypromotion")), CInt(DRPromotionData.Item("minoritypromotion")))

            lbl_standarddeviation_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter


            '----Fisher Exact Test----
            '--- lbl_Female_FisherExactTest --- Female Fisher Exact Test 
            lbl_FemaleFisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_FemaleFisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_FemaleFisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_FemaleFisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Female Fisher cell at 461, 156.
            lbl_FemaleFisherExactTest.Location = New System.Drawing.Point(461, 156)
            ' The Name string is lbl_Female_FisherExactTest, which differs from the variable name
            ' lbl_FemaleFisherExactTest. A lookup by Name must use the string set here.
            lbl_FemaleFisherExactTest.Name = "lbl_Female_FisherExactTest"
            lbl_FemaleFisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_FemaleFisherExactTest.TabIndex = 400
            ' The Fisher call takes the finished Text of the impact ratio and standard deviation
            ' labels, so both must be assigned first. Changing how those labels format their text
            ' changes what this call receives. Only the female test passes True; the minority test
            ' and all six race tests pass False.
            lbl_FemaleFisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(CInt(DRPromotionData.Item("totalemployee")), CInt(DRPromotionData.Item("maleemployee")), CInt(DRPromotionData.Item("femaleemployee")), CInt(DRPromotionData.Item("malepromotion")), CInt(DRPromotionData.Item("femalepromotion")), lbl_impact_ratio_1.Text, lbl_standarddeviation_1.Text, True)
            lbl_FemaleFisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '--- lbl_Min_FisherExactTest --- Minority Fisher Exact Test 
            lbl_MinFisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_MinFisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_MinFisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_MinFisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Minority Fisher cell at 605, 156.
            lbl_MinFisherExactTest.Location = New System.Drawing.Point(605, 156)
            ' As with the female cell, the Name string lbl_Min_FisherExactTest differs from the
            ' variable name.
            lbl_MinFisherExactTest.Name = "lbl_Min_FisherExactTest"
            lbl_MinFisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_MinFisherExactTest.TabIndex = 401
            ' Same argument order as the female test: total employees, reference employees, group
            ' employees, reference promotions, group promotions, then the two result texts and the
            ' flag.
            lbl_MinFisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(CInt(DRPromotionData.Item("totalemployee")), CInt(DRPromotionData.Item("nonminorityemployee")), CInt(DRPromotionData.Item("minorityemployee")), CInt(DRPromotionData.Item("nonminoritypromotion")), CInt(DRPromotionData.Item("minoritypromotion")), lbl_impact_ratio_2.Text, lbl_standarddeviation_2.Text, False)
            lbl_MinFisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '----- BLACKS OR AFRICAN-AMERICAN Impact Analysis -----
            Dim lbl_Blacks_promotionpercentage As New Label
            Dim lbl_Blacks_Rt As New Label
            Dim lbl_Blacks_ImpctRatio As New Label
            Dim lbl_Blacks_StdDev As New Label
            Dim lbl_Blacks_FisherExactTest As New Label

            '-- lbl_Blacks_promotionpercentage --- % of Group in Promotion Pool --- 
            lbl_Blacks_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_Blacks_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Blacks_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Blacks_promotionpercentage.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Share row: 23 + 22*2 = 67, level with the gender share cells.
            lbl_Blacks_promotionpercentage.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 5), (blockTopY_Label70 + (blockHeight * 2)))
            ' Share row for k = 5: X 677, Y 67.
            lbl_Blacks_promotionpercentage.Name = "lbl_Blacks_promotionpercentage"
            lbl_Blacks_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_Blacks_promotionpercentage.TabIndex = 285
            ' Race shares divide a DRHiring count by the total from DRPromotionData. The two rows
            ' must describe the same job group, or the race cells compare counts from different
            ' pools. The Text values are read back here rather than the rows, and at this point
            ' they still hold exactly what was loaded above.
            lbl_Blacks_promotionpercentage.Text = AAPFunctions.Percentage(CInt(totalemployee.Text), CInt(txtx_Blacks_noofemployee_B.Text))
            lbl_Blacks_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '-- lbl_Blacks_Rt --- Rate of Promotion --- 
            lbl_Blacks_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_Blacks_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Blacks_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Blacks_Rt.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Rate row: 23 + 22*3 = 89 at X 677.
            lbl_Blacks_Rt.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 5), (blockTopY_Label70 + (blockHeight * 3)))
            lbl_Blacks_Rt.Name = "lbl_Blacks_Rt"
            lbl_Blacks_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_Blacks_Rt.TabIndex = 289
            ' Employees come from this column's employee box and promotions from its promotion
            ' box. Both still hold the texts loaded from DRHiring.
            lbl_Blacks_Rt.Text = AAPFunctions.RateofSubmission(CInt(txtx_Blacks_noofemployee_B.Text), CInt(txtx_Blacks_noofpromotion_B.Text))
            lbl_Blacks_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter


            '-- lbl_Blacks_ImpctRatio --- Impact Ratio --- 
            lbl_Blacks_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_Blacks_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Blacks_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Blacks_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Impact ratio row: 23 + 22*4 = 111.
            lbl_Blacks_ImpctRatio.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 5), (blockTopY_Label70 + (blockHeight * 4)))
            lbl_Blacks_ImpctRatio.Name = "lbl_Blacks_ImpctRatio"
            lbl_Blacks_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_Blacks_ImpctRatio.TabIndex = 294
            ' Each race is measured against non-minority counts, so lbl_non_minoritynoofemployee
            ' and lbl_non_minority_noofpromotion must be filled before any race cell is computed.
            lbl_Blacks_ImpctRatio.Text = AAPFunctions.ImpactRatio(CInt(lbl_non_minoritynoofemployee.Text), CInt(txtx_Blacks_noofemployee_B.Text), CInt(lbl_non_minority_noofpromotion.Text), CInt(txtx_Blacks_noofpromotion_B.Text))
            lbl_Blacks_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' The six race impact ratio labels join the two gender ones on
            ' lbl_impact_ratio_TextChanged, eight in all. Each is hooked up only after its first
            ' Text is set.
            AddHandler lbl_Blacks_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged


            '-- lbl_Blacks_StdDev --- Number of Standard Deviations --- 
            lbl_Blacks_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_Blacks_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Blacks_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Blacks_StdDev.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Standard deviation row: 23 + 22*5 = 133.
            lbl_Blacks_StdDev.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 5), (blockTopY_Label70 + (blockHeight * 5)))
            lbl_Blacks_StdDev.Name = "lbl_Blacks_StdDev"
            lbl_Blacks_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_Blacks_StdDev.TabIndex = 295
            ' Standard deviations use the whole job group totals, with non-minority as the
            ' reference and the race as the group. This matches the argument order of the minority
            ' test above.
            lbl_Blacks_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(CInt(totalemployee.Text), CInt(lbl_non_minoritynoofemployee.Text), CInt(txtx_Blacks_noofemployee_B.Text), CInt(totalpromotion.Text), CInt(lbl_non_minority_noofpromotion.Text), CInt(txtx_Blacks_noofpromotion_B.Text))

            lbl_Blacks_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '-- lbl_Blacks_FisherExactTest --- Fisher Exact Test --- 
            lbl_Blacks_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_Blacks_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Blacks_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Blacks_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Fisher row: 23 + 22*6 = 155.
            lbl_Blacks_FisherExactTest.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 5), (blockTopY_Label70 + (blockHeight * 6)))
            lbl_Blacks_FisherExactTest.Name = "lbl_Blacks_FisherExactTest"
            lbl_Blacks_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_Blacks_FisherExactTest.TabIndex = 400
            ' The race's own impact ratio and standard deviation texts feed this call, so those
            ' two labels must be set first.
            lbl_Blacks_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(CInt(totalemployee.Text), CInt(lbl_non_minoritynoofemployee.Text), CInt(txtx_Blacks_noofemployee_B.Text), CInt(lbl_non_minority_noofpromotion.Text), CInt(txtx_Blacks_noofpromotion_B.Text), lbl_Blacks_ImpctRatio.Text, lbl_Blacks_StdDev.Text, False)
            lbl_Blacks_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '----- HISPANIC OR LATINO Impact Analysis -----
            Dim lbl_Hisp_promotionpercentage As New Label
            Dim lbl_Hisp_Rt As New Label
            Dim lbl_Hisp_ImpctRatio As New Label
            Dim lbl_Hisp_StdDev As New Label
            Dim lbl_Hisp_FisherExactTest As New Label

            '-- lbl_Hisp_promotionpercentage --- % of Group in Promotion Pool --- 
            lbl_Hisp_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_Hisp_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hisp_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hisp_promotionpercentage.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 749, 67 for the share.
            lbl_Hisp_promotionpercentage.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 6), (blockTopY_Label70 + (blockHeight * 2)))
            lbl_Hisp_promotionpercentage.Name = "lbl_Hisp_promotionpercentage"
            lbl_Hisp_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_Hisp_promotionpercentage.TabIndex = 285
            ' Share for this column: the job group total from totalemployee over the H employee
            ' box.
            lbl_Hisp_promotionpercentage.Text = AAPFunctions.Percentage(CInt(totalemployee.Text), CInt(txtx_Hispanic_noofemployee_H.Text))
            lbl_Hisp_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '-- lbl_Hisp_Rt --- Rate of Promotion --- 
            lbl_Hisp_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_Hisp_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hisp_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hisp_Rt.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 749, 89 for the rate.
            lbl_Hisp_Rt.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 6), (blockTopY_Label70 + (blockHeight * 3)))
            lbl_Hisp_Rt.Name = "lbl_Hisp_Rt"
            lbl_Hisp_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_Hisp_Rt.TabIndex = 289
            ' Rate from the H employee box and the H promotion box, in that order.
            lbl_Hisp_Rt.Text = AAPFunctions.RateofSubmission(CInt(txtx_Hispanic_noofemployee_H.Text), CInt(txtx_Hispanic_noofpromotion_H.Text))
            lbl_Hisp_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter


            '-- lbl_Hisp_ImpctRatio --- Impact Ratio --- 
            lbl_Hisp_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_Hisp_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hisp_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hisp_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 749, 111 for the impact ratio.
            lbl_Hisp_ImpctRatio.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 6), (blockTopY_Label70 + (blockHeight * 4)))
            lbl_Hisp_ImpctRatio.Name = "lbl_Hisp_ImpctRatio"
            lbl_Hisp_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_Hisp_ImpctRatio.TabIndex = 294
            ' Impact ratio with non-minority as the reference, in the same order as the first race
            ' column.
            lbl_Hisp_ImpctRatio.Text = AAPFunctions.ImpactRatio(CInt(lbl_non_minoritynoofemployee.Text), CInt(txtx_Hispanic_noofemployee_H.Text), CInt(lbl_non_minority_noofpromotion.Text), CInt(txtx_Hispanic_noofpromotion_H.Text))
            lbl_Hisp_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Same TextChanged handler as the other impact ratio labels, added after the Text.
            AddHandler lbl_Hisp_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            '-- lbl_Hisp_StdDev --- Number of Standard Deviations --- 
            lbl_Hisp_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_Hisp_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hisp_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hisp_StdDev.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 749, 133 for standard deviations.
            lbl_Hisp_StdDev.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 6), (blockTopY_Label70 + (blockHeight * 5)))
            lbl_Hisp_StdDev.Name = "lbl_Hisp_StdDev"
            lbl_Hisp_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_Hisp_StdDev.TabIndex = 295
            ' Standard deviations use the job group totals, the non-minority reference and the H
            ' boxes.
            lbl_Hisp_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(CInt(totalemployee.Text), CInt(lbl_non_minoritynoofemployee.Text), CInt(txtx_Hispanic_noofemployee_H.Text), CInt(totalpromotion.Text), CInt(lbl_non_minority_noofpromotion.Text), CInt(txtx_Hispanic_noofpromotion_H.Text))

            lbl_Hisp_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '-- lbl_Hisp_FisherExactTest --- Fisher Exact Test --- 
            lbl_Hisp_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_Hisp_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hisp_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hisp_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 749, 155 for the Fisher cell.
            lbl_Hisp_FisherExactTest.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 6), (blockTopY_Label70 + (blockHeight * 6)))
            lbl_Hisp_FisherExactTest.Name = "lbl_Hisp_FisherExactTest"
            lbl_Hisp_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_Hisp_FisherExactTest.TabIndex = 400
            ' The impact ratio and standard deviation texts passed here are the ones set just
            ' above for this column.
            lbl_Hisp_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(CInt(totalemployee.Text), CInt(lbl_non_minoritynoofemployee.Text), CInt(txtx_Hispanic_noofemployee_H.Text), CInt(lbl_non_minority_noofpromotion.Text), CInt(txtx_Hispanic_noofpromotion_H.Text), lbl_Hisp_ImpctRatio.Text, lbl_Hisp_StdDev.Text, False)
            lbl_Hisp_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '----- ASIAN OR PACIFIC ISLANDER Impact Analysis -----
            Dim lbl_AsianPI_promotionpercentage As New Label
            Dim lbl_AsianPI_Rt As New Label
            Dim lbl_AsianPI_ImpctRatio As New Label
            Dim lbl_AsianPI_StdDev As New Label
            Dim lbl_AsianPI_FisherExactTest As New Label

            '-- lbl_AsianPI_promotionpercentage --- % of Group in Promotion Pool --- 
            lbl_AsianPI_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_AsianPI_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_AsianPI_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_AsianPI_promotionpercentage.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 821, 67 for the share.
            lbl_AsianPI_promotionpercentage.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 7), (blockTopY_Label70 + (blockHeight * 2)))
            lbl_AsianPI_promotionpercentage.Name = "lbl_AsianPI_promotionpercentage"
            lbl_AsianPI_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_AsianPI_promotionpercentage.TabIndex = 285
            ' The share uses txtx_AsianPacificIslander_A, the employee box at Y 23.
            lbl_AsianPI_promotionpercentage.Text = AAPFunctions.Percentage(CInt(totalemployee.Text), CInt(txtx_AsianPacificIslander_A.Text))
            lbl_AsianPI_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '-- lbl_AsianPI_Rt --- Rate of Promotion --- 
            lbl_AsianPI_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_AsianPI_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_AsianPI_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_AsianPI_Rt.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 821, 89 for the rate.
            lbl_AsianPI_Rt.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 7), (blockTopY_Label70 + (blockHeight * 3)))
            lbl_AsianPI_Rt.Name = "lbl_AsianPI_Rt"
            lbl_AsianPI_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_AsianPI_Rt.TabIndex = 289
            ' Rate: the _A employee box first, then the noofpromotion_A box.
            lbl_AsianPI_Rt.Text = AAPFunctions.RateofSubmission(CInt(txtx_AsianPacificIslander_A.Text), CInt(txtx_AsianPacificIslander_noofpromotion_A.Text))
            lbl_AsianPI_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter


            '-- lbl_AsianPI_ImpctRatio --- Impact Ratio --- 
            lbl_AsianPI_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_AsianPI_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_AsianPI_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_AsianPI_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 821, 111 for the impact ratio.
            lbl_AsianPI_ImpctRatio.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 7), (blockTopY_Label70 + (blockHeight * 4)))
            lbl_AsianPI_ImpctRatio.Name = "lbl_AsianPI_ImpctRatio"
            lbl_AsianPI_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_AsianPI_ImpctRatio.TabIndex = 294
            ' Impact ratio: non-minority employees, _A employees, non-minority promotions,
            ' noofpromotion_A promotions.
            lbl_AsianPI_ImpctRatio.Text = AAPFunctions.ImpactRatio(CInt(lbl_non_minoritynoofemployee.Text), CInt(txtx_AsianPacificIslander_A.Text), CInt(lbl_non_minority_noofpromotion.Text), CInt(txtx_AsianPacificIslander_noofpromotion_A.Text))
            lbl_AsianPI_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' This column's impact ratio label also gets the shared TextChanged handler after its
            ' Text.
            AddHandler lbl_AsianPI_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            '-- lbl_AsianPI_StdDev --- Number of Standard Deviations --- 
            lbl_AsianPI_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_AsianPI_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_AsianPI_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_AsianPI_StdDev.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 821, 133 for standard deviations.
            lbl_AsianPI_StdDev.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 7), (blockTopY_Label70 + (blockHeight * 5)))
            lbl_AsianPI_StdDev.Name = "lbl_AsianPI_StdDev"
            lbl_AsianPI_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_AsianPI_StdDev.TabIndex = 295
            ' Standard deviations with the job group totals, the non-minority reference and this
            ' column's two boxes.
            lbl_AsianPI_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(CInt(totalemployee.Text), CInt(lbl_non_minoritynoofemployee.Text), CInt(txtx_AsianPacificIslander_A.Text), CInt(totalpromotion.Text), CInt(lbl_non_minority_noofpromotion.Text), CInt(txtx_AsianPacificIslander_noofpromotion_A.Text))

            lbl_AsianPI_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '-- lbl_AsianPI_FisherExactTest --- Fisher Exact Test --- 
            lbl_AsianPI_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_AsianPI_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_AsianPI_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_AsianPI_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 821, 155 for the Fisher cell.
            lbl_AsianPI_FisherExactTest.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 7), (blockTopY_Label70 + (blockHeight * 6)))
            lbl_AsianPI_FisherExactTest.Name = "lbl_AsianPI_FisherExactTest"
            lbl_AsianPI_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_AsianPI_FisherExactTest.TabIndex = 400
            ' The Fisher call reads this column's impact ratio and standard deviation labels, so
            ' those two must be set before it.
            lbl_AsianPI_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(CInt(totalemployee.Text), CInt(lbl_non_minoritynoofemployee.Text), CInt(txtx_AsianPacificIslander_A.Text), CInt(lbl_non_minority_noofpromotion.Text), CInt(txtx_AsianPacificIslander_noofpromotion_A.Text), lbl_AsianPI_ImpctRatio.Text, lbl_AsianPI_StdDev.Text, False)
            lbl_AsianPI_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter


            '----- NATIVE HAWAIIAN OR PACIFIC ISLANDER Impact Analysis -----
            Dim lbl_NativeHawaiian_promotionpercentage As New Label
            Dim lbl_NativeHawaiian_Rt As New Label
            Dim lbl_NativeHawaiian_ImpctRatio As New Label
            Dim lbl_NativeHawaiian_StdDev As New Label
            Dim lbl_NativeHawaiian_FisherExactTest As New Label

            '-- lbl_NativeHawaiian_promotionpercentage --- % of Group in Promotion Pool --- 
            lbl_NativeHawaiian_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_promotionpercentage.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 893, 67 for the share.
            lbl_NativeHawaiian_promotionpercentage.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 8), (blockTopY_Label70 + (blockHeight * 2)))
            lbl_NativeHawaiian_promotionpercentage.Name = "lbl_NativeHawaiian_promotionpercentage"
            lbl_NativeHawaiian_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_promotionpercentage.TabIndex = 285
            ' The Native Hawaiian share uses the _I box, which holds employees; see the box's
            ' declaration.
            lbl_NativeHawaiian_promotionpercentage.Text = AAPFunctions.Percentage(CInt(totalemployee.Text), CInt(txtx_NativeHawaiian_noofpromotion_I.Text))
            lbl_NativeHawaiian_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '-- lbl_NativeHawaiian_Rt --- Rate of Promotion --- 
            lbl_NativeHawaiian_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_Rt.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 893, 89 for the rate.
            lbl_NativeHawaiian_Rt.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 8), (blockTopY_Label70 + (blockHeight * 3)))
            lbl_NativeHawaiian_Rt.Name = "lbl_NativeHawaiian_Rt"
            lbl_NativeHawaiian_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_Rt.TabIndex = 289
            ' Employees come from the _I box and promotions from the _I_1 box. The same pair feeds
            ' the impact ratio, standard deviation and Fisher cells below.
            lbl_NativeHawaiian_Rt.Text = AAPFunctions.RateofSubmission(CInt(txtx_NativeHawaiian_noofpromotion_I.Text), CInt(txtx_NativeHawaiian_noofpromotion_I_1.Text))
            lbl_NativeHawaiian_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter


            '-- lbl_NativeHawaiian_ImpctRatio --- Impact Ratio --- 
            lbl_NativeHawaiian_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 893, 111 for the impact ratio.
            lbl_NativeHawaiian_ImpctRatio.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 8), (blockTopY_Label70 + (blockHeight * 4)))
            lbl_NativeHawaiian_ImpctRatio.Name = "lbl_NativeHawaiian_ImpctRatio"
            lbl_NativeHawaiian_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_ImpctRatio.TabIndex = 294
            ' Impact ratio with the _I box as the group's employees and the _I_1 box as its
            ' promotions.
            lbl_NativeHawaiian_ImpctRatio.Text = AAPFunctions.ImpactRatio(CInt(lbl_non_minoritynoofemployee.Text), CInt(txtx_NativeHawaiian_noofpromotion_I.Text), CInt(lbl_non_minority_noofpromotion.Text), CInt(txtx_NativeHawaiian_noofpromotion_I_1.Text))
            lbl_NativeHawaiian_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Shared TextChanged handler, added after the Text like the others.
            AddHandler lbl_NativeHawaiian_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            '-- lbl_NativeHawaiian_StdDev --- Number of Standard Deviations --- 
            lbl_NativeHawaiian_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_StdDev.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 893, 133 for standard deviations.
            lbl_NativeHawaiian_StdDev.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 8), (blockTopY_Label70 + (blockHeight * 5)))
            lbl_NativeHawaiian_StdDev.Name = "lbl_NativeHawaiian_StdDev"
            lbl_NativeHawaiian_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_StdDev.TabIndex = 295
            ' Standard deviations with the _I box for employees and the _I_1 box for promotions,
            ' after the job group totals and the non-minority reference.
            lbl_NativeHawaiian_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(CInt(totalemployee.Text), CInt(lbl_non_minoritynoofemployee.Text), CInt(txtx_NativeHawaiian_noofpromotion_I.Text), CInt(totalpromotion.Text), CInt(lbl_non_minority_noofpromotion.Text), CInt(txtx_NativeHawaiian_noofpromotion_I_1.Text))

            lbl_NativeHawaiian_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '-- lbl_NativeHawaiian_FisherExactTest --- Fisher Exact Test --- 
            lbl_NativeHawaiian_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 893, 155 for the Fisher cell.
            lbl_NativeHawaiian_FisherExactTest.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 8), (blockTopY_Label70 + (blockHeight * 6)))
            lbl_NativeHawaiian_FisherExactTest.Name = "lbl_NativeHawaiian_FisherExactTest"
            lbl_NativeHawaiian_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_FisherExactTest.TabIndex = 400
            ' The Fisher call for this column, fed by the same _I and _I_1 pair and by its own
            ' impact ratio and standard deviation texts.
            lbl_NativeHawaiian_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(CInt(totalemployee.Text), CInt(lbl_non_minoritynoofemployee.Text), CInt(txtx_NativeHawaiian_noofpromotion_I.Text), CInt(lbl_non_minority_noofpromotion.Text), CInt(txtx_NativeHawaiian_noofpromotion_I_1.Text), lbl_NativeHawaiian_ImpctRatio.Text, lbl_NativeHawaiian_StdDev.Text, False)
            lbl_NativeHawaiian_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '----- AMERICAN INDIAN OR ALASKAN NATIVE Impact Analysis -----
            Dim lbl_Native_promotionpercentage As New Label
            Dim lbl_Native_Rt As New Label
            Dim lbl_Native_ImpctRatio As New Label
            Dim lbl_Native_StdDev As New Label
            Dim lbl_Native_FisherExactTest As New Label

            '-- lbl_Native_promotionpercentage --- % of Group in Promotion Pool --- 
            lbl_Native_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_promotionpercentage.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 965, 67 for the share.
            lbl_Native_promotionpercentage.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 9), (blockTopY_Label70 + (blockHeight * 2)))
            lbl_Native_promotionpercentage.Name = "lbl_Native_promotionpercentage"
            lbl_Native_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_Native_promotionpercentage.TabIndex = 285
            ' Share: the job group total over the _N employee box.
            lbl_Native_promotionpercentage.Text = AAPFunctions.Percentage(CInt(totalemployee.Text), CInt(txtx_AmericanIndian_AlaskanNative_N.Text))
            lbl_Native_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter


            '-- lbl_Native_Rt --- Rate of Promotion --- 
            lbl_Native_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_Rt.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 965, 89 for the rate.
            lbl_Native_Rt.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 9), (blockTopY_Label70 + (blockHeight * 3)))
            lbl_Native_Rt.Name = "lbl_Native_Rt"
            lbl_Native_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_Native_Rt.TabIndex = 289
            ' Rate from the _N box, then the _N_1 box.
            lbl_Native_Rt.Text = AAPFunctions.RateofSubmission(CInt(txtx_AmericanIndian_AlaskanNative_N.Text), CInt(txtx_AmericanIndian_AlaskanNative_N_1.Text))
            lbl_Native_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter


            '-- lbl_Native_ImpctRatio --- Impact Ratio --- 
            lbl_Native_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 965, 111 for the impact ratio.
            lbl_Native_ImpctRatio.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 9), (blockTopY_Label70 + (blockHeight * 4)))
            lbl_Native_ImpctRatio.Name = "lbl_Native_ImpctRatio"
            lbl_Native_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_Native_ImpctRatio.TabIndex = 294
            ' Impact ratio against the non-minority counts, with _N employees and _N_1 promotions.
            lbl_Native_ImpctRatio.Text = AAPFunctions.ImpactRatio(CInt(lbl_non_minoritynoofemployee.Text), CInt(txtx_AmericanIndian_AlaskanNative_N.Text), CInt(lbl_non_minority_noofpromotion.Text), CInt(txtx_AmericanIndian_AlaskanNative_N_1.Text))
            lbl_Native_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Shared TextChanged handler for this column's impact ratio label.
            AddHandler lbl_Native_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            '-- lbl_Native_StdDev --- Number of Standard Deviations --- 
            lbl_Native_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_StdDev.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 965, 133 for standard deviations.
            lbl_Native_StdDev.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 9), (blockTopY_Label70 + (blockHeight * 5)))
            lbl_Native_StdDev.Name = "lbl_Native_StdDev"
            lbl_Native_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_Native_StdDev.TabIndex = 295
            ' Standard deviations with the job group totals, the non-minority reference and the _N
            ' pair.
            lbl_Native_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(CInt(totalemployee.Text), CInt(lbl_non_minoritynoofemployee.Text), CInt(txtx_AmericanIndian_AlaskanNative_N.Text), CInt(totalpromotion.Text), CInt(lbl_non_minority_noofpromotion.Text), CInt(txtx_AmericanIndian_AlaskanNative_N_1.Text))

            lbl_Native_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '-- lbl_Native_FisherExactTest --- Fisher Exact Test --- 
            lbl_Native_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 965, 155 for the Fisher cell.
            lbl_Native_FisherExactTest.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 9), (blockTopY_Label70 + (blockHeight * 6)))
            lbl_Native_FisherExactTest.Name = "lbl_Native_FisherExactTest"
            lbl_Native_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_Native_FisherExactTest.TabIndex = 400
            ' Fisher call using this column's impact ratio and standard deviation texts set just
            ' above.
            lbl_Native_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(CInt(totalemployee.Text), CInt(lbl_non_minoritynoofemployee.Text), CInt(txtx_AmericanIndian_AlaskanNative_N.Text), CInt(lbl_non_minority_noofpromotion.Text), CInt(txtx_AmericanIndian_AlaskanNative_N_1.Text), lbl_Native_ImpctRatio.Text, lbl_Native_StdDev.Text, False)
            lbl_Native_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '----- TWO OR MORE RACES Impact Analysis -----
            Dim lbl_TwoorMore_promotionpercentage As New Label
            Dim lbl_TwoorMore_Rt As New Label
            Dim lbl_TwoorMore_ImpctRatio As New Label
            Dim lbl_TwoorMore_StdDev As New Label
            Dim lbl_TwoorMore_FisherExactTest As New Label

            '-- lbl_TwoorMore_promotionpercentage --- % of Group in Promotion Pool --- 
            lbl_TwoorMore_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_TwoorMore_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_TwoorMore_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_TwoorMore_promotionpercentage.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 1037, 67 for the share.
            lbl_TwoorMore_promotionpercentage.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 10), (blockTopY_Label70 + (blockHeight * 2)))
            lbl_TwoorMore_promotionpercentage.Name = "lbl_TwoorMore_promotionpercentage"
            lbl_TwoorMore_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_TwoorMore_promotionpercentage.TabIndex = 285
            ' Share: the job group total over the _T employee box.
            lbl_TwoorMore_promotionpercentage.Text = AAPFunctions.Percentage(CInt(totalemployee.Text), CInt(txtx_TwoorMoreRaces_T.Text))
            lbl_TwoorMore_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '-- lbl_TwoorMore_Rt --- Rate of Promotion --- 
            lbl_TwoorMore_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_TwoorMore_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_TwoorMore_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_TwoorMore_Rt.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 1037, 89 for the rate.
            lbl_TwoorMore_Rt.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 10), (blockTopY_Label70 + (blockHeight * 3)))
            lbl_TwoorMore_Rt.Name = "lbl_TwoorMore_Rt"
            lbl_TwoorMore_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_TwoorMore_Rt.TabIndex = 289
            ' Rate from the _T box, then the _T_1 box.
            lbl_TwoorMore_Rt.Text = AAPFunctions.RateofSubmission(CInt(txtx_TwoorMoreRaces_T.Text), CInt(txtx_TwoorMoreRaces_T_1.Text))
            lbl_TwoorMore_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter


            '-- lbl_TwoorMore_ImpctRatio --- Impact Ratio --- 
            lbl_TwoorMore_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_TwoorMore_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_TwoorMore_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_TwoorMore_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 1037, 111 for the impact ratio.
            lbl_TwoorMore_ImpctRatio.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 10), (blockTopY_Label70 + (blockHeight * 4)))
            lbl_TwoorMore_ImpctRatio.Name = "lbl_TwoorMore_ImpctRatio"
            lbl_TwoorMore_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_TwoorMore_ImpctRatio.TabIndex = 294
            ' Impact ratio against the non-minority counts, with _T employees and _T_1 promotions.
            lbl_TwoorMore_ImpctRatio.Text = AAPFunctions.ImpactRatio(CInt(lbl_non_minoritynoofemployee.Text), CInt(txtx_TwoorMoreRaces_T.Text), CInt(lbl_non_minority_noofpromotion.Text), CInt(txtx_TwoorMoreRaces_T_1.Text))
            lbl_TwoorMore_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' The eighth and last label hooked to lbl_impact_ratio_TextChanged.
            AddHandler lbl_TwoorMore_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            '-- lbl_TwoorMore_StdDev --- Number of Standard Deviations --- 
            lbl_TwoorMore_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_TwoorMore_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_TwoorMore_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_TwoorMore_StdDev.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 1037, 133 for standard deviations.
            lbl_TwoorMore_StdDev.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 10), (blockTopY_Label70 + (blockHeight * 5)))
            lbl_TwoorMore_StdDev.Name = "lbl_TwoorMore_StdDev"
            lbl_TwoorMore_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_TwoorMore_StdDev.TabIndex = 295
            ' Standard deviations with the job group totals, the non-minority reference and the _T
            ' pair.
            lbl_TwoorMore_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(CInt(totalemployee.Text), CInt(lbl_non_minoritynoofemployee.Text), CInt(txtx_TwoorMoreRaces_T.Text), CInt(totalpromotion.Text), CInt(lbl_non_minority_noofpromotion.Text), CInt(txtx_TwoorMoreRaces_T_1.Text))
            lbl_TwoorMore_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '-- lbl_TwoorMore_FisherExactTest --- Fisher Exact Test --- 
            lbl_TwoorMore_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_TwoorMore_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_TwoorMore_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_TwoorMore_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 1037, 155 for the Fisher cell.
            lbl_TwoorMore_FisherExactTest.Location = New System.Drawing.Point(GenderColumnX + (ColumnWidth * 10), (blockTopY_Label70 + (blockHeight * 6)))
            lbl_TwoorMore_FisherExactTest.Name = "lbl_TwoorMore_FisherExactTest"
            lbl_TwoorMore_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_TwoorMore_FisherExactTest.TabIndex = 400
            ' The last Fisher call. Like every race call it passes False.
            lbl_TwoorMore_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(CInt(totalemployee.Text), CInt(lbl_non_minoritynoofemployee.Text), CInt(txtx_TwoorMoreRaces_T.Text), CInt(lbl_non_minority_noofpromotion.Text), CInt(txtx_TwoorMoreRaces_T_1.Text), lbl_TwoorMore_ImpctRatio.Text, lbl_TwoorMore_StdDev.Text, False)
            lbl_TwoorMore_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '-- Job Group Note
            txt_Note.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Note.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Blue text, like the count entry cells.
            txt_Note.ForeColor = System.Drawing.Color.Blue
            ' Y 177 is 23 + 22*7, one row below the race Fisher row at 155, so the note lines up
            ' with the race grid.
            txt_Note.Location = New System.Drawing.Point(317, 177)
            ' The note box runs from X 317 to 317 + 344 = 661, spanning the Total through Minority
            ' columns. Typing is capped at 250 characters; a longer stored note is still loaded in
            ' full.
            txt_Note.MaxLength = 250
            txt_Note.Name = "txt_Note"
            txt_Note.Size = New System.Drawing.Size(344, 18)
            ' Among the entry boxes, TabIndex gives this Tab order: Total employees 0, Female
            ' employees 1, Total promotions 3, Female promotions 4, the note 10, race employees
            ' 31-36 from B to T, then race promotions 42-47. The labels given low TabIndex values
            ' cannot take focus, so they do not break the sequence.
            txt_Note.TabIndex = 10
            ' The box is cleared first so it has an empty value when Notes is DBNull and the
            ' branch below skips the load.
            txt_Note.Text = ""
            ' A note that is DBNull would fail the conversion to String, so it is read only when
            ' present. Otherwise the box keeps the empty text set just above.
            If IsDBNull(DRPromotionData("Notes")) = False Then
                ' Assigning the row's Object value to a String property relies on VB's implicit
                ' conversion, which is allowed with Option Strict Off.
                txt_Note.Text = DRPromotionData("Notes")
            Else
                ' This writes back into DRPromotionData itself, not just the box, so later reads
                ' of Notes get a String instead of DBNull. Replacing DBNull with "" is a change to
                ' the DataRow, so a row that was Unchanged becomes Modified just from opening this
                ' tab.
                DRPromotionData("Notes") = ""
            End If
            txt_Note.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
            '--Event Handlers--
            AddHandler txt_Note.Enter, AddressOf txt_Enter
            ' Because this is attached after Text is set, loading the stored note does not raise
            ' txt_Note_TextChanged.
            AddHandler txt_Note.TextChanged, AddressOf txt_Note_TextChanged
            AddHandler txt_Note.KeyDown, AddressOf txt_KeyDown

            ' Anchored top and left, so the tab keeps its position when pnlMain is resized.
            TabControlD.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left
            ' This control holds a single tab, so there is no other tab to reorder it against.
            TabControlD.CanReorderTabs = True
            ' The scheme gives the strip a white-to-grey background and makes every tab item state
            ' transparent. Normal, hot and selected items all show the strip background, and only
            ' the selected text colour is set.
            TabControlD.ColorScheme.TabBackground = System.Drawing.Color.White
            TabControlD.ColorScheme.TabBackground2 = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(215, Byte), Integer))
            TabControlD.ColorScheme.TabBorder = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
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
            ' Selected tab text is black. With one tab, that is the caption's only state.
            TabControlD.ColorScheme.TabItemSelectedText = System.Drawing.Color.Black
            ' The panel background in the scheme is plain white. TabControlPanelD's own Style sets
            ' its gradient further down.
            TabControlD.ColorScheme.TabPanelBackground = System.Drawing.Color.White
            TabControlD.ColorScheme.TabPanelBackground2 = System.Drawing.Color.White
            TabControlD.ColorScheme.TabPanelBorder = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
            ' The panel becomes a child of the TabControl here. The link between the item and the
            ' panel is made separately through TabItem and AttachedControl.
            TabControlD.Controls.Add(TabControlPanelD)
            ' The strip font is a fixed 8.25 points and is not scaled by Frm_MDI.CurrentFactorX.
            TabControlD.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            TabControlD.Name = "TabControlD"
            ' The TabControl's Text is the job group code and the visible tab caption is strName.
            ' A DBNull code fails the conversion to String here.
            TabControlD.Text = DRPromotionData.Item("JobGroupCode")
            ' With the only tab always selected, the caption always shows in this bold font.
            TabControlD.SelectedTabFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            TabControlD.SelectedTabIndex = 0
            ' The height is 25 for the tab strip plus 214 for the panel placed at Y 25, so 239 in
            ' all. The next stacked tab uses this height for its own Top.
            TabControlD.Size = New System.Drawing.Size(1100, 239)
            ' OneNote is a DotNetBar strip style. It affects only how the strip is drawn.
            TabControlD.Style = eTabStripStyle.OneNote
            ' The layout type is fixed-width tabs with a navigation box.
            TabControlD.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
            ' Each TabControl built here holds exactly this one tab, which is why SelectedTabIndex
            ' is 0.
            TabControlD.Tabs.Add(TabItemD)
            ' TabScrollAutoRepeat affects how the strip's scroll buttons repeat while held.
            TabControlD.TabScrollAutoRepeat = True

            TabControlPanelD.Anchor = System.Windows.Forms.AnchorStyles.Top
            TabControlPanelD.AntiAlias = True
            ' Only the controls added here appear on the tab. A control created above but left out
            ' of this list is built and computed but never shown.
            TabControlPanelD.Controls.Add(Label5)
            ' In WinForms the order of Controls.Add sets the z-order. Controls added earlier are
            ' drawn in front of controls added later where they overlap.
            TabControlPanelD.Controls.Add(Label2)
            TabControlPanelD.Controls.Add(Label4)
            TabControlPanelD.Controls.Add(Label1)
            TabControlPanelD.Controls.Add(Label3)
            TabControlPanelD.Controls.Add(Label61)
            TabControlPanelD.Controls.Add(Label58)
            TabControlPanelD.Controls.Add(Label41)
            TabControlPanelD.Controls.Add(Label40)
            TabControlPanelD.Controls.Add(Label10)
            TabControlPanelD.Controls.Add(Label9)
            ' The ten count cells follow: five for employees from Total to Minority, then five for
            ' promotions in the same order.
            TabControlPanelD.Controls.Add(totalemployee)
            TabControlPanelD.Controls.Add(lbl_male_noofemployee)
            TabControlPanelD.Controls.Add(femaleemployee)
            TabControlPanelD.Controls.Add(lbl_non_minoritynoofemployee)
            TabControlPanelD.Controls.Add(minorityemployee)
            TabControlPanelD.Controls.Add(totalpromotion)
            TabControlPanelD.Controls.Add(lbl_male_noofpromotion)
            TabControlPanelD.Controls.Add(femalepromotion)
            TabControlPanelD.Controls.Add(lbl_non_minority_noofpromotion)
            TabControlPanelD.Controls.Add(minoritypromotion)
            ' Then the four share labels and the five rate labels.
            TabControlPanelD.Controls.Add(lbl_male_promotionpercentage)
            TabControlPanelD.Controls.Add(lbl_female_promotionpercentage)
            TabControlPanelD.Controls.Add(lbl_nonminoritypromotionpercentage)
            TabControlPanelD.Controls.Add(lbl_minoritypromotionpercentage)
            TabControlPanelD.Controls.Add(lbl_total_rateofpromotion)
            TabControlPanelD.Controls.Add(lbl_male_rateofpromotion)
            TabControlPanelD.Controls.Add(lbl_femalerateofpromotion)
            TabControlPanelD.Controls.Add(lbl_nonminorityrateofpromotion)
            TabControlPanelD.Controls.Add(lbl_minorityrateofpromotion)
            ' Then the two gender impact ratio and two gender standard deviation labels.
            TabControlPanelD.Controls.Add(lbl_impact_ratio_1)
            TabControlPanelD.Controls.Add(lbl_impact_ratio_2)
            TabControlPanelD.Controls.Add(lbl_standarddeviation_1)
            TabControlPanelD.Controls.Add(lbl_standarddeviation_2)
            ' The Fisher and note captions are added here, after the gender results, rather than
            ' with the other row captions above.
            TabControlPanelD.Controls.Add(Label20)
            TabControlPanelD.Controls.Add(Label21)
            TabControlPanelD.Controls.Add(lbl_FemaleFisherExactTest)
            TabControlPanelD.Controls.Add(lbl_MinFisherExactTest)
            TabControlPanelD.Controls.Add(txt_Note)
            ' The six race headers, in column order k = 5 to 10.
            TabControlPanelD.Controls.Add(LabelBlacks)
            TabControlPanelD.Controls.Add(LabelHisp)
            TabControlPanelD.Controls.Add(LabelAsianPI)
            TabControlPanelD.Controls.Add(LabelNativeHawaiian)
            TabControlPanelD.Controls.Add(LabelNative)
            TabControlPanelD.Controls.Add(LabelTwoorMore)
            ' Then each race column in turn: its employee box, its promotion box and its five
            ' result labels.
            TabControlPanelD.Controls.Add(txtx_Blacks_noofemployee_B)
            TabControlPanelD.Controls.Add(txtx_Blacks_noofpromotion_B)
            TabControlPanelD.Controls.Add(lbl_Blacks_promotionpercentage)
            TabControlPanelD.Controls.Add(lbl_Blacks_Rt)
            TabControlPanelD.Controls.Add(lbl_Blacks_ImpctRatio)
            TabControlPanelD.Controls.Add(lbl_Blacks_StdDev)
            TabControlPanelD.Controls.Add(lbl_Blacks_FisherExactTest)
            TabControlPanelD.Controls.Add(txtx_Hispanic_noofemployee_H)
            TabControlPanelD.Controls.Add(txtx_Hispanic_noofpromotion_H)
            TabControlPanelD.Controls.Add(lbl_Hisp_promotionpercentage)
            TabControlPanelD.Controls.Add(lbl_Hisp_Rt)
            TabControlPanelD.Controls.Add(lbl_Hisp_ImpctRatio)
            TabControlPanelD.Controls.Add(lbl_Hisp_StdDev)
            TabControlPanelD.Controls.Add(lbl_Hisp_FisherExactTest)
            TabControlPanelD.Controls.Add(txtx_AsianPacificIslander_A)
            TabControlPanelD.Controls.Add(txtx_AsianPacificIslander_noofpromotion_A)
            TabControlPanelD.Controls.Add(lbl_AsianPI_promotionpercentage)
            TabControlPanelD.Controls.Add(lbl_AsianPI_Rt)
            TabControlPanelD.Controls.Add(lbl_AsianPI_ImpctRatio)
            TabControlPanelD.Controls.Add(lbl_AsianPI_StdDev)
            TabControlPanelD.Controls.Add(lbl_AsianPI_FisherExactTest)
            ' For this column the _I box, holding employees, is added first, then the _I_1 box,
            ' holding promotions.
            TabControlPanelD.Controls.Add(txtx_NativeHawaiian_noofpromotion_I)
            TabControlPanelD.Controls.Add(txtx_NativeHawaiian_noofpromotion_I_1)
            TabControlPanelD.Controls.Add(lbl_NativeHawaiian_promotionpercentage)
            TabControlPanelD.Controls.Add(lbl_NativeHawaiian_Rt)
            TabControlPanelD.Controls.Add(lbl_NativeHawaiian_ImpctRatio)
            TabControlPanelD.Controls.Add(lbl_NativeHawaiian_StdDev)
            TabControlPanelD.Controls.Add(lbl_NativeHawaiian_FisherExactTest)
            TabControlPanelD.Controls.Add(txtx_AmericanIndian_AlaskanNative_N)
            TabControlPanelD.Controls.Add(txtx_AmericanIndian_AlaskanNative_N_1)
            TabControlPanelD.Controls.Add(lbl_Native_promotionpercentage)
            TabControlPanelD.Controls.Add(lbl_Native_Rt)
            TabControlPanelD.Controls.Add(lbl_Native_ImpctRatio)
            TabControlPanelD.Controls.Add(lbl_Native_StdDev)
            TabControlPanelD.Controls.Add(lbl_Native_FisherExactTest)
            ' The last race column, at X 1037.
            TabControlPanelD.Controls.Add(txtx_TwoorMoreRaces_T)
            TabControlPanelD.Controls.Add(txtx_TwoorMoreRaces_T_1)
            TabControlPanelD.Controls.Add(lbl_TwoorMore_promotionpercentage)
            TabControlPanelD.Controls.Add(lbl_TwoorMore_Rt)
            TabControlPanelD.Controls.Add(lbl_TwoorMore_ImpctRatio)
            TabControlPanelD.Controls.Add(lbl_TwoorMore_StdDev)
            TabControlPanelD.Controls.Add(lbl_TwoorMore_FisherExactTest)
            TabControlPanelD.Controls.Add(txt_Note)
            ' None of the children set Dock, so this one-pixel dock padding does not move them.
            TabControlPanelD.DockPadding.All = 1
            ' The panel starts under the 25-pixel strip and its 214-pixel height ends at 239, the
            ' TabControl's full height.
            TabControlPanelD.Location = New System.Drawing.Point(0, 25)
            TabControlPanelD.Name = "TabControlPanelD"
            ' Height 214 leaves 214 - 195 = 19 pixels under the note box, whose bottom edge is at
            ' 177 + 18 = 195.
            TabControlPanelD.Size = New System.Drawing.Size(1100, 214)
            TabControlPanelD.Style.Alignment = System.Drawing.StringAlignment.Center
            ' The background is a two-colour gradient from BackColor1 to BackColor2. GradientAngle
            ' below sets its direction.
            TabControlPanelD.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
            TabControlPanelD.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(238, Byte), Integer))
            TabControlPanelD.Style.BackgroundImagePosition = eBackgroundImagePosition.Tile
            ' A single-line border in the colour set two lines down.
            TabControlPanelD.Style.Border = eBorderType.SingleLine
            TabControlPanelD.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
            ' Only left, right and bottom borders are drawn. The top edge meets the tab strip at Y
            ' 25.
            TabControlPanelD.Style.BorderSide = eBorderSide.Left Or eBorderSide.Right Or eBorderSide.Bottom
            ' Panel text colour comes from the colour scheme part, not from a fixed colour.
            TabControlPanelD.Style.ForeColor.ColorSchemePart = eColorSchemePart.PanelText
            TabControlPanelD.Style.GradientAngle = 90
            ' The mouse-down and mouse-over styles only change alignment and the scheme part used
            ' for text colour.
            TabControlPanelD.StyleMouseDown.Alignment = System.Drawing.StringAlignment.Center
            TabControlPanelD.StyleMouseDown.ForeColor.ColorSchemePart = eColorSchemePart.TabItemText
            TabControlPanelD.StyleMouseOver.Alignment = System.Drawing.StringAlignment.Center
            TabControlPanelD.StyleMouseOver.ForeColor.ColorSchemePart = eColorSchemePart.BarDockedText
            ' The panel and the tab item point at each other, here and through AttachedControl
            ' below. Both links are needed for the tab to show this panel.
            TabControlPanelD.TabItem = TabItemD

            ' Tabs stack downward in pnlMain. Each new one is placed under the control at the end
            ' of pnlMain.Controls, which is the last one added, not necessarily the lowest on
            ' screen. Anything else added to pnlMain between tabs becomes the anchor for the next
            ' tab.
            If pnlMain.Controls.Count > 0 Then
                ' ctlLast is whatever was added last. For example, after two tabs at Y 0 and 238,
                ' ctlLast is the second one, so the third goes at 238 + 239 - 1 = 476.
                Dim ctlLast As Control = pnlMain.Controls(pnlMain.Controls.Count - 1)
                ' The -1 overlaps the borders by one pixel. For example, with the previous tab at
                ' Top 0 and Height 239, the new tab goes at Y 238.
                TabControlD.Location = New System.Drawing.Point(10, ctlLast.Top + ctlLast.Height + -1)
            Else
                ' The first tab goes at X 10, Y 0. Every later tab also keeps X 10 and only its Y
                ' changes.
                TabControlD.Location = New System.Drawing.Point(10, 0)
            End If
            ' This completes the two-way link started by TabControlPanelD.TabItem, so the item
            ' shows this panel.
            TabItemD.AttachedControl = TabControlPanelD
            ' The item name is distinct per tab only as long as job group codes are distinct
            ' across the rows passed in.
            TabItemD.Name = "TabItemD" + DRPromotionData.Item("JobGroupCode")
            ' strName is the only use of the first parameter.
            TabItemD.Text = strName
            ' The tab is added only after its Location is worked out, so the placement above
            ' measures the previous control and not this one.
            pnlMain.Controls.Add(TabControlD)
            ' EndInit runs after the control is in pnlMain, closing the BeginInit above. A Return
            ' or exit placed earlier would leave it unpaired.
            CType(TabControlD, System.ComponentModel.ISupportInitialize).EndInit()

            '----- CALL TO CALCULATE VALUES -----
            Calculate_Standard_Values_Control1(totalemployee, lbl_male_noofemployee, femaleemployee, lbl_non_minoritynoofemployee, minorityemployee, totalpromotion, lbl_male_noofpromotion, femalepromotion, lbl_non_minority_noofpromotion, minoritypromotion, lbl_male_promotionpercentage, lbl_female_promotionpercentage, lbl_nonminoritypromotionpercentage, lbl_minoritypromotionpercentage, lbl_total_rateofpromotion, lbl_male_rateofpromotion, lbl_femalerateofpromotion, lbl_nonminorityrateofpromotion, lbl_minorityrateofpromotion, lbl_impact_ratio_1, lbl_impact_ratio_2, lbl_standarddeviation_1, lbl_standarddeviation_2, txtx_Blacks_noofemployee_B, txtx_Hispanic_noofemployee_H, txtx_AsianPacificIslander_A, txtx_NativeHawaiian_noofpromotion_I, txtx_AmericanIndian_AlaskanNative_N, txtx_TwoorMoreRaces_T, txtx_Blacks_noofpromotion_B, txtx_Hispanic_noofpromotion_H, txtx_AsianPacificIslander_noofpromotion_A, txtx_NativeHawaiian_noofpromotion_I_1, txtx_AmericanIndian_AlaskanNative_N_1, txtx_TwoorMoreRaces_T_1, lbl_Blacks_promotionpercentage, lbl_Hisp_promotionpercentage, lbl_AsianPI_promotionpercentage, lbl_NativeHawaiian_promotionpercentage, lbl_Native_promotionpercentage, lbl_TwoorMore_promotionpercentage, lbl_Blacks_Rt, lbl_Hisp_Rt, lbl_AsianPI_Rt, lbl_NativeHawaiian_Rt, lbl_Native_Rt, lbl_TwoorMore_Rt, lbl_Blacks_ImpctRatio, lbl_Hisp_ImpctRatio, lbl_AsianPI_ImpctRatio, lbl_NativeHawaiian_ImpctRatio, lbl_Native_ImpctRatio, lbl_TwoorMore_ImpctRatio, lbl_Blacks_StdDev, lbl_Hisp_StdDev, lbl_AsianPI_StdDev, lbl_NativeHawaiian_StdDev, lbl_Native_StdDev, lbl_TwoorMore_StdDev)
            '----- CHANGE COLOR ON CELLS -----
            Change_Color(lbl_impact_ratio_1)
            ' Change_Color is called for exactly the eight impact ratio labels that carry
            ' lbl_impact_ratio_TextChanged. These calls come after
            ' Calculate_Standard_Values_Control1, so they see whatever text that call leaves in
            ' the labels.
            Change_Color(lbl_impact_ratio_2)
            ' The six race ratios follow in column order, k = 5 to 10.
            Change_Color(lbl_Blacks_ImpctRatio)
            Change_Color(lbl_Hisp_ImpctRatio)
            Change_Color(lbl_AsianPI_ImpctRatio)
            Change_Color(lbl_NativeHawaiian_ImpctRatio)
            Change_Color(lbl_Native_ImpctRatio)
            Change_Color(lbl_TwoorMore_ImpctRatio)
            ' Return is inside the Try, so the normal path never reaches the code after End Try.
            Return TabControlD
        Catch ex As Exception
            ' The log gets the full exception while the message box shows only its message. The
            ' empty log text relies on the attached exception for detail.
            log.Error("", ex)
            ' MsgBox is modal, so the method waits until the user closes the box and then falls
            ' through past End Try.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try
        ' Reached only after an exception. The function then ends without a Return and gives the
        ' caller Nothing.
        log.Debug(">>")
    End Function
End Class
