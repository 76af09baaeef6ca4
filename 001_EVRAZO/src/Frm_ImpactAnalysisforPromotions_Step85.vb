' Declares the controls, data fields and disposal for an MDI child form that works on the step 85
' promotion analysis data for the current period. Controls are declared WithEvents so handlers
' elsewhere in the partial class can bind to them with Handles clauses. Shared state is set up
' once, when the form is created: helper objects bound to the period and database location, a data
' adapter with its DataSet and DataRow, and a logger.
Imports EVRAZO_CONNECTION
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports Excel = Microsoft.Office.Interop.Excel
Imports DevComponents.DotNetBar
Imports EVRAZO.FUNCTIONS
Imports log4net
Imports System.ComponentModel
Imports EVRAZO.FUNCTIONS.AAPCOMPONENTS
Imports System.Reflection
Imports Jet.OleDb
Imports System.Text.RegularExpressions
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Partial Public Class Frm_ImpactAnalysisforPromotions_Step85
    Inherits MDIChild

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PnlTopInfo As System.Windows.Forms.Panel
    Friend WithEvents lblDataBaseName As System.Windows.Forms.Label
    Friend WithEvents lbl_AAPName As System.Windows.Forms.Label
    Friend WithEvents img_Help As System.Windows.Forms.PictureBox
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents DotNetBarManager1 As DevComponents.DotNetBar.DotNetBarManager
    Friend WithEvents DockSite1 As DevComponents.DotNetBar.DockSite
    Friend WithEvents barLeftDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite2 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite3 As DevComponents.DotNetBar.DockSite
    Friend WithEvents BalloonTip As DevComponents.DotNetBar.BalloonTip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents panelAction As System.Windows.Forms.Panel
    Friend WithEvents pictureBoxViewReport As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxImport As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxSave As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStripImport As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ImportTheCompetitivePoolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportCompetitivePromotionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panelStep85 As System.Windows.Forms.Panel
    Friend WithEvents pictureJobGrupsAndTheirFeederPools As System.Windows.Forms.PictureBox
    Friend WithEvents panelBottom As System.Windows.Forms.Panel
    Friend WithEvents lblLogo As System.Windows.Forms.Label
    Friend WithEvents pictureBoxLogo As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxIcon As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxInformation As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxClearAllActivity As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStripViewReports As ContextMenuStrip

#Region "Variables"

    ''' <summary>
    ''' Both helpers take Frm_MDI.Period_id and Frm_MDI.DB_LOCATION as they stand when this form is
    ''' constructed, so a later change of period or database in the MDI parent does not reach this
    ''' instance.
    ''' </summary>
    Dim AAPFunctions As New AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    Dim _Const As New AAPCOMPONENTS(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)

    ''' <summary>
    ''' This is a snapshot of the period taken at construction, matching the one passed to the
    ''' helpers above.
    ''' </summary>
    Dim PeriodID As Integer = Frm_MDI.Period_id
    Dim Impact_Promotion As Boolean = False ' Impact Analysis for Promotion
    Dim frmImportPromotions As frmImportImpactAnalysisForHiring 'import form
    Public bPromotion As Boolean = True
    Const strNaN As String = "N/A"
    'Implement Step 85
    Dim IPromotionDataConnection As New ADAPTER("Select (Select JobGroupName From TblJobGroups where TblJobGroups.JobGroupCode=tblImpactAnalysisPromotion85.JobGroupCode) AS JobGroupName, * From tblImpactAnalysisPromotion85  WHERE (SELECT COUNT(*)  FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' AND  JobGroupCode = Emp_JobGroupCode)>0  ORDER BY tblImpactAnalysisPromotion85.JobGroupCode", Frm_MDI.DB_LOCATION)
    ''' <summary>
    ''' Filled from the adapter query above. That query returns every tblImpactAnalysisPromotion85
    ''' row with its JobGroupName looked up by code, ordered by JobGroupCode. A row is kept only if
    ''' its job group has at least one employee whose upper-cased Emp_CorporateInit is not 'X'; for
    ''' example, a group whose two employees are both marked 'x' is left out.
    ''' </summary>
    Dim DSPromotionData As New DataSet
    Dim DRPromotionData As DataRow
    ' End 


    Dim strPoolTextPopUp As String = "Number of Employees in Job Group Who Competed for Promotion Opportunities During Period Under Review."
    ''' <summary>
    ''' The logger is named after the declaring type, so its entries carry this form's class name.
    ''' </summary>
    Dim log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType)
#End Region

    ''' <summary>
    ''' VB runs the field initializers above before this body, so the helpers, adapter and DataSet
    ''' already exist when InitializeComponent creates the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is released only on an explicit Dispose, not during
        ' finalization, and only if it was created. Base disposal always runs after it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
