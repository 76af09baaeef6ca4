Imports System.Reflection
Imports log4net

''' <summary>
''' Company and plan-year header of one plan period (tblCompanyInfo), read when built; report
''' headers and step screens print it. A field that is not filled in reads as "".
''' </summary>
Public Class AAPCOMPONENTS
    ''' <summary>
    ''' The logger is named after the declaring type, so entries show AAPCOMPONENTS as their source.
    ''' </summary>
    Private ReadOnly log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)
    Private ReadOnly Period_ID As Integer
    Private ReadOnly DB_LOCATION As String
    ''' <summary>
    ''' Company stays Nothing when the query throws, returns no DataSet or finds no row. Field then
    ''' answers "" for every property.
    ''' </summary>
    Private ReadOnly Company As DataRow

    Public Sub New(ByVal Period_ID As Integer, ByVal DBLocation As String)
        Me.Period_ID = Period_ID
        DB_LOCATION = DBLocation
        ' Any failure in the lookup is logged and swallowed. The constructor therefore never
        ' throws, and the object is still usable with empty fields.
        Try
            Dim objDb As New DB_CONNECTION(DBLocation)
            objDb.command_text("SELECT * FROM tblCompanyInfo WHERE PeriodID=?", True)
            objDb.add_parameter(Period_ID)
            Dim ds As DataSet = objDb.execute_dataset("tblCompanyInfo")
            ' If several rows share the period, only the first one returned is used.
            If ds IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then Company = ds.Tables(0).Rows(0)
        Catch ex As Exception
            log.Error("", ex)
        End Try
    End Sub

    Private Function Field(ByVal name As String) As String
        ' A missing row and a DBNull column both give "". A column name absent from the table
        ' would still throw here.
        If Company Is Nothing OrElse IsDBNull(Company(name)) Then Return ""
        Return CStr(Company(name))
    End Function

    Public ReadOnly Property CompanyName As String
        Get
            Return Field("Company_Name")
        End Get
    End Property

    Public ReadOnly Property CompanyAddress As String
        Get
            Return Field("Company_Address")
        End Get
    End Property

    Public ReadOnly Property CompanyCity As String
        Get
            Return Field("Company_City")
        End Get
    End Property

    Public ReadOnly Property CompanyState As String
        Get
            Return Field("Company_State")
        End Get
    End Property

    Public ReadOnly Property Companyzip As String
        Get
            Return Field("Company_ZipCode")
        End Get
    End Property

    Public ReadOnly Property CompanyLastAAPYearstart As String
        Get
            Return Field("LastAAPYearStarted")
        End Get
    End Property

    Public ReadOnly Property CompanyLastAAPYearEnded As String
        Get
            Return Field("LastAAPYearEnded")
        End Get
    End Property

    Public ReadOnly Property Census_Source_Data As String
        Get
            ' Each read constructs a new AAP_Functions for the same period and database and
            ' returns its Census_Source_Data, so the value is not cached in this object.
            Return New AAP_Functions(Period_ID, DB_LOCATION).Census_Source_Data
        End Get
    End Property
End Class
