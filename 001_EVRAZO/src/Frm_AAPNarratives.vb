Public Class Frm_AAPNarratives
    Inherits MDIChild
End Class
