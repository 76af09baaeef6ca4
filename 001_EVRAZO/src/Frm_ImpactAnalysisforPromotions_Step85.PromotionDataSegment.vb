Imports Jet.OleDb
Imports EVRAZO.FUNCTIONS
Imports Microsoft.Office.Interop

Partial Public Class Frm_ImpactAnalysisforPromotions_Step85
    Inherits MDIChild

    ''' <summary>
    ''' Builds one job group's tab. Sex and minority figures come from DRPromotionData, race figures
    ''' from DRHiring, and every derived cell is computed once from those values. The tab is then
    ''' placed under the last control in pnlMain. Returns the new TabControl, or Nothing if any step
    ''' throws.
    ''' </summary>
    Private Function AddPromotionDataSegment(ByRef strName As String, ByRef DRHiring As DataRow) As DevComponents.DotNetBar.TabControl
        ' The entry marker is written on every call. The matching "<<" at the end is reached only
        ' after the Catch has run, so a successful build logs ">>" with no exit marker from this
        ' function.
        log.Debug(">>")

        ' One Try covers the whole build. A throw before the tab is added to pnlMain leaves
        ' nothing on screen. A throw after that add, for example inside
        ' Calculate_Standard_Values_Control1 or Change_Color, leaves the tab in pnlMain even
        ' though the function returns Nothing.
        Try

            ' Each call creates a fresh set of controls, so every job group tab owns its own
            ' captions, boxes and result labels, and no control is shared between tabs.
            Dim LabelTotal As New System.Windows.Forms.Label()
            Dim LabelMale As New System.Windows.Forms.Label()
            Dim LabelFemale As New System.Windows.Forms.Label()
            Dim LabelNonMinority As New System.Windows.Forms.Label()
            Dim LabelMinority As New System.Windows.Forms.Label()

            ' These are the row captions for the left side of the grid. Each starts at x 93 and is
            ' right-aligned, so its text ends just before the Total column.
            Dim Label61 As New System.Windows.Forms.Label()
            Dim Label58 As New System.Windows.Forms.Label()
            Dim Label41 As New System.Windows.Forms.Label()
            Dim Label40 As New System.Windows.Forms.Label()
            Dim Label10 As New System.Windows.Forms.Label()
            Dim Label9 As New System.Windows.Forms.Label()
            Dim Label20 As New System.Windows.Forms.Label()
            Dim Label21 As New System.Windows.Forms.Label()
            ' Variable names do not follow screen order. txtbox4 is the Total competed box,
            ' txtbox3 the Female competed box, txtbox18 the Female promotions box and
            ' txt_male_nooffemployee the Total promotions box, as their Location and Name settings
            ' show.
            Dim txtbox3 As New System.Windows.Forms.TextBox()
            Dim Label28 As New System.Windows.Forms.Label()
            Dim txtbox4 As New System.Windows.Forms.TextBox()
            Dim Label29 As New System.Windows.Forms.Label()
            Dim Label53 As New System.Windows.Forms.Label()
            Dim txtbox18 As New System.Windows.Forms.TextBox()
            Dim Label30 As New System.Windows.Forms.Label()
            Dim txt_male_nooffemployee As New System.Windows.Forms.TextBox()
            Dim Label31 As New System.Windows.Forms.Label()
            Dim Label38 As New System.Windows.Forms.Label()
            Dim Label39 As New System.Windows.Forms.Label()
            Dim Label42 As New System.Windows.Forms.Label()
            Dim Label43 As New System.Windows.Forms.Label()
            Dim Label44 As New System.Windows.Forms.Label()
            Dim Label34 As New System.Windows.Forms.Label()
            Dim Label45 As New System.Windows.Forms.Label()
            Dim Label46 As New System.Windows.Forms.Label()
            Dim Label47 As New System.Windows.Forms.Label()
            Dim Label48 As New System.Windows.Forms.Label()
            Dim Label51 As New System.Windows.Forms.Label()
            Dim Label52 As New System.Windows.Forms.Label()
            Dim Label4 As New System.Windows.Forms.Label()
            ' These local Label2 and Label1 hide the form's own Label1 and Label2, which
            ' Initialization resizes. Inside this function the names mean only the minority
            ' standard deviation cell and the female Fisher cell built here, so reaching the form
            ' labels from this code would need Me.
            Dim Label2 As New System.Windows.Forms.Label()
            Dim Label1 As New System.Windows.Forms.Label()
            Dim Label3 As New System.Windows.Forms.Label()
            ' The note box is the only free-text input on the tab. Every other TextBox built here
            ' holds a count.
            Dim txt_Note As New System.Windows.Forms.TextBox()

            ' Top is the header row, JobTop the first data row and VarTop the row pitch. Race row
            ' k sits at JobTop + VarTop * k. For example, the Fisher row (k = 6) is at 23 + 132 =
            ' 155, one pixel above the literal 156 used for the sex and minority Fisher labels.
            Dim Top As Integer = 5
            Dim JobTop As Integer = 23
            ' Each race cell is 18 px high, so the 22 px pitch leaves a 4 px gap. For example, the
            ' rate row at 23 + 22 * 3 = 89 ends at 107, and the impact ratio row starts at 23 + 88
            ' = 111.
            Dim VarTop As Integer = 22
            Dim JobLeft As Integer = 10
            ' Total, Male, Female, Non-Minority and Minority sit at 317, 389, 461, 533 and 605.
            ' These are columns 0 to 4 of this same 72 px grid, written as literals. Changing
            ' EmpNoLeft or EmpNoWidth moves only the race columns, which start at column 5.
            Dim EmpNoLeft As Integer = 317
            Dim EmpNoWidth As Integer = 72

            ' TabItem7 is built with the form's components container, while TabControl7 and
            ' TabControlPanel7 are built without one. The three are wired together further down
            ' through Tabs.Add, TabItem and AttachedControl.
            Dim TabItem7 As New DevComponents.DotNetBar.TabItem(Me.components)
            Dim TabControl7 As New DevComponents.DotNetBar.TabControl()
            Dim TabControlPanel7 As New DevComponents.DotNetBar.TabControlPanel()

            ' BeginInit is paired with the EndInit that runs after the tab joins pnlMain. If any
            ' step in between throws, control jumps to the Catch and EndInit is not called for
            ' this control.
            CType(TabControl7, System.ComponentModel.ISupportInitialize).BeginInit()

            ' Captions are transparent so the panel's two-colour gradient, set near the end, shows
            ' behind them.
            LabelTotal.BackColor = System.Drawing.Color.Transparent
            ' Caption fonts scale with Frm_MDI.CurrentFactorX, while their Location and Size stay
            ' fixed.
            LabelTotal.Font = New System.Drawing.Font("Verdana", (8.25!) * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The literals 317 and 5 equal EmpNoLeft and Top, but the sex and minority block does
            ' not read those variables. Changing the variables therefore leaves this block where
            ' it is.
            LabelTotal.Location = New System.Drawing.Point(317, 5)
            ' The Name string is Label5 while the variable is LabelTotal, so a lookup by Name must
            ' use these strings. The five captions carry the Names Label5, Label2, Label4, Label1
            ' and Label3 in the order Total, Male, Female, Non-Minority, Minority.
            LabelTotal.Name = "Label5"
            ' The caption is 56 px wide and starts at the same x as the 56 px data cells below it,
            ' so the centred caption sits over the centre of its column.
            LabelTotal.Size = New System.Drawing.Size(56, 16)
            LabelTotal.TabIndex = 298
            LabelTotal.Text = "Total"
            LabelTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            LabelMale.BackColor = System.Drawing.Color.Transparent
            LabelMale.Font = New System.Drawing.Font("Verdana", (8.25!) * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 389 is 317 + 72, column 1 of the grid.
            LabelMale.Location = New System.Drawing.Point(389, 5)
            LabelMale.Name = "Label2"
            LabelMale.Size = New System.Drawing.Size(56, 16)
            LabelMale.TabIndex = 302
            LabelMale.Text = "Male"
            LabelMale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            LabelFemale.BackColor = System.Drawing.Color.Transparent
            LabelFemale.Font = New System.Drawing.Font("Verdana", (8.25!) * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 461 is 317 + 144, column 2 of the grid.
            LabelFemale.Location = New System.Drawing.Point(461, 5)
            LabelFemale.Name = "Label4"
            LabelFemale.Size = New System.Drawing.Size(56, 16)
            LabelFemale.TabIndex = 299
            LabelFemale.Text = "Female"
            LabelFemale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            LabelNonMinority.BackColor = System.Drawing.Color.Transparent
            LabelNonMinority.Font = New System.Drawing.Font("Verdana", (8.25!) * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' This caption is 88 px wide and starts at 517, so its centre is 517 + 44 = 561. That
            ' matches the centre of the 56 px non-minority cells at 533 (533 + 28 = 561), so the
            ' wider label fits the longer text without moving its centre.
            LabelNonMinority.Location = New System.Drawing.Point(517, 5)
            LabelNonMinority.Name = "Label1"
            LabelNonMinority.Size = New System.Drawing.Size(88, 16)
            LabelNonMinority.TabIndex = 301
            LabelNonMinority.Text = "Non-Minority"
            LabelNonMinority.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            LabelMinority.BackColor = System.Drawing.Color.Transparent
            LabelMinority.Font = New System.Drawing.Font("Verdana", (8.25!) * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The minority caption starts at 605, the left edge of the minority cells, and is 62
            ' px wide.
            LabelMinority.Location = New System.Drawing.Point(605, 5)
            LabelMinority.Name = "Label3"
            LabelMinority.Size = New System.Drawing.Size(62, 16)
            LabelMinority.TabIndex = 302
            LabelMinority.Text = "Minority"
            LabelMinority.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Label61.BackColor = System.Drawing.Color.Transparent
            Label61.Font = New System.Drawing.Font("Verdana", (8.25!) * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Row captions span x 93 to 308 (93 + 215), which leaves a 9 px gap before the Total
            ' column at 317. Their y values of 24, 46, 67, 90, 112 and 134 match the rows of the
            ' sex and minority cells to within a pixel.
            Label61.Location = New System.Drawing.Point(93, 24)
            Label61.Name = "Label61"
            Label61.Size = New System.Drawing.Size(215, 16)
            Label61.TabIndex = 209
            ' The two input rows have Bold captions. The computed rows below use Regular.
            Label61.Text = "No. of Emps Who Competed:"
            Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            Label58.BackColor = System.Drawing.Color.Transparent
            Label58.Font = New System.Drawing.Font("Verdana", (8.25!) * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Label58.Location = New System.Drawing.Point(93, 46)
            Label58.Name = "Label58"
            Label58.Size = New System.Drawing.Size(215, 16)
            Label58.TabIndex = 210
            Label58.Text = "No. of Promotions :"
            Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            Label41.BackColor = System.Drawing.Color.Transparent
            ' Regular style marks this as a computed row. It has no Total cell, so percentages
            ' appear only under Male, Female, Non-Minority, Minority and the race columns.
            Label41.Font = New System.Drawing.Font("Verdana", (8.25!) * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Label41.Location = New System.Drawing.Point(93, 67)
            Label41.Name = "Label41"
            Label41.Size = New System.Drawing.Size(215, 16)
            Label41.TabIndex = 240
            Label41.Text = "% of Each Group in Promotion Pool :"
            Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            Label40.BackColor = System.Drawing.Color.Transparent
            Label40.Font = New System.Drawing.Font("Verdana", (8.25!) * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' On the rate row, the Total column has a computed cell. The percentage, impact ratio,
            ' standard deviation and Fisher rows do not.
            Label40.Location = New System.Drawing.Point(93, 90)
            Label40.Name = "Label40"
            Label40.Size = New System.Drawing.Size(215, 16)
            Label40.TabIndex = 241
            Label40.Text = "Rate of Promotion :"
            Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            Label10.BackColor = System.Drawing.Color.Transparent
            Label10.Font = New System.Drawing.Font("Verdana", (8.25!) * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' In the sex and minority block, the impact ratio row has cells only under Female and
            ' Minority. Each race column also has one.
            Label10.Location = New System.Drawing.Point(93, 112)
            Label10.Name = "Label10"
            Label10.Size = New System.Drawing.Size(215, 16)
            Label10.TabIndex = 248
            Label10.Text = "Impact Ratio :"
            Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            Label9.BackColor = System.Drawing.Color.Transparent
            Label9.Font = New System.Drawing.Font("Verdana", (8.25!) * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' This row shows the text that TwoStandardDeviationTest returns for each compared
            ' group.
            Label9.Location = New System.Drawing.Point(93, 134)
            Label9.Name = "Label9"
            Label9.Size = New System.Drawing.Size(215, 16)
            Label9.TabIndex = 249
            Label9.Text = "Number of Standard Deviations :"
            Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            Label20.BackColor = System.Drawing.Color.Transparent
            Label20.Font = New System.Drawing.Font("Verdana", (8.25!) * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' This caption is 208 px wide, 7 px narrower than the captions above it, so it ends at
            ' 301 instead of 308.
            Label20.Location = New System.Drawing.Point(93, 156)
            Label20.Name = "Label20"
            Label20.Size = New System.Drawing.Size(208, 16)
            Label20.TabIndex = 901
            Label20.Text = "Fisher Exact Test :"
            Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            Label21.BackColor = System.Drawing.Color.Transparent
            Label21.Font = New System.Drawing.Font("Verdana", (8.25!) * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The note caption at y 178 lines up with the note box placed at y 177.
            Label21.Location = New System.Drawing.Point(93, 178)
            Label21.Name = "Label21"
            Label21.Size = New System.Drawing.Size(208, 16)
            Label21.TabIndex = 1001
            Label21.Text = "Job Group Note :"
            Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight

            Dim LabelBlacks As New System.Windows.Forms.Label()
            LabelBlacks.BackColor = System.Drawing.Color.Transparent
            LabelBlacks.Font = New System.Drawing.Font("Verdana", (8.25!), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Race columns start at 317 + 72 * 5 = 677 and step 72 px. The sixth column (T) sits
            ' at 317 + 720 = 1037 and ends at 1093, inside the 1100-wide tab and panel. Unlike the
            ' row captions, these header fonts are not scaled by Frm_MDI.CurrentFactorX.
            LabelBlacks.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 5, Top)
            ' Race header Names match their variable names, unlike the five sex and minority
            ' captions above.
            LabelBlacks.Name = "LabelBlacks"
            LabelBlacks.Size = New System.Drawing.Size(56, 16)
            LabelBlacks.TabIndex = 9
            ' Each race column is headed by one letter: B, H, A, P, N and T, from left to right.
            LabelBlacks.Text = "B"
            LabelBlacks.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelHisp As New System.Windows.Forms.Label()
            LabelHisp.BackColor = System.Drawing.Color.Transparent
            LabelHisp.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 317 + 72 * 6 = 749, the second race column.
            LabelHisp.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 6, Top)
            LabelHisp.Name = "LabelHisp"
            LabelHisp.Size = New System.Drawing.Size(56, 16)
            LabelHisp.TabIndex = 10
            LabelHisp.Text = "H"
            LabelHisp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelAsianPI As New System.Windows.Forms.Label()
            LabelAsianPI.BackColor = System.Drawing.Color.Transparent
            LabelAsianPI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 317 + 72 * 7 = 821, the third race column.
            LabelAsianPI.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 7, Top)
            LabelAsianPI.Name = "LabelAsianPI"
            LabelAsianPI.Size = New System.Drawing.Size(56, 16)
            LabelAsianPI.TabIndex = 11
            LabelAsianPI.Text = "A"
            LabelAsianPI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelNativeHawaiian As New System.Windows.Forms.Label()
            LabelNativeHawaiian.BackColor = System.Drawing.Color.Transparent
            LabelNativeHawaiian.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 317 + 72 * 8 = 893, the fourth race column.
            LabelNativeHawaiian.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 8, Top)
            LabelNativeHawaiian.Name = "LabelNativeHawaiian"
            LabelNativeHawaiian.Size = New System.Drawing.Size(56, 16)
            LabelNativeHawaiian.TabIndex = 12
            ' The caption here is P, while the two boxes placed under it read the DRHiring columns
            ' that end in _I_2.
            LabelNativeHawaiian.Text = "P"
            LabelNativeHawaiian.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelNative As New System.Windows.Forms.Label()
            LabelNative.BackColor = System.Drawing.Color.Transparent
            LabelNative.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 317 + 72 * 9 = 965, the fifth race column.
            LabelNative.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 9, Top)
            LabelNative.Name = "LabelNative"
            LabelNative.Size = New System.Drawing.Size(56, 16)
            LabelNative.TabIndex = 13
            LabelNative.Text = "N"
            LabelNative.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelTwoorMore As New System.Windows.Forms.Label()
            LabelTwoorMore.BackColor = System.Drawing.Color.Transparent
            LabelTwoorMore.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 317 + 72 * 10 = 1037, the last column on the grid.
            LabelTwoorMore.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 10, Top)
            LabelTwoorMore.Name = "LabelTwoorMore"
            LabelTwoorMore.Size = New System.Drawing.Size(56, 16)
            LabelTwoorMore.TabIndex = 14
            LabelTwoorMore.Text = "T"
            LabelTwoorMore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            txtbox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            ' Data cells use a fixed 6.75 pt font with no Frm_MDI.CurrentFactorX factor. Only the
            ' row captions and the sex and minority column captions grow with that factor.
            txtbox4.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Blue text marks a cell that can be typed into. Computed cells set Black text on
            ' SystemColors.Control, and the read-only count labels set neither colour.
            txtbox4.ForeColor = System.Drawing.Color.Blue
            txtbox4.Location = New System.Drawing.Point(317, 23)
            ' Each count box accepts at most seven typed characters.
            txtbox4.MaxLength = 7
            ' Name is the same string as the DRPromotionData column the box is loaded from. Every
            ' editable sex and total box follows this, and the race boxes do the same with
            ' DRHiring columns.
            txtbox4.Name = "totalemployee"
            ' Every data cell is 56 x 18, which leaves 16 px between neighbouring columns on the
            ' 72 px grid.
            txtbox4.Size = New System.Drawing.Size(56, 18)
            ' TabIndex sets the focus order: total competed 0, female competed 1, total promotions
            ' 3, female promotions 4, note 10. After those come the race competed boxes 31 to 36
            ' and the race promoted boxes 42 to 47.
            txtbox4.TabIndex = 0
            ' Count columns go straight into Text, and only Notes is checked for DBNull. A DBNull
            ' in any count column fails this conversion, and the Catch then returns Nothing with
            ' no tab built.
            txtbox4.Text = DRPromotionData("totalemployee")
            txtbox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            ' Every count box is wired to the same txt_Leave, txt_KeyDown and txt_Enter handlers,
            ' so inside those handlers only the sender tells which box raised the event.
            AddHandler txtbox4.Leave, AddressOf txt_Leave
            AddHandler txtbox4.KeyDown, AddressOf txt_KeyDown
            AddHandler txtbox4.Enter, AddressOf txt_Enter

            Label28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Label28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Label28.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 389 is the Male column, and y 23 is the competed row, the same value as JobTop.
            Label28.Location = New System.Drawing.Point(389, 23)
            ' Male, non-minority and minority counts are shown in labels and cannot be typed into.
            ' The editable counts are the totals, the female counts and the race counts.
            Label28.Name = "lbl_male_noofemployee"
            Label28.Size = New System.Drawing.Size(56, 18)
            Label28.TabIndex = 266
            ' DRPromotionData is the form-level row, not a parameter of this function.
            ' Initialization stores the selected row in it and passes that same row as DRHiring,
            ' so when called from there both sources refer to one row. The stored value is turned
            ' into text by an implicit conversion.
            Label28.Text = DRPromotionData("maleemployee")
            Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            txtbox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtbox3.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtbox3.ForeColor = System.Drawing.Color.Blue
            txtbox3.Location = New System.Drawing.Point(461, 23)
            txtbox3.MaxLength = 7
            ' The Name matches the femaleemployee column, as with the other editable sex and total
            ' boxes.
            txtbox3.Name = "femaleemployee"
            txtbox3.Size = New System.Drawing.Size(56, 18)
            txtbox3.TabIndex = 1
            txtbox3.Text = DRPromotionData("femaleemployee")
            txtbox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txtbox3.Leave, AddressOf txt_Leave
            AddHandler txtbox3.KeyDown, AddressOf txt_KeyDown
            AddHandler txtbox3.Enter, AddressOf txt_Enter

            Label53.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Label53.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Label53 holds the non-minority competed figure. Every race impact ratio, standard
            ' deviation and Fisher cell reads it, so its Text must be filled before any of those
            ' cells is computed.
            Label53.Location = New System.Drawing.Point(533, 23)
            Label53.Name = "lbl_non_minoritynoofemployee"
            Label53.Size = New System.Drawing.Size(56, 18)
            Label53.TabIndex = 269
            ' Like the other count cells, the label shows the stored value as text. The race
            ' formulas later read this Text, not the row.
            Label53.Text = DRPromotionData("nonminorityemployee")
            Label53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim txtBox As New System.Windows.Forms.TextBox()
            txtBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtBox.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtBox.ForeColor = System.Drawing.Color.Blue
            ' 317 + 72 * 5 = 677, on the competed row at JobTop.
            txtBox.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 5, JobTop)
            txtBox.MaxLength = 7
            txtBox.Name = "Promotion_BlackorAfricanAmerican_B_2"
            txtBox.Size = New System.Drawing.Size(56, 18)
            txtBox.TabIndex = 31
            ' Race counts come from the DRHiring argument, while pool totals come from
            ' DRPromotionData. Both must describe the same job group, because the race shares and
            ' tests mix the two. Promotion_ columns fill the competed row and Promoted_ columns
            ' fill the promotions row.
            txtBox.Text = DRHiring("Promotion_BlackorAfricanAmerican_B_2")
            txtBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txtBox.Leave, AddressOf txt_Leave
            AddHandler txtBox.Enter, AddressOf txt_Enter
            AddHandler txtBox.KeyDown, AddressOf txt_KeyDown

            Dim txtBox2 As New System.Windows.Forms.TextBox()
            txtBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtBox2.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtBox2.ForeColor = System.Drawing.Color.Blue
            ' JobTop + VarTop = 45, the same y as the literal 45 used for the total and sex
            ' promotion cells, so both blocks share one promotions row.
            txtBox2.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 5, JobTop + VarTop)
            txtBox2.MaxLength = 7
            txtBox2.Name = "Promoted_BlackorAfricanAmerican_B_2"
            txtBox2.Size = New System.Drawing.Size(56, 18)
            txtBox2.TabIndex = 42
            ' This reads the Promoted_ column of DRHiring. If the row has no column of that name,
            ' the indexer throws, and the Catch drops the whole tab.
            txtBox2.Text = DRHiring("Promoted_BlackorAfricanAmerican_B_2")
            txtBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txtBox2.Leave, AddressOf txt_Leave
            AddHandler txtBox2.Enter, AddressOf txt_Enter
            AddHandler txtBox2.KeyDown, AddressOf txt_KeyDown

            Dim txtBox54 As New System.Windows.Forms.TextBox()
            txtBox54.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtBox54.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtBox54.ForeColor = System.Drawing.Color.Blue
            ' The Hispanic competed box is at 749, the second race column.
            txtBox54.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 6, JobTop)
            txtBox54.MaxLength = 7
            txtBox54.Name = "Promotion_HispanicorLatino_H_2"
            txtBox54.Size = New System.Drawing.Size(56, 18)
            txtBox54.TabIndex = 32
            ' The competed value for this column comes from the Promotion_ column, as in the B
            ' column.
            txtBox54.Text = DRHiring("Promotion_HispanicorLatino_H_2")
            txtBox54.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txtBox54.Leave, AddressOf txt_Leave
            AddHandler txtBox54.Enter, AddressOf txt_Enter
            AddHandler txtBox54.KeyDown, AddressOf txt_KeyDown

            Dim txtBox55 As New System.Windows.Forms.TextBox()
            txtBox55.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtBox55.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtBox55.ForeColor = System.Drawing.Color.Blue
            ' The promoted box sits under the competed box, 22 px lower, at y 45.
            txtBox55.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 6, JobTop + VarTop)
            txtBox55.MaxLength = 7
            txtBox55.Name = "Promoted_HispanicorLatino_H_2"
            txtBox55.Size = New System.Drawing.Size(56, 18)
            txtBox55.TabIndex = 43
            txtBox55.Text = DRHiring("Promoted_HispanicorLatino_H_2")
            txtBox55.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txtBox55.Leave, AddressOf txt_Leave
            AddHandler txtBox55.Enter, AddressOf txt_Enter
            AddHandler txtBox55.KeyDown, AddressOf txt_KeyDown

            Dim txtBox56 As New System.Windows.Forms.TextBox()
            txtBox56.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtBox56.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtBox56.ForeColor = System.Drawing.Color.Blue
            ' The Asian competed box is at 821, the third race column.
            txtBox56.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 7, JobTop)
            txtBox56.MaxLength = 7
            txtBox56.Name = "Promotion_AsianPacificIslander_A_2"
            txtBox56.Size = New System.Drawing.Size(56, 18)
            txtBox56.TabIndex = 33
            txtBox56.Text = DRHiring("Promotion_AsianPacificIslander_A_2")
            txtBox56.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txtBox56.Leave, AddressOf txt_Leave
            AddHandler txtBox56.Enter, AddressOf txt_Enter
            AddHandler txtBox56.KeyDown, AddressOf txt_KeyDown

            Dim txtBox57 As New System.Windows.Forms.TextBox()
            txtBox57.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtBox57.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtBox57.ForeColor = System.Drawing.Color.Blue
            ' The promoted box for this column is at 821, 45.
            txtBox57.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 7, JobTop + VarTop)
            txtBox57.MaxLength = 7
            txtBox57.Name = "Promoted_AsianPacificIslander_A_2"
            txtBox57.Size = New System.Drawing.Size(56, 18)
            txtBox57.TabIndex = 44
            txtBox57.Text = DRHiring("Promoted_AsianPacificIslander_A_2")
            txtBox57.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txtBox57.Leave, AddressOf txt_Leave
            AddHandler txtBox57.Enter, AddressOf txt_Enter
            AddHandler txtBox57.KeyDown, AddressOf txt_KeyDown

            Dim txtBox58 As New System.Windows.Forms.TextBox()
            txtBox58.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtBox58.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtBox58.ForeColor = System.Drawing.Color.Blue
            ' The competed box under the P caption is at 893, the fourth race column.
            txtBox58.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 8, JobTop)
            txtBox58.MaxLength = 7
            txtBox58.Name = "Promotion_NativeHawaiian_I_2"
            txtBox58.Size = New System.Drawing.Size(56, 18)
            txtBox58.TabIndex = 34
            txtBox58.Text = DRHiring("Promotion_NativeHawaiian_I_2")
            txtBox58.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txtBox58.Leave, AddressOf txt_Leave
            AddHandler txtBox58.Enter, AddressOf txt_Enter
            AddHandler txtBox58.KeyDown, AddressOf txt_KeyDown

            Dim txtBox59 As New System.Windows.Forms.TextBox()
            txtBox59.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtBox59.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtBox59.ForeColor = System.Drawing.Color.Blue
            ' The promoted box for this column is at 893, 45.
            txtBox59.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 8, JobTop + VarTop)
            txtBox59.MaxLength = 7
            txtBox59.Name = "Promoted_NativeHawaiian_I_2"
            txtBox59.Size = New System.Drawing.Size(56, 18)
            txtBox59.TabIndex = 45
            txtBox59.Text = DRHiring("Promoted_NativeHawaiian_I_2")
            txtBox59.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txtBox59.Leave, AddressOf txt_Leave
            AddHandler txtBox59.Enter, AddressOf txt_Enter
            AddHandler txtBox59.KeyDown, AddressOf txt_KeyDown

            Dim txtBox60 As New System.Windows.Forms.TextBox()
            txtBox60.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtBox60.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtBox60.ForeColor = System.Drawing.Color.Blue
            ' The N competed box is at 965, the fifth race column.
            txtBox60.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 9, JobTop)
            txtBox60.MaxLength = 7
            txtBox60.Name = "Promotion_AmericanIndian_AlaskanNative_N_2"
            txtBox60.Size = New System.Drawing.Size(56, 18)
            txtBox60.TabIndex = 35
            txtBox60.Text = DRHiring("Promotion_AmericanIndian_AlaskanNative_N_2")
            txtBox60.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txtBox60.Leave, AddressOf txt_Leave
            AddHandler txtBox60.Enter, AddressOf txt_Enter
            AddHandler txtBox60.KeyDown, AddressOf txt_KeyDown

            Dim txtBox61 As New System.Windows.Forms.TextBox()
            txtBox61.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtBox61.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtBox61.ForeColor = System.Drawing.Color.Blue
            ' The promoted box for this column is at 965, 45.
            txtBox61.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 9, JobTop + VarTop)
            txtBox61.MaxLength = 7
            txtBox61.Name = "Promoted_AmericanIndian_AlaskanNative_N_2"
            txtBox61.Size = New System.Drawing.Size(56, 18)
            txtBox61.TabIndex = 46
            txtBox61.Text = DRHiring("Promoted_AmericanIndian_AlaskanNative_N_2")
            txtBox61.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txtBox61.Leave, AddressOf txt_Leave
            AddHandler txtBox61.Enter, AddressOf txt_Enter
            AddHandler txtBox61.KeyDown, AddressOf txt_KeyDown

            Dim txtBox62 As New System.Windows.Forms.TextBox()
            txtBox62.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtBox62.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtBox62.ForeColor = System.Drawing.Color.Blue
            ' The T competed box is at 1037 and ends at 1093, the rightmost input on the tab.
            txtBox62.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 10, JobTop)
            txtBox62.MaxLength = 7
            txtBox62.Name = "Promotion_TwoorMoreRaces_T_2"
            txtBox62.Size = New System.Drawing.Size(56, 18)
            txtBox62.TabIndex = 36
            txtBox62.Text = DRHiring("Promotion_TwoorMoreRaces_T_2")
            txtBox62.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txtBox62.Leave, AddressOf txt_Leave
            AddHandler txtBox62.Enter, AddressOf txt_Enter
            AddHandler txtBox62.KeyDown, AddressOf txt_KeyDown

            Dim txtBox63 As New System.Windows.Forms.TextBox()
            txtBox63.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtBox63.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtBox63.ForeColor = System.Drawing.Color.Blue
            ' The last promoted box, at 1037, 45, has TabIndex 47, the highest in the race block.
            txtBox63.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 10, JobTop + VarTop)
            txtBox63.MaxLength = 7
            txtBox63.Name = "Promoted_TwoorMoreRaces_T_2"
            txtBox63.Size = New System.Drawing.Size(56, 18)
            txtBox63.TabIndex = 47
            txtBox63.Text = DRHiring("Promoted_TwoorMoreRaces_T_2")
            txtBox63.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txtBox63.Leave, AddressOf txt_Leave
            AddHandler txtBox63.Enter, AddressOf txt_Enter
            AddHandler txtBox63.KeyDown, AddressOf txt_KeyDown

            Label31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Label31.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The minority competed label sits in column 4 (605) of the competed row. Its Name
            ' equals its DRPromotionData column, as with the editable boxes, although it is a
            ' Label.
            Label31.Location = New System.Drawing.Point(605, 23)
            Label31.Name = "minorityemployee"
            Label31.Size = New System.Drawing.Size(56, 18)
            Label31.TabIndex = 2
            ' The minority competed count is shown as stored. Nothing here adds up the race counts
            ' to produce it.
            Label31.Text = DRPromotionData("minorityemployee")
            Label31.TextAlign = System.Drawing.ContentAlignment.TopCenter

            ' Label31 gets the same three handlers as the count boxes.
            AddHandler Label31.Leave, AddressOf txt_Leave
            AddHandler Label31.KeyDown, AddressOf txt_KeyDown
            AddHandler Label31.Enter, AddressOf txt_Enter

            txt_male_nooffemployee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_male_nooffemployee.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_male_nooffemployee.ForeColor = System.Drawing.Color.Blue
            ' This box sits at 317 on the promotions row at y 45.
            txt_male_nooffemployee.Location = New System.Drawing.Point(317, 45)
            txt_male_nooffemployee.MaxLength = 7
            ' This box is on the promotions row of the Total column and holds totalpromotion.
            txt_male_nooffemployee.Name = "totalpromotion"
            txt_male_nooffemployee.Size = New System.Drawing.Size(56, 18)
            txt_male_nooffemployee.TabIndex = 3
            ' This is the total promotions value. Every race standard deviation test later reads
            ' it from this box's Text.
            txt_male_nooffemployee.Text = DRPromotionData("totalpromotion")
            txt_male_nooffemployee.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txt_male_nooffemployee.Leave, AddressOf txt_Leave
            AddHandler txt_male_nooffemployee.KeyDown, AddressOf txt_KeyDown
            AddHandler txt_male_nooffemployee.Enter, AddressOf txt_Enter

            Label30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Label30.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The male promotions cell is at 389, 45, beside Total promotions.
            Label30.Location = New System.Drawing.Point(389, 45)
            Label30.Name = "lbl_male_noofpromotion"
            Label30.Size = New System.Drawing.Size(56, 18)
            Label30.TabIndex = 267
            Label30.Text = DRPromotionData("malepromotion")
            Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            txtbox18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtbox18.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtbox18.ForeColor = System.Drawing.Color.Blue
            ' The female promotions box is at 461, 45. Its TabIndex is 4, right after Total
            ' promotions at 3.
            txtbox18.Location = New System.Drawing.Point(461, 45)
            txtbox18.MaxLength = 7
            txtbox18.Name = "femalepromotion"
            txtbox18.Size = New System.Drawing.Size(56, 18)
            txtbox18.TabIndex = 4
            txtbox18.Text = DRPromotionData("femalepromotion")
            txtbox18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txtbox18.Leave, AddressOf txt_Leave
            AddHandler txtbox18.KeyDown, AddressOf txt_KeyDown
            AddHandler txtbox18.Enter, AddressOf txt_Enter

            Label29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Label29.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Label29 holds non-minority promotions. It is the reference promoted figure in every
            ' race impact ratio, standard deviation and Fisher cell.
            Label29.Location = New System.Drawing.Point(533, 45)
            Label29.Name = "lbl_non_minority_noofpromotion"
            Label29.Size = New System.Drawing.Size(56, 18)
            Label29.TabIndex = 268
            Label29.Text = DRPromotionData("nonminoritypromotion")
            Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Label38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Label38.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The minority promotions label is at 605, 45, the last cell of the sex and minority
            ' promotions row.
            Label38.Location = New System.Drawing.Point(605, 45)
            Label38.Name = "minoritypromotion"
            Label38.Size = New System.Drawing.Size(56, 18)
            Label38.TabIndex = 5
            Label38.Text = DRPromotionData("minoritypromotion")
            Label38.TextAlign = System.Drawing.ContentAlignment.TopCenter

            AddHandler Label38.Leave, AddressOf txt_Leave
            AddHandler Label38.KeyDown, AddressOf txt_KeyDown
            AddHandler Label38.Enter, AddressOf txt_Enter

            ' Computed cells share this look: Control background, Fixed3D border, Flat style and
            ' Black text. This sets them apart from the blue input boxes.
            Label39.BackColor = System.Drawing.SystemColors.Control
            Label39.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Label39.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Label39.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Label39.ForeColor = System.Drawing.Color.Black
            ' The percentage row begins at the Male column (389). The Total column has no cell on
            ' this row.
            Label39.Location = New System.Drawing.Point(389, 67)
            Label39.Name = "lbl_male_promotionpercentage"
            Label39.Size = New System.Drawing.Size(56, 18)
            Label39.TabIndex = 229
            ' Percentage takes the pool total first and the group count second. Each sex and
            ' minority share is taken of everyone who competed, for example 30 males out of 50
            ' competed.
            Label39.Text = AAPFunctions.Percentage(DRPromotionData("totalemployee"), DRPromotionData("maleemployee"))
            Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Label42.BackColor = System.Drawing.SystemColors.Control
            Label42.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Label42.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Label42.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Label42.ForeColor = System.Drawing.Color.Black
            Label42.Location = New System.Drawing.Point(461, 67)
            Label42.Name = "lbl_female_promotionpercentage"
            Label42.Size = New System.Drawing.Size(56, 18)
            Label42.TabIndex = 230
            ' For example, 20 females out of 50 who competed.
            Label42.Text = AAPFunctions.Percentage(DRPromotionData("totalemployee"), DRPromotionData("femaleemployee"))
            Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Label43.BackColor = System.Drawing.SystemColors.Control
            Label43.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Label43.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Label43.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Label43.ForeColor = System.Drawing.Color.Black
            Label43.Location = New System.Drawing.Point(533, 67)
            Label43.Name = "lbl_nonminoritypromotionpercentage"
            Label43.Size = New System.Drawing.Size(56, 18)
            Label43.TabIndex = 231
            ' This is the non-minority share of the same pool, for example 35 of 50.
            Label43.Text = AAPFunctions.Percentage(DRPromotionData("totalemployee"), DRPromotionData("nonminorityemployee"))
            Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Label44.BackColor = System.Drawing.SystemColors.Control
            Label44.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Label44.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Label44.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Label44.ForeColor = System.Drawing.Color.Black
            Label44.Location = New System.Drawing.Point(605, 67)
            Label44.Name = "lbl_minoritypromotionpercentage"
            Label44.Size = New System.Drawing.Size(56, 18)
            Label44.TabIndex = 232
            ' This is the minority share, again taken of txtbox4's pool total, for example 15 of
            ' 50.
            Label44.Text = AAPFunctions.Percentage(DRPromotionData("totalemployee"), DRPromotionData("minorityemployee"))
            Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Label34.BackColor = System.Drawing.SystemColors.Control
            Label34.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Label34.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Label34.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Label34.ForeColor = System.Drawing.Color.Black
            ' The rate row is the only computed row with a Total cell, at 317.
            Label34.Location = New System.Drawing.Point(317, 90)
            Label34.Name = "lbl_total_rateofpromotion"
            Label34.Size = New System.Drawing.Size(56, 18)
            Label34.TabIndex = 234
            ' RateofSubmission takes a group's competed count first and its promoted count second.
            ' For example, the total rate uses 10 promoted out of 50 competed.
            Label34.Text = AAPFunctions.RateofSubmission(DRPromotionData("totalemployee"), DRPromotionData("totalpromotion"))
            Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Label45.BackColor = System.Drawing.SystemColors.Control
            Label45.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Label45.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Label45.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Label45.ForeColor = System.Drawing.Color.Black
            Label45.Location = New System.Drawing.Point(389, 90)
            Label45.Name = "lbl_male_rateofpromotion"
            Label45.Size = New System.Drawing.Size(56, 18)
            Label45.TabIndex = 235
            ' Male rate, for example 6 promoted out of 30 competed.
            Label45.Text = AAPFunctions.RateofSubmission(DRPromotionData("maleemployee"), DRPromotionData("malepromotion"))
            Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Label46.BackColor = System.Drawing.SystemColors.Control
            Label46.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Label46.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Label46.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Label46.ForeColor = System.Drawing.Color.Black
            Label46.Location = New System.Drawing.Point(461, 90)
            Label46.Name = "lbl_femalerateofpromotion"
            Label46.Size = New System.Drawing.Size(56, 18)
            Label46.TabIndex = 236
            ' Female rate from the female pair of columns, for example 4 promoted out of 20
            ' competed.
            Label46.Text = AAPFunctions.RateofSubmission(DRPromotionData("femaleemployee"), DRPromotionData("femalepromotion"))
            Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Label47.BackColor = System.Drawing.SystemColors.Control
            Label47.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Label47.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Label47.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Label47.ForeColor = System.Drawing.Color.Black
            Label47.Location = New System.Drawing.Point(533, 90)
            Label47.Name = "lbl_nonminorityrateofpromotion"
            Label47.Size = New System.Drawing.Size(56, 18)
            Label47.TabIndex = 237
            ' Non-minority rate, for example 7 promoted out of 35 competed.
            Label47.Text = AAPFunctions.RateofSubmission(DRPromotionData("nonminorityemployee"), DRPromotionData("nonminoritypromotion"))
            Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Label48.BackColor = System.Drawing.SystemColors.Control
            Label48.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Label48.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Label48.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Label48.ForeColor = System.Drawing.Color.Black
            Label48.Location = New System.Drawing.Point(605, 90)
            Label48.Name = "lbl_minorityrateofpromotion"
            Label48.Size = New System.Drawing.Size(56, 18)
            Label48.TabIndex = 238
            ' Minority rate, for example 3 promoted out of 15 competed.
            Label48.Text = AAPFunctions.RateofSubmission(DRPromotionData("minorityemployee"), DRPromotionData("minoritypromotion"))
            Label48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Label51.BackColor = System.Drawing.SystemColors.Control
            Label51.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Label51.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Label51.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Label51.ForeColor = System.Drawing.Color.Black
            ' The ratio sits under the compared group's column (Female), not under Male.
            Label51.Location = New System.Drawing.Point(461, 112)
            Label51.Name = "lbl_impact_ratio_1"
            Label51.Size = New System.Drawing.Size(56, 18)
            Label51.TabIndex = 252
            ' The sex and minority block has only two impact ratios: female against male here, and
            ' minority against non-minority in Label52. The Total, Male and Non-Minority cells on
            ' this row stay empty.
            Label51.Text = AAPFunctions.ImpactRatio(DRPromotionData("maleemployee"), DRPromotionData("femaleemployee"), DRPromotionData("malepromotion"), DRPromotionData("femalepromotion"))
            Label51.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' The handler is attached only after the initial Text is set, so it fires for later
            ' changes only.
            AddHandler Label51.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            Label52.BackColor = System.Drawing.SystemColors.Control
            Label52.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Label52.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Label52.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Label52.ForeColor = System.Drawing.Color.Black
            ' This cell sits under the Minority column at 605, and the Non-Minority cell on this
            ' row stays empty.
            Label52.Location = New System.Drawing.Point(605, 112)
            Label52.Name = "lbl_impact_ratio_2"
            Label52.Size = New System.Drawing.Size(56, 18)
            Label52.TabIndex = 244
            ' The argument order is reference competed, compared competed, reference promoted,
            ' compared promoted. Non-minority is the reference and minority is the compared group.
            Label52.Text = AAPFunctions.ImpactRatio(DRPromotionData("nonminorityemployee"), DRPromotionData("minorityemployee"), DRPromotionData("nonminoritypromotion"), DRPromotionData("minoritypromotion"))
            Label52.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' As with Label51, the handler is hooked only after the first Text, so only later
            ' changes to Label52 run it.
            AddHandler Label52.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            Label4.BackColor = System.Drawing.SystemColors.Control
            Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Label4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Label4.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Label4.ForeColor = System.Drawing.Color.Black
            ' This cell is under Female at 461, 134.
            Label4.Location = New System.Drawing.Point(461, 134)
            Label4.Name = "lbl_standarddeviation_1"
            Label4.Size = New System.Drawing.Size(56, 18)
            Label4.TabIndex = 265
            ' The order is the same six values the race tests use: pool total, reference group,
            ' compared group, then the three promotion counts. Male is the reference group here,
            ' and non-minority is the reference in the test below.
            Label4.Text = AAPFunctions.TwoStandardDeviationTest(DRPromotionData("totalemployee"), DRPromotionData("maleemployee"), DRPromotionData("femaleemployee"), DRPromotionData("totalpromotion"), DRPromotionData("malepromotion"), DRPromotionData("femalepromotion"))
            Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Label2.BackColor = System.Drawing.SystemColors.Control
            Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Label2.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Label2.ForeColor = System.Drawing.Color.Black
            Label2.Location = New System.Drawing.Point(605, 134)
            Label2.Name = "lbl_standarddeviation_2"
            Label2.Size = New System.Drawing.Size(56, 18)
            Label2.TabIndex = 264
            ' Non-minority is the reference and minority the compared group. The pool total and
            ' total promotions are the same two values the female test uses.
            Label2.Text = AAPFunctions.TwoStandardDeviationTest(DRPromotionData("totalemployee"), DRPromotionData("nonminorityemployee"), DRPromotionData("minorityemployee"), DRPromotionData("totalpromotion"), DRPromotionData("nonminoritypromotion"), DRPromotionData("minoritypromotion"))
            Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Label1.BackColor = System.Drawing.SystemColors.Control
            Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Label1.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' This cell is under Female at 461, 156.
            Label1.Location = New System.Drawing.Point(461, 156)
            Label1.Name = "lbl_Female_FisherExactTest"
            Label1.Size = New System.Drawing.Size(56, 18)
            Label1.TabIndex = 400
            ' The Fisher test takes the impact ratio text (Label51) and the standard deviation
            ' text (Label4) as inputs, so both must be set before this line. The last argument is
            ' True only for this female/male test. The minority test and every race test pass
            ' False.
            Label1.Text = Me.AAPFunctions.FisherExactProbabilityTest(DRPromotionData("totalemployee"), DRPromotionData("maleemployee"), DRPromotionData("femaleemployee"), DRPromotionData("malepromotion"), DRPromotionData("femalepromotion"), Label51.Text, Label4.Text, True)
            Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Label3.BackColor = System.Drawing.SystemColors.Control
            Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Label3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Label3.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Label3.Location = New System.Drawing.Point(605, 156)
            Label3.Name = "lbl_Min_FisherExactTest"
            Label3.Size = New System.Drawing.Size(56, 18)
            Label3.TabIndex = 401
            ' Fisher takes five counts: pool total, reference and compared competed, and reference
            ' and compared promoted. It does not take total promotions, which the standard
            ' deviation test does take. Label52 and Label2 must already hold their text here.
            Label3.Text = Me.AAPFunctions.FisherExactProbabilityTest(DRPromotionData("totalemployee"), DRPromotionData("nonminorityemployee"), DRPromotionData("minorityemployee"), DRPromotionData("nonminoritypromotion"), DRPromotionData("minoritypromotion"), Label52.Text, Label2.Text, False)
            Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelBlacks_promotionpercentage As New System.Windows.Forms.Label()
            LabelBlacks_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            LabelBlacks_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelBlacks_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelBlacks_promotionpercentage.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 23 + 22 * 2 = 67, the same y as the literal percentage row of the sex and minority
            ' block.
            LabelBlacks_promotionpercentage.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 5, JobTop + VarTop * 2)
            LabelBlacks_promotionpercentage.Name = "lbl_Blacks_promotionpercentage"
            LabelBlacks_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            LabelBlacks_promotionpercentage.TabIndex = 285
            ' The race cells read the Text of the boxes built above, not the data rows, so txtbox4
            ' and txtBox must already be filled. Every race share uses txtbox4, the total who
            ' competed, as the pool.
            LabelBlacks_promotionpercentage.Text = AAPFunctions.Percentage(txtbox4.Text, txtBox.Text())
            LabelBlacks_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelBlacks_Rt As New System.Windows.Forms.Label()
            LabelBlacks_Rt.BackColor = System.Drawing.SystemColors.Control
            LabelBlacks_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelBlacks_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelBlacks_Rt.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 23 + 66 = 89, one pixel above the literal 90 used by the sex and minority rate row.
            LabelBlacks_Rt.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 5, JobTop + VarTop * 3)
            LabelBlacks_Rt.Name = "lbl_Blacks_Rt"
            LabelBlacks_Rt.Size = New System.Drawing.Size(56, 18)
            LabelBlacks_Rt.TabIndex = 289
            ' The argument order is competed first and promoted second, as in the sex and minority
            ' rates. For example, 4 promoted out of 12 competed.
            LabelBlacks_Rt.Text = AAPFunctions.RateofSubmission(txtBox.Text(), txtBox2.Text)
            LabelBlacks_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelBlacks_ImpctRatio As New System.Windows.Forms.Label()
            LabelBlacks_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            LabelBlacks_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelBlacks_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelBlacks_ImpctRatio.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 23 + 88 = 111, one pixel above the literal 112 of the sex and minority ratio row.
            LabelBlacks_ImpctRatio.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 5, JobTop + VarTop * 4)
            LabelBlacks_ImpctRatio.Name = "lbl_Blacks_ImpctRatio"
            LabelBlacks_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            LabelBlacks_ImpctRatio.TabIndex = 294
            ' Each race group is compared with the non-minority group (Label53 competed, Label29
            ' promoted). It is not compared with all employees or with another race. The argument
            ' order is reference competed, group competed, reference promoted, group promoted, the
            ' same order as the male/female and non-minority/minority ratios.
            LabelBlacks_ImpctRatio.Text = AAPFunctions.ImpactRatio(Label53.Text, txtBox.Text(), Label29.Text, txtBox2.Text)
            LabelBlacks_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' This is attached after the first Text is set, as for the sex and minority ratios.
            ' The initial colour comes from the Change_Color calls at the end.
            AddHandler LabelBlacks_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            Dim LabelBlacks_StdDev As New System.Windows.Forms.Label()
            LabelBlacks_StdDev.BackColor = System.Drawing.SystemColors.Control
            LabelBlacks_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelBlacks_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelBlacks_StdDev.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 23 + 110 = 133, against the literal 134 of the sex and minority standard deviation
            ' row.
            LabelBlacks_StdDev.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 5, JobTop + VarTop * 5)
            LabelBlacks_StdDev.Name = "lbl_Blacks_StdDev"
            LabelBlacks_StdDev.Size = New System.Drawing.Size(56, 18)
            LabelBlacks_StdDev.TabIndex = 295
            ' The six arguments are total competed, non-minority competed, group competed, total
            ' promotions, non-minority promotions and group promotions. txt_male_nooffemployee
            ' holds the totalpromotion value, so it is the total promotions figure here.
            LabelBlacks_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(txtbox4.Text, Label53.Text, txtBox.Text(), txt_male_nooffemployee.Text, Label29.Text, txtBox2.Text)
            LabelBlacks_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelBlacks_FisherExactTest As New System.Windows.Forms.Label()
            LabelBlacks_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            LabelBlacks_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelBlacks_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelBlacks_FisherExactTest.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelBlacks_FisherExactTest.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 5, JobTop + VarTop * 6)
            LabelBlacks_FisherExactTest.Name = "lbl_Blacks_FisherExactTest"
            LabelBlacks_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            LabelBlacks_FisherExactTest.TabIndex = 400
            ' This reads LabelBlacks_ImpctRatio and LabelBlacks_StdDev, so those two labels must
            ' be computed first. The Hispanic, Asian, P, N and T columns follow the same order.
            LabelBlacks_FisherExactTest.Text = Me.AAPFunctions.FisherExactProbabilityTest(txtbox4.Text, Label53.Text, txtBox.Text(), Label29.Text, txtBox2.Text, LabelBlacks_ImpctRatio.Text, LabelBlacks_StdDev.Text, False)
            LabelBlacks_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelHisp_promotionpercentage As New System.Windows.Forms.Label()
            LabelHisp_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            LabelHisp_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelHisp_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelHisp_promotionpercentage.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelHisp_promotionpercentage.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 6, JobTop + VarTop * 2)
            LabelHisp_promotionpercentage.Name = "lbl_Hisp_promotionpercentage"
            LabelHisp_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            LabelHisp_promotionpercentage.TabIndex = 285
            ' The Hispanic column repeats the five computations of the B column, with txtBox54 as
            ' competed and txtBox55 as promoted. Text and Text() read the same property, and the
            ' empty parentheses change nothing.
            LabelHisp_promotionpercentage.Text = AAPFunctions.Percentage(txtbox4.Text, txtBox54.Text())
            LabelHisp_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelHisp_Rt As New System.Windows.Forms.Label()
            LabelHisp_Rt.BackColor = System.Drawing.SystemColors.Control
            LabelHisp_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelHisp_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelHisp_Rt.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelHisp_Rt.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 6, JobTop + VarTop * 3)
            LabelHisp_Rt.Name = "lbl_Hisp_Rt"
            LabelHisp_Rt.Size = New System.Drawing.Size(56, 18)
            LabelHisp_Rt.TabIndex = 289
            ' Hispanic rate, with txtBox54 as competed and txtBox55 as promoted.
            LabelHisp_Rt.Text = AAPFunctions.RateofSubmission(txtBox54.Text(), txtBox55.Text)
            LabelHisp_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelHisp_ImpctRatio As New System.Windows.Forms.Label()
            LabelHisp_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            LabelHisp_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelHisp_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelHisp_ImpctRatio.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelHisp_ImpctRatio.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 6, JobTop + VarTop * 4)
            LabelHisp_ImpctRatio.Name = "lbl_Hisp_ImpctRatio"
            LabelHisp_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            LabelHisp_ImpctRatio.TabIndex = 294
            ' The reference is again non-minority (Label53, Label29), not the B column or the
            ' total.
            LabelHisp_ImpctRatio.Text = AAPFunctions.ImpactRatio(Label53.Text, txtBox54.Text(), Label29.Text, txtBox55.Text())
            LabelHisp_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' The handler is hooked after the first Text, so this cell's first colour comes from
            ' the Change_Color calls at the end.
            AddHandler LabelHisp_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            Dim LabelHisp_StdDev As New System.Windows.Forms.Label()
            LabelHisp_StdDev.BackColor = System.Drawing.SystemColors.Control
            LabelHisp_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelHisp_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelHisp_StdDev.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelHisp_StdDev.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 6, JobTop + VarTop * 5)
            LabelHisp_StdDev.Name = "lbl_Hisp_StdDev"
            LabelHisp_StdDev.Size = New System.Drawing.Size(56, 18)
            LabelHisp_StdDev.TabIndex = 295
            ' The six-argument order is the same as in the B column, with txtBox54 and txtBox55 in
            ' the group positions.
            LabelHisp_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(txtbox4.Text, Label53.Text, txtBox54.Text, txt_male_nooffemployee.Text, Label29.Text, txtBox55.Text)
            LabelHisp_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelHisp_FisherExactTest As New System.Windows.Forms.Label()
            LabelHisp_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            LabelHisp_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelHisp_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelHisp_FisherExactTest.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelHisp_FisherExactTest.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 6, JobTop + VarTop * 6)
            LabelHisp_FisherExactTest.Name = "lbl_Hisp_FisherExactTest"
            LabelHisp_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            LabelHisp_FisherExactTest.TabIndex = 400
            ' This reads LabelHisp_ImpctRatio and LabelHisp_StdDev, both set just above it.
            LabelHisp_FisherExactTest.Text = Me.AAPFunctions.FisherExactProbabilityTest(txtbox4.Text, Label53.Text, txtBox54.Text, Label29.Text, txtBox55.Text, LabelHisp_ImpctRatio.Text, LabelHisp_StdDev.Text, False)
            LabelHisp_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelAsianPI_promotionpercentage As New System.Windows.Forms.Label()
            LabelAsianPI_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            LabelAsianPI_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelAsianPI_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelAsianPI_promotionpercentage.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelAsianPI_promotionpercentage.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 7, JobTop + VarTop * 2)
            LabelAsianPI_promotionpercentage.Name = "lbl_AsianPI_promotionpercentage"
            LabelAsianPI_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            LabelAsianPI_promotionpercentage.TabIndex = 285
            ' The Asian column uses txtBox56 as competed and txtBox57 as promoted, with the same
            ' txtbox4 pool.
            LabelAsianPI_promotionpercentage.Text = AAPFunctions.Percentage(txtbox4.Text, txtBox56.Text())
            LabelAsianPI_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelAsianPI_Rt As New System.Windows.Forms.Label()
            LabelAsianPI_Rt.BackColor = System.Drawing.SystemColors.Control
            LabelAsianPI_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelAsianPI_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelAsianPI_Rt.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelAsianPI_Rt.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 7, JobTop + VarTop * 3)
            LabelAsianPI_Rt.Name = "lbl_AsianPI_Rt"
            LabelAsianPI_Rt.Size = New System.Drawing.Size(56, 18)
            LabelAsianPI_Rt.TabIndex = 289
            ' Asian rate, with txtBox56 as competed and txtBox57 as promoted.
            LabelAsianPI_Rt.Text = AAPFunctions.RateofSubmission(txtBox56.Text(), txtBox57.Text)
            LabelAsianPI_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelAsianPI_ImpctRatio As New System.Windows.Forms.Label()
            LabelAsianPI_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            LabelAsianPI_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelAsianPI_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelAsianPI_ImpctRatio.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelAsianPI_ImpctRatio.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 7, JobTop + VarTop * 4)
            LabelAsianPI_ImpctRatio.Name = "lbl_AsianPI_ImpctRatio"
            LabelAsianPI_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            LabelAsianPI_ImpctRatio.TabIndex = 294
            ' The Asian group is compared with the non-minority counts in Label53 and Label29.
            LabelAsianPI_ImpctRatio.Text = AAPFunctions.ImpactRatio(Label53.Text, txtBox56.Text(), Label29.Text, txtBox57.Text())
            LabelAsianPI_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' The same late hook applies, so the first colour comes from Change_Color at the end.
            AddHandler LabelAsianPI_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            Dim LabelAsianPI_StdDev As New System.Windows.Forms.Label()
            LabelAsianPI_StdDev.BackColor = System.Drawing.SystemColors.Control
            LabelAsianPI_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelAsianPI_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelAsianPI_StdDev.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelAsianPI_StdDev.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 7, JobTop + VarTop * 5)
            LabelAsianPI_StdDev.Name = "lbl_AsianPI_StdDev"
            LabelAsianPI_StdDev.Size = New System.Drawing.Size(56, 18)
            LabelAsianPI_StdDev.TabIndex = 295
            ' The Asian standard deviation test uses the same total competed, non-minority and
            ' total promotion inputs as every other race column.
            LabelAsianPI_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(txtbox4.Text, Label53.Text, txtBox56.Text, txt_male_nooffemployee.Text, Label29.Text, txtBox57.Text())
            LabelAsianPI_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelAsianPI_FisherExactTest As New System.Windows.Forms.Label()
            LabelAsianPI_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            LabelAsianPI_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelAsianPI_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelAsianPI_FisherExactTest.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelAsianPI_FisherExactTest.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 7, JobTop + VarTop * 6)
            LabelAsianPI_FisherExactTest.Name = "lbl_AsianPI_FisherExactTest"
            LabelAsianPI_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            LabelAsianPI_FisherExactTest.TabIndex = 400
            ' The Asian ratio and standard deviation labels above must be filled before this call
            ' reads them.
            LabelAsianPI_FisherExactTest.Text = Me.AAPFunctions.FisherExactProbabilityTest(txtbox4.Text, Label53.Text, txtBox56.Text, Label29.Text, txtBox57.Text, LabelAsianPI_ImpctRatio.Text, LabelAsianPI_StdDev.Text, False)
            LabelAsianPI_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelNativeHawaiian_promotionpercentage As New System.Windows.Forms.Label()
            LabelNativeHawaiian_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            LabelNativeHawaiian_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelNativeHawaiian_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelNativeHawaiian_promotionpercentage.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelNativeHawaiian_promotionpercentage.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 8, JobTop + VarTop * 2)
            LabelNativeHawaiian_promotionpercentage.Name = "lbl_NativeHawaiian_promotionpercentage"
            LabelNativeHawaiian_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            LabelNativeHawaiian_promotionpercentage.TabIndex = 285
            ' The column under the P caption uses txtBox58 as competed and txtBox59 as promoted.
            LabelNativeHawaiian_promotionpercentage.Text = AAPFunctions.Percentage(txtbox4.Text, txtBox58.Text())
            LabelNativeHawaiian_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelNativeHawaiian_Rt As New System.Windows.Forms.Label()
            LabelNativeHawaiian_Rt.BackColor = System.Drawing.SystemColors.Control
            LabelNativeHawaiian_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelNativeHawaiian_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelNativeHawaiian_Rt.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelNativeHawaiian_Rt.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 8, JobTop + VarTop * 3)
            LabelNativeHawaiian_Rt.Name = "lbl_NativeHawaiian_Rt"
            LabelNativeHawaiian_Rt.Size = New System.Drawing.Size(56, 18)
            LabelNativeHawaiian_Rt.TabIndex = 289
            ' The rate for this column, with txtBox58 as competed and txtBox59 as promoted.
            LabelNativeHawaiian_Rt.Text = AAPFunctions.RateofSubmission(txtBox58.Text(), txtBox59.Text)
            LabelNativeHawaiian_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelNativeHawaiian_ImpctRatio As New System.Windows.Forms.Label()
            LabelNativeHawaiian_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            LabelNativeHawaiian_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelNativeHawaiian_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelNativeHawaiian_ImpctRatio.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelNativeHawaiian_ImpctRatio.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 8, JobTop + VarTop * 4)
            LabelNativeHawaiian_ImpctRatio.Name = "lbl_NativeHawaiian_ImpctRatio"
            LabelNativeHawaiian_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            LabelNativeHawaiian_ImpctRatio.TabIndex = 294
            ' The same non-minority reference, Label53 and Label29, is used here.
            LabelNativeHawaiian_ImpctRatio.Text = AAPFunctions.ImpactRatio(Label53.Text, txtBox58.Text(), Label29.Text, txtBox59.Text)
            LabelNativeHawaiian_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' The handler is hooked after the first Text, as in every other impact ratio cell.
            AddHandler LabelNativeHawaiian_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            Dim LabelNativeHawaiian_StdDev As New System.Windows.Forms.Label()
            LabelNativeHawaiian_StdDev.BackColor = System.Drawing.SystemColors.Control
            LabelNativeHawaiian_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelNativeHawaiian_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelNativeHawaiian_StdDev.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelNativeHawaiian_StdDev.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 8, JobTop + VarTop * 5)
            LabelNativeHawaiian_StdDev.Name = "lbl_NativeHawaiian_StdDev"
            LabelNativeHawaiian_StdDev.Size = New System.Drawing.Size(56, 18)
            LabelNativeHawaiian_StdDev.TabIndex = 295
            ' The six arguments follow the order of the B column, with txtBox58 and txtBox59 as
            ' the group counts.
            LabelNativeHawaiian_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(txtbox4.Text, Label53.Text, txtBox58.Text, txt_male_nooffemployee.Text, Label29.Text, txtBox59.Text())
            LabelNativeHawaiian_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelNativeHawaiian_FisherExactTest As New System.Windows.Forms.Label()
            LabelNativeHawaiian_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            LabelNativeHawaiian_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelNativeHawaiian_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelNativeHawaiian_FisherExactTest.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelNativeHawaiian_FisherExactTest.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 8, JobTop + VarTop * 6)
            LabelNativeHawaiian_FisherExactTest.Name = "lbl_NativeHawaiian_FisherExactTest"
            LabelNativeHawaiian_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            LabelNativeHawaiian_FisherExactTest.TabIndex = 400
            ' This reads the ratio and standard deviation labels of this column, which are
            ' computed just above.
            LabelNativeHawaiian_FisherExactTest.Text = Me.AAPFunctions.FisherExactProbabilityTest(txtbox4.Text, Label53.Text, txtBox58.Text, Label29.Text, txtBox59.Text, LabelNativeHawaiian_ImpctRatio.Text, LabelNativeHawaiian_StdDev.Text, False)
            LabelNativeHawaiian_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelNative_promotionpercentage As New System.Windows.Forms.Label()
            LabelNative_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            LabelNative_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelNative_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelNative_promotionpercentage.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelNative_promotionpercentage.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 9, JobTop + VarTop * 2)
            LabelNative_promotionpercentage.Name = "lbl_Native_promotionpercentage"
            LabelNative_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            LabelNative_promotionpercentage.TabIndex = 285
            ' The N column uses txtBox60 as competed and txtBox61 as promoted.
            LabelNative_promotionpercentage.Text = AAPFunctions.Percentage(txtbox4.Text, txtBox60.Text())
            LabelNative_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelNative_Rt As New System.Windows.Forms.Label()
            LabelNative_Rt.BackColor = System.Drawing.SystemColors.Control
            LabelNative_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelNative_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelNative_Rt.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelNative_Rt.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 9, JobTop + VarTop * 3)
            LabelNative_Rt.Name = "lbl_Native_Rt"
            LabelNative_Rt.Size = New System.Drawing.Size(56, 18)
            LabelNative_Rt.TabIndex = 289
            ' The N rate, with txtBox60 as competed and txtBox61 as promoted.
            LabelNative_Rt.Text = AAPFunctions.RateofSubmission(txtBox60.Text(), txtBox61.Text)
            LabelNative_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelNative_ImpctRatio As New System.Windows.Forms.Label()
            LabelNative_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            LabelNative_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelNative_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelNative_ImpctRatio.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelNative_ImpctRatio.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 9, JobTop + VarTop * 4)
            LabelNative_ImpctRatio.Name = "lbl_Native_ImpctRatio"
            LabelNative_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            LabelNative_ImpctRatio.TabIndex = 294
            ' The N group is measured against the non-minority counts in Label53 and Label29.
            LabelNative_ImpctRatio.Text = AAPFunctions.ImpactRatio(Label53.Text, txtBox60.Text(), Label29.Text, txtBox61.Text)
            LabelNative_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' The handler is hooked after the first Text, so Change_Color at the end sets the
            ' first colour.
            AddHandler LabelNative_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            Dim LabelNative_StdDev As New System.Windows.Forms.Label()
            LabelNative_StdDev.BackColor = System.Drawing.SystemColors.Control
            LabelNative_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelNative_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelNative_StdDev.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelNative_StdDev.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 9, JobTop + VarTop * 5)
            LabelNative_StdDev.Name = "lbl_Native_StdDev"
            LabelNative_StdDev.Size = New System.Drawing.Size(56, 18)
            LabelNative_StdDev.TabIndex = 295
            ' The N standard deviation test has the same argument order as the other race columns.
            LabelNative_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(txtbox4.Text, Label53.Text, txtBox60.Text, txt_male_nooffemployee.Text, Label29.Text, txtBox61.Text())
            LabelNative_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelNative_FisherExactTest As New System.Windows.Forms.Label()
            LabelNative_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            LabelNative_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelNative_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelNative_FisherExactTest.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelNative_FisherExactTest.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 9, JobTop + VarTop * 6)
            LabelNative_FisherExactTest.Name = "lbl_Native_FisherExactTest"
            LabelNative_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            LabelNative_FisherExactTest.TabIndex = 400
            ' The N ratio and standard deviation labels must be set before this Fisher call.
            LabelNative_FisherExactTest.Text = Me.AAPFunctions.FisherExactProbabilityTest(txtbox4.Text, Label53.Text, txtBox60.Text, Label29.Text, txtBox61.Text, LabelNative_ImpctRatio.Text, LabelNative_StdDev.Text, False)
            LabelNative_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelAsTwoorMore_promotionpercentage As New System.Windows.Forms.Label()
            LabelAsTwoorMore_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            LabelAsTwoorMore_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelAsTwoorMore_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelAsTwoorMore_promotionpercentage.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelAsTwoorMore_promotionpercentage.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 10, JobTop + VarTop * 2)
            LabelAsTwoorMore_promotionpercentage.Name = "lbl_TwoorMore_promotionpercentage"
            LabelAsTwoorMore_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            LabelAsTwoorMore_promotionpercentage.TabIndex = 285
            ' The T column uses txtBox62 as competed and txtBox63 as promoted. Its variables carry
            ' the LabelAsTwoorMore prefix, while their Names use lbl_TwoorMore.
            LabelAsTwoorMore_promotionpercentage.Text = AAPFunctions.Percentage(txtbox4.Text, txtBox62.Text())
            LabelAsTwoorMore_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelAsTwoorMore_Rt As New System.Windows.Forms.Label()
            LabelAsTwoorMore_Rt.BackColor = System.Drawing.SystemColors.Control
            LabelAsTwoorMore_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelAsTwoorMore_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelAsTwoorMore_Rt.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelAsTwoorMore_Rt.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 10, JobTop + VarTop * 3)
            LabelAsTwoorMore_Rt.Name = "lbl_TwoorMore_Rt"
            LabelAsTwoorMore_Rt.Size = New System.Drawing.Size(56, 18)
            LabelAsTwoorMore_Rt.TabIndex = 289
            ' The T rate, with txtBox62 as competed and txtBox63 as promoted.
            LabelAsTwoorMore_Rt.Text = AAPFunctions.RateofSubmission(txtBox62.Text(), txtBox63.Text)
            LabelAsTwoorMore_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelAsTwoorMore_ImpctRatio As New System.Windows.Forms.Label()
            LabelAsTwoorMore_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            LabelAsTwoorMore_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelAsTwoorMore_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelAsTwoorMore_ImpctRatio.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelAsTwoorMore_ImpctRatio.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 10, JobTop + VarTop * 4)
            LabelAsTwoorMore_ImpctRatio.Name = "lbl_TwoorMore_ImpctRatio"
            LabelAsTwoorMore_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            LabelAsTwoorMore_ImpctRatio.TabIndex = 294
            ' As in every race column, the reference is non-minority, Label53 and Label29.
            LabelAsTwoorMore_ImpctRatio.Text = AAPFunctions.ImpactRatio(Label53.Text, txtBox62.Text(), Label29.Text, txtBox63.Text)
            LabelAsTwoorMore_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' This is the last impact ratio hook, attached after the first Text like the others.
            AddHandler LabelAsTwoorMore_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            Dim LabelAsTwoorMore_StdDev As New System.Windows.Forms.Label()
            LabelAsTwoorMore_StdDev.BackColor = System.Drawing.SystemColors.Control
            LabelAsTwoorMore_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelAsTwoorMore_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelAsTwoorMore_StdDev.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelAsTwoorMore_StdDev.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 10, JobTop + VarTop * 5)
            LabelAsTwoorMore_StdDev.Name = "lbl_TwoorMore_StdDev"
            LabelAsTwoorMore_StdDev.Size = New System.Drawing.Size(56, 18)
            LabelAsTwoorMore_StdDev.TabIndex = 295
            ' The T standard deviation test reads txt_male_nooffemployee as total promotions, like
            ' the other race columns.
            LabelAsTwoorMore_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(txtbox4.Text, Label53.Text, txtBox62.Text, txt_male_nooffemployee.Text, Label29.Text, txtBox63.Text())
            LabelAsTwoorMore_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim LabelAsTwoorMore_FisherExactTest As New System.Windows.Forms.Label()
            LabelAsTwoorMore_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            LabelAsTwoorMore_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelAsTwoorMore_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelAsTwoorMore_FisherExactTest.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelAsTwoorMore_FisherExactTest.Location = New System.Drawing.Point(EmpNoLeft + EmpNoWidth * 10, JobTop + VarTop * 6)
            LabelAsTwoorMore_FisherExactTest.Name = "lbl_TwoorMore_FisherExactTest"
            LabelAsTwoorMore_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            LabelAsTwoorMore_FisherExactTest.TabIndex = 400
            ' This is the last computed cell. It reads the T ratio and standard deviation labels
            ' set just above.
            LabelAsTwoorMore_FisherExactTest.Text = Me.AAPFunctions.FisherExactProbabilityTest(txtbox4.Text, Label53.Text, txtBox62.Text, Label29.Text, txtBox63.Text, LabelAsTwoorMore_ImpctRatio.Text, LabelAsTwoorMore_StdDev.Text, False)
            LabelAsTwoorMore_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            txt_Note.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Note.Font = New System.Drawing.Font("Verdana", (6.75!), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Note.ForeColor = System.Drawing.Color.Blue
            ' The box runs from 317 to 661 (317 + 344). That is the same right edge as the
            ' minority cells (605 + 56 = 661), so the note spans the sex and minority block and
            ' stops before the race columns at 677.
            txt_Note.Location = New System.Drawing.Point(317, 177)
            ' The note allows up to 250 characters, unlike the seven allowed for counts.
            txt_Note.MaxLength = 250
            txt_Note.Name = "txt_Note"
            txt_Note.Size = New System.Drawing.Size(344, 18)
            txt_Note.TabIndex = 10
            ' The box is cleared first, so it starts empty when the Notes value is DBNull.
            txt_Note.Text = ""
            ' A DBNull note is replaced with "" in DRPromotionData itself as well as in the box,
            ' so loading the tab changes the row. Text is set before TextChanged is hooked, so
            ' loading the note does not fire txt_Note_TextChanged.
            If (IsDBNull(DRPromotionData("Notes")) = False) Then
                txt_Note.Text = DRPromotionData("Notes")
            Else
                DRPromotionData("Notes") = ""
            End If
            ' The note is left-aligned, unlike the centred count boxes.
            txt_Note.TextAlign = System.Windows.Forms.HorizontalAlignment.Left

            ' The note has no Leave handler. Its edits reach the form through
            ' txt_Note_TextChanged, while count boxes use txt_Leave. It still shares txt_KeyDown
            ' and txt_Enter with the counts.
            AddHandler txt_Note.TextChanged, AddressOf txt_Note_TextChanged
            AddHandler txt_Note.KeyDown, AddressOf txt_KeyDown
            AddHandler txt_Note.Enter, AddressOf txt_Enter

            'TabControl7
            TabControl7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            ' Reordering is allowed, although each TabControl here receives a single tab item.
            TabControl7.CanReorderTabs = True
            ' The strip background runs from White to the second colour. Every tab item background
            ' and border state below is Transparent, so only the selected text colour and the
            ' panel colours mark the tab.
            TabControl7.ColorScheme.TabBackground = System.Drawing.Color.White
            TabControl7.ColorScheme.TabBackground2 = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(215, Byte), Integer))
            TabControl7.ColorScheme.TabBorder = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
            TabControl7.ColorScheme.TabItemBackground = System.Drawing.Color.Transparent
            TabControl7.ColorScheme.TabItemBackground2 = System.Drawing.Color.Transparent
            TabControl7.ColorScheme.TabItemBorder = System.Drawing.Color.Transparent
            TabControl7.ColorScheme.TabItemBorderDark = System.Drawing.Color.Transparent
            TabControl7.ColorScheme.TabItemBorderLight = System.Drawing.Color.Transparent
            TabControl7.ColorScheme.TabItemHotBackground = System.Drawing.Color.Transparent
            TabControl7.ColorScheme.TabItemHotBackground2 = System.Drawing.Color.Transparent
            TabControl7.ColorScheme.TabItemHotBorder = System.Drawing.Color.Transparent
            TabControl7.ColorScheme.TabItemHotBorderDark = System.Drawing.Color.Transparent
            TabControl7.ColorScheme.TabItemHotBorderLight = System.Drawing.Color.Transparent
            TabControl7.ColorScheme.TabItemSelectedBackground = System.Drawing.Color.Transparent
            TabControl7.ColorScheme.TabItemSelectedBackground2 = System.Drawing.Color.Transparent
            TabControl7.ColorScheme.TabItemSelectedBorder = System.Drawing.Color.Transparent
            TabControl7.ColorScheme.TabItemSelectedBorderDark = System.Drawing.Color.Transparent
            TabControl7.ColorScheme.TabItemSelectedBorderLight = System.Drawing.Color.Transparent
            TabControl7.ColorScheme.TabItemSelectedText = System.Drawing.Color.Black
            TabControl7.ColorScheme.TabPanelBackground = System.Drawing.Color.White
            TabControl7.ColorScheme.TabPanelBackground2 = System.Drawing.Color.White
            TabControl7.ColorScheme.TabPanelBorder = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
            ' The panel becomes a child of the tab control here. It is linked to TabItem7 further
            ' down through TabItem and AttachedControl.
            TabControl7.Controls.Add(TabControlPanel7)
            TabControl7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Every job group tab gets the same Name, TabControlD, so a lookup by this Name cannot
            ' tell tabs apart. The job group code is kept in Text below and in the tab item Name.
            TabControl7.Name = "TabControlD"
            ' Text holds only the raw JobGroupCode. The visible caption comes from TabItem7.Text.
            TabControl7.Text = DRPromotionData("JobGroupCode")
            TabControl7.SelectedTabFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Index 0 is the only tab item this control receives.
            TabControl7.SelectedTabIndex = 0
            ' The height of 239 is the 25 px tab strip plus the 214 px panel placed at y 25.
            ' Change them together.
            TabControl7.Size = New System.Drawing.Size(1100, 239)
            ' The OneNote strip style applies to this tab control only. Each job group tab sets it
            ' again.
            TabControl7.Style = DevComponents.DotNetBar.eTabStripStyle.OneNote
            ' The fixed layout with a navigation box is set per tab control, as with the style
            ' above.
            TabControl7.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
            ' TabItem7 joins the strip here. The panel it shows is set later through
            ' AttachedControl.
            TabControl7.Tabs.Add(TabItem7)
            TabControl7.TabScrollAutoRepeat = True

            'TabControlPanel7
            TabControlPanel7.Anchor = System.Windows.Forms.AnchorStyles.Top
            TabControlPanel7.AntiAlias = True
            ' Add order sets the z-order, and earlier children are drawn on top. Focus order still
            ' follows each control's TabIndex, not this list.
            TabControlPanel7.Controls.Add(LabelTotal)
            TabControlPanel7.Controls.Add(LabelMale)
            TabControlPanel7.Controls.Add(LabelFemale)
            TabControlPanel7.Controls.Add(LabelNonMinority)
            TabControlPanel7.Controls.Add(LabelMinority)
            TabControlPanel7.Controls.Add(Label61)
            TabControlPanel7.Controls.Add(Label58)
            TabControlPanel7.Controls.Add(Label41)
            TabControlPanel7.Controls.Add(Label40)
            TabControlPanel7.Controls.Add(Label10)
            TabControlPanel7.Controls.Add(Label9)
            TabControlPanel7.Controls.Add(txtbox4)
            TabControlPanel7.Controls.Add(Label28)
            TabControlPanel7.Controls.Add(txtbox3)
            TabControlPanel7.Controls.Add(Label53)
            TabControlPanel7.Controls.Add(Label31)
            TabControlPanel7.Controls.Add(txt_male_nooffemployee)
            TabControlPanel7.Controls.Add(Label30)
            TabControlPanel7.Controls.Add(txtbox18)
            TabControlPanel7.Controls.Add(Label29)
            TabControlPanel7.Controls.Add(Label38)
            TabControlPanel7.Controls.Add(Label39)
            TabControlPanel7.Controls.Add(Label42)
            TabControlPanel7.Controls.Add(Label43)
            TabControlPanel7.Controls.Add(Label44)
            TabControlPanel7.Controls.Add(Label34)
            TabControlPanel7.Controls.Add(Label45)
            TabControlPanel7.Controls.Add(Label46)
            TabControlPanel7.Controls.Add(Label47)
            TabControlPanel7.Controls.Add(Label48)
            TabControlPanel7.Controls.Add(Label51)
            TabControlPanel7.Controls.Add(Label52)
            TabControlPanel7.Controls.Add(Label4)
            TabControlPanel7.Controls.Add(Label2)
            TabControlPanel7.Controls.Add(Label20)
            TabControlPanel7.Controls.Add(Label21)
            TabControlPanel7.Controls.Add(Label1)
            TabControlPanel7.Controls.Add(Label3)
            TabControlPanel7.Controls.Add(LabelBlacks)
            TabControlPanel7.Controls.Add(LabelHisp)
            TabControlPanel7.Controls.Add(LabelAsianPI)
            TabControlPanel7.Controls.Add(LabelNativeHawaiian)
            TabControlPanel7.Controls.Add(LabelNative)
            TabControlPanel7.Controls.Add(LabelTwoorMore)
            TabControlPanel7.Controls.Add(txtBox)
            TabControlPanel7.Controls.Add(txtBox2)
            TabControlPanel7.Controls.Add(LabelBlacks_promotionpercentage)
            TabControlPanel7.Controls.Add(LabelBlacks_Rt)
            TabControlPanel7.Controls.Add(LabelBlacks_ImpctRatio)
            TabControlPanel7.Controls.Add(LabelBlacks_StdDev)
            TabControlPanel7.Controls.Add(LabelBlacks_FisherExactTest)
            TabControlPanel7.Controls.Add(txtBox54)
            TabControlPanel7.Controls.Add(txtBox55)
            TabControlPanel7.Controls.Add(LabelHisp_promotionpercentage)
            TabControlPanel7.Controls.Add(LabelHisp_Rt)
            TabControlPanel7.Controls.Add(LabelHisp_ImpctRatio)
            TabControlPanel7.Controls.Add(LabelHisp_StdDev)
            TabControlPanel7.Controls.Add(LabelHisp_FisherExactTest)
            TabControlPanel7.Controls.Add(txtBox56)
            TabControlPanel7.Controls.Add(txtBox57)
            TabControlPanel7.Controls.Add(LabelAsianPI_promotionpercentage)
            TabControlPanel7.Controls.Add(LabelAsianPI_Rt)
            TabControlPanel7.Controls.Add(LabelAsianPI_ImpctRatio)
            TabControlPanel7.Controls.Add(LabelAsianPI_StdDev)
            TabControlPanel7.Controls.Add(LabelAsianPI_FisherExactTest)
            TabControlPanel7.Controls.Add(txtBox58)
            TabControlPanel7.Controls.Add(txtBox59)
            TabControlPanel7.Controls.Add(LabelNativeHawaiian_promotionpercentage)
            TabControlPanel7.Controls.Add(LabelNativeHawaiian_Rt)
            TabControlPanel7.Controls.Add(LabelNativeHawaiian_ImpctRatio)
            TabControlPanel7.Controls.Add(LabelNativeHawaiian_StdDev)
            TabControlPanel7.Controls.Add(LabelNativeHawaiian_FisherExactTest)
            TabControlPanel7.Controls.Add(txtBox60)
            TabControlPanel7.Controls.Add(txtBox61)
            TabControlPanel7.Controls.Add(LabelNative_promotionpercentage)
            TabControlPanel7.Controls.Add(LabelNative_Rt)
            TabControlPanel7.Controls.Add(LabelNative_ImpctRatio)
            TabControlPanel7.Controls.Add(LabelNative_StdDev)
            TabControlPanel7.Controls.Add(LabelNative_FisherExactTest)
            TabControlPanel7.Controls.Add(txtBox62)
            TabControlPanel7.Controls.Add(txtBox63)
            TabControlPanel7.Controls.Add(LabelAsTwoorMore_promotionpercentage)
            TabControlPanel7.Controls.Add(LabelAsTwoorMore_Rt)
            TabControlPanel7.Controls.Add(LabelAsTwoorMore_ImpctRatio)
            TabControlPanel7.Controls.Add(LabelAsTwoorMore_StdDev)
            TabControlPanel7.Controls.Add(LabelAsTwoorMore_FisherExactTest)
            ' The note box is added last, after every race column.
            TabControlPanel7.Controls.Add(txt_Note)

            ' This gives one pixel of padding on each side of the panel.
            TabControlPanel7.DockPadding.All = 1
            ' The panel starts below the 25 px strip. Its top of 25 plus its height of 214 gives
            ' the TabControl height of 239.
            TabControlPanel7.Location = New System.Drawing.Point(0, 25)
            ' Like the tab control, every panel carries the same Name, TabControlPanelD.
            TabControlPanel7.Name = "TabControlPanelD"
            ' The width matches the 1100 px TabControl, and the last race column ends at 1093
            ' inside it.
            TabControlPanel7.Size = New System.Drawing.Size(1100, 214)
            TabControlPanel7.Style.Alignment = System.Drawing.StringAlignment.Center
            ' The gradient runs from BackColor1 to BackColor2 at the 90 degree angle set below. It
            ' shows through the transparent captions.
            TabControlPanel7.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
            TabControlPanel7.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(238, Byte), Integer))
            TabControlPanel7.Style.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.Tile
            ' The single-line border uses the same colour as the strip's TabPanelBorder.
            TabControlPanel7.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            TabControlPanel7.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
            ' Top is left out, so the panel draws no line along the edge it shares with the strip.
            TabControlPanel7.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Bottom Or DevComponents.DotNetBar.eBorderSide.Left) _
                                                       Or DevComponents.DotNetBar.eBorderSide.Right) _
                                                      , DevComponents.DotNetBar.eBorderSide)
            TabControlPanel7.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
            TabControlPanel7.Style.GradientAngle = 90
            TabControlPanel7.StyleMouseDown.Alignment = System.Drawing.StringAlignment.Center
            TabControlPanel7.StyleMouseDown.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedText
            TabControlPanel7.StyleMouseOver.Alignment = System.Drawing.StringAlignment.Center
            TabControlPanel7.StyleMouseOver.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemHotText
            ' This links the panel back to its tab item, and TabItem7.AttachedControl points the
            ' other way.
            TabControlPanel7.TabItem = TabItem7
            ' New tabs are stacked top to bottom. The last child already in pnlMain sets the top
            ' of this tab, and the -1 overlaps the two borders by one pixel. For example, a
            ' previous tab at Top 0 with Height 239 puts this one at 238. This must run before
            ' TabControl7 is added to pnlMain; otherwise the last control would be this tab
            ' itself.
            If pnlMain.Controls.Count > 0 Then
                ' The last child is the previous job group's tab when only tabs have been added to
                ' pnlMain. Any other control added to pnlMain last would set the position instead.
                Dim c As Control = pnlMain.Controls(pnlMain.Controls.Count - 1)
                ' Left is fixed at 10 for every tab, and the new Top is the previous bottom minus
                ' one.
                TabControl7.Location = New System.Drawing.Point(10, c.Top + c.Height + -1)
            Else
                ' The first tab in an empty pnlMain starts at 10, 0.
                TabControl7.Location = New System.Drawing.Point(10, 0)
            End If

            'TabItem7
            TabItem7.AttachedControl = TabControlPanel7
            ' Suffixing JobGroupCode keeps the tab item names apart across job groups, as long as
            ' the codes differ. The visible tab text is strName, while TabControl7.Text holds the
            ' code.
            TabItem7.Name = "TabItemD" + DRPromotionData("JobGroupCode")
            ' strName arrives from Initialization as the code, " - ", and the formatted job group
            ' name, and becomes the text shown on the tab.
            TabItem7.Text = strName

            ' Adding the tab makes it the last child of pnlMain, and the next call for another job
            ' group places its own tab from that.
            pnlMain.Controls.Add(TabControl7)

            ' EndInit runs only after the tab is inside pnlMain. The call that follows receives
            ' the input boxes and the percentage, rate, impact ratio and standard deviation
            ' labels. The Fisher labels (Label1, Label3 and the race Fisher labels) are not in its
            ' argument list.
            CType(TabControl7, System.ComponentModel.ISupportInitialize).EndInit()

            'calculate aal standard value wise control 
            Calculate_Standard_Values_Control1(txtbox4, Label28, txtbox3, Label53, Label31, txt_male_nooffemployee, Label30, txtbox18, Label29, Label38, Label39, Label42, Label43, Label44, Label34, Label45, Label46, Label47, Label48, Label51, Label52, Label4, Label2, txtBox, txtBox54, txtBox56, txtBox58, txtBox60, txtBox62, txtBox2, txtBox55, txtBox57, txtBox59, txtBox61, txtBox63, LabelBlacks_promotionpercentage, LabelHisp_promotionpercentage, LabelAsianPI_promotionpercentage, LabelNativeHawaiian_promotionpercentage, LabelNative_promotionpercentage, LabelAsTwoorMore_promotionpercentage, LabelBlacks_Rt, LabelHisp_Rt, LabelAsianPI_Rt, LabelNativeHawaiian_Rt, LabelNative_Rt, LabelAsTwoorMore_Rt, LabelBlacks_ImpctRatio, LabelHisp_ImpctRatio, LabelAsianPI_ImpctRatio, LabelNativeHawaiian_ImpctRatio, LabelNative_ImpctRatio, LabelAsTwoorMore_ImpctRatio, LabelBlacks_StdDev, LabelHisp_StdDev, LabelAsianPI_StdDev, LabelNativeHawaiian_StdDev, LabelNative_StdDev, LabelAsTwoorMore_StdDev)

            ' Each impact ratio label's TextChanged handler was attached after its first Text was
            ' set, so the handler has not run for these starting values. Change_Color is applied
            ' here so the first display is coloured as well.
            Change_Color(Label51)
            ' Label52 receives the same first colouring as Label51.
            Change_Color(Label52)

            ' A new race column needs both its TextChanged hook and a Change_Color call here, or
            ' its first display misses the colouring the other ratios get.
            Change_Color(LabelBlacks_ImpctRatio)
            Change_Color(LabelHisp_ImpctRatio)
            Change_Color(LabelAsianPI_ImpctRatio)
            Change_Color(LabelNativeHawaiian_ImpctRatio)
            Change_Color(LabelNative_ImpctRatio)
            ' This is the last Change_Color call. The rate, percentage, standard deviation and
            ' Fisher labels get none.
            Change_Color(LabelAsTwoorMore_ImpctRatio)

            ' Initialization calls this as a statement and ignores the returned control, because
            ' the tab is already reachable through pnlMain.
            Return TabControl7


        Catch ex As Exception
            ' Any exception from building or computing ends here. It is logged and shown in a
            ' message box, and the function then returns Nothing, so the caller gets no tab and
            ' nothing is rethrown.
            log.Error("", ex)
            ' With no style argument, MsgBox shows an OK button under the title Exception. No
            ' exception leaves this function, so the loop in Initialization moves on to the next
            ' job group, and each failing group shows its own box.
            MsgBox(ex.Message, , "Exception")
        End Try
        ' This line is reached only after an exception, because the success path leaves through
        ' the Return inside the Try.
        log.Debug("<<")
    End Function

End Class
