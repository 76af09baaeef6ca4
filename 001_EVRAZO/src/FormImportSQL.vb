' An MDI child form that lets the user choose a source file and then runs an import on a
' background thread while a modal progress form is shown. The import work comes from the
' ImportProc delegate, which has to be assigned before the import button is clicked.
Imports System.Threading
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Windows
Imports System.Reflection
Imports log4net
Imports log4net.Appender
Imports log4net.Layout

Public Class FormImportSQL 
    Inherits MDIChild

    Public ImportProc As Threading.ThreadStart
    Private log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Holds the progress form only while its dialog is open; it is set to Nothing once the dialog
    ''' closes.
    ''' </summary>
    Public frmImportProg As frmImportProgress1

    Private Sub FormImportSQL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reads the log4net settings from the application configuration each time this form loads.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")

        log.Debug("<<")
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        log.Debug(">>")
        Me.Close()
        log.Debug("<<")
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        log.Debug(">>")
        frmImportProg = New frmImportProgress1

        Dim imptThread As Thread = New Thread(ImportProc)
        ' The thread starts before ShowDialog, which blocks this handler until the progress form
        ' closes.
        imptThread.Start()
        frmImportProg.ShowDialog()
        frmImportProg = Nothing

        ' Disabled after the dialog closes, preventing a second import from this form.
        btnImport.Enabled = False
        log.Debug("<<")
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        log.Debug(">>")
        Try
            Dim ofdOpenFile As OpenFileDialog = New OpenFileDialog
            ofdOpenFile.ValidateNames = True
            ofdOpenFile.Multiselect = False
            ofdOpenFile.Filter = "EvraZo Database File (*.aap)|*.aap|All Files (*.*)|*.*"
            ofdOpenFile.CheckPathExists = True
            ofdOpenFile.CheckFileExists = True
            ' If the dialog is cancelled, the label keeps its previous path.
            If (ofdOpenFile.ShowDialog = Windows.Forms.DialogResult.OK) Then
                Me.lblSourcePath.Text = ofdOpenFile.FileName
            End If
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try
        log.Debug("<<")
    End Sub
End Class
