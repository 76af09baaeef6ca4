' Creates a new AAP file, named by the user, in an EVRAZO folder under the user's Documents and
' then makes it the file the main MDI window works on. On load the form makes sure that folder
' exists. The create handler registers a new name in the shared database and builds the file's own
' database with a first record. It then stores the path in Frm_MDI, enables the main menus and
' swaps this form for Frm_PreliminaryData in the same MDI parent.
Imports EVRAZO.MAINDATABASE
Imports EVRAZO.SUBDATABASE
Imports System.IO
Imports log4net
Imports log4net.Config
Public Class Frm_NewAAP
    Inherits MDIChild

    ''' <summary>
    ''' The shared database path drops the last folder name from UserAppDataPath, keeping the
    ''' separator before it, and adds Database\AAP_Maker_Main.aap. Replace removes every occurrence
    ''' of that name in the path, not just the last.
    ''' </summary>
    Dim AAPSUBDB As New SUBDATABASE.SUBDATABASE(Application.UserAppDataPath.Replace(Path.GetFileName(Application.UserAppDataPath), "") & "Database\AAP_Maker_Main.aap")
    Private MyDocLocation As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)


    Private ReadOnly log As ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Frm_New_AAP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        ' Unlike the field above, this strips the separator too, so the path passed ends without
        ' one.
        Dim dr As New AAP_FIRST_RUN(Application.UserAppDataPath.Replace(IO.Path.DirectorySeparatorChar & Path.GetFileName(Application.UserAppDataPath), ""))
        btn_Close.Text = "Close"

        ' A failure to create the folder is swallowed and loading goes on regardless.
        If System.IO.Directory.Exists(MyDocLocation & "\EVRAZO") = False Then
            Try
                System.IO.Directory.CreateDirectory(MyDocLocation & "\EVRAZO")
            Catch ex As Exception

            End Try
        End If

        log.Debug("<<")
    End Sub

    Private Sub btn_Create_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Create.Click
        log.Debug(">>")
        ' Only an empty name or one with characters not allowed in file names (or a "\", which the
        ' paths below use as separator) is refused here; the box caps input at 20 characters, and
        ' a name of spaces still passes.
        If txt_New_AAP.Text.Length > 0 AndAlso txt_New_AAP.Text.IndexOfAny(Path.GetInvalidFileNameChars()) < 0 AndAlso Not txt_New_AAP.Text.Contains("\") Then
            ' When the file exists, Yes deletes it and jumps past Insert_Sub_AAP, so an existing
            ' name is not registered again. No leaves everything unchanged with this form still
            ' open.
            If System.IO.File.Exists(MyDocLocation & "\EVRAZO\" & txt_New_AAP.Text & ".aap") = True Then
                Dim str As MsgBoxResult = MsgBox("There is already an AAP exists with same name. Are you sure you won’t to replace it. ", MsgBoxStyle.YesNo, "EVRAZO")
                If str = MsgBoxResult.Yes Then
                    System.IO.File.Delete(MyDocLocation & "\EVRAZO\" & txt_New_AAP.Text & ".aap")
                    GoTo jmp
                End If

            Else
                AAPSUBDB.Insert_Sub_AAP(MyDocLocation & "\EVRAZO\" & txt_New_AAP.Text & ".aap", txt_New_AAP.Text)
jmp:
                AAPSUBDB.Create_Sub_AAP_Database(MyDocLocation & "\EVRAZO\" & txt_New_AAP.Text & ".aap")
                ' Only the name has each single quote doubled, as in SQL string literals; the path
                ' is passed as typed.
                AAPSUBDB.Insert_First_AAP(Replace(txt_New_AAP.Text, "'", "''"), MyDocLocation & "\EVRAZO\" & txt_New_AAP.Text & ".aap")
                Frm_MDI.DB_LOCATION = MyDocLocation & "\EVRAZO\" & txt_New_AAP.Text & ".aap"

                Frm_MDI.SetTextForMDI()

                If Not APPLICATION_LOAD.Application_Start Then
                    Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_File").Enabled = True
                    Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_SaveAAP").Enabled = True
                    Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_RenameAAP").Enabled = True
                    Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_GoTo").Enabled = True
                    ' Report stays disabled while RenewStatus is True and is enabled otherwise.
                    If REGISTRY.AAP_Registry.RenewStatus = True Then
                        Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Report").Enabled = False
                    Else
                        Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Report").Enabled = True
                    End If

                    Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Help").Enabled = True
                End If
                ' These settings apply whatever Application_Start is.
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_File").Enabled = True
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_SaveAAP").Enabled = True
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_RenameAAP").Enabled = True
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_GoTo").Enabled = True
                If REGISTRY.AAP_Registry.RenewStatus = True Then
                    Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Report").Enabled = False
                Else
                    Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Report").Enabled = True
                End If
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Help").Enabled = True

                Dim new_pre As New Frm_PreliminaryData
                ' The parent is read before Me.Close, and the new form is shown only after this
                ' one has closed and New_AAP is set.
                new_pre.MdiParent = Me.MdiParent
                Me.Close()

                Frm_MDI.New_AAP = True

                new_pre.Show()

            End If


        Else
            ' Nothing is written for a refused name; focus returns to the box so it can be
            ' corrected.
            MsgBox("Please provide a valid name for your new AAP", MsgBoxStyle.Critical, "EVRAZO")
            Me.txt_New_AAP.Focus()

        End If
        log.Debug("<<")
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        log.Debug(">>")
        ' Closes without creating, deleting or registering any file.
        Me.Close()
        log.Debug("<<")
    End Sub
End Class
