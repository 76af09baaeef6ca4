' Declares the state behind one step of a hiring impact-analysis screen that derives from
' MDIChild. It holds the designer's controls, a data adapter over tblImpactAnalysisHiring rows,
' two helper objects, an empty import table, a logger and a long set of control-name strings.
' Frm_MDI's period and database location are read only once, while the field initializers run
' during construction. As a result, the adapter query and the helper objects stay tied to the
' period that was active when the form was created. The constructor then builds the controls
' through InitializeComponent.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine

Imports EVRAZO.REGISTRY
Imports log4net
Imports System.Reflection
Imports System.Linq
Imports Jet.OleDb
Imports EVRAZO.FUNCTIONS
Imports EVRAZO.ENCRYPTION

Partial Public Class Frm_AdvImpactAnalysisHiringStep7
    Inherits MDIChild

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field is declared WithEvents, so any handler in this class that names one in a
    ''' Handles clause is attached when the field is assigned and detached when the field is
    ''' replaced. Until a field is assigned it is Nothing.
    ''' </summary>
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
    ''' <summary>
    ''' This menu holds the two import choices declared just below it: applicants and external
    ''' hires.
    ''' </summary>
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
    ''' <summary>
    ''' Like the import menu, this one carries two items, here the summary report and the report by
    ''' racial groups.
    ''' </summary>
    Friend WithEvents ContextMenuStripViewReports As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ViewImpactAnalysisHiringSummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panelGoTo As System.Windows.Forms.Panel
    ''' <summary>
    ''' There are twelve link labels, one for each step number from 1 to 12. They are declared in
    ''' reverse order, and field order has no effect on how they are laid out.
    ''' </summary>
    Friend WithEvents LinkLabelStep12 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep11 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep10 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep9 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep8 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep7 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep6 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep5 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblGoTo As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

    ''' <summary>
    ''' The value is copied from Frm_MDI once, at construction. Because Short is a value type, later
    ''' changes to Frm_MDI.Period_id never reach this field.
    ''' </summary>
    Private Period_id As Short = Frm_MDI.Period_id
    ''' <summary>
    ''' The SQL text is concatenated at construction from Frm_MDI.Period_id itself, not from this
    ''' form's Period_id field. The rows are filtered to that period and sorted by JobGroupCode. For
    ''' example, period 5 gives "...where PeriodID=5 ORDER BY JobGroupCode".
    ''' </summary>
    Private Impact_HiringCon As New EVRAZO_CONNECTION.ADAPTER("Select * From tblImpactAnalysisHiring where PeriodID=" & Frm_MDI.Period_id & " ORDER BY JobGroupCode ", Frm_MDI.DB_LOCATION)
    ''' <summary>
    ''' Both helper objects take the same period and database location as the adapter above, so all
    ''' three address the same period's data in the same database.
    ''' </summary>
    Private _Const As New EVRAZO.FUNCTIONS.AAPCOMPONENTS(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    ''' <summary>
    ''' DSHiring starts with no tables, and DRHiring starts as Nothing until a row is assigned.
    ''' </summary>
    Private DSHiring As New DataSet
    Private DRHiring As DataRow
    Private AAPFunctions As New EVRAZO.FUNCTIONS.AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    ''' <summary>
    ''' This is the only public data field, so other code holding this form can read it or replace
    ''' it. It starts with no columns and no rows.
    ''' </summary>
    Public ImportDTable As New DataTable

    Private ImportRow As DataRow

    '--------------------------------------
    Private Adv_ImpactAnalysisHiring As Boolean = False
    Private bApplicant As Boolean = True
    Private Frm_importHiring As frmImportImpactAnalysisForHiring
    Private DRHiringData As DataRow
    ''' <summary>
    ''' Inside a field initializer, the current method is this form's constructor. DeclaringType is
    ''' therefore this class, and log entries carry its full type name.
    ''' </summary>
    Private log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)

    '------use for setting the current pages textbox
    Private txt_Total_Applicant_Name As String = "txt_Total_Applicant"
    ''' <summary>
    ''' The entered counts here use mostly txt_ names. The exceptions are lbl_Male_Applicant,
    ''' lbl_Male_ExtHire, lbl_Sunknown_Exthire and lbl_Runknown_Exthire.
    ''' </summary>
    Private lbl_Male_Applicant_Name As String = "lbl_Male_Applicant"
    Private txt_Whites_Applicant_Name As String = "txt_Whites_Applicant_Name"
    Private txt_Whites_ExtHire_Name As String = "txt_Whites_ExtHire_Name"
    Private txt_Blacks_Applicant_Name As String = "txt_Blacks_Applicant"
    Private txt_Blacks_ExtHire_Name As String = "txt_Blacks_ExtHire"
    Private txt_Hisp_Applicant_Name As String = "txt_Hisp_Applicant"
    Private txt_Hisp_ExtHire_Name As String = "txt_Hisp_ExtHire"
    Private txt_AsianPI_Applicant_Name As String = "txt_AsianPI_Applicant"
    Private txt_AsianPI_ExtHire_Name As String = "txt_AsianPI_ExtHire"
    Private txt_NativeHawaiian_Applicant_Name As String = "txt_NativeHawaiian_Applicant"
    Private txt_NativeHawaiian_ExtHire_Name As String = "txt_NativeHawaiian_ExtHire"
    Private txt_Native_Applicant_Name As String = "txt_Native_Applicant"
    Private txt_Native_ExtHire_Name As String = "txt_Native_ExtHire"
    Private txt_TwoorMore_Applicant_Name As String = "txt_TwoorMore_Applicant"
    Private txt_TwoorMore_ExtHire_Name As String = "txt_TwoorMore_ExtHire"
    Private txt_Female_Applicant_Name As String = "txt_Female_Applicant"
    Private txt_Sunknown_Applicant_Name As String = "txt_Sunknown_Applicant"
    Private txt_NonMin_Applicant_Name As String = "txt_NonMin_Applicant"
    Private txt_Min_Applicant_Name As String = "txt_Min_Applicant"
    Private txt_RUnknown_Applicant_Name As String = "txt_RUnknown_Applicant"
    Private txt_Total_ExtHire_Name As String = "txt_Total_ExtHire"
    Private lbl_Male_ExtHire_Name As String = "lbl_Male_ExtHire"
    Private txt_Female_ExtHire_Name As String = "txt_Female_ExtHire"
    Private lbl_Sunknown_Exthire_Name As String = "lbl_Sunknown_Exthire"
    Private txt_NonMin_ExtHire_Name As String = "txt_NonMin_ExtHire"
    Private txt_Min_ExtHire_Name As String = "txt_Min_ExtHire"
    Private lbl_Runknown_Exthire_Name As String = "lbl_Runknown_Exthire"
    ''' <summary>
    ''' From here the names cover derived figures: applicant pool, rate of hire, most-favored
    ''' marker, impact ratio, standard deviation and Fisher exact test. Every name from this point
    ''' is an lbl_ name except txt_Note.
    ''' </summary>
    Private lbl_Male_ApplicantPool_Name As String = "lbl_Male_ApplicantPool"
    Private lbl_female_ApplicantPool_Name As String = "lbl_female_ApplicantPool"
    Private lbl_Sunknown_ApplicantPool_Name As String = "lbl_Sunknown_ApplicantPool"
    Private lbl_NonMin_ApplicantPool_Name As String = "lbl_NonMin_ApplicantPool"
    Private lbl_Min_ApplicantPool_Name As String = "lbl_Min_ApplicantPool"
    Private lbl_Runknown_ApplicantPool_Name As String = "lbl_Runknown_ApplicantPool"
    Private lbl_Total_RtHire_Name As String = "lbl_Total_RtHire"
    Private lbl_Male_RtHire_Name As String = "lbl_Male_RtHire"
    Private lbl_Female_RtHire_Name As String = "lbl_Female_RtHire"
    Private lbl_Sunknowne_RtHire_Name As String = "lbl_Sunknowne_RtHire"
    Private lbl_NonMin_RtHire_Name As String = "lbl_NonMin_RtHire"
    Private lbl_Min_RtHire_Name As String = "lbl_Min_RtHire"
    ''' <summary>
    ''' There are three most-favored names in all: male/female, whites/minorities, and BHAPNT.
    ''' BHAPNT is declared among the Blacks entries further down.
    ''' </summary>
    Private lbl_MostFavored_MaleFemale_Name As String = "lbl_MostFavored_MaleFemale"
    Private lbl_MostFavored_WhitesMinorities_Name As String = "lbl_MostFavored_WhitesMinorities"
    Private lbl_Female_ImpctRatio_Name As String = "lbl_Female_ImpctRatio"
    Private lbl_Min_ImpctRatio_Name As String = "lbl_Min_ImpctRatio"
    Private lbl_Runknown_RtHire_Name As String = "lbl_Runknown_RtHire"
    ''' <summary>
    ''' Female and Min are the only groups whose StdDev and FisherExactTest names appear before the
    ''' per-race block that follows.
    ''' </summary>
    Private lbl_Female_StdDev_Name As String = "lbl_Female_StdDev"
    Private lbl_Min_StdDev_Name As String = "lbl_Min_StdDev"
    Private lbl_Female_FisherExactTest_Name As String = "lbl_Female_FisherExactTest"
    Private lbl_Min_FisherExactTest_Name As String = "lbl_Min_FisherExactTest"
    Private txt_Note_Name As String = "txt_Note"
    ''' <summary>
    ''' From here each race group (Whites, Blacks, Hisp, AsianPI, NativeHawaiian, Native, TwoorMore)
    ''' gets the same five names: ApplicantPool, RtHire, ImpctRatio, StdDev and FisherExactTest.
    ''' </summary>
    Private lbl_Whites_ApplicantPool_Name As String = "lbl_Whites_ApplicantPool"
    Private lbl_Whites_RtHire_Name As String = "lbl_Whites_RtHire"
    Private lbl_Whites_ImpctRatio_Name As String = "lbl_Whites_ImpctRatio"
    Private lbl_Whites_StdDev_Name As String = "lbl_Whites_StdDev"
    Private lbl_Whites_FisherExactTest_Name As String = "lbl_Whites_FisherExactTest"
    Private lbl_Blacks_ApplicantPool_Name As String = "lbl_Blacks_ApplicantPool"
    Private lbl_Blacks_RtHire_Name As String = "lbl_Blacks_RtHire"
    ''' <summary>
    ''' This is the only entry in the per-race block that breaks the five-name pattern. It sits
    ''' between the Blacks RtHire and ImpctRatio names.
    ''' </summary>
    Private lbl_MostFavored_BHAPNT_Name As String = "lbl_MostFavored_BHAPNT"
    Private lbl_Blacks_ImpctRatio_Name As String = "lbl_Blacks_ImpctRatio"
    Private lbl_Blacks_StdDev_Name As String = "lbl_Blacks_StdDev"
    Private lbl_Blacks_FisherExactTest_Name As String = "lbl_Blacks_FisherExactTest"
    Private lbl_Hisp_ApplicantPool_Name As String = "lbl_Hisp_ApplicantPool"
    Private lbl_Hisp_RtHire_Name As String = "lbl_Hisp_RtHire"
    Private lbl_Hisp_ImpctRatio_Name As String = "lbl_Hisp_ImpctRatio"
    Private lbl_Hisp_StdDev_Name As String = "lbl_Hisp_StdDev"
    Private lbl_Hisp_FisherExactTest_Name As String = "lbl_Hisp_FisherExactTest"
    Private lbl_AsianPI_ApplicantPool_Name As String = "lbl_AsianPI_ApplicantPool"
    Private lbl_AsianPI_RtHire_Name As String = "lbl_AsianPI_RtHire"
    Private lbl_AsianPI_ImpctRatio_Name As String = "lbl_AsianPI_ImpctRatio"
    Private lbl_AsianPI_StdDev_Name As String = "lbl_AsianPI_StdDev"
    Private lbl_AsianPI_FisherExactTest_Name As String = "lbl_AsianPI_FisherExactTest"
    Private lbl_NativeHawaiian_ApplicantPool_Name As String = "lbl_NativeHawaiian_ApplicantPool"
    Private lbl_NativeHawaiian_RtHire_Name As String = "lbl_NativeHawaiian_RtHire"
    Private lbl_NativeHawaiian_ImpctRatio_Name As String = "lbl_NativeHawaiian_ImpctRatio"
    Private lbl_NativeHawaiian_StdDev_Name As String = "lbl_NativeHawaiian_StdDev"
    Private lbl_NativeHawaiian_FisherExactTest_Name As String = "lbl_NativeHawaiian_FisherExactTest"
    Private lbl_Native_ApplicantPool_Name As String = "lbl_Native_ApplicantPool"
    Private lbl_Native_RtHire_Name As String = "lbl_Native_RtHire"
    Private lbl_Native_ImpctRatio_Name As String = "lbl_Native_ImpctRatio"
    Private lbl_Native_StdDev_Name As String = "lbl_Native_StdDev"
    Private lbl_Native_FisherExactTest_Name As String = "lbl_Native_FisherExactTest"
    ''' <summary>
    ''' TwoorMore closes the per-race block. Adding a race group would mean adding all five of these
    ''' names so that it matches the others.
    ''' </summary>
    Private lbl_TwoorMore_ApplicantPool_Name As String = "lbl_TwoorMore_ApplicantPool"
    Private lbl_TwoorMore_RtHire_Name As String = "lbl_TwoorMore_RtHire"
    Private lbl_TwoorMore_ImpctRatio_Name As String = "lbl_TwoorMore_ImpctRatio"
    Private lbl_TwoorMore_StdDev_Name As String = "lbl_TwoorMore_StdDev"
    Private lbl_TwoorMore_FisherExactTest_Name As String = "lbl_TwoorMore_FisherExactTest"

    ''' <summary>
    ''' The field initializers above run before InitializeComponent, after the base MDIChild
    ''' constructor. That includes the adapter's query text, both helper objects and the logger.
    ''' They therefore see Frm_MDI's period and database location as those stand at the moment the
    ''' form is created.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
