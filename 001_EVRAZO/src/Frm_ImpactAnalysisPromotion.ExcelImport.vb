' Turns a user-mapped spreadsheet of promotions or employees into per-job-group counts and stores
' them through AAPFunctions. ImportImpactAnalysisPromotions reads the job-group mapping grid and
' the column choices from frmImportPromotions, loads the chosen sheet, and rejects the import if
' any non-blank row lacks a valid race, gender or job group. Each mapped job group's counts are
' merged with what is already stored for it and recalculated. The group's row is then inserted or
' updated. bPromotion decides which side of the data comes from the sheet and which from storage,
' and the progress form is stepped once per job group.
Imports System.IO
Imports Microsoft.Office.Interop
Imports DevComponents.DotNetBar
Imports Microsoft.Office.Interop.Excel

Imports EVRAZO.MAINDATABASE
Imports EVRAZO.ENCRYPTION
Imports Jet.OleDb
Imports System.Data.SQLite
Imports System.Text.RegularExpressions
Imports EVRAZO.FUNCTIONS
Imports log4net

Partial Public Class Frm_ImpactAnalysisPromotion
    Inherits MDIChild

#Region "Variables"
#End Region

#Region "Import Excel File"

    ''' <summary>
    ''' Cross-thread checks are switched off for the whole run and restored in Finally, while UI
    ''' changes go through Me.Invoke, so the method is built to run off the form's thread. Every
    ''' exit path, including the validation and abort exits, passes through Finally.
    ''' </summary>
    Private Sub ImportImpactAnalysisPromotions()

        log.Debug(">>")

        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False

        ' The progress form is owned by frmImportPromotions; this method closes it when it
        ' finishes and then drops its local reference.
        Dim importProgressForm As frmImportProgress1 = frmImportPromotions.frmImportProg
        Dim dt As DataTable
        Dim rowCount As Integer
        Dim objCmdSelect As OleDbCommand
        Dim cmbTables As ComboBox
        Dim cmbMatchJG As ComboBox
        Dim cmbMatchRace As ComboBox
        Dim cmbMatchGender As ComboBox
        Dim stDBType As frmImportImpactAnalysisForHiring.DBType

        Try

            dt = frmImportPromotions.dgJGMatch.DataSource
            ' rowCount is the last index, not the count, because the loop below is inclusive. With
            ' 5 job groups, rowCount is 4, the bar maximum is 5, and each row steps the bar once.
            rowCount = dt.Rows.Count - 1

            objCmdSelect = frmImportPromotions.objCmdSelect
            cmbTables = frmImportPromotions.cmbTables
            cmbMatchJG = frmImportPromotions.cmbMatchJG
            cmbMatchRace = frmImportPromotions.cmbMatchRace
            cmbMatchGender = frmImportPromotions.cmbMatchGender

            With importProgressForm
                Me.Invoke(Sub() .pbImportProgress.Minimum = 0)
                Me.Invoke(Sub() .pbImportProgress.Maximum = rowCount + 1)
                Me.Invoke(Sub() .pbImportProgress.Step = 1)
            End With

            ' Cleared before any work so the flag reports only rows written in this run; each
            ' write path sets it back to True.
            frmImportPromotions.bImported = False

            If (Not dt Is Nothing) Then

                ' Indices 0 to 11 hold the total, male, total minus male, W, total minus W, then
                ' W, B, H, A, P, N and T counts. Both arrays are reused for every job group, so
                ' each path below overwrites or zeroes all twelve entries before they are used.
                Dim iPromotionAfterHire(11) As Integer
                Dim iPromotionTotal(11) As Integer

                ' Passed with both count arrays to CalculateJGAnalysisForPromotion and then on to
                ' the insert or update call for the same job group.
                Dim sJobGroup(12) As String

                Dim dtExcel As DataTable
                Dim i, ics As Integer
                Dim row As DataRow
                Dim sStrJG, sStrEmp As String
                Dim getImpactDataReader As OleDbDataReader
                Dim bRowExist As Boolean

                ' The sheet either comes from a data set that was already read, keyed by the
                ' selected table name, or is queried through OLE DB by that name with special
                ' characters replaced.
                If frmImportPromotions.isExcelDataReader Then
                    dtExcel = frmImportPromotions.exelDataSet.Tables(cmbTables.SelectedValue.ToString)
                Else
                    objCmdSelect.CommandText = "SELECT * FROM [" + AAP_Functions.ReplaceSpecialCaracters(cmbTables.SelectedValue) + "]"
                    ' On a load failure the progress form is closed here and set to Nothing, so
                    ' the Finally block skips closing it a second time.
                    If Not AAP_IMPORTDATA.ExecuteExcelAdapter(objCmdSelect, dtExcel, True) Then
                        Me.Invoke(Sub() MsgBox("A fatal error has occurred while loading data from source file"))
                        Me.Invoke(Sub() importProgressForm.Close())
                        importProgressForm = Nothing
                        Exit Sub
                    End If
                End If

                ' Extra OR clause for rows whose mapped race, gender and job group are all blank
                ' but which still hold a value in another race-list column. It is built only when
                ' the race list offers more than one item.
                Dim strWhere As String = ""

                If cmbMatchRace.Items.Count > 1 Then
                    strWhere = "or ((trim([" & cmbMatchRace.SelectedItem & "]) IN ('') and trim([" & cmbMatchGender.SelectedItem & "]) IN ('') and trim([" & cmbMatchJG.SelectedItem & "]) IN ('')) and ("
                    For Each sRace As String In cmbMatchRace.Items
                        If sRace <> "- None -" Then strWhere = strWhere & "trim([" & sRace & "]) NOT IN ('') or "
                    Next
                    ' Removes the trailing " or " (4 characters) left by the loop before the
                    ' clause is closed.
                    strWhere = strWhere.Remove(strWhere.Length - 4, 4)
                    strWhere = strWhere & "))"
                End If

                ' A row is flagged when its race is outside the seven codes, its gender is not F
                ' or M, or its job group is blank, as long as at least one of those three columns
                ' is filled. Fully blank rows pass unless the extra clause above catches them. A
                ' single flagged row stops the whole import before anything is written.
                If dtExcel.Select("((trim([" & cmbMatchRace.SelectedItem & "]) NOT IN ('A','B','N','H','P','W','T') or trim([" & cmbMatchGender.SelectedItem & "]) NOT IN ('F','M') or trim([" & cmbMatchJG.SelectedItem & "]) IN ('')) and (trim([" & cmbMatchRace.SelectedItem & "]) NOT IN ('') or trim([" & cmbMatchGender.SelectedItem & "]) NOT IN ('') or trim([" & cmbMatchJG.SelectedItem & "]) NOT IN ('')))" & strWhere).Length <> 0 Then
                    If bPromotion Then
                        Me.Invoke(Sub() MsgBox("You must know the race, gender and job group of everyone promoted."))
                    Else
                        Me.Invoke(Sub() MsgBox("You must know the race, gender and job group information of all employees."))
                    End If
                    ' Finally still runs after this exit, so the progress form is closed even
                    ' though nothing was imported.
                    Exit Sub
                End If

                For ics = 0 To rowCount
                    ' Checked before each job group, so groups already written stay stored when
                    ' the user aborts.
                    If importProgressForm.Stopped Then
                        Me.Invoke(Sub() MsgBox("The import process has been aborted"))
                        Exit Sub
                    End If
                    ' Column 0 is the job group key used for storage. Column 1 is the sheet value
                    ' mapped to it, and "- None -" means no sheet value was mapped.
                    row = dt.Rows(ics)
                    sStrJG = row(0)
                    sStrEmp = row(1)
                    If sStrEmp <> "- None -" Then
                        ' In promotion mode the sheet rows are counted as promotions into
                        ' iPromotionTotal; otherwise they are counted as employees into
                        ' iPromotionAfterHire.
                        If bPromotion Then

                            ' The mapped value has single quotes doubled so it stays a valid
                            ' DataTable.Select string literal, and column names are bracketed so
                            ' names with spaces work.
                            iPromotionTotal(0) = dtExcel.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(sStrEmp, "'", "''") & "'").Length
                            iPromotionTotal(1) = dtExcel.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(sStrEmp, "'", "''") & "' and trim([" & cmbMatchGender.SelectedItem & "])='M'").Length
                            ' Derived rather than counted, because validation guarantees every
                            ' counted row has gender F or M. Example: 10 rows in the group with 6
                            ' M gives 4 here.
                            iPromotionTotal(2) = iPromotionTotal(0) - iPromotionTotal(1)
                            iPromotionTotal(3) = dtExcel.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(sStrEmp, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='W'").Length
                            ' Also derived: with 10 rows and 7 W, index 4 is 3, and index 5
                            ' repeats the W count of 7.
                            iPromotionTotal(4) = iPromotionTotal(0) - iPromotionTotal(3)
                            iPromotionTotal(5) = dtExcel.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(sStrEmp, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='W'").Length
                            iPromotionTotal(6) = dtExcel.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(sStrEmp, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='B'").Length
                            iPromotionTotal(7) = dtExcel.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(sStrEmp, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='H'").Length
                            iPromotionTotal(8) = dtExcel.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(sStrEmp, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='A'").Length
                            iPromotionTotal(9) = dtExcel.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(sStrEmp, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='P'").Length
                            iPromotionTotal(10) = dtExcel.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(sStrEmp, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='N'").Length
                            iPromotionTotal(11) = dtExcel.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(sStrEmp, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='T'").Length
                        Else
                            iPromotionAfterHire(0) = dtExcel.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(sStrEmp, "'", "''") & "'").Length
                            iPromotionAfterHire(1) = dtExcel.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(sStrEmp, "'", "''") & "' and trim([" & cmbMatchGender.SelectedItem & "])='M'").Length
                            iPromotionAfterHire(2) = iPromotionAfterHire(0) - iPromotionAfterHire(1)
                            iPromotionAfterHire(3) = dtExcel.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(sStrEmp, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='W'").Length
                            iPromotionAfterHire(4) = iPromotionAfterHire(0) - iPromotionAfterHire(3)
                            iPromotionAfterHire(5) = dtExcel.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(sStrEmp, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='W'").Length
                            iPromotionAfterHire(6) = dtExcel.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(sStrEmp, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='B'").Length
                            iPromotionAfterHire(7) = dtExcel.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(sStrEmp, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='H'").Length
                            iPromotionAfterHire(8) = dtExcel.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(sStrEmp, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='A'").Length
                            iPromotionAfterHire(9) = dtExcel.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(sStrEmp, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='P'").Length
                            iPromotionAfterHire(10) = dtExcel.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(sStrEmp, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='N'").Length
                            iPromotionAfterHire(11) = dtExcel.Select("[" & cmbMatchJG.SelectedItem & "]='" & Replace(sStrEmp, "'", "''") & "' and trim([" & cmbMatchRace.SelectedItem & "])='T'").Length
                        End If

                        ' Loads the stored row for this job group to fill the side of the data the
                        ' sheet did not supply.
                        getImpactDataReader = AAPFunctions.GetPromotionsJGInfo(sStrJG)
                        bRowExist = False
                        ' If there is no reader, or it has no row, the stored side is zeroed,
                        ' bRowExist stays False, and the group is inserted instead of updated.
                        If Not getImpactDataReader Is Nothing Then
                            If getImpactDataReader.Read Then
                                bRowExist = True
                                If bPromotion Then
                                    iPromotionAfterHire(0) = getImpactDataReader("totalemployee")
                                    iPromotionAfterHire(1) = getImpactDataReader("maleemployee")
                                    iPromotionAfterHire(2) = getImpactDataReader("femaleemployee")
                                    iPromotionAfterHire(3) = getImpactDataReader("nonminorityemployee")
                                    iPromotionAfterHire(4) = getImpactDataReader("minorityemployee")
                                    iPromotionAfterHire(5) = getImpactDataReader("Promotion_White_W_2")
                                    iPromotionAfterHire(6) = getImpactDataReader("Promotion_BlackorAfricanAmerican_B_2")
                                    iPromotionAfterHire(7) = getImpactDataReader("Promotion_HispanicorLatino_H_2")
                                    iPromotionAfterHire(8) = getImpactDataReader("Promotion_AsianPacificIslander_A_2")
                                    iPromotionAfterHire(9) = getImpactDataReader("Promotion_NativeHawaiian_I_2")
                                    iPromotionAfterHire(10) = getImpactDataReader("Promotion_AmericanIndian_AlaskanNative_N_2")
                                    iPromotionAfterHire(11) = getImpactDataReader("Promotion_TwoorMoreRaces_T_2")
                                Else
                                    iPromotionTotal(0) = getImpactDataReader("totalpromotion")
                                    iPromotionTotal(1) = getImpactDataReader("malepromotion")
                                    iPromotionTotal(2) = getImpactDataReader("femalepromotion")
                                    iPromotionTotal(3) = getImpactDataReader("nonminoritypromotion")
                                    iPromotionTotal(4) = getImpactDataReader("minoritypromotion")
                                    iPromotionTotal(5) = getImpactDataReader("Promoted_White_W_2")
                                    iPromotionTotal(6) = getImpactDataReader("Promoted_BlackorAfricanAmerican_B_2")
                                    iPromotionTotal(7) = getImpactDataReader("Promoted_HispanicorLatino_H_2")
                                    iPromotionTotal(8) = getImpactDataReader("Promoted_AsianPacificIslander_A_2")
                                    iPromotionTotal(9) = getImpactDataReader("Promoted_NativeHawaiian_I_2")
                                    iPromotionTotal(10) = getImpactDataReader("Promoted_AmericanIndian_AlaskanNative_N_2")
                                    iPromotionTotal(11) = getImpactDataReader("Promoted_TwoorMoreRaces_T_2")
                                End If
                            Else
                                If bPromotion Then
                                    For i = 0 To 11
                                        iPromotionAfterHire(i) = 0
                                    Next
                                Else
                                    For i = 0 To 11
                                        iPromotionTotal(i) = 0
                                    Next
                                End If
                            End If
                            getImpactDataReader.Close()
                        Else
                            For i = 0 To 11
                                If bPromotion Then iPromotionAfterHire(i) = 0 Else iPromotionTotal(i) = 0
                            Next
                        End If

                        ' Runs after both arrays are complete for this group, so the values
                        ' computed into sJobGroup reflect the merged sheet and stored counts.
                        AAPFunctions.CalculateJGAnalysisForPromotion(iPromotionAfterHire, iPromotionTotal, sJobGroup)

                        ' bRowExist picks insert or update, so each job group keeps at most one
                        ' stored row from this import. Outside promotion mode,
                        ' UpadateFirstRowtblImpactAnalysisTermination follows either write.
                        If Not bRowExist Then
                            AAPFunctions.InsertPromotionsJGData(sStrJG, iPromotionAfterHire, iPromotionTotal, sJobGroup)
                            frmImportPromotions.bImported = True
                            If Not bPromotion Then
                                AAPFunctions.UpadateFirstRowtblImpactAnalysisTermination()
                            End If
                        Else
                            frmImportPromotions.bImported = True
                            AAPFunctions.UpdatePromotionsJGData(sStrJG, iPromotionAfterHire, iPromotionTotal, sJobGroup)
                            If Not bPromotion Then
                                AAPFunctions.UpadateFirstRowtblImpactAnalysisTermination()
                            End If
                        End If
                    Else
                        ' The job group has no sheet value mapped, so its sheet side counts as
                        ' zero and only stored data is recalculated and saved back.
                        If Not bPromotion Then
                            For i = 0 To 11
                                iPromotionTotal(i) = 0
                                iPromotionAfterHire(i) = 0
                            Next
                            ' Outside promotion mode the stored promotion counts are kept through
                            ' ReadStoredPromotions, and the employee side stays zero.
                            AAPFunctions.ReadStoredPromotions(AAPFunctions.GetPromotionsJGInfo(sStrJG), iPromotionTotal)
                            AAPFunctions.CalculateJGAnalysisForPromotion(iPromotionAfterHire, iPromotionTotal, sJobGroup)
                            AAPFunctions.UpdatePromotionsJGData(sStrJG, iPromotionAfterHire, iPromotionTotal, sJobGroup)
                            frmImportPromotions.bImported = True
                        Else
                            ' In promotion mode the stored employee counts are reloaded, and the
                            ' promotion side stays zero for an unmapped group.
                            For i = 0 To 11
                                iPromotionTotal(i) = 0
                                iPromotionAfterHire(i) = 0
                            Next
                            getImpactDataReader = AAPFunctions.GetPromotionsJGInfo(sStrJG)
                            If Not getImpactDataReader Is Nothing Then
                                If getImpactDataReader.Read Then
                                    iPromotionAfterHire(0) = getImpactDataReader("totalemployee")
                                    iPromotionAfterHire(1) = getImpactDataReader("maleemployee")
                                    iPromotionAfterHire(2) = getImpactDataReader("femaleemployee")
                                    iPromotionAfterHire(3) = getImpactDataReader("nonminorityemployee")
                                    iPromotionAfterHire(4) = getImpactDataReader("minorityemployee")
                                    iPromotionAfterHire(5) = getImpactDataReader("Promotion_White_W_2")
                                    iPromotionAfterHire(6) = getImpactDataReader("Promotion_BlackorAfricanAmerican_B_2")
                                    iPromotionAfterHire(7) = getImpactDataReader("Promotion_HispanicorLatino_H_2")
                                    iPromotionAfterHire(8) = getImpactDataReader("Promotion_AsianPacificIslander_A_2")
                                    iPromotionAfterHire(9) = getImpactDataReader("Promotion_NativeHawaiian_I_2")
                                    iPromotionAfterHire(10) = getImpactDataReader("Promotion_AmericanIndian_AlaskanNative_N_2")
                                    iPromotionAfterHire(11) = getImpactDataReader("Promotion_TwoorMoreRaces_T_2")
                                End If
                                getImpactDataReader.Close()
                            End If
                            frmImportPromotions.bImported = True

                            ' The update is issued even when no stored row was read, in which case
                            ' all twelve counts on both sides stay zero.
                            AAPFunctions.CalculateJGAnalysisForPromotion(iPromotionAfterHire, iPromotionTotal, _
                                       sJobGroup)
                            AAPFunctions.UpdatePromotionsJGData(sStrJG, iPromotionAfterHire, iPromotionTotal, _
                                        sJobGroup)
                            If Not bPromotion Then
                                AAPFunctions.UpadateFirstRowtblImpactAnalysisTermination()
                            End If
                        End If
                    End If
                    ' Stepped once per grid row, whether it was mapped or not, so the bar reaches
                    ' the maximum set above after the last row.
                    Me.Invoke(Sub() importProgressForm.pbImportProgress.PerformStep())
                Next
            End If

            ' Reached whenever the loop finishes or dt is Nothing; the validation and abort paths
            ' exit earlier and never show this message.
            Me.Invoke(Sub() MsgBox("The import process has completed successfully"))

        Catch ex As Exception
            ' Rows processed before the exception keep whatever was written for them; the message
            ' shows only the exception text.
            log.Error("", ex)
            Me.Invoke(Sub() MsgBox(ex.Message, , "Exception"))
        Finally
            ' importProgressForm is Nothing here only when the source-load failure path has
            ' already closed it.
            If importProgressForm IsNot Nothing Then
                Me.Invoke(Sub() importProgressForm.Close())
            End If
            importProgressForm = Nothing
            ' Restored on every exit so other forms run with cross-thread checking turned back on.
            System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = True
        End Try

        log.Debug("<<")

    End Sub

#End Region

End Class
