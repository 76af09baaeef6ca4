' Imports cell counts from a spreadsheet into the per-job-group termination impact analysis, and
' handles this form's editing, help, save and import controls. The import dialog opened by
' pictureBoxImport_Click is handed ImportImpactAnalysisTermination as its import procedure. That
' procedure reads the selected sheet, checks that every filled row has valid race, gender and job
' group values, and counts terminations for each matched job group. It then inserts or updates the
' stored totals and sets the dialog's bImported flag. When bImported is set, the click handler
' replaces this form with a fresh instance.
Imports System.Windows.Forms
Imports Jet.OleDb
Imports System.Security
Imports System.Data.SqlClient
Imports log4net

Partial Public Class Frm_ImpactAnalysisTermination
    Inherits EVRAZO.MDIChild

#Region "Class Fields"
    ''' <summary>
    ''' Serves both as the Notes column name in DSTerminations and as the Name of the note text box
    ''' that txt_Enter recognises.
    ''' </summary>
    Private Const strNotes As String = "Notes"
#End Region

    ''' <summary>
    ''' Builds two 13-slot arrays for each mapped job group, using indexes 0 to 11: counts from the
    ''' sheet and the totals already stored. CalculateJGAnalysisForTermination combines them before
    ''' the Insert or Update call writes them. UI work goes through Me.Invoke so that it runs on the
    ''' form's thread.
    ''' </summary>
    Private Sub ImportImpactAnalysisTermination()
        log.Debug(">>")
        ' Turns the cross-thread check off for the whole import. The Finally block turns it back
        ' on, and it also runs after each early Exit Sub.
        Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False

        Dim DS_JobGroups_Hires As DataSet
        Dim HourlyRateNames() As String
        Dim pf As frmImportProgress1 = frmImportTermination.frmImportProg
        Dim objDatatable As DataTable

        Try

            ' Each row of this table pairs a stored job group field name (column 0) with the sheet
            ' job group chosen for it (column 1). The progress bar advances one step per row.
            objDatatable = frmImportTermination.dgJGMatch.DataSource

            Dim objCmdSelect As Jet.OleDb.OleDbCommand
            objCmdSelect = frmImportTermination.objCmdSelect

            Dim cmbSheetList As ComboBox = frmImportTermination.cmbTables
            Dim cmbRaceMatch As ComboBox = frmImportTermination.cmbMatchRace
            Dim cmbGenderMatch As ComboBox = frmImportTermination.cmbMatchGender
            Dim cmbJobGroupMatch As ComboBox = frmImportTermination.cmbMatchJG

            Me.Invoke(Sub() pf.pbImportProgress.Minimum = 0)
            Me.Invoke(Sub() pf.pbImportProgress.Maximum = objDatatable.Rows.Count)
            Me.Invoke(Sub() pf.pbImportProgress.Step = 1)
            frmImportTermination.bImported = False
            Dim i As Integer

            If Not objDatatable Is Nothing Then

                'Import Termination's data
                Dim DatatableTerminationLevel As DataTable
                Dim TerminationJGMatch() As Integer
                Dim TerminationSubTotalNewEmpMatch() As Integer


                ' ReDim with 12 gives 13 elements, indexes 0 to 12. HourlyRateNames stays filled
                ' with Nothing and is only passed along to the calculate and save calls.
                ReDim TerminationJGMatch(12)
                ReDim TerminationSubTotalNewEmpMatch(12)
                ReDim HourlyRateNames(12)


                'Get the data from Excel
                If frmImportTermination.isExcelDataReader Then
                    DatatableTerminationLevel = frmImportTermination.exelDataSet.Tables(cmbSheetList.SelectedValue.ToString)
                Else
                    ' When the ExcelDataReader path is off, the sheet is queried through the
                    ' shared Jet command. A load failure clears pf before exiting, so the Finally
                    ' block does not close the progress form a second time.
                    objCmdSelect.CommandText = "SELECT * FROM [" & FUNCTIONS.AAP_Functions.ReplaceSpecialCaracters(cmbSheetList.SelectedValue) & "]"
                    If FUNCTIONS.AAP_IMPORTDATA.ExecuteExcelAdapter(objCmdSelect, DatatableTerminationLevel, True) = False Then
                        Me.Invoke(Sub() MsgBox("A fatal error has occurred while loading data from source file"))
                        Me.Invoke(Sub() pf.Close())
                        pf = Nothing
                        Exit Sub
                    End If
                End If

                ' strFiltro adds one more reject case: a row whose race, gender and job group
                ' cells are all blank, while any other race column listed in cmbRaceMatch is
                ' filled. Example: with items "- None -", "R1" and "R2", the loop ends with
                ' "trim([R2]) NOT IN ('') or ". Remove(Length-4) strips the trailing " or ", and
                ' "))" closes the clause.
                Dim strFiltro As String = ""
                'User change the matching with Race per template
                If cmbRaceMatch.Items.Count > 1 Then
                    strFiltro = "or ((trim([" & cmbRaceMatch.SelectedItem & "]) IN ('') and trim([" & _
                        cmbGenderMatch.SelectedItem & "]) IN ('') and trim([" & _
                        cmbJobGroupMatch.SelectedItem & "]) IN ('')) and ("
                    For Each race As String In cmbRaceMatch.Items
                        If race <> "- None -" Then strFiltro = strFiltro & "trim([" & race & "]) NOT IN ('') or "
                    Next
                    strFiltro = strFiltro.Remove(strFiltro.Length - 4, 4)
                    strFiltro = strFiltro & "))"
                End If
                ' A row is rejected if it has a race outside the seven listed codes, a gender
                ' other than F or M, or a blank job group, and at least one of those three cells
                ' is filled. For example, race X, gender M and job group 10 is rejected. A row
                ' with all three cells blank passes unless strFiltro catches it. Any rejected row
                ' stops the import before anything is written.
                If DatatableTerminationLevel.Select("((trim([" & cmbRaceMatch.SelectedItem & "]) NOT IN ('A','B','N','H','P','W','T') or trim([" & _
                                                         cmbGenderMatch.SelectedItem & "]) NOT IN ('F','M') or trim([" & _
                                                         cmbJobGroupMatch.SelectedItem & "]) IN ('')) and (trim([" & _
                                                         cmbRaceMatch.SelectedItem & "]) NOT IN ('') or trim([" & _
                                                         cmbGenderMatch.SelectedItem & "]) NOT IN ('') or trim([" & _
                                                         cmbJobGroupMatch.SelectedItem & "]) NOT IN ('')))" & strFiltro).Length <> 0 Then
                    Me.Invoke(Sub() MsgBox("You must know the race, gender and job group of everyone terminated."))
                    Exit Sub
                Else

                    'Start the import Process
                    For i = 0 To objDatatable.Rows.Count - 1

                        ' The progress form's Stopped flag is checked once per job group, so rows
                        ' already written stay written when the import is aborted.
                        If pf.Stopped Then
                            Me.Invoke(Sub() MsgBox("The import process has been aborted"))
                            Exit Sub
                        End If

                        Dim FieldsNames As String
                        Dim Row As DataRow = objDatatable.Rows(i)

                        FieldsNames = CStr(Row(0)) 'JG
                        Dim strJobGroupName As String = CStr(Row(1))
                        Dim intResults As Integer
                        ' "- None -" means no sheet job group was matched, and that row goes to
                        ' the zeroing branch below.
                        If strJobGroupName <> "- None -" Then

                            'All employee in this JG
                            TerminationSubTotalNewEmpMatch(0) = DatatableTerminationLevel.Select("[" & cmbJobGroupMatch.SelectedItem & "]='" & Replace(strJobGroupName, "'", "''") & "'").Length
                            'All employee male in this JG
                            TerminationSubTotalNewEmpMatch(1) = DatatableTerminationLevel.Select("[" & cmbJobGroupMatch.SelectedItem & "]='" & Replace(strJobGroupName, "'", "''") & "' and trim([" & cmbGenderMatch.SelectedItem & "])='M'").Length
                            TerminationSubTotalNewEmpMatch(2) = TerminationSubTotalNewEmpMatch(0) - TerminationSubTotalNewEmpMatch(1)
                            ' Index 3 counts trimmed 'W' rows and index 4 holds the rest of the
                            ' group. Indexes 5 to 11 count one race code each, and each is passed
                            ' at the same index as the matching stored race total.
                            TerminationSubTotalNewEmpMatch(3) = DatatableTerminationLevel.Select("[" & cmbJobGroupMatch.SelectedItem & "]='" & Replace(strJobGroupName, "'", "''") & "' and trim([" & cmbRaceMatch.SelectedItem & "])='W'").Length
                            TerminationSubTotalNewEmpMatch(4) = TerminationSubTotalNewEmpMatch(0) - TerminationSubTotalNewEmpMatch(3)
                            TerminationSubTotalNewEmpMatch(5) = DatatableTerminationLevel.Select("[" & cmbJobGroupMatch.SelectedItem & "]='" & Replace(strJobGroupName, "'", "''") & "' and trim([" & cmbRaceMatch.SelectedItem & "])='W'").Length
                            TerminationSubTotalNewEmpMatch(6) = DatatableTerminationLevel.Select("[" & cmbJobGroupMatch.SelectedItem & "]='" & Replace(strJobGroupName, "'", "''") & "' and trim([" & cmbRaceMatch.SelectedItem & "])='B'").Length
                            TerminationSubTotalNewEmpMatch(7) = DatatableTerminationLevel.Select("[" & cmbJobGroupMatch.SelectedItem & "]='" & Replace(strJobGroupName, "'", "''") & "' and trim([" & cmbRaceMatch.SelectedItem & "])='H'").Length
                            TerminationSubTotalNewEmpMatch(8) = DatatableTerminationLevel.Select("[" & cmbJobGroupMatch.SelectedItem & "]='" & Replace(strJobGroupName, "'", "''") & "' and trim([" & cmbRaceMatch.SelectedItem & "])='A'").Length
                            TerminationSubTotalNewEmpMatch(9) = DatatableTerminationLevel.Select("[" & cmbJobGroupMatch.SelectedItem & "]='" & Replace(strJobGroupName, "'", "''") & "' and trim([" & cmbRaceMatch.SelectedItem & "])='P'").Length
                            TerminationSubTotalNewEmpMatch(10) = DatatableTerminationLevel.Select("[" & cmbJobGroupMatch.SelectedItem & "]='" & Replace(strJobGroupName, "'", "''") & "' and trim([" & cmbRaceMatch.SelectedItem & "])='N'").Length
                            TerminationSubTotalNewEmpMatch(11) = DatatableTerminationLevel.Select("[" & cmbJobGroupMatch.SelectedItem & "]='" & Replace(strJobGroupName, "'", "''") & "' and trim([" & cmbRaceMatch.SelectedItem & "])='T'").Length

                            ' A stored record for this field name is loaded into
                            ' TerminationJGMatch. With no reader, or a reader that returns no row,
                            ' indexes 0 to 11 are zeroed, and registry_exist stays False so the
                            ' row is inserted instead of updated.
                            Dim dataread As OleDbDataReader = AAPFunctions.GetTerminationsJGInfo(FieldsNames)
                            Dim registry_exist As Boolean = False
                            If Not dataread Is Nothing Then
                                If dataread.Read Then
                                    registry_exist = True
                                    For intResults = 0 To 4
                                        TerminationJGMatch(0) = dataread.Item("Termination_Job_Total_Employee")
                                        TerminationJGMatch(1) = dataread.Item("Termination_Job_Male_Employee")
                                        TerminationJGMatch(2) = dataread.Item("Termination_Job_Female_Employee")
                                        TerminationJGMatch(3) = dataread.Item("Termination_Job_NonMinorities_Employee")
                                        TerminationJGMatch(4) = dataread.Item("Termination_Job_Minorities_Employee")
                                        TerminationJGMatch(5) = dataread.Item("Termination_White_W_3")
                                        TerminationJGMatch(6) = dataread.Item("Termination_BlackorAfricanAmerican_B_3")
                                        TerminationJGMatch(7) = dataread.Item("Termination_HispanicorLatino_H_3")
                                        TerminationJGMatch(8) = dataread.Item("Termination_AsianPacificIslander_A_3")
                                        TerminationJGMatch(9) = dataread.Item("Termination_NativeHawaiian_I_3")
                                        TerminationJGMatch(10) = dataread.Item("Termination_AmericanIndian_AlaskanNative_N_3")
                                        TerminationJGMatch(11) = dataread.Item("Termination_TwoorMoreRaces_T_3")
                                    Next
                                Else
                                    For intResults = 0 To 11
                                        TerminationJGMatch(intResults) = 0
                                    Next
                                End If
                                dataread.Close()
                            Else
                                For intResults = 0 To 11
                                    TerminationJGMatch(intResults) = 0
                                Next
                            End If

                            ' CalculateJGAnalysisForTermination receives both arrays after the
                            ' sheet counts and stored totals are filled. Its results are saved by
                            ' whichever of Insert or Update matches registry_exist.
                            AAPFunctions.CalculateJGAnalysisForTermination(TerminationJGMatch, TerminationSubTotalNewEmpMatch, HourlyRateNames)

                            If registry_exist = False Then
                                AAPFunctions.InsertTerminationsJGData(FieldsNames, TerminationJGMatch, TerminationSubTotalNewEmpMatch, HourlyRateNames)
                                frmImportTermination.bImported = True
                            Else
                                frmImportTermination.bImported = True
                                AAPFunctions.UpdateTerminationsJGData(FieldsNames, TerminationJGMatch, TerminationSubTotalNewEmpMatch, HourlyRateNames)
                            End If
                        Else
                            ' An unmatched job group is written as all zeros through Update, never
                            ' Insert, so any stored counts for that field name are cleared.
                            For intResults = 0 To 11
                                TerminationSubTotalNewEmpMatch(intResults) = 0
                                TerminationJGMatch(intResults) = 0
                            Next
                            AAPFunctions.CalculateJGAnalysisForTermination(TerminationJGMatch, TerminationSubTotalNewEmpMatch, HourlyRateNames)
                            AAPFunctions.UpdateTerminationsJGData(FieldsNames, TerminationJGMatch, TerminationSubTotalNewEmpMatch, HourlyRateNames)
                            frmImportTermination.bImported = True
                        End If
                        Me.Invoke(Sub() pf.pbImportProgress.PerformStep())
                    Next i

                End If

            End If

            Me.Invoke(Sub() MsgBox("The import process has completed successfully"))
        Catch ex As Exception
            log.Error("", ex)
            Me.Invoke(Sub() MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception"))
        Finally
            If pf IsNot Nothing Then Me.Invoke(Sub() pf.Close())
            pf = Nothing
            Windows.Forms.Control.CheckForIllegalCrossThreadCalls = True
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Shared focus handler for the grid's text boxes. It sizes both captions to end at the panel's
    ''' left edge, shows the review period, and picks a help sentence by the sender's Name. A Name
    ''' that is not listed clears the help caption.
    ''' </summary>
    Private Sub txt_Enter(sender As Object, e As EventArgs)
        log.Debug(">>")
        AAPFunctions.TextBoxEnter(sender)
        Label1.Size = New Size(pnlMain.Location.X, Label1.Size.Height)
        Label2.Size = New Size(pnlMain.Location.X - 5, Label2.Size.Height)
        Label2.Text = _const.CompanyLastAAPYearStart & " through " & _const.CompanyLastAAPYearEnded
        If sender.Name = "Terminated_Total" Then
            Label1.Text = "Number of terminations from this job group during the period under review."
        ElseIf sender.Name = "Terminated_Female" Then
            Label1.Text = "Number of female terminations from this job group during the period under review."
        ElseIf sender.Name = "Terminated_Minorities" Then
            Label1.Text = "Number of minority terminations from this job group during the period under review."
        ElseIf sender.Name = "Terminated_BlackorAfricanAmerican_B_3" Then
            Label1.Text = "Enter the total number of Black or African American Employees who were terminated from this job group during the period under review."
        ElseIf sender.Name = "Terminated_HispanicorLatino_H_3" Then
            Label1.Text = "Enter the total number of Hispanic or Latino employees who were terminated from this job group during the period under review."
        ElseIf sender.Name = "Terminated_AsianPacificIslander_A_3" Then
            Label1.Text = "Enter the total number of Asian employees who were terminated from this job group during the period under review."
        ElseIf sender.Name = "Terminated_NativeHawaiian_I_3" Then
            Label1.Text = "Enter the total number of Native Hawaiian or Pacific Islander employees who were terminated from this job group during the period under review."
        ElseIf sender.Name = "Terminated_AmericanIndian_AlaskanNative_N_3" Then
            Label1.Text = "Enter the total number of American Indian/Alaskan Native employees who were terminated from this job group during the period under review."
        ElseIf sender.Name = "Terminated_TwoorMoreRaces_T_3" Then
            Label1.Text = "Enter the total number of Two or More Races employees who were terminated from this job group during the period under review."
        ElseIf sender.Name = strNotes Then
            Label1.Text = "Add a note for this job group."
        ElseIf sender.Name = "Termination_Job_Total_Employee" Or _
               sender.Name = "Termination_Job_Female_Employee" Or _
               sender.Name = "Termination_Job_Minorities_Employee" Or _
               sender.Name = "Termination_BlackorAfricanAmerican_B_3" Or _
               sender.Name = "Termination_HispanicorLatino_H_3" Or _
               sender.Name = "Termination_AsianPacificIslander_A_3" Or _
               sender.Name = "Termination_NativeHawaiian_I_3" Or _
               sender.Name = "Termination_AmericanIndian_AlaskanNative_N_3" Or _
               sender.Name = "Termination_TwoorMoreRaces_T_3" Then
            Label1.Text = "This row is automatically populated, but you must first complete Step 8."
        Else
            Label1.Text = ""
            log.Debug("<<")
        End If
    End Sub

    ''' <summary>
    ''' Keeps the two caption labels the same width as the space left of pnlMain whenever the form
    ''' resizes, matching the sizing done in txt_Enter.
    ''' </summary>
    Private Sub Frm_ImpactAnalysisTermination_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Label1.Size = New Size(pnlMain.Location.X, Label1.Size.Height)
        Label2.Size = New Size(pnlMain.Location.X - 5, Label2.Size.Height)
    End Sub

    Private Sub Pic_Help_Click(sender As Object, e As EventArgs) Handles Pic_Help.Click
        log.Debug(">>")
        ' Opens the compiled help file from the application folder at the page for this step.
        Help.ShowHelp(Me, Application.StartupPath.ToString & "\EVRAZO.chm", "Pages\Completing Step 9 (Impact Analysis for Terminations).htm")
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Pressing Enter moves focus to the next tab stop and wraps within the form, so the grid can
    ''' be filled from the keyboard.
    ''' </summary>
    Private Sub txt_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            SelectNextControl(sender, True, True, True, True)
        End If
    End Sub

    ''' <summary>
    ''' The note box's grandparent Text holds the job group code, which finds the matching
    ''' DSTerminations row. Select(...)(0) requires that row to exist. impact_Termination is set
    ''' only when the stored note was null or differs from the box, and the new text is then written
    ''' into the row.
    ''' </summary>
    Private Sub txt_Note_TextChanged(sender As Object, e As EventArgs)
        log.Debug(">>")
        Dim RowTerminations As DataRow = Nothing
        RowTerminations = DSTerminations.Tables(0).Select("JobGroupCode='" & _
                                                          Replace(CType(sender, TextBox).Parent.Parent.Text, "'", "''") & "'", "")(0)
        If IsDBNull(RowTerminations(strNotes)) Then
            impact_Termination = True
        Else
            If RowTerminations(strNotes) <> sender.Text Then impact_Termination = True
        End If
        RowTerminations(strNotes) = sender.Text
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxSave_Click(sender As Object, e As EventArgs) Handles pictureBoxSave.Click
        log.Debug(">>")
        ' Moving focus to the save icon first makes the active editor lose focus before SaveData
        ' runs.
        pictureBoxSave.Focus()
        SaveData()
        MsgBox("Your work has been saved.")
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Swaps the save icon image on hover, and MouseLeave restores it.
    ''' </summary>
    Private Sub pictureBoxSave_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxSave.MouseEnter
        log.Debug(">>")
        pictureBoxSave.BackgroundImage = My.Resources.Save2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxSave_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxSave.MouseLeave
        log.Debug(">>")
        pictureBoxSave.BackgroundImage = My.Resources.Save1
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Opens the import dialog modally with ImportImpactAnalysisTermination as its procedure. If
    ''' any job group was written, this form is replaced by a new instance in the same MDI parent so
    ''' the grid reloads the saved data. The dialog is disposed either way.
    ''' </summary>
    Private Sub pictureBoxImport_Click(sender As Object, e As EventArgs) Handles pictureBoxImport.Click
        log.Debug(">>")
        frmImportTermination = New frmImportImpactAnalysisForHiring
        frmImportTermination.Owner = Me
        frmImportTermination.Text = "Import No. of Terminations"
        frmImportTermination.ImportProc = AddressOf ImportImpactAnalysisTermination
        frmImportTermination.ShowDialog()
        If frmImportTermination.bImported Then
            Dim f As Frm_ImpactAnalysisTermination = New Frm_ImpactAnalysisTermination
            f.MdiParent = Me.MdiParent
            Me.Close()
            f.Show()
        End If
        frmImportTermination.Dispose()
        frmImportTermination = Nothing
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Shows the hover image for the import icon.
    ''' </summary>
    Private Sub pictureBoxImport_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxImport.MouseEnter
        log.Debug(">>")
        pictureBoxImport.BackgroundImage = My.Resources.Import2
        log.Debug("<<")
    End Sub

End Class
