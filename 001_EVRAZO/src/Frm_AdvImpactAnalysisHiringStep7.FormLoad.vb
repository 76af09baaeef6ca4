' Prepares the maximized form on load: sets up logging, blocks report viewing when the registry
' reports a renewal, shows the AAP name and last AAP year range, then hands off to Initialization.
Imports log4net
Imports log4net.Config


Imports CrystalDecisions.CrystalReports.Engine

Imports CrystalDecisions.Shared

Imports EVRAZO.REPORTS
Imports EVRAZO.REGISTRY





Partial Public Class Frm_AdvImpactAnalysisHiringStep7
    Inherits MDIChild

#Region "Global Variables"


#End Region

    Sub Frm_AdvImpactAnalysisHiring_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Logging is configured first so the debug entry and exit markers below are written.
        XmlConfigurator.Configure()
        log.Debug(">>")


        Me.WindowState = FormWindowState.Maximized
        'code above for opening this form as maximized
        'disable the view report button if Registered
        If AAP_Registry.RenewStatus Then
            Me.pictureBoxViewReport.Enabled = False


        End If
        lbl_AAPName.Text = AAPFunctions.Get_AAPName()
        lbl_Hiring.Text = "From:" + _Const.CompanyLastAAPYearstart + " To:" + _Const.CompanyLastAAPYearEnded


        Initialization()
        log.Debug("<<")

    End Sub

End Class
