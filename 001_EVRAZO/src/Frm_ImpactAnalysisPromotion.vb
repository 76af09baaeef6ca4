' Holds the fields and lifetime code for the impact analysis promotion form, an MDI child. The
' helper objects and period ID are taken from Frm_MDI's current period and database location when
' the form is created. A data adapter selects promotion rows with their job group names, to be
' loaded into a shared dataset and worked through one row at a time. Dispose releases the
' designer's component container before the base form cleans up.
Imports Microsoft.Office.Interop
Imports EVRAZO.FUNCTIONS
Imports System.ComponentModel
Imports EVRAZO_CONNECTION
Imports Jet.OleDb
Imports EVRAZO.MESSAGESTRING
Imports EVRAZO.MAINDATABASE

Partial Public Class Frm_ImpactAnalysisPromotion
    Inherits MDIChild

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These controls are declared WithEvents, so event handlers can bind to them with Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents img_Help As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_AAPName As System.Windows.Forms.Label
    Friend WithEvents BalloonTip As DevComponents.DotNetBar.BalloonTip
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PnlTopInfo As System.Windows.Forms.Panel
    Friend WithEvents lblDataBaseName As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents panelAction As System.Windows.Forms.Panel
    Friend WithEvents pictureBoxUseJobGroupCount As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxViewReport As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxImport As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxSave As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxConductCompetitivePromoIRA As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStripImport As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ImportNoOfEmpPerJobGroupsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportNoOfPromotionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panelBottom As System.Windows.Forms.Panel
    Friend WithEvents lblLogo As System.Windows.Forms.Label
    Friend WithEvents pictureBoxLogo As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxIcon As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxInformation As System.Windows.Forms.PictureBox
    Friend WithEvents panelPromotions As System.Windows.Forms.Panel
    Friend WithEvents pictureJobGrupsAndTheirFeederPools As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxClearAllActivity As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStripViewReports As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ViewImpactAnalysisHiringSummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label

    ''' <summary>
    ''' Field initializers run before the constructor body, so both helpers are bound to whatever
    ''' period and database are selected in Frm_MDI at the moment the form is created.
    ''' </summary>
    Dim AAPFunctions As New AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    Dim _Const As New FUNCTIONS.AAPCOMPONENTS(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    ''' <summary>
    ''' This copies the integer value, so the form keeps this period even if Frm_MDI.Period_id
    ''' changes later.
    ''' </summary>
    Dim PeriodID As Integer = Frm_MDI.Period_id
    Dim Impact_Promotion As Boolean = False
    Dim frmImportPromotions As frmImportImpactAnalysisForHiring
    Public bPromotion As Boolean = True
    ''' <summary>
    ''' The query adds JobGroupName through a subquery on TblJobGroups. It keeps only job groups
    ''' with at least one employee whose upper-cased Emp_CorporateInit is not 'X'. For example, a
    ''' group whose only employee has initial 'x' is left out. Rows come back ordered by
    ''' JobGroupCode.
    ''' </summary>
    Private IPromotionDataConnection As New EVRAZO_CONNECTION.ADAPTER("Select (Select JobGroupName From TblJobGroups where TblJobGroups.JobGroupCode=tblImpactAnalysisPromotion.JobGroupCode) AS JobGroupName, * From tblImpactAnalysisPromotion  WHERE (SELECT COUNT(*)  FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' AND  JobGroupCode = Emp_JobGroupCode)>0  ORDER BY tblImpactAnalysisPromotion.JobGroupCode", Frm_MDI.DB_LOCATION)
    ''' <summary>
    ''' DSPromotionData holds the rows loaded through the adapter. DRPromotionData points at
    ''' whichever of those rows is being worked on.
    ''' </summary>
    Private DSPromotionData As New DataSet
    Private DRPromotionData As DataRow

    Dim strPoolTextPopUp As String = "You can auto-populate this cell with the job group count from your employee database by clicking the ""Use Job Group Count"" button above. If the current job group count is not a true reflection of the pool, please import or enter the correct number of employees that were in the pool during the period under review."
    ''' <summary>
    ''' The logger is named after the declaring type, which is found by reflection so the name
    ''' matches this class.
    ''' </summary>
    Private log As log4net.ILog = log4net.LogManager.GetLogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' InitializeComponent must run first so the designer controls exist before anything uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are disposed only on an explicit Dispose call, not from finalization.
        ' MyBase.Dispose still runs in both cases.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
