Imports System.IO
Imports System.Reflection

''' <summary>Plan-file jobs and the step-3 rows on paths and controls as Mono gives them.</summary>
Public Class PlanFileJobsTests
    Implements IDisposable

    ''' <summary>
    ''' Every test instance gets its own temporary folder, named with a fresh GUID, so runs never
    ''' share plan files. Dispose removes this folder with everything in it.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "evrazo_jobs_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly plans As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "EVRAZO")
    ''' <summary>
    ''' This flag is read once, at construction. Dispose removes the documents-folder EVRAZO
    ''' directory only if the test run was the one that made it, so a user's existing plans stay.
    ''' </summary>
    Private ReadOnly madePlans As Boolean = Not Directory.Exists(plans)
    ''' <summary>
    ''' Paths of files the tests created, deleted in Dispose. These include plans made in the
    ''' documents folder and a main database this class had to create.
    ''' </summary>
    Private ReadOnly made As New List(Of String)

    Public Sub New()
        Directory.CreateDirectory(folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Files are deleted before their folders. File.Delete does not throw on a missing file,
        ' which matters because a renamed plan no longer exists at its recorded path.
        made.ForEach(Sub(f) File.Delete(f))
        If madePlans AndAlso Directory.Exists(plans) Then Directory.Delete(plans, True)
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Makes a plan database at dir\name.aap through SUBDATABASE and writes its first record with
    ''' name, so Get_AAPName reads name back. The SUBDATABASE constructor is given a main.aap path
    ''' inside the temporary folder.
    ''' </summary>
    Private Function Plan(ByVal dir As String, ByVal name As String) As String
        Dim file As String = Path.Combine(dir, name & ".aap")
        Dim subDb As New EVRAZO.SUBDATABASE.SUBDATABASE(Path.Combine(folder, "main.aap"))
        subDb.Create_Sub_AAP_Database(file)
        subDb.Insert_First_AAP(name, file)
        made.Add(file)
        Return file
    End Function

    ''' <summary>
    ''' Controls.Find with True searches the whole control tree. Single throws unless exactly one
    ''' control has the name, so a missing or duplicated designer control fails the test at once.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal frm As Form, ByVal name As String) As T
        Return CType(frm.Controls.Find(name, True).Single(), T)
    End Function

    <Fact>
    Public Sub Rename_keeps_the_plan_in_its_folder()
        EVRAZO.Frm_MDI.Period_id = 1
        EVRAZO.Frm_MDI.DB_LOCATION = Plan(folder, "Old")
        ' The rename also updates the main database, which the program creates at start.
        Dim appPath As String = Application.UserAppDataPath.Replace(Path.DirectorySeparatorChar & Path.GetFileName(Application.UserAppDataPath), "")
        Dim mainDb As String = Path.Combine(appPath, "Database", "AAP_Maker_Main.aap")
        ' The main database is created only when it is missing, and only then is it added to made.
        ' A main database that was already there is left for Dispose to keep.
        If Not File.Exists(mainDb) Then
            Call New EVRAZO.MAINDATABASE.AAP_FIRST_RUN(appPath).Create_Main_Database()
            made.Add(mainDb)
        End If
        Using frm As New EVRAZO.Frm_RenameAAP(), boxes As New MsgBoxes()
            Find(Of TextBox)(frm, "txt_NewAAPName").Text = "New"
            ' OnClick is protected, so it is called through reflection to raise Click. The form is
            ' never shown, and PerformClick does nothing on a control that cannot be selected.
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Find(Of Button)(frm, "btn_Rename"), {EventArgs.Empty})
            Assert.Contains("Your AAP has been successfully renamed.", boxes.Texts)
        End Using
        ' A rename changes only the file name and keeps the folder of the open plan. Here
        ' folder\Old.aap becomes folder\New.aap, and DB_LOCATION follows the file.
        Assert.Equal(Path.Combine(folder, "New.aap"), EVRAZO.Frm_MDI.DB_LOCATION)
        Assert.True(File.Exists(EVRAZO.Frm_MDI.DB_LOCATION))
        Assert.Equal("New", New EVRAZO.FUNCTIONS.AAP_Functions(1, EVRAZO.Frm_MDI.DB_LOCATION).Get_AAPName())
    End Sub

    <Fact>
    Public Sub Rename_onto_another_plan_of_the_folder_is_refused_and_renames_nothing()
        EVRAZO.Frm_MDI.Period_id = 1
        Dim other As String = Plan(folder, "PlanOne")
        Dim open As String = Plan(folder, "PlanRenamed")
        EVRAZO.Frm_MDI.DB_LOCATION = open
        ' MsgBoxes is given DialogResult.No as its answer. The test expects exactly one message,
        ' the refusal, so no other prompt may come before it.
        Using frm As New EVRAZO.Frm_RenameAAP(), boxes As New MsgBoxes(DialogResult.No)
            Find(Of TextBox)(frm, "txt_NewAAPName").Text = "PlanOne"
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Find(Of Button)(frm, "btn_Rename"), {EventArgs.Empty})
            Assert.Equal({"You Cannot rename this AAP because a AAP with this name is already present. "}, boxes.Texts)
        End Using
        ' Nothing was renamed: DB_LOCATION still names the open plan, and each of the two files
        ' keeps its own stored name.
        Assert.Equal(open, EVRAZO.Frm_MDI.DB_LOCATION)
        Assert.Equal("PlanRenamed", New EVRAZO.FUNCTIONS.AAP_Functions(1, open).Get_AAPName())
        Assert.Equal("PlanOne", New EVRAZO.FUNCTIONS.AAP_Functions(1, other).Get_AAPName())
    End Sub

    <Fact>
    Public Sub Rename_that_fails_on_disk_is_shown_and_renames_nothing()
        EVRAZO.Frm_MDI.Period_id = 1
        Dim open As String = Plan(folder, "Old")
        EVRAZO.Frm_MDI.DB_LOCATION = open
        ' The main database must be there, as the program makes it at start.
        Dim appPath As String = Application.UserAppDataPath.Replace(Path.DirectorySeparatorChar & Path.GetFileName(Application.UserAppDataPath), "")
        If Not File.Exists(Path.Combine(appPath, "Database", "AAP_Maker_Main.aap")) Then
            Call New EVRAZO.MAINDATABASE.AAP_FIRST_RUN(appPath).Create_Main_Database()
            made.Add(Path.Combine(appPath, "Database", "AAP_Maker_Main.aap"))
        End If
        ' A folder holds the target path, so the file cannot be renamed onto it.
        Directory.CreateDirectory(Path.Combine(folder, "New.aap"))
        Using frm As New EVRAZO.Frm_RenameAAP(), boxes As New MsgBoxes()
            Find(Of TextBox)(frm, "txt_NewAAPName").Text = "New"
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Find(Of Button)(frm, "btn_Rename"), {EventArgs.Empty})
            ' The failure must be shown as exactly one message. Its wording is not pinned, only
            ' that it is not the success text.
            Assert.Single(boxes.Texts)
            Assert.DoesNotContain("Your AAP has been successfully renamed.", boxes.Texts)
        End Using
        ' After the failed move, the open plan keeps its path and its stored name.
        Assert.Equal(open, EVRAZO.Frm_MDI.DB_LOCATION)
        Assert.Equal("Old", New EVRAZO.FUNCTIONS.AAP_Functions(1, open).Get_AAPName())
    End Sub

    <Fact>
    Public Sub Delete_lists_the_plans_of_the_documents_folder_by_name()
        ' The plan is made in the documents folder that the delete form lists. The random name, T
        ' plus 12 hex digits, cannot clash with the user's own plans there.
        Directory.CreateDirectory(plans)
        Dim name As String = "T" & Guid.NewGuid().ToString("N").Substring(0, 12)
        Plan(plans, name)
        Using frm As New EVRAZO.Frm_DeleteExistingAAP()
            frm.Fill_List_For_All_AAP()
            ' The list shows plan names without the .aap extension.
            Assert.Contains(name, Find(Of ListBox)(frm, "lst_DeleteExisting").Items.Cast(Of String))
        End Using
    End Sub

    <Fact>
    Public Sub Feeder_box_counts_its_lines()
        ' The width is given so that short lines do not wrap. An empty box already counts as one
        ' line, and two CRLF-separated lines count as two.
        Using box As New EVRAZO.TextBoxEx With {.Multiline = True, .Width = 200}
            Assert.Equal(1, box.LineCount)
            box.Text = "1A" & vbCrLf & "2A"
            Assert.Equal(2, box.LineCount)
        End Using
    End Sub

    <Fact>
    Public Sub Rename_to_a_name_not_allowed_in_file_names_is_refused_and_renames_nothing()
        EVRAZO.Frm_MDI.Period_id = 1
        Dim open As String = Plan(folder, "Old")
        EVRAZO.Frm_MDI.DB_LOCATION = open
        Using frm As New EVRAZO.Frm_RenameAAP(), boxes As New MsgBoxes()
            ' The backslash is a path separator, so the name is refused with the single validity
            ' message, and the plan and its stored name stay as they were.
            Find(Of TextBox)(frm, "txt_NewAAPName").Text = "New\Plan"
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Find(Of Button)(frm, "btn_Rename"), {EventArgs.Empty})
            Assert.Equal({"Please provide a valid name for the AAP."}, boxes.Texts)
        End Using
        Assert.Equal(open, EVRAZO.Frm_MDI.DB_LOCATION)
        Assert.Equal("Old", New EVRAZO.FUNCTIONS.AAP_Functions(1, open).Get_AAPName())
    End Sub
End Class
