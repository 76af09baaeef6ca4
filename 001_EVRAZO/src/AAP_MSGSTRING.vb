Namespace MESSAGESTRING
    ''' <summary>
    ''' Message texts by key.
    ''' </summary>
    Public Class AAP_MSGSTRING
        ''' <summary>
        ''' Looks up a message key in a fixed table and returns the user-facing text for it.
        ''' </summary>
        Public Shared Function Message(ByVal key As String) As String
            Select Case key
                Case "File_Not" : Return "The selected file could not be opened."
                Case "Sel_Database" : Return "Please select a database file first."
                Case "Con_Failure" : Return "The connection to the database file failed."
                Case "TOC_RECORD_PRESENT" : Return "This content is already present in the table of contents."
                Case "EMP_ID" : Return "Please enter the employee ID."
                Case "EMP_GENDER" : Return "Please select gender."
                Case "EMP_RACE" : Return "Please select race/ethnicity."
                Case "EMP_JOBTITLE" : Return "Please enter the job title."
                Case "EMP_JOBGROUP" : Return "Please enter the job group code."
                Case "EMP_DEPT" : Return "Please enter the organizational unit or department."
                ' The doubled quote marks put literal quotes around None in the returned text.
                Case "EMP_SALGRADE" : Return "Please enter the salary level or grade. Type ""None"" if none."
                Case "EMP_SALARY" : Return "Salary must be a numerical value."
                Case "EMP_PRESENT" : Return "An employee with this ID is already in your Employee Database."
                Case "EMP_SELECT" : Return "Please select the employee you want to delete."
                ' A key that is not in the table comes back unchanged. A caller that passes a
                ' sentence instead of a key therefore gets that sentence shown as is.
                Case Else : Return key
            End Select
        End Function
    End Class
End Namespace
