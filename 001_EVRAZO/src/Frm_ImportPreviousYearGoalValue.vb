' Lets the user pick job group codes from a prior-year database, view each code's female and
' minority placement goals, and pass the chosen rows to Frm_PriorYearAnalysis. On load, the grid
' style is set and the list is filled. LoadJobGroupsList builds a quoted code list through
' AAPFunctions, and Get_JobGroupCode_PreviousAAP looks up those codes in the database at AAP_PATH
' and loads the goals summary into ds. Each check change rebuilds Dt from ds, and the import
' button hands Dt to the analysis form.
Imports Jet.OleDb

Imports EVRAZO.FUNCTIONS

Imports log4net

Public Class Frm_ImportPreviousYearGoalValue

#Region "<<<VARIABLE DECLARATION>>>"

    Dim AAP_PATH As String
    ''' <summary>
    ''' Built at construction from Frm_MDI's period and database location, so it reads from that
    ''' database, while AAP_PATH names the one queried in Get_JobGroupCode_PreviousAAP.
    ''' </summary>
    Dim AAPFunctions As New AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)

    ''' <summary>
    ''' Shared by LoadJobGroupsList and Get_JobGroupCode_PreviousAAP, and each closes it before the
    ''' other reuses it.
    ''' </summary>
    Dim DTR As OleDbDataReader
    ''' <summary>
    ''' The table name "temptable" is what Grid_Table_Style uses as MappingName, so the grid applies
    ''' that style when Dt is bound.
    ''' </summary>
    Dim Dt As New DataTable("temptable")

    Dim Item_Dtr As OleDbDataReader
    Dim dr As DataRow
    ''' <summary>
    ''' Filled with the placement goals summary in Get_JobGroupCode_PreviousAAP; ItemCheck checks it
    ''' for Nothing and for having a table before reading it.
    ''' </summary>
    Dim ds As DataSet

    Dim log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

