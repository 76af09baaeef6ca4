' Lets the user pick an .xls file, lists its worksheets, loads one sheet into a grid and maps
' three of its columns into a new three-column table for a preview form. Choosing a file fills the
' sheet list through an OLE DB schema query. Choosing a sheet enables Fill and clears the mapping
' lists, and Fill then loads the sheet and offers every column name in each list. Next requires
' all three mappings, rebuilds ChangedDS from ImportedExcelDs and passes it to the preview form
' picked by FrmParent, which also sets the window title on load.
Imports DevComponents.DotNetBar
Imports EVRAZO.FUNCTIONS
Imports Jet.OleDb
Imports System.Runtime.InteropServices
Imports log4net

' 08-12-2008
''' <summary>
''' Import screen: loads one sheet of an .xls file, lets the user map job group, gender and race
''' columns, then hands a three-column DataSet to the preview form chosen by FrmParent.
''' </summary>
Public Class Frm_Import_Promotion
    Inherits MDIChild
    ''' <summary>
    ''' Full path taken from the file dialog, read later by the Fill step to load the selected
    ''' sheet.
    ''' </summary>
    Dim FileName As String
    ''' <summary>
    ''' Sheet data as loaded by Fill; only its first table is used, and its column names are what
    ''' the mapping combo boxes hold.
    ''' </summary>
    Dim ImportedExcelDs As New DataSet
    '14062010
    Dim FrmParent As String
    ''' <summary>
    ''' Rebuilt from scratch by Create_Changed_DS on each Next click and handed to the preview form.
    ''' </summary>
    Dim ChangedDS As New DataSet '23-12-2008
    Dim AAP_ExcelConv As New AAP_EXCEL
    ''' <summary>
    ''' Replaced by Create_Table before each use, since a DataTable already added to one DataSet
    ''' cannot be added to another.
    ''' </summary>
    Dim DTable As New DataTable("TempTable")

    Private log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    Public Sub New()
        InitializeComponent()
    End Sub
    '14062010
    Public Sub New(ByVal Frm_Parent As String)
        ' Compared against exact form names in the Load and Next handlers; with the parameterless
        ' constructor it stays Nothing, so no title is set and Next opens no preview.
        FrmParent = Frm_Parent
        InitializeComponent()
    End Sub

    Private Sub btn_Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Browse.Click
        ' The chosen file is handled in the FileOk event, which fires only when the user confirms
        ' a file.
        OpenFileDialog1.ShowDialog()
    End Sub

    Private Sub OpenFileDialog1_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        log.Debug(">>")
        With OpenFileDialog1
            FileName = .FileName
        End With

        'check if it is a valid excel file and whether excel is installed or not
        Dim Str() As String = Split(FileName, ".")
        Dim Loc As Int16 = Str.Length
        ' The extension is the text after the last dot, so "a.b.xls" gives "xls". The comparison
        ' ignores case, so "FILE.XLS" is accepted, and a name with no dot is rejected.
        Dim Ext As String = Str(Loc - 1)
        If Not String.Equals(Ext, "xls", StringComparison.OrdinalIgnoreCase) Then
            MsgBox("Please select Microsoft excel (*.xls) file.")
            lbl_FilePath.Text = ""
            Return
        End If
        lbl_FilePath.Text = FileName

        With OpenFileDialog1
            ' A COMException, or a message matching either of two fixed texts, is reported as a
            ' missing Office install; any other failure empties the sheet list so no sheet names
            ' remain from an earlier file.
            Try
                GetSheetName(FileName)
            Catch ex As COMException
                log.Error("", ex)
                MsgBox("EvraZo requires MS-OFFICE2000 or a higher version.", MsgBoxStyle.Information, "EVRAZO")
                Exit Sub
            Catch ex As Exception
                log.Error("", ex)
                If ex.Message.ToString = "COM object with CLSID {00024500-0000-0000-C000-000000000046} is either not valid or not registered." Then
                    MsgBox("EvraZo requires MS-OFFICE2000 or a higher version.", MsgBoxStyle.Information, "EVRAZO")
                    Exit Sub
                ElseIf ex.Message.ToString = "QueryInterface for interface Excel._Application failed." Then
                    MsgBox("EvraZo requires MS-OFFICE2000 or a higher version.", MsgBoxStyle.Information, "EVRAZO")
                    Exit Sub
                Else
                    Combo_SheetName.Items.Clear()
                    MsgBox("Unable to read the selected excel file." & vbCrLf & ex.Message, MsgBoxStyle.Information, "EVRAZO")
                End If
            End Try
        End With
        log.Debug("<<")
    End Sub

    Private Sub GetSheetName(ByRef strFileName As Object)
        log.Debug(">>")
        Dim strCnn As String
        Dim objCnn As OleDbConnection
        Dim objDA As OleDbDataAdapter
        Dim objCmd As OleDbCommand
        Dim objDT As DataTable
        Dim objDataRow As DataRow
        Dim strSheetName As String
        ' A blank path or a missing file does nothing, leaving the current sheet list as it was.
        If strFileName <> "" AndAlso System.IO.File.Exists(strFileName) Then

            ' Hdr=No makes the first sheet row data rather than headers, and IMEX=1 has Jet read
            ' mixed-type columns as text.
            strCnn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strFileName

            strCnn &= ";Extended Properties=""Excel 8.0;Hdr=No;IMEX=1;"";Persist Security Info=False"

            objDA = New OleDbDataAdapter
            objCmd = New OleDbCommand

            If strCnn <> vbNullString Then
                If objCnn Is Nothing Then
                    objCnn = New OleDbConnection
                Else
                    objCnn.Close()
                End If
                objCnn.ConnectionString = strCnn
                If objDA Is Nothing Then
                    objDA = New OleDbDataAdapter
                End If
                objCnn.Open()
            End If

            ' The restriction array keeps only schema rows whose TABLE_TYPE is TABLE; Jet reports
            ' each worksheet this way, as a name ending in a dollar sign.
            objDT = objCnn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})

            Combo_SheetName.Items.Clear()
            For Each objDataRow In objDT.Rows
                strSheetName = CStr(objDataRow("TABLE_NAME"))
                ' Quotes and dollar signs are stripped from both ends, so 'My Sheet$' becomes My
                ' Sheet, the plain name later passed to the importer.
                strSheetName = strSheetName.Trim("'$".ToCharArray)
                Combo_SheetName.Items.Add(strSheetName)
            Next

            objCnn.Close()

        End If
        log.Debug(">>")
    End Sub
    Private Sub btn_Fill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Fill.Click
        log.Debug(">>")
        Dim theExcelconverter As New AAP_EXCEL
        Try
            Dim FirstCell As String '07022011
            ' The first cell is found with the shared converter while the sheet itself is loaded
            ' through a new one; both get the same file name.
            FirstCell = AAP_ExcelConv.ReturnFirstCell(FileName)
            ImportedExcelDs = theExcelconverter.Import_ExcelFor_Promotion(FileName, CStr(Combo_SheetName.SelectedItem), FirstCell)
            If ImportedExcelDs.Tables.Count <> 0 Then
                DataGrid1.DataSource = ImportedExcelDs.Tables(0)
            Else
                MsgBox("No record found in excel file.", MsgBoxStyle.Information, "EVRAZO")
                Exit Sub
            End If

            Dim i As Integer
            Combo_JobGroupCode.BeginUpdate()
            Combo_Race.BeginUpdate()
            Combo_Gender.BeginUpdate()

            ' Each column name is inserted at the same index in all three lists, so the lists stay
            ' parallel to the table's columns; a three-column table gives each list the same three
            ' names in table order.
            Do Until i = ImportedExcelDs.Tables(0).Columns.Count
                Combo_JobGroupCode.Items.Insert(i, ImportedExcelDs.Tables(0).Columns(i).ColumnName)
                Combo_Race.Items.Insert(i, ImportedExcelDs.Tables(0).Columns(i).ColumnName)
                Combo_Gender.Items.Insert(i, ImportedExcelDs.Tables(0).Columns(i).ColumnName)
                i = i + 1
            Loop
            Combo_JobGroupCode.EndUpdate()
            Combo_Race.EndUpdate()
            Combo_Gender.EndUpdate()

            ' Fill stays disabled until another sheet is selected, which also clears the lists;
            ' without that clearing a second Fill would add the names again.
            btn_Fill.Enabled = False
        Catch ex As Exception
            log.Error("", ex)
            MsgBox("Unable to read the selected sheet." & vbCrLf & ex.Message, MsgBoxStyle.Information, "EVRAZO")
        End Try
        log.Debug("<<")
    End Sub

    Private Sub Combo_SheetName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_SheetName.SelectedIndexChanged
        log.Debug(">>")
        ' Index -1 means the selection was cleared, for example by Items.Clear when a new file is
        ' read.
        If Combo_SheetName.SelectedIndex = -1 Then
            btn_Fill.Enabled = False
        Else
            btn_Fill.Enabled = True
            Combo_JobGroupCode.Items.Clear()
            Combo_Gender.Items.Clear()
            Combo_Race.Items.Clear()
        End If
        log.Debug("<<")
    End Sub
    Public Function Validate_Columns() As Boolean
        log.Debug(">>")
        ' All three mappings are required, but nothing stops one column from being chosen for two
        ' roles.
        If Combo_JobGroupCode.SelectedIndex = -1 Then
            Return False
        ElseIf Combo_Gender.SelectedIndex = -1 Then
            Return False
        ElseIf Combo_Race.SelectedIndex = -1 Then
            Return False
        End If
        log.Debug("<<")
        Return True
    End Function
    Private Sub btn_next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_next.Click
        log.Debug(">>")
        If Validate_Columns() = False Then
            MsgBox("First map the columns of the excel file.", MsgBoxStyle.Information, "EVRAZO")
            Exit Sub

        Else
            Create_Changed_DS()
            ' The branches mirror the titles set on load; the Frm_MDI.No_OF_Applicant flag decides
            ' between the applicant and external hire previews.
            If FrmParent = "Frm_ImpactAnalysisPromotion" Then
                Dim frmPreviewImportPromotion As New Frm_Preview_Import_Promotion(ChangedDS)
                frmPreviewImportPromotion.Owner = Me
                frmPreviewImportPromotion.ShowDialog()
                '23042010
            ElseIf FrmParent = "Frm_ImpactAnalysisTermination" Then
                Dim frmPreviewImportPromotion As New Frm_Preview_Import_Termination(ChangedDS)
                frmPreviewImportPromotion.Owner = Me
                frmPreviewImportPromotion.ShowDialog()
                '16052009
            ElseIf FrmParent = "Frm_AdvImpactAnalysisHiring" Then
                If Frm_MDI.No_OF_Applicant Then
                    Dim frmPreviewImportPromotion As New Frm_Preview_Import_Hiring(ChangedDS)
                    frmPreviewImportPromotion.Owner = Me
                    frmPreviewImportPromotion.ShowDialog()
                Else
                    Dim frmPreviewImportPromotion As New Frm_Preview_Import_ExtHiring(ChangedDS)
                    frmPreviewImportPromotion.Owner = Me
                    frmPreviewImportPromotion.ShowDialog()

                End If
            End If
        End If
        log.Debug("<<")
    End Sub
    Public Function Create_Changed_DS() As String
        log.Debug(">>")
        ChangedDS = New DataSet
        Dim i As Integer
        Dim Dr, DrCh As DataRow
        Dim JobGroupIndex, RaceIndex, GenderIndex As Integer

        ' Columns are found by the displayed name, which works because the lists were filled from
        ' these same column names.
        JobGroupIndex = ImportedExcelDs.Tables(0).Columns.IndexOf(Combo_JobGroupCode.SelectedItem)
        RaceIndex = ImportedExcelDs.Tables(0).Columns.IndexOf(Combo_Race.SelectedItem)
        GenderIndex = ImportedExcelDs.Tables(0).Columns.IndexOf(Combo_Gender.SelectedItem)

        Create_Table()
        ChangedDS.Tables.Add(DTable)

        ' Every source row yields one output row, blank ones included; a DBNull in the gender or
        ' race column leaves that field DBNull instead of copying it.
        Do Until i = ImportedExcelDs.Tables(0).Rows.Count
            Dr = ImportedExcelDs.Tables(0).Rows(i)
            DrCh = ChangedDS.Tables(0).NewRow
            ' JobGroupCode is copied without a null check, so a DBNull there stays DBNull in the
            ' output.
            DrCh("JobGroupCode") = Dr(JobGroupIndex)

            If Not IsDBNull(Dr(GenderIndex)) Then
                '22042010
                DrCh("Gender") = Dr(GenderIndex)
            End If
            If Not IsDBNull(Dr(RaceIndex)) Then
                ' Race is stored upper-case so that, for example, white and White both become
                ' WHITE.
                DrCh("Race") = Dr(RaceIndex).ToString.ToUpper
            End If
            ChangedDS.Tables(0).Rows.Add(DrCh)
            i = i + 1
        Loop
        log.Debug("<<")
        ' The result is always the same code; callers learn of failures only through exceptions.
        Return "SC00"
    End Function
    Public Sub Create_Table()
        log.Debug(">>")
        Dim Col As DataColumn
        Try
            ' A new table on each call, because the previous one is still owned by the earlier
            ' ChangedDS; the new table is unnamed, unlike the field's initial TempTable.
            DTable = New DataTable
            DTable.Columns.Clear()
            Col = New DataColumn("JobGroupCode")
            Col.DataType = Type.GetType("System.String")
            DTable.Columns.Add(Col)
            Col = New DataColumn("Race")
            Col.DataType = Type.GetType("System.String")
            DTable.Columns.Add(Col)
            Col = New DataColumn("Gender")
            Col.DataType = Type.GetType("System.String")
            DTable.Columns.Add(Col)
        Catch ex As Exception
            log.Error("", ex)
        End Try

        log.Debug("<<")
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    Private Sub Frm_Import_Promotion_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Disposing on close frees the form and its controls, so this instance cannot be shown
        ' again.
        Me.Dispose()
    End Sub

    Private Sub Frm_Import_Promotion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reconfigures log4net from the application config file each time the form loads.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        ' Titles follow the same FrmParent branches as the Next handler; an unmatched value keeps
        ' the designer title.
        If FrmParent = "Frm_ImpactAnalysisPromotion" Then
            Me.Text = "EVRAZO - Promotion Data"
            '18022010
        ElseIf FrmParent = "Frm_ImpactAnalysisTermination" Then
            Me.Text = "EVRAZO - Termination Data"
        ElseIf FrmParent = "Frm_AdvImpactAnalysisHiring" Then
            If Frm_MDI.No_OF_Applicant Then
                Me.Text = "EVRAZO - Applicant Data"
            Else
                Me.Text = "EVRAZO - Hire Data"
            End If
        End If
        log.Debug("<<")
    End Sub

    Private Sub Combo_JobGroupCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_JobGroupCode.SelectedIndexChanged

    End Sub
End Class
