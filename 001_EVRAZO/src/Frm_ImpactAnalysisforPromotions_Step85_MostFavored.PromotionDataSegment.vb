Imports System.Data.SqlClient

Imports EVRAZO.FUNCTIONS
Imports log4net
Imports DevComponents.DotNetBar

Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class Frm_ImpactAnalysisforPromotions_Step85_MostFavored
    Inherits MDIChild

    ''' <summary>
    ''' Builds the tab for one job group: a DotNetBar TabControl holding a single panel of captions,
    ''' input boxes and computed labels. The tab is added to pnlMain below any earlier tab and then
    ''' returned. strName becomes the visible tab caption. DRHiring supplies the per-race candidate
    ''' and promoted counts, while totals, sex and minority counts, the job group code and the note
    ''' come from DRPromotionData. On any exception the error is logged and shown in a message box.
    ''' The function then ends without a Return, so the caller receives Nothing.
    ''' </summary>
    Private Function AddPromotionDataSegment(ByRef strName As String, ByRef DRHiring As DataRow) As DevComponents.DotNetBar.TabControl
        ' Entry trace. Every step of the build runs inside the Try that follows, so any failure
        ' goes to the Catch rather than to the caller.
        log.Debug(">>")
        ' The Try covers creating the controls, reading both DataRows, every AAPFunctions
        ' computation, adding the tab to pnlMain and the closing txt_Leave and Change_Color calls.
        ' An exception at any of these points ends the build at that point.
        Try
            ' These three DotNetBar objects make up one job group's tab. The TabControl draws the
            ' strip, the TabItem is its single header, and the TabControlPanel holds every
            ' caption, box and result label created below.
            Dim TabItemRowD As DevComponents.DotNetBar.TabItem
            Dim TabControlD As DevComponents.DotNetBar.TabControl
            Dim TabControlPanelRowD As DevComponents.DotNetBar.TabControlPanel
            '
            ' Data Panel
            '
            Dim DataLabel As Label = New Label
            ' Local names do not match what the labels show. DataLabel_Empty shows Male, LabelWS
            ' shows Female, LabelBS shows Non-Minority and LabelAAS shows Minority. Only the Text
            ' assigned further down decides what the user sees.
            Dim DataLabel_Empty As Label = New Label
            Dim LabelWS As Label = New Label
            Dim LabelBS As Label = New Label
            Dim LabelAAS As Label = New Label
            ' LabelNoofEmpwhoCompeted through LabelJobGroupNote are the right-aligned row captions
            ' on the left. Their Y positions line up with the value rows to the right.
            Dim LabelNoofEmpwhoCompeted As Label = New Label
            Dim LabelNoofPromotions As Label = New Label
            Dim LabelallGroups As Label = New Label
            Dim lblprocessionpercentage As Label = New Label
            Dim LabelMostFavored As Label = New Label
            Dim LabelImpactRatio As Label = New Label
            Dim LabelNumberofStandardDeviations As Label = New Label
            Dim LabelFisherExactTest As Label = New Label
            Dim LabelJobGroupNote As Label = New Label
            ' Among the sex and minority value controls, txt_total_noofemployee, meTotalFemale,
            ' txt_total_promotion and meTotalFeMalePromotion are TextBoxes. meTotalMale,
            ' LabelNonMinority, meMinor and their promotion counterparts are Labels, so the user
            ' cannot type into those cells.
            Dim txt_total_noofemployee As New TextBox
            Dim meTotalMale As Label = New Label
            Dim meTotalFemale As New TextBox
            Dim LabelNonMinority As Label = New Label
            Dim meMinor As Label = New Label
            Dim txt_total_promotion As New TextBox
            Dim meTotalMalePromotion As Label = New Label
            Dim meTotalFeMalePromotion As New TextBox
            Dim LabelNonMinorityPromotion As Label = New Label
            Dim meMinorityPromotion As Label = New Label
            Dim lblMalePercentageOfPromotionPool As Label = New Label
            Dim lblFemalePercentageOfPromotionPool As Label = New Label
            Dim lblNonMinorityPercentageOfPromotionPool As Label = New Label
            Dim lblMinorityPercentageOfPromotionPool As Label = New Label
            ' The rate, most-favored, impact-ratio, standard-deviation and Fisher labels hold
            ' results computed once during this build by AAPFunctions. None of them takes input.
            Dim lblRateofPromotion As Label = New Label
            Dim lblMaleRateofPromotion As Label = New Label
            Dim lblFemaleRateofPromotion As Label = New Label
            Dim lblNonMinorityRateofPromotion As Label = New Label
            Dim lblMinorityRateofPromotion As Label = New Label
            Dim lblMostFavoredMaleFemale As Label = New Label
            Dim lblMostFavoredWhitesMinorities As Label = New Label
            Dim lblImpactRatio As Label = New Label
            Dim LabelDiffrentMTypeImpactRatio As Label = New Label
            Dim LabelTwoStandardDeviationTest As Label = New Label
            Dim LabelMtype2TwoStandardDeviationTest As Label = New Label
            Dim LabelFemaleFisherExactTest As Label = New Label
            Dim Label_Min_FisherExactTest As Label = New Label
            ' txt_Note is filled from the row's Notes column further down and is the only
            ' free-text input on the tab.
            Dim txt_Note As New TextBox

            ' Y of the column-caption row, shared by the fixed and race headers.
            Dim HeaderRow As Integer = 5
            ' Y of the first race row (candidates). Row k of the race grid is at 23 + 22 * k,
            ' which gives 23, 45, 67, 89, 111, 133, 155 and 177. These lie within a pixel of the
            ' fixed rows on the left: 23, 45, 67, 90, 111, 134, 156 and 178.
            Dim TableDiscriptionRow As Integer = 23
            ' Vertical pitch of the race grid, 22 pixels per row.
            Dim TableDiscriptionPromotionPercentagerow As Integer = 22
            Dim TextboxPostion As Integer = 10
            ' X of the Total column and the base for every race column position.
            Dim Wtotalpost As Integer = 317
            ' Column pitch. Column k sits at x = 317 + 72 * k. k = 0 to 4 are the fixed Total,
            ' Male, Female, Non-Minority and Minority columns at 317, 389, 461, 533 and 605, which
            ' is why the race columns start at k = 5. W (k = 5) is at 677, B 749, H 821, A 893, P
            ' 965, N 1037, and T (k = 11) at 1109. The T box ends at 1165, inside the 1186-pixel
            ' panel.
            Dim Wverticaldaat As Integer = 72

            ' The form's components container is passed in, tying the item's disposal to the
            ' form's.
            TabItemRowD = New DevComponents.DotNetBar.TabItem(Me.components)
            ' Unlike the TabItem, the TabControl gets no components container. Once it is added to
            ' pnlMain, it is disposed along with that panel's child controls.
            TabControlD = New DevComponents.DotNetBar.TabControl()
            ' The panel becomes a child of TabControlD through TabControlD.Controls.Add further
            ' down, and is tied to the tab header through its TabItem property.
            TabControlPanelRowD = New DevComponents.DotNetBar.TabControlPanel()
            '
            'Data Segment
            '
            CType(TabControlD, System.ComponentModel.ISupportInitialize).BeginInit()
            '
            'Label5
            '
            DataLabel.BackColor = System.Drawing.Color.Transparent
            ' Column-caption fonts are scaled by Frm_MDI.CurrentFactorX. The race captions and all
            ' value boxes use fixed point sizes.
            DataLabel.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' The Total caption is at x 317 and y 5, the HeaderRow value, and is 56 pixels wide.
            ' It therefore sits directly over the Total boxes, which run from 317 to 373.
            DataLabel.Location = New System.Drawing.Point(317, 5)
            ' The same control names are created again in every job group's tab. A search by name
            ' has to start from the right panel, not from the form.
            DataLabel.Name = "Label5"
            DataLabel.Size = New System.Drawing.Size(56, 16)
            DataLabel.TabIndex = 298
            DataLabel.Text = "Total"
            DataLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label2
            '
            DataLabel_Empty.BackColor = System.Drawing.Color.Transparent
            ' Header text is Male, over the column at x 389.
            DataLabel_Empty.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 317 + 72 = 389, the second fixed column. The race columns further right use the same
            ' 72-pixel pitch through Wverticaldaat.
            DataLabel_Empty.Location = New System.Drawing.Point(389, 5)
            DataLabel_Empty.Name = "Label2"
            DataLabel_Empty.Size = New System.Drawing.Size(56, 16)
            DataLabel_Empty.TabIndex = 302
            DataLabel_Empty.Text = "Male"
            DataLabel_Empty.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label4
            '
            LabelWS.BackColor = System.Drawing.Color.Transparent
            ' Header text is Female, over the column at x 461.
            LabelWS.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 317 + 72 * 2 = 461, the Female column. Its caption uses the same 56-pixel width as
            ' the boxes below it.
            LabelWS.Location = New System.Drawing.Point(461, 5)
            LabelWS.Name = "Label4"
            LabelWS.Size = New System.Drawing.Size(56, 16)
            LabelWS.TabIndex = 299
            LabelWS.Text = "Female"
            LabelWS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label1
            '
            LabelBS.BackColor = System.Drawing.Color.Transparent
            LabelBS.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Starts 16 pixels left of the Non-Minority boxes at 533, so the wider caption still
            ' centres over them.
            LabelBS.Location = New System.Drawing.Point(517, 5)
            LabelBS.Name = "Label1"
            ' Wider than the 56-pixel boxes and starting at 517, so its centre (561) matches the
            ' centre of the Non-Minority boxes at 533.
            LabelBS.Size = New System.Drawing.Size(88, 16)
            LabelBS.TabIndex = 301
            LabelBS.Text = "Non-Minority"
            LabelBS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label3
            '
            LabelAAS.BackColor = System.Drawing.Color.Transparent
            ' Header text is Minority, over the column at x 605.
            LabelAAS.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 317 + 72 * 4 = 605, the last fixed column before the race columns start at 677.
            LabelAAS.Location = New System.Drawing.Point(605, 5)
            LabelAAS.Name = "Label3"
            ' Width 62 rather than 56 gives the Minority caption more room. Its centre at 605 + 31
            ' = 636 is three pixels right of the boxes' centre at 633.
            LabelAAS.Size = New System.Drawing.Size(62, 16)
            LabelAAS.TabIndex = 302
            LabelAAS.Text = "Minority"
            LabelAAS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label61
            '
            LabelNoofEmpwhoCompeted.BackColor = System.Drawing.Color.Transparent
            ' The first two row captions, the ones beside the candidate and promotion count rows,
            ' are bold. The computed rows below use regular weight.
            LabelNoofEmpwhoCompeted.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Row captions are right-aligned in a 215-pixel box ending at x 308, just left of the
            ' Total column at 317.
            LabelNoofEmpwhoCompeted.Location = New System.Drawing.Point(93, 24)
            LabelNoofEmpwhoCompeted.Name = "Label61"
            LabelNoofEmpwhoCompeted.Size = New System.Drawing.Size(215, 16)
            LabelNoofEmpwhoCompeted.TabIndex = 209
            LabelNoofEmpwhoCompeted.Text = "No. of Emps Who Competed:"
            LabelNoofEmpwhoCompeted.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'Label58
            '
            LabelNoofPromotions.BackColor = System.Drawing.Color.Transparent
            LabelNoofPromotions.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' y 46, one pixel below the promotion value boxes at 45. Each caption is placed within
            ' a pixel of its row rather than exactly on it.
            LabelNoofPromotions.Location = New System.Drawing.Point(93, 46)
            LabelNoofPromotions.Name = "Label58"
            LabelNoofPromotions.Size = New System.Drawing.Size(215, 16)
            LabelNoofPromotions.TabIndex = 210
            LabelNoofPromotions.Text = "No. of Promotions :"
            LabelNoofPromotions.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'Label41
            '
            LabelallGroups.BackColor = System.Drawing.Color.Transparent
            ' Regular style marks the computed rows. The pool-percentage labels to the right are
            ' at y 67, the same as this caption.
            LabelallGroups.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' x 94, one pixel right of the two bold captions, so this and the later captions end
            ' at 309 rather than 308.
            LabelallGroups.Location = New System.Drawing.Point(94, 67)
            LabelallGroups.Name = "Label41"
            LabelallGroups.Size = New System.Drawing.Size(215, 16)
            LabelallGroups.TabIndex = 240
            LabelallGroups.Text = "% of Each Group in Promotion Pool :"
            LabelallGroups.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'Label40
            '
            lblprocessionpercentage.BackColor = System.Drawing.Color.Transparent
            lblprocessionpercentage.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' y 90, matching the fixed rate labels at y 90. The race rate labels are at 89.
            lblprocessionpercentage.Location = New System.Drawing.Point(94, 90)
            lblprocessionpercentage.Name = "Label40"
            lblprocessionpercentage.Size = New System.Drawing.Size(215, 16)
            lblprocessionpercentage.TabIndex = 241
            lblprocessionpercentage.Text = "Rate of Promotion :"
            lblprocessionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'LabelMostFavored
            '
            LabelMostFavored.BackColor = System.Drawing.Color.Transparent
            LabelMostFavored.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' y 112, level with the two spanning most-favored labels at 111 in the fixed columns
            ' and the one in the race columns.
            LabelMostFavored.Location = New System.Drawing.Point(94, 112)
            LabelMostFavored.Name = "LabelMostFavored"
            LabelMostFavored.Size = New System.Drawing.Size(215, 16)
            LabelMostFavored.TabIndex = 311
            LabelMostFavored.Text = "Most Favored Group:"
            LabelMostFavored.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'Label10
            '
            LabelImpactRatio.BackColor = System.Drawing.Color.Transparent
            LabelImpactRatio.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' y 134, matching the fixed impact-ratio labels. Race impact ratios are at y 133.
            LabelImpactRatio.Location = New System.Drawing.Point(94, 134)
            LabelImpactRatio.Name = "Label10"
            LabelImpactRatio.Size = New System.Drawing.Size(215, 16)
            LabelImpactRatio.TabIndex = 248
            LabelImpactRatio.Text = "Impact Ratio :"
            LabelImpactRatio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'Label9
            '
            LabelNumberofStandardDeviations.BackColor = System.Drawing.Color.Transparent
            LabelNumberofStandardDeviations.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' y 156, matching the fixed standard-deviation labels. Race standard deviations are at
            ' y 155.
            LabelNumberofStandardDeviations.Location = New System.Drawing.Point(94, 156)
            LabelNumberofStandardDeviations.Name = "Label9"
            LabelNumberofStandardDeviations.Size = New System.Drawing.Size(215, 16)
            LabelNumberofStandardDeviations.TabIndex = 249
            LabelNumberofStandardDeviations.Text = "Number of Standard Deviations :"
            LabelNumberofStandardDeviations.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'Label20
            '
            LabelFisherExactTest.BackColor = System.Drawing.Color.Transparent
            LabelFisherExactTest.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' y 178, matching the fixed Fisher labels. Race Fisher labels are at y 177.
            LabelFisherExactTest.Location = New System.Drawing.Point(94, 178)
            LabelFisherExactTest.Name = "Label20"
            LabelFisherExactTest.Size = New System.Drawing.Size(215, 16)
            LabelFisherExactTest.TabIndex = 901
            LabelFisherExactTest.Text = "Fisher Exact Test :"
            LabelFisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'Label21
            '
            LabelJobGroupNote.BackColor = System.Drawing.Color.Transparent
            LabelJobGroupNote.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' y 200, one pixel below the note box at 199 that this caption introduces.
            LabelJobGroupNote.Location = New System.Drawing.Point(94, 200)
            LabelJobGroupNote.Name = "Label21"
            LabelJobGroupNote.Size = New System.Drawing.Size(215, 16)
            LabelJobGroupNote.TabIndex = 1001
            LabelJobGroupNote.Text = "Job Group Note :"
            LabelJobGroupNote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'LabelWhites
            '
            Dim LabelWhites As Label = New Label
            LabelWhites.BackColor = System.Drawing.Color.Transparent
            ' Fixed 8.25 points, unlike the fixed column captions. With Frm_MDI.CurrentFactorX at
            ' 1.2, for example, Total and Male are drawn at 9.9 points while W stays at 8.25.
            LabelWhites.Font = New System.Drawing.Font("Verdana", 8.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' x = 317 + 72 * 5 = 677, the first race column.
            LabelWhites.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 5, HeaderRow)
            LabelWhites.Name = "LabelWhites"
            LabelWhites.Size = New System.Drawing.Size(56, 16)
            LabelWhites.TabIndex = 9
            ' The single letters W, B, H, A, P, N and T are the only text over the race columns.
            ' The local names of these labels describe some columns differently, for example
            ' LabelNativeHawaiian shows P.
            LabelWhites.Text = "W"
            LabelWhites.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            'LabelBlacks
            Dim LabelBlacks As Label = New Label
            LabelBlacks.BackColor = System.Drawing.Color.Transparent
            LabelBlacks.Font = New System.Drawing.Font("Verdana", 8.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 317 + 72 * 6 = 749, the B column.
            LabelBlacks.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 6, HeaderRow)
            LabelBlacks.Name = "LabelBlacks"
            LabelBlacks.Size = New System.Drawing.Size(56, 16)
            LabelBlacks.TabIndex = 9
            LabelBlacks.Text = "B"
            LabelBlacks.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            'LabelHisp
            Dim LabelHisp As Label = New Label
            LabelHisp.BackColor = System.Drawing.Color.Transparent
            LabelHisp.Font = New System.Drawing.Font("Verdana", 8.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 317 + 72 * 7 = 821, the H column.
            LabelHisp.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 7, HeaderRow)
            LabelHisp.Name = "LabelHisp"
            LabelHisp.Size = New System.Drawing.Size(56, 16)
            LabelHisp.TabIndex = 10
            LabelHisp.Text = "H"
            LabelHisp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            'LabelAsian/PI
            Dim LabelAsianPI As Label = New Label
            LabelAsianPI.BackColor = System.Drawing.Color.Transparent
            LabelAsianPI.Font = New System.Drawing.Font("Verdana", 8.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 317 + 72 * 8 = 893, the A column.
            LabelAsianPI.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 8, HeaderRow)
            LabelAsianPI.Name = "LabelAsianPI"
            LabelAsianPI.Size = New System.Drawing.Size(56, 16)
            LabelAsianPI.TabIndex = 11
            LabelAsianPI.Text = "A"
            LabelAsianPI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            'Native Hawaiian
            Dim LabelNativeHawaiian As Label = New Label
            LabelNativeHawaiian.BackColor = System.Drawing.Color.Transparent
            LabelNativeHawaiian.Font = New System.Drawing.Font("Verdana", 8.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 317 + 72 * 9 = 965. The caption text here is P.
            LabelNativeHawaiian.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 9, HeaderRow)
            LabelNativeHawaiian.Name = "LabelNativeHawaiian"
            LabelNativeHawaiian.Size = New System.Drawing.Size(56, 16)
            LabelNativeHawaiian.TabIndex = 12
            LabelNativeHawaiian.Text = "P"
            LabelNativeHawaiian.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            'LabelNative
            Dim LabelNative As Label = New Label
            LabelNative.BackColor = System.Drawing.Color.Transparent
            LabelNative.Font = New System.Drawing.Font("Verdana", 8.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 317 + 72 * 10 = 1037. The caption text here is N.
            LabelNative.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 10, HeaderRow)
            LabelNative.Name = "LabelNative"
            LabelNative.Size = New System.Drawing.Size(56, 16)
            LabelNative.TabIndex = 13
            LabelNative.Text = "N"
            LabelNative.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            'LabelTwoorMore
            Dim LabelTwoorMore As Label = New Label
            LabelTwoorMore.BackColor = System.Drawing.Color.Transparent
            LabelTwoorMore.Font = New System.Drawing.Font("Verdana", 8.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 317 + 72 * 11 = 1109, the last column, whose 56-pixel boxes end at 1165.
            LabelTwoorMore.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 11, HeaderRow)
            LabelTwoorMore.Name = "LabelTwoorMore"
            LabelTwoorMore.Size = New System.Drawing.Size(56, 16)
            LabelTwoorMore.TabIndex = 14
            LabelTwoorMore.Text = "T"
            LabelTwoorMore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Input TextBoxes use a FixedSingle border and blue text. Computed result labels use a
            ' Fixed3D border and black text, which lets the user tell editable cells from derived
            ' ones.
            txt_total_noofemployee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            ' Value boxes use a fixed 6.75-point font that does not scale with
            ' Frm_MDI.CurrentFactorX, while the captions above them do.
            txt_total_noofemployee.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_total_noofemployee.ForeColor = System.Drawing.Color.Blue
            ' (317, 23) is the Total column on the candidates row. It is the same Y as the first
            ' race row, TableDiscriptionRow.
            txt_total_noofemployee.Location = New System.Drawing.Point(317, 23)
            ' Limits entry to seven characters, for example 9999999.
            txt_total_noofemployee.MaxLength = 7
            txt_total_noofemployee.Name = "totalemployee"
            txt_total_noofemployee.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 0 makes this the first box the Tab key reaches on the panel.
            txt_total_noofemployee.TabIndex = 0
            ' Count columns must not be DBNull. The implicit conversion of DBNull to String throws
            ' InvalidCastException, which ends the whole tab build in the Catch. The box's Name
            ' equals the column it is loaded from.
            txt_total_noofemployee.Text = DRPromotionData("totalemployee")
            ' Centred text in a 56-pixel box. A seven-digit number at 6.75 points fits within that
            ' width.
            txt_total_noofemployee.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            ' All input boxes share txt_Leave, txt_KeyDown and txt_Enter. Leave is also invoked
            ' directly at the end of this method with this box as sender.
            AddHandler txt_total_noofemployee.Leave, AddressOf txt_Leave
            AddHandler txt_total_noofemployee.KeyDown, AddressOf txt_KeyDown
            AddHandler txt_total_noofemployee.Enter, AddressOf txt_Enter

            ' Male counts are shown in a read-only Label. The TextBoxes with blue ForeColor are
            ' the ones a user can type into.
            meTotalMale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            ' The Flat style together with the Fixed3D border gives the read-only cells a sunken
            ' look that differs from the input boxes.
            meTotalMale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            meTotalMale.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 389 is the Male column, on the candidates row at y 23.
            meTotalMale.Location = New System.Drawing.Point(389, 23)
            ' This Name, lbl_male_noofemployee, differs from the column the label shows,
            ' maleemployee. The TextBox names elsewhere equal their columns.
            meTotalMale.Name = "lbl_male_noofemployee"
            meTotalMale.Size = New System.Drawing.Size(56, 18)
            meTotalMale.TabIndex = 266
            ' The Object from the row is converted to String implicitly. A DBNull here throws, as
            ' noted for the total box.
            meTotalMale.Text = DRPromotionData("maleemployee")
            meTotalMale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' The "me" prefix notwithstanding, meTotalFemale is a TextBox, so female candidates
            ' can be typed in while male candidates cannot.
            meTotalFemale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            meTotalFemale.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            meTotalFemale.ForeColor = System.Drawing.Color.Blue
            ' 461 is the Female column on the candidates row.
            meTotalFemale.Location = New System.Drawing.Point(461, 23)
            ' As with the total box, MaxLength limits typing only. The value loaded from the row a
            ' few lines down is not truncated to seven characters.
            meTotalFemale.MaxLength = 7
            meTotalFemale.Name = "femaleemployee"
            meTotalFemale.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 1, so Tab moves from the total candidates box straight to female
            ' candidates, skipping the Male label.
            meTotalFemale.TabIndex = 1
            meTotalFemale.Text = DRPromotionData("femaleemployee")
            meTotalFemale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            ' Uses the same three shared handlers as the total box. The handler receives this box
            ' as sender, which is how one set of handlers serves every input.
            AddHandler meTotalFemale.Leave, AddressOf txt_Leave
            AddHandler meTotalFemale.KeyDown, AddressOf txt_KeyDown
            AddHandler meTotalFemale.Enter, AddressOf txt_Enter

            ' Read-only display of the non-minority candidate count, styled like the other
            ' computed cells.
            LabelNonMinority.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelNonMinority.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' 317 + 72 * 3 = 533, the Non-Minority column.
            LabelNonMinority.Location = New System.Drawing.Point(533, 23)
            ' Like the Male label, its Name does not equal the column it shows,
            ' nonminorityemployee.
            LabelNonMinority.Name = "lbl_non_minoritynoofemployee"
            LabelNonMinority.Size = New System.Drawing.Size(56, 18)
            LabelNonMinority.TabIndex = 269
            ' Non-minority candidates are shown read-only; the same field also fills the W column.
            LabelNonMinority.Text = DRPromotionData("nonminorityemployee")
            LabelNonMinority.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'txt_Whites_noofemployee
            '
            Dim txt_Whites_noofemployee As Label = New Label
            txt_Whites_noofemployee.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            txt_Whites_noofemployee.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (677, 23): the W column on the first race row.
            txt_Whites_noofemployee.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 5, TableDiscriptionRow)
            txt_Whites_noofemployee.Name = "txt_Whites_noofemployee"
            txt_Whites_noofemployee.Size = New System.Drawing.Size(56, 18)
            ' Labels are not tab stops, so TabIndex 31 here does not compete with the B box, which
            ' also uses 31.
            txt_Whites_noofemployee.TabIndex = 31
            ' Loaded from nonminorityemployee, the same field as the Non-Minority column, so W and
            ' Non-Minority show the same candidate count when the tab is built.
            txt_Whites_noofemployee.Text = DRPromotionData("nonminorityemployee")
            txt_Whites_noofemployee.TextAlign = System.Drawing.ContentAlignment.TopCenter
            AddHandler txt_Whites_noofemployee.Leave, AddressOf txt_Leave
            AddHandler txt_Whites_noofemployee.Enter, AddressOf txt_Enter
            AddHandler txt_Whites_noofemployee.KeyDown, AddressOf txt_KeyDown

            '
            'txt_Whites_noofpromotion
            '
            Dim txt_Whites_noofpromotion As Label = New Label
            txt_Whites_noofpromotion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            txt_Whites_noofpromotion.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' y = 23 + 22 = 45, the promoted row, in the W column at 677.
            txt_Whites_noofpromotion.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 5, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow)
            txt_Whites_noofpromotion.Name = "txt_Whites_noofpromotion"
            txt_Whites_noofpromotion.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 42 matches the B promoted box. Only the TextBox takes part in tab order.
            txt_Whites_noofpromotion.TabIndex = 42
            ' Loaded from nonminoritypromotion, matching the Non-Minority promotion count.
            txt_Whites_noofpromotion.Text = DRPromotionData("nonminoritypromotion")
            txt_Whites_noofpromotion.TextAlign = System.Drawing.ContentAlignment.TopCenter
            AddHandler txt_Whites_noofpromotion.Leave, AddressOf txt_Leave
            AddHandler txt_Whites_noofpromotion.Enter, AddressOf txt_Enter
            AddHandler txt_Whites_noofpromotion.KeyDown, AddressOf txt_KeyDown

            '
            'txt_Black_noofemployee
            '
            Dim txt_Black_noofemployee As New TextBox
            txt_Black_noofemployee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Black_noofemployee.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Black_noofemployee.ForeColor = System.Drawing.Color.Blue
            ' (749, 23): the B column on the candidates row.
            txt_Black_noofemployee.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 6, TableDiscriptionRow)
            ' Seven characters, the same limit as the other count boxes.
            txt_Black_noofemployee.MaxLength = 7
            ' The Name equals the DRHiring column the box is loaded from.
            txt_Black_noofemployee.Name = "Promotion_BlackorAfricanAmerican_B_2"
            txt_Black_noofemployee.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 31 puts the race candidate boxes, 31 to 36, after the note's TabIndex 10 in
            ' the tab order.
            txt_Black_noofemployee.TabIndex = 31
            ' Race counts are read from DRHiring, not DRPromotionData. Promotion_ columns hold
            ' candidates and sit on the first race row. Promoted_ columns hold the promoted count
            ' and sit on the row below.
            txt_Black_noofemployee.Text = DRHiring("Promotion_BlackorAfricanAmerican_B_2")
            txt_Black_noofemployee.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txt_Black_noofemployee.Leave, AddressOf txt_Leave
            AddHandler txt_Black_noofemployee.Enter, AddressOf txt_Enter
            AddHandler txt_Black_noofemployee.KeyDown, AddressOf txt_KeyDown
            '
            'txt_Black_noofpromotion
            '
            Dim txt_Black_noofpromotion As New TextBox
            txt_Black_noofpromotion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Black_noofpromotion.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Black_noofpromotion.ForeColor = System.Drawing.Color.Blue
            ' Second race row, y = 23 + 22 = 45, level with No. of Promotions.
            txt_Black_noofpromotion.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 6, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow)
            txt_Black_noofpromotion.MaxLength = 7
            txt_Black_noofpromotion.Name = "Promoted_BlackorAfricanAmerican_B_2"
            txt_Black_noofpromotion.Size = New System.Drawing.Size(56, 18)
            ' The promoted race boxes use 42 to 47. Tab therefore runs across all six candidate
            ' race boxes first and then across all six promoted boxes.
            txt_Black_noofpromotion.TabIndex = 42
            txt_Black_noofpromotion.Text = DRHiring("Promoted_BlackorAfricanAmerican_B_2")
            txt_Black_noofpromotion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txt_Black_noofpromotion.Leave, AddressOf txt_Leave
            AddHandler txt_Black_noofpromotion.Enter, AddressOf txt_Enter
            AddHandler txt_Black_noofpromotion.KeyDown, AddressOf txt_KeyDown

            '
            'txt_Hispano_noofemployee
            '
            Dim txt_Hispano_noofemployee As New TextBox
            txt_Hispano_noofemployee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Hispano_noofemployee.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Hispano_noofemployee.ForeColor = System.Drawing.Color.Blue
            ' (821, 23): the H column on the candidates row.
            txt_Hispano_noofemployee.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 7, TableDiscriptionRow)
            txt_Hispano_noofemployee.MaxLength = 7
            ' The Name equals the DRHiring column read two lines down.
            txt_Hispano_noofemployee.Name = "Promotion_HispanicorLatino_H_2"
            txt_Hispano_noofemployee.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 32 follows B's 31 on the candidate row.
            txt_Hispano_noofemployee.TabIndex = 32
            ' The value is read from DRHiring, like the other race counts. A DBNull here throws
            ' and ends the build in the Catch.
            txt_Hispano_noofemployee.Text = DRHiring("Promotion_HispanicorLatino_H_2")
            txt_Hispano_noofemployee.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txt_Hispano_noofemployee.Leave, AddressOf txt_Leave
            AddHandler txt_Hispano_noofemployee.Enter, AddressOf txt_Enter
            AddHandler txt_Hispano_noofemployee.KeyDown, AddressOf txt_KeyDown
            '
            'txt_Hispano_noofpromotion
            '
            Dim txt_Hispano_noofpromotion As New TextBox
            txt_Hispano_noofpromotion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Hispano_noofpromotion.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Hispano_noofpromotion.ForeColor = System.Drawing.Color.Blue
            ' (821, 45): the H column on the promoted row.
            txt_Hispano_noofpromotion.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 7, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow)
            txt_Hispano_noofpromotion.MaxLength = 7
            txt_Hispano_noofpromotion.Name = "Promoted_HispanicorLatino_H_2"
            txt_Hispano_noofpromotion.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 43 follows B promoted at 42.
            txt_Hispano_noofpromotion.TabIndex = 43
            txt_Hispano_noofpromotion.Text = DRHiring("Promoted_HispanicorLatino_H_2")
            txt_Hispano_noofpromotion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txt_Hispano_noofpromotion.Leave, AddressOf txt_Leave
            AddHandler txt_Hispano_noofpromotion.Enter, AddressOf txt_Enter
            AddHandler txt_Hispano_noofpromotion.KeyDown, AddressOf txt_KeyDown

            '
            'txt_Asian_noofemployee
            '
            Dim txt_Asian_noofemployee As New TextBox
            txt_Asian_noofemployee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Asian_noofemployee.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Asian_noofemployee.ForeColor = System.Drawing.Color.Blue
            ' (893, 23): the A column on the candidates row.
            txt_Asian_noofemployee.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 8, TableDiscriptionRow)
            txt_Asian_noofemployee.MaxLength = 7
            txt_Asian_noofemployee.Name = "Promotion_AsianPacificIslander_A_2"
            txt_Asian_noofemployee.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 33.
            txt_Asian_noofemployee.TabIndex = 33
            txt_Asian_noofemployee.Text = DRHiring("Promotion_AsianPacificIslander_A_2")
            txt_Asian_noofemployee.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txt_Asian_noofemployee.Leave, AddressOf txt_Leave
            AddHandler txt_Asian_noofemployee.Enter, AddressOf txt_Enter
            AddHandler txt_Asian_noofemployee.KeyDown, AddressOf txt_KeyDown
            '
            'txt_Asian_noofpromotion
            '
            Dim txt_Asian_noofpromotion As New TextBox
            txt_Asian_noofpromotion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Asian_noofpromotion.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Asian_noofpromotion.ForeColor = System.Drawing.Color.Blue
            ' (893, 45): the A column on the promoted row.
            txt_Asian_noofpromotion.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 8, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow)
            txt_Asian_noofpromotion.MaxLength = 7
            txt_Asian_noofpromotion.Name = "Promoted_AsianPacificIslander_A_2"
            txt_Asian_noofpromotion.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 44.
            txt_Asian_noofpromotion.TabIndex = 44
            txt_Asian_noofpromotion.Text = DRHiring("Promoted_AsianPacificIslander_A_2")
            txt_Asian_noofpromotion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txt_Asian_noofpromotion.Leave, AddressOf txt_Leave
            AddHandler txt_Asian_noofpromotion.Enter, AddressOf txt_Enter
            AddHandler txt_Asian_noofpromotion.KeyDown, AddressOf txt_KeyDown

            '
            'txt_NativeHawaiian_noofemployee
            '
            Dim txt_NativeHawaiian_noofemployee As New TextBox
            txt_NativeHawaiian_noofemployee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_NativeHawaiian_noofemployee.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_NativeHawaiian_noofemployee.ForeColor = System.Drawing.Color.Blue
            ' (965, 23): the P column on the candidates row.
            txt_NativeHawaiian_noofemployee.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 9, TableDiscriptionRow)
            txt_NativeHawaiian_noofemployee.MaxLength = 7
            txt_NativeHawaiian_noofemployee.Name = "Promotion_NativeHawaiian_I_2"
            txt_NativeHawaiian_noofemployee.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 34.
            txt_NativeHawaiian_noofemployee.TabIndex = 34
            txt_NativeHawaiian_noofemployee.Text = DRHiring("Promotion_NativeHawaiian_I_2")
            txt_NativeHawaiian_noofemployee.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txt_NativeHawaiian_noofemployee.Leave, AddressOf txt_Leave
            AddHandler txt_NativeHawaiian_noofemployee.Enter, AddressOf txt_Enter
            AddHandler txt_NativeHawaiian_noofemployee.KeyDown, AddressOf txt_KeyDown
            '
            'txt_NativeHawaiian_noofpromotion
            '
            Dim txt_NativeHawaiian_noofpromotion As New TextBox
            txt_NativeHawaiian_noofpromotion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_NativeHawaiian_noofpromotion.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_NativeHawaiian_noofpromotion.ForeColor = System.Drawing.Color.Blue
            ' (965, 45).
            txt_NativeHawaiian_noofpromotion.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 9, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow)
            txt_NativeHawaiian_noofpromotion.MaxLength = 7
            txt_NativeHawaiian_noofpromotion.Name = "Promoted_NativeHawaiian_I_2"
            txt_NativeHawaiian_noofpromotion.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 45.
            txt_NativeHawaiian_noofpromotion.TabIndex = 45
            txt_NativeHawaiian_noofpromotion.Text = DRHiring("Promoted_NativeHawaiian_I_2")
            txt_NativeHawaiian_noofpromotion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txt_NativeHawaiian_noofpromotion.Leave, AddressOf txt_Leave
            AddHandler txt_NativeHawaiian_noofpromotion.Enter, AddressOf txt_Enter
            AddHandler txt_NativeHawaiian_noofpromotion.KeyDown, AddressOf txt_KeyDown

            '
            'txt_AmericanIndian_noofemployee
            '
            Dim txt_AmericanIndian_noofemployee As New TextBox
            txt_AmericanIndian_noofemployee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_AmericanIndian_noofemployee.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_AmericanIndian_noofemployee.ForeColor = System.Drawing.Color.Blue
            ' (1037, 23): the N column on the candidates row.
            txt_AmericanIndian_noofemployee.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 10, TableDiscriptionRow)
            txt_AmericanIndian_noofemployee.MaxLength = 7
            txt_AmericanIndian_noofemployee.Name = "Promotion_AmericanIndian_AlaskanNative_N_2"
            txt_AmericanIndian_noofemployee.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 35.
            txt_AmericanIndian_noofemployee.TabIndex = 35
            txt_AmericanIndian_noofemployee.Text = DRHiring("Promotion_AmericanIndian_AlaskanNative_N_2")
            txt_AmericanIndian_noofemployee.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txt_AmericanIndian_noofemployee.Leave, AddressOf txt_Leave
            AddHandler txt_AmericanIndian_noofemployee.Enter, AddressOf txt_Enter
            AddHandler txt_AmericanIndian_noofemployee.KeyDown, AddressOf txt_KeyDown

            '
            'txt_AmericanIndian_noofpromotion
            '
            Dim txt_AmericanIndian_noofpromotion As New TextBox
            txt_AmericanIndian_noofpromotion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_AmericanIndian_noofpromotion.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_AmericanIndian_noofpromotion.ForeColor = System.Drawing.Color.Blue
            ' (1037, 45).
            txt_AmericanIndian_noofpromotion.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 10, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow)
            txt_AmericanIndian_noofpromotion.MaxLength = 7
            txt_AmericanIndian_noofpromotion.Name = "Promoted_AmericanIndian_AlaskanNative_N_2"
            txt_AmericanIndian_noofpromotion.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 46.
            txt_AmericanIndian_noofpromotion.TabIndex = 46
            txt_AmericanIndian_noofpromotion.Text = DRHiring("Promoted_AmericanIndian_AlaskanNative_N_2")
            txt_AmericanIndian_noofpromotion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txt_AmericanIndian_noofpromotion.Leave, AddressOf txt_Leave
            AddHandler txt_AmericanIndian_noofpromotion.Enter, AddressOf txt_Enter
            AddHandler txt_AmericanIndian_noofpromotion.KeyDown, AddressOf txt_KeyDown

            '
            'txt_Two_more_races_noofemployee
            '
            Dim txt_Two_more_races_noofemployee As New TextBox
            txt_Two_more_races_noofemployee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Two_more_races_noofemployee.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Two_more_races_noofemployee.ForeColor = System.Drawing.Color.Blue
            ' (1109, 23). The box ends at 1165, inside the 1186-pixel panel.
            txt_Two_more_races_noofemployee.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 11, TableDiscriptionRow)
            txt_Two_more_races_noofemployee.MaxLength = 7
            txt_Two_more_races_noofemployee.Name = "Promotion_TwoorMoreRaces_T_2"
            txt_Two_more_races_noofemployee.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 36, the last of the candidate race boxes.
            txt_Two_more_races_noofemployee.TabIndex = 36
            txt_Two_more_races_noofemployee.Text = DRHiring("Promotion_TwoorMoreRaces_T_2")
            txt_Two_more_races_noofemployee.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txt_Two_more_races_noofemployee.Leave, AddressOf txt_Leave
            AddHandler txt_Two_more_races_noofemployee.Enter, AddressOf txt_Enter
            AddHandler txt_Two_more_races_noofemployee.KeyDown, AddressOf txt_KeyDown
            '
            'txt_Two_more_races_noofpromotion
            '
            Dim txt_Two_more_races_noofpromotion As New TextBox
            txt_Two_more_races_noofpromotion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Two_more_races_noofpromotion.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Two_more_races_noofpromotion.ForeColor = System.Drawing.Color.Blue
            ' (1109, 45), the bottom-right input of the race grid.
            txt_Two_more_races_noofpromotion.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 11, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow)
            txt_Two_more_races_noofpromotion.MaxLength = 7
            txt_Two_more_races_noofpromotion.Name = "Promoted_TwoorMoreRaces_T_2"
            txt_Two_more_races_noofpromotion.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 47, the last tab stop among the panel's TextBoxes.
            txt_Two_more_races_noofpromotion.TabIndex = 47
            txt_Two_more_races_noofpromotion.Text = DRHiring("Promoted_TwoorMoreRaces_T_2")
            txt_Two_more_races_noofpromotion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txt_Two_more_races_noofpromotion.Leave, AddressOf txt_Leave
            AddHandler txt_Two_more_races_noofpromotion.Enter, AddressOf txt_Enter
            AddHandler txt_Two_more_races_noofpromotion.KeyDown, AddressOf txt_KeyDown

            ' FixedSingle like the input boxes, but this is a Label, and it has no blue text, so
            ' it cannot be edited.
            meMinor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            ' A Label at x 605 under the Minority header, loaded from minorityemployee.
            meMinor.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            meMinor.Location = New System.Drawing.Point(605, 23)
            ' This Label's Name equals its column, unlike the Male and Non-Minority labels.
            meMinor.Name = "minorityemployee"
            meMinor.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 2 falls between female candidates (1) and total promotions (3). Being a
            ' Label, it is skipped, so Tab goes from 1 to 3.
            meMinor.TabIndex = 2
            meMinor.Text = DRPromotionData("minorityemployee")
            meMinor.TextAlign = System.Drawing.ContentAlignment.TopCenter

            ' The shared handlers are attached to this Label as well as to the TextBoxes.
            AddHandler meMinor.Leave, AddressOf txt_Leave
            AddHandler meMinor.KeyDown, AddressOf txt_KeyDown
            AddHandler meMinor.Enter, AddressOf txt_Enter

            ' Total promotions, the first input on the second row.
            txt_total_promotion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_total_promotion.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_total_promotion.ForeColor = System.Drawing.Color.Blue
            ' (317, 45): the Total column on the promoted row.
            txt_total_promotion.Location = New System.Drawing.Point(317, 45)
            txt_total_promotion.MaxLength = 7
            txt_total_promotion.Name = "totalpromotion"
            txt_total_promotion.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 3 follows female candidates, so the tab order moves from the candidate row
            ' to the promotion row.
            txt_total_promotion.TabIndex = 3
            txt_total_promotion.Text = DRPromotionData("totalpromotion")
            txt_total_promotion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler txt_total_promotion.Leave, AddressOf txt_Leave
            AddHandler txt_total_promotion.KeyDown, AddressOf txt_KeyDown
            AddHandler txt_total_promotion.Enter, AddressOf txt_Enter

            'meTotalMalePromotion
            meTotalMalePromotion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            meTotalMalePromotion.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (389, 45).
            meTotalMalePromotion.Location = New System.Drawing.Point(389, 45)
            meTotalMalePromotion.Name = "lbl_male_noofpromotion"
            meTotalMalePromotion.Size = New System.Drawing.Size(56, 18)
            meTotalMalePromotion.TabIndex = 267
            ' Loaded from malepromotion. Male figures are display-only on this tab.
            meTotalMalePromotion.Text = DRPromotionData("malepromotion")
            meTotalMalePromotion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            'meTotalFeMalePromotion
            meTotalFeMalePromotion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            meTotalFeMalePromotion.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            meTotalFeMalePromotion.ForeColor = System.Drawing.Color.Blue
            ' (461, 45).
            meTotalFeMalePromotion.Location = New System.Drawing.Point(461, 45)
            meTotalFeMalePromotion.MaxLength = 7
            meTotalFeMalePromotion.Name = "femalepromotion"
            meTotalFeMalePromotion.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 4, the last fixed-column input before the note's 10.
            meTotalFeMalePromotion.TabIndex = 4
            meTotalFeMalePromotion.Text = DRPromotionData("femalepromotion")
            meTotalFeMalePromotion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

            AddHandler meTotalFeMalePromotion.Leave, AddressOf txt_Leave
            AddHandler meTotalFeMalePromotion.KeyDown, AddressOf txt_KeyDown
            AddHandler meTotalFeMalePromotion.Enter, AddressOf txt_Enter

            'LabelNonMinorityPromotion
            LabelNonMinorityPromotion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelNonMinorityPromotion.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (533, 45).
            LabelNonMinorityPromotion.Location = New System.Drawing.Point(533, 45)
            LabelNonMinorityPromotion.Name = "lbl_non_minority_noofpromotion"
            LabelNonMinorityPromotion.Size = New System.Drawing.Size(56, 18)
            LabelNonMinorityPromotion.TabIndex = 268
            LabelNonMinorityPromotion.Text = DRPromotionData("nonminoritypromotion")
            LabelNonMinorityPromotion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            'meMinorityPromotion
            meMinorityPromotion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            meMinorityPromotion.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (605, 45).
            meMinorityPromotion.Location = New System.Drawing.Point(605, 45)
            ' A Label loaded from minoritypromotion. Its Name equals that column.
            meMinorityPromotion.Name = "minoritypromotion"
            meMinorityPromotion.Size = New System.Drawing.Size(56, 18)
            ' TabIndex 5 is unused by Tab, since Labels are not tab stops. The note at 10 follows
            ' female promotions.
            meMinorityPromotion.TabIndex = 5
            meMinorityPromotion.Text = DRPromotionData("minoritypromotion")
            meMinorityPromotion.TextAlign = System.Drawing.ContentAlignment.TopCenter

            AddHandler meMinorityPromotion.Leave, AddressOf txt_Leave
            AddHandler meMinorityPromotion.KeyDown, AddressOf txt_KeyDown
            AddHandler meMinorityPromotion.Enter, AddressOf txt_Enter

            ' SystemColors.Control background, a Fixed3D border and black text mark a computed
            ' cell.
            lblMalePercentageOfPromotionPool.BackColor = System.Drawing.SystemColors.Control
            lblMalePercentageOfPromotionPool.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lblMalePercentageOfPromotionPool.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lblMalePercentageOfPromotionPool.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lblMalePercentageOfPromotionPool.ForeColor = System.Drawing.Color.Black
            ' (389, 67): the pool-percentage row starts at the Male column. The Total column has
            ' no value on this row, since Total against itself needs no share.
            lblMalePercentageOfPromotionPool.Location = New System.Drawing.Point(389, 67)
            lblMalePercentageOfPromotionPool.Name = "lbl_male_promotionpercentage"
            lblMalePercentageOfPromotionPool.Size = New System.Drawing.Size(56, 18)
            ' TabIndex values on result labels have no effect on navigation.
            lblMalePercentageOfPromotionPool.TabIndex = 229
            ' Percentage takes the pool total first and the group count second. The value is
            ' computed once here, from the DataRow at build time.
            lblMalePercentageOfPromotionPool.Text = AAPFunctions.Percentage(DRPromotionData("totalemployee"), DRPromotionData("maleemployee"))
            lblMalePercentageOfPromotionPool.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lblFemalePercentageOfPromotionPool.BackColor = System.Drawing.SystemColors.Control
            lblFemalePercentageOfPromotionPool.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lblFemalePercentageOfPromotionPool.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lblFemalePercentageOfPromotionPool.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lblFemalePercentageOfPromotionPool.ForeColor = System.Drawing.Color.Black
            lblFemalePercentageOfPromotionPool.Location = New System.Drawing.Point(461, 67)
            lblFemalePercentageOfPromotionPool.Name = "lbl_female_promotionpercentage"
            lblFemalePercentageOfPromotionPool.Size = New System.Drawing.Size(56, 18)
            lblFemalePercentageOfPromotionPool.TabIndex = 230
            ' Female share of total candidates, with the total first as in the male call.
            lblFemalePercentageOfPromotionPool.Text = AAPFunctions.Percentage(DRPromotionData("totalemployee"), DRPromotionData("femaleemployee"))
            lblFemalePercentageOfPromotionPool.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lblNonMinorityPercentageOfPromotionPool.BackColor = System.Drawing.SystemColors.Control
            lblNonMinorityPercentageOfPromotionPool.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lblNonMinorityPercentageOfPromotionPool.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lblNonMinorityPercentageOfPromotionPool.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lblNonMinorityPercentageOfPromotionPool.ForeColor = System.Drawing.Color.Black
            lblNonMinorityPercentageOfPromotionPool.Location = New System.Drawing.Point(533, 67)
            lblNonMinorityPercentageOfPromotionPool.Name = "lbl_nonminoritypromotionpercentage"
            lblNonMinorityPercentageOfPromotionPool.Size = New System.Drawing.Size(56, 18)
            lblNonMinorityPercentageOfPromotionPool.TabIndex = 231
            ' Non-minority share of total candidates. W's share is computed further down from the
            ' same number read back as text.
            lblNonMinorityPercentageOfPromotionPool.Text = AAPFunctions.Percentage(DRPromotionData("totalemployee"), DRPromotionData("nonminorityemployee"))
            lblNonMinorityPercentageOfPromotionPool.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lblMinorityPercentageOfPromotionPool.BackColor = System.Drawing.SystemColors.Control
            lblMinorityPercentageOfPromotionPool.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lblMinorityPercentageOfPromotionPool.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lblMinorityPercentageOfPromotionPool.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lblMinorityPercentageOfPromotionPool.ForeColor = System.Drawing.Color.Black
            lblMinorityPercentageOfPromotionPool.Location = New System.Drawing.Point(605, 67)
            lblMinorityPercentageOfPromotionPool.Name = "lbl_minoritypromotionpercentage"
            lblMinorityPercentageOfPromotionPool.Size = New System.Drawing.Size(56, 18)
            lblMinorityPercentageOfPromotionPool.TabIndex = 232
            ' Minority share of total candidates.
            lblMinorityPercentageOfPromotionPool.Text = AAPFunctions.Percentage(DRPromotionData("totalemployee"), DRPromotionData("minorityemployee"))
            lblMinorityPercentageOfPromotionPool.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_total_rateofpromotion
            '
            lblRateofPromotion.BackColor = System.Drawing.SystemColors.Control
            lblRateofPromotion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lblRateofPromotion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lblRateofPromotion.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lblRateofPromotion.ForeColor = System.Drawing.Color.Black
            ' (317, 90): the Total column on the rate row.
            lblRateofPromotion.Location = New System.Drawing.Point(317, 90)
            lblRateofPromotion.Name = "lbl_total_rateofpromotion"
            lblRateofPromotion.Size = New System.Drawing.Size(56, 18)
            lblRateofPromotion.TabIndex = 234
            ' RateofSubmission takes a group's candidate count first and its promoted count
            ' second. This Total row pairs totalemployee with totalpromotion.
            lblRateofPromotion.Text = AAPFunctions.RateofSubmission(DRPromotionData("totalemployee"), DRPromotionData("totalpromotion"))
            lblRateofPromotion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            'lbl_male_rateofpromotion
            '
            lblMaleRateofPromotion.BackColor = System.Drawing.SystemColors.Control
            lblMaleRateofPromotion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lblMaleRateofPromotion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lblMaleRateofPromotion.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lblMaleRateofPromotion.ForeColor = System.Drawing.Color.Black
            ' (389, 90).
            lblMaleRateofPromotion.Location = New System.Drawing.Point(389, 90)
            lblMaleRateofPromotion.Name = "lbl_male_rateofpromotion"
            lblMaleRateofPromotion.Size = New System.Drawing.Size(56, 18)
            lblMaleRateofPromotion.TabIndex = 235
            ' Male candidates paired with male promotions, in the candidate-then-promoted order.
            lblMaleRateofPromotion.Text = AAPFunctions.RateofSubmission(DRPromotionData("maleemployee"), DRPromotionData("malepromotion"))
            lblMaleRateofPromotion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            'lbl_femalerateofpromotion
            lblFemaleRateofPromotion.BackColor = System.Drawing.SystemColors.Control
            lblFemaleRateofPromotion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lblFemaleRateofPromotion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lblFemaleRateofPromotion.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lblFemaleRateofPromotion.ForeColor = System.Drawing.Color.Black
            ' (461, 90).
            lblFemaleRateofPromotion.Location = New System.Drawing.Point(461, 90)
            lblFemaleRateofPromotion.Name = "lbl_femalerateofpromotion"
            lblFemaleRateofPromotion.Size = New System.Drawing.Size(56, 18)
            lblFemaleRateofPromotion.TabIndex = 236
            ' Female candidates paired with female promotions.
            lblFemaleRateofPromotion.Text = AAPFunctions.RateofSubmission(DRPromotionData("femaleemployee"), DRPromotionData("femalepromotion"))
            lblFemaleRateofPromotion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            lblNonMinorityRateofPromotion.BackColor = System.Drawing.SystemColors.Control
            lblNonMinorityRateofPromotion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lblNonMinorityRateofPromotion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lblNonMinorityRateofPromotion.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lblNonMinorityRateofPromotion.ForeColor = System.Drawing.Color.Black
            ' (533, 90).
            lblNonMinorityRateofPromotion.Location = New System.Drawing.Point(533, 90)
            lblNonMinorityRateofPromotion.Name = "lbl_nonminorityrateofpromotion"
            lblNonMinorityRateofPromotion.Size = New System.Drawing.Size(56, 18)
            lblNonMinorityRateofPromotion.TabIndex = 237
            ' Non-minority candidates and promotions. The W rate further down gets these same two
            ' numbers through the W labels' text.
            lblNonMinorityRateofPromotion.Text = AAPFunctions.RateofSubmission(DRPromotionData("nonminorityemployee"), DRPromotionData("nonminoritypromotion"))
            lblNonMinorityRateofPromotion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            'lbl_minorityrateofpromotion
            lblMinorityRateofPromotion.BackColor = System.Drawing.SystemColors.Control
            lblMinorityRateofPromotion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lblMinorityRateofPromotion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lblMinorityRateofPromotion.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lblMinorityRateofPromotion.ForeColor = System.Drawing.Color.Black
            ' (605, 90).
            lblMinorityRateofPromotion.Location = New System.Drawing.Point(605, 90)
            lblMinorityRateofPromotion.Name = "lbl_minorityrateofpromotion"
            lblMinorityRateofPromotion.Size = New System.Drawing.Size(56, 18)
            lblMinorityRateofPromotion.TabIndex = 238
            ' Minority candidates and promotions.
            lblMinorityRateofPromotion.Text = AAPFunctions.RateofSubmission(DRPromotionData("minorityemployee"), DRPromotionData("minoritypromotion"))
            lblMinorityRateofPromotion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            'lbl_MostFavored_MaleFemale
            lblMostFavoredMaleFemale.BackColor = System.Drawing.SystemColors.Control
            lblMostFavoredMaleFemale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lblMostFavoredMaleFemale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lblMostFavoredMaleFemale.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (389, 111): row k = 4 of the grid, in the fixed columns.
            lblMostFavoredMaleFemale.Location = New System.Drawing.Point(389, 111)
            lblMostFavoredMaleFemale.Name = "lbl_MostFavored_MaleFemale"
            ' Width (72 * 2) - (72 - 56) = 128 spans from the Male box at 389 to the right edge of
            ' the Female box at 517. One label therefore covers both columns.
            lblMostFavoredMaleFemale.Size = New System.Drawing.Size((Wverticaldaat * 2) - (Wverticaldaat - 56), 18)
            lblMostFavoredMaleFemale.TabIndex = 294
            ' Arguments are the two candidate counts, then the two promoted counts, then True for
            ' the male/female pair. The minority pair below passes False.
            lblMostFavoredMaleFemale.Text = AAPFunctions.MostFavored(DRPromotionData("maleemployee"), DRPromotionData("femaleemployee"), DRPromotionData("malepromotion"), DRPromotionData("femalepromotion"), True)
            lblMostFavoredMaleFemale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' The second spanning most-favored label, over Non-Minority and Minority.
            lblMostFavoredWhitesMinorities.BackColor = System.Drawing.SystemColors.Control
            lblMostFavoredWhitesMinorities.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lblMostFavoredWhitesMinorities.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lblMostFavoredWhitesMinorities.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (533, 111).
            lblMostFavoredWhitesMinorities.Location = New System.Drawing.Point(533, 111)
            lblMostFavoredWhitesMinorities.Name = "lbl_MostFavored_WhitesMinorities"
            ' The same 128-pixel width spans the Non-Minority box at 533 through the end of the
            ' Minority box at 661.
            lblMostFavoredWhitesMinorities.Size = New System.Drawing.Size((Wverticaldaat * 2) - (Wverticaldaat - 56), 18)
            lblMostFavoredWhitesMinorities.TabIndex = 309
            ' Non-minority is passed as the first group and minority as the second, with False
            ' selecting the minority pair.
            lblMostFavoredWhitesMinorities.Text = AAPFunctions.MostFavored(DRPromotionData("nonminorityemployee"),
                                                   DRPromotionData("minorityemployee"),
                                                   DRPromotionData("nonminoritypromotion"),
                                                   DRPromotionData("minoritypromotion"), False)

            lblMostFavoredWhitesMinorities.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            'lbl_impact_ratio_1
            lblImpactRatio.BackColor = System.Drawing.SystemColors.Control
            lblImpactRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lblImpactRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lblImpactRatio.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lblImpactRatio.ForeColor = System.Drawing.Color.Black
            ' (389, 134).
            lblImpactRatio.Location = New System.Drawing.Point(389, 134)
            lblImpactRatio.Name = "lbl_impact_ratio_1"
            ' The 128-pixel width covers both the Male and Female columns, like the most-favored
            ' label.
            lblImpactRatio.Size = New System.Drawing.Size(128, 18)
            lblImpactRatio.TabIndex = 252
            ' Argument order is first-group candidates, second-group candidates, first-group
            ' promoted, second-group promoted. The race columns follow the same order with
            ' non-minority as the first group.
            lblImpactRatio.Text = AAPFunctions.ImpactRatio(DRPromotionData("maleemployee"), DRPromotionData("femaleemployee"), DRPromotionData("malepromotion"), DRPromotionData("femalepromotion"))
            lblImpactRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Attached only after Text is set, so the value computed here does not raise
            ' TextChanged. The first colouring comes from the Change_Color calls at the end of
            ' this method.
            AddHandler lblImpactRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            'LabelDiffrentMTypeImpactRatio
            LabelDiffrentMTypeImpactRatio.BackColor = System.Drawing.SystemColors.Control
            LabelDiffrentMTypeImpactRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelDiffrentMTypeImpactRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelDiffrentMTypeImpactRatio.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelDiffrentMTypeImpactRatio.ForeColor = System.Drawing.Color.Black
            ' (533, 134).
            LabelDiffrentMTypeImpactRatio.Location = New System.Drawing.Point(533, 134)
            ' The two summary ratios are named lbl_impact_ratio_1 and lbl_impact_ratio_2. The
            ' local variable name does not follow that pattern.
            LabelDiffrentMTypeImpactRatio.Name = "lbl_impact_ratio_2"
            LabelDiffrentMTypeImpactRatio.Size = New System.Drawing.Size(128, 18)
            LabelDiffrentMTypeImpactRatio.TabIndex = 244
            ' Non-minority first and minority second, the same order the race columns use.
            LabelDiffrentMTypeImpactRatio.Text = AAPFunctions.ImpactRatio(DRPromotionData("nonminorityemployee"), DRPromotionData("minorityemployee"), DRPromotionData("nonminoritypromotion"), DRPromotionData("minoritypromotion"))

            LabelDiffrentMTypeImpactRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' Also attached after the first Text. This label's initial colouring comes from its
            ' Change_Color call at the end of the method.
            AddHandler LabelDiffrentMTypeImpactRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            'LabelTwoStandardDeviationTest
            LabelTwoStandardDeviationTest.BackColor = System.Drawing.SystemColors.Control
            LabelTwoStandardDeviationTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelTwoStandardDeviationTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelTwoStandardDeviationTest.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelTwoStandardDeviationTest.ForeColor = System.Drawing.Color.Black
            ' (389, 156).
            LabelTwoStandardDeviationTest.Location = New System.Drawing.Point(389, 156)
            LabelTwoStandardDeviationTest.Name = "lbl_standarddeviation_1"
            LabelTwoStandardDeviationTest.Size = New System.Drawing.Size(128, 18)
            LabelTwoStandardDeviationTest.TabIndex = 265
            ' Arguments are total candidates, male candidates, female candidates, total
            ' promotions, male promoted, female promoted.
            LabelTwoStandardDeviationTest.Text = AAPFunctions.TwoStandardDeviationTest(DRPromotionData("totalemployee"), DRPromotionData("maleemployee"), DRPromotionData("femaleemployee"), DRPromotionData("totalpromotion"), DRPromotionData("malepromotion"), DRPromotionData("femalepromotion"))
            LabelTwoStandardDeviationTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Non-minority/minority standard-deviation result.
            LabelMtype2TwoStandardDeviationTest.BackColor = System.Drawing.SystemColors.Control
            LabelMtype2TwoStandardDeviationTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelMtype2TwoStandardDeviationTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelMtype2TwoStandardDeviationTest.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            LabelMtype2TwoStandardDeviationTest.ForeColor = System.Drawing.Color.Black
            ' (533, 156).
            LabelMtype2TwoStandardDeviationTest.Location = New System.Drawing.Point(533, 156)
            LabelMtype2TwoStandardDeviationTest.Name = "lbl_standarddeviation_2"
            LabelMtype2TwoStandardDeviationTest.Size = New System.Drawing.Size(128, 18)
            LabelMtype2TwoStandardDeviationTest.TabIndex = 264
            ' Same layout as the male/female test, with non-minority and minority as the two
            ' groups against the same overall totals.
            LabelMtype2TwoStandardDeviationTest.Text = AAPFunctions.TwoStandardDeviationTest(DRPromotionData("totalemployee"), DRPromotionData("nonminorityemployee"), DRPromotionData("minorityemployee"), DRPromotionData("totalpromotion"), DRPromotionData("nonminoritypromotion"), DRPromotionData("minoritypromotion"))
            LabelMtype2TwoStandardDeviationTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Male/female Fisher result, spanning two columns.
            LabelFemaleFisherExactTest.BackColor = System.Drawing.SystemColors.Control
            LabelFemaleFisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            LabelFemaleFisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            LabelFemaleFisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (389, 178).
            LabelFemaleFisherExactTest.Location = New System.Drawing.Point(389, 178)
            LabelFemaleFisherExactTest.Name = "lbl_Female_FisherExactTest"
            LabelFemaleFisherExactTest.Size = New System.Drawing.Size(128, 18)
            LabelFemaleFisherExactTest.TabIndex = 400
            ' The Fisher test takes the impact-ratio and standard-deviation texts as inputs.
            ' lblImpactRatio and LabelTwoStandardDeviationTest must therefore already hold their
            ' values, so this assignment has to stay below theirs. The final True marks the
            ' male/female pair; the minority pair and every race column pass False.
            LabelFemaleFisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(DRPromotionData("totalemployee"), DRPromotionData("maleemployee"), DRPromotionData("femaleemployee"), DRPromotionData("malepromotion"), DRPromotionData("femalepromotion"), lblImpactRatio.Text, LabelTwoStandardDeviationTest.Text, True)
            LabelFemaleFisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            'Label_Min_FisherExactTest
            Label_Min_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            Label_Min_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Label_Min_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Label_Min_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (533, 178).
            Label_Min_FisherExactTest.Location = New System.Drawing.Point(533, 178)
            Label_Min_FisherExactTest.Name = "lbl_Min_FisherExactTest"
            Label_Min_FisherExactTest.Size = New System.Drawing.Size(128, 18)
            Label_Min_FisherExactTest.TabIndex = 401
            ' Depends on LabelDiffrentMTypeImpactRatio and LabelMtype2TwoStandardDeviationTest
            ' being filled first, in the same way as the male/female Fisher test above.
            Label_Min_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(DRPromotionData("totalemployee"), DRPromotionData("nonminorityemployee"), DRPromotionData("minorityemployee"), DRPromotionData("nonminoritypromotion"), DRPromotionData("minoritypromotion"), LabelDiffrentMTypeImpactRatio.Text, LabelMtype2TwoStandardDeviationTest.Text, False)
            Label_Min_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'txt_Whites_promotionpercentage
            '
            Dim txt_Whites_promotionpercentage As New Label
            txt_Whites_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            txt_Whites_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            txt_Whites_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            txt_Whites_promotionpercentage.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Row k = 2 (y 67), level with the promotion-pool percentage captions.
            txt_Whites_promotionpercentage.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 5, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 2)
            txt_Whites_promotionpercentage.Name = "lbl_Whites_promotionpercentage"
            txt_Whites_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            txt_Whites_promotionpercentage.TabIndex = 285
            ' Computed from the Text of controls built above rather than from the DataRow. Those
            ' controls must be filled before this line, and the value reflects them only at build
            ' time.
            txt_Whites_promotionpercentage.Text = AAPFunctions.Percentage(txt_total_noofemployee.Text, txt_Whites_noofemployee.Text)
            txt_Whites_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            'txt_Whites_Rt
            Dim txt_Whites_Rt As New Label
            txt_Whites_Rt.BackColor = System.Drawing.SystemColors.Control
            txt_Whites_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            txt_Whites_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            txt_Whites_Rt.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Row k = 3 (y 89), level with the Rate of Promotion caption at 90.
            txt_Whites_Rt.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 5, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 3)
            txt_Whites_Rt.Name = "lbl_Whites_Rt"
            txt_Whites_Rt.Size = New System.Drawing.Size(56, 18)
            txt_Whites_Rt.TabIndex = 289
            ' The W labels were loaded from nonminorityemployee and nonminoritypromotion, so this
            ' receives the same two numbers as the Non-Minority rate, read back as text.
            txt_Whites_Rt.Text = AAPFunctions.RateofSubmission(txt_Whites_noofemployee.Text, txt_Whites_noofpromotion.Text)
            txt_Whites_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim txt_Column_EM_FP_Empty_First As Integer = Integer.MinValue
            Dim txt_Column_EM_FP_Empty_Second As Integer = Integer.MinValue
            '
            'lbl_MostFavored_BHAPNT
            Dim lbl_MostFavored_BHAPNT As New Label
            lbl_MostFavored_BHAPNT.BackColor = System.Drawing.SystemColors.Control
            lbl_MostFavored_BHAPNT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_MostFavored_BHAPNT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_MostFavored_BHAPNT.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Row k = 4 (y 111), level with the Most Favored Group caption.
            lbl_MostFavored_BHAPNT.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 5, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 4)
            lbl_MostFavored_BHAPNT.Name = "lbl_MostFavored_BHAPNT"
            ' Width (72 * 7) - (72 - 56) = 488 runs from the W column at 677 to the right edge of
            ' the T column at 1165. The label spans all seven race columns.
            lbl_MostFavored_BHAPNT.Size = New System.Drawing.Size((Wverticaldaat * 7) - (Wverticaldaat - 56), 18)
            lbl_MostFavored_BHAPNT.TabIndex = 294
            lbl_MostFavored_BHAPNT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Whites_ImpctRatio
            Dim lbl_Whites_ImpctRatio As New Label
            lbl_Whites_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_Whites_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Whites_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Whites_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Row k = 5 (y 133), level with the Impact Ratio caption.
            lbl_Whites_ImpctRatio.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 5, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 5)
            lbl_Whites_ImpctRatio.Name = "lbl_Whites_ImpctRatio"
            lbl_Whites_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_Whites_ImpctRatio.TabIndex = 294
            ' Every race column is compared against the non-minority counts (LabelNonMinority and
            ' LabelNonMinorityPromotion). The argument order is the same as in the summary ratios:
            ' reference candidates, group candidates, reference promoted, group promoted. In the W
            ' column both halves hold the same numbers, because its two boxes were loaded from the
            ' nonminority fields.
            lbl_Whites_ImpctRatio.Text = AAPFunctions.ImpactRatio(LabelNonMinority.Text, txt_Whites_noofemployee.Text, LabelNonMinorityPromotion.Text, txt_Whites_noofpromotion.Text)
            lbl_Whites_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' The TextChanged handler is attached after the first Text, like the summary ratios.
            AddHandler lbl_Whites_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            'lbl_Whites_StdDev
            Dim lbl_Whites_StdDev As New Label
            lbl_Whites_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_Whites_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Whites_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Whites_StdDev.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Row k = 6 (y 155), level with the standard-deviation caption.
            lbl_Whites_StdDev.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 5, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 6)
            lbl_Whites_StdDev.Name = "lbl_Whites_StdDev"
            lbl_Whites_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_Whites_StdDev.TabIndex = 295
            ' The race standard-deviation test uses the overall totals, txt_total_noofemployee and
            ' txt_total_promotion, with non-minority as the first group and this race as the
            ' second.
            lbl_Whites_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(txt_total_noofemployee.Text, LabelNonMinority.Text, txt_Whites_noofemployee.Text, txt_total_promotion.Text, LabelNonMinorityPromotion.Text, txt_Whites_noofpromotion.Text)

            lbl_Whites_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            'lbl_Whites_FisherExactTest
            Dim lbl_Whites_FisherExactTest As Label = New Label
            lbl_Whites_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_Whites_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Whites_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Whites_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Row k = 7 (y 177), level with the Fisher Exact Test caption.
            lbl_Whites_FisherExactTest.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 5, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 7)
            lbl_Whites_FisherExactTest.Name = "lbl_Whites_FisherExactTest"
            lbl_Whites_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_Whites_FisherExactTest.TabIndex = 400
            ' lbl_Whites_ImpctRatio and lbl_Whites_StdDev are assigned just above and read here,
            ' so the three computations must keep this order.
            lbl_Whites_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_total_noofemployee.Text, LabelNonMinority.Text, txt_Whites_noofemployee.Text, LabelNonMinorityPromotion.Text, txt_Whites_noofpromotion.Text, lbl_Whites_ImpctRatio.Text, lbl_Whites_StdDev.Text, False)
            lbl_Whites_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Blacks_promotionpercentage
            '
            Dim lbl_Blacks_promotionpercentage As New Label
            lbl_Blacks_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_Blacks_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Blacks_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Blacks_promotionpercentage.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (749, 67): B column, pool-percentage row.
            lbl_Blacks_promotionpercentage.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 6, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 2)
            lbl_Blacks_promotionpercentage.Name = "lbl_Blacks_promotionpercentage"
            lbl_Blacks_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_Blacks_promotionpercentage.TabIndex = 285
            ' Every race column from B to T repeats this sequence of pool percentage, rate, impact
            ' ratio, standard deviation and Fisher test, each reading only the two input boxes of
            ' its own column plus the totals.
            lbl_Blacks_promotionpercentage.Text = AAPFunctions.Percentage(txt_total_noofemployee.Text, txt_Black_noofemployee.Text)
            lbl_Blacks_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '
            'lbl_Blacks_Rt
            '
            Dim lbl_Blacks_Rt As New Label
            lbl_Blacks_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_Blacks_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Blacks_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Blacks_Rt.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (749, 89): row k = 3.
            lbl_Blacks_Rt.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 6, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 3)
            lbl_Blacks_Rt.Name = "lbl_Blacks_Rt"
            lbl_Blacks_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_Blacks_Rt.TabIndex = 289
            ' B candidates then B promoted, read from the two editable boxes as they stood when
            ' the tab was built.
            lbl_Blacks_Rt.Text = AAPFunctions.RateofSubmission(txt_Black_noofemployee.Text, txt_Black_noofpromotion.Text)
            lbl_Blacks_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '
            'lbl_Blacks_ImpctRatio
            '
            Dim lbl_Blacks_ImpctRatio As New Label

            lbl_Blacks_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_Blacks_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Blacks_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Blacks_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (749, 133): row k = 5. Row 4 at y 111 is skipped in each race column because
            ' lbl_MostFavored_BHAPNT spans all seven columns there.
            lbl_Blacks_ImpctRatio.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 6, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 5)
            lbl_Blacks_ImpctRatio.Name = "lbl_Blacks_ImpctRatio"
            lbl_Blacks_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_Blacks_ImpctRatio.TabIndex = 294
            ' The non-minority reference comes from the Label texts, not from the DataRow, but
            ' those labels were loaded from the same row fields.
            lbl_Blacks_ImpctRatio.Text = AAPFunctions.ImpactRatio(LabelNonMinority.Text, txt_Black_noofemployee.Text, LabelNonMinorityPromotion.Text, txt_Black_noofpromotion.Text)

            lbl_Blacks_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' Attached after the first Text. The initial colour comes from the Change_Color call
            ' at the end.
            AddHandler lbl_Blacks_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged
            '
            'lbl_Blacks_StdDev
            '
            Dim lbl_Blacks_StdDev As New Label
            lbl_Blacks_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_Blacks_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Blacks_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Blacks_StdDev.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (749, 155): row k = 6.
            lbl_Blacks_StdDev.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 6, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 6)
            lbl_Blacks_StdDev.Name = "lbl_Blacks_StdDev"
            lbl_Blacks_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_Blacks_StdDev.TabIndex = 295
            ' The total counts come from the two Total boxes, non-minority is the first group and
            ' B is the second.
            lbl_Blacks_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(txt_total_noofemployee.Text, LabelNonMinority.Text, txt_Black_noofemployee.Text, txt_total_promotion.Text, LabelNonMinorityPromotion.Text, txt_Black_noofpromotion.Text)

            lbl_Blacks_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Blacks_FisherExactTest
            '
            Dim lbl_Blacks_FisherExactTest As Label = New Label
            lbl_Blacks_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_Blacks_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Blacks_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Blacks_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (749, 177): row k = 7, the last race row.
            lbl_Blacks_FisherExactTest.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 6, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 7)
            lbl_Blacks_FisherExactTest.Name = "lbl_Blacks_FisherExactTest"
            lbl_Blacks_FisherExactTest.Size = New System.Drawing.Size(56, 18)

            lbl_Blacks_FisherExactTest.TabIndex = 400
            ' Reads lbl_Blacks_ImpctRatio and lbl_Blacks_StdDev, so both must be assigned before
            ' this line.
            lbl_Blacks_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_total_noofemployee.Text, LabelNonMinority.Text, txt_Black_noofemployee.Text, LabelNonMinorityPromotion.Text, txt_Black_noofpromotion.Text, lbl_Blacks_ImpctRatio.Text, lbl_Blacks_StdDev.Text, False)
            lbl_Blacks_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Hisp_promotionpercentage
            '
            Dim lbl_Hisp_promotionpercentage As New Label
            lbl_Hisp_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_Hisp_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hisp_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hisp_promotionpercentage.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (821, 67).
            lbl_Hisp_promotionpercentage.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 7, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 2)
            lbl_Hisp_promotionpercentage.Name = "lbl_Hisp_promotionpercentage"
            lbl_Hisp_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_Hisp_promotionpercentage.TabIndex = 285
            ' Total candidates first and H candidates second, the same order as B.
            lbl_Hisp_promotionpercentage.Text = AAPFunctions.Percentage(txt_total_noofemployee.Text, txt_Hispano_noofemployee.Text)
            lbl_Hisp_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Hisp_Rt
            '
            Dim lbl_Hisp_Rt As New Label
            lbl_Hisp_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_Hisp_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hisp_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hisp_Rt.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (821, 89).
            lbl_Hisp_Rt.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 7, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 3)
            lbl_Hisp_Rt.Name = "lbl_Hisp_Rt"
            lbl_Hisp_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_Hisp_Rt.TabIndex = 289
            ' H candidates then H promoted.
            lbl_Hisp_Rt.Text = AAPFunctions.RateofSubmission(txt_Hispano_noofemployee.Text, txt_Hispano_noofpromotion.Text)
            lbl_Hisp_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '
            'lbl_Hisp_ImpctRatio
            '
            Dim lbl_Hisp_ImpctRatio As New Label
            lbl_Hisp_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_Hisp_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hisp_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hisp_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (821, 133).
            lbl_Hisp_ImpctRatio.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 7, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 5)
            lbl_Hisp_ImpctRatio.Name = "lbl_Hisp_ImpctRatio"
            lbl_Hisp_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_Hisp_ImpctRatio.TabIndex = 294

            ' Non-minority reference first, H second.
            lbl_Hisp_ImpctRatio.Text = AAPFunctions.ImpactRatio(LabelNonMinority.Text, txt_Hispano_noofemployee.Text, LabelNonMinorityPromotion.Text, txt_Hispano_noofpromotion.Text)
            lbl_Hisp_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' The H ratio gets the same TextChanged handler. Its first colour comes from
            ' Change_Color at the end.
            AddHandler lbl_Hisp_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            '
            'lbl_Hisp_StdDev
            '
            Dim lbl_Hisp_StdDev As New Label
            lbl_Hisp_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_Hisp_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hisp_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hisp_StdDev.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (821, 155).
            lbl_Hisp_StdDev.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 7, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 6)
            lbl_Hisp_StdDev.Name = "lbl_Hisp_StdDev"
            lbl_Hisp_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_Hisp_StdDev.TabIndex = 295
            ' Totals, non-minority and H counts in the same six-argument order as B.
            lbl_Hisp_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(txt_total_noofemployee.Text, LabelNonMinority.Text, txt_Hispano_noofemployee.Text, txt_total_promotion.Text, LabelNonMinorityPromotion.Text, txt_Hispano_noofpromotion.Text)
            lbl_Hisp_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '
            'lbl_Hisp_FisherExactTest
            '
            Dim lbl_Hisp_FisherExactTest As Label = New Label
            lbl_Hisp_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_Hisp_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Hisp_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Hisp_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (821, 177).
            lbl_Hisp_FisherExactTest.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 7, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 7)
            lbl_Hisp_FisherExactTest.Name = "lbl_Hisp_FisherExactTest"
            lbl_Hisp_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_Hisp_FisherExactTest.TabIndex = 400
            ' Reads lbl_Hisp_ImpctRatio and lbl_Hisp_StdDev, which are assigned above.
            lbl_Hisp_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_total_noofemployee.Text, LabelNonMinority.Text, txt_Hispano_noofemployee.Text, LabelNonMinorityPromotion.Text, txt_Hispano_noofpromotion.Text, lbl_Hisp_ImpctRatio.Text, lbl_Hisp_StdDev.Text, False)

            lbl_Hisp_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_AsianPI_promotionpercentage
            '
            Dim lbl_AsianPI_promotionpercentage As New Label
            lbl_AsianPI_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_AsianPI_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_AsianPI_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_AsianPI_promotionpercentage.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (893, 67).
            lbl_AsianPI_promotionpercentage.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 8, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 2)
            lbl_AsianPI_promotionpercentage.Name = "lbl_AsianPI_promotionpercentage"
            lbl_AsianPI_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_AsianPI_promotionpercentage.TabIndex = 285
            ' Total candidates first, A candidates second.
            lbl_AsianPI_promotionpercentage.Text = AAPFunctions.Percentage(txt_total_noofemployee.Text, txt_Asian_noofemployee.Text)
            lbl_AsianPI_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_AsianPI_Rt
            '
            Dim lbl_AsianPI_Rt As New Label
            lbl_AsianPI_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_AsianPI_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_AsianPI_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_AsianPI_Rt.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (893, 89).
            lbl_AsianPI_Rt.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 8, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 3)
            lbl_AsianPI_Rt.Name = "lbl_AsianPI_Rt"
            lbl_AsianPI_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_AsianPI_Rt.TabIndex = 289
            ' A candidates then A promoted.
            lbl_AsianPI_Rt.Text = AAPFunctions.RateofSubmission(txt_Asian_noofemployee.Text, txt_Asian_noofpromotion.Text)
            lbl_AsianPI_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '
            'lbl_AsianPI_ImpctRatio
            '
            Dim lbl_AsianPI_ImpctRatio As New Label
            lbl_AsianPI_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_AsianPI_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_AsianPI_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_AsianPI_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (893, 133).
            lbl_AsianPI_ImpctRatio.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 8, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 5)
            lbl_AsianPI_ImpctRatio.Name = "lbl_AsianPI_ImpctRatio"
            lbl_AsianPI_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_AsianPI_ImpctRatio.TabIndex = 294

            ' Non-minority reference first, A second.
            lbl_AsianPI_ImpctRatio.Text = AAPFunctions.ImpactRatio(LabelNonMinority.Text, txt_Asian_noofemployee.Text, LabelNonMinorityPromotion.Text, txt_Asian_noofpromotion.Text)

            lbl_AsianPI_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' The A ratio gets the shared TextChanged handler. Its first colour comes from
            ' Change_Color at the end.
            AddHandler lbl_AsianPI_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged
            '
            'lbl_AsianPI_StdDev
            '
            Dim lbl_AsianPI_StdDev As New Label
            lbl_AsianPI_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_AsianPI_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_AsianPI_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_AsianPI_StdDev.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (893, 155).
            lbl_AsianPI_StdDev.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 8, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 6)
            lbl_AsianPI_StdDev.Name = "lbl_AsianPI_StdDev"
            lbl_AsianPI_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_AsianPI_StdDev.TabIndex = 295
            ' Totals, non-minority and A counts in the shared six-argument order.
            lbl_AsianPI_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(txt_total_noofemployee.Text, LabelNonMinority.Text, txt_Asian_noofemployee.Text, txt_total_promotion.Text, LabelNonMinorityPromotion.Text, txt_Asian_noofpromotion.Text)
            lbl_AsianPI_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '
            'lbl_AsianPI_FisherExactTest
            '
            Dim lbl_AsianPI_FisherExactTest As Label = New Label
            lbl_AsianPI_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_AsianPI_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_AsianPI_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_AsianPI_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (893, 177).
            lbl_AsianPI_FisherExactTest.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 8, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 7)
            lbl_AsianPI_FisherExactTest.Name = "lbl_AsianPI_FisherExactTest"
            lbl_AsianPI_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_AsianPI_FisherExactTest.TabIndex = 400

            ' Reads lbl_AsianPI_ImpctRatio and lbl_AsianPI_StdDev, which are assigned above.
            lbl_AsianPI_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_total_noofemployee.Text, LabelNonMinority.Text, txt_Asian_noofemployee.Text, LabelNonMinorityPromotion.Text, txt_Asian_noofpromotion.Text, lbl_AsianPI_ImpctRatio.Text, lbl_AsianPI_StdDev.Text, False)
            lbl_AsianPI_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_NativeHawaiian_promotionpercentage
            '
            Dim lbl_NativeHawaiian_promotionpercentage As New Label
            lbl_NativeHawaiian_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_promotionpercentage.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (965, 67).
            lbl_NativeHawaiian_promotionpercentage.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 9, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 2)
            lbl_NativeHawaiian_promotionpercentage.Name = "lbl_NativeHawaiian_promotionpercentage"
            lbl_NativeHawaiian_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_promotionpercentage.TabIndex = 285
            ' Reads the NativeHawaiian candidates box, which sits under the P caption.
            lbl_NativeHawaiian_promotionpercentage.Text = AAPFunctions.Percentage(txt_total_noofemployee.Text, txt_NativeHawaiian_noofemployee.Text)
            lbl_NativeHawaiian_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_NativeHawaiian_Rt
            '
            Dim lbl_NativeHawaiian_Rt As New Label
            lbl_NativeHawaiian_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_Rt.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (965, 89).
            lbl_NativeHawaiian_Rt.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 9, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 3)
            lbl_NativeHawaiian_Rt.Name = "lbl_NativeHawaiian_Rt"
            lbl_NativeHawaiian_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_Rt.TabIndex = 289
            ' P candidates then P promoted.
            lbl_NativeHawaiian_Rt.Text = AAPFunctions.RateofSubmission(txt_NativeHawaiian_noofemployee.Text, txt_NativeHawaiian_noofpromotion.Text)
            lbl_NativeHawaiian_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_NativeHawaiian_ImpctRatio
            '
            Dim lbl_NativeHawaiian_ImpctRatio As New Label
            lbl_NativeHawaiian_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (965, 133).
            lbl_NativeHawaiian_ImpctRatio.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 9, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 5)
            lbl_NativeHawaiian_ImpctRatio.Name = "lbl_NativeHawaiian_ImpctRatio"
            lbl_NativeHawaiian_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_ImpctRatio.TabIndex = 294

            ' Non-minority reference first, the P counts second.
            lbl_NativeHawaiian_ImpctRatio.Text = AAPFunctions.ImpactRatio(LabelNonMinority.Text, txt_NativeHawaiian_noofemployee.Text, LabelNonMinorityPromotion.Text, txt_NativeHawaiian_noofpromotion.Text)

            lbl_NativeHawaiian_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' The shared TextChanged handler. The first colour comes from Change_Color at the end.
            AddHandler lbl_NativeHawaiian_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged
            '
            'lbl_NativeHawaiian_StdDev
            '
            Dim lbl_NativeHawaiian_StdDev As New Label
            lbl_NativeHawaiian_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_StdDev.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (965, 155).
            lbl_NativeHawaiian_StdDev.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 9, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 6)
            lbl_NativeHawaiian_StdDev.Name = "lbl_NativeHawaiian_StdDev"
            lbl_NativeHawaiian_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_NativeHawaiian_StdDev.TabIndex = 295
            ' Totals, non-minority and P counts in the shared order.
            lbl_NativeHawaiian_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(txt_total_noofemployee.Text, LabelNonMinority.Text, txt_NativeHawaiian_noofemployee.Text, txt_total_promotion.Text, LabelNonMinorityPromotion.Text, txt_NativeHawaiian_noofpromotion.Text)
            lbl_NativeHawaiian_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_NativeHawaiian_FisherExactTest
            '
            Dim lbl_NativeHawaiian_FisherExactTest As Label = New Label
            lbl_NativeHawaiian_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_NativeHawaiian_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_NativeHawaiian_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_NativeHawaiian_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (965, 177).
            lbl_NativeHawaiian_FisherExactTest.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 9, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 7)
            lbl_NativeHawaiian_FisherExactTest.Name = "lbl_NativeHawaiian_FisherExactTest"
            lbl_NativeHawaiian_FisherExactTest.Size = New System.Drawing.Size(56, 18)

            lbl_NativeHawaiian_FisherExactTest.TabIndex = 400
            ' Reads lbl_NativeHawaiian_ImpctRatio and lbl_NativeHawaiian_StdDev, which are
            ' assigned above.
            lbl_NativeHawaiian_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_total_noofemployee.Text, LabelNonMinority.Text, txt_NativeHawaiian_noofemployee.Text, LabelNonMinorityPromotion.Text, txt_NativeHawaiian_noofpromotion.Text, lbl_NativeHawaiian_ImpctRatio.Text, lbl_NativeHawaiian_StdDev.Text, False)

            lbl_NativeHawaiian_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Native_promotionpercentage
            '
            Dim lbl_Native_promotionpercentage As New Label
            lbl_Native_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_promotionpercentage.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (1037, 67).
            lbl_Native_promotionpercentage.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 10, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 2)
            lbl_Native_promotionpercentage.Name = "lbl_Native_promotionpercentage"
            lbl_Native_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_Native_promotionpercentage.TabIndex = 285
            ' The N column uses the txt_AmericanIndian_* boxes and the lbl_Native_* labels. The P
            ' column uses the NativeHawaiian ones.
            lbl_Native_promotionpercentage.Text = AAPFunctions.Percentage(txt_total_noofemployee.Text, txt_AmericanIndian_noofemployee.Text)
            lbl_Native_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Native_Rt
            '
            Dim lbl_Native_Rt As New Label
            lbl_Native_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_Rt.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (1037, 89).
            lbl_Native_Rt.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 10, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 3)
            lbl_Native_Rt.Name = "lbl_Native_Rt"
            lbl_Native_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_Native_Rt.TabIndex = 289
            ' Reads the two txt_AmericanIndian boxes, the N column's inputs.
            lbl_Native_Rt.Text = AAPFunctions.RateofSubmission(txt_AmericanIndian_noofemployee.Text, txt_AmericanIndian_noofpromotion.Text)
            lbl_Native_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Native_ImpctRatio
            '
            Dim lbl_Native_ImpctRatio As New Label
            lbl_Native_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (1037, 133).
            lbl_Native_ImpctRatio.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 10, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 5)
            lbl_Native_ImpctRatio.Name = "lbl_Native_ImpctRatio"
            lbl_Native_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_Native_ImpctRatio.TabIndex = 294

            ' Non-minority reference first, the N counts second.
            lbl_Native_ImpctRatio.Text = AAPFunctions.ImpactRatio(LabelNonMinority.Text, txt_AmericanIndian_noofemployee.Text, LabelNonMinorityPromotion.Text, txt_AmericanIndian_noofpromotion.Text)

            lbl_Native_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' The shared TextChanged handler. The first colour comes from Change_Color at the end.
            AddHandler lbl_Native_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            '
            'lbl_Native_StdDev
            '
            Dim lbl_Native_StdDev As New Label
            lbl_Native_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_StdDev.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (1037, 155).
            lbl_Native_StdDev.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 10, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 6)
            lbl_Native_StdDev.Name = "lbl_Native_StdDev"
            lbl_Native_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_Native_StdDev.TabIndex = 295
            ' Totals, non-minority and N counts in the shared order.
            lbl_Native_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(txt_total_noofemployee.Text, LabelNonMinority.Text, txt_AmericanIndian_noofemployee.Text, txt_total_promotion.Text, LabelNonMinorityPromotion.Text, txt_AmericanIndian_noofpromotion.Text)
            lbl_Native_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_Native_FisherExactTest
            '
            Dim lbl_Native_FisherExactTest As Label = New Label
            lbl_Native_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_Native_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_Native_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_Native_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (1037, 177).
            lbl_Native_FisherExactTest.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 10, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 7)
            lbl_Native_FisherExactTest.Name = "lbl_Native_FisherExactTest"
            lbl_Native_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_Native_FisherExactTest.TabIndex = 400

            ' Reads lbl_Native_ImpctRatio and lbl_Native_StdDev, which are assigned above.
            lbl_Native_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_total_noofemployee.Text, LabelNonMinority.Text, txt_AmericanIndian_noofemployee.Text, LabelNonMinorityPromotion.Text, txt_AmericanIndian_noofpromotion.Text, lbl_Native_ImpctRatio.Text, lbl_Native_StdDev.Text, False)
            lbl_Native_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_TwoorMore_promotionpercentage
            '
            Dim lbl_TwoorMore_promotionpercentage As New Label
            lbl_TwoorMore_promotionpercentage.BackColor = System.Drawing.SystemColors.Control
            lbl_TwoorMore_promotionpercentage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_TwoorMore_promotionpercentage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_TwoorMore_promotionpercentage.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (1109, 67).
            lbl_TwoorMore_promotionpercentage.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 11, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 2)
            lbl_TwoorMore_promotionpercentage.Name = "lbl_TwoorMore_promotionpercentage"
            lbl_TwoorMore_promotionpercentage.Size = New System.Drawing.Size(56, 18)
            lbl_TwoorMore_promotionpercentage.TabIndex = 285
            ' Total candidates first, T candidates second.
            lbl_TwoorMore_promotionpercentage.Text = AAPFunctions.Percentage(txt_total_noofemployee.Text, txt_Two_more_races_noofemployee.Text)
            lbl_TwoorMore_promotionpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_TwoorMore_Rt
            '
            Dim lbl_TwoorMore_Rt As New Label
            lbl_TwoorMore_Rt.BackColor = System.Drawing.SystemColors.Control
            lbl_TwoorMore_Rt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_TwoorMore_Rt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_TwoorMore_Rt.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (1109, 89).
            lbl_TwoorMore_Rt.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 11, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 3)
            lbl_TwoorMore_Rt.Name = "lbl_TwoorMore_Rt"
            lbl_TwoorMore_Rt.Size = New System.Drawing.Size(56, 18)
            lbl_TwoorMore_Rt.TabIndex = 289
            ' T candidates then T promoted.
            lbl_TwoorMore_Rt.Text = AAPFunctions.RateofSubmission(txt_Two_more_races_noofemployee.Text, txt_Two_more_races_noofpromotion.Text)
            lbl_TwoorMore_Rt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            '
            'lbl_TwoorMore_ImpctRatio
            '
            Dim lbl_TwoorMore_ImpctRatio As New Label
            lbl_TwoorMore_ImpctRatio.BackColor = System.Drawing.SystemColors.Control
            lbl_TwoorMore_ImpctRatio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_TwoorMore_ImpctRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_TwoorMore_ImpctRatio.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (1109, 133).
            lbl_TwoorMore_ImpctRatio.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 11, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 5)

            lbl_TwoorMore_ImpctRatio.Name = "lbl_TwoorMore_ImpctRatio"
            lbl_TwoorMore_ImpctRatio.Size = New System.Drawing.Size(56, 18)
            lbl_TwoorMore_ImpctRatio.TabIndex = 294
            ' Non-minority reference first, T second.
            lbl_TwoorMore_ImpctRatio.Text = AAPFunctions.ImpactRatio(LabelNonMinority.Text, txt_Two_more_races_noofemployee.Text, LabelNonMinorityPromotion.Text, txt_Two_more_races_noofpromotion.Text)
            lbl_TwoorMore_ImpctRatio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' The shared TextChanged handler. The first colour comes from Change_Color at the end.
            AddHandler lbl_TwoorMore_ImpctRatio.TextChanged, AddressOf lbl_impact_ratio_TextChanged

            '
            'lbl_TwoorMore_StdDev
            '
            Dim lbl_TwoorMore_StdDev As New Label
            lbl_TwoorMore_StdDev.BackColor = System.Drawing.SystemColors.Control
            lbl_TwoorMore_StdDev.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_TwoorMore_StdDev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_TwoorMore_StdDev.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (1109, 155).
            lbl_TwoorMore_StdDev.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 11, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 6)
            lbl_TwoorMore_StdDev.Name = "lbl_TwoorMore_StdDev"
            lbl_TwoorMore_StdDev.Size = New System.Drawing.Size(56, 18)
            lbl_TwoorMore_StdDev.TabIndex = 295
            ' Totals, non-minority and T counts in the shared order.
            lbl_TwoorMore_StdDev.Text = AAPFunctions.TwoStandardDeviationTest(txt_total_noofemployee.Text, LabelNonMinority.Text, txt_Two_more_races_noofemployee.Text, txt_total_promotion.Text, LabelNonMinorityPromotion.Text, txt_Two_more_races_noofpromotion.Text)
            lbl_TwoorMore_StdDev.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lbl_TwoorMore_FisherExactTest
            '
            Dim lbl_TwoorMore_FisherExactTest As Label = New Label
            lbl_TwoorMore_FisherExactTest.BackColor = System.Drawing.SystemColors.Control
            lbl_TwoorMore_FisherExactTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl_TwoorMore_FisherExactTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lbl_TwoorMore_FisherExactTest.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' (1109, 177), the bottom-right result cell.
            lbl_TwoorMore_FisherExactTest.Location = New System.Drawing.Point(Wtotalpost + Wverticaldaat * 11, TableDiscriptionRow + TableDiscriptionPromotionPercentagerow * 7)
            lbl_TwoorMore_FisherExactTest.Name = "lbl_TwoorMore_FisherExactTest"
            lbl_TwoorMore_FisherExactTest.Size = New System.Drawing.Size(56, 18)
            lbl_TwoorMore_FisherExactTest.TabIndex = 400

            ' Reads lbl_TwoorMore_ImpctRatio and lbl_TwoorMore_StdDev, which are assigned above.
            lbl_TwoorMore_FisherExactTest.Text = AAPFunctions.FisherExactProbabilityTest(txt_total_noofemployee.Text, LabelNonMinority.Text, txt_Two_more_races_noofemployee.Text, LabelNonMinorityPromotion.Text, txt_Two_more_races_noofpromotion.Text, lbl_TwoorMore_ImpctRatio.Text, lbl_TwoorMore_StdDev.Text, False)
            lbl_TwoorMore_FisherExactTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'txt_Note
            '
            txt_Note.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_Note.Font = New System.Drawing.Font("Verdana", 6.75, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_Note.ForeColor = System.Drawing.Color.Blue
            ' (317, 199): it starts under the Total column, one pixel above its caption at 200.
            txt_Note.Location = New System.Drawing.Point(317, 199)

            ' The note is limited to 250 characters.
            txt_Note.MaxLength = 250
            txt_Note.Name = "txt_Note"
            ' 317 + 344 = 661, the right edge of the Minority boxes, so the note spans the Total
            ' through Minority columns.
            txt_Note.Size = New System.Drawing.Size(344, 18)
            ' TabIndex 10 places the note after the sex and minority inputs (0 to 5) and before
            ' the race boxes (31 and up) in the tab order.
            txt_Note.TabIndex = 10
            ' Cleared first so the box is empty if Notes is DBNull.
            txt_Note.Text = ""
            ' Notes is the only column tested for DBNull before it is shown. A null note is shown
            ' as an empty box.
            If Not IsDBNull(DRPromotionData.Item("Notes")) Then
                ' CStr converts the stored value. A non-string value is shown in its string form.
                txt_Note.Text = CStr(DRPromotionData.Item("Notes"))
            Else
                ' Writes an empty string back into the row, so later reads of Notes get a String
                ' rather than DBNull.
                DRPromotionData.Item("Notes") = ""
            End If

            ' Left alignment for free text, unlike the centred counts.
            txt_Note.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
            ' Attached after the note is loaded, so filling the box from the row does not raise
            ' TextChanged.
            AddHandler txt_Note.TextChanged, AddressOf txt_Note_TextChanged
            ' KeyDown and Enter are shared with the count boxes. The note gets no Leave handler,
            ' so leaving it does not call txt_Leave.
            AddHandler txt_Note.KeyDown, AddressOf txt_KeyDown
            AddHandler txt_Note.Enter, AddressOf txt_Enter
            '
            ' TabControlD
            '
            TabControlD.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            TabControlD.CanReorderTabs = True
            ' The strip colours are set explicitly here rather than taken from a shared scheme.
            TabControlD.ColorScheme.TabBackground = System.Drawing.Color.White
            TabControlD.ColorScheme.TabBackground2 = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(215, Byte), Integer))
            TabControlD.ColorScheme.TabBorder = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
            ' All the TabItem background and border colours in normal, hot and selected states are
            ' transparent, so the single header has no fill or border of its own. Only the
            ' selected text colour is set, to black.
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
            ' Makes the panel a child of the TabControl. Without this the panel would not be
            ' shown.
            TabControlD.Controls.Add(TabControlPanelRowD)
            ' Tab captions use a fixed 8.25-point font. The selected caption is the bold variant
            ' set just below.
            TabControlD.Font = New System.Drawing.Font("Verdana", 8.25, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            TabControlD.Name = "TabControlD"
            ' The TabControl's Text is the job group code. The caption the user sees is strName,
            ' set on TabItemRowD below.
            TabControlD.Text = DRPromotionData("JobGroupCode")
            TabControlD.SelectedTabFont = New System.Drawing.Font("Verdana", 8.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Index 0 is the only tab this control holds.
            TabControlD.SelectedTabIndex = 0
            ' Height 261 is the 25-pixel tab strip plus the 236-pixel panel placed at y 25.
            TabControlD.Size = New System.Drawing.Size(1186, 261)
            TabControlD.Style = CType(2, DevComponents.DotNetBar.eTabStripStyle)
            ' Fixed-width tab layout with a navigation box.
            TabControlD.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
            ' Adds the header. It is linked to the panel through AttachedControl further down.
            TabControlD.Tabs.Add(TabItemRowD)
            TabControlD.TabScrollAutoRepeat = True
            '
            ' TabControlPanelRowD
            '
            TabControlPanelRowD.Anchor = System.Windows.Forms.AnchorStyles.Top
            TabControlPanelRowD.AntiAlias = True
            ' Each control created above must be added here to appear. Adding them to the panel
            ' also places them under it for disposal.
            TabControlPanelRowD.Controls.Add(DataLabel)
            TabControlPanelRowD.Controls.Add(DataLabel_Empty)
            TabControlPanelRowD.Controls.Add(LabelWS)
            TabControlPanelRowD.Controls.Add(LabelBS)
            TabControlPanelRowD.Controls.Add(LabelAAS)
            TabControlPanelRowD.Controls.Add(LabelNoofEmpwhoCompeted)
            TabControlPanelRowD.Controls.Add(LabelNoofPromotions)
            TabControlPanelRowD.Controls.Add(LabelallGroups)
            TabControlPanelRowD.Controls.Add(lblprocessionpercentage)
            TabControlPanelRowD.Controls.Add(LabelMostFavored)
            TabControlPanelRowD.Controls.Add(LabelImpactRatio)
            TabControlPanelRowD.Controls.Add(LabelNumberofStandardDeviations)
            ' The input boxes and read-only count labels of the fixed columns.
            TabControlPanelRowD.Controls.Add(txt_total_noofemployee)
            TabControlPanelRowD.Controls.Add(meTotalMale)
            TabControlPanelRowD.Controls.Add(meTotalFemale)
            TabControlPanelRowD.Controls.Add(LabelNonMinority)
            TabControlPanelRowD.Controls.Add(meMinor)
            TabControlPanelRowD.Controls.Add(txt_total_promotion)
            TabControlPanelRowD.Controls.Add(meTotalMalePromotion)
            TabControlPanelRowD.Controls.Add(meTotalFeMalePromotion)
            TabControlPanelRowD.Controls.Add(LabelNonMinorityPromotion)
            TabControlPanelRowD.Controls.Add(meMinorityPromotion)
            ' The computed labels of the fixed columns follow their inputs.
            TabControlPanelRowD.Controls.Add(lblMalePercentageOfPromotionPool)
            TabControlPanelRowD.Controls.Add(lblFemalePercentageOfPromotionPool)
            TabControlPanelRowD.Controls.Add(lblNonMinorityPercentageOfPromotionPool)
            TabControlPanelRowD.Controls.Add(lblMinorityPercentageOfPromotionPool)
            TabControlPanelRowD.Controls.Add(lblRateofPromotion)
            TabControlPanelRowD.Controls.Add(lblMaleRateofPromotion)
            TabControlPanelRowD.Controls.Add(lblFemaleRateofPromotion)
            TabControlPanelRowD.Controls.Add(lblNonMinorityRateofPromotion)
            TabControlPanelRowD.Controls.Add(lblMinorityRateofPromotion)
            TabControlPanelRowD.Controls.Add(lblMostFavoredMaleFemale)
            TabControlPanelRowD.Controls.Add(lblMostFavoredWhitesMinorities)
            TabControlPanelRowD.Controls.Add(lblImpactRatio)
            TabControlPanelRowD.Controls.Add(LabelDiffrentMTypeImpactRatio)
            TabControlPanelRowD.Controls.Add(LabelTwoStandardDeviationTest)
            TabControlPanelRowD.Controls.Add(LabelMtype2TwoStandardDeviationTest)
            ' The Fisher and note row captions are added after the fixed result labels.
            TabControlPanelRowD.Controls.Add(LabelFisherExactTest)
            TabControlPanelRowD.Controls.Add(LabelJobGroupNote)
            ' Race captions, with W added first and the other six after the fixed Fisher labels.
            TabControlPanelRowD.Controls.Add(LabelWhites)
            TabControlPanelRowD.Controls.Add(LabelFemaleFisherExactTest)
            TabControlPanelRowD.Controls.Add(Label_Min_FisherExactTest)
            TabControlPanelRowD.Controls.Add(LabelBlacks)
            TabControlPanelRowD.Controls.Add(LabelHisp)
            TabControlPanelRowD.Controls.Add(LabelAsianPI)
            TabControlPanelRowD.Controls.Add(LabelNativeHawaiian)
            TabControlPanelRowD.Controls.Add(LabelNative)
            TabControlPanelRowD.Controls.Add(LabelTwoorMore)

            ' W column: the two read-only count labels.
            TabControlPanelRowD.Controls.Add(txt_Whites_noofemployee)
            TabControlPanelRowD.Controls.Add(txt_Whites_noofpromotion)

            TabControlPanelRowD.Controls.Add(txt_Whites_promotionpercentage)
            ' The spanning most-favored label is added with the W column, although it covers every
            ' race column.
            TabControlPanelRowD.Controls.Add(lbl_MostFavored_BHAPNT)

            ' W column results: rate, impact ratio, standard deviation and Fisher.
            TabControlPanelRowD.Controls.Add(txt_Whites_Rt)
            TabControlPanelRowD.Controls.Add(lbl_Whites_ImpctRatio)
            TabControlPanelRowD.Controls.Add(lbl_Whites_StdDev)
            TabControlPanelRowD.Controls.Add(lbl_Whites_FisherExactTest)

            ' B column inputs, then its five result labels.
            TabControlPanelRowD.Controls.Add(txt_Black_noofemployee)
            TabControlPanelRowD.Controls.Add(txt_Black_noofpromotion)

            TabControlPanelRowD.Controls.Add(lbl_Blacks_promotionpercentage)
            TabControlPanelRowD.Controls.Add(lbl_Blacks_Rt)
            TabControlPanelRowD.Controls.Add(lbl_Blacks_ImpctRatio)
            TabControlPanelRowD.Controls.Add(lbl_Blacks_StdDev)
            TabControlPanelRowD.Controls.Add(lbl_Blacks_FisherExactTest)

            ' H column inputs and results.
            TabControlPanelRowD.Controls.Add(txt_Hispano_noofemployee)
            TabControlPanelRowD.Controls.Add(txt_Hispano_noofpromotion)
            TabControlPanelRowD.Controls.Add(lbl_Hisp_promotionpercentage)
            TabControlPanelRowD.Controls.Add(lbl_Hisp_Rt)
            TabControlPanelRowD.Controls.Add(lbl_Hisp_ImpctRatio)
            TabControlPanelRowD.Controls.Add(lbl_Hisp_StdDev)
            TabControlPanelRowD.Controls.Add(lbl_Hisp_FisherExactTest)

            ' A column inputs and results.
            TabControlPanelRowD.Controls.Add(txt_Asian_noofemployee)
            TabControlPanelRowD.Controls.Add(txt_Asian_noofpromotion)

            TabControlPanelRowD.Controls.Add(lbl_AsianPI_promotionpercentage)
            TabControlPanelRowD.Controls.Add(lbl_AsianPI_Rt)
            TabControlPanelRowD.Controls.Add(lbl_AsianPI_ImpctRatio)
            TabControlPanelRowD.Controls.Add(lbl_AsianPI_StdDev)
            TabControlPanelRowD.Controls.Add(lbl_AsianPI_FisherExactTest)

            ' P column, the NativeHawaiian boxes and labels.
            TabControlPanelRowD.Controls.Add(txt_NativeHawaiian_noofemployee)
            TabControlPanelRowD.Controls.Add(txt_NativeHawaiian_noofpromotion)

            TabControlPanelRowD.Controls.Add(lbl_NativeHawaiian_promotionpercentage)
            TabControlPanelRowD.Controls.Add(lbl_NativeHawaiian_Rt)
            TabControlPanelRowD.Controls.Add(lbl_NativeHawaiian_ImpctRatio)
            TabControlPanelRowD.Controls.Add(lbl_NativeHawaiian_StdDev)
            TabControlPanelRowD.Controls.Add(lbl_NativeHawaiian_FisherExactTest)

            ' N column, the AmericanIndian boxes and lbl_Native labels.
            TabControlPanelRowD.Controls.Add(txt_AmericanIndian_noofemployee)
            TabControlPanelRowD.Controls.Add(txt_AmericanIndian_noofpromotion)

            TabControlPanelRowD.Controls.Add(lbl_Native_promotionpercentage)
            TabControlPanelRowD.Controls.Add(lbl_Native_Rt)
            TabControlPanelRowD.Controls.Add(lbl_Native_ImpctRatio)
            TabControlPanelRowD.Controls.Add(lbl_Native_StdDev)
            TabControlPanelRowD.Controls.Add(lbl_Native_FisherExactTest)

            ' T column inputs and results.
            TabControlPanelRowD.Controls.Add(txt_Two_more_races_noofemployee)
            TabControlPanelRowD.Controls.Add(txt_Two_more_races_noofpromotion)

            TabControlPanelRowD.Controls.Add(lbl_TwoorMore_promotionpercentage)
            TabControlPanelRowD.Controls.Add(lbl_TwoorMore_Rt)
            TabControlPanelRowD.Controls.Add(lbl_TwoorMore_ImpctRatio)
            TabControlPanelRowD.Controls.Add(lbl_TwoorMore_StdDev)
            TabControlPanelRowD.Controls.Add(lbl_TwoorMore_FisherExactTest)

            ' The note box, the last control added.
            TabControlPanelRowD.Controls.Add(txt_Note)

            ' One pixel of padding on each side inside the panel.
            TabControlPanelRowD.DockPadding.All = 1
            ' The panel starts below the 25-pixel tab strip, and 25 + 236 = 261 matches the
            ' TabControl height.
            TabControlPanelRowD.Location = New System.Drawing.Point(0, 25)
            TabControlPanelRowD.Name = "TabControlPanelD"
            ' The same width, 1186, as TabControlD, so the panel fills the control horizontally.
            TabControlPanelRowD.Size = New System.Drawing.Size(1186, 236)
            TabControlPanelRowD.Style.Alignment = System.Drawing.StringAlignment.Center
            ' The background is drawn as a gradient from BackColor1 to BackColor2.
            TabControlPanelRowD.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
            TabControlPanelRowD.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(238, Byte), Integer))
            TabControlPanelRowD.Style.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.Tile
            TabControlPanelRowD.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            TabControlPanelRowD.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
            ' Border on the left, right and bottom only. The top edge meets the tab strip.
            TabControlPanelRowD.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
            TabControlPanelRowD.Style.ForeColor.ColorSchemePart = CType(36, DevComponents.DotNetBar.eColorSchemePart)
            ' An angle of 90 makes the gradient run vertically.
            TabControlPanelRowD.Style.GradientAngle = 90
            TabControlPanelRowD.StyleMouseDown.Alignment = System.Drawing.StringAlignment.Center
            TabControlPanelRowD.StyleMouseDown.ForeColor.ColorSchemePart = CType(33, DevComponents.DotNetBar.eColorSchemePart)
            TabControlPanelRowD.StyleMouseOver.Alignment = System.Drawing.StringAlignment.Center
            TabControlPanelRowD.StyleMouseOver.ForeColor.ColorSchemePart = CType(29, DevComponents.DotNetBar.eColorSchemePart)
            ' The panel and the tab item reference each other; AttachedControl is set on the item
            ' further down. Both links are needed for the item to show this panel.
            TabControlPanelRowD.TabItem = TabItemRowD
            ' Tabs are stacked vertically. The new one starts at the bottom edge of the last
            ' control already in pnlMain, one pixel higher so the borders overlap. For example, a
            ' previous tab at Top 0 with Height 261 places this one at y 260. When pnlMain is
            ' empty the tab goes to the top, at (10, 0).
            If pnlMain.Controls.Count > 0 Then
                ' Controls.Add appends, so the last entry is the most recently added control. When
                ' pnlMain holds only these tabs, that is the previous job group's tab.
                Dim TempCount As Control = pnlMain.Controls(pnlMain.Controls.Count - 1)
                ' X stays at 10 for every tab. With three tabs of height 261, the first is at y 0,
                ' the second at 260 and the third at 260 + 261 - 1 = 520.
                TabControlD.Location = New System.Drawing.Point(10, TempCount.Top + TempCount.Height - 1)
            Else
                ' The first tab goes to the top of pnlMain.
                TabControlD.Location = New System.Drawing.Point(10, 0)
            End If
            ' Set after the header is in Tabs and after the panel's TabItem is set, which
            ' completes the two-way link.
            TabItemRowD.AttachedControl = TabControlPanelRowD
            ' The item name is built from the job group code, so each job group's item gets its
            ' own name.
            TabItemRowD.Name = "TabItemD" + DRPromotionData("JobGroupCode")
            ' Initialization passes the job group code, " - ", and the formatted job group name,
            ' so the caption reads like "code - name".
            TabItemRowD.Text = strName
            ' Must come after the location is computed from pnlMain's last control; adding first
            ' would make this tab its own reference.
            pnlMain.Controls.Add(TabControlD)

            ' Closes the BeginInit on TabControlD. The properties, tab and panel set in between
            ' are applied as one initialisation before the recalculation calls that follow.
            CType(TabControlD, System.ComponentModel.ISupportInitialize).EndInit()
            ' Calls the shared Leave handler once by hand, with the total-candidates box as
            ' sender. This happens after EndInit and after every control is on the panel, so the
            ' handler sees the complete tab with the loaded values.
            txt_Leave(txt_total_noofemployee, New EventArgs)
            ' The TextChanged handlers were attached after each ratio label received its first
            ' Text, so that first value never raised the event. These direct calls apply the
            ' initial colouring instead.
            Change_Color(lblImpactRatio)
            ' Initial colour for the non-minority/minority summary ratio.
            Change_Color(LabelDiffrentMTypeImpactRatio)
            ' The six race ratios from B to T each get their initial colour in the same way.
            Change_Color(lbl_Blacks_ImpctRatio)
            Change_Color(lbl_Hisp_ImpctRatio)
            Change_Color(lbl_AsianPI_ImpctRatio)
            Change_Color(lbl_NativeHawaiian_ImpctRatio)
            Change_Color(lbl_Native_ImpctRatio)
            Change_Color(lbl_TwoorMore_ImpctRatio)

            ' Success path. If an exception is thrown in txt_Leave or Change_Color, the tab is
            ' already on pnlMain, yet the caller gets Nothing.
            Return TabControlD
        Catch ex As Exception
            ' The exception object carries the details; the message text is empty.
            log.Error("", ex)
            ' Shown for any failure during the build. Execution then falls out of the function,
            ' which returns Nothing.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try
        ' The success path returns inside the Try, so this exit trace is written only after the
        ' Catch has handled an exception.
        log.Debug("<<")
    End Function
End Class
