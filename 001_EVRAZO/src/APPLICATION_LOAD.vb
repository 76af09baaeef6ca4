Imports EVRAZO.MAINDATABASE
Imports EVRAZO.REGISTRY

''' <summary>
''' Start-up sequence that Frm_MDI runs at the end of its Load: the licence first, then the main
''' database with the first-run password form or the login form.
''' </summary>
Public Class APPLICATION_LOAD
    Private log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    Private MDI As Frm_MDI

    ''' <summary>
    ''' True while START runs.
    ''' </summary>
    Public Shared Property Application_Start As Boolean

    Public Sub New(ByVal mdi As Frm_MDI)
        Me.MDI = mdi
    End Sub

    Public Sub START()
        log.Debug(">>")
        Application_Start = True
        Try
            Dim objRegistry As New AAP_Registry()
            ' Both forms end the application when their Closed handler finds no valid licence.
            If objRegistry.REGISTRY_STATUS() = "RENEWLICENSE" Then
                Dim obj_renewLicense As New Frm_renewLicense
                obj_renewLicense.ShowDialog()
                obj_renewLicense.Dispose()
            ElseIf objRegistry.REGISTRY_STATUS() <> "REGISTEROK" Then
                Dim obj_keyRegister As New Frm_KeyRegister
                obj_keyRegister.ShowDialog()
                obj_keyRegister.Dispose()
            End If
            If Frm_MDI.isTimeToExitTheApplication Then Exit Sub

            Dim objFirstRun As New AAP_FIRST_RUN(Application.UserAppDataPath.Replace(IO.Path.DirectorySeparatorChar & IO.Path.GetFileName(Application.UserAppDataPath), ""))
            objFirstRun.Create_Main_Database()
            Dim frm As Form
            If objFirstRun.Get_Main_Record_Count() = 0 Then
                If objFirstRun.Get_AAP_Record_Count() = 0 Then
                    Dim objNewAAP As New Frm_NewAAP
                    objNewAAP.MdiParent = MDI
                    objNewAAP.Show()
                End If
                frm = New Frm_FirstLogin
            Else
                frm = New Frm_Login
            End If
            frm.MdiParent = MDI
            frm.Show()
        Catch ex As Exception
            log.Error("", ex)
        Finally
            Application_Start = False
        End Try
        log.Debug("<<")
    End Sub
End Class
