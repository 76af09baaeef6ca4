Imports EVRAZO.FUNCTIONS
Imports EVRAZO.REGISTRY
Imports EVRAZO_CONNECTION

''' <summary>
''' Step 2 data: the plan's employees (tblEmployee) in DGEmployee and the entry panel that adds,
''' edits, deletes and finds them. Codes are stored as the import and the reports read them:
''' gender M/F, race W/B/H/A/P/N/T, Emp_CorporateInit "X" or "".
''' </summary>
Partial Public Class Frm_EmployeeDatabase
    ''' <summary>Race code of each CmbEthnicCode item, item 0 being the prompt.</summary>
    Private Const RACE_CODES As String = " NABHPWT"
    ''' <summary>
    ''' Gender code of each cmbGender item by position, with a space at 0 for the prompt, matched
    ''' the same way as RACE_CODES.
    ''' </summary>
    Private Const GENDER_CODES As String = " MF"
    ''' <summary>Text of the search under way; other text starts a new search.</summary>
    Private strSearchText As String = String.Empty

    Private Sub Frm_EmployeeDatabase_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Me.WindowState = FormWindowState.Maximized
        Try
            If AAP_Registry.RenewStatus = True Then pictureBoxViewReport.Enabled = False
            lbl_AAPName.Text = AAPFunction.Get_AAPName
            ' AbbreviatedMonthNames holds 13 entries, the last one empty for calendars with 13
            ' months, so only the first 12 are listed.
            cmbMonths.Items.AddRange(Globalization.CultureInfo.CurrentCulture.DateTimeFormat.AbbreviatedMonthNames.Take(12).ToArray())
            ' Years run from 1940 to one year past the current one.
            For year As Integer = 1940 To Today.Year + 1
                cmbYear.Items.Add(year)
            Next
            ' The seven action buttons get their first image, then their hover images.
            Dim boxes() As PictureBox = {pictureBoxSave, pictureBoxImport, pictureBoxViewReport, pictureBoxDelete, pictureBoxDeleteAll, pictureBoxClear, pictureBoxSearch}
            For Each box As PictureBox In boxes
                SetActionImage(box, 1)
            Next
            Hover_Images(Nothing, boxes)
            ' The grid is filled first, then the panel is emptied. No employee is loaded, so the
            ' first save adds one.
            Load_Employees()
            Clear_Fields()
        Catch ex As Exception
            log.Error("", ex)
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>Binds the period's employees to the grid and shows the employee and job group counts.</summary>
    Private Sub Load_Employees()
        log.Debug(">>")
        ' Reads the employees of the current period in EmpID order. RowID is read only to identify
        ' the record for updates and deletes, and it gets no grid column.
        Dim table As DataTable = Command("SELECT RowID, EmpID, Emp_Gender, Emp_Race, Emp_JobTitle, Emp_JobGroupCode, Emp_Department, Emp_HourlyRate, Emp_PayGrade, Emp_CorporateInit, Emp_DateofHire, Emp_Date_CurJob FROM tblEmployee WHERE PeriodID=? ORDER BY EmpID", Frm_MDI.Period_id).execute_dataset("tblEmployee").Tables(0)
        ' The table style is built only on the first load. Later loads bind a table with the same
        ' name, tblEmployee, so the style still maps.
        If DGEmployee.TableStyles.Count = 0 Then
            Dim heads() As String = {"Employee ID", "Gender", "Ethnicity", "Job Title", "Job Group Code", "Department", "Salary", "Salary Level", "Corp. Init.", "Date of Hire", "Date in Current Job"}
            Dim style As New DataGridTableStyle With {.MappingName = table.TableName}
            ' Heading i labels table column i + 1, which skips RowID. i > 8 (i = 9 and 10) gives
            ' the two date columns, Emp_DateofHire and Emp_Date_CurJob, the short date format "d".
            ' "Salary" heads Emp_HourlyRate.
            For i As Integer = 0 To heads.Length - 1
                style.GridColumnStyles.Add(New DataGridTextBoxColumn With {.MappingName = table.Columns(i + 1).ColumnName, .HeaderText = heads(i), .Format = If(i > 8, "d", ""), .NullText = ""})
            Next
            DGEmployee.TableStyles.Add(style)
        End If
        DGEmployee.DataSource = table
        intGridRowsCount = table.Rows.Count
        Total_No_of_Employee = intGridRowsCount
        ' Counts distinct job group codes among the loaded rows: codes 1A, 1A and 2B count as 2.
        Total_No_of_JobGroup = table.DefaultView.ToTable(True, "Emp_JobGroupCode").Rows.Count
        Lbl_Total_Count.Text = "Employees : " & Total_No_of_Employee
        lbl_JobGroups.Text = "Job Groups : " & Total_No_of_JobGroup
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Empties the entry panel and sets the gender and race lists back to their prompts.
    ''' </summary>
    Private Sub Clear_Fields()
        For Each box As TextBox In {txtEmpID, txtJobTitle, TxtJobGroupCode, TxtDept, txtSal, txtsalGrade, TxtDateofHire, txtdateCurJob}
            box.Clear()
        Next
        cmbGender.SelectedIndex = 0
        CmbEthnicCode.SelectedIndex = 0
        chkCarporate.Checked = False
        ' An empty EmpLoyeeID means no employee is loaded. Save_Employee then turns it into RowID
        ' 0 and inserts, and the delete button refuses to act.
        EmpLoyeeID = ""
        KEY_CHANGED = False
    End Sub

    ''' <summary>Shows one grid row in the entry panel; the next save updates that employee.</summary>
    Private Sub Load_Record(ByVal row As DataRowView)
        txtEmpID.Text = row("EmpID").ToString
        ' The stored code's position in GENDER_CODES is the list index: "M" gives 1 and "F" gives
        ' 2. An unknown code gives -1 and an empty one gives 0, and both show the prompt at 0.
        cmbGender.SelectedIndex = Math.Max(0, GENDER_CODES.IndexOf(row("Emp_Gender").ToString.Trim.ToUpper))
        ' Same lookup in RACE_CODES: "W" gives 6 and "H" gives 4.
        CmbEthnicCode.SelectedIndex = Math.Max(0, RACE_CODES.IndexOf(row("Emp_Race").ToString.Trim.ToUpper))
        txtJobTitle.Text = row("Emp_JobTitle").ToString
        TxtJobGroupCode.Text = row("Emp_JobGroupCode").ToString
        TxtDept.Text = row("Emp_Department").ToString
        txtSal.Text = row("Emp_HourlyRate").ToString
        txtsalGrade.Text = row("Emp_PayGrade").ToString
        ' X in any case, with any padding, counts as checked.
        chkCarporate.Checked = row("Emp_CorporateInit").ToString.Trim.ToUpper = "X"
        ' Dates show as short date text in the current culture, or empty for DBNull.
        TxtDateofHire.Text = If(IsDBNull(row("Emp_DateofHire")), "", CDate(row("Emp_DateofHire")).ToShortDateString)
        txtdateCurJob.Text = If(IsDBNull(row("Emp_Date_CurJob")), "", CDate(row("Emp_Date_CurJob")).ToShortDateString)
        ' Keeping RowID makes the next save an UPDATE of this row rather than an INSERT.
        EmpLoyeeID = row("RowID").ToString
        KEY_CHANGED = False
    End Sub

    Private Sub Select_Row(ByVal index As Integer)
        ' index is a position in the grid, which shows DefaultView. The same position in
        ' DefaultView is therefore the displayed row even after a sort. Positions outside the
        ' view, such as -1, are ignored.
        Dim view As DataView = CType(DGEmployee.DataSource, DataTable).DefaultView
        If index < 0 OrElse index >= view.Count Then Exit Sub
        DGEmployee.CurrentRowIndex = index
        DGEmployee.Select(index)
        Load_Record(view(index))
    End Sub

    ''' <summary>
    ''' Checks the entry panel like the import checks a row, then adds the employee or updates the
    ''' one loaded from the grid. False, after a message, when the record is refused.
    ''' </summary>
    Private Function Save_Employee() As Boolean
        log.Debug(">>")
        ' Required fields, checked in this order. The first blank one stops the save with the
        ' message for its key, so values and keys must keep the same length and order.
        Dim values() As String = {txtEmpID.Text, Emp_Gen, EmpEthnicCode, txtJobTitle.Text, TxtJobGroupCode.Text, TxtDept.Text, txtsalGrade.Text}
        Dim keys() As String = {"EMP_ID", "EMP_GENDER", "EMP_RACE", "EMP_JOBTITLE", "EMP_JOBGROUP", "EMP_DEPT", "EMP_SALGRADE"}
        For i As Integer = 0 To keys.Length - 1
            If Trim(values(i)) = "" Then
                MsgBox(MsgStr.Message(keys(i)), MsgBoxStyle.Exclamation, "EVRAZO")
                Return False
            End If
        Next
        Dim salary As Decimal = 0
        ' Salary may be blank, and is then stored as 0. Otherwise it is parsed in the current
        ' culture with NumberStyles.Any, so under en-US "$1,250.50" gives 1250.50. Text that does
        ' not parse is refused.
        If txtSal.Text.Trim <> "" AndAlso Not Decimal.TryParse(txtSal.Text, Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, salary) Then
            MsgBox(MsgStr.Message("EMP_SALARY"), MsgBoxStyle.Exclamation, "EVRAZO")
            Return False
        End If
        ' Val("") is 0, so a cleared panel gives rowId 0 and an INSERT below. A loaded employee
        ' with RowID "57" gives 57 and an UPDATE.
        Dim rowId As Integer = CInt(Val(EmpLoyeeID))
        ' The job group is saved trimmed and in upper case, so " 2b " is stored as "2B".
        Dim jobGroup As String = TxtJobGroupCode.Text.Trim.ToUpper
        ' The save is refused when another employee of this period has the same ID. RowID<>?
        ' leaves out the record being edited, so re-saving an employee under its own ID passes.
        If CInt(Command("SELECT COUNT(*) FROM tblEmployee WHERE EmpID=? AND PeriodID=? AND RowID<>?", txtEmpID.Text.Trim, Frm_MDI.Period_id, rowId).execute_scalar()) > 0 Then
            MsgBox(MsgStr.Message("EMP_PRESENT"), MsgBoxStyle.Exclamation, "EVRAZO")
            Return False
        End If
        ' As in the import, one job title belongs to one job group.
        If CInt(Command("SELECT COUNT(*) FROM tblEmployee WHERE Emp_JobTitle=? AND Emp_JobGroupCode<>? AND PeriodID=? AND RowID<>?", txtJobTitle.Text.Trim, jobGroup, Frm_MDI.Period_id, rowId).execute_scalar()) > 0 Then
            MsgBox("Employees with the same Job title of [" & txtJobTitle.Text.Trim & "] are not in the same Job group", MsgBoxStyle.Exclamation, "EVRAZO")
            Return False
        End If
        ' The UPDATE has one more ? than the INSERT, for WHERE RowID. It takes rowId, the last
        ' value passed below.
        Sqlqry = If(rowId = 0, "INSERT INTO tblEmployee (EmpID, Emp_Gender, Emp_Race, Emp_JobTitle, Emp_JobGroupCode, Emp_Department, Emp_HourlyRate, Emp_PayGrade, Emp_CorporateInit, Emp_DateofHire, Emp_Date_CurJob, PeriodID) VALUES (?,?,?,?,?,?,?,?,?,?,?,?)",
            "UPDATE tblEmployee SET EmpID=?, Emp_Gender=?, Emp_Race=?, Emp_JobTitle=?, Emp_JobGroupCode=?, Emp_Department=?, Emp_HourlyRate=?, Emp_PayGrade=?, Emp_CorporateInit=?, Emp_DateofHire=?, Emp_Date_CurJob=?, PeriodID=? WHERE RowID=?")
        ' Date text that IsDate does not accept is written as DBNull rather than refused. CObj
        ' gives both branches of each If the type Object, so a date and DBNull can share it.
        Dim saved As Boolean = Execute(Sqlqry, txtEmpID.Text.Trim, Emp_Gen, EmpEthnicCode, txtJobTitle.Text.Trim, jobGroup, TxtDept.Text.Trim, salary, txtsalGrade.Text.Trim,
            If(chkCarporate.Checked, "X", ""), If(IsDate(TxtDateofHire.Text), CObj(CDate(TxtDateofHire.Text)), DBNull.Value),
            If(IsDate(txtdateCurJob.Text), CObj(CDate(txtdateCurJob.Text)), DBNull.Value), Frm_MDI.Period_id, rowId)
        If saved Then
            ' As the employee import: a new job group joins tblJobGroups (titled from its history),
            ' then steps 8 and 9 take the new head counts.
            If CInt(Command("SELECT COUNT(*) FROM tblJobGroups WHERE JobGroupCode=?", jobGroup).execute_scalar()) = 0 Then Execute("INSERT INTO tblJobGroups (JobGroupCode, JobGroupName, PeriodID) VALUES (?,?,?)", jobGroup, AAPFunction.FormattedjobGroupName(jobGroup, ""), Frm_MDI.Period_id)
            AAPFunction.UpdateDataStep89()
            ' Reloading refreshes the grid and counts. Clearing ends the edit, so the next save
            ' adds a new employee.
            Load_Employees()
            Clear_Fields()
            MsgBox("Your data has been successfully saved.", 64, "EVRAZO")
        Else
            MsgBox("Your data could not be saved.", MsgBoxStyle.Critical, "EVRAZO")
        End If
        log.Debug("<<")
        Return saved
    End Function

    Private Sub pictureBoxSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictureBoxSave.Click
        log.Debug(">>")
        Try
            pictureBoxSave.Focus()
            ' The Boolean result is not needed here, since Save_Employee has already shown its
            ' message.
            Save_Employee()
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "EVRAZO")
        End Try
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictureBoxDelete.Click
        log.Debug(">>")
        Try
            ' EmpLoyeeID is set only by Load_Record, so an empty one means no grid row has been
            ' chosen.
            If EmpLoyeeID = "" Then
                MsgBox(MsgStr.Message("EMP_SELECT"), MsgBoxStyle.Exclamation, "EVRAZO")
            ElseIf MsgBox("Are you sure you want to delete this record?", MsgBoxStyle.OkCancel, "EVRAZO") = MsgBoxResult.Ok Then
                ' Deletes the loaded record by its RowID.
                Execute("DELETE FROM tblEmployee WHERE RowID=?", CInt(EmpLoyeeID))
                Load_Employees()
                Clear_Fields()
            End If
        Catch ex As Exception
            log.Error("", ex)
        End Try
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxDeleteAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictureBoxDeleteAll.Click
        log.Debug(">>")
        Try
            If MsgBox("Are you sure you want to delete all employees from your Employee Database?", MsgBoxStyle.OkCancel, "EVRAZO") = MsgBoxResult.Ok Then
                ' AAPFunction.DeleteAllEmployee receives a connection made for this call. The grid
                ' is then read again.
                AAPFunction.DeleteAllEmployee(New DB_CONNECTION(Frm_MDI.DB_LOCATION))
                Load_Employees()
                Clear_Fields()
            End If
        Catch ex As Exception
            log.Error("", ex)
        End Try
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictureBoxClear.Click
        log.Debug(">>")
        Clear_Fields()
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Finds the next employee, by ID order after the one last found, whose ID, job title, job group
    ''' or department holds the search text, and shows it. After the last match the search starts over.
    ''' </summary>
    Private Sub pictureBoxSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictureBoxSearch.Click
        log.Debug(">>")
        Try
            Dim text As String = txtSearch.Text.Trim
            ' "Type here" is the placeholder that txtSearch_Leave puts in an empty box, so it
            ' counts as no text.
            If text = "" OrElse text = "Type here" Then
                MsgBox("Please type the text to search for.", MsgBoxStyle.Exclamation, "EVRAZO")
                Exit Sub
            End If
            ' New text restarts the search from the first match. The same text continues after
            ' strLastIDSelected.
            If text <> strSearchText Then
                strSearchText = text
                chk_SearchFlg = False
                strLastIDSelected = String.Empty
            End If
            Dim pattern As String = "%" & text & "%"
            ' EmpID>? with ORDER BY EmpID, reading only the first row, gives the next match after
            ' the last one found. With matches E01, E05 and E09 and E05 last found, E09 is next.
            ' After E09 nothing is found, the state is reset, and the next click shows E01 again.
            Dtr_Serch = Command("SELECT EmpID FROM tblEmployee WHERE PeriodID=? AND EmpID>? AND (EmpID LIKE ? OR Emp_JobTitle LIKE ? OR Emp_JobGroupCode LIKE ? OR Emp_Department LIKE ?) ORDER BY EmpID",
                Frm_MDI.Period_id, strLastIDSelected, pattern, pattern, pattern, pattern).execute_data_reader()
            Dim found As Boolean = Dtr_Serch.Read()
            ' The ID is taken before the reader is closed, since a closed reader can no longer be
            ' read.
            If found Then strLastIDSelected = Dtr_Serch("EmpID").ToString
            Dtr_Serch.Close()
            If found Then
                chk_SearchFlg = True
                Dim view As DataView = CType(DGEmployee.DataSource, DataTable).DefaultView
                ' The found ID is looked up in the grid's view, ignoring case, and shown through
                ' Select_Row. The loop stops at the first match.
                For i As Integer = 0 To view.Count - 1
                    If String.Compare(view(i)("EmpID").ToString, strLastIDSelected, True) = 0 Then Select_Row(i) : Exit For
                Next
            Else
                ' chk_SearchFlg tells whether this round has shown a match, and so chooses between
                ' the end-of-list and no-match messages.
                MsgBox(If(chk_SearchFlg, "No more employees match your search.", "No employee matches your search."), MsgBoxStyle.Information, "EVRAZO")
                chk_SearchFlg = False
                strLastIDSelected = String.Empty
            End If
        Catch ex As Exception
            log.Error("", ex)
        End Try
        log.Debug("<<")
    End Sub

    Private Sub txtSearch_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtSearch.Enter
        If txtSearch.Text = "Type here" Then txtSearch.Clear()
    End Sub

    Private Sub txtSearch_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtSearch.Leave
        If txtSearch.Text.Trim = "" Then txtSearch.Text = "Type here"
    End Sub

    Private Sub DGEmployee_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DGEmployee.MouseUp
        log.Debug(">>")
        Dim hit As DataGrid.HitTestInfo = DGEmployee.HitTest(e.X, e.Y)
        ' Only a click on a cell or row header loads a record. Clicks on column headers or empty
        ' space change nothing.
        If hit.Type = DataGrid.HitTestType.Cell OrElse hit.Type = DataGrid.HitTestType.RowHeader Then Select_Row(hit.Row)
        log.Debug("<<")
    End Sub

    Private Sub DGEmployee_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DGEmployee.KeyDown
        ' The Delete key goes through the delete button's handler, with its selection check and
        ' confirmation.
        If e.KeyCode = Keys.Delete Then pictureBoxDelete_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Opens the import dialog; frmImportProgress writes the employees, so the grid is read again
    ''' when the dialog closes.
    ''' </summary>
    Private Sub pictureBoxImport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictureBoxImport.Click
        log.Debug(">>")
        Try
            Dim import As New FrmImportEmployeeDatabase
            ' ShowDialog blocks until the dialog closes, and a form shown this way is not disposed
            ' on close, hence the Dispose call. The grid is read again whether or not anything was
            ' imported.
            import.ShowDialog(Me)
            import.Dispose()
            Load_Employees()
            Clear_Fields()
        Catch ex As Exception
            log.Error("", ex)
        End Try
        log.Debug("<<")
    End Sub

    Private Sub ViewEmployeeDatabase1ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewEmployeeDatabase1ToolStripMenuItem.Click
        log.Debug(">>")
        Try
            Dim frm As New Frm_Report_Employee
            ' The report opens as another child of this form's MDI parent.
            frm.MdiParent = Me.MdiParent
            frm.Show()
        Catch ex As Exception
            log.Error("", ex)
            ' When CrystalReportesEngineMessageError recognises the exception message,
            ' AAP_Functions.PleaseInstallTheCrystalReports is shown in its place.
            MsgBox(If(AAP_Functions.CrystalReportesEngineMessageError(ex.Message), AAP_Functions.PleaseInstallTheCrystalReports, ex.Message))
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>As the compensation analysis menu of Frm_MDI: shown only when every employee has both dates.</summary>
    Private Sub ViewCompensationAnalysisToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewCompensationAnalysisToolStripMenuItem1.Click
        log.Debug(">>")
        Try
            ' The report form is created first because its dateAllEmp tells whether every employee
            ' has both dates. Otherwise it is closed without being shown.
            Dim frm As New Frm_Report(Frm_MDI.Period_id, "3")
            frm.MdiParent = Me.MdiParent
            If frm.dateAllEmp = True Then
                frm.Show()
            Else
                frm.Close()
                MsgBox("You must enter date of hire and date in current job on ALL employees in order for this report to be generated.")
            End If
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(If(AAP_Functions.CrystalReportesEngineMessageError(ex.Message), AAP_Functions.PleaseInstallTheCrystalReports, ex.Message))
        End Try
        log.Debug("<<")
    End Sub
End Class
