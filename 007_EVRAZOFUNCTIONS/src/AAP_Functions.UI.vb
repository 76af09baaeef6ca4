Imports log4net
Imports Microsoft.Win32

''' <summary>
''' Helpers the forms share: colouring of the rate labels, text box focus, the report engine
''' messages, Excel sheet names and the Excel driver setting.
''' </summary>
Partial Public Class AAP_Functions

    ''' <summary>
    ''' Shows the rate of the most favored group of each comparison in green and the others in
    ''' black: male/female against the sex text, non-minority/minority against the race text, and
    ''' the seven race rates (W, B, H, A, P, N, T) against the race group code.
    ''' </summary>
    Public Sub Change_Color_RtHire(ByVal lbl_Male As Control, ByVal lbl_Female As Control, ByVal lbl_NonMin As Control, ByVal lbl_Min As Control,
                                   ByVal lbl_W As Control, ByVal lbl_B As Control, ByVal lbl_H As Control, ByVal lbl_A As Control, ByVal lbl_P As Control, ByVal lbl_N As Control, ByVal lbl_T As Control,
                                   ByVal mostFavoredSex As String, ByVal mostFavoredRace As String, ByVal mostFavoredWBHAPNT As String)
        log.Debug(">>")
        Dim labels() As Control = {lbl_Male, lbl_Female, lbl_NonMin, lbl_Min, lbl_W, lbl_B, lbl_H, lbl_A, lbl_P, lbl_N, lbl_T}
        Dim favored() As Boolean = {mostFavoredSex = malesName, mostFavoredSex = femalesName, mostFavoredRace = NonMin_Code, mostFavoredRace = Min_Code}
        For i As Integer = 0 To labels.Length - 1
            Dim isFavored As Boolean = If(i < 4, favored(i), Race_Codes(i - 4) = mostFavoredWBHAPNT)
            labels(i).ForeColor = If(isFavored, Color.Green, Color.Black)
        Next
        log.Debug("<<")
    End Sub

    ''' <summary>Selects the whole text of an entered text box, so typing replaces it.</summary>
    Public Sub TextBoxEnter(ByVal sender As Object)
        If TypeOf sender Is TextBoxBase Then CType(sender, TextBoxBase).SelectAll()
    End Sub

    Public Shared Function PleaseInstallTheCrystalReports() As String
        Return "The report engine could not be loaded. Please install the Crystal Reports runtime and try again."
    End Function

    ''' <summary>True when an exception message tells that the report engine could not be loaded.</summary>
    Public Shared Function CrystalReportesEngineMessageError(ByVal errorMessage As String) As Boolean
        If errorMessage Is Nothing Then Return False
        Return errorMessage.IndexOf("CrystalDecisions", StringComparison.OrdinalIgnoreCase) >= 0 OrElse errorMessage.IndexOf("Load report failed", StringComparison.OrdinalIgnoreCase) >= 0
    End Function

    ''' <summary>
    ''' A sheet name as the Excel driver lists it ('My Sheet$', with quotes doubled) turned into the
    ''' plain form that goes between [ ] in a SELECT.
    ''' </summary>
    Public Shared Function ReplaceSpecialCaracters(ByVal text As String) As String
        If text.Length > 1 AndAlso text.StartsWith("'") AndAlso text.EndsWith("'") Then text = text.Substring(1, text.Length - 2).Replace("''", "'")
        Return text
    End Function

    ''' <summary>
    ''' True when the Jet or ACE Excel driver is set to scan all rows before typing a column
    ''' (TypeGuessRows 0); False when it is set otherwise or not set at all.
    ''' </summary>
    Public Shared Function IsTypeGuessRowsZero() As Boolean
        Dim keys() As String = {"SOFTWARE\Microsoft\Jet\4.0\Engines\Excel", "SOFTWARE\Microsoft\Office\12.0\Access Connectivity Engine\Engines\Excel",
                                "SOFTWARE\Microsoft\Office\14.0\Access Connectivity Engine\Engines\Excel", "SOFTWARE\Microsoft\Office\15.0\Access Connectivity Engine\Engines\Excel",
                                "SOFTWARE\Microsoft\Office\16.0\Access Connectivity Engine\Engines\Excel"}
        Try
            For Each key As String In keys
                Using engine As RegistryKey = Registry.LocalMachine.OpenSubKey(key)
                    If engine IsNot Nothing AndAlso engine.GetValue("TypeGuessRows") IsNot Nothing AndAlso CInt(engine.GetValue("TypeGuessRows")) = 0 Then Return True
                End Using
            Next
        Catch ex As Exception
            LogManager.GetLogger(GetType(AAP_Functions)).Error("", ex)
        End Try
        Return False
    End Function

End Class
