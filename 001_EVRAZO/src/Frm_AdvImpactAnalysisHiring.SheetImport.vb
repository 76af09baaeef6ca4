' Imports a spreadsheet table of people into stored hiring figures for each job group.
' ImportImpactAnalysisForHiring takes its settings from Frm_importHiring: the job group match
' grid, the chosen sheet, and the columns that hold job group, race and gender. It loads the sheet
' from an in-memory data set or through an OleDb query, and rejects the whole sheet if any partly
' filled row has invalid codes. For each grid row it counts matching sheet rows into one array,
' loads the other array from the stored record, runs CalculateJGAnalysisForHiring, and inserts or
' updates that record. Progress and messages go through Invoke to frmImportProgress1, whose
' Stopped flag can end the loop early.
Imports System.Data
Imports Jet.OleDb
Imports EVRAZO.FUNCTIONS
Imports log4net

Partial Public Class Frm_AdvImpactAnalysisHiring
    Inherits MDIChild

#Region "abstract methods"

    ''' <summary>
    ''' Each grid row is written to storage as soon as it is processed. Leaving through a validation
    ''' failure, an abort or an exception therefore leaves the earlier groups saved. On every one of
    ''' those exits the Finally block still closes the progress form.
    ''' </summary>
    Private Sub ImportImpactAnalysisForHiring()
        log.Debug(">>")
        ' The grid, the combo boxes and objCmdSelect of Frm_importHiring are read directly, not
        ' through Invoke. The cross-thread check is switched off for the whole run and switched
        ' back on in Finally.
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        Dim frm As frmImportProgress1 = Frm_importHiring.frmImportProg

        Dim i_Rows As Integer, ij As Integer, ir As Integer
        Dim s_JobGroupMatch As String, s_SqlWhere As String
        Dim b_DataExist As Boolean
        Dim dt_Import As DataTable = Nothing, DataTableGridView As DataTable
        Dim dataReader As OleDbDataReader, dataRow As DataRow
        Dim objCmdSelect As OleDbCommand
        Dim cmbTables As ComboBox, cmbMatchJG As ComboBox, cmbMatchRace As ComboBox, cmbMatchGender As ComboBox
        Dim DBType As frmImportImpactAnalysisForHiring.DBType
        ' ia_HiredNumbers gets 14 slots and ia_HiredNumbersRemaining gets 14 slots, of which only
        ' 0 to 12 are filled from the sheet or the stored record. s_RaceMatch gets 16 slots and is
        ' only passed along, never filled here.
        Dim ia_HiredNumbers() As Integer, ia_HiredNumbersRemaining() As Integer, s_RaceMatch() As String

        Dim msg As String

        Try
            DataTableGridView = CType(Frm_importHiring.dgJGMatch.DataSource, DataTable)
            ' This is the last row index. A grid with 3 rows gives 2 here and a progress maximum
            ' of 3. An empty grid gives -1, so the loop does not run and the success message still
            ' appears.
            i_Rows = DataTableGridView.Rows.Count - 1

            objCmdSelect = Frm_importHiring.objCmdSelect
            cmbTables = Frm_importHiring.cmbTables
            cmbMatchJG = Frm_importHiring.cmbMatchJG
            cmbMatchRace = Frm_importHiring.cmbMatchRace
            cmbMatchGender = Frm_importHiring.cmbMatchGender

            Me.Invoke(Sub() frm.pbImportProgress.Minimum = 0)
            Me.Invoke(Sub() frm.pbImportProgress.Maximum = i_Rows + 1)
            Me.Invoke(Sub() frm.pbImportProgress.Step = 1)

            ' This is cleared before any work. It becomes True only once a job group has been
            ' inserted or updated.
            Frm_importHiring.bImported = False

            'Get data from Table User selected to Import
            If DataTableGridView IsNot Nothing Then
                ReDim ia_HiredNumbers(13)
                ReDim ia_HiredNumbersRemaining(13)
                ReDim s_RaceMatch(15)
                ' One branch takes the sheet as already loaded into exelDataSet, keyed by the
                ' selected table name. The other branch queries the file through the shared OleDb
                ' command.
                If (Frm_importHiring.isExcelDataReader = True) Then
                    dt_Import = Frm_importHiring.exelDataSet.Tables(cmbTables.SelectedValue.ToString)
                Else
                    objCmdSelect.CommandText = "SELECT * FROM [" & AAP_Functions.ReplaceSpecialCaracters(cmbTables.SelectedValue) & "]"
                    ' When loading fails, frm is set to Nothing after closing it, so the Finally
                    ' block does not close it a second time.
                    If AAP_IMPORTDATA.ExecuteExcelAdapter(objCmdSelect, dt_Import, True) = False Then
                        Me.Invoke(Sub() MsgBox("A fatal error has occurred while loading data from source file"))
                        Me.Invoke(Sub() frm.Close())
                        frm = Nothing
                        Exit Sub
                    End If
                End If

                ' The two branches differ in the allowed codes and the message text. Applicant
                ' data also accepts U for unknown race and unknown gender.
                If bApplicant = False Then
                    s_SqlWhere = ""
                    ' With more than one race column listed, an extra clause also catches rows
                    ' whose chosen race, gender and job group cells are all blank while some other
                    ' listed race column holds a value. The "- None -" entry is skipped as a
                    ' column name.
                    If cmbMatchRace.Items.Count > 1 Then
                        s_SqlWhere = "or ((trim([" & cmbMatchRace.SelectedItem & "]) IN ('') and trim([" & cmbMatchGender.SelectedItem & "]) IN ('') and trim([" & cmbMatchJG.SelectedItem & "]) IN ('')) and ("    '' add race checks
                        For Each msg In cmbMatchRace.Items  '- None -
                            If msg = "- None -" Then Continue For
                            s_SqlWhere = s_SqlWhere & "trim([" & msg & "]) NOT IN ('') or "
                        Next
                        ' This drops the trailing " or " (4 characters) left by the loop, so the
                        ' clause ends at the last NOT IN ('') test.
                        s_SqlWhere = s_SqlWhere.Remove(s_SqlWhere.Length - 4, 4)
                        s_SqlWhere = s_SqlWhere & "))"
                    End If
                    ' A row is rejected when its race or gender code is outside the list, or its
                    ' job group is blank, provided at least one of the three cells is filled. For
                    ' example, race X, gender M and group 10 is rejected. A row blank in all three
                    ' cells passes unless the extra clause matches it. Any match aborts the whole
                    ' import before anything is written.
                    If dt_Import.Select("((trim([" & cmbMatchRace.SelectedItem & "]) NOT IN ('A','B','N','H','P','W','T') or trim([" & cmbMatchGender.SelectedItem & "]) NOT IN ('F','M') or trim([" & cmbMatchJG.SelectedItem & "]) IN ('')) and (trim([" & cmbMatchRace.SelectedItem & "]) NOT IN ('') or trim([" & cmbMatchGender.SelectedItem & "]) NOT IN ('') or trim([" & cmbMatchJG.SelectedItem & "]) NOT IN ('')))" & s_SqlWhere).Length <> 0 Then
                        Me.Invoke(Sub() MsgBox("You must know the race, gender and job group of everyone hired."))
                        ' Exit Sub here still runs the Finally block, which closes the progress
                        ' form and restores the cross-thread check.
                        Exit Sub
                    End If

                Else 'applicants
                    s_SqlWhere = ""
                    If cmbMatchRace.Items.Count > 1 Then
                        s_SqlWhere = "or ((trim([" & cmbMatchRace.SelectedItem & "]) IN ('') and trim([" & cmbMatchGender.SelectedItem & "]) IN ('') and trim([" & cmbMatchJG.SelectedItem & "]) IN ('')) and (" '' add race checks
                        For Each msg In cmbMatchRace.Items  '- None -
                            If msg = "- None -" Then Continue For
                            s_SqlWhere = s_SqlWhere & "trim([" & msg & "]) NOT IN ('') or "
                        Next
                        s_SqlWhere = s_SqlWhere.Remove(s_SqlWhere.Length - 4, 4)
                        s_SqlWhere = s_SqlWhere & "))"
                    End If
                    If dt_Import.Select("((trim([" & cmbMatchRace.SelectedItem & "]) NOT IN ('A','B','N','H','P','W','T','U') or trim([" & cmbMatchGender.SelectedItem & "]) NOT IN ('F','M','U') or trim([" & cmbMatchJG.SelectedItem & "]) IN ('')) and (trim([" & cmbMatchRace.SelectedItem & "]) NOT IN ('') or trim([" & cmbMatchGender.SelectedItem & "]) NOT IN ('') or trim([" & cmbMatchJG.SelectedItem & "]) NOT IN ('')))" & s_SqlWhere).Length <> 0 Then
                        Me.Invoke(Sub() MsgBox("Your data has errors. Please use valid codes for race, gender and job groups."))
                        Exit Sub
                    End If
                End If

                ' Column 0 of each grid row is the stored job group to write. Column 1 is the job
                ' group value as it appears in the sheet.
                For ir = 0 To i_Rows
                    ' The stop request is checked once per grid row, before that row is processed.
                    ' The Return leaves earlier rows saved.
                    If frm.Stopped Then
                        Me.Invoke(Sub() MsgBox("The import process has been aborted"))
                        Return
                    End If
                    dataRow = DataTableGridView.Rows.Item(ir)
                    s_JobGroupMatch = dataRow.Item(0)
                    Dim s_JGSheet As String = dataRow.Item(1)
                    ' A sheet value of "- None -" skips counting. The sheet array then stays all
                    ' zero from the reset at the end of the previous iteration, or from ReDim on
                    ' the first one.
                    If s_JGSheet <> "- None -" Then
                        If bApplicant Then
                            ' Job group matching compares the untrimmed cell to the sheet value
                            ' with single quotes doubled. Race and gender are compared trimmed.
                            ia_HiredNumbers(0) = dt_Import.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(s_JGSheet, "'", "''") & "'").Length
                            ia_HiredNumbers(1) = dt_Import.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(s_JGSheet, "'", "''") & "' and trim([" & cmbMatchGender.SelectedItem & "])='M'").Length
                            ia_HiredNumbers(2) = dt_Import.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(s_JGSheet, "'", "''") & "' and trim([" & cmbMatchGender.SelectedItem & "])='F'").Length
                            ' Sex unknown is the remainder, so rows coded U or anything else count
                            ' here. For example, 10 rows with 4 M and 5 F give 1.
                            ia_HiredNumbers(3) = ia_HiredNumbers(0) - ia_HiredNumbers(1) - ia_HiredNumbers(2)
                            ia_HiredNumbers(4) = dt_Import.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(s_JGSheet, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='W'").Length
                            ' Minorities are the rows coded B, A, N, H, P or T.
                            ia_HiredNumbers(5) = dt_Import.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(s_JGSheet, "'", "''") & "' and (trim([" & cmbMatchRace.SelectedItem & "])='B' or trim([" & cmbMatchRace.SelectedItem & "])='A' or trim([" & cmbMatchRace.SelectedItem & "])='N' or trim([" & cmbMatchRace.SelectedItem & "])='H' or trim([" & cmbMatchRace.SelectedItem & "])='P' or trim([" & cmbMatchRace.SelectedItem & "])='T')").Length
                            ' Race unknown is the total minus white minus minorities. For example,
                            ' 10 rows with 6 W and 3 in the minority codes give 1.
                            ia_HiredNumbers(6) = ia_HiredNumbers(0) - ia_HiredNumbers(4) - ia_HiredNumbers(5)
                            ' Slots 7 to 13 hold single codes in the order W, B, H, A, P, N, T.
                            ' Slot 7 repeats the W count of slot 4.
                            ia_HiredNumbers(7) = dt_Import.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(s_JGSheet, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='W'").Length
                            ia_HiredNumbers(8) = dt_Import.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(s_JGSheet, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='B'").Length
                            ia_HiredNumbers(9) = dt_Import.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(s_JGSheet, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='H'").Length
                            ia_HiredNumbers(10) = dt_Import.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(s_JGSheet, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='A'").Length
                            ia_HiredNumbers(11) = dt_Import.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(s_JGSheet, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='P'").Length
                            ia_HiredNumbers(12) = dt_Import.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(s_JGSheet, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='N'").Length
                            ia_HiredNumbers(13) = dt_Import.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(s_JGSheet, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='T'").Length
                        Else
                            ' For hires the sheet fills ia_HiredNumbersRemaining instead. This
                            ' array has no sex-unknown slot, so every later index is one lower
                            ' than in the applicant layout.
                            ia_HiredNumbersRemaining(0) = dt_Import.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(s_JGSheet, "'", "''") & "'").Length
                            ia_HiredNumbersRemaining(1) = dt_Import.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(s_JGSheet, "'", "''") & "' and trim([" & cmbMatchGender.SelectedItem & "])='M'").Length
                            ' Female is the total minus male. Validation for hires allows only F
                            ' or M in filled rows.
                            ia_HiredNumbersRemaining(2) = ia_HiredNumbersRemaining(0) - ia_HiredNumbersRemaining(1)
                            ia_HiredNumbersRemaining(3) = dt_Import.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(s_JGSheet, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='W'").Length
                            ia_HiredNumbersRemaining(4) = dt_Import.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(s_JGSheet, "'", "''") & "' and (trim([" & cmbMatchRace.SelectedItem & "])='B' or trim([" & cmbMatchRace.SelectedItem & "])='A' or trim([" & cmbMatchRace.SelectedItem & "])='N' or trim([" & cmbMatchRace.SelectedItem & "])='H' or trim([" & cmbMatchRace.SelectedItem & "])='P' or trim([" & cmbMatchRace.SelectedItem & "])='T')").Length
                            ia_HiredNumbersRemaining(5) = ia_HiredNumbersRemaining(0) - ia_HiredNumbersRemaining(3) - ia_HiredNumbersRemaining(4)
                            ia_HiredNumbersRemaining(6) = dt_Import.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(s_JGSheet, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='W'").Length
                            ia_HiredNumbersRemaining(7) = dt_Import.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(s_JGSheet, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='B'").Length
                            ia_HiredNumbersRemaining(8) = dt_Import.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(s_JGSheet, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='H'").Length
                            ia_HiredNumbersRemaining(9) = dt_Import.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(s_JGSheet, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='A'").Length
                            ia_HiredNumbersRemaining(10) = dt_Import.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(s_JGSheet, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='P'").Length
                            ia_HiredNumbersRemaining(11) = dt_Import.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(s_JGSheet, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='N'").Length
                            ia_HiredNumbersRemaining(12) = dt_Import.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(s_JGSheet, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='T'").Length

                        End If
                    End If

                    ' The stored record for the job group supplies whichever array the sheet did
                    ' not fill, so an update carries those values forward. Its presence also
                    ' decides between insert and update.
                    dataReader = AAPFunctions.GetHiringJGInfo(s_JobGroupMatch)
                    b_DataExist = False
                    If Not dataReader Is Nothing Then
                        If dataReader.Read Then
                            b_DataExist = True
                            If bApplicant = True Then
                                ia_HiredNumbersRemaining(0) = dataReader("External_Hires_Total")
                                ia_HiredNumbersRemaining(1) = dataReader("External_Hires_Males")
                                ia_HiredNumbersRemaining(2) = dataReader("External_Hires_Female")
                                ia_HiredNumbersRemaining(3) = dataReader("External_Hires_NonMinorities")
                                ia_HiredNumbersRemaining(4) = dataReader("External_Hires_Minorities")
                                ia_HiredNumbersRemaining(5) = dataReader("External_Hires_RaceUnknown")
                                ia_HiredNumbersRemaining(6) = dataReader("Hire_White_W_1")
                                ia_HiredNumbersRemaining(7) = dataReader("Hire_BlackorAfricanAmerican_B_1")
                                ia_HiredNumbersRemaining(8) = dataReader("Hire_HispanicorLatino_H_1")
                                ia_HiredNumbersRemaining(9) = dataReader("Hire_AsianPacificIslander_A_1")
                                ia_HiredNumbersRemaining(10) = dataReader("Hire_NativeHawaiian_I_1")
                                ia_HiredNumbersRemaining(11) = dataReader("Hire_AmericanIndian_AlaskanNative_N_1")
                                ia_HiredNumbersRemaining(12) = dataReader("Hire_TwoorMoreRaces_T_1")

                            Else
                                ' Here the stored applicant figures are loaded in the same 14-slot
                                ' layout that the applicant branch uses for the sheet.
                                ia_HiredNumbers(0) = dataReader("Applicant_Job_Total")
                                ia_HiredNumbers(1) = dataReader("Applicant_Job_Male")
                                ia_HiredNumbers(2) = dataReader("Applicant_Job_Female")
                                ia_HiredNumbers(3) = dataReader("Applicant_Job_SexUnknown")
                                ia_HiredNumbers(4) = dataReader("Applicant_Job_NonMinorities")
                                ia_HiredNumbers(5) = dataReader("Applicant_Job_Minorities")
                                ia_HiredNumbers(6) = dataReader("Applicant_Job_RaceUnknown")
                                ia_HiredNumbers(7) = dataReader("Applicant_White_W_1")
                                ia_HiredNumbers(8) = dataReader("Applicant_BlackorAfricanAmerican_B_1")
                                ia_HiredNumbers(9) = dataReader("Applicant_HispanicorLatino_H_1")
                                ia_HiredNumbers(10) = dataReader("Applicant_AsianPacificIslander_A_1")
                                ia_HiredNumbers(11) = dataReader("Applicant_NativeHawaiian_I_1")
                                ia_HiredNumbers(12) = dataReader("Applicant_AmericanIndian_AlaskanNative_N_1")
                                ia_HiredNumbers(13) = dataReader("Applicant_TwoorMoreRaces_T_1")
                            End If
                        Else
                            ' When no record is found, the array from storage is zeroed and the
                            ' group is inserted as new.
                            If bApplicant Then
                                For ij = 0 To 12
                                    ia_HiredNumbersRemaining(ij) = 0
                                Next
                            Else
                                For ij = 0 To 13
                                    ia_HiredNumbers(ij) = 0
                                Next
                            End If
                        End If
                        dataReader.Close()
                    Else
                        ' Without a reader only the array the sheet did not fill is zeroed, and
                        ' the group is inserted as new.
                        For ij = 0 To 13
                            If bApplicant Then ia_HiredNumbersRemaining(ij) = 0 Else ia_HiredNumbers(ij) = 0
                        Next
                    End If

                    ' Both arrays and s_RaceMatch are handed over before writing. The same three
                    ' are then passed to the insert or update call.
                    CalculateJGAnalysisForHiring(ia_HiredNumbers, ia_HiredNumbersRemaining, s_RaceMatch)

                    ' b_DataExist is True only when the reader returned a row. A missing reader
                    ' and an empty result both lead to an insert.
                    If b_DataExist = False Then
                        AAPFunctions.InsertHiringJGData(s_JobGroupMatch, ia_HiredNumbers, ia_HiredNumbersRemaining, s_RaceMatch)
                        Frm_importHiring.bImported = True
                    Else
                        Frm_importHiring.bImported = True
                        AAPFunctions.UpdateHiringJGData(s_JobGroupMatch, ia_HiredNumbers, ia_HiredNumbersRemaining, s_RaceMatch)
                    End If
                    Me.Invoke(Sub() frm.pbImportProgress.PerformStep())
                    ' Both arrays are cleared so the next group, especially one skipped with "-
                    ' None -", does not inherit these counts.
                    For ij = 0 To 13
                        ia_HiredNumbers(ij) = 0
                    Next
                    For ij = 0 To 12
                        ia_HiredNumbersRemaining(ij) = 0
                    Next
                Next
            End If

            ' This is reached when the loop finishes. Early exits through Exit Sub or Return skip
            ' it.
            Me.Invoke(Sub() MsgBox("The import process has completed successfully"))
        Catch ex As Exception
            ' Any exception stops the remaining groups, logs the error and shows only its message.
            log.Error("", ex)
            Me.Invoke(Sub() MsgBox(ex.Message, , "Exception"))
        Finally
            ' The progress form is closed on every path that still holds it, including aborts and
            ' validation exits.
            If frm IsNot Nothing Then Me.Invoke(Sub() frm.Close())
            frm = Nothing
            System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = True
        End Try
        log.Debug("<<")
    End Sub
#End Region

End Class
