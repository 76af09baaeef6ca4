<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Step13
    Inherits EVRAZO.MDIChild

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.panelAction = New System.Windows.Forms.Panel()
        Me.pictureBoxSave = New System.Windows.Forms.PictureBox()
        Me.pictureBoxViewReport = New System.Windows.Forms.PictureBox()
        Me.PnlTopInfo = New System.Windows.Forms.Panel()
        Me.lbl_AAPName = New System.Windows.Forms.Label()
        Me.lblDataBaseName = New System.Windows.Forms.Label()
        Me.panelVeterans = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_Total_applicants = New System.Windows.Forms.TextBox()
        Me.txt_Total_veterans = New System.Windows.Forms.TextBox()
        Me.txt_Total_hires = New System.Windows.Forms.TextBox()
        Me.txt_Total_hires_veterans = New System.Windows.Forms.TextBox()
        Me.txt_VEVRAA = New System.Windows.Forms.TextBox()
        Me.panelGoTo = New System.Windows.Forms.Panel()
        Me.lblGoTo = New System.Windows.Forms.Label()
        Me.LinkLabelStep1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep5 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep6 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep7 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep8 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep9 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep10 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep11 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep12 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.pictureBoxInformation = New System.Windows.Forms.PictureBox()
        Me.panelAction.SuspendLayout()
        Me.PnlTopInfo.SuspendLayout()
        Me.panelVeterans.SuspendLayout()
        Me.panelGoTo.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelAction
        '
        Me.panelAction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelAction.BackgroundImage = My.Resources.EEO_r2_c5_s1
        Me.panelAction.Controls.Add(Me.pictureBoxViewReport)
        Me.panelAction.Controls.Add(Me.pictureBoxSave)
        Me.panelAction.Location = New System.Drawing.Point(0, 0)
        Me.panelAction.Name = "panelAction"
        Me.panelAction.Size = New System.Drawing.Size(1008, 40)
        '
        'pictureBoxSave
        '
        Me.pictureBoxSave.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxSave.BackgroundImage = My.Resources.Save1
        Me.pictureBoxSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxSave.Location = New System.Drawing.Point(12, 9)
        Me.pictureBoxSave.Name = "pictureBoxSave"
        Me.pictureBoxSave.Size = New System.Drawing.Size(70, 26)
        '
        'pictureBoxViewReport
        '
        Me.pictureBoxViewReport.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxViewReport.BackgroundImage = My.Resources.ViewReport1
        Me.pictureBoxViewReport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxViewReport.Location = New System.Drawing.Point(88, 9)
        Me.pictureBoxViewReport.Name = "pictureBoxViewReport"
        Me.pictureBoxViewReport.Size = New System.Drawing.Size(120, 26)
        '
        'PnlTopInfo
        '
        Me.PnlTopInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlTopInfo.BackgroundImage = My.Resources.EEO_r4_c7_s1
        Me.PnlTopInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlTopInfo.Controls.Add(Me.lblDataBaseName)
        Me.PnlTopInfo.Controls.Add(Me.lbl_AAPName)
        Me.PnlTopInfo.Location = New System.Drawing.Point(0, 41)
        Me.PnlTopInfo.Name = "PnlTopInfo"
        Me.PnlTopInfo.Size = New System.Drawing.Size(1008, 30)
        '
        'lbl_AAPName
        '
        Me.lbl_AAPName.BackColor = System.Drawing.Color.Transparent
        Me.lbl_AAPName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lbl_AAPName.ForeColor = System.Drawing.Color.White
        Me.lbl_AAPName.Location = New System.Drawing.Point(20, 7)
        Me.lbl_AAPName.Name = "lbl_AAPName"
        Me.lbl_AAPName.Size = New System.Drawing.Size(288, 16)
        Me.lbl_AAPName.Text = "<<AAPNAME>>"
        '
        'lblDataBaseName
        '
        Me.lblDataBaseName.BackColor = System.Drawing.Color.Transparent
        Me.lblDataBaseName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblDataBaseName.ForeColor = System.Drawing.Color.White
        Me.lblDataBaseName.Location = New System.Drawing.Point(308, 5)
        Me.lblDataBaseName.Name = "lblDataBaseName"
        Me.lblDataBaseName.Size = New System.Drawing.Size(408, 18)
        Me.lblDataBaseName.Text = "Protected Veterans Hiring Benchmark – Step 13"
        Me.lblDataBaseName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panelVeterans
        '
        Me.panelVeterans.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelVeterans.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.txt_Total_applicants, Me.Label2, Me.txt_Total_veterans,
            Me.Label3, Me.txt_Total_hires, Me.Label4, Me.txt_Total_hires_veterans, Me.Label5, Me.txt_VEVRAA})
        Me.panelVeterans.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.panelVeterans.Location = New System.Drawing.Point(200, 100)
        Me.panelVeterans.Name = "panelVeterans"
        Me.panelVeterans.Size = New System.Drawing.Size(600, 200)
        '
        'Label1 .. Label5 and their boxes
        '
        Me.Label1.Location = New System.Drawing.Point(15, 20)
        Me.Label1.Size = New System.Drawing.Size(420, 20)
        Me.Label1.Text = "Total number of applicants"
        Me.txt_Total_applicants.Location = New System.Drawing.Point(450, 18)
        Me.txt_Total_applicants.Name = "txt_Total_applicants"
        Me.txt_Total_applicants.Size = New System.Drawing.Size(120, 20)
        Me.Label2.Location = New System.Drawing.Point(15, 55)
        Me.Label2.Size = New System.Drawing.Size(420, 20)
        Me.Label2.Text = "Number of applicants who are protected veterans"
        Me.txt_Total_veterans.Location = New System.Drawing.Point(450, 53)
        Me.txt_Total_veterans.Name = "txt_Total_veterans"
        Me.txt_Total_veterans.Size = New System.Drawing.Size(120, 20)
        Me.Label3.Location = New System.Drawing.Point(15, 90)
        Me.Label3.Size = New System.Drawing.Size(420, 20)
        Me.Label3.Text = "Total number of hires"
        Me.txt_Total_hires.Location = New System.Drawing.Point(450, 88)
        Me.txt_Total_hires.Name = "txt_Total_hires"
        Me.txt_Total_hires.Size = New System.Drawing.Size(120, 20)
        Me.Label4.Location = New System.Drawing.Point(15, 125)
        Me.Label4.Size = New System.Drawing.Size(420, 20)
        Me.Label4.Text = "Number of hires who are protected veterans"
        Me.txt_Total_hires_veterans.Location = New System.Drawing.Point(450, 123)
        Me.txt_Total_hires_veterans.Name = "txt_Total_hires_veterans"
        Me.txt_Total_hires_veterans.Size = New System.Drawing.Size(120, 20)
        Me.Label5.Location = New System.Drawing.Point(15, 160)
        Me.Label5.Size = New System.Drawing.Size(420, 20)
        Me.Label5.Text = "VEVRAA national hiring benchmark (%)"
        Me.txt_VEVRAA.Location = New System.Drawing.Point(450, 158)
        Me.txt_VEVRAA.Name = "txt_VEVRAA"
        Me.txt_VEVRAA.Size = New System.Drawing.Size(120, 20)
        '
        'panelGoTo
        '
        Me.panelGoTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panelGoTo.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblGoTo, Me.LinkLabelStep1, Me.LinkLabelStep2, Me.LinkLabelStep3, Me.LinkLabelStep4,
            Me.LinkLabelStep5, Me.LinkLabelStep6, Me.LinkLabelStep7, Me.LinkLabelStep8, Me.LinkLabelStep9, Me.LinkLabelStep10, Me.LinkLabelStep11, Me.LinkLabelStep12})
        Me.panelGoTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.panelGoTo.Location = New System.Drawing.Point(6, 420)
        Me.panelGoTo.Name = "panelGoTo"
        Me.panelGoTo.Size = New System.Drawing.Size(181, 204)
        '
        'lblGoTo
        '
        Me.lblGoTo.BackColor = System.Drawing.Color.Gold
        Me.lblGoTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblGoTo.ForeColor = System.Drawing.Color.Red
        Me.lblGoTo.Location = New System.Drawing.Point(4, 5)
        Me.lblGoTo.Name = "lblGoTo"
        Me.lblGoTo.Size = New System.Drawing.Size(130, 15)
        Me.lblGoTo.Text = "GO TO:"
        '
        'LinkLabelStep1 .. LinkLabelStep12
        '
        Dim steps() As System.Windows.Forms.LinkLabel = {Me.LinkLabelStep1, Me.LinkLabelStep2, Me.LinkLabelStep3, Me.LinkLabelStep4, Me.LinkLabelStep5, Me.LinkLabelStep6,
            Me.LinkLabelStep7, Me.LinkLabelStep8, Me.LinkLabelStep9, Me.LinkLabelStep10, Me.LinkLabelStep11, Me.LinkLabelStep12}
        Dim tags() As String = {"menu_PreliminaryData", "menu_EmployeeDatabase", "menu_FeederDatabase", "menu_CensusDatabase", "menu_AvailabilityAnalysis", "menu_PriorYearAnalysis",
            "menu_ImpactAnalysisHiring", "menu_ImpactAnalysisPromotion", "menu_ImpactAnalysisTermination", "menu_ActionOrientedProgram", "menu_TableOfContents", "menu_FinalStep"}
        Dim texts() As String = {"Step 1 - Company Info.", "Step 2 - Employees", "Step 3 - Job Groups", "Step 4 - Recruit. Areas", "Step 5 - Avail. Analysis", "Step 6 - PYP",
            "Step 7 - Hiring", "Step 8 - Promotions", "Step 9 - Terminations", "Step 10 - AOP", "Step 11 - AAP Contents", "Step 12 - Narratives"}
        For i As Integer = 0 To steps.Length - 1
            steps(i).LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
            steps(i).LinkColor = System.Drawing.Color.Green
            steps(i).Location = New System.Drawing.Point(4, 20 + 15 * i)
            steps(i).Name = "LinkLabelStep" & (i + 1)
            steps(i).Size = New System.Drawing.Size(130, 15)
            steps(i).Tag = tags(i)
            steps(i).Text = texts(i)
            steps(i).TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Next
        '
        'PictureBox4
        '
        Me.PictureBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Image = My.Resources.previous
        Me.PictureBox4.Location = New System.Drawing.Point(20, 643)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(96, 24)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'PictureBox5
        '
        Me.PictureBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox5.Image = My.Resources.Next_Step
        Me.PictureBox5.Location = New System.Drawing.Point(900, 643)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(96, 24)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'pictureBoxInformation
        '
        Me.pictureBoxInformation.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.pictureBoxInformation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxInformation.Image = My.Resources.Information
        Me.pictureBoxInformation.Location = New System.Drawing.Point(497, 635)
        Me.pictureBoxInformation.Name = "pictureBoxInformation"
        Me.pictureBoxInformation.Size = New System.Drawing.Size(30, 36)
        Me.pictureBoxInformation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'Frm_Step13
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 702)
        Me.Controls.Add(Me.panelVeterans)
        Me.Controls.Add(Me.panelGoTo)
        Me.Controls.Add(Me.pictureBoxInformation)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PnlTopInfo)
        Me.Controls.Add(Me.panelAction)
        Me.MinimumSize = New System.Drawing.Size(800, 552)
        Me.Name = "Frm_Step13"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EvraZo-Step13"
        Me.panelAction.ResumeLayout(False)
        Me.PnlTopInfo.ResumeLayout(False)
        Me.panelVeterans.ResumeLayout(False)
        Me.panelVeterans.PerformLayout()
        Me.panelGoTo.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents panelAction As System.Windows.Forms.Panel
    Friend WithEvents pictureBoxSave As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxViewReport As System.Windows.Forms.PictureBox
    Friend WithEvents PnlTopInfo As System.Windows.Forms.Panel
    Friend WithEvents lbl_AAPName As System.Windows.Forms.Label
    Friend WithEvents lblDataBaseName As System.Windows.Forms.Label
    Friend WithEvents panelVeterans As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_Total_applicants As System.Windows.Forms.TextBox
    Friend WithEvents txt_Total_veterans As System.Windows.Forms.TextBox
    Friend WithEvents txt_Total_hires As System.Windows.Forms.TextBox
    Friend WithEvents txt_Total_hires_veterans As System.Windows.Forms.TextBox
    Friend WithEvents txt_VEVRAA As System.Windows.Forms.TextBox
    Friend WithEvents panelGoTo As System.Windows.Forms.Panel
    Friend WithEvents lblGoTo As System.Windows.Forms.Label
    Friend WithEvents LinkLabelStep1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep5 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep6 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep7 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep8 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep9 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep10 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep11 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep12 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxInformation As System.Windows.Forms.PictureBox
End Class
