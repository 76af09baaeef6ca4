Imports EVRAZO.MAINDATABASE
Imports log4net
Imports log4net.Config

''' <summary>
''' Changes the password that Frm_Login checks, in the main database beside the user's application data.
''' </summary>
Public Class Frm_UpdatePassword
    ''' <summary>
    ''' Logger named after this form's type.
    ''' </summary>
    Dim log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Frm_UpdatePassword_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        XmlConfigurator.Configure()
        log.Debug(">>")
        log.Debug("<<")
    End Sub

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        log.Debug(">>")
        Try
            ' Only equality is checked, so two empty boxes also match.
            If txt_password.Text = txt_confirm_password.Text Then
                ' Drops the last folder of UserAppDataPath to get its parent, which is handed to
                ' AAP_FIRST_RUN; for example, "D:\Data\A\B" becomes "D:\Data\A".
                Dim DB As New AAP_FIRST_RUN(Application.UserAppDataPath.Replace(IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileName(Application.UserAppDataPath), ""))
                DB.Update_Tbl_User_Login(txt_password.Text)
                MsgBox("Your password has been changed.", MsgBoxStyle.Information, "EVRAZO")
                ' The form closes only after the update returns; if the update throws, the form
                ' stays open.
                Me.Close()
            Else
                MsgBox("Password and password confirmation mismatched.", MsgBoxStyle.Critical, "EVRAZO")
                ' On a mismatch, focus returns to the first box so the user can retype both.
                txt_password.Focus()
            End If
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "EVRAZO")
        End Try
        log.Debug("<<")
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        log.Debug(">>")
        Me.Close()
        log.Debug("<<")
    End Sub

End Class
