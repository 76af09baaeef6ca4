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
    ''' Distinct values of a column (plus the comma-separated includedColumns) of the rows that
    ''' match the filter criteria ("" for all), sorted by that column.
    ''' </summary>
    Public Shared Function SelectDistinct(ByVal includedColumns As String, ByVal dtSource As DataTable, ByVal column As String, ByVal criteria As String) As DataTable
        Dim columns As New List(Of String) From {column}
        For Each name As String In includedColumns.Split(","c)
            If name.Trim <> "" AndAlso Not columns.Contains(name.Trim) Then columns.Add(name.Trim)
        Next
        Dim view As New DataView(dtSource, criteria, "[" & column & "]", DataViewRowState.CurrentRows)
        Return view.ToTable(True, columns.ToArray())
    End Function

End Class
