Imports System.IO
Imports System.Reflection

''' <summary>
''' A temp folder with a plan file made by SUBDATABASE, opened as the program's plan of period 1; gone on Dispose.
''' Test classes inherit it, so that xunit makes a fresh plan for each test.
''' </summary>
Public Class TestPlan
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "evrazo_test_" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Plan As String
    ''' <summary>Texts of the message boxes that Run answered, in order.</summary>
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly answer As DialogResult

    ''' <summary>aapName, when given, names the plan as a new plan is named; answer is what Run answers the boxes.</summary>
    Public Sub New(Optional ByVal aapName As String = Nothing, Optional ByVal answer As DialogResult = DialogResult.OK)
        Directory.CreateDirectory(Folder)
        Me.answer = answer
        Plan = Make(Folder, "Plan", aapName)
        EVRAZO.Frm_MDI.DB_LOCATION = Plan
        EVRAZO.Frm_MDI.Period_id = 1
    End Sub

    ''' <summary>Makes the plan dir\name.aap, named aapName when given.</summary>
    Public Function Make(ByVal dir As String, ByVal name As String, Optional ByVal aapName As String = Nothing) As String
        Dim file As String = Path.Combine(dir, name & ".aap")
        Dim subDb As New EVRAZO.SUBDATABASE.SUBDATABASE(Path.Combine(Folder, "main.aap"))
        subDb.Create_Sub_AAP_Database(file)
        If aapName IsNot Nothing Then subDb.Insert_First_AAP(aapName, file)
        Return file
    End Function

    Public Sub Exec(ByVal sql As String, ByVal ParamArray values() As Object)
        ExecOn(Plan, sql, values)
    End Sub

    Public Shared Sub ExecOn(ByVal file As String, ByVal sql As String, ByVal ParamArray values() As Object)
        Dim conn As New DB_CONNECTION(file)
        conn.command_text(sql, True)
        For Each value As Object In values
            conn.add_parameter(value)
        Next
        Assert.True(conn.execute_non_query(), sql)
    End Sub

    Public Function Scalar(ByVal sql As String) As String
        Dim conn As New DB_CONNECTION(Plan)
        conn.command_text(sql, True)
        Return conn.execute_scalar()
    End Function

    ''' <summary>Calls the method name of target (private ones too) with args; returns the texts of the boxes it showed, kept in Messages too.</summary>
    Public Function Run(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As List(Of String)
        Using boxes As New MsgBoxes(answer)
            target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
            Messages.AddRange(boxes.Texts)
            Return boxes.Texts
        End Using
    End Function

    ''' <summary>Runs the event handler name of the form as its event does.</summary>
    Public Function RunHandler(ByVal frm As Form, ByVal name As String) As List(Of String)
        Return Run(frm, name, frm, EventArgs.Empty)
    End Function

    ''' <summary>Types into the named boxes of the form: name, text, name, text ….</summary>
    Public Shared Sub Fill(ByVal frm As Form, ByVal ParamArray entries() As String)
        For i As Integer = 0 To entries.Length - 1 Step 2
            frm.Controls.Find(entries(i), True).Single().Text = entries(i + 1)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Directory.Delete(Folder, True)
        Catch
        End Try
    End Sub
End Class
