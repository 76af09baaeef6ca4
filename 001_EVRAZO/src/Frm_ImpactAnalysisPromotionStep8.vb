' Holds the declarations for a promotion impact-analysis MDI child form: designer-created panels,
' labels, picture-box action buttons, an import context menu and a balloon tip, plus the data
' state behind them. An adapter loads one promotion row per job group, with the group's name
' joined in, into a dataset, and a single DataRow field holds the row being worked on. Helper
' objects and the period id are taken from Frm_MDI when the form is built. The constructor builds
' the controls, and Dispose releases the designer's component container.
Imports EVRAZO_CONNECTION
Imports System.Reflection
Imports EVRAZO.FUNCTIONS
Imports System.Collections.Generic
Imports log4net

Partial Public Class Frm_ImpactAnalysisPromotionStep8
    Inherits MDIChild

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets the form's handlers attach to these controls through Handles clauses; the
    ''' controls are created and assigned in InitializeComponent.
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

#Region "Declarations"

    'Variables
    Private AAPFunctions As New AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    ''' <summary>
    ''' Field initializers run during construction, so these objects and PeriodID capture Frm_MDI's
    ''' period and database location at that moment and do not follow later changes.
    ''' </summary>
    Private _Const As New AAPCOMPONENTS(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    Private PeriodID As Integer = Frm_MDI.Period_id
    Private Impact_Promotion As Boolean = False

    Private frmImportPromotions As frmImportImpactAnalysisForHiring
    Public bPromotion As Boolean = True


    Private Const strNaN As String = "N/A"

    'Connection Adapters
    Private IPromotionDataConnection As New EVRAZO_CONNECTION.ADAPTER("Select (Select JobGroupName From TblJobGroups where TblJobGroups.JobGroupCode=tblImpactAnalysisPromotion.JobGroupCode) AS JobGroupName, * From tblImpactAnalysisPromotion  WHERE (SELECT COUNT(*)  FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' AND  JobGroupCode = Emp_JobGroupCode)>0  ORDER BY tblImpactAnalysisPromotion.JobGroupCode", Frm_MDI.DB_LOCATION)

    'DataSets
    Private DSPromotionData As New DataSet()

    'DataRows
    Private DRPromotionData As DataRow

    ''' <summary>
    ''' Hint text that points the user to the Use Job Group Count action and to importing or
    ''' entering the real pool size.
    ''' </summary>
    Private strPoolTextPopUp As String = "You can auto-populate this cell with the job group count from your employee database by clicking the ""Use Job Group Count"" button above. If the current job group count is not a true reflection of the pool, please import or enter the correct number of employees that were in the pool during the period under review."

    ''' <summary>
    ''' The log4net logger for the class.
    '''   This is a log4net "best practice".
    ''' </summary>
    Private log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose call passes True; a finalizer run skips releasing managed
        ' components.
        If disposing Then
            If components IsNot Nothing Then components.Dispose()
        End If
        ' The base form's cleanup runs in both cases.
        MyBase.Dispose(disposing)
    End Sub

End Class
