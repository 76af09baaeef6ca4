' Lists the .aap files in an EVRAZO folder under the user's personal documents folder and lets the
' user delete one. On load the folder is created if missing, and Fill_List_For_All_AAP shows, by
' bare name, each file that AAPSUBDB.Check_Db_File accepts. Selecting an entry enables the delete
' button. DeleteAAP rebuilds the full path from the selected name, deletes that file and refills
' the list. L_Box is a ListBox that skips creating its handle once disposed.
Imports System.Data.SqlClient
Imports EVRAZO.FUNCTIONS
Imports System.IO
Imports Jet.OleDb

Public Class Frm_DeleteExistingAAP

    ''' <summary>
    ''' The database path is the per-user application data path with its last folder name removed,
    ''' plus Database\AAP_Maker_Main.aap.
    ''' </summary>
    Dim AAPSUBDB As New EVRAZO.SUBDATABASE.SUBDATABASE(Application.UserAppDataPath.Replace(Path.GetFileName(Application.UserAppDataPath), "") & "Database\" & "AAP_Maker_Main.aap")
    Dim MyDocLocation As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)

    Public Shared Fill_Data As Boolean

    Private AAPNAME() As String

    Private log As log4net.ILog =
       log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Frm_OpenExistingAAP_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        log4net.Config.XmlConfigurator.Configure()

        log.Debug(">>")

        Dim i As Integer = 0

        ' The folder must exist before the listing step calls Directory.GetFiles on it; errors
        ' from creating it are ignored.
        If Directory.Exists(MyDocLocation & "\EVRAZO") = False Then
            Try
                Directory.CreateDirectory(MyDocLocation & "\EVRAZO")
            Catch ex As Exception

            End Try

        End If

        Fill_List_For_All_AAP()

        ' An empty list means no file passed the check, so the user gets a message instead of a
        ' blank form.
        If lst_DeleteExisting.Items.Count = 0 Then
            MsgBox("There is no AAP present. Create a new AAP or Browse for an existing one.", MsgBoxStyle.Information, "EVRAZO")
        End If

        log.Debug("<<")

    End Sub

    Private Sub btn_Delete_Click(sender As Object, e As EventArgs) Handles btn_Delete.Click

        log.Debug(">>")

        Frm_MDI.New_AAP = False

        DeleteAAP()

        log.Debug("<<")

    End Sub

    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click

        Me.Close()

    End Sub
    Public Sub DeleteAAP()
        log.Debug(">>")
        Try
            ' The button is enabled only while an entry is selected; refilling after a deletion
            ' clears the list and so the selection.
            Dim result As String = MyDocLocation & "\EVRAZO\" & lst_DeleteExisting.SelectedItem & ".aap"
            If File.Exists(result) Then
                File.Delete(result)
                Fill_List_For_All_AAP()
            Else
                MsgBox("The file is not present on the selected location. It has been moved or deleted.", MsgBoxStyle.Critical, "EVRAZO")
            End If
        Catch ex As Exception
            log.Error("", ex)
            MsgBox("You cannot delete this AAP.", MsgBoxStyle.Critical, "EVRAZO")
        End Try
        log.Debug("<<")

    End Sub

    Private Sub lst_OpenExisting_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lst_DeleteExisting.SelectedIndexChanged

        log.Debug(">>")

        ' SelectedIndex is -1 when nothing is selected, including right after the list is cleared.
        If lst_DeleteExisting.SelectedIndex = -1 Then
            btn_Delete.Enabled = False
        Else
            btn_Delete.Enabled = True
        End If

        log.Debug("<<")

    End Sub
    Public Function Fill_List_For_All_AAP()

        log.Debug(">>")

        Dim j As Short = 0

        lst_DeleteExisting.Items.Clear()

        AAPNAME = Directory.GetFiles(MyDocLocation & "\EVRAZO", "*.aap")

        ' j walks every path found; only files for which Check_Db_File returns something are
        ' added.
        While Not j = AAPNAME.Length
            Dim CHECKVAILIDITY = AAPSUBDB.Check_Db_File(AAPNAME(j))
            If CHECKVAILIDITY Is Nothing = False Then
                ' The entry keeps only the bare name, e.g. "...\EVRAZO\Plan1.aap" shows as
                ' "Plan1". DeleteAAP rebuilds the path from it, so both must use the same folder
                ' and extension.
                lst_DeleteExisting.Items.Add(Replace(Replace(AAPNAME(j), MyDocLocation & "\EVRAZO" & Path.DirectorySeparatorChar, ""), ".aap", ""))
            End If
            j = j + 1
        End While

        log.Debug("<<")

    End Function


End Class

Public Class L_Box
    Inherits ListBox

    ' default Constructor
    Public Sub New()

    End Sub


    Protected Overrides Sub CreateHandle()

        ' only create the handle if the object isn't disposed
        If Not Me.IsDisposed Then
            MyBase.CreateHandle()
        End If

    End Sub
End Class
