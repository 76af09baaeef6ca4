' Declares the controls and data fields of a form that inherits MDIChild and works with a
' promotion impact-analysis table. Helper objects, the period id and a data adapter are all built
' from Frm_MDI's shared Period_id and DB_LOCATION when an instance is created. The adapter's
' query, together with an empty DataSet and a DataRow field, holds the table rows for the form.
' The constructor builds the controls, and Dispose releases the component container before the
' base class cleans up.
Imports DevComponents.DotNetBar
Imports System.Data.SqlClient
Imports EVRAZO.REPORTS
Imports EVRAZO_CONNECTION
Imports EVRAZO.FUNCTIONS

Partial Public Class Frm_ImpactAnalysisforPromotions_Step85_MostFavored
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
    Friend WithEvents pictureBoxInformation As PictureBox
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents PictureBoxClearAllActivity As PictureBox
    Friend WithEvents ContextMenuStripViewReports As ContextMenuStrip

    ''' <summary>
    ''' Both helpers are created from Frm_MDI.Period_id and Frm_MDI.DB_LOCATION during construction,
    ''' so those shared values must already be set before the form is created.
    ''' </summary>
    Private AAPFunctions As New AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    Private _Const As New AAPCOMPONENTS(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)

    ''' <summary>
    ''' This holds a copy of the integer period id taken at construction, so later changes to
    ''' Frm_MDI.Period_id do not reach this field.
    ''' </summary>
    Private PeriodID As Integer = Frm_MDI.Period_id
    Dim Impact_Promotion As Boolean = False
    Dim frmImportPromotions As frmImportImpactAnalysisForHiring

    Public bPromotion As Boolean = True

    ''' <summary>
    ''' This query keeps a tblImpactAnalysisPromotion85 row only if the count subquery finds one or
    ''' more tblEmployee rows whose upper-cased Emp_CorporateInit is not 'X' and whose
    ''' Emp_JobGroupCode matches JobGroupCode. A scalar subquery on TblJobGroups adds JobGroupName,
    ''' and the rows are ordered by job group code.
    ''' </summary>
    Dim IPromotionDataConnection As New EVRAZO_CONNECTION.ADAPTER("Select (Select JobGroupName From TblJobGroups where TblJobGroups.JobGroupCode=tblImpactAnalysisPromotion85.JobGroupCode) AS JobGroupName, * From tblImpactAnalysisPromotion85  WHERE (SELECT COUNT(*) " &
        " FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' AND  JobGroupCode = Emp_JobGroupCode)>0  ORDER BY tblImpactAnalysisPromotion85.JobGroupCode", Frm_MDI.DB_LOCATION)
    Dim DSPromotionData As New DataSet
    Dim DRPromotionData As DataRow
    Dim strPoolTextPopUp As String = "Number of Employees in Job Group Who Competed for Promotion Opportunities During Period Under Review."
    ''' <summary>
    ''' The logger is named after the type that declares the running method, which here is this form
    ''' class.
    ''' </summary>
    Dim log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose, but the base Dispose runs in every
        ' case.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
