' Counts the spreadsheet rows for each job group, split by gender and race, and stores the totals
' in the job group promotion analysis. The mapping grid on frmImportPromotions pairs each job
' group with a value in the sheet. The sheet comes either from a preloaded data set or from an
' OleDb query, and the whole import is refused if any populated row lacks a valid race, gender or
' job group. Me.bPromotion chooses whether the sheet supplies the promotion counts or the employee
' counts; the other set is reloaded from stored data before calculating and saving. The progress
' form steps once per mapping row, can stop the loop, and is closed in the Finally block.
Imports Jet.OleDb
Imports EVRAZO.FUNCTIONS

Partial Public Class Frm_ImpactAnalysisPromotionStep8
    Inherits MDIChild

#Region "JG"
    ''' <summary>
    ''' Builds both 12-slot count arrays for each job group in the mapping grid, then passes them to
    ''' CalculateJGAnalysisForPromotion and to the insert or update call. Any exception is logged
    ''' and shown in a message box rather than rethrown.
    ''' </summary>
    Private Sub ImportImpactAnalysisPromotions()
        log.Debug(">>")
        ' Lets this method read the combo boxes and grid of the import form directly without the
        ' framework raising a cross-thread error, while progress and message box calls still go
        ' through Me.Invoke; the Finally block sets it back to True.
        Control.CheckForIllegalCrossThreadCalls = False
        ' The progress form also carries the Stopped flag checked on each pass of the loop, so the
        ' import can be cancelled between job groups.
        Dim frmImportProgress As frmImportProgress1 = frmImportPromotions.frmImportProg
        Try
            With frmImportPromotions
                ' Each grid row holds the stored job group name in column 0 and the matching sheet
                ' value in column 1.
                Dim dt As DataTable = DirectCast(.dgJGMatch.DataSource, DataTable)
                ' Holds the last row index, so the loop runs from 0 through iNumItems; for 5 grid
                ' rows it is 4.
                Dim iNumItems As Integer = dt.Rows.Count - 1
                Dim command As OleDbCommand = .objCmdSelect
                Dim cmbTable As ComboBox = .cmbTables

                Dim cmbJGMatch As ComboBox = .cmbMatchJG
                Dim cmbRaceMatch As ComboBox = .cmbMatchRace
                Dim cmbGenderMatch As ComboBox = .cmbMatchGender
                With frmImportProgress
                    Dim k As Integer
                    Me.Invoke(Sub() .pbImportProgress.Minimum = 0)
                    ' The maximum is the row count because PerformStep runs once per grid row; 5
                    ' rows give a maximum of 5.
                    Me.Invoke(Sub() .pbImportProgress.Maximum = iNumItems + 1)
                    Me.Invoke(Sub() .pbImportProgress.Step = 1)
                    ' Starts as False and becomes True once any job group has been saved, so the
                    ' calling form can tell whether anything was written.
                    frmImportPromotions.bImported = False
                    If dt IsNot Nothing Then
                        Dim recNum As Integer

                        ' Slots 5 to 11 hold the counts for race codes W, B, H, A, P, N and T in
                        ' that order. toInsert always carries employee figures and toInsert1
                        ' promotion figures, whichever one is read from the sheet.
                        Dim toInsert(11) As Integer ' 0. Total Employees
                        ' 1. Male Employees
                        ' 2. Female Employees
                        ' 3. Non-Minority Employees
                        ' 4. Minority Employees

                        Dim toInsert1(11) As Integer
                        Dim strErrorMessage(12) As String
                        Dim row As DataRow
                        Dim dtExcel As DataTable
                        ' The sheet name selected in cmbTables picks the table in both branches.
                        If frmImportPromotions.isExcelDataReader Then
                            dtExcel = frmImportPromotions.exelDataSet.Tables.Item(cmbTable.SelectedValue.ToString)
                        Else
                            ' The sheet name is passed through ReplaceSpecialCaracters before it
                            ' goes between the brackets of the query.
                            command.CommandText = "SELECT * FROM [" & AAP_Functions.ReplaceSpecialCaracters(cmbTable.SelectedValue) & "]"
                            ' If the sheet cannot be loaded, the progress form is closed here and
                            ' set to Nothing, so the Finally block does not close it a second
                            ' time.
                            If (Not AAP_IMPORTDATA.ExecuteExcelAdapter(command, dtExcel, True)) Then
                                Me.Invoke(Sub() MsgBox("A fatal error has occurred while loading data from source file"))
                                Me.Invoke(Sub() frmImportProgress.Close())
                                frmImportProgress = Nothing
                                Exit Sub
                            End If
                        End If
                        ' Stays empty when cmbRaceMatch offers only one column, and then the extra
                        ' clause is left out of the check below.
                        Dim cmbSelection As String = ""
                        ' Adds a clause that also rejects rows whose race, gender and job group
                        ' are all blank while some other listed column holds a value. The list
                        ' item "- None -" is skipped because it is not a column.
                        If cmbRaceMatch.Items.Count > 1 Then
                            cmbSelection = "or ((trim([" & cmbRaceMatch.SelectedItem & "]) IN ('') and trim([" & cmbGenderMatch.SelectedItem & "]) IN ('') and trim([" & cmbJGMatch.SelectedItem & "]) IN ('')) and ("
                            For Each selec As String In cmbRaceMatch.Items
                                If Not selec = "- None -" Then
                                    cmbSelection = cmbSelection & "trim([" & selec & "]) NOT IN ('') or "
                                End If
                            Next
                            ' Removes the trailing " or " left by the loop, then closes both
                            ' brackets that were opened.
                            cmbSelection = cmbSelection.Remove(cmbSelection.Length - 4, 4)
                            cmbSelection = cmbSelection & "))"
                        End If
                        ' Matches rows where the race code is outside A, B, N, H, P, W, T, or the
                        ' gender is neither F nor M, or the job group is blank, provided at least
                        ' one of those three is filled in. Fully blank rows pass unless the extra
                        ' clause catches them. A single match stops the whole import before
                        ' anything is saved.
                        If dtExcel.Select("((trim([" & cmbRaceMatch.SelectedItem & "]) NOT IN ('A','B','N','H','P','W','T') or trim([" & cmbGenderMatch.SelectedItem & "]) NOT IN ('F','M') or trim([" & cmbJGMatch.SelectedItem & "]) IN ('')) and (trim([" & cmbRaceMatch.SelectedItem & "]) NOT IN ('') or trim([" & cmbGenderMatch.SelectedItem & "]) NOT IN ('') or trim([" & cmbJGMatch.SelectedItem & "]) NOT IN ('')))" & cmbSelection).Length <> 0 Then
                            If Me.bPromotion Then
                                Me.Invoke(Sub() MsgBox("You must know the race, gender and job group of everyone promoted."))
                            Else
                                Me.Invoke(Sub() MsgBox("You must know the race, gender and job group information of all employees."))
                            End If
                            Exit Sub
                        End If
                        ' Each pass overwrites all 12 slots of both arrays, either from the sheet,
                        ' from the stored row or with zeros, so no count carries over from the
                        ' previous job group.
                        For recNum = 0 To iNumItems
                            ' Stopping leaves the job groups already processed saved; only the
                            ' remaining ones are skipped.
                            If .Stopped Then
                                Me.Invoke(Sub() MsgBox("The import process has been aborted"))
                                Exit Sub
                            End If
                            row = dt.Rows.Item(recNum)
                            ' displayValue is the key for reading and saving stored data, while
                            ' strDataToImport is matched against the sheet's job group column.
                            Dim displayValue As String = CType(row.Item(0), String)
                            Dim strDataToImport As String = CType(row.Item(1), String)
                            ' A job group mapped to "- None -" takes no counts from the sheet.
                            If Not strDataToImport = "- None -" Then

                                If Me.bPromotion Then

                                    ' Single quotes in the job group value are doubled so they
                                    ' stay literal inside the filter string.
                                    toInsert1(0) = dtExcel.Select("[" & cmbJGMatch.SelectedItem & "]='" & Strings.Replace(strDataToImport, "'", "''") & "'").Length
                                    toInsert1(1) = dtExcel.Select("[" & cmbJGMatch.SelectedItem & "]='" & Strings.Replace(strDataToImport, "'", "''") & "' and trim([" & cmbGenderMatch.SelectedItem & "])='M'").Length
                                    ' Female is derived as total minus male, so 10 matching rows
                                    ' with 4 marked M give 6. The gender check above ensures every
                                    ' remaining row is F.
                                    toInsert1(2) = toInsert1(0) - toInsert1(1)
                                    toInsert1(3) = dtExcel.Select("[" & cmbJGMatch.SelectedItem & "]='" & Strings.Replace(strDataToImport, "'", "''") & "' and trim([" & cmbRaceMatch.SelectedItem & "])='W'").Length
                                    ' Non-minority is the W count, so minority is everything else:
                                    ' 10 rows with 7 W give 3 minority.
                                    toInsert1(4) = toInsert1(0) - toInsert1(3)
                                    ' Slot 5 repeats the W filter of slot 3, so both slots hold
                                    ' the same number.
                                    toInsert1(5) = dtExcel.Select("[" & cmbJGMatch.SelectedItem & "]='" & Strings.Replace(strDataToImport, "'", "''") & "' and trim([" & cmbRaceMatch.SelectedItem & "])='W'").Length
                                    toInsert1(6) = dtExcel.Select("[" & cmbJGMatch.SelectedItem & "]='" & Strings.Replace(strDataToImport, "'", "''") & "' and trim([" & cmbRaceMatch.SelectedItem & "])='B'").Length
                                    toInsert1(7) = dtExcel.Select("[" & cmbJGMatch.SelectedItem & "]='" & Strings.Replace(strDataToImport, "'", "''") & "' and trim([" & cmbRaceMatch.SelectedItem & "])='H'").Length
                                    toInsert1(8) = dtExcel.Select("[" & cmbJGMatch.SelectedItem & "]='" & Strings.Replace(strDataToImport, "'", "''") & "' and trim([" & cmbRaceMatch.SelectedItem & "])='A'").Length
                                    toInsert1(9) = dtExcel.Select("[" & cmbJGMatch.SelectedItem & "]='" & Strings.Replace(strDataToImport, "'", "''") & "' and trim([" & cmbRaceMatch.SelectedItem & "])='P'").Length
                                    toInsert1(10) = dtExcel.Select("[" & cmbJGMatch.SelectedItem & "]='" & Strings.Replace(strDataToImport, "'", "''") & "' and trim([" & cmbRaceMatch.SelectedItem & "])='N'").Length
                                    toInsert1(11) = dtExcel.Select("[" & cmbJGMatch.SelectedItem & "]='" & Strings.Replace(strDataToImport, "'", "''") & "' and trim([" & cmbRaceMatch.SelectedItem & "])='T'").Length
                                Else

                                    ' Same counting as the promotion branch, written into the
                                    ' employee array instead.
                                    toInsert(0) = dtExcel.Select("[" & cmbJGMatch.SelectedItem & "]='" & Strings.Replace(strDataToImport, "'", "''") & "'").Length
                                    toInsert(1) = dtExcel.Select("[" & cmbJGMatch.SelectedItem & "]='" & Strings.Replace(strDataToImport, "'", "''") & "' and trim([" & cmbGenderMatch.SelectedItem & "])='M'").Length
                                    toInsert(2) = toInsert(0) - toInsert(1)
                                    toInsert(3) = dtExcel.Select("[" & cmbJGMatch.SelectedItem & "]='" & Strings.Replace(strDataToImport, "'", "''") & "' and trim([" & cmbRaceMatch.SelectedItem & "])='W'").Length
                                    toInsert(4) = toInsert(0) - toInsert(3)
                                    toInsert(5) = dtExcel.Select("[" & cmbJGMatch.SelectedItem & "]='" & Strings.Replace(strDataToImport, "'", "''") & "' and trim([" & cmbRaceMatch.SelectedItem & "])='W'").Length
                                    toInsert(6) = dtExcel.Select("[" & cmbJGMatch.SelectedItem & "]='" & Strings.Replace(strDataToImport, "'", "''") & "' and trim([" & cmbRaceMatch.SelectedItem & "])='B'").Length
                                    toInsert(7) = dtExcel.Select("[" & cmbJGMatch.SelectedItem & "]='" & Strings.Replace(strDataToImport, "'", "''") & "' and trim([" & cmbRaceMatch.SelectedItem & "])='H'").Length
                                    toInsert(8) = dtExcel.Select("[" & cmbJGMatch.SelectedItem & "]='" & Strings.Replace(strDataToImport, "'", "''") & "' and trim([" & cmbRaceMatch.SelectedItem & "])='A'").Length
                                    toInsert(9) = dtExcel.Select("[" & cmbJGMatch.SelectedItem & "]='" & Strings.Replace(strDataToImport, "'", "''") & "' and trim([" & cmbRaceMatch.SelectedItem & "])='P'").Length
                                    toInsert(10) = dtExcel.Select("[" & cmbJGMatch.SelectedItem & "]='" & Strings.Replace(strDataToImport, "'", "''") & "' and trim([" & cmbRaceMatch.SelectedItem & "])='N'").Length
                                    toInsert(11) = dtExcel.Select("[" & cmbJGMatch.SelectedItem & "]='" & Strings.Replace(strDataToImport, "'", "''") & "' and trim([" & cmbRaceMatch.SelectedItem & "])='T'").Length


                                End If


                                ' Reads any stored row for this job group so the figures not taken
                                ' from the sheet can be kept.
                                Dim reader As OleDbDataReader = AAPFunctions.GetPromotionsJGInfo(displayValue)
                                Dim insert As Boolean = False
                                ' insert is True when a stored row exists, which sends the save
                                ' down the update path below; when there is no row, insert stays
                                ' False and a new row is inserted.
                                If Not reader Is Nothing Then
                                    If reader.Read Then
                                        insert = True
                                        ' In promotion mode the stored employee figures fill
                                        ' toInsert; otherwise the stored promotion figures fill
                                        ' toInsert1.
                                        If Me.bPromotion Then
                                            toInsert(0) = reader.Item("totalemployee")
                                            toInsert(1) = reader.Item("maleemployee")
                                            toInsert(2) = reader.Item("femaleemployee")
                                            toInsert(3) = reader.Item("nonminorityemployee")
                                            toInsert(4) = reader.Item("minorityemployee")
                                            toInsert(5) = reader.Item("Promotion_White_W_2")
                                            toInsert(6) = reader.Item("Promotion_BlackorAfricanAmerican_B_2")
                                            toInsert(7) = reader.Item("Promotion_HispanicorLatino_H_2")
                                            toInsert(8) = reader.Item("Promotion_AsianPacificIslander_A_2")
                                            toInsert(9) = reader.Item("Promotion_NativeHawaiian_I_2")
                                            toInsert(10) = reader.Item("Promotion_AmericanIndian_AlaskanNative_N_2")
                                            toInsert(11) = reader.Item("Promotion_TwoorMoreRaces_T_2")
                                        Else
                                            toInsert1(0) = reader.Item("totalpromotion")
                                            toInsert1(1) = reader.Item("malepromotion")
                                            toInsert1(2) = reader.Item("femalepromotion")
                                            toInsert1(3) = reader.Item("nonminoritypromotion")
                                            toInsert1(4) = reader.Item("minoritypromotion")
                                            toInsert1(5) = reader.Item("Promoted_White_W_2")
                                            toInsert1(6) = reader.Item("Promoted_BlackorAfricanAmerican_B_2")
                                            toInsert1(7) = reader.Item("Promoted_HispanicorLatino_H_2")
                                            toInsert1(8) = reader.Item("Promoted_AsianPacificIslander_A_2")
                                            toInsert1(9) = reader.Item("Promoted_NativeHawaiian_I_2")
                                            toInsert1(10) = reader.Item("Promoted_AmericanIndian_AlaskanNative_N_2")
                                            toInsert1(11) = reader.Item("Promoted_TwoorMoreRaces_T_2")
                                        End If
                                    Else
                                        ' With no stored row, the array not filled from the sheet
                                        ' is zeroed before saving.
                                        If Me.bPromotion Then
                                            For k = 0 To 11
                                                toInsert(k) = 0
                                            Next
                                        Else
                                            For k = 0 To 11
                                                toInsert1(k) = 0
                                            Next
                                        End If


                                    End If
                                    reader.Close()
                                Else
                                    ' A Nothing reader is handled like a missing row.
                                    If Me.bPromotion Then
                                        For k = 0 To 11
                                            toInsert(k) = 0
                                        Next
                                    Else
                                        For k = 0 To 11
                                            toInsert1(k) = 0
                                        Next
                                    End If
                                End If
                                ' Receives both arrays together with strErrorMessage, whose 13
                                ' slots are passed unchanged to the insert or update call.
                                AAPFunctions.CalculateJGAnalysisForPromotion(toInsert, toInsert1, strErrorMessage)
                                ' insert False means no stored row was read, so a new row is
                                ' written; otherwise the existing row is updated.
                                If Not insert Then
                                    AAPFunctions.InsertPromotionsJGData(displayValue, toInsert, toInsert1, strErrorMessage)
                                    frmImportPromotions.bImported = True
                                Else
                                    frmImportPromotions.bImported = True
                                    AAPFunctions.UpdatePromotionsJGData(displayValue, toInsert, toInsert1, strErrorMessage)

                                End If

                            Else
                                ' A job group mapped to "- None -" goes only through the update
                                ' path, never insert. When importing employees, the employee
                                ' counts are zeroed but the stored promotion figures are reloaded
                                ' so they are kept.
                                If Not Me.bPromotion Then
                                    For k = 0 To 11
                                        toInsert1(k) = 0
                                        toInsert(k) = 0
                                    Next
                                    AAPFunctions.ReadStoredPromotions(AAPFunctions.GetPromotionsJGInfo(displayValue), toInsert1)
                                    AAPFunctions.CalculateJGAnalysisForPromotion(toInsert, toInsert1, strErrorMessage)
                                    AAPFunctions.UpdatePromotionsJGData(displayValue, toInsert, toInsert1, strErrorMessage)
                                    frmImportPromotions.bImported = True
                                Else
                                    ' In promotion mode the promotion counts stay at zero, while
                                    ' the stored employee figures are reloaded below so they are
                                    ' kept.
                                    For k = 0 To 11
                                        toInsert1(k) = 0
                                        toInsert(k) = 0
                                    Next

                                    ' If there is no stored row, the employee figures also stay at
                                    ' zero and the update still runs.
                                    Dim reader As OleDbDataReader = AAPFunctions.GetPromotionsJGInfo(displayValue)
                                    If Not reader Is Nothing Then
                                        If reader.Read Then
                                            toInsert(0) = reader.Item("totalemployee")
                                            toInsert(1) = reader.Item("maleemployee")
                                            toInsert(2) = reader.Item("femaleemployee")
                                            toInsert(3) = reader.Item("nonminorityemployee")
                                            toInsert(4) = reader.Item("minorityemployee")
                                            toInsert(5) = reader.Item("Promotion_White_W_2")
                                            toInsert(6) = reader.Item("Promotion_BlackorAfricanAmerican_B_2")
                                            toInsert(7) = reader.Item("Promotion_HispanicorLatino_H_2")
                                            toInsert(8) = reader.Item("Promotion_AsianPacificIslander_A_2")
                                            toInsert(9) = reader.Item("Promotion_NativeHawaiian_I_2")
                                            toInsert(10) = reader.Item("Promotion_AmericanIndian_AlaskanNative_N_2")
                                            toInsert(11) = reader.Item("Promotion_TwoorMoreRaces_T_2")
                                        End If
                                        reader.Close()
                                    End If
                                    frmImportPromotions.bImported = True
                                    AAPFunctions.CalculateJGAnalysisForPromotion(toInsert, toInsert1, strErrorMessage)
                                    AAPFunctions.UpdatePromotionsJGData(displayValue, toInsert, toInsert1, strErrorMessage)
                                End If

                            End If

                            ' Runs for every grid row, including rows mapped to "- None -", so the
                            ' bar reaches its maximum when the loop finishes.
                            Me.Invoke(Sub() .pbImportProgress.PerformStep())

                        Next
                    End If

                    ' Also shown when the grid has no data table and nothing was processed; the
                    ' early exits above return before reaching it.
                    Me.Invoke(Sub() MsgBox("The import process has completed successfully"))
                End With
            End With
        Catch ex As Exception
            ' The exception goes to the log with an empty message and is then shown to the user,
            ' which ends the import without rethrowing.
            log.Error("", ex)
            Me.Invoke(Sub() MsgBox(ex.Message, , "Exception"))
        Finally
            ' The form is Nothing only after the load failure above, which has already closed it.
            If frmImportProgress IsNot Nothing Then
                Me.Invoke(Sub() frmImportProgress.Close())
            End If
            frmImportProgress = Nothing
            ' Put back on every exit path, including the early Exit Sub statements, since they
            ' also run through Finally.
            Control.CheckForIllegalCrossThreadCalls = True
        End Try
        log.Debug("<<")
    End Sub
#End Region
End Class
