''' <summary>
''' Census areas of the plan: tblCensusInfo (one row per job group and area), tblCensusData (the M, F
''' and T figures of an area), and the previous-import tables tblCensusDataImport and
''' tblCensusDataHistory keyed by job group and area. Job group and area match without regard to case,
''' as Jet compares text.
''' </summary>
Partial Public Class AAP_Functions

    Private Shared ReadOnly CensusFigures() As String = {"Total", "Minority", "Black", "Hispanic", "AmIn", "Asian", "White", "Other"}

    ''' <summary>Sex1, Total1 … Other3: the 27 columns that fldact(1) to fldact(27) fill.</summary>
    Private Shared ReadOnly CensusImportColumns() As String =
        Enumerable.Range(1, 3).SelectMany(Function(n) {"Sex" & n}.Concat(CensusFigures.Select(Function(c) c & n))).ToArray()

    ''' <summary>Callers double quotes in job groups and areas for SQL literals; values bound as parameters must not carry that.</summary>
    Private Shared Function Unquote(ByVal text As Object) As Object
        If TypeOf text Is String Then Return Replace(text, "''", "'")
        Return text
    End Function

    ''' <summary>Plan job groups (code, name); flag True keeps only those with employees that count (corporate initiative other than X), as the impact steps show them.</summary>
    Public Function GetAllDistinctJobGroups(ByVal flag As Boolean) As DataSet
        Dim sql As String = "SELECT JobGroupCode, JobGroupName FROM tblJobGroups WHERE PeriodID = ?"
        If flag Then sql &= " AND JobGroupCode IN (SELECT Emp_JobGroupCode FROM tblEmployee WHERE UCASE(Emp_CorporateInit) <> 'X')"
        Return Query(sql & " ORDER BY JobGroupCode", Period_ID).execute_dataset("JobGroups")
    End Function

    Public Function GetJGCensusIDAndArea(ByVal jobGroupRowId As Object) As DataSet
        Return Query("SELECT CensusID, Area FROM tblCensusInfo WHERE PeriodID = ? AND UCASE(JobGroupCode) = UCASE(?) ORDER BY CensusID", Period_ID, jobGroupRowId).execute_dataset("CensusInfo")
    End Function

    ''' <summary>All columns of tblCensusData for one area, in table order (2 Sex, 3 to 10 figures, 11 Weight).</summary>
    Public Function GetCensusData(ByVal areaRowId As Object) As DataSet
        Return Query("SELECT * FROM tblCensusData WHERE CensusID = ?", areaRowId).execute_dataset("CensusData")
    End Function

    ''' <summary>Highest CensusID stored, 0 when there is none.</summary>
    Public Function GetMaxCensusID() As Integer
        Dim max As String = Query("SELECT MAX(CensusID) FROM tblCensusInfo").execute_scalar()
        If String.IsNullOrEmpty(max) Then Return 0
        Return CInt(max)
    End Function

    ''' <summary>CensusID of the area of a job group, -1 when absent.</summary>
    Public Function GetExistingCensusID(ByVal DBJobGroup As String, ByVal n2 As String) As Integer
        Dim id As String = Query("SELECT CensusID FROM tblCensusInfo WHERE PeriodID = ? AND UCASE(JobGroupCode) = UCASE(?) AND UCASE(Area) = UCASE(?)", Period_ID, DBJobGroup, n2).execute_scalar()
        If String.IsNullOrEmpty(id) Then Return -1
        Return CInt(id)
    End Function

    ''' <summary>Adds an area under a job group; flag True also records it in HistoryCensusArea. False when the row could not be written.</summary>
    Public Function InsertCensusInfo(ByVal maxcen As Integer, ByVal jobGroup As String, ByVal area As String, ByVal strCensusSource As String, ByVal flag As Boolean) As Boolean
        If Not Query("INSERT INTO tblCensusInfo (PeriodID, Area, JobGroupCode, CensusID, CensusSource) VALUES (?, ?, ?, ?, ?)", Period_ID, area, jobGroup, maxcen, strCensusSource).execute_non_query() Then Return False
        If flag Then Query("INSERT INTO HistoryCensusArea (JGCode, CensusArea) VALUES (?, ?)", jobGroup, area).execute_non_query()
        Return True
    End Function

    Public Sub UpdateCensusInfo(ByVal censusId As Integer, ByVal jobGroup As String, ByVal area As String, ByVal censusSource As String)
        Query("UPDATE tblCensusInfo SET JobGroupCode = ?, Area = ?, CensusSource = ? WHERE CensusID = ?", jobGroup, area, censusSource, censusId).execute_non_query()
    End Sub

    ''' <summary>fld: 0 CensusID, 1 sex letter, 2 to 9 the eight figures, 10 weight.</summary>
    Public Sub InsertCensusData(ByVal fld As String())
        Query("INSERT INTO tblCensusData (CensusID, Sex, " & String.Join(", ", CensusFigures) & ", Weight) VALUES (" & String.Join(", ", Enumerable.Repeat("?", 11)) & ")",
              fld.Take(11).ToArray()).execute_non_query()
    End Sub

    ''' <summary>Updates the figures of the CensusID and sex in fld (layout of InsertCensusData); flag True (imports, which carry no weight) keeps the stored weight.</summary>
    Public Sub UpdateCensusData(ByVal fld As String(), ByVal flag As Boolean)
        Dim cols As IEnumerable(Of String) = CensusFigures
        If Not flag Then cols = cols.Concat({"Weight"})
        Dim values As New List(Of Object)(fld.Skip(2).Take(cols.Count()))
        values.Add(fld(0)) : values.Add(fld(1))
        Query("UPDATE tblCensusData SET " & String.Join(", ", cols.Select(Function(c) c & " = ?")) & " WHERE CensusID = ? AND UCASE(Sex) = UCASE(?)", values.ToArray()).execute_non_query()
    End Sub

    Public Sub RemoveAreaFromJobGroup(ByVal censusId As Integer)
        Query("DELETE FROM tblCensusData WHERE CensusID = ?", censusId).execute_non_query()
        Query("DELETE FROM tblCensusInfo WHERE CensusID = ?", censusId).execute_non_query()
    End Sub

    Public Sub RemoveAllAreasFromJobGroup(ByVal TabControlJG As String)
        Query("DELETE FROM tblCensusData WHERE CensusID IN (SELECT CensusID FROM tblCensusInfo WHERE PeriodID = ? AND UCASE(JobGroupCode) = UCASE(?))", Period_ID, TabControlJG).execute_non_query()
        Query("DELETE FROM tblCensusInfo WHERE PeriodID = ? AND UCASE(JobGroupCode) = UCASE(?)", Period_ID, TabControlJG).execute_non_query()
    End Sub

    ' ---- previous imports (tblCensusDataImport) and census history (tblCensusDataHistory)
    ' fldact: 0 job group, 1 to 27 Sex1 … Other3, 28 area, 29 weight (history only).

    Private Function CountCensusRows(ByVal table As String, ByVal jobGroup As String, ByVal area As String) As Integer
        Return CInt(Query("SELECT COUNT(*) FROM " & table & " WHERE UCASE(JGCode) = UCASE(?) AND UCASE(CensusArea) = UCASE(?)", Unquote(jobGroup), Unquote(area)).execute_scalar())
    End Function

    Private Sub InsertCensusRow(ByVal table As String, ByVal fldact As String(), ByVal withWeight As Boolean)
        Dim cols As New List(Of String)({"JGCode", "CensusArea"}) : cols.AddRange(CensusImportColumns)
        Dim values As New List(Of Object)({Unquote(fldact(0)), Unquote(fldact(28))}) : values.AddRange(fldact.Skip(1).Take(27))
        If withWeight Then cols.Add("Weight") : values.Add(fldact(29))
        Query("INSERT INTO " & table & " (" & String.Join(", ", cols) & ") VALUES (" & String.Join(", ", cols.Select(Function(c) "?")) & ")", values.ToArray()).execute_non_query()
    End Sub

    Private Sub UpdateCensusRow(ByVal table As String, ByVal fldact As String(), ByVal withWeight As Boolean)
        Dim cols As New List(Of String)(CensusImportColumns)
        Dim values As New List(Of Object)(fldact.Skip(1).Take(27))
        If withWeight Then cols.Add("Weight") : values.Add(fldact(29))
        values.Add(Unquote(fldact(0))) : values.Add(Unquote(fldact(28)))
        Query("UPDATE " & table & " SET " & String.Join(", ", cols.Select(Function(c) c & " = ?")) & " WHERE UCASE(JGCode) = UCASE(?) AND UCASE(CensusArea) = UCASE(?)", values.ToArray()).execute_non_query()
    End Sub

    Public Function ExistJobGroupCodeimport(ByVal jobGroup As String, ByVal area As String) As Integer
        Return CountCensusRows("tblCensusDataImport", jobGroup, area)
    End Function

    Public Function ExistJobGroupCodeHistory(ByVal jobGroup As String, ByVal area As String) As Integer
        Return CountCensusRows("tblCensusDataHistory", jobGroup, area)
    End Function

    Public Sub InsertCensusDataImport(ByVal fldact As String())
        InsertCensusRow("tblCensusDataImport", fldact, False)
    End Sub

    Public Sub UpdateCensusDataImport(ByVal fldact As String())
        UpdateCensusRow("tblCensusDataImport", fldact, False)
    End Sub

    ''' <summary>Writes the history row of a job group and area, replacing the one stored (the census screen calls this on every save).</summary>
    Public Sub InsertCensusDataHistory(ByVal fldact As String())
        Query("DELETE FROM tblCensusDataHistory WHERE UCASE(JGCode) = UCASE(?) AND UCASE(CensusArea) = UCASE(?)", Unquote(fldact(0)), Unquote(fldact(28))).execute_non_query()
        InsertCensusRow("tblCensusDataHistory", fldact, True)
    End Sub

    ''' <summary>flag True (imports, which carry no weight) keeps the stored weight.</summary>
    Public Sub UpdateCensusDataHistory(ByVal fldact As String(), ByVal flag As Boolean)
        UpdateCensusRow("tblCensusDataHistory", fldact, Not flag)
    End Sub

    Public Sub DeleteTblCensusDataHistory()
        Query("DELETE FROM tblCensusDataHistory").execute_non_query()
    End Sub

    ''' <summary>Job groups of the previous imports.</summary>
    Public Function distinct_JGCode() As OleDbDataReader
        Return Query("SELECT DISTINCT JGCode FROM tblCensusDataImport ORDER BY JGCode").execute_data_reader()
    End Function

    ''' <summary>Areas of a job group in the previous imports.</summary>
    Public Function get_distinct_CensusArea(ByVal Na As String) As OleDbDataReader
        Return Query("SELECT DISTINCT CensusArea FROM tblCensusDataImport WHERE UCASE(JGCode) = UCASE(?) ORDER BY CensusArea", Unquote(Na)).execute_data_reader()
    End Function

    ''' <summary>Stored figures (Sex1 … Other3) of a job group and area from the previous imports.</summary>
    Public Function JobGroupCodeimport(ByVal sourceJobGroup As String, ByVal area As String) As OleDbDataReader
        Return Query("SELECT * FROM tblCensusDataImport WHERE UCASE(JGCode) = UCASE(?) AND UCASE(CensusArea) = UCASE(?)", Unquote(sourceJobGroup), Unquote(area)).execute_data_reader()
    End Function

    ''' <summary>Stores the census source text of the period in tblCensusSource (read back by Census_Source_Data).</summary>
    Public Sub Insert_Update_Census_Source_Data(ByVal txt_Censource As String)
        If CInt(Query("SELECT COUNT(*) FROM tblCensusSource WHERE PeriodId = ?", Period_ID).execute_scalar()) = 0 Then
            Query("INSERT INTO tblCensusSource (PeriodId, CensusSource) VALUES (?, ?)", Period_ID, txt_Censource).execute_non_query()
        Else
            Query("UPDATE tblCensusSource SET CensusSource = ? WHERE PeriodId = ?", txt_Censource, Period_ID).execute_non_query()
        End If
    End Sub
End Class
