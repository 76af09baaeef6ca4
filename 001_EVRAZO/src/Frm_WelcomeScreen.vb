Imports log4net
Imports System.Windows.Forms

Public Class Frm_WelcomeScreen
    ''' <summary>
    ''' The logger is named after the declaring type, so its output can be filtered by this form's
    ''' class.
    ''' </summary>
    Private log As ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Frm_WelcomeScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' log4net is configured from the XML config when the form loads, before the first log call
        ' here, so debug output from this form depends on this having run.
        log4net.Config.XmlConfigurator.Configure()

        log.Debug(">>")

        Me.WindowState = FormWindowState.Maximized

        log.Debug("<<")
    End Sub

    Private Sub pictureBoxNewAPP_Click(sender As Object, e As EventArgs) Handles pictureBoxNewAPP.Click
        log.Debug(">>")

        ' Child forms are closed before the dialog opens, so they are gone even if the user then
        ' cancels.
        Frm_MDI.CloseAllChild()

        Dim newAAP As New SaveFileDialog

        newAAP.Title = "New"
        newAAP.ValidateNames = True
        newAAP.OverwritePrompt = True
        newAAP.CheckPathExists = True
        newAAP.DefaultExt = "aap"
        newAAP.Filter = "EvraZo Database File (*.aap)|*.aap|All Files (*.*)|*.*"
        newAAP.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        ' The EVRAZO subfolder is used only if it already exists under Documents.
        If IO.Directory.Exists(newAAP.InitialDirectory & "\EVRAZO") Then
            newAAP.InitialDirectory &= "\EVRAZO"
        End If

        If newAAP.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The main database path is UserAppDataPath with its last folder name replaced by
            ' nothing, plus "Database\AAP_Maker_Main.aap". For example, "C:\Data\App\Leaf" becomes
            ' "C:\Data\App\" and then "C:\Data\App\Database\AAP_Maker_Main.aap".
            Dim FACTORY As New SUBDATABASE.SUBDATABASE(Application.UserAppDataPath.Replace(IO.Path.GetFileName(Application.UserAppDataPath), "") & "Database\AAP_Maker_Main.aap")

            If newAAP.FileName.Length > 0 Then
                ' Takes the text between the last backslash (or slash) and the last dot, so
                ' "C:\Docs\Plan.aap" gives Substring(8, 4) = "Plan".
                Dim newAAPName As String = newAAP.FileName.Substring(newAAP.FileName.LastIndexOfAny("\/".ToCharArray()) + 1, newAAP.FileName.LastIndexOf(".") - newAAP.FileName.LastIndexOfAny("\/".ToCharArray()) - 1)
                ' When the file exists and the user answers Yes, it is deleted and control jumps
                ' to BACK, skipping Insert_Sub_AAP. When the user answers No, nothing more is
                ' done. The dialog's OverwritePrompt has already asked once before this.
                If IO.File.Exists(newAAP.FileName) Then
                    If MsgBox("There is already an AAP exists with same name. Are you sure you won’t to replace it. ", MsgBoxStyle.YesNo, "EVRAZO") = MsgBoxResult.Yes Then
                        IO.File.Delete(newAAP.FileName)
                        GoTo BACK
                    End If
                Else
                    FACTORY.Insert_Sub_AAP(newAAP.FileName, newAAPName)
