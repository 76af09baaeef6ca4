' Hosts every other window of the application as an MDI parent and turns each menu command into
' the form or file action behind it. Load sets up logging, registers itself as the shared
' GlobalForm, clears old registry state, shows the welcome child and then calls
' APPLICATION_LOAD.START. The shared DB_LOCATION names the open file. The New, Save, Demo and
' Delete commands set it, and SetTextForMDI then passes it to AAP_MENU_ARRAY and writes the title
' bar. PopupOpen reads AAP_MENU_ARRAY's flags each time the Go To or Report menu opens, and those
' flags decide which steps are enabled. Step forms replace the other children through
' CloseAllChild, while report viewers open beside them, all over a gradient painted on both the
' form and its MDI client.
Imports System.IO
Imports System.Collections.ObjectModel
Imports EVRAZO.FUNCTIONS
Imports EVRAZO.MAINDATABASE
Imports EVRAZO.SUBDATABASE
Imports Microsoft.Win32
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Security.Permissions


Public Class Frm_MDI
    ''' <summary>
    ''' Backing store for GlobalForm. It can still hold a form that has been disposed; the getter
    ''' replaces such a form before returning it.
    ''' </summary>
    Private Shared m_GlobalForm As Frm_MDI
    Private log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    ''' <summary>
    ''' Full path of the open file, or Nothing while no file is open. The save and print-all
    ''' commands test for Nothing before using it, and SetTextForMDI copies it into AAP_MENU_ARRAY.
    ''' </summary>
    Public Shared DB_LOCATION As String
    Public Shared New_AAP As Boolean
    Public Shared First_Run As Boolean = False
    Public Shared DB_LOCATION_CommandLine As String = ""
    Public shared DB_OPENDATE As String = ""
    ''' <summary>
    ''' Set once an exit is under way, so that the Closing handler calls Application.Exit only once.
    ''' The Exit menu sets it before it calls exit itself.
    ''' </summary>
    Public Shared isTimeToExitTheApplication As Boolean = False
    ''' <summary>
    ''' This form only reads it: it goes to each AAP_Functions built here and to the compensation
    ''' report.
    ''' </summary>
    Public Shared Period_id As Integer = 1
    Public Shared No_OF_Applicant As Boolean = False
    Public Shared Ds_CensusData As DataSet = New DataSet
    Public Shared Imp_census_Data_Mody As Boolean = False
    ''' <summary>
    ''' Stays 1 until Load measures the screen's horizontal DPI and stores 96 divided by it.
    ''' </summary>
    Public Shared CurrentFactorX As Single = 1

    Public Shared Job_Grp_Code_Grp1 As String
    Public Shared Job_Grp_Code_Grp2 As String

    Friend controlsNames As New ControlsNames
    ''' <summary>
    ''' Field initializers run before the constructor body, so this helper exists as soon as the
    ''' form does. Its START is called as the last step of Load.
    ''' </summary>
    Dim APPLICATIONLOAD As New APPLICATION_LOAD(Me)
    ''' <summary>
    ''' Built when the form is created, from whatever DB_LOCATION held at that moment. The save and
    ''' department branches build their own instances from the current path instead.
    ''' </summary>
    Dim AAPFunctions As New AAP_Functions(Period_id, DB_LOCATION)

    ''' <summary>
    ''' ANSI FindWindow. Passing IntPtr.Zero as the window name matches a top-level window of the
    ''' given class whatever its title; DetectExcel uses it this way.
    ''' </summary>
    Public Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As IntPtr) As IntPtr

    ''' <summary>
    ''' ANSI SendMessage with pointer-sized wParam and lParam. DetectExcel uses it to send one
    ''' message to a window found by FindWindow.
    ''' </summary>
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

    Public Sub New()

                ' This call is required by the Windows Form Designer.
                InitializeComponent()
                ' Double buffering, all painting in WM_PAINT and redraw on resize cut flicker of
                ' the full-window gradient. UserPaint makes the form paint itself, which OnPaint
                ' does through PaintBackground.
                Me.SetStyle(ControlStyles.DoubleBuffer, True)
                Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
                Me.SetStyle(ControlStyles.ResizeRedraw, True)
                Me.SetStyle(ControlStyles.UserPaint, True)
                ' Add any initialization after the InitializeComponent() call.
            End Sub

    Public Shared Property GlobalForm As Frm_MDI
        Get
            ' A disposed form can't be shown again, so the getter builds a fresh one whenever the
            ' stored form is missing or disposed. The setter replaces the stored form outright,
            ' with no check.
            If m_GlobalForm Is Nothing OrElse m_GlobalForm.IsDisposed Then
                m_GlobalForm = New Frm_MDI()
            End If
            Return Frm_MDI.m_GlobalForm
        End Get
        Set(ByVal Value As Frm_MDI)
            Frm_MDI.m_GlobalForm = Value
        End Set
    End Property

    Private Sub Frm_MDI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Logging is configured from the application's XML configuration before the first log
        ' call, so this call and all later ones reach the configured appenders.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        ' The instance registers itself before any child is created. Otherwise the GlobalForm
        ' getter, used below as the welcome screen's parent, would construct a second Frm_MDI.
        GlobalForm = Me

        Dim g As System.Drawing.Graphics = Me.CreateGraphics()
        ' Example: at 120 DPI this gives 96 / 120 = 0.8; at 96 DPI the factor stays 1. The
        ' Graphics is only needed for the reading and is disposed at once.
        CurrentFactorX = 96 / g.DpiX
        g.Dispose()

        Dim commandLine As ReadOnlyCollection(Of String) = My.Application.CommandLineArgs

        Dim count As Integer = 0
        ' Each pass overwrites the shared field, so it ends holding the last argument. With
        ' arguments x and "a b.aap" it holds "a b.aap"; with no arguments it keeps its empty
        ' initial value.
        While (count <= (commandLine.Count - 1))
            DB_LOCATION_CommandLine = commandLine(count)
            count = count + 1
        End While

        ' The welcome screen is the one child type that CloseAllChild and the menu handlers' close
        ' loops leave open.
        Dim objNewAAP As New Frm_WelcomeScreen()
        objNewAAP.MdiParent = GlobalForm
        objNewAAP.Show()

        ' These menus stay off until a file is opened. The New, Save, Demo and Delete branches
        ' turn them back on once DB_LOCATION is set.
        DotNetBarManager1.GetItem("menu_File").Enabled = False
        DotNetBarManager1.GetItem("menu_GoTo").Enabled = False
        DotNetBarManager1.GetItem("menu_SaveAAP").Enabled = False
        DotNetBarManager1.GetItem("menu_Report").Enabled = False
        DotNetBarManager1.GetItem("menu_Help").Enabled = False

        ' All four keys are opened writable under the current user. OpenSubKey returns Nothing for
        ' a key that doesn't exist, and each check below depends on that.
        Dim RegKey As RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE", True)
        Dim RegKey1 As RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\EVRAZO", True)
        Dim RegKey2 As RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\EVRAZOAPP", True)
        Dim RegKey3 As RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\EvraZoSetup\VistaSetup", True)

        If (Not (RegKey Is Nothing)) Then

            If (Not (RegKey1 Is Nothing)) Then
                ' Deletes the whole EVRAZO and EVRAZOAPP subtrees under SOFTWARE whenever they
                ' exist, on every start.
                RegKey.DeleteSubKeyTree("EVRAZO")
            End If

            If (Not (RegKey2 Is Nothing)) Then
                RegKey.DeleteSubKeyTree("EVRAZOAPP")
            End If

            ' The VistaSetup value works as a run-once marker. When it is absent it is written as
            ' 1 and a subkey is created, so the per-user main database below is deleted only on
            ' that first start.
            If (Not (RegKey3 Is Nothing)) Then

                If (RegKey3.GetValue("VistaSetup") Is Nothing) Then
                    RegKey3.SetValue("VistaSetup", 1)
                    RegKey3.CreateSubKey("VistaSetup")
                    Try

                        ' The path drops the last segment of UserAppDataPath and appends
                        ' Database\: for C:\Data\App\V it gives C:\Data\App\Database\. Any failure
                        ' in the check or the delete is swallowed, so startup goes on.
                        If (Directory.Exists(Application.UserAppDataPath.Replace(System.IO.Path.GetFileName(Application.UserAppDataPath), "") & "Database\")) Then

                            If (File.Exists(Application.UserAppDataPath.Replace(System.IO.Path.GetFileName(Application.UserAppDataPath), "") & "Database\AAP_Maker_Main.aap")) Then
                                File.Delete(Application.UserAppDataPath.Replace(System.IO.Path.GetFileName(Application.UserAppDataPath), "") & "Database\AAP_Maker_Main.aap")
                            End If

                        End If

                    Catch ex As Exception

                    End Try

                End If

            End If


        End If

        ' The Report menu is kept off while the licence is in the renew state. The demo branch
        ' applies the same rule when it enables menus.
        If REGISTRY.AAP_Registry.RenewStatus = True Then
            DotNetBarManager1.GetItem("menu_Report").Enabled = False
        End If

        ' Runs last, once the welcome child exists and the menus are in their initial disabled
        ' state.
        APPLICATIONLOAD.START()

        log.Debug("<<")
    End Sub

    Private Sub DotNetBarManager1_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")
        ' Every toolbar and menu command arrives here, and the clicked item's Name picks the
        ' branch. Unmatched names fall through to the final log call without effect.
        Dim item As DevComponents.DotNetBar.BaseItem = CType(sender, DevComponents.DotNetBar.BaseItem)

        If (item.Name = "menu_NewAAP") Then
            Dim frm As Form
            ' MdiChildren returns an array copy, so closing a child inside the loop doesn't
            ' disturb the iteration. Every child whose type isn't the welcome screen's is closed.
            For Each frm In Me.MdiChildren

                If (Not (Frm_WelcomeScreen.GetType Is frm.GetType)) Then
                    frm.Close()
                End If

            Next

            Dim SaveFileDialog1 As New SaveFileDialog
            SaveFileDialog1.Title = "New"
            SaveFileDialog1.ValidateNames = True
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.CheckPathExists = True
            SaveFileDialog1.DefaultExt = "aap"
            SaveFileDialog1.Filter = "EvraZo Database File (*.aap)|*.aap|All Files (*.*)|*.*"
            ' The dialog starts in My Documents, or in the application's subfolder there when that
            ' folder exists.
            SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)


            If (Directory.Exists(SaveFileDialog1.InitialDirectory & "\EVRAZO")) Then
                SaveFileDialog1.InitialDirectory &= "\EVRAZO"
            End If

            If (SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                ' Wraps the per-user main database, found by the same path rule used in Load. The
                ' new file is registered and created through this wrapper.
                Dim subDataBase_MainDatabase = New SUBDATABASE.SUBDATABASE(Application.UserAppDataPath.Replace(System.IO.Path.GetFileName(Application.UserAppDataPath), "") & "Database\AAP_Maker_Main.aap")
                ' An OK with an empty file name gets the message in the Else branch, and nothing
                ' is created.
                If (SaveFileDialog1.FileName.Length > 0) Then
                    ' Takes the text between the last "\" or "/" and the last ".", e.g. "C:\Docs\Plan
                    ' 2.aap" gives "Plan 2". It needs a "." after that separator; otherwise the
                    ' length is negative and Substring throws.
                    Dim Title As String = SaveFileDialog1.FileName.Substring(SaveFileDialog1.FileName.LastIndexOfAny("\/".ToCharArray()) + 1, SaveFileDialog1.FileName.LastIndexOf(".") - SaveFileDialog1.FileName.LastIndexOfAny("\/".ToCharArray()) - 1)

                    ' On a confirmed replace the old file is deleted and the jump skips
                    ' Insert_Sub_AAP, so the file is rebuilt and seeded without a second
                    ' registration. A declined replace leaves everything as it was.
                    If File.Exists(SaveFileDialog1.FileName) Then
                        If (MsgBox("There is already an AAP exists with same name. Are you sure you won’t to replace it. ", MsgBoxStyle.YesNo, "EVRAZO") = vbYes) Then
                            File.Delete(SaveFileDialog1.FileName)
                            GoTo new_aap
                        End If

                    Else

                        subDataBase_MainDatabase.Insert_Sub_AAP(SaveFileDialog1.FileName, Title)
new_aap:
                        subDataBase_MainDatabase.Create_Sub_AAP_Database(SaveFileDialog1.FileName)
                        ' Single quotes in the title are doubled for this call, so Bob's Plan
                        ' becomes Bob''s Plan. Insert_Sub_AAP above received the title unchanged.
                        subDataBase_MainDatabase.Insert_First_AAP(Replace(Title, "'", "''"), SaveFileDialog1.FileName)
                        ' From here on the new file is the open one. SetTextForMDI passes the path
                        ' to AAP_MENU_ARRAY and writes the title from it.
                        DB_LOCATION = SaveFileDialog1.FileName

                        SetTextForMDI()

                        If APPLICATION_LOAD.Application_Start = False Then
                            GlobalForm.DotNetBarManager1.GetItem("menu_File").Enabled = True
                            GlobalForm.DotNetBarManager1.GetItem("menu_SaveAAP").Enabled = True
                            GlobalForm.DotNetBarManager1.GetItem("menu_RenameAAP").Enabled = True
                            GlobalForm.DotNetBarManager1.GetItem("menu_GoTo").Enabled = True
                            GlobalForm.DotNetBarManager1.GetItem("menu_Help").Enabled = True

                        End If

                        GlobalForm.DotNetBarManager1.GetItem("menu_File").Enabled = True
                        GlobalForm.DotNetBarManager1.GetItem("menu_SaveAAP").Enabled = True
                        GlobalForm.DotNetBarManager1.GetItem("menu_RenameAAP").Enabled = True
                        GlobalForm.DotNetBarManager1.GetItem("menu_GoTo").Enabled = True
                        GlobalForm.DotNetBarManager1.GetItem("menu_Help").Enabled = True

                        ' New_AAP is set before Show, so it is already True when the preliminary
                        ' form's load events run during Show.
                        Dim Objframe As New Frm_PreliminaryData()
                        Objframe.MdiParent = Me
                        New_AAP = True
                        Objframe.Show()

                    End If

                Else
                    MsgBox("Please provide a name for your new AAP", MsgBoxStyle.Critical, "EVRAZO")
                End If


            End If


        ElseIf (item.Name = "menu_OpenAAP") Then
            ' The modal dialog does the opening work itself. This branch changes neither
            ' DB_LOCATION nor the menus.
            Dim openExistingAAP As New Frm_OpenExistingAAP
            openExistingAAP.ShowDialog()
            openExistingAAP.Dispose()
            log.Debug(">>")

        ElseIf (item.Name = "menu_SaveAAP") Then

            ' Save As needs an open file; without one only the message below is shown.
            If (Not (DB_LOCATION Is Nothing)) Then
                Dim lastLocation As String = String.Empty
                ' This is the form's own SaveFileDialog1, not the local dialog of the New branch,
                ' which is out of scope here. It starts in the same folder rule as New.
                SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                If (Directory.Exists(SaveFileDialog1.InitialDirectory & "\EVRAZO")) Then
                    SaveFileDialog1.InitialDirectory &= "\EVRAZO"
                End If
                If (SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                    Dim AAPFunctions As New AAP_Functions(Period_id, DB_LOCATION)
                    ' The copy carries the new name. The open file's stored name is switched to
                    ' the target's base name, the file is copied, and then the old name is written
                    ' back. Saving to C:\Docs\Q3.aap stores Q3 in the copy while the original
                    ' keeps its own name.
                    Dim TheLastSavingName As String = AAPFunctions.Get_AAPName()
                    lastLocation = SaveFileDialog1.FileName
                    AAPFunctions.UpdateAAPNAME(SaveFileDialog1.FileName.Substring(SaveFileDialog1.FileName.LastIndexOfAny("\/".ToCharArray()) + 1, SaveFileDialog1.FileName.LastIndexOf(".") - SaveFileDialog1.FileName.LastIndexOfAny("\/".ToCharArray()) - 1))
                    Try
                        If File.Exists(SaveFileDialog1.FileName) Then
                            If (MsgBox("A file already exists with the same name. Are you sure you want to replace it with the new one.", MsgBoxStyle.YesNo, "EVRAZO") = MsgBoxResult.Yes) Then
                                ' Choosing the open file itself as the target skips the delete and
                                ' copy but keeps lastLocation, so the same file is reopened below.
                                If DB_LOCATION = SaveFileDialog1.FileName Then Exit Try
                                File.Delete(SaveFileDialog1.FileName)
                                File.Copy(DB_LOCATION, SaveFileDialog1.FileName)
                            Else
                                ' Clearing lastLocation, on a declined replace or on any exception
                                ' from the delete or copy, stops the session switch below.
                                lastLocation = String.Empty
                            End If

                        Else
                            File.Copy(DB_LOCATION, SaveFileDialog1.FileName)
                        End If

                    Catch ex As Exception
                        lastLocation = String.Empty
                    End Try
                    ' Every path out of the Try reaches this line, so the original file gets its
                    ' old name back even when the copy failed.
                    AAPFunctions.UpdateAAPNAME(TheLastSavingName)
                End If

                ' Only a finished copy switches the session: the children close, DB_LOCATION moves
                ' to the copy, the title follows, and the preliminary form opens on it. The menus
                ' keep their current state.
                If (lastLocation.Length > 0) Then
                    Dim Objframe As Frm_PreliminaryData
                    Dim frm As Form
                    For Each frm In Me.MdiChildren

                        If (Not (Frm_WelcomeScreen.GetType Is frm.GetType)) Then
                            frm.Close()
                        End If

                    Next
                    DB_LOCATION = lastLocation
                    SetTextForMDI()
                    Objframe = New Frm_PreliminaryData()
                    Objframe.MdiParent = Me
                    Objframe.Show()
                End If

                log.Debug(">>")
            Else
                MsgBox("Currently no file is available to save. ")
                log.Debug(">>")
            End If

        ElseIf (item.Name = "menu_RenameAAP") Then


            Dim frm As Form
            For Each frm In Me.MdiChildren

                If (Not (Frm_WelcomeScreen.GetType Is frm.GetType)) Then
                    frm.Close()
                End If

            Next

            Dim OpenEXistingAAP As New Frm_RenameAAP
            OpenEXistingAAP.ShowDialog()
            OpenEXistingAAP.Dispose()
            log.Debug(">>")

        ElseIf (item.Name = "btnOpenDemoAAP") Then
            Dim frm As Form
            For Each frm In Me.MdiChildren

                If (Not (Frm_WelcomeScreen.GetType Is frm.GetType)) Then
                    frm.Close()
                End If
            Next

            ' The demo is always a fresh copy of the file shipped beside the executable, placed in
            ' the application's folder under My Documents. Any edits made to an earlier copy are
            ' lost.
            Dim myDocumentsDirectory As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            If (System.IO.Directory.Exists(myDocumentsDirectory & "\EVRAZO") = False) Then
                ' A failure to create the folder or to delete the old copy is ignored. The
                ' File.Exists check further down decides whether anything opens.
                Try
                    System.IO.Directory.CreateDirectory(myDocumentsDirectory & "\EVRAZO")
                Catch ex As Exception

                End Try
            End If

            If (File.Exists(myDocumentsDirectory & "\EVRAZO\Demo AAP.aap")) Then
                Try
                    File.Delete(myDocumentsDirectory & "\EVRAZO\Demo AAP.aap")
                Catch ex As Exception

                End Try
            End If
            Try
                ' A failed copy is logged only. If the old copy survived its failed delete, that
                ' older file can still be opened below.
                File.Copy(Application.StartupPath & "\Demo AAP.aap", myDocumentsDirectory & "\EVRAZO\Demo AAP.aap")
            Catch ex As Exception
                log.Error("", ex)
            End Try


            Dim subDataBase_MainDatabase = New SUBDATABASE.SUBDATABASE(Application.UserAppDataPath.Replace(System.IO.Path.GetFileName(Application.UserAppDataPath), "") & "Database\AAP_Maker_Main.aap")

            If File.Exists(myDocumentsDirectory & "\EVRAZO\Demo AAP.aap") Then
                ' Verify_Version must accept the copy before it becomes the open file. When it
                ' doesn't, nothing changes and no message is shown.
                If subDataBase_MainDatabase.Verify_Version((myDocumentsDirectory & "\EVRAZO\Demo AAP.aap")) Then

                    DB_LOCATION = myDocumentsDirectory & "\EVRAZO\Demo AAP.aap"

                    SetTextForMDI()

                    GlobalForm.DotNetBarManager1.GetItem("menu_File").Enabled = True
                    GlobalForm.DotNetBarManager1.GetItem("menu_SaveAAP").Enabled = True
                    GlobalForm.DotNetBarManager1.GetItem("menu_RenameAAP").Enabled = True
                    GlobalForm.DotNetBarManager1.GetItem("menu_GoTo").Enabled = True
                    ' Reports are enabled only when the licence is not in the renew state, the
                    ' same rule Load applies.
                    GlobalForm.DotNetBarManager1.GetItem("menu_Report").Enabled = Not REGISTRY.AAP_Registry.RenewStatus
                    GlobalForm.DotNetBarManager1.GetItem("menu_Help").Enabled = True

                    Dim Objframe As New Frm_PreliminaryData()
                    Objframe.MdiParent = Me
                    Objframe.Show()

                End If
            End If
            log.Debug(">>")


        ElseIf (item.Name = "menu_Password") Then
            Dim OpenEXistingAAP As New Frm_UpdatePassword
            OpenEXistingAAP.ShowDialog()
            OpenEXistingAAP.Dispose()
            log.Debug(">>")

        ElseIf (item.Name = "menu_DeleteAAP") Then
            Dim frm As Form
            For Each frm In Me.MdiChildren

                If (Not (Frm_WelcomeScreen.GetType Is frm.GetType)) Then
                    frm.Close()
                End If

            Next

            Dim DeleteExistingAAP As New Frm_DeleteExistingAAP
            DeleteExistingAAP.ShowDialog()
            DeleteExistingAAP.Dispose()

            ' The session moves only when the file that was open no longer exists after the
            ' dialog. Another known file is opened if Check_Existance finds one; otherwise the
            ' menus drop to the no-file state and the open dialog is offered.
            If Not File.Exists(Frm_MDI.DB_LOCATION) Then
                ' Here the base is UserAppDataPath without its last segment and without a trailing
                ' separator, so C:\Data\App\V gives C:\Data\App. This differs from the Database\
                ' path built elsewhere.
                Dim AAPExistObj As AAP_Existance = New AAP_Existance(Application.UserAppDataPath.Replace(IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileName(Application.UserAppDataPath), ""))
                If Not AAPExistObj.Check_Existance("") Is Nothing Then

                    ' Check_Existance is called a second time to get the value, with the same
                    ' empty argument as the test above.
                    DB_LOCATION = AAPExistObj.Check_Existance("")
                    SetTextForMDI()
                    GlobalForm.DotNetBarManager1.GetItem("menu_File").Enabled = True
                    GlobalForm.DotNetBarManager1.GetItem("menu_GoTo").Enabled = True
                    GlobalForm.DotNetBarManager1.GetItem("menu_SaveAAP").Enabled = True
                    GlobalForm.DotNetBarManager1.GetItem("menu_RenameAAP").Enabled = True
                    GlobalForm.DotNetBarManager1.GetItem("menu_Report").Enabled = True
                    GlobalForm.DotNetBarManager1.GetItem("menu_Help").Enabled = True
                Else
                    GlobalForm.DotNetBarManager1.GetItem("menu_File").Enabled = True
                    GlobalForm.DotNetBarManager1.GetItem("menu_GoTo").Enabled = False
                    GlobalForm.DotNetBarManager1.GetItem("menu_SaveAAP").Enabled = False
                    GlobalForm.DotNetBarManager1.GetItem("menu_RenameAAP").Enabled = False
                    GlobalForm.DotNetBarManager1.GetItem("menu_Report").Enabled = False
                    GlobalForm.DotNetBarManager1.GetItem("menu_Help").Enabled = True
                    Dim OpenEXistingAAP As New Frm_OpenExistingAAP
                    OpenEXistingAAP.ShowDialog()
                    OpenEXistingAAP.Dispose()
                End If
                log.Debug(">>")
            Else
                log.Debug(">>")
            End If

        ElseIf (item.Name = "menu_CloseAAP") Then
            ' Only the step and report windows close here. DB_LOCATION, the title and the menus
            ' keep the state of the file that was open.
            Dim frm As Form
            For Each frm In Me.MdiChildren

                If (Not (Frm_WelcomeScreen.GetType Is frm.GetType)) Then
                    frm.Close()
                End If

            Next
            log.Debug(">>")

        ElseIf (item.Name = "menu_Exit") Then
            ' The flag is set before Application.Exit, so the Closing handler does not start the exit
            ' again when exit closes this form.
            isTimeToExitTheApplication = True

            Application.Exit()
            log.Debug(">>")

        ElseIf (item.Name = "menu_PreliminaryData") Then

            ' Each step command replaces every child except the welcome screen with the one step
            ' form. The report viewers further down don't do this.
            CloseAllChild()
            Dim Objframe As New Frm_PreliminaryData()
            Objframe.MdiParent = Me
            Objframe.Show()
            log.Debug(">>")

        ElseIf (item.Name = "menu_EmployeeDatabase") Then
            CloseAllChild()
            Dim Objfrm_EmployeeDatabase As New Frm_EmployeeDatabase()
            Objfrm_EmployeeDatabase.MdiParent = Me
            Objfrm_EmployeeDatabase.Show()
            log.Debug(">>")

        ElseIf (item.Name = "menu_FeederDatabase") Then
            CloseAllChild()
            Dim Objfrm_FeederDatabase As New Frm_FeederDatabase()
            Objfrm_FeederDatabase.MdiParent = Me
            Objfrm_FeederDatabase.Show()
            log.Debug(">>")


        ElseIf (item.Name = "menu_CensusDatabase") Then
            CloseAllChild()
            Dim Objfrm_CensusDatabase As New Frm_CensusDatabase()
            Objfrm_CensusDatabase.MdiParent = Me
            Objfrm_CensusDatabase.Show()
            log.Debug(">>")

        ElseIf (item.Name = "menuEditCut") Then
            ' SendKeys sends the shortcut to whichever control has focus, so Cut, Copy and Paste
            ' act on the active field.
            SendKeys.Send("^X")
            log.Debug(">>")
        ElseIf (item.Name = "menuEditCopy") Then

            SendKeys.Send("^C")
            log.Debug(">>")

        ElseIf (item.Name = "menuEditPast") Then
            SendKeys.Send("^V")
            log.Debug(">>")

        Else

            ' Every matched branch in this chain ends with Exit Sub. The chain after this Try
            ' therefore sees only other names, or runs after an exception caught here, when none
            ' of its branches match.
            Try


                If (item.Name = "menu_CompensationAnalysisReport") Then


                    ' This report opens beside the current children. If the form says not all
                    ' employees have the needed dates, it is closed unseen and the explanation is
                    ' shown instead.
                    Dim ObjForm As New Frm_Report(Period_id, "3")
                    ObjForm.MdiParent = Me

                    If ObjForm.dateAllEmp = True Then
                        ObjForm.Show()
                    Else
                        ObjForm.Close()
                        MsgBox("You must enter date of hire and date in current job on ALL employees in order for this report to be generated.")
                    End If

                    log.Debug(">>")
                    Exit Sub

                ElseIf (item.Name = "menu_AvailabilityAnalysis") Then

                    CloseAllChild()
                    Dim ObjForm As New Frm_AvailabilityAnalysis()
                    ObjForm.MdiParent = Me
                    ObjForm.Show()
                    log.Debug(">>")
                    Exit Sub

                ElseIf (item.Name = "menu_PriorYearAnalysis") Then

                    CloseAllChild()
                    Dim ObjForm As New Frm_PriorYearAnalysis()
                    ObjForm.MdiParent = Me
                    ObjForm.Show()
                    log.Debug(">>")
                    Exit Sub

                ElseIf (item.Name = "menu_ImpactAnalysisHiring") Then

                    CloseAllChild()
                    Dim ObjForm As New Frm_AdvImpactAnalysisHiringStep7()
                    ObjForm.MdiParent = Me
                    ObjForm.Show()
                    log.Debug(">>")
                    Exit Sub

                ElseIf (item.Name = "menu_ImpactAnalysisPromotion") Then

                    CloseAllChild()
                    Dim ObjForm As New Frm_ImpactAnalysisPromotionStep8()
                    ObjForm.MdiParent = Me
                    ObjForm.Show()
                    log.Debug(">>")
                    Exit Sub


                ElseIf (item.Name = "menu_ImpactAnalysisTermination") Then

                    CloseAllChild()
                    Dim ObjForm As New Frm_ImpactAnalysisTermination_MostFavored()
                    ObjForm.MdiParent = Me
                    ObjForm.Show()
                    log.Debug(">>")
                    Exit Sub

                ElseIf (item.Name = "menu_ActionOrientedProgram") Then

                    CloseAllChild()

                    Dim objAOP As New Frm_ActionOrientedPrograms
                    objAOP.MdiParent = Me
                    objAOP.Show()
                    log.Debug(">>")
                    Exit Sub


                ElseIf (item.Name = "menu_TableOfContents") Then

                    CloseAllChild()
                    Dim ObjForm As New Frm_Table_Contents()
                    ObjForm.MdiParent = Me
                    ObjForm.Show()
                    log.Debug(">>")
                    Exit Sub


                ElseIf (item.Name = "menu_Step13") Then

                    CloseAllChild()
                    Dim ObjForm As New Frm_Step13()
                    ObjForm.MdiParent = Me
                    ObjForm.Show()
                    log.Debug(">>")
                    Exit Sub

                ElseIf (item.Name = "menu_Step14") Then

                    CloseAllChild()
                    Dim ObjForm As New Frm_Step14()
                    ObjForm.MdiParent = Me
                    ObjForm.Show()
                    log.Debug(">>")
                    Exit Sub


                ElseIf (item.Name = "menu_FinalStep") Then

                    CloseAllChild()
                    Dim ObjForm As New Frm_AAPNarratives()
                    ObjForm.MdiParent = Me
                    ObjForm.Show()
                    log.Debug(">>")
                    Exit Sub

                ElseIf (item.Name = "menu_Toc_View") Then


                    ' Each report viewer first checks for images\blank.gif under the startup
                    ' folder. When the file is missing, the viewer doesn't open and the message
                    ' asks for a restart.
                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then
                        Dim ReportFrm As New Frm_Report_TableContents()
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()
                    Else

                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub


                ElseIf (item.Name = "menu_WorkForceAnalysis_View") Then


                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then
                        Dim ReportFrm As New Frm_Report_WorkForceAnalysis()
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()
                    Else

                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub


                ElseIf (item.Name = "menu_JobgrpKey_View") Then


                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then
                        Dim ReportFrm As New Frm_Report_JobGroup()
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()
                    Else

                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub


                ElseIf (item.Name = "menu_JobGrpAnalusis_View") Then


                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then
                        Dim ReportFrm As New Frm_Report_JobGroupAnalysis()
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()
                    Else

                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub

                ElseIf (item.Name = "menu_JobGroupListing") Then


                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then

                        Dim ReportFrm As New Frm_Report_JobGroupListing()
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()

                    Else
                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub

                ElseIf (item.Name = "menu_WorkForcePie_View") Then


                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then
                        Dim ReportFrm As New Frm_Report_WorkFlowPie()
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()
                    Else

                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub


                ElseIf (item.Name = "menu_WorkForceBar_View") Then


                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then
                        Dim ReportFrm As New Frm_Report_WorkFlowBar()
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()
                    Else

                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub

                ElseIf (item.Name = "menu_UtilizationAndAvailabilitySummary_View") Then


                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then
                        Dim ReportFrm As New Form_Report_PlacementGoalsSummary()
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()
                    Else

                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub


                ElseIf (item.Name = "menu_AvailabilityAnalysis_View") Then


                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then
                        Dim ReportFrm As New Frm_Report_Availability_Analysis()
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()
                    Else

                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub

                ElseIf (item.Name = "menu_AvailabilityAnalysisExcludingWhite_View") Then


                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then
                        Dim ReportFrm As New Frm_Report_Availability_Excluding_White()
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()
                    Else

                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub

                ElseIf (item.Name = "menu_InternalFeederPoolAnalysis_View") Then


                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then
                        Dim ReportFrm As New Frm_Report_InternalFeederPoolAnalysis()
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()
                    Else

                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub


                ElseIf (item.Name = "menu_CensusDatabase_View") Then


                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then
                        Dim ReportFrm As New Frm_Report_CensusDatabase()
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()
                    Else

                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub


                ElseIf (item.Name = "menu_ActionOrientedProgramming_View") Then


                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then
                        Dim ReportFrm As New Frm_Report_ActionOrientedProgram()
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()
                    Else

                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub

                ElseIf (item.Name = "menuDepartament") Then


                    ' Before the department report opens, every department from
                    ' Get_EmployeeDepartment gets a write-up row: an existing one is rewritten
                    ' with its trimmed plan and a missing one is inserted empty. For example,
                    ' department A with plan " Hire " and B with none end as A = "Hire" and B =
                    ' "".
                    Dim intI As Integer = 0
                    Dim aryAction As New ArrayList
                    Dim aryDepartament As New ArrayList
                    Dim objAAP As New AAP_Functions(Period_id, DB_LOCATION)
                    Dim dr As Jet.OleDb.OleDbDataReader
                    dr = objAAP.Get_EmployeeDepartment()

                    ' Inserting at intI, which equals the current count, appends. The two lists
                    ' therefore stay index-aligned, with one entry per reader row.
                    While (dr.Read())
                        aryDepartament.Insert(intI, dr("Emp_Dept"))
                        If (objAAP.Get_Count_AOP_WriteUP(dr("Emp_Dept")) <> 0) Then
                            aryAction.Insert(intI, Trim(objAAP.Get_AOP_ActionPlan(dr("Emp_Dept"))))
                        Else

                            aryAction.Insert(intI, "")
                        End If
                        intI += 1
                    End While

                    ' The reader is closed before the update loop starts writing through the same
                    ' AAP_Functions.
                    If (Not (dr.IsClosed())) Then
                        dr.Close()
                    End If

                    intI = 0
                    While (intI < aryDepartament.Count)

                        ' The count is asked again for each department because it decides between
                        ' updating an existing row and inserting a new one.
                        If (Not (objAAP.Get_Count_AOP_WriteUP(aryDepartament.Item(intI)) = 0)) Then
                            objAAP.Update_AOP_WriteUp(aryDepartament.Item(intI), aryAction.Item(intI))
                        Else
                            objAAP.Insert_AOP_WriteUp(aryDepartament.Item(intI), aryAction.Item(intI))
                        End If
                        intI += 1
                    End While

                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then
                        Dim ReportFrm As New Frm_Report_ActionOrientedProgram_Dept()
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()
                    Else

                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub


                ElseIf (item.Name = "menu_PriorYearProgress_View") Then


                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then
                        Dim ReportFrm As New Frm_Report_PriorYearAnalysis()
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()
                    Else

                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub

                ElseIf (item.Name = "menu_ImpactAnalysisHiring_View") Then


                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then
                        ' The hiring, promotion, competitive promotion and termination reports
                        ' each come as a pair. The plain view passes 2 and the racial-groups view
                        ' passes 3 to the same form type.
                        Dim ReportFrm As New Frm_Impact_Analysis_Hiring_Report(2)
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()
                    Else

                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub

                ElseIf (item.Name = "menu_ImpactAnalysisHiringRacialGrps_View") Then


                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then

                        ' Errors here are caught locally, so they never reach the outer handler
                        ' and the chain goes on to its Exit Sub.
                        Try
                            Dim ObjReport As New Frm_Impact_Analysis_Hiring_Report(3)
                            ObjReport.MdiParent = Me
                            ObjReport.Show()
                        Catch ex As Exception
                            log.Error("", ex)
                            Dim MessageError As String = ex.Message
                            ' A Crystal Reports engine error gives the install message; any other
                            ' error shows its own message.
                            If AAP_Functions.CrystalReportesEngineMessageError(MessageError) = True Then
                                MsgBox(AAP_Functions.PleaseInstallTheCrystalReports)
                            Else
                                MsgBox(MessageError)
                            End If
                        End Try

                    Else

                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub

                ElseIf (item.Name = "menu_ImpactAnalysisPromotion_View") Then


                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then
                        Dim ReportFrm As New Frm_Report_ImpactAnalysisPromotion(2)
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()
                    Else

                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub

                ElseIf (item.Name = "menu_ImpactAnalysisPromotionRacialGrps_View") Then


                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then
                        Dim ReportFrm As New Frm_Report_ImpactAnalysisPromotion(3)
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()
                    Else

                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub


                ElseIf (item.Name = "menu_ImpactAnalysisCompetPromotion_View") Then


                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then
                        Dim ReportFrm As New Frm_Report_ImpactAnalysisPromotion85(2)
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()
                    Else

                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub


                ElseIf (item.Name = "menu_ImpactAnalysisCompetPromotionRacialGrps_View") Then


                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then
                        Dim ReportFrm As New Frm_Report_ImpactAnalysisPromotion85(3)
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()
                    Else

                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub


                ElseIf (item.Name = "menu_ImpactAnalysisTermination_View") Then


                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then
                        Dim ReportFrm As New Frm_Report_ImpactAnalysisTermination(2)
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()
                    Else

                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub


                ElseIf (item.Name = "menu_ImpactAnalysisTerminationRacialGrps_View") Then


                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then
                        Dim ReportFrm As New Frm_Report_ImpactAnalysisTermination(3)
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()
                    Else

                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If

                    log.Debug(">>")
                    Exit Sub


                ElseIf (item.Name = "menu_MangementPlanning_View") Then


                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then

                        Dim ReportFrm As New Frm_Report_ManagementPlanning()
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()
                    Else

                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub

                ElseIf (item.Name = "menu_ExecutiveSummary") Then


                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then
                        Dim ReportFrm As New Frm_Report_ExecutiveSummary()
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()
                    Else
                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub

                ElseIf (item.Name = "TheProtectedVeteransHiringBenchmarkAnalysis") Then

                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then
                        Dim ReportFrm As New Frm_Report_ProtectedVeteransHiringBenchmarkAnalysis()
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()
                    Else
                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub

                ElseIf (item.Name = "DisabledIndividualsUtilizationAnalysis") Then
                    If (File.Exists(Application.StartupPath & "\\images\\blank.gif")) Then
                        Dim ReportFrm As New Frm_Report_DisabledIndividualsDataCollectionMetricUtilizationAnalysis()
                        ReportFrm.MdiParent = Me
                        ReportFrm.Show()
                    Else
                        MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                    End If
                    log.Debug(">>")
                    Exit Sub
                End If

            Catch ex As Exception
                ' Errors from the report branches are logged. A Crystal Reports engine error gives
                ' the install message; any other error shows its own message.
                log.Error("", ex)
                Dim MessageError As String = ex.Message
                If AAP_Functions.CrystalReportesEngineMessageError(MessageError) = True Then
                    MsgBox(AAP_Functions.PleaseInstallTheCrystalReports)
                Else
                    MsgBox(MessageError)
                End If
            End Try

            ' Second chain for the remaining commands. After a caught report error it runs too,
            ' but no branch matches and only the final log call happens.
            If (item.Name = "menu_PrintAll") Then

                ' Print all needs an open file. PopupOpen also keeps the item disabled unless the
                ' licence status is REGISTEROK.
                If (Not (DB_LOCATION Is Nothing)) Then
                    Dim PrintAll As New Frm_Report_All_Steps
                    PrintAll.ShowDialog()
                    PrintAll.Dispose()
                Else
                    System.Windows.Forms.MessageBox.Show("Please open an AAP first")
                End If
                log.Debug(">>")


            ElseIf (item.Name = "menu_FrequentlyAskedQuestion") Then
                ' The help file is the .chm that sits beside the executable.
                Help.ShowHelp(Me, Application.StartupPath.ToString & "\EVRAZO.chm")
                log.Debug(">>")

            ElseIf (item.Name = "menu_TechnicalSupport") Then

                Dim TechSupport As New Frm_TechSupport
                TechSupport.ShowDialog()
                TechSupport.Dispose()
                log.Debug(">>")


            ElseIf (item.Name = "menu_OrderCensusData") Then
                Me.GetExcel(Application.StartupPath & "\Census Data Order Form.xlsx")
                log.Debug(">>")


            ElseIf (item.Name = "menu_EEOWebsite") Then

                ' The site opens in a new Internet Explorer window through the -new switch. The
                ' cursor is set to Hand and isn't restored in this branch.
                Dim MM_SearchString As String = "http://www.product-website.example"
                Dim startInfo As New System.Diagnostics.ProcessStartInfo


                'Start the IE process with the search url
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Hand
                With startInfo
                    .FileName = "iexplore"
                    .Arguments = "-new " & MM_SearchString
                End With
                System.Diagnostics.Process.Start(startInfo)

                log.Debug(">>")



            ElseIf (item.Name = "menu_CheckUpdates") Then
                Try

                    ' The longer-named updater is preferred over the shorter-named one. Either is
                    ' started with the /Tray argument, and a missing file or a failed start is
                    ' ignored without a message.
                    Dim strPathToCompactorExecutable As String = Path.GetDirectoryName(Application.ExecutablePath) & "\evrazoup.exe"
                    Dim strPathToCompactorExecutable2 As String = Path.GetDirectoryName(Application.ExecutablePath) & "\evrazoupdate20200728.exe"
                    ' Does the file exist?
                    If (System.IO.File.Exists(strPathToCompactorExecutable2)) Then
                        System.Diagnostics.Process.Start(strPathToCompactorExecutable2, "/Tray")
                    ElseIf (System.IO.File.Exists(strPathToCompactorExecutable)) = True Then
                        System.Diagnostics.Process.Start(strPathToCompactorExecutable, "/Tray")
                    End If
                Catch ex As Exception
                End Try
                log.Debug(">>")

            ElseIf (item.Name = "menu_Registration") Then

                Dim obj_Registry As New REGISTRY.AAP_Registry

                ' Status KEYREGISTER leads to key entry, RENEWLICENSE to renewal, and any other
                ' status to key entry as well. REGISTRY_STATUS can be evaluated twice in this
                ' chain.
                If (obj_Registry.REGISTRY_STATUS() = "KEYREGISTER") Then
                    Dim obj_keyRegister As New Frm_KeyRegister
                    obj_keyRegister.ShowDialog()
                    obj_keyRegister.Dispose()
                    log.Debug(">>")
                ElseIf (obj_Registry.REGISTRY_STATUS() = "RENEWLICENSE") Then
                    Dim obj_renewLicense As New Frm_renewLicense
                    obj_renewLicense.ShowDialog()
                    obj_renewLicense.Dispose()
                    log.Debug(">>")
                Else
                    Dim obj_keyRegister As New Frm_KeyRegister
                    obj_keyRegister.ShowDialog()
                    obj_keyRegister.Dispose()
                    log.Debug(">>")
                    Exit Sub

                End If

            ElseIf (item.Name = "menu_AboutUs") Then
                Dim objAboutUs As New Frm_About
                objAboutUs.ShowDialog()
                objAboutUs.Dispose()

                log.Debug(">>")

            Else

                log.Debug(">>")

            End If


        End If


    End Sub

    ''' <summary>
    ''' Opens the workbook at the given path in Excel and makes it visible; the census order form
    ''' command uses it.
    ''' </summary>
    Public Sub GetExcel(ByVal str As String)
        Dim ObjMsgBox As New Frm_MsgBoxReplacement
        Dim currentRow As Integer = 0
        ' From here every failing statement is skipped. A missing Excel or a bad path therefore
        ' ends the method with no message, and the later lines run against whatever allApps holds.
        On Error Resume Next
        Dim allApps As New Object
        Dim connected As Boolean
        ' GetObject with no path looks for a running Excel. connected ends True only when that
        ' lookup failed, that is, when none was running.
        allApps = GetObject(, "Excel.Application")
        If Err.Number <> 0 Then connected = True
        Err.Clear()
        ' DetectExcel sends its message to an existing Excel main window before a new instance is
        ' started below.
        DetectExcel()
        ' Opens the workbook in a new Excel instance.
        allApps = CreateObject("Excel.Application").Workbooks.Open(str)
        allApps.Application.Visible = True
        ' Counts down from the new instance's window count to 1, showing each window. With 2
        ' windows it shows window 2, then window 1, and stops when the count reaches 0.
        currentRow = allApps.Parent.Windows.Count
        Do While currentRow
            allApps.Parent.Windows(currentRow).Visible = True
            currentRow = currentRow - 1
        Loop
        allApps.Activate()
        allApps = Nothing
    End Sub

    Public Sub DetectExcel()
        Dim WndHandle As IntPtr
        ' XLMAIN is the window class searched for. The zero title pointer makes the search ignore
        ' window titles.
        WndHandle = FindWindow("XLMAIN", IntPtr.Zero)
        If WndHandle = IntPtr.Zero Then
            Exit Sub
        Else
            ' Only the first matching window gets message 1042, sent with both parameters zero.
            ' When no such window exists the method returns without sending anything.
            SendMessage(WndHandle, 1042, IntPtr.Zero, IntPtr.Zero)
        End If
    End Sub

    Private Sub DotNetBarManager1_PopupOpen(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.PopupOpenEventArgs) Handles DotNetBarManager1.PopupOpen
        ' Print all follows the licence: it is enabled only for status REGISTEROK, and this is
        ' rechecked every time any popup opens.
        Dim objREg As New REGISTRY.AAP_Registry
        If (Not (objREg.REGISTRY_STATUS() = "REGISTEROK")) Then
            DotNetBarManager1.GetItem("menu_PrintAll").Enabled = False
        Else
            DotNetBarManager1.GetItem("menu_PrintAll").Enabled = True
        End If

        ' sender is late-bound here. Only the Go To and Report popups recompute which steps are
        ' available.
        If (sender.Name = "menu_GoTo") Or (sender.Name = "menu_Report") Then


            Dim aapMenu As AAP_MENU_ARRAY = New AAP_MENU_ARRAY
            ' Init_array refreshes the shared Menu_Array flags. Index 1 gates the employee
            ' database; index 2 gates the feeder database along with the job group and workforce
            ' views.
            aapMenu.Init_array()
            If AAP_MENU_ARRAY.Menu_Array(1) = False Then
                DotNetBarManager1.GetItem("menu_EmployeeDatabase").Enabled = False
            Else
                DotNetBarManager1.GetItem("menu_EmployeeDatabase").Enabled = True
            End If

            If AAP_MENU_ARRAY.Menu_Array(2) = False Then
                DotNetBarManager1.GetItem("menu_FeederDatabase").Enabled = False
                DotNetBarManager1.GetItem("menu_JobgrpKey_View").Enabled = False
                DotNetBarManager1.GetItem("menu_WorkForcePie_View").Enabled = False
                DotNetBarManager1.GetItem("menu_JobGrpAnalusis_View").Enabled = False
                DotNetBarManager1.GetItem("menu_InternalFeederPoolAnalysis_View").Enabled = False
                DotNetBarManager1.GetItem("menu_WorkForceBar_View").Enabled = False
                DotNetBarManager1.GetItem("menu_WorkForceAnalysis_View").Enabled = False
                DotNetBarManager1.GetItem("menu_JobGroupListing").Enabled = False

            Else
                DotNetBarManager1.GetItem("menu_FeederDatabase").Enabled = True
                DotNetBarManager1.GetItem("menu_JobgrpKey_View").Enabled = True
                DotNetBarManager1.GetItem("menu_WorkForcePie_View").Enabled = True
                DotNetBarManager1.GetItem("menu_JobGrpAnalusis_View").Enabled = True
                DotNetBarManager1.GetItem("menu_InternalFeederPoolAnalysis_View").Enabled = True
                DotNetBarManager1.GetItem("menu_WorkForceBar_View").Enabled = True
                DotNetBarManager1.GetItem("menu_WorkForceAnalysis_View").Enabled = True
                DotNetBarManager1.GetItem("menu_JobGroupListing").Enabled = True
            End If

            ' All later steps need both flags, so if either is False they are all disabled. The
            ' Else is reached only when both are True, so its inner test always passes. For
            ' example, flag 1 True and flag 2 False leaves the employee database on and everything
            ' from census onward off.
            If (AAP_MENU_ARRAY.Menu_Array(1) = False) Or (AAP_MENU_ARRAY.Menu_Array(2) = False) Then
                DotNetBarManager1.GetItem("menu_CensusDatabase_View").Enabled = False
                DotNetBarManager1.GetItem("menu_CensusDatabase").Enabled = False
                DotNetBarManager1.GetItem("menu_AvailabilityAnalysis").Enabled = False
                DotNetBarManager1.GetItem("menu_AvailabilityAnalysis_View").Enabled = False
                DotNetBarManager1.GetItem("menu_AvailabilityAnalysisExcludingWhite_View").Enabled = False
                DotNetBarManager1.GetItem("menu_UtilizationAndAvailabilitySummary_View").Enabled = False
                DotNetBarManager1.GetItem("menu_MangementPlanning_View").Enabled = False
                DotNetBarManager1.GetItem("menu_PriorYearProgress_View").Enabled = False
                DotNetBarManager1.GetItem("menu_PriorYearAnalysis").Enabled = False
                DotNetBarManager1.GetItem("menu_ImpactAnalysisHiring_View").Enabled = False
                DotNetBarManager1.GetItem("menu_ImpactAnalysisHiring").Enabled = False
                DotNetBarManager1.GetItem("menu_ImpactAnalysisPromotion_View").Enabled = False
                DotNetBarManager1.GetItem("menu_ImpactAnalysisPromotion").Enabled = False
                DotNetBarManager1.GetItem("menu_ImpactAnalysisTermination_View").Enabled = False
                DotNetBarManager1.GetItem("menu_ImpactAnalysisTermination").Enabled = False
                DotNetBarManager1.GetItem("menu_ActionOrientedProgramming_View").Enabled = False
                DotNetBarManager1.GetItem("menuDepartament").Enabled = False
                DotNetBarManager1.GetItem("menu_TableOfContents").Enabled = False
                DotNetBarManager1.GetItem("menu_FinalStep").Enabled = False
                DotNetBarManager1.GetItem("menu_ActionOrientedProgram").Enabled = False
            Else
                If (AAP_MENU_ARRAY.Menu_Array(1) = True) Or (AAP_MENU_ARRAY.Menu_Array(2) = True) Then
                    DotNetBarManager1.GetItem("menu_CensusDatabase_View").Enabled = True
                    DotNetBarManager1.GetItem("menu_CensusDatabase").Enabled = True
                    DotNetBarManager1.GetItem("menu_AvailabilityAnalysis").Enabled = True
                    DotNetBarManager1.GetItem("menu_AvailabilityAnalysis_View").Enabled = True
                    DotNetBarManager1.GetItem("menu_AvailabilityAnalysisExcludingWhite_View").Enabled = True
                    DotNetBarManager1.GetItem("menu_UtilizationAndAvailabilitySummary_View").Enabled = True
                    DotNetBarManager1.GetItem("menu_MangementPlanning_View").Enabled = True
                    DotNetBarManager1.GetItem("menu_PriorYearProgress_View").Enabled = True
                    DotNetBarManager1.GetItem("menu_PriorYearAnalysis").Enabled = True
                    DotNetBarManager1.GetItem("menu_ImpactAnalysisHiring_View").Enabled = True
                    DotNetBarManager1.GetItem("menu_ImpactAnalysisHiring").Enabled = True
                    DotNetBarManager1.GetItem("menu_ImpactAnalysisPromotion_View").Enabled = True
                    DotNetBarManager1.GetItem("menu_ImpactAnalysisPromotion").Enabled = True
                    DotNetBarManager1.GetItem("menu_ImpactAnalysisTermination_View").Enabled = True
                    DotNetBarManager1.GetItem("menu_ImpactAnalysisTermination").Enabled = True
                    DotNetBarManager1.GetItem("menu_ActionOrientedProgramming_View").Enabled = True
                    DotNetBarManager1.GetItem("menuDepartament").Enabled = True
                    DotNetBarManager1.GetItem("menu_TableOfContents").Enabled = True
                    DotNetBarManager1.GetItem("menu_FinalStep").Enabled = True
                    DotNetBarManager1.GetItem("menu_ActionOrientedProgram").Enabled = True
                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' Copies DB_LOCATION to AAP_MENU_ARRAY and writes GlobalForm's title as a fixed prefix plus
    ''' the file name, with an evaluation or expired marker for those licence states. For
    ''' C:\Docs\Plan 2.aap under KEYREGISTER the marker appears before Plan 2.aap. With no file
    ''' open, GetFileName of Nothing adds nothing after the prefix.
    ''' </summary>
    Public Sub SetTextForMDI()
        Dim obj_registry As New REGISTRY.AAP_Registry
        AAP_MENU_ARRAY.DB_LOCATION = DB_LOCATION
        GlobalForm.Text = "EVRAZO - " & System.IO.Path.GetFileName(DB_LOCATION)

        If (obj_registry.REGISTRY_STATUS() = "KEYREGISTER") Then
            GlobalForm.Text = "EVRAZO - Evaluation copy - " & System.IO.Path.GetFileName(DB_LOCATION)
        ElseIf (obj_registry.REGISTRY_STATUS = "RENEWLICENSE") Then
            GlobalForm.Text = "EVRAZO - License Expired - " & System.IO.Path.GetFileName(DB_LOCATION)
        End If

    End Sub
    ''' <summary>
    ''' Fills a zoom picker with six fixed entries: 1 for page width, 2 for whole page, then 50,
    ''' 100, 150 and 200 percent, and preselects 100. Both columns are added without a type, so the
    ''' DataTable stores their values as strings.
    ''' </summary>
    PUBLIC Sub SetComboBoxSizes(ByRef cmbSizes As ComboBox)

        Dim tbl As New DataTable
        tbl.Columns.Add("Value")
        tbl.Columns.Add("Display")

        Dim row As DataRow
        row = tbl.NewRow()
        row.Item("Value") = 1
        row.Item("Display") = "Page Width"
        tbl.Rows.Add(row)

        row = tbl.NewRow()
        row.Item("Value") = 2
        row.Item("Display") = "Whole Page"
        tbl.Rows.Add(row)

        row = tbl.NewRow()
        row.Item("Value") = 50
        row.Item("Display") = "50%"
        tbl.Rows.Add(row)

        row = tbl.NewRow()
        row.Item("Value") = 100
        row.Item("Display") = "100%"
        tbl.Rows.Add(row)

        row = tbl.NewRow()
        row.Item("Value") = 150
        row.Item("Display") = "150%"
        tbl.Rows.Add(row)

        row = tbl.NewRow()
        row.Item("Value") = 200
        row.Item("Display") = "200%"
        tbl.Rows.Add(row)

        ' DisplayMember and ValueMember are set before DataSource, so the binding uses them from
        ' the moment the list is filled.
        cmbSizes.DisplayMember = "Display"
        cmbSizes.ValueMember = "Value"
        cmbSizes.DataSource = tbl
        cmbSizes.SelectedValue = 100


    End Sub
    ''' <summary>
    ''' Closes each MDI child except those of the welcome screen's type. The step commands and
    ''' GoToStep call it so that a single step form is open at a time.
    ''' </summary>
    Public Sub CloseAllChild()
        Dim frm As Form
        For Each frm In Me.MdiChildren

            If (Not (Frm_WelcomeScreen.GetType Is frm.GetType)) Then
                frm.Close()
            End If

        Next
    End Sub
    Private Sub Frm_MDI_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The exit starts once: Mono's Application.Exit raises Closing of this form again, and the
        ' callers that set the flag have started it already. An exit from the licence forms comes
        ' while Load runs START; Mono would dispose this form inside its Load and Application.Run
        ' would then fail on it, so the program ends there.
        If isTimeToExitTheApplication AndAlso APPLICATION_LOAD.Application_Start Then Environment.Exit(0)
        If isTimeToExitTheApplication Then Exit Sub
        isTimeToExitTheApplication = True
        Application.Exit()
        ' Application.Exit has closed this form already; on Mono the close that raised this event
        ' would go on to raise Closed of its disposed children.
        e.Cancel = True

    End Sub

    ''' <summary>
    ''' Set by the IsMdiContainer setter to the first MdiClient it finds. It stays Nothing if the
    ''' form is never made a container, and OnLoad and OnClosed then skip the subclass.
    ''' </summary>
    Private _mdiClient As MdiClient = Nothing
    ''' <summary>
    ''' Gradient end colours and angle. Both colours start White, so the default background is plain
    ''' white.
    ''' </summary>
    Dim _backColor1 As Color = Color.White, _backColor2 As Color = Color.White, _angle As Integer = 0
    ''' <summary>
    ''' Subclass that repaints the MDI client on scroll and size messages. It is attached in OnLoad
    ''' and released in OnClosed.
    ''' </summary>
    Private _subMDI As New SubClassMDIClient

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' Base OnLoad raises Load first, so Frm_MDI_Load has finished before the client window is
        ' subclassed. Any failure to attach is ignored.
        MyBase.OnLoad(e)
        Try
            If _mdiClient IsNot Nothing Then
                _subMDI.AssignHandle(_mdiClient.Handle)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As EventArgs)
        Try
            If _mdiClient IsNot Nothing Then
                ' Calls DestroyHandle on the subclass when the form has closed. Errors are
                ' ignored.
                _subMDI.DestroyHandle()
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Redraw Container when resize to prevent leaks
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub SizeClientBG(ByVal sender As Object, ByVal e As EventArgs)
        ' Invalidates the whole client on every resize, so the gradient is redrawn stretched to
        ' the new size and not only in the newly exposed strip.
        CType(sender, MdiClient).Invalidate()
    End Sub

    <DefaultValue(False)>
    Public Shadows Property IsMdiContainer As Boolean
        Get
            Return MyBase.IsMdiContainer
        End Get
        Set(ByVal value As Boolean)
            ' The base setter creates the MdiClient control. The loop then turns on its
            ' DoubleBuffer style through reflection, because SetStyle isn't public on MdiClient,
            ' hooks painting and resizing, and keeps the first client found. If the reflection
            ' fails, only double buffering is lost.
            MyBase.IsMdiContainer = value
            If value Then
                Dim ctrl As Control
                For Each ctrl In Me.Controls
                    If TypeOf ctrl Is MdiClient Then
                        Dim cnt As MdiClient = CType(ctrl, MdiClient)
                        If Not cnt Is Nothing Then
                            Dim style As System.Windows.Forms.ControlStyles = System.Windows.Forms.ControlStyles.DoubleBuffer
                            Try

                                Dim mdiType As Type = GetType(MdiClient)
                                Dim method As System.Reflection.MethodInfo = mdiType.GetMethod("SetStyle", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
                                method.Invoke(cnt, New Object() {style, True})
                            Catch ex As Exception

                            End Try

                            AddHandler cnt.Paint, AddressOf MdiClient_Paint
                            AddHandler cnt.SizeChanged, AddressOf SizeClientBG
                            _mdiClient = cnt
                            Exit For
                        End If
                    End If
                Next ctrl
            End If
        End Set
    End Property

    <DefaultValue(GetType(Color), "White"), Category("Gradient")>
    Public Property BackColor1() As Color
        Get
            Return _backColor1
        End Get
        Set(ByVal value As Color)
            ' An equal value returns early, so setting the same colour causes no repaint.
            If _backColor1.Equals(value) Then Exit Property
            _backColor1 = value
            Me.Invalidate()
        End Set
    End Property

    <DefaultValue(GetType(Color), "White"), Category("Gradient")>
    Public Property BackColor2() As Color
        Get
            Return _backColor2
        End Get
        Set(ByVal value As Color)
            If _backColor2.Equals(value) Then Exit Property
            _backColor2 = value
            Me.Invalidate()
        End Set
    End Property


    <DefaultValue(0), Category("Gradient")>
    Public Property Angle() As Integer
        Get
            Return _angle
        End Get
        Set(ByVal value As Integer)
            ' Values outside 0 to 360 are ignored silently, so 400 keeps the old angle. An equal
            ' value also skips the repaint.
            If _angle = value Or value < 0 Or value > 360 Then Exit Property
            _angle = value
            Me.Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' Base OnPaint isn't called, so Paint handlers attached to the form itself aren't raised;
        ' the gradient and the optional image are all that is drawn.
        PaintBackground(e.Graphics)
    End Sub

    Private Sub MdiClient_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        ' The MdiClient covers the form's client area. Its paint therefore draws the same
        ' gradient, sized from the form's rectangle rather than its own.
        PaintBackground(e.Graphics)
    End Sub

    Private Sub PaintBackground(ByVal g As Graphics)
        Dim rect As Rectangle = Me.ClientRectangle
        ' Inflating by 2 on every side turns an 800 by 600 client into 804 by 604 starting at
        ' -2,-2. This pushes the gradient's edge colours just past the visible area.
        rect.Inflate(2, 2)
        Dim gradientBrush As New System.Drawing.Drawing2D.LinearGradientBrush _
                                    (rect, _backColor1, _backColor2, _angle)
        g.FillRectangle(gradientBrush, rect)
        If Not Me.BackgroundImage Is Nothing Then
            ' The divisions below yield a Double, and assigning it to an Integer rounds halves to
            ' even. A client 800 wide and an image 201 wide give 299.5, which is stored as 300.
            Dim x As Integer, y As Integer
            ''x = simulates center alignment
            x = (Me.ClientRectangle.Width - Me.BackgroundImage.Width) / 2
            ''y = set 50 below center
            y = (Me.ClientRectangle.Height - Me.BackgroundImage.Height) / 2
            ' The image is centred and then lifted 50 pixels. An 800 by 600 client with a 200 by
            ' 100 image gives x 300 and y 250, so it is drawn at 300, 200.
            g.DrawImage(Me.BackgroundImage, x, y - 50, _
                           Me.BackgroundImage.Width, Me.BackgroundImage.Height)
        End If
        ' The brush holds a native GDI+ resource, so it is disposed once both fills are done.
        gradientBrush.Dispose()
    End Sub


    Private Sub Frm_MDI_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub Frm_MDI_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Opens a step from a control's Tag, using the same names as the menu items. All non-welcome
    ''' children close first, so an unknown Tag leaves only the welcome screen. The function has no
    ''' Return statement, so it returns Nothing.
    ''' </summary>
    Public Function GoToStep(sender As Object)
        Me.CloseAllChild()
        Dim tagControl As Control = CType(sender, Control)
        If tagControl.Tag = "menu_PreliminaryData" Then
            Dim Objframe As New Frm_PreliminaryData()
            Objframe.MdiParent = Me
            Objframe.Show()
        ElseIf tagControl.Tag = "menu_EmployeeDatabase" Then
            Dim Objfrm_EmployeeDatabase As New Frm_EmployeeDatabase()
            Objfrm_EmployeeDatabase.MdiParent = Me
            Objfrm_EmployeeDatabase.Show()
        ElseIf tagControl.Tag = "menu_FeederDatabase" Then
            Dim Objfrm_FeederDatabase As New Frm_FeederDatabase()
            Objfrm_FeederDatabase.MdiParent = Me
            Objfrm_FeederDatabase.Show()
        ElseIf tagControl.Tag = "menu_CensusDatabase" Then
            Dim Objfrm_CensusDatabase As New Frm_CensusDatabase()
            Objfrm_CensusDatabase.MdiParent = Me
            Objfrm_CensusDatabase.Show()
        ElseIf tagControl.Tag = "menu_AvailabilityAnalysis" Then
            Dim ObjForm As New Frm_AvailabilityAnalysis()
            ObjForm.MdiParent = Me
            ObjForm.Show()
        ElseIf tagControl.Tag = "menu_PriorYearAnalysis" Then
            Dim ObjForm As New Frm_PriorYearAnalysis()
            ObjForm.MdiParent = Me
            ObjForm.Show()
        ElseIf tagControl.Tag = "menu_ImpactAnalysisHiring" Then
            Dim ObjForm As New Frm_AdvImpactAnalysisHiringStep7()
            ObjForm.MdiParent = Me
            ObjForm.Show()
        ElseIf tagControl.Tag = "menu_ImpactAnalysisPromotion" Then
            Dim ObjForm As New Frm_ImpactAnalysisPromotionStep8()
            ObjForm.MdiParent = Me
            ObjForm.Show()
        ElseIf tagControl.Tag = "menu_ImpactAnalysisTermination" Then
            Dim ObjForm As New Frm_ImpactAnalysisTermination_MostFavored()
            ObjForm.MdiParent = Me
            ObjForm.Show()
        ElseIf tagControl.Tag = "menu_ActionOrientedProgram" Then

            Dim objAOP As New Frm_ActionOrientedPrograms
            objAOP.MdiParent = Me
            objAOP.Show()
        ElseIf tagControl.Tag = "menu_TableOfContents" Then
            Dim ObjForm As New Frm_Table_Contents()
            ObjForm.MdiParent = Me
            ObjForm.Show()
        ElseIf tagControl.Tag = "menu_FinalStep" Then
            Dim ObjForm As New Frm_AAPNarratives()
            ObjForm.MdiParent = Me
            ObjForm.Show()
        End If
    End Function

    Public Sub DrawBorder(sender As Object, e As PaintEventArgs)
        ' Its signature fits a Paint handler. It draws a one-pixel solid border in a fixed RGB
        ' colour around the sender's display rectangle.
        ControlPaint.DrawBorder(e.Graphics, CType(sender, Control).DisplayRectangle, Color.FromArgb(227, 159, 140), ButtonBorderStyle.Solid)
    End Sub

    ''' <summary>
    ''' Receives the MDI client's window messages once OnLoad has assigned the client's handle to
    ''' it.
    ''' </summary>
    Private Class SubClassMDIClient
        Inherits NativeWindow

        Private Const WM_HSCROLL As Integer = &H114
        Private Const WM_VSCROLL As Integer = &H115
        Private Const WM_SIZE As Integer = &H5

        Protected Overrides Sub WndProc(ByRef m As Message)
            ' Scroll and size messages invalidate the whole client, so the gradient is repainted
            ' instead of scrolled with the content. Every message, these included, still goes on
            ' to the base window procedure.
            If m.Msg = WM_HSCROLL Or m.Msg = WM_VSCROLL Or m.Msg = WM_SIZE Then
                ' FromHandle returns the MdiClient that owns this handle. The Nothing check covers
                ' a handle that no control owns.
                Dim mdi As MdiClient = CType(Control.FromHandle(Handle), MdiClient)
                If mdi IsNot Nothing Then
                    mdi.Invalidate()
                End If
            End If
            MyBase.WndProc(m)
        End Sub
    End Class

End Class
