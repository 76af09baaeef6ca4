''' <summary>Technical support dialog: where to get help with the program.</summary>
Public Class Frm_TechSupport
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
