' Handles the form's Load event: it configures logging, maximizes the window, disables the report
' picture box when the renew status is True, shows the application name and then runs
' Initialization.
Imports EVRAZO.FUNCTIONS
Imports DevComponents.DotNetBar

Partial Public Class Frm_ImpactAnalysisTermination_MostFavored
    Inherits EVRAZO.MDIChild

    Public Sub Frm_ImpactAnalysisTermination_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' INITIALIZATION LOG FACILITIES
        log4net.Config.XmlConfigurator.Configure()
        ' log4net is configured on the line above this first Debug call, so this entry marker uses
        ' the loaded settings.
        log.Debug(">>")

        WindowState = FormWindowState.Maximized

        ' -----------------------------------------------------------------
        ' RESTRICTION for Demo version
        If REGISTRY.AAP_Registry.RenewStatus = True Then
            pictureBoxViewReport.Enabled = False
        End If

        ' change title bar
        lbl_AAPName.Text = AAPFunctions.Get_AAPName()

        Initialization()

        log.Debug("<<")

    End Sub

End Class
