' Password login form that gates the main MDI window. The login button and the Enter key both run
' check_User_Login, which compares the typed text with the stored password. On a match it enables
' menus on Frm_MDI.GlobalForm, then either opens the AAP file located from the command-line path
' or hands over to Frm_OpenExistingAAP. Cancel sets Frm_MDI's exit flag and quits.
Imports log4net
Public Class Frm_Login

    Dim StrAPPMsg As String = "EVRAZO"
    Dim Password As String

    Private log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)


    Private Sub Frm_Login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loads the log4net settings from the application config file before anything else logs.
        log4net.Config.XmlConfigurator.Configure()

        log.Debug(">>")

        log.Debug("<<")
    End Sub


    Private Sub Btn_Login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Login.Click
        log.Debug(">>")

        Call check_User_Login()

        log.Debug("<<")
    End Sub

    Private Sub Btn_Cancel_Click(sender As Object, e As EventArgs) Handles Btn_Cancel.Click
        log.Debug(">>")

        ' The shared flag is set before Application.Exit so Frm_MDI can see that this exit was
        ' requested.
        Frm_MDI.isTimeToExitTheApplication = True

        Application.Exit()

        log.Debug("<<")
    End Sub

    Public Sub check_User_Login()
        log.Debug(">>")

        '' IF INPUT PASSWORD IS CORRECT OR NOT CODE
        Dim objAAP_FIRST_RUN As New MAINDATABASE.AAP_FIRST_RUN(Application.UserAppDataPath.Replace(IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileName(Application.UserAppDataPath), ""))
        ' The store is opened in the parent folder of UserAppDataPath: the last path segment is
        ' stripped, so "C:\Data\App\1.0" becomes "C:\Data\App".
        Password = objAAP_FIRST_RUN.Get_Password()

        ' StrComp returns 0 only for equal strings, and any other result counts as a mismatch.
        Dim WhatStr = StrComp(Me.txtPassword.Text, Password)
        If WhatStr <> 0 Then
            MsgBox("Password mismatched!", MsgBoxStyle.Critical, "EVRAZO")
            txtPassword.Clear()
        Else
            ''AUTO OPEN AAP FILE
            Dim objAAP_EXISTANCE As New MAINDATABASE.AAP_Existance(Application.UserAppDataPath.Replace(IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileName(Application.UserAppDataPath), ""))

            ' A non-Nothing result means the command-line location resolved to an existing AAP
            ' file, and that result becomes DB_LOCATION.
            If objAAP_EXISTANCE.Check_Existance(Frm_MDI.DB_LOCATION_CommandLine) IsNot Nothing Then
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_File").Enabled = True
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_GoTo").Enabled = True
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_SaveAAP").Enabled = True
                ' The Report menu stays disabled while the registry renew status is True.
                If REGISTRY.AAP_Registry.RenewStatus = True Then
                    Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Report").Enabled = False
                Else
                    Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Report").Enabled = True
                End If
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Help").Enabled = True

                Frm_MDI.DB_LOCATION = objAAP_EXISTANCE.Check_Existance(Frm_MDI.DB_LOCATION_CommandLine)
                ' The command-line path is cleared once it is consumed, so a later login passes an
                ' empty location.
                Frm_MDI.DB_LOCATION_CommandLine = ""

                Frm_MDI.SetTextForMDI()
                Me.Close()
            Else
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_File").Enabled = True
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_GoTo").Enabled = False
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_SaveAAP").Enabled = False
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Report").Enabled = False
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Help").Enabled = True

                Dim frm_Open As New Frm_OpenExistingAAP
                ' The open dialog joins the same MDI parent before this form closes.
                frm_Open.MdiParent = Me.MdiParent
                Me.Close()
                frm_Open.Show()
                Exit Sub
            End If
            log.Debug("<<")
        End If
    End Sub

    Private Sub txtPassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPassword.KeyPress
        log.Debug(">>")

        Try

            ' Enter (13) logs in like the button; here, errors are logged and shown.
            If ChrW(13) = e.KeyChar Then
                Call check_User_Login()
            End If

        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.Critical, StrAPPMsg)
        End Try
        log.Debug("<<")

    End Sub

End Class
