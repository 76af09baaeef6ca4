' Load handler for this child form: configures log4net, maximizes the window, disables the report
' picture box while RenewStatus is set, shows the AAP name, then runs Initialization.
Imports System.Runtime.InteropServices.Marshal

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports System.Windows
Imports EVRAZO.REPORTS
Imports DevComponents.DotNetBar
Imports log4net

Partial Public Class Frm_ImpactAnalysisPromotionStep8
    Inherits MDIChild

    Public Sub Frm_ImpactAnalysisPromotion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Configured before the first log.Debug call so the entry trace uses the configured
        ' settings.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        WindowState = System.Windows.Forms.FormWindowState.Maximized
        ' Only disables; when RenewStatus is false the picture box keeps its current state.
        If REGISTRY.AAP_Registry.RenewStatus Then pictureBoxViewReport.Enabled = False
        lbl_AAPName.Text = AAPFunctions.Get_AAPName()
        Initialization()
        log.Debug("<<")
    End Sub
End Class
