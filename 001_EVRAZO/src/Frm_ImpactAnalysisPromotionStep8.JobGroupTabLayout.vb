Imports System.IO.Directory
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Imports DevComponents.DotNetBar
Imports EVRAZO.FUNCTIONS.AAP_Functions
Partial Public Class Frm_ImpactAnalysisPromotionStep8
    Inherits MDIChild
    ''' <summary>
    ''' Builds the promotion analysis for one job group as a DotNetBar TabControl holding a single
    ''' tab, adds it to pnlMain below the previous one, and returns it. Sex and minority figures
    ''' come from DRPromotionData; DRHiring supplies only the per-race counts other than White.
    ''' strName becomes the tab caption. Neither ByRef argument is reassigned here.
    ''' </summary>
    Private Function AddPromotionDataSegment(ByRef strName As String, ByRef DRHiring As DataRow) As DevComponents.DotNetBar.TabControl
        ' These are handed to MostFavored_ValuesFor_FisherExactTest and then read by every race
        ' Fisher test as that test's comparison counts. Declared outside the Try so they exist for
        ' the whole body.
        Dim int_FavoredEmp, int_FavoredPro As Integer

        ' Each call logs this entry trace first. Initialization calls this method once for every
        ' job group row, so the log holds one entry trace per tab attempted. int_FavoredEmp and
        ' int_FavoredPro, declared above, start at 0 as VB Integer locals do. They keep 0 if
        ' MostFavored_ValuesFor_FisherExactTest does not set them.
        log.Debug(">>")
        ' Every step up to the Return sits inside this Try: building the cells, adding the tab to
        ' pnlMain, the direct txt_Leave call and the Change_Color calls. One Catch therefore
        ' handles a failure in any of them. The exception stops here, so Initialization's loop
        ' moves on to the next job group and still reaches UPDATE_DATASET.
        Try
            ' With As New, each name in a multi-name Dim gets its own Label instance, so these are
            ' separate controls rather than one shared label.
            Dim lbl_Total, lbl_Male, lbl_Female, lbl_NonMinority, lbl_Minority, lbl_PromotionPool, lbl_NoOfPromotions, lbl_PercentInPool, lbl_RateOfPromotion, lbl_MostFavoredGroup, lbl_ImpactRatio, lbl_StdDeviations, lbl_FisherExact, lbl_JobGroupNote As New Label
            ' The Total and Female cells are TextBoxes. The Male, Non-Minority and Minority cells
            ' are Labels. The declared type decides which cells the user can type in, and the
            ' TextBox-only settings below (MaxLength, ForeColor Blue, HorizontalAlignment) are
            ' applied only to the TextBoxes. Changing a type here means changing those blocks too.
            Dim txt_TotEmp As New TextBox
            ' lbl_MaleEmp and lbl_MalePro get their text from the row once. Nothing in this method
            ' recomputes them from the Total and Female boxes.
            Dim lbl_MaleEmp As New Label
            Dim txt_FemEmp As New TextBox
            ' lbl_NonMinEmp and its promotion twin lbl_NonMinPro are read again much further down.
            ' Their Text is the non-minority side of every race impact ratio and deviation test,
            ' so both must be filled before the race column blocks run.
            Dim lbl_NonMinEmp, lbl_MinEmp As New Label
            Dim txt_TotPro As New TextBox
            Dim lbl_MalePro As New Label
            Dim txt_FemPro As New TextBox
            ' The Total column has no percent-in-pool label. Its cell in the row at Y 67 stays
            ' empty, while the Total column does get a rate cell at Y 90. The left result labels
            ' come in pairs: one for male/female and one for non-minority/minority, on the most
            ' favored, impact ratio, deviation and Fisher rows.
            Dim lbl_NonMinPro, lbl_MinPro, lbl_Male_Pct, lbl_Female_Pct, lbl_NonMin_Pct, lbl_Min_Pct, lbl_Total_Rt, lbl_Male_Rt, lbl_Female_Rt, lbl_NonMin_Rt, lbl_Min_Rt, lbl_MostFavored_MaleFemale, lbl_MostFavored_WhitesMinorities, lbl_impact_ratio_1, lbl_impact_ratio_2, lbl_standarddeviation_1, lbl_standarddeviation_2, lbl_Female_FisherExactTest, lbl_Min_FisherExactTest As New Label
            ' txt_Note is the only box here that holds words rather than a count. No AAPFunctions
            ' calculation in this method receives its text.
            Dim txt_Note As New TextBox
            ' Y of the header row, matching the fixed Y 5 of the Total to Minority headers.
            Dim RowCounter As Integer = 5
            ' Y of the pool row for the race cells. Race row k sits at LabelSpace + DataSpace * k,
            ' so the Fisher row (k = 7) is 23 + 154 = 177. That is within a pixel of the fixed Y
            ' 178 used in the left columns.
            Dim LabelSpace As Integer = 23
            ' This is the row step for race cells. Rows k = 1 to 7 land at 45, 67, 89, 111, 133,
            ' 155 and 177. The left-hand rows use the fixed Ys 45, 67, 90, 111, 134, 156 and 178,
            ' so the two grids agree on some rows and differ by one pixel on others. Changing
            ' DataSpace moves only the race cells.
            Dim DataSpace As Integer = 22
            Dim LabelWidth As Integer = 10
            ' X of the Total column. Column n starts at LabelLeft + n * DataWidth: Total 0 at 317,
            ' Male 1 at 389, Female 2 at 461, Non-Minority 3 at 533, Minority 4 at 605. The races
            ' follow in columns 5 to 11, with White at 677 and Two or More at 1109. The fixed X
            ' values on the left columns follow the same steps.
            Dim LabelLeft As Integer = 317
            ' Slot width per column. Each cell is 56 wide, leaving a 16-pixel gap; that gap is the
            ' DataWidth - 56 term in the merged cell widths.
            Dim DataWidth As Integer = 72
            ' This item is the single tab of this job group's control, and its constructor takes
            ' the form's components container. The item is linked to its panel near the end of the
            ' method, after every cell exists.
            Dim TabPDSeg As New TabItem(Me.components)
            ' Each call creates a new TabControl. Initialization discards the return value, so on
            ' that path the tab can be found only through pnlMain.Controls. It can be identified
            ' there by its Text, which is set to the job group code further down.
            Dim TabControlD As New DevComponents.DotNetBar.TabControl
            ' The panel holds every caption, box and result label of this tab. The control, the
            ' panel and the item are joined together only after all cells are built, so nothing
            ' here reaches the panel through the item.
            Dim TabControlPanelD As New TabControlPanel
            ' Initialization of the tab control is deferred until EndInit, which comes only after
            ' it is fully configured and placed in pnlMain.
            TabControlD.BeginInit()
            ' Headers are transparent, so the panel's gradient shows behind their text. The
            ' computed result cells use SystemColors.Control instead, which sets them apart from
            ' the headers.
            lbl_Total.BackColor = System.Drawing.Color.Transparent
            ' Headers and row captions scale their font with Frm_MDI.CurrentFactorX. The race
            ' headers, data cells and tab strip keep fixed point sizes.
            lbl_Total.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Total header sits at X 317 with width 56. These are the same X and width as
            ' txt_TotEmp, txt_TotPro and lbl_Total_Rt, so the centred text lines up over that
            ' column.
            lbl_Total.Location = New System.Drawing.Point(317, 5)
            ' Names such as Label5 are given the same value in every tab that this method builds.
            ' A search by Name across pnlMain therefore finds one match per job group, so it has
            ' to be limited to a single tab's panel.
            lbl_Total.Name = "Label5"
            lbl_Total.Size = New System.Drawing.Size(56, 16)
            ' Labels cannot take focus, so the TabIndex of a header does not affect tabbing. The
            ' focus order inside a tab comes only from the TabIndex values of the entry boxes.
            lbl_Total.TabIndex = 298
            lbl_Total.Text = "Total"
            lbl_Total.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            lbl_Male.BackColor = System.Drawing.Color.Transparent
            lbl_Male.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Male header at 389, which is 317 + 72: one DataWidth to the right of Total, over
            ' lbl_MaleEmp and lbl_MalePro.
            lbl_Male.Location = New System.Drawing.Point(389, 5)
            lbl_Male.Name = "Label2"
            lbl_Male.Size = New System.Drawing.Size(56, 16)
            lbl_Male.TabIndex = 302
            lbl_Male.Text = "Male"
            lbl_Male.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            lbl_Female.BackColor = System.Drawing.Color.Transparent
            lbl_Female.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Female header at 461, which is 317 + 2 * 72, over txt_FemEmp and txt_FemPro.
            lbl_Female.Location = New System.Drawing.Point(461, 5)
            lbl_Female.Name = "Label4"
            lbl_Female.Size = New System.Drawing.Size(56, 16)
            lbl_Female.TabIndex = 299
            lbl_Female.Text = "Female"
            lbl_Female.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            lbl_NonMinority.BackColor = System.Drawing.Color.Transparent
            lbl_NonMinority.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' lbl_NonMinority is 88 wide from 517, so it ends at 605 and is centred over the
            ' Non-Minority cell at 533 to 589.
            lbl_NonMinority.Location = New System.Drawing.Point(517, 5)
            lbl_NonMinority.Name = "Label1"
            lbl_NonMinority.Size = New System.Drawing.Size(88, 16)
            lbl_NonMinority.TabIndex = 301
            lbl_NonMinority.Text = "Non-Minority"
            lbl_NonMinority.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            lbl_Minority.BackColor = System.Drawing.Color.Transparent
            lbl_Minority.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Minority header starts at the Minority cell's X of 605.
            lbl_Minority.Location = New System.Drawing.Point(605, 5)
            lbl_Minority.Name = "Label3"
            ' The Minority header is 62 wide, 6 more than the cells below it. It therefore runs
            ' from 605 to 667, past the Minority cell's right edge at 661, and still stops short
            ' of the White header at 677.
            lbl_Minority.Size = New System.Drawing.Size(62, 16)
            lbl_Minority.TabIndex = 302
            lbl_Minority.Text = "Minority"
            lbl_Minority.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_PromotionPool.BackColor = System.Drawing.Color.Transparent
            ' The two count rows, the pool and the promotions, have bold captions. The derived
            ' rows, from percent in pool down to the note, use regular weight.
            lbl_PromotionPool.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Row captions end at 93 + 215 = 308 (94 + 215 = 309 for the rows below). They are
            ' right-aligned, so the text stops just short of the Total column at 317.
            lbl_PromotionPool.Location = New System.Drawing.Point(93, 24)
            lbl_PromotionPool.Name = "Label61"
            ' The width is fixed, so a longer caption needs a new width and X to keep ending left
            ' of the Total column at 317. Moving the caption does not move any data cell.
            lbl_PromotionPool.Size = New System.Drawing.Size(215, 16)
            lbl_PromotionPool.TabIndex = 209
            lbl_PromotionPool.Text = "The Promotion Pool :"
            lbl_PromotionPool.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            lbl_NoOfPromotions.BackColor = System.Drawing.Color.Transparent
            lbl_NoOfPromotions.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Caption Y 46 is one pixel below the promotion cells at 45. The pool caption at 24 is
            ' likewise one pixel below the pool cells at 23.
            lbl_NoOfPromotions.Location = New System.Drawing.Point(93, 46)
            lbl_NoOfPromotions.Name = "Label58"
            lbl_NoOfPromotions.Size = New System.Drawing.Size(215, 16)
            lbl_NoOfPromotions.TabIndex = 210
            lbl_NoOfPromotions.Text = "No. of Promotions :"
            lbl_NoOfPromotions.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            lbl_PercentInPool.BackColor = System.Drawing.Color.Transparent
            lbl_PercentInPool.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' From this row down, the captions move to X 94, one pixel right of the two count
            ' rows. Width 215 still makes them end at 309.
            lbl_PercentInPool.Location = New System.Drawing.Point(94, 67)
            lbl_PercentInPool.Name = "Label41"
            lbl_PercentInPool.Size = New System.Drawing.Size(215, 16)
            lbl_PercentInPool.TabIndex = 240
            lbl_PercentInPool.Text = "% of Each Group in Promotion Pool :"
            lbl_PercentInPool.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            lbl_RateOfPromotion.BackColor = System.Drawing.Color.Transparent
            lbl_RateOfPromotion.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Caption Y 90 matches the fixed Total to Minority rate cells. The race rate cells, at
            ' 23 + 22 * 3, sit at 89.
            lbl_RateOfPromotion.Location = New System.Drawing.Point(94, 90)
            lbl_RateOfPromotion.Name = "Label40"
            lbl_RateOfPromotion.Size = New System.Drawing.Size(215, 16)
            lbl_RateOfPromotion.TabIndex = 241
            lbl_RateOfPromotion.Text = "Rate of Promotion :"
            lbl_RateOfPromotion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            lbl_MostFavoredGroup.BackColor = System.Drawing.Color.Transparent
            lbl_MostFavoredGroup.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Caption Y 112 sits one pixel below the two left most-favored labels at 111. The race
            ' most-favored label is also at 111, which is 23 + 22 * 4.
            lbl_MostFavoredGroup.Location = New System.Drawing.Point(94, 112)
            lbl_MostFavoredGroup.Name = "LabelMostFavored"
            lbl_MostFavoredGroup.Size = New System.Drawing.Size(215, 16)
            lbl_MostFavoredGroup.TabIndex = 311
            lbl_MostFavoredGroup.Text = "Most Favored Group:"
            lbl_MostFavoredGroup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            lbl_ImpactRatio.BackColor = System.Drawing.Color.Transparent
            lbl_ImpactRatio.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Caption Y 134 matches lbl_impact_ratio_1 and lbl_impact_ratio_2. The race ratio
            ' cells sit at 133, which is 23 + 22 * 5.
            lbl_ImpactRatio.Location = New System.Drawing.Point(94, 134)
            lbl_ImpactRatio.Name = "Label10"
            lbl_ImpactRatio.Size = New System.Drawing.Size(215, 16)
            lbl_ImpactRatio.TabIndex = 248
            lbl_ImpactRatio.Text = "Impact Ratio :"
            lbl_ImpactRatio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            lbl_StdDeviations.BackColor = System.Drawing.Color.Transparent
            lbl_StdDeviations.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Y 156 matches lbl_standarddeviation_1 and lbl_standarddeviation_2. The race
            ' deviation cells sit at 155, which is 23 + 22 * 6.
            lbl_StdDeviations.Location = New System.Drawing.Point(94, 156)
            lbl_StdDeviations.Name = "Label9"
            lbl_StdDeviations.Size = New System.Drawing.Size(215, 16)
            lbl_StdDeviations.TabIndex = 249
            lbl_StdDeviations.Text = "Number of Standard Deviations :"
            lbl_StdDeviations.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            lbl_FisherExact.BackColor = System.Drawing.Color.Transparent
            lbl_FisherExact.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_FisherExact.Location = New System.Drawing.Point(94, 178)
            lbl_FisherExact.Name = "Label20"
            lbl_FisherExact.Size = New System.Drawing.Size(215, 16)
            lbl_FisherExact.TabIndex = 901
            lbl_FisherExact.Text = "Fisher Exact Test :"
            lbl_FisherExact.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            lbl_JobGroupNote.BackColor = System.Drawing.Color.Transparent
            lbl_JobGroupNote.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' This note caption is the last row. txt_Note sits beside it at Y 199 with height 18,
            ' so it ends at 217, inside the panel's 236-pixel height.
            lbl_JobGroupNote.Location = New System.Drawing.Point(94, 200)
            lbl_JobGroupNote.Name = "Label21"
            lbl_JobGroupNote.Size = New System.Drawing.Size(215, 16)
            lbl_JobGroupNote.TabIndex = 1001
            lbl_JobGroupNote.Text = "Job Group Note :"
            lbl_JobGroupNote.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            Dim lbl_WhitePI As New Label
            lbl_WhitePI.BackColor = System.Drawing.Color.Transparent
            lbl_WhitePI.Font = New System.Drawing.Font("Verdana", 8.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Race headers: White in column 5, then B, H, A, P, N and T in columns 6 to 11, all at
            ' the header Y.
            lbl_WhitePI.Location = New System.Drawing.Point(LabelLeft + (5 * DataWidth), RowCounter)
            ' Each race header is named after its group, but its visible caption is a single
            ' letter. The letters run W, B, H, A, P, N, T from column 5 to column 11.
            lbl_WhitePI.Name = "LabelWhites"
            lbl_WhitePI.Size = New System.Drawing.Size(56, 16)
            ' Header TabIndex values 9 to 14 do not enter the focus order, because headers are
            ' labels.
            lbl_WhitePI.TabIndex = 9
            lbl_WhitePI.Text = "W"
            lbl_WhitePI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_BlackPI As New Label
            lbl_BlackPI.BackColor = System.Drawing.Color.Transparent
            lbl_BlackPI.Font = New System.Drawing.Font("Verdana", 8.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Column 6 header: 317 + 6 * 72 = 749. The two boxes of that column and all its result
            ' cells share this X.
            lbl_BlackPI.Location = New System.Drawing.Point(LabelLeft + (6 * DataWidth), RowCounter)
            lbl_BlackPI.Name = "LabelBlacks"
            lbl_BlackPI.Size = New System.Drawing.Size(56, 16)
            lbl_BlackPI.TabIndex = 9
            lbl_BlackPI.Text = "B"
            lbl_BlackPI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_HispPI As New Label
            lbl_HispPI.BackColor = System.Drawing.Color.Transparent
            lbl_HispPI.Font = New System.Drawing.Font("Verdana", 8.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Column 7 header: 317 + 7 * 72 = 821.
            lbl_HispPI.Location = New System.Drawing.Point(LabelLeft + (7 * DataWidth), RowCounter)
            lbl_HispPI.Name = "LabelHisp"
            lbl_HispPI.Size = New System.Drawing.Size(56, 16)
            lbl_HispPI.TabIndex = 10
            lbl_HispPI.Text = "H"
            lbl_HispPI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_AsianPI As New Label
            lbl_AsianPI.BackColor = System.Drawing.Color.Transparent
            lbl_AsianPI.Font = New System.Drawing.Font("Verdana", 8.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Column 8 header: 317 + 8 * 72 = 893.
            lbl_AsianPI.Location = New System.Drawing.Point(LabelLeft + (8 * DataWidth), RowCounter)
            lbl_AsianPI.Name = "LabelAsianPI"
            lbl_AsianPI.Size = New System.Drawing.Size(56, 16)
            lbl_AsianPI.TabIndex = 11
            lbl_AsianPI.Text = "A"
            lbl_AsianPI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_NativeHawaiian As New Label
            lbl_NativeHawaiian.BackColor = System.Drawing.Color.Transparent
            lbl_NativeHawaiian.Font = New System.Drawing.Font("Verdana", 8.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Column 9 header: 317 + 9 * 72 = 965.
            lbl_NativeHawaiian.Location = New System.Drawing.Point(LabelLeft + (9 * DataWidth), RowCounter)
            lbl_NativeHawaiian.Name = "LabelNativeHawaiian"
            lbl_NativeHawaiian.Size = New System.Drawing.Size(56, 16)
            lbl_NativeHawaiian.TabIndex = 12
            lbl_NativeHawaiian.Text = "P"
            lbl_NativeHawaiian.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_Native As New Label
            lbl_Native.BackColor = System.Drawing.Color.Transparent
            lbl_Native.Font = New System.Drawing.Font("Verdana", 8.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Column 10 header: 317 + 10 * 72 = 1037.
            lbl_Native.Location = New System.Drawing.Point(LabelLeft + (10 * DataWidth), RowCounter)
            lbl_Native.Name = "LabelNative"
            lbl_Native.Size = New System.Drawing.Size(56, 16)
            lbl_Native.TabIndex = 13
            lbl_Native.Text = "N"
            lbl_Native.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_twoorMore As New Label
            lbl_twoorMore.BackColor = System.Drawing.Color.Transparent
            lbl_twoorMore.Font = New System.Drawing.Font("Verdana", 8.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_twoorMore.Location = New System.Drawing.Point(LabelLeft + (11 * DataWidth), RowCounter)
            lbl_twoorMore.Name = "LabelTwoorMore"
            ' The last header ends at 1109 + 56 = 1165. That leaves 21 pixels inside the 1186-wide
            ' panel, so one more column of 72 would not fit without widening TabControlD and
            ' TabControlPanelD.
            lbl_twoorMore.Size = New System.Drawing.Size(56, 16)
            lbl_twoorMore.TabIndex = 14
            lbl_twoorMore.Text = "T"
            lbl_twoorMore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Cells the user types in are TextBoxes with blue text. Counts loaded for display and
            ' every computed figure are Fixed3D labels.
            txt_TotEmp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_TotEmp.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_TotEmp.ForeColor = System.Drawing.Color.Blue
            ' Pool row Y 23 equals LabelSpace, so the fixed left cells and the race cells built
            ' from LabelSpace share one row.
            txt_TotEmp.Location = New System.Drawing.Point(317, 23)
            ' MaxLength 7 allows values up to 9,999,999, which fits the Integer used by the CInt
            ' conversions further down.
            txt_TotEmp.MaxLength = 7
            ' The Name is the same string as the row column it is loaded from, totalemployee. The
            ' other typed boxes follow this rule (femaleemployee, totalpromotion,
            ' femalepromotion), and so do the minorityemployee and minoritypromotion labels.
            txt_TotEmp.Name = "totalemployee"
            txt_TotEmp.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 0 gives this box focus first when tabbing inside the panel. The full order
            ' is total pool 0, female pool 1, total promotions 3, female promotions 4, note 10,
            ' race pool boxes 31 to 36 from column 6 to 11, then race promotion boxes 42 to 47.
            txt_TotEmp.TabIndex = 0
            ' Assigning a row field to Text converts it to String, and a DBNull value cannot
            ' convert and throws. So every count column read here must hold a value, in
            ' DRPromotionData and in DRHiring alike.
            txt_TotEmp.Text = DRPromotionData("totalemployee")
            txt_TotEmp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            ' Leave, Enter and KeyDown go to the same three handlers on every entry box of every
            ' tab. The sender argument is what tells a handler which box raised the event.
            AddHandler txt_TotEmp.Leave, AddressOf txt_Leave
            AddHandler txt_TotEmp.Enter, AddressOf txt_Enter
            AddHandler txt_TotEmp.KeyDown, AddressOf txt_KeyDown


            ' Male, non-minority and minority counts are shown in labels, so the user does not
            ' type them here; these cells only show the row's values.
            lbl_MaleEmp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_MaleEmp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_MaleEmp.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Male pool cell at 389, under the Male header. lbl_MalePro sits directly below it at
            ' Y 45.
            lbl_MaleEmp.Location = New System.Drawing.Point(389, 23)
            lbl_MaleEmp.Name = "lbl_male_noofemployee"
            lbl_MaleEmp.Size = New System.Drawing.Size(56, 18)
            lbl_MaleEmp.TabIndex = 266
            lbl_MaleEmp.Text = DRPromotionData("maleemployee")
            lbl_MaleEmp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            txt_FemEmp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_FemEmp.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_FemEmp.ForeColor = System.Drawing.Color.Blue
            ' Female pool box at 461, under the Female header. txt_FemPro sits below it at Y 45.
            txt_FemEmp.Location = New System.Drawing.Point(461, 23)
            ' This box has the same 7-character cap as the total box, so the two sex columns
            ' accept counts of the same size.
            txt_FemEmp.MaxLength = 7
            txt_FemEmp.Name = "femaleemployee"
            txt_FemEmp.Size = New System.Drawing.Size(56, 18)
            txt_FemEmp.TabIndex = 1
            txt_FemEmp.Text = DRPromotionData("femaleemployee")
            txt_FemEmp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_FemEmp.Leave, AddressOf txt_Leave
            AddHandler txt_FemEmp.Enter, AddressOf txt_Enter
            AddHandler txt_FemEmp.KeyDown, AddressOf txt_KeyDown

            lbl_NonMinEmp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NonMinEmp.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Non-Minority pool cell at 533. lbl_NonMinPro sits below it at Y 45.
            lbl_NonMinEmp.Location = New System.Drawing.Point(533, 23)
            lbl_NonMinEmp.Name = "lbl_non_minoritynoofemployee"
            lbl_NonMinEmp.Size = New System.Drawing.Size(56, 18)
            lbl_NonMinEmp.TabIndex = 269
            ' The race columns read this label's Text, not the row, as their non-minority pool.
            ' Any code that later changes this Text also changes what the race comparisons start
            ' from when they are recomputed.
            lbl_NonMinEmp.Text = DRPromotionData("nonminorityemployee")
            lbl_NonMinEmp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' The White cells are Labels filled from nonminorityemployee and nonminoritypromotion.
            ' The White column therefore repeats the Non-Minority counts; it has no per-race field
            ' of its own.
            Dim txt_Whites_noofemployee As New Label
            txt_Whites_noofemployee.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            txt_Whites_noofemployee.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Column 5 at the pool row: (317 + 5 * 72, 23) = (677, 23).
            txt_Whites_noofemployee.Location = New System.Drawing.Point(LabelLeft + (5 * DataWidth), LabelSpace)
            txt_Whites_noofemployee.Name = "txt_Whites_noofemployee"
            txt_Whites_noofemployee.Size = New System.Drawing.Size(56, 18)
            ' This label and txt_Blacks_noofemployee both have TabIndex 31. Only the TextBox can
            ' take focus, so the shared value does not change the tab order.
            txt_Whites_noofemployee.TabIndex = 31
            txt_Whites_noofemployee.Text = DRPromotionData("nonminorityemployee")
            ' TopCenter rather than MiddleCenter, so with an 18-pixel height the number sits at
            ' the top of the cell. Some other count cells use MiddleCenter.
            txt_Whites_noofemployee.TextAlign = System.Drawing.ContentAlignment.TopCenter
            AddHandler txt_Whites_noofemployee.Leave, AddressOf txt_Leave
            AddHandler txt_Whites_noofemployee.Enter, AddressOf txt_Enter
            AddHandler txt_Whites_noofemployee.KeyDown, AddressOf txt_KeyDown

            ' Each race box is named after the DRHiring column it is loaded from, so the control
            ' Name and the source field stay the same string.
            Dim txt_Blacks_noofemployee As New TextBox
            txt_Blacks_noofemployee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Blacks_noofemployee.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Blacks_noofemployee.ForeColor = System.Drawing.Color.Blue
            ' Column 6 at the pool row: (749, 23).
            txt_Blacks_noofemployee.Location = New System.Drawing.Point(LabelLeft + (6 * DataWidth), LabelSpace)
            txt_Blacks_noofemployee.MaxLength = 7
            txt_Blacks_noofemployee.Name = "Promotion_BlackorAfricanAmerican_B_2"
            txt_Blacks_noofemployee.Size = New System.Drawing.Size(56, 18)
            txt_Blacks_noofemployee.TabIndex = 31
            ' The race counts come from the DRHiring argument, while the sex and minority counts
            ' come from the DRPromotionData field. From Initialization both name the same row, and
            ' its DBNull columns have already been set to 0 there.
            txt_Blacks_noofemployee.Text = DRHiring("Promotion_BlackorAfricanAmerican_B_2")
            txt_Blacks_noofemployee.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Blacks_noofemployee.Leave, AddressOf txt_Leave
            AddHandler txt_Blacks_noofemployee.Enter, AddressOf txt_Enter
            AddHandler txt_Blacks_noofemployee.KeyDown, AddressOf txt_KeyDown

            Dim txt_Whites_noofpromotion As New Label
            txt_Whites_noofpromotion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            txt_Whites_noofpromotion.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The promotions row sits at LabelSpace + DataSpace = 45, the same Y as the fixed
            ' promotion row on the left.
            txt_Whites_noofpromotion.Location = New System.Drawing.Point(LabelLeft + (5 * DataWidth), LabelSpace + DataSpace)
            txt_Whites_noofpromotion.Name = "txt_Whites_noofpromotion"
            txt_Whites_noofpromotion.Size = New System.Drawing.Size(56, 18)
            txt_Whites_noofpromotion.TabIndex = 42
            ' Loaded from the same column as lbl_NonMinPro, so the White promotion cell and the
            ' Non-Minority promotion cell start with the same value.
            txt_Whites_noofpromotion.Text = DRPromotionData("nonminoritypromotion")
            txt_Whites_noofpromotion.TextAlign = System.Drawing.ContentAlignment.TopCenter
            AddHandler txt_Whites_noofpromotion.Leave, AddressOf txt_Leave
            AddHandler txt_Whites_noofpromotion.Enter, AddressOf txt_Enter
            AddHandler txt_Whites_noofpromotion.KeyDown, AddressOf txt_KeyDown

            Dim txt_Blacks_noofpromotion As New TextBox
            txt_Blacks_noofpromotion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Blacks_noofpromotion.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Blacks_noofpromotion.ForeColor = System.Drawing.Color.Blue
            ' Column 6 at the promotions row: (749, 45).
            txt_Blacks_noofpromotion.Location = New System.Drawing.Point(LabelLeft + (6 * DataWidth), LabelSpace + DataSpace)
            txt_Blacks_noofpromotion.MaxLength = 7
            txt_Blacks_noofpromotion.Name = "Promoted_BlackorAfricanAmerican_B_2"
            txt_Blacks_noofpromotion.Size = New System.Drawing.Size(56, 18)
            txt_Blacks_noofpromotion.TabIndex = 42
            txt_Blacks_noofpromotion.Text = DRHiring("Promoted_BlackorAfricanAmerican_B_2")
            txt_Blacks_noofpromotion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Blacks_noofpromotion.Leave, AddressOf txt_Leave
            AddHandler txt_Blacks_noofpromotion.Enter, AddressOf txt_Enter
            AddHandler txt_Blacks_noofpromotion.KeyDown, AddressOf txt_KeyDown

            Dim txt_Hisp_noofemployee As New TextBox
            txt_Hisp_noofemployee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Hisp_noofemployee.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Hisp_noofemployee.ForeColor = System.Drawing.Color.Blue
            ' txt_Hisp_noofemployee: column 7 gives X 821 and the pool row gives Y 23. Its
            ' promotions box below uses the same X at Y 45.
            txt_Hisp_noofemployee.Location = New System.Drawing.Point(LabelLeft + (7 * DataWidth), LabelSpace)
            txt_Hisp_noofemployee.MaxLength = 7
            txt_Hisp_noofemployee.Name = "Promotion_HispanicorLatino_H_2"
            txt_Hisp_noofemployee.Size = New System.Drawing.Size(56, 18)
            txt_Hisp_noofemployee.TabIndex = 32
            txt_Hisp_noofemployee.Text = DRHiring("Promotion_HispanicorLatino_H_2")
            txt_Hisp_noofemployee.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Hisp_noofemployee.Leave, AddressOf txt_Leave
            AddHandler txt_Hisp_noofemployee.Enter, AddressOf txt_Enter
            AddHandler txt_Hisp_noofemployee.KeyDown, AddressOf txt_KeyDown

            Dim txt_Hisp_noofpromotion As New TextBox
            txt_Hisp_noofpromotion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Hisp_noofpromotion.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Hisp_noofpromotion.ForeColor = System.Drawing.Color.Blue
            ' Column 7 at the promotions row: (821, 45), TabIndex 43.
            txt_Hisp_noofpromotion.Location = New System.Drawing.Point(LabelLeft + (7 * DataWidth), LabelSpace + DataSpace)
            txt_Hisp_noofpromotion.MaxLength = 7
            txt_Hisp_noofpromotion.Name = "Promoted_HispanicorLatino_H_2"
            txt_Hisp_noofpromotion.Size = New System.Drawing.Size(56, 18)
            txt_Hisp_noofpromotion.TabIndex = 43
            txt_Hisp_noofpromotion.Text = DRHiring("Promoted_HispanicorLatino_H_2")
            txt_Hisp_noofpromotion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Hisp_noofpromotion.Leave, AddressOf txt_Leave
            AddHandler txt_Hisp_noofpromotion.Enter, AddressOf txt_Enter
            AddHandler txt_Hisp_noofpromotion.KeyDown, AddressOf txt_KeyDown

            Dim txt_Asian_noofemployee As New TextBox
            txt_Asian_noofemployee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Asian_noofemployee.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Asian_noofemployee.ForeColor = System.Drawing.Color.Blue
            ' Column 8 pool box at (893, 23), TabIndex 33.
            txt_Asian_noofemployee.Location = New System.Drawing.Point(LabelLeft + (8 * DataWidth), LabelSpace)
            txt_Asian_noofemployee.MaxLength = 7
            txt_Asian_noofemployee.Name = "Promotion_AsianPacificIslander_A_2"
            txt_Asian_noofemployee.Size = New System.Drawing.Size(56, 18)
            txt_Asian_noofemployee.TabIndex = 33
            txt_Asian_noofemployee.Text = DRHiring("Promotion_AsianPacificIslander_A_2")
            txt_Asian_noofemployee.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Asian_noofemployee.Leave, AddressOf txt_Leave
            AddHandler txt_Asian_noofemployee.Enter, AddressOf txt_Enter
            AddHandler txt_Asian_noofemployee.KeyDown, AddressOf txt_KeyDown

            Dim txt_Asian_noofpromotion As New TextBox
            txt_Asian_noofpromotion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Asian_noofpromotion.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Asian_noofpromotion.ForeColor = System.Drawing.Color.Blue
            ' Column 8 promotions box at (893, 45), TabIndex 44.
            txt_Asian_noofpromotion.Location = New System.Drawing.Point(LabelLeft + (8 * DataWidth), LabelSpace + DataSpace)
            txt_Asian_noofpromotion.MaxLength = 7
            txt_Asian_noofpromotion.Name = "Promoted_AsianPacificIslander_A_2"
            txt_Asian_noofpromotion.Size = New System.Drawing.Size(56, 18)
            txt_Asian_noofpromotion.TabIndex = 44
            txt_Asian_noofpromotion.Text = DRHiring("Promoted_AsianPacificIslander_A_2")
            txt_Asian_noofpromotion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Asian_noofpromotion.Leave, AddressOf txt_Leave
            AddHandler txt_Asian_noofpromotion.Enter, AddressOf txt_Enter
            AddHandler txt_Asian_noofpromotion.KeyDown, AddressOf txt_KeyDown

            Dim txt_NtvHaw_noofemployee As New TextBox
            txt_NtvHaw_noofemployee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_NtvHaw_noofemployee.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_NtvHaw_noofemployee.ForeColor = System.Drawing.Color.Blue
            ' Column 9 pool box at (965, 23), TabIndex 34.
            txt_NtvHaw_noofemployee.Location = New System.Drawing.Point(LabelLeft + (9 * DataWidth), LabelSpace)
            txt_NtvHaw_noofemployee.MaxLength = 7
            txt_NtvHaw_noofemployee.Name = "Promotion_NativeHawaiian_I_2"
            txt_NtvHaw_noofemployee.Size = New System.Drawing.Size(56, 18)
            txt_NtvHaw_noofemployee.TabIndex = 34
            txt_NtvHaw_noofemployee.Text = DRHiring("Promotion_NativeHawaiian_I_2")
            txt_NtvHaw_noofemployee.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_NtvHaw_noofemployee.Leave, AddressOf txt_Leave
            AddHandler txt_NtvHaw_noofemployee.Enter, AddressOf txt_Enter
            AddHandler txt_NtvHaw_noofemployee.KeyDown, AddressOf txt_KeyDown

            Dim txt_NtvHaw_noofpromotion As New TextBox
            txt_NtvHaw_noofpromotion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_NtvHaw_noofpromotion.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_NtvHaw_noofpromotion.ForeColor = System.Drawing.Color.Blue
            ' Column 9 promotions box at (965, 45), TabIndex 45.
            txt_NtvHaw_noofpromotion.Location = New System.Drawing.Point(LabelLeft + (9 * DataWidth), LabelSpace + DataSpace)
            txt_NtvHaw_noofpromotion.MaxLength = 7
            txt_NtvHaw_noofpromotion.Name = "Promoted_NativeHawaiian_I_2"
            txt_NtvHaw_noofpromotion.Size = New System.Drawing.Size(56, 18)
            txt_NtvHaw_noofpromotion.TabIndex = 45
            txt_NtvHaw_noofpromotion.Text = DRHiring("Promoted_NativeHawaiian_I_2")
            txt_NtvHaw_noofpromotion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_NtvHaw_noofpromotion.Leave, AddressOf txt_Leave
            AddHandler txt_NtvHaw_noofpromotion.Enter, AddressOf txt_Enter
            AddHandler txt_NtvHaw_noofpromotion.KeyDown, AddressOf txt_KeyDown

            Dim txt_Native_noofemployee As New TextBox
            txt_Native_noofemployee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Native_noofemployee.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Native_noofemployee.ForeColor = System.Drawing.Color.Blue
            ' Column 10 pool box at (1037, 23), TabIndex 35.
            txt_Native_noofemployee.Location = New System.Drawing.Point(LabelLeft + (10 * DataWidth), LabelSpace)
            txt_Native_noofemployee.MaxLength = 7
            txt_Native_noofemployee.Name = "Promotion_AmericanIndian_AlaskanNative_N_2"
            txt_Native_noofemployee.Size = New System.Drawing.Size(56, 18)
            txt_Native_noofemployee.TabIndex = 35
            txt_Native_noofemployee.Text = DRHiring("Promotion_AmericanIndian_AlaskanNative_N_2")
            txt_Native_noofemployee.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Native_noofemployee.Leave, AddressOf txt_Leave
            AddHandler txt_Native_noofemployee.Enter, AddressOf txt_Enter
            AddHandler txt_Native_noofemployee.KeyDown, AddressOf txt_KeyDown

            Dim txt_Native_noofpromotion As New TextBox
            txt_Native_noofpromotion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Native_noofpromotion.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Native_noofpromotion.ForeColor = System.Drawing.Color.Blue
            ' Column 10 promotions box at (1037, 45), TabIndex 46.
            txt_Native_noofpromotion.Location = New System.Drawing.Point(LabelLeft + (10 * DataWidth), LabelSpace + DataSpace)
            txt_Native_noofpromotion.MaxLength = 7
            txt_Native_noofpromotion.Name = "Promoted_AmericanIndian_AlaskanNative_N_2"
            txt_Native_noofpromotion.Size = New System.Drawing.Size(56, 18)
            txt_Native_noofpromotion.TabIndex = 46
            txt_Native_noofpromotion.Text = DRHiring("Promoted_AmericanIndian_AlaskanNative_N_2")
            txt_Native_noofpromotion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Native_noofpromotion.Leave, AddressOf txt_Leave
            AddHandler txt_Native_noofpromotion.Enter, AddressOf txt_Enter
            AddHandler txt_Native_noofpromotion.KeyDown, AddressOf txt_KeyDown

            Dim txt_twoorMore_noofemployee As New TextBox
            txt_twoorMore_noofemployee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_twoorMore_noofemployee.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_twoorMore_noofemployee.ForeColor = System.Drawing.Color.Blue
            ' Column 11 pool box at (1109, 23), TabIndex 36, the last race pool box in the focus
            ' order.
            txt_twoorMore_noofemployee.Location = New System.Drawing.Point(LabelLeft + (11 * DataWidth), LabelSpace)
            txt_twoorMore_noofemployee.MaxLength = 7
            txt_twoorMore_noofemployee.Name = "Promotion_TwoorMoreRaces_T_2"
            txt_twoorMore_noofemployee.Size = New System.Drawing.Size(56, 18)
            txt_twoorMore_noofemployee.TabIndex = 36
            txt_twoorMore_noofemployee.Text = DRHiring("Promotion_TwoorMoreRaces_T_2")
            txt_twoorMore_noofemployee.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_twoorMore_noofemployee.Leave, AddressOf txt_Leave
            AddHandler txt_twoorMore_noofemployee.Enter, AddressOf txt_Enter
            AddHandler txt_twoorMore_noofemployee.KeyDown, AddressOf txt_KeyDown

            Dim txt_twoorMore_noofpromotion As New TextBox
            txt_twoorMore_noofpromotion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_twoorMore_noofpromotion.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_twoorMore_noofpromotion.ForeColor = System.Drawing.Color.Blue
            ' Column 11 promotions box at (1109, 45), TabIndex 47, the last box in the focus
            ' order.
            txt_twoorMore_noofpromotion.Location = New System.Drawing.Point(LabelLeft + (11 * DataWidth), LabelSpace + DataSpace)
            txt_twoorMore_noofpromotion.MaxLength = 7
            txt_twoorMore_noofpromotion.Name = "Promoted_TwoorMoreRaces_T_2"
            txt_twoorMore_noofpromotion.Size = New System.Drawing.Size(56, 18)
            txt_twoorMore_noofpromotion.TabIndex = 47
            txt_twoorMore_noofpromotion.Text = DRHiring("Promoted_TwoorMoreRaces_T_2")
            txt_twoorMore_noofpromotion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_twoorMore_noofpromotion.Leave, AddressOf txt_Leave
            AddHandler txt_twoorMore_noofpromotion.Enter, AddressOf txt_Enter
            AddHandler txt_twoorMore_noofpromotion.KeyDown, AddressOf txt_KeyDown

            lbl_MinEmp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_MinEmp.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Minority pool cell at 605, under the Minority header. lbl_MinPro sits below it at Y
            ' 45.
            lbl_MinEmp.Location = New System.Drawing.Point(605, 23)
            lbl_MinEmp.Name = "minorityemployee"
            lbl_MinEmp.Size = New System.Drawing.Size(56, 18)
            lbl_MinEmp.TabIndex = 2
            ' The minority percent, rate and comparison calls below read minorityemployee from the
            ' row directly, not from this label's Text.
            lbl_MinEmp.Text = DRPromotionData("minorityemployee")
            lbl_MinEmp.TextAlign = System.Drawing.ContentAlignment.TopCenter
            AddHandler lbl_MinEmp.Leave, AddressOf txt_Leave
            AddHandler lbl_MinEmp.Enter, AddressOf txt_Enter
            AddHandler lbl_MinEmp.KeyDown, AddressOf txt_KeyDown

            txt_TotPro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_TotPro.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_TotPro.ForeColor = System.Drawing.Color.Blue
            ' Promotions row Y 45, which is LabelSpace + DataSpace, the same Y the race promotion
            ' boxes compute.
            txt_TotPro.Location = New System.Drawing.Point(317, 45)
            txt_TotPro.MaxLength = 7
            txt_TotPro.Name = "totalpromotion"
            txt_TotPro.Size = New System.Drawing.Size(56, 18)
            txt_TotPro.TabIndex = 3
            txt_TotPro.Text = DRPromotionData("totalpromotion")
            txt_TotPro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_TotPro.Leave, AddressOf txt_Leave
            AddHandler txt_TotPro.Enter, AddressOf txt_Enter
            AddHandler txt_TotPro.KeyDown, AddressOf txt_KeyDown

            lbl_MalePro.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_MalePro.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_MalePro.Location = New System.Drawing.Point(389, 45)
            lbl_MalePro.Name = "lbl_male_noofpromotion"
            lbl_MalePro.Size = New System.Drawing.Size(56, 18)
            lbl_MalePro.TabIndex = 267
            lbl_MalePro.Text = DRPromotionData("malepromotion")
            lbl_MalePro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            txt_FemPro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_FemPro.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_FemPro.ForeColor = System.Drawing.Color.Blue
            txt_FemPro.Location = New System.Drawing.Point(461, 45)
            txt_FemPro.MaxLength = 7
            txt_FemPro.Name = "femalepromotion"
            txt_FemPro.Size = New System.Drawing.Size(56, 18)
            txt_FemPro.TabIndex = 4
            txt_FemPro.Text = DRPromotionData("femalepromotion")
            txt_FemPro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_FemPro.Leave, AddressOf txt_Leave
            AddHandler txt_FemPro.Enter, AddressOf txt_Enter
            AddHandler txt_FemPro.KeyDown, AddressOf txt_KeyDown

            lbl_NonMinPro.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NonMinPro.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NonMinPro.Location = New System.Drawing.Point(533, 45)
            lbl_NonMinPro.Name = "lbl_non_minority_noofpromotion"
            lbl_NonMinPro.Size = New System.Drawing.Size(56, 18)
            lbl_NonMinPro.TabIndex = 268
            ' This Text is the promotion half of the non-minority base that the race impact ratios
            ' and deviation tests read back through lbl_NonMinPro.Text.
            lbl_NonMinPro.Text = DRPromotionData("nonminoritypromotion")
            lbl_NonMinPro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_MinPro.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_MinPro.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_MinPro.Location = New System.Drawing.Point(605, 45)
            lbl_MinPro.Name = "minoritypromotion"
            lbl_MinPro.Size = New System.Drawing.Size(56, 18)
            lbl_MinPro.TabIndex = 5
            lbl_MinPro.Text = DRPromotionData("minoritypromotion")
            lbl_MinPro.TextAlign = System.Drawing.ContentAlignment.TopCenter
            AddHandler lbl_MinPro.Leave, AddressOf txt_Leave
            AddHandler lbl_MinPro.Enter, AddressOf txt_Enter
            AddHandler lbl_MinPro.KeyDown, AddressOf txt_KeyDown

            ' The computed cells are shown in the system control colour with a Fixed3D border and
            ' black text. These settings repeat on every result label down to the Fisher row.
            lbl_Male_Pct.BackColor = System.Drawing.SystemColors.Control
            lbl_Male_Pct.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Male_Pct.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Male_Pct.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Male_Pct.ForeColor = System.Drawing.Color.Black
            ' Percent-in-pool row at Y 67, which is 23 + 22 * 2, the same Y as the race share
            ' cells.
            lbl_Male_Pct.Location = New System.Drawing.Point(389, 67)
            lbl_Male_Pct.Name = "lbl_male_promotionpercentage"
            lbl_Male_Pct.Size = New System.Drawing.Size(56, 18)
            lbl_Male_Pct.TabIndex = 229
            ' Shares pass the pool total first and the group's count second.
            lbl_Male_Pct.Text = AAPFunctions.Percentage(DRPromotionData("totalemployee"), DRPromotionData("maleemployee"))
            lbl_Male_Pct.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_Female_Pct.BackColor = System.Drawing.SystemColors.Control
            lbl_Female_Pct.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Female_Pct.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Female_Pct.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Female_Pct.ForeColor = System.Drawing.Color.Black
            lbl_Female_Pct.Location = New System.Drawing.Point(461, 67)
            lbl_Female_Pct.Name = "lbl_female_promotionpercentage"
            lbl_Female_Pct.Size = New System.Drawing.Size(56, 18)
            lbl_Female_Pct.TabIndex = 230
            ' The Female share passes the same first argument, totalemployee, as the Male share,
            ' so both are measured against one pool total.
            lbl_Female_Pct.Text = AAPFunctions.Percentage(DRPromotionData("totalemployee"), DRPromotionData("femaleemployee"))
            lbl_Female_Pct.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_NonMin_Pct.BackColor = System.Drawing.SystemColors.Control
            lbl_NonMin_Pct.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NonMin_Pct.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NonMin_Pct.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NonMin_Pct.ForeColor = System.Drawing.Color.Black
            lbl_NonMin_Pct.Location = New System.Drawing.Point(533, 67)
            lbl_NonMin_Pct.Name = "lbl_nonminoritypromotionpercentage"
            lbl_NonMin_Pct.Size = New System.Drawing.Size(56, 18)
            lbl_NonMin_Pct.TabIndex = 231
            ' The Non-Minority and Minority shares also take totalemployee first. The race shares
            ' further down likewise take the total pool, through txt_TotEmp.Text.
            lbl_NonMin_Pct.Text = AAPFunctions.Percentage(DRPromotionData("totalemployee"), DRPromotionData("nonminorityemployee"))
            lbl_NonMin_Pct.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_Min_Pct.BackColor = System.Drawing.SystemColors.Control
            lbl_Min_Pct.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Min_Pct.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Min_Pct.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Min_Pct.ForeColor = System.Drawing.Color.Black
            lbl_Min_Pct.Location = New System.Drawing.Point(605, 67)
            lbl_Min_Pct.Name = "lbl_minoritypromotionpercentage"
            lbl_Min_Pct.Size = New System.Drawing.Size(56, 18)
            lbl_Min_Pct.TabIndex = 232
            lbl_Min_Pct.Text = AAPFunctions.Percentage(DRPromotionData("totalemployee"), DRPromotionData("minorityemployee"))
            lbl_Min_Pct.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_Total_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_Total_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Total_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Total_Rt.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Total_Rt.ForeColor = System.Drawing.Color.Black
            ' Rate row for the fixed columns at Y 90. The Total rate is the only Total cell below
            ' the promotions row.
            lbl_Total_Rt.Location = New System.Drawing.Point(317, 90)
            lbl_Total_Rt.Name = "lbl_total_rateofpromotion"
            lbl_Total_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_Total_Rt.TabIndex = 234
            ' Rates pass the group's pool first and its promotion count second, for the total as
            ' well as for each group.
            lbl_Total_Rt.Text = AAPFunctions.RateofSubmission(DRPromotionData("totalemployee"), DRPromotionData("totalpromotion"))
            lbl_Total_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_Male_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_Male_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Male_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Male_Rt.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Male_Rt.ForeColor = System.Drawing.Color.Black
            lbl_Male_Rt.Location = New System.Drawing.Point(389, 90)
            lbl_Male_Rt.Name = "lbl_male_rateofpromotion"
            lbl_Male_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_Male_Rt.TabIndex = 235
            ' Each sex rate pairs that sex's pool with its own promotions, from
            ' maleemployee/malepromotion here and femaleemployee/femalepromotion next.
            lbl_Male_Rt.Text = AAPFunctions.RateofSubmission(DRPromotionData("maleemployee"), DRPromotionData("malepromotion"))
            lbl_Male_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_Female_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_Female_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Female_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Female_Rt.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Female_Rt.ForeColor = System.Drawing.Color.Black
            lbl_Female_Rt.Location = New System.Drawing.Point(461, 90)
            lbl_Female_Rt.Name = "lbl_femalerateofpromotion"
            lbl_Female_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_Female_Rt.TabIndex = 236
            lbl_Female_Rt.Text = AAPFunctions.RateofSubmission(DRPromotionData("femaleemployee"), DRPromotionData("femalepromotion"))
            lbl_Female_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_NonMin_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_NonMin_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NonMin_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NonMin_Rt.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NonMin_Rt.ForeColor = System.Drawing.Color.Black
            lbl_NonMin_Rt.Location = New System.Drawing.Point(533, 90)
            lbl_NonMin_Rt.Name = "lbl_nonminorityrateofpromotion"
            lbl_NonMin_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_NonMin_Rt.TabIndex = 237
            lbl_NonMin_Rt.Text = AAPFunctions.RateofSubmission(DRPromotionData("nonminorityemployee"), DRPromotionData("nonminoritypromotion"))
            lbl_NonMin_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_Min_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_Min_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Min_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Min_Rt.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Min_Rt.ForeColor = System.Drawing.Color.Black
            lbl_Min_Rt.Location = New System.Drawing.Point(605, 90)
            lbl_Min_Rt.Name = "lbl_minorityrateofpromotion"
            lbl_Min_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_Min_Rt.TabIndex = 238
            lbl_Min_Rt.Text = AAPFunctions.RateofSubmission(DRPromotionData("minorityemployee"), DRPromotionData("minoritypromotion"))
            lbl_Min_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_MostFavored_MaleFemale.BackColor = System.Drawing.SystemColors.Control
            lbl_MostFavored_MaleFemale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_MostFavored_MaleFemale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_MostFavored_MaleFemale.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Most-favored row at Y 111, the same Y as the race most-favored label (23 + 22 * 4).
            lbl_MostFavored_MaleFemale.Location = New System.Drawing.Point(389, 111)
            lbl_MostFavored_MaleFemale.Name = "lbl_MostFavored_MaleFemale"
            ' Width (72 * 2) - (72 - 56) = 128 spans the Male and Female cells from 389 to 517, so
            ' one result covers both columns. The non-minority/minority result below likewise
            ' spans 533 to 661.
            lbl_MostFavored_MaleFemale.Size = New System.Drawing.Size((DataWidth * 2) - (DataWidth - 56), 18)
            lbl_MostFavored_MaleFemale.TabIndex = 294
            ' The final True appears only on the male/female call; the non-minority/minority call
            ' passes False.
            lbl_MostFavored_MaleFemale.Text = AAPFunctions.MostFavored(DRPromotionData("maleemployee"), DRPromotionData("femaleemployee"), DRPromotionData("malepromotion"), DRPromotionData("femalepromotion"), True)
            lbl_MostFavored_MaleFemale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_MostFavored_WhitesMinorities.BackColor = System.Drawing.SystemColors.Control
            lbl_MostFavored_WhitesMinorities.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_MostFavored_WhitesMinorities.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_MostFavored_WhitesMinorities.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_MostFavored_WhitesMinorities.Location = New System.Drawing.Point(533, 111)
            lbl_MostFavored_WhitesMinorities.Name = "lbl_MostFavored_WhitesMinorities"
            lbl_MostFavored_WhitesMinorities.Size = New System.Drawing.Size((DataWidth * 2) - (DataWidth - 56), 18)
            lbl_MostFavored_WhitesMinorities.TabIndex = 309
            ' This call has the same argument layout as the male/female call: the two pools, then
            ' the two promotion counts, with non-minority in the first slot of each pair.
            lbl_MostFavored_WhitesMinorities.Text = AAPFunctions.MostFavored(DRPromotionData("nonminorityemployee"), DRPromotionData("minorityemployee"), DRPromotionData("nonminoritypromotion"), DRPromotionData("minoritypromotion"), False)
            lbl_MostFavored_WhitesMinorities.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_impact_ratio_1.BackColor = System.Drawing.SystemColors.Control
            lbl_impact_ratio_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_impact_ratio_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_impact_ratio_1.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_impact_ratio_1.ForeColor = System.Drawing.Color.Black
            ' Impact ratio row at Y 134. The fixed width 128 equals (72 * 2) - 16, the width
            ' computed for the most-favored labels, so this cell spans the Male and Female
            ' columns.
            lbl_impact_ratio_1.Location = New System.Drawing.Point(389, 134)
            lbl_impact_ratio_1.Name = "lbl_impact_ratio_1"
            lbl_impact_ratio_1.Size = New System.Drawing.Size(128, 18)
            lbl_impact_ratio_1.TabIndex = 252
            ' Male figures go in the first and third slots, female in the second and fourth. The
            ' minority ratio below puts the non-minority figures in the male slots.
            lbl_impact_ratio_1.Text = AAPFunctions.ImpactRatio(DRPromotionData("maleemployee"), DRPromotionData("femaleemployee"), DRPromotionData("malepromotion"), DRPromotionData("femalepromotion"))
            lbl_impact_ratio_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' Attached after Text is set, so the handler does not fire for this first value.
            AddHandler lbl_impact_ratio_1.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            lbl_impact_ratio_2.BackColor = System.Drawing.SystemColors.Control
            lbl_impact_ratio_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_impact_ratio_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_impact_ratio_2.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_impact_ratio_2.ForeColor = System.Drawing.Color.Black
            ' The minority-side ratio spans 533 to 661, under the Non-Minority and Minority
            ' headers.
            lbl_impact_ratio_2.Location = New System.Drawing.Point(533, 134)
            lbl_impact_ratio_2.Name = "lbl_impact_ratio_2"
            lbl_impact_ratio_2.Size = New System.Drawing.Size(128, 18)
            lbl_impact_ratio_2.TabIndex = 244
            lbl_impact_ratio_2.Text = AAPFunctions.ImpactRatio(DRPromotionData("nonminorityemployee"), DRPromotionData("minorityemployee"), DRPromotionData("nonminoritypromotion"), DRPromotionData("minoritypromotion"))
            lbl_impact_ratio_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_impact_ratio_2.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            lbl_standarddeviation_1.BackColor = System.Drawing.SystemColors.Control
            lbl_standarddeviation_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_standarddeviation_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_standarddeviation_1.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_standarddeviation_1.ForeColor = System.Drawing.Color.Black
            ' Deviation row at Y 156, again 128 wide across the Male and Female columns.
            lbl_standarddeviation_1.Location = New System.Drawing.Point(389, 156)
            lbl_standarddeviation_1.Name = "lbl_standarddeviation_1"
            lbl_standarddeviation_1.Size = New System.Drawing.Size(128, 18)
            lbl_standarddeviation_1.TabIndex = 265
            ' Argument order is total pool, the two groups' pools, total promotions, then the two
            ' groups' promotions.
            lbl_standarddeviation_1.Text = AAPFunctions.TwoStandardDeviationTest(DRPromotionData("totalemployee"), DRPromotionData("maleemployee"), DRPromotionData("femaleemployee"), DRPromotionData("totalpromotion"), DRPromotionData("malepromotion"), DRPromotionData("femalepromotion"))
            lbl_standarddeviation_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter


            lbl_standarddeviation_2.BackColor = System.Drawing.SystemColors.Control
            lbl_standarddeviation_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_standarddeviation_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_standarddeviation_2.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_standarddeviation_2.ForeColor = System.Drawing.Color.Black
            lbl_standarddeviation_2.Location = New System.Drawing.Point(533, 156)
            lbl_standarddeviation_2.Name = "lbl_standarddeviation_2"
            lbl_standarddeviation_2.Size = New System.Drawing.Size(128, 18)
            lbl_standarddeviation_2.TabIndex = 264
            ' Minority-side deviation: the same total pool and total promotions, with the
            ' non-minority figures in the first group slot and the minority figures in the second.
            lbl_standarddeviation_2.Text = AAPFunctions.TwoStandardDeviationTest(DRPromotionData("totalemployee"), DRPromotionData("nonminorityemployee"), DRPromotionData("minorityemployee"), DRPromotionData("totalpromotion"), DRPromotionData("nonminoritypromotion"), DRPromotionData("minoritypromotion"))
            lbl_standarddeviation_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_Female_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_Female_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Female_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Female_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Fisher row at Y 178, spanning Male and Female. Its twin for non-minority/minority
            ' sits at 533.
            lbl_Female_FisherExactTest.Location = New System.Drawing.Point(389, 178)
            lbl_Female_FisherExactTest.Name = "lbl_Female_FisherExactTest"
            lbl_Female_FisherExactTest.Size = New System.Drawing.Size(128, 18)
            lbl_Female_FisherExactTest.TabIndex = 400
            ' This reads lbl_impact_ratio_1.Text and lbl_standarddeviation_1.Text, so those labels
            ' must be filled above this line. A new Label's Text is empty, and that is what this
            ' call would get if moved earlier. The final True appears only on the male/female
            ' Fisher call.
            lbl_Female_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(DRPromotionData("totalemployee"), DRPromotionData("maleemployee"), DRPromotionData("femaleemployee"), DRPromotionData("malepromotion"), DRPromotionData("femalepromotion"), lbl_impact_ratio_1.Text, lbl_standarddeviation_1.Text, True)
            lbl_Female_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lbl_Min_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_Min_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Min_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Min_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Min_FisherExactTest.Location = New System.Drawing.Point(533, 178)
            lbl_Min_FisherExactTest.Name = "lbl_Min_FisherExactTest"
            lbl_Min_FisherExactTest.Size = New System.Drawing.Size(128, 18)
            lbl_Min_FisherExactTest.TabIndex = 401
            ' The same order rule applies on the minority side: lbl_impact_ratio_2 and
            ' lbl_standarddeviation_2 must already hold their values.
            lbl_Min_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(DRPromotionData("totalemployee"), DRPromotionData("nonminorityemployee"), DRPromotionData("minorityemployee"), DRPromotionData("nonminoritypromotion"), DRPromotionData("minoritypromotion"), lbl_impact_ratio_2.Text, lbl_standarddeviation_2.Text, False)
            lbl_Min_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_Whites_promotionpercentage As New Label
            lbl_Whites_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_Whites_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Whites_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Whites_promotionpercentage.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' White percent-in-pool cell at (677, 67). Its row index 2 gives 23 + 22 * 2 = 67.
            lbl_Whites_promotionpercentage.Location = New System.Drawing.Point(LabelLeft + (5 * DataWidth), LabelSpace + DataSpace * 2)
            lbl_Whites_promotionpercentage.Name = "lbl_Whites_promotionpercentage"
            lbl_Whites_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_Whites_promotionpercentage.TabIndex = 285
            ' Race shares read the Text of the boxes just filled, not the row, so those boxes must
            ' be loaded before these labels. At this point txt_TotEmp.Text still equals
            ' totalemployee from the row.
            lbl_Whites_promotionpercentage.Text = AAPFunctions.Percentage(txt_TotEmp.Text, txt_Whites_noofemployee.Text)
            lbl_Whites_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_Whites_Rt As New Label
            lbl_Whites_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_Whites_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Whites_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Whites_Rt.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' White rate cell at (677, 89), using row index 3.
            lbl_Whites_Rt.Location = New System.Drawing.Point(LabelLeft + (5 * DataWidth), LabelSpace + DataSpace * 3)
            lbl_Whites_Rt.Name = "lbl_Whites_Rt"
            lbl_Whites_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_Whites_Rt.TabIndex = 289
            ' The two White cells hold the non-minority counts, so this rate is computed from the
            ' same figures as lbl_NonMin_Rt.
            lbl_Whites_Rt.Text = AAPFunctions.RateofSubmission(txt_Whites_noofemployee.Text, txt_Whites_noofpromotion.Text)
            lbl_Whites_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Both start at Integer.MinValue (-2147483648) rather than 0, and both are passed to
            ' MostFavoredWBHAPNT as its last two arguments.
            Dim int_WhitesPI As Integer = Integer.MinValue
            Dim int_BlackPI As Integer = Integer.MinValue
            Dim lbl_Whites_MostFavored As New Label ' For Most Favored Group Equations
            lbl_Whites_MostFavored.BackColor = System.Drawing.SystemColors.Control
            lbl_Whites_MostFavored.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Whites_MostFavored.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Whites_MostFavored.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The race most-favored label at (677, 111), row index 4. No race column gets a
            ' separate cell on this row.
            lbl_Whites_MostFavored.Location = New System.Drawing.Point(LabelLeft + (5 * DataWidth), LabelSpace + DataSpace * 4)
            lbl_Whites_MostFavored.Name = "lbl_MostFavored_BHAPNT"
            ' Width (72 * 7) - 16 = 488 runs from the White column at 677 to 1165, which is 1109 +
            ' 56, the right edge of the Two or More cell. One label covers all seven race columns,
            ' so only the White column gets a most-favored cell.
            lbl_Whites_MostFavored.Size = New System.Drawing.Size((DataWidth * 7) - (DataWidth - 56), 18)
            lbl_Whites_MostFavored.TabIndex = 294
            ' Takes all seven pool counts and then all seven promotion counts, in column order
            ' with White first. The argument order must match that function's parameter order
            ' exactly.
            lbl_Whites_MostFavored.Text = AAPFunctions.MostFavoredWBHAPNT(txt_Whites_noofemployee.Text, txt_Blacks_noofemployee.Text, txt_Hisp_noofemployee.Text, txt_Asian_noofemployee.Text, txt_NtvHaw_noofemployee.Text, txt_Native_noofemployee.Text, txt_twoorMore_noofemployee.Text, txt_Whites_noofpromotion.Text, txt_Blacks_noofpromotion.Text, txt_Hisp_noofpromotion.Text, txt_Asian_noofpromotion.Text, txt_NtvHaw_noofpromotion.Text, txt_Native_noofpromotion.Text, txt_twoorMore_noofpromotion.Text, int_WhitesPI, int_BlackPI)
            lbl_Whites_MostFavored.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' This call must come after lbl_Whites_MostFavored has its text, because that text is
            ' passed in. It must also come before every race Fisher test, since those tests read
            ' int_FavoredEmp and int_FavoredPro. Each CInt throws InvalidCastException on an empty
            ' or non-numeric box, which drops straight to the Catch and leaves the whole tab
            ' unbuilt.
            AAPFunctions.MostFavored_ValuesFor_FisherExactTest(int_FavoredEmp, int_FavoredPro, lbl_Whites_MostFavored.Text, CInt(txt_Whites_noofemployee.Text), CInt(txt_Whites_noofpromotion.Text), CInt(txt_Blacks_noofemployee.Text), CInt(txt_Blacks_noofpromotion.Text), CInt(txt_Hisp_noofemployee.Text), CInt(txt_Hisp_noofpromotion.Text), CInt(txt_Asian_noofemployee.Text), CInt(txt_Asian_noofpromotion.Text), CInt(txt_NtvHaw_noofemployee.Text), CInt(txt_NtvHaw_noofpromotion.Text), CInt(txt_Native_noofemployee.Text), CInt(txt_Native_noofpromotion.Text), CInt(txt_twoorMore_noofemployee.Text), CInt(txt_twoorMore_noofpromotion.Text))


            ' From here on, each race column is built in the same order: impact ratio, deviation,
            ' then Fisher, with a share and a rate first for columns 6 to 11. The White share and
            ' rate were already built above the most-favored call.
            Dim lbl_Whites_ImpctRatio As New Label
            lbl_Whites_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_Whites_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Whites_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Whites_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' White impact ratio at (677, 133), row index 5.
            lbl_Whites_ImpctRatio.Location = New System.Drawing.Point(LabelLeft + (5 * DataWidth), LabelSpace + DataSpace * 5)
            lbl_Whites_ImpctRatio.Name = "lbl_Whites_ImpctRatio"
            lbl_Whites_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_Whites_ImpctRatio.TabIndex = 294
            ' Each race is compared against the non-minority counts, placed in the slots the male
            ' figures take in the sex comparison. For the White column both sides are the
            ' non-minority figures.
            lbl_Whites_ImpctRatio.Text = AAPFunctions.ImpactRatio(lbl_NonMinEmp.Text, txt_Whites_noofemployee.Text, lbl_NonMinPro.Text, txt_Whites_noofpromotion.Text)
            lbl_Whites_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_Whites_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            Dim lbl_Whites_StdDev As New Label
            lbl_Whites_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_Whites_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Whites_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Whites_StdDev.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' White deviation at (677, 155), row index 6.
            lbl_Whites_StdDev.Location = New System.Drawing.Point(LabelLeft + (5 * DataWidth), LabelSpace + DataSpace * 6)
            lbl_Whites_StdDev.Name = "lbl_Whites_StdDev"
            lbl_Whites_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_Whites_StdDev.TabIndex = 295
            ' Same base as the impact ratio: total pool and promotions, then the non-minority
            ' figures, then this column's group.
            lbl_Whites_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(txt_TotEmp.Text, lbl_NonMinEmp.Text, txt_Whites_noofemployee.Text, txt_TotPro.Text, lbl_NonMinPro.Text, txt_Whites_noofpromotion.Text)
            lbl_Whites_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_Whites_FisherExactTest As New Label
            lbl_Whites_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_Whites_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Whites_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Whites_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' White Fisher cell at (677, 177), row index 7.
            lbl_Whites_FisherExactTest.Location = New System.Drawing.Point(LabelLeft + (5 * DataWidth), LabelSpace + DataSpace * 7)
            lbl_Whites_FisherExactTest.Name = "lbl_Whites_FisherExactTest"
            lbl_Whites_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_Whites_FisherExactTest.TabIndex = 400

            ' The race Fisher test takes its second group from int_FavoredEmp and int_FavoredPro.
            ' The impact ratio and standard deviation cells in this column compare against the
            ' non-minority counts instead. This test also reads this column's impact ratio and
            ' standard deviation text, so both of those labels must be filled first.
            lbl_Whites_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_TotEmp.Text, int_FavoredEmp, txt_Whites_noofemployee.Text, int_FavoredPro, txt_Whites_noofpromotion.Text, lbl_Whites_ImpctRatio.Text, lbl_Whites_StdDev.Text, False)

            lbl_Whites_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Column 6 block: every lbl_Blacks_ cell uses X 749, and rows 2, 3, 5, 6 and 7 give Y
            ' 67, 89, 133, 155 and 177. Row 4 is skipped because lbl_Whites_MostFavored spans it.
            Dim lbl_Blacks_promotionpercentage As New Label
            lbl_Blacks_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_Blacks_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Blacks_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Blacks_promotionpercentage.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Blacks_promotionpercentage.Location = New System.Drawing.Point(LabelLeft + (6 * DataWidth), LabelSpace + DataSpace * 2)
            lbl_Blacks_promotionpercentage.Name = "lbl_Blacks_promotionpercentage"
            lbl_Blacks_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_Blacks_promotionpercentage.TabIndex = 285
            ' The share passes txt_TotEmp.Text as the pool total, the same total the Total column
            ' shows.
            lbl_Blacks_promotionpercentage.Text = AAPFunctions.Percentage(txt_TotEmp.Text, txt_Blacks_noofemployee.Text)
            lbl_Blacks_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_Blacks_Rt As New Label
            lbl_Blacks_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_Blacks_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Blacks_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Blacks_Rt.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Blacks_Rt.Location = New System.Drawing.Point(LabelLeft + (6 * DataWidth), LabelSpace + DataSpace * 3)
            lbl_Blacks_Rt.Name = "lbl_Blacks_Rt"
            lbl_Blacks_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_Blacks_Rt.TabIndex = 289
            ' The rate is computed from this column's own pool and promotion boxes, both loaded
            ' from DRHiring.
            lbl_Blacks_Rt.Text = AAPFunctions.RateofSubmission(txt_Blacks_noofemployee.Text, txt_Blacks_noofpromotion.Text)
            lbl_Blacks_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_Blacks_ImpctRatio As New Label
            lbl_Blacks_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_Blacks_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Blacks_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Blacks_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Blacks_ImpctRatio.Location = New System.Drawing.Point(LabelLeft + (6 * DataWidth), LabelSpace + DataSpace * 5)
            lbl_Blacks_ImpctRatio.Name = "lbl_Blacks_ImpctRatio"
            lbl_Blacks_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_Blacks_ImpctRatio.TabIndex = 294
            ' Black, like every race column, is measured against the non-minority counts.
            lbl_Blacks_ImpctRatio.Text = AAPFunctions.ImpactRatio(lbl_NonMinEmp.Text, txt_Blacks_noofemployee.Text, lbl_NonMinPro.Text, txt_Blacks_noofpromotion.Text)
            lbl_Blacks_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_Blacks_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            Dim lbl_Blacks_StdDev As New Label
            lbl_Blacks_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_Blacks_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Blacks_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Blacks_StdDev.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Blacks_StdDev.Location = New System.Drawing.Point(LabelLeft + (6 * DataWidth), LabelSpace + DataSpace * 6)
            lbl_Blacks_StdDev.Name = "lbl_Blacks_StdDev"
            lbl_Blacks_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_Blacks_StdDev.TabIndex = 295
            ' Deviation test for column 6: total pool, non-minority pool, this column's pool, then
            ' total promotions, non-minority promotions and this column's promotions.
            lbl_Blacks_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(txt_TotEmp.Text, lbl_NonMinEmp.Text, txt_Blacks_noofemployee.Text, txt_TotPro.Text, lbl_NonMinPro.Text, txt_Blacks_noofpromotion.Text)
            lbl_Blacks_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lbl_Blacks_FisherExactTest As New Label
            lbl_Blacks_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_Blacks_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Blacks_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Blacks_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Blacks_FisherExactTest.Location = New System.Drawing.Point(LabelLeft + (6 * DataWidth), LabelSpace + DataSpace * 7)
            lbl_Blacks_FisherExactTest.Name = "lbl_Blacks_FisherExactTest"
            lbl_Blacks_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_Blacks_FisherExactTest.TabIndex = 400
            ' Compared against the most-favored counts, using this column's ratio and deviation
            ' text filled just above.
            lbl_Blacks_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_TotEmp.Text, int_FavoredEmp, txt_Blacks_noofemployee.Text, int_FavoredPro, txt_Blacks_noofpromotion.Text, lbl_Blacks_ImpctRatio.Text, lbl_Blacks_StdDev.Text, False)

            lbl_Blacks_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Column 7 block at X 821, with the same row Ys as column 6: 67, 89, 133, 155 and 177.
            Dim lbl_Hisp_promotionpercentage As New Label
            lbl_Hisp_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_Hisp_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hisp_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hisp_promotionpercentage.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Hisp_promotionpercentage.Location = New System.Drawing.Point(LabelLeft + (7 * DataWidth), LabelSpace + DataSpace * 2)
            lbl_Hisp_promotionpercentage.Name = "lbl_Hisp_promotionpercentage"
            lbl_Hisp_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_Hisp_promotionpercentage.TabIndex = 285
            lbl_Hisp_promotionpercentage.Text = AAPFunctions.Percentage(txt_TotEmp.Text, txt_Hisp_noofemployee.Text)
            lbl_Hisp_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Column 7 rate at (821, 89), from txt_Hisp_noofemployee and txt_Hisp_noofpromotion.
            Dim lbl_Hisp_Rt As New Label
            lbl_Hisp_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_Hisp_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hisp_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hisp_Rt.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Hisp_Rt.Location = New System.Drawing.Point(LabelLeft + (7 * DataWidth), LabelSpace + DataSpace * 3)
            lbl_Hisp_Rt.Name = "lbl_Hisp_Rt"
            lbl_Hisp_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_Hisp_Rt.TabIndex = 289
            lbl_Hisp_Rt.Text = AAPFunctions.RateofSubmission(txt_Hisp_noofemployee.Text, txt_Hisp_noofpromotion.Text)
            lbl_Hisp_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Column 7 impact ratio at (821, 133). Its TextChanged is wired to
            ' lbl_impact_ratio_TextChanged after Text is set, the same as for the other ratio
            ' labels.
            Dim lbl_Hisp_ImpctRatio As New Label
            lbl_Hisp_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_Hisp_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hisp_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hisp_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Hisp_ImpctRatio.Location = New System.Drawing.Point(LabelLeft + (7 * DataWidth), LabelSpace + DataSpace * 5)
            lbl_Hisp_ImpctRatio.Name = "lbl_Hisp_ImpctRatio"
            lbl_Hisp_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_Hisp_ImpctRatio.TabIndex = 294
            lbl_Hisp_ImpctRatio.Text = AAPFunctions.ImpactRatio(lbl_NonMinEmp.Text, txt_Hisp_noofemployee.Text, lbl_NonMinPro.Text, txt_Hisp_noofpromotion.Text)
            lbl_Hisp_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_Hisp_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            ' Column 7 deviation at (821, 155). The Fisher cell below reads this label's Text, so
            ' this block must stay above it.
            Dim lbl_Hisp_StdDev As New Label
            lbl_Hisp_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_Hisp_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hisp_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hisp_StdDev.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Hisp_StdDev.Location = New System.Drawing.Point(LabelLeft + (7 * DataWidth), LabelSpace + DataSpace * 6)
            lbl_Hisp_StdDev.Name = "lbl_Hisp_StdDev"
            lbl_Hisp_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_Hisp_StdDev.TabIndex = 295
            lbl_Hisp_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(txt_TotEmp.Text, lbl_NonMinEmp.Text, txt_Hisp_noofemployee.Text, txt_TotPro.Text, lbl_NonMinPro.Text, txt_Hisp_noofpromotion.Text)
            lbl_Hisp_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Column 7 Fisher cell at (821, 177). It reads lbl_Hisp_ImpctRatio and
            ' lbl_Hisp_StdDev, which are built in the two blocks just above.
            Dim lbl_Hisp_FisherExactTest As New Label
            lbl_Hisp_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_Hisp_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hisp_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hisp_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Hisp_FisherExactTest.Location = New System.Drawing.Point(LabelLeft + (7 * DataWidth), LabelSpace + DataSpace * 7)
            lbl_Hisp_FisherExactTest.Name = "lbl_Hisp_FisherExactTest"
            lbl_Hisp_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_Hisp_FisherExactTest.TabIndex = 400

            lbl_Hisp_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_TotEmp.Text, int_FavoredEmp, txt_Hisp_noofemployee.Text, int_FavoredPro, txt_Hisp_noofpromotion.Text, lbl_Hisp_ImpctRatio.Text, lbl_Hisp_StdDev.Text, False)

            lbl_Hisp_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Column 8 block at X 893. The share compares txt_Asian_noofemployee against
            ' txt_TotEmp.
            Dim lbl_AsianPI_promotionpercentage As New Label
            lbl_AsianPI_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_AsianPI_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_AsianPI_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_AsianPI_promotionpercentage.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_AsianPI_promotionpercentage.Location = New System.Drawing.Point(LabelLeft + (8 * DataWidth), LabelSpace + DataSpace * 2)
            lbl_AsianPI_promotionpercentage.Name = "lbl_AsianPI_promotionpercentage"
            lbl_AsianPI_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_AsianPI_promotionpercentage.TabIndex = 285
            lbl_AsianPI_promotionpercentage.Text = AAPFunctions.Percentage(txt_TotEmp.Text, txt_Asian_noofemployee.Text)
            lbl_AsianPI_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Column 8 rate at (893, 89).
            Dim lbl_AsianPI_Rt As New Label
            lbl_AsianPI_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_AsianPI_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_AsianPI_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_AsianPI_Rt.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_AsianPI_Rt.Location = New System.Drawing.Point(LabelLeft + (8 * DataWidth), LabelSpace + DataSpace * 3)
            lbl_AsianPI_Rt.Name = "lbl_AsianPI_Rt"
            lbl_AsianPI_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_AsianPI_Rt.TabIndex = 289
            lbl_AsianPI_Rt.Text = AAPFunctions.RateofSubmission(txt_Asian_noofemployee.Text, txt_Asian_noofpromotion.Text)
            lbl_AsianPI_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Column 8 impact ratio at (893, 133), against lbl_NonMinEmp and lbl_NonMinPro.
            Dim lbl_AsianPI_ImpctRatio As New Label
            lbl_AsianPI_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_AsianPI_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_AsianPI_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_AsianPI_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_AsianPI_ImpctRatio.Location = New System.Drawing.Point(LabelLeft + (8 * DataWidth), LabelSpace + DataSpace * 5)
            lbl_AsianPI_ImpctRatio.Name = "lbl_AsianPI_ImpctRatio"
            lbl_AsianPI_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_AsianPI_ImpctRatio.TabIndex = 294
            lbl_AsianPI_ImpctRatio.Text = AAPFunctions.ImpactRatio(lbl_NonMinEmp.Text, txt_Asian_noofemployee.Text, lbl_NonMinPro.Text, txt_Asian_noofpromotion.Text)
            lbl_AsianPI_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_AsianPI_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            ' Column 8 deviation at (893, 155).
            Dim lbl_AsianPI_StdDev As New Label
            lbl_AsianPI_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_AsianPI_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_AsianPI_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_AsianPI_StdDev.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_AsianPI_StdDev.Location = New System.Drawing.Point(LabelLeft + (8 * DataWidth), LabelSpace + DataSpace * 6)
            lbl_AsianPI_StdDev.Name = "lbl_AsianPI_StdDev"
            lbl_AsianPI_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_AsianPI_StdDev.TabIndex = 295
            lbl_AsianPI_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(txt_TotEmp.Text, lbl_NonMinEmp.Text, txt_Asian_noofemployee.Text, txt_TotPro.Text, lbl_NonMinPro.Text, txt_Asian_noofpromotion.Text)
            lbl_AsianPI_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Column 8 Fisher cell at (893, 177). Like the other race Fisher calls, it passes
            ' False as its last argument.
            Dim lbl_AsianPI_FisherExactTest As New Label
            lbl_AsianPI_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_AsianPI_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_AsianPI_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_AsianPI_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_AsianPI_FisherExactTest.Location = New System.Drawing.Point(LabelLeft + (8 * DataWidth), LabelSpace + DataSpace * 7)
            lbl_AsianPI_FisherExactTest.Name = "lbl_AsianPI_FisherExactTest"
            lbl_AsianPI_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_AsianPI_FisherExactTest.TabIndex = 400

            lbl_AsianPI_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_TotEmp.Text, int_FavoredEmp, txt_Asian_noofemployee.Text, int_FavoredPro, txt_Asian_noofpromotion.Text, lbl_AsianPI_ImpctRatio.Text, lbl_AsianPI_StdDev.Text, False)

            lbl_AsianPI_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Column 9 block at X 965, built from txt_NtvHaw_noofemployee and
            ' txt_NtvHaw_noofpromotion.
            Dim lbl_NativeHawaiian_promotionpercentage As New Label
            lbl_NativeHawaiian_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_promotionpercentage.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NativeHawaiian_promotionpercentage.Location = New System.Drawing.Point(LabelLeft + (9 * DataWidth), LabelSpace + DataSpace * 2)
            lbl_NativeHawaiian_promotionpercentage.Name = "lbl_NativeHawaiian_promotionpercentage"
            lbl_NativeHawaiian_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_promotionpercentage.TabIndex = 285
            lbl_NativeHawaiian_promotionpercentage.Text = AAPFunctions.Percentage(txt_TotEmp.Text, txt_NtvHaw_noofemployee.Text)
            lbl_NativeHawaiian_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Column 9 rate at (965, 89).
            Dim lbl_NativeHawaiian_Rt As New Label
            lbl_NativeHawaiian_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_Rt.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NativeHawaiian_Rt.Location = New System.Drawing.Point(LabelLeft + (9 * DataWidth), LabelSpace + DataSpace * 3)
            lbl_NativeHawaiian_Rt.Name = "lbl_NativeHawaiian_Rt"
            lbl_NativeHawaiian_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_Rt.TabIndex = 289
            lbl_NativeHawaiian_Rt.Text = AAPFunctions.RateofSubmission(txt_NtvHaw_noofemployee.Text, txt_NtvHaw_noofpromotion.Text)
            lbl_NativeHawaiian_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Column 9 impact ratio at (965, 133).
            Dim lbl_NativeHawaiian_ImpctRatio As New Label
            lbl_NativeHawaiian_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NativeHawaiian_ImpctRatio.Location = New System.Drawing.Point(LabelLeft + (9 * DataWidth), LabelSpace + DataSpace * 5)
            lbl_NativeHawaiian_ImpctRatio.Name = "lbl_NativeHawaiian_ImpctRatio"
            lbl_NativeHawaiian_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_ImpctRatio.TabIndex = 294
            lbl_NativeHawaiian_ImpctRatio.Text = AAPFunctions.ImpactRatio(lbl_NonMinEmp.Text, txt_NtvHaw_noofemployee.Text, lbl_NonMinPro.Text, txt_NtvHaw_noofpromotion.Text)
            lbl_NativeHawaiian_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_NativeHawaiian_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            ' Column 9 deviation at (965, 155).
            Dim lbl_NativeHawaiian_StdDev As New Label
            lbl_NativeHawaiian_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_StdDev.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NativeHawaiian_StdDev.Location = New System.Drawing.Point(LabelLeft + (9 * DataWidth), LabelSpace + DataSpace * 6)
            lbl_NativeHawaiian_StdDev.Name = "lbl_NativeHawaiian_StdDev"
            lbl_NativeHawaiian_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_StdDev.TabIndex = 295
            lbl_NativeHawaiian_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(txt_TotEmp.Text, lbl_NonMinEmp.Text, txt_NtvHaw_noofemployee.Text, txt_TotPro.Text, lbl_NonMinPro.Text, txt_NtvHaw_noofpromotion.Text)
            lbl_NativeHawaiian_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Column 9 Fisher cell at (965, 177). It reads the two column 9 labels built just
            ' above.
            Dim lbl_NativeHawaiian_FisherExactTest As New Label
            lbl_NativeHawaiian_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NativeHawaiian_FisherExactTest.Location = New System.Drawing.Point(LabelLeft + (9 * DataWidth), LabelSpace + DataSpace * 7)
            lbl_NativeHawaiian_FisherExactTest.Name = "lbl_NativeHawaiian_FisherExactTest"
            lbl_NativeHawaiian_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_FisherExactTest.TabIndex = 400
            lbl_NativeHawaiian_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_TotEmp.Text, int_FavoredEmp, txt_NtvHaw_noofemployee.Text, int_FavoredPro, txt_NtvHaw_noofpromotion.Text, lbl_NativeHawaiian_ImpctRatio.Text, lbl_NativeHawaiian_StdDev.Text, False)
            lbl_NativeHawaiian_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Column 10 block at X 1037, built from txt_Native_noofemployee and
            ' txt_Native_noofpromotion.
            Dim lbl_Native_promotionpercentage As New Label
            lbl_Native_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_promotionpercentage.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Native_promotionpercentage.Location = New System.Drawing.Point(LabelLeft + (10 * DataWidth), LabelSpace + DataSpace * 2)
            lbl_Native_promotionpercentage.Name = "lbl_Native_promotionpercentage"
            lbl_Native_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_Native_promotionpercentage.TabIndex = 285
            lbl_Native_promotionpercentage.Text = AAPFunctions.Percentage(txt_TotEmp.Text, txt_Native_noofemployee.Text)
            lbl_Native_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Column 10 rate at (1037, 89).
            Dim lbl_Native_Rt As New Label
            lbl_Native_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_Rt.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Native_Rt.Location = New System.Drawing.Point(LabelLeft + (10 * DataWidth), LabelSpace + DataSpace * 3)
            lbl_Native_Rt.Name = "lbl_Native_Rt"
            lbl_Native_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_Native_Rt.TabIndex = 289
            lbl_Native_Rt.Text = AAPFunctions.RateofSubmission(txt_Native_noofemployee.Text, txt_Native_noofpromotion.Text)
            lbl_Native_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Column 10 impact ratio at (1037, 133).
            Dim lbl_Native_ImpctRatio As New Label
            lbl_Native_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Native_ImpctRatio.Location = New System.Drawing.Point(LabelLeft + (10 * DataWidth), LabelSpace + DataSpace * 5)
            lbl_Native_ImpctRatio.Name = "lbl_Native_ImpctRatio"
            lbl_Native_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_Native_ImpctRatio.TabIndex = 294
            lbl_Native_ImpctRatio.Text = AAPFunctions.ImpactRatio(lbl_NonMinEmp.Text, txt_Native_noofemployee.Text, lbl_NonMinPro.Text, txt_Native_noofpromotion.Text)
            lbl_Native_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_Native_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            ' Column 10 deviation at (1037, 155).
            Dim lbl_Native_StdDev As New Label
            lbl_Native_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_StdDev.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Native_StdDev.Location = New System.Drawing.Point(LabelLeft + (10 * DataWidth), LabelSpace + DataSpace * 6)
            lbl_Native_StdDev.Name = "lbl_Native_StdDev"
            lbl_Native_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_Native_StdDev.TabIndex = 295
            lbl_Native_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(txt_TotEmp.Text, lbl_NonMinEmp.Text, txt_Native_noofemployee.Text, txt_TotPro.Text, lbl_NonMinPro.Text, txt_Native_noofpromotion.Text)
            lbl_Native_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Column 10 Fisher cell at (1037, 177).
            Dim lbl_Native_FisherExactTest As New Label
            lbl_Native_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Native_FisherExactTest.Location = New System.Drawing.Point(LabelLeft + (10 * DataWidth), LabelSpace + DataSpace * 7)
            lbl_Native_FisherExactTest.Name = "lbl_Native_FisherExactTest"
            lbl_Native_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_Native_FisherExactTest.TabIndex = 400
            lbl_Native_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_TotEmp.Text, int_FavoredEmp, txt_Native_noofemployee.Text, int_FavoredPro, txt_Native_noofpromotion.Text, lbl_Native_ImpctRatio.Text, lbl_Native_StdDev.Text, False)

            lbl_Native_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter


            ' Column 11 block at X 1109, the rightmost. Its cells end at 1165.
            Dim lbl_twoorMore_promotionpercentage As New Label
            lbl_twoorMore_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_twoorMore_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_twoorMore_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_twoorMore_promotionpercentage.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_twoorMore_promotionpercentage.Location = New System.Drawing.Point(LabelLeft + (11 * DataWidth), LabelSpace + DataSpace * 2)
            lbl_twoorMore_promotionpercentage.Name = "lbl_TwoorMore_promotionpercentage"
            lbl_twoorMore_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_twoorMore_promotionpercentage.TabIndex = 285
            lbl_twoorMore_promotionpercentage.Text = AAPFunctions.Percentage(txt_TotEmp.Text, txt_twoorMore_noofemployee.Text)
            lbl_twoorMore_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Column 11 rate at (1109, 89).
            Dim lbl_twoorMore_Rt As New Label
            lbl_twoorMore_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_twoorMore_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_twoorMore_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_twoorMore_Rt.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_twoorMore_Rt.Location = New System.Drawing.Point(LabelLeft + (11 * DataWidth), LabelSpace + DataSpace * 3)
            lbl_twoorMore_Rt.Name = "lbl_TwoorMore_Rt"
            lbl_twoorMore_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_twoorMore_Rt.TabIndex = 289
            lbl_twoorMore_Rt.Text = AAPFunctions.RateofSubmission(txt_twoorMore_noofemployee.Text, txt_twoorMore_noofpromotion.Text)
            lbl_twoorMore_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Column 11 impact ratio at (1109, 133), the last ratio label built and the last one
            ' passed to Change_Color at the end.
            Dim lbl_twoorMore_ImpctRatio As New Label
            lbl_twoorMore_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_twoorMore_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_twoorMore_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_twoorMore_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_twoorMore_ImpctRatio.Location = New System.Drawing.Point(LabelLeft + (11 * DataWidth), LabelSpace + DataSpace * 5)
            lbl_twoorMore_ImpctRatio.Name = "lbl_TwoorMore_ImpctRatio"
            lbl_twoorMore_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_twoorMore_ImpctRatio.TabIndex = 294
            lbl_twoorMore_ImpctRatio.Text = AAPFunctions.ImpactRatio(lbl_NonMinEmp.Text, txt_twoorMore_noofemployee.Text, lbl_NonMinPro.Text, txt_twoorMore_noofpromotion.Text)
            lbl_twoorMore_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_twoorMore_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            ' Column 11 deviation at (1109, 155).
            Dim lbl_twoorMore_StdDev As New Label
            lbl_twoorMore_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_twoorMore_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_twoorMore_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_twoorMore_StdDev.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_twoorMore_StdDev.Location = New System.Drawing.Point(LabelLeft + (11 * DataWidth), LabelSpace + DataSpace * 6)
            lbl_twoorMore_StdDev.Name = "lbl_TwoorMore_StdDev"
            lbl_twoorMore_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_twoorMore_StdDev.TabIndex = 295
            lbl_twoorMore_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(txt_TotEmp.Text, lbl_NonMinEmp.Text, txt_twoorMore_noofemployee.Text, txt_TotPro.Text, lbl_NonMinPro.Text, txt_twoorMore_noofpromotion.Text)
            lbl_twoorMore_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Column 11 Fisher cell at (1109, 177), the last computed cell built in this method.
            Dim lbl_twoorMore_FisherExactTest As New Label
            lbl_twoorMore_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_twoorMore_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_twoorMore_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_twoorMore_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_twoorMore_FisherExactTest.Location = New System.Drawing.Point(LabelLeft + (11 * DataWidth), LabelSpace + DataSpace * 7)
            lbl_twoorMore_FisherExactTest.Name = "lbl_TwoorMore_FisherExactTest"
            lbl_twoorMore_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_twoorMore_FisherExactTest.TabIndex = 400
            ' It reads lbl_twoorMore_ImpctRatio and lbl_twoorMore_StdDev and the shared favored
            ' counts. After this line no AAPFunctions calculation remains.
            lbl_twoorMore_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_TotEmp.Text, int_FavoredEmp, txt_twoorMore_noofemployee.Text, int_FavoredPro, txt_twoorMore_noofpromotion.Text, lbl_twoorMore_ImpctRatio.Text, lbl_twoorMore_StdDev.Text, False)
            lbl_twoorMore_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' The note box has the same border, font and blue text as the count boxes, but no
            ' Leave handler.
            txt_Note.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Note.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Note.ForeColor = System.Drawing.Color.Blue
            ' The note box starts at 317 and is 344 wide, so it ends at 661, the right edge of the
            ' Minority cell; it spans Total to Minority. Y 199 lines it up with the Job Group Note
            ' caption at 200.
            txt_Note.Location = New System.Drawing.Point(317, 199)
            ' Up to 250 characters can be typed; the row value is loaded as is.
            txt_Note.MaxLength = 250
            txt_Note.Name = "txt_Note"
            txt_Note.Size = New System.Drawing.Size(344, 18)
            txt_Note.TabIndex = 10
            ' Text starts empty and is replaced only when the row holds a non-null note.
            ' TextChanged is attached only after both branches, so neither assignment here raises
            ' txt_Note_TextChanged.
            txt_Note.Text = ""
            ' A DBNull note is replaced with an empty string in the row itself. So building the
            ' tab writes to DRPromotionData even when the user changes nothing, and code after
            ' this point finds Notes as a string. Every other field read in this method is
            ' converted without a DBNull check.
            If Not IsDBNull(DRPromotionData("Notes")) Then
                txt_Note.Text = DRPromotionData("Notes")
            Else
                DRPromotionData("Notes") = ""
            End If
            txt_Note.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
            ' Enter and KeyDown share the count boxes' handlers. Leave is not wired for the note
            ' box.
            AddHandler txt_Note.Enter, AddressOf txt_Enter
            ' The note uses TextChanged rather than Leave, so note edits do not pass through
            ' txt_Leave.
            AddHandler txt_Note.TextChanged, AddressOf txt_Note_TextChanged
            AddHandler txt_Note.KeyDown, AddressOf txt_KeyDown

            ' Anchored top-left so the tab keeps its stacked position when pnlMain is resized.
            TabControlD.Anchor = Global.System.Windows.Forms.AnchorStyles.Top Or Global.System.Windows.Forms.AnchorStyles.Left
            TabControlD.CanReorderTabs = True
            ' The tab strip runs from white to a light grey. The item colours are transparent in
            ' the normal, hot and selected states, and the selected text is black.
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
            TabControlD.ColorScheme.TabItemSelectedText = System.Drawing.Color.Black
            TabControlD.ColorScheme.TabPanelBackground = System.Drawing.Color.White
            TabControlD.ColorScheme.TabPanelBackground2 = System.Drawing.Color.White
            TabControlD.ColorScheme.TabPanelBorder = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
            ' The panel is added to the control before any cells are added to the panel. Both
            ' steps happen inside the BeginInit/EndInit bracket.
            TabControlD.Controls.Add(TabControlPanelD)
            ' Tab captions use a fixed 8.25-point Verdana, bold when selected through
            ' SelectedTabFont. They are not scaled by CurrentFactorX.
            TabControlD.Font = New System.Drawing.Font("Verdana", 8.25, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            TabControlD.Name = "TabControlD"
            ' The control's Text and the tab item's Name carry JobGroupCode; the caption users see
            ' is strName.
            TabControlD.Text = DRPromotionData("JobGroupCode")
            TabControlD.SelectedTabFont = New System.Drawing.Font("Verdana", 8.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Index 0 is the only tab, so setting it here makes this job group's panel the one
            ' shown without a click.
            TabControlD.SelectedTabIndex = 0
            ' The panel is placed at Y 25 with height 236, filling the control's 261 pixels below
            ' the 25-pixel tab strip. Both are 1186 wide.
            TabControlD.Size = New System.Drawing.Size(1186, 261)
            TabControlD.Style = DevComponents.DotNetBar.eTabStripStyle.OneNote
            TabControlD.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
            ' Each job group gets its own TabControl holding only this one tab item, so index 0 is
            ' always this tab.
            TabControlD.Tabs.Add(TabPDSeg)
            TabControlD.TabScrollAutoRepeat = True

            ' The panel anchors to Top only.
            TabControlPanelD.Anchor = System.Windows.Forms.AnchorStyles.Top
            TabControlPanelD.AntiAlias = True
            ' Children are placed by their own Location, not by the order of these Add calls, so
            ' reordering the list does not move any cell.
            TabControlPanelD.Controls.Add(lbl_Total)
            TabControlPanelD.Controls.Add(lbl_Male)
            TabControlPanelD.Controls.Add(lbl_Female)
            TabControlPanelD.Controls.Add(lbl_NonMinority)
            TabControlPanelD.Controls.Add(lbl_Minority)
            TabControlPanelD.Controls.Add(lbl_PromotionPool)
            TabControlPanelD.Controls.Add(lbl_NoOfPromotions)
            TabControlPanelD.Controls.Add(lbl_PercentInPool)
            TabControlPanelD.Controls.Add(lbl_RateOfPromotion)
            TabControlPanelD.Controls.Add(lbl_MostFavoredGroup)
            TabControlPanelD.Controls.Add(lbl_ImpactRatio)
            TabControlPanelD.Controls.Add(lbl_StdDeviations)
            TabControlPanelD.Controls.Add(txt_TotEmp)
            TabControlPanelD.Controls.Add(lbl_MaleEmp)
            TabControlPanelD.Controls.Add(txt_FemEmp)
            TabControlPanelD.Controls.Add(lbl_NonMinEmp)
            TabControlPanelD.Controls.Add(lbl_MinEmp)
            TabControlPanelD.Controls.Add(txt_TotPro)
            TabControlPanelD.Controls.Add(lbl_MalePro)
            TabControlPanelD.Controls.Add(txt_FemPro)
            TabControlPanelD.Controls.Add(lbl_NonMinPro)
            TabControlPanelD.Controls.Add(lbl_MinPro)
            TabControlPanelD.Controls.Add(lbl_Male_Pct)
            TabControlPanelD.Controls.Add(lbl_Female_Pct)
            TabControlPanelD.Controls.Add(lbl_NonMin_Pct)
            TabControlPanelD.Controls.Add(lbl_Min_Pct)
            TabControlPanelD.Controls.Add(lbl_Total_Rt)
            TabControlPanelD.Controls.Add(lbl_Male_Rt)
            TabControlPanelD.Controls.Add(lbl_Female_Rt)
            TabControlPanelD.Controls.Add(lbl_NonMin_Rt)
            TabControlPanelD.Controls.Add(lbl_Min_Rt)
            TabControlPanelD.Controls.Add(lbl_MostFavored_MaleFemale)
            TabControlPanelD.Controls.Add(lbl_MostFavored_WhitesMinorities)
            TabControlPanelD.Controls.Add(lbl_impact_ratio_1)
            TabControlPanelD.Controls.Add(lbl_impact_ratio_2)
            TabControlPanelD.Controls.Add(lbl_standarddeviation_1)
            TabControlPanelD.Controls.Add(lbl_standarddeviation_2)
            ' These two captions are added after the result labels, but their Y values of 178 and
            ' 200 still place them on screen in caption order.
            TabControlPanelD.Controls.Add(lbl_FisherExact)
            TabControlPanelD.Controls.Add(lbl_JobGroupNote)
            TabControlPanelD.Controls.Add(lbl_WhitePI)
            TabControlPanelD.Controls.Add(lbl_Female_FisherExactTest)
            TabControlPanelD.Controls.Add(lbl_Min_FisherExactTest)
            TabControlPanelD.Controls.Add(txt_Note)
            TabControlPanelD.Controls.Add(lbl_BlackPI)
            TabControlPanelD.Controls.Add(lbl_HispPI)
            TabControlPanelD.Controls.Add(lbl_AsianPI)
            TabControlPanelD.Controls.Add(lbl_NativeHawaiian)
            TabControlPanelD.Controls.Add(lbl_Native)
            TabControlPanelD.Controls.Add(lbl_twoorMore)
            TabControlPanelD.Controls.Add(txt_Whites_noofemployee)
            TabControlPanelD.Controls.Add(txt_Whites_noofpromotion)
            TabControlPanelD.Controls.Add(lbl_Whites_promotionpercentage)
            TabControlPanelD.Controls.Add(lbl_Whites_MostFavored)
            TabControlPanelD.Controls.Add(lbl_Whites_Rt)
            TabControlPanelD.Controls.Add(lbl_Whites_ImpctRatio)
            TabControlPanelD.Controls.Add(lbl_Whites_StdDev)
            TabControlPanelD.Controls.Add(lbl_Whites_FisherExactTest)
            ' Each race column's controls are added as a group, pool box first. Focus order still
            ' follows TabIndex, not this add order.
            TabControlPanelD.Controls.Add(txt_Blacks_noofemployee)
            TabControlPanelD.Controls.Add(txt_Blacks_noofpromotion)
            TabControlPanelD.Controls.Add(lbl_Blacks_promotionpercentage)
            TabControlPanelD.Controls.Add(lbl_Blacks_Rt)
            TabControlPanelD.Controls.Add(lbl_Blacks_ImpctRatio)
            TabControlPanelD.Controls.Add(lbl_Blacks_StdDev)
            TabControlPanelD.Controls.Add(lbl_Blacks_FisherExactTest)
            TabControlPanelD.Controls.Add(txt_Hisp_noofemployee)
            TabControlPanelD.Controls.Add(txt_Hisp_noofpromotion)
            TabControlPanelD.Controls.Add(lbl_Hisp_promotionpercentage)
            TabControlPanelD.Controls.Add(lbl_Hisp_Rt)
            TabControlPanelD.Controls.Add(lbl_Hisp_ImpctRatio)
            TabControlPanelD.Controls.Add(lbl_Hisp_StdDev)
            TabControlPanelD.Controls.Add(lbl_Hisp_FisherExactTest)
            TabControlPanelD.Controls.Add(txt_Asian_noofemployee)
            TabControlPanelD.Controls.Add(txt_Asian_noofpromotion)
            TabControlPanelD.Controls.Add(lbl_AsianPI_promotionpercentage)
            TabControlPanelD.Controls.Add(lbl_AsianPI_Rt)
            TabControlPanelD.Controls.Add(lbl_AsianPI_ImpctRatio)
            TabControlPanelD.Controls.Add(lbl_AsianPI_StdDev)
            TabControlPanelD.Controls.Add(lbl_AsianPI_FisherExactTest)
            TabControlPanelD.Controls.Add(txt_NtvHaw_noofemployee)
            TabControlPanelD.Controls.Add(txt_NtvHaw_noofpromotion)
            TabControlPanelD.Controls.Add(lbl_NativeHawaiian_promotionpercentage)
            TabControlPanelD.Controls.Add(lbl_NativeHawaiian_Rt)
            TabControlPanelD.Controls.Add(lbl_NativeHawaiian_ImpctRatio)
            TabControlPanelD.Controls.Add(lbl_NativeHawaiian_StdDev)
            TabControlPanelD.Controls.Add(lbl_NativeHawaiian_FisherExactTest)
            TabControlPanelD.Controls.Add(txt_Native_noofemployee)
            TabControlPanelD.Controls.Add(txt_Native_noofpromotion)
            TabControlPanelD.Controls.Add(lbl_Native_promotionpercentage)
            TabControlPanelD.Controls.Add(lbl_Native_Rt)
            TabControlPanelD.Controls.Add(lbl_Native_ImpctRatio)
            TabControlPanelD.Controls.Add(lbl_Native_StdDev)
            TabControlPanelD.Controls.Add(lbl_Native_FisherExactTest)
            TabControlPanelD.Controls.Add(txt_twoorMore_noofemployee)
            TabControlPanelD.Controls.Add(txt_twoorMore_noofpromotion)
            TabControlPanelD.Controls.Add(lbl_twoorMore_promotionpercentage)
            TabControlPanelD.Controls.Add(lbl_twoorMore_Rt)
            TabControlPanelD.Controls.Add(lbl_twoorMore_ImpctRatio)
            TabControlPanelD.Controls.Add(lbl_twoorMore_StdDev)
            TabControlPanelD.Controls.Add(lbl_twoorMore_FisherExactTest)
            TabControlPanelD.Controls.Add(txt_Note)
            TabControlPanelD.DockPadding.All = 1
            TabControlPanelD.Location = New System.Drawing.Point(0, 25)
            TabControlPanelD.Name = "TabControlPanelD"
            TabControlPanelD.Size = New System.Drawing.Size(1186, 236)

            TabControlPanelD.Style.Alignment = System.Drawing.StringAlignment.Center
            ' The background is a gradient from (251, 251, 251) to (213, 223, 238). GradientAngle
            ' 90, set below, sets its direction.
            TabControlPanelD.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
            TabControlPanelD.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(238, Byte), Integer))
            TabControlPanelD.Style.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.Tile
            TabControlPanelD.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            ' The border colour (172, 168, 153) is the same as TabBorder and TabPanelBorder on the
            ' control, so the strip and panel edges match.
            TabControlPanelD.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
            ' The panel has no top border, since the tab strip sits directly above it.
            TabControlPanelD.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Bottom Or DevComponents.DotNetBar.eBorderSide.Left) _
            Or DevComponents.DotNetBar.eBorderSide.Right), DevComponents.DotNetBar.eBorderSide)
            TabControlPanelD.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
            TabControlPanelD.Style.GradientAngle = 90
            ' The mouse-down and mouse-over styles keep centred alignment and change only the text
            ' colour part.
            TabControlPanelD.StyleMouseDown.Alignment = System.Drawing.StringAlignment.Center
            TabControlPanelD.StyleMouseDown.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedText
            TabControlPanelD.StyleMouseOver.Alignment = System.Drawing.StringAlignment.Center
            TabControlPanelD.StyleMouseOver.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemHotText

            ' The panel and the tab item point to each other, so selecting the tab shows this
            ' panel.
            TabControlPanelD.TabItem = TabPDSeg
            ' Each job group's tab is stacked below whatever control was added to pnlMain last.
            ' Top + Height - 1 overlaps by one pixel so the two borders share a line. For example,
            ' with a previous tab at Top 0 and Height 261, this one starts at Y 260. This must run
            ' before pnlMain.Controls.Add below, or the last control would be this tab itself.
            If pnlMain.Controls.Count > 0 Then
                With pnlMain.Controls.Item(pnlMain.Controls.Count - 1)
                    ' Every tab uses X 10, so the tabs line up in one column; only Y depends on
                    ' the previous control. For example, a fourth tab after three of height 261
                    ' starting at 0 lands at 780.
                    TabControlD.Location = New System.Drawing.Point(10, .Top + .Height - 1)
                End With
            Else
                ' The first tab in an empty pnlMain starts at the top.
                TabControlD.Location = New System.Drawing.Point(10, 0)
            End If
            ' This is the other half of the panel and tab item link.
            TabPDSeg.AttachedControl = TabControlPanelD
            ' The Name gets the job group code appended; for example, code 1A gives TabItemD1A.
            TabPDSeg.Name = "TabItemD" + DRPromotionData("JobGroupCode")
            ' strName is the caption Initialization builds from the code, " - ", and the formatted
            ' job group name.
            TabPDSeg.Text = strName

            ' Adding to pnlMain only after Location is computed keeps the on-screen order equal to
            ' the order of calls.
            pnlMain.Controls.Add(TabControlD)
            ' Closes the BeginInit at the top; every property of the tab control and its panel is
            ' set inside that bracket.
            TabControlD.EndInit()

            ' Calls the Leave handler directly, with txt_TotEmp as sender and empty arguments, as
            ' if the user had just left the total box. It runs only once every control is on the
            ' panel and the tab is in pnlMain, so anything the handler reaches from the sender
            ' finds the full set.
            txt_Leave(txt_TotEmp, New System.EventArgs)
            ' The impact ratio labels got their text before lbl_impact_ratio_TextChanged was
            ' attached, so that handler never saw their first values. These calls apply
            ' Change_Color to those starting values; later text changes go through the handler.
            Change_Color(lbl_impact_ratio_1)
            Change_Color(lbl_impact_ratio_2)
            ' The column 6 to 11 ratio labels follow in column order, after the two fixed ratio
            ' labels.
            Change_Color(lbl_Blacks_ImpctRatio)
            Change_Color(lbl_Hisp_ImpctRatio)
            Change_Color(lbl_AsianPI_ImpctRatio)
            Change_Color(lbl_NativeHawaiian_ImpctRatio)
            Change_Color(lbl_Native_ImpctRatio)
            Change_Color(lbl_twoorMore_ImpctRatio)

            ' Returned only on success. An exception anywhere above jumps to the Catch, and
            ' nothing is returned there, so the function yields Nothing. Callers must allow for
            ' getting no tab back.
            Return TabControlD

        Catch ex As Exception
            ' Logs with an empty message and shows ex.Message in a box. The tab reaches pnlMain
            ' only if the failure came after pnlMain.Controls.Add.
            log.Error("", ex)
            ' MsgBox shows ex.Message under the title Exception and waits until it is dismissed,
            ' so each failing job group shows its own box before the next tab is built.
            MsgBox(ex.Message, , "Exception")
        End Try
        ' Reached only through the Catch, because the success path leaves at Return.
        log.Debug(">>")
    End Function

End Class
