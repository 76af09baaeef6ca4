' Builds a one-table DataSet for a report that pairs each employee job group with its prior-year
' placement figures for two protected groups, females and minorities. The constructor stores the
' period id and database location. Generate_ReportStep6 rebuilds the shared table through
' Create_Table, runs one query, and adds one row per returned record, turning nulls into 0 or
' "None" and computing actual-placement percentages. The finished table is wrapped in a new
' DataSet, passed to InsertImageDataSet and returned; Create_Table must run before any row is
' added, because it defines every column the loop writes to.
Imports log4net
Imports System.Reflection
Public Class ReportStep6
    Private Period_ID As Integer
    ''' <summary>
    ''' Shared by Create_Table and Generate_ReportStep6, and replaced with a new table on each
    ''' Generate_ReportStep6 call.
    ''' </summary>
    Private dt As New DataTable("temptable")
    Private dr As DataRow
    Private ds As DataSet
    Dim DB_LOCATION As String
    ''' <summary>
    ''' Shown only when the female placement goal is null; a null minority goal becomes 0 instead.
    ''' </summary>
    Private strNone As String = "None"
    ''' <summary>Event logging </summary>
    Private log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' log4net is configured from the XML configuration each time an instance is created.
    ''' </summary>
    Public Sub New(ByVal PeriodID As Integer, ByVal DBLOCATION As String)
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Period_ID = PeriodID
        DB_LOCATION = DBLOCATION
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Returns the filled DataSet on success; on any exception it logs, shows a message box and
    ''' reaches the end with no Return, so the caller receives Nothing.
    ''' </summary>
    Public Function Generate_ReportStep6()
        log.Debug(">>")
        Try
            Dim objAAPFUNCTIONS As New EVRAZO.FUNCTIONS.AAP_Functions(Period_ID, DB_LOCATION)
            Dim strSql As String = String.Empty
            ' A fresh table keeps rows from an earlier call from piling up, and lets the table
            ' join a new DataSet below, since a table already owned by another DataSet cannot be
            ' added again.
            dt = New DataTable("temptable")
            Create_Table()
            Dim dtTemp As DataTable
            ' Jet/Access SQL: distinct job group codes from employees whose upper-cased corporate
            ' initial is not 'X', inner-joined to the prior-year progress report and the job group
            ' names, so only codes found in all three appear, ordered by code; JobGrpCode is "code
            ' - name".
            Dim adp As New EVRAZO_CONNECTION.ADAPTER("SELECT *,JGCode.JCode+' - '+tblJobGroups.JobGroupName AS JobGrpCode FROM ([SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode ]. AS JGCode INNER JOIN TblPriorYearProgressReport ON JGCode.JCode = TblPriorYearProgressReport.JobGroupCode) INNER JOIN tblJobGroups ON JGCode.JCode = tblJobGroups.JobGroupCode ORDER BY JGCode.JCode; ", DB_LOCATION)
            Dim dsTemp As New DataSet
            dsTemp = adp.RETURN_FILLED_DATASET()
            ' With no dataset or no table the loop is skipped and an empty table with all columns
            ' is still returned.
            If dsTemp IsNot Nothing Then
                If dsTemp.Tables.Count > 0 Then
                    dtTemp = dsTemp.Tables(0)
                    For Each dataR As DataRow In dtTemp.Rows
                        dr = dt.NewRow()
                        dr.Item("JobGroup") = CType(dataR.Item("JobGrpCode"), String)
                        ' A label of 80 characters or fewer gets a leading line break; a longer
                        ' one is stored as is.
                        If CType(dataR.Item("JobGrpCode"), String).Length <= 80 Then
                            dr.Item("JobGroup") = vbCrLf + dr.Item("JobGroup")
                        End If
                        dr.Item("ProtectedGroup") = "Females"
                        ' Null gives "None", a number is rounded to one decimal with "%" added
                        ' (12.345 gives "12.3%", and Math.Round's default banker's rounding turns
                        ' 12.25 into "12.2%"), and non-numeric text is copied unchanged.
                        If IsDBNull(dataR.Item("FemPlacementGoal")) Then
                            dr.Item("PlacementGoal") = strNone
                        Else
                            If IsNumeric(dataR.Item("FemPlacementGoal")) Then
                                dr.Item("PlacementGoal") = Math.Round(CType(dataR.Item("FemPlacementGoal"), Decimal), 1).ToString("0.0") + "%"
                            Else
                                dr.Item("PlacementGoal") = dataR.Item("FemPlacementGoal")
                            End If
                        End If
                        ' The same TotalPlacement source column also fills WTotalPlacement for the
                        ' minority half.
                        If IsDBNull(dataR.Item("TotalPlacement")) Then
                            dr.Item("TotalPlacement") = 0
                        Else
                            dr.Item("TotalPlacement") = dataR.Item("TotalPlacement")
                        End If
                        If IsDBNull(dataR.Item("FemExpectedPlacement")) Then
                            dr.Item("ExpectedPlacement") = 0
                        Else
                            dr.Item("ExpectedPlacement") = dataR.Item("FemExpectedPlacement")
                        End If
                        If IsDBNull(dataR.Item("FemActualPlacement")) Then
                            dr.Item("ActualPlacement") = 0
                        Else
                            dr.Item("ActualPlacement") = dataR.Item("FemActualPlacement")
                        End If
                        ' The column holds text, so "0" is converted back to Integer here; a zero
                        ' total skips the division and gives "0.0%" in the current culture's
                        ' decimal separator. Otherwise 3 actual out of 8 total gives 3/8*100 =
                        ' 37.5, shown as "37.5%".
                        If CType(dr.Item("TotalPlacement"), Integer) = 0 Then
                            dr.Item("ActualPlacementPercent") = "0" + System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator + "0%"
                        Else
                            dr.Item("ActualPlacementPercent") = Math.Round(((CDec(dr.Item("ActualPlacement")) / CDec(dr.Item("TotalPlacement"))) * 100), 1).ToString("0.0") + "%"
                        End If
                        If IsDBNull(dataR.Item("FemMetGoal")) Then
                            dr.Item("MetGoal") = 0
                        Else
                            dr.Item("MetGoal") = dataR.Item("FemMetGoal")
                        End If
                        ' The minority half mirrors the female half in the W-prefixed columns,
                        ' reading the Min* source fields.
                        dr.Item("WProtectedGroup") = "Minorities"
                        If IsDBNull(dataR.Item("MinPlacementGoal")) Then
                            dr.Item("WPlacementGoal") = 0
                        Else
                            If IsNumeric(dataR.Item("MinPlacementGoal")) Then
                                dr.Item("WPlacementGoal") = Math.Round(CType(dataR.Item("MinPlacementGoal"), Decimal), 1).ToString("0.0") + "%"
                            Else
                                dr.Item("WPlacementGoal") = dataR.Item("MinPlacementGoal")
                            End If
                        End If
                        If IsDBNull(dataR.Item("TotalPlacement")) Then
                            dr.Item("WTotalPlacement") = 0
                        Else
                            dr.Item("WTotalPlacement") = dataR.Item("TotalPlacement")
                        End If
                        If IsDBNull(dataR.Item("MinExpectedPlacement")) Then
                            dr.Item("WExpectedPlacement") = 0
                        Else
                            dr.Item("WExpectedPlacement") = dataR.Item("MinExpectedPlacement")
                        End If
                        If IsDBNull(dataR.Item("MinActualPlacement")) Then
                            dr.Item("WActualPlacement") = 0
                        Else
                            dr.Item("WActualPlacement") = dataR.Item("MinActualPlacement")
                        End If
                        ' Same zero guard as the female half; 1 actual out of 3 total gives
                        ' 33.333..., rounded to "33.3%".
                        If CType(dr.Item("WTotalPlacement"), Integer) = 0 Then
                            dr.Item("MinActualPlacementPercent") = "0" + System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator + "0%"
                        Else
                            dr.Item("MinActualPlacementPercent") = Math.Round(((CDec(dr.Item("WActualPlacement")) / CDec(dr.Item("WTotalPlacement"))) * 100), 1).ToString("0.0") + "%"
                        End If
                        If IsDBNull(dataR.Item("MinMetGoal")) Then
                            dr.Item("WMetGoal") = 0
                        Else
                            dr.Item("WMetGoal") = dataR.Item("MinMetGoal")
                        End If
                        dt.Rows.Add(dr)
                    Next
                End If
            End If
            ds = New DataSet()
            ds.Clear()
            ' dt must already carry its columns and rows here; the DataSet owns it from now on.
            ds.Tables.Add(dt)
            objAAPFUNCTIONS.InsertImageDataSet(ds)
            log.Debug("<<")
            Return ds
        Catch ex As Exception
            log.Error("", ex)
            ' The message box blocks the calling thread until dismissed.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try
        log.Debug("<<")
    End Function

    ''' <summary>
    ''' Clears and then defines 15 text columns: JobGroup, then seven female columns, then seven
    ''' minority columns. Because every column is String, numbers written by the loop, such as 0,
    ''' are stored as text. Names must match the dr.Item names in Generate_ReportStep6 exactly, or
    ''' that assignment throws at run time; the minority percent column is
    ''' MinActualPlacementPercent, without the W prefix.
    ''' </summary>
    Public Sub Create_Table()
        log.Debug(">>")
        ' Clearing first means a second call does not fail by adding a duplicate column name.
        dt.Columns.Clear()
        Dim Col1 As New DataColumn()
        Col1.ColumnName = "JobGroup"
        Col1.DataType = System.Type.[GetType]("System.String")
        dt.Columns.Add(Col1)

        Dim Col2 As New DataColumn()
        Col2.ColumnName = "ProtectedGroup"
        Col2.DataType = System.Type.[GetType]("System.String")
        dt.Columns.Add(Col2)

        Dim Col3 As New DataColumn()
        Col3.ColumnName = "PlacementGoal"
        Col3.DataType = System.Type.[GetType]("System.String")
        dt.Columns.Add(Col3)

        Dim Col4 As New DataColumn()
        Col4.ColumnName = "TotalPlacement"
        Col4.DataType = System.Type.[GetType]("System.String")
        dt.Columns.Add(Col4)

        Dim Col5 As New DataColumn()
        Col5.ColumnName = "ExpectedPlacement"
        Col5.DataType = System.Type.[GetType]("System.String")
        dt.Columns.Add(Col5)

        Dim Col6 As New DataColumn()
        Col6.ColumnName = "ActualPlacement"
        Col6.DataType = System.Type.[GetType]("System.String")
        dt.Columns.Add(Col6)

        Dim Col7 As New DataColumn()
        Col7.ColumnName = "ActualPlacementPercent"
        Col7.DataType = System.Type.[GetType]("System.String")
        dt.Columns.Add(Col7)

        Dim Col8 As New DataColumn()
        Col8.ColumnName = "MetGoal"
        Col8.DataType = System.Type.[GetType]("System.String")
        dt.Columns.Add(Col8)

        Dim Col1W As New DataColumn()
        Col1W.ColumnName = "WProtectedGroup"
        Col1W.DataType = System.Type.[GetType]("System.String")
        dt.Columns.Add(Col1W)

        Dim Col2W As New DataColumn()
        Col2W.ColumnName = "WPlacementGoal"
        Col2W.DataType = System.Type.[GetType]("System.String")
        dt.Columns.Add(Col2W)

        Dim Col3W As New DataColumn()
        Col3W.ColumnName = "WTotalPlacement"
        Col3W.DataType = System.Type.[GetType]("System.String")
        dt.Columns.Add(Col3W)

        Dim Col4W As New DataColumn()
        Col4W.ColumnName = "WExpectedPlacement"
        Col4W.DataType = System.Type.[GetType]("System.String")
        dt.Columns.Add(Col4W)

        Dim Col5W As New DataColumn()
        Col5W.ColumnName = "WActualPlacement"
        Col5W.DataType = System.Type.[GetType]("System.String")
        dt.Columns.Add(Col5W)

        Dim Col6W As New DataColumn()
        Col6W.ColumnName = "MinActualPlacementPercent"
        Col6W.DataType = System.Type.[GetType]("System.String")
        dt.Columns.Add(Col6W)

        Dim Col7W As New DataColumn()
        Col7W.ColumnName = "WMetGoal"
        Col7W.DataType = System.Type.[GetType]("System.String")
        dt.Columns.Add(Col7W)
        log.Debug("<<")
    End Sub
End Class
