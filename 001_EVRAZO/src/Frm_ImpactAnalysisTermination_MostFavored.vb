' Declares the designer-side part of an MDI child form that works with termination impact-analysis
' data by job group. Field initializers build two helper objects and a data adapter from the
' period id and database location read from Frm_MDI, so those values must be set before the form
' is constructed. The adapter's query returns termination rows, each with its job group's name,
' but only for groups that have at least one employee not marked X. The string constants hold
' fixed names for the per-group count, percentage, rate and statistical-result fields. The
' constructor builds the controls, and Dispose releases the component container before the base
' form cleans up.
Imports EVRAZO.FUNCTIONS
Imports EVRAZO.MAINDATABASE
Imports DevComponents.DotNetBar
Imports System.Text.RegularExpressions

Partial Public Class Frm_ImpactAnalysisTermination_MostFavored
    Inherits MDIChild

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in any part of this partial class attach to these controls'
    ''' events.
    ''' </summary>
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents DotNetBarManager1 As DevComponents.DotNetBar.DotNetBarManager
    Friend WithEvents barLeftDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents barRightDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents barTopDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents barBottomDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents lbl_AAPName As System.Windows.Forms.Label
    Friend WithEvents Pic_Help As System.Windows.Forms.PictureBox
    Friend WithEvents BalloonTip1 As DevComponents.DotNetBar.BalloonTip

