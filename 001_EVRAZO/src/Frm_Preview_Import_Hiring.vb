' Previews an imported hiring dataset as one count row per job group. The load handler takes each
' distinct job group code from the AAP functions reader. It filters the first table of the dataset
' given to the constructor for that code and records totals for gender, unknown sex, minority,
' non-minority and unknown race. When the form closes, the summary is pushed into the step 7
' analysis form that owns this form's owner, that form reloads, and the intermediate owner form is
' closed.
Imports log4net.Config
Imports System.ComponentModel

Public Class Frm_Preview_Import_Hiring

    Dim ChangedDS As New DataSet
    ''' <summary>
    ''' Single reader field reused by Load and JobGroupCodeString; each call replaces it with a
    ''' fresh reader and closes it afterwards.
    ''' </summary>
    Dim Dtr As Jet.OleDb.OleDbDataReader
    Dim AAPFunctions As New FUNCTIONS.AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    Dim Drow() As DataRow
    Dim InsertRow As DataRow
    ''' <summary>
    ''' Counters reset by reassignment for every job group code, so no value carries over between
    ''' codes.
    ''' </summary>
    Dim TotalEmployee, TotalFemale, TotalMale, TotalMinority, TotalSexUnknown As Integer
    Dim TotalRaceUnknown, TotalNonMinority As Integer
    Dim JobCode As String
    Dim Dtable As New DataTable
    Dim TempDS As New DataSet
    Dim log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Replaces the default empty dataset; Load needs Tables(0) with JobGroupCode, Gender and Race
    ''' columns to exist.
    ''' </summary>
    Public Sub New(ByVal CDataSet As DataSet)
        MyBase.New()

        ChangedDS = CDataSet

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub Frm_Preview_Import_Promotion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        XmlConfigurator.Configure()
        log.Debug(">>")

        Create_Table()
        Dtr = AAPFunctions.distinct_empjobgroupcode
        While Dtr.Read()
            JobCode = Dtr.Item("JCode")
            ' For a code with 6 rows (2 M, 3 F, 1 null gender; 4 W, 1 H, 1 'X' race), the totals
            ' come out as employee 6, male 2, female 3, sex unknown 1, non-minority 4, minority 1
            ' and race unknown 1. The unknown filters take null or any value outside the listed
            ' codes, so every row lands in exactly one gender bucket and one race bucket.
            Drow = ChangedDS.Tables(0).Select("JobGroupCode='" & JobCode & "'")
            TotalEmployee = Drow.Length
            Drow = ChangedDS.Tables(0).Select("JobGroupCode='" & JobCode & "' And Gender='M'")
            TotalMale = Drow.Length
            Drow = ChangedDS.Tables(0).Select("JobGroupCode='" & JobCode & "' And Gender='F'")
            TotalFemale = Drow.Length
            Drow = ChangedDS.Tables(0).Select("JobGroupCode='" & JobCode & "' And Race ='W'")
            TotalNonMinority = Drow.Length
            Drow = ChangedDS.Tables(0).Select("JobGroupCode='" & JobCode & "' And Race in ('B','A','N','H')")
            TotalMinority = Drow.Length
            Drow = ChangedDS.Tables(0).Select("JobGroupCode='" & JobCode & "' And (Gender is null Or Gender not in('F','M'))")
            TotalSexUnknown = Drow.Length
            Drow = ChangedDS.Tables(0).Select("JobGroupCode='" & JobCode & "' And (Race is null Or Race not in('B','A','N','H','W'))")
            TotalRaceUnknown = Drow.Length

            ' The integer totals are written into String-typed columns, so they are converted to
            ' text on assignment.
            InsertRow = Dtable.NewRow
            InsertRow.Item("JobGroupCode") = JobCode
            InsertRow.Item("TotalEmployee") = TotalEmployee
            InsertRow.Item("TotalMinority") = TotalMinority
            InsertRow.Item("TotalNonMinority") = TotalNonMinority
            InsertRow.Item("TotalMale") = TotalMale
            InsertRow.Item("TotalFemale") = TotalFemale
            InsertRow.Item("TotalSexUnknown") = TotalSexUnknown
            InsertRow.Item("TotalRaceUnknown") = TotalRaceUnknown
            Dtable.Rows.Add(InsertRow)
        End While

        ' A reader that has finished reading stays open until closed, which this check handles.
        If Not Dtr.IsClosed Then
            Dtr.Close()
        End If

        DataGrid1.DataSource = Dtable

        log.Debug("<<")
    End Sub

    Public Function JobGroupCodeString() As String
        log.Debug(">>")
        Dtr = AAPFunctions.distinct_empjobgroupcode
        While Dtr.Read()
            ' Nothing compares equal to "" in VB, so the first code read seeds the list. Each
            ' later code goes in front, giving a quoted, comma-separated list in reverse read
            ' order; no codes yield ''.
            If JobGroupCodeString = "" Then
                JobGroupCodeString = Dtr.Item("JCode")
            Else
                JobGroupCodeString = Dtr.Item("JCode") & "','" & JobGroupCodeString
            End If
        End While
        JobGroupCodeString = "'" & JobGroupCodeString & "'"

        If Not Dtr.IsClosed Then
            Dtr.Close()
        End If

        log.Debug("<<")
    End Function

    Sub Create_Table()
        log.Debug(">>")
        ' Removing existing columns first avoids a duplicate column name error if this runs again.
        Dtable.Columns.Clear()
        Dim col1 As DataColumn = New DataColumn("JobGroupCode")
        col1.DataType = Type.GetType("System.String")
        Dtable.Columns.Add(col1)
        Dim col2 As DataColumn = New DataColumn("TotalEmployee")
        col2.DataType = Type.GetType("System.String")
        Dtable.Columns.Add(col2)
        Dim col3 As DataColumn = New DataColumn("TotalMale")
        col3.DataType = Type.GetType("System.String")
        Dtable.Columns.Add(col3)
        Dim col4 As DataColumn = New DataColumn("TotalFemale")
        col4.DataType = Type.GetType("System.String")
        Dtable.Columns.Add(col4)
        Dim col5 As DataColumn = New DataColumn("TotalSexUnknown")
        col5.DataType = Type.GetType("System.String")
        Dtable.Columns.Add(col5)
        Dim col6 As DataColumn = New DataColumn("TotalMinority")
        col6.DataType = Type.GetType("System.String")
        Dtable.Columns.Add(col6)
        Dim col7 As DataColumn = New DataColumn("TotalNonMinority")
        col7.DataType = Type.GetType("System.String")
        Dtable.Columns.Add(col7)
        Dim col8 As DataColumn = New DataColumn("TotalRaceUnknown")
        col8.DataType = Type.GetType("System.String")
        Dtable.Columns.Add(col8)
        log.Debug("<<")
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        log.Debug(">>")
        ' Rows are cleared before closing, and the Closing handler still passes Dtable on, so the
        ' owner receives the columns with no rows.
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

    Private Sub Frm_Preview_Import_Hiring_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        log.Debug(">>")
        ' The cast assumes Owner.Owner is a Frm_AdvImpactAnalysisHiringStep7. Its load handler is
        ' called directly so it rebuilds from the ImportDTable just set.
        CType(Me.Owner.Owner, Frm_AdvImpactAnalysisHiringStep7).ImportDTable = Dtable
        CType(Me.Owner.Owner, Frm_AdvImpactAnalysisHiringStep7).Frm_AdvImpactAnalysisHiring_Load(sender, e)
        Me.Owner.Close()

        log.Debug("<<")
    End Sub
End Class
