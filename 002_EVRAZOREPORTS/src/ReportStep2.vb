' Loads every employee row of one period and reshapes it for the report. Gender, race and
' corporate init are upper-cased in the query. Each row's hire date and current-job date are then
' packed into the corporate-init column, and the two date columns are dropped. The table goes
' through AAP_Functions.InsertImageDataSet before being returned. Failures outside the per-row
' handling are logged and shown in a message box, and the function returns Nothing.
Imports EVRAZO_CONNECTION
Imports EVRAZO.FUNCTIONS
Imports log4net
Imports System.Reflection
Public Class ReportStep2

    Dim Period_ID As Integer
    Dim DB_LOCATION As String
    
    Dim log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)

    Sub New(ByVal PeriodID As Integer, ByVal DBLOCATION As String)
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Period_ID = PeriodID
        DB_LOCATION = DBLOCATION
        log.Debug("<<")
    End Sub


    Function Generate_ReportStep2() As DataSet
        log.Debug(">>")
        Try
                Dim ObjAccessConnection As New DB_CONNECTION(DB_LOCATION)
                Dim ObjAAP_Functions As New AAP_Functions(Period_ID, DB_LOCATION)
                Dim Command_text As String = "Select EmpID , UCase(Emp_Gender) as Emp_Gender , UCase(Emp_Race) as Emp_Race, Emp_JobTitle , Emp_JobGroupCode , Emp_Department , Emp_HourlyRate, Emp_PayGrade, (UCase(Emp_CorporateInit)) as Emp_CorporateInit, Emp_DateofHire, Emp_Date_CurJob from tblEmployee where PeriodID=" & Period_ID
                ObjAccessConnection.command_text(Command_text, True)
                Dim dataset = ObjAccessConnection.execute_dataset("temp")
            For Each row As DataRow In dataset.Tables.Item(0).Rows
                ' If a date cannot be parsed, the row keeps both dates as stored, packed the
                ' same way, and the loop continues.
                Try
                    ' A null corporate init becomes a single space, so the packed value always has
                    ' a first field before the first %.
                    If IsDBNull(row("Emp_CorporateInit")) Then
                        row("Emp_CorporateInit") = " "
                    End If
                    Dim DateOfHire = ""
                    If Not IsDBNull(row("Emp_DateofHire")) Then
                        If CStr(row("Emp_DateofHire")).Trim <> "" Then
                            ' Empty or whitespace-only dates stay as an empty string; others are
                            ' parsed with the current culture and rewritten as MM/dd/yyyy.
                            DateOfHire = Format(Date.Parse(row("Emp_DateofHire")), "MM/dd/yyyy")
                        End If

                    End If
                    Dim DateCurJob = ""
                   
                    If Not IsDBNull(row("Emp_Date_CurJob")) Then
                        If CStr(row("Emp_Date_CurJob")).Trim <> "" Then
                            DateCurJob = Format(Date.Parse(row("Emp_Date_CurJob")), "MM/dd/yyyy")
                        End If

                    End If
                    ' With init X and both dates present the result is X%<hire>%<current job>. If
                    ' the current-job date is missing it is X%<hire>% with a trailing separator.
                    row("Emp_CorporateInit") = row("Emp_CorporateInit") & "%" & DateOfHire & "%" & DateCurJob


                Catch ex As Exception
                    log.Error("", ex)
                    row("Emp_CorporateInit") = row("Emp_CorporateInit") & "%" & row("Emp_DateofHire").ToString & "%" & row("Emp_Date_CurJob").ToString
                End Try
            Next
            ' The columns are removed only after the loop because both the normal path and the
            ' fallback read them. Consumers see the dates only inside the packed column.
            dataset.Tables(0).Columns.Remove("Emp_DateofHire")
            dataset.Tables(0).Columns.Remove("Emp_Date_CurJob")
            ObjAAP_Functions.InsertImageDataSet(dataset)

            log.Debug("<<")
            Return dataset
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, , "Exception")
        End Try
        log.Debug("<<")
    End Function
End Class
