' Declares the fields and lifecycle code of an MDI child form for hiring impact analysis. At
' construction it snapshots the current period and database location from Frm_MDI. It uses them to
' build a data adapter over tblImpactAnalysisHiring plus two helper objects, so all three work on
' the same period. A second constructor lets a caller hand in a DataTable to be held as
' ImportDTable. Dispose releases the designer's component container and then defers to the base
' form.
Imports System.Windows.Forms.DialogResult
Imports DevComponents.DotNetBar
Imports EVRAZO.FUNCTIONS

Imports EVRAZO_CONNECTION.ADAPTER
Imports log4net

Imports System.Data
Imports Jet.OleDb

Partial Public Class Frm_AdvImpactAnalysisHiring
    Inherits MDIChild

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents b_Tip As DevComponents.DotNetBar.BalloonTip
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_AAPName As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Hiring As System.Windows.Forms.Label
    Friend WithEvents PnlTopInfo As System.Windows.Forms.Panel
    Friend WithEvents lblDataBaseName As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents panelAction As System.Windows.Forms.Panel
    Friend WithEvents pictureBoxViewReport As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxImport As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxSave As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStripImport As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ImportApplicantsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportExternalHiresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panelBottom As System.Windows.Forms.Panel
    Friend WithEvents lblLogo As System.Windows.Forms.Label
    Friend WithEvents pictureBoxLogo As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxIcon As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxInformation As System.Windows.Forms.PictureBox
    Friend WithEvents panelImpactAnalysisForHiring As System.Windows.Forms.Panel
    Friend WithEvents pictureJobGrupsAndTheirFeederPools As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxClearAllActivity As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStripViewReports As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ViewImpactAnalysisHiringSummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label

    ''' <summary>
    ''' Short is a value type, so this copies the period at construction, and later changes to
    ''' Frm_MDI.Period_id do not reach this field.
    ''' </summary>
    Dim Period_id As Short = Frm_MDI.Period_id
    ''' <summary>
    ''' The period is concatenated into the SQL text when the form is constructed, so the adapter
    ''' keeps reading that period's rows, ordered by JobGroupCode, even if the MDI period changes
    ''' afterward.
    ''' </summary>
    Dim Impact_HiringCon As New EVRAZO_CONNECTION.ADAPTER("Select * From tblImpactAnalysisHiring where PeriodID=" & Frm_MDI.Period_id & " ORDER BY JobGroupCode ", Frm_MDI.DB_LOCATION)
    ''' <summary>
    ''' This helper and AAPFunctions get the same period and database path as the adapter.
    ''' </summary>
    Dim _Const As New AAPCOMPONENTS(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    Dim DSHiring As New DataSet
    Dim DRHiring As DataRow
    Dim AAPFunctions As New AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)


    ''' <summary>
    ''' Starts as an empty table; the DataTable constructor replaces it with the caller's table by
    ''' reference, not by copy.
    ''' </summary>
    Public ImportDTable As New DataTable
    Dim ImportRow As DataRow

    Dim Adv_ImpactAnalysisHiring As Boolean = False
    Dim bApplicant As Boolean = True
   
    Dim Frm_importHiring As frmImportImpactAnalysisForHiring

    Dim DRHiringData As DataRow
    ''' <summary>
    ''' The logger is named after the declaring type, so its entries are tagged with this form's
    ''' class.
    ''' </summary>
    Dim log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Field initializers have already run by the time this body executes. The caller's table is
    ''' assigned before InitializeComponent, so it is in place while designer setup runs.
    ''' </summary>
    Public Sub New(ByVal Dtable As DataTable)

        ImportDTable = Dtable
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not during finalization,
        ' while the base Dispose is reached either way.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
