Imports EVRAZO.MAINDATABASE
Imports log4net
Imports log4net.Config

Public Class Frm_FirstLogin
    ''' <summary>
    ''' The logger is named after the declaring type, so this form's entries are tagged with its
    ''' class name.
    ''' </summary>
    Dim log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Frm_FirstLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' log4net is configured from the application config on every load, before the first Debug
        ' call, so the entry marker is actually written.
        XmlConfigurator.Configure()
        log.Debug(">>")
        log.Debug("<<")
    End Sub

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        log.Debug(">>")

        ' This removes the last folder of UserAppDataPath to get its parent, so "C:\A\B\C" becomes
        ' "C:\A\B"; Replace removes every match of separator plus name, not only the last.
        Dim DB As New AAP_FIRST_RUN(Application.UserAppDataPath.Replace(IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileName(Application.UserAppDataPath), ""))

        ' The login is saved only when both boxes match; on a mismatch the form stays open and the
        ' password box gets focus.
        If txt_password.Text = txt_confirm_password.Text Then

            ' Quotes are doubled for SQL, but this literal has none, so it passes unchanged.
            DB.Insert_Tbl_User_Login(Replace("EVRAZO EEO", "'", "''"), txt_password.Text)

            Dim dbExistance As New AAP_Existance(Application.UserAppDataPath.Replace(IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileName(Application.UserAppDataPath), ""))
            Dim DB_Loc As String = dbExistance.Check_Existance(Frm_MDI.DB_LOCATION_CommandLine)

            ' A non-Nothing location enables the database menus; otherwise only File and Help stay
            ' enabled.
            If DB_Loc IsNot Nothing Then
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_File").Enabled = True
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_GoTo").Enabled = True
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_SaveAAP").Enabled = True
                If REGISTRY.AAP_Registry.RenewStatus = True Then
                    Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Report").Enabled = False
                Else
                    Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Report").Enabled = True
                End If

                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Help").Enabled = True

                ' Check_Existance runs again with the command-line value before that value is
                ' cleared; clearing it first would pass an empty string.
                Frm_MDI.DB_LOCATION = dbExistance.Check_Existance(Frm_MDI.DB_LOCATION_CommandLine)
                Frm_MDI.DB_LOCATION_CommandLine = ""
                Frm_MDI.SetTextForMDI()
            Else
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_File").Enabled = True
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_GoTo").Enabled = False
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_SaveAAP").Enabled = False
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_RenameAAP").Enabled = False
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Report").Enabled = False
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Help").Enabled = True
            End If

            Me.Close()
        Else
            MsgBox("Password and password confirmation mismatched.", MsgBoxStyle.Critical, "EVRAZO")
            txt_password.Focus()
        End If
        log.Debug("<<")
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        log.Debug(">>")
        ' The flag is set before Application.Exit, so it already holds True while the forms close.
        Frm_MDI.isTimeToExitTheApplication = True
        Application.Exit()
        log.Debug("<<")
    End Sub

End Class
