' Shows a per-job-group summary of an employee dataset supplied by the caller, before an import is
' confirmed. On load it builds an empty grid table with six string columns. For each distinct job
' group code read through AAP_Functions, it counts rows in the first table of the supplied dataset
' by gender and race and adds one summary row. Closing the form by either button reruns the Load
' handler of the impact-analysis form two owners up and closes the direct owner, so the form must
' be shown with that owner chain in place.
Imports System.ComponentModel
Imports Jet.OleDb
Imports log4net

Public Class Frm_Preview_Import_Promotion
    Inherits EVRAZO.MDIChild

    ''' <summary>
    ''' After the second constructor this refers to the caller's DataSet object itself, so
    ''' btn_Close_Click clearing it also empties the dataset the caller holds.
    ''' </summary>
    Private ChangedDS As DataSet = New DataSet
    Dim Dtr As Jet.OleDb.OleDbDataReader
    Private AAPFunctions As FUNCTIONS.AAP_Functions = New FUNCTIONS.AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    Dim Drow() As DataRow
    Dim InsertRow As DataRow
    ''' <summary>
    ''' Per-code counters, overwritten on every pass of the Load loop.
    ''' </summary>
    Dim TotalEmployee, TotalFemale, TotalMale, TotalMinority, TotalNonMinority As Integer
    Dim JobCode As String
    Dim Dtable As DataTable = New DataTable
    Dim TempDS As DataSet = New DataSet
    Private log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal CDataSet As System.Data.DataSet)
        ' Load reads Tables(0) with JobGroupCode, Gender and Race columns, so the dataset passed
        ' here must already contain that first table.
        ChangedDS = CDataSet
        InitializeComponent()
    End Sub

    Private Sub Frm_Preview_Import_Promotion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")

        Create_Table()

        Dtr = AAPFunctions.distinct_empjobgroupcode

        Do While Dtr.Read
            JobCode = Dtr("JCode")

            ' Each Select counts rows for the current code. Example: rows M/W, F/B and F/X give
            ' total 3, male 1, female 2, non-minority 1 and minority 1. Races other than W, B, A,
            ' N and H fall in neither race count, and genders other than M and F fall in neither
            ' gender count.
            Drow = ChangedDS.Tables(0).Select("JobGroupCode='" & JobCode & "'", "")
            TotalEmployee = Drow.Length

            Drow = ChangedDS.Tables(0).Select("JobGroupCode='" & JobCode & "' And Gender='M'", "")
            TotalMale = Drow.Length

            Drow = ChangedDS.Tables(0).Select("JobGroupCode='" & JobCode & "' And Gender='F'", "")
            TotalFemale = Drow.Length

            Drow = ChangedDS.Tables(0).Select("JobGroupCode='" & JobCode & "' And Race ='W'", "")
            TotalNonMinority = Drow.Length

            Drow = ChangedDS.Tables(0).Select("JobGroupCode='" & JobCode & "' And Race in ('B','A','N','H')", "")
            TotalMinority = Drow.Length

            ' The integer counts are stored as text, because every column was created as
            ' System.String.
            InsertRow = Dtable.NewRow

            InsertRow("JobGroupCode") = JobCode
            InsertRow("TotalEmployee") = TotalEmployee
            InsertRow("TotalMinority") = TotalMinority
            InsertRow("TotalNonMinority") = TotalNonMinority
            InsertRow("TotalMale") = TotalMale
            InsertRow("TotalFemale") = TotalFemale
            Dtable.Rows.Add(InsertRow)
        Loop

        If Dtr.IsClosed = False Then
            Dtr.Close()
        End If

        DataGrid1.DataSource = Dtable
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Codes are prepended, so reading A then B gives 'B','A', and no rows gives ''.
    ''' </summary>
    Public Function JobGroupCodeString() As String
        log.Debug(">>")
        Dtr = AAPFunctions.distinct_empjobgroupcode

        Do While Dtr.Read
            ' The function's own return variable starts as Nothing, which VB compares equal to "",
            ' so the first code is taken with no separator.
            If JobGroupCodeString = "" Then
                JobGroupCodeString = Dtr("JCode")
            Else
                JobGroupCodeString = Dtr("JCode") & "','" & JobGroupCodeString
            End If
        Loop

        ' The loop only inserts ',' between codes, so these outer quotes complete the first and
        ' last items.
        JobGroupCodeString = "'" + JobGroupCodeString + "'"

        If Dtr.IsClosed = False Then
            Dtr.Close()
        End If
        log.Debug("<<")
    End Function

    Public Sub Create_Table()
        log.Debug(">>")

        Dim Col1, col2, col3, Col4, Col5, col6 As DataColumn

        ' Clearing first lets a repeat call rebuild the same six columns; adding a duplicate
        ' column name to a DataTable would throw.
        Dtable.Columns.Clear()

        Col1 = New DataColumn("JobGroupCode")
        Col1.DataType = Type.GetType("System.String")
        Dtable.Columns.Add(Col1)

        col2 = New DataColumn("TotalEmployee")
        col2.DataType = Type.GetType("System.String")
        Dtable.Columns.Add(col2)

        Col3 = New DataColumn("TotalMale")
        Col3.DataType = Type.GetType("System.String")
        Dtable.Columns.Add(Col3)

        Col4 = New DataColumn("TotalFemale")
        Col4.DataType = Type.GetType("System.String")
        Dtable.Columns.Add(Col4)

        Col5 = New DataColumn("TotalMinority")
        Col5.DataType = Type.GetType("System.String")
        Dtable.Columns.Add(Col5)

        Col6 = New DataColumn("TotalNonMinority")
        Col6.DataType = Type.GetType("System.String")
        Dtable.Columns.Add(Col6)

        log.Debug("<<")
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        log.Debug(">>")
        ' Unlike Import, this empties both the shared dataset and the grid table before closing.
        ChangedDS.Clear()
        Dtable.Clear()
        Me.Close()
        log.Debug("<<")
    End Sub

    Private Sub btn_Import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Import.Click
        log.Debug(">>")
        Me.Close()
        log.Debug("<<")
    End Sub

    Private Sub Frm_Preview_Import_Promotion_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        log.Debug(">>")
        ' Owner.Owner must be a Frm_ImpactAnalysisPromotion. Its Load handler is called directly
        ' to refresh it, and then the intermediate owner form is closed.
        CType(Me.Owner.Owner, EVRAZO.Frm_ImpactAnalysisPromotion).Frm_ImpactAnalysisPromotion_Load(sender, e)
        Me.Owner.Close()
        log.Debug(">>")
    End Sub
End Class
