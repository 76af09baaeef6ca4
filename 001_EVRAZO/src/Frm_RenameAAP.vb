' Renames the open plan file and records the new name in two databases: its own, through
' AAPFunctions, and the shared main database, through AAPSUBDB. The dialog shows the current name
' on load. On rename it checks the new name, updates both databases, and then renames the file on
' disk. If that file rename fails, both database updates are undone with the saved old name.
' Frm_MDI.DB_LOCATION is changed only after the file has moved.
Imports EVRAZO.FUNCTIONS

Public Class Frm_RenameAAP
    ''' <summary>
    ''' The main database path is built by removing the last folder name from the per-user
    ''' application data path and adding Database\AAP_Maker_Main.aap.
    ''' </summary>
    Dim AAPSUBDB As New SUBDATABASE.SUBDATABASE(Application.UserAppDataPath.Replace(System.IO.Path.GetFileName(Application.UserAppDataPath), "") & "Database" & "\" & "AAP_Maker_Main.aap")
    ''' <summary>
    ''' Field initializers run when the form is created, so this reads Frm_MDI.Period_id and
    ''' DB_LOCATION as they are at that moment.
    ''' </summary>
    Dim AAPFunctions As New AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    ''' <summary>
    ''' Holds the name from before the rename, so the rollback in the click handler can put it back.
    ''' </summary>
    Dim oldAAPName As String
    Dim log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Renames the open plan. Both databases are updated before the file on disk is renamed; a
    ''' failed rename below puts them back to the old name and path.
    ''' </summary>
    Private Sub btn_Rename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Rename.Click
        log.Debug(">>")
        Try
            ' The old name is read before any update, because both databases are changed before
            ' the file on disk.
            oldAAPName = AAPFunctions.Get_AAPName()
            ' The name must be non-empty and must contain no invalid file-name characters and no
            ' backslash, so it stays a bare file name inside the current folder.
            If txt_NewAAPName.Text.Length > 0 AndAlso txt_NewAAPName.Text.IndexOfAny(IO.Path.GetInvalidFileNameChars()) < 0 AndAlso Not txt_NewAAPName.Text.Contains("\") Then
                ' The folder part keeps everything up to and including the last "\" or "/", e.g.
                ' "dir\old.aap" gives "dir\".
                If Not IO.File.Exists(Mid(Frm_MDI.DB_LOCATION, 1, Frm_MDI.DB_LOCATION.LastIndexOfAny("\/".ToCharArray()) + 1) & txt_NewAAPName.Text & ".aap") Then
                    AAPFunctions.UpdateAAPNAME(txt_NewAAPName.Text)
                    ' Arguments go old name, new name, old path, new path; the rollback passes
                    ' them in swapped order.
                    AAPSUBDB.Update_AAPName_SubAAPLocation(oldAAPName, txt_NewAAPName.Text, Frm_MDI.DB_LOCATION, Mid(Frm_MDI.DB_LOCATION, 1, Frm_MDI.DB_LOCATION.LastIndexOfAny("\/".ToCharArray()) + 1) & txt_NewAAPName.Text & ".aap")
                    If IO.File.Exists(Mid(Frm_MDI.DB_LOCATION, 1, Frm_MDI.DB_LOCATION.LastIndexOfAny("\/".ToCharArray()) + 1) & txt_NewAAPName.Text & ".aap") Then
                        If MsgBox("A file already exists with the same name. Are you sure you want to replace it with the new one.", MsgBoxStyle.YesNo, "EVRAZO") = MsgBoxResult.Yes Then
                            ' The comparison ignores case, so "dir\Plan.aap" renamed to "plan"
                            ' gives "dir\plan.aap", which matches, and the file itself is not
                            ' deleted.
                            If UCase(Frm_MDI.DB_LOCATION) <> UCase((Mid(Frm_MDI.DB_LOCATION, 1, Frm_MDI.DB_LOCATION.LastIndexOfAny("\/".ToCharArray()) + 1) & txt_NewAAPName.Text & ".aap")) Then
                                IO.File.Delete(Mid(Frm_MDI.DB_LOCATION, 1, Frm_MDI.DB_LOCATION.LastIndexOfAny("\/".ToCharArray()) + 1) & txt_NewAAPName.Text & ".aap")
                                Rename(Frm_MDI.DB_LOCATION, Mid(Frm_MDI.DB_LOCATION, 1, Frm_MDI.DB_LOCATION.LastIndexOfAny("\/".ToCharArray()) + 1) & txt_NewAAPName.Text & ".aap")
                            Else
                                Rename(Frm_MDI.DB_LOCATION, Mid(Frm_MDI.DB_LOCATION, 1, Frm_MDI.DB_LOCATION.LastIndexOfAny("\/".ToCharArray()) + 1) & txt_NewAAPName.Text & ".aap")
                            End If

                        End If
                    Else

                        Try
                            ' A failed rename is shown, both databases are put back and the plan stays where it is.
                            Rename(Frm_MDI.DB_LOCATION, Mid(Frm_MDI.DB_LOCATION, 1, Frm_MDI.DB_LOCATION.LastIndexOfAny("\/".ToCharArray()) + 1) & txt_NewAAPName.Text & ".aap")
                        Catch ex As Exception
                            log.Error("", ex)
                            MsgBox(ex.Message, MsgBoxStyle.Critical, "EVRAZO")
                            AAPFunctions.UpdateAAPNAME(oldAAPName)
                            AAPSUBDB.Update_AAPName_SubAAPLocation(txt_NewAAPName.Text, oldAAPName, Mid(Frm_MDI.DB_LOCATION, 1, Frm_MDI.DB_LOCATION.LastIndexOfAny("\/".ToCharArray()) + 1) & txt_NewAAPName.Text & ".aap", Frm_MDI.DB_LOCATION)
                            Exit Sub
                        End Try

                    End If
                    ' The new path is built from the old location before this assignment
                    ' overwrites it.
                    Frm_MDI.DB_LOCATION = Mid(Frm_MDI.DB_LOCATION, 1, Frm_MDI.DB_LOCATION.LastIndexOfAny("\/".ToCharArray()) + 1) & txt_NewAAPName.Text & ".aap"
                    ' Runs after DB_LOCATION already holds the new path.
                    Frm_MDI.SetTextForMDI()
                    MsgBox("Your AAP has been successfully renamed.", MsgBoxStyle.Information, "EVRAZO")
                    Me.Close()
                Else
                    ' Reached when the target file already exists in the folder; neither database
                    ' nor the file has been changed.
                    MsgBox("You Cannot rename this AAP because a AAP with this name is already present. ", MsgBoxStyle.Critical, "EVRAZO")
                End If
            Else
                ' An invalid name leaves everything unchanged and puts the cursor back in the box.
                MsgBox("Please provide a valid name for the AAP.", MsgBoxStyle.Information, "EVRAZO")
                txt_NewAAPName.Focus()
            End If
        Catch ex As Security.SecurityException
            log.Error("", ex)
        End Try
        log.Debug(">>")
    End Sub

    Private Sub Frm_RenameAAP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Configures log4net before the first log call on this form.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Me.lbl_CurrentAAPName.Text = AAPFunctions.Get_AAPName
        log.Debug("<<")
    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        log.Debug(">>")
        Me.Close()
        log.Debug("<<")
    End Sub

End Class
