Imports EVRAZO.FUNCTIONS
Imports EVRAZO_CONNECTION

''' <summary>
''' Base of every child form of Frm_MDI.
''' </summary>
Public Class MDIChild
    Inherits Form
    Private log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Exports the report shown in the viewer to a file the user picks.
    ''' </summary>
    Public Sub Export(ByVal viewer As CrystalDecisions.Windows.Forms.CrystalReportViewer)
        viewer.ExportReport()
    End Sub

    ''' <summary>A command on the plan database with its ? markers bound in order.</summary>
    Protected Shared Function Command(ByVal sql As String, ByVal ParamArray values() As Object) As DB_CONNECTION
        Dim conn As New DB_CONNECTION(Frm_MDI.DB_LOCATION)
        conn.command_text(sql, True)
        For Each value As Object In values
            conn.add_parameter(value)
        Next
        Return conn
    End Function

    ''' <summary>Runs one statement with its ? markers bound in order; True when a row was affected.</summary>
    Protected Shared Function Execute(ByVal sql As String, ByVal ParamArray values() As Object) As Boolean
        Return Command(sql, values).execute_non_query()
    End Function

    ''' <summary>Opens the report form that make builds in this form's MDI parent, once images\blank.gif is in place.</summary>
    Protected Sub Show_Report(ByVal make As Func(Of Form))
        Try
            If System.IO.File.Exists(Application.StartupPath & "\images\blank.gif") Then
                Dim frm As Form = make()
                frm.MdiParent = Me.MdiParent
                frm.Show()
            Else
                MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
            End If
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(If(AAP_Functions.CrystalReportesEngineMessageError(ex.Message), AAP_Functions.PleaseInstallTheCrystalReports, ex.Message))
        End Try
    End Sub

    ''' <summary>True when the step may be left: nothing changed, the user declined to save, or save went through.</summary>
    Protected Function Save_Before_Leaving(ByVal changed As Boolean, ByVal save As Func(Of Boolean)) As Boolean
        Return Not changed OrElse MsgBox("You have made changes to your AAP. Do you want to save them?", MsgBoxStyle.YesNo, "EVRAZO") <> MsgBoxResult.Yes OrElse save()
    End Function

    ''' <summary>Replaces this form by frm in the same MDI parent.</summary>
    Protected Sub Go_To(ByVal frm As Form)
        frm.MdiParent = Me.MdiParent
        Me.Close()
        frm.Show()
    End Sub

    ''' <summary>pictureBoxSave takes Save1 (normal) or Save2 (hover), and so on for each action; a box with no such image keeps its own.</summary>
    Protected Sub SetActionImage(ByVal box As PictureBox, ByVal state As Integer, Optional ByVal image As String = Nothing)
        Dim picture As Object = My.Resources.ResourceManager.GetObject(If(image, box.Name.Substring("pictureBox".Length)) & state)
        If picture IsNot Nothing Then box.BackgroundImage = CType(picture, Image)
    End Sub

    ''' <summary>Swaps each box's image (named after the box, or image) for its hover image while the mouse is on it.</summary>
    Protected Sub Hover_Images(ByVal image As String, ByVal ParamArray boxes() As PictureBox)
        For Each box As PictureBox In boxes
            Dim b As PictureBox = box
            AddHandler b.MouseEnter, Sub() SetActionImage(b, 2, image)
            AddHandler b.MouseLeave, Sub() SetActionImage(b, 1, image)
        Next
    End Sub

    Protected Sub Show_Help(ByVal topic As String)
        log.Debug(">>")
        Help.ShowHelp(Me, Application.StartupPath.ToString & "\EVRAZO.chm", topic)
        log.Debug("<<")
    End Sub
End Class
