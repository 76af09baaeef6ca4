Imports DevComponents.DotNetBar
Imports EVRAZO.FUNCTIONS
Partial Public Class Frm_AdvImpactAnalysisHiringStep7
    Inherits MDIChild

#Region " Controls Creatrion Code for Hiring Data "

    ''' <summary>
    ''' Builds one tab for a job group row. It holds the applicant and external hire counts by sex
    ''' and race, the derived pool shares, hire rates, most favored group, impact ratios, standard
    ''' deviation and Fisher tests, and the note. The tab is added to pnlMain below the previous one
    ''' and returned. If any step throws, the function returns Nothing. Only "Notes" is checked for
    ''' DBNull, so every count column in DRHiring must hold a number; a null or non-numeric count
    ''' throws and no tab is returned.
    ''' </summary>
    Private Function AddHiringDataSegment(ByRef strName As String, ByRef DRHiring As DataRow) As DevComponents.DotNetBar.TabControl
        ' The entry trace is written on every call, before any control exists. A ">>" with no
        ' error logged after it for the same call therefore means the tab was built and returned.
        log.Debug(">>")
        ' One Try covers everything from creating controls to coloring the rate labels. A failure
        ' at any step, such as a count that will not convert or a failing AAPFunctions call,
        ' abandons the rest of the tab instead of returning it partly filled.
        Try
            ' The three DotNetBar objects work as a set. The TabItem is the tab header that shows
            ' strName. The TabControl holds the strip and is the object placed in pnlMain and
            ' returned. The TabControlPanel is the surface that carries every label and field
            ' built below.
            Dim TbPage As DevComponents.DotNetBar.TabItem
            Dim TbControl As DevComponents.DotNetBar.TabControl
            Dim TbCtrlPanel As DevComponents.DotNetBar.TabControlPanel

            ' The header row sits at y 5. Data rows start at intTopHeader and step by
            ' intTopMarginEachRow, so row k is at 23 + 22k. The counts are at 23 and 45, and the
            ' note is at 23 + 22 * 8 = 199.
            Dim intTop As Integer = 5

            Dim intTopHeader As Integer = 23
            Dim intTopMarginEachRow As Integer = 22
            Dim intLeftMargin As Integer = 10
            ' Race columns n = 7 to 13 sit at 250 + 66n, so W is at 712 and T at 1108. With 56-px
            ' fields this leaves a 10-px gap per column. W starts at 712, exactly where the 72-px
            ' Race Unkn header from 640 ends.
            Dim intStartLeftEachFieldGroups As Integer = 250
            ' Only the seven race columns and the spanned label widths come from this pitch. Total
            ' through Race Unkn use literal x values. Changing 66 moves W to T and resizes the
            ' two-column and seven-column labels, but leaves the sex and Non-Min/Min columns where
            ' they are.
            Dim intWidthEachField As Integer = 66

            ' Every control here is a local of this call, so each job group tab gets its own
            ' complete set. After the method ends they are reached through the panel's Controls
            ' collection, through the arguments given to fill_data_datarow, or as the sender of
            ' their event handlers.
            Dim Label64 As New System.Windows.Forms.Label
            Dim Label63 As New System.Windows.Forms.Label
            Dim Label62 As New System.Windows.Forms.Label
            Dim Label61 As New System.Windows.Forms.Label
            Dim Label59 As New System.Windows.Forms.Label
            Dim Label58 As New System.Windows.Forms.Label
            Dim Label57 As New System.Windows.Forms.Label
            Dim Label49 As New System.Windows.Forms.Label
            Dim Label48 As New System.Windows.Forms.Label
            Dim Label47 As New System.Windows.Forms.Label
            Dim Label46 As New System.Windows.Forms.Label
            Dim Label37 As New System.Windows.Forms.Label
            Dim Label36 As New System.Windows.Forms.Label
            Dim Label45 As New System.Windows.Forms.Label
            Dim Label44 As New System.Windows.Forms.Label
            Dim Label43 As New System.Windows.Forms.Label
            ' The declared type decides whether a value can be typed. Counts a user may change are
            ' TextBox. Computed values, and counts shown only as loaded, are Label, whatever
            ' prefix the variable name carries.
            Dim txt_Total_Applicant As New System.Windows.Forms.TextBox
            Dim Label65 As New System.Windows.Forms.Label
            Dim txt_Female_Applicant As New System.Windows.Forms.TextBox
            Dim txt_Sunknown_Applicant As New System.Windows.Forms.TextBox
            Dim Label70 As New System.Windows.Forms.Label
            Dim Label71 As New System.Windows.Forms.Label
            Dim txt_RUnknown_Applicant As New System.Windows.Forms.TextBox
            Dim txt_Total_ExtHire As New System.Windows.Forms.TextBox
            Dim lbl_Male_ExtHire As New System.Windows.Forms.Label
            Dim txt_Female_ExtHire As New System.Windows.Forms.TextBox
            ' Despite the txt prefix, these two are Labels, so the Non-Min and Min hire counts
            ' cannot be typed into on this tab.
            Dim txt_NonMin_ExtHire As New System.Windows.Forms.Label
            Dim txt_Min_ExtHire As New System.Windows.Forms.Label
            Dim lbl_Runknown_Exthire As New System.Windows.Forms.Label
            Dim lbl_Male_ApplicantPool As New System.Windows.Forms.Label
            Dim lbl_female_ApplicantPool As New System.Windows.Forms.Label
            Dim lbl_NonMin_ApplicantPool As New System.Windows.Forms.Label
            Dim lbl_Min_ApplicantPool As New System.Windows.Forms.Label
            Dim lbl_Runknown_ApplicantPool As New System.Windows.Forms.Label
            Dim lbl_Total_RtHire As New System.Windows.Forms.Label
            Dim lbl_Male_RtHire As New System.Windows.Forms.Label
            Dim lbl_Female_RtHire As New System.Windows.Forms.Label
            Dim lbl_Sunknowne_RtHire As New System.Windows.Forms.Label
            Dim lbl_NonMin_RtHire As New System.Windows.Forms.Label
            Dim lbl_Min_RtHire As New System.Windows.Forms.Label
            Dim lbl_MostFavored_MaleFemale As New System.Windows.Forms.Label
            Dim lbl_MostFavored_WhitesMinorities As New System.Windows.Forms.Label
            Dim lbl_Female_ImpctRatio As New System.Windows.Forms.Label
            Dim lbl_Min_ImpctRatio As New System.Windows.Forms.Label
            Dim lbl_Runknown_RtHire As New System.Windows.Forms.Label
            Dim lbl_Female_StdDev As New System.Windows.Forms.Label
            Dim lbl_Min_StdDev As New System.Windows.Forms.Label
            Dim lbl_Sunknown_Exthire As New System.Windows.Forms.Label
            Dim lbl_Sunknown_ApplicantPool As New System.Windows.Forms.Label
            Dim lbl_Female_FisherExactTest As New System.Windows.Forms.Label
            Dim lbl_Min_FisherExactTest As New System.Windows.Forms.Label
            Dim txt_Note As New System.Windows.Forms.TextBox
            ' The TabItem takes the form's components container, as designer-style code does.
            ' TbControl and TbCtrlPanel are created without one.
            TbPage = New DevComponents.DotNetBar.TabItem(components)
            TbControl = New DevComponents.DotNetBar.TabControl
            TbCtrlPanel = New DevComponents.DotNetBar.TabControlPanel
            ' Paired with EndInit after the tab control is added to pnlMain.
            CType(TbControl, System.ComponentModel.ISupportInitialize).BeginInit()
            '
            'Label64
            '
            Label64.BackColor = System.Drawing.Color.Transparent
            ' Only the font size scales with Frm_MDI.CurrentFactorX; location and size stay fixed
            ' pixel values. The race letter headers and all data fields use unscaled font sizes.
            Label64.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The header's x matches the Total field column at 250 and its width matches the 56-px
            ' fields, so the centered text sits straight over the values. Male at 318, Female at
            ' 384 and Min at 582 line up the same way.
            Label64.Location = New System.Drawing.Point(250, intTop)
            ' Header Names are fixed strings that do not follow the variable names; Label64 is
            ' named "Label60". Every tab repeats them, so a search by Name must use these strings
            ' and start from one tab's panel.
            Label64.Name = "Label60"
            Label64.Size = New System.Drawing.Size(56, 16)
            ' Labels do not take keyboard focus themselves, so the TabIndex values in the 300s on
            ' headers do not change how Tab moves through the editable fields.
            Label64.TabIndex = 300
            Label64.Text = "Total"
            Label64.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label63
            '
            Label63.BackColor = System.Drawing.Color.Transparent
            Label63.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The sex and Non-Min/Min columns use literal x values: Total 250, Male 318, Female
            ' 384, then steps of 66 to 450, 516, 582 and 648. Only the first step is 68, so Male
            ' starts 12 px after Total ends at 306. Every later gap is 10 px.
            Label63.Location = New System.Drawing.Point(318, intTop)
            Label63.Name = "Label59"
            Label63.Size = New System.Drawing.Size(56, 16)
            Label63.TabIndex = 302
            Label63.Text = "Male"
            Label63.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label62
            '
            Label62.BackColor = System.Drawing.Color.Transparent
            Label62.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Female at 384 follows Male by 66, leaving the usual 10-px gap after Male ends at
            ' 374.
            Label62.Location = New System.Drawing.Point(384, intTop)
            Label62.Name = "Label96"
            Label62.Size = New System.Drawing.Size(56, 16)
            Label62.TabIndex = 301
            Label62.Text = "Female"
            Label62.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label61
            '
            Label61.BackColor = System.Drawing.Color.Transparent
            Label61.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The 64-px header at 446 centers over the 56-px field at 450, with both centers at
            ' 478. The Non-Min (512/516) and Race Unkn (640/648) headers line up the same way.
            Label61.Location = New System.Drawing.Point(446, intTop)
            Label61.Name = "Label54"
            Label61.Size = New System.Drawing.Size(64, 16)
            Label61.TabIndex = 306
            Label61.Text = "Sex Unkn"
            Label61.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label59
            '
            Label59.BackColor = System.Drawing.Color.Transparent
            Label59.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Label59.Location = New System.Drawing.Point(512, intTop)
            Label59.Name = "Label57"
            Label59.Size = New System.Drawing.Size(64, 16)
            Label59.TabIndex = 303
            Label59.Text = "Non- Min"
            Label59.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label58
            '
            Label58.BackColor = System.Drawing.Color.Transparent
            Label58.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Min header needs no offset. It has the same 56-px width and the same x, 582, as
            ' the Min fields beneath it, unlike the wider Sex Unkn, Non-Min and Race Unkn headers.
            Label58.Location = New System.Drawing.Point(582, intTop)
            Label58.Name = "Label56"
            Label58.Size = New System.Drawing.Size(56, 16)
            Label58.TabIndex = 304
            Label58.Text = "Min"
            Label58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label57
            '
            Label57.BackColor = System.Drawing.Color.Transparent
            Label57.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Label57.Location = New System.Drawing.Point(640, intTop)
            Label57.Name = "Label55"
            Label57.Size = New System.Drawing.Size(72, 16)
            Label57.TabIndex = 305
            Label57.Text = "Race Unkn"
            Label57.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label56
            '
            Dim Label56 As New System.Windows.Forms.Label
            Label56.BackColor = System.Drawing.Color.Transparent
            Label56.Font = New System.Drawing.Font("Verdana", 8.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Label56.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 7), intTop)
            ' The seven race headers are named with literal strings such as "LabelWhites". The
            ' data fields take their Names from the shared name constants instead.
            Label56.Name = "LabelWhites"
            Label56.Size = New System.Drawing.Size(56, 16)
            Label56.TabIndex = 9
            Label56.Text = "W"
            Label56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label55
            '
            Dim Label55 As New System.Windows.Forms.Label
            Label55.BackColor = System.Drawing.Color.Transparent
            Label55.Font = New System.Drawing.Font("Verdana", 8.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' With n = 8, B sits at 250 + 528 = 778, one 66-px step to the right of W.
            Label55.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 8), intTop)
            Label55.Name = "LabelBlacks"
            Label55.Size = New System.Drawing.Size(56, 16)
            Label55.TabIndex = 9
            Label55.Text = "B"
            Label55.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label54
            '
            Dim Label54 As New System.Windows.Forms.Label
            Label54.BackColor = System.Drawing.Color.Transparent
            Label54.Font = New System.Drawing.Font("Verdana", 8.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' With n = 9, H sits at 250 + 594 = 844.
            Label54.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 9), intTop)
            Label54.Name = "LabelHisp"
            Label54.Size = New System.Drawing.Size(56, 16)
            Label54.TabIndex = 10
            Label54.Text = "H"
            Label54.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label53
            '
            Dim Label53 As New System.Windows.Forms.Label
            Label53.BackColor = System.Drawing.Color.Transparent
            Label53.Font = New System.Drawing.Font("Verdana", 8.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' With n = 10, A sits at 250 + 660 = 910.
            Label53.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 10), intTop)
            Label53.Name = "LabelAsianPI"
            Label53.Size = New System.Drawing.Size(56, 16)
            Label53.TabIndex = 11
            Label53.Text = "A"
            Label53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label52
            '
            Dim Label52 As New System.Windows.Forms.Label
            Label52.BackColor = System.Drawing.Color.Transparent
            Label52.Font = New System.Drawing.Font("Verdana", 8.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' With n = 11, this header sits at 250 + 726 = 976, over the NativeHawaiian fields.
            Label52.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 11), intTop)
            Label52.Name = "LabelNativeHawaiian"
            Label52.Size = New System.Drawing.Size(56, 16)
            Label52.TabIndex = 12
            Label52.Text = "P"
            Label52.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label51
            '
            Dim Label51 As New System.Windows.Forms.Label
            Label51.BackColor = System.Drawing.Color.Transparent
            Label51.Font = New System.Drawing.Font("Verdana", 8.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' With n = 12, N sits at 250 + 792 = 1042.
            Label51.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 12), intTop)
            Label51.Name = "LabelNative"
            Label51.Size = New System.Drawing.Size(56, 16)
            Label51.TabIndex = 13
            Label51.Text = "N"
            Label51.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label50
            '
            Dim Label50 As New System.Windows.Forms.Label
            Label50.BackColor = System.Drawing.Color.Transparent
            Label50.Font = New System.Drawing.Font("Verdana", 8.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' T ends at 1108 + 56 = 1164, which leaves 22 px inside the 1186-px width given to the
            ' panel and tab control.
            Label50.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 13), intTop)
            Label50.Name = "LabelTwoorMore"
            Label50.Size = New System.Drawing.Size(56, 16)
            Label50.TabIndex = 14
            Label50.Text = "T"
            Label50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label49
            '
            Label49.BackColor = System.Drawing.Color.Transparent
            Label49.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The row label is 16 px high at y 24 and the field beside it is 18 px high at y 23,
            ' so both are centered on y 32. The +1 on most row labels keeps the caption level with
            ' its fields.
            Label49.Location = New System.Drawing.Point(30, intTopHeader + 1)
            Label49.Name = "Label61"
            ' At x 30 with width 208, the row labels end at 238, 12 px before the Total column.
            ' MiddleRight keeps the colon next to the fields whatever the caption length.
            Label49.Size = New System.Drawing.Size(208, 16)
            Label49.TabIndex = 273
            Label49.Text = "No. of Applicants :"
            Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'Label48
            '
            Label48.BackColor = System.Drawing.Color.Transparent
            Label48.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Row 1 works out to 23 + 22 + 1 = 46, next to the hire fields at 45.
            Label48.Location = New System.Drawing.Point(30, intTopHeader + intTopMarginEachRow + 1)
            Label48.Name = "Label58"
            Label48.Size = New System.Drawing.Size(208, 16)
            Label48.TabIndex = 274
            Label48.Text = "No. of External Hires :"
            Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'Label47
            '
            Label47.BackColor = System.Drawing.Color.Transparent
            ' The two count rows have Bold captions. This row and all later ones, which hold
            ' derived values and the note, use Regular.
            Label47.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' This caption sits at 23 + 44 = 67 with no +1, so it is one pixel higher against its
            ' fields than the other row captions are.
            Label47.Location = New System.Drawing.Point(30, intTopHeader + (intTopMarginEachRow * 2))
            Label47.Name = "Label41"
            Label47.Size = New System.Drawing.Size(208, 16)
            Label47.TabIndex = 292
            Label47.Text = "% of Each Group in Applicant Pool :"
            Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'Label46
            '
            Label46.BackColor = System.Drawing.Color.Transparent
            Label46.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Row 3 works out to 23 + 66 + 1 = 90, beside the rates of hire at 89.
            Label46.Location = New System.Drawing.Point(30, intTopHeader + (intTopMarginEachRow * 3) + 1)
            Label46.Name = "Label40"
            Label46.Size = New System.Drawing.Size(208, 16)
            Label46.TabIndex = 293
            Label46.Text = "Rate of Hire :"
            Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'Label37
            '
            Label37.BackColor = System.Drawing.Color.Transparent
            Label37.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Row 4 works out to 23 + 88 + 1 = 112, beside the spanned most favored labels at 111.
            Label37.Location = New System.Drawing.Point(30, intTopHeader + (intTopMarginEachRow * 4) + 1)
            Label37.Name = "LabelMostFavored"
            Label37.Size = New System.Drawing.Size(208, 16)
            Label37.TabIndex = 311
            Label37.Text = "Most Favored Group:"
            Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'Label36
            '
            Label36.BackColor = System.Drawing.Color.Transparent
            Label36.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Row 5 works out to 23 + 110 + 1 = 134. That row holds the impact ratio labels that
            ' Change_Color recolors at the end of the method.
            Label36.Location = New System.Drawing.Point(30, intTopHeader + (intTopMarginEachRow * 5) + 1)
            Label36.Name = "Label10"
            Label36.Size = New System.Drawing.Size(208, 16)
            Label36.TabIndex = 311
            Label36.Text = "Impact Ratio :"
            Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'Label45
            '
            Label45.BackColor = System.Drawing.Color.Transparent
            Label45.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Row 6 works out to 23 + 132 + 1 = 156, beside the standard deviation results at 155.
            Label45.Location = New System.Drawing.Point(30, intTopHeader + (intTopMarginEachRow * 6) + 1)
            Label45.Name = "Label9"
            Label45.Size = New System.Drawing.Size(208, 16)
            Label45.TabIndex = 296
            Label45.Text = "No. of Standard Deviations :"
            Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'Label44
            '
            Label44.BackColor = System.Drawing.Color.Transparent
            Label44.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Row 7 works out to 23 + 154 + 1 = 178, beside the Fisher test results at 177.
            Label44.Location = New System.Drawing.Point(30, intTopHeader + (intTopMarginEachRow * 7) + 1)
            Label44.Name = "Label20"
            Label44.Size = New System.Drawing.Size(208, 16)
            Label44.TabIndex = 901
            Label44.Text = "Fisher Exact Test :"
            Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'Label43
            '
            Label43.BackColor = System.Drawing.Color.Transparent
            Label43.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The note caption sits at 23 + 176 + 1 = 200, beside the note field at 199.
            Label43.Location = New System.Drawing.Point(30, intTopHeader + (intTopMarginEachRow * 8) + 1)
            Label43.Name = "Label21"
            Label43.Size = New System.Drawing.Size(208, 16)
            Label43.TabIndex = 1001
            Label43.Text = "Job Group Note :"
            Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'txt_Total_Applicant
            '
            txt_Total_Applicant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Total_Applicant.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Total_Applicant.ForeColor = System.Drawing.Color.Blue
            ' Row 0 of the Total column is (250, 23). The hire total sits directly below it at
            ' (250, 45).
            txt_Total_Applicant.Location = New System.Drawing.Point(250, intTopHeader)
            ' Seven characters allow counts up to 9,999,999.
            txt_Total_Applicant.MaxLength = 7
            ' The same Name constants are used for every job group, so each tab holds controls
            ' with the same names. A lookup by name has to start from that job group's panel.
            txt_Total_Applicant.Name = txt_Total_Applicant_Name
            txt_Total_Applicant.Size = New System.Drawing.Size(56, 18)
            ' The editable TextBoxes carry these TabIndex values: 0 to 3 for Total, Female, Sex
            ' Unkn and Race Unkn applicants; 5 and 8 to 12 for B to T applicants; 13 and 14 for
            ' the hire Total and Female; 15 and 18 to 22 for B to T hires; 200 for the note. Tab
            ' therefore walks the applicant row before the hire row.
            txt_Total_Applicant.TabIndex = 0
            ' The row value is converted to String as it is assigned, so 12 in the row becomes
            ' "12". Many calls below read this Text instead of the row, so this conversion's
            ' output is what those statistics work from.
            txt_Total_Applicant.Text = DRHiring("Applicant_Job_Total")
            txt_Total_Applicant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            ' Editable counts are blue TextBoxes wired to Leave, Enter and KeyDown. Counts shown
            ' as Fixed3D Labels and all derived values are read-only.
            AddHandler txt_Total_Applicant.Leave, AddressOf txt_Leave
            AddHandler txt_Total_Applicant.Enter, AddressOf txt_Enter
            AddHandler txt_Total_Applicant.KeyDown, AddressOf txt_KeyDown
            '
            'Label65
            '
            Label65.BackColor = System.Drawing.SystemColors.Control
            ' Read-only counts get a Fixed3D border and the Control back color, while editable
            ' ones use FixedSingle. The border shows at a glance which values can be typed.
            Label65.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Label65.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Label65.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Label65.Location = New System.Drawing.Point(318, intTopHeader)
            ' Label65 gets no Leave, Enter or KeyDown handler, unlike the TextBoxes in the same
            ' row.
            Label65.Name = lbl_Male_Applicant_Name
            Label65.Size = New System.Drawing.Size(56, 18)
            Label65.TabIndex = 312
            ' Male applicants come straight from the row into a read-only Label. In this row only
            ' Total, Female, Sex Unkn and Race Unkn are TextBoxes.
            Label65.Text = DRHiring("Applicant_Job_Male")
            Label65.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'txt_Whites_Applicant
            '
            Dim txt_Whites_Applicant As New System.Windows.Forms.Label
            txt_Whites_Applicant.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            txt_Whites_Applicant.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Whites_Applicant.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 7), intTopHeader)
            txt_Whites_Applicant.Name = txt_Whites_Applicant_Name
            txt_Whites_Applicant.Size = New System.Drawing.Size(56, 18)
            txt_Whites_Applicant.TabIndex = 5
            ' W applicants read Applicant_Job_NonMinorities, the same column Label70 shows under
            ' Non-Min, so the two fields start equal for every job group.
            txt_Whites_Applicant.Text = DRHiring("Applicant_Job_NonMinorities")
            txt_Whites_Applicant.TextAlign = System.Drawing.ContentAlignment.TopCenter
            '
            'txt_Whites_ExtHire
            '
            Dim txt_Whites_ExtHire As New System.Windows.Forms.Label
            txt_Whites_ExtHire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            txt_Whites_ExtHire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Row 1 of the W column is (712, 45), directly below the W applicants at (712, 23).
            txt_Whites_ExtHire.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 7), intTopHeader + intTopMarginEachRow)
            txt_Whites_ExtHire.Name = txt_Whites_ExtHire_Name
            txt_Whites_ExtHire.Size = New System.Drawing.Size(56, 18)
            txt_Whites_ExtHire.TabIndex = 15
            ' W hires are the Non-Min hire count, the same value shown in txt_NonMin_ExtHire.
            txt_Whites_ExtHire.Text = DRHiring("External_Hires_NonMinorities")
            txt_Whites_ExtHire.TextAlign = System.Drawing.ContentAlignment.TopCenter
            '
            'txt_Blacks_Applicant
            '
            Dim txt_Blacks_Applicant As New System.Windows.Forms.TextBox
            txt_Blacks_Applicant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Blacks_Applicant.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Blacks_Applicant.ForeColor = System.Drawing.Color.Blue
            txt_Blacks_Applicant.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 8), intTopHeader)
            txt_Blacks_Applicant.MaxLength = 7
            txt_Blacks_Applicant.Name = txt_Blacks_Applicant_Name
            txt_Blacks_Applicant.Size = New System.Drawing.Size(56, 18)
            txt_Blacks_Applicant.TabIndex = 5
            ' Each race column reads its own Applicant_ and Hire_ column pair. The pair feeding
            ' the column under header "P" ends in _I_1, as the NativeHawaiian names show.
            txt_Blacks_Applicant.Text = DRHiring("Applicant_BlackorAfricanAmerican_B_1")
            txt_Blacks_Applicant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Blacks_Applicant.Leave, AddressOf txt_Leave
            AddHandler txt_Blacks_Applicant.Enter, AddressOf txt_Enter
            AddHandler txt_Blacks_Applicant.KeyDown, AddressOf txt_KeyDown
            '
            'txt_Blacks_ExtHire
            '
            Dim txt_Blacks_ExtHire As New System.Windows.Forms.TextBox
            txt_Blacks_ExtHire.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Blacks_ExtHire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Blacks_ExtHire.ForeColor = System.Drawing.Color.Blue
            txt_Blacks_ExtHire.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 8), intTopHeader + intTopMarginEachRow)
            ' Hire fields use the same seven-character limit as the applicant fields, so counts up
            ' to 9,999,999 fit.
            txt_Blacks_ExtHire.MaxLength = 7
            txt_Blacks_ExtHire.Name = txt_Blacks_ExtHire_Name
            txt_Blacks_ExtHire.Size = New System.Drawing.Size(56, 18)
            txt_Blacks_ExtHire.TabIndex = 15
            ' The B hire row reads Hire_BlackorAfricanAmerican_B_1, the counterpart of the
            ' applicant column read just above.
            txt_Blacks_ExtHire.Text = DRHiring("Hire_BlackorAfricanAmerican_B_1")
            txt_Blacks_ExtHire.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Blacks_ExtHire.Leave, AddressOf txt_Leave
            AddHandler txt_Blacks_ExtHire.Enter, AddressOf txt_Enter
            AddHandler txt_Blacks_ExtHire.KeyDown, AddressOf txt_KeyDown
            '
            'txt_Hisp_Applicant
            '
            Dim txt_Hisp_Applicant As New System.Windows.Forms.TextBox
            txt_Hisp_Applicant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Hisp_Applicant.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Hisp_Applicant.ForeColor = System.Drawing.Color.Blue
            ' The H column is at 250 + 66 * 9 = 844 in both count rows.
            txt_Hisp_Applicant.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 9), intTopHeader)
            txt_Hisp_Applicant.MaxLength = 7
            txt_Hisp_Applicant.Name = txt_Hisp_Applicant_Name
            txt_Hisp_Applicant.Size = New System.Drawing.Size(56, 18)
            ' No editable field takes 6 or 7, so tab order goes from B applicants at 5 straight to
            ' H applicants at 8.
            txt_Hisp_Applicant.TabIndex = 8
            txt_Hisp_Applicant.Text = DRHiring("Applicant_HispanicorLatino_H_1")
            txt_Hisp_Applicant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Hisp_Applicant.Leave, AddressOf txt_Leave
            AddHandler txt_Hisp_Applicant.Enter, AddressOf txt_Enter
            AddHandler txt_Hisp_Applicant.KeyDown, AddressOf txt_KeyDown
            '
            'txt_Hisp_ExtHire
            '
            Dim txt_Hisp_ExtHire As New System.Windows.Forms.TextBox
            txt_Hisp_ExtHire.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Hisp_ExtHire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Hisp_ExtHire.ForeColor = System.Drawing.Color.Blue
            txt_Hisp_ExtHire.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 9), intTopHeader + intTopMarginEachRow)
            txt_Hisp_ExtHire.MaxLength = 7
            txt_Hisp_ExtHire.Name = txt_Hisp_ExtHire_Name
            txt_Hisp_ExtHire.Size = New System.Drawing.Size(56, 18)
            ' The hire row jumps the same way, from B hires at 15 to H hires at 18.
            txt_Hisp_ExtHire.TabIndex = 18
            txt_Hisp_ExtHire.Text = DRHiring("Hire_HispanicorLatino_H_1")
            txt_Hisp_ExtHire.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Hisp_ExtHire.Leave, AddressOf txt_Leave
            AddHandler txt_Hisp_ExtHire.Enter, AddressOf txt_Enter
            AddHandler txt_Hisp_ExtHire.KeyDown, AddressOf txt_KeyDown
            '
            'txt_AsianPI_Applicant
            '
            Dim txt_AsianPI_Applicant As New System.Windows.Forms.TextBox
            txt_AsianPI_Applicant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_AsianPI_Applicant.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_AsianPI_Applicant.ForeColor = System.Drawing.Color.Blue
            ' The A column is at 250 + 66 * 10 = 910 in both count rows.
            txt_AsianPI_Applicant.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 10), intTopHeader)
            txt_AsianPI_Applicant.MaxLength = 7
            txt_AsianPI_Applicant.Name = txt_AsianPI_Applicant_Name
            txt_AsianPI_Applicant.Size = New System.Drawing.Size(56, 18)
            txt_AsianPI_Applicant.TabIndex = 9
            txt_AsianPI_Applicant.Text = DRHiring("Applicant_AsianPacificIslander_A_1")
            txt_AsianPI_Applicant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_AsianPI_Applicant.Leave, AddressOf txt_Leave
            AddHandler txt_AsianPI_Applicant.Enter, AddressOf txt_Enter
            AddHandler txt_AsianPI_Applicant.KeyDown, AddressOf txt_KeyDown
            '
            'txt_AsianPI_ExtHire
            '
            Dim txt_AsianPI_ExtHire As New System.Windows.Forms.TextBox
            txt_AsianPI_ExtHire.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_AsianPI_ExtHire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_AsianPI_ExtHire.ForeColor = System.Drawing.Color.Blue
            txt_AsianPI_ExtHire.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 10), intTopHeader + intTopMarginEachRow)
            txt_AsianPI_ExtHire.MaxLength = 7
            txt_AsianPI_ExtHire.Name = txt_AsianPI_ExtHire_Name
            txt_AsianPI_ExtHire.Size = New System.Drawing.Size(56, 18)
            txt_AsianPI_ExtHire.TabIndex = 19
            txt_AsianPI_ExtHire.Text = DRHiring("Hire_AsianPacificIslander_A_1")
            txt_AsianPI_ExtHire.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_AsianPI_ExtHire.Leave, AddressOf txt_Leave
            AddHandler txt_AsianPI_ExtHire.Enter, AddressOf txt_Enter
            AddHandler txt_AsianPI_ExtHire.KeyDown, AddressOf txt_KeyDown
            '
            'txt_NativeHawaiian_Applicant
            '
            Dim txt_NativeHawaiian_Applicant As New System.Windows.Forms.TextBox
            txt_NativeHawaiian_Applicant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_NativeHawaiian_Applicant.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_NativeHawaiian_Applicant.ForeColor = System.Drawing.Color.Blue
            txt_NativeHawaiian_Applicant.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 11), intTopHeader)
            txt_NativeHawaiian_Applicant.MaxLength = 7
            txt_NativeHawaiian_Applicant.Name = txt_NativeHawaiian_Applicant_Name
            txt_NativeHawaiian_Applicant.Size = New System.Drawing.Size(56, 18)
            txt_NativeHawaiian_Applicant.TabIndex = 10
            ' Applicant_NativeHawaiian_I_1 is the count shown under the "P" header. Its hire
            ' counterpart below is Hire_NativeHawaiian_I_1.
            txt_NativeHawaiian_Applicant.Text = DRHiring("Applicant_NativeHawaiian_I_1")
            txt_NativeHawaiian_Applicant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_NativeHawaiian_Applicant.Leave, AddressOf txt_Leave
            AddHandler txt_NativeHawaiian_Applicant.Enter, AddressOf txt_Enter
            AddHandler txt_NativeHawaiian_Applicant.KeyDown, AddressOf txt_KeyDown
            '
            'txt_NativeHawaiian_ExtHire
            '
            Dim txt_NativeHawaiian_ExtHire As New System.Windows.Forms.TextBox
            txt_NativeHawaiian_ExtHire.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_NativeHawaiian_ExtHire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_NativeHawaiian_ExtHire.ForeColor = System.Drawing.Color.Blue
            txt_NativeHawaiian_ExtHire.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 11), intTopHeader + intTopMarginEachRow)
            txt_NativeHawaiian_ExtHire.MaxLength = 7
            txt_NativeHawaiian_ExtHire.Name = txt_NativeHawaiian_ExtHire_Name
            txt_NativeHawaiian_ExtHire.Size = New System.Drawing.Size(56, 18)
            txt_NativeHawaiian_ExtHire.TabIndex = 20
            txt_NativeHawaiian_ExtHire.Text = DRHiring("Hire_NativeHawaiian_I_1")
            txt_NativeHawaiian_ExtHire.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_NativeHawaiian_ExtHire.Leave, AddressOf txt_Leave
            AddHandler txt_NativeHawaiian_ExtHire.Enter, AddressOf txt_Enter
            AddHandler txt_NativeHawaiian_ExtHire.KeyDown, AddressOf txt_KeyDown
            '
            'txt_Native_Applicant
            '
            Dim txt_Native_Applicant As New System.Windows.Forms.TextBox
            txt_Native_Applicant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Native_Applicant.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Native_Applicant.ForeColor = System.Drawing.Color.Blue
            txt_Native_Applicant.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 12), intTopHeader)
            txt_Native_Applicant.MaxLength = 7
            txt_Native_Applicant.Name = txt_Native_Applicant_Name
            txt_Native_Applicant.Size = New System.Drawing.Size(56, 18)
            txt_Native_Applicant.TabIndex = 11
            ' The N column reads Applicant_AmericanIndian_AlaskanNative_N_1 for applicants and the
            ' matching Hire_ column in the next row.
            txt_Native_Applicant.Text = DRHiring("Applicant_AmericanIndian_AlaskanNative_N_1")
            txt_Native_Applicant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Native_Applicant.Leave, AddressOf txt_Leave
            AddHandler txt_Native_Applicant.Enter, AddressOf txt_Enter
            AddHandler txt_Native_Applicant.KeyDown, AddressOf txt_KeyDown
            '
            'txt_Native_ExtHire
            '
            Dim txt_Native_ExtHire As New System.Windows.Forms.TextBox
            txt_Native_ExtHire.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Native_ExtHire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Native_ExtHire.ForeColor = System.Drawing.Color.Blue
            txt_Native_ExtHire.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 12), intTopHeader + intTopMarginEachRow)
            txt_Native_ExtHire.MaxLength = 7
            txt_Native_ExtHire.Name = txt_Native_ExtHire_Name
            txt_Native_ExtHire.Size = New System.Drawing.Size(56, 18)
            txt_Native_ExtHire.TabIndex = 21
            txt_Native_ExtHire.Text = DRHiring("Hire_AmericanIndian_AlaskanNative_N_1")
            txt_Native_ExtHire.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Native_ExtHire.Leave, AddressOf txt_Leave
            AddHandler txt_Native_ExtHire.Enter, AddressOf txt_Enter
            AddHandler txt_Native_ExtHire.KeyDown, AddressOf txt_KeyDown
            '
            'txt_TwoorMore_Applicant
            '
            Dim txt_TwoorMore_Applicant As New System.Windows.Forms.TextBox
            txt_TwoorMore_Applicant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_TwoorMore_Applicant.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_TwoorMore_Applicant.ForeColor = System.Drawing.Color.Blue
            txt_TwoorMore_Applicant.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 13), intTopHeader)
            txt_TwoorMore_Applicant.MaxLength = 7
            txt_TwoorMore_Applicant.Name = txt_TwoorMore_Applicant_Name
            txt_TwoorMore_Applicant.Size = New System.Drawing.Size(56, 18)
            txt_TwoorMore_Applicant.TabIndex = 12
            ' T applicants read Applicant_TwoorMoreRaces_T_1. With TabIndex 12, this is the last
            ' applicant field in tab order before the hire total.
            txt_TwoorMore_Applicant.Text = DRHiring("Applicant_TwoorMoreRaces_T_1")
            txt_TwoorMore_Applicant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_TwoorMore_Applicant.Leave, AddressOf txt_Leave
            AddHandler txt_TwoorMore_Applicant.Enter, AddressOf txt_Enter
            AddHandler txt_TwoorMore_Applicant.KeyDown, AddressOf txt_KeyDown
            '
            'txt_TwoorMore_ExtHire
            '
            Dim txt_TwoorMore_ExtHire As New System.Windows.Forms.TextBox
            txt_TwoorMore_ExtHire.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_TwoorMore_ExtHire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_TwoorMore_ExtHire.ForeColor = System.Drawing.Color.Blue
            txt_TwoorMore_ExtHire.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 13), intTopHeader + intTopMarginEachRow)
            txt_TwoorMore_ExtHire.MaxLength = 7
            txt_TwoorMore_ExtHire.Name = txt_TwoorMore_ExtHire_Name
            txt_TwoorMore_ExtHire.Size = New System.Drawing.Size(56, 18)
            txt_TwoorMore_ExtHire.TabIndex = 22
            ' T hires at TabIndex 22 are the last count in tab order; only the note, at 200, comes
            ' after.
            txt_TwoorMore_ExtHire.Text = DRHiring("Hire_TwoorMoreRaces_T_1")
            txt_TwoorMore_ExtHire.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_TwoorMore_ExtHire.Leave, AddressOf txt_Leave
            AddHandler txt_TwoorMore_ExtHire.Enter, AddressOf txt_Enter
            AddHandler txt_TwoorMore_ExtHire.KeyDown, AddressOf txt_KeyDown
            '
            'txt_Female_Applicant
            '
            txt_Female_Applicant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Female_Applicant.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Female_Applicant.ForeColor = System.Drawing.Color.Blue
            ' Female applicants take TabIndex 1, so Tab goes from Total straight to Female and
            ' passes over the Male Label.
            txt_Female_Applicant.Location = New System.Drawing.Point(384, intTopHeader)
            txt_Female_Applicant.MaxLength = 7
            txt_Female_Applicant.Name = txt_Female_Applicant_Name
            txt_Female_Applicant.Size = New System.Drawing.Size(56, 18)
            txt_Female_Applicant.TabIndex = 1
            ' Male, Female and Sex Unkn are each read separately from the row. This method does
            ' not compare their sum with Total.
            txt_Female_Applicant.Text = DRHiring("Applicant_Job_Female")
            txt_Female_Applicant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Female_Applicant.Leave, AddressOf txt_Leave
            AddHandler txt_Female_Applicant.Enter, AddressOf txt_Enter
            AddHandler txt_Female_Applicant.KeyDown, AddressOf txt_KeyDown
            '
            'txt_Sunknown_Applicant
            '
            txt_Sunknown_Applicant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Sunknown_Applicant.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Sunknown_Applicant.ForeColor = System.Drawing.Color.Blue
            ' Sex Unkn sits at x 450 with TabIndex 2, directly after Female in keyboard order.
            txt_Sunknown_Applicant.Location = New System.Drawing.Point(450, intTopHeader)
            txt_Sunknown_Applicant.MaxLength = 7
            txt_Sunknown_Applicant.Name = txt_Sunknown_Applicant_Name
            txt_Sunknown_Applicant.Size = New System.Drawing.Size(56, 18)
            txt_Sunknown_Applicant.TabIndex = 2
            ' This count also decides the hidden sex-unknown rate text. It is subtracted from the
            ' total for the Male/Female standard deviation test.
            txt_Sunknown_Applicant.Text = DRHiring("Applicant_Job_SexUnknown")
            txt_Sunknown_Applicant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Sunknown_Applicant.Leave, AddressOf txt_Leave
            AddHandler txt_Sunknown_Applicant.Enter, AddressOf txt_Enter
            AddHandler txt_Sunknown_Applicant.KeyDown, AddressOf txt_KeyDown
            '
            'Label70
            '
            Label70.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Label70.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Label70.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Label70.Location = New System.Drawing.Point(516, intTopHeader)
            Label70.Name = txt_NonMin_Applicant_Name
            Label70.Size = New System.Drawing.Size(56, 18)
            Label70.TabIndex = 316
            Label70.Text = DRHiring("Applicant_Job_NonMinorities")
            Label70.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label71
            '
            Label71.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Label71.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Min applicants sit at (582, 23), the same x as the Min header.
            Label71.Location = New System.Drawing.Point(582, intTopHeader)
            Label71.Name = txt_Min_Applicant_Name
            Label71.Size = New System.Drawing.Size(56, 18)
            Label71.TabIndex = 4
            ' Label71's Text is the Min applicant count that the Non-Min/Min Fisher test reads
            ' later.
            Label71.Text = DRHiring("Applicant_Job_Minorities")
            Label71.TextAlign = System.Drawing.ContentAlignment.TopCenter
            AddHandler Label71.Leave, AddressOf txt_Leave
            AddHandler Label71.Enter, AddressOf txt_Enter
            AddHandler Label71.KeyDown, AddressOf txt_KeyDown
            '
            'txt_RUnknown_Applicant
            '
            txt_RUnknown_Applicant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_RUnknown_Applicant.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_RUnknown_Applicant.ForeColor = System.Drawing.Color.Blue
            ' Race Unkn at 648 is the last column of the sex and Non-Min/Min block, ending at 704
            ' just before W at 712.
            txt_RUnknown_Applicant.Location = New System.Drawing.Point(648, intTopHeader)
            txt_RUnknown_Applicant.MaxLength = 7
            txt_RUnknown_Applicant.Name = txt_RUnknown_Applicant_Name
            txt_RUnknown_Applicant.Size = New System.Drawing.Size(56, 18)
            txt_RUnknown_Applicant.TabIndex = 3
            ' Each of the seven race standard deviation tests converts this Text with CInt. It
            ' must hold a whole number by then, or the tab ends in the Catch.
            txt_RUnknown_Applicant.Text = DRHiring("Applicant_Job_RaceUnknown")
            txt_RUnknown_Applicant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_RUnknown_Applicant.Leave, AddressOf txt_Leave
            AddHandler txt_RUnknown_Applicant.Enter, AddressOf txt_Enter
            AddHandler txt_RUnknown_Applicant.KeyDown, AddressOf txt_KeyDown
            '
            'txt_Total_ExtHire
            '
            txt_Total_ExtHire.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Total_ExtHire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Total_ExtHire.ForeColor = System.Drawing.Color.Blue
            ' The hire total sits at (250, 45) with TabIndex 13, the first hire field in keyboard
            ' order.
            txt_Total_ExtHire.Location = New System.Drawing.Point(250, intTopHeader + intTopMarginEachRow)
            txt_Total_ExtHire.MaxLength = 7
            txt_Total_ExtHire.Name = txt_Total_ExtHire_Name
            txt_Total_ExtHire.Size = New System.Drawing.Size(56, 18)
            txt_Total_ExtHire.TabIndex = 13
            ' This Text is the hire total for the Male/Female, Non-Min/Min and every race standard
            ' deviation test. None of them subtracts unknown hires from it.
            txt_Total_ExtHire.Text = DRHiring("External_Hires_Total")
            txt_Total_ExtHire.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Total_ExtHire.Leave, AddressOf txt_Leave
            AddHandler txt_Total_ExtHire.Enter, AddressOf txt_Enter
            AddHandler txt_Total_ExtHire.KeyDown, AddressOf txt_KeyDown
            '
            'lbl_Male_ExtHire
            '
            lbl_Male_ExtHire.BackColor = System.Drawing.SystemColors.Control
            lbl_Male_ExtHire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Male_ExtHire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Male_ExtHire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Male hires sit at (318, 45), directly under the Male applicants.
            lbl_Male_ExtHire.Location = New System.Drawing.Point(318, intTopHeader + intTopMarginEachRow)
            lbl_Male_ExtHire.Name = lbl_Male_ExtHire_Name
            lbl_Male_ExtHire.Size = New System.Drawing.Size(56, 18)
            lbl_Male_ExtHire.TabIndex = 313
            ' The Female Fisher test reads this Label's Text as the male hire count.
            lbl_Male_ExtHire.Text = DRHiring("External_Hires_Males")
            lbl_Male_ExtHire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'txt_Female_ExtHire
            '
            txt_Female_ExtHire.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Female_ExtHire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Female_ExtHire.ForeColor = System.Drawing.Color.Blue
            txt_Female_ExtHire.Location = New System.Drawing.Point(384, intTopHeader + intTopMarginEachRow)
            txt_Female_ExtHire.MaxLength = 7
            txt_Female_ExtHire.Name = txt_Female_ExtHire_Name
            txt_Female_ExtHire.Size = New System.Drawing.Size(56, 18)
            txt_Female_ExtHire.TabIndex = 14
            ' The Female Fisher test reads this Text as the female hire count.
            txt_Female_ExtHire.Text = DRHiring("External_Hires_Female")
            txt_Female_ExtHire.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            AddHandler txt_Female_ExtHire.Leave, AddressOf txt_Leave
            AddHandler txt_Female_ExtHire.Enter, AddressOf txt_Enter
            AddHandler txt_Female_ExtHire.KeyDown, AddressOf txt_KeyDown
            '
            'lbl_Sunknown_Exthire
            '
            lbl_Sunknown_Exthire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Sunknown_Exthire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Sunknown_Exthire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' This field sits at (450, 45) under Sex Unkn, but it is hidden below.
            lbl_Sunknown_Exthire.Location = New System.Drawing.Point(450, intTopHeader + intTopMarginEachRow)
            lbl_Sunknown_Exthire.Name = lbl_Sunknown_Exthire_Name
            lbl_Sunknown_Exthire.Size = New System.Drawing.Size(56, 18)
            lbl_Sunknown_Exthire.TabIndex = 314
            ' Sex-unknown hires are not entered on this panel; the field is fixed at "0" and
            ' hidden.
            lbl_Sunknown_Exthire.Text = "0"
            lbl_Sunknown_Exthire.Visible = False
            lbl_Sunknown_Exthire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'txt_NonMin_ExtHire
            '
            txt_NonMin_ExtHire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            txt_NonMin_ExtHire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            txt_NonMin_ExtHire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Non-Min hires sit at (516, 45) under the Non-Min applicants.
            txt_NonMin_ExtHire.Location = New System.Drawing.Point(516, intTopHeader + intTopMarginEachRow)
            txt_NonMin_ExtHire.Name = txt_NonMin_ExtHire_Name
            txt_NonMin_ExtHire.Size = New System.Drawing.Size(56, 18)
            txt_NonMin_ExtHire.TabIndex = 317
            txt_NonMin_ExtHire.Text = DRHiring("External_Hires_NonMinorities")
            txt_NonMin_ExtHire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'txt_Min_ExtHire
            '
            txt_Min_ExtHire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            txt_Min_ExtHire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Min_ExtHire.Location = New System.Drawing.Point(582, intTopHeader + intTopMarginEachRow)
            txt_Min_ExtHire.Name = txt_Min_ExtHire_Name
            txt_Min_ExtHire.Size = New System.Drawing.Size(56, 18)
            txt_Min_ExtHire.TabIndex = 9
            ' Min hires come straight from the row. The Non-Min/Min Fisher test reads this Label's
            ' Text.
            txt_Min_ExtHire.Text = DRHiring("External_Hires_Minorities")
            txt_Min_ExtHire.TextAlign = System.Drawing.ContentAlignment.TopCenter
            AddHandler txt_Min_ExtHire.Leave, AddressOf txt_Leave
            AddHandler txt_Min_ExtHire.Enter, AddressOf txt_Enter
            AddHandler txt_Min_ExtHire.KeyDown, AddressOf txt_KeyDown
            '
            'lbl_Runknown_Exthire
            '
            lbl_Runknown_Exthire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Runknown_Exthire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Runknown_Exthire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' This field sits at (648, 45) under Race Unkn.
            lbl_Runknown_Exthire.Location = New System.Drawing.Point(648, intTopHeader + intTopMarginEachRow)
            lbl_Runknown_Exthire.Name = lbl_Runknown_Exthire_Name
            lbl_Runknown_Exthire.Size = New System.Drawing.Size(56, 18)
            lbl_Runknown_Exthire.TabIndex = 314
            ' Although the field is hidden, the row value is still converted to String here. A
            ' null External_Hires_RaceUnknown still sends the tab to the Catch.
            lbl_Runknown_Exthire.Text = DRHiring("External_Hires_RaceUnknown")
            ' Hidden, like the sex-unknown hire field. The race-unknown hire rate in row 3 is
            ' hidden too.
            lbl_Runknown_Exthire.Visible = False
            lbl_Runknown_Exthire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Male_ApplicantPool
            '
            lbl_Male_ApplicantPool.BackColor = System.Drawing.SystemColors.Control
            lbl_Male_ApplicantPool.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Male_ApplicantPool.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Male_ApplicantPool.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The pool row sits at 23 + 44 = 67.
            lbl_Male_ApplicantPool.Location = New System.Drawing.Point(318, intTopHeader + (intTopMarginEachRow * 2))
            lbl_Male_ApplicantPool.Name = lbl_Male_ApplicantPool_Name
            lbl_Male_ApplicantPool.Size = New System.Drawing.Size(56, 18)
            lbl_Male_ApplicantPool.TabIndex = 284
            ' The total goes first and the group count second. Every pool share on this panel
            ' takes Applicant_Job_Total, unknowns included, as its first argument.
            lbl_Male_ApplicantPool.Text = AAPFunctions.Percentage(DRHiring("Applicant_Job_Total"), DRHiring("Applicant_Job_Male"))
            lbl_Male_ApplicantPool.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_female_ApplicantPool
            '
            lbl_female_ApplicantPool.BackColor = System.Drawing.SystemColors.Control
            lbl_female_ApplicantPool.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_female_ApplicantPool.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_female_ApplicantPool.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_female_ApplicantPool.Location = New System.Drawing.Point(384, intTopHeader + (intTopMarginEachRow * 2))
            lbl_female_ApplicantPool.Name = lbl_female_ApplicantPool_Name
            lbl_female_ApplicantPool.Size = New System.Drawing.Size(56, 18)
            lbl_female_ApplicantPool.TabIndex = 285
            ' Male, Female and Sex Unkn shares are all taken over the same full applicant total.
            lbl_female_ApplicantPool.Text = AAPFunctions.Percentage(DRHiring("Applicant_Job_Total"), DRHiring("Applicant_Job_Female"))
            lbl_female_ApplicantPool.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Sunknown_ApplicantPool
            '
            lbl_Sunknown_ApplicantPool.BackColor = System.Drawing.SystemColors.Control
            lbl_Sunknown_ApplicantPool.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Sunknown_ApplicantPool.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Sunknown_ApplicantPool.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Sunknown_ApplicantPool.Location = New System.Drawing.Point(450, intTopHeader + (intTopMarginEachRow * 2))
            lbl_Sunknown_ApplicantPool.Name = lbl_Sunknown_ApplicantPool_Name
            lbl_Sunknown_ApplicantPool.Size = New System.Drawing.Size(56, 18)
            lbl_Sunknown_ApplicantPool.TabIndex = 308
            ' The sex-unknown pool share stays visible, unlike the sex-unknown hire field and rate
            ' of hire that sit in its column above and below.
            lbl_Sunknown_ApplicantPool.Text = AAPFunctions.Percentage(DRHiring("Applicant_Job_Total"), DRHiring("Applicant_Job_SexUnknown"))
            lbl_Sunknown_ApplicantPool.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_NonMin_ApplicantPool
            '
            lbl_NonMin_ApplicantPool.BackColor = System.Drawing.SystemColors.Control
            lbl_NonMin_ApplicantPool.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NonMin_ApplicantPool.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NonMin_ApplicantPool.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_NonMin_ApplicantPool.Location = New System.Drawing.Point(516, intTopHeader + (intTopMarginEachRow * 2))
            lbl_NonMin_ApplicantPool.Name = lbl_NonMin_ApplicantPool_Name
            lbl_NonMin_ApplicantPool.Size = New System.Drawing.Size(56, 18)
            lbl_NonMin_ApplicantPool.TabIndex = 286
            ' The Non-Min share uses the same two counts as the W share computed later from
            ' txt_Total_Applicant and txt_Whites_Applicant. This call reads them from the row;
            ' that one reads control Text.
            lbl_NonMin_ApplicantPool.Text = AAPFunctions.Percentage(DRHiring("Applicant_Job_Total"), DRHiring("Applicant_Job_NonMinorities"))
            lbl_NonMin_ApplicantPool.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Min_ApplicantPool
            '
            lbl_Min_ApplicantPool.BackColor = System.Drawing.SystemColors.Control
            lbl_Min_ApplicantPool.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Min_ApplicantPool.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Min_ApplicantPool.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Min_ApplicantPool.Location = New System.Drawing.Point(582, intTopHeader + (intTopMarginEachRow * 2))
            lbl_Min_ApplicantPool.Name = lbl_Min_ApplicantPool_Name
            lbl_Min_ApplicantPool.Size = New System.Drawing.Size(56, 18)
            lbl_Min_ApplicantPool.TabIndex = 307
            ' The Min share is also taken over the full total, which includes race-unknown
            ' applicants.
            lbl_Min_ApplicantPool.Text = AAPFunctions.Percentage(DRHiring("Applicant_Job_Total"), DRHiring("Applicant_Job_Minorities"))
            lbl_Min_ApplicantPool.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Runknown_ApplicantPool
            '
            lbl_Runknown_ApplicantPool.BackColor = System.Drawing.SystemColors.Control
            lbl_Runknown_ApplicantPool.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Runknown_ApplicantPool.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Runknown_ApplicantPool.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Runknown_ApplicantPool.Location = New System.Drawing.Point(648, intTopHeader + (intTopMarginEachRow * 2))
            lbl_Runknown_ApplicantPool.Name = lbl_Runknown_ApplicantPool_Name
            lbl_Runknown_ApplicantPool.Size = New System.Drawing.Size(56, 18)
            lbl_Runknown_ApplicantPool.TabIndex = 308
            ' The race-unknown pool share is shown even though the race-unknown hire count and
            ' rate of hire in this column are hidden.
            lbl_Runknown_ApplicantPool.Text = AAPFunctions.Percentage(DRHiring("Applicant_Job_Total"), DRHiring("Applicant_Job_RaceUnknown"))
            lbl_Runknown_ApplicantPool.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Total_RtHire
            '
            lbl_Total_RtHire.BackColor = System.Drawing.SystemColors.Control
            lbl_Total_RtHire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Total_RtHire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Total_RtHire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Rates of hire sit in row 3 at y 23 + 66 = 89.
            lbl_Total_RtHire.Location = New System.Drawing.Point(250, intTopHeader + (intTopMarginEachRow * 3))
            lbl_Total_RtHire.Name = lbl_Total_RtHire_Name
            lbl_Total_RtHire.Size = New System.Drawing.Size(56, 18)
            lbl_Total_RtHire.TabIndex = 287
            ' Applicants go first and hires second. The row label names the rate of hire, hires
            ' over applicants: for example, 12 hires from 80 applicants is 15%.
            lbl_Total_RtHire.Text = AAPFunctions.RateofSubmission(DRHiring("Applicant_Job_Total"), DRHiring("External_Hires_Total"))
            lbl_Total_RtHire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Male_RtHire
            '
            lbl_Male_RtHire.BackColor = System.Drawing.SystemColors.Control
            lbl_Male_RtHire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Male_RtHire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Male_RtHire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Male_RtHire.Location = New System.Drawing.Point(318, intTopHeader + (intTopMarginEachRow * 3))
            lbl_Male_RtHire.Name = lbl_Male_RtHire_Name
            lbl_Male_RtHire.Size = New System.Drawing.Size(56, 18)
            lbl_Male_RtHire.TabIndex = 288
            ' The male rate pairs the male applicant and male hire columns of the row, the
            ' applicant count first.
            lbl_Male_RtHire.Text = AAPFunctions.RateofSubmission(DRHiring("Applicant_Job_Male"), DRHiring("External_Hires_Males"))
            lbl_Male_RtHire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Female_RtHire
            '
            lbl_Female_RtHire.BackColor = System.Drawing.SystemColors.Control
            lbl_Female_RtHire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Female_RtHire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Female_RtHire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Female_RtHire.Location = New System.Drawing.Point(384, intTopHeader + (intTopMarginEachRow * 3))
            lbl_Female_RtHire.Name = lbl_Female_RtHire_Name
            lbl_Female_RtHire.Size = New System.Drawing.Size(56, 18)
            lbl_Female_RtHire.TabIndex = 289
            ' The female rate pairs Applicant_Job_Female with External_Hires_Female, in the same
            ' order.
            lbl_Female_RtHire.Text = AAPFunctions.RateofSubmission(DRHiring("Applicant_Job_Female"), DRHiring("External_Hires_Female"))
            lbl_Female_RtHire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Sunknowne_RtHire
            '
            lbl_Sunknowne_RtHire.BackColor = System.Drawing.SystemColors.Control
            lbl_Sunknowne_RtHire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Sunknowne_RtHire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Sunknowne_RtHire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' This field sits at (450, 89), the Sex Unkn column of the rate row.
            lbl_Sunknowne_RtHire.Location = New System.Drawing.Point(450, intTopHeader + (intTopMarginEachRow * 3))
            lbl_Sunknowne_RtHire.Name = lbl_Sunknowne_RtHire_Name
            lbl_Sunknowne_RtHire.Size = New System.Drawing.Size(56, 18)
            lbl_Sunknowne_RtHire.TabIndex = 299
            ' Sex-unknown hires are fixed at "0" on this panel. So the rate is 0.0% whenever there
            ' are sex-unknown applicants, and N/A when there are none.
            If DRHiring("Applicant_Job_SexUnknown") = 0 Then
                lbl_Sunknowne_RtHire.Text = "N/A"
            Else
                lbl_Sunknowne_RtHire.Text = "0.0%"
            End If
            ' The text above is set either way, but the label is hidden, so neither "N/A" nor
            ' "0.0%" shows.
            lbl_Sunknowne_RtHire.Visible = False
            lbl_Sunknowne_RtHire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_NonMin_RtHire
            '
            lbl_NonMin_RtHire.BackColor = System.Drawing.SystemColors.Control
            lbl_NonMin_RtHire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NonMin_RtHire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NonMin_RtHire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Non-Min rate sits at (516, 89).
            lbl_NonMin_RtHire.Location = New System.Drawing.Point(516, intTopHeader + (intTopMarginEachRow * 3))
            lbl_NonMin_RtHire.Name = lbl_NonMin_RtHire_Name
            lbl_NonMin_RtHire.Size = New System.Drawing.Size(56, 18)
            lbl_NonMin_RtHire.TabIndex = 290
            lbl_NonMin_RtHire.Text = AAPFunctions.RateofSubmission(DRHiring("Applicant_Job_NonMinorities"), DRHiring("External_Hires_NonMinorities"))
            lbl_NonMin_RtHire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Min_RtHire
            '
            lbl_Min_RtHire.BackColor = System.Drawing.SystemColors.Control
            lbl_Min_RtHire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Min_RtHire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Min_RtHire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_Min_RtHire.Location = New System.Drawing.Point(582, intTopHeader + (intTopMarginEachRow * 3))
            lbl_Min_RtHire.Name = lbl_Min_RtHire_Name
            lbl_Min_RtHire.Size = New System.Drawing.Size(56, 18)
            lbl_Min_RtHire.TabIndex = 291
            ' The Min rate pairs the Min applicant and hire columns. Change_Color_RtHire later
            ' receives this label together with the Non-Min rate.
            lbl_Min_RtHire.Text = AAPFunctions.RateofSubmission(DRHiring("Applicant_Job_Minorities"), DRHiring("External_Hires_Minorities"))
            lbl_Min_RtHire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_MostFavored_MaleFemale
            '
            lbl_MostFavored_MaleFemale.BackColor = System.Drawing.SystemColors.Control
            lbl_MostFavored_MaleFemale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_MostFavored_MaleFemale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_MostFavored_MaleFemale.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Most favored results sit in row 4 at y 111.
            lbl_MostFavored_MaleFemale.Location = New System.Drawing.Point(318, intTopHeader + (intTopMarginEachRow * 4))
            lbl_MostFavored_MaleFemale.Name = lbl_MostFavored_MaleFemale_Name
            ' Spans two field columns without the trailing gap: 66 * 2 - (66 - 56) = 122 px, from
            ' x 318 across Male and Female to 440. The Non-Min/Min labels use the same width from
            ' x 516.
            lbl_MostFavored_MaleFemale.Size = New System.Drawing.Size((intWidthEachField * 2) - (intWidthEachField - 56), 18)
            lbl_MostFavored_MaleFemale.TabIndex = 294
            ' The arguments are both applicant counts, then both hire counts in the same order.
            ' The flag is True for the Male/Female pair and False for Non-Min/Min. The impact
            ' ratio and standard deviation calls follow the same convention.
            lbl_MostFavored_MaleFemale.Text = AAPFunctions.MostFavored(DRHiring("Applicant_Job_Male"), DRHiring("Applicant_Job_Female"), DRHiring("External_Hires_Males"), DRHiring("External_Hires_Female"), True)
            lbl_MostFavored_MaleFemale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_MostFavored_WhitesMinorities
            '
            lbl_MostFavored_WhitesMinorities.BackColor = System.Drawing.SystemColors.Control
            lbl_MostFavored_WhitesMinorities.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_MostFavored_WhitesMinorities.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_MostFavored_WhitesMinorities.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Non-Min/Min label starts at 516 and, at 122 px, ends at 638, spanning the
            ' Non-Min and Min columns.
            lbl_MostFavored_WhitesMinorities.Location = New System.Drawing.Point(516, intTopHeader + (intTopMarginEachRow * 4))
            lbl_MostFavored_WhitesMinorities.Name = lbl_MostFavored_WhitesMinorities_Name
            lbl_MostFavored_WhitesMinorities.Size = New System.Drawing.Size((intWidthEachField * 2) - (intWidthEachField - 56), 18)
            lbl_MostFavored_WhitesMinorities.TabIndex = 309
            ' The argument shape matches the Male/Female call: Non-Min then Min applicants,
            ' Non-Min then Min hires, then False.
            lbl_MostFavored_WhitesMinorities.Text = AAPFunctions.MostFavored(DRHiring("Applicant_Job_NonMinorities"), DRHiring("Applicant_Job_Minorities"), DRHiring("External_Hires_NonMinorities"), DRHiring("External_Hires_Minorities"), False)
            lbl_MostFavored_WhitesMinorities.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Female_ImpctRatio
            '
            lbl_Female_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_Female_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Female_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Female_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Impact ratios sit in row 5 at y 133.
            lbl_Female_ImpctRatio.Location = New System.Drawing.Point(318, intTopHeader + (intTopMarginEachRow * 5))
            lbl_Female_ImpctRatio.Name = lbl_Female_ImpctRatio_Name
            lbl_Female_ImpctRatio.Size = New System.Drawing.Size((intWidthEachField * 2) - (intWidthEachField - 56), 18)
            lbl_Female_ImpctRatio.TabIndex = 294
            ' A single impact ratio covers the Male/Female pair and spans both columns. The Female
            ' Fisher test reads its Text later.
            lbl_Female_ImpctRatio.Text = AAPFunctions.ImpactRatioMostFavored(DRHiring("Applicant_Job_Male"), DRHiring("Applicant_Job_Female"), DRHiring("External_Hires_Males"), DRHiring("External_Hires_Female"), True)
            lbl_Female_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' The loaded Text is set before this handler is attached, so the handler does not run
            ' for it. Change_Color is called on this label at the end of the method instead.
            AddHandler lbl_Female_ImpctRatio.TextChanged, AddressOf lbl_Female_ImpctRatio_TextChanged
            '
            'lbl_Min_ImpctRatio
            '
            lbl_Min_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_Min_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Min_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Min_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Non-Min/Min impact ratio spans 516 to 638, under the Non-Min and Min columns.
            lbl_Min_ImpctRatio.Location = New System.Drawing.Point(516, intTopHeader + (intTopMarginEachRow * 5))
            lbl_Min_ImpctRatio.Name = lbl_Min_ImpctRatio_Name
            lbl_Min_ImpctRatio.Size = New System.Drawing.Size((intWidthEachField * 2) - (intWidthEachField - 56), 18)
            lbl_Min_ImpctRatio.TabIndex = 309
            ' Its Text feeds lbl_Min_FisherExactTest and is recolored by the Change_Color call at
            ' the end of the method.
            lbl_Min_ImpctRatio.Text = AAPFunctions.ImpactRatioMostFavored(DRHiring("Applicant_Job_NonMinorities"), DRHiring("Applicant_Job_Minorities"), DRHiring("External_Hires_NonMinorities"), DRHiring("External_Hires_Minorities"), False)
            lbl_Min_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' The Min ratio uses its own handler, lbl_Min_ImpctRatio_TextChanged, not the one
            ' shared by the race ratio labels.
            AddHandler lbl_Min_ImpctRatio.TextChanged, AddressOf lbl_Min_ImpctRatio_TextChanged
            '
            'lbl_Runknown_RtHire
            '
            lbl_Runknown_RtHire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Runknown_RtHire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Runknown_RtHire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' This field sits at (648, 89), the Race Unkn column of the rate row.
            lbl_Runknown_RtHire.Location = New System.Drawing.Point(648, intTopHeader + (intTopMarginEachRow * 3))
            lbl_Runknown_RtHire.Name = lbl_Runknown_RtHire_Name
            lbl_Runknown_RtHire.Size = New System.Drawing.Size(56, 18)
            lbl_Runknown_RtHire.TabIndex = 315
            ' This is the only rate of hire on the tab taken as stored in the row. Every other
            ' rate is worked out with RateofSubmission.
            lbl_Runknown_RtHire.Text = DRHiring("Rate_of_Hire_RaceUnknown")
            lbl_Runknown_RtHire.Visible = False
            lbl_Runknown_RtHire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Female_StdDev
            '
            lbl_Female_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_Female_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Female_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Female_StdDev.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Standard deviation results sit in row 6 at y 155.
            lbl_Female_StdDev.Location = New System.Drawing.Point(318, intTopHeader + (intTopMarginEachRow * 6))
            lbl_Female_StdDev.Name = lbl_Female_StdDev_Name
            lbl_Female_StdDev.Size = New System.Drawing.Size((intWidthEachField * 2) - (intWidthEachField - 56), 18)
            lbl_Female_StdDev.TabIndex = 295
            ' The pool for the sex test leaves out sex-unknown applicants: 200 applicants with 10
            ' unknown gives 190. External_Hires_Total goes in unreduced. CInt throws if either
            ' count is null or not numeric.
            lbl_Female_StdDev.Text = AAPFunctions.TwoStandardDeviationTestMostFavored(CInt(DRHiring("Applicant_Job_Total")) - CInt(DRHiring("Applicant_Job_SexUnknown")), DRHiring("Applicant_Job_Male"), DRHiring("Applicant_Job_Female"), DRHiring("External_Hires_Total"), DRHiring("External_Hires_Males"), DRHiring("External_Hires_Female"), True)
            lbl_Female_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Min_StdDev
            '
            lbl_Min_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_Min_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Min_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Min_StdDev.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Non-Min/Min result sits at (516, 155) and spans two columns like the other pair
            ' results.
            lbl_Min_StdDev.Location = New System.Drawing.Point(516, intTopHeader + (intTopMarginEachRow * 6))
            lbl_Min_StdDev.Name = lbl_Min_StdDev_Name
            lbl_Min_StdDev.Size = New System.Drawing.Size((intWidthEachField * 2) - (intWidthEachField - 56), 18)
            lbl_Min_StdDev.TabIndex = 310
            ' Same shape as the sex test, but race-unknown applicants are left out of the pool:
            ' 200 applicants with 15 unknown gives 185.
            lbl_Min_StdDev.Text = AAPFunctions.TwoStandardDeviationTestMostFavored(CInt(DRHiring("Applicant_Job_Total")) - CInt(DRHiring("Applicant_Job_RaceUnknown")), DRHiring("Applicant_Job_NonMinorities"), DRHiring("Applicant_Job_Minorities"), DRHiring("External_Hires_Total"), DRHiring("External_Hires_NonMinorities"), DRHiring("External_Hires_Minorities"), False)
            lbl_Min_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Female_FisherExactTest
            '
            lbl_Female_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_Female_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Female_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Female_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Fisher test results sit in row 7 at y 177.
            lbl_Female_FisherExactTest.Location = New System.Drawing.Point(318, intTopHeader + (intTopMarginEachRow * 7))
            lbl_Female_FisherExactTest.Name = lbl_Female_FisherExactTest_Name
            lbl_Female_FisherExactTest.Size = New System.Drawing.Size((intWidthEachField * 2) - (intWidthEachField - 56), 18)
            lbl_Female_FisherExactTest.TabIndex = 400
            ' This reads the Text of controls, not the row, so it has to stay after every one of
            ' those labels has its value, including this column's impact ratio and standard
            ' deviation. Moved earlier, it would get the empty Text a new Label starts with.
            lbl_Female_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_Total_Applicant.Text, Label65.Text, txt_Female_Applicant.Text, lbl_Male_ExtHire.Text, txt_Female_ExtHire.Text, lbl_Female_ImpctRatio.Text, lbl_Female_StdDev.Text, True)
            lbl_Female_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Min_FisherExactTest
            '
            lbl_Min_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_Min_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Min_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Min_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Non-Min/Min Fisher result sits at (516, 177).
            lbl_Min_FisherExactTest.Location = New System.Drawing.Point(516, intTopHeader + (intTopMarginEachRow * 7))
            lbl_Min_FisherExactTest.Name = lbl_Min_FisherExactTest_Name
            lbl_Min_FisherExactTest.Size = New System.Drawing.Size((intWidthEachField * 2) - (intWidthEachField - 56), 18)
            lbl_Min_FisherExactTest.TabIndex = 401
            ' Same inputs as the sex test, for Non-Min (Label70, txt_NonMin_ExtHire) against Min
            ' (Label71, txt_Min_ExtHire); both hire controls are declared as Label. It must come
            ' after lbl_Min_ImpctRatio and lbl_Min_StdDev have their Text.
            lbl_Min_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_Total_Applicant.Text, Label70.Text, Label71.Text, txt_NonMin_ExtHire.Text, txt_Min_ExtHire.Text, lbl_Min_ImpctRatio.Text, lbl_Min_StdDev.Text, False)
            lbl_Min_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'txt_Note
            '
            txt_Note.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Note.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Note.ForeColor = System.Drawing.Color.Blue
            ' The note row sits at y 23 + 22 * 8 = 199.
            txt_Note.Location = New System.Drawing.Point(250, intTopHeader + (intTopMarginEachRow * 8))
            ' The note field spans x 250 to 704 (454 px), ending at the right edge of the Race
            ' Unkn column.
            txt_Note.MaxLength = 250
            txt_Note.Name = txt_Note_Name
            txt_Note.Size = New System.Drawing.Size(454, 18)
            ' TabIndex 200 puts the note after every count field in keyboard order.
            txt_Note.TabIndex = 200
            ' The field is cleared first, so it shows empty when Notes is null.
            txt_Note.Text = ""
            ' A null note is written back into DRHiring as "", which marks an unchanged row as
            ' Modified.
            If Not IsDBNull(DRHiring("Notes")) Then
                ' A note present in the row is shown exactly as stored.
                txt_Note.Text = DRHiring("Notes")
            Else
                DRHiring("Notes") = ""
            End If
            txt_Note.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
            ' The note gets the shared Enter and KeyDown handlers but not the Leave handler that
            ' the count fields use.
            AddHandler txt_Note.Enter, AddressOf txt_Enter
            ' Attached after Text is set, so loading the note does not raise txt_Note_TextChanged.
            AddHandler txt_Note.TextChanged, AddressOf txt_Note_TextChanged
            AddHandler txt_Note.KeyDown, AddressOf txt_KeyDown

            ' One call gives the impact ratio for all seven race columns. WValue to TValue fill
            ' the W, B, H, A, P, N and T columns, so PValue goes to the NativeHawaiian column
            ' under header "P". It reads the controls' Text, so it must run after every applicant
            ' and hire field is filled. The W applicants and hires come from Label70 and
            ' txt_NonMin_ExtHire, which are the Non-Min figures.
            Dim objImpactRatio_WBHAPNT As Group
            objImpactRatio_WBHAPNT = AAPFunctions.ImpactRatioMostFavoredWBHAPNT(Label70.Text, txt_Blacks_Applicant.Text, txt_Hisp_Applicant.Text, txt_AsianPI_Applicant.Text, txt_NativeHawaiian_Applicant.Text, txt_Native_Applicant.Text, txt_TwoorMore_Applicant.Text, txt_NonMin_ExtHire.Text, txt_Blacks_ExtHire.Text, txt_Hisp_ExtHire.Text, txt_AsianPI_ExtHire.Text, txt_NativeHawaiian_ExtHire.Text, txt_Native_ExtHire.Text, txt_TwoorMore_ExtHire.Text)

            Dim lbl_ImpctRatio_Whites As New System.Windows.Forms.Label
            lbl_ImpctRatio_Whites.BackColor = System.Drawing.SystemColors.Control
            lbl_ImpctRatio_Whites.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_ImpctRatio_Whites.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_ImpctRatio_Whites.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Row 2 of the W column, the applicant pool share, whatever the variable name says;
            ' its Name is the pool constant.
            lbl_ImpctRatio_Whites.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 7), intTopHeader + (intTopMarginEachRow * 2))
            lbl_ImpctRatio_Whites.Name = lbl_Whites_ApplicantPool_Name
            lbl_ImpctRatio_Whites.Size = New System.Drawing.Size(56, 18)
            lbl_ImpctRatio_Whites.TabIndex = 285
            ' The W share uses the same two counts as lbl_NonMin_ApplicantPool, the full total and
            ' the Non-Min applicants, read here from control Text instead of the row.
            lbl_ImpctRatio_Whites.Text = AAPFunctions.Percentage(txt_Total_Applicant.Text, txt_Whites_Applicant.Text)
            lbl_ImpctRatio_Whites.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_RtHire
            '
            Dim lbl_RtHire As New System.Windows.Forms.Label
            lbl_RtHire.BackColor = System.Drawing.SystemColors.Control
            lbl_RtHire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_RtHire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_RtHire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The W rate of hire sits at (712, 89).
            lbl_RtHire.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 7), intTopHeader + (intTopMarginEachRow * 3))
            lbl_RtHire.Name = lbl_Whites_RtHire_Name
            lbl_RtHire.Size = New System.Drawing.Size(56, 18)
            lbl_RtHire.TabIndex = 289
            ' Fed from the W fields, which carry the Non-Min counts, so this rate matches
            ' lbl_NonMin_RtHire.
            lbl_RtHire.Text = AAPFunctions.RateofSubmission(txt_Whites_Applicant.Text, txt_Whites_ExtHire.Text)
            lbl_RtHire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_ImpctRatio
            '
            Dim lbl_ImpctRatio As New System.Windows.Forms.Label
            lbl_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The W impact ratio sits at (712, 133).
            lbl_ImpctRatio.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 7), intTopHeader + (intTopMarginEachRow * 5))
            lbl_ImpctRatio.Name = lbl_Whites_ImpctRatio_Name
            lbl_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_ImpctRatio.TabIndex = 294
            ' WValue comes from the single ImpactRatioMostFavoredWBHAPNT call above. This method
            ' does not recompute it when counts change.
            lbl_ImpctRatio.Text = objImpactRatio_WBHAPNT.WValue
            lbl_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' The shared handler in this class passes the sender to Change_Color, so later Text
            ' changes on any race ratio label are recolored. The loaded value is colored by the
            ' explicit calls after the tab is added.
            AddHandler lbl_ImpctRatio.TextChanged, AddressOf lbl_ImpctRatio_TextChanged

            ' Both start at Integer.MinValue and are passed to MostFavoredWBHAPNT before the seven
            ' race standard deviation tests read them. Whatever they hold after that call is what
            ' every W to T column uses, so that call must stay above those tests.
            Dim MostFavored_PValue_WBHAPNT As Integer = Integer.MinValue
            Dim MostFavored_RtValue_WBHAPNT As Integer = Integer.MinValue
            ' These stay at the Integer default of 0 unless MostFavored_ValuesFor_FisherExactTest
            ' sets them. Every race column's Fisher test reads them.
            Dim MostFavored_Applicant_FisherExact_WBHAPNT As Integer
            Dim MostFavored_Hire_FisherExact_WBHAPNT As Integer

            Dim lbl_MostFavored_MaleFemale_WBHAPNT As New System.Windows.Forms.Label
            lbl_MostFavored_MaleFemale_WBHAPNT.BackColor = System.Drawing.SystemColors.Control
            lbl_MostFavored_MaleFemale_WBHAPNT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_MostFavored_MaleFemale_WBHAPNT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_MostFavored_MaleFemale_WBHAPNT.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The race most favored label sits at (712, 111).
            lbl_MostFavored_MaleFemale_WBHAPNT.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 7), intTopHeader + (intTopMarginEachRow * 4))
            ' The variable name says MaleFemale, but this label covers the W to T columns. It
            ' takes the lbl_MostFavored_BHAPNT_Name constant.
            lbl_MostFavored_MaleFemale_WBHAPNT.Name = lbl_MostFavored_BHAPNT_Name
            ' Spans all seven race columns: 66 * 7 - 10 = 452 px, from x 712 to 1164, the right
            ' edge of the T fields.
            lbl_MostFavored_MaleFemale_WBHAPNT.Size = New System.Drawing.Size((intWidthEachField * 7) - (intWidthEachField - 56), 18)
            lbl_MostFavored_MaleFemale_WBHAPNT.TabIndex = 294
            ' Reads the W to T applicant and hire Text, with Label70 and txt_NonMin_ExtHire as the
            ' W figures.
            lbl_MostFavored_MaleFemale_WBHAPNT.Text = AAPFunctions.MostFavoredWBHAPNT(Label70.Text, txt_Blacks_Applicant.Text, txt_Hisp_Applicant.Text, txt_AsianPI_Applicant.Text, txt_NativeHawaiian_Applicant.Text, txt_Native_Applicant.Text, txt_TwoorMore_Applicant.Text, txt_NonMin_ExtHire.Text, txt_Blacks_ExtHire.Text, txt_Hisp_ExtHire.Text, txt_AsianPI_ExtHire.Text, txt_NativeHawaiian_ExtHire.Text, txt_Native_ExtHire.Text, txt_TwoorMore_ExtHire.Text, MostFavored_PValue_WBHAPNT, MostFavored_RtValue_WBHAPNT)
            lbl_MostFavored_MaleFemale_WBHAPNT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' This reads lbl_MostFavored_MaleFemale_WBHAPNT.Text, so it must follow the
            ' MostFavoredWBHAPNT call. CInt throws on empty or non-numeric text, which sends the
            ' whole tab to the Catch.
            AAPFunctions.MostFavored_ValuesFor_FisherExactTest(MostFavored_Applicant_FisherExact_WBHAPNT, MostFavored_Hire_FisherExact_WBHAPNT, lbl_MostFavored_MaleFemale_WBHAPNT.Text, CInt(txt_Whites_Applicant.Text), CInt(txt_Whites_ExtHire.Text), CInt(txt_Blacks_Applicant.Text), CInt(txt_Blacks_ExtHire.Text), CInt(txt_Hisp_Applicant.Text), CInt(txt_Hisp_ExtHire.Text), CInt(txt_AsianPI_Applicant.Text), CInt(txt_AsianPI_ExtHire.Text), CInt(txt_NativeHawaiian_Applicant.Text), CInt(txt_NativeHawaiian_ExtHire.Text), CInt(txt_Native_Applicant.Text), CInt(txt_Native_ExtHire.Text), CInt(txt_TwoorMore_Applicant.Text), CInt(txt_TwoorMore_ExtHire.Text))
            '
            'lbl_StdDev
            '
            Dim lbl_StdDev As New System.Windows.Forms.Label
            lbl_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_StdDev.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The W standard deviation result sits at (712, 155).
            lbl_StdDev.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 7), intTopHeader + (intTopMarginEachRow * 6))
            lbl_StdDev.Name = lbl_Whites_StdDev_Name
            lbl_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_StdDev.TabIndex = 295
            ' Each race column is tested against the most favored group through
            ' MostFavored_PValue_WBHAPNT and MostFavored_RtValue_WBHAPNT. Race-unknown applicants
            ' are out of the pool, as in the Non-Min/Min test.
            lbl_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(CInt(txt_Total_Applicant.Text) - CInt(txt_RUnknown_Applicant.Text), MostFavored_PValue_WBHAPNT, txt_Whites_Applicant.Text, txt_Total_ExtHire.Text, MostFavored_RtValue_WBHAPNT, txt_Whites_ExtHire.Text)
            lbl_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_FisherExactTest
            '
            Dim lbl_FisherExactTest As New System.Windows.Forms.Label
            lbl_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The W Fisher result sits at (712, 177).
            lbl_FisherExactTest.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 7), intTopHeader + (intTopMarginEachRow * 7))
            lbl_FisherExactTest.Name = lbl_Whites_FisherExactTest_Name
            lbl_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_FisherExactTest.TabIndex = 400
            ' Same order rule as the other Fisher tests: lbl_ImpctRatio and lbl_StdDev must
            ' already hold their Text.
            lbl_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_Total_Applicant.Text, MostFavored_Applicant_FisherExact_WBHAPNT, txt_Whites_Applicant.Text, MostFavored_Hire_FisherExact_WBHAPNT, txt_Whites_ExtHire.Text, lbl_ImpctRatio.Text, lbl_StdDev.Text, False)
            lbl_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Blacks
            '
            Dim lbl_RtHire_Blacks As New System.Windows.Forms.Label
            lbl_RtHire_Blacks.BackColor = System.Drawing.SystemColors.Control
            lbl_RtHire_Blacks.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_RtHire_Blacks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_RtHire_Blacks.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Row 2, the pool share, of the B column; lbl_RtHire_Blacks_RtHire below is the hire
            ' rate. The H, A, P, N and T columns use the same naming.
            lbl_RtHire_Blacks.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 8), intTopHeader + (intTopMarginEachRow * 2))
            lbl_RtHire_Blacks.Name = lbl_Blacks_ApplicantPool_Name
            lbl_RtHire_Blacks.Size = New System.Drawing.Size(56, 18)
            lbl_RtHire_Blacks.TabIndex = 285
            ' The B pool share is taken over the full applicant total, as for every other column.
            lbl_RtHire_Blacks.Text = AAPFunctions.Percentage(txt_Total_Applicant.Text, txt_Blacks_Applicant.Text)
            lbl_RtHire_Blacks.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_RtHire_Blacks_RtHire
            '
            Dim lbl_RtHire_Blacks_RtHire As New System.Windows.Forms.Label
            lbl_RtHire_Blacks_RtHire.BackColor = System.Drawing.SystemColors.Control
            lbl_RtHire_Blacks_RtHire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_RtHire_Blacks_RtHire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_RtHire_Blacks_RtHire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The B rate of hire sits at (778, 89).
            lbl_RtHire_Blacks_RtHire.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 8), intTopHeader + (intTopMarginEachRow * 3))
            lbl_RtHire_Blacks_RtHire.Name = lbl_Blacks_RtHire_Name
            lbl_RtHire_Blacks_RtHire.Size = New System.Drawing.Size(56, 18)
            lbl_RtHire_Blacks_RtHire.TabIndex = 289
            ' The B rate pairs the B applicant and hire TextBoxes, the applicant count first.
            lbl_RtHire_Blacks_RtHire.Text = AAPFunctions.RateofSubmission(txt_Blacks_Applicant.Text, txt_Blacks_ExtHire.Text)
            lbl_RtHire_Blacks_RtHire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_ImpctRatio_Blacks
            '
            Dim lbl_ImpctRatio_Blacks As New System.Windows.Forms.Label
            lbl_ImpctRatio_Blacks.BackColor = System.Drawing.SystemColors.Control
            lbl_ImpctRatio_Blacks.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_ImpctRatio_Blacks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_ImpctRatio_Blacks.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The B impact ratio sits at (778, 133).
            lbl_ImpctRatio_Blacks.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 8), intTopHeader + (intTopMarginEachRow * 5))
            lbl_ImpctRatio_Blacks.Name = lbl_Blacks_ImpctRatio_Name
            lbl_ImpctRatio_Blacks.Size = New System.Drawing.Size(56, 18)
            lbl_ImpctRatio_Blacks.TabIndex = 294
            ' BValue is the second of the seven values returned in the one Group object.
            lbl_ImpctRatio_Blacks.Text = objImpactRatio_WBHAPNT.BValue
            lbl_ImpctRatio_Blacks.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_ImpctRatio_Blacks.TextChanged, AddressOf lbl_ImpctRatio_TextChanged
            '
            '
            'lbl_StdDev_Blacks
            '
            Dim lbl_StdDev_Blacks As New System.Windows.Forms.Label
            lbl_StdDev_Blacks.BackColor = System.Drawing.SystemColors.Control
            lbl_StdDev_Blacks.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_StdDev_Blacks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_StdDev_Blacks.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The B standard deviation result sits at (778, 155).
            lbl_StdDev_Blacks.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 8), intTopHeader + (intTopMarginEachRow * 6))
            lbl_StdDev_Blacks.Name = lbl_Blacks_StdDev_Name
            lbl_StdDev_Blacks.Size = New System.Drawing.Size(56, 18)
            lbl_StdDev_Blacks.TabIndex = 295
            ' This uses the same reduced pool and the same most favored values as W; only the
            ' applicant and hire Texts change per column.
            lbl_StdDev_Blacks.Text = AAPFunctions.TwoStandardDeviationTest(CInt(txt_Total_Applicant.Text) - CInt(txt_RUnknown_Applicant.Text), MostFavored_PValue_WBHAPNT, txt_Blacks_Applicant.Text, txt_Total_ExtHire.Text, MostFavored_RtValue_WBHAPNT, txt_Blacks_ExtHire.Text)
            lbl_StdDev_Blacks.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_FisherExactTest_Blacks
            '
            Dim lbl_FisherExactTest_Blacks As New System.Windows.Forms.Label
            lbl_FisherExactTest_Blacks.BackColor = System.Drawing.SystemColors.Control
            lbl_FisherExactTest_Blacks.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_FisherExactTest_Blacks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_FisherExactTest_Blacks.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_FisherExactTest_Blacks.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 8), intTopHeader + (intTopMarginEachRow * 7))
            lbl_FisherExactTest_Blacks.Name = lbl_Blacks_FisherExactTest_Name
            lbl_FisherExactTest_Blacks.Size = New System.Drawing.Size(56, 18)
            lbl_FisherExactTest_Blacks.TabIndex = 400
            ' It comes after lbl_ImpctRatio_Blacks and lbl_StdDev_Blacks get their Text, because
            ' it reads both.
            lbl_FisherExactTest_Blacks.Text = AAPFunctions.FisherExactProbabilityTest(txt_Total_Applicant.Text, MostFavored_Applicant_FisherExact_WBHAPNT, txt_Blacks_Applicant.Text, MostFavored_Hire_FisherExact_WBHAPNT, txt_Blacks_ExtHire.Text, lbl_ImpctRatio_Blacks.Text, lbl_StdDev_Blacks.Text, False)
            lbl_FisherExactTest_Blacks.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Hisp
            '
            Dim lbl_RtHire_Hisp As New System.Windows.Forms.Label
            lbl_RtHire_Hisp.BackColor = System.Drawing.SystemColors.Control
            lbl_RtHire_Hisp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_RtHire_Hisp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_RtHire_Hisp.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The H pool share sits at (844, 67).
            lbl_RtHire_Hisp.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 9), intTopHeader + (intTopMarginEachRow * 2))
            lbl_RtHire_Hisp.Name = lbl_Hisp_ApplicantPool_Name
            lbl_RtHire_Hisp.Size = New System.Drawing.Size(56, 18)
            lbl_RtHire_Hisp.TabIndex = 285
            lbl_RtHire_Hisp.Text = AAPFunctions.Percentage(txt_Total_Applicant.Text, txt_Hisp_Applicant.Text)
            lbl_RtHire_Hisp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_RtHire_Hisp_Hire
            '
            Dim lbl_RtHire_Hisp_Hire As New System.Windows.Forms.Label
            lbl_RtHire_Hisp_Hire.BackColor = System.Drawing.SystemColors.Control
            lbl_RtHire_Hisp_Hire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_RtHire_Hisp_Hire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_RtHire_Hisp_Hire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_RtHire_Hisp_Hire.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 9), intTopHeader + (intTopMarginEachRow * 3))
            lbl_RtHire_Hisp_Hire.Name = lbl_Hisp_RtHire_Name
            lbl_RtHire_Hisp_Hire.Size = New System.Drawing.Size(56, 18)
            lbl_RtHire_Hisp_Hire.TabIndex = 289
            ' The H rate pairs the H applicant and hire TextBoxes.
            lbl_RtHire_Hisp_Hire.Text = AAPFunctions.RateofSubmission(txt_Hisp_Applicant.Text, txt_Hisp_ExtHire.Text)
            lbl_RtHire_Hisp_Hire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_ImpctRatio_Hisp
            '
            Dim lbl_ImpctRatio_Hisp As New System.Windows.Forms.Label
            lbl_ImpctRatio_Hisp.BackColor = System.Drawing.SystemColors.Control
            lbl_ImpctRatio_Hisp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_ImpctRatio_Hisp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_ImpctRatio_Hisp.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_ImpctRatio_Hisp.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 9), intTopHeader + (intTopMarginEachRow * 5))
            lbl_ImpctRatio_Hisp.Name = lbl_Hisp_ImpctRatio_Name
            lbl_ImpctRatio_Hisp.Size = New System.Drawing.Size(56, 18)
            lbl_ImpctRatio_Hisp.TabIndex = 294
            ' HValue is the third value of the Group, for the H column.
            lbl_ImpctRatio_Hisp.Text = objImpactRatio_WBHAPNT.HValue
            lbl_ImpctRatio_Hisp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_ImpctRatio_Hisp.TextChanged, AddressOf lbl_ImpctRatio_TextChanged
            '
            '
            'lbl_StdDev_Hisp
            '
            Dim lbl_StdDev_Hisp As New System.Windows.Forms.Label
            lbl_StdDev_Hisp.BackColor = System.Drawing.SystemColors.Control
            lbl_StdDev_Hisp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_StdDev_Hisp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_StdDev_Hisp.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_StdDev_Hisp.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 9), intTopHeader + (intTopMarginEachRow * 6))
            lbl_StdDev_Hisp.Name = lbl_Hisp_StdDev_Name
            lbl_StdDev_Hisp.Size = New System.Drawing.Size(56, 18)
            lbl_StdDev_Hisp.TabIndex = 295
            ' The H test uses the same reduced pool and most favored values as the other race
            ' columns.
            lbl_StdDev_Hisp.Text = AAPFunctions.TwoStandardDeviationTest(CInt(txt_Total_Applicant.Text) - CInt(txt_RUnknown_Applicant.Text), MostFavored_PValue_WBHAPNT, txt_Hisp_Applicant.Text, txt_Total_ExtHire.Text, MostFavored_RtValue_WBHAPNT, txt_Hisp_ExtHire.Text)
            lbl_StdDev_Hisp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_FisherExactTest_Hisp
            '
            Dim lbl_FisherExactTest_Hisp As New System.Windows.Forms.Label
            lbl_FisherExactTest_Hisp.BackColor = System.Drawing.SystemColors.Control
            lbl_FisherExactTest_Hisp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_FisherExactTest_Hisp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_FisherExactTest_Hisp.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_FisherExactTest_Hisp.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 9), intTopHeader + (intTopMarginEachRow * 7))
            lbl_FisherExactTest_Hisp.Name = lbl_Hisp_FisherExactTest_Name
            lbl_FisherExactTest_Hisp.Size = New System.Drawing.Size(56, 18)
            lbl_FisherExactTest_Hisp.TabIndex = 400
            ' The H Fisher test reads lbl_ImpctRatio_Hisp and lbl_StdDev_Hisp, so it stays after
            ' both.
            lbl_FisherExactTest_Hisp.Text = AAPFunctions.FisherExactProbabilityTest(txt_Total_Applicant.Text, MostFavored_Applicant_FisherExact_WBHAPNT, txt_Hisp_Applicant.Text, MostFavored_Hire_FisherExact_WBHAPNT, txt_Hisp_ExtHire.Text, lbl_ImpctRatio_Hisp.Text, lbl_StdDev_Hisp.Text, False)
            lbl_FisherExactTest_Hisp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'AsianPI
            '
            Dim lbl_RtHire_AsianPI As New System.Windows.Forms.Label
            lbl_RtHire_AsianPI.BackColor = System.Drawing.SystemColors.Control
            lbl_RtHire_AsianPI.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_RtHire_AsianPI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_RtHire_AsianPI.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The A pool share sits at (910, 67).
            lbl_RtHire_AsianPI.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 10), intTopHeader + (intTopMarginEachRow * 2))
            lbl_RtHire_AsianPI.Name = lbl_AsianPI_ApplicantPool_Name
            lbl_RtHire_AsianPI.Size = New System.Drawing.Size(56, 18)
            lbl_RtHire_AsianPI.TabIndex = 285
            lbl_RtHire_AsianPI.Text = AAPFunctions.Percentage(txt_Total_Applicant.Text, txt_AsianPI_Applicant.Text)
            lbl_RtHire_AsianPI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_RtHire_AsianPI_Hire
            '
            Dim lbl_RtHire_AsianPI_Hire As New System.Windows.Forms.Label
            lbl_RtHire_AsianPI_Hire.BackColor = System.Drawing.SystemColors.Control
            lbl_RtHire_AsianPI_Hire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_RtHire_AsianPI_Hire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_RtHire_AsianPI_Hire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_RtHire_AsianPI_Hire.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 10), intTopHeader + (intTopMarginEachRow * 3))
            lbl_RtHire_AsianPI_Hire.Name = lbl_AsianPI_RtHire_Name
            lbl_RtHire_AsianPI_Hire.Size = New System.Drawing.Size(56, 18)
            lbl_RtHire_AsianPI_Hire.TabIndex = 289
            ' The A rate pairs the A applicant and hire TextBoxes.
            lbl_RtHire_AsianPI_Hire.Text = AAPFunctions.RateofSubmission(txt_AsianPI_Applicant.Text, txt_AsianPI_ExtHire.Text)
            lbl_RtHire_AsianPI_Hire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_ImpctRatio_AsianPI
            '
            Dim lbl_ImpctRatio_AsianPI As New System.Windows.Forms.Label
            lbl_ImpctRatio_AsianPI.BackColor = System.Drawing.SystemColors.Control
            lbl_ImpctRatio_AsianPI.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_ImpctRatio_AsianPI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_ImpctRatio_AsianPI.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_ImpctRatio_AsianPI.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 10), intTopHeader + (intTopMarginEachRow * 5))
            lbl_ImpctRatio_AsianPI.Name = lbl_AsianPI_ImpctRatio_Name
            lbl_ImpctRatio_AsianPI.Size = New System.Drawing.Size(56, 18)
            lbl_ImpctRatio_AsianPI.TabIndex = 294
            ' AValue is the fourth value of the Group, for the A column.
            lbl_ImpctRatio_AsianPI.Text = objImpactRatio_WBHAPNT.AValue
            lbl_ImpctRatio_AsianPI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_ImpctRatio_AsianPI.TextChanged, AddressOf lbl_ImpctRatio_TextChanged
            '
            '
            'lbl_StdDev_AsianPI
            '
            Dim lbl_StdDev_AsianPI As New System.Windows.Forms.Label
            lbl_StdDev_AsianPI.BackColor = System.Drawing.SystemColors.Control
            lbl_StdDev_AsianPI.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_StdDev_AsianPI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_StdDev_AsianPI.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_StdDev_AsianPI.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 10), intTopHeader + (intTopMarginEachRow * 6))
            lbl_StdDev_AsianPI.Name = lbl_AsianPI_StdDev_Name
            lbl_StdDev_AsianPI.Size = New System.Drawing.Size(56, 18)
            lbl_StdDev_AsianPI.TabIndex = 295
            ' The A test uses the same reduced pool and most favored values as the other race
            ' columns.
            lbl_StdDev_AsianPI.Text = AAPFunctions.TwoStandardDeviationTest(CInt(txt_Total_Applicant.Text) - CInt(txt_RUnknown_Applicant.Text), MostFavored_PValue_WBHAPNT, txt_AsianPI_Applicant.Text, txt_Total_ExtHire.Text, MostFavored_RtValue_WBHAPNT, txt_AsianPI_ExtHire.Text)
            lbl_StdDev_AsianPI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_FisherExactTest_AsianPI
            '
            Dim lbl_FisherExactTest_AsianPI As New System.Windows.Forms.Label
            lbl_FisherExactTest_AsianPI.BackColor = System.Drawing.SystemColors.Control
            lbl_FisherExactTest_AsianPI.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_FisherExactTest_AsianPI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_FisherExactTest_AsianPI.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_FisherExactTest_AsianPI.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 10), intTopHeader + (intTopMarginEachRow * 7))
            lbl_FisherExactTest_AsianPI.Name = lbl_AsianPI_FisherExactTest_Name
            lbl_FisherExactTest_AsianPI.Size = New System.Drawing.Size(56, 18)
            lbl_FisherExactTest_AsianPI.TabIndex = 400
            ' The A Fisher test reads lbl_ImpctRatio_AsianPI and lbl_StdDev_AsianPI, so it stays
            ' after both.
            lbl_FisherExactTest_AsianPI.Text = AAPFunctions.FisherExactProbabilityTest(txt_Total_Applicant.Text, MostFavored_Applicant_FisherExact_WBHAPNT, txt_AsianPI_Applicant.Text, MostFavored_Hire_FisherExact_WBHAPNT, txt_AsianPI_ExtHire.Text, lbl_ImpctRatio_AsianPI.Text, lbl_StdDev_AsianPI.Text, False)
            lbl_FisherExactTest_AsianPI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_ApplicantPool_NativeHawaiian
            '
            Dim lbl_RtHire_NativeHawaiian As New System.Windows.Forms.Label
            lbl_RtHire_NativeHawaiian.BackColor = System.Drawing.SystemColors.Control
            lbl_RtHire_NativeHawaiian.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_RtHire_NativeHawaiian.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_RtHire_NativeHawaiian.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The pool share for the NativeHawaiian column sits at (976, 67).
            lbl_RtHire_NativeHawaiian.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 11), intTopHeader + (intTopMarginEachRow * 2))
            lbl_RtHire_NativeHawaiian.Name = lbl_NativeHawaiian_ApplicantPool_Name
            lbl_RtHire_NativeHawaiian.Size = New System.Drawing.Size(56, 18)
            lbl_RtHire_NativeHawaiian.TabIndex = 285
            lbl_RtHire_NativeHawaiian.Text = AAPFunctions.Percentage(txt_Total_Applicant.Text, txt_NativeHawaiian_Applicant.Text)
            lbl_RtHire_NativeHawaiian.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_RtHire_NativeHawaiian_Hire
            '
            Dim lbl_RtHire_NativeHawaiian_Hire As New System.Windows.Forms.Label
            lbl_RtHire_NativeHawaiian_Hire.BackColor = System.Drawing.SystemColors.Control
            lbl_RtHire_NativeHawaiian_Hire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_RtHire_NativeHawaiian_Hire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_RtHire_NativeHawaiian_Hire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_RtHire_NativeHawaiian_Hire.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 11), intTopHeader + (intTopMarginEachRow * 3))
            lbl_RtHire_NativeHawaiian_Hire.Name = lbl_NativeHawaiian_RtHire_Name
            lbl_RtHire_NativeHawaiian_Hire.Size = New System.Drawing.Size(56, 18)
            lbl_RtHire_NativeHawaiian_Hire.TabIndex = 289
            ' This rate pairs the NativeHawaiian applicant and hire TextBoxes.
            lbl_RtHire_NativeHawaiian_Hire.Text = AAPFunctions.RateofSubmission(txt_NativeHawaiian_Applicant.Text, txt_NativeHawaiian_ExtHire.Text)
            lbl_RtHire_NativeHawaiian_Hire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_ImpctRatio_NativeHawaiian
            '
            Dim lbl_ImpctRatio_NativeHawaiian As New System.Windows.Forms.Label
            lbl_ImpctRatio_NativeHawaiian.BackColor = System.Drawing.SystemColors.Control
            lbl_ImpctRatio_NativeHawaiian.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_ImpctRatio_NativeHawaiian.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_ImpctRatio_NativeHawaiian.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_ImpctRatio_NativeHawaiian.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 11), intTopHeader + (intTopMarginEachRow * 5))
            lbl_ImpctRatio_NativeHawaiian.Name = lbl_NativeHawaiian_ImpctRatio_Name
            lbl_ImpctRatio_NativeHawaiian.Size = New System.Drawing.Size(56, 18)
            lbl_ImpctRatio_NativeHawaiian.TabIndex = 294
            ' PValue is the fifth value of the Group. It goes to the column headed "P".
            lbl_ImpctRatio_NativeHawaiian.Text = objImpactRatio_WBHAPNT.PValue
            lbl_ImpctRatio_NativeHawaiian.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_ImpctRatio_NativeHawaiian.TextChanged, AddressOf lbl_ImpctRatio_TextChanged
            '
            '
            'lbl_StdDev_NativeHawaiian
            '
            Dim lbl_StdDev_NativeHawaiian As New System.Windows.Forms.Label
            lbl_StdDev_NativeHawaiian.BackColor = System.Drawing.SystemColors.Control
            lbl_StdDev_NativeHawaiian.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_StdDev_NativeHawaiian.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_StdDev_NativeHawaiian.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_StdDev_NativeHawaiian.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 11), intTopHeader + (intTopMarginEachRow * 6))
            lbl_StdDev_NativeHawaiian.Name = lbl_NativeHawaiian_StdDev_Name
            lbl_StdDev_NativeHawaiian.Size = New System.Drawing.Size(56, 18)
            lbl_StdDev_NativeHawaiian.TabIndex = 295
            ' This test uses the same reduced pool and most favored values as the other race
            ' columns.
            lbl_StdDev_NativeHawaiian.Text = AAPFunctions.TwoStandardDeviationTest(CInt(txt_Total_Applicant.Text) - CInt(txt_RUnknown_Applicant.Text), MostFavored_PValue_WBHAPNT, txt_NativeHawaiian_Applicant.Text, txt_Total_ExtHire.Text, MostFavored_RtValue_WBHAPNT, txt_NativeHawaiian_ExtHire.Text)
            lbl_StdDev_NativeHawaiian.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_FisherExactTest_NativeHawaiian
            '
            Dim lbl_FisherExactTest_NativeHawaiian As New System.Windows.Forms.Label
            lbl_FisherExactTest_NativeHawaiian.BackColor = System.Drawing.SystemColors.Control
            lbl_FisherExactTest_NativeHawaiian.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_FisherExactTest_NativeHawaiian.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_FisherExactTest_NativeHawaiian.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_FisherExactTest_NativeHawaiian.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 11), intTopHeader + (intTopMarginEachRow * 7))
            lbl_FisherExactTest_NativeHawaiian.Name = lbl_NativeHawaiian_FisherExactTest_Name
            lbl_FisherExactTest_NativeHawaiian.Size = New System.Drawing.Size(56, 18)
            lbl_FisherExactTest_NativeHawaiian.TabIndex = 400
            ' This Fisher test reads lbl_ImpctRatio_NativeHawaiian and lbl_StdDev_NativeHawaiian,
            ' so it stays after both.
            lbl_FisherExactTest_NativeHawaiian.Text = AAPFunctions.FisherExactProbabilityTest(txt_Total_Applicant.Text, MostFavored_Applicant_FisherExact_WBHAPNT, txt_NativeHawaiian_Applicant.Text, MostFavored_Hire_FisherExact_WBHAPNT, txt_NativeHawaiian_ExtHire.Text, lbl_ImpctRatio_NativeHawaiian.Text, lbl_StdDev_NativeHawaiian.Text, False)
            lbl_FisherExactTest_NativeHawaiian.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_ApplicantPool_Native
            '
            Dim lbl_RtHire_Native As New System.Windows.Forms.Label
            lbl_RtHire_Native.BackColor = System.Drawing.SystemColors.Control
            lbl_RtHire_Native.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_RtHire_Native.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_RtHire_Native.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The N pool share sits at (1042, 67).
            lbl_RtHire_Native.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 12), intTopHeader + (intTopMarginEachRow * 2))
            lbl_RtHire_Native.Name = lbl_Native_ApplicantPool_Name
            lbl_RtHire_Native.Size = New System.Drawing.Size(56, 18)
            lbl_RtHire_Native.TabIndex = 285
            lbl_RtHire_Native.Text = AAPFunctions.Percentage(txt_Total_Applicant.Text, txt_Native_Applicant.Text)
            lbl_RtHire_Native.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_RtHire_Native_Hire
            '
            Dim lbl_RtHire_Native_Hire As New System.Windows.Forms.Label
            lbl_RtHire_Native_Hire.BackColor = System.Drawing.SystemColors.Control
            lbl_RtHire_Native_Hire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_RtHire_Native_Hire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_RtHire_Native_Hire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_RtHire_Native_Hire.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 12), intTopHeader + (intTopMarginEachRow * 3))
            lbl_RtHire_Native_Hire.Name = lbl_Native_RtHire_Name
            lbl_RtHire_Native_Hire.Size = New System.Drawing.Size(56, 18)
            lbl_RtHire_Native_Hire.TabIndex = 289
            ' The N rate pairs the N applicant and hire TextBoxes.
            lbl_RtHire_Native_Hire.Text = AAPFunctions.RateofSubmission(txt_Native_Applicant.Text, txt_Native_ExtHire.Text)
            lbl_RtHire_Native_Hire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_ImpctRatio_Native
            '
            Dim lbl_ImpctRatio_Native As New System.Windows.Forms.Label
            lbl_ImpctRatio_Native.BackColor = System.Drawing.SystemColors.Control
            lbl_ImpctRatio_Native.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_ImpctRatio_Native.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_ImpctRatio_Native.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_ImpctRatio_Native.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 12), intTopHeader + (intTopMarginEachRow * 5))
            lbl_ImpctRatio_Native.Name = lbl_Native_ImpctRatio_Name
            lbl_ImpctRatio_Native.Size = New System.Drawing.Size(56, 18)
            lbl_ImpctRatio_Native.TabIndex = 294
            ' NValue is the sixth value of the Group, for the N column.
            lbl_ImpctRatio_Native.Text = objImpactRatio_WBHAPNT.NValue
            lbl_ImpctRatio_Native.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_ImpctRatio_Native.TextChanged, AddressOf lbl_ImpctRatio_TextChanged
            '
            '
            'lbl_StdDev_Native
            '
            Dim lbl_StdDev_Native As New System.Windows.Forms.Label
            lbl_StdDev_Native.BackColor = System.Drawing.SystemColors.Control
            lbl_StdDev_Native.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_StdDev_Native.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_StdDev_Native.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_StdDev_Native.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 12), intTopHeader + (intTopMarginEachRow * 6))
            lbl_StdDev_Native.Name = lbl_Native_StdDev_Name
            lbl_StdDev_Native.Size = New System.Drawing.Size(56, 18)
            lbl_StdDev_Native.TabIndex = 295
            ' The N test uses the same reduced pool and most favored values as the other race
            ' columns.
            lbl_StdDev_Native.Text = AAPFunctions.TwoStandardDeviationTest(CInt(txt_Total_Applicant.Text) - CInt(txt_RUnknown_Applicant.Text), MostFavored_PValue_WBHAPNT, txt_Native_Applicant.Text, txt_Total_ExtHire.Text, MostFavored_RtValue_WBHAPNT, txt_Native_ExtHire.Text)
            lbl_StdDev_Native.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_FisherExactTest_Native
            '
            Dim lbl_FisherExactTest_Native As New System.Windows.Forms.Label
            lbl_FisherExactTest_Native.BackColor = System.Drawing.SystemColors.Control
            lbl_FisherExactTest_Native.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_FisherExactTest_Native.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_FisherExactTest_Native.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_FisherExactTest_Native.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 12), intTopHeader + (intTopMarginEachRow * 7))
            lbl_FisherExactTest_Native.Name = lbl_Native_FisherExactTest_Name
            lbl_FisherExactTest_Native.Size = New System.Drawing.Size(56, 18)
            lbl_FisherExactTest_Native.TabIndex = 400
            ' The N Fisher test reads lbl_ImpctRatio_Native and lbl_StdDev_Native, so it stays
            ' after both.
            lbl_FisherExactTest_Native.Text = AAPFunctions.FisherExactProbabilityTest(txt_Total_Applicant.Text, MostFavored_Applicant_FisherExact_WBHAPNT, txt_Native_Applicant.Text, MostFavored_Hire_FisherExact_WBHAPNT, txt_Native_ExtHire.Text, lbl_ImpctRatio_Native.Text, lbl_StdDev_Native.Text, False)
            lbl_FisherExactTest_Native.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_ApplicantPool_Native_TwoorMore
            '
            Dim lbl_RtHire_TwoorMore As New System.Windows.Forms.Label
            lbl_RtHire_TwoorMore.BackColor = System.Drawing.SystemColors.Control
            lbl_RtHire_TwoorMore.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_RtHire_TwoorMore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_RtHire_TwoorMore.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The T pool share sits at (1108, 67), the last race column.
            lbl_RtHire_TwoorMore.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 13), intTopHeader + (intTopMarginEachRow * 2))
            lbl_RtHire_TwoorMore.Name = lbl_TwoorMore_ApplicantPool_Name
            lbl_RtHire_TwoorMore.Size = New System.Drawing.Size(56, 18)
            lbl_RtHire_TwoorMore.TabIndex = 285
            lbl_RtHire_TwoorMore.Text = AAPFunctions.Percentage(txt_Total_Applicant.Text, txt_TwoorMore_Applicant.Text)
            lbl_RtHire_TwoorMore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_RtHire_TwoorMore_Hire
            '
            Dim lbl_RtHire_TwoorMore_Hire As New System.Windows.Forms.Label
            lbl_RtHire_TwoorMore_Hire.BackColor = System.Drawing.SystemColors.Control
            lbl_RtHire_TwoorMore_Hire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_RtHire_TwoorMore_Hire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_RtHire_TwoorMore_Hire.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_RtHire_TwoorMore_Hire.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 13), intTopHeader + (intTopMarginEachRow * 3))
            lbl_RtHire_TwoorMore_Hire.Name = lbl_TwoorMore_RtHire_Name
            lbl_RtHire_TwoorMore_Hire.Size = New System.Drawing.Size(56, 18)
            lbl_RtHire_TwoorMore_Hire.TabIndex = 289
            ' The T rate pairs the T applicant and hire TextBoxes.
            lbl_RtHire_TwoorMore_Hire.Text = AAPFunctions.RateofSubmission(txt_TwoorMore_Applicant.Text, txt_TwoorMore_ExtHire.Text)
            lbl_RtHire_TwoorMore_Hire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_ImpctRatio_TwoorMore
            '
            Dim lbl_ImpctRatio_TwoorMore As New System.Windows.Forms.Label
            lbl_ImpctRatio_TwoorMore.BackColor = System.Drawing.SystemColors.Control
            lbl_ImpctRatio_TwoorMore.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_ImpctRatio_TwoorMore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_ImpctRatio_TwoorMore.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_ImpctRatio_TwoorMore.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 13), intTopHeader + (intTopMarginEachRow * 5))
            lbl_ImpctRatio_TwoorMore.Name = lbl_TwoorMore_ImpctRatio_Name
            lbl_ImpctRatio_TwoorMore.Size = New System.Drawing.Size(56, 18)
            lbl_ImpctRatio_TwoorMore.TabIndex = 294
            ' TValue is the seventh and last value of the Group, for the T column.
            lbl_ImpctRatio_TwoorMore.Text = objImpactRatio_WBHAPNT.TValue
            lbl_ImpctRatio_TwoorMore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            AddHandler lbl_ImpctRatio_TwoorMore.TextChanged, AddressOf lbl_ImpctRatio_TextChanged
            '
            '
            'lbl_StdDev_TwoorMore
            '
            Dim lbl_StdDev_TwoorMore As New System.Windows.Forms.Label
            lbl_StdDev_TwoorMore.BackColor = System.Drawing.SystemColors.Control
            lbl_StdDev_TwoorMore.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_StdDev_TwoorMore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_StdDev_TwoorMore.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_StdDev_TwoorMore.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 13), intTopHeader + (intTopMarginEachRow * 6))
            lbl_StdDev_TwoorMore.Name = lbl_TwoorMore_StdDev_Name
            lbl_StdDev_TwoorMore.Size = New System.Drawing.Size(56, 18)
            lbl_StdDev_TwoorMore.TabIndex = 295
            ' The T test uses the same reduced pool and most favored values as the other race
            ' columns.
            lbl_StdDev_TwoorMore.Text = AAPFunctions.TwoStandardDeviationTest(CInt(txt_Total_Applicant.Text) - CInt(txt_RUnknown_Applicant.Text), MostFavored_PValue_WBHAPNT, txt_TwoorMore_Applicant.Text, txt_Total_ExtHire.Text, MostFavored_RtValue_WBHAPNT, txt_TwoorMore_ExtHire.Text)
            lbl_StdDev_TwoorMore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_FisherExactTest_TwoorMore
            '
            Dim lbl_FisherExactTest_TwoorMore As New System.Windows.Forms.Label
            lbl_FisherExactTest_TwoorMore.BackColor = System.Drawing.SystemColors.Control
            lbl_FisherExactTest_TwoorMore.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_FisherExactTest_TwoorMore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_FisherExactTest_TwoorMore.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lbl_FisherExactTest_TwoorMore.Location = New System.Drawing.Point(intStartLeftEachFieldGroups + (intWidthEachField * 13), intTopHeader + (intTopMarginEachRow * 7))
            lbl_FisherExactTest_TwoorMore.Name = lbl_TwoorMore_FisherExactTest_Name
            lbl_FisherExactTest_TwoorMore.Size = New System.Drawing.Size(56, 18)
            lbl_FisherExactTest_TwoorMore.TabIndex = 400
            ' The T Fisher test reads lbl_ImpctRatio_TwoorMore and lbl_StdDev_TwoorMore, so it
            ' stays after both.
            lbl_FisherExactTest_TwoorMore.Text = AAPFunctions.FisherExactProbabilityTest(txt_Total_Applicant.Text, MostFavored_Applicant_FisherExact_WBHAPNT, txt_TwoorMore_Applicant.Text, MostFavored_Hire_FisherExact_WBHAPNT, txt_TwoorMore_ExtHire.Text, lbl_ImpctRatio_TwoorMore.Text, lbl_StdDev_TwoorMore.Text, False)
            lbl_FisherExactTest_TwoorMore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Only the second Anchor assignment takes effect: Top and Left.
            TbControl.Anchor = System.Windows.Forms.AnchorStyles.Top
            TbControl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            ' Each TabControl gets just the one TabItem added below, so reordering and the
            ' navigation box have only that tab to act on.
            TbControl.CanReorderTabs = True
            TbControl.ColorScheme.TabBackground = System.Drawing.Color.White
            TbControl.ColorScheme.TabBackground2 = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(215, Byte), Integer))
            TbControl.ColorScheme.TabBorder = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
            TbControl.ColorScheme.TabItemBackground = System.Drawing.Color.Transparent
            TbControl.ColorScheme.TabItemBackground2 = System.Drawing.Color.Transparent
            TbControl.ColorScheme.TabItemBorder = System.Drawing.Color.Transparent
            TbControl.ColorScheme.TabItemBorderDark = System.Drawing.Color.Transparent
            TbControl.ColorScheme.TabItemBorderLight = System.Drawing.Color.Transparent
            TbControl.ColorScheme.TabItemHotBackground = System.Drawing.Color.Transparent
            TbControl.ColorScheme.TabItemHotBackground2 = System.Drawing.Color.Transparent
            TbControl.ColorScheme.TabItemHotBorder = System.Drawing.Color.Transparent
            TbControl.ColorScheme.TabItemHotBorderDark = System.Drawing.Color.Transparent
            TbControl.ColorScheme.TabItemHotBorderLight = System.Drawing.Color.Transparent
            TbControl.ColorScheme.TabItemSelectedBackground = System.Drawing.Color.Transparent
            TbControl.ColorScheme.TabItemSelectedBackground2 = System.Drawing.Color.Transparent
            TbControl.ColorScheme.TabItemSelectedBorder = System.Drawing.Color.Transparent
            TbControl.ColorScheme.TabItemSelectedBorderDark = System.Drawing.Color.Transparent
            TbControl.ColorScheme.TabItemSelectedBorderLight = System.Drawing.Color.Transparent
            TbControl.ColorScheme.TabItemSelectedText = System.Drawing.Color.Black
            TbControl.ColorScheme.TabPanelBackground = System.Drawing.Color.White
            TbControl.ColorScheme.TabPanelBackground2 = System.Drawing.Color.White
            TbControl.ColorScheme.TabPanelBorder = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
            ' The panel goes into the TabControl before it has any children. The controls below
            ' are added to the panel afterwards.
            TbControl.Controls.Add(TbCtrlPanel)
            TbControl.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Name and Text carry the job group code, so tab controls are told apart by code only.
            ' The panel's Name is the same for every group.
            TbControl.Name = "TabControlD" + DRHiring("JobGroupCode")
            TbControl.Text = DRHiring("JobGroupCode")

            TbControl.SelectedTabFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Index 0 is the only tab this control holds.
            TbControl.SelectedTabIndex = 0
            ' 25 px of tab strip plus the 236-px panel placed at y 25.
            TbControl.Size = New System.Drawing.Size(1186, 261)
            TbControl.Style = DevComponents.DotNetBar.eTabStripStyle.VS2005
            TbControl.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
            TbControl.Tabs.Add(TbPage)
            TbControl.TabScrollAutoRepeat = True

            TbCtrlPanel.Anchor = System.Windows.Forms.AnchorStyles.Top
            TbCtrlPanel.AntiAlias = True
            ' A control shows on the tab only once it is added here. The headers and row captions
            ' go in first, then the sex and Non-Min/Min block and the note, then the race headers,
            ' W, and B to T column by column.
            TbCtrlPanel.Controls.Add(Label64)
            TbCtrlPanel.Controls.Add(Label63)
            TbCtrlPanel.Controls.Add(Label62)
            TbCtrlPanel.Controls.Add(Label61)
            TbCtrlPanel.Controls.Add(Label59)
            TbCtrlPanel.Controls.Add(Label58)
            TbCtrlPanel.Controls.Add(Label57)
            TbCtrlPanel.Controls.Add(Label49)
            TbCtrlPanel.Controls.Add(Label48)
            TbCtrlPanel.Controls.Add(Label47)
            TbCtrlPanel.Controls.Add(Label46)
            TbCtrlPanel.Controls.Add(Label37)
            TbCtrlPanel.Controls.Add(Label36)
            TbCtrlPanel.Controls.Add(Label45)
            TbCtrlPanel.Controls.Add(txt_Total_Applicant)
            TbCtrlPanel.Controls.Add(Label65)
            TbCtrlPanel.Controls.Add(txt_Female_Applicant)
            TbCtrlPanel.Controls.Add(txt_Sunknown_Applicant)
            TbCtrlPanel.Controls.Add(Label70)
            TbCtrlPanel.Controls.Add(Label71)
            TbCtrlPanel.Controls.Add(txt_RUnknown_Applicant)
            TbCtrlPanel.Controls.Add(txt_Total_ExtHire)
            TbCtrlPanel.Controls.Add(lbl_Male_ExtHire)
            TbCtrlPanel.Controls.Add(txt_Female_ExtHire)
            TbCtrlPanel.Controls.Add(txt_NonMin_ExtHire)
            TbCtrlPanel.Controls.Add(txt_Min_ExtHire)
            TbCtrlPanel.Controls.Add(lbl_Male_ApplicantPool)
            TbCtrlPanel.Controls.Add(lbl_female_ApplicantPool)
            TbCtrlPanel.Controls.Add(lbl_NonMin_ApplicantPool)
            TbCtrlPanel.Controls.Add(lbl_Min_ApplicantPool)
            TbCtrlPanel.Controls.Add(lbl_Runknown_ApplicantPool)
            TbCtrlPanel.Controls.Add(lbl_Total_RtHire)
            TbCtrlPanel.Controls.Add(lbl_Male_RtHire)
            TbCtrlPanel.Controls.Add(lbl_Female_RtHire)
            TbCtrlPanel.Controls.Add(lbl_Sunknowne_RtHire)
            TbCtrlPanel.Controls.Add(lbl_NonMin_RtHire)
            TbCtrlPanel.Controls.Add(lbl_Min_RtHire)
            TbCtrlPanel.Controls.Add(lbl_MostFavored_MaleFemale)
            TbCtrlPanel.Controls.Add(lbl_MostFavored_WhitesMinorities)
            TbCtrlPanel.Controls.Add(lbl_Female_ImpctRatio)
            TbCtrlPanel.Controls.Add(lbl_Min_ImpctRatio)
            TbCtrlPanel.Controls.Add(lbl_Female_StdDev)
            TbCtrlPanel.Controls.Add(lbl_Min_StdDev)
            TbCtrlPanel.Controls.Add(lbl_Sunknown_ApplicantPool)
            TbCtrlPanel.Controls.Add(Label44)
            TbCtrlPanel.Controls.Add(Label43)
            TbCtrlPanel.Controls.Add(lbl_Female_FisherExactTest)
            TbCtrlPanel.Controls.Add(lbl_Min_FisherExactTest)
            ' The note is added with the first block, after the pair Fisher results.
            TbCtrlPanel.Controls.Add(txt_Note)
            '
            'LabelWhites
            '
            TbCtrlPanel.Controls.Add(Label56)
            TbCtrlPanel.Controls.Add(Label55)
            TbCtrlPanel.Controls.Add(Label54)
            TbCtrlPanel.Controls.Add(Label53)
            TbCtrlPanel.Controls.Add(Label52)
            TbCtrlPanel.Controls.Add(Label51)
            TbCtrlPanel.Controls.Add(Label50)
            '
            'txt_Whites_Applicant
            '
            TbCtrlPanel.Controls.Add(txt_Whites_Applicant)
            TbCtrlPanel.Controls.Add(txt_Whites_ExtHire)
            '
            'lbl_Whites_ApplicantPool
            '
            TbCtrlPanel.Controls.Add(lbl_ImpctRatio_Whites)
            '
            'lbl_Whites_RtHire
            '
            TbCtrlPanel.Controls.Add(lbl_RtHire)
            '
            'lbl_Whites_ImpctRatio
            '
            TbCtrlPanel.Controls.Add(lbl_ImpctRatio)
            '
            'lbl_Whites_StdDev
            '
            TbCtrlPanel.Controls.Add(lbl_StdDev)
            '
            'lbl_Whites_FisherExactTest
            '
            TbCtrlPanel.Controls.Add(lbl_FisherExactTest)
            '
            'lbl_Blacks_ApplicantPool
            '
            TbCtrlPanel.Controls.Add(txt_Blacks_Applicant)
            ' Each B to T column adds its two count TextBoxes, then pool share, rate, impact
            ' ratio, standard deviation and Fisher labels. The seven-column most favored label is
            ' added inside the B block, although it spans W to T.
            TbCtrlPanel.Controls.Add(txt_Blacks_ExtHire)
            TbCtrlPanel.Controls.Add(lbl_RtHire_Blacks)
            '
            'lbl_Blacks_RtHire
            '
            TbCtrlPanel.Controls.Add(lbl_RtHire_Blacks_RtHire)
            '
            'lbl_MostFavored_BHAPNT
            '
            TbCtrlPanel.Controls.Add(lbl_MostFavored_MaleFemale_WBHAPNT)
            '
            'lbl_Blacks_ImpctRatio
            '
            TbCtrlPanel.Controls.Add(lbl_ImpctRatio_Blacks)
            '
            'lbl_Blacks_StdDev
            '
            TbCtrlPanel.Controls.Add(lbl_StdDev_Blacks)
            '
            'lbl_Blacks_FisherExactTest
            '
            TbCtrlPanel.Controls.Add(lbl_FisherExactTest_Blacks)
            '
            'lbl_Hisp_ApplicantPool
            '
            TbCtrlPanel.Controls.Add(txt_Hisp_Applicant)
            TbCtrlPanel.Controls.Add(txt_Hisp_ExtHire)
            TbCtrlPanel.Controls.Add(lbl_RtHire_Hisp)
            '
            'lbl_Hisp_RtHire
            '
            TbCtrlPanel.Controls.Add(lbl_RtHire_Hisp_Hire)
            '
            'lbl_Hisp_ImpctRatio
            '
            TbCtrlPanel.Controls.Add(lbl_ImpctRatio_Hisp)
            '
            'lbl_Hisp_StdDev
            '
            TbCtrlPanel.Controls.Add(lbl_StdDev_Hisp)
            '
            'lbl_Hisp_FisherExactTest
            '
            TbCtrlPanel.Controls.Add(lbl_FisherExactTest_Hisp)
            '
            'lbl_AsianPI_ApplicantPool
            '
            TbCtrlPanel.Controls.Add(txt_AsianPI_Applicant)
            TbCtrlPanel.Controls.Add(txt_AsianPI_ExtHire)
            TbCtrlPanel.Controls.Add(lbl_RtHire_AsianPI)
            '
            'lbl_AsianPI_RtHire
            '
            TbCtrlPanel.Controls.Add(lbl_RtHire_AsianPI_Hire)
            '
            'lbl_AsianPI_ImpctRatio
            '
            TbCtrlPanel.Controls.Add(lbl_ImpctRatio_AsianPI)
            '
            'lbl_AsianPI_StdDev
            '
            TbCtrlPanel.Controls.Add(lbl_StdDev_AsianPI)
            '
            'lbl_AsianPI_FisherExactTest
            '
            TbCtrlPanel.Controls.Add(lbl_FisherExactTest_AsianPI)
            '
            'lbl_NativeHawaiian_ApplicantPool
            '
            TbCtrlPanel.Controls.Add(txt_NativeHawaiian_Applicant)
            TbCtrlPanel.Controls.Add(txt_NativeHawaiian_ExtHire)
            TbCtrlPanel.Controls.Add(lbl_RtHire_NativeHawaiian)
            '
            'lbl_NativeHawaiian_RtHire
            '
            TbCtrlPanel.Controls.Add(lbl_RtHire_NativeHawaiian_Hire)
            '
            'lbl_NativeHawaiian_ImpctRatio
            '
            TbCtrlPanel.Controls.Add(lbl_ImpctRatio_NativeHawaiian)
            '
            'lbl_NativeHawaiian_StdDev
            '
            TbCtrlPanel.Controls.Add(lbl_StdDev_NativeHawaiian)
            '
            'lbl_NativeHawaiian_FisherExactTest
            '
            TbCtrlPanel.Controls.Add(lbl_FisherExactTest_NativeHawaiian)
            '
            'lbl_Native_ApplicantPool
            '
            TbCtrlPanel.Controls.Add(txt_Native_Applicant)
            TbCtrlPanel.Controls.Add(txt_Native_ExtHire)
            TbCtrlPanel.Controls.Add(lbl_RtHire_Native)
            '
            'lbl_Native_RtHire
            '
            TbCtrlPanel.Controls.Add(lbl_RtHire_Native_Hire)
            '
            'lbl_Native_ImpctRatio
            '
            TbCtrlPanel.Controls.Add(lbl_ImpctRatio_Native)
            '
            'lbl_Native_StdDev
            '
            TbCtrlPanel.Controls.Add(lbl_StdDev_Native)
            '
            'lbl_Native_FisherExactTest
            '
            TbCtrlPanel.Controls.Add(lbl_FisherExactTest_Native)
            '
            'lbl_TwoorMore_ApplicantPool
            '
            TbCtrlPanel.Controls.Add(txt_TwoorMore_Applicant)
            TbCtrlPanel.Controls.Add(txt_TwoorMore_ExtHire)
            TbCtrlPanel.Controls.Add(lbl_RtHire_TwoorMore)
            '
            'lbl_TwoorMore_RtHire
            '
            TbCtrlPanel.Controls.Add(lbl_RtHire_TwoorMore_Hire)
            '
            'lbl_TwoorMore_ImpctRatio
            '
            TbCtrlPanel.Controls.Add(lbl_ImpctRatio_TwoorMore)
            '
            'lbl_TwoorMore_StdDev
            '
            TbCtrlPanel.Controls.Add(lbl_StdDev_TwoorMore)
            '
            'lbl_TwoorMore_FisherExactTest
            '
            TbCtrlPanel.Controls.Add(lbl_FisherExactTest_TwoorMore)

            ' One pixel of dock padding on every side of the panel.
            TbCtrlPanel.DockPadding.All = 1

            ' The panel starts at y 25, directly under the tab strip.
            TbCtrlPanel.Location = New System.Drawing.Point(0, 25)
            TbCtrlPanel.Name = "TabControlPanelD"
            ' At 236 px, the panel fits the last row; the note ends at 199 + 18 = 217, leaving 19
            ' px below it.
            TbCtrlPanel.Size = New System.Drawing.Size(1186, 236)
            TbCtrlPanel.Style.Alignment = System.Drawing.StringAlignment.Center
            TbCtrlPanel.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
            TbCtrlPanel.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(238, Byte), Integer))
            TbCtrlPanel.Style.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.Tile
            TbCtrlPanel.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            TbCtrlPanel.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
            ' The border uses the Left, Right and Bottom sides only; Top is left out.
            TbCtrlPanel.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                        Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
            TbCtrlPanel.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
            TbCtrlPanel.Style.GradientAngle = 90
            TbCtrlPanel.StyleMouseDown.Alignment = System.Drawing.StringAlignment.Center
            TbCtrlPanel.StyleMouseDown.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedText
            TbCtrlPanel.StyleMouseOver.Alignment = System.Drawing.StringAlignment.Center
            TbCtrlPanel.StyleMouseOver.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemHotText
            ' The panel points to its TabItem here, and the TabItem points back through
            ' AttachedControl below.
            TbCtrlPanel.TabItem = TbPage

            ' Stacks each job group's tab under the last control already in pnlMain, overlapping
            ' it by 1 px so the borders meet. For example, a previous tab at Top 0 with Height 261
            ' puts this one at 260. This must run before TbControl is added to pnlMain, or the
            ' last control would be this tab itself.
            If pnlMain.Controls.Count > 0 Then
                Dim oPrevControl As System.Windows.Forms.Control = pnlMain.Controls(pnlMain.Controls.Count - 1)
                ' x is the literal 10, the same value as intLeftMargin.
                TbControl.Location = New System.Drawing.Point(10, oPrevControl.Top + oPrevControl.Height + -1)
            Else
                ' The first tab added to an empty pnlMain sits at its top left, at (10, 0).
                TbControl.Location = New System.Drawing.Point(10, 0)
            End If

            ' Links the tab item to its panel; TbCtrlPanel.TabItem points back the other way
            ' above.
            TbPage.AttachedControl = TbCtrlPanel
            ' The TabItem's Name is built from the job group code, like the TabControl's Name.
            TbPage.Name = "TabItemD" + DRHiring("JobGroupCode")
            ' The caption comes from strName, while the control names come from the job group
            ' code.
            TbPage.Text = strName
            ' After this Add, this tab is the last control in pnlMain, which is what the next
            ' call's stacking reads.
            pnlMain.Controls.Add(TbControl)
            ' EndInit closes the BeginInit called on TbControl near the start.
            CType(TbControl, System.ComponentModel.ISupportInitialize).EndInit()

            ' Runs once the tab is in pnlMain. It gets the job group code and the same count
            ' controls, including the Labels for Male, Non-Min and Min.
            fill_data_datarow(DRHiring("JobGroupCode"), txt_Total_Applicant, Label65, txt_Female_Applicant, txt_Sunknown_Applicant, Label70, Label71, txt_RUnknown_Applicant, txt_Total_ExtHire, lbl_Male_ExtHire, txt_Female_ExtHire, txt_NonMin_ExtHire, txt_Min_ExtHire, txt_Blacks_Applicant, txt_Hisp_Applicant, txt_AsianPI_Applicant, txt_NativeHawaiian_Applicant, txt_Native_Applicant, txt_TwoorMore_Applicant, txt_Blacks_ExtHire, txt_Hisp_ExtHire, txt_AsianPI_ExtHire, txt_NativeHawaiian_ExtHire, txt_Native_ExtHire, txt_TwoorMore_ExtHire)

            ' The impact ratio labels got their Text before their TextChanged handlers were
            ' attached, so the loaded values go through Change_Color here.
            Change_Color(lbl_Female_ImpctRatio)
            Change_Color(lbl_Min_ImpctRatio)
            Change_Color(lbl_ImpctRatio)
            Change_Color(lbl_ImpctRatio_Blacks)
            Change_Color(lbl_ImpctRatio_Hisp)
            Change_Color(lbl_ImpctRatio_AsianPI)
            Change_Color(lbl_ImpctRatio_NativeHawaiian)
            Change_Color(lbl_ImpctRatio_Native)
            Change_Color(lbl_ImpctRatio_TwoorMore)

            ' Takes the three most favored texts, so it must come after those labels are filled.
            AAPFunctions.Change_Color_RtHire(lbl_Male_RtHire, lbl_Female_RtHire, lbl_NonMin_RtHire, lbl_Min_RtHire, lbl_RtHire, lbl_RtHire_Blacks_RtHire, lbl_RtHire_Hisp_Hire, lbl_RtHire_AsianPI_Hire, lbl_RtHire_NativeHawaiian_Hire, lbl_RtHire_Native_Hire, lbl_RtHire_TwoorMore_Hire, lbl_MostFavored_MaleFemale.Text, lbl_MostFavored_WhitesMinorities.Text, lbl_MostFavored_MaleFemale_WBHAPNT.Text)
            ' On success, the caller gets the TabControl, already parented to pnlMain and filled.
            Return TbControl

        Catch ex As Exception
            ' On any failure the error is logged and shown, and the function ends with no Return,
            ' so it gives back Nothing. A failure after the tab was added to pnlMain leaves it
            ' there anyway.
            log.Error("", ex)
            ' The message box shows the exception text. The caller then receives Nothing and has
            ' to cope with that.
            MsgBox(ex.Message, , "Exception")
        End Try
        ' Reached only after an exception, because the normal path returns above.
        log.Debug("<<")
    End Function


#End Region

End Class
