' The form lists earlier AAP database files and opens one into the main MDI window, either picked
' from the list or chosen in a file dialog. Load fills the list from the rows returned by
' AAP_EXISTANCE, keeping only entries whose file exists on disk. Both open paths check the file
' through AAPSUBDB, store its path in Frm_MDI.DB_LOCATION, enable the main menus, show the welcome
' screen and Frm_PreliminaryData, set the shared Fill_Data flag and close this form. Existing
' children of the main window are closed first through CloseDisabled. LBox is a list box that
' skips handle creation once disposed.
Imports System.ComponentModel
Imports System.IO
Imports EVRAZO.MAINDATABASE
Imports EVRAZO.FUNCTIONS
Imports EVRAZO.SUBDATABASE
Imports EVRAZO.REGISTRY
Imports log4net
Public Class Frm_OpenExistingAAP
    ''' <summary>
    ''' The folder is UserAppDataPath with its last segment cut off, separator included, so a path
    ''' ending "\A\B" becomes one ending "\A".
    ''' </summary>
    Dim AAP_EXISTANCE As New AAP_Existance(Application.UserAppDataPath.Replace(IO.Path.DirectorySeparatorChar & Path.GetFileName(Application.UserAppDataPath), ""))
    ''' <summary>
    ''' Here the separator is kept, so "C:\A\B" gives "C:\A\" and the result is
    ''' "C:\A\Database\AAP_Maker_Main.aap".
    ''' </summary>
    Dim AAPSUBDB As New SUBDATABASE.SUBDATABASE(Application.UserAppDataPath.Replace(Path.GetFileName(Application.UserAppDataPath), "") & "Database\AAP_Maker_Main.aap")
    ''' <summary>
    ''' Set to True by both open paths just before Frm_PreliminaryData is shown; this form never
    ''' resets it.
    ''' </summary>
    Public Shared Fill_Data As Boolean
    Dim MyDocLocation As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
    Private log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' The file must pass three checks in turn: the extension, a non-Nothing result from
    ''' Check_Db_File, then Verify_Version. Each failure shows its own message box. e.Cancel is
    ''' never set, so the dialog closes on every outcome and the user is back on this form after a
    ''' failure.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(ByVal sender As Object, ByVal e As CancelEventArgs) Handles OpenFileDialog1.FileOk
        log.Debug(">>")
        Dim FileArr() As String
        ' The extension is the text after the last dot, compared ignoring case, so "Plan.AAP"
        ' is accepted. A name with no dot is compared as a whole.
        FileArr = Split(OpenFileDialog1.FileName, ".")
        If String.Equals(FileArr(FileArr.Length - 1), "aap", StringComparison.OrdinalIgnoreCase) Then
            If AAPSUBDB.Check_Db_File(Trim(OpenFileDialog1.FileName)) IsNot Nothing Then
                If AAPSUBDB.Verify_Version(Trim(OpenFileDialog1.FileName)) Then
                    ' The dialog path also records the file through
                    ' Insert_Sub_AAP_For_OpenExisting, which Open does not do.
                    Frm_MDI.DB_LOCATION = OpenFileDialog1.FileName
                    Frm_MDI.SetTextForMDI()
                    Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_File").Enabled = True
                    Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_SaveAAP").Enabled = True
                    Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_RenameAAP").Enabled = True
                    Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_GoTo").Enabled = True
                    ' The Report menu is disabled while RenewStatus is True and enabled otherwise.
                    If AAP_Registry.RenewStatus Then
                        Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Report").Enabled = False
                    Else
                        Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Report").Enabled = True
                    End If
                    Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Help").Enabled = True
                    ' Children are closed before the welcome screen is created, so the new welcome
                    ' screen is not among the forms closed.
                    For Each child As Form In Frm_MDI.GlobalForm.MdiChildren
                        CloseDisabled(child)
                    Next
                    Dim frm As Frm_WelcomeScreen = New Frm_WelcomeScreen()
                    frm.MdiParent = Frm_MDI.GlobalForm
                    frm.Show()

                    ' Reads the AAP name from the chosen file for the current Frm_MDI.Period_id.
                    ' The name and the path are then passed to Insert_Sub_AAP_For_OpenExisting.
                    Dim Func As New AAP_Functions(Frm_MDI.Period_id, OpenFileDialog1.FileName)
                    Dim AAP_Frm As New Frm_PreliminaryData
                    AAPSUBDB.Insert_Sub_AAP_For_OpenExisting(OpenFileDialog1.FileName, Func.Get_AAPName())
                    AAP_Frm.MdiParent = Frm_MDI.GlobalForm
                    Fill_Data = True
                    AAP_Frm.Show()
                    ' The file dialog has disabled this form, and Mono ignores Close() on a disabled form.
                    Me.Enabled = True
                    Me.Close()
                Else
                    MsgBox("Not a valid database file.", MsgBoxStyle.Critical, "EVRAZO")
                End If
            Else
                MsgBox("Not a valid database file.", MsgBoxStyle.Critical, "EVRAZO")
            End If
        Else
            MsgBox("File format not supported.", MsgBoxStyle.Critical, "EVRAZO")
        End If
        log.Debug("<<")
    End Sub

    Private Sub Frm_OpenExistingAAP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' log4net is configured before the first log call, because this form's logger writes from
        ' its first event.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Dim FolderPath As String
        ' If creating the folder fails, the exception is swallowed and the list is still built.
        ' Bare-name lookups below then find no file.
        If Not Directory.Exists(MyDocLocation & "\EVRAZO") Then
            Dim CreateDir As DirectoryInfo = Nothing
            Try
                CreateDir = Directory.CreateDirectory(MyDocLocation & "\EVRAZO")
            Catch ex As Exception

            End Try
        End If
        Dim DsExistAAP As New DataSet
        ' A Nothing result or a DataSet with no tables leaves the list empty, which leads to the
        ' message further down.
        DsExistAAP = AAP_EXISTANCE.OpenexistingAAP()

        If DsExistAAP IsNot Nothing Then
            If DsExistAAP.Tables.Count > 0 Then
                Dim DtExistingAAP As DataTable = DsExistAAP.Tables(0)
                For Each drExistAAP As DataRow In DtExistingAAP.Rows
                    ' A Location that is already a full path to an existing file is listed as it
                    ' stands.
                    If (File.Exists(CStr(drExistAAP("Location")))) Then
                        lst_OpenExisting.Items.Add(CStr(drExistAAP("Location")))
                    Else
                        ' A stored Location that is not an existing path is treated as a bare
                        ' name, e.g. "Budget" becomes "<Documents>\EVRAZO\Budget.aap". Rows
                        ' found in neither place are left out of the list.
                        FolderPath = MyDocLocation & "\EVRAZO\" & CStr(drExistAAP("Location")) & ".aap"
                        If (File.Exists(FolderPath)) Then
                            lst_OpenExisting.Items.Add(FolderPath)
                        End If
                    End If
                Next
            End If
        End If
        ' The form stays open after this message, so the user can still browse for a file.
        If lst_OpenExisting.Items.Count = 0 Then
            MsgBox("There is no AAP present. Create a new AAP or Browse for an existing one.", MsgBoxStyle.Information, "EVRAZO")
        End If
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Unlike the other open handlers, this one closes each child with a plain Close() rather than
    ''' CloseDisabled.
    ''' </summary>
    Private Sub btn_open_Click(sender As Object, e As EventArgs)

        log.Debug(">>")
        For Each child As Form In Frm_MDI.GlobalForm.MdiChildren
            child.Close()
        Next
        Frm_MDI.New_AAP = False

        Open()
        log.Debug("<<")
    End Sub

    Private Sub btn_Browse_Click(sender As Object, e As EventArgs)
        log.Debug(">>")
        OpenFileDialog1.ShowDialog()
        log.Debug("<<")
    End Sub

    Private Sub btn_close_Click(sender As Object, e As EventArgs)
        log.Debug(">>")
        Me.Close()
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' A double-click follows the same steps as the Open picture box: close the children, clear
    ''' New_AAP, then call Open.
    ''' </summary>
    Private Sub lst_OpenExisting_DoubleClick(sender As Object, e As EventArgs) Handles lst_OpenExisting.DoubleClick
        log.Debug(">>")
        For Each child As Form In Frm_MDI.GlobalForm.MdiChildren
            CloseDisabled(child)
        Next
        Frm_MDI.New_AAP = False
        Open()
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' If nothing is selected or the selected file is gone, strDbPAth stays empty, File.Exists
    ''' fails and the moved-or-deleted message appears. This path runs only Verify_Version, not
    ''' Check_Db_File.
    ''' </summary>
    Public Sub Open()
        log.Debug(">>")
        Dim strDbPAth As String = String.Empty
        If (File.Exists(CStr(lst_OpenExisting.SelectedItem))) Then
            strDbPAth = CStr(lst_OpenExisting.SelectedItem)
        End If
        If (File.Exists(strDbPAth)) Then
            If AAPSUBDB.Verify_Version(strDbPAth) Then

                Frm_MDI.DB_LOCATION = strDbPAth
                Frm_MDI.SetTextForMDI()
                Fill_Data = True
                Dim AAPSUBDB As New SUBDATABASE.SUBDATABASE(Application.UserAppDataPath.Replace(Path.GetFileName(Application.UserAppDataPath), "") & "Database\AAP_Maker_Main.aap")
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_File").Enabled = True
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_SaveAAP").Enabled = True
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_RenameAAP").Enabled = True
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_GoTo").Enabled = True
                If AAP_Registry.RenewStatus Then
                    Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Report").Enabled = False
                Else
                    Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Report").Enabled = True
                End If
                Frm_MDI.GlobalForm.DotNetBarManager1.GetItem("menu_Help").Enabled = True
                Dim frm As Frm_WelcomeScreen = New Frm_WelcomeScreen()
                frm.MdiParent = Frm_MDI.GlobalForm
                frm.Show()

                Dim AAP_Frm As New Frm_PreliminaryData
                AAP_Frm.MdiParent = Frm_MDI.GlobalForm
                ' This form is closed before Frm_PreliminaryData is shown, the reverse of the
                ' order in the dialog handler.
                Me.Close()
                AAP_Frm.Show()
            Else
                MsgBox("Not a valid database version.", MsgBoxStyle.Critical, "EVRAZO")
            End If
        Else
            MsgBox("The file is not present on the selected location. It has been moved or deleted.", MsgBoxStyle.Critical, "EVRAZO")
        End If
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Closes a child of the main window while a modal dialog is up. Mono disables the other forms
    ''' during a modal dialog and ignores Close() on a disabled form, so the child and the main
    ''' window are enabled for the close and the main window is then set back.
    ''' </summary>
    Private Sub CloseDisabled(ByVal frm As Form)
        ' The main window's enabled state is saved so it can be restored once the child is closed,
        ' leaving the modal dialog's disabling in place.
        Dim mdiEnabled As Boolean = Frm_MDI.GlobalForm.Enabled
        Frm_MDI.GlobalForm.Enabled = True
        frm.Enabled = True
        frm.Close()
        Frm_MDI.GlobalForm.Enabled = mdiEnabled
    End Sub

    ''' <summary>
    ''' The Open picture box is enabled only while an item is selected, so a click on it always has
    ''' a selection to pass to Open.
    ''' </summary>
    Private Sub lst_OpenExisting_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lst_OpenExisting.SelectedIndexChanged
        log.Debug(">>")
        If lst_OpenExisting.SelectedIndex = -1 Then
            pictureBoxOpen.Enabled = False
        Else
            pictureBoxOpen.Enabled = True
        End If
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxClose_Click(sender As Object, e As EventArgs) Handles pictureBoxClose.Click
        log.Debug(">>")
        Me.Close()
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxBrowse_Click(sender As Object, e As EventArgs) Handles pictureBoxBrowse.Click
        log.Debug(">>")
        OpenFileDialog1.ShowDialog()
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxOpen_Click(sender As Object, e As EventArgs) Handles pictureBoxOpen.Click
        log.Debug(">>")
        For Each child As Form In Frm_MDI.GlobalForm.MdiChildren
            CloseDisabled(child)
        Next
        Frm_MDI.New_AAP = False
        Open()
        log.Debug("<<")
    End Sub
End Class

''' <summary>
''' A ListBox that refuses to create a window handle once it has been disposed. A late handle
''' request on a disposed list then does nothing instead of building a new native control.
''' </summary>
Public Class LBox
    Inherits ListBox

    Public Sub New()

    End Sub

    Protected Overrides Sub CreateHandle()

        If (Not IsDisposed) Then
            MyBase.CreateHandle()
        End If
    End Sub
End Class
