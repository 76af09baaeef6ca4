' Lets the user map census rows onto the database's job groups, taking the rows either from the
' database's census import table or from the "census" sheet of an Excel workbook, and writes them
' through AAP_Functions. lstDBJobGroups lists the target job groups, and tvCensus shows a
' three-level tree: a root, the source job groups, and their areas. VirtualTree keeps one copy of
' the tree's check state for each target job group. tvCensus_AfterCheck writes into the copy for
' the selected list entry, and lstDBJobGroups_SelectedIndexChanged paints that copy back onto the
' tree. init (database) and initBr (file) rebuild both the tree and VirtualTree, which the imports
' index by node position. The Import button runs ImportCensusData or ImportCensusDataFile on a
' worker thread behind a modal frmImportProgress1, whose Stopped flag the worker polls and whose
' controls it drives through Invoke.
Imports System.IO
Imports System.Threading
Imports Jet.OleDb
Imports log4net
Imports log4net.Config
Imports EVRAZO.FUNCTIONS

Public Class frmImportCensus
    Inherits MDIChild

    ''' <summary>
    ''' OLE DB connection to the chosen workbook, created and opened by ChangeSourceFile, closed
    ''' before being pointed at another file and again when the form closes.
    ''' </summary>
    Private oConn As OleDbConnection
    ''' <summary>
    ''' Created once by ChangeSourceFile; on the OLE DB path the Import button refuses to start
    ''' while it is still Nothing.
    ''' </summary>
    Private objAdapter1 As OleDbDataAdapter
    ''' <summary>
    ''' "census" on the ExcelDataReader path and "census$" on the OLE DB path, where it becomes the
    ''' bracketed table in the SELECT.
    ''' </summary>
    Private strSourceTableName As String
    ''' <summary>
    ''' Created on load; ChangeSourceFile binds it to oConn, and initBr sets its SELECT text before
    ''' filling dtSource.
    ''' </summary>
    Private objCmdSelect As OleDbCommand
    ''' <summary>
    ''' All database reads and writes in this form go through this instance, built from
    ''' Frm_MDI.Period_id and Frm_MDI.DB_LOCATION when the form is constructed.
    ''' </summary>
    Private AAP_Functions As New AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    ''' <summary>
    ''' Passed unchanged to InsertCensusInfo whenever a new census id is created.
    ''' </summary>
    Public strCensusSource As String
    ''' <summary>
    ''' Column names read from the import table by ImportCensusData, at indexes 1 to 27: three
    ''' groups of nine (Sex, Total, Minority, Black, Hispanic, Amin, Asian, White, Other) with
    ''' suffixes 1, 2 and 3. Index 0 is left unset.
    ''' </summary>
    Private fieldsImp(28) As String
    ''' <summary>
    ''' One entry per lstDBJobGroups item. subNodes(j) is source job group node j, and
    ''' subNodes(j).subNodes(a) is area node a under it. It starts zero-length, so the loops over
    ''' Length do nothing until the list has items.
    ''' </summary>
    Private VirtualTree(-1) As NodesChecking
    Private CaseSelect() As Integer
    ''' <summary>
    ''' Set to False on load and to True as soon as either import starts writing.
    ''' </summary>
    Public bImported As Boolean
    Private log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    Public isTypeGuessRowsZero As Boolean = AAP_Functions.IsTypeGuessRowsZero()
    ''' <summary>
    ''' Stays True until ReadDataWithExcelReader fails. From then on initBr skips the reader and
    ''' uses OLE DB for every later file.
    ''' </summary>
    Public isExcelDataReader As Boolean = True
    ''' <summary>
    ''' Copy of every sheet of the last file read by ExcelDataReader, with every column typed as
    ''' String.
    ''' </summary>
    Public exelDataSet As DataSet
    ''' <summary>
    ''' A new instance is made for each import. The worker thread reads its Stopped flag and closes
    ''' it through Invoke, which ends the ShowDialog call in pictureBoxImport_Click.
    ''' </summary>
    Private frmImportProg As frmImportProgress1

    ''' <summary>
    ''' Rows of the census sheet. ImportCensusDataFile filters them by the [Job Group] and Area
    ''' columns and reads columns 2 to 10 by position.
    ''' </summary>
    Private dtSource As New DataTable

    ''' <summary>
    ''' Recursive check-state node that mirrors one level of tvCensus.
    ''' </summary>
    Private Structure NodesChecking
        Dim bChecked As Boolean
        Dim subNodes() As NodesChecking
    End Structure

    ''' <summary>
    ''' Fills fieldsImp and the target job group list, then builds the tree from the database
    ''' through init.
    ''' </summary>
    Private Sub frmImportCensus_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Loads the log4net configuration from the application configuration before the first log
        ' call.
        XmlConfigurator.Configure()
        log.Debug(">>")

        fieldsImp(1) = "Sex1"
        fieldsImp(2) = "Total1"
        fieldsImp(3) = "Minority1"
        fieldsImp(4) = "Black1"
        fieldsImp(5) = "Hispanic1"
        fieldsImp(6) = "Amin1"
        fieldsImp(7) = "Asian1"
        fieldsImp(8) = "White1"
        fieldsImp(9) = "Other1"
        fieldsImp(10) = "Sex2"
        fieldsImp(11) = "Total2"
        fieldsImp(12) = "Minority2"
        fieldsImp(13) = "Black2"
        fieldsImp(14) = "Hispanic2"
        fieldsImp(15) = "Amin2"
        fieldsImp(16) = "Asian2"
        fieldsImp(17) = "White2"
        fieldsImp(18) = "Other2"
        fieldsImp(19) = "Sex3"
        fieldsImp(20) = "Total3"
        fieldsImp(21) = "Minority3"
        fieldsImp(22) = "Black3"
        fieldsImp(23) = "Hispanic3"
        fieldsImp(24) = "Amin3"
        fieldsImp(25) = "Asian3"
        fieldsImp(26) = "White3"
        fieldsImp(27) = "Other3"

        objCmdSelect = New OleDbCommand()

        ' Only the first column of the first table is used, one list item per row.
        Dim dsJobGroups As DataSet = AAP_Functions.GetAllDistinctJobGroups(True)

        ' First, show all db job groups (those come from census answers table)
        lstDBJobGroups.Items.Clear()

        ' A missing dataset, missing table or missing column leaves the list empty instead of
        ' throwing.
        If Not dsJobGroups Is Nothing Then
            If dsJobGroups.Tables.Count > 0 Then
                If dsJobGroups.Tables(0).Columns.Count > 0 Then
                    For Each rw As DataRow In dsJobGroups.Tables(0).Rows
                        lstDBJobGroups.Items.Add(rw(0))
                    Next
                End If
            End If
        End If
        If lstDBJobGroups.Items.Count > 0 Then
            ' VirtualTree is sized before SelectedIndex is set because setting it raises
            ' SelectedIndexChanged, which indexes VirtualTree by the new index.
            ReDim VirtualTree(lstDBJobGroups.Items.Count - 1)
            lstDBJobGroups.SelectedIndex = 0
        End If

        bImported = False
        Call init()

        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Rebuilds tvCensus from the distinct job group codes and their areas in the database. It then
    ''' resets VirtualTree so that every target job group starts with only the source job group of
    ''' the same name checked.
    ''' </summary>
    Public Sub init()

        log.Debug(">>")

        Dim oReader1 As OleDbDataReader
        Dim oReader2 As OleDbDataReader
        Dim i As Integer
        Dim Na As String
        Dim Ar As String
        Dim area As Integer
        Dim area_range, vtree_range, j As Integer
        Dim n As Integer
        Dim r As Boolean
        Dim tempStr As String

        ' First, show all db job groups (those come from census answers table)
        If lstDBJobGroups.Items.Count > 0 Then
            ' ReDim without Preserve discards every check the user has made so far.
            ReDim VirtualTree(lstDBJobGroups.Items.Count - 1)
        End If

        tvCensus.BeginUpdate()
        tvCensus.Nodes.Clear()
        ' Root is level 0, source job groups are level 1, and areas are level 2. Both imports
        ' start from Nodes(0).
        tvCensus.Nodes.Add("All Job Groups")
        ' clear all (un)checked nodes 
        For i = 0 To VirtualTree.Length - 1
            VirtualTree(i).bChecked = False
        Next i

        ' Populate all distinct job groups from census answers table.
        ' and distinct areas in each job group
        oReader2 = AAP_Functions.distinct_JGCode()

        ' Null or blank codes and blank areas are skipped. Each area is added under the last job
        ' group node appended, so the outer and inner loops must stay nested this way.
        While oReader2.Read
            If Not IsDBNull(oReader2("JGCode")) Then
                Na = CType(oReader2("JGCode"), String).Trim
                If Na <> "" Then
                    tvCensus.Nodes(0).Nodes.Add(Na)
                    ' The display text keeps its case, but the value passed to the area lookup is
                    ' upper-cased and has its single quotes doubled.
                    Na = Replace(Na.ToUpper, "'", "''")
                    oReader1 = AAP_Functions.get_distinct_CensusArea(Na)
                    While oReader1.Read
                        If Not IsDBNull(oReader1("CensusArea")) Then
                            Ar = CType(oReader1("CensusArea"), String).Trim
                            If Ar <> "" Then
                                tvCensus.Nodes(0).Nodes.Item(tvCensus.Nodes(0).Nodes.Count - 1).Nodes.Add(Ar)
                            End If
                        End If
                    End While
                    ' The inner reader is closed before the outer reader advances, so only one
                    ' area reader is open at a time.
                    oReader1.Close()
                End If
            End If
        End While
        oReader2.Close()

        ' Index of the last job group node, or -1 when none were found, in which case the inner
        ' loop is skipped.
        n = tvCensus.Nodes(0).Nodes.Count - 1
        r = False
        ' Detached so that the Checked assignments below neither cascade nor write back into
        ' VirtualTree while it is being rebuilt.
        RemoveHandler tvCensus.AfterCheck, AddressOf Me.tvCensus_AfterCheck

        ' Default mapping: within each target entry, the source job group whose trimmed,
        ' upper-cased text equals the entry's is checked together with all its areas. For example,
        ' entry "1A" matches node " 1a ", and every other node stays unchecked.
        For vtree_range = 0 To VirtualTree.Length - 1
            ' Bounds are 0 to Count, so there is a slot for every job group node index.
            ReDim VirtualTree(vtree_range).subNodes(tvCensus.Nodes(0).Nodes.Count)
            For j = 0 To n
                tempStr = lstDBJobGroups.Items(vtree_range).ToString.Trim.ToUpper
                If tvCensus.Nodes(0).Nodes(j).Text.Trim.ToUpper = tempStr Then
                    r = True
                    tvCensus.Nodes(0).Nodes(j).Expand()
                End If
                VirtualTree(vtree_range).subNodes(j).bChecked = r
                area_range = tvCensus.Nodes(0).Nodes(j).Nodes.Count - 1
                ' as long as job group is checked, checked all areas under it.
                ReDim VirtualTree(vtree_range).subNodes(j).subNodes(area_range)
                For area = 0 To area_range
                    VirtualTree(vtree_range).subNodes(j).subNodes(area).bChecked = r
                Next
                ' set checkmarks for jobgroup and areas under it of the db job group selected
                If vtree_range = lstDBJobGroups.SelectedIndex Then
                    tvCensus.Nodes(0).Nodes(j).Checked = r
                    For area = 0 To area_range
                        tvCensus.Nodes(0).Nodes(j).Nodes(area).Checked = r
                    Next
                End If
                ' Reset so that the next job group starts unchecked unless it matches too.
                r = False
            Next
        Next vtree_range

        AddHandler tvCensus.AfterCheck, AddressOf Me.tvCensus_AfterCheck

        If tvCensus.Nodes(0).Nodes.Count > 0 Then
            tvCensus.Nodes(0).Expand()
        Else
            ' With no job groups even the root is removed, leaving an empty tree.
            tvCensus.Nodes.Clear()
        End If

        tvCensus.EndUpdate()

        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Reads every sheet of an .xls or .xlsx file with ExcelDataReader, using the first row as
    ''' column names, and copies each sheet into exelDataSet as text.
    ''' </summary>
    Private Sub ReadDataWithExcelReader(ByRef strSourceFile As String)

        Dim stream As FileStream
        Dim excelReader As IExcelDataReader
        Dim dSet As DataSet
        Dim dTable As DataTable
        Dim col As Integer
        Dim icol As Integer
        Dim dRow As DataRow

        Try
            stream = File.Open(strSourceFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)

            'Reading from a binary Excel file ('97-2003 format; *.xls)
            If Path.GetExtension(strSourceFile) = ".xls" Then
                ' The extension match is exact and case-sensitive. Any other extension leaves
                ' excelReader unset, and the exception that follows sets isExcelDataReader to
                ' False so that initBr falls back to OLE DB.
                excelReader = ExcelReaderFactory.CreateBinaryReader(stream)
            ElseIf Path.GetExtension(strSourceFile) = ".xlsx" Then
                'Reading from a OpenXml Excel file (2007 format; *.xlsx)
                excelReader = ExcelReaderFactory.CreateOpenXmlReader(stream)
            End If

            'DataSet - The result of each spreadsheet will be created in the result.Tables
            excelReader.IsFirstRowAsColumnNames = True
            dSet = excelReader.AsDataSet()

            exelDataSet = New DataSet()

            For Each dTable In dSet.Tables


                ' Each copied table takes its sheet's name, which initBr later searches for
                ' "census".
                exelDataSet.Tables.Add(dTable.TableName)

                For Each column As DataColumn In dTable.Columns
                    ' Every column is a String, so later filters compare text. Empty cells become
                    ' "" through Convert.ToString rather than DBNull, so the blank checks in
                    ' initBr do the filtering.
                    exelDataSet.Tables(dTable.TableName).Columns.Add(column.ColumnName, Type.GetType("System.String"))
                Next

                col = dTable.Columns.Count - 1

                For Each row As DataRow In dTable.Rows
                    dRow = exelDataSet.Tables(dTable.TableName).NewRow()
                    For icol = 0 To col
                        ' Copied by column position, which lines up because the columns above were
                        ' added in the same order.
                        dRow(icol) = System.Convert.ToString(row(icol))
                    Next
                    exelDataSet.Tables(dTable.TableName).Rows.Add(dRow)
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
    ''' Loads the census sheet of strSourceFile into dtSource, then rebuilds tvCensus with column 1
    ''' as the job group and column 0 as the area. VirtualTree is reset with the same default
    ''' mapping as init.
    ''' </summary>
    Public Sub initBr(strSourceFile As String)
        log.Debug(">>")
        Dim oReader1 As DataTable
        Dim sNative1 As String
        Dim sNative2 As String
        Dim loopId1 As Integer
        Dim i As Integer
        Dim Na As String
        Dim Ar As String
        Dim area As Integer
        Dim area_range, vtree_range, j As Integer
        Dim n As Integer
        Dim r As Boolean
        Dim tempStr As String
        Dim jobIdx As Integer
        Dim criteria As String
        Dim includedColumns As String

        Try
            Dim dtSchema As DataTable

            ' Checked twice because ReadDataWithExcelReader can clear the flag, sending this same
            ' call down the OLE DB branch.
            If isExcelDataReader Then
                ReadDataWithExcelReader(strSourceFile)
            End If

            If isExcelDataReader Then
                If exelDataSet.Tables.Count < 1 Then
                    MsgBox("The source file does not contain any table")
                    strSourceFile = ""
                    Return
                End If

                strSourceTableName = "census"

                ' The match is trimmed and case-insensitive. When no sheet matches, the loop
                ' leaves loopId1 equal to Count (for example 3 with three sheets), which the next
                ' test catches.
                For loopId1 = 0 To exelDataSet.Tables.Count - 1
                    'check if it is "Census" sheet which contains all the data
                    If exelDataSet.Tables(loopId1).TableName.Trim.ToUpper = "CENSUS" Then
                        Exit For
                    End If
                Next


                If loopId1 >= exelDataSet.Tables.Count Then
                    ' not found, return
                    MsgBox("Cannot find 'census' sheet. The source file must contain a sheet with that name")
                    Return
                End If

                ' The label is set only once a census sheet is found.
                ' RadioButtonFromFile_CheckedChanged reloads from this label text.
                lblSourcePath.Text = strSourceFile

                ' Empty existing data source
                dtSource.Rows.Clear()
                dtSource.Columns.Clear()
                dtSource.Clear()
                ' The old table is emptied and dropped before dtSource is pointed at the census
                ' sheet's table.
                dtSource = Nothing

                ' Datatable for source file
                dtSource = exelDataSet.Tables(loopId1)

                If dtSource.Columns.Count <= 0 Then
                    MsgBox("The source file is empty or an error has occurred")
                    Return
                End If
            Else
                'read the data from that excel file into datasource
                Call ChangeSourceFile(strSourceFile)

                ' The fourth Tables restriction is TABLE_TYPE, so only worksheets and named ranges
                ' of type TABLE are returned.
                Dim restrictions2(3) As [Object]
                restrictions2(3) = "TABLE"

                dtSchema = oConn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, restrictions2)

                If dtSchema.Rows.Count < 1 Then
                    MsgBox("The source file does not contain any table")
                    strSourceFile = ""
                    Return
                End If

                strSourceTableName = "census$"

                Dim restrictions3(3) As [Object]
                ' The third Columns restriction is TABLE_NAME, so the rows returned describe the
                ' columns of census$, and row(2) is that table name.
                restrictions3(2) = strSourceTableName
                dtSchema = oConn.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, restrictions3)

                'check if it is "Census" sheet which contains all the data
                For jobIdx = 0 To dtSchema.Rows.Count - 1
                    Dim row As DataRow = dtSchema.Rows(jobIdx)
                    If CType(row(2), String).Trim.ToUpper = "CENSUS$" Then
                        Exit For
                    End If
                Next

                ' When no row matched, jobIdx ends equal to Rows.Count, meaning the sheet was not
                ' found or has no columns.
                If jobIdx >= dtSchema.Rows.Count Then
                    ' not found, return
                    MsgBox("Cannot find 'census' sheet. The source file must contain a sheet with that name")
                    Return
                End If

                ' Put the file path to the label
                lblSourcePath.Text = strSourceFile

                ''load Data from Excel file  
                objCmdSelect.CommandText = "SELECT * FROM [" & strSourceTableName & "]"

                ' Empty existing data schema and data source
                dtSchema.Clear()
                dtSchema.Columns.Clear()

                dtSource.Rows.Clear()
                dtSource.Columns.Clear()
                dtSource.Clear()
                dtSource = Nothing

                ' Data schema for source
                FUNCTIONS.AAP_IMPORTDATA.ExecuteExcelAdapter(objCmdSelect, dtSource, True)

                If dtSource.Columns.Count <= 0 Then
                    MsgBox("The source file is empty or an error has occurred")
                    Return
                End If
            End If

            ' The tree is built from column positions, while ImportCensusDataFile filters on the
            ' column names [Job Group] and Area, so the sheet needs both the layout and the names.
            sNative1 = dtSource.Columns(1).ColumnName
            sNative2 = dtSource.Columns(0).ColumnName

            'columns for select 
            includedColumns = ""

            ' The loop below reads index 1 of each returned row as the job group, and index 0 of
            ' each per-group row as the area.
            oReader1 = AAP_IMPORTDATA.SelectDistinct(includedColumns, dtSource, sNative1, "")

            tvCensus.BeginUpdate()
            tvCensus.Nodes.Clear()
            tvCensus.Nodes.Add("All Job Groups")
            ' clear all (un)checked nodes 
            For i = 0 To VirtualTree.Length - 1
                VirtualTree(i).bChecked = False
            Next i

            ' Populate all distinct job groups from Excel file
            ' and distinct areas in each job group
            Dim row_src As DataRow
            Dim dR As New DataTable

            For Each row_src In oReader1.Rows
                If Not IsDBNull(row_src(1)) Then
                    Na = CType(row_src(1), String).Trim

                    If Na <> "" Then
                        tvCensus.Nodes(0).Nodes.Add(Na)

                        ' Unlike init, only the quotes are doubled and the case is kept, because
                        ' the value goes into a DataTable filter expression. For example, 1A'B
                        ' becomes [Job Group]='1A''B'.
                        Na = Replace(Na, "'", "''")

                        criteria = "[" & sNative1 & "]='" & Na & "'"
                        dR = AAP_IMPORTDATA.SelectDistinct(includedColumns, dtSource, sNative2, criteria)

                        For Each rw As DataRow In dR.Rows
                            If Not IsDBNull(rw(0)) Then
                                Ar = CType(rw(0), String).Trim
                                If Ar <> "" Then
                                    tvCensus.Nodes(0).Nodes.Item(tvCensus.Nodes(0).Nodes.Count - 1).Nodes.Add(Ar)
                                End If
                            End If
                        Next
                    End If
                End If
            Next

            n = tvCensus.Nodes(0).Nodes.Count - 1
            r = False

            RemoveHandler tvCensus.AfterCheck, AddressOf Me.tvCensus_AfterCheck

            ' Same default mapping as init: each target entry checks the source job group whose
            ' name matches it.
            For vtree_range = 0 To VirtualTree.Length - 1
                ReDim VirtualTree(vtree_range).subNodes(tvCensus.Nodes(0).Nodes.Count)

                For j = 0 To n
                    tempStr = lstDBJobGroups.Items(vtree_range).ToString.Trim.ToUpper

                    If tvCensus.Nodes(0).Nodes(j).Text.Trim.ToUpper = tempStr Then
                        r = True
                        tvCensus.Nodes(0).Nodes(j).Expand()
                    End If

                    VirtualTree(vtree_range).subNodes(j).bChecked = r
                    area_range = tvCensus.Nodes(0).Nodes(j).Nodes.Count - 1
                    ' as long as job group is checked, checked all areas under it.
                    ReDim VirtualTree(vtree_range).subNodes(j).subNodes(area_range)

                    For area = 0 To area_range
                        VirtualTree(vtree_range).subNodes(j).subNodes(area).bChecked = r
                    Next

                    ' set checkmarks for jobgroup and areas under it of the db job group selected
                    If vtree_range = lstDBJobGroups.SelectedIndex Then
                        tvCensus.Nodes(0).Nodes(j).Checked = r

                        For area = 0 To area_range
                            tvCensus.Nodes(0).Nodes(j).Nodes(area).Checked = r
                        Next
                    End If

                    r = False
                Next
            Next vtree_range

            AddHandler tvCensus.AfterCheck, AddressOf Me.tvCensus_AfterCheck
            If tvCensus.Nodes(0).Nodes.Count > 0 Then
                tvCensus.Nodes(0).Expand()
            Else
                tvCensus.Nodes.Clear()
            End If

            tvCensus.EndUpdate()
        Catch ex As Exception
            ' Every failure while loading is logged and reported in a message box instead of being
            ' rethrown to the caller.
            log.Error("", ex)
            If ex.Message = "The 'Microsoft.ACE.OLEDB.12.0' provider is not registered on the local machine." Then
                ' Points the user at an installer expected in the application's own folder.
                Dim strEnginePath As String = Path.GetDirectoryName(Application.ExecutablePath) & "\AccessDatabaseEngine.exe"
                MsgBox("Please install Access Database Engine from " & strEnginePath)
            ElseIf ex.Message = "In connection for viewing your linked Microsoft Excel Workbook was lost." Then
                MsgBox("Please close your Excel sheet before attempting to import it.")
            Else
                MsgBox("Please close your Excel sheet before attempting to import it.")
            End If
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Opens oConn on strSourceFile using the ACE provider for .xlsx and .accdb and the Jet
    ''' provider otherwise. HDR=Yes takes column names from the first row, and IMEX=1 reads mixed
    ''' columns as text. A null or missing path leaves everything unchanged.
    ''' </summary>
    Protected Sub ChangeSourceFile(ByRef strSourceFile As String)
        log.Debug(">>")
        'check the strPath parameter
        If Not IsNothing(strSourceFile) Then
            If File.Exists(strSourceFile) Then
                ' open file
                If oConn Is Nothing Then
                    oConn = New OleDbConnection
                Else
                    ' The connection is closed first because ConnectionString cannot be changed
                    ' while it is open.
                    oConn.Close()
                End If

                Dim extension As String = IO.Path.GetExtension(strSourceFile)
                If (extension = ".xlsx" Or extension = ".accdb") Then
                    oConn.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & strSourceFile & ";Extended Properties=""Excel 12.0 Xml;Hdr=Yes;IMEX=1;"";Persist Security Info=False;"
                Else
                    oConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strSourceFile & ";Extended Properties=""Excel 8.0;Hdr=Yes;IMEX=1;"";Persist Security Info=False;"
                End If


                If objAdapter1 Is Nothing Then
                    objAdapter1 = New OleDbDataAdapter
                End If
                oConn.Open()
                ' The SELECT command runs on the connection opened here.
                objCmdSelect.Connection = oConn
            End If
        End If
        log.Debug(">>")
    End Sub

    ''' <summary>
    ''' Worker-thread import from dtSource. For each target entry, each source job group node and
    ''' each area checked in that entry's VirtualTree slice, it gathers the matching sheet rows. It
    ''' finds or creates a census id, writes up to three rows to the census data, then writes the
    ''' combined 30-slot row to the import and history tables.
    ''' </summary>
    Private Sub ImportCensusDataFile()
        log.Debug(">>")

        Try
            ' The worker thread reads tvCensus and hands the progress bar, its message boxes and
            ' Close to the UI thread; the cross-thread check is off until the end of the method.
            System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
            Dim jobIdx As Integer
            Dim maxcen As Integer
            Dim fld() As String
            Dim fldact() As String
            Dim CensusId As Integer
            Dim DBJobGroup As String
            Dim Na As String
            Dim vtree_range As Integer
            Dim Cens_area_insert As Boolean
            Dim dCurrentRows As DataRow()
            Dim spd As Double

            'assign the current row number to a local variable
            maxcen = AAP_Functions.GetMaxCensusID() + 1

            ' fld is one output row: 0 is the id, 1 the sex letter, 2 to 9 the values, and 10 is
            ' zero. fldact holds job group 0, labels 1/10/19, values 2–9, 11–18 and 20–27 for rows
            ' ic=0, 1, 2, and area 28.
            ReDim fld(11)
            ReDim fldact(29)

            Me.Invoke(Sub() frmImportProg.pbImportProgress.Minimum = 0)
            ' One step per source job group per target entry. For example, 5 job group nodes and 4
            ' list entries give a maximum of 20.
            Me.Invoke(Sub() frmImportProg.pbImportProgress.Maximum = tvCensus.Nodes(0).Nodes.Count * lstDBJobGroups.Items.Count)
            Me.Invoke(Sub() frmImportProg.pbImportProgress.Step = 1)

            bImported = True

            'census_area_table
            Dim dtC As New DataTable

            Cens_area_insert = False
            'save values (Septmber 9,2010)

            For vtree_range = 0 To lstDBJobGroups.Items.Count - 1
                DBJobGroup = lstDBJobGroups.Items(vtree_range).ToString

                For Each n1 As TreeNode In tvCensus.Nodes(0).Nodes
                    ' Polled once per source job group. An abort keeps every row already written.
                    If frmImportProg.Stopped Then
                        Me.Invoke(Sub() MsgBox("The import process has been aborted"))
                        Me.Invoke(Sub() frmImportProg.Close())
                        Exit Sub
                    End If

                    Na = n1.Text.Trim.Replace("'", "''")

                    For Each n2 As TreeNode In n1.Nodes
                        ' The check state comes from VirtualTree rather than the visible
                        ' checkboxes, so entries that are not selected in the list are imported
                        ' too.
                        If (VirtualTree(vtree_range).subNodes(n1.Index).subNodes(n2.Index).bChecked) Then
                            dtC.Columns.Clear()
                            dtC.Clear()
                            ' For example, job group 1A and area North give "[Job Group]='1A' and
                            ' Area = 'North'", matched as text against the string columns.
                            dCurrentRows = dtSource.Select("[Job Group]='" & Na & "' and Area = '" & n2.Text.Trim.Replace("'", "''") & "'")
                            If dCurrentRows.Length > 0 Then
                                ' -1 means no census id exists yet for this target job group and
                                ' area.
                                CensusId = AAP_Functions.GetExistingCensusID(DBJobGroup, n2.Text)
                                Cens_area_insert = False

                                If CensusId = -1 Then
                                    ' not found, assign a new censusid and insert to db
                                    If AAP_Functions.InsertCensusInfo(maxcen, DBJobGroup.ToUpper, n2.Text, strCensusSource, True) Then
                                        CensusId = maxcen
                                        maxcen = maxcen + 1
                                        Cens_area_insert = True
                                    End If
                                End If


                                ' The first pass only chooses the scale. If every value times 100
                                ' is at most 100, the values are fractions and spd stays 100 (0.25
                                ' becomes 25). One value above 1, such as 25 becoming 2500, sets
                                ' spd to 1 and keeps the values as they are.
                                spd = 100
                                fld(10) = 0
                                ReDim fldact(29)
                                Dim ic As Integer = 0

                                ' get the percentage first
                                For Each dr As DataRow In dCurrentRows
                                    ' A job group and area with more than three matching rows
                                    ' aborts the whole import, since fldact has room for only
                                    ' three groups of nine.
                                    If ic > 2 Then
                                        Me.Invoke(Sub() MsgBox("Your census data is not properly arranged. Please review instructions, then import."))
                                        Me.Invoke(Sub() frmImportProg.Close())
                                        Exit Sub
                                    End If

                                    ' The first character of column 2 is the sex letter. An empty
                                    ' cell makes Substring throw, and the general handler reports
                                    ' it.
                                    fld(1) = dr(2).ToString.Substring(0, 1)

                                    For jobIdx = 3 To 8
                                        ' Late-bound text-to-number conversion: non-numeric text
                                        ' such as "abc" throws InvalidCastException, which gets
                                        ' the Excel-data message below.
                                        fld(jobIdx - 1) = dr(jobIdx) * 100

                                        If dr(jobIdx) * 100 > 100.0 Then
                                            spd = 1 ' send the percentage of 0.00 -> 1.00
                                            ' This leaves only the jobIdx loop, so columns 10 and
                                            ' 9 are still checked. The later Exit For statements
                                            ' leave the whole first pass.
                                            Exit For
                                        Else
                                            fldact(ic * 9 + jobIdx - 1) = fld(jobIdx - 1)
                                        End If
                                    Next

                                    ' Column 10 goes to slot 8 and column 9 to slot 9, the reverse
                                    ' of their sheet order.
                                    fld(8) = dr(10) * 100
                                    If dr(10) * 100 > 100.0 Then
                                        spd = 1
                                        Exit For
                                    Else
                                        fldact(ic * 9 + 8) = fld(8)
                                    End If

                                    fld(9) = dr(9) * 100
                                    If dr(9) * 100 > 100.0 Then
                                        spd = 1
                                        Exit For
                                    Else
                                        fldact(ic * 9 + 9) = fld(9)
                                    End If
                                    ic = ic + 1
                                Next

                                ' The second pass writes every row again with the chosen scale,
                                ' overwriting the values stored in fldact by the first pass.
                                fld(10) = 0
                                ic = 0
                                For Each dr As DataRow In dCurrentRows
                                    If ic > 2 Then
                                        Me.Invoke(Sub() MsgBox("Your census data is not properly arranged. Please review instructions, then import."))
                                        Me.Invoke(Sub() frmImportProg.Close())
                                        Exit Sub
                                    End If

                                    fld(1) = dr(2).ToString.Substring(0, 1)

                                    For jobIdx = 3 To 8
                                        fld(jobIdx - 1) = dr(jobIdx) * spd
                                        fldact(ic * 9 + jobIdx - 1) = fld(jobIdx - 1)
                                    Next
                                    fld(8) = dr(10) * spd
                                    fldact(ic * 9 + 8) = fld(8)
                                    fld(9) = dr(9) * spd
                                    fldact(ic * 9 + 9) = fld(9)
                                    ic = ic + 1

                                    'inserting data in [census_area_table]
                                    If Cens_area_insert Then
                                        'generate the Censusid
                                        fld(0) = CensusId
                                        Call AAP_Functions.InsertCensusData(fld)
                                    Else
                                        fld(0) = CensusId
                                        Call AAP_Functions.UpdateCensusData(fld, True)
                                    End If
                                Next

                                ' Labels fixed at 1, 10 and 19 regardless of the sex letters in
                                ' the rows. The value slots written above never touch these
                                ' indexes.
                                fldact(0) = DBJobGroup.Trim.Replace("'", "''")
                                fldact(1) = "M"
                                fldact(10) = "F"
                                fldact(19) = "T"

                                fldact(28) = n2.Text.Trim.Replace("'", "''")

                                ' insert/update to censusdata_import
                                If AAP_Functions.ExistJobGroupCodeimport(DBJobGroup.Trim.Replace("'", "''"), n2.Text.Trim.Replace("'", "''")) = 0 Then
                                    AAP_Functions.InsertCensusDataImport(fldact)
                                Else
                                    AAP_Functions.UpdateCensusDataImport(fldact)
                                End If

                                ' insert/update to censusdata
                                If AAP_Functions.ExistJobGroupCodeHistory(DBJobGroup.Trim.Replace("'", "''"), n2.Text.Trim.Replace("'", "''")) = 0 Then
                                    AAP_Functions.InsertCensusDataHistory(fldact)
                                Else
                                    AAP_Functions.UpdateCensusDataHistory(fldact, True)
                                End If
                            End If
                        End If
                    Next

                    ' Steps even for nodes with nothing checked, so the bar reaches its maximum at
                    ' the end.
                    Me.Invoke(Sub() frmImportProg.pbImportProgress.PerformStep())
                Next
            Next

            Me.Invoke(Sub() MsgBox("The import process has completed successfully"))
            Me.Invoke(Sub() frmImportProg.Close())
        Catch ex As InvalidCastException
            log.Error("", ex)
            Me.Invoke(Sub() MsgBox("There is an error in the Excel data file. Please fix it and re-import the data."))
            Me.Invoke(Sub() frmImportProg.Close())
        Catch ex As Exception
            log.Error("", ex)
            Me.Invoke(Sub() MsgBox(ex.Message, , "Exception"))
            Me.Invoke(Sub() frmImportProg.Close())
        End Try

        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = True

        log.Debug(">>")
    End Sub

    ''' <summary>
    ''' Worker-thread import from the database. For each target entry and each checked area, it
    ''' reads the import-table row for the source job group and area and splits the 27 fieldsImp
    ''' columns into three rows of nine. It writes those rows under the target's census id, then
    ''' writes the combined row to the history table only.
    ''' </summary>
    Private Sub ImportCensusData()
        log.Debug(">>")

        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        Dim jobIdx As Integer
        Dim maxcen As Integer
        Dim fld() As String
        Dim fldact() As String
        Dim CensusId As Integer
        Dim Na As String
        Dim vtree_range As Integer
        Dim Cens_area_insert As Boolean
        Dim cc As Integer

        Try


            'assign the current row number to a local variable
            maxcen = AAP_Functions.GetMaxCensusID() + 1

            ReDim fld(11)
            ReDim fldact(29)

            Me.Invoke(Sub() frmImportProg.pbImportProgress.Minimum = 0)
            Me.Invoke(Sub() frmImportProg.pbImportProgress.Maximum = tvCensus.Nodes(0).Nodes.Count * lstDBJobGroups.Items.Count)
            Me.Invoke(Sub() frmImportProg.pbImportProgress.Step = 1)

            bImported = True

            Cens_area_insert = False
            'save values (Septmber 9,2010)

            For vtree_range = 0 To lstDBJobGroups.Items.Count - 1
                ' Here Na is the target job group from the list, whereas the import-table lookup
                ' uses the source node's text.
                Na = lstDBJobGroups.Items(vtree_range).ToString()

                For Each n1 As TreeNode In tvCensus.Nodes(0).Nodes
                    If frmImportProg.Stopped Then
                        Me.Invoke(Sub() MsgBox("The import process has been aborted"))
                        Me.Invoke(Sub() frmImportProg.Close())
                        Exit Sub
                    End If

                    For Each n2 As TreeNode In n1.Nodes


                        If (VirtualTree(vtree_range).subNodes(n1.Index).subNodes(n2.Index).bChecked) Then

                            CensusId = AAP_Functions.GetExistingCensusID(Na, n2.Text)
                            Cens_area_insert = False

                            If CensusId = -1 Then
                                ' not found, assign a new censusid and insert to db
                                If AAP_Functions.InsertCensusInfo(maxcen, Na.ToUpper, n2.Text, strCensusSource, True) Then
                                    CensusId = maxcen
                                    maxcen = maxcen + 1
                                    Cens_area_insert = True
                                End If
                            End If

                            fld(10) = 0
                            Dim reader As OleDbDataReader
                            reader = AAP_Functions.JobGroupCodeimport(n1.Text.Trim.Replace("'", "''"), n2.Text.Trim.Replace("'", "''"))
                            cc = 0
                            reader.Read()

                            ' fldact(1..27) receives the columns in fieldsImp order, so the Sex1,
                            ' Sex2 and Sex3 values sit at 1, 10 and 19.
                            For jobIdx = 1 To 27
                                fldact(jobIdx) = reader(fieldsImp(jobIdx))
                            Next
                            reader.Close()

                            For cc = 0 To 2
                                For jobIdx = 1 To 9
                                    ' For example, cc=1 copies fldact(10..18), that is Sex2 to
                                    ' Other2, into fld(1..9), so fld(1) carries the Sex value.
                                    fld(jobIdx) = fldact(9 * cc + jobIdx)
                                Next

                                'inserting data in [census_area_table]
                                If Cens_area_insert Then
                                    'generate the Censusid
                                    fld(0) = CensusId
                                    Call AAP_Functions.InsertCensusData(fld)
                                Else
                                    fld(0) = CensusId
                                    Call AAP_Functions.UpdateCensusData(fld, True)
                                End If
                            Next

                            ' Written only after the three fld rows are built, so the labels
                            ' replace the Sex values in fldact alone.
                            fldact(0) = Na.Trim.Replace("'", "''")
                            fldact(1) = "M"
                            fldact(10) = "F"
                            fldact(19) = "T"
                            fldact(28) = n2.Text.Trim.Replace("'", "''")

                            ' Slot 29 is never filled from the reader, so a slot that is still
                            ' Nothing becomes "0".
                            If fldact(29) Is vbNullString Then
                                fldact(29) = 0
                            End If

                            ' insert/update to censusdata
                            If AAP_Functions.ExistJobGroupCodeHistory(Na.Trim.Replace("'", "''"), n2.Text.Trim.Replace("'", "''")) = 0 Then
                                AAP_Functions.InsertCensusDataHistory(fldact)
                            Else
                                AAP_Functions.UpdateCensusDataHistory(fldact, True)
                            End If

                        End If

                    Next

                    Me.Invoke(Sub() frmImportProg.pbImportProgress.PerformStep())
                Next
            Next

            Me.Invoke(Sub() MsgBox("The import process has completed successfully"))
            Me.Invoke(Sub() frmImportProg.Close())
        Catch ex As Exception
            log.Error("", ex)
            Me.Invoke(Sub() MsgBox(ex.Message, , "Exception"))
            Me.Invoke(Sub() frmImportProg.Close())
        End Try

        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = True

        log.Debug(">>")
    End Sub

    ''' <summary>
    ''' Paints the newly selected target entry's VirtualTree state onto tvCensus. The root level
    ''' maps to bChecked, job groups to subNodes by index, and areas to
    ''' subNodes(job).subNodes(area). The AfterCheck handler is detached so the painting is not
    ''' saved back or cascaded.
    ''' </summary>
    Private Sub lstDBJobGroups_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDBJobGroups.SelectedIndexChanged
        log.Debug(">>")
        RemoveHandler tvCensus.AfterCheck, AddressOf Me.tvCensus_AfterCheck
        Dim i As Integer
        i = lstDBJobGroups.SelectedIndex
        For Each n1 As TreeNode In tvCensus.Nodes
            n1.Checked = VirtualTree(lstDBJobGroups.SelectedIndex).bChecked
            For Each n2 As TreeNode In n1.Nodes
                n2.Checked = VirtualTree(lstDBJobGroups.SelectedIndex).subNodes(n2.Index).bChecked
                If (n2.Checked) Then
                    ' Scrolls so that each checked job group is in view.
                    n2.EnsureVisible()
                End If
                For Each n3 As TreeNode In n2.Nodes
                    n3.Checked = VirtualTree(lstDBJobGroups.SelectedIndex).subNodes(n2.Index).subNodes(n3.Index).bChecked
                Next
            Next
        Next
        AddHandler tvCensus.AfterCheck, AddressOf Me.tvCensus_AfterCheck

        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Switches the source. Turning the radio button off rebuilds from the database. Turning it on
    ''' reloads the last file shown in the label, and the label text "..." leaves the tree empty.
    ''' </summary>
    Private Sub RadioButtonFromFile_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonFromFile.CheckedChanged
        log.Debug(">>")

        If RadioButtonFromFile.Checked = False Then
            pictureBoxBrowse.Enabled = False
            Call init()
        Else
            pictureBoxBrowse.Enabled = True
            If lblSourcePath.Text <> "..." Then
                Call initBr(lblSourcePath.Text)
            Else
                tvCensus.Nodes.Clear()
            End If
        End If

        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Releases the workbook connection, if one was opened.
    ''' </summary>
    Private Sub frmImportCensus_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        log.Debug(">>")
        If Not oConn Is Nothing Then
            oConn.Close()
        End If
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Cascades a check down to the child nodes, and each child's change raises this handler again,
    ''' so the cascade reaches the areas. Each change is saved into the selected entry's VirtualTree
    ''' slice at the node's level, chosen by how many parents the node has.
    ''' </summary>
    Private Sub tvCensus_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        log.Debug(">>")
        Dim n As TreeNode

        For Each n In e.Node.Nodes
            n.Checked = e.Node.Checked
        Next
        If e.Node.Parent Is Nothing Then
            VirtualTree(lstDBJobGroups.SelectedIndex).bChecked = e.Node.Checked
        ElseIf e.Node.Parent.Parent Is Nothing Then
            VirtualTree(lstDBJobGroups.SelectedIndex).subNodes(e.Node.Index).bChecked = e.Node.Checked
        Else
            VirtualTree(lstDBJobGroups.SelectedIndex).subNodes(e.Node.Parent.Index).subNodes(e.Node.Index).bChecked = e.Node.Checked
        End If

        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Only user clicks are validated; changes made in code arrive as TreeViewAction.Unknown and
    ''' pass. The user cannot check the root. A job group or area is refused while another job
    ''' group, or any area under another job group, is checked, so each target entry maps to at most
    ''' one source job group.
    ''' </summary>
    Private Sub tvCensus_BeforeCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvCensus.BeforeCheck
        log.Debug(">>")
        If e.Action <> TreeViewAction.Unknown Then
            If e.Node.Parent Is Nothing Then
                e.Cancel = True
                Exit Sub
            ElseIf e.Node.Parent.Parent Is Nothing Then
                ' For example, with 1A checked, clicking 2B is cancelled until 1A and all its
                ' areas are unchecked.
                For Each n As TreeNode In e.Node.Parent.Nodes
                    If n.Checked And n.Text <> e.Node.Text Then
                        MsgBox("Sorry, in order for you to select geographic areas for a job group, you must first click on the job group code in the first column.")
                        e.Cancel = True
                        Exit Sub
                    End If
                    For Each p As TreeNode In n.Nodes
                        If p.Checked And n.Text <> e.Node.Text Then
                            MsgBox("Sorry, in order for you to select geographic areas for a job group, you must first click on the job group code in the first column.")
                            e.Cancel = True
                            Exit Sub
                        End If
                    Next
                Next
            ElseIf e.Node.Parent.Parent.Parent Is Nothing Then
                ' Area level: the siblings of the area's parent job group are scanned so that
                ' checks stay under a single job group.
                For Each p As TreeNode In e.Node.Parent.Parent.Nodes
                    If p.Checked And p.Text <> e.Node.Parent.Text Then
                        MsgBox("Sorry, in order for you to select geographic areas for a job group, you must first click on the job group code in the first column.")
                        e.Cancel = True
                        Exit Sub
                    End If
                    For Each q As TreeNode In p.Nodes
                        If q.Checked And q.Parent.Text <> e.Node.Parent.Text Then
                            MsgBox("Sorry, in order for you to select geographic areas for a job group, you must first click on the job group code in the first column.")
                            e.Cancel = True
                            Exit Sub
                        End If
                    Next
                Next
            End If
        End If

        log.Debug("<<")
    End Sub

    Private Sub pictureBoxBrowse_Click(sender As Object, e As EventArgs) Handles pictureBoxBrowse.Click
        log.Debug(">>")

        Try
            Dim Filepath As String
            Dim Openfiledialog1 As New OpenFileDialog()
            ' The user picks an .xls or .xlsx file, or any file through the "All files" option.
            ' initBr decides which reader handles it.
            Openfiledialog1.Filter = "Microsoft Excel files (*.xls;*.xlsx)|*.xls;*.xlsx|All files (*.*)|*.*"
            If Openfiledialog1.ShowDialog() = DialogResult.OK Then
                Filepath = (Openfiledialog1.FileName)
            Else
                Exit Sub
            End If

            ' check for a valid file
            If Not File.Exists(Filepath) Then
                MsgBox("File does not exist")
                Return
            End If

            ' initBr reports its own load errors. This handler catches only failures of the dialog
            ' itself.
            initBr(Filepath)
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message)
        End Try

        log.Debug("<<")
    End Sub

    Private Sub pictureBoxClose_Click(sender As Object, e As EventArgs) Handles pictureBoxClose.Click
        log.Debug(">>")
        Me.Close()
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Starts the import chosen by the radio button on a new thread. The dialog is shown modally,
    ''' so this handler waits until the worker closes it. frmImportProg is created before the thread
    ''' starts because the worker uses it straight away.
    ''' </summary>
    Private Sub pictureBoxImport_Click(sender As Object, e As EventArgs) Handles pictureBoxImport.Click
        log.Debug(">>")

        Try
            If RadioButtonFromFile.Checked = False Then
                frmImportProg = New frmImportProgress1
                Dim t = New Threading.Thread(AddressOf ImportCensusData)
                t.Start()
                frmImportProg.ShowDialog()
                frmImportProg.Dispose()
                frmImportProg = Nothing
            Else
                If isExcelDataReader = False Then
                    ' On the OLE DB path, the import does not start until a file has been opened
                    ' and its census sheet loaded.
                    If dtSource Is Nothing Or objCmdSelect Is Nothing Or objAdapter1 Is Nothing Or strSourceTableName = "" Then
                        Exit Sub
                    End If
                End If

                frmImportProg = New frmImportProgress1
                Dim t = New Threading.Thread(AddressOf ImportCensusDataFile)
                t.Start()
                frmImportProg.ShowDialog()
                ' Disposed once ShowDialog returns, after the worker has closed the dialog.
                frmImportProg.Dispose()
                frmImportProg = Nothing
            End If
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message)
        End Try

        log.Debug("<<")
    End Sub

End Class
