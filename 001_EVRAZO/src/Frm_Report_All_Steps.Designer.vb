<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Report_All_Steps
    Inherits EVRAZO.MDIChild

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSelect = New System.Windows.Forms.Label()
        Me.chkReports = New System.Windows.Forms.CheckedListBox()
        Me.chkSelectAll = New System.Windows.Forms.CheckBox()
        Me.btn_Print = New System.Windows.Forms.Button()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.SuspendLayout()
        '
        'lblSelect
        '
        Me.lblSelect.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblSelect.Location = New System.Drawing.Point(12, 9)
        Me.lblSelect.Name = "lblSelect"
        Me.lblSelect.Size = New System.Drawing.Size(420, 18)
        Me.lblSelect.Text = "Reports to print:"
        '
        'chkReports
        '
        Me.chkReports.CheckOnClick = True
        Me.chkReports.Location = New System.Drawing.Point(12, 30)
        Me.chkReports.Name = "chkReports"
        Me.chkReports.Size = New System.Drawing.Size(420, 364)
        Me.chkReports.TabIndex = 0
        '
        'chkSelectAll
        '
        Me.chkSelectAll.Checked = True
        Me.chkSelectAll.Location = New System.Drawing.Point(12, 402)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Size = New System.Drawing.Size(150, 20)
        Me.chkSelectAll.TabIndex = 1
        Me.chkSelectAll.Text = "Select all"
        '
        'btn_Print
        '
        Me.btn_Print.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Print.Location = New System.Drawing.Point(276, 400)
        Me.btn_Print.Name = "btn_Print"
        Me.btn_Print.Size = New System.Drawing.Size(75, 23)
        Me.btn_Print.TabIndex = 2
        Me.btn_Print.Text = "Print"
        '
        'btn_Close
        '
        Me.btn_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Close.Location = New System.Drawing.Point(357, 400)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.btn_Close.TabIndex = 3
        Me.btn_Close.Text = "Close"
        '
        'CrystalReportViewer1 (prints the reports; not shown)
        '
        Me.CrystalReportViewer1.Name = "CrystalReportViewer1"
        Me.CrystalReportViewer1.Visible = False
        '
        'Frm_Report_All_Steps
        '
        Me.CancelButton = Me.btn_Close
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(444, 435)
        Me.Controls.Add(Me.lblSelect)
        Me.Controls.Add(Me.chkReports)
        Me.Controls.Add(Me.chkSelectAll)
        Me.Controls.Add(Me.btn_Print)
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.CrystalReportViewer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Report_All_Steps"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "EvraZo - Print All Steps"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblSelect As System.Windows.Forms.Label
    Friend WithEvents chkReports As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents btn_Print As System.Windows.Forms.Button
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
End Class
