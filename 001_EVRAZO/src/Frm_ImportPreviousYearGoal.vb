' Lists the .aap database files in the user's Documents\EVRAZO folder whose recorded last-ended
' year is exactly one year before the current company's, and lets the user open one or browse for
' another. On load, each file in that folder must pass Check_Db_File and
' CHECK_VALIDATE_PREVIOUS_AAP with no prompt, and passing files are listed by bare name.
' Double-click and Next turn the listed name back into a path. Browse, Double-click and Next each
' hand that path to Frm_ImportPreviousYearGoalValue under the same MDI parent and close this form.
' A browsed file goes through the same checks, but a year mismatch lets the user choose to import
' anyway.
Imports DevComponents.DotNetBar
Imports EVRAZO.FUNCTIONS
Imports EVRAZO_CONNECTION

Public Class Frm_ImportPreviousYearGoal
    ''' <summary>
    ''' The path is built from the folder that holds the application's user data folder, plus
    ''' Database\AAP_Maker_Main.aap.
    ''' </summary>
    Dim AAPSUBDB As New SUBDATABASE.SUBDATABASE(Application.UserAppDataPath.Replace(System.IO.Path.GetFileName(Application.UserAppDataPath), "") & "Database\" & "AAP_Maker_Main.aap")
    Dim MyDocLocation As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\EVRAZO"

    Private AAPFunctions As New AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    Private AAPCOMPONENTS As New AAPCOMPONENTS(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)

    Dim CURRENTYEAR As String
    Dim DB_Conn As DB_CONNECTION
    Private log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Frm_ImportPreviousYearGoal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")

        ' CURRENTYEAR is read once here and is then used both by the scan below and by the browse
        ' handler.
        CURRENTYEAR = AAPCOMPONENTS.CompanyLastAAPYearEnded

        Dim PATHFILE() As String

        If Not System.IO.Directory.Exists(MyDocLocation) Then
            Try
                System.IO.Directory.CreateDirectory(MyDocLocation)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

        Dim lCount As Integer = 0

        If System.IO.Directory.Exists(MyDocLocation) Then
            PATHFILE = System.IO.Directory.GetFiles(MyDocLocation, "*.*")
        End If

        ' Errors from each file are caught and logged inside the loop, so one unreadable file does
        ' not stop the scan of the rest.
        While lCount <> PATHFILE.Length
            Try
                If AAPSUBDB.Check_Db_File(PATHFILE(lCount)) IsNot Nothing Then
                    If CHECK_VALIDATE_PREVIOUS_AAP(PATHFILE(lCount), CURRENTYEAR, False) = True Then
                        ' The folder prefix and extension are stripped for display, so
                        ' "...\EVRAZO\PlanA.aap" is listed as "PlanA".
                        lst_PrevAAP.Items.Add(Replace(Replace(PATHFILE(lCount), MyDocLocation & System.IO.Path.DirectorySeparatorChar, ""), ".aap", ""))
                    End If
                End If

            Catch ex As Exception
                log.Error("", ex)
            End Try
            lCount = lCount + 1
        End While

        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Returns True only when tblCompanyInfo has exactly one non-null LastAAPYearEnded row and that
    ''' value falls in the calendar year just before CURRENTYEAR. Each call replaces the shared
    ''' DB_Conn with a connection to PATH.
    ''' </summary>
    Function CHECK_VALIDATE_PREVIOUS_AAP(ByVal PATH As String, ByVal CURRENTYEAR As String, ByVal bolMsgBox As Boolean) As Boolean
        log.Debug(">>")
        DB_Conn = New DB_CONNECTION(PATH)
        DB_Conn.Command_Text("Select Count(LastAAPYearEnded) From tblCompanyInfo Where LastAAPYearEnded is not null", True)
        If DB_Conn.Execute_Scalar = 1 Then
            DB_Conn.Command_Text("Select Distinct(LastAAPYearEnded) From tblCompanyInfo Where LastAAPYearEnded is not null", True)
            ' DateDiff with "yyyy" counts year boundaries, so a stored value in year N against a
            ' CURRENTYEAR in year N+1 gives 1 whatever the months.
            If DateDiff("yyyy", DB_Conn.Execute_Scalar, CURRENTYEAR) = 1 Then
                Return True
            Else
                ' During the load scan bolMsgBox is False, so mismatched files are simply left
                ' out, while a browsed file may still be accepted by answering Yes.
                If bolMsgBox = True Then
                    If MsgBox("This AAP is not from previous year. Do you want to import the data anyway?", MsgBoxStyle.YesNo, "EVRAZO") = MsgBoxResult.Yes Then
                        Return True
                    End If
                End If
            End If

        End If
        log.Debug("<<")
        Return False
    End Function
    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        log.Debug(">>")
        Dim fileArr() As String = Split(OpenFileDialog1.FileName, ".")
        ' Only the text after the last dot is checked, and it must equal "aap" ignoring case.
        If String.Equals(fileArr(fileArr.Length - 1), "aap", StringComparison.OrdinalIgnoreCase) Then
            If AAPSUBDB.Check_Db_File(Trim(OpenFileDialog1.FileName)) IsNot Nothing Then
                If CHECK_VALIDATE_PREVIOUS_AAP(Trim(OpenFileDialog1.FileName), CURRENTYEAR, True) = True Then
                    Dim frmimportprevious As New Frm_ImportPreviousYearGoalValue(Trim(OpenFileDialog1.FileName))
                    ' MdiParent is set before this form closes so the next form opens inside the
                    ' same MDI container.
                    frmimportprevious.MdiParent = Me.MdiParent
                    Me.Close()
                    frmimportprevious.Show()
                End If
            Else
                MsgBox("Not a valid database file.", MsgBoxStyle.Critical, "EVRAZO")
            End If
        Else
            MsgBox("File format not supported.", MsgBoxStyle.Critical, "EVRAZO")
        End If

        log.Debug("<<")
    End Sub

    Private Sub lst_PrevAAP_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lst_PrevAAP.SelectedIndexChanged
        log.Debug(">>")
        ' Next is enabled once an item is selected, and nothing here disables it again.
        If lst_PrevAAP.SelectedIndex <> -1 Then
            pictureBoxNext.Enabled = True
        End If
        log.Debug("<<")
    End Sub

    Private Sub lst_PrevAAP_DoubleClick(sender As Object, e As EventArgs) Handles lst_PrevAAP.DoubleClick
        log.Debug(">>")
        If lst_PrevAAP.SelectedIndex <> -1 Then
            ' The full path is rebuilt from the folder, the listed name and ".aap", reversing the
            ' stripping done on load.
            Dim frmimportprevious As New Frm_ImportPreviousYearGoalValue(MyDocLocation & "\" & lst_PrevAAP.SelectedItem & ".aap")
            frmimportprevious.MdiParent = Me.MdiParent
            Me.Close()
            frmimportprevious.Show()
        End If
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxClose_Click(sender As Object, e As EventArgs) Handles pictureBoxClose.Click
        log.Debug(">>")
        ' Closing goes back to Frm_PriorYearAnalysis rather than just dismissing this form.
        Dim FAnalysis As New Frm_PriorYearAnalysis
        FAnalysis.MdiParent = Me.MdiParent
        Me.Close()
        FAnalysis.Show()

        log.Debug("<<")
    End Sub

    Private Sub pictureBoxBrowse_Click(sender As Object, e As EventArgs) Handles pictureBoxBrowse.Click
        log.Debug(">>")
        ' The chosen file is validated and opened in the FileOk handler, not here.
        OpenFileDialog1.ShowDialog()
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxNext_Click(sender As Object, e As EventArgs) Handles pictureBoxNext.Click
        log.Debug(">>")
        Dim frmimportprevious As New Frm_ImportPreviousYearGoalValue(MyDocLocation & "\" & lst_PrevAAP.SelectedItem & ".aap")
        frmimportprevious.MdiParent = Me.MdiParent
        Me.Close()
        frmimportprevious.Show()
        log.Debug("<<")
    End Sub

End Class
