''' <summary>
''' DataGrid column whose cells are picked from a DataGridComboBox listing the rows of its DataTable.
''' A pick is written to the row at once, so the column also edits grids that are set ReadOnly.
''' </summary>
Public Class DataGridComboBoxColumn
    Inherits DataGridColumnStyle

    ''' <summary>
    ''' One combo box serves every cell of the column. Edit moves it over whichever cell is being
    ''' edited and then shows it.
    ''' </summary>
    Public ReadOnly Property ColumnComboBox As DataGridComboBox
    ''' <summary>Cell background; Color.Empty keeps the grid's own.</summary>
    Public Property BackColor As Color

    ''' <summary>
    ''' This is the cell most recently passed to Edit. The selection handler writes the pick there,
    ''' so until Edit has run once a pick is ignored.
    ''' </summary>
    Private editSource As CurrencyManager
    Private editRow As Integer

    Public Sub New(ByVal DataSource As DataTable, ByVal DisplayMember As String, ByVal ValueMember As String)
        ' DropDownList stops the user from typing a value that is not in the list. The combo stays
        ' hidden until Edit positions it.
        ColumnComboBox = New DataGridComboBox(DataSource, DisplayMember, ValueMember)
        ColumnComboBox.DropDownStyle = ComboBoxStyle.DropDownList
        ColumnComboBox.Visible = False
        AddHandler ColumnComboBox.SelectionChangeCommitted, AddressOf ColumnComboBox_SelectionChangeCommitted
        ' Hides the combo when focus moves elsewhere, for example to another cell.
        AddHandler ColumnComboBox.Leave, Sub() ColumnComboBox.Visible = False
    End Sub

    Private Sub ColumnComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs)
        ' Does nothing before the first Edit and when no item is selected (index -1).
        If editSource Is Nothing OrElse ColumnComboBox.SelectedIndex < 0 Then Return
        ' Writes the pick straight into the row instead of waiting for Commit, which is why
        ' read-only grids still take edits. When SelectedValue is Nothing, the displayed text is
        ' stored instead.
        SetColumnValueAtRow(editSource, editRow, If(ColumnComboBox.SelectedValue, ColumnComboBox.Text))
        Invalidate()
    End Sub

    Protected Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As Rectangle, ByVal [readOnly] As Boolean, ByVal displayText As String, ByVal cellIsVisible As Boolean)
        editSource = source
        editRow = rowNum
        Dim grid As DataGrid = DataGridTableStyle.DataGrid
        ' The combo is added to the grid only once; later edits reuse it.
        If ColumnComboBox.Parent IsNot grid Then
            grid.Controls.Add(ColumnComboBox)
            ' Mono binds the list only once the combo has a BindingContext of its own.
            ColumnComboBox.BindingContext = grid.BindingContext
        End If
        ColumnComboBox.Bounds = bounds
        ' Preselects the item whose display text exactly matches the cell's current value. When
        ' nothing matches, the index is -1 and no item is selected.
        ColumnComboBox.SelectedIndex = ColumnComboBox.FindStringExact(Convert.ToString(GetColumnValueAtRow(source, rowNum)))
        ' For a cell that is scrolled out of view, the combo stays hidden and does not take focus.
        ColumnComboBox.Visible = cellIsVisible
        If cellIsVisible Then ColumnComboBox.Focus()
    End Sub

    Protected Overrides Function Commit(ByVal dataSource As CurrencyManager, ByVal rowNum As Integer) As Boolean
        ' Nothing is written here, because the selection handler has already stored the pick, so
        ' Commit always succeeds.
        ColumnComboBox.Visible = False
        Return True
    End Function

    Protected Overrides Sub Abort(ByVal rowNum As Integer)
        ColumnComboBox.Visible = False
    End Sub

    Protected Overrides Function GetMinimumHeight() As Integer
        Return ColumnComboBox.PreferredHeight
    End Function

    Protected Overrides Function GetPreferredHeight(ByVal g As Graphics, ByVal value As Object) As Integer
        Return ColumnComboBox.PreferredHeight
    End Function

    Protected Overrides Function GetPreferredSize(ByVal g As Graphics, ByVal value As Object) As Size
        ' The width is the measured text plus 20 pixels. For example, text measuring 60.7 becomes
        ' CInt 61, plus 20, giving 81.
        Return New Size(CInt(g.MeasureString(Convert.ToString(value), ColumnComboBox.Font).Width) + 20, ColumnComboBox.PreferredHeight)
    End Function

    Protected Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer)
        Paint(g, bounds, source, rowNum, False)
    End Sub

    Protected Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal alignToRight As Boolean)
        Paint(g, bounds, source, rowNum, SystemBrushes.Window, SystemBrushes.WindowText, alignToRight)
    End Sub

    Protected Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As Brush, ByVal foreBrush As Brush, ByVal alignToRight As Boolean)
        ' With an empty BackColor the grid's own brush is used. Otherwise a temporary brush in
        ' BackColor is made and disposed after filling.
        If BackColor.IsEmpty Then
            g.FillRectangle(backBrush, bounds)
        Else
            Using back As New SolidBrush(BackColor)
                g.FillRectangle(back, bounds)
            End Using
        End If
        ' Center stays centered. Otherwise Right Xor alignToRight picks the side: Right in
        ' left-to-right gives Far, Right in right-to-left gives Near, and Left in right-to-left
        ' gives Far.
        Using format As New StringFormat With {.LineAlignment = StringAlignment.Center, .Alignment = If(Alignment = HorizontalAlignment.Center, StringAlignment.Center, If(Alignment = HorizontalAlignment.Right Xor alignToRight, StringAlignment.Far, StringAlignment.Near))}
            g.DrawString(Convert.ToString(GetColumnValueAtRow(source, rowNum)), DataGridTableStyle.DataGrid.Font, foreBrush, bounds, format)
        End Using
    End Sub
End Class

''' <summary>
''' Text column whose cells are painted on its own BackColor.
''' </summary>
Public Class DataGridTextBoxColumnWithColors
    Inherits DataGridTextBoxColumn

    Public Property BackColor As Color

    ''' <summary>
    ''' The grid's backBrush is never used, so every cell, selected or not, is filled with
    ''' BackColor.
    ''' </summary>
    Protected Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As Brush, ByVal foreBrush As Brush, ByVal alignToRight As Boolean)
        Using back As New SolidBrush(BackColor)
            MyBase.Paint(g, bounds, source, rowNum, back, foreBrush, alignToRight)
        End Using
    End Sub
End Class
