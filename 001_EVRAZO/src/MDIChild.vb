''' <summary>
''' Base of every child form of Frm_MDI.
''' </summary>
Public Class MDIChild
    Inherits Form

    ''' <summary>
    ''' Exports the report shown in the viewer to a file the user picks.
    ''' </summary>
    Public Sub Export(ByVal viewer As CrystalDecisions.Windows.Forms.CrystalReportViewer)
        viewer.ExportReport()
    End Sub
End Class
