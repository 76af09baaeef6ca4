Option Strict Off
Option Explicit On

Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports EVRAZO.FUNCTIONS
Imports EVRAZO.ENCRYPTION
Imports System.ComponentModel
Imports DevComponents.DotNetBar

Partial Public Class Frm_ImpactAnalysisTermination
    Inherits EVRAZO.MDIChild

#Region "Public Functions"
    ''' <summary>
    ''' Builds one job group's termination-analysis grid as its own DotNetBar TabControl and appends
    ''' it to pnlMain. Counts come from DRTermination into TextBoxes, which the user can edit, or
    ''' into Labels, which are display-only. Stored results fill the Total to Minority columns. Each
    ''' of the six race columns gets a rate, impact ratio, deviation and Fisher value computed here
    ''' from its own two count boxes. Once the control is on pnlMain, the four Calculate routines
    ''' and Update_row run, the impact-ratio cells are coloured and every Fisher cell is recomputed.
    ''' Returns the TabControl, or Nothing after any exception.
    ''' </summary>
    Private Function AddSegment(ByRef strName As String, ByRef DRTermination As DataRow) As DevComponents.DotNetBar.TabControl
        log.Debug(">>")
        ' One Try covers the whole build, so the first failing step skips everything after it.
        ' That step is typically a CStr of a DBNull column, or a CInt of an empty or non-numeric
        ' cell. Controls created before the failure stay only where they were already added.
        ' Before pnlMain.Controls.Add that means nowhere on screen; after it, the half-built tab
        ' stays visible on pnlMain.
        Try
            ' Three DotNetBar objects form one tab. The TabItem is the header, the TabControlPanel
            ' is the surface every cell is placed on, and the TabControl owns both. They are
            ' linked only near the end, after every cell exists, through Tabs.Add, Controls.Add,
            ' the panel's TabItem property and the item's AttachedControl.
            Dim objTabItem As DevComponents.DotNetBar.TabItem
            Dim TabControlD As DevComponents.DotNetBar.TabControl
            Dim TabControlPanelD As DevComponents.DotNetBar.TabControlPanel
            ' Captions for the five fixed columns, all on the header row at y 5. Their x values
            ' are literals (317, 389, 461, 517, 605), as are those of the fixed-column data cells,
            ' and are not computed from the grid variables. Changing x_emp_total or x_incr
            ' therefore moves the race headers and race cells but leaves these captions and the
            ' fixed cells where they are.
            Dim l_LblTotalforTotalTermination As New Label
            Dim l_LblTotalforMaleTermination As New Label
            Dim l_LblTotalforFemaleTermination As New Label
            Dim l_LblTotalforNonMinorityTermination As New Label
            Dim l_LblTotalforminorityTermination As New Label
            ' Row captions sit to the left of the grid. Most are 215 wide starting at x 93, and
            ' the pool caption is 228 wide starting at x 80, so both end at x 308. That is 9
            ' pixels before the first data column at 317. MiddleRight alignment keeps the caption
            ' text flush against that edge.
            Dim lblno_of_employee As New Label
            Dim lblNo_of_termination As New Label
            Dim lbl_terminationpool_main As New Label
            Dim lbl_total_rateoftermination_main As New Label
            Dim lblImpactRatio As New Label
            Dim lblnumberofstandarddeviation As New Label
            Dim lblFisherExactTest As New Label
            Dim lblNote As New Label

            ' Pixel layout grid. Columns sit at x_emp_total + x_incr * k. k = 0..4 gives Total,
            ' Male, Female, Non-Minority and Minority at 317, 389, 461, 533 and 605. k = 5..10
            ' gives the six race columns at 677 to 1037; the last 56-wide cell ends at 1093,
            ' inside the 1100-wide panel. x_ato_h4 is the header row y, x_ato_h4_offset the first
            ' data row y, and y_ato_h4_offset the row pitch, so computed rows fall at 23 + 22 * n:
            ' 45, 67, 89, 111, 133, 155. The fixed cells in columns 0 to 4 use 90, 112, 134 and
            ' 156 for rows 3 to 6, one pixel below the race cells.
            Dim x_ato_h4 As Integer = 5, x_ato_h4_offset As Integer = 23, y_ato_h4_offset As Integer = 22, y_incr As Integer = 10, x_emp_total As Integer = 317, x_incr As Integer = 72
            ' Variable names below do not follow the cells they fill. Some lbl_ names are
            ' TextBoxes, some txt_ names are Labels, and several "total" names hold male, female,
            ' non-minority or minority figures. The setup blocks below say what each one holds.
            Dim lbl_totalemployee As New TextBox
            ' The fixed count cells hold, in declaration order: male employees (Label), female
            ' employees (TextBox), non-minority and minority employees (Labels), total
            ' terminations (TextBox), male terminations (Label), female terminations (TextBox),
            ' non-minority terminations (Label) and minority terminations (Label). Of the fixed
            ' counts, only total employees, female employees, total terminations and female
            ' terminations can be typed into.
            Dim lbl_termination_total As New Label
            Dim lbl_termination_Terminated_Total As New TextBox
            Dim lbl_termination_total1 As New Label
            Dim lbl_termination_Terminated_Total1 As New Label
            Dim txt_termination_Terminated_Total5 As New TextBox
            Dim lbl_termination_Terminated_Total6 As New Label
            Dim txt_termination_Terminated_Total7 As New TextBox
            Dim lbl_termination_Terminated_Total8 As New Label
            Dim txt_termination_minority_terminated As New Label
            ' Result labels for the fixed columns. There are four pool percentages, for Male,
            ' Female, Non-Minority and Minority; the Total column has no pool cell. There are five
            ' rates, one of them for Total.
            Dim lbl_male_terminationpercentage As New Label
            Dim lbl_female_terminationpercentage As New Label
            Dim lbl_nonminority_terminationpercentage As New Label
            Dim lbl_minority_terminationpercentage As New Label
            Dim lbl_total_rateoftermination As New Label
            Dim lbl_male_rateoftermination As New Label
            Dim lbl_female_rateoftermination As New Label
            Dim lbl_nonminority_rateoftermination As New Label
            Dim lbl_minority_rateoftermination As New Label
            ' From here on the names no longer describe the cells. lbl_impact_ratio and
            ' lbl_total_terminated_rateoftermination are the Female and Minority impact ratios.
            ' lbl_impact_ratiochk and lbl_total_terminated_rateoftermination4 are the Female and
            ' Minority deviations. lbl_total_terminated_rateoftermination1 and
            ' lbl_total_terminated_rateoftermination2 are the Female and Minority Fisher cells.
            Dim lbl_impact_ratio As New Label
            Dim lbl_total_terminated_rateoftermination As New Label
            Dim lbl_impact_ratiochk As New Label
            Dim lbl_total_terminated_rateoftermination4 As New Label
            Dim lbl_total_terminated_rateoftermination1 As New Label
            Dim lbl_total_terminated_rateoftermination2 As New Label
            Dim txt_Note As New TextBox

            ' The TabItem is constructed with the form's components container. The TabControl and
            ' panel are plain New instances; they get a parent only when they are added to a
            ' Controls collection later in the method.
            objTabItem = New DevComponents.DotNetBar.TabItem(Me.components)
            TabControlD = New DevComponents.DotNetBar.TabControl
            TabControlPanelD = New DevComponents.DotNetBar.TabControlPanel
            ' Paired with EndInit at 1395. All TabControlD setup between the two, including adding
            ' it to pnlMain, happens inside that window; a throw in between skips EndInit.
            CType(TabControlD, System.ComponentModel.ISupportInitialize).BeginInit()

            ' Captions use a Transparent back colour, so the panel's gradient background shows
            ' behind their text instead of a flat fill.
            l_LblTotalforTotalTermination.BackColor = System.Drawing.Color.Transparent
            ' Caption fonts scale with Frm_MDI.CurrentFactorX; at a factor of 1.2, 8.25 pt becomes
            ' 9.9 pt. Their boxes keep fixed pixel sizes. The race header letters and all data
            ' cells use fixed font sizes and do not scale.
            l_LblTotalforTotalTermination.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Total caption starts at 317, the value of x_emp_total. It is 56 wide, the same
            ' width as the data cells, so the caption and the cells beneath it share both edges.
            l_LblTotalforTotalTermination.Location = New System.Drawing.Point(317, 5)
            l_LblTotalforTotalTermination.Name = "Label60"
            l_LblTotalforTotalTermination.Size = New System.Drawing.Size(56, 16)
            l_LblTotalforTotalTermination.TabIndex = 259
            l_LblTotalforTotalTermination.Text = "Total"
            l_LblTotalforTotalTermination.TextAlign = System.Drawing.ContentAlignment.MiddleCenter


            l_LblTotalforMaleTermination.BackColor = System.Drawing.Color.Transparent
            l_LblTotalforMaleTermination.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Male caption is at 389, one x_incr step (72) right of Total and at the same x as
            ' the male count cells below it.
            l_LblTotalforMaleTermination.Location = New System.Drawing.Point(389, 5)
            l_LblTotalforMaleTermination.Name = "Label59"
            l_LblTotalforMaleTermination.Size = New System.Drawing.Size(56, 16)
            l_LblTotalforMaleTermination.TabIndex = 261
            l_LblTotalforMaleTermination.Text = "Male"
            l_LblTotalforMaleTermination.TextAlign = System.Drawing.ContentAlignment.MiddleCenter


            l_LblTotalforFemaleTermination.BackColor = System.Drawing.Color.Transparent
            l_LblTotalforFemaleTermination.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            l_LblTotalforFemaleTermination.Location = New System.Drawing.Point(461, 5)
            l_LblTotalforFemaleTermination.Name = "Label96"
            l_LblTotalforFemaleTermination.Size = New System.Drawing.Size(55, 16)
            l_LblTotalforFemaleTermination.TabIndex = 260
            l_LblTotalforFemaleTermination.Text = "Female"
            l_LblTotalforFemaleTermination.TextAlign = System.Drawing.ContentAlignment.MiddleCenter


            l_LblTotalforNonMinorityTermination.BackColor = System.Drawing.Color.Transparent
            l_LblTotalforNonMinorityTermination.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The three captions from Female to Minority tile with no gap. Female spans 461 to 516
            ' (width 55), Non-Minority spans 517 to 604 (width 88), and Minority starts at 605.
            ' The wide Non-Minority caption overhangs its 56-wide cells at 533 by 16 pixels on
            ' each side, so the longer text fits.
            l_LblTotalforNonMinorityTermination.Location = New System.Drawing.Point(517, 5)
            l_LblTotalforNonMinorityTermination.Name = "Label57"
            l_LblTotalforNonMinorityTermination.Size = New System.Drawing.Size(88, 16)
            l_LblTotalforNonMinorityTermination.TabIndex = 262
            l_LblTotalforNonMinorityTermination.Text = "Non-Minority"
            l_LblTotalforNonMinorityTermination.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            l_LblTotalforminorityTermination.BackColor = System.Drawing.Color.Transparent
            l_LblTotalforminorityTermination.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Minority caption is 62 wide, while the cells under it are 56 wide. Both start at
            ' 605, so the caption's centre (636) is 3 pixels right of the cells' centre (633).
            l_LblTotalforminorityTermination.Location = New System.Drawing.Point(605, 5)
            l_LblTotalforminorityTermination.Name = "Label56"
            l_LblTotalforminorityTermination.Size = New System.Drawing.Size(62, 16)
            l_LblTotalforminorityTermination.TabIndex = 263
            l_LblTotalforminorityTermination.Text = "Minority"
            l_LblTotalforminorityTermination.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lblno_of_employee.BackColor = System.Drawing.Color.Transparent
            lblno_of_employee.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Row caption y values follow the data rows beside them. The caption at 24 sits beside
            ' the count row at 23, and 46 beside 45. After that come 67, 90, 112, 134, 156 and
            ' 178, beside fixed cells at 67, 90, 112, 134, 156 and 177.
            lblno_of_employee.Location = New System.Drawing.Point(93, 24)
            lblno_of_employee.Name = "Label61"
            lblno_of_employee.Size = New System.Drawing.Size(215, 16)
            lblno_of_employee.TabIndex = 209
            lblno_of_employee.Text = "No. of Emp. In Job Group :"
            lblno_of_employee.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            lblNo_of_termination.BackColor = System.Drawing.Color.Transparent
            lblNo_of_termination.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lblNo_of_termination.Location = New System.Drawing.Point(93, 46)
            lblNo_of_termination.Name = "Label58"
            lblNo_of_termination.Size = New System.Drawing.Size(215, 16)
            lblNo_of_termination.TabIndex = 210
            lblNo_of_termination.Text = "No. of Terminations :"
            lblNo_of_termination.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            lbl_terminationpool_main.BackColor = System.Drawing.Color.Transparent
            ' From this caption down the font is Regular rather than Bold. The two Bold rows above
            ' label the counts; every row from here on labels percentages, rates or test results
            ' derived from those counts.
            lbl_terminationpool_main.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_terminationpool_main.Location = New System.Drawing.Point(80, 67)
            lbl_terminationpool_main.Name = "Label41"
            lbl_terminationpool_main.Size = New System.Drawing.Size(228, 16)
            lbl_terminationpool_main.TabIndex = 240
            lbl_terminationpool_main.Text = "% of Each Group in Termination Pool :"
            lbl_terminationpool_main.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            lbl_total_rateoftermination_main.BackColor = System.Drawing.Color.Transparent
            lbl_total_rateoftermination_main.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_total_rateoftermination_main.Location = New System.Drawing.Point(93, 90)
            lbl_total_rateoftermination_main.Name = "Label40"
            lbl_total_rateoftermination_main.Size = New System.Drawing.Size(215, 16)
            lbl_total_rateoftermination_main.TabIndex = 241
            lbl_total_rateoftermination_main.Text = "Rate of Termination :"
            lbl_total_rateoftermination_main.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            lblImpactRatio.BackColor = System.Drawing.Color.Transparent
            lblImpactRatio.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lblImpactRatio.Location = New System.Drawing.Point(93, 112)
            lblImpactRatio.Name = "Label10"
            lblImpactRatio.Size = New System.Drawing.Size(215, 16)
            lblImpactRatio.TabIndex = 248
            lblImpactRatio.Text = "Impact Ratio :"
            lblImpactRatio.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            lblnumberofstandarddeviation.BackColor = System.Drawing.Color.Transparent
            lblnumberofstandarddeviation.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lblnumberofstandarddeviation.Location = New System.Drawing.Point(93, 134)
            lblnumberofstandarddeviation.Name = "Label9"
            lblnumberofstandarddeviation.Size = New System.Drawing.Size(215, 16)
            lblnumberofstandarddeviation.TabIndex = 249
            lblnumberofstandarddeviation.Text = "Number of Standard Deviations :"
            lblnumberofstandarddeviation.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            lblFisherExactTest.BackColor = System.Drawing.Color.Transparent
            lblFisherExactTest.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Fisher and note captions are 208 wide from x 93, so they end at 301 instead of
            ' 308. Their right-aligned text therefore stops 16 pixels short of the first data
            ' column rather than 9.
            lblFisherExactTest.Location = New System.Drawing.Point(93, 156)
            lblFisherExactTest.Name = "Label20"
            lblFisherExactTest.Size = New System.Drawing.Size(208, 16)
            lblFisherExactTest.TabIndex = 901
            lblFisherExactTest.Text = "Fisher Exact Test :"
            lblFisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            lblNote.BackColor = System.Drawing.Color.Transparent
            lblNote.Font = New System.Drawing.Font("Verdana", 8.25F * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lblNote.Location = New System.Drawing.Point(93, 178)
            lblNote.Name = "Label21"
            lblNote.Size = New System.Drawing.Size(208, 16)
            lblNote.TabIndex = 1001
            lblNote.Text = "Job Group Note :"
            lblNote.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            ' Race header letters over columns k = 5..10 (x 677, 749, 821, 893, 965, 1037). Every
            ' race cell below uses the same multiplier, so a header and its column move together.
            Dim LabelBlacks As New Label
            LabelBlacks.BackColor = System.Drawing.Color.Transparent
            LabelBlacks.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelBlacks.Location = New System.Drawing.Point(x_emp_total + x_incr * 5, x_ato_h4)
            LabelBlacks.Name = "LabelBlacks"
            LabelBlacks.Size = New System.Drawing.Size(56, 16)
            LabelBlacks.TabIndex = 9
            LabelBlacks.Text = "B"
            LabelBlacks.TextAlign = System.Drawing.ContentAlignment.MiddleCenter


            ' Each race header below differs from the first only in its multiplier and letter. The
            ' multiplier is the column index k that the race's two count boxes and five result
            ' cells also use.
            Dim LabelHisp As New Label
            LabelHisp.BackColor = System.Drawing.Color.Transparent
            LabelHisp.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelHisp.Location = New System.Drawing.Point(x_emp_total + x_incr * 6, x_ato_h4)
            LabelHisp.Name = "LabelHisp"
            LabelHisp.Size = New System.Drawing.Size(56, 16)
            LabelHisp.TabIndex = 10
            LabelHisp.Text = "H"
            LabelHisp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelAsianPI As New Label
            LabelAsianPI.BackColor = System.Drawing.Color.Transparent
            LabelAsianPI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelAsianPI.Location = New System.Drawing.Point(x_emp_total + x_incr * 7, x_ato_h4)
            LabelAsianPI.Name = "LabelAsianPI"
            LabelAsianPI.Size = New System.Drawing.Size(56, 16)
            LabelAsianPI.TabIndex = 11
            LabelAsianPI.Text = "A"
            LabelAsianPI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelNativeHawaiian As New Label
            LabelNativeHawaiian.BackColor = System.Drawing.Color.Transparent
            LabelNativeHawaiian.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelNativeHawaiian.Location = New System.Drawing.Point(x_emp_total + x_incr * 8, x_ato_h4)
            LabelNativeHawaiian.Name = "LabelNativeHawaiian"
            LabelNativeHawaiian.Size = New System.Drawing.Size(56, 16)
            LabelNativeHawaiian.TabIndex = 12
            LabelNativeHawaiian.Text = "P"
            LabelNativeHawaiian.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelNative As New Label
            LabelNative.BackColor = System.Drawing.Color.Transparent
            LabelNative.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelNative.Location = New System.Drawing.Point(x_emp_total + x_incr * 9, x_ato_h4)
            LabelNative.Name = "LabelNative"
            LabelNative.Size = New System.Drawing.Size(56, 16)
            LabelNative.TabIndex = 13
            LabelNative.Text = "N"
            LabelNative.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelTwoorMore As New Label
            LabelTwoorMore.BackColor = System.Drawing.Color.Transparent
            LabelTwoorMore.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelTwoorMore.Location = New System.Drawing.Point(x_emp_total + x_incr * 10, x_ato_h4)
            LabelTwoorMore.Name = "LabelTwoorMore"
            LabelTwoorMore.Size = New System.Drawing.Size(56, 16)
            LabelTwoorMore.TabIndex = 14
            LabelTwoorMore.Text = "T"
            LabelTwoorMore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter


            '
            ' lbl_totalemployee
            ' 
            lbl_totalemployee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            ' Data cells use a fixed 6.75 pt font, smaller than the captions. They are 18 pixels
            ' high, two more than the 16-pixel captions, which is why a cell can start a pixel
            ' above its caption and still look level with it.
            lbl_totalemployee.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Every TextBox in this method sets ForeColor Blue and no Label does, so blue text
            ' marks the cells a user can type into. The fixed-column result labels set Black; the
            ' display-only count labels and the race result labels keep their default colour.
            lbl_totalemployee.ForeColor = System.Drawing.Color.Blue
            lbl_totalemployee.Location = New System.Drawing.Point(317, 23)
            ' MaxLength limits only what the user types: up to 7 characters, such as 9999999,
            ' which fits in an Integer for the CInt calls below. Text set from the row in code is
            ' not cut to this length.
            lbl_totalemployee.MaxLength = 7
            lbl_totalemployee.Name = "Termination_Job_Total_Employee"
            lbl_totalemployee.Size = New System.Drawing.Size(56, 18)
            lbl_totalemployee.TabIndex = 0
            ' CStr of DBNull throws InvalidCastException. This column, and every other column read
            ' here without an IsDBNull check, must therefore be non-null or no tab is built. Name
            ' is set to the exact column the box was loaded from, the pattern every count box
            ' follows.
            lbl_totalemployee.Text = CStr(DRTermination("Termination_Job_Total_Employee"))
            lbl_totalemployee.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            ' All count boxes share these three handlers, so inside a handler the sender is what
            ' identifies the cell. For the TextBoxes, its Name is the row column the value was
            ' read from.
            AddHandler lbl_totalemployee.Leave, New System.EventHandler(AddressOf txt_Leave)
            AddHandler lbl_totalemployee.Enter, New System.EventHandler(AddressOf txt_Enter)
            AddHandler lbl_totalemployee.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf txt_KeyDown)
            ' 
            ' lbl_termination_total
            ' 
            lbl_termination_total.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            ' Display-only counts are Labels with a sunken Fixed3D border and Flat style. That
            ' look sets them apart from the FixedSingle TextBoxes beside them in the same rows.
            lbl_termination_total.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_termination_total.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_termination_total.Location = New System.Drawing.Point(389, 23)
            ' Unlike the count TextBoxes, this label's Name is not the column it reads. Its Name
            ' cannot be used to find Termination_Job_Male_Employee the way a TextBox's Name gives
            ' its column.
            lbl_termination_total.Name = "lbl_male_noofemployee"
            lbl_termination_total.Size = New System.Drawing.Size(56, 18)
            lbl_termination_total.TabIndex = 267
            ' Despite its name, this label holds the male employee count in the Male column (x
            ' 389). It is a Label, so its value comes only from the row.
            lbl_termination_total.Text = CStr(DRTermination("Termination_Job_Male_Employee"))
            lbl_termination_total.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' 
            ' lbl_termination_Terminated_Total
            ' 
            lbl_termination_Terminated_Total.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            lbl_termination_Terminated_Total.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_termination_Terminated_Total.ForeColor = System.Drawing.Color.Blue
            lbl_termination_Terminated_Total.Location = New System.Drawing.Point(461, 23)
            lbl_termination_Terminated_Total.MaxLength = 7
            lbl_termination_Terminated_Total.Name = "Termination_Job_Female_Employee"
            lbl_termination_Terminated_Total.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 1 makes female employees the second stop in tab order, after total
            ' employees at 0.
            lbl_termination_Terminated_Total.TabIndex = 1
            ' Despite the lbl_ prefix, this is a TextBox holding the female employee count, an
            ' editable cell in the Female column.
            lbl_termination_Terminated_Total.Text = CStr(DRTermination("Termination_Job_Female_Employee"))
            lbl_termination_Terminated_Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler lbl_termination_Terminated_Total.Leave, New System.EventHandler(AddressOf txt_Leave)
            AddHandler lbl_termination_Terminated_Total.Enter, New System.EventHandler(AddressOf txt_Enter)
            AddHandler lbl_termination_Terminated_Total.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf txt_KeyDown)


            ' Each race gets two entry boxes in the same column. The employee count is on the
            ' first data row (y 23) and the termination count is one pitch lower (y 45). The
            ' termination box's TabIndex is 38 higher (4 becomes 42), so tabbing reaches the race
            ' termination cells only after the note box (TabIndex 10).
            Dim txt_termination_Black_Total As New TextBox
            txt_termination_Black_Total.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_termination_Black_Total.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_termination_Black_Total.ForeColor = System.Drawing.Color.Blue
            txt_termination_Black_Total.Location = New System.Drawing.Point(x_emp_total + x_incr * 5, x_ato_h4_offset)
            txt_termination_Black_Total.MaxLength = 7
            txt_termination_Black_Total.Name = "Termination_BlackorAfricanAmerican_B_3"
            txt_termination_Black_Total.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 4 is also used by the female terminations box, and 5 by the minority
            ' terminations label. See 1281 for how ties are ordered.
            txt_termination_Black_Total.TabIndex = 4
            txt_termination_Black_Total.Text = CStr(DRTermination("Termination_BlackorAfricanAmerican_B_3"))
            txt_termination_Black_Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_termination_Black_Total.Leave, New System.EventHandler(AddressOf txt_Leave)
            AddHandler txt_termination_Black_Total.Enter, New System.EventHandler(AddressOf txt_Enter)
            AddHandler txt_termination_Black_Total.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf txt_KeyDown)

            ' In each race pair, the txt_termination_ box reads a Termination_ column and holds
            ' the race's employee count. The txt_terminated_ box reads a Terminated_ column and
            ' holds its terminations. Every rate, ratio, deviation, Fisher and Calculate call
            ' below takes the two boxes in that sense, so swapping them would swap employees and
            ' terminations in every result for that race.
            Dim txt_terminated_Black_Total As New TextBox
            txt_terminated_Black_Total.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_terminated_Black_Total.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_terminated_Black_Total.ForeColor = System.Drawing.Color.Blue
            txt_terminated_Black_Total.Location = New System.Drawing.Point(x_emp_total + x_incr * 5, x_ato_h4_offset + y_ato_h4_offset)
            txt_terminated_Black_Total.MaxLength = 7
            txt_terminated_Black_Total.Name = "Terminated_BlackorAfricanAmerican_B_3"
            txt_terminated_Black_Total.Size = New System.Drawing.Size(56, 18)
            txt_terminated_Black_Total.TabIndex = 42
            txt_terminated_Black_Total.Text = CStr(DRTermination("Terminated_BlackorAfricanAmerican_B_3"))
            txt_terminated_Black_Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_terminated_Black_Total.Leave, New System.EventHandler(AddressOf txt_Leave)
            AddHandler txt_terminated_Black_Total.Enter, New System.EventHandler(AddressOf txt_Enter)
            AddHandler txt_terminated_Black_Total.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf txt_KeyDown)

            ' The H pair repeats the first pattern one column to the right. k = 6 gives x 317 + 72
            ' * 6 = 749 for both boxes, and TabIndex 5 and 43 keep the offset of 38 between the
            ' employee box and the termination box.
            Dim txt_termination_Hisp_Total As New TextBox
            txt_termination_Hisp_Total.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_termination_Hisp_Total.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_termination_Hisp_Total.ForeColor = System.Drawing.Color.Blue
            txt_termination_Hisp_Total.Location = New System.Drawing.Point(x_emp_total + x_incr * 6, x_ato_h4_offset)
            txt_termination_Hisp_Total.MaxLength = 7
            txt_termination_Hisp_Total.Name = "Termination_HispanicorLatino_H_3"
            txt_termination_Hisp_Total.Size = New System.Drawing.Size(56, 18)
            txt_termination_Hisp_Total.TabIndex = 5
            txt_termination_Hisp_Total.Text = CStr(DRTermination("Termination_HispanicorLatino_H_3"))
            txt_termination_Hisp_Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_termination_Hisp_Total.Leave, New System.EventHandler(AddressOf txt_Leave)
            AddHandler txt_termination_Hisp_Total.Enter, New System.EventHandler(AddressOf txt_Enter)
            AddHandler txt_termination_Hisp_Total.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf txt_KeyDown)

            Dim txt_terminated_Hisp_Total As New TextBox
            txt_terminated_Hisp_Total.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_terminated_Hisp_Total.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_terminated_Hisp_Total.ForeColor = System.Drawing.Color.Blue
            txt_terminated_Hisp_Total.Location = New System.Drawing.Point(x_emp_total + x_incr * 6, x_ato_h4_offset + y_ato_h4_offset)
            txt_terminated_Hisp_Total.MaxLength = 7
            txt_terminated_Hisp_Total.Name = "Terminated_HispanicorLatino_H_3"
            txt_terminated_Hisp_Total.Size = New System.Drawing.Size(56, 18)
            txt_terminated_Hisp_Total.TabIndex = 43
            txt_terminated_Hisp_Total.Text = CStr(DRTermination("Terminated_HispanicorLatino_H_3"))
            txt_terminated_Hisp_Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_terminated_Hisp_Total.Leave, New System.EventHandler(AddressOf txt_Leave)
            AddHandler txt_terminated_Hisp_Total.Enter, New System.EventHandler(AddressOf txt_Enter)
            AddHandler txt_terminated_Hisp_Total.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf txt_KeyDown)

            ' The A pair: k = 7 gives x 317 + 504 = 821, with TabIndex 6 for employees and 44 for
            ' terminations.
            Dim txt_termination_AsianPI_Total As New TextBox
            txt_termination_AsianPI_Total.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_termination_AsianPI_Total.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_termination_AsianPI_Total.ForeColor = System.Drawing.Color.Blue
            txt_termination_AsianPI_Total.Location = New System.Drawing.Point(x_emp_total + x_incr * 7, x_ato_h4_offset)
            txt_termination_AsianPI_Total.MaxLength = 7
            txt_termination_AsianPI_Total.Name = "Termination_AsianPacificIslander_A_3"
            txt_termination_AsianPI_Total.Size = New System.Drawing.Size(56, 18)
            txt_termination_AsianPI_Total.TabIndex = 6
            txt_termination_AsianPI_Total.Text = CStr(DRTermination("Termination_AsianPacificIslander_A_3"))
            txt_termination_AsianPI_Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_termination_AsianPI_Total.Leave, New System.EventHandler(AddressOf txt_Leave)
            AddHandler txt_termination_AsianPI_Total.Enter, New System.EventHandler(AddressOf txt_Enter)
            AddHandler txt_termination_AsianPI_Total.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf txt_KeyDown)

            Dim txt_terminated_AsianPI_Total As New TextBox
            txt_terminated_AsianPI_Total.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_terminated_AsianPI_Total.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_terminated_AsianPI_Total.ForeColor = System.Drawing.Color.Blue
            txt_terminated_AsianPI_Total.Location = New System.Drawing.Point(x_emp_total + x_incr * 7, x_ato_h4_offset + y_ato_h4_offset)
            txt_terminated_AsianPI_Total.MaxLength = 7
            txt_terminated_AsianPI_Total.Name = "Terminated_AsianPacificIslander_A_3"
            txt_terminated_AsianPI_Total.Size = New System.Drawing.Size(56, 18)
            txt_terminated_AsianPI_Total.TabIndex = 44
            txt_terminated_AsianPI_Total.Text = CStr(DRTermination("Terminated_AsianPacificIslander_A_3"))
            txt_terminated_AsianPI_Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_terminated_AsianPI_Total.Leave, New System.EventHandler(AddressOf txt_Leave)
            AddHandler txt_terminated_AsianPI_Total.Enter, New System.EventHandler(AddressOf txt_Enter)
            AddHandler txt_terminated_AsianPI_Total.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf txt_KeyDown)

            ' The P pair: k = 8 gives x 893, with TabIndex 7 and 45.
            Dim txt_termination_NativeH_Total As New TextBox
            txt_termination_NativeH_Total.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_termination_NativeH_Total.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_termination_NativeH_Total.ForeColor = System.Drawing.Color.Blue
            txt_termination_NativeH_Total.Location = New System.Drawing.Point(x_emp_total + x_incr * 8, x_ato_h4_offset)
            txt_termination_NativeH_Total.MaxLength = 7
            txt_termination_NativeH_Total.Name = "Termination_NativeHawaiian_I_3"
            txt_termination_NativeH_Total.Size = New System.Drawing.Size(56, 18)
            txt_termination_NativeH_Total.TabIndex = 7
            txt_termination_NativeH_Total.Text = CStr(DRTermination("Termination_NativeHawaiian_I_3"))
            txt_termination_NativeH_Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_termination_NativeH_Total.Leave, New System.EventHandler(AddressOf txt_Leave)
            AddHandler txt_termination_NativeH_Total.Enter, New System.EventHandler(AddressOf txt_Enter)
            AddHandler txt_termination_NativeH_Total.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf txt_KeyDown)

            Dim txt_terminated_NativeH_Total As New TextBox
            txt_terminated_NativeH_Total.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_terminated_NativeH_Total.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_terminated_NativeH_Total.ForeColor = System.Drawing.Color.Blue
            txt_terminated_NativeH_Total.Location = New System.Drawing.Point(x_emp_total + x_incr * 8, x_ato_h4_offset + y_ato_h4_offset)
            txt_terminated_NativeH_Total.MaxLength = 7
            txt_terminated_NativeH_Total.Name = "Terminated_NativeHawaiian_I_3"
            txt_terminated_NativeH_Total.Size = New System.Drawing.Size(56, 18)
            txt_terminated_NativeH_Total.TabIndex = 45
            txt_terminated_NativeH_Total.Text = CStr(DRTermination("Terminated_NativeHawaiian_I_3"))
            txt_terminated_NativeH_Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_terminated_NativeH_Total.Leave, New System.EventHandler(AddressOf txt_Leave)
            AddHandler txt_terminated_NativeH_Total.Enter, New System.EventHandler(AddressOf txt_Enter)
            AddHandler txt_terminated_NativeH_Total.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf txt_KeyDown)

            ' The N pair: k = 9 gives x 965, with TabIndex 8 and 46.
            Dim txt_termination_Native_Total As New TextBox
            txt_termination_Native_Total.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_termination_Native_Total.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_termination_Native_Total.ForeColor = System.Drawing.Color.Blue
            txt_termination_Native_Total.Location = New System.Drawing.Point(x_emp_total + x_incr * 9, x_ato_h4_offset)
            txt_termination_Native_Total.MaxLength = 7
            txt_termination_Native_Total.Name = "Termination_AmericanIndian_AlaskanNative_N_3"
            txt_termination_Native_Total.Size = New System.Drawing.Size(56, 18)
            txt_termination_Native_Total.TabIndex = 8
            txt_termination_Native_Total.Text = CStr(DRTermination("Termination_AmericanIndian_AlaskanNative_N_3"))
            txt_termination_Native_Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_termination_Native_Total.Leave, New System.EventHandler(AddressOf txt_Leave)
            AddHandler txt_termination_Native_Total.Enter, New System.EventHandler(AddressOf txt_Enter)
            AddHandler txt_termination_Native_Total.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf txt_KeyDown)

            Dim txt_terminated_Native_Total As New TextBox
            txt_terminated_Native_Total.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_terminated_Native_Total.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_terminated_Native_Total.ForeColor = System.Drawing.Color.Blue
            txt_terminated_Native_Total.Location = New System.Drawing.Point(x_emp_total + x_incr * 9, x_ato_h4_offset + y_ato_h4_offset)
            txt_terminated_Native_Total.MaxLength = 7
            txt_terminated_Native_Total.Name = "Terminated_AmericanIndian_AlaskanNative_N_3"
            txt_terminated_Native_Total.Size = New System.Drawing.Size(56, 18)
            txt_terminated_Native_Total.TabIndex = 46
            txt_terminated_Native_Total.Text = CStr(DRTermination("Terminated_AmericanIndian_AlaskanNative_N_3"))
            txt_terminated_Native_Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_terminated_Native_Total.Leave, New System.EventHandler(AddressOf txt_Leave)
            AddHandler txt_terminated_Native_Total.Enter, New System.EventHandler(AddressOf txt_Enter)
            AddHandler txt_terminated_Native_Total.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf txt_KeyDown)

            ' The T pair is the last race column: k = 10 gives x 1037, with TabIndex 9 and 47. Its
            ' 56-wide boxes end at 1093.
            Dim txt_termination_TwoorMore_Total As New TextBox
            txt_termination_TwoorMore_Total.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_termination_TwoorMore_Total.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_termination_TwoorMore_Total.ForeColor = System.Drawing.Color.Blue
            txt_termination_TwoorMore_Total.Location = New System.Drawing.Point(x_emp_total + x_incr * 10, x_ato_h4_offset)
            txt_termination_TwoorMore_Total.MaxLength = 7
            txt_termination_TwoorMore_Total.Name = "Termination_TwoorMoreRaces_T_3"
            txt_termination_TwoorMore_Total.Size = New System.Drawing.Size(56, 18)
            txt_termination_TwoorMore_Total.TabIndex = 9
            txt_termination_TwoorMore_Total.Text = CStr(DRTermination("Termination_TwoorMoreRaces_T_3"))
            txt_termination_TwoorMore_Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_termination_TwoorMore_Total.Leave, New System.EventHandler(AddressOf txt_Leave)
            AddHandler txt_termination_TwoorMore_Total.Enter, New System.EventHandler(AddressOf txt_Enter)
            AddHandler txt_termination_TwoorMore_Total.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf txt_KeyDown)

            Dim txt_terminated_TwoorMore_Total As New TextBox
            txt_terminated_TwoorMore_Total.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_terminated_TwoorMore_Total.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_terminated_TwoorMore_Total.ForeColor = System.Drawing.Color.Blue
            txt_terminated_TwoorMore_Total.Location = New System.Drawing.Point(x_emp_total + x_incr * 10, x_ato_h4_offset + y_ato_h4_offset)
            txt_terminated_TwoorMore_Total.MaxLength = 7
            txt_terminated_TwoorMore_Total.Name = "Terminated_TwoorMoreRaces_T_3"
            txt_terminated_TwoorMore_Total.Size = New System.Drawing.Size(56, 18)
            txt_terminated_TwoorMore_Total.TabIndex = 47
            txt_terminated_TwoorMore_Total.Text = CStr(DRTermination("Terminated_TwoorMoreRaces_T_3"))
            txt_terminated_TwoorMore_Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_terminated_TwoorMore_Total.Leave, New System.EventHandler(AddressOf txt_Leave)
            AddHandler txt_terminated_TwoorMore_Total.Enter, New System.EventHandler(AddressOf txt_Enter)
            AddHandler txt_terminated_TwoorMore_Total.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf txt_KeyDown)


            lbl_termination_total1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_termination_total1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_termination_total1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_termination_total1.Location = New System.Drawing.Point(533, 23)
            lbl_termination_total1.Name = "lbl_nonminority_noofemployee"
            lbl_termination_total1.Size = New System.Drawing.Size(56, 18)
            lbl_termination_total1.TabIndex = 269
            ' Non-minority employee count. This is the reference employee figure passed to every
            ' race's ratio, deviation and Fisher call below. Its x of 533 centres the 56-wide box
            ' under the 88-wide header at 517; both centre at 561.
            lbl_termination_total1.Text = CStr(DRTermination("Termination_Job_NonMinorities_Employee"))
            lbl_termination_total1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' 
            ' lbl_termination_Terminated_Total1
            ' 
            lbl_termination_Terminated_Total1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            ' Minority employees are shown in a Label styled like the TextBox cells: FixedSingle
            ' border, TopCenter alignment and no FlatStyle, rather than the Fixed3D look of the
            ' other display-only counts.
            lbl_termination_Terminated_Total1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_termination_Terminated_Total1.Location = New System.Drawing.Point(605, 23)
            lbl_termination_Terminated_Total1.Name = "Termination_Job_Minorities_Employee"
            lbl_termination_Terminated_Total1.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 2 places this label between the female employees box (1) and the total
            ' terminations box (3) in the numbering.
            lbl_termination_Terminated_Total1.TabIndex = 2
            ' Minority employee count. It is a Label, so the user cannot type into it; the value
            ' comes only from the row.
            lbl_termination_Terminated_Total1.Text = CStr(DRTermination("Termination_Job_Minorities_Employee"))
            lbl_termination_Terminated_Total1.TextAlign = System.Drawing.ContentAlignment.TopCenter
            AddHandler lbl_termination_Terminated_Total1.Leave, New System.EventHandler(AddressOf txt_Leave)
            AddHandler lbl_termination_Terminated_Total1.Enter, New System.EventHandler(AddressOf txt_Enter)
            AddHandler lbl_termination_Terminated_Total1.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf txt_KeyDown)
            ' 
            ' txt_termination_Terminated_Total5
            ' 
            txt_termination_Terminated_Total5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_termination_Terminated_Total5.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_termination_Terminated_Total5.ForeColor = System.Drawing.Color.Blue
            ' Total terminations go in the Total column (x 317) on the termination row (y 45),
            ' directly under total employees.
            txt_termination_Terminated_Total5.Location = New System.Drawing.Point(317, 45)
            txt_termination_Terminated_Total5.MaxLength = 7
            txt_termination_Terminated_Total5.Name = "Terminated_Total"
            txt_termination_Terminated_Total5.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 3 comes right after the three employee cells numbered 0, 1 and 2, so after
            ' the employee row the numbering moves down into the termination row.
            txt_termination_Terminated_Total5.TabIndex = 3
            ' When Terminated_Total is DBNull this box stays empty. The CInt calls at 886 and the
            ' other deviation lines then throw InvalidCastException, so no tab is built for that
            ' row.
            If Not IsDBNull(DRTermination("Terminated_Total")) Then
                txt_termination_Terminated_Total5.Text = CStr(DRTermination("Terminated_Total"))
            End If
            txt_termination_Terminated_Total5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_termination_Terminated_Total5.Leave, New System.EventHandler(AddressOf txt_Leave)
            AddHandler txt_termination_Terminated_Total5.Enter, New System.EventHandler(AddressOf txt_Enter)
            AddHandler txt_termination_Terminated_Total5.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf txt_KeyDown)

            lbl_termination_Terminated_Total6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_termination_Terminated_Total6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_termination_Terminated_Total6.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Male terminations, at 389 on the termination row, directly under the male employee
            ' count.
            lbl_termination_Terminated_Total6.Location = New System.Drawing.Point(389, 45)
            lbl_termination_Terminated_Total6.Name = "lbl_male_termination"
            lbl_termination_Terminated_Total6.Size = New System.Drawing.Size(56, 18)
            lbl_termination_Terminated_Total6.TabIndex = 271
            ' Male terminations, shown in a Label so it is display-only. A DBNull leaves it empty,
            ' and the CInt at 1416 then throws after the tab is already on pnlMain.
            If Not IsDBNull(DRTermination("Terminated_Males")) Then
                lbl_termination_Terminated_Total6.Text = CStr(DRTermination("Terminated_Males"))
            End If
            lbl_termination_Terminated_Total6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' 
            ' txt_termination_Terminated_Total7
            ' 
            txt_termination_Terminated_Total7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_termination_Terminated_Total7.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_termination_Terminated_Total7.ForeColor = System.Drawing.Color.Blue
            txt_termination_Terminated_Total7.Location = New System.Drawing.Point(461, 45)
            txt_termination_Terminated_Total7.MaxLength = 7
            txt_termination_Terminated_Total7.Name = "Terminated_Female"
            txt_termination_Terminated_Total7.Size = New System.Drawing.Size(56, 18)
            txt_termination_Terminated_Total7.TabIndex = 4
            ' Female terminations, an editable cell in the Female column. A DBNull leaves it
            ' empty, and the CInt at 1416 then throws after the tab is on pnlMain.
            If Not IsDBNull(DRTermination("Terminated_Female")) Then
                txt_termination_Terminated_Total7.Text = CStr(DRTermination("Terminated_Female"))
            End If
            txt_termination_Terminated_Total7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_termination_Terminated_Total7.Leave, New System.EventHandler(AddressOf txt_Leave)
            AddHandler txt_termination_Terminated_Total7.Enter, New System.EventHandler(AddressOf txt_Enter)
            AddHandler txt_termination_Terminated_Total7.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf txt_KeyDown)

            lbl_termination_Terminated_Total8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_termination_Terminated_Total8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_termination_Terminated_Total8.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Non-minority terminations occupy the same 56-wide slot at 533 as the non-minority
            ' employee label above them, both centred under the Non-Minority caption.
            lbl_termination_Terminated_Total8.Location = New System.Drawing.Point(533, 45)
            lbl_termination_Terminated_Total8.Name = "lbl_nonminority_termination"
            lbl_termination_Terminated_Total8.Size = New System.Drawing.Size(56, 18)
            lbl_termination_Terminated_Total8.TabIndex = 272
            ' Non-minority terminations are the reference termination count for every race column.
            ' A DBNull leaves this label empty, and the CInt at 872 then throws before the tab is
            ' added.
            If Not IsDBNull(DRTermination("Terminated_NonMinorities")) Then
                lbl_termination_Terminated_Total8.Text = CStr(DRTermination("Terminated_NonMinorities"))
            End If
            lbl_termination_Terminated_Total8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' 
            ' txt_termination_minority_terminated
            ' 
            txt_termination_minority_terminated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_termination_minority_terminated.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Minority terminations use the same FixedSingle border and TopCenter alignment as the
            ' minority employee label above them.
            txt_termination_minority_terminated.Location = New System.Drawing.Point(605, 45)
            txt_termination_minority_terminated.Name = "Terminated_Minorities"
            txt_termination_minority_terminated.Size = New System.Drawing.Size(56, 18)
            txt_termination_minority_terminated.TabIndex = 5
            ' Despite the txt_ prefix this is a Label holding minority terminations, so the user
            ' cannot type into it. A DBNull leaves it empty, and the CInt at 1417 then throws
            ' after the tab is on pnlMain.
            If Not IsDBNull(DRTermination("Terminated_Minorities")) Then
                txt_termination_minority_terminated.Text = CStr(DRTermination("Terminated_Minorities"))
            End If
            txt_termination_minority_terminated.TextAlign = System.Drawing.ContentAlignment.TopCenter
            AddHandler txt_termination_minority_terminated.Leave, New System.EventHandler(AddressOf txt_Leave)
            AddHandler txt_termination_minority_terminated.Enter, New System.EventHandler(AddressOf txt_Enter)
            AddHandler txt_termination_minority_terminated.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf txt_KeyDown)
            ' 
            ' lbl_male_terminationpercentage
            ' 
            lbl_male_terminationpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_male_terminationpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_male_terminationpercentage.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_male_terminationpercentage.ForeColor = System.Drawing.Color.Black
            lbl_male_terminationpercentage.Location = New System.Drawing.Point(389, 67)
            lbl_male_terminationpercentage.Name = "lbl_male_terminationpercentage"
            lbl_male_terminationpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_male_terminationpercentage.TabIndex = 273
            ' Pool percentages for the four fixed columns are loaded from the row first, and these
            ' labels are also handed to the call at 1397. The Total column has no cell on this
            ' row.
            If Not IsDBNull(DRTermination("Termination_Pool_Male_Per")) Then
                lbl_male_terminationpercentage.Text = CStr(DRTermination("Termination_Pool_Male_Per"))
            End If
            lbl_male_terminationpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' 
            ' lbl_female_terminationpercentage
            ' 
            lbl_female_terminationpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_female_terminationpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_female_terminationpercentage.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_female_terminationpercentage.ForeColor = System.Drawing.Color.Black
            lbl_female_terminationpercentage.Location = New System.Drawing.Point(461, 67)
            lbl_female_terminationpercentage.Name = "lbl_female_terminationpercentage"
            lbl_female_terminationpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_female_terminationpercentage.TabIndex = 274
            ' These column names are not uniform: Male_Per but Females_Per, and NonMinorities_Per.
            ' Each literal must match the row's column exactly, because the DataRow indexer throws
            ' ArgumentException for a name the table lacks.
            If Not IsDBNull(DRTermination("Termination_Pool_Females_Per")) Then
                lbl_female_terminationpercentage.Text = CStr(DRTermination("Termination_Pool_Females_Per"))
            End If
            lbl_female_terminationpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' 
            ' lbl_nonminority_terminationpercentage
            ' 
            lbl_nonminority_terminationpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_nonminority_terminationpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_nonminority_terminationpercentage.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_nonminority_terminationpercentage.ForeColor = System.Drawing.Color.Black
            lbl_nonminority_terminationpercentage.Location = New System.Drawing.Point(533, 67)
            lbl_nonminority_terminationpercentage.Name = "lbl_nonminority_terminationpercentage"
            lbl_nonminority_terminationpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_nonminority_terminationpercentage.TabIndex = 275
            If Not IsDBNull(DRTermination("Termination_Pool_NonMinorities_Per")) Then
                lbl_nonminority_terminationpercentage.Text = CStr(DRTermination("Termination_Pool_NonMinorities_Per"))
            End If
            lbl_nonminority_terminationpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' 
            ' lbl_minority_terminationpercentage
            ' 
            lbl_minority_terminationpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_minority_terminationpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_minority_terminationpercentage.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_minority_terminationpercentage.ForeColor = System.Drawing.Color.Black
            lbl_minority_terminationpercentage.Location = New System.Drawing.Point(605, 67)
            lbl_minority_terminationpercentage.Name = "lbl_minority_terminationpercentage"
            lbl_minority_terminationpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_minority_terminationpercentage.TabIndex = 276
            If Not IsDBNull(DRTermination("Termination_Pool_Minorities_Per")) Then
                lbl_minority_terminationpercentage.Text = CStr(DRTermination("Termination_Pool_Minorities_Per"))
            End If
            lbl_minority_terminationpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' 
            ' lbl_total_rateoftermination
            ' 
            lbl_total_rateoftermination.BackColor = System.Drawing.SystemColors.Control
            lbl_total_rateoftermination.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_total_rateoftermination.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_total_rateoftermination.ForeColor = System.Drawing.Color.Black
            ' The Total rate cell is at 317 on the rate row (y 90). It is the only result cell in
            ' the Total column.
            lbl_total_rateoftermination.Location = New System.Drawing.Point(317, 90)
            lbl_total_rateoftermination.Name = "lbl_total_rateoftermination"
            lbl_total_rateoftermination.Size = New System.Drawing.Size(56, 18)
            lbl_total_rateoftermination.TabIndex = 253
            ' Stored rates are shown first, then these labels go to the call at 1399. Unlike the
            ' pool row, the Total column has a cell here.
            If Not IsDBNull(DRTermination("Rate_of_Termination_Total")) Then
                lbl_total_rateoftermination.Text = CStr(DRTermination("Rate_of_Termination_Total"))
            End If
            lbl_total_rateoftermination.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' 
            ' lbl_male_rateoftermination
            ' 
            lbl_male_rateoftermination.BackColor = System.Drawing.SystemColors.Control
            lbl_male_rateoftermination.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_male_rateoftermination.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_male_rateoftermination.ForeColor = System.Drawing.Color.Black
            lbl_male_rateoftermination.Location = New System.Drawing.Point(389, 90)
            lbl_male_rateoftermination.Name = "lbl_male_rateoftermination"
            lbl_male_rateoftermination.Size = New System.Drawing.Size(56, 18)
            lbl_male_rateoftermination.TabIndex = 235
            ' CStr formats numeric column values with the current culture, so the rate and
            ' percentage cells show the local decimal separator. These cells are only displayed
            ' and passed on here; none of them goes through CInt.
            If Not IsDBNull(DRTermination("Rate_of_Termination_Male")) Then
                lbl_male_rateoftermination.Text = CStr(DRTermination("Rate_of_Termination_Male"))
            End If
            lbl_male_rateoftermination.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' 
            ' lbl_female_rateoftermination
            ' 
            lbl_female_rateoftermination.BackColor = System.Drawing.SystemColors.Control
            lbl_female_rateoftermination.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_female_rateoftermination.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_female_rateoftermination.ForeColor = System.Drawing.Color.Black
            lbl_female_rateoftermination.Location = New System.Drawing.Point(461, 90)
            lbl_female_rateoftermination.Name = "lbl_female_rateoftermination"
            lbl_female_rateoftermination.Size = New System.Drawing.Size(56, 18)
            lbl_female_rateoftermination.TabIndex = 236
            If Not IsDBNull(DRTermination("Rate_of_Termination_Female")) Then
                lbl_female_rateoftermination.Text = CStr(DRTermination("Rate_of_Termination_Female"))
            End If
            lbl_female_rateoftermination.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' 
            ' lbl_nonminority_rateoftermination
            ' 
            lbl_nonminority_rateoftermination.BackColor = System.Drawing.SystemColors.Control
            lbl_nonminority_rateoftermination.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_nonminority_rateoftermination.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_nonminority_rateoftermination.ForeColor = System.Drawing.Color.Black
            lbl_nonminority_rateoftermination.Location = New System.Drawing.Point(533, 90)
            lbl_nonminority_rateoftermination.Name = "lbl_nonminority_rateoftermination"
            lbl_nonminority_rateoftermination.Size = New System.Drawing.Size(56, 18)
            lbl_nonminority_rateoftermination.TabIndex = 237
            If Not IsDBNull(DRTermination("Rate_of_Termination_NonMinorities")) Then
                lbl_nonminority_rateoftermination.Text = CStr(DRTermination("Rate_of_Termination_NonMinorities"))
            End If
            lbl_nonminority_rateoftermination.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' 
            ' lbl_minority_rateoftermination
            ' 
            lbl_minority_rateoftermination.BackColor = System.Drawing.SystemColors.Control
            lbl_minority_rateoftermination.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_minority_rateoftermination.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_minority_rateoftermination.ForeColor = System.Drawing.Color.Black
            lbl_minority_rateoftermination.Location = New System.Drawing.Point(605, 90)
            lbl_minority_rateoftermination.Name = "lbl_minority_rateoftermination"
            lbl_minority_rateoftermination.Size = New System.Drawing.Size(56, 18)
            lbl_minority_rateoftermination.TabIndex = 238
            If Not IsDBNull(DRTermination("Rate_of_Termination_Minorities")) Then
                lbl_minority_rateoftermination.Text = CStr(DRTermination("Rate_of_Termination_Minorities"))
            End If
            lbl_minority_rateoftermination.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' 
            ' lbl_impact_ratio
            ' 
            lbl_impact_ratio.BackColor = System.Drawing.SystemColors.Control
            lbl_impact_ratio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_impact_ratio.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_impact_ratio.ForeColor = System.Drawing.Color.Black
            ' Only the Female and Minority columns get a cell on the impact-ratio, deviation and
            ' Fisher rows. Male and Non-Minority are the reference sides of those two comparisons
            ' (see 1416 and 1417), and Total has no comparison. This label holds
            ' Adverse_impct_White, despite its name.
            lbl_impact_ratio.Location = New System.Drawing.Point(461, 112)
            lbl_impact_ratio.Name = "lbl_impact_ratio1"
            lbl_impact_ratio.Size = New System.Drawing.Size(56, 18)
            lbl_impact_ratio.TabIndex = 243
            If Not IsDBNull(DRTermination("Adverse_impct_White")) Then
                lbl_impact_ratio.Text = CStr(DRTermination("Adverse_impct_White"))
            End If
            lbl_impact_ratio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_impact_ratio.TextChanged, New System.EventHandler(AddressOf Change_Color_TextChanged)

            ' 
            ' lbl_total_terminated_rateoftermination
            ' 
            lbl_total_terminated_rateoftermination.BackColor = System.Drawing.SystemColors.Control
            lbl_total_terminated_rateoftermination.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_total_terminated_rateoftermination.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_total_terminated_rateoftermination.ForeColor = System.Drawing.Color.Black
            ' Minority column of the impact-ratio row, at x 605 and y 112. Despite its variable
            ' name it holds Adverse_impct_Minorities, and its text is the last argument of the
            ' minority Fisher calculation near the end of the method.
            lbl_total_terminated_rateoftermination.Location = New System.Drawing.Point(605, 112)
            lbl_total_terminated_rateoftermination.Name = "lbl_impact_ratio2"
            lbl_total_terminated_rateoftermination.Size = New System.Drawing.Size(56, 18)
            lbl_total_terminated_rateoftermination.TabIndex = 244
            If Not IsDBNull(DRTermination("Adverse_impct_Minorities")) Then
                lbl_total_terminated_rateoftermination.Text = CStr(DRTermination("Adverse_impct_Minorities"))
            End If
            lbl_total_terminated_rateoftermination.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_total_terminated_rateoftermination.TextChanged, New System.EventHandler(AddressOf Change_Color_TextChanged)
            ' 
            ' lbl_impact_ratiochk
            ' 
            lbl_impact_ratiochk.BackColor = System.Drawing.SystemColors.Control
            lbl_impact_ratiochk.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_impact_ratiochk.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_impact_ratiochk.ForeColor = System.Drawing.Color.Black
            lbl_impact_ratiochk.Location = New System.Drawing.Point(461, 134)
            ' Female column on the standard-deviation row, loaded from Standard_deviation_white,
            ' despite the chk in the variable name.
            lbl_impact_ratiochk.Name = "lbl_standard_deviation1"
            lbl_impact_ratiochk.Size = New System.Drawing.Size(56, 18)
            lbl_impact_ratiochk.TabIndex = 264
            If Not IsDBNull(DRTermination("Standard_deviation_white")) Then
                lbl_impact_ratiochk.Text = CStr(DRTermination("Standard_deviation_white"))
            End If
            lbl_impact_ratiochk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' 
            ' lbl_total_terminated_rateoftermination4
            ' 
            lbl_total_terminated_rateoftermination4.BackColor = System.Drawing.SystemColors.Control
            lbl_total_terminated_rateoftermination4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_total_terminated_rateoftermination4.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_total_terminated_rateoftermination4.ForeColor = System.Drawing.Color.Black
            lbl_total_terminated_rateoftermination4.Location = New System.Drawing.Point(605, 134)
            lbl_total_terminated_rateoftermination4.Name = "lbl_standard_deviation2"
            lbl_total_terminated_rateoftermination4.Size = New System.Drawing.Size(56, 18)
            lbl_total_terminated_rateoftermination4.TabIndex = 265
            ' Minority column on the standard-deviation row, loaded from
            ' Standard_deviation_Minorities.
            If Not IsDBNull(DRTermination("Standard_deviation_Minorities")) Then
                lbl_total_terminated_rateoftermination4.Text = CStr(DRTermination("Standard_deviation_Minorities"))
            End If
            lbl_total_terminated_rateoftermination4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' 
            ' lbl_total_terminated_rateoftermination1
            ' 
            lbl_total_terminated_rateoftermination1.BackColor = System.Drawing.SystemColors.Control
            lbl_total_terminated_rateoftermination1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_total_terminated_rateoftermination1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_total_terminated_rateoftermination1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Female Fisher cell on the Fisher row (461, 156). Its starting text comes from the
            ' female deviation column, the same column as the deviation cell above it. The Fisher
            ' calculation near the end replaces that text. The starting text stays on screen only
            ' when the build fails after the tab is on pnlMain but before that calculation runs.
            lbl_total_terminated_rateoftermination1.Location = New System.Drawing.Point(461, 156)
            lbl_total_terminated_rateoftermination1.Name = "lbl_Female_FisherExactTest"
            lbl_total_terminated_rateoftermination1.Size = New System.Drawing.Size(56, 18)
            lbl_total_terminated_rateoftermination1.TabIndex = 400
            If Not IsDBNull(DRTermination("Standard_deviation_white")) Then
                lbl_total_terminated_rateoftermination1.Text = CStr(DRTermination("Standard_deviation_white"))
            End If
            lbl_total_terminated_rateoftermination1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' 
            ' lbl_total_terminated_rateoftermination2
            ' 
            lbl_total_terminated_rateoftermination2.BackColor = System.Drawing.SystemColors.Control
            lbl_total_terminated_rateoftermination2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_total_terminated_rateoftermination2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_total_terminated_rateoftermination2.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_total_terminated_rateoftermination2.Location = New System.Drawing.Point(605, 156)
            lbl_total_terminated_rateoftermination2.Name = "lbl_Min_FisherExactTest"
            lbl_total_terminated_rateoftermination2.Size = New System.Drawing.Size(56, 18)
            lbl_total_terminated_rateoftermination2.TabIndex = 401
            ' Likewise loaded from the minority standard-deviation column and replaced at 1417.
            If Not IsDBNull(DRTermination("Standard_deviation_Minorities")) Then
                lbl_total_terminated_rateoftermination2.Text = CStr(DRTermination("Standard_deviation_Minorities"))
            End If
            lbl_total_terminated_rateoftermination2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' 
            ' txt_Note
            ' 
            txt_Note.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Note.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Note.ForeColor = System.Drawing.Color.Blue
            txt_Note.Location = New System.Drawing.Point(317, 177)
            ' Typing stops at 250 characters, but a longer note from the row is still shown in
            ' full.
            txt_Note.MaxLength = 250
            ' The note box takes its Name from strNotes, the same value used as the row column at
            ' 826 and 829, so its Name and column match.
            txt_Note.Name = strNotes
            ' A width of 344 spans x 317 to 661, the right edge of the Minority column (605 + 56).
            ' The note therefore lines up under the five fixed columns and stops before the race
            ' columns at 677.
            txt_Note.Size = New System.Drawing.Size(344, 18)
            txt_Note.TabIndex = 10
            ' Cleared first so a DBNull note shows as empty, matching the empty string written
            ' back at 829.
            txt_Note.Text = ""
            If Not IsDBNull(DRTermination(strNotes)) Then
                txt_Note.Text = CStr(DRTermination(strNotes))
            Else
                ' This writes into the caller's row, so after this method the note column is never
                ' DBNull, even if nothing is typed. DataRow is a reference type, so the write
                ' reaches the caller's row whether or not the parameter is ByRef.
                DRTermination(strNotes) = ""
            End If
            txt_Note.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
            AddHandler txt_Note.Enter, New System.EventHandler(AddressOf txt_Enter)
            ' Unlike the count boxes, the note box has no Leave handler. Edits reach its handler
            ' through TextChanged, which fires on every change.
            AddHandler txt_Note.TextChanged, New System.EventHandler(AddressOf txt_Note_TextChanged)
            AddHandler txt_Note.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf txt_KeyDown)

            ' lbl_Blacks_terminationpercentage
            Dim lbl_Blacks_terminationpercentage As New Label
            ' Each race gets five result labels in its column k, in row order: pool percentage
            ' (row 2), rate (row 3), impact ratio (row 4), deviation (row 5) and Fisher (row 6).
            ' Within a race they are filled in the order rate, ratio, deviation, Fisher, because
            ' the Fisher call reads the ratio and deviation text.
            lbl_Blacks_terminationpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_Blacks_terminationpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Blacks_terminationpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Blacks_terminationpercentage.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Race pool-percentage cells start empty. The only code in this method that receives
            ' them is the call at 1397.
            lbl_Blacks_terminationpercentage.Location = New System.Drawing.Point(x_emp_total + x_incr * 5, x_ato_h4_offset + y_ato_h4_offset * 2)
            ' Each result label's Name equals its variable name, and every tab this method builds
            ' repeats the same Names. A Controls.Find on pnlMain that searches children therefore
            ' returns a match from every job-group tab. To reach one group's cell, search from
            ' that tab's own panel.
            lbl_Blacks_terminationpercentage.Name = "lbl_Blacks_terminationpercentage"
            lbl_Blacks_terminationpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_Blacks_terminationpercentage.TabIndex = 285
            lbl_Blacks_terminationpercentage.Text = ""
            lbl_Blacks_terminationpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' lbl_Blacks_Rt
            Dim lbl_Blacks_Rt As New Label
            lbl_Blacks_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_Blacks_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Blacks_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Blacks_Rt.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Row 3 (y 89). The rate is filled immediately from the two race boxes, and the label
            ' is also passed to Clalculate_Rate_OF_Termination at 1399.
            lbl_Blacks_Rt.Location = New System.Drawing.Point(x_emp_total + x_incr * 5, x_ato_h4_offset + y_ato_h4_offset * 3)
            lbl_Blacks_Rt.Name = "lbl_Blacks_Rt"
            lbl_Blacks_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_Blacks_Rt.TabIndex = 289
            ' Employees first, terminations second. CInt throws on empty or non-numeric text and
            ' rounds a decimal string to the nearest even integer ("2.5" gives 2), so the race
            ' count columns must hold whole numbers.
            lbl_Blacks_Rt.Text = AAPFunctions.RateofSubmission(CInt(txt_termination_Black_Total.Text), CInt(txt_terminated_Black_Total.Text))
            lbl_Blacks_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' lbl_Blacks_ImpctRatio
            Dim lbl_Blacks_ImpctRatio As New Label
            lbl_Blacks_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_Blacks_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Blacks_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Blacks_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Row 4: 23 + 22 * 4 = 111, one pixel above the fixed impact-ratio cells at 112.
            lbl_Blacks_ImpctRatio.Location = New System.Drawing.Point(x_emp_total + x_incr * 5, x_ato_h4_offset + y_ato_h4_offset * 4)
            lbl_Blacks_ImpctRatio.Name = "lbl_Blacks_ImpctRatio"
            lbl_Blacks_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_Blacks_ImpctRatio.TabIndex = 294
            ' The reference side comes first: non-minority employees, Black employees,
            ' non-minority terminations, Black terminations. Every race column is compared against
            ' the non-minority figures, never against the total.
            lbl_Blacks_ImpctRatio.Text = AAPFunctions.ImpactRatio(CInt(lbl_termination_total1.Text), CInt(txt_termination_Black_Total.Text), CInt(lbl_termination_Terminated_Total8.Text), CInt(txt_terminated_Black_Total.Text))
            lbl_Blacks_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_Blacks_ImpctRatio.TextChanged, New System.EventHandler(AddressOf Change_Color_TextChanged)

            ' lbl_Blacks_StdDev
            Dim lbl_Blacks_StdDev As New Label
            lbl_Blacks_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_Blacks_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Blacks_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Blacks_StdDev.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Blacks_StdDev.Location = New System.Drawing.Point(x_emp_total + x_incr * 5, x_ato_h4_offset + y_ato_h4_offset * 5)
            lbl_Blacks_StdDev.Name = "lbl_Blacks_StdDev"
            lbl_Blacks_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_Blacks_StdDev.TabIndex = 295
            ' Six counts in this order: total employees, non-minority employees, race employees,
            ' total terminations, non-minority terminations, race terminations. CInt of an empty
            ' Text throws, so any of these boxes left empty by a DBNull column ends the build
            ' here, before anything is added to pnlMain.
            lbl_Blacks_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(CInt(lbl_totalemployee.Text), CInt(lbl_termination_total1.Text), CInt(txt_termination_Black_Total.Text), CInt(txt_termination_Terminated_Total5.Text), CInt(lbl_termination_Terminated_Total8.Text), CInt(txt_terminated_Black_Total.Text))
            lbl_Blacks_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' lbl_Blacks_FisherExactTest
            Dim lbl_Blacks_FisherExactTest As New Label
            lbl_Blacks_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_Blacks_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Blacks_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Blacks_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Row 6: 23 + 22 * 6 = 155, beside the fixed Fisher cells at 156.
            lbl_Blacks_FisherExactTest.Location = New System.Drawing.Point(x_emp_total + x_incr * 5, x_ato_h4_offset + y_ato_h4_offset * 6)
            lbl_Blacks_FisherExactTest.Name = "lbl_Blacks_FisherExactTest"
            lbl_Blacks_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_Blacks_FisherExactTest.TabIndex = 400
            ' This call reads lbl_Blacks_ImpctRatio.Text and lbl_Blacks_StdDev.Text, so it must
            ' stay after both are set. Unlike the deviation call, it takes total employees but not
            ' total terminations. The trailing False is passed the same way for every race.
            lbl_Blacks_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(CInt(lbl_totalemployee.Text), CInt(lbl_termination_total1.Text), CInt(txt_termination_Black_Total.Text), CInt(lbl_termination_Terminated_Total8.Text), CInt(txt_terminated_Black_Total.Text), lbl_Blacks_ImpctRatio.Text, lbl_Blacks_StdDev.Text, False)
            lbl_Blacks_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' lbl_Hisp_terminationpercentage
            Dim lbl_Hisp_terminationpercentage As New Label
            lbl_Hisp_terminationpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_Hisp_terminationpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hisp_terminationpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hisp_terminationpercentage.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The H result cells use k = 6, so all five sit at x 749, at y 67, 89, 111, 133 and
            ' 155.
            lbl_Hisp_terminationpercentage.Location = New System.Drawing.Point(x_emp_total + x_incr * 6, x_ato_h4_offset + y_ato_h4_offset * 2)
            lbl_Hisp_terminationpercentage.Name = "lbl_Hisp_terminationpercentage"
            lbl_Hisp_terminationpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_Hisp_terminationpercentage.TabIndex = 285
            lbl_Hisp_terminationpercentage.Text = ""
            lbl_Hisp_terminationpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' lbl_Hisp_Rt
            Dim lbl_Hisp_Rt As New Label
            lbl_Hisp_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_Hisp_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hisp_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hisp_Rt.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Hisp_Rt.Location = New System.Drawing.Point(x_emp_total + x_incr * 6, x_ato_h4_offset + y_ato_h4_offset * 3)
            lbl_Hisp_Rt.Name = "lbl_Hisp_Rt"
            lbl_Hisp_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_Hisp_Rt.TabIndex = 289
            ' Employees first, terminations second, the same argument order as the first race's
            ' rate call.
            lbl_Hisp_Rt.Text = AAPFunctions.RateofSubmission(CInt(txt_termination_Hisp_Total.Text), CInt(txt_terminated_Hisp_Total.Text))
            lbl_Hisp_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' lbl_Hisp_ImpctRatio
            Dim lbl_Hisp_ImpctRatio As New Label
            lbl_Hisp_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_Hisp_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hisp_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hisp_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Hisp_ImpctRatio.Location = New System.Drawing.Point(x_emp_total + x_incr * 6, x_ato_h4_offset + y_ato_h4_offset * 4)
            lbl_Hisp_ImpctRatio.Name = "lbl_Hisp_ImpctRatio"
            lbl_Hisp_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_Hisp_ImpctRatio.TabIndex = 294
            ' The reference arguments, non-minority employees and non-minority terminations, are
            ' the same two labels for every race; only the race's own pair changes. Each race
            ' column therefore reads only its own boxes and the shared reference cells.
            lbl_Hisp_ImpctRatio.Text = AAPFunctions.ImpactRatio(CInt(lbl_termination_total1.Text), CInt(txt_termination_Hisp_Total.Text), CInt(lbl_termination_Terminated_Total8.Text), CInt(txt_terminated_Hisp_Total.Text))
            lbl_Hisp_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_Hisp_ImpctRatio.TextChanged, New System.EventHandler(AddressOf Change_Color_TextChanged)


            ' lbl_Hisp_StdDev
            Dim lbl_Hisp_StdDev As New Label
            lbl_Hisp_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_Hisp_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hisp_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hisp_StdDev.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Hisp_StdDev.Location = New System.Drawing.Point(x_emp_total + x_incr * 6, x_ato_h4_offset + y_ato_h4_offset * 5)
            lbl_Hisp_StdDev.Name = "lbl_Hisp_StdDev"
            lbl_Hisp_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_Hisp_StdDev.TabIndex = 295
            ' Only the deviation calls read both Total-column cells: total employees from
            ' lbl_totalemployee and total terminations from txt_termination_Terminated_Total5. The
            ' ratio calls read neither, and the Fisher calls read total employees only.
            lbl_Hisp_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(CInt(lbl_totalemployee.Text), CInt(lbl_termination_total1.Text), CInt(txt_termination_Hisp_Total.Text), CInt(txt_termination_Terminated_Total5.Text), CInt(lbl_termination_Terminated_Total8.Text), CInt(txt_terminated_Hisp_Total.Text))
            lbl_Hisp_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' lbl_Hisp_FisherExactTest
            Dim lbl_Hisp_FisherExactTest As New Label
            lbl_Hisp_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_Hisp_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hisp_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hisp_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Hisp_FisherExactTest.Location = New System.Drawing.Point(x_emp_total + x_incr * 6, x_ato_h4_offset + y_ato_h4_offset * 6)
            lbl_Hisp_FisherExactTest.Name = "lbl_Hisp_FisherExactTest"
            lbl_Hisp_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_Hisp_FisherExactTest.TabIndex = 400
            ' Same dependency as the first race: this reads the H ratio and deviation labels set
            ' just above, so those two lines must come first.
            lbl_Hisp_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(CInt(lbl_totalemployee.Text), CInt(lbl_termination_total1.Text), CInt(txt_termination_Hisp_Total.Text), CInt(lbl_termination_Terminated_Total8.Text), CInt(txt_terminated_Hisp_Total.Text), lbl_Hisp_ImpctRatio.Text, lbl_Hisp_StdDev.Text, False)
            lbl_Hisp_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter


            ' lbl_AsianPI_terminationpercentage
            Dim lbl_AsianPI_terminationpercentage As New Label
            lbl_AsianPI_terminationpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_AsianPI_terminationpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_AsianPI_terminationpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_AsianPI_terminationpercentage.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The A result cells use k = 7, so all five sit at x 821.
            lbl_AsianPI_terminationpercentage.Location = New System.Drawing.Point(x_emp_total + x_incr * 7, x_ato_h4_offset + y_ato_h4_offset * 2)
            lbl_AsianPI_terminationpercentage.Name = "lbl_AsianPI_terminationpercentage"
            lbl_AsianPI_terminationpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_AsianPI_terminationpercentage.TabIndex = 285
            lbl_AsianPI_terminationpercentage.Text = ""
            lbl_AsianPI_terminationpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' lbl_AsianPI_Rt
            Dim lbl_AsianPI_Rt As New Label
            lbl_AsianPI_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_AsianPI_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_AsianPI_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_AsianPI_Rt.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_AsianPI_Rt.Location = New System.Drawing.Point(x_emp_total + x_incr * 7, x_ato_h4_offset + y_ato_h4_offset * 3)
            lbl_AsianPI_Rt.Name = "lbl_AsianPI_Rt"
            lbl_AsianPI_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_AsianPI_Rt.TabIndex = 289
            ' CInt also throws OverflowException for a whole number outside the Integer range. A
            ' count column holding such a value ends the build the same way an empty one does,
            ' before the tab reaches pnlMain.
            lbl_AsianPI_Rt.Text = AAPFunctions.RateofSubmission(CInt(txt_termination_AsianPI_Total.Text), CInt(txt_terminated_AsianPI_Total.Text))
            lbl_AsianPI_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' lbl_AsianPI_ImpctRatio
            Dim lbl_AsianPI_ImpctRatio As New Label
            lbl_AsianPI_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_AsianPI_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_AsianPI_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_AsianPI_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_AsianPI_ImpctRatio.Location = New System.Drawing.Point(x_emp_total + x_incr * 7, x_ato_h4_offset + y_ato_h4_offset * 4)
            lbl_AsianPI_ImpctRatio.Name = "lbl_AsianPI_ImpctRatio"
            lbl_AsianPI_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_AsianPI_ImpctRatio.TabIndex = 294
            ' A bad value in one race's boxes changes no other race's results, because each column
            ' reads only its own pair and the shared reference labels. It still stops the whole
            ' build, since any throw leaves the Try.
            lbl_AsianPI_ImpctRatio.Text = AAPFunctions.ImpactRatio(CInt(lbl_termination_total1.Text), CInt(txt_termination_AsianPI_Total.Text), CInt(lbl_termination_Terminated_Total8.Text), CInt(txt_terminated_AsianPI_Total.Text))
            lbl_AsianPI_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_AsianPI_ImpctRatio.TextChanged, New System.EventHandler(AddressOf Change_Color_TextChanged)


            ' lbl_AsianPI_StdDev
            Dim lbl_AsianPI_StdDev As New Label
            lbl_AsianPI_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_AsianPI_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_AsianPI_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_AsianPI_StdDev.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_AsianPI_StdDev.Location = New System.Drawing.Point(x_emp_total + x_incr * 7, x_ato_h4_offset + y_ato_h4_offset * 5)
            lbl_AsianPI_StdDev.Name = "lbl_AsianPI_StdDev"
            lbl_AsianPI_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_AsianPI_StdDev.TabIndex = 295
            ' Labels cannot take focus, so the shared TabIndex values among the result labels
            ' (285, 289, 294, 295 and 400 in every race column) do not affect where the Tab key
            ' goes.
            lbl_AsianPI_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(CInt(lbl_totalemployee.Text), CInt(lbl_termination_total1.Text), CInt(txt_termination_AsianPI_Total.Text), CInt(txt_termination_Terminated_Total5.Text), CInt(lbl_termination_Terminated_Total8.Text), CInt(txt_terminated_AsianPI_Total.Text))
            lbl_AsianPI_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' lbl_AsianPI_FisherExactTest
            Dim lbl_AsianPI_FisherExactTest As New Label
            lbl_AsianPI_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_AsianPI_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_AsianPI_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_AsianPI_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_AsianPI_FisherExactTest.Location = New System.Drawing.Point(x_emp_total + x_incr * 7, x_ato_h4_offset + y_ato_h4_offset * 6)
            lbl_AsianPI_FisherExactTest.Name = "lbl_AsianPI_FisherExactTest"
            lbl_AsianPI_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_AsianPI_FisherExactTest.TabIndex = 400
            ' The eight arguments are total employees, non-minority employees, A employees,
            ' non-minority terminations, A terminations, the A ratio text, the A deviation text
            ' and False. The same layout is used for every race.
            lbl_AsianPI_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(CInt(lbl_totalemployee.Text), CInt(lbl_termination_total1.Text), CInt(txt_termination_AsianPI_Total.Text), CInt(lbl_termination_Terminated_Total8.Text), CInt(txt_terminated_AsianPI_Total.Text), lbl_AsianPI_ImpctRatio.Text, lbl_AsianPI_StdDev.Text, False)
            lbl_AsianPI_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' lbl_NativeHawaiian_terminationpercentage
            Dim lbl_NativeHawaiian_terminationpercentage As New Label
            lbl_NativeHawaiian_terminationpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_terminationpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_terminationpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_terminationpercentage.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The P result cells use k = 8, so all five sit at x 893.
            lbl_NativeHawaiian_terminationpercentage.Location = New System.Drawing.Point(x_emp_total + x_incr * 8, x_ato_h4_offset + y_ato_h4_offset * 2)
            lbl_NativeHawaiian_terminationpercentage.Name = "lbl_NativeHawaiian_terminationpercentage"
            lbl_NativeHawaiian_terminationpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_terminationpercentage.TabIndex = 285
            lbl_NativeHawaiian_terminationpercentage.Text = ""
            lbl_NativeHawaiian_terminationpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' lbl_NativeHawaiian_Rt
            Dim lbl_NativeHawaiian_Rt As New Label
            lbl_NativeHawaiian_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_Rt.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NativeHawaiian_Rt.Location = New System.Drawing.Point(x_emp_total + x_incr * 8, x_ato_h4_offset + y_ato_h4_offset * 3)
            lbl_NativeHawaiian_Rt.Name = "lbl_NativeHawaiian_Rt"
            lbl_NativeHawaiian_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_Rt.TabIndex = 289
            ' Rate for the P column, from its employee box and termination box in that order.
            lbl_NativeHawaiian_Rt.Text = AAPFunctions.RateofSubmission(CInt(txt_termination_NativeH_Total.Text), CInt(txt_terminated_NativeH_Total.Text))
            lbl_NativeHawaiian_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' lbl_NativeHawaiian_ImpctRatio
            Dim lbl_NativeHawaiian_ImpctRatio As New Label
            lbl_NativeHawaiian_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NativeHawaiian_ImpctRatio.Location = New System.Drawing.Point(x_emp_total + x_incr * 8, x_ato_h4_offset + y_ato_h4_offset * 4)
            lbl_NativeHawaiian_ImpctRatio.Name = "lbl_NativeHawaiian_ImpctRatio"
            lbl_NativeHawaiian_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_ImpctRatio.TabIndex = 294
            lbl_NativeHawaiian_ImpctRatio.Text = AAPFunctions.ImpactRatio(CInt(lbl_termination_total1.Text), CInt(txt_termination_NativeH_Total.Text), CInt(lbl_termination_Terminated_Total8.Text), CInt(txt_terminated_NativeH_Total.Text))
            lbl_NativeHawaiian_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_NativeHawaiian_ImpctRatio.TextChanged, New System.EventHandler(AddressOf Change_Color_TextChanged)


            ' lbl_NativeHawaiian_StdDev
            Dim lbl_NativeHawaiian_StdDev As New Label
            lbl_NativeHawaiian_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_StdDev.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NativeHawaiian_StdDev.Location = New System.Drawing.Point(x_emp_total + x_incr * 8, x_ato_h4_offset + y_ato_h4_offset * 5)
            lbl_NativeHawaiian_StdDev.Name = "lbl_NativeHawaiian_StdDev"
            lbl_NativeHawaiian_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_StdDev.TabIndex = 295
            ' Like the other races' deviation calls, this needs total terminations, so an empty
            ' Total termination box stops the build here if it has not already stopped earlier.
            lbl_NativeHawaiian_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(CInt(lbl_totalemployee.Text), CInt(lbl_termination_total1.Text), CInt(txt_termination_NativeH_Total.Text), CInt(txt_termination_Terminated_Total5.Text), CInt(lbl_termination_Terminated_Total8.Text), CInt(txt_terminated_NativeH_Total.Text))
            lbl_NativeHawaiian_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' lbl_NativeHawaiian_FisherExactTest
            Dim lbl_NativeHawaiian_FisherExactTest As New Label
            lbl_NativeHawaiian_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NativeHawaiian_FisherExactTest.Location = New System.Drawing.Point(x_emp_total + x_incr * 8, x_ato_h4_offset + y_ato_h4_offset * 6)
            lbl_NativeHawaiian_FisherExactTest.Name = "lbl_NativeHawaiian_FisherExactTest"
            lbl_NativeHawaiian_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_FisherExactTest.TabIndex = 400
            ' Reads the P ratio and deviation labels set on the lines above.
            lbl_NativeHawaiian_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(CInt(lbl_totalemployee.Text), CInt(lbl_termination_total1.Text), CInt(txt_termination_NativeH_Total.Text), CInt(lbl_termination_Terminated_Total8.Text), CInt(txt_terminated_NativeH_Total.Text), lbl_NativeHawaiian_ImpctRatio.Text, lbl_NativeHawaiian_StdDev.Text, False)
            lbl_NativeHawaiian_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' lbl_Native_terminationpercentage
            Dim lbl_Native_terminationpercentage As New Label
            lbl_Native_terminationpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_terminationpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_terminationpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_terminationpercentage.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The N result cells use k = 9, so all five sit at x 965.
            lbl_Native_terminationpercentage.Location = New System.Drawing.Point(x_emp_total + x_incr * 9, x_ato_h4_offset + y_ato_h4_offset * 2)
            lbl_Native_terminationpercentage.Name = "lbl_Native_terminationpercentage"
            lbl_Native_terminationpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_Native_terminationpercentage.TabIndex = 285
            lbl_Native_terminationpercentage.Text = ""
            lbl_Native_terminationpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' lbl_Native_Rt
            Dim lbl_Native_Rt As New Label
            lbl_Native_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_Rt.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Native_Rt.Location = New System.Drawing.Point(x_emp_total + x_incr * 9, x_ato_h4_offset + y_ato_h4_offset * 3)
            lbl_Native_Rt.Name = "lbl_Native_Rt"
            lbl_Native_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_Native_Rt.TabIndex = 289
            ' Rate for the N column; N employees first, N terminations second.
            lbl_Native_Rt.Text = AAPFunctions.RateofSubmission(CInt(txt_termination_Native_Total.Text), CInt(txt_terminated_Native_Total.Text))
            lbl_Native_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter


            ' lbl_Native_ImpctRatio
            Dim lbl_Native_ImpctRatio As New Label
            lbl_Native_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Native_ImpctRatio.Location = New System.Drawing.Point(x_emp_total + x_incr * 9, x_ato_h4_offset + y_ato_h4_offset * 4)
            lbl_Native_ImpctRatio.Name = "lbl_Native_ImpctRatio"
            lbl_Native_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_Native_ImpctRatio.TabIndex = 294
            ' Impact ratio for N against the non-minority reference. Its TextChanged handler is
            ' attached on the next line, after this first text is set.
            lbl_Native_ImpctRatio.Text = AAPFunctions.ImpactRatio(CInt(lbl_termination_total1.Text), CInt(txt_termination_Native_Total.Text), CInt(lbl_termination_Terminated_Total8.Text), CInt(txt_terminated_Native_Total.Text))
            lbl_Native_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_Native_ImpctRatio.TextChanged, New System.EventHandler(AddressOf Change_Color_TextChanged)

            ' lbl_Native_StdDev
            Dim lbl_Native_StdDev As New Label
            lbl_Native_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_StdDev.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Native_StdDev.Location = New System.Drawing.Point(x_emp_total + x_incr * 9, x_ato_h4_offset + y_ato_h4_offset * 5)
            lbl_Native_StdDev.Name = "lbl_Native_StdDev"
            lbl_Native_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_Native_StdDev.TabIndex = 295
            lbl_Native_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(CInt(lbl_totalemployee.Text), CInt(lbl_termination_total1.Text), CInt(txt_termination_Native_Total.Text), CInt(txt_termination_Terminated_Total5.Text), CInt(lbl_termination_Terminated_Total8.Text), CInt(txt_terminated_Native_Total.Text))
            lbl_Native_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' lbl_Native_FisherExactTest
            Dim lbl_Native_FisherExactTest As New Label
            lbl_Native_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Native_FisherExactTest.Location = New System.Drawing.Point(x_emp_total + x_incr * 9, x_ato_h4_offset + y_ato_h4_offset * 6)
            lbl_Native_FisherExactTest.Name = "lbl_Native_FisherExactTest"
            lbl_Native_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_Native_FisherExactTest.TabIndex = 400
            ' N Fisher, from the N ratio and deviation labels set just above.
            lbl_Native_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(CInt(lbl_totalemployee.Text), CInt(lbl_termination_total1.Text), CInt(txt_termination_Native_Total.Text), CInt(lbl_termination_Terminated_Total8.Text), CInt(txt_terminated_Native_Total.Text), lbl_Native_ImpctRatio.Text, lbl_Native_StdDev.Text, False)
            lbl_Native_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' lbl_TwoorMore_terminationpercentage
            Dim lbl_TwoorMore_terminationpercentage As New Label
            lbl_TwoorMore_terminationpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_TwoorMore_terminationpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_TwoorMore_terminationpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_TwoorMore_terminationpercentage.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The T result cells use k = 10, so all five sit at x 1037. They are the right-most
            ' cells on the panel and end at 1093.
            lbl_TwoorMore_terminationpercentage.Location = New System.Drawing.Point(x_emp_total + x_incr * 10, x_ato_h4_offset + y_ato_h4_offset * 2)
            lbl_TwoorMore_terminationpercentage.Name = "lbl_TwoorMore_terminationpercentage"
            lbl_TwoorMore_terminationpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_TwoorMore_terminationpercentage.TabIndex = 285
            lbl_TwoorMore_terminationpercentage.Text = ""
            lbl_TwoorMore_terminationpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' lbl_TwoorMore_Rt
            Dim lbl_TwoorMore_Rt As New Label
            lbl_TwoorMore_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_TwoorMore_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_TwoorMore_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_TwoorMore_Rt.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_TwoorMore_Rt.Location = New System.Drawing.Point(x_emp_total + x_incr * 10, x_ato_h4_offset + y_ato_h4_offset * 3)
            lbl_TwoorMore_Rt.Name = "lbl_TwoorMore_Rt"
            lbl_TwoorMore_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_TwoorMore_Rt.TabIndex = 289
            ' Last race rate. After the T column, every race cell and every count cell has been
            ' given its text, and the build moves on to the container controls.
            lbl_TwoorMore_Rt.Text = AAPFunctions.RateofSubmission(CInt(txt_termination_TwoorMore_Total.Text), CInt(txt_terminated_TwoorMore_Total.Text))
            lbl_TwoorMore_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' lbl_TwoorMore_ImpctRatio
            Dim lbl_TwoorMore_ImpctRatio As New Label
            lbl_TwoorMore_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_TwoorMore_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_TwoorMore_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_TwoorMore_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_TwoorMore_ImpctRatio.Location = New System.Drawing.Point(x_emp_total + x_incr * 10, x_ato_h4_offset + y_ato_h4_offset * 4)
            lbl_TwoorMore_ImpctRatio.Name = "lbl_TwoorMore_ImpctRatio"
            lbl_TwoorMore_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_TwoorMore_ImpctRatio.TabIndex = 294
            ' Last race impact ratio. The Change_Color calls after Update_row cover this label's
            ' starting value as well.
            lbl_TwoorMore_ImpctRatio.Text = AAPFunctions.ImpactRatio(CInt(lbl_termination_total1.Text), CInt(txt_termination_TwoorMore_Total.Text), CInt(lbl_termination_Terminated_Total8.Text), CInt(txt_terminated_TwoorMore_Total.Text))
            lbl_TwoorMore_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_TwoorMore_ImpctRatio.TextChanged, New System.EventHandler(AddressOf Change_Color_TextChanged)


            ' lbl_TwoorMore_StdDev
            Dim lbl_TwoorMore_StdDev As New Label
            lbl_TwoorMore_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_TwoorMore_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_TwoorMore_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_TwoorMore_StdDev.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_TwoorMore_StdDev.Location = New System.Drawing.Point(x_emp_total + x_incr * 10, x_ato_h4_offset + y_ato_h4_offset * 5)
            lbl_TwoorMore_StdDev.Name = "lbl_TwoorMore_StdDev"
            lbl_TwoorMore_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_TwoorMore_StdDev.TabIndex = 295
            lbl_TwoorMore_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(CInt(lbl_totalemployee.Text), CInt(lbl_termination_total1.Text), CInt(txt_termination_TwoorMore_Total.Text), CInt(txt_termination_Terminated_Total5.Text), CInt(lbl_termination_Terminated_Total8.Text), CInt(txt_terminated_TwoorMore_Total.Text))
            lbl_TwoorMore_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' lbl_TwoorMore_FisherExactTest
            Dim lbl_TwoorMore_FisherExactTest As New Label
            lbl_TwoorMore_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_TwoorMore_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_TwoorMore_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_TwoorMore_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_TwoorMore_FisherExactTest.Location = New System.Drawing.Point(x_emp_total + x_incr * 10, x_ato_h4_offset + y_ato_h4_offset * 6)
            lbl_TwoorMore_FisherExactTest.Name = "lbl_TwoorMore_FisherExactTest"
            lbl_TwoorMore_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_TwoorMore_FisherExactTest.TabIndex = 400
            ' Last race Fisher computed with FisherExactProbabilityTest. The termination variant
            ' near the end recomputes it once the tab is on pnlMain.
            lbl_TwoorMore_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(CInt(lbl_totalemployee.Text), CInt(lbl_termination_total1.Text), CInt(txt_termination_TwoorMore_Total.Text), CInt(lbl_termination_Terminated_Total8.Text), CInt(txt_terminated_TwoorMore_Total.Text), lbl_TwoorMore_ImpctRatio.Text, lbl_TwoorMore_StdDev.Text, False)
            lbl_TwoorMore_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter


            'TabControlD
            TabControlD.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
            TabControlD.CanReorderTabs = True
            TabControlD.ColorScheme.TabBackground = System.Drawing.Color.White
            ' The colour scheme is set property by property on each new TabControlD, so changing
            ' the look of the job-group tabs means changing these lines.
            TabControlD.ColorScheme.TabBackground2 = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(215, Byte), Integer))
            TabControlD.ColorScheme.TabBorder = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
            ' Every item background and border colour, in normal, hot and selected states, is set
            ' to Transparent. Only the selected text colour is given a value, Black.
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
            ' The panel border uses the same FromArgb colour as TabBorder above and as the panel
            ' style's BorderColor below.
            TabControlD.ColorScheme.TabPanelBorder = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
            ' The panel is added before its own properties are set. It is linked to objTabItem
            ' both ways: through TabItem at 1384 and through AttachedControl at 1390.
            TabControlD.Controls.Add(TabControlPanelD)
            ' Tab fonts are fixed at 8.25 pt. Unlike the row and column captions, they do not
            ' scale with Frm_MDI.CurrentFactorX.
            TabControlD.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Every control built here gets the Name "TabControlD", so control names on pnlMain do
            ' not tell job groups apart. The item's name, built from the job group code, is the
            ' one that differs.
            TabControlD.Name = "TabControlD"
            ' Must run before 1391, which builds the item name from this text. A null code leaves
            ' Text empty, so every such tab gets the item name "TabItemD"; equal codes also
            ' produce equal item names.
            If Not IsDBNull(DRTermination("JobGroupCode")) Then
                TabControlD.Text = CStr(DRTermination("JobGroupCode"))
            End If
            ' Selected header text is Bold at the same fixed 8.25 pt as the regular tab font.
            TabControlD.SelectedTabFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Index 0 refers to the single TabItem this method adds to the control.
            TabControlD.SelectedTabIndex = 0
            ' 229 is the 25-pixel tab strip (the panel starts at y 25) plus the 204-pixel panel.
            ' The stacking at 1386 depends on this Height.
            TabControlD.Size = New System.Drawing.Size(1100, 229)
            TabControlD.Style = DevComponents.DotNetBar.eTabStripStyle.OneNote
            TabControlD.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
            ' Each job group gets its own TabControl holding one item, rather than a tab in a
            ' shared control.
            TabControlD.Tabs.Add(objTabItem)
            TabControlD.TabScrollAutoRepeat = True
            '
            'TabControlPanelD
            '
            TabControlPanelD.Anchor = System.Windows.Forms.AnchorStyles.Top
            TabControlPanelD.AntiAlias = True
            ' The order of these Add calls fixes the panel's child order. WinForms uses that order
            ' to break TabIndex ties, so reordering these lines changes where focus goes between
            ' cells that share an index.
            TabControlPanelD.Controls.Add(l_LblTotalforTotalTermination)
            TabControlPanelD.Controls.Add(l_LblTotalforMaleTermination)
            TabControlPanelD.Controls.Add(l_LblTotalforFemaleTermination)
            TabControlPanelD.Controls.Add(l_LblTotalforNonMinorityTermination)
            TabControlPanelD.Controls.Add(l_LblTotalforminorityTermination)
            TabControlPanelD.Controls.Add(lblno_of_employee)
            TabControlPanelD.Controls.Add(lblNo_of_termination)
            TabControlPanelD.Controls.Add(lbl_terminationpool_main)
            TabControlPanelD.Controls.Add(lbl_total_rateoftermination_main)
            TabControlPanelD.Controls.Add(lblImpactRatio)
            TabControlPanelD.Controls.Add(lblnumberofstandarddeviation)
            TabControlPanelD.Controls.Add(lbl_totalemployee)
            TabControlPanelD.Controls.Add(lbl_termination_total)
            TabControlPanelD.Controls.Add(lbl_termination_Terminated_Total)
            TabControlPanelD.Controls.Add(lbl_termination_total1)
            TabControlPanelD.Controls.Add(lbl_termination_Terminated_Total1)
            TabControlPanelD.Controls.Add(txt_termination_Terminated_Total5)
            TabControlPanelD.Controls.Add(lbl_termination_Terminated_Total6)
            TabControlPanelD.Controls.Add(txt_termination_Terminated_Total7)
            TabControlPanelD.Controls.Add(lbl_termination_Terminated_Total8)
            TabControlPanelD.Controls.Add(txt_termination_minority_terminated)
            TabControlPanelD.Controls.Add(lbl_male_terminationpercentage)
            TabControlPanelD.Controls.Add(lbl_female_terminationpercentage)
            TabControlPanelD.Controls.Add(lbl_nonminority_terminationpercentage)
            TabControlPanelD.Controls.Add(lbl_minority_terminationpercentage)
            TabControlPanelD.Controls.Add(lbl_total_rateoftermination)
            TabControlPanelD.Controls.Add(lbl_male_rateoftermination)
            TabControlPanelD.Controls.Add(lbl_female_rateoftermination)
            TabControlPanelD.Controls.Add(lbl_nonminority_rateoftermination)
            TabControlPanelD.Controls.Add(lbl_minority_rateoftermination)
            TabControlPanelD.Controls.Add(lbl_impact_ratio)
            TabControlPanelD.Controls.Add(lbl_total_terminated_rateoftermination)
            TabControlPanelD.Controls.Add(lbl_impact_ratiochk)
            TabControlPanelD.Controls.Add(lbl_total_terminated_rateoftermination4)
            ' The Fisher and note captions are added here, next to the Fisher cells and the note
            ' box, rather than with the other row captions above.
            TabControlPanelD.Controls.Add(lblFisherExactTest)
            TabControlPanelD.Controls.Add(lblNote)
            TabControlPanelD.Controls.Add(lbl_total_terminated_rateoftermination1)
            TabControlPanelD.Controls.Add(lbl_total_terminated_rateoftermination2)
            TabControlPanelD.Controls.Add(txt_Note)
            ' The race header letters are added only after every fixed-column cell and the note
            ' box. Each race's cells then follow as one group.
            TabControlPanelD.Controls.Add(LabelBlacks)
            TabControlPanelD.Controls.Add(LabelHisp)
            TabControlPanelD.Controls.Add(LabelAsianPI)
            TabControlPanelD.Controls.Add(LabelNativeHawaiian)
            TabControlPanelD.Controls.Add(LabelNative)
            TabControlPanelD.Controls.Add(LabelTwoorMore)
            ' Each race contributes seven children in the same order: employee box, termination
            ' box, then its pool percentage, rate, ratio, deviation and Fisher labels.
            TabControlPanelD.Controls.Add(txt_termination_Black_Total)
            TabControlPanelD.Controls.Add(txt_terminated_Black_Total)
            TabControlPanelD.Controls.Add(lbl_Blacks_terminationpercentage)
            TabControlPanelD.Controls.Add(lbl_Blacks_Rt)
            TabControlPanelD.Controls.Add(lbl_Blacks_ImpctRatio)
            TabControlPanelD.Controls.Add(lbl_Blacks_StdDev)
            TabControlPanelD.Controls.Add(lbl_Blacks_FisherExactTest)
            TabControlPanelD.Controls.Add(txt_termination_Hisp_Total)
            TabControlPanelD.Controls.Add(txt_terminated_Hisp_Total)
            TabControlPanelD.Controls.Add(lbl_Hisp_terminationpercentage)
            TabControlPanelD.Controls.Add(lbl_Hisp_Rt)
            TabControlPanelD.Controls.Add(lbl_Hisp_ImpctRatio)
            TabControlPanelD.Controls.Add(lbl_Hisp_StdDev)
            TabControlPanelD.Controls.Add(lbl_Hisp_FisherExactTest)
            TabControlPanelD.Controls.Add(txt_termination_AsianPI_Total)
            TabControlPanelD.Controls.Add(txt_terminated_AsianPI_Total)
            TabControlPanelD.Controls.Add(lbl_AsianPI_terminationpercentage)
            TabControlPanelD.Controls.Add(lbl_AsianPI_Rt)
            TabControlPanelD.Controls.Add(lbl_AsianPI_ImpctRatio)
            TabControlPanelD.Controls.Add(lbl_AsianPI_StdDev)
            TabControlPanelD.Controls.Add(lbl_AsianPI_FisherExactTest)
            TabControlPanelD.Controls.Add(txt_termination_NativeH_Total)
            TabControlPanelD.Controls.Add(txt_terminated_NativeH_Total)
            TabControlPanelD.Controls.Add(lbl_NativeHawaiian_terminationpercentage)
            TabControlPanelD.Controls.Add(lbl_NativeHawaiian_Rt)
            TabControlPanelD.Controls.Add(lbl_NativeHawaiian_ImpctRatio)
            TabControlPanelD.Controls.Add(lbl_NativeHawaiian_StdDev)
            TabControlPanelD.Controls.Add(lbl_NativeHawaiian_FisherExactTest)
            TabControlPanelD.Controls.Add(txt_termination_Native_Total)
            TabControlPanelD.Controls.Add(txt_terminated_Native_Total)
            TabControlPanelD.Controls.Add(lbl_Native_terminationpercentage)
            TabControlPanelD.Controls.Add(lbl_Native_Rt)
            TabControlPanelD.Controls.Add(lbl_Native_ImpctRatio)
            TabControlPanelD.Controls.Add(lbl_Native_StdDev)
            TabControlPanelD.Controls.Add(lbl_Native_FisherExactTest)
            TabControlPanelD.Controls.Add(txt_termination_TwoorMore_Total)
            TabControlPanelD.Controls.Add(txt_terminated_TwoorMore_Total)
            TabControlPanelD.Controls.Add(lbl_TwoorMore_terminationpercentage)
            TabControlPanelD.Controls.Add(lbl_TwoorMore_Rt)
            TabControlPanelD.Controls.Add(lbl_TwoorMore_ImpctRatio)
            TabControlPanelD.Controls.Add(lbl_TwoorMore_StdDev)
            TabControlPanelD.Controls.Add(lbl_TwoorMore_FisherExactTest)
            ' DockPadding.All = 1 gives one pixel of padding on every side of the panel.
            TabControlPanelD.DockPadding.All = 1
            TabControlPanelD.Location = New System.Drawing.Point(0, 25)
            TabControlPanelD.Name = "TabControlPanelD"
            ' In a 1100 x 204 panel, the lowest cell (the note box at y 177, height 18) ends at
            ' 195, and the right-most race cells end at 1093, so the whole grid fits inside.
            TabControlPanelD.Size = New System.Drawing.Size(1100, 204)

            TabControlPanelD.Style.Alignment = System.Drawing.StringAlignment.Center
            ' A two-colour background drawn at GradientAngle 90. The Transparent captions show
            ' this gradient, while the opaque result cells cover it.
            TabControlPanelD.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
            TabControlPanelD.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(238, Byte), Integer))
            TabControlPanelD.Style.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.Tile
            TabControlPanelD.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            TabControlPanelD.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
            ' The border is drawn on the left, right and bottom only. The panel's top edge is
            ' where it meets the tab strip at y 25.
            TabControlPanelD.Style.BorderSide = CType(DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right Or DevComponents.DotNetBar.eBorderSide.Bottom, DevComponents.DotNetBar.eBorderSide)
            TabControlPanelD.Style.ForeColor.ColorSchemePart = CType(36, DevComponents.DotNetBar.eColorSchemePart)
            TabControlPanelD.Style.GradientAngle = 90
            TabControlPanelD.StyleMouseDown.Alignment = System.Drawing.StringAlignment.Center
            TabControlPanelD.StyleMouseDown.ForeColor.ColorSchemePart = CType(33, DevComponents.DotNetBar.eColorSchemePart)
            TabControlPanelD.TabItem = objTabItem
            ' Stacks each new tab under the last control in pnlMain.Controls. That control's
            ' bottom is Top + Height, and the -1 overlaps the two borders by one pixel. For
            ' example, a first tab at Top 0 with Height 229 puts the next one at 228. An empty
            ' pnlMain puts the first tab at y 0.
            If pnlMain.Controls.Count > 0 Then
                ' Both branches use x 10; only y depends on what pnlMain already holds. Only the
                ' last child is read, so tabs stack only while each one is appended in turn and
                ' nothing else is added to pnlMain in between. A third tab lands at 228 + 229 - 1
                ' = 456.
                TabControlD.Location = New System.Drawing.Point(10, pnlMain.Controls(pnlMain.Controls.Count - 1).Top + pnlMain.Controls(pnlMain.Controls.Count - 1).Height - 1)
            Else
                TabControlD.Location = New System.Drawing.Point(10, 0)
            End If
            objTabItem.AttachedControl = TabControlPanelD
            ' The item name comes from the job group code, not from strName; strName is used only
            ' as the caption.
            objTabItem.Name = "TabItemD" & TabControlD.Text
            ' Header caption. strName is ByRef but is only read here, never assigned.
            objTabItem.Text = strName
            ' From here on the tab is visible on pnlMain. Any later throw (in the calculation
            ' calls, Update_row or the CInt conversions below) leaves it there while the method
            ' returns Nothing.
            pnlMain.Controls.Add(TabControlD)

            ' EndInit runs after pnlMain.Controls.Add, so the control is already parented to
            ' pnlMain when its initialisation window closes.
            CType(TabControlD, System.ComponentModel.ISupportInitialize).EndInit()

            ' The calculation calls run in this order once the tab is on pnlMain. This one is
            ' handed the race employee boxes (row y 23) and the total terminations box, but no
            ' race termination boxes.
            Calculate_Percentage_of_Termition_Pool(lbl_totalemployee, lbl_termination_total, lbl_termination_Terminated_Total, lbl_termination_total1, lbl_termination_Terminated_Total1, txt_termination_Terminated_Total5, lbl_male_terminationpercentage, lbl_female_terminationpercentage, lbl_nonminority_terminationpercentage, lbl_minority_terminationpercentage, lbl_Blacks_terminationpercentage, lbl_Hisp_terminationpercentage, lbl_AsianPI_terminationpercentage, lbl_NativeHawaiian_terminationpercentage, lbl_Native_terminationpercentage, lbl_TwoorMore_terminationpercentage, txt_termination_Black_Total, txt_termination_Hisp_Total, txt_termination_AsianPI_Total, txt_termination_NativeH_Total, txt_termination_Native_Total, txt_termination_TwoorMore_Total)

            ' Receives every fixed count cell and the five fixed rate labels, then for each race
            ' the employee box, termination box and rate label, grouped in threes. The race rate
            ' labels already hold text from RateofSubmission, so what they show afterwards is
            ' whatever this call leaves in them.
            Clalculate_Rate_OF_Termination(lbl_totalemployee, lbl_termination_total, lbl_termination_Terminated_Total, lbl_termination_total1, lbl_termination_Terminated_Total1, txt_termination_Terminated_Total5, lbl_termination_Terminated_Total6, txt_termination_Terminated_Total7, lbl_termination_Terminated_Total8, txt_termination_minority_terminated, lbl_total_rateoftermination, lbl_male_rateoftermination, lbl_female_rateoftermination, lbl_nonminority_rateoftermination, lbl_minority_rateoftermination, txt_termination_Black_Total, txt_terminated_Black_Total, lbl_Blacks_Rt, txt_termination_Hisp_Total, txt_terminated_Hisp_Total, lbl_Hisp_Rt, txt_termination_AsianPI_Total, txt_terminated_AsianPI_Total, lbl_AsianPI_Rt, txt_termination_NativeH_Total, txt_terminated_NativeH_Total, lbl_NativeHawaiian_Rt, txt_termination_Native_Total, txt_terminated_Native_Total, lbl_Native_Rt, txt_termination_TwoorMore_Total, txt_terminated_TwoorMore_Total, lbl_TwoorMore_Rt)

            ' The argument layout differs from the rate call. The two fixed impact-ratio labels
            ' come first, then the eight fixed counts without either total. After them come all
            ' six race employee boxes, then all six race termination boxes, then all six race
            ' ratio labels, each as a separate group. Those labels have TextChanged handlers, so
            ' any text this call changes runs Change_Color_TextChanged.
            Calculate_Four_By_Five_Ratio(lbl_impact_ratio, lbl_total_terminated_rateoftermination, lbl_termination_total, lbl_termination_Terminated_Total, lbl_termination_total1, lbl_termination_Terminated_Total1, lbl_termination_Terminated_Total6, txt_termination_Terminated_Total7, lbl_termination_Terminated_Total8, txt_termination_minority_terminated, txt_termination_Black_Total, txt_termination_Hisp_Total, txt_termination_AsianPI_Total, txt_termination_NativeH_Total, txt_termination_Native_Total, txt_termination_TwoorMore_Total, txt_terminated_Black_Total, txt_terminated_Hisp_Total, txt_terminated_AsianPI_Total, txt_terminated_NativeH_Total, txt_terminated_Native_Total, txt_terminated_TwoorMore_Total, lbl_Blacks_ImpctRatio, lbl_Hisp_ImpctRatio, lbl_AsianPI_ImpctRatio, lbl_NativeHawaiian_ImpctRatio, lbl_Native_ImpctRatio, lbl_TwoorMore_ImpctRatio)

            ' Receives the standard-deviation labels. The Fisher calls from 1416 on take no
            ' deviation text, unlike the calls at 899 to 1234.
            Calculate_Standard_deviation(lbl_totalemployee, lbl_termination_total, lbl_termination_Terminated_Total, lbl_termination_total1, lbl_termination_Terminated_Total1, txt_termination_Terminated_Total5, lbl_termination_Terminated_Total6, txt_termination_Terminated_Total7, lbl_termination_Terminated_Total8, txt_termination_minority_terminated, lbl_impact_ratiochk, lbl_total_terminated_rateoftermination4, txt_termination_Black_Total, txt_terminated_Black_Total, lbl_Blacks_StdDev, txt_termination_Hisp_Total, txt_terminated_Hisp_Total, lbl_Hisp_StdDev, txt_termination_AsianPI_Total, txt_terminated_AsianPI_Total, lbl_AsianPI_StdDev, txt_termination_NativeH_Total, txt_terminated_NativeH_Total, lbl_NativeHawaiian_StdDev, txt_termination_Native_Total, txt_terminated_Native_Total, lbl_Native_StdDev, txt_termination_TwoorMore_Total, txt_terminated_TwoorMore_Total, lbl_TwoorMore_StdDev)

            ' JobGroupCode is read here without the DBNull check used at 1266. CStr of DBNull
            ' throws InvalidCastException, and by this point the tab is already on pnlMain. This
            ' call comes after the four calculation calls, so every label handed to it has already
            ' been passed through them; moving it earlier would change what it receives.
            Update_row(CStr(DRTermination("JobGroupCode")), lbl_totalemployee, lbl_termination_total, lbl_termination_Terminated_Total, lbl_termination_total1, lbl_termination_Terminated_Total1, txt_termination_Terminated_Total5, lbl_termination_Terminated_Total6, txt_termination_Terminated_Total7, lbl_termination_Terminated_Total8, txt_termination_minority_terminated, lbl_male_terminationpercentage, lbl_female_terminationpercentage, lbl_nonminority_terminationpercentage, lbl_minority_terminationpercentage, lbl_total_rateoftermination, lbl_male_rateoftermination, lbl_female_rateoftermination, lbl_nonminority_rateoftermination, lbl_minority_rateoftermination, lbl_impact_ratio, lbl_total_terminated_rateoftermination, lbl_impact_ratiochk, lbl_total_terminated_rateoftermination4, txt_termination_Black_Total, txt_termination_Hisp_Total, txt_termination_AsianPI_Total, txt_termination_NativeH_Total, txt_termination_Native_Total, txt_termination_TwoorMore_Total, txt_terminated_Black_Total, txt_terminated_Hisp_Total, txt_terminated_AsianPI_Total, txt_terminated_NativeH_Total, txt_terminated_Native_Total, txt_terminated_TwoorMore_Total)

            ' TextChanged handlers fire only when text changes. These labels got their first text
            ' before their handler was attached, and later steps may set the same text again. Each
            ' one is therefore coloured once here so the initial values are covered.
            Change_Color(lbl_impact_ratio)
            ' This is the minority cell of the impact-ratio row, despite its name.
            Change_Color(lbl_total_terminated_rateoftermination)
            ' The six race ratio labels follow in column order, k = 5 to 10.
            Change_Color(lbl_Blacks_ImpctRatio)
            Change_Color(lbl_Hisp_ImpctRatio)
            Change_Color(lbl_AsianPI_ImpctRatio)
            Change_Color(lbl_NativeHawaiian_ImpctRatio)
            Change_Color(lbl_Native_ImpctRatio)
            Change_Color(lbl_TwoorMore_ImpctRatio)

            ' Female column. The group is females and the reference is males: total employees,
            ' male employees, female employees, male terminations, female terminations, then the
            ' female impact-ratio text. This replaces the text loaded from the row at 794, so the
            ' final value comes from here whenever the build gets this far.
            lbl_total_terminated_rateoftermination1.Text = AAPFunctions.FisherExactProbabilityTestTermination(CInt(lbl_totalemployee.Text), CInt(lbl_termination_total.Text), CInt(lbl_termination_Terminated_Total.Text), CInt(lbl_termination_Terminated_Total6.Text), CInt(txt_termination_Terminated_Total7.Text), lbl_impact_ratio.Text)
            ' Minority column. The reference is non-minority (lbl_termination_total1 employees,
            ' lbl_termination_Terminated_Total8 terminations) and the group is minority. This
            ' replaces the text loaded at 810.
            lbl_total_terminated_rateoftermination2.Text = AAPFunctions.FisherExactProbabilityTestTermination(CInt(lbl_totalemployee.Text), CInt(lbl_termination_total1.Text), CInt(lbl_termination_Terminated_Total1.Text), CInt(lbl_termination_Terminated_Total8.Text), CInt(txt_termination_minority_terminated.Text), lbl_total_terminated_rateoftermination.Text)

            ' Recomputes each race's Fisher result with the termination variant, replacing the
            ' text set at 899 to 1234 by FisherExactProbabilityTest. These lines must stay after
            ' the Calculate_Four_By_Five_Ratio call, because they read the impact-ratio labels
            ' that call is handed. Argument order for every race is: total employees, non-minority
            ' employees, race employees, non-minority terminations, race terminations, race
            ' impact-ratio text.
            lbl_Blacks_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTestTermination(CInt(lbl_totalemployee.Text), CInt(lbl_termination_total1.Text), CInt(txt_termination_Black_Total.Text), CInt(lbl_termination_Terminated_Total8.Text), CInt(txt_terminated_Black_Total.Text), lbl_Blacks_ImpctRatio.Text)
            ' Only the race's own two boxes and ratio label change from line to line. Total
            ' employees, non-minority employees and non-minority terminations are the same three
            ' cells for every race.
            lbl_Hisp_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTestTermination(CInt(lbl_totalemployee.Text), CInt(lbl_termination_total1.Text), CInt(txt_termination_Hisp_Total.Text), CInt(lbl_termination_Terminated_Total8.Text), CInt(txt_terminated_Hisp_Total.Text), lbl_Hisp_ImpctRatio.Text)
            lbl_AsianPI_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTestTermination(CInt(lbl_totalemployee.Text), CInt(lbl_termination_total1.Text), CInt(txt_termination_AsianPI_Total.Text), CInt(lbl_termination_Terminated_Total8.Text), CInt(txt_terminated_AsianPI_Total.Text), lbl_AsianPI_ImpctRatio.Text)
            lbl_NativeHawaiian_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTestTermination(CInt(lbl_totalemployee.Text), CInt(lbl_termination_total1.Text), CInt(txt_termination_NativeH_Total.Text), CInt(lbl_termination_Terminated_Total8.Text), CInt(txt_terminated_NativeH_Total.Text), lbl_NativeHawaiian_ImpctRatio.Text)
            lbl_Native_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTestTermination(CInt(lbl_totalemployee.Text), CInt(lbl_termination_total1.Text), CInt(txt_termination_Native_Total.Text), CInt(lbl_termination_Terminated_Total8.Text), CInt(txt_terminated_Native_Total.Text), lbl_Native_ImpctRatio.Text)
            lbl_TwoorMore_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTestTermination(CInt(lbl_totalemployee.Text), CInt(lbl_termination_total1.Text), CInt(txt_termination_TwoorMore_Total.Text), CInt(lbl_termination_Terminated_Total8.Text), CInt(txt_terminated_TwoorMore_Total.Text), lbl_TwoorMore_ImpctRatio.Text)

            ' The only exit that returns a control; every error path ends with Nothing.
            Return TabControlD
        Catch ex As Exception
            ' The exception object goes to the log with an empty message; the user sees only
            ' ex.Message.
            log.Error("", ex)
            ' Shows one modal box per failed call and then falls through to return Nothing. A
            ' caller that builds many job groups shows one box for each group that fails.
            MsgBox(ex.Message, , "Exception")
        End Try
        ' Reached only on the error path. The success path leaves through the Return at 1426, so
        ' this closing log line never follows a built tab.
        log.Debug(">>")
    End Function


#End Region
End Class
