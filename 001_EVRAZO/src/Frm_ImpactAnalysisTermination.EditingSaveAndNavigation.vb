' Recalculates an impact-analysis termination grid one job group at a time, saves it, and moves
' between wizard forms. When a numeric box loses focus, txt_Leave finds the job group's row in
' DSTerminations by the grandparent control's text. It reads sibling controls by fixed position in
' the parent's Controls collection, writes derived totals, runs the Calculate_* routines and
' Update_row, then fills the Fisher test cells. SaveData writes table 0 back and clears
' impact_Termination, the flag both navigation handlers check before offering to save. The toolbar
' handler picks Save, Import, Report or Close by item name, and Change_Color colours labels from
' their numeric text.
Imports EVRAZO.FUNCTIONS
Imports System.Threading
Imports Microsoft.Office.Interop
Imports System.IO
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports EVRAZO.REPORTS
Imports EVRAZO.ENCRYPTION
Imports DevComponents.DotNetBar

Partial Public Class Frm_ImpactAnalysisTermination
    Inherits MDIChild
    ''' <summary>
    ''' Label text that Change_Color treats as having no value: it is never parsed and is always
    ''' shown in black.
    ''' </summary>
    Const strNaN As String = "N/A"


    ''' <summary>
    ''' Leave handler for the numeric text boxes of one job group panel; it has no Handles clause.
    ''' Every failure inside, including a missing row or non-numeric sibling text, is only logged by
    ''' the Catch, so controls keep whatever was written up to the failing step.
    ''' </summary>
    Private Sub txt_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        log.Debug(">>")
        Try
            ' The grandparent's Text is the job group code, and quotes are doubled so a code
            ' containing an apostrophe still forms a valid filter expression. Taking (0) assumes a
            ' match; with none, the indexing throws and the Catch only logs it.
            DRTerminations = DSTerminations.Tables(0).Select("JobGroupCode = '" & Replace(CType(sender, TextBox).Parent.Parent.Text, "'", "''") & "'", "")(0)
            With CType(sender, TextBox)

                ' An emptied box is refilled from the row column whose name equals the text box's
                ' Name, so each box's Name must match a column of table 0.
                If .TextLength = 0 Then
                    .Text = DRTerminations(.Name)
                End If
                If IsNumeric(.Text) Then
                    ' Siblings are found by position, not by name: the indices depend on the order
                    ' of the parent's Controls collection, so adding, removing or reordering
                    ' controls in the panel moves every mapping below. Positions 34, 35 and 38 to
                    ' 44 are not read.
                    Dim Total_PriorYear_Result As Control = .Parent.Controls(11)
                    Dim Total_CurrentYear_Result As Control = .Parent.Controls(12)
                    Dim Total_Termination As Control = .Parent.Controls(13)
                    Dim E_Total As Control = .Parent.Controls(14)
                    Dim Total_PromAppoint As Control = .Parent.Controls(15)
                    Dim Total_PriorYear_Result_Male As Control = .Parent.Controls(16)

                    Dim Total_CurrentYear_Result_Male As Control = .Parent.Controls(17)
                    Dim Termination_Male As Control = .Parent.Controls(18)
                    Dim E_Male As Control = .Parent.Controls(19)
                    Dim PromAppoint_Male As Control = .Parent.Controls(20)
                    Dim Total_PriorYear_Result_Female As Control = .Parent.Controls(21)

                    Dim Total_CurrentYear_Result_Female As Control = .Parent.Controls(22)
                    Dim Termination_Female As Control = .Parent.Controls(23)
                    Dim E_Female As Control = .Parent.Controls(24)
                    Dim PromAppoint_Female As Control = .Parent.Controls(25)

                    Dim Total_PriorYear_Result_NonMinorities As Control = .Parent.Controls(26)
                    Dim Total_CurrentYear_Result_NonMinorities As Control = .Parent.Controls(27)
                    Dim Termination_NonMinorities As Control = .Parent.Controls(28)
                    Dim E_NonMinorities As Control = .Parent.Controls(29)
                    Dim PromAppoint_NonMinorities As Control = .Parent.Controls(30)

                    Dim Total_PriorYear_Result_Minorities As Control = .Parent.Controls(31)
                    Dim Total_CurrentYear_Result_Minorities As Control = .Parent.Controls(32)
                    Dim Termination_Minorities As Control = .Parent.Controls(33)
                    Dim E_Minorities As Control = .Parent.Controls(36)
                    Dim PromAppoint_Minorities As Control = .Parent.Controls(37)

                    Dim RRaceWhite As Control = .Parent.Controls(45)
                    Dim RRaceBlack As Control = .Parent.Controls(52)
                    Dim RRaceAS As Control = .Parent.Controls(59)
                    Dim RRaceAI As Control = .Parent.Controls(66)
                    Dim RRaceHS As Control = .Parent.Controls(73)
                    Dim RRaceTmr As Control = .Parent.Controls(80)

                    Dim RPrnTotal_PriorYear_Result As Control = .Parent.Controls(46)
                    Dim RPrnTotal_CurrentYear_Result As Control = .Parent.Controls(53)
                    Dim RPrnTermination As Control = .Parent.Controls(60)
                    Dim RPrnPromAppoint As Control = .Parent.Controls(67)
                    Dim RPrnOrganizational As Control = .Parent.Controls(74)
                    Dim RPrnJobGroup As Control = .Parent.Controls(81)

                    Dim Q4Row1 As Control = .Parent.Controls(47)
                    Dim Q4Row2 As Control = .Parent.Controls(54)
                    Dim Q4Row3 As Control = .Parent.Controls(61)
                    Dim Q4Row4 As Control = .Parent.Controls(68)
                    Dim Q4Row5 As Control = .Parent.Controls(75)
                    Dim Q4Row6 As Control = .Parent.Controls(82)

                    Dim Q5Row1 As Control = .Parent.Controls(48)
                    Dim Q5Row2 As Control = .Parent.Controls(55)
                    Dim Q5Row3 As Control = .Parent.Controls(62)
                    Dim Q5Row4 As Control = .Parent.Controls(69)
                    Dim Q5Row5 As Control = .Parent.Controls(76)
                    Dim Q5Row6 As Control = .Parent.Controls(83)

                    Dim SDLastYearTotal As Control = .Parent.Controls(49)
                    Dim SDLastYearMale As Control = .Parent.Controls(56)
                    Dim SDLastYearFemale As Control = .Parent.Controls(63)
                    Dim SDLastYearNonMinorities As Control = .Parent.Controls(70)
                    Dim SDLastYearMinority As Control = .Parent.Controls(77)
                    Dim SDLastYearJobGroup As Control = .Parent.Controls(84)

                    Dim SDCurrentYearTotal As Control = .Parent.Controls(50)
                    Dim SDCurrentYearMale As Control = .Parent.Controls(57)
                    Dim SDCurrentYearFemale As Control = .Parent.Controls(64)
                    Dim SDCurrentYearNonMinorities As Control = .Parent.Controls(71)
                    Dim SDCurrentYearMinority As Control = .Parent.Controls(78)
                    Dim SDCurrentYearJobGroup As Control = .Parent.Controls(85)

                    Dim PFisherTotal As Control = .Parent.Controls(51)
                    Dim PFisherMale As Control = .Parent.Controls(58)
                    Dim PFisherFemale As Control = .Parent.Controls(65)
                    Dim PFisherNonMinorities As Control = .Parent.Controls(72)
                    Dim PFisherMinorities As Control = .Parent.Controls(79)
                    Dim PFisherJobGroup As Control = .Parent.Controls(86)

                    ' Derived cells are written before the Calculate_* calls because those
                    ' routines receive these controls and see their new text. Example: prior 50
                    ' and terminations 5 give 45; race cells 3, 2, 0, 1, 0, 0 sum to 6, and
                    ' E_Total becomes 50 - 6 = 44. CDbl on an empty or non-numeric sibling throws
                    ' and stops the recalculation here.
                    Total_CurrentYear_Result.Text = CDbl(Total_PriorYear_Result.Text) - CDbl(Total_Termination.Text)
                    Total_PromAppoint.Text = CDbl(RRaceWhite.Text) + CDbl(RRaceBlack.Text) + CDbl(RRaceAS.Text) _
                                   + CDbl(RRaceAI.Text) + CDbl(RRaceHS.Text) + CDbl(RRaceTmr.Text)
                    E_Total.Text = CDbl(Total_PriorYear_Result.Text) - CDbl(Total_PromAppoint.Text)

                    ' Same pattern for the male row, except PromAppoint_Male is the sum of the six
                    ' RPrn cells rather than of the race cells.
                    Total_CurrentYear_Result_Male.Text = CDbl(Total_PriorYear_Result_Male.Text) - CDbl(Termination_Male.Text)
                    PromAppoint_Male.Text = CDbl(RPrnTotal_PriorYear_Result.Text) + CDbl(RPrnTotal_CurrentYear_Result.Text) _
                                  + CDbl(RPrnTermination.Text) + CDbl(RPrnPromAppoint.Text) _
                                  + CDbl(RPrnOrganizational.Text) + CDbl(RPrnJobGroup.Text)
                    E_Male.Text = CDbl(Total_PriorYear_Result_Male.Text) - CDbl(PromAppoint_Male.Text)

                    ' Each of the four routines sees the values written above, and they run before
                    ' Update_row and the Fisher calls; moving a call earlier would hand it stale
                    ' text.
                    Calculate_Percentage_of_Termition_Pool(Total_PriorYear_Result, Total_CurrentYear_Result, Total_Termination, E_Total, Total_PromAppoint, _
                                                           Total_PriorYear_Result_Male, Total_PriorYear_Result_Female, Total_CurrentYear_Result_Female, Termination_Female, E_Female, _
                                                           Q4Row1, Q4Row2, Q4Row3, Q4Row4, Q4Row5, Q4Row6, _
                                                           RRaceWhite, RRaceBlack, RRaceAS, RRaceAI, RRaceHS, RRaceTmr)


                    Clalculate_Rate_OF_Termination(Total_PriorYear_Result, Total_CurrentYear_Result, Total_Termination, E_Total, Total_PromAppoint, _
                    Total_PriorYear_Result_Male, Total_CurrentYear_Result_Male, Termination_Male, E_Male, PromAppoint_Male, _
                    PromAppoint_Female, Total_PriorYear_Result_NonMinorities, Total_CurrentYear_Result_NonMinorities, Termination_NonMinorities, E_NonMinorities, _
                    RRaceWhite, RPrnTotal_PriorYear_Result, Q5Row1, RRaceBlack, RPrnTotal_CurrentYear_Result, Q5Row2, _
                    RRaceAS, RPrnTermination, Q5Row3, RRaceAI, RPrnPromAppoint, Q5Row4, _
                    RRaceHS, RPrnOrganizational, Q5Row5, RRaceTmr, RPrnJobGroup, Q5Row6)

                    Calculate_Four_By_Five_Ratio(PromAppoint_NonMinorities, Total_PriorYear_Result_Minorities, Total_CurrentYear_Result, Total_Termination, E_Total, Total_PromAppoint, _
                    Total_CurrentYear_Result_Male, Termination_Male, E_Male, PromAppoint_Male, _
                    RRaceWhite, RRaceBlack, RRaceAS, RRaceAI, RRaceHS, RRaceTmr, _
                    RPrnTotal_PriorYear_Result, RPrnTotal_CurrentYear_Result, RPrnTermination, RPrnPromAppoint, RPrnOrganizational, RPrnJobGroup, _
                    SDLastYearTotal, SDLastYearMale, SDLastYearFemale, SDLastYearNonMinorities, SDLastYearMinority, SDLastYearJobGroup)

                    Calculate_Standard_deviation(Total_PriorYear_Result, Total_CurrentYear_Result, Total_Termination, E_Total, Total_PromAppoint, _
                    Total_PriorYear_Result_Male, Total_CurrentYear_Result_Male, Termination_Male, E_Male, PromAppoint_Male, _
                    Total_CurrentYear_Result_Minorities, Termination_Minorities, _
                    RRaceWhite, RPrnTotal_PriorYear_Result, SDCurrentYearTotal, _
                    RRaceBlack, RPrnTotal_CurrentYear_Result, SDCurrentYearMale, _
                    RRaceAS, RPrnTermination, SDCurrentYearFemale, _
                    RRaceAI, RPrnPromAppoint, SDCurrentYearNonMinorities, _
                    RRaceHS, RPrnOrganizational, SDCurrentYearMinority, _
                    RRaceTmr, RPrnJobGroup, SDCurrentYearJobGroup)

                    ' The first argument is the same job group key used for the Select above,
                    ' tying the recalculated controls back to that group.
                    Update_row(CType(sender, TextBox).Parent.Parent.Text, Total_PriorYear_Result, Total_CurrentYear_Result, Total_Termination, E_Total, Total_PromAppoint, _
                    Total_PriorYear_Result_Male, Total_CurrentYear_Result_Male, Termination_Male, E_Male, PromAppoint_Male, _
                    Total_PriorYear_Result_Female, Total_CurrentYear_Result_Female, Termination_Female, E_Female, PromAppoint_Female, _
                    Total_PriorYear_Result_NonMinorities, Total_CurrentYear_Result_NonMinorities, Termination_NonMinorities, E_NonMinorities, PromAppoint_NonMinorities, _
                    Total_PriorYear_Result_Minorities, Total_CurrentYear_Result_Minorities, Termination_Minorities, _
                    RRaceWhite, RRaceBlack, RRaceAS, RRaceAI, RRaceHS, RRaceTmr, _
                    RPrnTotal_PriorYear_Result, RPrnTotal_CurrentYear_Result, RPrnTermination, RPrnPromAppoint, RPrnOrganizational, RPrnJobGroup)

                    ' Each Fisher result is computed from six texts as they stand after the calls
                    ' above. The six PFisher lines share the first, second and fourth arguments
                    ' and vary only the race cell, the RPrn cell and the SDLastYear cell of their
                    ' row.
                    E_Minorities.Text = AAPFunctions.FisherExactProbabilityTestTermination(Total_PriorYear_Result.Text, Total_CurrentYear_Result.Text, Total_Termination.Text, Total_CurrentYear_Result_Male.Text, Termination_Male.Text, PromAppoint_NonMinorities.Text)
                    PromAppoint_Minorities.Text = AAPFunctions.FisherExactProbabilityTestTermination(Total_PriorYear_Result.Text, E_Total.Text, Total_PromAppoint.Text, E_Male.Text, PromAppoint_Male.Text, Total_PriorYear_Result_Minorities.Text)
                    PFisherTotal.Text = AAPFunctions.FisherExactProbabilityTestTermination(Total_PriorYear_Result.Text, E_Total.Text, RRaceWhite.Text, E_Male.Text, RPrnTotal_PriorYear_Result.Text, SDLastYearTotal.Text)
                    PFisherMale.Text = AAPFunctions.FisherExactProbabilityTestTermination(Total_PriorYear_Result.Text, E_Total.Text, RRaceBlack.Text, E_Male.Text, RPrnTotal_CurrentYear_Result.Text, SDLastYearMale.Text)
                    PFisherFemale.Text = AAPFunctions.FisherExactProbabilityTestTermination(Total_PriorYear_Result.Text, E_Total.Text, RRaceAS.Text, E_Male.Text, RPrnTermination.Text, SDLastYearFemale.Text)
                    PFisherNonMinorities.Text = AAPFunctions.FisherExactProbabilityTestTermination(Total_PriorYear_Result.Text, E_Total.Text, RRaceAI.Text, E_Male.Text, RPrnPromAppoint.Text, SDLastYearNonMinorities.Text)
                    PFisherMinorities.Text = AAPFunctions.FisherExactProbabilityTestTermination(Total_PriorYear_Result.Text, E_Total.Text, RRaceHS.Text, E_Male.Text, RPrnOrganizational.Text, SDLastYearMinority.Text)
                    PFisherJobGroup.Text = AAPFunctions.FisherExactProbabilityTestTermination(Total_PriorYear_Result.Text, E_Total.Text, RRaceTmr.Text, E_Male.Text, RPrnJobGroup.Text, SDLastYearJobGroup.Text)

                Else
                    ' Rejected input: the message is shown, focus returns to the box, and the
                    ' stored row value is put back and selected so the user can type over it.
                    MsgBox("This field must have a numeric value")
                    .Focus()
                    .Text = DRTerminations(.Name)
                    .SelectAll()
                End If
            End With
        Catch ex As Exception
            log.Error("", ex)
        End Try

        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Persists table 0 through ITerminationYearDataConnection and then clears the change flag. It
    ''' has no Try of its own, so if the update fails, impact_Termination stays set and the
    ''' exception reaches the caller.
    ''' </summary>
    Private Sub SaveData()
        log.Debug(">>")
        ITerminationYearDataConnection.UPDATE_DATASET(DSTerminations.Tables(0))
        impact_Termination = False

        ' Runs only after the update succeeded, since an exception above skips it.
        AAPFunctions.UpadateFirstRowtblImpactAnalysisPromotions()
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Picks the action from the clicked item's Name; names not tested here fall through and do
    ''' nothing. Errors from any branch, SaveData included, end in the Catch below.
    ''' </summary>
    Private Sub DotNetBarManager1_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")
        Try
            Dim TButton As DevComponents.DotNetBar.BaseItem = CType(sender, DevComponents.DotNetBar.BaseItem)
            If TButton.Name = "btn_Save" Then
                SaveData()

            ElseIf TButton.Name = "btn_Import" Then
                frmImportTermination = New frmImportImpactAnalysisForHiring
                frmImportTermination.Owner = Me
                frmImportTermination.Text = "Import No. of Terminations"
                ' The import routine is handed to the dialog as a ThreadStart. ShowDialog blocks,
                ' so bImported is read only after the dialog has closed.
                frmImportTermination.ImportProc = New ThreadStart(AddressOf ImportImpactAnalysisTermination)
                frmImportTermination.ShowDialog()
                If frmImportTermination.bImported = True Then
                    ' After a successful import, a fresh instance of this form is opened in the
                    ' same MDI parent and this one is closed, rather than updating the current
                    ' controls in place. MdiParent is read before Me.Close.
                    Dim tfrm As New Frm_ImpactAnalysisTermination
                    tfrm.MdiParent = Me.MdiParent
                    Me.Close()
                    tfrm.Show()
                End If
                ' The dialog is disposed and the field cleared whether or not anything was
                ' imported.
                frmImportTermination.Dispose()
                frmImportTermination = Nothing

            ElseIf TButton.Name = "btn_Report" Then
                ' The report form is only opened when blank.gif exists in the images folder under
                ' the startup path; otherwise the user is told to restart.
                If System.IO.File.Exists(Application.StartupPath + "\\" + "images\\blank.gif") Then
                    Dim Frm_Report_ImpactAnalysisHiring As New Frm_Report_ImpactAnalysisTermination
                    Frm_Report_ImpactAnalysisHiring.MdiParent = Me.MdiParent
                    Frm_Report_ImpactAnalysisHiring.Show()
                Else
                    MsgBox("File '" + Application.StartupPath + "\images\blank.gif' does not exist at its original location. Please restart application.")
                End If

            ElseIf TButton.Name = "btn_Close" Then
                Me.Close()
            End If
        Catch ex As Exception
            log.Error("", ex)
            Dim msg As String = ex.Message
            ' Only errors whose message matches a Crystal Reports engine failure get the install
            ' prompt. Any other error is shown with its message.
            If AAP_Functions.CrystalReportesEngineMessageError(msg) = True Then
                MsgBox(AAP_Functions.PleaseInstallTheCrystalReports)
            Else
                MsgBox(msg)
            End If
        End Try
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Focusing PictureBox5 takes focus from a text box being edited, so its Leave event fires
    ''' before the toolbar item acts.
    ''' </summary>
    Private Sub DotNetBarManager1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DotNetBarManager1.MouseDown
        PictureBox5.Focus()
    End Sub

    ''' <summary>
    ''' Colours a label red when its value is below 80, and black otherwise or when it reads N/A. It
    ''' has no Return, so callers get Nothing.
    ''' </summary>
    Public Function Change_Color(ByVal Sender As Label) As Object
        log.Debug(">>")
        Dim I As Double
        If Sender.Text <> strNaN Then
            ' A "%" after the first character means only the part before it is parsed: "75.5%"
            ' gives position 4, Mid takes "75.5", and 75.5 < 80 turns the label red, while "80%"
            ' stays black. A leading "%" gives position 0 and the whole text goes to CDbl, which
            ' throws, as does any text that is neither N/A nor numeric; nothing here or in
            ' Change_Color_TextChanged catches it.
            Dim ipos As Short = Sender.Text.IndexOf("%")
            If ipos > 0 Then
                I = CDbl(Mid(Sender.Text, 1, ipos))
            Else
                I = CDbl(Sender.Text)
            End If
            If I < 80 Then
                Sender.ForeColor = Color.Red
            Else
                Sender.ForeColor = Color.Black
            End If
        Else
            Sender.ForeColor = Color.Black
        End If
        log.Debug("<<")
    End Function


    ''' <summary>
    ''' Back navigation. Focus moves first so a pending edit's Leave runs before the change flag is
    ''' checked. Answering No moves on without calling SaveData, and the new form takes this form's
    ''' MDI parent before this one closes.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        log.Debug(">>")
        PictureBox4.Focus()
        If impact_Termination = True Then
            If MsgBox("You have made changes to your AAP. Do you want to save them?", MsgBoxStyle.YesNo, "EVRAZO") = MsgBoxResult.Yes Then
                SaveData()
            End If
        End If
        Dim tfrm As Frm_ImpactAnalysisPromotionStep8
        tfrm = New Frm_ImpactAnalysisPromotionStep8
        tfrm.MdiParent = Me.MdiParent
        Me.Close()
        tfrm.Show()
        log.Debug("<<")
    End Sub

    Private Sub PictureBox5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        log.Debug(">>")
        PictureBox5.Focus()
        If impact_Termination = True Then
            If MsgBox("You have made changes to your AAP. Do you want to save them?", MsgBoxStyle.YesNo, "EVRAZO") = MsgBoxResult.Yes Then
                SaveData()
            End If
        End If
        ' The check only warns. Rows are compared on five pairs, one message is shown for the
        ' first offending row (Exit For), and navigation continues either way. Example:
        ' Terminated_Males 6 against Termination_Job_Male_Employee 5 triggers it. Or does not
        ' short-circuit, so all five comparisons run for each row checked.
        If DSTerminations Is Nothing = False Then
            If DSTerminations.Tables.Count > 0 Then
                For Each dr As DataRow In DSTerminations.Tables(0).Rows
                    If dr("Terminated_Total") > dr("Termination_Job_Total_Employee") _
                    Or dr("Terminated_Males") > dr("Termination_Job_Male_Employee") _
                    Or dr("Terminated_Female") > dr("Termination_Job_Female_Employee") _
                    Or dr("Terminated_NonMinorities") > dr("Termination_Job_NonMinorities_Employee") _
                    Or dr("Terminated_Minorities") > dr("Termination_Job_Minorities_Employee") Then
                        MsgBox("Please double check your data. For each job group, row 2 cannot be greater than row 1.")
                        Exit For
                    End If
                Next
            End If
        End If
        Dim tfrm As Frm_ActionOrientedPrograms
        tfrm = New Frm_ActionOrientedPrograms
        tfrm.MdiParent = Me.MdiParent
        Me.Close()
        tfrm.Show()
        log.Debug("<<")
    End Sub


    ''' <summary>
    ''' TextChanged handler with no Handles clause; sender must be a Label, otherwise CType throws.
    ''' </summary>
    Private Sub Change_Color_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Change_Color(CType(sender, Label))
    End Sub
End Class
