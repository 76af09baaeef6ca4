Imports log4net

''' <summary>Reading of import sources (Excel sheets through the OleDb driver) into tables.</summary>
Public Class AAP_IMPORTDATA

    Private Shared ReadOnly log As ILog = LogManager.GetLogger(GetType(AAP_IMPORTDATA))

    ''' <summary>
    ''' Fills a new table with the rows of the command (e.g. SELECT * FROM [Sheet1$]); on failure
    ''' logs it, shows the error when asked, and returns False.
    ''' </summary>
    Public Shared Function ExecuteExcelAdapter(ByVal cmd As OleDbCommand, ByRef target As DataTable, ByVal showErrors As Boolean) As Boolean
        log.Debug(">>")
        Try
            target = New DataTable
            Using adapter As New OleDbDataAdapter(cmd)
                adapter.Fill(target)
            End Using
            log.Debug("<<")
            Return True
        Catch ex As Exception
            log.Error("", ex)
            If showErrors Then MsgBox(ex.Message, MsgBoxStyle.Critical, "EVRAZO")
        End Try
        log.Debug("<<")
        Return False
    End Function

    ''' <summary>
    ''' The first row of each distinct value of a column among the rows that match the filter
    ''' criteria ("" for all), sorted by that column; with includedColumns (comma-separated) only
    ''' that column and those are kept, else every column of the source.
    ''' </summary>
    Public Shared Function SelectDistinct(ByVal includedColumns As String, ByVal dtSource As DataTable, ByVal column As String, ByVal criteria As String) As DataTable
        Dim result As DataTable = dtSource.Clone()
        Dim seen As New HashSet(Of String)
        For Each row As DataRowView In New DataView(dtSource, criteria, "[" & column & "]", DataViewRowState.CurrentRows)
            If seen.Add(row(column).ToString()) Then result.ImportRow(row.Row)
        Next
        If includedColumns.Trim = "" Then Return result
        Dim columns As New List(Of String) From {column}
        columns.AddRange(includedColumns.Split(","c).Select(Function(name) name.Trim).Where(Function(name) name <> "" AndAlso name <> column))
        Return result.DefaultView.ToTable(False, columns.ToArray())
    End Function

End Class
