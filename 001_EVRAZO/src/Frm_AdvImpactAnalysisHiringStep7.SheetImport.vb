' Imports a sheet of hiring or applicant records into the per-job-group hiring impact analysis,
' working from a background thread and reporting through the progress form held by
' Frm_importHiring. The source table comes either from an already loaded dataset or from an OleDb
' query. Its race, gender and job group codes are checked before anything is written. For each job
' group mapped in the matching grid, one side of the analysis is counted from the sheet and the
' other side is read from the stored record for that group: applicants come from the sheet when
' bApplicant is set, and hires come from it otherwise. Both arrays then pass through
' CalculateJGAnalysisForHiring and are inserted or updated for that group.
Imports CrystalDecisions.Shared
Imports System.IO
Imports Jet.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Runtime.InteropServices
Imports log4net

Imports EVRAZO.FUNCTIONS
Imports EVRAZO.MESSAGESTRING
Imports EVRAZO.REPORTS

Partial Public Class Frm_AdvImpactAnalysisHiringStep7
	Inherits Global.EVRAZO.MDIChild

	''' <summary>
	''' Relies on Frm_importHiring already holding the matching grid, the table and column combo
	''' boxes and objCmdSelect, and on bApplicant to pick which side of the analysis the sheet
	''' supplies.
	''' </summary>
	Private Sub ImportImpactAnalysisForHiring()
		log.Debug(">>")
		' Cross-thread checks stay off for the whole run, and the Finally block turns them back on
		' however the method exits, including the early Exit Sub paths.
		Control.CheckForIllegalCrossThreadCalls = False
		Dim myForm As frmImportProgress1
		myForm = Frm_importHiring.frmImportProg
		Dim dt As DataTable
		Dim nRowsCount As Integer
		Dim cmdSelect As OleDbCommand
		Dim cmbTables As ComboBox
		Dim cmbMatchJobGroupHiring As ComboBox
		Dim cmbMatchRaceHiring As ComboBox
		Dim cmbMatchGenderHiring As ComboBox
		Dim dsCurrent As DataTable = Nothing


		Dim i As Integer
		Dim k As Integer
		Dim row As DataRow
		Dim ID As String
		Dim Job As String
		Dim rsTemp As OleDbDataReader

		Dim bRecExist As Boolean
		Try

            Dim iDBType As frmImportImpactAnalysisForHiring.DBType

            ' Each grid row holds the stored group ID in column 0 and the matching job group value
            ' from the sheet in column 1.
            dt = Frm_importHiring.dgJGMatch.DataSource
            ' nRowsCount is the last row index, so with 5 grid rows the loop runs i = 0 to 4 and
            ' the bar's Maximum becomes 5.
            nRowsCount = dt.Rows.Count - 1
            cmdSelect = Frm_importHiring.objCmdSelect
            cmbTables = Frm_importHiring.cmbTables
            cmbMatchJobGroupHiring = Frm_importHiring.cmbMatchJG
            cmbMatchRaceHiring = Frm_importHiring.cmbMatchRace
            cmbMatchGenderHiring = Frm_importHiring.cmbMatchGender

			' Changes to the progress form go through Me.Invoke so they run on the form's own
			' thread.
			Me.Invoke(Sub() myForm.pbImportProgress.Minimum = 0)
			Me.Invoke(Sub() myForm.pbImportProgress.Maximum = nRowsCount + 1)
			Me.Invoke(Sub() myForm.pbImportProgress.Step = 1)

            ' Starts out false and becomes true once any job group is inserted or updated, so a
            ' run that fails partway can still report a partial import.
            Frm_importHiring.bImported = False

            If Not (dt Is Nothing) Then
				Dim totals(13) As Integer
				Dim appsHir(13) As Integer
				Dim insertInto(15) As String
				' With the data reader option the sheet is already in exelDataSet; otherwise the
				' selected sheet name is cleaned of special characters, bracketed and queried.
				If Frm_importHiring.isExcelDataReader Then
					dsCurrent = Frm_importHiring.exelDataSet.Tables(cmbTables.SelectedValue.ToString)
				Else
					cmdSelect.CommandText = "SELECT * FROM [" & AAP_Functions.ReplaceSpecialCaracters(CStr(cmbTables.SelectedValue)) & "]"
					If Not AAP_IMPORTDATA.ExecuteExcelAdapter(cmdSelect, dsCurrent, True) Then
						Me.Invoke(Sub() MsgBox("A fatal error has occurred while loading data from source file", MsgBoxStyle.OkOnly))
						Me.Invoke(Sub() myForm.Close())
						' Clearing myForm here keeps the Finally block from closing the progress
						' form a second time.
						myForm = Nothing
						Exit Sub
					End If
				End If

				' Hires mode, where the stored record supplies the applicants: only the race codes
				' A, B, N, H, P, W and T and the genders F and M are accepted.
				If Not bApplicant Then

					Dim strKey As String
					Dim txt_where_current As String = ""
					' The extra clause is built only when the race combo offers a real choice. It
					' also flags rows whose selected race, gender and job group are all blank but
					' which hold a value in any other candidate race column.
					If cmbMatchRaceHiring.Items.Count > 1 Then
						txt_where_current += "or ((trim(["
						txt_where_current += cmbMatchRaceHiring.SelectedItem
						txt_where_current += "]) IN ('') and trim(["
						txt_where_current += cmbMatchGenderHiring.SelectedItem
						txt_where_current += "]) IN (''"
						txt_where_current += ") and trim(["
						txt_where_current += cmbMatchJobGroupHiring.SelectedItem
						txt_where_current += "]) IN (''"
						txt_where_current += ")"

						txt_where_current += ") and ("

						' Each candidate column except the "- None -" entry adds a non-blank test
						' joined by " or ", and the trailing " or " is cut off afterwards.
						For Each strKey In cmbMatchRaceHiring.Items
							If Not strKey = "- None -" Then
								txt_where_current += "trim([" + strKey + "]) NOT IN ('" + "" + "') or "
							End If
						Next
						'delete the last 4 letters
						txt_where_current = txt_where_current.Remove(txt_where_current.Length - 4, 4)

						' Closes both the list of column tests and the outer group opened with "or
						' ((".
						txt_where_current += "))"
					End If

					' Flags rows that have a bad race, a bad gender or a blank job group, provided
					' at least one of the three is filled in. For example, race W with gender X is
					' flagged, and a fully blank row is flagged only by the extra clause.
					Dim resultSearch As DataRow() = dsCurrent.Select("((trim([" & cmbMatchRaceHiring.SelectedItem & "]) NOT IN ('A','B','N','H','P','W','T') or trim([" & cmbMatchGenderHiring.SelectedItem & "]) NOT IN ('F','M') or trim([" & cmbMatchJobGroupHiring.SelectedItem & "]) IN ('')) and (trim([" & cmbMatchRaceHiring.SelectedItem & "]) NOT IN ('') or trim([" & cmbMatchGenderHiring.SelectedItem & "]) NOT IN ('') or trim([" & cmbMatchJobGroupHiring.SelectedItem & "]) NOT IN (''))) " & txt_where_current)
					If resultSearch.Length <> 0 Then
						Me.Invoke(Sub() MsgBox("You must know the race, gender and job group of everyone hired."))
						' Leaving here writes nothing, and the Finally block still closes the
						' progress form.
						Exit Sub
					End If
				Else

					Dim strKey As String
					Dim txt_where_current As String = ""
					If cmbMatchRaceHiring.Items.Count > 1 Then
						txt_where_current += "or ((trim(["
						txt_where_current += cmbMatchRaceHiring.SelectedItem
						txt_where_current += "]) IN ('') and trim(["
						txt_where_current += cmbMatchGenderHiring.SelectedItem
						txt_where_current += "]) IN (''"

						txt_where_current += ") and trim(["
						txt_where_current += cmbMatchJobGroupHiring.SelectedItem
						txt_where_current += "]) IN (''"

						txt_where_current += ")"

						txt_where_current += ") and ("

						For Each strKey In cmbMatchRaceHiring.Items

							If Not strKey = "- None -" Then
								txt_where_current += "trim([" + strKey + "]) NOT IN ('" + "" + "') or "
							End If
						Next
						'delete the last 4 letters
						txt_where_current = txt_where_current.Remove(txt_where_current.Length - 4, 4)

						txt_where_current += "))"
					End If

					' Applicant mode also accepts U (unknown) for race and gender, so the counts
					' below can have unknown remainders.
					Dim resultSearch As DataRow() = dsCurrent.Select("((trim([" & cmbMatchRaceHiring.SelectedItem & "]) NOT IN ('A','B','N','H','P','W','T','U') or trim([" & cmbMatchGenderHiring.SelectedItem & "]) NOT IN ('F','M','U') or trim([" & cmbMatchJobGroupHiring.SelectedItem & "]) IN ('')) and (trim([" & cmbMatchRaceHiring.SelectedItem & "]) NOT IN ('') or trim([" & cmbMatchGenderHiring.SelectedItem & "]) NOT IN ('') or trim([" & cmbMatchJobGroupHiring.SelectedItem & "]) NOT IN (''))) " & txt_where_current)

					If resultSearch.Length <> 0 Then
						Me.Invoke(Sub() MsgBox("Your data has errors. Please use valid codes for race, gender and job groups."))
						Exit Sub
					End If
				End If

				For i = 0 To nRowsCount

					' Stopped is checked once per grid row, and job groups saved before the abort
					' stay saved.
					If myForm.Stopped Then
						Me.Invoke(Sub() MsgBox("The import process has been aborted", MsgBoxStyle.OkOnly))
						Exit Sub
					End If
					row = dt.Rows(i)
					ID = CStr(row(0))
					Job = CStr(row(1))

					' Rows left unmatched are skipped entirely and do not advance the progress
					' bar.
					If Job <> "- None -" Then

						If bApplicant Then

                            ' Single quotes in the job value are doubled so they stay inside the
                            ' DataTable.Select string literal.
                            totals(0) = dsCurrent.Select("[" & cmbMatchJobGroupHiring.SelectedItem & "]='" & Replace(Job, "'", "''") & "'").Length
                            totals(1) = dsCurrent.Select("[" & cmbMatchJobGroupHiring.SelectedItem & "]='" & Replace(Job, "'", "''") & "' and trim([" & cmbMatchGenderHiring.SelectedItem & "])='M'").Length
                            totals(2) = dsCurrent.Select("[" & cmbMatchJobGroupHiring.SelectedItem & "]='" & Replace(Job, "'", "''") & "' and trim([" & cmbMatchGenderHiring.SelectedItem & "])='F'").Length
                            ' Sex unknown is the remainder: with 10 rows for the job, 4 M and 5 F,
                            ' totals(3) is 1.
                            totals(3) = totals(0) - totals(1) - totals(2)
                            totals(4) = dsCurrent.Select("[" & cmbMatchJobGroupHiring.SelectedItem & "]='" & Replace(Job, "'", "''") & "' and trim([" & cmbMatchRaceHiring.SelectedItem & "])='W'").Length
                            ' The minority count takes B, A, N, H, P and T. totals(6) is then the
                            ' rows that are neither W nor a minority code, such as U.
                            totals(5) = dsCurrent.Select("[" & cmbMatchJobGroupHiring.SelectedItem & "]='" & Replace(Job, "'", "''") & "' and (trim([" & cmbMatchRaceHiring.SelectedItem & "])='B' or trim([" & cmbMatchRaceHiring.SelectedItem & "])='A' or trim([" & cmbMatchRaceHiring.SelectedItem & "])='N' or trim([" & cmbMatchRaceHiring.SelectedItem & "])='H' or trim([" & cmbMatchRaceHiring.SelectedItem & "])='P' or trim([" & cmbMatchRaceHiring.SelectedItem & "])='T')").Length
                            totals(6) = totals(0) - totals(4) - totals(5)
                            ' The W count repeats here as the first per-race column, and the six
                            ' columns after it each count a single race code.
                            totals(7) = dsCurrent.Select("[" & cmbMatchJobGroupHiring.SelectedItem & "]='" & Replace(Job, "'", "''") & "' and trim([" & cmbMatchRaceHiring.SelectedItem & "])='W'").Length
                            totals(8) = dsCurrent.Select("[" & cmbMatchJobGroupHiring.SelectedItem & "]='" & Replace(Job, "'", "''") & "' and trim([" & cmbMatchRaceHiring.SelectedItem & "])='B'").Length
                            totals(9) = dsCurrent.Select("[" & cmbMatchJobGroupHiring.SelectedItem & "]='" & Replace(Job, "'", "''") & "' and trim([" & cmbMatchRaceHiring.SelectedItem & "])='H'").Length
                            totals(10) = dsCurrent.Select("[" & cmbMatchJobGroupHiring.SelectedItem & "]='" & Replace(Job, "'", "''") & "' and trim([" & cmbMatchRaceHiring.SelectedItem & "])='A'").Length
                            totals(11) = dsCurrent.Select("[" & cmbMatchJobGroupHiring.SelectedItem & "]='" & Replace(Job, "'", "''") & "' and trim([" & cmbMatchRaceHiring.SelectedItem & "])='P'").Length
                            totals(12) = dsCurrent.Select("[" & cmbMatchJobGroupHiring.SelectedItem & "]='" & Replace(Job, "'", "''") & "' and trim([" & cmbMatchRaceHiring.SelectedItem & "])='N'").Length
                            totals(13) = dsCurrent.Select("[" & cmbMatchJobGroupHiring.SelectedItem & "]='" & Replace(Job, "'", "''") & "' and trim([" & cmbMatchRaceHiring.SelectedItem & "])='T'").Length
                        Else
							appsHir(0) = dsCurrent.Select("[" & cmbMatchJobGroupHiring.SelectedItem & "]='" & Replace(Job, "'", "''") & "'").Length
							appsHir(1) = dsCurrent.Select("[" & cmbMatchJobGroupHiring.SelectedItem & "]='" & Replace(Job, "'", "''") & "' and trim([" & cmbMatchGenderHiring.SelectedItem & "])='M'").Length
							' Gender validation in hires mode allows only F and M, so the non-male
							' remainder counts females: 8 rows with 5 M gives 3.
							appsHir(2) = appsHir(0) - appsHir(1)
							appsHir(3) = dsCurrent.Select("[" & cmbMatchJobGroupHiring.SelectedItem & "]='" & Replace(Job, "'", "''") & "' and trim([" & cmbMatchRaceHiring.SelectedItem & "])='W'").Length
							appsHir(4) = dsCurrent.Select("[" & cmbMatchJobGroupHiring.SelectedItem & "]='" & Replace(Job, "'", "''") & "' and (trim([" & cmbMatchRaceHiring.SelectedItem & "])='B' or trim([" & cmbMatchRaceHiring.SelectedItem & "])='A' or trim([" & cmbMatchRaceHiring.SelectedItem & "])='N' or trim([" & cmbMatchRaceHiring.SelectedItem & "])='H' or trim([" & cmbMatchRaceHiring.SelectedItem & "])='P' or trim([" & cmbMatchRaceHiring.SelectedItem & "])='T')").Length
							' Holds rows whose race is neither W nor one of the six minority
							' codes.
							appsHir(5) = appsHir(0) - appsHir(3) - appsHir(4)
							appsHir(6) = dsCurrent.Select("[" & cmbMatchJobGroupHiring.SelectedItem & "]='" & Replace(Job, "'", "''") & "' and trim([" & cmbMatchRaceHiring.SelectedItem & "])='W'").Length
							appsHir(7) = dsCurrent.Select("[" & cmbMatchJobGroupHiring.SelectedItem & "]='" & Replace(Job, "'", "''") & "' and trim([" & cmbMatchRaceHiring.SelectedItem & "])='B'").Length
							appsHir(8) = dsCurrent.Select("[" & cmbMatchJobGroupHiring.SelectedItem & "]='" & Replace(Job, "'", "''") & "' and trim([" & cmbMatchRaceHiring.SelectedItem & "])='H'").Length
							appsHir(9) = dsCurrent.Select("[" & cmbMatchJobGroupHiring.SelectedItem & "]='" & Replace(Job, "'", "''") & "' and trim([" & cmbMatchRaceHiring.SelectedItem & "])='A'").Length
							appsHir(10) = dsCurrent.Select("[" & cmbMatchJobGroupHiring.SelectedItem & "]='" & Replace(Job, "'", "''") & "' and trim([" & cmbMatchRaceHiring.SelectedItem & "])='P'").Length
							appsHir(11) = dsCurrent.Select("[" & cmbMatchJobGroupHiring.SelectedItem & "]='" & Replace(Job, "'", "''") & "' and trim([" & cmbMatchRaceHiring.SelectedItem & "])='N'").Length
							appsHir(12) = dsCurrent.Select("[" & cmbMatchJobGroupHiring.SelectedItem & "]='" & Replace(Job, "'", "''") & "' and trim([" & cmbMatchRaceHiring.SelectedItem & "])='T'").Length

						End If

						' Reads the stored analysis for this ID. Its existence decides between
						' insert and update, and its fields fill whichever array the sheet did
						' not.
						rsTemp = AAPFunctions.GetHiringJGInfo(ID)

						bRecExist = False

                        If Not rsTemp Is Nothing Then

							If rsTemp.Read() Then

								bRecExist = True

                                ' The sheet supplied applicants, so the stored hires are kept as
                                ' they are, and the other way round in hires mode.
                                If bApplicant Then

                                    appsHir(0) = CInt(rsTemp("External_Hires_Total"))
                                    appsHir(1) = CInt(rsTemp("External_Hires_Males"))
                                    appsHir(2) = CInt(rsTemp("External_Hires_Female"))
                                    appsHir(3) = CInt(rsTemp("External_Hires_NonMinorities"))
                                    appsHir(4) = CInt(rsTemp("External_Hires_Minorities"))
                                    appsHir(5) = CInt(rsTemp("External_Hires_RaceUnknown"))
                                    appsHir(6) = CInt(rsTemp("Hire_White_W_1"))
                                    appsHir(7) = CInt(rsTemp("Hire_BlackorAfricanAmerican_B_1"))
                                    appsHir(8) = CInt(rsTemp("Hire_HispanicorLatino_H_1"))
                                    appsHir(9) = CInt(rsTemp("Hire_AsianPacificIslander_A_1"))
                                    appsHir(10) = CInt(rsTemp("Hire_NativeHawaiian_I_1"))
                                    appsHir(11) = CInt(rsTemp("Hire_AmericanIndian_AlaskanNative_N_1"))
                                    appsHir(12) = CInt(rsTemp("Hire_TwoorMoreRaces_T_1"))
                                Else
                                    totals(0) = CInt(rsTemp("Applicant_Job_Total"))
                                    totals(1) = CInt(rsTemp("Applicant_Job_Male"))
                                    totals(2) = CInt(rsTemp("Applicant_Job_Female"))
                                    totals(3) = CInt(rsTemp("Applicant_Job_SexUnknown"))
                                    totals(4) = CInt(rsTemp("Applicant_Job_NonMinorities"))
                                    totals(5) = CInt(rsTemp("Applicant_Job_Minorities"))
                                    totals(6) = CInt(rsTemp("Applicant_Job_RaceUnknown"))
                                    totals(7) = CInt(rsTemp("Applicant_White_W_1"))
                                    totals(8) = CInt(rsTemp("Applicant_BlackorAfricanAmerican_B_1"))
                                    totals(9) = CInt(rsTemp("Applicant_HispanicorLatino_H_1"))
                                    totals(10) = CInt(rsTemp("Applicant_AsianPacificIslander_A_1"))
                                    totals(11) = CInt(rsTemp("Applicant_NativeHawaiian_I_1"))
                                    totals(12) = CInt(rsTemp("Applicant_AmericanIndian_AlaskanNative_N_1"))
                                    totals(13) = CInt(rsTemp("Applicant_TwoorMoreRaces_T_1"))
                                End If
							Else

                                ' No stored record: the side not taken from the sheet is zeroed
                                ' and the group will be inserted.
                                If bApplicant Then
                                    For k = 0 To 12
                                        appsHir(k) = 0
                                    Next
                                Else
                                    For k = 0 To 13
                                        totals(k) = 0
                                    Next
                                End If
							End If
							' Closed before the insert or update so the reader does not stay open
							' during the write.
							rsTemp.Close()
						Else

                            ' Without a reader, neither side has a stored value, so the side not
                            ' taken from the sheet is zeroed and the row is inserted.
                            For k = 0 To 13
                                If bApplicant Then appsHir(k) = 0 Else totals(k) = 0
                            Next
						End If

                        ' Takes both count arrays and insertInto, which then go unchanged into the
                        ' insert or update call below.
                        CalculateJGAnalysisForHiring(totals, appsHir, insertInto)

						' bRecExist is true only when the reader returned a row for this ID.
						If bRecExist = False Then
                            AAPFunctions.InsertHiringJGData(ID, totals, appsHir, insertInto)
                            Frm_importHiring.bImported = True

                        Else
                            Frm_importHiring.bImported = True
                            AAPFunctions.UpdateHiringJGData(ID, totals, appsHir, insertInto)
                        End If
						' The bar steps only for saved groups, so it stops short of Maximum when
						' some rows were unmatched.
						Me.Invoke(Sub() myForm.pbImportProgress.PerformStep())

                        ' Both arrays are cleared so each job group starts from zero, whichever
                        ' side was filled this time.
                        For k = 0 To 13
                            totals(k) = 0
                        Next
                        For k = 0 To 12
                            appsHir(k) = 0
                        Next
                    End If
				Next

			End If

			' Also shown when the grid had no mapped rows and nothing was written.
			Me.Invoke(Sub() MsgBox("The import process has completed successfully", MsgBoxStyle.OkOnly))
		Catch ex As Exception
			' Any failure, including a bad column name in a Select filter or a null field in CInt,
			' ends the whole run here; groups already saved are kept.
			log.Error("", ex)
			Me.Invoke(Sub() MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception"))
		Finally
			' Runs after every exit path, so the progress form is closed exactly once unless the
			' load failure branch has already closed it.
			If myForm IsNot Nothing Then
				Me.Invoke(Sub() myForm.Close())
			End If
			myForm = Nothing
			Control.CheckForIllegalCrossThreadCalls = True
        End Try
		log.Debug("<<")
	End Sub

End Class
