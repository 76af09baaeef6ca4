<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Report
    Inherits EVRAZO.MDIChild

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.panelAction = New System.Windows.Forms.Panel()
        Me.lblSelectZoom = New System.Windows.Forms.Label()
        Me.cmbSizes = New System.Windows.Forms.ComboBox()
        Me.pictureBoxPrint = New System.Windows.Forms.PictureBox()
        Me.pictureBoxExport = New System.Windows.Forms.PictureBox()
        Me.pictureBoxPrevious = New System.Windows.Forms.PictureBox()
        Me.PictureBoxNext = New System.Windows.Forms.PictureBox()
        Me.PictureBoxClose = New System.Windows.Forms.PictureBox()
        Me.panelAction.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelAction
        '
        Me.panelAction.BackgroundImage = Global.EVRAZO.My.Resources.Resources.EEO_r2_c5_s1
        Me.panelAction.Controls.Add(Me.pictureBoxPrint)
        Me.panelAction.Controls.Add(Me.pictureBoxExport)
        Me.panelAction.Controls.Add(Me.pictureBoxPrevious)
        Me.panelAction.Controls.Add(Me.PictureBoxNext)
        Me.panelAction.Controls.Add(Me.PictureBoxClose)
        Me.panelAction.Controls.Add(Me.lblSelectZoom)
        Me.panelAction.Controls.Add(Me.cmbSizes)
        Me.panelAction.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelAction.Name = "panelAction"
        Me.panelAction.Size = New System.Drawing.Size(832, 40)
        '
        'picture buttons
        '
        Me.pictureBoxPrint.BackgroundImage = Global.EVRAZO.My.Resources.Resources.Print_1
        Me.pictureBoxPrint.Location = New System.Drawing.Point(12, 9)
        Me.pictureBoxPrint.Name = "pictureBoxPrint"
        Me.pictureBoxExport.BackgroundImage = Global.EVRAZO.My.Resources.Resources.Export_1
        Me.pictureBoxExport.Location = New System.Drawing.Point(88, 9)
        Me.pictureBoxExport.Name = "pictureBoxExport"
        Me.pictureBoxPrevious.BackgroundImage = Global.EVRAZO.My.Resources.Resources.Previous_1
        Me.pictureBoxPrevious.Location = New System.Drawing.Point(164, 9)
        Me.pictureBoxPrevious.Name = "pictureBoxPrevious"
        Me.PictureBoxNext.BackgroundImage = Global.EVRAZO.My.Resources.Resources.Next_1
        Me.PictureBoxNext.Location = New System.Drawing.Point(240, 9)
        Me.PictureBoxNext.Name = "PictureBoxNext"
        Me.PictureBoxClose.BackgroundImage = Global.EVRAZO.My.Resources.Resources.Close_1
        Me.PictureBoxClose.Location = New System.Drawing.Point(316, 9)
        Me.PictureBoxClose.Name = "PictureBoxClose"
        For Each box As System.Windows.Forms.PictureBox In {Me.pictureBoxPrint, Me.pictureBoxExport, Me.pictureBoxPrevious, Me.PictureBoxNext, Me.PictureBoxClose}
            box.BackColor = System.Drawing.Color.Transparent
            box.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
            box.Cursor = System.Windows.Forms.Cursors.Hand
            box.Size = New System.Drawing.Size(70, 26)
        Next
        '
        'lblSelectZoom
        '
        Me.lblSelectZoom.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.lblSelectZoom.AutoSize = True
        Me.lblSelectZoom.BackColor = System.Drawing.Color.Transparent
        Me.lblSelectZoom.ForeColor = System.Drawing.Color.White
        Me.lblSelectZoom.Location = New System.Drawing.Point(653, 16)
        Me.lblSelectZoom.Name = "lblSelectZoom"
        Me.lblSelectZoom.Text = "Set zoom:"
        '
        'cmbSizes
        '
        Me.cmbSizes.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.cmbSizes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSizes.Location = New System.Drawing.Point(713, 12)
        Me.cmbSizes.Name = "cmbSizes"
        Me.cmbSizes.Size = New System.Drawing.Size(85, 21)
        '
        'CrystalReportViewer1
        '
        Me.CrystalReportViewer1.ActiveViewIndex = -1
        Me.CrystalReportViewer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CrystalReportViewer1.DisplayGroupTree = False
        Me.CrystalReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CrystalReportViewer1.Name = "CrystalReportViewer1"
        '
        'Frm_Report
        '
        Me.ClientSize = New System.Drawing.Size(832, 541)
        Me.Controls.Add(Me.CrystalReportViewer1)
        Me.Controls.Add(Me.panelAction)
        Me.Name = "Frm_Report"
        Me.Text = "Compensation Analysis"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.panelAction.ResumeLayout(False)
        Me.panelAction.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents panelAction As System.Windows.Forms.Panel
    Friend WithEvents lblSelectZoom As System.Windows.Forms.Label
    Friend WithEvents cmbSizes As System.Windows.Forms.ComboBox
    Friend WithEvents pictureBoxPrint As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxExport As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxPrevious As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxNext As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxClose As System.Windows.Forms.PictureBox
End Class
