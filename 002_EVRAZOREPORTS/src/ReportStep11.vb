Imports EVRAZO_CONNECTION
Imports EVRAZO.FUNCTIONS
Imports log4net
Imports System.Reflection
Public Class ReportStep11

    ''' <summary>
    ''' Set once by the constructor and handed to AAP_Functions on every Generate_ReportStep11 call,
    ''' so one instance always reports the same period and database.
    ''' </summary>
    Dim Period_Id As Integer
    Dim DB_LOCATION As String
    ''' <summary>
    ''' Declared without a type, so it is an Object that serves as the shared loop index for the row
    ''' copy.
    ''' </summary>
    Dim _counter = 0
    Dim DS_Toc As New DataSet
    Dim TOC_Data_table As New DataTable
    Dim TOC_Row As DataRow
    Dim log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)

    Sub New(ByVal PeriodID As Integer, ByVal DBLOCATION As String)
        ' Loads log4net settings from the application configuration each time an instance is
        ' built, before the first Debug call.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Period_Id = PeriodID
        DB_LOCATION = DBLOCATION
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Builds the table-of-contents DataSet. After an error it logs, shows a message box and
    ''' returns Nothing.
    ''' </summary>
    Function Generate_ReportStep11()
       
        log.Debug(">>")
        Try

            Dim ObjAAP_Functions As New AAP_Functions(Period_Id, DB_LOCATION)
            ' The table must be rebuilt before the loop because NewRow takes its schema from the
            ' current TOC_Data_table; a fresh table also keeps rows from an earlier call from
            ' piling up.
            Create_table_TOC()

            ' Report_TOC is read by position only: Tables(0) must exist and have at least three
            ' columns, otherwise the resulting exception goes to the Catch block.
            Dim DS As DataSet = ObjAAP_Functions.Report_TOC()
            For _counter = 0 To DS.Tables(0).Rows.Count - 1
                TOC_Row = TOC_Data_table.NewRow
                ' A numeric first column becomes a numbered heading, e.g. 3 gives ContentID "3."
                ' and an empty Description. Otherwise columns 0 and 1 are joined, e.g. "A" and
                ' "Scope" give "A. Scope".
                If IsNumeric(DS.Tables(0).Rows(_counter).Item(0)) Then
                    TOC_Row("ContentID") = DS.Tables(0).Rows(_counter).Item(0) & "."
                    TOC_Row("Description") = String.Empty
                Else
                    TOC_Row("ContentID") = String.Empty
                    TOC_Row("Description") = DS.Tables(0).Rows(_counter).Item(0) & ". " & DS.Tables(0).Rows(_counter).Item(1)
                End If

                ' Column 2 is copied unchanged for both numbered and joined rows.
                TOC_Row("SubDescription") = DS.Tables(0).Rows(_counter).Item(2)
                TOC_Data_table.Rows.Add(TOC_Row)
            Next

            ' A DataTable can belong to only one DataSet, so the newly built table goes into a
            ' newly created DataSet.
            DS_Toc = New DataSet
            DS_Toc.Tables.Add(TOC_Data_table)
            log.Debug("<<")
            Return DS_Toc

        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, , "Exception")
        End Try
        ' Reached only after an exception, since the success path returns earlier.
        log.Debug("<<")
    End Function

    ''' <summary>
    ''' The column names must match the keys used in Generate_ReportStep11, and all three hold
    ''' strings.
    ''' </summary>
    Public Sub Create_table_TOC()
        TOC_Data_table = New DataTable
        Dim MySearchCriteriaColumn1 As DataColumn = New DataColumn("ContentID")
        MySearchCriteriaColumn1.DataType = System.Type.GetType("System.String")
        TOC_Data_table.Columns.Add(MySearchCriteriaColumn1)


        Dim MySearchCriteriaColumn2 As DataColumn = New DataColumn("Description")
        MySearchCriteriaColumn2.DataType = System.Type.GetType("System.String")
        TOC_Data_table.Columns.Add(MySearchCriteriaColumn2)

        Dim MySearchCriteriaColumn3 As DataColumn = New DataColumn("SubDescription")
        MySearchCriteriaColumn3.DataType = System.Type.GetType("System.String")
        TOC_Data_table.Columns.Add(MySearchCriteriaColumn3)

    End Sub


End Class
