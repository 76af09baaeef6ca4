' Imports job-group counts from a source sheet into the stored termination analysis, either as
' terminations or as employees depending on bTermination. The column mapping, source choice and
' progress form all come from frmImportTermination. The sheet is loaded into a DataTable, every
' row is validated, and then each mapped job group is counted with DataTable.Select. The counts
' are merged with the other half already stored for that job group, passed to
' CalculateJGAnalysisForTermination, and inserted or updated. UI work goes through Me.Invoke, and
' cross-thread checks stay off until the Finally block restores them.
Imports Jet.OleDb
Imports EVRAZO.FUNCTIONS
Partial Public Class Frm_ImpactAnalysisTermination_MostFavored
    Inherits MDIChild


    Private Sub ImportImpactAnalysisTermination()
        log.Debug(">>")
        ' Cross-thread checks are switched off for the whole import and switched back on in
        ' Finally, whether the import returns early, fails or completes.
        Control.CheckForIllegalCrossThreadCalls = False

        Dim frmImportProg As frmImportProgress1
        frmImportProg = frmImportTermination.frmImportProg

        Try
            Dim dataTable As DataTable = frmImportTermination.dgJGMatch.DataSource
            ' nbRows is the last row index, not the count. With 5 mapping rows nbRows is 4, the
            ' loop runs 0 to 4, and the progress maximum is 5, so five steps fill the bar.
            Dim nbRows As Integer = dataTable.Rows.Count - 1
            Dim cmd As OleDbCommand = frmImportTermination.objCmdSelect
            Dim cmbTables As ComboBox = frmImportTermination.cmbTables
            Dim cmbMatchJG As ComboBox = frmImportTermination.cmbMatchJG
            Dim cmbMatchRace As ComboBox = frmImportTermination.cmbMatchRace
            Dim cmbMatchGender As ComboBox = frmImportTermination.cmbMatchGender
            ' The progress bar belongs to another form, so its properties are set through
            ' Me.Invoke rather than directly.
            Me.Invoke(Sub() frmImportProg.pbImportProgress.Minimum = 0)
            Me.Invoke(Sub() frmImportProg.pbImportProgress.Maximum = nbRows + 1)
            Me.Invoke(Sub() frmImportProg.pbImportProgress.Step = 1)
            ' bImported is cleared first, so it ends up True only if at least one row reaches an
            ' insert or update call.
            frmImportTermination.bImported = False

            If dataTable IsNot Nothing Then
                Dim bJGExists As Boolean
                ' The arrays have indices 0 to 12, and the code below fills and resets indices 0
                ' to 11.
                Dim TotalEmployee(12) As Integer, TotalTermination(12) As Integer
                Dim reads(12) As String
                Dim atmp As Integer
                Dim objDbjgData As DataTable = Nothing
                Dim drSelectJGData As OleDbDataReader
                ' The source data comes either from an OleDb query on the chosen sheet or from a
                ' table already loaded into exelDataSet under the same name.
                If Not frmImportTermination.isExcelDataReader Then
                    cmd.CommandText = "SELECT * FROM [" + AAP_Functions.ReplaceSpecialCaracters(cmbTables.SelectedValue) + "]"
                    ' If the load fails, the progress form is closed here and the variable is set
                    ' to Nothing, so the Finally block does not close it a second time.
                    If (Not AAP_IMPORTDATA.ExecuteExcelAdapter(cmd, objDbjgData, True)) Then
                        Me.Invoke(Sub() MsgBox("A fatal error has occurred while loading data from source file"))
                        Me.Invoke(Sub() frmImportProg.Close())
                        frmImportProg = Nothing
                        Return
                    End If
                Else
                    objDbjgData = frmImportTermination.exelDataSet.Tables(cmbTables.SelectedValue.ToString)
                End If
                Dim Nab_punkt_queryPart2 As String = ""
                ' When the race combo has more than one item, an extra clause is built. It rejects
                ' rows whose selected race, gender and job group cells are all blank while some
                ' other listed race column has a value. With items "- None -", "Race" and "Eth",
                ' the clause ends "(trim([Race]) NOT IN ('') or trim([Eth]) NOT IN ('')))".
                If cmbMatchRace.Items.Count > 1 Then
                    Nab_punkt_queryPart2 = "or ((trim([" + cmbMatchRace.SelectedItem + "]) IN ('') and trim([" + cmbMatchGender.SelectedItem + "]) IN ('') and trim([" + cmbMatchJG.SelectedItem + "]) IN ('')) and ("
                    For Each s As String In cmbMatchRace.Items
                        If s <> "- None -" Then
                            Nab_punkt_queryPart2 = Nab_punkt_queryPart2 + "trim([" + s + "]) NOT IN ('') or "
                        End If
                    Next
                    ' This drops the trailing " or " (4 characters) left by the loop before the
                    ' brackets are closed.
                    Nab_punkt_queryPart2 = Nab_punkt_queryPart2.Remove(Nab_punkt_queryPart2.Length - 4, 4)
                    Nab_punkt_queryPart2 = Nab_punkt_queryPart2 + "))"

                End If
                ' A row is rejected if its race is not one of the listed codes, its gender is not
                ' F or M, or its job group is blank, but only if at least one of the three has a
                ' value. Fully blank rows pass unless the extra clause catches them. For example,
                ' race W, gender X and job group 10 fails. One bad row stops the import before
                ' anything is written.
                If objDbjgData.Select("((trim([" + cmbMatchRace.SelectedItem + "]) NOT IN ('A','B','N','H','P','W','T') or trim([" + cmbMatchGender.SelectedItem + "]) NOT IN ('F','M') or trim([" + cmbMatchJG.SelectedItem + "]) IN ('')) and (trim([" + cmbMatchRace.SelectedItem + "]) NOT IN ('') or trim([" + cmbMatchGender.SelectedItem + "]) NOT IN ('') or trim([" + cmbMatchJG.SelectedItem + "]) NOT IN ('')))" + Nab_punkt_queryPart2).Length > 0 Then
                    If Me.bTermination = True Then
                        Me.Invoke(Sub() MsgBox("You must know the race, gender and job group of everyone terminated."))
                    Else
                        Me.Invoke(Sub() MsgBox("You must know the race, gender and job group information of all employees."))
                    End If
                    ' Returning here skips the success message, and the Finally block still closes
                    ' the progress form.
                    Return
                End If
                For currentRow As Integer = 0 To nbRows
                    ' Stopped is checked before each row, so rows already written stay written
                    ' after an abort.
                    If frmImportProg.Stopped Then
                        Me.Invoke(Sub() MsgBox("The import process has been aborted"))
                        Return
                    End If
                    Dim dataRow As DataRow = dataTable.Rows(currentRow)
                    ' Column 0 of the mapping grid is the stored job group title, and column 1 is
                    ' the sheet value mapped to it.
                    Dim jgTile As String = dataRow(0)
                    Dim jgValue As String = dataRow(1)
                    ' Rows mapped to "- None -" skip counting and go to the zeroing branch at the
                    ' end.
                    If jgValue <> "- None -" Then
                        If bTermination = True Then
                            ' Single quotes in the value are doubled so it stays a valid Select
                            ' literal. The job group is compared exactly, while gender and race
                            ' are trimmed. Index 2 is total minus males, and index 4 is total
                            ' minus W. With 10 rows, 6 of them M and 4 of them W, index 2 is 4 and
                            ' index 4 is 6.
                            TotalTermination(0) = objDbjgData.Select("[" + cmbMatchJG.SelectedItem + "]='" + Replace(jgValue, "'", "''") + "'").Length
                            TotalTermination(1) = objDbjgData.Select("[" + cmbMatchJG.SelectedItem + "]='" + Replace(jgValue, "'", "''") + "' and trim([" + cmbMatchGender.SelectedItem + "])='M'").Length
                            TotalTermination(2) = TotalTermination(0) - TotalTermination(1)
                            TotalTermination(3) = objDbjgData.Select("[" + cmbMatchJG.SelectedItem + "]='" + Replace(jgValue, "'", "''") + "' and trim([" + cmbMatchRace.SelectedItem + "])='W'").Length
                            TotalTermination(4) = TotalTermination(0) - TotalTermination(3)
                            TotalTermination(5) = objDbjgData.Select("[" + cmbMatchJG.SelectedItem + "]='" + Replace(jgValue, "'", "''") + "' and trim([" + cmbMatchRace.SelectedItem + "])='W'").Length
                            TotalTermination(6) = objDbjgData.Select("[" + cmbMatchJG.SelectedItem + "]='" + Replace(jgValue, "'", "''") + "' and trim([" + cmbMatchRace.SelectedItem + "])='B'").Length
                            TotalTermination(7) = objDbjgData.Select("[" + cmbMatchJG.SelectedItem + "]='" + Replace(jgValue, "'", "''") + "' and trim([" + cmbMatchRace.SelectedItem + "])='H'").Length
                            TotalTermination(8) = objDbjgData.Select("[" + cmbMatchJG.SelectedItem + "]='" + Replace(jgValue, "'", "''") + "' and trim([" + cmbMatchRace.SelectedItem + "])='A'").Length
                            TotalTermination(9) = objDbjgData.Select("[" + cmbMatchJG.SelectedItem + "]='" + Replace(jgValue, "'", "''") + "' and trim([" + cmbMatchRace.SelectedItem + "])='P'").Length
                            TotalTermination(10) = objDbjgData.Select("[" + cmbMatchJG.SelectedItem + "]='" + Replace(jgValue, "'", "''") + "' and trim([" + cmbMatchRace.SelectedItem + "])='N'").Length
                            TotalTermination(11) = objDbjgData.Select("[" + cmbMatchJG.SelectedItem + "]='" + Replace(jgValue, "'", "''") + "' and trim([" + cmbMatchRace.SelectedItem + "])='T'").Length
                        Else
                            ' This uses the same index layout as the termination counts, but fills
                            ' the employee array.
                            TotalEmployee(0) = objDbjgData.Select("[" + cmbMatchJG.SelectedItem + "]='" + Replace(jgValue, "'", "''") + "'").Length
                            TotalEmployee(1) = objDbjgData.Select("[" + cmbMatchJG.SelectedItem + "]='" + Replace(jgValue, "'", "''") + "' and trim([" + cmbMatchGender.SelectedItem + "])='M'").Length
                            TotalEmployee(2) = TotalEmployee(0) - TotalEmployee(1)
                            TotalEmployee(3) = objDbjgData.Select("[" + cmbMatchJG.SelectedItem + "]='" + Replace(jgValue, "'", "''") + "' and trim([" + cmbMatchRace.SelectedItem + "])='W'").Length
                            TotalEmployee(4) = TotalEmployee(0) - TotalEmployee(3)
                            TotalEmployee(5) = objDbjgData.Select("[" + cmbMatchJG.SelectedItem + "]='" + Replace(jgValue, "'", "''") + "' and trim([" + cmbMatchRace.SelectedItem + "])='W'").Length
                            TotalEmployee(6) = objDbjgData.Select("[" + cmbMatchJG.SelectedItem + "]='" + Replace(jgValue, "'", "''") + "' and trim([" + cmbMatchRace.SelectedItem + "])='B'").Length
                            TotalEmployee(7) = objDbjgData.Select("[" + cmbMatchJG.SelectedItem + "]='" + Replace(jgValue, "'", "''") + "' and trim([" + cmbMatchRace.SelectedItem + "])='H'").Length
                            TotalEmployee(8) = objDbjgData.Select("[" + cmbMatchJG.SelectedItem + "]='" + Replace(jgValue, "'", "''") + "' and trim([" + cmbMatchRace.SelectedItem + "])='A'").Length
                            TotalEmployee(9) = objDbjgData.Select("[" + cmbMatchJG.SelectedItem + "]='" + Replace(jgValue, "'", "''") + "' and trim([" + cmbMatchRace.SelectedItem + "])='P'").Length
                            TotalEmployee(10) = objDbjgData.Select("[" + cmbMatchJG.SelectedItem + "]='" + Replace(jgValue, "'", "''") + "' and trim([" + cmbMatchRace.SelectedItem + "])='N'").Length
                            TotalEmployee(11) = objDbjgData.Select("[" + cmbMatchJG.SelectedItem + "]='" + Replace(jgValue, "'", "''") + "' and trim([" + cmbMatchRace.SelectedItem + "])='T'").Length
                        End If

                        ' The stored record for the title supplies the half this import does not
                        ' provide. The reader may be Nothing.
                        drSelectJGData = AAPFunctions.GetTerminationsJGInfo(jgTile)

                        bJGExists = False
                        If drSelectJGData IsNot Nothing Then
                            If drSelectJGData.Read() Then
                                bJGExists = True
                                ' For a termination import, the employee figures are read from the
                                ' stored record, and for an employee import the termination
                                ' figures are. Some column names are literals and others come from
                                ' the form's _Name members.
                                If bTermination Then
                                    TotalEmployee(0) = drSelectJGData.Item(lbl_total_noofemployee_Name)
                                    TotalEmployee(1) = drSelectJGData.Item("Termination_Job_Male_Employee")
                                    TotalEmployee(2) = drSelectJGData.Item(lbl_female_noofemployee_Name)
                                    TotalEmployee(3) = drSelectJGData.Item("Termination_Job_NonMinorities_Employee")
                                    TotalEmployee(4) = drSelectJGData.Item(lbl_minority_noofemployee_Name)
                                    TotalEmployee(5) = drSelectJGData.Item("Termination_White_W_3")
                                    TotalEmployee(6) = drSelectJGData.Item(txt_Blacks_noofemployee_Name)
                                    TotalEmployee(7) = drSelectJGData.Item(txt_Hisp_noofemployee_Name)
                                    TotalEmployee(8) = drSelectJGData.Item(txt_AsianPI_noofemployee_Name)
                                    TotalEmployee(9) = drSelectJGData.Item(txt_NativeHawaiian_noofemployee_Name)
                                    TotalEmployee(10) = drSelectJGData.Item(txt_Native_noofemployee_Name)
                                    TotalEmployee(11) = drSelectJGData.Item(txt_TwoorMore_noofemployee_Name)
                                Else
                                    TotalTermination(0) = drSelectJGData.Item(txt_total_termination_Name)
                                    TotalTermination(1) = drSelectJGData.Item("Terminated_Males")
                                    TotalTermination(2) = drSelectJGData.Item(lbl_female_termination_Name)
                                    TotalTermination(3) = drSelectJGData.Item("Terminated_NonMinorities")
                                    TotalTermination(4) = drSelectJGData.Item(txt_minority_termination_Name)
                                    TotalTermination(5) = drSelectJGData.Item("Terminated_White_W_3")
                                    TotalTermination(6) = drSelectJGData.Item(txt_Blacks_nooftermination_Name)
                                    TotalTermination(7) = drSelectJGData.Item(txt_Hisp_nooftermination_Name)
                                    TotalTermination(8) = drSelectJGData.Item(txt_AsianPI_nooftermination_Name)
                                    TotalTermination(9) = drSelectJGData.Item(txt_NativeHawaiian_nooftermination_Name)
                                    TotalTermination(10) = drSelectJGData.Item(txt_Native_nooftermination_Name)
                                    TotalTermination(11) = drSelectJGData.Item(txt_TwoorMore_nooftermination_Name)
                                End If
                            Else
                                ' A reader with no row means no record exists yet. bJGExists stays
                                ' False, so the zeroed half is inserted along with the counted
                                ' half.
                                If bTermination Then
                                    For atmp = 0 To 11
                                        TotalEmployee(atmp) = 0
                                    Next
                                Else
                                    For atmp = 0 To 11
                                        TotalTermination(atmp) = 0
                                    Next
                                End If

                            End If
                            ' The reader is closed only in this branch, because the other branch
                            ' has no reader.
                            drSelectJGData.Close()
                        Else 'if it's a new JG
                            ' When no reader comes back, the array not taken from the sheet is reset
                            ' to zero before the insert.
                            For atmp = 0 To 11
                                If bTermination Then TotalEmployee(atmp) = 0 Else TotalTermination(atmp) = 0
                            Next
                        End If

                        ' Both arrays and reads are passed in, and reads is then handed to the
                        ' insert or update together with the counts.
                        AAPFunctions.CalculateJGAnalysisForTermination(TotalEmployee, TotalTermination, reads)

                        ' The insert is used only when no stored row was read. Otherwise the
                        ' existing row is updated.
                        If bJGExists = False Then
                            AAPFunctions.InsertTerminationsJGData(jgTile, TotalEmployee, TotalTermination, reads) 'stores the race data into the table
                            frmImportTermination.bImported = True
                        Else
                            frmImportTermination.bImported = True
                            AAPFunctions.UpdateTerminationsJGData(jgTile, TotalEmployee, TotalTermination, reads)
                        End If
                    Else 'null job group title
                        ' A job group mapped to "- None -" has both arrays zeroed and goes through
                        ' update, never insert, so any stored counts for that title are
                        ' overwritten with zeros.
                        For atmp = 0 To 11
                            TotalTermination(atmp) = 0
                            TotalEmployee(atmp) = 0
                        Next
                        AAPFunctions.CalculateJGAnalysisForTermination(TotalEmployee, TotalTermination, reads)

                        AAPFunctions.UpdateTerminationsJGData(jgTile, TotalEmployee, TotalTermination, reads)
                        frmImportTermination.bImported = True
                    End If


                    ' The bar steps once per mapping row, including "- None -" rows, so it matches
                    ' the maximum set earlier.
                    Me.Invoke(Sub() frmImportProg.pbImportProgress.PerformStep())
                Next
            End If


            Me.Invoke(Sub() MsgBox("The import process has completed successfully"))
        Catch ex As Exception
            ' Any exception ends the loop. Rows written before it remain, and only the message is
            ' shown to the user.
            log.Error("", ex)
            Me.Invoke(Sub() MsgBox(ex.Message, , "Exception"))
        Finally
            ' frmImportProg is Nothing only after the load-failure path has already closed it.
            If frmImportProg IsNot Nothing Then
                Me.Invoke(Sub() frmImportProg.Close())
            End If
            frmImportProg = Nothing
            Control.CheckForIllegalCrossThreadCalls = True
        End Try
        log.Debug("<<")
    End Sub


End Class
