Imports System.Data.Common
Imports log4net

''' <summary>
''' Reads a sheet of an Excel workbook through the OleDb Excel driver, starting from its first
''' filled cell: that cell's row gives the column names, the rows below it the data.
''' </summary>
Public Class AAP_EXCEL

    Private ReadOnly log As ILog = LogManager.GetLogger(GetType(AAP_EXCEL))

    Public Sub New()
    End Sub

    Private Shared Function Connection_String(ByVal fileName As String) As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & fileName & ";Extended Properties=""Excel 8.0;HDR=NO;IMEX=1"""
    End Function

    ''' <summary>Whole sheet with no header row (the driver names the columns F1, F2…).</summary>
    Private Shared Function Read_Sheet(ByVal connString As String, ByVal sheetName As String) As DataTable
        Dim table As New DataTable
        Using conn As New OleDbConnection(connString), adapter As New OleDbDataAdapter("SELECT * FROM [" & sheetName & "$]", conn)
            adapter.Fill(table)
        End Using
        Return table
    End Function

    Private Shared Function Is_Empty(ByVal value As Object) As Boolean
        Return IsDBNull(value) OrElse Convert.ToString(value).Trim = ""
    End Function

    ''' <summary>
    ''' The sheet from firstCell (e.g. "B3") on, as table tableName of a new DataSet: the first row
    ''' holds the column names (F1, F2… where empty or repeated).
    ''' </summary>
    Private Function Read_From_Cell(ByVal connString As String, ByVal sheetName As String, ByVal firstCell As String, ByVal tableName As String) As DataSet
        log.Debug(">>")
        Dim sheet As DataTable = Read_Sheet(connString, sheetName)
        Dim column As Integer = 0, row As Integer = 0
        For Each c As Char In firstCell.ToUpper
            If Char.IsLetter(c) Then column = column * 26 + AscW(c) - AscW("A"c) + 1 Else row = row * 10 + AscW(c) - AscW("0"c)
        Next
        column -= 1
        row -= 1
        Dim result As New DataSet
        If row >= 0 AndAlso row < sheet.Rows.Count AndAlso column >= 0 AndAlso column < sheet.Columns.Count Then
            Dim table As DataTable = result.Tables.Add(tableName)
            For i As Integer = column To sheet.Columns.Count - 1
                Dim title As String = Convert.ToString(sheet.Rows(row)(i)).Trim
                If title = "" OrElse table.Columns.Contains(title) Then title = "F" & (i - column + 1)
                table.Columns.Add(title)
            Next
            For r As Integer = row + 1 To sheet.Rows.Count - 1
                Dim values(table.Columns.Count - 1) As Object
                For i As Integer = 0 To values.Length - 1
                    values(i) = If(IsDBNull(sheet.Rows(r)(column + i)), DBNull.Value, Convert.ToString(sheet.Rows(r)(column + i)))
                Next
                table.Rows.Add(values)
            Next
        End If
        log.Debug("<<")
        Return result
    End Function

    ''' <summary>Name of the first sheet of the workbook, without the driver's quotes and $.</summary>
    Public Function ReturnSheetName(ByVal fileName As String) As String
        Using conn As New OleDbConnection(Connection_String(fileName))
            conn.Open()
            Dim schema As DataTable = conn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
            If schema.Rows.Count = 0 Then Return ""
            Return CStr(schema.Rows(0)("TABLE_NAME")).Trim("'$".ToCharArray).Replace("''", "'")
        End Using
    End Function

    ''' <summary>Address (e.g. "B3") of the first filled cell of the first sheet; "A1" for an empty sheet.</summary>
    Public Function ReturnFirstCell(ByVal fileName As String) As String
        Dim sheet As DataTable = Read_Sheet(Connection_String(fileName), ReturnSheetName(fileName))
        For r As Integer = 0 To sheet.Rows.Count - 1
            For c As Integer = 0 To sheet.Columns.Count - 1
                If Not Is_Empty(sheet.Rows(r)(c)) Then
                    Dim letters As String = ""
                    Dim n As Integer = c + 1
                    While n > 0
                        letters = ChrW(AscW("A"c) + (n - 1) Mod 26) & letters
                        n = (n - 1) \ 26
                    End While
                    Return letters & (r + 1)
                End If
            Next
        Next
        Return "A1"
    End Function

    ''' <summary>The sheet read through the given connection string, into table sourceKind.</summary>
    Public Function get_data_from_File(ByVal connString As String, ByVal sourceKind As String, ByVal sheetName As String, ByVal firstCell As String) As DataSet
        Dim builder As New DbConnectionStringBuilder With {.ConnectionString = connString}
        builder("Extended Properties") = "Excel 8.0;HDR=NO;IMEX=1"
        Return Read_From_Cell(builder.ConnectionString, sheetName, firstCell, sourceKind)
    End Function

    ''' <summary>The promotion sheet of the workbook, from its first filled cell on.</summary>
    Public Function Import_ExcelFor_Promotion(ByVal fileName As String, ByVal sheetName As String, ByVal firstCell As String) As DataSet
        Return Read_From_Cell(Connection_String(fileName), sheetName, firstCell, sheetName)
    End Function

End Class
