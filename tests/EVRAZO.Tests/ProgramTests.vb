Imports System.IO
Imports System.IO.Compression
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Text.RegularExpressions
Imports DevComponents.DotNetBar
Imports EVRAZO.MAINDATABASE

''' <summary>Start behind the licence, login, a new plan, the main menus and the workbook imports.</summary>
Public Class ProgramTests
    Implements IDisposable

    ' START keeps its main database beside the user's application data: a real one is moved aside and put back.
    Private ReadOnly appPath As String = Application.UserAppDataPath.Replace(Path.DirectorySeparatorChar & Path.GetFileName(Application.UserAppDataPath), "")
    ''' <summary>
    ''' Path of the main database that START keeps under appPath.
    ''' </summary>
    Private ReadOnly mainDb As String = Path.Combine(appPath, "Database", "AAP_Maker_Main.aap")
    ''' <summary>
    ''' This is read at construction. If the Database folder was missing, Dispose deletes the whole
    ''' folder; otherwise it deletes only the file the test made and puts the kept one back.
    ''' </summary>
    Private ReadOnly madeDb As Boolean = Not Directory.Exists(Path.GetDirectoryName(mainDb))
    Private ReadOnly plans As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "EVRAZO")
    Private ReadOnly madePlans As Boolean = Not Directory.Exists(plans)
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "evrazo_program_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly forms As New List(Of Form)
    ''' <summary>
    ''' Set only by the new-plan test. An empty path makes the File.Exists check in Dispose false.
    ''' </summary>
    Private newPlan As String = ""

    Public Sub New()
        Directory.CreateDirectory(folder)
        ' A real main database is moved aside, so every test starts as a first run. Dispose moves
        ' it back from ".keep".
        If File.Exists(mainDb) Then File.Move(mainDb, mainDb & ".keep")
        ' DB_LOCATION is shared, so it is cleared here to keep a plan from another test from
        ' leaking in. The login test relies on it being Nothing.
        EVRAZO.Frm_MDI.DB_LOCATION = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Forms are disposed before their database files are removed.
        forms.ForEach(Sub(f) f.Dispose())
        If File.Exists(newPlan) Then File.Delete(newPlan)
        If madeDb Then
            If Directory.Exists(Path.GetDirectoryName(mainDb)) Then Directory.Delete(Path.GetDirectoryName(mainDb), True)
        Else
            File.Delete(mainDb)
            If File.Exists(mainDb & ".keep") Then File.Move(mainDb & ".keep", mainDb)
        End If
        If madePlans AndAlso Directory.Exists(plans) Then Directory.Delete(plans, True)
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>Runs act while a timer of this thread hands each dialog whose type is named typeName to answer, once, as its user would.</summary>
    Private Shared Function Answering(ByVal typeName As String, ByVal answer As Action(Of Form), ByVal act As Action) As Integer
        ' HashSet.Add returns False for a form already answered. While a dialog stays open, the 50
        ' ms timer keeps ticking, and each dialog is still answered only once.
        Dim answered As New HashSet(Of Form)
        ' This is a Windows Forms timer, so Tick runs on this thread whenever a message loop
        ' pumps, such as the one a modal dialog opened by act runs.
        Using ticker As New Timer With {.Interval = 50}
            AddHandler ticker.Tick, Sub()
                                        ' ToArray takes a snapshot, because answer may close a
                                        ' form and change OpenForms during the loop. A form that
                                        ' exists but is not yet visible is skipped until a later
                                        ' tick.
                                        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                            If f.GetType().Name = typeName AndAlso f.Visible AndAlso answered.Add(f) Then answer(f)
                                        Next
                                    End Sub
            ticker.Start()
            act()
        End Using
        ' The count lets callers assert that exactly one dialog appeared. If act shows none, the
        ' result is 0.
        Return answered.Count
    End Function

    Private Shared Function Find(Of T As Control)(ByVal frm As Control, ByVal name As String) As T
        Return CType(frm.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>
    ''' PictureBox has no PerformClick, so Click is raised through the protected OnClick.
    ''' </summary>
    Private Shared Sub Click(ByVal picture As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(picture, {EventArgs.Empty})
    End Sub

    Private Shared Function Bar(ByVal frm As EVRAZO.Frm_MDI) As DotNetBarManager
        ' DotNetBarManager1 is non-public, so it is reached through reflection.
        Return CType(frm.GetType().GetProperty("DotNetBarManager1", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm), DotNetBarManager)
    End Function

    ''' <summary>Starts the program's main window; the licence dialog is left with Trial, the evaluation user's way on.</summary>
    Private Function Start() As EVRAZO.Frm_MDI
        ' The window is kept in forms, so Dispose closes it even when an assertion fails.
        Dim mdi As New EVRAZO.Frm_MDI()
        forms.Add(mdi)
        ' Show runs the window's start-up, which opens the licence dialog modally. The timer
        ' presses Btn_Close once, and a count other than 1 fails the test.
        Assert.Equal(1, Answering("Frm_KeyRegister", Sub(f) Find(Of Button)(f, "Btn_Close").PerformClick(), AddressOf mdi.Show))
        ' The flag stays False, which shows that the program carried on past the licence dialog
        ' instead of exiting.
        Assert.False(EVRAZO.Frm_MDI.isTimeToExitTheApplication)
        Return mdi
    End Function

    Private Shared Function Source(ByVal file As String, <CallerFilePath> Optional ByVal here As String = "") As String
        ' CallerFilePath fills in this source file's path at compile time. Two ".." steps climb
        ' from tests/EVRAZO.Tests to the repository root, so "Frm_MDI.vb" resolves to
        ' 001_EVRAZO/src/Frm_MDI.vb there.
        Return Path.Combine(Path.GetDirectoryName(here), "..", "..", "001_EVRAZO", "src", file)
    End Function

    Private Shared Function Children(ByVal mdi As Form) As String()
        ' Type names of the MDI children, in MdiChildren order, so tests can compare which screens
        ' are open.
        Return mdi.MdiChildren.Select(Function(f) f.GetType().Name).ToArray()
    End Function

    ''' <summary>Picks a file in the open dialog shown by act, as a user types its path and presses Open.</summary>
    Private Shared Sub Browse(ByVal file As String, ByVal act As Action)
        ' Reads a non-public field of the FileDialog. The dialog form's own "owner" field gives
        ' the FileDialog, whose file-name box and Open button are then driven as a user would.
        Dim field = Function(dlg As Object, name As String) GetType(FileDialog).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dlg)
        Assert.Equal(1, Answering("DialogForm", Sub(f)
                                                    Dim dlg As Object = f.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
                                                    CType(field(dlg, "fileNameComboBox"), ComboBox).Text = file
                                                    CType(field(dlg, "openSaveButton"), Button).PerformClick()
                                                End Sub, act))
    End Sub

    ''' <summary>Main database with a password and the named plans, registered in that order through the program's own code.</summary>
    Private Function Registered(ByVal ParamArray names() As String) As String()
        ' The order matters: the main database first, then the login with its password, then each
        ' plan. Every plan is created, given its first record and registered in the main database.
        Dim firstRun As New AAP_FIRST_RUN(appPath)
        firstRun.Create_Main_Database()
        firstRun.Insert_Tbl_User_Login("EVRAZO EEO", "secret")
        Dim subDb As New EVRAZO.SUBDATABASE.SUBDATABASE(mainDb)
        ' The paths are returned in the order of names, so the last element is the last plan
        ' registered.
        Return names.Select(Function(name)
                                Dim plan As String = Path.Combine(folder, name & ".aap")
                                subDb.Create_Sub_AAP_Database(plan)
                                subDb.Insert_First_AAP(name, plan)
                                subDb.Insert_Sub_AAP(plan, name)
                                Return plan
                            End Function).ToArray()
    End Function

    <Fact>
    Public Sub First_start_shows_the_welcome_screen_the_new_plan_and_password_forms_with_the_plan_menus_off()
        Dim mdi As EVRAZO.Frm_MDI = Start()
        ' On a first run, the welcome screen, the new-plan form and the first-login form open.
        Assert.Equal({"Frm_WelcomeScreen", "Frm_NewAAP", "Frm_FirstLogin"}, Children(mdi))
        ' A main database was created.
        Assert.True(File.Exists(mainDb))
        ' The plan menus stay off until a plan is open, while Registration is on.
        For Each name As String In {"menu_File", "menu_GoTo", "menu_SaveAAP", "menu_Report", "menu_Help"}
            Assert.False(Bar(mdi).GetItem(name).Enabled, name)
        Next
        Assert.True(Bar(mdi).GetItem("menu_Registration").Enabled)
    End Sub

    <Fact>
    Public Sub Main_window_closed_while_the_exit_is_under_way_does_not_start_the_exit_again()
        Dim mdi As EVRAZO.Frm_MDI = Start()
        Using other As New Form()
            other.Show()
            ' As File > Exit and the login forms set it before Application.Exit, which then closes the main window.
            EVRAZO.Frm_MDI.isTimeToExitTheApplication = True
            Try
                mdi.Close()
            Finally
                EVRAZO.Frm_MDI.isTimeToExitTheApplication = False
            End Try
            ' The main window closes, but the other open form survives, which shows that the exit
            ' was not started a second time.
            Assert.True(mdi.IsDisposed)
            Assert.False(other.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub Trial_on_the_renewal_form_of_an_expired_licence_goes_on_as_the_expired_copy()
        ' An expired licence, stored as the licence tests store one (dates in the past).
        Dim enc As New EVRAZO.ENCRYPTION.Encryption()
        ' Dates use MM/dd/yyyy in the invariant culture, so what is stored does not depend on the
        ' machine's culture. For example, day(-30) is the date 30 days ago.
        Dim day = Function(d As Integer) Date.Today.AddDays(d).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture)
        ' Records whether the EvraZoSetup key existed, so cleanup deletes only the EVRAZO subkey
        ' then, and the whole tree otherwise.
        Dim hadSetup As Boolean = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\EvraZoSetup") IsNot Nothing
        Using k = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\EvraZoSetup\EVRAZO")
            ' The licence started 400 days ago and ended 30 days ago, so it is expired, and
            ' REGISTRY_STATUS reports RENEWLICENSE.
            k.SetValue("AAPSD", enc.EncodeEncryption(day(-400)))
            k.SetValue("AAPED", enc.EncodeEncryption(day(-30)))
            k.SetValue("AAPCD", enc.EncodeEncryption(day(-31)))
            k.SetValue("AAPSK", enc.EncodeEncryption("0000000000000000"))
            k.SetValue("AAPLT", enc.EncodeEncryption("Acme"))
        End Using
        Try
            Assert.Equal("RENEWLICENSE", New EVRAZO.REGISTRY.AAP_Registry().REGISTRY_STATUS())
            Using renew As New EVRAZO.Frm_renewLicense()
                ' The renewal form is shown modally, and the timer presses Btn_Close once.
                Assert.Equal(1, Answering("Frm_renewLicense", Sub(f) Find(Of Button)(f, "Btn_Close").PerformClick(), Sub() renew.ShowDialog()))
            End Using
            ' Choosing Trial sets RenewStatus and does not end the program.
            Assert.True(EVRAZO.REGISTRY.AAP_Registry.RenewStatus)
            Assert.False(EVRAZO.Frm_MDI.isTimeToExitTheApplication)
        Finally
            ' Both values are shared, so they are reset even if an assertion failed.
            ' DeleteSubKeyTree with False does not throw when the key is already gone.
            EVRAZO.REGISTRY.AAP_Registry.RenewStatus = False
            EVRAZO.Frm_MDI.isTimeToExitTheApplication = False
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(If(hadSetup, "SOFTWARE\EvraZoSetup\EVRAZO", "SOFTWARE\EvraZoSetup"), False)
        End Try
    End Sub

    <Fact>
    Public Sub Login_refuses_a_wrong_password_and_opens_the_last_registered_plan()
        Dim plan() As String = Registered("Plan A", "Plan B")
        Dim mdi As EVRAZO.Frm_MDI = Start()
        ' With a main database and plans already there, start-up shows the login form instead of
        ' the new-plan forms.
        Assert.Equal({"Frm_WelcomeScreen", "Frm_Login"}, Children(mdi))
        Dim login As Form = mdi.MdiChildren(1)
        Using boxes As New MsgBoxes()
            ' "Secret" differs from the stored "secret" only in case, and it is refused. The
            ' password box is cleared, and no plan is opened.
            Find(Of TextBox)(login, "txtPassword").Text = "Secret"
            Find(Of Button)(login, "Btn_Login").PerformClick()
            Assert.Equal({"Password mismatched!"}, boxes.Texts)
            Assert.Equal("", Find(Of TextBox)(login, "txtPassword").Text)
            Assert.Null(EVRAZO.Frm_MDI.DB_LOCATION)

            ' The right password adds no message, so boxes.Texts still holds one.
            Find(Of TextBox)(login, "txtPassword").Text = "secret"
            Find(Of Button)(login, "Btn_Login").PerformClick()
            Assert.Single(boxes.Texts)
        End Using
        ' The last registered plan is the one opened. The title carries its file name, the login
        ' form closes, and the plan menus come on.
        Assert.Equal(plan(1), EVRAZO.Frm_MDI.DB_LOCATION)
        Assert.StartsWith("EVRAZO - Evaluation copy - Plan B.aap", mdi.Text)
        Assert.Equal({"Frm_WelcomeScreen"}, Children(mdi))
        Assert.True(Bar(mdi).GetItem("menu_GoTo").Enabled)
    End Sub

    <Fact>
    Public Sub New_plan_is_made_registered_and_opened_in_step_1()
        ' The random name keeps the new plan apart from the user's plans in the documents folder.
        ' newPlan lets Dispose delete it.
        Dim name As String = "T" & Guid.NewGuid().ToString("N").Substring(0, 12)
        Dim mdi As EVRAZO.Frm_MDI = Start()
        Dim newAap As Form = mdi.MdiChildren(1)
        Find(Of TextBox)(newAap, "txt_New_AAP").Text = name
        Find(Of Button)(newAap, "btn_Create").PerformClick()

        Dim plan As String = Path.Combine(plans, name & ".aap")
        newPlan = plan
        Assert.EndsWith(name & ".aap", EVRAZO.Frm_MDI.DB_LOCATION)
        Assert.Equal(name, New EVRAZO.FUNCTIONS.AAP_Functions(1, plan).Get_AAPName())
        ' After the new plan is made, the main database holds exactly one plan record.
        Assert.Equal(1, New AAP_FIRST_RUN(appPath).Get_AAP_Record_Count())
        Assert.StartsWith("EVRAZO - Evaluation copy - " & name & ".aap", mdi.Text)
        ' The new plan opens at step 1, beside the welcome and first-login screens.
        Assert.Equal({"Frm_WelcomeScreen", "Frm_FirstLogin", "Frm_PreliminaryData"}, Children(mdi))
        Assert.True(Bar(mdi).GetItem("menu_GoTo").Enabled)
    End Sub

    <Fact>
    Public Sub Main_menus_hold_every_item_the_main_window_names_and_Open_shows_the_known_plans()
        Dim plan() As String = Registered("Plan A")
        Dim code As String = File.ReadAllText(Source("Frm_MDI.vb"))
        ' Collects every name that Frm_MDI.vb passes to GetItem("...") or assigns with item.Name =
        ' "...".
        Dim names = Regex.Matches(code, "(?:GetItem\(|item\.Name = )""([^""]+)""").Cast(Of Match).Select(Function(m) m.Groups(1).Value).Distinct().ToArray()
        ' Requiring more than 60 names guards against a pattern that would match almost nothing.
        Assert.True(names.Length > 60)
        Dim mdi As New EVRAZO.Frm_MDI()
        forms.Add(mdi)
        ' Every collected name must resolve in the bar manager of a new window that has not been
        ' shown.
        Assert.Empty(names.Where(Function(n) Bar(mdi).GetItem(n) Is Nothing))

        Dim listed As String() = Nothing
        Assert.Equal(1, Answering("Frm_OpenExistingAAP", Sub(f)
                                                             listed = Find(Of ListBox)(f, "lst_OpenExisting").Items.Cast(Of String).ToArray()
                                                             f.Close()
                                                         End Sub, Sub() CType(mdi.MainMenuStrip.Items("menu_File"), ToolStripMenuItem).DropDownItems("menu_OpenAAP").PerformClick()))
        ' The open dialog lists the registered plans as full paths.
        Assert.Equal(plan, listed)
    End Sub

    ''' <summary>A minimal .xlsx: one sheet per entry, strings inline and numbers as values.</summary>
    Private Function Workbook(ByVal ParamArray sheets() As KeyValuePair(Of String, Object()())) As String
        Dim book As String = Path.Combine(folder, "book.xlsx")
        Const main As String = "http://schemas.openxmlformats.org/spreadsheetml/2006/main"
        Const rel As String = "http://schemas.openxmlformats.org/officeDocument/2006/relationships"
        Const pkg As String = "http://schemas.openxmlformats.org/package/2006/"
        Using zip As ZipArchive = ZipFile.Open(book, ZipArchiveMode.Create)
            Dim put = Sub(entry As String, xml As String)
                          Using w As New StreamWriter(zip.CreateEntry(entry).Open())
                              w.Write("<?xml version=""1.0""?>" & xml)
                          End Using
                      End Sub
            Dim types As String = "", list As String = "", rels As String = ""
            ' Sheet i gets a content-type override, a workbook entry and a relationship, all tied
            ' by rId{i}. The relationship points to worksheets/sheet{i}.xml.
            For i As Integer = 1 To sheets.Length
                types &= $"<Override PartName=""/xl/worksheets/sheet{i}.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/>"
                list &= $"<sheet name=""{sheets(i - 1).Key}"" sheetId=""{i}"" r:id=""rId{i}""/>"
                rels &= $"<Relationship Id=""rId{i}"" Type=""{rel}/worksheet"" Target=""worksheets/sheet{i}.xml""/>"
                ' Row index r is written as r + 1. For example, the value 10 at row 1, column 2
                ' becomes <c r="C2"><v>10</v></c>, while a string goes inline as t="inlineStr".
                Dim rows = sheets(i - 1).Value.Select(Function(cells, r) $"<row r=""{r + 1}"">" & String.Concat(cells.Select(Function(v, k) If(TypeOf v Is String,
                    $"<c r=""{ChrW(65 + k)}{r + 1}"" t=""inlineStr""><is><t>{v}</t></is></c>", $"<c r=""{ChrW(65 + k)}{r + 1}""><v>{v}</v></c>"))) & "</row>")
                put($"xl/worksheets/sheet{i}.xml", $"<worksheet xmlns=""{main}""><sheetData>{String.Concat(rows)}</sheetData></worksheet>")
            Next
            put("[Content_Types].xml", $"<Types xmlns=""{pkg}content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/><Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/>{types}</Types>")
            put("_rels/.rels", $"<Relationships xmlns=""{pkg}relationships""><Relationship Id=""rId1"" Type=""{rel}/officeDocument"" Target=""xl/workbook.xml""/></Relationships>")
            put("xl/workbook.xml", $"<workbook xmlns=""{main}"" xmlns:r=""{rel}""><sheets>{list}</sheets></workbook>")
            put("xl/_rels/workbook.xml.rels", $"<Relationships xmlns=""{pkg}relationships"">{rels}</Relationships>")
        End Using
        Return book
    End Function

    <Fact>
    Public Sub Census_import_reads_the_census_sheet_and_checks_the_areas_of_the_plans_job_group()
        Using plan As New TestPlan()
            plan.Exec("INSERT INTO tblJobGroups (JobGroupCode, JobGroupName, PeriodID) VALUES ('1A', 'Officials', 1)")
            plan.Exec("INSERT INTO tblEmployee (EmpID, Emp_JobGroupCode, Emp_CorporateInit, PeriodID) VALUES ('1', '1A', '', 1)")
            ' The Census sheet comes second, after Notes, so the form must pick it by name, not by
            ' position.
            Dim book As String = Workbook(New KeyValuePair(Of String, Object()())("Notes", {New Object() {"x"}}),
                                          New KeyValuePair(Of String, Object()())("Census", {New Object() {"Area", "Job Group", "Total"},
                                              New Object() {"Dallas", "1A", 10}, New Object() {"Austin", "1A", 5}, New Object() {"Dallas", "2B", 3}}))
            Using boxes As New MsgBoxes(), frm As New EVRAZO.frmImportCensus()
                frm.Show()
                Browse(book, Sub() Click(Find(Of PictureBox)(frm, "pictureBoxBrowse")))
                Assert.Empty(boxes.Texts)
                Assert.Equal(book, Find(Of Label)(frm, "lblSourcePath").Text)
                Dim source As DataTable = CType(frm.GetType().GetField("dtSource", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm), DataTable)
                ' The source table holds only the data rows. The header row was taken as column
                ' names.
                Assert.Equal({"Dallas|1A|10", "Austin|1A|5", "Dallas|2B|3"}, source.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
                Dim groups As TreeNodeCollection = Find(Of TreeView)(frm, "tvCensus").Nodes(0).Nodes
                ' Areas are grouped under their job group and sorted. 1A, a job group of the plan,
                ' is checked with its areas, and 2B, which the plan lacks, is left unchecked.
                Assert.Equal({"1A:True:Austin,Dallas", "2B:False:Dallas"}, groups.Cast(Of TreeNode).Select(Function(n) $"{n.Text}:{n.Checked}:" & String.Join(",", n.Nodes.Cast(Of TreeNode).Select(Function(a) a.Text))))
                Assert.True(groups(0).Nodes(1).Checked)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Census_import_writes_each_area_from_its_own_rows_and_skips_an_area_the_sheet_does_not_match()
        Using plan As New TestPlan()
            plan.Exec("INSERT INTO tblJobGroups (JobGroupCode, JobGroupName, PeriodID) VALUES ('1A', 'Officials', 1)")
            plan.Exec("INSERT INTO tblEmployee (EmpID, Emp_JobGroupCode, Emp_CorporateInit, PeriodID) VALUES ('1', '1A', '', 1)")
            ' Austin has M, F and T rows, and Dallas has only an M row. " Houston" has a leading
            ' space that the tree trims away.
            Dim book As String = Workbook(New KeyValuePair(Of String, Object()())("Census", {
                New Object() {"Area", "Job Group", "Sex", "Total", "Minority", "Black", "Hispanic", "AmIn", "Asian", "White", "Other"},
                New Object() {"Austin", "1A", "M", 0.5, 0.2, 0.05, 0.06, 0.01, 0.04, 0.8, 0.04},
                New Object() {"Austin", "1A", "F", 0.4, 0.3, 0.1, 0.1, 0.05, 0.05, 0.7, 0},
                New Object() {"Austin", "1A", "T", 0.9, 0.25, 0.07, 0.08, 0.03, 0.04, 0.75, 0.03},
                New Object() {"Dallas", "1A", "M", 0.6, 0.1, 0.02, 0.03, 0.01, 0.02, 0.9, 0.02},
                New Object() {" Houston", "1A", "M", 0.7, 0.15, 0.05, 0.05, 0.01, 0.03, 0.85, 0.01}}))
            Using boxes As New MsgBoxes(), frm As New EVRAZO.frmImportCensus()
                frm.Show()
                Find(Of RadioButton)(frm, "RadioButtonFromFile").Checked = True
                Browse(book, Sub() Click(Find(Of PictureBox)(frm, "pictureBoxBrowse")))
                Click(Find(Of PictureBox)(frm, "pictureBoxImport"))
                Assert.Equal({"The import process has completed successfully"}, boxes.Texts)
            End Using
            ' Dallas has one row: its F and T blocks stay empty, not Austin's; the tree's trimmed "Houston" matches no row.
            Assert.Equal("40", plan.Scalar("SELECT Total2 FROM tblCensusDataImport WHERE CensusArea = 'Austin'"))
            ' Dallas has no F row, so Total2 stays null and IFNULL returns "empty".
            Assert.Equal("empty", plan.Scalar("SELECT IFNULL(Total2, 'empty') FROM tblCensusDataImport WHERE CensusArea = 'Dallas'"))
            ' Trimmed "Houston" matches no sheet row, so no census ID was stored for it, and the
            ' lookup returns -1.
            Assert.Equal(-1, New EVRAZO.FUNCTIONS.AAP_Functions(1, plan.Plan).GetExistingCensusID("1A", "Houston"))
        End Using
    End Sub

    ''' <summary>The employee import form reads DBFields.xml from Application.StartupPath, the test host's folder here.</summary>
    Private Shared Sub ShipDBFields()
        Dim shipped As String = AppDomain.CurrentDomain.BaseDirectory
        ' Copies only when the host's startup folder differs from the base directory, since
        ' copying a file onto itself would fail. TrimEnd removes the trailing "/" of the base
        ' directory, so "/x/bin/" compares as "/x/bin".
        If Path.GetFullPath(shipped).TrimEnd("/"c) <> Application.StartupPath Then File.Copy(Path.Combine(shipped, "DBFields.xml"), Path.Combine(Application.StartupPath, "DBFields.xml"), True)
    End Sub

    <Fact>
    Public Sub Employee_import_reads_the_chosen_sheet_and_matches_its_columns()
        ShipDBFields()
        Dim book As String = Workbook(New KeyValuePair(Of String, Object()())("Notes", {New Object() {"x"}}),
                                      New KeyValuePair(Of String, Object()())("Staff", {New Object() {"Employee", "Job Title", "Job Group Code", "Dept"},
                                          New Object() {"Ann", "Clerk", "1A", "Sales"}, New Object() {"Bob", "Driver", "2B", "Plant"}}))
        Using boxes As New MsgBoxes(), frm As New EVRAZO.FrmImportEmployeeDatabase()
            frm.Show()
            Browse(book, Sub() Click(Find(Of PictureBox)(frm, "pictureBoxBrowse")))
            Dim sheets As ComboBox = Find(Of ComboBox)(frm, "cmbTables")
            ' The sheet list holds both sheets. Choosing index 1 loads Staff, through the reader
            ' path that a lower-case .xlsx takes.
            Assert.Equal({"Notes", "Staff"}, sheets.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("Displayed"))))
            sheets.SelectedIndex = 1
            Assert.Empty(boxes.Texts)
            Assert.True(frm.isExcelDataReader)
            Assert.Equal({"Ann|Clerk|1A|Sales", "Bob|Driver|2B|Plant"}, frm.exelDataSet.Tables(CStr(sheets.SelectedValue)).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
            Dim map As DataTable = CType(Find(Of DataGrid)(frm, "dgMatch").DataSource, DataTable)
            ' Columns are matched by header text. The field "Department" finds the sheet's "Dept",
            ' and unmatched fields keep "- None -".
            Assert.Equal({"Employee=Employee", "Job Title=Job Title", "Job Group Code=Job Group Code", "Department=Dept"},
                         map.Rows.Cast(Of DataRow).Where(Function(r) CStr(r("SourceColumns")) <> "- None -").Select(Function(r) $"{r("COLDISPLAY")}={r("SourceColumns")}"))

            ' A workbook that can no longer be read: the reload says so, and the import fails with a message.
            File.WriteAllText(book, "held by another program")
            ' Toggling the header box makes the form reload the workbook, which is now unreadable.
            ' The import that follows ends with the fatal-load message.
            Find(Of CheckBox)(frm, "chkHeader").Checked = Not Find(Of CheckBox)(frm, "chkHeader").Checked
            Assert.NotEmpty(boxes.Texts)
            Click(Find(Of PictureBox)(frm, "pictureBoxImport"))
            Assert.Equal("A fatal error has occurred while loading data from source file", boxes.Texts.Last())
        End Using
    End Sub

    <Fact>
    Public Sub Employee_import_reads_a_workbook_with_a_capitalised_extension_through_the_driver()
        ShipDBFields()
        Dim book As String = Path.Combine(folder, "STAFF.XLSX")
        ' Moving to STAFF.XLSX gives the same workbook a capitalised extension, which sends it
        ' through the driver rather than the reader.
        File.Move(Workbook(New KeyValuePair(Of String, Object()())("Staff", {New Object() {"Employee", "Job Title", "Job Group Code"}, New Object() {"Ann", "Clerk", "1A"}})), book)
        Using boxes As New MsgBoxes(), frm As New EVRAZO.FrmImportEmployeeDatabase()
            frm.Show()
            Browse(book, Sub() Click(Find(Of PictureBox)(frm, "pictureBoxBrowse")))
            Assert.Empty(boxes.Texts)
            Assert.False(frm.isExcelDataReader)
            Assert.Equal({"Staff"}, Find(Of ComboBox)(frm, "cmbTables").Items.Cast(Of DataRowView).Select(Function(r) CStr(r("Displayed"))))
            Dim map As DataTable = CType(Find(Of DataGrid)(frm, "dgMatch").DataSource, DataTable)
            ' With the driver, the three columns still match by their headers.
            Assert.Equal(3, map.Rows.Cast(Of DataRow).Count(Function(r) CStr(r("SourceColumns")) = CStr(r("COLDISPLAY"))))
        End Using
    End Sub

    <Fact>
    Public Sub Save_as_onto_another_plan_answered_No_keeps_the_open_plan()
        Dim plan() As String = Registered("Plan A", "Plan B")
        EVRAZO.Frm_MDI.Period_id = 1
        EVRAZO.Frm_MDI.DB_LOCATION = plan(0)
        Dim mdi As New EVRAZO.Frm_MDI()
        forms.Add(mdi)
        ' Save is enabled by hand, as it would be with a plan open, because the window is never
        ' shown.
        Bar(mdi).GetItem("menu_SaveAAP").Enabled = True
        Using boxes As New MsgBoxes(DialogResult.No)
            ' Save as is pointed at the other registered plan, and the replace prompt is answered
            ' No.
            Browse(plan(1), Sub() CType(mdi.MainMenuStrip.Items("menu_File"), ToolStripMenuItem).DropDownItems("menu_SaveAAP").PerformClick())
            Assert.Contains("A file already exists with the same name. Are you sure you want to replace it with the new one.", boxes.Texts)
        End Using
        ' Answering No keeps the first plan open and leaves the second plan's stored name, "Plan
        ' B", untouched.
        Assert.Equal(plan(0), EVRAZO.Frm_MDI.DB_LOCATION)
        Assert.Equal("Plan B", New EVRAZO.FUNCTIONS.AAP_Functions(1, plan(1)).Get_AAPName())
    End Sub
End Class
