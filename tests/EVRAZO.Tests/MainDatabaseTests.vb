Imports System.IO
Imports EVRAZO.MAINDATABASE

''' <summary>Main database, login password and recent-plan look-up (006); needs MONO_IOMAP=all for the "\Database\" paths.</summary>
Public Class MainDatabaseTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own temporary folder, so no test sees another's main database.
    ''' Dispose removes it.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "evrazo_main_" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Create_Main_Database puts the file under a Database subfolder of the folder given, which the
    ''' first test checks.
    ''' </summary>
    Private ReadOnly mainDb As String = Path.Combine(folder, "Database", "AAP_Maker_Main.aap")

    Public Sub New()
        Directory.CreateDirectory(folder)
        Call New AAP_FIRST_RUN(folder).Create_Main_Database()
    End Sub

    ''' <summary>
    ''' New_Plan creates a plan file and records it in the main database through both insert calls,
    ''' so Get_AAP_Record_Count grows by one per call.
    ''' </summary>
    Private Function New_Plan(ByVal name As String) As String
        Dim plan As String = Path.Combine(folder, name & ".aap")
        Dim subDb As New EVRAZO.SUBDATABASE.SUBDATABASE(mainDb)
        subDb.Create_Sub_AAP_Database(plan)
        subDb.Insert_First_AAP(name, plan)
        subDb.Insert_Sub_AAP(plan, name)
        Return plan
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            ' A failed delete, for example of a file still open, is ignored so cleanup cannot fail
            ' a test.
            Directory.Delete(folder, True)
        Catch
        End Try
    End Sub

    <Fact>
    Public Sub Main_database_keeps_the_login_password()
        Assert.True(File.Exists(mainDb))
        Dim firstRun As New AAP_FIRST_RUN(folder)
        Assert.Equal(0, firstRun.Get_Main_Record_Count())
        ' The padded user name and the apostrophe in the password test quoting; the password reads
        ' back unchanged.
        firstRun.Insert_Tbl_User_Login(" admin ", "it's secret")
        Assert.Equal("it's secret", firstRun.Get_Password())
        firstRun.Update_Tbl_User_Login("new")
        Assert.Equal("new", firstRun.Get_Password())
        ' The update changes the one login row instead of adding another.
        Assert.Equal(1, firstRun.Get_Main_Record_Count())
    End Sub

    <Fact>
    Public Sub Last_recorded_plan_that_still_exists_is_opened()
        Dim older As String = New_Plan("Older")
        Dim newer As String = New_Plan("Newer")
        Assert.Equal(2, New AAP_FIRST_RUN(folder).Get_AAP_Record_Count())
        Dim existance As New AAP_Existance(folder)
        ' With no path given, Check_Existance returns the plan recorded last.
        Assert.Equal(newer, existance.Check_Existance())
        Assert.Equal(older, existance.Check_Existance(older))
        File.Delete(newer)
        ' With an empty path and the newer file deleted, it falls back to the older plan that
        ' still exists.
        Assert.Equal(older, existance.Check_Existance(""))
        ' The listing keeps both records even though one plan file is gone.
        Assert.Equal(2, existance.OpenexistingAAP().Tables("temptable").Rows.Count)
    End Sub

    <Fact>
    Public Sub Verify_Version_accepts_a_new_plan_and_upgrades_an_older_one()
        Dim plan As String = New_Plan("Plan")
        Dim existance As New AAP_Existance(folder)
        Dim aap As New EVRAZO.FUNCTIONS.AAP_Functions(1, plan)
        aap._Check_Insert_Period_ID()
        aap.Add_Toc_Description("Appendix")
        Assert.True(existance.Verify_Version(plan))
        Assert.Equal(21, aap.Bind_TOC_Data().Tables(0).Rows.Count)

        Dim conn As New DB_CONNECTION(plan)
        ' Setting the revision back to 27 makes Verify_Version upgrade the plan to 28. After the
        ' upgrade the table of contents holds one row fewer than before.
        conn.command_text("UPDATE _Version SET Revision=27", True)
        conn.execute_non_query()
        Assert.True(existance.Verify_Version(plan))
        conn.command_text("SELECT Revision FROM _Version", True)
        Assert.Equal("28", conn.execute_scalar())
        aap._Check_Insert_Period_ID()
        Assert.Equal(20, aap.Bind_TOC_Data().Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub Upgrade_from_revision_13_keeps_the_womens_action_plan()
        ' The same revision 13 upgrade runs through both Verify_Version methods, each on a fresh
        ' plan.
        For Each upgrade In New Func(Of String, Boolean)() {AddressOf New AAP_Existance(folder).Verify_Version, AddressOf New EVRAZO.SUBDATABASE.SUBDATABASE(mainDb).Verify_Version}
            Dim plan As String = New_Plan("Plan" & Guid.NewGuid().ToString("N"))
            Dim conn As New DB_CONNECTION(plan)
            ' Job group 1 has only a women's plan (the men's is NULL), and job group 2 has both.
            conn.command_text("INSERT INTO tblActionOrientedPrg (JobGroupCode, Action_Plan_W, Action_Plan_M, PeriodID) VALUES ('1', 'Mentoring', NULL, 1), ('2', 'Outreach', 'Training', 1)", True)
            conn.execute_non_query()
            conn.command_text("UPDATE _Version SET Revision=13", True)
            conn.execute_non_query()
            Assert.True(upgrade(plan))
            conn.command_text("SELECT Action_Plan_W FROM tblActionOrientedPrg ORDER BY JobGroupCode", True)
            Dim rows As DataRowCollection = conn.execute_dataset("t").Tables(0).Rows
            Assert.Equal("Mentoring", rows(0)(0).ToString())
            ' The men's plan is appended to the women's after a blank line. A NULL men's plan
            ' leaves the women's text as it was.
            Assert.Equal("Outreach" & Environment.NewLine & Environment.NewLine & "Training", rows(1)(0).ToString())
        Next
    End Sub
End Class
