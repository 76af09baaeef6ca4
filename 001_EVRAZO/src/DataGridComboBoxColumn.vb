Public Class DataGridComboBoxColumn
    Inherits DataGridTextBoxColumn
    Public ReadOnly Property ColumnComboBox As New DataGridComboBox
    Public Property BackColor As Color
    Public Sub New(ByVal DataSource As DataTable, ByVal DisplayMember As String, ByVal ValueMember As String)
    End Sub
End Class
Public Class DataGridTextBoxColumnWithColors
    Inherits DataGridTextBoxColumn
    Public Property BackColor As Color
End Class
