<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Step14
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
        Me.panelDisabled = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_Total_applicants_disabled = New System.Windows.Forms.TextBox()
        Me.txt_Total_disabled = New System.Windows.Forms.TextBox()
        Me.txt_Total_hires_14 = New System.Windows.Forms.TextBox()
        Me.txt_Total_hires_disabled = New System.Windows.Forms.TextBox()
        Me.txt_WorkforceTarget = New System.Windows.Forms.TextBox()
        Me.txt_EntireWorkforce = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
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
        Me.pictureBoxInformation = New System.Windows.Forms.PictureBox()
        Me.panelAction.SuspendLayout()
        Me.PnlTopInfo.SuspendLayout()
        Me.panelDisabled.SuspendLayout()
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
        Me.lblDataBaseName.Text = "Disabled Individuals Utilization Analysis – Step 14"
        Me.lblDataBaseName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panelDisabled
        '
        Me.panelDisabled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelDisabled.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.txt_Total_applicants_disabled, Me.Label2, Me.txt_Total_disabled, Me.Label3, Me.txt_Total_hires_14, Me.Label4, Me.txt_Total_hires_disabled, Me.Label5, Me.txt_WorkforceTarget, Me.Label6, Me.txt_EntireWorkforce})
        Me.panelDisabled.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.panelDisabled.Location = New System.Drawing.Point(200, 90)
        Me.panelDisabled.Name = "panelDisabled"
        Me.panelDisabled.Size = New System.Drawing.Size(600, 225)
        '
        'Label1 .. Label6 and their boxes
        '
        Me.Label1.Location = New System.Drawing.Point(15, 15)
        Me.Label1.Size = New System.Drawing.Size(420, 20)
        Me.Label1.Text = "Total number of applicants"
        Me.txt_Total_applicants_disabled.Location = New System.Drawing.Point(450, 13)
        Me.txt_Total_applicants_disabled.Name = "txt_Total_applicants_disabled"
        Me.txt_Total_applicants_disabled.Size = New System.Drawing.Size(120, 20)
        Me.Label2.Location = New System.Drawing.Point(15, 50)
        Me.Label2.Size = New System.Drawing.Size(420, 20)
        Me.Label2.Text = "Number of applicants who are individuals with disabilities"
        Me.txt_Total_disabled.Location = New System.Drawing.Point(450, 48)
        Me.txt_Total_disabled.Name = "txt_Total_disabled"
        Me.txt_Total_disabled.Size = New System.Drawing.Size(120, 20)
        Me.Label3.Location = New System.Drawing.Point(15, 85)
        Me.Label3.Size = New System.Drawing.Size(420, 20)
        Me.Label3.Text = "Total number of hires"
        Me.txt_Total_hires_14.Location = New System.Drawing.Point(450, 83)
        Me.txt_Total_hires_14.Name = "txt_Total_hires_14"
        Me.txt_Total_hires_14.Size = New System.Drawing.Size(120, 20)
        Me.Label4.Location = New System.Drawing.Point(15, 120)
        Me.Label4.Size = New System.Drawing.Size(420, 20)
        Me.Label4.Text = "Number of hires who are individuals with disabilities"
        Me.txt_Total_hires_disabled.Location = New System.Drawing.Point(450, 118)
        Me.txt_Total_hires_disabled.Name = "txt_Total_hires_disabled"
        Me.txt_Total_hires_disabled.Size = New System.Drawing.Size(120, 20)
        Me.Label5.Location = New System.Drawing.Point(15, 155)
        Me.Label5.Size = New System.Drawing.Size(420, 20)
        Me.Label5.Text = "Utilization goal for individuals with disabilities (%)"
        Me.txt_WorkforceTarget.Location = New System.Drawing.Point(450, 153)
        Me.txt_WorkforceTarget.Name = "txt_WorkforceTarget"
        Me.txt_WorkforceTarget.Size = New System.Drawing.Size(120, 20)
        Me.Label6.Location = New System.Drawing.Point(15, 190)
        Me.Label6.Size = New System.Drawing.Size(420, 20)
        Me.Label6.Text = "Individuals with disabilities in the entire workforce (%)"
        Me.txt_EntireWorkforce.Location = New System.Drawing.Point(450, 188)
        Me.txt_EntireWorkforce.Name = "txt_EntireWorkforce"
        Me.txt_EntireWorkforce.Size = New System.Drawing.Size(120, 20)
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(200, 325)
        Me.Label7.Size = New System.Drawing.Size(600, 20)
        Me.Label7.Text = "Individuals with disabilities in each job group (%)"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(200, 350)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(600, 275)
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
        'Frm_Step14
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 702)
        Me.Controls.Add(Me.panelDisabled)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.panelGoTo)
        Me.Controls.Add(Me.pictureBoxInformation)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PnlTopInfo)
        Me.Controls.Add(Me.panelAction)
        Me.MinimumSize = New System.Drawing.Size(800, 552)
        Me.Name = "Frm_Step14"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EvraZo-Step14"
        Me.panelAction.ResumeLayout(False)
        Me.PnlTopInfo.ResumeLayout(False)
        Me.panelDisabled.ResumeLayout(False)
        Me.panelDisabled.PerformLayout()
        Me.panelGoTo.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents panelAction As System.Windows.Forms.Panel
    Friend WithEvents pictureBoxSave As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxViewReport As System.Windows.Forms.PictureBox
    Friend WithEvents PnlTopInfo As System.Windows.Forms.Panel
    Friend WithEvents lbl_AAPName As System.Windows.Forms.Label
    Friend WithEvents lblDataBaseName As System.Windows.Forms.Label
    Friend WithEvents panelDisabled As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_Total_applicants_disabled As System.Windows.Forms.TextBox
    Friend WithEvents txt_Total_disabled As System.Windows.Forms.TextBox
    Friend WithEvents txt_Total_hires_14 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Total_hires_disabled As System.Windows.Forms.TextBox
    Friend WithEvents txt_WorkforceTarget As System.Windows.Forms.TextBox
    Friend WithEvents txt_EntireWorkforce As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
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
    Friend WithEvents pictureBoxInformation As System.Windows.Forms.PictureBox
End Class
