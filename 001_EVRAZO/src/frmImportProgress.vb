' Imports rows from the in-memory sheet tblSource into the employee table on a worker thread, in
' two passes over every row. The first pass reads eleven mapped fields per row through intMatches,
' checks each non-blank row with validate_Employee, and in update mode tags the row with the RowID
' of an existing employee whose EmpID matches; any error collected in colErrors ends the run
' before the database is touched. The second pass inserts or updates rows in a freshly filled copy
' of tblEmployee, and for each job group code not yet known adds a job group row plus feeder job
' and census rows copied from history tables. Only after both passes are the filled tables written
' back through their adapters, with all employees first deleted in replace mode. The caller must
' set tblSource, intMatches, the three column names and the mode flags before the form loads,
' because Load starts the worker at once.
Imports System.Reflection
Imports System.Threading
Imports log4net.Config

Public Class frmImportProgress
    Inherits MDIChild
    ''' <summary>
    ''' Written by the Close button on the UI thread and read by the worker once at the top of each
    ''' row in both passes; reset at Load and again at the start of ImportData.
    ''' </summary>
    Private bStop As Boolean
    ''' <summary>
    ''' Built from the current period and database location at construction; ImportData uses it for
    ''' the census source text, the replace-mode delete of all employees and the final post-import
    ''' update.
    ''' </summary>
    Private AAPFunction As New FUNCTIONS.AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    ''' <summary>
    ''' Runs the two ad hoc queries in ImportData (the existing-employee snapshot and the census
    ''' history lookup) and is handed to DeleteAllEmployee in replace mode.
    ''' </summary>
    Private Db_Conn As New EVRAZO_CONNECTION.DB_CONNECTION(Frm_MDI.DB_LOCATION)
    ''' <summary>
    ''' Each adapter's select query is fixed when the form is constructed; the second pass fills a
    ''' DataSet from each, and the end of ImportData writes five of them back with UPDATE_DATASET,
    ''' while the two History adapters serve only as lookup sources.
    ''' </summary>
    Private tblEmployConnection As New EVRAZO_CONNECTION.ADAPTER("Select * From tblEmployee order by EmpID asc", Frm_MDI.DB_LOCATION)
    Private tblJobGroupsConnection As New EVRAZO_CONNECTION.ADAPTER("Select * From tblJobGroups order by JobGroupCode asc", Frm_MDI.DB_LOCATION)
    Private HistoryJobGroupConnection As New EVRAZO_CONNECTION.ADAPTER("Select * From HistoryJobGroup order by JobGroupCode asc", Frm_MDI.DB_LOCATION)
    Private tblCensusInfoConnection As New EVRAZO_CONNECTION.ADAPTER("Select * From tblCensusInfo order by CensusID asc", Frm_MDI.DB_LOCATION)
    Private HistoryFeederGroupConnection As New EVRAZO_CONNECTION.ADAPTER("Select * From HistoryFeederGroup order by JGCode asc", Frm_MDI.DB_LOCATION)
    Private tblFeederJobsConnection As New EVRAZO_CONNECTION.ADAPTER("Select * From tblFeederJobs order by JobGroupCode asc", Frm_MDI.DB_LOCATION)
    Private tblCensusDataConnection As New EVRAZO_CONNECTION.ADAPTER("Select * From tblCensusData order by CensusID asc", Frm_MDI.DB_LOCATION)
    ''' <summary>
    ''' The period filter is concatenated into the query text at construction, so a later change to
    ''' Frm_MDI.Period_id does not reach these two adapters.
    ''' </summary>
    Private IPromotionDataConnection As New EVRAZO_CONNECTION.ADAPTER("Select * From tblImpactAnalysisPromotion  where PeriodID=" & Frm_MDI.Period_id & " ORDER BY JobGroupCode ", Frm_MDI.DB_LOCATION)
    Private ITerminationYearDataConnection As New EVRAZO_CONNECTION.ADAPTER("Select * From tblImpactAnalysisTermination where PeriodID=" & Frm_MDI.Period_id & " ORDER BY JobGroupCode ", Frm_MDI.DB_LOCATION)

    ''' <summary>
    ''' tblSource holds the source rows; intMatches maps each field slot to a column index in it,
    ''' with -1 for an unmapped slot: 0 name/EmpID, 1 gender, 2 race, 3 job title, 4 job group code,
    ''' 5 department, 6 salary, 7 pay grade, 8 corporate init, 9 date of hire, 10 date in current
    ''' job.
    ''' </summary>
    Public tblSource As DataTable
    Public intMatches() As Integer
    ''' <summary>
    ''' Update mode is bInsertUpdate True with bReplaceInsert False: rows whose EmpID exists are
    ''' updated. With bReplaceInsert True every row is inserted and all employees are deleted before
    ''' writing; with both False every row is inserted and nothing is deleted.
    ''' </summary>
    Public bInsertUpdate As Boolean = True
    Public bReplaceInsert As Boolean = False
    ''' <summary>
    ''' intInserted and intUpdated are counted in the second pass; intEmpty counts rows whose mapped
    ''' fields are all blank and is counted in the first pass only; intTotalParsed counts every row
    ''' read in the first pass.
    ''' </summary>
    Public intTotal As Integer
    Public intInserted As Integer
    Public intUpdated As Integer
    Public intEmpty As Integer
    Public intTotalParsed As Integer
    ''' <summary>
    ''' Holds one structError per failing row; ImportData replaces it with a new collection at the
    ''' start of each run and leaves it filled after the form closes.
    ''' </summary>
    Public colErrors As Collection
    ''' <summary>
    ''' These column names are placed in brackets inside DataTable.Select filters in
    ''' validate_Employee, so names containing spaces still work; they must name the same columns
    ''' that intMatches maps to name, job title and job group.
    ''' </summary>
    Public strSourceJGColName As String
    Public strSourceJobColName As String
    Public strSourceEmpName As String

    ''' <summary>
    ''' Scratch string shared by validate_Employee and ImportData; both run only on the worker
    ''' thread.
    ''' </summary>
    Private strTemp As String
    Private idxEmp As Integer = -2
    ''' <summary>
    ''' The end of the year after the company's last completed year, held as a current-culture date
    ''' string; validate_Employee rejects hire and current-job dates later than it.
    ''' </summary>
    Private strDate As String
    Private index As Integer
    ''' <summary>
    ''' Position of the intRowID column in tblSource, or -1 when the column was not added because
    ''' the run is not in update mode; it is read only in update mode.
    ''' </summary>
    Private idxintRowID As Integer
    Private log As log4net.ILog = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' line is the zero-based position of the failing row in tblSource, not a spreadsheet row
    ''' number.
    ''' </summary>
    Public Structure structError
        Dim line As Integer
        Dim strErrMsg As String
    End Structure

    ''' <summary>
    ''' Load returns immediately after starting the worker, so the form shows and stays responsive
    ''' while ImportData runs; the thread is a foreground thread, so the process does not exit until
    ''' it finishes.
    ''' </summary>
    Private Sub frmImportProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        XmlConfigurator.Configure()
        log.Debug(">>")

        bStop = False
        Dim t As New System.Threading.Thread(AddressOf ImportData)
        t.Start()

        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Records a validation failure for row line; strErrMsg is taken ByRef but only read.
    ''' </summary>
    Private Sub AddError(ByVal line As Integer, ByRef strErrMsg As String)
        log.Debug(">>")
        Dim e As New structError

        e.line = line
        e.strErrMsg = strErrMsg
        colErrors.Add(e)
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Returns "" when the row passes, otherwise the message of the first failing check, since each
    ''' check returns at once. It also rewrites some slots of data in place (escaped job group code,
    ''' "1.0" for blank salary, numeric dates turned into date strings); ImportData rebuilds Data
    ''' from tblSource in the second pass, so these changes only serve the later checks of this
    ''' call.
    ''' </summary>
    Private Function validate_Employee(ByRef data() As String) As String
        log.Debug(">>")
        Dim ret As String

        Try
            ' No. 1
            strTemp = data(0)
            strTemp = strTemp.Trim
            If strTemp.Length = 0 Then
                ret = "'Employee Name' field is empty"
                Return ret
            End If
            If strTemp.Length > 40 Then
                ret = "'Employee Name' field must have maximum 40 characters"
                Return ret
            End If
            ' Doubling single quotes turns the name into a valid filter literal, e.g. O'Neil
            ' becomes 'O''Neil'.
            strTemp = strTemp.Replace("'", "''")
            ' The row itself matches its own name, so a count above one means another row shares
            ' it; if the name appears in two rows, both rows get this error.
            If tblSource.Select("[" & strSourceEmpName & "]='" & strTemp & "'").Length > 1 Then
                ret = "Duplicate 'Employee Name' : [ " & data(0) & " ]"

                Return ret
            End If

            ' No. 4
            strTemp = data(4).Trim
            If strTemp.Length = 0 Then
                ret = "'Job Group Code' field is empty"
                Return ret
            End If
            If strTemp.Length > 8 Then
                ret = "'Job Group Code' field must have maximum 8 characters"
                Return ret
            End If
            ' The escaped code is kept in data(4) so it can go straight into the job title filter
            ' below.
            data(4) = strTemp.Replace("'", "''")

            ' No. 2
            strTemp = data(1).Trim.ToUpper
            ' Blank gender is allowed; ToUpper makes the check case-insensitive.
            If strTemp <> "M" And strTemp <> "F" And strTemp <> "" Then
                ret = "'Gender' field can have one of the following values: 'M', 'm', 'F', 'f' "
                Return ret
            End If

            ' No. 3
            strTemp = data(2).Trim.ToUpper
            ' Blank is allowed; otherwise the upper-cased value must be one of the seven letters
            ' listed.
            If strTemp <> "" And strTemp <> "W" And strTemp <> "B" And strTemp <> "H" And strTemp <> "A" And strTemp <> "N" And strTemp <> "P" And strTemp <> "T" Then
                ret = "'Race' field can have one of the following values: 'W', 'w', 'B', 'b', 'H', 'h', 'A', 'a', 'N', 'n', 'P', 'p', 'T', 't'"
                Return ret
            End If

            ' No. 4
            strTemp = data(3).Trim
            If strTemp.Length = 0 Then
                ret = "'Job Title' field is empty"
                Return ret
            End If
            If strTemp.Length > 50 Then
                ret = "'Job Title' field must have maximum 50 characters"
                Return ret
            End If
            strTemp = strTemp.Replace("'", "''")
            ' Fails when any row with the same job title carries a different job group code, so
            ' every row of such a title is rejected; e.g. title Clerk under groups G1 and G2 flags
            ' all the Clerk rows.
            If tblSource.Select("[" & strSourceJobColName & "]='" & strTemp & "' and [" & strSourceJGColName & "]<>'" & data(4) & "'").Length > 0 Then
                ret = "Employees with the same Job title of [" & data(3) & "] are not in the same Job group"
                Return ret
            End If

            ' =============================================================================================
            ' No. 5
            strTemp = data(5).Trim
            If strTemp.Length > 60 Then
                ret = "'Department' field must have maximum 60 characters"
                Return ret
            End If

            ' No. 6
            strTemp = data(6).Trim()
            If strTemp.Length = 0 Then
                ' A blank salary is accepted here as "1.0"; the second pass stores blanks as "0.0"
                ' instead.
                data(6) = "1.0"
                strTemp = data(6).Trim()
            End If

            If strTemp.Length > 25 Then ' originally, it was 8, incremented to 25
                ret = "'Salary' field must have maximum 25 characters"
                Return ret
            End If

            ' data(6) is being checked for format "format $#,###"
            Try
                ' Commas become dots before parsing with NumberStyles.Any in the current culture,
                ' so "$12.50" passes under a culture using "$" and "."; the parsed value is
                ' discarded and only a FormatException counts as failure.
                Decimal.Parse(strTemp.Trim.Replace(",", "."), System.Globalization.NumberStyles.Any)
            Catch fm As FormatException
                ret = "'Salary' field must be a numerical value"
                Return ret
            End Try

            ' No. 7
            strTemp = data(7)
            ' Unlike the other text fields, pay grade is measured without trimming.
            If strTemp.Length > 15 Then
                ret = "'Salary Level/Grade' field must have maximum 15 characters"
                Return ret
            End If

            ' No. 8
            strTemp = data(8).Trim.ToUpper
            ' Blank or X (either case) only.
            If strTemp <> "" And strTemp <> "X" Then
                ret = "'Corporate Init.' field must be 'X' or 'x'"
                Return ret
            End If

            '//////////////////////

            '-----   Originally:   type: datetime; accepts:  07/20/2004
            '----                  type: numerical; accepts:  12054 : start date at which the excel dates are converted
            '-----                 possible exceptions:  inserting alphanumeric types will cause runtime errors

            ' No. 9   date of hire
            strTemp = data(9).Trim()
            If strTemp <> "" Then
                Try
                    ' A numeric value is taken as an OLE Automation day count, as spreadsheets
                    ' store dates, e.g. 1 gives the day after 30 Dec 1899; it is rewritten as a
                    ' current-culture date string so the Date.Parse below can read it, and an
                    ' out-of-range number throws into the catch.
                    If IsNumeric(strTemp) Then
                        Date.FromOADate(strTemp)
                        data(9) = Date.FromOADate(strTemp).ToString
                        strTemp = data(9)
                    Else
                        Date.Parse(strTemp)
                    End If
                Catch ex As Exception
                    ret = "'Date Of Hire' field is corrupted. Must be of type Date"
                    Return ret
                End Try
                '//////////   Tests the validity of the date of hire
                Try
                    ' DateDiff("d", hire, strDate) counts days from the hire date to strDate; a
                    ' hire date five days after strDate gives -5 and is rejected, and any parse
                    ' failure here reports the same message.
                    If (DateDiff("d", Date.Parse(strTemp), strDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0) Then
                        ret = "The employee was hired after the AAP year began. Please edit. You selected the AAP year at Step 1."
                        Return ret
                    End If
                Catch ex As Exception
                    ret = "The employee was hired after the AAP year began. Please edit. You selected the AAP year at Step 1."
                    Return ret
                End Try

            End If

            '//////////////////////

            '-----   Originally:   type: datetime; accepts:  07/20/2004
            '----                  type: numerical; accepts:  12054 : start date at which the excel dates are converted
            '-----                 possible exceptions:  inserting alphanumeric types will cause runtime errors

            ' No. 10
            strTemp = data(10).Trim()
            If strTemp <> "" Then
                Try
                    If IsNumeric(strTemp) Then
                        Date.FromOADate(strTemp)
                        data(10) = Date.FromOADate(strTemp).ToString
                        strTemp = data(10)
                    Else
                        Date.Parse(strTemp)
                    End If
                Catch ex As Exception
                    ret = "'Date In Current Job' field is corrupted. Must be of type Date"
                    Return ret
                End Try
                '//////////   Tests the validity of the date in current job
                Try
                    ' Same rule as for the date of hire, applied to the date in current job, and
                    ' reusing the same message text.
                    If (DateDiff("d", Date.Parse(strTemp), strDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0) Then
                        ret = "The employee was hired after the AAP year began. Please edit. You selected the AAP year at Step 1."
                        Return ret
                    End If
                Catch ex As Exception
                    ret = "The employee was hired after the AAP year began. Please edit. You selected the AAP year at Step 1."
                    Return ret
                End Try

            End If

            ' No Error
            ret = ""

        Catch ex As Exception
            ' Any other exception, such as a slot index outside data, becomes the row's error
            ' text, so the row is treated as invalid rather than aborting the run.
            log.Error("", ex)
            ret = ex.Message


        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Worker-thread body. Pass one validates every row and collects errors; only if none were
    ''' found does pass two build inserts, updates and related job group and census rows in memory,
    ''' after which everything is written back. The progress bar is stepped once per row in each
    ''' pass and reset to zero between passes.
    ''' </summary>
    Private Sub ImportData()
        log.Debug(">>")
        ' The worker hands Me.Text, the progress bar, its message boxes and Close to the UI thread
        ' through Invoke; the cross-thread check is off while it runs.
        Control.CheckForIllegalCrossThreadCalls = False

        Dim strError As String
        Dim Data(10) As String
        Dim idxData As Integer
        Dim _Empty As Boolean
        Dim dr As DataRow
        Dim r As DataRow()
        Dim JGTitle As String
        Dim bHasJGCode As Integer


        Try

            '---- Initialization of variables -----
            bStop = False
            ' One eleven-slot buffer is reused for every row; every slot is reassigned on each
            ' row, so no value leaks from the previous row.
            Data = New String(10) {}
            intTotal = tblSource.Rows.Count
            intInserted = 0
            intUpdated = 0
            intEmpty = 0

            Dim AAPComponents As New FUNCTIONS.AAPCOMPONENTS(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)


            ' CompanyLastAAPYearEnded plus one year, stored as a string for validate_Employee's
            ' DateDiff calls.
            Dim CurDate As Date = CDate(AAPComponents.CompanyLastAAPYearEnded)
            strDate = CurDate.AddYears(1)

            '-----   adds a field [RowID] to the excel data sheet, for updating purpuses.
            If bInsertUpdate And Not bReplaceInsert Then
                ' In update mode each source row gets an intRowID: 0 for a new employee, or the
                ' RowID of the existing employee with the same EmpID.
                Dim dcRowID As New DataColumn("intRowID")
                dcRowID.DataType = System.Type.GetType("System.Int32")
                tblSource.Columns.Add(dcRowID)
            End If

            colErrors = New Collection

            idxintRowID = tblSource.Columns.IndexOf("intRowID")
            ' Title and group columns are read straight from tblSource rows for the comparison
            ' with existing employees.
            Dim idxCheckJobTitle As Integer = intMatches(3)
            Dim idxCheckJG As Integer = intMatches(4)

            '-----   Creates the datatable to be inserted into the Employee table
            Db_Conn.command_text("Select RowID,EmpID,Emp_JobTitle,Emp_JobGroupCode from tblEmployee order by EmpID asc", True)
            Dim rs_Employee_Temp As DataSet = Db_Conn.execute_dataset("temp")

            ' Invoke runs the lambda on the UI thread and blocks the worker until it completes.
            Me.Invoke(Sub() Me.Text = "Import progress - Validate source data")
            '-----   Step one:  checks to see if all the data in the excel sheet are valid.
            For index = 0 To tblSource.Rows.Count - 1
                ' Abort is only noticed here, between rows; nothing has been written yet at this
                ' point.
                If bStop Then
                    Me.Invoke(Sub() MsgBox("The import operation has been aborted"))
                    Me.Invoke(Sub() Me.Close())
                    Exit Sub
                End If
                ' A row counts as empty only when every mapped field trims to blank; such rows are
                ' counted and skipped without validation.
                _Empty = True
                For idxData = 0 To 10
                    If intMatches(idxData) = -1 Then
                        Data(idxData) = ""
                    Else
                        If IsDBNull(tblSource.Rows(index)(intMatches(idxData))) Then
                            Data(idxData) = ""
                        Else
                            ' The cell value is converted to String implicitly, so numbers and
                            ' dates arrive in their default string form.
                            Data(idxData) = tblSource.Rows(index)(intMatches(idxData))
                            Data(idxData) = Data(idxData).Trim
                            If Data(idxData) <> "" Then
                                _Empty = False
                            End If
                        End If
                    End If
                Next
                intTotalParsed += 1
                If Not _Empty Then
                    ' Validates data and obtains error message if the validation fails
                    strError = validate_Employee(Data)
                    If strError <> "" Then
                        AddError(index, strError)
                    Else
                        '//////////////     Enters the data to be inserted and updated
                        If bInsertUpdate And Not bReplaceInsert Then    '<<--- Update DB

                            ' Default 0 means the second pass inserts this row unless a matching
                            ' EmpID is found below.
                            tblSource.Rows(index)(idxintRowID) = 0

                            If Not rs_Employee_Temp Is Nothing Then
                                If rs_Employee_Temp.Tables.Count > 0 Then
                                    Dim k As Integer

                                    ' Scans every existing employee for this row. A
                                    ' case-insensitive match on trimmed EmpID stores that RowID
                                    ' and the scan continues, so with duplicate EmpIDs the last
                                    ' match wins; for any other employee with the same title but a
                                    ' different group the row gets an error and the scan stops.
                                    For k = 0 To rs_Employee_Temp.Tables(0).Rows.Count - 1

                                        Dim intCompTitleFromDB As Integer
                                        Dim intCompJobGroupCodeFromDB As Integer
                                        Dim intCompEmpIDFromDB As Integer

                                        ' A DBNull title, group or EmpID in the database row makes
                                        ' this conversion throw, which the outer catch reports
                                        ' before closing the form.
                                        intCompTitleFromDB = String.Compare(CType(rs_Employee_Temp.Tables(0).Rows(k).Item(2), String).Trim, CType(tblSource.Rows(index)(idxCheckJobTitle), String).Trim, True)
                                        intCompJobGroupCodeFromDB = String.Compare(CType(rs_Employee_Temp.Tables(0).Rows(k).Item(3), String).Trim, CType(tblSource.Rows(index)(idxCheckJG), String).Trim, True)
                                        intCompEmpIDFromDB = String.Compare(CType(rs_Employee_Temp.Tables(0).Rows(k).Item(1), String).Trim, CType(tblSource.Rows(index)(intMatches(0)), String).Trim, True)

                                        '-----   Gets the [RowID] if the [EmpID] exists.
                                        If intCompEmpIDFromDB = 0 Then
                                            tblSource.Rows(index)(idxintRowID) = rs_Employee_Temp.Tables(0).Rows(k).Item(0)
                                        Else
                                            ' Example: an existing employee holds title Clerk in
                                            ' group G2 and the source row has Clerk in G1; titles
                                            ' compare equal, groups differ, so the row is
                                            ' rejected.
                                            If intCompTitleFromDB = 0 And intCompJobGroupCodeFromDB <> 0 Then
                                                Dim msg As String
                                                msg = "Employees with the same Job title of [" & CType(tblSource.Rows(index)(idxCheckJobTitle), String).Trim & "] are not in the same Job group of [" & tblSource.Rows(index)(idxCheckJG) & "]"
                                                AddError(index, msg)
                                                Exit For
                                            End If
                                        End If

                                    Next
                                End If
                            End If
                        End If
                    End If
                Else
                    intEmpty += 1
                End If
                Me.Invoke(Sub() pbImportProgress.PerformStep())
            Next

            '-----   if there are any errors in data, then STOP and leave function.
            If colErrors.Count > 0 Then
                Me.Invoke(Sub() MsgBox("Your data is invalid. See import status section for details. Please correct your data before importing it."))
                Me.Invoke(Sub() Me.Close())
                Exit Sub
            End If

            '-----   Get all the tables: tblEmployee tblJobGroups tblCensusInfo tblFeederJobs tblCensusData
            '-----   ... and History Tables  HistoryJobGroup     HistoryFeederGroup
            '-----   ... and Impact Analysis Tables IPromotionData and ITerminationYearData
            Dim rs_tblEmployee As DataSet = tblEmployConnection.RETURN_FILLED_DATASET
            Dim rs_tblJobGroups As DataSet = tblJobGroupsConnection.RETURN_FILLED_DATASET
            Dim rs_HistoryJobGroups As DataSet = HistoryJobGroupConnection.RETURN_FILLED_DATASET
            Dim rs_tblCensusInfo As DataSet = tblCensusInfoConnection.RETURN_FILLED_DATASET
            Dim rs_HistoryFeederGroups As DataSet = HistoryFeederGroupConnection.RETURN_FILLED_DATASET
            Dim rs_tblFeederJobs As DataSet = tblFeederJobsConnection.RETURN_FILLED_DATASET
            Dim rs_tblCensusData As DataSet = tblCensusDataConnection.RETURN_FILLED_DATASET
            Dim rs_tblIPromotionData As DataSet = IPromotionDataConnection.RETURN_FILLED_DATASET
            Dim rs_tblITerminationYearData As DataSet = ITerminationYearDataConnection.RETURN_FILLED_DATASET
            ' Max returns DBNull on an empty table, so new census IDs start at 0; otherwise they
            ' continue from the maximum, e.g. max 41 gives 42.
            Dim MaxCensusID As Object = rs_tblCensusInfo.Tables(0).Compute("Max(CensusID)", Nothing)
            Dim CensusID As Integer = 0
            If Not IsDBNull(MaxCensusID) Then CensusID = MaxCensusID + 1

            Dim strCensusSource As String = AAPFunction.Census_Source_Data

            Me.Invoke(Sub() Me.Text = "Import progress - Import data")
            Me.Invoke(Sub() pbImportProgress.Value = 0)
            For index = 0 To tblSource.Rows.Count - 1
                If bStop Then
                    Me.Invoke(Sub() MsgBox("The import operation has been aborted"))
                    Me.Invoke(Sub() Me.Close())
                    Exit Sub
                End If
                _Empty = True
                For idxData = 0 To 10
                    If intMatches(idxData) = -1 Then
                        Data(idxData) = ""
                    Else
                        If IsDBNull(tblSource.Rows(index)(intMatches(idxData))) Then
                            ' Only a DBNull pay grade becomes "None"; an unmapped pay grade column
                            ' or an empty-string cell still yields "".
                            If idxData = 7 Then Data(7) = "None" Else Data(idxData) = ""
                        Else
                            Data(idxData) = tblSource.Rows(index)(intMatches(idxData))
                            Data(idxData) = Data(idxData).Trim
                            If Data(idxData) <> "" Then
                                _Empty = False
                            End If
                        End If
                    End If
                Next
                If Not _Empty Then

                    Dim intRowID As Integer = 0
                    ' Outside update mode intRowID stays 0, so every non-empty row is inserted.
                    If bInsertUpdate And Not bReplaceInsert Then intRowID = tblSource.Rows(index)(idxintRowID)

                    '------>>>     if there's data entry -
                    'intRowID will be equal to 0 if there are no updates.
                    If intRowID <= 0 Then  '<-----
                        '-----   Inserting
                        dr = Nothing
                        dr = rs_tblEmployee.Tables(0).NewRow
                        dr("EmpID") = Data(0)
                        dr("Emp_Gender") = Data(1)
                        dr("Emp_Race") = Data(2)
                        dr("Emp_JobTitle") = Data(3)
                        dr("Emp_JobGroupCode") = Data(4).ToUpper
                        dr("Emp_Department") = Data(5)

                        ' Blank salary is stored as 0; the same comma-to-dot parse as in
                        ' validation is used.
                        If Data(6).Trim = "" Then Data(6) = "0.0"
                        dr("Emp_HourlyRate") = Decimal.Parse(Data(6).Trim.Replace(",", "."), System.Globalization.NumberStyles.Any)

                        dr("Emp_PayGrade") = Data(7)

                        dr("Emp_CorporateInit") = Data(8)
                        ' data(8) is being checked for format before entry

                        '-----   entry for Date of Hire
                        If intMatches(9) > -1 And Data(9).Length > 0 Then
                            If IsNumeric(Data(9)) Then
                                ' Numeric values are converted from OLE Automation day counts to a
                                ' date string, which the DataRow converts to the column's type.
                                Data(9) = Date.FromOADate(Data(9)).ToString
                            End If
                            dr("Emp_DateofHire") = Data(9)
                        End If

                        '-----   entry for Date in Current Job
                        If intMatches(10) > -1 And Data(10).Length > 0 Then
                            If IsNumeric(Data(10)) Then
                                Data(10) = Date.FromOADate(Data(10)).ToString
                            End If
                            dr("Emp_Date_CurJob") = Data(10)
                        End If

                        ' PeriodID is set only on inserts; an updated row keeps the PeriodID it
                        ' already had.
                        dr("PeriodID") = Frm_MDI.Period_id

                        rs_tblEmployee.Tables(0).Rows.Add(dr)
                        intInserted += 1
                    Else
                        '-----   Updating

                        dr = Nothing
                        ' Takes the first row whose RowID equals the one found in pass one; if no
                        ' row matches, indexing the empty result throws into the outer catch.
                        dr = rs_tblEmployee.Tables(0).Select("RowID='" & intRowID & "'")(0)

                        dr("EmpID") = Data(0)
                        dr("Emp_Gender") = Data(1)
                        dr("Emp_Race") = Data(2)
                        dr("Emp_JobTitle") = Data(3)
                        dr("Emp_JobGroupCode") = Data(4).ToUpper

                        dr("Emp_Department") = Data(5)

                        If Data(6).Trim = "" Then Data(6) = "0.0"
                        dr("Emp_HourlyRate") = Decimal.Parse(Data(6).Trim.Replace(",", "."), System.Globalization.NumberStyles.Any)

                        dr("Emp_PayGrade") = Data(7)

                        dr("Emp_CorporateInit") = Data(8)
                        ' data(8) is being checked for format before entry

                        '-----   Update for "Date of Hire" field
                        If intMatches(9) > -1 And Data(9).Length > 0 Then
                            If IsNumeric(Data(9)) Then
                                Data(9) = Date.FromOADate(Data(9)).ToString
                            End If
                            dr("Emp_DateofHire") = Data(9)
                        End If

                        '-----   Update for "Date in Current Job" field
                        If intMatches(10) > -1 And Data(10).Length > 0 Then
                            If IsNumeric(Data(10)) Then
                                Data(10) = Date.FromOADate(Data(10)).ToString
                            End If
                            dr("Emp_Date_CurJob") = Data(10)

                        End If

                        intUpdated += 1
                    End If

                    '-----   if Job Group isn't present in Job Group table then add it
                    strTemp = Data(4).ToUpper.Replace("'", "''")
                    If rs_tblJobGroups.Tables(0).Select("[JobGroupCode] ='" & strTemp & "'").Length = 0 Then
                        JGTitle = String.Empty
                        r = Nothing
                        '-----   look for a replacement in Job Group History file
                        r = rs_HistoryJobGroups.Tables(0).Select("[JobGroupCode] = '" & strTemp & "'")
                        If r.Length > 0 Then
                            JGTitle = r(0)("JobGroupName")
                        End If

                        dr = Nothing
                        dr = rs_tblJobGroups.Tables(0).NewRow
                        dr("JobGroupCode") = Data(4).ToUpper
                        dr("JobGroupName") = JGTitle

                        dr("PeriodID") = Frm_MDI.Period_id

                        rs_tblJobGroups.Tables(0).Rows.Add(dr)


                        ' Feeder jobs and census rows are created only when no census info exists
                        ' yet for this code.
                        If rs_tblCensusInfo.Tables(0).Select("[JobGroupCode] = '" & strTemp & "'").Length = 0 Then
                            '-----   creates or copies records in CensusInfo
                            If Not rs_HistoryFeederGroups Is Nothing Then
                                If rs_HistoryFeederGroups.Tables.Count > 0 Then
                                    For Each _row As DataRow In rs_HistoryFeederGroups.Tables(0).Rows
                                        ' Data(4) was re-read and trimmed in this pass, so it is
                                        ' unescaped; every history feeder row whose trimmed JGCode
                                        ' matches it ignoring case becomes one tblFeederJobs row.
                                        bHasJGCode = String.Compare(CType((_row("JGCode")), String).Trim, Data(4), True)
                                        If bHasJGCode = 0 Then
                                            '-----     link all the groups for each JG node to the JG code
                                            dr = Nothing
                                            dr = rs_tblFeederJobs.Tables(0).NewRow
                                            dr("JobGroupCode") = Data(4).ToUpper
                                            dr("FeederGroup") = _row("FeederGroup")

                                            dr("PeriodID") = Frm_MDI.Period_id

                                            rs_tblFeederJobs.Tables(0).Rows.Add(dr)
                                        End If
                                    Next
                                End If
                            End If

                            ' Now updates tblCensusData and tblCensusInfo from the file information
                            ' Connection -- dtb: "tblCensusDataHistory"  dts: "tblCensusDataHistory"
                            ' data filtered by JG Code
                            Db_Conn.command_text("SELECT * FROM `tblCensusDataHistory` WHERE UCase(JGCode)='" & strTemp & "'", True)
                            Dim rs_CensusDataHistory As DataSet = Db_Conn.execute_dataset("temp")
                            If Not rs_CensusDataHistory Is Nothing Then
                                If rs_CensusDataHistory.Tables.Count > 0 Then
                                    Dim dt_cdh As DataTable = rs_CensusDataHistory.Tables(0)
                                    Dim r_cdh As DataRow

                                    ' Each history row yields one CensusInfo row with a fresh
                                    ' CensusID and the area from column 2, plus three CensusData
                                    ' rows sharing that ID: M from columns 4 to 11, F from 13 to
                                    ' 20, T from 22 to 29, each with the weight from column 30.
                                    ' Two history rows starting at ID 42 give info rows 42 and 43
                                    ' and six data rows.
                                    For Each r_cdh In dt_cdh.Rows

                                        ' Adds new row in tblCensusInfo
                                        dr = Nothing
                                        dr = rs_tblCensusInfo.Tables(0).NewRow
                                        dr("CensusID") = CensusID
                                        dr("JobGroupCode") = Data(4).ToUpper
                                        ' CStr throws on a DBNull area, which ends the run through
                                        ' the outer catch.
                                        dr("Area") = CStr(r_cdh(2))
                                        dr("CensusSource") = strCensusSource

                                        dr("PeriodID") = Frm_MDI.Period_id

                                        rs_tblCensusInfo.Tables(0).Rows.Add(dr)

                                        ' Adds three rows in CensusData
                                        dr = Nothing
                                        dr = rs_tblCensusData.Tables(0).NewRow
                                        dr("CensusID") = CensusID
                                        dr("Sex") = "M"
                                        dr("Total") = r_cdh(4)
                                        dr("Minority") = r_cdh(5)
                                        dr("Black") = r_cdh(6)
                                        dr("Hispanic") = r_cdh(7)
                                        dr("Amin") = r_cdh(8)
                                        dr("Asian") = r_cdh(9)
                                        dr("White") = r_cdh(10)
                                        dr("Other") = r_cdh(11)
                                        dr("Weight") = r_cdh(30)

                                        rs_tblCensusData.Tables(0).Rows.Add(dr)

                                        ' Adds three rows in CensusData
                                        dr = Nothing
                                        dr = rs_tblCensusData.Tables(0).NewRow
                                        dr("CensusID") = CensusID
                                        dr("Sex") = "F"
                                        dr("Total") = r_cdh(13)
                                        dr("Minority") = r_cdh(14)
                                        dr("Black") = r_cdh(15)
                                        dr("Hispanic") = r_cdh(16)
                                        dr("Amin") = r_cdh(17)
                                        dr("Asian") = r_cdh(18)
                                        dr("White") = r_cdh(19)
                                        dr("Other") = r_cdh(20)
                                        dr("Weight") = r_cdh(30)

                                        rs_tblCensusData.Tables(0).Rows.Add(dr)

                                        ' Adds three rows in CensusData
                                        dr = Nothing
                                        dr = rs_tblCensusData.Tables(0).NewRow
                                        dr("CensusID") = CensusID
                                        dr("Sex") = "T"
                                        dr("Total") = r_cdh(22)
                                        dr("Minority") = r_cdh(23)
                                        dr("Black") = r_cdh(24)
                                        dr("Hispanic") = r_cdh(25)
                                        dr("Amin") = r_cdh(26)
                                        dr("Asian") = r_cdh(27)
                                        dr("White") = r_cdh(28)
                                        dr("Other") = r_cdh(29)
                                        dr("Weight") = r_cdh(30)

                                        rs_tblCensusData.Tables(0).Rows.Add(dr)

                                        ' Advanced once per history row so each area gets its own
                                        ' CensusID across all codes in this import.
                                        CensusID += 1

                                    Next
                                End If
                            End If

                        End If

                    End If

                End If
                Me.Invoke(Sub() pbImportProgress.PerformStep())

            Next

            ' Actually updates all the tabls passing a datatable not to a dataset

            '-----   DELETES EVERYTHING of tblEmployee if on Replace Mode, only now that the second pass is done.
            '-----   The old rows stay Unchanged in rs_tblEmployee, so only the new rows are written.
            If bReplaceInsert Then AAPFunction.DeleteAllEmployee(Db_Conn)
            ' Deletion and writes happen only after both passes complete, so an abort or error in
            ' either pass leaves the database as it was; employees are written before job groups,
            ' census info, feeder jobs and census data.
            tblEmployConnection.UPDATE_DATASET(rs_tblEmployee.Tables(0))
            tblJobGroupsConnection.UPDATE_DATASET(rs_tblJobGroups.Tables(0))
            tblCensusInfoConnection.UPDATE_DATASET(rs_tblCensusInfo.Tables(0))
            tblFeederJobsConnection.UPDATE_DATASET(rs_tblFeederJobs.Tables(0))
            tblCensusDataConnection.UPDATE_DATASET(rs_tblCensusData.Tables(0))


            ' Updates the Fields 89 in the database and reclassifies promotions and transfers
            AAPFunction.UpdateDataStep89()

            ' Success closes the form without a message.
            Me.Invoke(Sub() Me.Close())

        Catch ex As Exception
            ' Any exception in either pass or during the writes is shown to the user and closes
            ' the form; no rollback is done here.
            log.Error("", ex)
            Me.Invoke(Sub() MsgBox(ex.Message, , "Exception"))
            Me.Invoke(Sub() Me.Close())
        End Try

        ' Reached after a successful run or a caught exception.
        Control.CheckForIllegalCrossThreadCalls = True
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Only sets the flag; the worker sees it at the start of its next row, and once the second
    ''' pass has ended the flag is no longer checked, so the writes still complete.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        log.Debug(">>")

        bStop = True
        log.Debug("<<")
    End Sub

End Class
