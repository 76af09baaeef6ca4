''' <summary>
''' Held by Frm_MDI; nothing reads it.
''' </summary>
Public Class ControlsNames
End Class