#Region "<<<FORM Constructor>>>"

    ''' <summary>
    ''' With this constructor AAP_PATH stays Nothing, and that value is what LoadJobGroupsList
    ''' passes on as the database path.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Public Sub New(ByVal AAPPATH As String)

        AAP_PATH = AAPPATH

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

    End Sub

#End Region

#End Region

#Region "<<<FORM LOAD>>>"

    Private Sub Frm_ImportPreviousYearGoalValue_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles MyBase.Load

        log4net.Config.XmlConfigurator.Configure()

        log.Debug(">>")

        ' Grid_Table_Style only needs Dt's name, which is set when the field is created, so it can
        ' run before Create_Table adds the columns.
        Grid_Table_Style()
        LoadJobGroupsList()

        Create_Table()

        log.Debug("<<")

    End Sub

#End Region

#Region "<<<METHODS>>>"

#Region "<<<GET AAP GOALS'S FROM PREVIOUS AAP (for the particular Goal designer)>>>"

    Sub Get_JobGroupCode_PreviousAAP(ByVal SelectedJCode As String, ByVal PATH As String)

        log.Debug(">>")
        Dim RptPlcGoalSummary As REPORTS.ReportPlacementGoalsSummary = _
            New REPORTS.ReportPlacementGoalsSummary(Frm_MDI.Period_id, PATH)
        ' The summary uses the current period id but the database at PATH, and its first table is
        ' what ItemCheck searches by JobGroup.
        ds = RptPlcGoalSummary.GeneratePlacementGoalsSummary()

        Dim cn As New EVRAZO_CONNECTION.DB_CONNECTION(PATH)

        ' SelectedJCode is spliced in as a ready-made list of quoted literals, so the caller must
        ' escape quotes, as LoadJobGroupsList does.
        cn.command_text("SELECT Distinct(Emp_JobGroupCode) AS JCODE FROM tblEmployee WHERE Emp_JobGroupCode IN (" & _
                        SelectedJCode & ")", True)

        DTR = cn.execute_data_reader

        ' BeginUpdate and EndUpdate stop the list repainting for each added item.
        lst_jobGroupCode.BeginUpdate()
        lst_jobGroupCode.Items.Clear()

        While DTR.Read

            lst_jobGroupCode.Items.Add(DTR.Item("JCODE"))

        End While

        lst_jobGroupCode.EndUpdate()

        If Not (DTR.IsClosed) Then DTR.Close()

        log.Debug("<<")

    End Sub

#End Region

    Sub LoadJobGroupsList()

        log.Debug(">>")

        Dim JCodes As String

        DTR = AAPFunctions.distinct_empjobgroupcode
        While DTR.Read
            ' Each code is prepended, with embedded apostrophes doubled for SQL. For example,
            ' reading A then B gives "A','" and then "B','A','".
            JCodes = DTR.Item("JCode").ToString.Replace("'", "''") & "','" & JCodes
        End While

        ' Wrapping the example gives 'B','A','' with a trailing empty literal; with no rows the
        ' result is just ''.
        JCodes = "'" & JCodes & "'"

        If Not (DTR.IsClosed) Then DTR.Close()

        Get_JobGroupCode_PreviousAAP(JCodes, AAP_PATH)

        log.Debug("<<")

    End Sub

    Sub Create_Table()

        log.Debug(">>")

        Dim dc As DataColumn

        Dt.Columns.Clear()

        dc = New DataColumn("JobGroupCode")
        dc.DataType = System.Type.GetType("System.String")
        Dt.Columns.Add(dc)

        dc = New DataColumn("PlacementGoalFemale")
        dc.DataType = System.Type.GetType("System.String")
        Dt.Columns.Add(dc)

        dc = New DataColumn("PlacementGoalMinority")
        dc.DataType = System.Type.GetType("System.String")
        Dt.Columns.Add(dc)

        log.Debug("<<")

    End Sub

    Sub Grid_Table_Style()

        log.Debug(">>")

        Dim gts As DataGridTableStyle = New DataGridTableStyle()
        Dim gc As DataGridTextBoxColumn

        ' Clearing first keeps repeated calls from stacking several styles on the grid.
        Grd_PriorData.TableStyles.Clear()
        gts.GridColumnStyles.Clear()

        gts.AlternatingBackColor = Color.White
        gts.BackColor = Color.White
        gts.GridLineColor = Color.Blue

        gts.ColumnHeadersVisible = True
        gts.DataGrid = Grd_PriorData
        gts.GridLineStyle = DataGridLineStyle.Solid
        gts.ReadOnly = True
        gts.RowHeadersVisible = False

        gts.AllowSorting = False

        gts.SelectionBackColor = Color.LightPink
        gts.SelectionForeColor = Color.DarkRed

        ' Label it with the DataTable name so the DataGrid can figure
        ' out which TableStyle to use.
        gts.MappingName = Dt.TableName

        gc = New DataGridTextBoxColumn()
        gc = New DataGridTextBoxColumn()
        gc.MappingName = "JobGroupCode"
        gc.HeaderText = "JobCode"
        gc.Width = 80
        gts.GridColumnStyles.Add(gc)

        gc = New DataGridTextBoxColumn()
        gc.MappingName = "PlacementGoalFemale"
        gc.HeaderText = "FemPlacGoal"
        gc.Width = 80
        gts.GridColumnStyles.Add(gc)

        gc = New DataGridTextBoxColumn()
        gc.MappingName = "PlacementGoalMinority"
        gc.HeaderText = "MinPlacGoal"
        gc.Width = 80
        gts.GridColumnStyles.Add(gc)

        Grd_PriorData.TableStyles.Add(gts)

        log.Debug("<<")

    End Sub

#End Region

#Region "<<<SELECTED JOB CODE EVENTS>>>"

    Private Sub lst_jobGroupCode_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) _
        Handles lst_jobGroupCode.ItemCheck

        log.Debug(">>")

        Dim k As Integer
        Dim isChecked As Boolean

        ' The table is rebuilt from scratch on every check change rather than patched.
        Dt.Clear()

        For k = 0 To lst_jobGroupCode.Items.Count - 1

            ' ItemCheck fires before the item's state changes, so the changing item's state comes
            ' from e.NewValue and the others come from GetItemChecked.
            If k = e.Index Then
                ' Converting the CheckState to Boolean makes both Checked and Indeterminate True.
                isChecked = e.NewValue
            Else
                isChecked = lst_jobGroupCode.GetItemChecked(k)
            End If

            If isChecked = True Then

                If Not (ds Is Nothing) Then

                    If ds.Tables.Count > 0 Then

                        ' Select works as a quick existence test. The loop below then matches
                        ' trimmed values case-insensitively, so a row is added only when both
                        ' tests pass.
                        If ds.Tables(0).Select("[JobGroup] = '" & lst_jobGroupCode.Items(k).ToString.Replace("'", "''") & "'").Length > 0 Then

                            For Each dr_goals As DataRow In ds.Tables(0).Rows

                                Dim Equal As Integer

                                Equal = System.String.Compare(dr_goals.Item("JobGroup").ToString.Trim, _
                                                               lst_jobGroupCode.Items(k).ToString, True)

                                If Equal = 0 Then

                                    dr = Dt.NewRow()
                                    dr("JobGroupCode") = lst_jobGroupCode.Items(k).ToString
                                    dr("PlacementGoalFemale") = dr_goals.Item("PlacementGoalFemale")
                                    dr("PlacementGoalMinority") = dr_goals.Item("PlacementGoalMinority")
                                    Dt.Rows.Add(dr)

                                    ' Only the first matching goals row is kept for each code.
                                    Exit For

                                End If

                            Next

                        End If

                    End If

                End If

            End If

        Next

        Grd_PriorData.DataSource = Dt

        log.Debug("<<")

    End Sub

#End Region

#Region "<<<SELECT ALL JOB GROUP CODES>>>"

    Private Sub CheckBoxSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles CheckBoxSelectAll.CheckedChanged

        log.Debug(">>")

        Dim i As Integer
        For i = 0 To lst_jobGroupCode.Items.Count - 1

            ' Each SetItemChecked raises ItemCheck, so Dt is rebuilt once for every item in the
            ' list.
            lst_jobGroupCode.SetItemChecked(i, CheckBoxSelectAll.Checked)
        Next

        log.Debug("<<")

    End Sub

#End Region

#Region "<<<CONTROL BOX>>>"

    Private Sub pictureBoxImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles pictureBoxImport.Click

        log.Debug(">>")

        ' The new form gets the same MDI parent before this form closes, so it opens inside the
        ' same window.
        Dim FrmPriorYearAnalysis As New Frm_PriorYearAnalysis(Dt)
        FrmPriorYearAnalysis.MdiParent = Me.MdiParent
        Me.Close()
        FrmPriorYearAnalysis.Show()

        log.Debug("<<")

    End Sub

    Private Sub pictureBoxClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles pictureBoxClose.Click

        log.Debug(">>")

        ' Closing without importing still opens the analysis form, just without the table.
        Dim FrmPriorYearAnalysis As New Frm_PriorYearAnalysis
        FrmPriorYearAnalysis.MdiParent = Me.MdiParent
        Me.Close()
        FrmPriorYearAnalysis.Show()

        log.Debug("<<")

    End Sub

#End Region

End Class
