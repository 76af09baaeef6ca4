' Lets the user pick an Excel workbook or Access database, match its columns to the destination
' fields defined in DBFields.xml, and hand the data to frmImportProgress for import. On load,
' GetGridTable builds GridTable from the EMPLOYEEDATABASE section and LoadGrid shows it. Browsing
' reads the file with the Excel data reader into exelDataSet while isExcelDataReader is True, and
' otherwise through OLE DB by way of ChangeSourceFile. Every grid reload calls
' GetSourceColumnsTable, which resets and auto-matches the SourceColumns column and rebuilds the
' combo list. Import turns the chosen matches into intMatches, one source column index per
' destination row, and writes the progress form's counts and errors into txtState.
Imports System.Data.DataTable
Imports Jet.OleDb
Imports System.Object
Imports System.Xml
Imports System.IO
Public Class FrmImportEmployeeDatabase
    Inherits MDIChild
    Private app As Excel.Application = Nothing  'Represents the Microsoft Excel Application.
#Region "Declaration of variables"
    Private strSourceFile As String     'Sourcefile containing data()
    Private strConn As String           'Connection string to source file
    Private oConn As OleDbConnection    'OleDb Connection object to source file
    Private objAdapter1 As OleDbDataAdapter 'Adapter object
    Private objCmdSelect As OleDbCommand    'Command object
    Private tblSource As DataTable          'Data table containing loaded data
    ''' <summary>
    ''' Indexed by grid row, 0 to 64; pictureBoxImport_Click stores the matched source column's
    ''' position here, or -1 when the row is unmatched.
    ''' </summary>
    Private intMatches(64) As Integer   'Marks how many columns from destination table are linked with source file
    Private ComboTable As DataTable     'Datatable used as a data source for the drop-down column matcher
    Private sourceType As DBType        'Enumeration for database type
    Private Const NO_MATCH As String = "- None -"   'string used to specify an identification for not-matched field
    Private strCurrDir As String        'Current directory
    Private GridTable As DataTable      'Data table loaded with data from XML file
    Private strOpenDialogExts(1) As String  'Array containing acceptable data types for source file
