Imports System.Reflection
Imports log4net

''' <summary>
''' Helper bound to one plan file (.aap) and one plan period: every query runs against that file
''' for that PeriodID. The members are spread over the AAP_Functions.*.vb pieces by area.
''' </summary>
Partial Public Class AAP_Functions
    Implements IDisposable

    Private ReadOnly log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)
    Private ReadOnly Period_ID As Integer
    Private ReadOnly DB_LOCATION As String

    Public Sub New(ByVal Period_ID As Integer, ByVal Location As String)
        Me.Period_ID = Period_ID
        DB_LOCATION = Location
    End Sub

    ''' <summary>
    ''' A connection to the plan file with the statement set and its ? markers bound, in order, to
    ''' the values given; the caller runs one execute method on it.
    ''' </summary>
    Private Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As DB_CONNECTION
        Dim objDb As New DB_CONNECTION(DB_LOCATION)
        objDb.command_text(sql, True)
        For Each value As Object In values
            objDb.add_parameter(value)
        Next
        Return objDb
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class