' Both the new-file path and the replace path continue here. The database is created at the chosen
' path before the first entry is inserted into it.
BACK:
                    FACTORY.Create_Sub_AAP_Database(newAAP.FileName)
                    ' Single quotes in the name are doubled before insertion, so "O'Neil" is
                    ' passed as "O''Neil".
                    FACTORY.Insert_First_AAP(Replace(newAAPName, "'", "''"), newAAP.FileName)

                    ' The print button checks this shared location to decide whether a file is
                    ' open.
                    Frm_MDI.DB_LOCATION = newAAP.FileName

                    Frm_MDI.SetTextForMDI()

                    If APPLICATION_LOAD.Application_Start = False Then
                        Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_File").Enabled = True
                        Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_SaveAAP").Enabled = True
                        Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_RenameAAP").Enabled = True
                        Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_GoTo").Enabled = True
                        Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Help").Enabled = True
                    End If
                    Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_File").Enabled = True
                    Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_SaveAAP").Enabled = True
                    Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_RenameAAP").Enabled = True
                    Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_GoTo").Enabled = True
                    Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Help").Enabled = True

                    Dim newAAPScreen As New Frm_PreliminaryData
                    newAAPScreen.MdiParent = Frm_MDI.GlobalForm
                    ' The flag is set before Show, so it is already True when the new form's Load
                    ' handler runs during Show.
                    Frm_MDI.New_AAP = True
                    newAAPScreen.Show()
                End If
            Else
                MsgBox("Please provide a name for your new AAP", MsgBoxStyle.Critical, "EVRAZO")
            End If
        End If

        log.Debug("<<")
    End Sub

    Private Sub pictureBoxOpenAPP_Click(sender As Object, e As EventArgs) Handles pictureBoxOpenAPP.Click
        log.Debug(">>")

        Dim openAAP As New Frm_OpenExistingAAP
        ' ShowDialog does not dispose the form, so it is disposed explicitly once the dialog
        ' closes.
        openAAP.ShowDialog()
        openAAP.Dispose()

        log.Debug("<<")
    End Sub

    Private Sub pictureBoxHelp_Click(sender As Object, e As EventArgs) Handles pictureBoxHelp.Click
        log.Debug(">>")

        ' The help file is expected in the application's startup folder.
        Help.ShowHelp(Me, Application.StartupPath.ToString & "\EVRAZO.chm")

        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrint_Click(sender As Object, e As EventArgs) Handles pictureBoxPrint.Click
        log.Debug(">>")

        ' A file must first be created here or opened, which sets DB_LOCATION.
        If Frm_MDI.DB_LOCATION IsNot Nothing Then
            Dim printDialog = New Frm_Report_All_Steps()
            printDialog.ShowDialog()
            printDialog.Dispose()
        Else
            MessageBox.Show("Please open an AAP first")
        End If

        log.Debug("<<")
    End Sub

    Private Sub pictureBoxAboutAPP_Click(sender As Object, e As EventArgs) Handles pictureBoxAboutAPP.Click
        log.Debug(">>")

        Dim aboutAPP As New Frm_About
        aboutAPP.ShowDialog()
        aboutAPP.Dispose()

        log.Debug("<<")
    End Sub

    Private Sub pictureBoxInformation_Click(sender As Object, e As EventArgs) Handles pictureBoxInformation.Click
        log.Debug(">>")

        ' This opens the same help file as the Help button.
        Help.ShowHelp(Me, Application.StartupPath.ToString & "\EVRAZO.chm")

        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' The box moves 10 px up and left while growing from 100 to 120 px, so its centre stays fixed.
    ''' A box at (50,50) with size 100x100 moves to (40,40) at 120x120, and its centre stays at
    ''' (100,100).
    ''' </summary>
    Private Sub ZoomOut(ByRef pictureBox As PictureBox)
        pictureBox.Location = New Point(pictureBox.Location.X - 10, pictureBox.Location.Y - 10)
        pictureBox.Size = New Size(120, 120)
    End Sub

    ''' <summary>
    ''' This undoes ZoomOut by moving the box 10 px back down and right and restoring it to 100x100.
    ''' </summary>
    Private Sub ZoomIn(ByRef pictureBox As PictureBox)
        pictureBox.Location = New Point(pictureBox.Location.X + 10, pictureBox.Location.Y + 10)
        pictureBox.Size = New Size(100, 100)
    End Sub

    ''' <summary>
    ''' Every enter handler needs its matching leave handler, otherwise the location would drift by
    ''' 10 px with each hover.
    ''' </summary>
    Private Sub pictureBoxNewAPP_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxNewAPP.MouseEnter
        ZoomOut(pictureBoxNewAPP)
    End Sub

    Private Sub pictureBoxNewAPP_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxNewAPP.MouseLeave
        ZoomIn(pictureBoxNewAPP)
    End Sub

    Private Sub pictureBoxOpenAPP_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxOpenAPP.MouseEnter
        ZoomOut(pictureBoxOpenAPP)
    End Sub

    Private Sub pictureBoxOpenAPP_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxOpenAPP.MouseLeave
        ZoomIn(pictureBoxOpenAPP)
    End Sub

    Private Sub pictureBoxHelp_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxHelp.MouseEnter
        ZoomOut(pictureBoxHelp)
    End Sub

    Private Sub pictureBoxHelp_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxHelp.MouseLeave
        ZoomIn(pictureBoxHelp)
    End Sub

    Private Sub pictureBoxPrint_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxPrint.MouseEnter
        ZoomOut(pictureBoxPrint)
    End Sub

    Private Sub pictureBoxPrint_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxPrint.MouseLeave
        ZoomIn(pictureBoxPrint)
    End Sub

    Private Sub pictureBoxAboutAPP_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxAboutAPP.MouseEnter
        ZoomOut(pictureBoxAboutAPP)
    End Sub

    Private Sub pictureBoxAboutAPP_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxAboutAPP.MouseLeave
        ZoomIn(pictureBoxAboutAPP)
    End Sub

    Private Sub LinkLabelEEOPriviRel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelEEOPriviRel.LinkClicked
        log.Debug(">>")

        ' The link opens in a new browser window by starting the iexplore executable with the
        ' "-new" argument.
        Dim psi As New ProcessStartInfo
        With psi
            .FileName = "iexplore"
            .Arguments = "-new http://www.aap-vendor.example"
        End With
        'Process is defined in System.Diagnostics
        Process.Start(psi)

        log.Debug("<<")
    End Sub
End Class