#End Region
    Private log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    Private AAPFunctions As EVRAZO.FUNCTIONS.AAP_Functions = New EVRAZO.FUNCTIONS.AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    Public isTypeGuessRowsZero As Boolean = EVRAZO.FUNCTIONS.AAP_Functions.IsTypeGuessRowsZero()
    ''' <summary>
    ''' Starts True so the first read tries the Excel data reader; ReadDataWithExcelReader sets it
    ''' False on any failure, after which OLE DB is used.
    ''' </summary>
    Public isExcelDataReader As Boolean = True
    ''' <summary>
    ''' Copy of every sheet read by the Excel data reader, keyed by sheet name, with all values held
    ''' as strings.
    ''' </summary>
    Public exelDataSet As DataSet

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' The values line up with cmbSourceType's item order, because browse assigns the combo's
    ''' SelectedIndex straight into sourceType.
    ''' </summary>
    Public Enum DBType As Integer   'Enumeration for database type
        Excel = 0
        Access = 1
    End Enum
    ''' <summary>
    ''' Builds the OLE DB connection string from the file extension and source type, then reopens
    ''' the shared oConn on it. Nothing happens when the path is Nothing or the file is absent, and
    ''' oConn is left as it was. Hdr is fixed into the string, so callers rerun this to pick up the
    ''' current header checkbox.
    ''' </summary>
    Protected Sub ChangeSourceFile(ByRef strSourceFile As String, ByRef type As DBType)
        log.Debug(">>")
        If Not strSourceFile Is Nothing Then    ' Changes the source file
            If IO.File.Exists(strSourceFile) Then   'Changes the source file
                ' .accdb and .xlsx use the ACE 12.0 provider; every other extension, such as .xls
                ' or .mdb, gets Jet 4.0.
                Select Case IO.Path.GetExtension(strSourceFile)
                    Case ".accdb", ".xlsx"
                        strConn = "Provider=Microsoft.ACE.OLEDB.12.0;" & _
                            "Data Source=" & strSourceFile
                    Case Else
                        strConn = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                            "Data Source=" & strSourceFile
                End Select
                Select Case type
                    Case DBType.Excel
                        ' Example: Book.xlsx with headers checked gives Extended Properties "Excel
                        ' 12.0 Xml;Hdr=Yes;IMEX=1;". IMEX=1 makes the provider read mixed-type
                        ' columns as text.
                        strConn += ";Extended Properties=""" & IIf(IO.Path.GetExtension(strSourceFile) = ".xlsx", "Excel 12.0 Xml", "Excel 8.0") & ";Hdr=" & _
                            IIf(chkHeader.Checked, "Yes", "No") & _
                            ";IMEX=1;"";Persist Security Info=False"
                    ' Access files need no extended properties.
                    Case DBType.Access
                End Select
                ' strConn is set above for every existing file, so this holds whenever the file
                ' exists.
                If strConn <> Nothing Then      ' Checks that connection should be made
                    If oConn Is Nothing Then    'handles the connection object
                        oConn = New OleDbConnection
                    Else
                        ' The connection string can only be changed while the connection is
                        ' closed, so an existing connection is closed first.
                        oConn.Close()
                    End If
                    oConn.ConnectionString = strConn
                    ' The adapter is kept across calls; callers set its SelectCommand.
                    If objAdapter1 Is Nothing Then  'handles the dataAdapter  
                        objAdapter1 = New OleDbDataAdapter
                    End If
                    ' Left open for the caller; GetSourceColumnsTable closes it after reading, and
                    ' the form's Closed handler closes it too.
                    oConn.Open()
                End If
            End If
        End If
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Builds the grid rows from DBFields.xml in the startup directory. The root must be EVRAZO
    ''' in any case, with exactly one strImportModule element. Each child of that element must hold
    ''' exactly one COLNAME, COLDISPLAY, COLNOTE and MUSTEXIST. Any other shape shows the
    ''' corrupted-file message and returns Nothing.
    ''' </summary>
    Private Function GetGridTable(ByRef strImportModule As String) As DataTable
        log.Debug(">>")
        'Purpose: sets up the table containing the source columns
        Dim Path As String = strCurrDir & "\DBFields.xml"       'Loads XML to retrieve set of source columns
        Try
            Dim strDocument As New XmlDocument    'set up content for xml
            strDocument.Load(Path)
            Dim elemRoot As XmlElement = strDocument.DocumentElement
            ' Each Exit Try skips the return inside the block and falls through to the
            ' corrupted-file message below.
            If elemRoot.Name.ToUpper <> "EVRAZO" Then Exit Try
            Dim elemList As XmlNodeList = elemRoot.GetElementsByTagName(strImportModule)
            If elemList Is Nothing Then Exit Try
            If elemList.Count <> 1 Then Exit Try
            ' From here elemList holds the module's field entries, one per destination column.
            elemList = elemList(0).ChildNodes
            If elemList Is Nothing Then Exit Try
            If elemList.Count <= 0 Then Exit Try
            Dim i As Byte
            Dim listItem As XmlNodeList
            ' One array is reused for every row; Rows.Add copies its values into a new row, so
            ' later writes do not change earlier rows.
            Dim row(3) As Object
            Dim str As String
            ' All four columns are String typed, so MUSTEXIST ends up holding the text True or
            ' False.
            Dim table As New DataTable
            table.Columns.Add("COLNAME")
            table.Columns.Add("COLDISPLAY")
            table.Columns.Add("COLNOTE")
            table.Columns.Add("MUSTEXIST")
            For i = 0 To elemList.Count - 1     'Retrieve and save information in data table for grid display
                elemRoot = elemList.Item(i)
                listItem = elemRoot.GetElementsByTagName("COLNAME")
                If listItem Is Nothing Then Exit Try
                If listItem.Count <> 1 Then Exit Try
                row(0) = listItem(0).InnerText

                listItem = elemRoot.GetElementsByTagName("COLDISPLAY")
                If listItem Is Nothing Then Exit Try
                If listItem.Count <> 1 Then Exit Try
                row(1) = listItem(0).InnerText

                listItem = elemRoot.GetElementsByTagName("COLNOTE")
                If listItem Is Nothing Then Exit Try
                If listItem.Count <> 1 Then Exit Try
                row(2) = listItem(0).InnerText

                listItem = elemRoot.GetElementsByTagName("MUSTEXIST")
                If listItem Is Nothing Then Exit Try
                If listItem.Count <> 1 Then Exit Try
                str = listItem(0).InnerText
                ' Comparing a String with Nothing is also true for an empty string, so an empty
                ' MUSTEXIST means not required. Otherwise the trimmed text must be Y in any case:
                ' " y " gives True, "Yes" gives False.
                If str = Nothing Then
                    row(3) = False
                Else
                    str = str.Trim.ToUpper
                    If str = "Y" Then
                        row(3) = True
                    Else
                        row(3) = False
                    End If
                End If

                table.Rows.Add(row)
            Next
            log.Debug("<<")
            Return table        'Returns the populated table
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, , "Exception")
            log.Debug("<<")
            Return Nothing
        End Try
        MsgBox("The file " & Path & " is corrupted. The import action failed.")
        log.Debug("<<")
        Return Nothing
    End Function
    ''' <summary>
    ''' Returns the combo list for the match column, with NO_MATCH first and then each source column
    ''' name of the selected sheet. In the same pass it rewrites ColumnsTable's SourceColumns with
    ''' automatic matches, so manual choices are replaced on every call. On an exception it shows
    ''' the message and returns Nothing.
    ''' </summary>
    Private Function GetSourceColumnsTable(ByRef ColumnsTable As DataTable) As DataTable
        log.Debug(">>")
        Try
            ' This local table shadows the ComboTable field; LoadGrid stores the result there.
            Dim ComboTable As New DataTable     'Purpose is to fill in the table containing the source columns
            ComboTable.Columns.Add("ComboItems")
            If Not ColumnsTable Is Nothing Then
                Dim row(0) As Object
                Dim i As Byte
                Dim j As Short
                Dim n As Short = ColumnsTable.Rows.Count
                Dim strColValue As String
                Dim intSourceColumnsIndex As Short = ColumnsTable.Columns.IndexOf("SourceColumns")
                Dim intDestColumnsIndex As Short = ColumnsTable.Columns.IndexOf("COLDISPLAY")
                ' NO_MATCH is row 0, so source column k sits at combo row k+1; the import relies
                ' on this offset.
                row(0) = NO_MATCH
                ComboTable.Rows.Add(row)
                ' Every row starts unmatched, so a sheet with no columns leaves all rows at
                ' NO_MATCH.
                For i = 0 To n - 1
                    ColumnsTable.Rows(i)(intSourceColumnsIndex) = NO_MATCH
                Next
                ' Before a sheet is chosen, such as on form load, the list holds only NO_MATCH.
                If cmbTables.SelectedIndex < 0 Then Return ComboTable
                ' On this path the whole workbook is read again on every grid reload, so a change
                ' to the header checkbox takes effect. A failed read moves the form to the OLE DB
                ' path below, as in browse.
                If isExcelDataReader = True Then ReadDataWithExcelReader()
                If isExcelDataReader = True Then  'retrieve the fields
                    ' cmbTables.SelectedValue is the Original sheet name, used as the key into
                    ' exelDataSet.
                    For Each entry0 As DataColumn In exelDataSet.Tables(cmbTables.SelectedValue).Columns
                        row(0) = entry0.ColumnName
                        ComboTable.Rows.Add(row)
                    Next
                    n = exelDataSet.Tables(cmbTables.SelectedValue).Columns.Count
                    For i = 0 To ColumnsTable.Rows.Count - 1
                        ' Both sides are trimmed, upper-cased and stripped of spaces before
                        ' comparing: destination Employee Name becomes EMPLOYEENAME and matches a
                        ' source column named employee name or EmployeeName.
                        strColValue = CType(ColumnsTable.Rows(i)(intDestColumnsIndex), String).Trim.ToUpper
                        For j = 0 To n - 1
                            Dim strSourceColName As String = exelDataSet.Tables(cmbTables.SelectedValue).Columns(j).ColumnName
                            ' Besides equal names, Corporate Initiative also accepts a source
                            ' column CI or C I, and Department accepts Dept; the first matching
                            ' source column wins.
                            If (strColValue.Replace(" ", "") = strSourceColName.Trim.ToUpper.Replace(" ", "")) Or (strColValue.Replace(" ", "") = "Corporate Initiative".Trim.ToUpper.Replace(" ", "") And strSourceColName.Trim.ToUpper.Replace(" ", "") = "CI") Or (strColValue.Replace(" ", "") = "Department".Trim.ToUpper.Replace(" ", "") And strSourceColName.Trim.ToUpper.Replace(" ", "") = "Dept".ToUpper) Then
                                ColumnsTable.Rows(i)(intSourceColumnsIndex) = strSourceColName
                                Exit For
                            End If
                        Next j
                        ' When the inner loop ends without Exit For, j equals n, so the row is
                        ' marked unmatched; with n = 0 the loop never runs and the same test
                        ' applies.
                        If j >= n Then ColumnsTable.Rows(i)(intSourceColumnsIndex) = NO_MATCH
                    Next
                Else
                    ' Reopens the connection so the Hdr setting follows the current checkbox
                    ' state. The command is made here when browse took the reader path.
                    If objCmdSelect Is Nothing Then objCmdSelect = New OleDbCommand
                    ChangeSourceFile(strSourceFile, sourceType)
                    objCmdSelect.Connection = oConn
                    objCmdSelect.CommandText = "SELECT * FROM [" & EVRAZO.FUNCTIONS.AAP_Functions.ReplaceSpecialCaracters(cmbTables.SelectedValue) & "]"
                    objAdapter1.SelectCommand = objCmdSelect

                    Dim objDataSet As New DataSet 'Generates the dataset from source
                    ' Only one record from position 0 is read, since the column names are all that
                    ' is needed here.
                    objAdapter1.Fill(objDataSet, 0, 1, "EmployeeDatabase")
                    For Each entry0 As DataColumn In objDataSet.Tables(0).Columns
                        row(0) = entry0.ColumnName
                        ComboTable.Rows.Add(row)
                    Next

                    n = objDataSet.Tables(0).Columns.Count
                    For i = 0 To ColumnsTable.Rows.Count - 1
                        strColValue = CType(ColumnsTable.Rows(i)(intDestColumnsIndex), String).Trim.ToUpper
                        For j = 0 To n - 1
                            Dim strSourceColName As String = objDataSet.Tables(0).Columns(j).ColumnName
                            ' Same matching rule as the reader branch above, applied to the OLE DB
                            ' result.
                            If (strColValue.Replace(" ", "") = strSourceColName.Trim.ToUpper.Replace(" ", "")) Or (strColValue.Replace(" ", "") = "Corporate Initiative".Trim.ToUpper.Replace(" ", "") And strSourceColName.Trim.ToUpper.Replace(" ", "") = "CI") Or (strColValue.Replace(" ", "") = "Department".Trim.ToUpper.Replace(" ", "") And strSourceColName.Trim.ToUpper.Replace(" ", "") = "Dept".ToUpper) Then
                                ColumnsTable.Rows(i)(intSourceColumnsIndex) = strSourceColName
                                Exit For
                            End If
                        Next j
                        If j >= n Then ColumnsTable.Rows(i)(intSourceColumnsIndex) = NO_MATCH
                    Next
                    ' Closed once the names are read; ChangeSourceFile reopens it on the next
                    ' reload.
                    oConn.Close()
                End If
            End If
            Return ComboTable
        Catch ex As Exception           ' Error message
            log.Error("", ex)
            MsgBox(ex.Message, , "Exceptie")
        End Try
        log.Debug("<<")
        Return Nothing
    End Function
    Private Sub chkHeader_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHeader.CheckedChanged
        log.Debug(">>")
        LoadGrid()
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Rebuilds the match grid's table style with three columns: destination name, a combo of
    ''' source columns, and the field description. It calls GetSourceColumnsTable, so each reload
    ''' refreshes the combo list and redoes the automatic matching on GridTable. It runs on form
    ''' load, on a new sheet selection and on a header checkbox change.
    ''' </summary>
    Private Sub LoadGrid()
        log.Debug(">>")
        dgMatch.TableStyles.Clear()
        Dim ts = New DataGridTableStyle()
        ts.GridColumnStyles.Clear()
        Dim tb As DataGridTextBoxColumnWithColors

        tb = New DataGridTextBoxColumnWithColors
        tb.HeaderText = "Destination columns"
        tb.MappingName = "COLDISPLAY"
        tb.Alignment = HorizontalAlignment.Center
        ' Example: a 600-pixel grid gives each of the first two columns 150 pixels; the
        ' description column has a fixed width.
        tb.Width = dgMatch.Width / 4
        tb.BackColor = Color.FromArgb(242, 242, 242)
        tb.TextBox.BackColor = tb.BackColor
        ts.GridColumnStyles.Add(tb)

        ' Must run before the combo column is created, since that column is bound to the returned
        ' list.
        ComboTable = GetSourceColumnsTable(GridTable)

        Dim cmb As New DataGridComboBoxColumn(ComboTable, "ComboItems", "ComboItems")
        cmb.HeaderText = "Match columns"
        cmb.MappingName = "SourceColumns"
        cmb.Alignment = HorizontalAlignment.Center
        cmb.Width = dgMatch.Width / 4
        cmb.ColumnComboBox.BackColor = Color.FromArgb(253, 247, 234)
        cmb.BackColor = Color.FromArgb(253, 247, 234)
        ts.GridColumnStyles.Add(cmb)

        tb = New DataGridTextBoxColumnWithColors
        tb.HeaderText = "Description"
        tb.MappingName = "COLNOTE"
        tb.Alignment = HorizontalAlignment.Center
        tb.Width = 281
        tb.BackColor = Color.FromArgb(242, 242, 242)
        tb.TextBox.BackColor = tb.BackColor
        ts.GridColumnStyles.Add(tb)

        dgMatch.RowHeadersVisible = False
        dgMatch.TableStyles.Add(ts)
        ' The import reads GridTable back through dgMatch.DataSource, so the SourceColumns values
        ' shown here are the ones imported.
        dgMatch.DataSource = GridTable
        dgMatch.ReadOnly = True
        dgMatch.RowHeaderWidth = 15
        dgMatch.RowHeadersVisible = True
        log.Debug("<<")
    End Sub

    Private Sub FrmImportEmployeeDatabase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Try
            ' The index of each extension matches cmbSourceType's item order; browse reads only
            ' the Access entry, since Excel has its own filter.
            strOpenDialogExts(0) = "xls"                'Initializes list of acceptable files strings
            strOpenDialogExts(1) = "mdb"
            strCurrDir = Application.StartupPath        'Initializes current directory
            cmbSourceType.Items.Add("Microsoft Excel")  'Initializes list of source database types
            cmbSourceType.Items.Add("Microsoft Access")
            ' Setting the index raises cmbSourceType_SelectedIndexChanged, which enables the
            ' header checkbox.
            cmbSourceType.SelectedIndex = 0
            dgMatch.ReadOnly = True
            GridTable = GetGridTable("EMPLOYEEDATABASE")    'Initializes table containing help for the source columns
            ' Without a valid field list there is nothing to match, so the form closes.
            If GridTable Is Nothing Then Me.Close() : Exit Sub
            ' SourceColumns is added here rather than in GetGridTable; GetSourceColumnsTable and
            ' the import locate it by name.
            GridTable.Columns.Add("SourceColumns")
            LoadGrid()                              'Populates the grid with values
        Catch ex As Exception
            log.Error("", ex)
            Exit Try
        End Try
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Also fires when browse binds a new sheet list, so the grid follows the selected sheet.
    ''' </summary>
    Private Sub cmbTables_SelectedIndexChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTables.SelectedIndexChanged
        log.Debug(">>")
        LoadGrid()
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Only Excel sources offer a header row option. The type chosen here reaches sourceType only
    ''' on the next browse.
    ''' </summary>
    Private Sub cmbSourceType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSourceType.SelectedIndexChanged
        log.Debug(">>")
        If cmbSourceType.SelectedIndex = 0 Then 'enabling disabling the option of having headers
            chkHeader.Enabled = True
        Else
            chkHeader.Enabled = False
        End If
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Closes the shared connection if one was ever created.
    ''' </summary>
    Private Sub FrmImportEmployeeDatabase_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        log.Debug(">>")
        If Not oConn Is Nothing Then oConn.Close()
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Copies every sheet into exelDataSet with every column typed as String. Any failure sets
    ''' isExcelDataReader to False. Browse and the grid reload call this only while it is True, so
    ''' from then on the form stays on the OLE DB path.
    ''' </summary>
    Private Sub ReadDataWithExcelReader()
        Try
            Dim fstream As FileStream = File.Open(strSourceFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Dim excelReader As Excel.IExcelDataReader
            ' Any other extension, such as .mdb, leaves excelReader Nothing, so the next use
            ' throws and the catch sets the flag False; that is how Access files reach the OLE DB
            ' path.
            If IO.Path.GetExtension(strSourceFile) = ".xls" Then
                excelReader = Excel.ExcelReaderFactory.CreateBinaryReader(fstream)
            ElseIf IO.Path.GetExtension(strSourceFile) = ".xlsx" Then
                excelReader = Excel.ExcelReaderFactory.CreateOpenXmlReader(fstream)
            End If
            ' With the box clear the reader's default applies and the first row is read as data.
            If chkHeader.Checked Then
                excelReader.IsFirstRowAsColumnNames = True
            End If
            Dim result As DataSet = excelReader.AsDataSet()
            exelDataSet = New DataSet
            Dim i As Integer
            Dim columnsNumber As Integer
            Dim row As DataRow
            Dim tbl As DataTable
            ' Each sheet is copied into a new table of String columns; Convert.ToString turns a
            ' number such as 12 into "12" and a DBNull into an empty string.
            For Each tbl In result.Tables
                exelDataSet.Tables.Add(tbl.TableName)
                For Each col As DataColumn In tbl.Columns
                    exelDataSet.Tables(tbl.TableName).Columns.Add(col.ColumnName, System.Type.GetType("System.String"))
                Next
                columnsNumber = tbl.Columns.Count - 1
                For Each oldRow As DataRow In tbl.Rows
                    row = exelDataSet.Tables(tbl.TableName).NewRow
                    For i = 0 To columnsNumber
                        row(i) = Convert.ToString(oldRow.Item(i))
                    Next
                    exelDataSet.Tables(tbl.TableName).Rows.Add(row)
                Next
            Next

            fstream.Close()
            excelReader.Close()
            isExcelDataReader = True
        Catch ex As Exception
            isExcelDataReader = False
        End Try
    End Sub

    Private Sub pictureBoxBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxBrowse.Click
        log.Debug(">>")
        Try
            ' Taken from the combo index, 0 for Excel and 1 for Access, and kept until the next
            ' browse.
            sourceType = cmbSourceType.SelectedIndex
            Dim fileDialog = New OpenFileDialog()   'Creates a new dialog
            If cmbSourceType.SelectedIndex = 0 Then
                fileDialog.Filter = "Microsoft Excel files (*.xls;*.xlsx)|*.xls;*.xlsx|All files (*.*)|*.*"
            Else
                fileDialog.Filter = cmbSourceType.SelectedItem & _
                    " files (*." & strOpenDialogExts(cmbSourceType.SelectedIndex) & ")|*." & _
                    strOpenDialogExts(cmbSourceType.SelectedIndex) & "|All files (*.*)|*.*"
            End If
            If fileDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
            strSourceFile = fileDialog.FileName
            If Not IO.File.Exists(strSourceFile) Then
                MsgBox("File does not exist")
                Exit Sub
            End If
            ' The outcome of this read decides which branch below lists the sheets.
            If isExcelDataReader = True Then
                ReadDataWithExcelReader()
            End If
            If isExcelDataReader = True Then
                Dim ListTable As New DataTable  'Table containing the list of DataSets used to populate the combo
                ListTable.Columns.Add("Original")
                ListTable.Columns.Add("Displayed")
                Dim row As DataRow
                ' Names are cleaned for display only; Original keeps the lookup name. Example: 'My
                ' Sheet$' shows as My Sheet and Sheet1$ as Sheet1; any other name is shown
                ' unchanged.
                For Each tbl As DataTable In exelDataSet.Tables
                    Dim str As String = tbl.TableName
                    str = str.Replace("''", "'")
                    If str.EndsWith("$'") Then
                        row = ListTable.NewRow
                        row("Original") = str
                        If str.StartsWith("'") Then str = str.Remove(0, 1)
                        row("Displayed") = str.Remove(str.Length - 2, 2)
                        ListTable.Rows.Add(row)
                        Continue For
                    End If
                    If str.EndsWith("$") Then
                        row = ListTable.NewRow
                        row("Original") = str
                        row("Displayed") = str.Remove(str.Length - 1, 1)
                        ListTable.Rows.Add(row)
                        Continue For
                    End If
                    row = ListTable.NewRow
                    row("Original") = str
                    row("Displayed") = str
                    ListTable.Rows.Add(row)
                Next
                cmbTables.DisplayMember = "Displayed"
                cmbTables.ValueMember = "Original"
                ' Binding the list selects its first entry, which raises
                ' cmbTables_SelectedIndexChanged1 and reloads the grid.
                cmbTables.DataSource = ListTable
            Else
                ChangeSourceFile(strSourceFile, sourceType)
                objAdapter1 = New OleDbDataAdapter
                objCmdSelect = New OleDbCommand
                Dim TableData() As Object = {Nothing, Nothing, Nothing, "TABLE"}
                ' The fourth restriction is TABLE_TYPE, so only schema rows of type TABLE are
                ' listed.
                Dim ListTableSchema As DataTable = oConn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, TableData)

                objCmdSelect = New OleDbCommand
                objCmdSelect.Connection = oConn
                Dim ListTable As New DataTable  'Table containing the list of DataSets used to populate the combo
                ListTable.Columns.Add("Original")
                ListTable.Columns.Add("Displayed")
                Dim row As DataRow
                Dim str As String
                ' Access tables are listed as named; of Excel sheets only names ending in $ or $'.
                For Each TableRow As DataRow In ListTableSchema.Rows
                    str = TableRow("TABLE_NAME")
                    If sourceType = DBType.Access Then
                        row = ListTable.NewRow
                        row("Original") = str
                        row("Displayed") = str
                        ListTable.Rows.Add(row)
                        Continue For
                    End If
                    str = str.Replace("''", "'")
                    If str.EndsWith("$'") Then
                        row = ListTable.NewRow
                        ' Original is stored with single quotes doubled for the SELECT text;
                        ' Displayed drops the leading quote and the trailing $'.
                        row("Original") = str.Replace("'", "''")
                        If str.StartsWith("'") Then str = str.Remove(0, 1)
                        row("Displayed") = str.Remove(str.Length - 2, 2)
                        ListTable.Rows.Add(row)
                        Continue For
                    End If
                    If str.EndsWith("$") Then
                        row = ListTable.NewRow
                        row("Original") = str.Replace("'", "''")
                        row("Displayed") = str.Remove(str.Length - 1, 1)
                        ListTable.Rows.Add(row)
                        Continue For
                    End If
                Next
                cmbTables.DisplayMember = "Displayed"
                cmbTables.ValueMember = "Original"
                cmbTables.DataSource = ListTable
            End If

            cmbTables.Enabled = True
            ' Selects the first sheet when the list has entries; an empty list leaves the index at
            ' -1, and the import then refuses to run.
            If cmbTables.Items.Count > 0 Then cmbTables.SelectedIndex = 0
            lblSourcePath.Text = strSourceFile
        Catch ex As Exception   ' Error message
            log.Error("", ex)
            ' The provider-not-registered text points to the Access Database Engine installer
            ' beside the executable; every other failure shows the close-the-workbook message.
            If ex.Message = "The 'Microsoft.ACE.OLEDB.12.0' provider is not registered on the local machine." Then
                Dim strExcelPath As String = IO.Path.GetDirectoryName(Application.ExecutablePath) + "\AccessDatabaseEngine.exe"
                MsgBox("Please install Access Database Engine from " & strExcelPath)
            ElseIf ex.Message = "In connection for viewing your linked Microsoft Excel Workbook was lost." Then
                MsgBox("Please close your Excel sheet before attempting to import it.")
            Else
                MsgBox("Please close your Excel sheet before attempting to import it.")
            End If
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Builds intMatches from the grid, checks that every required field is matched, then runs
    ''' frmImportProgress modally over the selected sheet and writes its counts and any error list
    ''' into txtState.
    ''' </summary>
    Private Sub pictureBoxImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxImport.Click
        log.Debug(">>")
        pictureBoxImport.Focus()
        If cmbTables.SelectedIndex > -1 Then   ' checks to see if a table is selected
            Dim frmProgress As New frmImportProgress    'Creates a form with progress bar
            Dim tblSource As DataTable  'Source table is extracted
            If isExcelDataReader = True Then
                ' On the reader path the rows come from exelDataSet as read at the last browse or
                ' grid reload.
                tblSource = exelDataSet.Tables(cmbTables.SelectedValue)
            Else
                objCmdSelect.CommandText = "SELECT * FROM [" & EVRAZO.FUNCTIONS.AAP_Functions.ReplaceSpecialCaracters(cmbTables.SelectedValue) & "]"

                ' A result other than True stops the import with a message.
                If EVRAZO.FUNCTIONS.AAP_IMPORTDATA.ExecuteExcelAdapter(objCmdSelect, tblSource, True) <> True Then
                    MsgBox("A fatal error has occurred while loading data from source file")
                    Exit Sub
                End If
            End If

            frmProgress.pbImportProgress.Minimum = 0
            ' One progress step per source row.
            frmProgress.pbImportProgress.Maximum = tblSource.Rows.Count
            frmProgress.pbImportProgress.Step = 1           'set up the form connected progress bar
            frmProgress.tblSource = tblSource               'send source to form
            frmProgress.intMatches = intMatches             'send list of matched columns to form
            frmProgress.bInsertUpdate = chkInsertUpdate.Checked
            frmProgress.bReplaceInsert = chkReplaceInsert.Checked
            Dim tblDest As DataTable = dgMatch.DataSource   'Destination table is extracted from paired grid
            Dim strTemp As String           'Expression extracted from combobox used for verifying source

            Dim intKey As Integer
            Dim intRequired As Integer
            Dim intDestColum As Integer

            ' SourceColumns is added after the four XML columns, at index 4, so a value above 0
            ' means the grid table was built; IndexOf gives -1 when absent.
            intKey = tblDest.Columns.IndexOf("SourceColumns")
            intRequired = tblDest.Columns.IndexOf("MUSTEXIST")
            intDestColum = tblDest.Columns.IndexOf("COLDISPLAY")
            If intKey > 0 Then  ' checks that column list was loaded

                For i As Integer = 0 To tblDest.Rows.Count - 1
                    ' These three destinations also pass their source column names to the progress
                    ' form by name; an unmatched one passes the NO_MATCH text.
                    If tblDest.Rows(i)(intDestColum).ToUpper = "JOB GROUP CODE" Then
                        frmProgress.strSourceJGColName = tblDest.Rows(i)(intKey)
                    End If
                    If tblDest.Rows(i)(intDestColum).ToUpper = "JOB TITLE" Then
                        frmProgress.strSourceJobColName = tblDest.Rows(i)(intKey)
                    End If
                    If tblDest.Rows(i)(intDestColum).ToUpper = "EMPLOYEE" Then
                        frmProgress.strSourceEmpName = tblDest.Rows(i)(intKey)
                    End If

                    If tblDest.Rows(i)(intKey) <> NO_MATCH Then     'Removes eventual mismatched attributions
                        strTemp = tblDest.Rows(i)(intKey)
                        ' j starts at 1 to skip NO_MATCH, and j - 1 turns the combo row back into
                        ' the source column index. Example: combo rows - None -, Name, Dept with a
                        ' destination matched to Dept give j = 2 and intMatches(i) = 1.
                        For j As Integer = 1 To ComboTable.Rows.Count - 1
                            If strTemp = ComboTable.Rows(j)(0) Then
                                intMatches(i) = j - 1
                                Exit For
                            End If
                        Next
                    Else
                        ' MUSTEXIST holds the text True or False, which the implicit conversion
                        ' turns back into a Boolean. A required but unmatched row stops the import
                        ' before the dialog opens.
                        If tblDest.Rows(i)(intRequired) Then    'Throws an error if a required data element is missing
                            MsgBox("You must match the column '" & tblDest.Rows(i)(intDestColum) & "'")
                            Exit Sub
                        End If
                        ' -1 marks this destination as having no source column.
                        intMatches(i) = -1
                    End If
                Next
                frmProgress.ShowDialog()
                txtState.Text = ""
                txtState.Text += "Total records: " & frmProgress.intTotal & vbCrLf
                txtState.Text += "Inserted records: " & frmProgress.intInserted & vbCrLf
                txtState.Text += "Updated records: " & frmProgress.intUpdated & vbCrLf
                txtState.Text += "Empty records: " & frmProgress.intEmpty & vbCrLf
                txtState.Text += "Errors: " & frmProgress.colErrors.Count & vbCrLf
                txtState.Text += "Total parsed records: " & frmProgress.intTotalParsed & vbCrLf

                If frmProgress.colErrors.Count > 0 Then
                    txtState.Text += "Please cursor down to see listing of errors below."
                    txtState.Text += vbCrLf & "Errors details:" & vbCrLf
                    Dim objError As frmImportProgress.structError
                    Dim strError As String
                    Dim currLineNumb As Integer

                    ' colErrors is read from index 1 to Count.
                    For i As Integer = 1 To frmProgress.colErrors.Count
                        objError = frmProgress.colErrors(i)
                        currLineNumb = IIf(chkHeader.Checked, objError.line + 1, objError.line) + 1
                        strError += ("   Error at row " & currLineNumb & " of your data. " & objError.strErrMsg & vbCrLf)
                    Next
                    txtState.Text += strError
                End If
                ' The progress form is disposed only after its results are read.
                frmProgress.Dispose()
            Else
                MsgBox("A fatal error has occurred while importing data")
            End If
        ElseIf cmbTables.Items.Count <= 0 Then
            MsgBox("You need to load a source table")   'Handles errors
        Else
            MsgBox("Select a table from list")
        End If
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Closing raises the Closed event, whose handler closes the OLE DB connection.
    ''' </summary>
    Private Sub pictureBoxClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxClose.Click
        log.Debug(">>")
        Me.Close()      'close form
        log.Debug("<<")
    End Sub

End Class
