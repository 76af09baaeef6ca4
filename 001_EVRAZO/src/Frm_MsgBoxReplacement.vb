''' <summary>
''' Empty MDI child form that adds nothing to the MDIChild base.
''' </summary>
Public Class Frm_MsgBoxReplacement
    Inherits MDIChild
End Class
