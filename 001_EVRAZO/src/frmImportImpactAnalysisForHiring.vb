' Lets the user pick an Excel workbook or Access database, choose one sheet or table, preview its
' rows, and map its columns to job group, gender and race before an import runs on a background
' thread. Browsing fills cmbTables. Choosing a table reloads the job-group grid, the contents grid
' and the three column combos. Choosing the job-group column then fills the grid's combo column
' with that column's distinct values and pre-matches them to the database job groups. The shared
' flag isExcelDataReader decides whether every loader reads through the in-memory data reader copy
' (exelDataSet) or through the OLE DB connection oConn.
Imports EVRAZO.FUNCTIONS
Imports Jet.OleDb
Imports Microsoft.Office.Interop
Imports System.Threading
Imports System.Linq
Imports System.IO
Public Class frmImportImpactAnalysisForHiring
    Private app As Excel.Application = Nothing
    Private strSourceFile As String
    Private strConn As String
    ''' <summary>
    ''' Shared connection that ChangeSourceFile closes, re-targets and reopens before each OLE DB
    ''' query; it is closed when the form closes.
    ''' </summary>
    Private oConn As OleDbConnection
    Private objAdapter1 As OleDbDataAdapter = New OleDbDataAdapter()
    ''' <summary>
    ''' Single command reused by every OLE DB loader, each of which overwrites CommandText before
    ''' filling.
    ''' </summary>
    Public objCmdSelect As OleDbCommand = New OleDbCommand()
    Private tblSource As DataTable
    ''' <summary>
    ''' One-column table behind the grid's source job-group drop-down. It is created on the first
    ''' InitJGMatchSCAndCombo call and reused after that, so cmbMatchJG_SelectedIndexChanged can
    ''' reshape the same instance the combo column is bound to.
    ''' </summary>
    Private ComboTable As DataTable
    Public sourceType As DBType

    Public Enum DBType
        Excel = 0
        Access = 1
    End Enum

    ''' <summary>
    ''' Sentinel at index 0 of each column combo and the SourceJG value of an unmatched job group;
    ''' CheckColumnsMatch treats index 0 as "not chosen".
    ''' </summary>
    Public Const NO_MATCH As String = "- None -"
    Private strCurrDir As String
    ''' <summary>
    ''' Indexed by cmbSourceType.SelectedIndex (0 Excel, 1 Access); only the Access entry feeds the
    ''' dialog filter, since Excel gets its own two-extension filter.
    ''' </summary>
    Private strOpenDialogExts(1) As String
    ''' <summary>
    ''' Built from the main form's period id and database location when the form is constructed;
    ''' supplies the database job groups for the match grid.
    ''' </summary>
    Private AAPFunctions As AAP_Functions = New AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    Public bImported As Boolean = False
    Public frmImportProg As frmImportProgress1
    ''' <summary>
    ''' pictureBoxImport_Click starts a new thread on whatever delegate this holds; nothing in this
    ''' class assigns it.
    ''' </summary>
    Public ImportProc As ThreadStart

    Private log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Public isTypeGuessRowsZero As Boolean = AAP_Functions.IsTypeGuessRowsZero()
    ''' <summary>
    ''' Starts True, so the first browse tries the data reader. ReadDataWithExcelReader sets it
    ''' False on any exception. Every call to that reader sits behind a True check, so once False it
    ''' stays False for this form instance and all loaders use OLE DB.
    ''' </summary>
    Public isExcelDataReader As Boolean = True
    ''' <summary>
    ''' Copy of every sheet from the last reader pass, with all columns typed String; replaced on
    ''' each read.
    ''' </summary>
    Public exelDataSet As DataSet

    ''' <summary>
    ''' Builds the connection string from the file extension: .xlsx and .accdb use the ACE 12.0
    ''' provider, and anything else uses Jet 4.0. Excel also gets Extended Properties: "Excel 12.0
    ''' Xml" for .xlsx, otherwise "Excel 8.0"; Hdr from chkHeader; IMEX=1. Example: book.xls with
    ''' the header box checked gives Jet 4.0 with "Excel 8.0;Hdr=Yes;IMEX=1;". A Nothing path or a
    ''' missing file leaves the previous connection untouched. The ByRef arguments are never
    ''' written.
    ''' </summary>
    Protected Sub ChangeSourceFile(ByRef strSourceFile As String, ByRef type As DBType)
        log.Debug(">>")
        If Not (strSourceFile Is Nothing) Then
            If File.Exists(strSourceFile) Then
                Dim ext As String = Path.GetExtension(strSourceFile)
                If ext = ".xlsx" Or ext = ".accdb" Then
                    strConn = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & strSourceFile
                Else
                    strConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strSourceFile
                End If
                Select Case type
                    Case DBType.Excel
                        strConn += ";Extended Properties=""" & IIf(ext = ".xlsx", "Excel 12.0 Xml", "Excel 8.0") & ";Hdr=" & IIf(chkHeader.Checked, "Yes", "No") & ";IMEX=1;"";Persist Security Info=False"

                    ' Access needs only provider and data source, so nothing is appended.
                    Case DBType.Access

                End Select
                If strConn <> Nothing Then
                    If oConn Is Nothing Then
                        oConn = New OleDbConnection()
                    Else
                        ' OleDbConnection rejects a ConnectionString change while open, so an
                        ' existing connection is closed before it is re-targeted and reopened.
                        oConn.Close()
                    End If
                    oConn.ConnectionString = strConn

                    If objAdapter1 Is Nothing Then objAdapter1 = New OleDbDataAdapter()
                    oConn.Open()
                    objCmdSelect.Connection = oConn
                End If
            End If
        End If
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Leaves each column combo holding only NO_MATCH at index 0, so CheckColumnsMatch fails until
    ''' a source table's columns are loaded.
    ''' </summary>
    Private Sub InitColumnsMatchCombo()
        log.Debug(">>")
        cmbMatchJG.Items.Clear()
        cmbMatchJG.Items.Add(NO_MATCH)
        cmbMatchJG.SelectedIndex = 0

        cmbMatchGender.Items.Clear()
        cmbMatchGender.Items.Add(NO_MATCH)
        cmbMatchGender.SelectedIndex = 0

        cmbMatchRace.Items.Clear()
        cmbMatchRace.Items.Add(NO_MATCH)
        cmbMatchRace.SelectedIndex = 0
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Rebuilds the match grid with one row per database job group (first column of the first
    ''' returned table), with every SourceJG set to NO_MATCH. It also resets ComboTable to a single
    ''' NO_MATCH row under "ComboItems" and rebinds the combo column's members to that name. This
    ''' undoes the reshaping done when a job-group column is chosen. A Nothing or empty dataset
    ''' leaves the grid with zero rows.
    ''' </summary>
    Private Sub InitJGMatchSCAndCombo()
        log.Debug(">>")
        Dim DT As DataTable = New DataTable()
        DT.Columns.Clear()
        DT.Columns.Add("DBJG")
        DT.Columns.Add("SourceJG")
        Dim dSet As DataSet = AAPFunctions.GetAllDistinctJobGroups(True)
        Dim Row(1) As String

        If (Not (dSet Is Nothing)) Then
            If (dSet.Tables.Count > 0) Then
                If (dSet.Tables(0).Columns.Count > 0) Then
                    For Each DRow As DataRow In dSet.Tables(0).Rows
                        ' Rows.Add copies the array's values into a new row, so the same two-slot
                        ' array can be refilled on each pass.
                        Row(0) = DRow(0)
                        Row(1) = NO_MATCH
                        DT.Rows.Add(Row)
                    Next
                End If
            End If
        End If
        If ComboTable Is Nothing Then ComboTable = New DataTable()
        Dim NoneRow(0) As String
        NoneRow(0) = NO_MATCH
        ComboTable.Rows.Clear()
        ComboTable.Columns.Clear()
        ComboTable.Columns.Add("ComboItems")
        ComboTable.Rows.Add(NoneRow)
        ' Binding is skipped until InitJGMatchGrid has added the table style; on the call from
        ' InitJGMatchGrid the style already exists.
        If (dgJGMatch.TableStyles.Count > 0) Then
            CType(dgJGMatch.TableStyles(0).GridColumnStyles("SourceJG"), DataGridComboBoxColumn).ColumnComboBox.DataSource = ComboTable
            CType(dgJGMatch.TableStyles(0).GridColumnStyles("SourceJG"), DataGridComboBoxColumn).ColumnComboBox.DisplayMember = "ComboItems"
            CType(dgJGMatch.TableStyles(0).GridColumnStyles("SourceJG"), DataGridComboBoxColumn).ColumnComboBox.ValueMember = "ComboItems"
        End If
        dgJGMatch.DataSource = DT

        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Fills each column combo with NO_MATCH followed by every source column name, so a combo index
    ''' is the column ordinal plus one. It auto-selects by trimmed upper-case header: "JOB GROUP
    ''' CODE"/"JOB GROUP", "GENDER"/"SEX", "RACE"/"ETHNICITY". If several headers match, the last
    ''' one wins. Example: columns Name, Sex, Race give idxJG 0, idxGender 2, idxRace 3. Finally the
    ''' import button is enabled.
    ''' </summary>
    Private Sub LoadColumnsComboData()
        log.Debug(">>")
        ' With no tables listed, the combos keep whatever they hold and import stays in its
        ' current state.
        If Not (cmbTables.Items.Count > 0) Then Return


        ' The three combos are always filled together, so checking one is enough to decide whether
        ' to clear all.
        If (cmbMatchJG.Items.Count > 0) Then
            cmbMatchJG.Items.Clear()
            cmbMatchGender.Items.Clear()
            cmbMatchRace.Items.Clear()
        End If

        Dim idxJG As Integer = 0
        Dim idxGender As Integer = 0
        Dim idxRace As Integer = 0
        ' Starts at 1 because position 0 holds NO_MATCH.
        Dim index As Short = 1
        Dim myColumn As DataColumn

        If isExcelDataReader Then
            cmbMatchJG.Items.Add(NO_MATCH)
            cmbMatchGender.Items.Add(NO_MATCH)
            cmbMatchRace.Items.Add(NO_MATCH)

            For Each myColumn In exelDataSet.Tables(cmbTables.SelectedValue.ToString).Columns
                cmbMatchJG.Items.Add(myColumn.ColumnName)
                cmbMatchGender.Items.Add(myColumn.ColumnName)
                cmbMatchRace.Items.Add(myColumn.ColumnName)

                If (myColumn.ColumnName.ToUpper().Trim() = "JOB GROUP CODE") Then
                    idxJG = index
                ElseIf (myColumn.ColumnName.ToUpper().Trim() = "JOB GROUP") Then
                    idxJG = index
                ElseIf (myColumn.ColumnName.ToUpper().Trim() = "GENDER") Then
                    idxGender = index
                ElseIf (myColumn.ColumnName.ToUpper().Trim() = "SEX") Then
                    idxGender = index
                ElseIf (myColumn.ColumnName.ToUpper().Trim() = "RACE") Then
                    idxRace = index
                ElseIf (myColumn.ColumnName.ToUpper().Trim() = "ETHNICITY") Then
                    idxRace = index
                End If
                index += 1
            Next
        Else
            ' The OLE DB path fetches at most one row (start 0, max 1), which is enough to get the
            ' column schema.
            ChangeSourceFile(strSourceFile, sourceType)
            objCmdSelect.CommandText = "SELECT * FROM [" & AAP_Functions.ReplaceSpecialCaracters(CStr(cmbTables.SelectedValue)) & "]"
            objAdapter1.SelectCommand = objCmdSelect
            Dim MyDataSet As DataSet = New DataSet()
            objAdapter1.Fill(MyDataSet, 0, 1, "ColumnsList")

            cmbMatchJG.Items.Add(NO_MATCH)
            cmbMatchGender.Items.Add(NO_MATCH)
            cmbMatchRace.Items.Add(NO_MATCH)
            For Each myColumn In MyDataSet.Tables(0).Columns
                cmbMatchJG.Items.Add(myColumn.ColumnName)
                cmbMatchGender.Items.Add(myColumn.ColumnName)
                cmbMatchRace.Items.Add(myColumn.ColumnName)

                If (myColumn.ColumnName.ToUpper().Trim() = "JOB GROUP CODE") Then
                    idxJG = index
                ElseIf (myColumn.ColumnName.ToUpper().Trim() = "JOB GROUP") Then
                    idxJG = index
                ElseIf (myColumn.ColumnName.ToUpper().Trim() = "GENDER") Then
                    idxGender = index
                ElseIf (myColumn.ColumnName.ToUpper().Trim() = "SEX") Then
                    idxGender = index
                ElseIf (myColumn.ColumnName.ToUpper().Trim() = "RACE") Then
                    idxRace = index
                ElseIf (myColumn.ColumnName.ToUpper().Trim() = "ETHNICITY") Then
                    idxRace = index
                End If
                index += 1
            Next
        End If
        ' After Items.Clear the index is -1, so this assignment changes it and raises
        ' cmbMatchJG_SelectedIndexChanged, which fills the source job-group choices for the chosen
        ' column.
        cmbMatchJG.SelectedIndex = idxJG
        cmbMatchGender.SelectedIndex = idxGender
        cmbMatchRace.SelectedIndex = idxRace
        pictureBoxImport.Enabled = True
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' The header flag changes both the reader's first-row handling and Hdr in the connection
    ''' string, so everything is reloaded. Combos and grid are reset first, the contents grid
    ''' re-reads the file, and only then are column names read again.
    ''' </summary>
    Private Sub chkHeader_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHeader.CheckedChanged
        log.Debug(">>")
        InitColumnsMatchCombo()
        InitJGMatchSCAndCombo()
        LoadContentsGrid()
        LoadColumnsComboData()
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Builds the grid's table style: a text column for the database job group (mapped to "DBJG")
    ''' and a combo column for the source value (mapped to "SourceJG"), each half the grid width.
    ''' The mapping names must match the column names InitJGMatchSCAndCombo creates. Populating the
    ''' rows is left to that method.
    ''' </summary>
    Private Sub InitJGMatchGrid()
        log.Debug(">>")
        dgJGMatch.TableStyles.Clear()
        Dim dt As DataGridTableStyle = New DataGridTableStyle()
        dt.GridColumnStyles.Clear()

        Dim pColumn As DataGridTextBoxColumn = New System.Windows.Forms.DataGridTextBoxColumn()
        pColumn.HeaderText = "DB Job Groups"
        pColumn.MappingName = ("DBJG")
        pColumn.Alignment = HorizontalAlignment.Center

        pColumn.Width = CInt(dgJGMatch.Width / 2)
        dt.GridColumnStyles.Add(pColumn)

        ' On the first call from Load, ComboTable is still Nothing; InitJGMatchSCAndCombo at the
        ' end of this method creates it and binds it to this column.
        Dim aux As DataGridComboBoxColumn = New DataGridComboBoxColumn(ComboTable, "ComboItems", "ComboItems")
        aux.HeaderText = "Source Job Groups"
        aux.MappingName = "SourceJG"
        aux.Alignment = HorizontalAlignment.Center
        aux.Width = CInt(dgJGMatch.Width / 2)
        dt.GridColumnStyles.Add(aux)

        dgJGMatch.RowHeadersVisible = False
        dgJGMatch.TableStyles.Add(dt)
        dgJGMatch.ReadOnly = True
        dgJGMatch.RowHeaderWidth = 15
        dgJGMatch.RowHeadersVisible = True
        InitJGMatchSCAndCombo()
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' log4net is configured before the first log call. The source types are added in DBType order
    ''' (Excel 0, Access 1) because pictureBoxBrowse_Click assigns SelectedIndex straight to
    ''' sourceType. Errors are only logged.
    ''' </summary>
    Private Sub FrmImportEmployeeDatabase_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Try
            strOpenDialogExts(0) = "xls"
            strOpenDialogExts(1) = "mdb"
            strCurrDir = Application.StartupPath
            cmbSourceType.Items.Add("Microsoft Excel")
            cmbSourceType.Items.Add("Microsoft Access")
            cmbSourceType.SelectedIndex = 0

            ' Replaces the command created with the field, so the adapter is repointed at the new
            ' instance.
            objCmdSelect = New OleDbCommand()

            objAdapter1.SelectCommand = objCmdSelect
            InitJGMatchGrid()
            InitColumnsMatchCombo()
        Catch ex As Exception
            log.Error("", ex)
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' On the reader path it re-reads the whole file, so a header toggle takes effect, and binds
    ''' dgContents directly to the selected sheet's table in exelDataSet, looked up by its Original
    ''' name. On the OLE DB path it reopens the connection and fills a new table with SELECT * on
    ''' the selected table. Any exception triggers one retry through the same branches.
    ''' </summary>
    Private Sub LoadContentsGrid()
        log.Debug(">>")
        Try
            If isExcelDataReader Then
                If (cmbTables.SelectedValue IsNot Nothing) Then
                    ReadDataWithExcelReader()
                    Dim dTable As DataTable = New DataTable()
                    dTable.Rows.Clear()
                    dTable.Columns.Clear()
                    ' The empty table made above is discarded; the grid shows the exelDataSet
                    ' table itself.
                    dTable = exelDataSet.Tables(cmbTables.SelectedValue)
                    dgContents.DataSource = dTable
                End If
            Else
                If Not (oConn Is Nothing) Then
                    ChangeSourceFile(strSourceFile, sourceType)
                    Dim dTable As DataTable = New DataTable()
                    ' The first OLE DB attempt brackets the raw table value; the retry below
                    ' passes it through ReplaceSpecialCaracters first.
                    objCmdSelect.CommandText = "SELECT * FROM [" & cmbTables.SelectedValue & "]"
                    dTable.Rows.Clear()
                    dTable.Columns.Clear()
                    objAdapter1.Fill(dTable)
                    dgContents.DataSource = dTable
                End If
            End If
        Catch ex As Exception
            log.Error("", ex)
            ' If the reader failed inside ReadDataWithExcelReader, the flag is now False and this
            ' retry takes the OLE DB branch. A second failure is logged and shown to the user.
            Try
                If isExcelDataReader Then
                    If (cmbTables.SelectedValue IsNot Nothing) Then
                        ReadDataWithExcelReader()
                        Dim dTable As DataTable = New DataTable()
                        dTable.Rows.Clear()
                        dTable.Columns.Clear()
                        dTable = exelDataSet.Tables(cmbTables.SelectedValue)
                        dgContents.DataSource = dTable
                    End If
                Else
                    If Not (oConn Is Nothing) Then
                        ChangeSourceFile(strSourceFile, sourceType)
                        Dim dTable As DataTable = New DataTable()
                        objCmdSelect.CommandText = "SELECT * FROM [" & AAP_Functions.ReplaceSpecialCaracters(CStr(cmbTables.SelectedValue)) & "]"
                        dTable.Rows.Clear()
                        dTable.Columns.Clear()
                        objAdapter1.Fill(dTable)
                        dgContents.DataSource = dTable
                    End If
                End If
            Catch ex2 As Exception
                log.Error("", ex)
                MsgBox(ex2.Message, MsgBoxStyle.OkOnly, "Exception")
            End Try

        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Order matters: the grid is reset before the new contents and columns are loaded, and loading
    ''' the columns sets cmbMatchJG, which refills the source job-group choices.
    ''' </summary>
    Private Sub cmbTables_SelectedIndexChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTables.SelectedIndexChanged
        log.Debug(">>")
        InitJGMatchSCAndCombo()
        LoadContentsGrid()
        LoadColumnsComboData()
        log.Debug(">>")
    End Sub

    ''' <summary>
    ''' The header option only affects Excel (index 0), so it is disabled for Access; its checked
    ''' state is left as it was.
    ''' </summary>
    Private Sub cmbSourceType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbSourceType.SelectedIndexChanged
        log.Debug(">>")
        If cmbSourceType.SelectedIndex = 0 Then
            chkHeader.Enabled = True
        Else
            chkHeader.Enabled = False
        End If
        log.Debug(">>")
    End Sub

    ''' <summary>
    ''' Index 0 is NO_MATCH and -1 is no selection, so "&lt;= 0" rejects both. Job Group, Gender and
    ''' Race are checked in that order, and only the first missing one is reported before returning
    ''' False.
    ''' </summary>
    Private Function CheckColumnsMatch(ByVal bShowMsg As Boolean) As Boolean
        log.Debug(">>")
        If cmbMatchJG.SelectedIndex <= 0 Then
            If (bShowMsg) Then MsgBox("You must match the column 'Job Group'")
            Return False
        End If
        If cmbMatchGender.SelectedIndex <= 0 Then
            If (bShowMsg) Then MsgBox("You must match the column 'Gender'")
            Return False
        End If
        If cmbMatchRace.SelectedIndex <= 0 Then
            If (bShowMsg) Then MsgBox("You must match the column 'Race'")
            Return False
        End If
        log.Debug("<<")
        Return True
    End Function

    ''' <summary>
    ''' A real column (index above 0) gathers its distinct non-empty values into the combo column,
    ''' after NO_MATCH. Each grid row is then pre-filled with the first value equal to its database
    ''' job group, ignoring case and surrounding spaces, or NO_MATCH. Choosing index 0 resets the
    ''' grid and combo through InitJGMatchSCAndCombo. Any exception is logged and shown.
    ''' </summary>
    Private Sub cmbMatchJG_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbMatchJG.SelectedIndexChanged
        log.Debug(">>")
        Try
            If (cmbMatchJG.SelectedIndex > 0) Then
                If isExcelDataReader Then
                    Dim myDT As DataTable = New DataTable
                    Dim myColumn As String = cmbMatchJG.SelectedItem
                    myDT.Columns.Add(myColumn, Type.GetType("System.String"))

                    ' Distinct values come from a linear scan against those already kept, with an
                    ' exact, case-sensitive comparison. Example: "10", "10", " 10" keep two
                    ' values, "10" and " 10".
                    Dim isRowDistinct As Boolean = True
                    For Each DRow As DataRow In exelDataSet.Tables(cmbTables.SelectedValue.ToString).Rows
                        isRowDistinct = True
                        For Each ARow As DataRow In myDT.Rows
                            If Convert.ToString(DRow.Item(myColumn)) = Convert.ToString(ARow.Item(myColumn)) Then
                                'This row is equal to the ARow no need to look any more
                                isRowDistinct = False
                                Exit For
                            End If
                        Next
                        If (isRowDistinct) Then
                            'Because it is distinct
                            Dim newRow As DataRow = myDT.NewRow
                            newRow.Item(myColumn) = Convert.ToString(DRow.Item(myColumn))
                            myDT.Rows.Add(newRow)
                        End If

                    Next
                    ' The combo column's existing table is reshaped in place, so the column sees
                    ' the new items without a new DataSource.
                    Dim cboColumsDT As DataTable = CType(CType(dgJGMatch.TableStyles(0).GridColumnStyles("SourceJG"), DataGridComboBoxColumn).ColumnComboBox.DataSource, DataTable)
                    cboColumsDT.Rows.Clear()
                    cboColumsDT.Columns.Clear()
                    ' The new column is named after the trimmed header, and DisplayMember and
                    ' ValueMember below use the same trimmed name, so the three must stay in step.
                    cboColumsDT.Columns.Add(myColumn.Trim)
                    Dim row(0) As String
                    row(0) = NO_MATCH
                    cboColumsDT.Rows.Add(row)

                    For Each aRow As DataRow In myDT.Rows
                        If Not (IsDBNull(aRow(0))) Then
                            row(0) = CStr(aRow(0))
                            ' Reader cells were stored with Convert.ToString, which turns DBNull
                            ' into an empty string, so blank and whitespace-only values are left
                            ' out here.
                            If row(0).Trim <> String.Empty Then
                                cboColumsDT.Rows.Add(row)
                            End If
                        End If
                    Next

                    CType(dgJGMatch.TableStyles(0).GridColumnStyles("SourceJG"), DataGridComboBoxColumn).ColumnComboBox.DisplayMember = myColumn.Trim
                    CType(dgJGMatch.TableStyles(0).GridColumnStyles("SourceJG"), DataGridComboBoxColumn).ColumnComboBox.ValueMember = myColumn.Trim

                    Dim foundItem As Boolean
                    For Each item As DataRow In CType(dgJGMatch.DataSource, DataTable).Rows
                        foundItem = False
                        For Each cboRow As DataRow In myDT.Rows
                            If Not (IsDBNull(cboRow(0))) Then
                                ' Example: database " 1A " and source "1a" both become "1A" and
                                ' match. The cell receives the source's own spelling "1a", so it
                                ' equals a combo item.
                                If (CStr(item(0)).Trim.ToUpper = CStr(cboRow(0)).Trim.ToUpper) Then
                                    item(1) = cboRow(0)
                                    foundItem = True
                                    Exit For
                                End If
                            End If
                        Next
                        If Not foundItem Then
                            item(1) = NO_MATCH
                        End If
                    Next
                Else
                    Dim sColumn As String
                    Dim dTable As DataTable
                    sColumn = cmbMatchJG.SelectedItem
                    ' Here the provider decides distinctness. Only the table name goes through
                    ' ReplaceSpecialCaracters; the column name is bracketed as listed.
                    objCmdSelect.CommandText = "SELECT distinct [" & sColumn & "] FROM [" & AAP_Functions.ReplaceSpecialCaracters(CStr(cmbTables.SelectedValue)) & "]"



                    Dim retval As Boolean = AAP_IMPORTDATA.ExecuteExcelAdapter(objCmdSelect, dTable, True)
                    ' On failure the progress form is closed if one is open and the method
                    ' returns, leaving the combo list and grid as they were.
                    If Not retval Then
                        MsgBox("A fatal error has occurred while loading data from source file")
                        If frmImportProg IsNot Nothing Then Me.frmImportProg.Close()
                        frmImportProg = Nothing
                        Return
                    End If
                    Dim cboColumsDT As DataTable = CType(CType(dgJGMatch.TableStyles(0).GridColumnStyles("SourceJG"), DataGridComboBoxColumn).ColumnComboBox.DataSource, DataTable)
                    cboColumsDT.Rows.Clear()
                    cboColumsDT.Columns.Clear()
                    cboColumsDT.Columns.Add(sColumn.Trim)
                    Dim row(0) As String
                    row(0) = NO_MATCH
                    cboColumsDT.Rows.Add(row)


                    For Each aRow As DataRow In dTable.Rows
                        If Not (IsDBNull(aRow(0))) Then
                            row(0) = CStr(aRow(0))
                            If row(0).Trim <> String.Empty Then
                                cboColumsDT.Rows.Add(row)
                            End If

                        End If
                    Next

                    CType(dgJGMatch.TableStyles(0).GridColumnStyles("SourceJG"), DataGridComboBoxColumn).ColumnComboBox.DisplayMember = sColumn.Trim
                    CType(dgJGMatch.TableStyles(0).GridColumnStyles("SourceJG"), DataGridComboBoxColumn).ColumnComboBox.ValueMember = sColumn.Trim
                    Dim foundItem As Boolean
                    For Each item As DataRow In CType(dgJGMatch.DataSource, DataTable).Rows
                        foundItem = False
                        For Each cboRow As DataRow In dTable.Rows

                            If Not (IsDBNull(cboRow(0))) Then
                                If (CStr(item(0)).Trim.ToUpper = CStr(cboRow(0)).Trim.ToUpper) Then
                                    item(1) = cboRow(0)
                                    foundItem = True
                                    Exit For
                                End If
                            End If

                        Next
                        If Not foundItem Then
                            item(1) = NO_MATCH
                        End If
                    Next
                End If
            Else
                InitJGMatchSCAndCombo()
            End If
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")

        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Releases the shared OLE DB connection that ChangeSourceFile opened.
    ''' </summary>
    Private Sub frmImportImpactAnalysis_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Closed
        log.Debug(">>")
        If Not oConn Is Nothing Then oConn.Close()
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Opens the file read-only with FileShare.ReadWrite, so a workbook that another process still
    ''' holds open for writing can be read. It picks the binary reader for .xls and the Open XML
    ''' reader for .xlsx. Every sheet is copied into exelDataSet with all columns typed String and
    ''' each cell converted with Convert.ToString. Any exception sets isExcelDataReader False, which
    ''' moves the form to the OLE DB path.
    ''' </summary>
    Private Sub ReadDataWithExcelReader()
        Try
            Dim stream As FileStream = File.Open(strSourceFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Dim excelReader As Excel.IExcelDataReader
            ' For any other extension no reader is created, the next use of it throws, and the
            ' flag drops to False; an Access file reaches the OLE DB branch this way.
            If Path.GetExtension(strSourceFile) = ".xls" Then
                excelReader = Excel.ExcelReaderFactory.CreateBinaryReader(stream)
            ElseIf Path.GetExtension(strSourceFile) = ".xlsx" Then
                excelReader = Excel.ExcelReaderFactory.CreateOpenXmlReader(stream)
            End If
            If chkHeader.Checked Then
                excelReader.IsFirstRowAsColumnNames = True
            End If
            Dim result As DataSet = excelReader.AsDataSet
            exelDataSet = New DataSet()
            For Each ExcelTable As DataTable In result.Tables
                exelDataSet.Tables.Add(ExcelTable.TableName)
                For Each ExcelColumn As DataColumn In ExcelTable.Columns
                    exelDataSet.Tables(ExcelTable.TableName).Columns.Add(ExcelColumn.ColumnName, Type.GetType("System.String"))
                Next
                ' Despite the name this is the last column index. Example: three columns copy
                ' cells 0 to 2 of each row.
                Dim RowsCount As Integer = ExcelTable.Columns.Count - 1
                For Each ExcelRow As DataRow In ExcelTable.Rows
                    Dim newRow As DataRow
                    newRow = exelDataSet.Tables(ExcelTable.TableName).NewRow
                    Dim i As Integer
                    For i = 0 To RowsCount
                        newRow.Item(i) = Convert.ToString(ExcelRow.Item(i))
                    Next
                    exelDataSet.Tables(ExcelTable.TableName).Rows.Add(newRow)
                Next
            Next
            stream.Close()
            excelReader.Close()
            isExcelDataReader = True

        Catch ex As Exception
            isExcelDataReader = False
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick a file, lists its sheets or tables in cmbTables as Original/Displayed
    ''' pairs, and shows the path. Cancel returns with the previous file kept. The reader is tried
    ''' first whenever the flag is still True. Table names then come from the reader's sheet names
    ''' or from the OLE DB schema.
    ''' </summary>
    Private Sub pictureBoxBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictureBoxBrowse.Click
        log.Debug(">>")
        Try
            sourceType = cmbSourceType.SelectedIndex
            Dim ofdlg As OpenFileDialog = New OpenFileDialog()
            If cmbSourceType.SelectedIndex = 0 Then
                ofdlg.Filter = "Microsoft Excel files (*.xls;*.xlsx)|*.xls;*.xlsx|All files (*.*)|*.*"
            Else
                ofdlg.Filter = cmbSourceType.SelectedItem & " files (*." & strOpenDialogExts(cmbSourceType.SelectedIndex) & ")|*." & strOpenDialogExts(cmbSourceType.SelectedIndex) & "|All files (*.*)|*.*"
            End If
            If ofdlg.ShowDialog() = DialogResult.OK Then
                strSourceFile = ofdlg.FileName
            Else
                Return
            End If

            If Not System.IO.File.Exists(strSourceFile) Then
                MsgBox("File does not exist")
                Return
            End If
            If isExcelDataReader Then
                ReadDataWithExcelReader()
            End If


            If (isExcelDataReader) Then
                Dim myDT As DataTable = New DataTable
                myDT.Columns.Add("Original")
                myDT.Columns.Add("Displayed")
                For Each dgTable As DataTable In exelDataSet.Tables

                    ' The reader's sheet names have doubled quotes collapsed and any "$" or "$'"
                    ' suffix stripped for display. Original keeps the collapsed name because it is
                    ' the key into exelDataSet.Tables. A plain name such as Sheet1 is shown
                    ' unchanged.
                    Dim strOutput As String = dgTable.TableName
                    Dim NewRow As DataRow
                    strOutput = strOutput.Replace("''", "'")

                    If strOutput.EndsWith("$'") Then
                        NewRow = myDT.NewRow
                        NewRow.Item("Original") = strOutput
                        If strOutput.StartsWith("'") Then strOutput = strOutput.Remove(0, 1)
                        NewRow.Item("Displayed") = strOutput.Remove(strOutput.Length - 2, 2)
                        myDT.Rows.Add(NewRow)
                    ElseIf strOutput.EndsWith("$") Then
                        NewRow = myDT.NewRow
                        NewRow.Item("Original") = strOutput
                        NewRow.Item("Displayed") = strOutput.Remove(strOutput.Length - 1, 1)
                        myDT.Rows.Add(NewRow)
                    Else
                        NewRow = myDT.NewRow
                        NewRow.Item("Original") = strOutput
                        NewRow.Item("Displayed") = strOutput
                        myDT.Rows.Add(NewRow)
                    End If
                Next
                cmbTables.DisplayMember = "Displayed"
                cmbTables.ValueMember = "Original"
                cmbTables.DataSource = myDT
            Else
                ChangeSourceFile(strSourceFile, sourceType)

                Dim dt As DataTable
                Dim strArgs(3) As [Object]
                strArgs(3) = "TABLE"
                ' The fourth restriction is TABLE_TYPE, so only tables are returned. For Excel,
                ' only names ending in "$" or "$'" are listed, and other names are skipped.
                dt = oConn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, strArgs)
                Dim myDT As DataTable = New DataTable
                myDT.Columns.Add("Original")
                myDT.Columns.Add("Displayed")
                For Each dr As DataRow In dt.Rows
                    Dim strOutput As String = dr("TABLE_NAME")
                    Dim NewRow As DataRow
                    strOutput = strOutput.Replace("''", "'")

                    If sourceType = DBType.Access Then
                        ' Access table names carry no $ and go between [ ] as listed.
                        NewRow = myDT.NewRow
                        NewRow.Item("Original") = dr("TABLE_NAME")
                        NewRow.Item("Displayed") = dr("TABLE_NAME")
                        myDT.Rows.Add(NewRow)
                    ElseIf strOutput.EndsWith("$'") Then
                        NewRow = myDT.NewRow
                        ' Single quotes are doubled again for the query text. Example: 'Q1 Data$'
                        ' gives Original ''Q1 Data$'' and Displayed Q1 Data.
                        NewRow.Item("Original") = strOutput.Replace("'", "''")
                        If strOutput.StartsWith("'") Then strOutput = strOutput.Remove(0, 1)
                        NewRow.Item("Displayed") = strOutput.Remove(strOutput.Length - 2, 2).Trim
                        myDT.Rows.Add(NewRow)
                    ElseIf strOutput.EndsWith("$") Then
                        NewRow = myDT.NewRow
                        NewRow.Item("Original") = strOutput.Replace("'", "''")
                        NewRow.Item("Displayed") = strOutput.Remove(strOutput.Length - 1, 1).Trim
                        myDT.Rows.Add(NewRow)
                    End If
                Next
                cmbTables.DisplayMember = "Displayed"
                cmbTables.ValueMember = "Original"
                cmbTables.DataSource = myDT
            End If

            ' Setting DataSource and SelectedIndex can raise cmbTables_SelectedIndexChanged1,
            ' which loads the grids and column combos for the first table.
            cmbTables.Enabled = True
            If (cmbTables.Items.Count > 0) Then
                cmbTables.SelectedIndex = 0
            End If
            lblSourcePath.Text = strSourceFile
        Catch ex As Exception
            log.Error("", ex)
            ' Errors are told apart by exact message text. A missing ACE provider points the user
            ' to the installer beside the executable; every other error gets the close-the-sheet
            ' message.
            If ex.Message = "The 'Microsoft.ACE.OLEDB.12.0' provider is not registered on the local machine." Then
                Dim install_path As String = Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath) + "\AccessDatabaseEngine.exe"
                MsgBox("Please install Access Database Engine from " + install_path)
            ElseIf ex.Message = "In connection for viewing your linked Microsoft Excel Workbook was lost." Then
                MsgBox("Please close your Excel sheet before attempting to import it.")
            Else
                MsgBox("Please close your Excel sheet before attempting to import it.")
            End If
        End Try
        log.Debug(">>")
    End Sub

    Private Sub pictureBoxImport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictureBoxImport.Click
        log.Debug(">>")

        pictureBoxBrowse.Focus()
        Try
            ' ShowDialog blocks this thread while ImportProc runs on its own thread. Afterwards
            ' the progress form is disposed and the field cleared, so later code sees Nothing.
            If (Me.CheckColumnsMatch(True)) Then
                frmImportProg = New frmImportProgress1
                Dim importThread As New Threading.Thread(ImportProc)
                importThread.Start()
                frmImportProg.ShowDialog()
                frmImportProg.Dispose()
                frmImportProg = Nothing
            End If

        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictureBoxClose.Click
        log.Debug(">>")
        ' Closing raises the Closed handler, which closes the shared connection.
        Close()
        log.Debug("<<")
    End Sub

End Class
