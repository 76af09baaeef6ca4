Imports System.Drawing
Public Class TmpComboProbe
    <Fact>
    Public Sub Probe()
        Dim items As New DataTable
        items.Columns.Add("ComboItems")
        For Each s In {"- None -", "Name", "Dept"}
            items.Rows.Add(s)
        Next
        Dim grid As New DataTable
        grid.Columns.Add("COLDISPLAY")
        grid.Columns.Add("SourceColumns")
        grid.Rows.Add("Employee", "- None -")
        grid.Rows.Add("Department", "- None -")
        Using frm As New Form With {.Size = New Size(500, 300)}
            Dim dg As New DataGrid With {.Dock = DockStyle.Fill}
            frm.Controls.Add(dg)
            Dim ts As New DataGridTableStyle
            Dim tb As New EVRAZO.DataGridTextBoxColumnWithColors With {.MappingName = "COLDISPLAY", .BackColor = Color.Red, .Width = 150}
            ts.GridColumnStyles.Add(tb)
            Dim cmb As New EVRAZO.DataGridComboBoxColumn(items, "ComboItems", "ComboItems") With {.MappingName = "SourceColumns", .Width = 150, .BackColor = Color.Yellow}
            ts.GridColumnStyles.Add(cmb)
            dg.TableStyles.Add(ts)
            dg.DataSource = grid
            dg.ReadOnly = True
            frm.Show()
            Application.DoEvents()
            dg.CurrentCell = New DataGridCell(1, 1)
            Application.DoEvents()
            Dim info = "visible=" & cmb.ColumnComboBox.Visible & " parent=" & (cmb.ColumnComboBox.Parent Is dg) & " count=" & cmb.ColumnComboBox.Items.Count & " idx=" & cmb.ColumnComboBox.SelectedIndex & " bounds=" & cmb.ColumnComboBox.Bounds.ToString()
            If cmb.ColumnComboBox.Items.Count < 3 Then Assert.True(False, info)
            For i = 1 To 20
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Next
            Diagnostics.Process.Start("import", "-window root /tmp/h10/grid.png").WaitForExit()
            cmb.ColumnComboBox.SelectedIndex = 2
            GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(cmb.ColumnComboBox, {EventArgs.Empty})
            dg.CurrentCell = New DataGridCell(0, 0)
            Application.DoEvents()
            Console.WriteLine("value=" & grid.Rows(1)(1) & " visible=" & cmb.ColumnComboBox.Visible)
            Assert.True(False, "visible=" & cmb.ColumnComboBox.Visible & " count=" & cmb.ColumnComboBox.Items.Count & " value=" & grid.Rows(1)(1).ToString())
        End Using
    End Sub
End Class