#Region "Constants"
    ''' <summary>
    ''' Both helpers are created once per form instance and receive the period and location that
    ''' Frm_MDI holds at that moment.
    ''' </summary>
    Private AAPFunctions As New AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    Private _Const As New AAPCOMPONENTS(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    ''' <summary>
    ''' An Integer copy is taken at construction, so a later change to Frm_MDI.Period_id does not
    ''' update it.
    ''' </summary>
    Private PeriodID As Integer = Frm_MDI.Period_id
    ''' <summary>
    ''' DRTerminations stays Nothing until a row is assigned, so code reading it must not run before
    ''' that.
    ''' </summary>
    Private impact_Termination As Boolean = False
    Private DSTerminations As New DataSet
    Private DRTerminations As DataRow
    ''' <summary>
    ''' Only declared here, so it stays Nothing until an instance is assigned.
    ''' </summary>
    Private frmImportTermination As EVRAZO.frmImportImpactAnalysisForHiring
    ''' <summary>
    ''' Public and True by default, so other code can switch this flag before or after the form is
    ''' shown.
    ''' </summary>
    Public bTermination As Boolean = True
    Private Const strNaN As String = "N/A"
    Private Const strNotes As String = "Notes"
    ''' <summary>
    ''' JobGroupName comes from a correlated subquery, so a code with no match in TblJobGroups
    ''' yields a null name instead of dropping the row. The WHERE clause keeps a termination row
    ''' only if tblEmployee has at least one employee in that job group whose upper-cased
    ''' Emp_CorporateInit is not 'X'. For example, a group whose two employees are marked 'x' and
    ''' 'X' counts 0 and is left out. An employee with a null Emp_CorporateInit does not count
    ''' either, because the comparison yields null. Rows are ordered by JobGroupCode.
    ''' </summary>
    Private ITerminationYearDataConnection As New EVRAZO_CONNECTION.ADAPTER("SELECT (Select JobGroupName From TblJobGroups where TblJobGroups.JobGroupCode=tblImpactAnalysisTermination.JobGroupCode) AS JobGroupName, * FROM tblImpactAnalysisTermination WHERE (SELECT COUNT(*)  FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' AND  JobGroupCode = Emp_JobGroupCode)>0 ORDER BY tblImpactAnalysisTermination.JobGroupCode;", Frm_MDI.DB_LOCATION)
    ''' <summary>
    ''' GetCurrentMethod runs inside a field initializer, which executes as part of the constructor,
    ''' so DeclaringType is this form class and the logger is named after it.
    ''' </summary>
    Private log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    'Generic Group of Labels
    Private Const lbl_total_noofemployee_Name As String = "Termination_Job_Total_Employee"
    ''' <summary>
    ''' Names for each group's headcount and terminated count, covering totals, gender and each race
    ''' group. Any lookup by name compares against the string value, not the constant's identifier,
    ''' so changing a value changes what it matches.
    ''' </summary>
    Private Const lbl_male_noofemployee_Name As String = "lbl_male_noofemployee"
    Private Const lbl_female_noofemployee_Name As String = "Termination_Job_Female_Employee"
    Private Const txt_Whites_noofemployee_Name As String = "txt_Whites_noofemployee"
    Private Const txt_Whites_nooftermination_Name As String = "txt_Whites_noofpromotion"
    Private Const txt_Blacks_noofemployee_Name As String = "Termination_BlackorAfricanAmerican_B_3"
    Private Const txt_Blacks_nooftermination_Name As String = "Terminated_BlackorAfricanAmerican_B_3"
    Private Const txt_Hisp_noofemployee_Name As String = "Termination_HispanicorLatino_H_3"
    Private Const txt_Hisp_nooftermination_Name As String = "Terminated_HispanicorLatino_H_3"
    Private Const txt_AsianPI_noofemployee_Name As String = "Termination_AsianPacificIslander_A_3"
    Private Const txt_AsianPI_nooftermination_Name As String = "Terminated_AsianPacificIslander_A_3"
    Private Const txt_NativeHawaiian_noofemployee_Name As String = "Termination_NativeHawaiian_I_3"
    Private Const txt_NativeHawaiian_nooftermination_Name As String = "Terminated_NativeHawaiian_I_3"

    Private Const txt_Native_noofemployee_Name As String = "Termination_AmericanIndian_AlaskanNative_N_3"
    Private Const txt_Native_nooftermination_Name As String = "Terminated_AmericanIndian_AlaskanNative_N_3"
    Private Const txt_TwoorMore_noofemployee_Name As String = "Termination_TwoorMoreRaces_T_3"
    Private Const txt_TwoorMore_nooftermination_Name As String = "Terminated_TwoorMoreRaces_T_3"

    ''' <summary>
    ''' Nonminority and minority headcounts follow, then the termination counts for the total, the
    ''' gender pair and the nonminority/minority pair.
    ''' </summary>
    Private Const lbl_nonminority_noofemployee_Name As String = "lbl_nonminority_noofemployee"
    Private Const lbl_minority_noofemployee_Name As String = "Termination_Job_Minorities_Employee"
    Private Const txt_total_termination_Name As String = "Terminated_Total"
    Private Const lbl_male_termination_Name As String = "lbl_male_termination"
    Private Const lbl_female_termination_Name As String = "Terminated_Female"
    Private Const lbl_nonminority_termination_Name As String = "lbl_nonminority_termination"
    Private Const txt_minority_termination_Name As String = "Terminated_Minorities"

    ''' <summary>
    ''' Termination percentages are named only for the four gender and minority columns, while rates
    ''' below also include a total entry.
    ''' </summary>
    Private Const lbl_male_terminationpercentage_Name As String = "lbl_male_terminationpercentage"
    Private Const lbl_female_terminationpercentage_Name As String = "lbl_female_terminationpercentage"
    Private Const lbl_nonminority_terminationpercentage_Name As String = "lbl_nonminority_terminationpercentage"
    Private Const lbl_minority_terminationpercentage_Name As String = "lbl_minority_terminationpercentage"

    Private Const lbl_total_rateoftermination_Name As String = "lbl_total_rateoftermination"
    Private Const lbl_male_rateoftermination_Name As String = "lbl_male_rateoftermination"
    Private Const lbl_female_rateoftermination_Name As String = "lbl_female_rateoftermination"
    Private Const lbl_nonminority_rateoftermination_Name As String = "lbl_nonminority_rateoftermination"
    Private Const lbl_minority_rateoftermination_Name As String = "lbl_minority_rateoftermination"

    ''' <summary>
    ''' Names for the result fields of the gender and the whites/minorities comparisons: a
    ''' most-favored entry for each pairing, plus two impact-ratio, two standard-deviation and two
    ''' Fisher-exact-test names.
    ''' </summary>
    Private Const lbl_MostFavored_MaleFemale_Name As String = "lbl_MostFavored_MaleFemale"
    Private Const lbl_MostFavored_WhitesMinorities_Name As String = "lbl_MostFavored_WhitesMinorities"
    Private Const lbl_impact_ratio1_Name As String = "lbl_impact_ratio1"
    Private Const lbl_impact_ratio2_Name As String = "lbl_impact_ratio2"
    Private Const lbl_standard_deviation1_Name As String = "lbl_standard_deviation1"
    Private Const lbl_standard_deviation2_Name As String = "lbl_standard_deviation2"
    Private Const lbl_Female_FisherExactTest_Name As String = "lbl_Female_FisherExactTest"
    Private Const lbl_Min_FisherExactTest_Name As String = "lbl_Min_FisherExactTest"

    'Corresponding Labels for the race
    Private Const lbl_Whites_terminationpercentage_Name As String = "lbl_Whites_promotionpercentage"
    ''' <summary>
    ''' Each race group repeats the same five names (percentage, rate, impact ratio, standard
    ''' deviation, Fisher exact test), and lbl_MostFavored_BHAPNT is a single most-favored entry
    ''' shared by the race comparison.
    ''' </summary>
    Private Const lbl_Whites_Rt_Name As String = "lbl_Whites_Rt"
    Private Const lbl_MostFavored_BHAPNT_Name As String = "lbl_MostFavored_BHAPNT"
    Private Const lbl_Whites_ImpctRatio_Name As String = "lbl_Whites_ImpctRatio"
    Private Const lbl_Whites_StdDev_Name As String = "lbl_Whites_StdDev"
    Private Const lbl_Whites_FisherExactTest_Name As String = "lbl_Whites_FisherExactTest"
    Private Const lbl_Blacks_terminationpercentage_Name As String = "lbl_Blacks_terminationpercentage"
    Private Const lbl_Blacks_Rt_Name As String = "lbl_Blacks_Rt"
    Private Const lbl_Blacks_ImpctRatio_Name As String = "lbl_Blacks_ImpctRatio"
    Private Const lbl_Blacks_StdDev_Name As String = "lbl_Blacks_StdDev"
    Private Const lbl_Blacks_FisherExactTest_Name As String = "lbl_Blacks_FisherExactTest"

    Private Const lbl_Hisp_terminationpercentage_Name As String = "lbl_Hisp_terminationpercentage"
    Private Const lbl_Hisp_Rt_Name As String = "lbl_Hisp_Rt"
    Private Const lbl_Hisp_ImpctRatio_Name As String = "lbl_Hisp_ImpctRatio"
    Private Const lbl_Hisp_StdDev_Name As String = "lbl_Hisp_StdDev"
    Private Const lbl_Hisp_FisherExactTest_Name As String = "lbl_Hisp_FisherExactTest"

    Private Const lbl_AsianPI_terminationpercentage_Name As String = "lbl_AsianPI_terminationpercentage"
    Private Const lbl_AsianPI_Rt_Name As String = "lbl_AsianPI_Rt"
    Private Const lbl_AsianPI_ImpctRatio_Name As String = "lbl_AsianPI_ImpctRatio"
    Private Const lbl_AsianPI_StdDev_Name As String = "lbl_AsianPI_StdDev"
    Private Const lbl_AsianPI_FisherExactTest_Name As String = "lbl_AsianPI_FisherExactTest"

    Private Const lbl_NativeHawaiian_terminationpercentage_Name As String = "lbl_NativeHawaiian_terminationpercentage"
    Private Const lbl_NativeHawaiian_Rt_Name As String = "lbl_NativeHawaiian_Rt"
    Private Const lbl_NativeHawaiian_ImpctRatio_Name As String = "lbl_NativeHawaiian_ImpctRatio"
    Private Const lbl_NativeHawaiian_StdDev_Name As String = "lbl_NativeHawaiian_StdDev"
    Private Const lbl_NativeHawaiian_FisherExactTest_Name As String = "lbl_NativeHawaiian_FisherExactTest"

    Private Const lbl_Native_terminationpercentage_Name As String = "lbl_Native_terminationpercentage"
    Private Const lbl_Native_Rt_Name As String = "lbl_Native_Rt"
    Private Const lbl_Native_ImpctRatio_Name As String = "lbl_Native_ImpctRatio"
    Private Const lbl_Native_StdDev_Name As String = "lbl_Native_StdDev"
    Private Const lbl_Native_FisherExactTest_Name As String = "lbl_Native_FisherExactTest"

    Private Const lbl_TwoorMore_terminationpercentage_Name As String = "lbl_TwoorMore_terminationpercentage"
    Private Const lbl_TwoorMore_Rt_Name As String = "lbl_TwoorMore_Rt"
    Private Const lbl_TwoorMore_ImpctRatio_Name As String = "lbl_TwoorMore_ImpctRatio"
    Private Const lbl_TwoorMore_StdDev_Name As String = "lbl_TwoorMore_StdDev"
    Private Const lbl_TwoorMore_FisherExactTest_Name As String = "lbl_TwoorMore_FisherExactTest"
#End Region

    ''' <summary>
    ''' Field initializers run before this call, so the helpers, adapter, logger and DataSet already
    ''' exist when the controls are built and can start raising events.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is released only on an explicit Dispose (disposing True), not
        ' during finalization. Because components can be Nothing, it is checked first.
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' The base form runs in every case, after this class's own cleanup, so it can release its
        ' own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
