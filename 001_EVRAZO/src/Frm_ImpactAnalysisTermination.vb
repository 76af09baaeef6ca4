' Partial form class that declares the form's controls and sets up the data objects it works on,
' binding each to the MDI parent's current period and database location when the form is created.
' Its termination adapter reads impact analysis termination rows with their job group names, and
' keeps only job groups that still have employees. Dispose releases the designer components before
' handing off to the base MDI child.
Option Strict Off
Option Explicit On 

Imports EVRAZO.FUNCTIONS
Imports EVRAZO.MAINDATABASE
Imports EVRAZO.SUBDATABASE
Imports Jet.OleDb
Imports Microsoft.Office.Interop
Partial Public Class Frm_ImpactAnalysisTermination
    Inherits MDIChild

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents DotNetBarManager1 As DevComponents.DotNetBar.DotNetBarManager
    Friend WithEvents barLeftDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents barRightDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents barTopDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents barBottomDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents lbl_AAPName As System.Windows.Forms.Label
    Friend WithEvents Pic_Help As System.Windows.Forms.PictureBox
    Friend WithEvents BalloonTip1 As DevComponents.DotNetBar.BalloonTip
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PnlTopInfo As System.Windows.Forms.Panel
    Friend WithEvents lblDataBaseName As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents panelAction As System.Windows.Forms.Panel
    Friend WithEvents pictureBoxViewReport As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxImport As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxSave As System.Windows.Forms.PictureBox
    Friend WithEvents panelBottom As System.Windows.Forms.Panel
    Friend WithEvents lblLogo As System.Windows.Forms.Label
    Friend WithEvents pictureBoxLogo As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxIcon As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxInformation As System.Windows.Forms.PictureBox
    Friend WithEvents panelTerminations As System.Windows.Forms.Panel
    Friend WithEvents pictureJobGrupsAndTheirFeederPools As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxClearAllActivity As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxUseJobGroupCount As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStripViewReports As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ViewImpactAnalysisHiringSummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As Label

    ''' <summary>
    ''' These helpers read Frm_MDI.Period_id and DB_LOCATION once, as the field initializers run
    ''' before InitializeComponent, so a later period change on the parent does not reach this form.
    ''' </summary>
    Dim AAPFunctions As New EVRAZO.FUNCTIONS.AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    Dim _Const As New EVRAZO.FUNCTIONS.AAPCOMPONENTS(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    ''' <summary>
    ''' Copied at construction, not read live from Frm_MDI.
    ''' </summary>
    Private PeriodID As Integer = Frm_MDI.Period_id
    Dim impact_Termination As Boolean = False
    Dim DSTerminations As New DataSet
    Dim DRTerminations As DataRow
    Dim frmImportTermination As frmImportImpactAnalysisForHiring
    ''' <summary>
    ''' The correlated subquery looks up the job group name, and the WHERE keeps a termination row
    ''' only if at least one employee in that job group has an Emp_CorporateInit other than X. UCase
    ''' makes the test case-insensitive, so a group whose only employees are marked 'x' or 'X' has a
    ''' count of 0 and is dropped. Rows come back ordered by JobGroupCode.
    ''' </summary>
    Dim ITerminationYearDataConnection As New EVRAZO_CONNECTION.ADAPTER("SELECT (Select JobGroupName From TblJobGroups where TblJobGroups.JobGroupCode=tblImpactAnalysisTermination.JobGroupCode) AS JobGroupName, * FROM tblImpactAnalysisTermination WHERE (SELECT COUNT(*)  FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' AND  JobGroupCode = Emp_JobGroupCode)>0 ORDER BY tblImpactAnalysisTermination.JobGroupCode;", Frm_MDI.DB_LOCATION)
    ''' <summary>
    ''' The logger is keyed by the declaring type, so its entries are grouped under this form's
    ''' class.
    ''' </summary>
    Dim log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose call passes True, and only then are managed components
        ' released. A finalizer call skips them.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs whether or not disposing is set, so the base MDI child always does its own cleanup.
        MyBase.Dispose(disposing)
    End Sub
End Class
