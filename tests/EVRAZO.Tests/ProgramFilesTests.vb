Imports System.IO
Imports EVRAZO.FUNCTIONS

''' <summary>Files that the program reads from its own folder, as shipped beside EVRAZO.exe.</summary>
Public Class ProgramFilesTests
    ''' <summary>
    ''' The test output folder, where the shipped files lie beside the program.
    ''' </summary>
    Private Shared ReadOnly Shipped As String = AppDomain.CurrentDomain.BaseDirectory

    <Fact>
    Public Sub Employee_import_maps_the_fields_of_the_import_in_their_order_from_DBFields_xml()
        ' The form reads DBFields.xml from Application.StartupPath, the test host's folder here.
        Dim map As String = Path.Combine(Application.StartupPath, "DBFields.xml")
        ' The copy overwrites, so a file left over from an earlier run does not make it fail.
        File.Copy(Path.Combine(Shipped, "DBFields.xml"), map, True)
        Try
            Using boxes As New MsgBoxes(), frm As New EVRAZO.FrmImportEmployeeDatabase()
                frm.Show()
                ' The match grid holds one row per field from DBFields.xml, in file order: 11
                ' fields, of which 3 must exist. No source is loaded yet, so every row shows "-
                ' None -".
                Dim rows = CType(CType(frm.Controls.Find("dgMatch", True).Single(), DataGrid).DataSource, DataTable).Rows.Cast(Of DataRow)
                Assert.Empty(boxes.Texts)
                Assert.Equal({"Employee", "Gender", "Race", "Job Title", "Job Group Code", "Department", "Salary", "Salary Level/Grade",
                              "Corporate Initiative", "Date of Hire", "Date in Current Job"}, rows.Select(Function(r) CStr(r("COLDISPLAY"))))
                Assert.Equal({"Employee", "Job Title", "Job Group Code"}, rows.Where(Function(r) CBool(r("MUSTEXIST"))).Select(Function(r) CStr(r("COLDISPLAY"))))
                Assert.All(rows, Sub(r) Assert.Equal("- None -", r("SourceColumns")))
            End Using
        Finally
            ' The copy is deleted in Finally, so a failed assertion does not leave it in the
            ' host's folder.
            File.Delete(map)
        End Try
    End Sub

    <Fact>
    Public Sub Demo_plan_passes_Verify_Version_and_opens_with_its_name()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "evrazo_demo_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Try
            Dim demo As String = Path.Combine(folder, "Demo AAP.aap")
            ' The demo plan is copied to a temporary folder, so the check and the read never touch
            ' the shipped file.
            File.Copy(Path.Combine(Shipped, "Demo AAP.aap"), demo)
            Assert.True(New EVRAZO.SUBDATABASE.SUBDATABASE(Path.Combine(folder, "main.aap")).Verify_Version(demo))
            Assert.Equal("Demo AAP", New AAP_Functions(1, demo).Get_AAPName())
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub
End Class
