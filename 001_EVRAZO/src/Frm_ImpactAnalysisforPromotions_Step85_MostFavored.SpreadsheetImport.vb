' Loads a chosen spreadsheet table and, for each job group matched in the grid of
' frmImportPromotions, counts the sheet's rows by gender and race code into one twelve-slot array.
' The other twelve-slot array is filled from the stored record that GetPromotionsJGInfo85 returns.
' bPromotion decides which side comes from the sheet: head is counted from it when bPromotion is
' set, headpromotion otherwise. Both arrays go through CalculateJGAnalysisForPromotion into strt,
' and the job group is then inserted or updated. The import runs off the UI thread, so all dialogs
' and progress-bar changes go through Me.Invoke.
Imports System.IO
Imports Jet.OleDb
Imports EVRAZO.FUNCTIONS.AAP_IMPORTDATA

Partial Public Class Frm_ImpactAnalysisforPromotions_Step85_MostFavored
    Inherits MDIChild

    ''' <summary>
    ''' Reads the source sheet, the match grid and the mapped column names from frmImportPromotions,
    ''' which must already be filled in. It returns early, without the success message, on a load
    ''' failure, on failed validation or on user abort; Finally still closes the progress form in
    ''' each case.
    ''' </summary>
    Private Sub ImportImpactAnalysisPromotions()
        Dim jgData As DataTable
        Dim i As Integer
        Dim iLastRow As Integer ' Row last with data
        Dim r As DataRow
        Dim Command As OleDbCommand

        Dim cmbTable, cmbJG, cmbRace, cmbGender As ComboBox

        Dim DataType As frmImportImpactAnalysisForHiring.DBType
        ' Twelve counts per job group, in this order: total, 'M', total minus 'M', 'W', total
        ' minus 'W', then one count each for W, B, H, A, P, N and T. It holds the
        ' totalpromotion/Promoted_* side of the stored record.
        Dim head(11) As Integer
        ' Same twelve-slot layout as head, but holds the totalemployee/Promotion_* side of the
        ' stored record.
        Dim headpromotion(11) As Integer
        Dim strt() As String
        ' Thirteen slots. The array is passed to CalculateJGAnalysisForPromotion and then on to
        ' the insert or update call for the same row.
        ReDim strt(12)

        Dim myImportProgress As frmImportProgress1
        log.Debug(">>")
        ' Checking is switched off for the whole run and switched back on in Finally, whichever
        ' way the method exits.
        Control.CheckForIllegalCrossThreadCalls = False
        myImportProgress = frmImportPromotions.frmImportProg

        Try
            jgData = frmImportPromotions.dgJGMatch.DataSource
            iLastRow = jgData.Rows.Count - 1
            Command = frmImportPromotions.objCmdSelect
            cmbTable = frmImportPromotions.cmbTables
            cmbJG = frmImportPromotions.cmbMatchJG
            cmbRace = frmImportPromotions.cmbMatchRace
            cmbGender = frmImportPromotions.cmbMatchGender

            Me.Invoke(Sub() myImportProgress.pbImportProgress.Minimum = 0)
            ' One step per grid row, so the bar fills after iLastRow + 1 calls to PerformStep.
            Me.Invoke(Sub() myImportProgress.pbImportProgress.Maximum = iLastRow + 1)
            Me.Invoke(Sub() myImportProgress.pbImportProgress.Step = 1)

            ' Set to True only after a job group has actually been written, so the caller can tell
            ' whether anything changed.
            frmImportPromotions.bImported = False

            If Not jgData Is Nothing Then
                Dim dtSource As DataTable
                Dim strFilter As String

                ' Either the table is taken from the DataSet that was already read, or it is
                ' queried through the shared OleDb command with the sheet name bracketed after
                ' special characters are replaced.
                If frmImportPromotions.isExcelDataReader Then
                    dtSource = frmImportPromotions.exelDataSet.Tables(cmbTable.SelectedValue.ToString())
                Else
                    Command.CommandText = "SELECT * FROM [" & EVRAZO.FUNCTIONS.AAP_Functions.ReplaceSpecialCaracters(cmbTable.SelectedValue) & "]"

                    If Not ExecuteExcelAdapter(Command, dtSource, True) Then
                        Me.Invoke(Sub() MsgBox("A fatal error has occurred while loading data from source file"))
                        Me.Invoke(Sub() myImportProgress.Close())
                        ' Cleared after closing so that Finally does not try to close the form a
                        ' second time.
                        myImportProgress = Nothing
                        Return
                    End If
                End If

                ' Extra clause that also rejects rows whose three mapped columns are blank while
                ' some other column listed in the race combo has a value. Only the placeholder
                ' item is skipped.
                strFilter = ""
                If cmbRace.Items.Count > 1 Then
                    strFilter = "or ((trim([" & cmbRace.SelectedItem & "]) IN ('') and trim([" & cmbGender.SelectedItem & "]) IN ('') and trim([" & cmbJG.SelectedItem & "]) IN ('')) and ("
                    For Each s As String In cmbRace.Items
                        If (s <> "- None -") Then
                            strFilter &= "trim([" & s & "]) NOT IN ('') or "
                        End If
                    Next
                    ' Drops the trailing " or " left by the loop before the two closing brackets
                    ' are added.
                    strFilter = strFilter.Remove(strFilter.Length - 4, 4)
                    strFilter &= "))"
                End If

                ' A row fails if any of the three mapped fields is filled in and its race is
                ' outside A, B, N, H, P, W, T, its gender is not F or M, or its job group is
                ' blank. Rows with all three blank are ignored unless strFilter catches them. One
                ' failing row stops the whole import before anything is written.
                If dtSource.Select("((trim([" & cmbRace.SelectedItem & "]) NOT IN ('A','B','N','H','P','W','T') or trim([" & cmbGender.SelectedItem & "]) NOT IN ('F','M') or trim([" & cmbJG.SelectedItem & "]) IN ('')) and (trim([" & cmbRace.SelectedItem & "]) NOT IN ('') or trim([" & cmbGender.SelectedItem & "]) NOT IN ('') or trim([" & cmbJG.SelectedItem & "]) NOT IN ('')))" & strFilter).Length <> 0 Then
                    If bPromotion Then
                        Me.Invoke(Sub() MsgBox("You must know the race, gender and job group of everyone promoted."))
                    Else
                        Me.Invoke(Sub() MsgBox("You must know the race, gender and job group information of all employees."))
                    End If
                    Return
                End If

                ' Each grid row holds a stored job group in column 0 and the matching job-group
                ' value from the sheet, or "- None -", in column 1.
                For i = 0 To iLastRow

                    ' Stop if we are told to stop
                    If myImportProgress.Stopped Then
                        ' The flag is checked once per row, so groups already written before the
                        ' stop stay written.
                        Me.Invoke(Sub() MsgBox("The import process has been aborted"))
                        Return
                    End If

                    r = jgData.Rows(i)
                    Dim rowJG As String = r(0)
                    Dim rowEE As String = r(1)

                    ' A matched row takes its counts from the sheet; an unmatched row only
                    ' refreshes the stored record.
                    If rowEE <> "- None -" Then

                        If bPromotion Then
                            ' Quotes in the value are doubled so the DataTable filter literal
                            ' stays valid. Example: 10 rows in the group, 6 of them 'M' and 7 of
                            ' them 'W', give 10, 6, 4, 7, 3 in slots 0 to 4, and 7 again in slot
                            ' 5.
                            head(0) = dtSource.Select("[" & cmbJG.SelectedItem & "]='" & Replace(rowEE, "'", "''") & "'").Length
                            head(1) = dtSource.Select("[" & cmbJG.SelectedItem & "]='" & Replace(rowEE, "'", "''") & "' and trim([" & cmbGender.SelectedItem & "])='M'").Length
                            ' Female and minority counts are taken as remainders, not queried, so
                            ' they depend on the earlier validation that allows only F/M and the
                            ' listed race codes.
                            head(2) = head(0) - head(1)
                            head(3) = dtSource.Select("[" & cmbJG.SelectedItem & "]='" & Replace(rowEE, "'", "''") & "' and trim([" & cmbRace.SelectedItem & "])='W'").Length
                            head(4) = head(0) - head(3)
                            head(5) = dtSource.Select("[" & cmbJG.SelectedItem & "]='" & Replace(rowEE, "'", "''") & "' and trim([" & cmbRace.SelectedItem & "])='W'").Length
                            head(6) = dtSource.Select("[" & cmbJG.SelectedItem & "]='" & Replace(rowEE, "'", "''") & "' and trim([" & cmbRace.SelectedItem & "])='B'").Length
                            head(7) = dtSource.Select("[" & cmbJG.SelectedItem & "]='" & Replace(rowEE, "'", "''") & "' and trim([" & cmbRace.SelectedItem & "])='H'").Length
                            head(8) = dtSource.Select("[" & cmbJG.SelectedItem & "]='" & Replace(rowEE, "'", "''") & "' and trim([" & cmbRace.SelectedItem & "])='A'").Length
                            head(9) = dtSource.Select("[" & cmbJG.SelectedItem & "]='" & Replace(rowEE, "'", "''") & "' and trim([" & cmbRace.SelectedItem & "])='P'").Length
                            head(10) = dtSource.Select("[" & cmbJG.SelectedItem & "]='" & Replace(rowEE, "'", "''") & "' and trim([" & cmbRace.SelectedItem & "])='N'").Length
                            head(11) = dtSource.Select("[" & cmbJG.SelectedItem & "]='" & Replace(rowEE, "'", "''") & "' and trim([" & cmbRace.SelectedItem & "])='T'").Length
                        Else
                            ' Same counts as the branch above, but written into headpromotion
                            ' because bPromotion is off.
                            headpromotion(0) = dtSource.Select("[" & cmbJG.SelectedItem & "]='" & Replace(rowEE, "'", "''") & "'").Length
                            headpromotion(1) = dtSource.Select("[" & cmbJG.SelectedItem & "]='" & Replace(rowEE, "'", "''") & "' and trim([" & cmbGender.SelectedItem & "])='M'").Length
                            headpromotion(2) = headpromotion(0) - headpromotion(1)
                            headpromotion(3) = dtSource.Select("[" & cmbJG.SelectedItem & "]='" & Replace(rowEE, "'", "''") & "' and trim([" & cmbRace.SelectedItem & "])='W'").Length
                            headpromotion(4) = headpromotion(0) - headpromotion(3)
                            headpromotion(5) = dtSource.Select("[" & cmbJG.SelectedItem & "]='" & Replace(rowEE, "'", "''") & "' and trim([" & cmbRace.SelectedItem & "])='W'").Length
                            headpromotion(6) = dtSource.Select("[" & cmbJG.SelectedItem & "]='" & Replace(rowEE, "'", "''") & "' and trim([" & cmbRace.SelectedItem & "])='B'").Length
                            headpromotion(7) = dtSource.Select("[" & cmbJG.SelectedItem & "]='" & Replace(rowEE, "'", "''") & "' and trim([" & cmbRace.SelectedItem & "])='H'").Length
                            headpromotion(8) = dtSource.Select("[" & cmbJG.SelectedItem & "]='" & Replace(rowEE, "'", "''") & "' and trim([" & cmbRace.SelectedItem & "])='A'").Length
                            headpromotion(9) = dtSource.Select("[" & cmbJG.SelectedItem & "]='" & Replace(rowEE, "'", "''") & "' and trim([" & cmbRace.SelectedItem & "])='P'").Length
                            headpromotion(10) = dtSource.Select("[" & cmbJG.SelectedItem & "]='" & Replace(rowEE, "'", "''") & "' and trim([" & cmbRace.SelectedItem & "])='N'").Length
                            headpromotion(11) = dtSource.Select("[" & cmbJG.SelectedItem & "]='" & Replace(rowEE, "'", "''") & "' and trim([" & cmbRace.SelectedItem & "])='T'").Length
                        End If

                        Dim dataReader As OleDbDataReader
                        ' The stored record fills whichever array was not just counted from the
                        ' sheet, so both sides reach the calculation.
                        dataReader = AAPFunctions.GetPromotionsJGInfo85(rowJG)
                        Dim b_found As Boolean = False
                        If dataReader IsNot Nothing Then
                            ' A returned row marks the job group as existing, which later selects
                            ' update instead of insert.
                            If dataReader.Read() = True Then
                                b_found = True

                                If bPromotion Then
                                    ' Promotion mode keeps the stored totalemployee/Promotion_*
                                    ' side and pairs it with the promotion counts just taken from
                                    ' the sheet.
                                    headpromotion(0) = dataReader("totalemployee")
                                    headpromotion(1) = dataReader("maleemployee")
                                    headpromotion(2) = dataReader("femaleemployee")
                                    headpromotion(3) = dataReader("nonminorityemployee")
                                    headpromotion(4) = dataReader("minorityemployee")
                                    headpromotion(5) = dataReader("Promotion_White_W_2")
                                    headpromotion(6) = dataReader("Promotion_BlackorAfricanAmerican_B_2")
                                    headpromotion(7) = dataReader("Promotion_HispanicorLatino_H_2")
                                    headpromotion(8) = dataReader("Promotion_AsianPacificIslander_A_2")
                                    headpromotion(9) = dataReader("Promotion_NativeHawaiian_I_2")
                                    headpromotion(10) = dataReader("Promotion_AmericanIndian_AlaskanNative_N_2")
                                    headpromotion(11) = dataReader("Promotion_TwoorMoreRaces_T_2")
                                Else
                                    ' Employee mode keeps the stored totalpromotion/Promoted_*
                                    ' side and pairs it with the employee counts just taken from
                                    ' the sheet.
                                    head(0) = dataReader("totalpromotion")
                                    head(1) = dataReader("malepromotion")
                                    head(2) = dataReader("femalepromotion")
                                    head(3) = dataReader("nonminoritypromotion")
                                    head(4) = dataReader("minoritypromotion")
                                    head(5) = dataReader("Promoted_White_W_2")
                                    head(6) = dataReader("Promoted_BlackorAfricanAmerican_B_2")
                                    head(7) = dataReader("Promoted_HispanicorLatino_H_2")
                                    head(8) = dataReader("Promoted_AsianPacificIslander_A_2")
                                    head(9) = dataReader("Promoted_NativeHawaiian_I_2")
                                    head(10) = dataReader("Promoted_AmericanIndian_AlaskanNative_N_2")
                                    head(11) = dataReader("Promoted_TwoorMoreRaces_T_2")
                                End If
                            Else
                                ' With no stored row, the side not taken from the sheet is zeroed
                                ' so that values from the previous loop pass do not carry over.
                                If bPromotion Then
                                    For j = 0 To 11
                                        headpromotion(j) = 0
                                    Next j
                                Else
                                    For j = 0 To 11
                                        head(j) = 0
                                    Next j
                                End If
                            End If
                            ' Closed before the insert or update runs, which uses its own call.
                            dataReader.Close()
                        Else
                            ' With no reader, only the side not taken from the sheet is cleared,
                            ' and the job group is then inserted.
                            For j = 0 To 11
                                If bPromotion Then headpromotion(j) = 0 Else head(j) = 0
                            Next j
                        End If

                        ' The same two arrays and strt are then handed to the insert or update
                        ' call.
                        AAPFunctions.CalculateJGAnalysisForPromotion(headpromotion, head, strt)

                        ' Check if the JG already exists
                        If b_found = False Then
                            ' We will add a new Job Group summary
                            AAPFunctions.InsertPromotionsJGData85(rowJG, headpromotion, head, strt)
                            frmImportPromotions.bImported = True
                        Else
                            frmImportPromotions.bImported = True

                            ' We will update the currently created promotion summary
                            AAPFunctions.UpdatePromotionsJGData85(rowJG, headpromotion, head, strt)
                        End If
                    Else
                        ' An unmatched job group in employee mode has the employee side zeroed,
                        ' keeps its stored promotion figures and has its stored record updated.
                        ' No insert is made.
                        If Not bPromotion Then
                            For j = 0 To 11
                                head(j) = 0
                                headpromotion(j) = 0
                            Next j
                            ' Here head is refilled from the stored promotion figures, while
                            ' headpromotion stays zero as set above.
                            AAPFunctions.ReadStoredPromotions(AAPFunctions.GetPromotionsJGInfo85(rowJG), head)
                            AAPFunctions.CalculateJGAnalysisForPromotion(headpromotion, head, strt)
                            AAPFunctions.UpdatePromotionsJGData85(rowJG, headpromotion, head, strt)
                            frmImportPromotions.bImported = True
                        Else
                            ' In promotion mode an unmatched job group gets zero promotion counts.
                            ' Only the stored employee figures are read back, and if no stored row
                            ' is found both sides stay zero.
                            For j = 0 To 11
                                head(j) = 0
                                headpromotion(j) = 0
                            Next j

                            Dim dataReader As OleDbDataReader
                            dataReader = AAPFunctions.GetPromotionsJGInfo85(rowJG)
                            If dataReader IsNot Nothing Then
                                If dataReader.Read() = True Then
                                    headpromotion(0) = dataReader("totalemployee")
                                    headpromotion(1) = dataReader("maleemployee")
                                    headpromotion(2) = dataReader("femaleemployee")
                                    headpromotion(3) = dataReader("nonminorityemployee")
                                    headpromotion(4) = dataReader("minorityemployee")
                                    headpromotion(5) = dataReader("Promotion_White_W_2")
                                    headpromotion(6) = dataReader("Promotion_BlackorAfricanAmerican_B_2")
                                    headpromotion(7) = dataReader("Promotion_HispanicorLatino_H_2")
                                    headpromotion(8) = dataReader("Promotion_AsianPacificIslander_A_2")
                                    headpromotion(9) = dataReader("Promotion_NativeHawaiian_I_2")
                                    headpromotion(10) = dataReader("Promotion_AmericanIndian_AlaskanNative_N_2")
                                    headpromotion(11) = dataReader("Promotion_TwoorMoreRaces_T_2")
                                End If
                                dataReader.Close()
                            End If

                            frmImportPromotions.bImported = True
                            ' The record is updated even when no stored row was read; no insert is
                            ' made on this path.
                            AAPFunctions.CalculateJGAnalysisForPromotion(headpromotion, head, strt)
                            AAPFunctions.UpdatePromotionsJGData85(rowJG, headpromotion, head, strt)
                        End If
                    End If
                    ' Runs for matched and unmatched rows alike, so the bar reaches its maximum
                    ' only if no row returns early.
                    Me.Invoke(Sub() myImportProgress.pbImportProgress.PerformStep())
                Next
            End If
            Me.Invoke(Sub() MsgBox("The import process has completed successfully"))
        Catch ex As Exception
            log.Error("", ex)
            ' Any failure, including a bad column name in a filter expression, ends the loop.
            ' Groups written before the failure stay written.
            Me.Invoke(Sub() MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception"))
        Finally
            ' Reached after Return and exceptions too, so the progress form closes on every exit
            ' path.
            If myImportProgress IsNot Nothing Then Me.Invoke(Sub() myImportProgress.Close())
            myImportProgress = Nothing
            Control.CheckForIllegalCrossThreadCalls = True
        End Try

        log.Debug("<<")
    End Sub
End Class
