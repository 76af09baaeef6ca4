Namespace MESSAGESTRING
    ''' <summary>
    ''' Message texts by key.
    ''' </summary>
    Public Class AAP_MSGSTRING
        Public Shared Function Message(ByVal key As String) As String
            Select Case key
                Case "File_Not" : Return "The selected file could not be opened."
                Case "Sel_Database" : Return "Please select a database file first."
                Case "Con_Failure" : Return "The connection to the database file failed."
                Case "TOC_RECORD_PRESENT" : Return "This content is already present in the table of contents."
                Case Else : Return key
            End Select
        End Function
    End Class
End Namespace
