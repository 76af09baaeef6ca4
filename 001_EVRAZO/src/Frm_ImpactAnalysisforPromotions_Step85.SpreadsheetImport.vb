' Imports a spreadsheet of employees or of promotions, chosen on the import form, and writes
' per-job-group counts into the impact analysis for promotions. The import form supplies the job
' group mapping grid, the sheet, and the race, gender and job group columns. The sheet is loaded
' into a DataTable, checked as a whole for missing race, gender or job group values, then counted
' per mapped job group with DataTable.Select filters. bPromotion decides which side the sheet
' fills: promotion counts when set, employee counts otherwise. The other side is read back from
' the stored job group record, so both arrays reach CalculateJGAnalysisForPromotion and the insert
' or update call together.
Imports EVRAZO.FUNCTIONS
Imports EVRAZO.REGISTRY
Imports EVRAZO.REPORTS
Imports log4net
Imports System.IO
Imports Jet.OleDb
Imports System.Data.Sql

Partial Public Class Frm_ImpactAnalysisforPromotions_Step85
    Inherits EVRAZO.MDIChild

    ''' <summary>
    ''' Runs one pass over every row of the mapping grid, so each job group, mapped or not, is
    ''' written once. Any Exit Sub inside the Try still passes through Finally, which closes the
    ''' progress form and turns the cross-thread check back on.
    ''' </summary>
    Private Sub ImportImpactAnalysisPromotions()
        log.Debug(">>")
        ' Switched off because the method reads combo boxes and data of frmImportPromotions
        ' directly. Finally sets it back to True on every way out.
        Control.CheckForIllegalCrossThreadCalls = False

        ' The progress form is closed in Finally unless a branch has already closed it and set
        ' this variable to Nothing.
        Dim pbprogress As frmImportProgress1 = frmImportPromotions.frmImportProg

        Dim jobgroups As DataTable
        Dim jobgroupscount As Integer
        Dim jobgroupscommand As OleDbCommand
        Dim tablescombo As ComboBox
        Dim JGCombo As ComboBox
        Dim raceCombo As ComboBox
        Dim genderCombo As ComboBox

        Try

            ' Each mapping row holds the stored job group code in column 0 and the matching
            ' spreadsheet value, or "- None -", in column 1.
            jobgroups = frmImportPromotions.dgJGMatch.DataSource
            ' This is an upper bound, not a count: 5 rows give 4, and the loop runs from 0 to 4.
            jobgroupscount = jobgroups.Rows.Count - 1
            jobgroupscommand = frmImportPromotions.objCmdSelect
            tablescombo = frmImportPromotions.cmbTables
            JGCombo = frmImportPromotions.cmbMatchJG
            raceCombo = frmImportPromotions.cmbMatchRace
            genderCombo = frmImportPromotions.cmbMatchGender

            Me.Invoke(Sub() pbprogress.pbImportProgress.Minimum = 0)
            ' Maximum equals the row count (4 + 1 = 5), matching one PerformStep per loop pass, "-
            ' None -" rows included.
            Me.Invoke(Sub() pbprogress.pbImportProgress.Maximum = jobgroupscount + 1)
            Me.Invoke(Sub() pbprogress.pbImportProgress.Step = 1)

            ' Cleared before any write and set True after each insert or update, so it ends True
            ' when at least one job group was stored.
            frmImportPromotions.bImported = False
            If Not jobgroups Is Nothing Then
                ' Both arrays use one index layout: 0 total, 1 male, 2 female, 3 and 4 the two
                ' groups derived from W, and 5 to 11 one count each for W, B, H, A, P, N and T.
                Dim race(11) As Integer
                Dim promotion(11) As Integer
                Dim rowscount As Integer
                Dim jobgrouprow As DataRow
                Dim jg As String
                Dim jgstring As String
                Dim dr As OleDbDataReader
                Dim i As Integer
                Dim exceldatarows As DataTable
                Dim strWhere As String

                ' Filled by CalculateJGAnalysisForPromotion and passed on to the insert or update
                ' call.
                Dim validationresults(12) As String
                Dim dogoahead As Boolean

                ' There are two load paths: an already read data set keyed by the selected sheet
                ' name, or an OleDb query against the sheet.
                If frmImportPromotions.isExcelDataReader Then
                    exceldatarows = frmImportPromotions.exelDataSet.Tables(tablescombo.SelectedValue.ToString)
                Else
                    ' The sheet name goes through ReplaceSpecialCaracters before being bracketed
                    ' into the SELECT.
                    jobgroupscommand.CommandText = "SELECT * FROM [" & AAP_Functions.ReplaceSpecialCaracters(CStr(tablescombo.SelectedValue)) & "]"
                    If Not AAP_IMPORTDATA.ExecuteExcelAdapter(jobgroupscommand, exceldatarows, True) Then
                        Me.Invoke(Sub() MsgBox("A fatal error has occurred while loading data from source file"))
                        ' Closed and set to Nothing here so that Finally does not close it a
                        ' second time.
                        Me.Invoke(Sub() pbprogress.Close())
                        pbprogress = Nothing
                        Exit Sub
                    End If
                End If

                strWhere = ""

                ' This extra clause is added only when the race combo offers more than one item.
                ' It flags rows whose selected race, gender and job group cells are all blank
                ' while at least one race-list column has a value.
                If raceCombo.Items.Count > 1 Then
                    strWhere = "or ((trim([" & raceCombo.SelectedItem & "]) IN ('') and trim([" & genderCombo.SelectedItem & "]) IN ('') and trim([" & JGCombo.SelectedItem & "]) IN ('')) and ("
                    For Each item As String In raceCombo.Items
                        If Not item = "- None -" Then
                            strWhere = strWhere & "trim([" & item & "]) NOT IN ('') or "
                        End If
                    Next
                    ' Drops the trailing " or " (four characters) left by the loop before the
                    ' closing brackets. With items "- None -", "Race" and "Eth" the clause ends in
                    ' (trim([Race]) NOT IN ('') or trim([Eth]) NOT IN (''))).
                    strWhere = strWhere.Remove(strWhere.Length - 4, 4)
                    strWhere = strWhere & "))"
                End If


                ' Rejects the whole sheet before anything is written. A row fails when its race
                ' code is outside A, B, N, H, P, W and T, its gender is not F or M, or its job
                ' group is blank. If all three cells are blank, the row is caught only by
                ' strWhere, and fully blank rows pass and are ignored.
                If Not exceldatarows.Select("((trim([" & raceCombo.SelectedItem & "]) NOT IN ('A','B','N','H','P','W','T') or trim([" & genderCombo.SelectedItem & "]) NOT IN ('F','M') or trim([" & JGCombo.SelectedItem & "]) IN ('')) and (trim([" & raceCombo.SelectedItem & "]) NOT IN ('') or trim([" & genderCombo.SelectedItem & "]) NOT IN ('') or trim([" & JGCombo.SelectedItem & "]) NOT IN ('')))" & strWhere).Length = 0 Then
                    If bPromotion Then
                        Me.Invoke(Sub() MsgBox("You must know the race, gender and job group of everyone promoted."))
                    Else
                        Me.Invoke(Sub() MsgBox("You must know the race, gender and job group information of all employees."))
                    End If
                    ' Leaves without writing anything. Finally still closes the progress form.
                    Exit Sub
                End If

                For rowscount = 0 To jobgroupscount
                    ' Checked once per job group, so job groups written before the stop stay
                    ' written.
                    If pbprogress.Stopped Then
                        Me.Invoke(Sub() MsgBox("The import process has been aborted"))
                        Exit Sub
                    End If
                    jobgrouprow = jobgroups.Rows(rowscount)
                    jg = jobgrouprow(0)
                    jgstring = jobgrouprow(1)

                    ' For a mapped job group, the sheet supplies one side of the counts and the
                    ' stored record supplies the other.
                    If Not jgstring = "- None -" Then
                        If bPromotion Then
                            ' Single quotes are doubled for the Select filter literal. The job
                            ' group cell is compared untrimmed, while race and gender cells are
                            ' trimmed.
                            promotion(0) = exceldatarows.Select("[" & JGCombo.SelectedItem & "]='" & Replace(jgstring, "'", "''") & "'").Length
                            promotion(1) = exceldatarows.Select("[" & JGCombo.SelectedItem & "]='" & Replace(jgstring, "'", "''") & "' and trim([" & genderCombo.SelectedItem & "])='M'").Length
                            ' Female is derived as total minus male: 10 rows with 6 marked M give
                            ' 4.
                            promotion(2) = promotion(0) - promotion(1)
                            ' Indexes 3 and 5 hold the same W count, and index 4 is the rest: 10
                            ' in total with 7 W gives 3.
                            promotion(3) = exceldatarows.Select("[" & JGCombo.SelectedItem & "]='" & Replace(jgstring, "'", "''") & "' and trim([" & raceCombo.SelectedItem & "])='W'").Length
                            promotion(4) = promotion(0) - promotion(3)
                            promotion(5) = exceldatarows.Select("[" & JGCombo.SelectedItem & "]='" & Replace(jgstring, "'", "''") & "' and trim([" & raceCombo.SelectedItem & "])='W'").Length
                            promotion(6) = exceldatarows.Select("[" & JGCombo.SelectedItem & "]='" & Replace(jgstring, "'", "''") & "' and trim([" & raceCombo.SelectedItem & "])='B'").Length
                            promotion(7) = exceldatarows.Select("[" & JGCombo.SelectedItem & "]='" & Replace(jgstring, "'", "''") & "' and trim([" & raceCombo.SelectedItem & "])='H'").Length
                            promotion(8) = exceldatarows.Select("[" & JGCombo.SelectedItem & "]='" & Replace(jgstring, "'", "''") & "' and trim([" & raceCombo.SelectedItem & "])='A'").Length
                            promotion(9) = exceldatarows.Select("[" & JGCombo.SelectedItem & "]='" & Replace(jgstring, "'", "''") & "' and trim([" & raceCombo.SelectedItem & "])='P'").Length
                            promotion(10) = exceldatarows.Select("[" & JGCombo.SelectedItem & "]='" & Replace(jgstring, "'", "''") & "' and trim([" & raceCombo.SelectedItem & "])='N'").Length
                            promotion(11) = exceldatarows.Select("[" & JGCombo.SelectedItem & "]='" & Replace(jgstring, "'", "''") & "' and trim([" & raceCombo.SelectedItem & "])='T'").Length
                        Else
                            ' Same counts as the promotion branch, stored in race instead when the
                            ' sheet holds employees.
                            race(0) = exceldatarows.Select("[" & JGCombo.SelectedItem & "]='" & Replace(jgstring, "'", "''") & "'").Length
                            race(1) = exceldatarows.Select("[" & JGCombo.SelectedItem & "]='" & Replace(jgstring, "'", "''") & "' and trim([" & genderCombo.SelectedItem & "])='M'").Length
                            race(2) = race(0) - race(1)
                            race(3) = exceldatarows.Select("[" & JGCombo.SelectedItem & "]='" & Replace(jgstring, "'", "''") & "' and trim([" & raceCombo.SelectedItem & "])='W'").Length
                            race(4) = race(0) - race(3)
                            race(5) = exceldatarows.Select("[" & JGCombo.SelectedItem & "]='" & Replace(jgstring, "'", "''") & "' and trim([" & raceCombo.SelectedItem & "])='W'").Length
                            race(6) = exceldatarows.Select("[" & JGCombo.SelectedItem & "]='" & Replace(jgstring, "'", "''") & "' and trim([" & raceCombo.SelectedItem & "])='B'").Length
                            race(7) = exceldatarows.Select("[" & JGCombo.SelectedItem & "]='" & Replace(jgstring, "'", "''") & "' and trim([" & raceCombo.SelectedItem & "])='H'").Length
                            race(8) = exceldatarows.Select("[" & JGCombo.SelectedItem & "]='" & Replace(jgstring, "'", "''") & "' and trim([" & raceCombo.SelectedItem & "])='A'").Length
                            race(9) = exceldatarows.Select("[" & JGCombo.SelectedItem & "]='" & Replace(jgstring, "'", "''") & "' and trim([" & raceCombo.SelectedItem & "])='P'").Length
                            race(10) = exceldatarows.Select("[" & JGCombo.SelectedItem & "]='" & Replace(jgstring, "'", "''") & "' and trim([" & raceCombo.SelectedItem & "])='N'").Length
                            race(11) = exceldatarows.Select("[" & JGCombo.SelectedItem & "]='" & Replace(jgstring, "'", "''") & "' and trim([" & raceCombo.SelectedItem & "])='T'").Length
                        End If

                        ' Reads the stored record for the job group. A row read sets dogoahead,
                        ' which later chooses update over insert.
                        dr = AAPFunctions.GetPromotionsJGInfo85(jg)
                        dogoahead = False
                        If Not dr Is Nothing Then
                            If dr.Read Then
                                dogoahead = True
                                ' Fills only the array the sheet did not supply and keeps the
                                ' freshly counted one.
                                If bPromotion Then
                                    race(0) = dr("totalemployee")
                                    race(1) = dr("maleemployee")
                                    race(2) = dr("femaleemployee")
                                    race(3) = dr("nonminorityemployee")
                                    race(4) = dr("minorityemployee")
                                    race(5) = dr("Promotion_White_W_2")
                                    race(6) = dr("Promotion_BlackorAfricanAmerican_B_2")
                                    race(7) = dr("Promotion_HispanicorLatino_H_2")
                                    race(8) = dr("Promotion_AsianPacificIslander_A_2")
                                    race(9) = dr("Promotion_NativeHawaiian_I_2")
                                    race(10) = dr("Promotion_AmericanIndian_AlaskanNative_N_2")
                                    race(11) = dr("Promotion_TwoorMoreRaces_T_2")
                                Else
                                    promotion(0) = dr("totalpromotion")
                                    promotion(1) = dr("malepromotion")
                                    promotion(2) = dr("femalepromotion")
                                    promotion(3) = dr("nonminoritypromotion")
                                    promotion(4) = dr("minoritypromotion")
                                    promotion(5) = dr("Promoted_White_W_2")
                                    promotion(6) = dr("Promoted_BlackorAfricanAmerican_B_2")
                                    promotion(7) = dr("Promoted_HispanicorLatino_H_2")
                                    promotion(8) = dr("Promoted_AsianPacificIslander_A_2")
                                    promotion(9) = dr("Promoted_NativeHawaiian_I_2")
                                    promotion(10) = dr("Promoted_AmericanIndian_AlaskanNative_N_2")
                                    promotion(11) = dr("Promoted_TwoorMoreRaces_T_2")
                                End If
                            Else
                                'no rows returned. We must insert data for jobgroup promotion
                                If bPromotion Then
                                    ' With no stored row, the other side starts at zero, and the
                                    ' job group is inserted as new.
                                    For i = 0 To 11
                                        race(i) = 0
                                    Next
                                Else
                                    For i = 0 To 11
                                        promotion(i) = 0
                                    Next
                                End If
                            End If
                            dr.Close()
                        Else
                            ' Zeroes the same way when no reader comes back at all. dogoahead
                            ' stays False, so the job group is inserted.
                            For i = 0 To 11
                                If bPromotion Then race(i) = 0 Else promotion(i) = 0
                            Next
                        End If

                        ' Both arrays are complete here, and the calculation fills
                        ' validationresults from them.
                        AAPFunctions.CalculateJGAnalysisForPromotion(race, promotion, validationresults)

                        ' When dogoahead is False, no stored row was read, so a new record is
                        ' created. Otherwise the existing record is overwritten.
                        If Not dogoahead Then
                            AAPFunctions.InsertPromotionsJGData85(jg, race, promotion, validationresults)
                            frmImportPromotions.bImported = True
                        Else
                            frmImportPromotions.bImported = True
                            AAPFunctions.UpdatePromotionsJGData85(jg, race, promotion, validationresults)
                        End If
                    Else 'empty job group code
                        If Not bPromotion Then
                            'when is empty, we need to compare the current values, just in case they wasn't cleared, and 
                            ' leaves the job group half cleared.
                            For i = 0 To 11
                                promotion(i) = 0
                                race(i) = 0
                            Next
                            ' An employee import zeroes the employees but keeps the stored
                            ' promotion counts.
                            AAPFunctions.ReadStoredPromotions(AAPFunctions.GetPromotionsJGInfo85(jg), promotion)
                            ' Recalculates so the stored validation results match the zeroed
                            ' employee side and the kept promotions.
                            AAPFunctions.CalculateJGAnalysisForPromotion(race, promotion, validationresults)
                            AAPFunctions.UpdatePromotionsJGData85(jg, race, promotion, validationresults)
                            frmImportPromotions.bImported = True
                        Else
                            ' For a promotion import, promotions are zeroed and the stored
                            ' employee counts are kept. With no reader or no row, both sides stay
                            ' zero, and the job group is still updated rather than inserted.
                            For i = 0 To 11
                                promotion(i) = 0
                                race(i) = 0
                            Next
                            dr = AAPFunctions.GetPromotionsJGInfo85(jg)
                            If Not dr Is Nothing Then
                                If dr.Read Then
                                    race(0) = dr("totalemployee")
                                    race(1) = dr("maleemployee")
                                    race(2) = dr("femaleemployee")
                                    race(3) = dr("nonminorityemployee")
                                    race(4) = dr("minorityemployee")
                                    race(5) = dr("Promotion_White_W_2")
                                    race(6) = dr("Promotion_BlackorAfricanAmerican_B_2")
                                    race(7) = dr("Promotion_HispanicorLatino_H_2")
                                    race(8) = dr("Promotion_AsianPacificIslander_A_2")
                                    race(9) = dr("Promotion_NativeHawaiian_I_2")
                                    race(10) = dr("Promotion_AmericanIndian_AlaskanNative_N_2")
                                    race(11) = dr("Promotion_TwoorMoreRaces_T_2")
                                End If
                                dr.Close()
                            End If
                            ' Set before the update, as in the mapped branch, so a failure inside
                            ' the update still leaves the flag True.
                            frmImportPromotions.bImported = True
                            ' Recalculates from the stored employee counts and zero promotions
                            ' before overwriting the record.
                            AAPFunctions.CalculateJGAnalysisForPromotion(race, promotion, validationresults)
                            AAPFunctions.UpdatePromotionsJGData85(jg, race, promotion, validationresults)
                        End If
                    End If
                    ' Advances one step per mapping row, whichever branch ran.
                    Me.Invoke(Sub() pbprogress.pbImportProgress.PerformStep())
                Next
            End If
            ' Also shown when the grid has no rows, since the loop from 0 to -1 does nothing.
            Me.Invoke(Sub() MsgBox("The import process has completed successfully"))
        Catch ex As Exception
            ' A failure mid-loop leaves earlier job groups written. The user sees only the
            ' exception text.
            log.Error("", ex)
            Me.Invoke(Sub() MsgBox(ex.Message, , "Exception"))
        Finally
            ' pbprogress is Nothing only when the load-failure branch has already closed the form.
            If Not pbprogress Is Nothing Then
                Me.Invoke(Sub() pbprogress.Close())
            End If
            pbprogress = Nothing

            ' Restores the default cross-thread check for code that runs after this method.
            Control.CheckForIllegalCrossThreadCalls = True
        End Try
        log.Debug("<<")
    End Sub

End Class
