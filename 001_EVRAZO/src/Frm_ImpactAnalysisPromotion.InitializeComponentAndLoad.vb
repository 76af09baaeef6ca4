Partial Public Class Frm_ImpactAnalysisPromotion
    Inherits MDIChild

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Frm_ImpactAnalysisPromotion))
        Me.BalloonTip = New DevComponents.DotNetBar.BalloonTip()
        Me.pictureBoxInformation = New System.Windows.Forms.PictureBox()
        Me.img_Help = New System.Windows.Forms.PictureBox()
        Me.pictureJobGrupsAndTheirFeederPools = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStripImport = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ImportNoOfEmpPerJobGroupsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportNoOfPromotionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.panelPromotions = New System.Windows.Forms.Panel()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.panelBottom = New System.Windows.Forms.Panel()
        Me.lblLogo = New System.Windows.Forms.Label()
        Me.pictureBoxLogo = New System.Windows.Forms.PictureBox()
        Me.pictureBoxIcon = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.panelAction = New System.Windows.Forms.Panel()
        Me.PictureBoxClearAllActivity = New System.Windows.Forms.PictureBox()
        Me.pictureBoxConductCompetitivePromoIRA = New System.Windows.Forms.PictureBox()
        Me.pictureBoxUseJobGroupCount = New System.Windows.Forms.PictureBox()
        Me.pictureBoxViewReport = New System.Windows.Forms.PictureBox()
        Me.pictureBoxImport = New System.Windows.Forms.PictureBox()
        Me.pictureBoxSave = New System.Windows.Forms.PictureBox()
        Me.PnlTopInfo = New System.Windows.Forms.Panel()
        Me.lblDataBaseName = New System.Windows.Forms.Label()
        Me.lbl_AAPName = New System.Windows.Forms.Label()
        Me.ContextMenuStripViewReports = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ViewImpactAnalysisHiringSummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.pictureBoxInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Help, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureJobGrupsAndTheirFeederPools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripImport.SuspendLayout()
        Me.panelPromotions.SuspendLayout()
        Me.panelBottom.SuspendLayout()
        CType(Me.pictureBoxLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelAction.SuspendLayout()
        CType(Me.PictureBoxClearAllActivity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxConductCompetitivePromoIRA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxUseJobGroupCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxViewReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxSave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlTopInfo.SuspendLayout()
        Me.ContextMenuStripViewReports.SuspendLayout()
        Me.SuspendLayout()
        'BalloonTip
        Me.BalloonTip.AutoClose = False
        Me.BalloonTip.AutoCloseTimeOut = 300
        Me.BalloonTip.InitialDelay = 200
        Me.BalloonTip.ShowAlways = True
        Me.BalloonTip.ShowCloseButton = False
        'pictureBoxInformation
        Me.pictureBoxInformation.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BalloonTip.SetBalloonCaption(Me.pictureBoxInformation, "Adverse Impact Analysis - Promotion")
        Me.BalloonTip.SetBalloonText(Me.pictureBoxInformation, resources.GetString("pictureBoxInformation.BalloonText"))
        Me.pictureBoxInformation.Image = CType(resources.GetObject("pictureBoxInformation.Image"), System.Drawing.Image)
        Me.pictureBoxInformation.Location = New System.Drawing.Point(497, 635)
        Me.pictureBoxInformation.Name = "pictureBoxInformation"
        Me.pictureBoxInformation.Size = New System.Drawing.Size(30, 36)
        Me.pictureBoxInformation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictureBoxInformation.TabIndex = 337
        Me.pictureBoxInformation.TabStop = False
        'img_Help
        Me.img_Help.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BalloonTip.SetBalloonCaption(Me.img_Help, "Adverse Impact Analysis - Promotion")
        Me.BalloonTip.SetBalloonText(Me.img_Help, resources.GetString("img_Help.BalloonText"))
        Me.img_Help.Image = CType(resources.GetObject("img_Help.Image"), System.Drawing.Image)
        Me.img_Help.Location = New System.Drawing.Point(960, 7)
        Me.img_Help.Name = "img_Help"
        Me.img_Help.Size = New System.Drawing.Size(16, 16)
        Me.img_Help.TabIndex = 241
        Me.img_Help.TabStop = False
        Me.img_Help.Visible = False
        'pictureJobGrupsAndTheirFeederPools
        Me.pictureJobGrupsAndTheirFeederPools.BackColor = System.Drawing.Color.Transparent
        Me.pictureJobGrupsAndTheirFeederPools.BackgroundImage = My.Resources.Resources.btn_IAP
        Me.pictureJobGrupsAndTheirFeederPools.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BalloonTip.SetBalloonCaption(Me.pictureJobGrupsAndTheirFeederPools, "Adverse Impact Analysis - Promotion")
        Me.BalloonTip.SetBalloonText(Me.pictureJobGrupsAndTheirFeederPools, resources.GetString("pictureJobGrupsAndTheirFeederPools.BalloonText"))
        Me.pictureJobGrupsAndTheirFeederPools.Location = New System.Drawing.Point(12, 105)
        Me.pictureJobGrupsAndTheirFeederPools.Name = "pictureJobGrupsAndTheirFeederPools"
        Me.pictureJobGrupsAndTheirFeederPools.Size = New System.Drawing.Size(201, 36)
        Me.pictureJobGrupsAndTheirFeederPools.TabIndex = 344
        Me.pictureJobGrupsAndTheirFeederPools.TabStop = False
        'ContextMenuStripImport
        Me.ContextMenuStripImport.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportNoOfEmpPerJobGroupsToolStripMenuItem, Me.ImportNoOfPromotionsToolStripMenuItem})
        Me.ContextMenuStripImport.Name = "ContextMenuStripImport"
        Me.ContextMenuStripImport.Size = New System.Drawing.Size(254, 48)
        'ImportNoOfEmpPerJobGroupsToolStripMenuItem
        Me.ImportNoOfEmpPerJobGroupsToolStripMenuItem.Name = "ImportNoOfEmpPerJobGroupsToolStripMenuItem"
        Me.ImportNoOfEmpPerJobGroupsToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.ImportNoOfEmpPerJobGroupsToolStripMenuItem.Text = "Import No. of Emp. Per Job Group"
        'ImportNoOfPromotionsToolStripMenuItem
        Me.ImportNoOfPromotionsToolStripMenuItem.Name = "ImportNoOfPromotionsToolStripMenuItem"
        Me.ImportNoOfPromotionsToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.ImportNoOfPromotionsToolStripMenuItem.Text = "Import No. of Promotions"
        'panelPromotions
        Me.panelPromotions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelPromotions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelPromotions.Controls.Add(Me.pnlMain)
        Me.panelPromotions.Controls.Add(Me.Label1)
        Me.panelPromotions.Controls.Add(Me.Label2)
        Me.panelPromotions.Location = New System.Drawing.Point(19, 90)
        Me.panelPromotions.Name = "panelPromotions"
        Me.panelPromotions.Size = New System.Drawing.Size(975, 541)
        Me.panelPromotions.TabIndex = 338
        'pnlMain
        Me.pnlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMain.AutoScroll = True
        Me.pnlMain.Location = New System.Drawing.Point(185, 17)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(784, 515)
        Me.pnlMain.TabIndex = 330
        'Label1
        Me.Label1.ForeColor = System.Drawing.Color.LightSlateGray
        Me.Label1.Location = New System.Drawing.Point(3, 169)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(174, 347)
        Me.Label1.TabIndex = 0
        'Label2
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(99, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(3, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(174, 78)
        Me.Label2.TabIndex = 1
        'panelBottom
        Me.panelBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.panelBottom.Controls.Add(Me.lblLogo)
        Me.panelBottom.Controls.Add(Me.pictureBoxLogo)
        Me.panelBottom.Controls.Add(Me.pictureBoxIcon)
        Me.panelBottom.Location = New System.Drawing.Point(1, 673)
        Me.panelBottom.Name = "panelBottom"
        Me.panelBottom.Size = New System.Drawing.Size(1006, 28)
        Me.panelBottom.TabIndex = 336
        'lblLogo
        Me.lblLogo.ForeColor = System.Drawing.SystemColors.Control
        Me.lblLogo.Location = New System.Drawing.Point(51, 3)
        Me.lblLogo.Name = "lblLogo"
        Me.lblLogo.Size = New System.Drawing.Size(265, 23)
        Me.lblLogo.TabIndex = 2
        Me.lblLogo.Text = "EvraZo - The Affirmative Action Plan Creator"
        Me.lblLogo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'pictureBoxLogo
        Me.pictureBoxLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pictureBoxLogo.BackgroundImage = My.Resources.Resources.logoEEO
        Me.pictureBoxLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pictureBoxLogo.Location = New System.Drawing.Point(866, 5)
        Me.pictureBoxLogo.Name = "pictureBoxLogo"
        Me.pictureBoxLogo.Size = New System.Drawing.Size(129, 17)
        Me.pictureBoxLogo.TabIndex = 1
        Me.pictureBoxLogo.TabStop = False
        'pictureBoxIcon
        Me.pictureBoxIcon.BackgroundImage = My.Resources.Resources.ico1
        Me.pictureBoxIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pictureBoxIcon.Location = New System.Drawing.Point(12, 2)
        Me.pictureBoxIcon.Name = "pictureBoxIcon"
        Me.pictureBoxIcon.Size = New System.Drawing.Size(30, 24)
        Me.pictureBoxIcon.TabIndex = 0
        Me.pictureBoxIcon.TabStop = False
        'PictureBox5
        Me.PictureBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox5.Image = My.Resources.Resources.Next_Step
        Me.PictureBox5.Location = New System.Drawing.Point(900, 643)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(96, 24)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox5.TabIndex = 320
        Me.PictureBox5.TabStop = False
        'PictureBox4
        Me.PictureBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Image = My.Resources.Resources.previous
        Me.PictureBox4.Location = New System.Drawing.Point(20, 643)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(96, 24)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox4.TabIndex = 321
        Me.PictureBox4.TabStop = False
        'panelAction
        Me.panelAction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelAction.BackColor = System.Drawing.SystemColors.Control
        Me.panelAction.BackgroundImage = My.Resources.Resources.EEO_r2_c5_s1
        Me.panelAction.Controls.Add(Me.PictureBoxClearAllActivity)
        Me.panelAction.Controls.Add(Me.pictureBoxConductCompetitivePromoIRA)
        Me.panelAction.Controls.Add(Me.pictureBoxUseJobGroupCount)
        Me.panelAction.Controls.Add(Me.pictureBoxViewReport)
        Me.panelAction.Controls.Add(Me.pictureBoxImport)
        Me.panelAction.Controls.Add(Me.pictureBoxSave)
        Me.panelAction.Location = New System.Drawing.Point(0, 0)
        Me.panelAction.Name = "panelAction"
        Me.panelAction.Size = New System.Drawing.Size(1008, 40)
        Me.panelAction.TabIndex = 335
        'PictureBoxClearAllActivity
        Me.PictureBoxClearAllActivity.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxClearAllActivity.BackgroundImage = CType(resources.GetObject("PictureBoxClearAllActivity.BackgroundImage"), System.Drawing.Image)
        Me.PictureBoxClearAllActivity.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBoxClearAllActivity.Location = New System.Drawing.Point(516, 9)
        Me.PictureBoxClearAllActivity.Name = "PictureBoxClearAllActivity"
        Me.PictureBoxClearAllActivity.Size = New System.Drawing.Size(153, 26)
        Me.PictureBoxClearAllActivity.TabIndex = 5
        Me.PictureBoxClearAllActivity.TabStop = False
        'pictureBoxConductCompetitivePromoIRA
        Me.pictureBoxConductCompetitivePromoIRA.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxConductCompetitivePromoIRA.BackgroundImage = My.Resources.Resources.ConductCompetitivePromoIRA1
        Me.pictureBoxConductCompetitivePromoIRA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxConductCompetitivePromoIRA.Location = New System.Drawing.Point(675, 9)
        Me.pictureBoxConductCompetitivePromoIRA.Name = "pictureBoxConductCompetitivePromoIRA"
        Me.pictureBoxConductCompetitivePromoIRA.Size = New System.Drawing.Size(274, 26)
        Me.pictureBoxConductCompetitivePromoIRA.TabIndex = 4
        Me.pictureBoxConductCompetitivePromoIRA.TabStop = False
        'pictureBoxUseJobGroupCount
        Me.pictureBoxUseJobGroupCount.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxUseJobGroupCount.BackgroundImage = CType(resources.GetObject("pictureBoxUseJobGroupCount.BackgroundImage"), System.Drawing.Image)
        Me.pictureBoxUseJobGroupCount.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxUseJobGroupCount.Location = New System.Drawing.Point(314, 9)
        Me.pictureBoxUseJobGroupCount.Name = "pictureBoxUseJobGroupCount"
        Me.pictureBoxUseJobGroupCount.Size = New System.Drawing.Size(196, 26)
        Me.pictureBoxUseJobGroupCount.TabIndex = 3
        Me.pictureBoxUseJobGroupCount.TabStop = False
        'pictureBoxViewReport
        Me.pictureBoxViewReport.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxViewReport.BackgroundImage = CType(resources.GetObject("pictureBoxViewReport.BackgroundImage"), System.Drawing.Image)
        Me.pictureBoxViewReport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxViewReport.Location = New System.Drawing.Point(188, 9)
        Me.pictureBoxViewReport.Name = "pictureBoxViewReport"
        Me.pictureBoxViewReport.Size = New System.Drawing.Size(120, 26)
        Me.pictureBoxViewReport.TabIndex = 2
        Me.pictureBoxViewReport.TabStop = False
        'pictureBoxImport
        Me.pictureBoxImport.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxImport.BackgroundImage = CType(resources.GetObject("pictureBoxImport.BackgroundImage"), System.Drawing.Image)
        Me.pictureBoxImport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxImport.Location = New System.Drawing.Point(88, 9)
        Me.pictureBoxImport.Name = "pictureBoxImport"
        Me.pictureBoxImport.Size = New System.Drawing.Size(94, 26)
        Me.pictureBoxImport.TabIndex = 1
        Me.pictureBoxImport.TabStop = False
        'pictureBoxSave
        Me.pictureBoxSave.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxSave.BackgroundImage = My.Resources.Resources.Save1
        Me.pictureBoxSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxSave.Location = New System.Drawing.Point(12, 9)
        Me.pictureBoxSave.Name = "pictureBoxSave"
        Me.pictureBoxSave.Size = New System.Drawing.Size(70, 26)
        Me.pictureBoxSave.TabIndex = 0
        Me.pictureBoxSave.TabStop = False
        'PnlTopInfo
        Me.PnlTopInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlTopInfo.BackColor = System.Drawing.Color.LightYellow
        Me.PnlTopInfo.BackgroundImage = My.Resources.Resources.EEO_r4_c7_s1
        Me.PnlTopInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlTopInfo.Controls.Add(Me.lblDataBaseName)
        Me.PnlTopInfo.Controls.Add(Me.lbl_AAPName)
        Me.PnlTopInfo.Controls.Add(Me.img_Help)
        Me.PnlTopInfo.Location = New System.Drawing.Point(0, 41)
        Me.PnlTopInfo.Name = "PnlTopInfo"
        Me.PnlTopInfo.Size = New System.Drawing.Size(1008, 30)
        Me.PnlTopInfo.TabIndex = 324
        'lblDataBaseName
        Me.lblDataBaseName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDataBaseName.BackColor = System.Drawing.Color.Transparent
        Me.lblDataBaseName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblDataBaseName.ForeColor = System.Drawing.Color.White
        Me.lblDataBaseName.Location = New System.Drawing.Point(308, 5)
        Me.lblDataBaseName.Name = "lblDataBaseName"
        Me.lblDataBaseName.Size = New System.Drawing.Size(520, 18)
        Me.lblDataBaseName.TabIndex = 243
        Me.lblDataBaseName.Text = "Impact Analysis for Promotions - Step 8"
        Me.lblDataBaseName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lbl_AAPName
        Me.lbl_AAPName.BackColor = System.Drawing.Color.Transparent
        Me.lbl_AAPName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_AAPName.ForeColor = System.Drawing.Color.White
        Me.lbl_AAPName.Location = New System.Drawing.Point(20, 7)
        Me.lbl_AAPName.Name = "lbl_AAPName"
        Me.lbl_AAPName.Size = New System.Drawing.Size(288, 16)
        Me.lbl_AAPName.TabIndex = 240
        Me.lbl_AAPName.Text = "<<AAPNAME>>"
        Me.lbl_AAPName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ContextMenuStripViewReports
        Me.ContextMenuStripViewReports.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewImpactAnalysisHiringSummaryToolStripMenuItem, Me.ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem})
        Me.ContextMenuStripViewReports.Name = "ContextMenuStripViewReports"
        Me.ContextMenuStripViewReports.Size = New System.Drawing.Size(309, 70)
        'ViewImpactAnalysisHiringSummaryToolStripMenuItem
        Me.ViewImpactAnalysisHiringSummaryToolStripMenuItem.Name = "ViewImpactAnalysisHiringSummaryToolStripMenuItem"
        Me.ViewImpactAnalysisHiringSummaryToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.ViewImpactAnalysisHiringSummaryToolStripMenuItem.Text = "Impact Analysis – Promotions Summary"
        'ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem
        Me.ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem.Name = "ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem"
        Me.ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem.Text = "Impact Analysis – Promotions by Racial Grps"
        'Frm_ImpactAnalysisPromotion
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 702)
        Me.Controls.Add(Me.pictureJobGrupsAndTheirFeederPools)
        Me.Controls.Add(Me.panelPromotions)
        Me.Controls.Add(Me.pictureBoxInformation)
        Me.Controls.Add(Me.panelBottom)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.panelAction)
        Me.Controls.Add(Me.PnlTopInfo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 552)
        Me.Name = "Frm_ImpactAnalysisPromotion"
        Me.Text = "EvraZo - Impact Analysis Promotion"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CType(Me.pictureBoxInformation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Help, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureJobGrupsAndTheirFeederPools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripImport.ResumeLayout(False)
        Me.panelPromotions.ResumeLayout(False)
        Me.panelBottom.ResumeLayout(False)
        CType(Me.pictureBoxLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelAction.ResumeLayout(False)
        CType(Me.PictureBoxClearAllActivity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxConductCompetitivePromoIRA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxUseJobGroupCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxViewReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxSave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlTopInfo.ResumeLayout(False)
        Me.ContextMenuStripViewReports.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Runs on form Load and shows this step's screen maximized, with the plan name and report
    ''' button state set.
    ''' </summary>
    Public Sub Frm_ImpactAnalysisPromotion_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Loads log4net settings from the application's config file on every Load, before the
        ' first log call below, so that call uses those settings.
        log4net.Config.XmlConfigurator.Configure()
        ' The ">>" here and the "<<" at the end mark entry to and exit from this handler in the
        ' debug log.
        log.Debug(">>")


        ' The designer opens the form Minimized, so the form is maximized here, after it has been
        ' built.
        Me.WindowState = FormWindowState.Maximized
        ' When RenewStatus is True the View Report button is turned off. Nothing here turns it
        ' back on.
        If REGISTRY.AAP_Registry.RenewStatus = True Then
            pictureBoxViewReport.Enabled = False
        End If
        ' Replaces the "<<AAPNAME>>" placeholder text set in the designer.
        lbl_AAPName.Text = AAPFunctions.Get_AAPName()
        ' Runs last, so the form is already maximized and the plan name label already filled when
        ' it starts.
        Initialization()

        ' No Try block guards this handler, so if Initialization throws, this exit mark is never
        ' written.
        log.Debug("<<")

    End Sub
End Class
