Imports log4net.Config
Imports EVRAZO.FUNCTIONS
Partial Public Class Frm_ImpactAnalysisTermination
    Inherits MDIChild

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_ImpactAnalysisTermination))
        Me.BalloonTip1 = New DevComponents.DotNetBar.BalloonTip()
        Me.pictureBoxInformation = New System.Windows.Forms.PictureBox()
        Me.Pic_Help = New System.Windows.Forms.PictureBox()
        Me.pictureJobGrupsAndTheirFeederPools = New System.Windows.Forms.PictureBox()
        Me.panelTerminations = New System.Windows.Forms.Panel()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panelBottom = New System.Windows.Forms.Panel()
        Me.lblLogo = New System.Windows.Forms.Label()
        Me.pictureBoxLogo = New System.Windows.Forms.PictureBox()
        Me.pictureBoxIcon = New System.Windows.Forms.PictureBox()
        Me.barLeftDockSite = New DevComponents.DotNetBar.DockSite()
        Me.barRightDockSite = New DevComponents.DotNetBar.DockSite()
        Me.barTopDockSite = New DevComponents.DotNetBar.DockSite()
        Me.barBottomDockSite = New DevComponents.DotNetBar.DockSite()
        Me.DotNetBarManager1 = New DevComponents.DotNetBar.DotNetBarManager(Me.components)
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.panelAction = New System.Windows.Forms.Panel()
        Me.pictureBoxUseJobGroupCount = New System.Windows.Forms.PictureBox()
        Me.PictureBoxClearAllActivity = New System.Windows.Forms.PictureBox()
        Me.pictureBoxViewReport = New System.Windows.Forms.PictureBox()
        Me.pictureBoxImport = New System.Windows.Forms.PictureBox()
        Me.pictureBoxSave = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PnlTopInfo = New System.Windows.Forms.Panel()
        Me.lblDataBaseName = New System.Windows.Forms.Label()
        Me.lbl_AAPName = New System.Windows.Forms.Label()
        Me.ContextMenuStripViewReports = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ViewImpactAnalysisHiringSummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.pictureBoxInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_Help, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureJobGrupsAndTheirFeederPools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelTerminations.SuspendLayout()
        Me.panelBottom.SuspendLayout()
        CType(Me.pictureBoxLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelAction.SuspendLayout()
        CType(Me.pictureBoxUseJobGroupCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxClearAllActivity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxViewReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlTopInfo.SuspendLayout()
        Me.ContextMenuStripViewReports.SuspendLayout()
        Me.SuspendLayout()
        '
        'BalloonTip1
        '
        Me.BalloonTip1.AutoClose = False
        Me.BalloonTip1.AutoCloseTimeOut = 300
        Me.BalloonTip1.InitialDelay = 200
        Me.BalloonTip1.ShowAlways = True
        Me.BalloonTip1.ShowCloseButton = False
        '
        'pictureBoxInformation
        '
        Me.pictureBoxInformation.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BalloonTip1.SetBalloonCaption(Me.pictureBoxInformation, "Adverse Impact Analysis-Termination")
        Me.BalloonTip1.SetBalloonText(Me.pictureBoxInformation, resources.GetString("pictureBoxInformation.BalloonText"))
        Me.pictureBoxInformation.Image = CType(resources.GetObject("pictureBoxInformation.Image"), System.Drawing.Image)
        Me.pictureBoxInformation.Location = New System.Drawing.Point(497, 635)
        Me.pictureBoxInformation.Name = "pictureBoxInformation"
        Me.pictureBoxInformation.Size = New System.Drawing.Size(30, 36)
        Me.pictureBoxInformation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictureBoxInformation.TabIndex = 338
        Me.pictureBoxInformation.TabStop = False
        '
        'Pic_Help
        '
        Me.Pic_Help.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pic_Help.BackColor = System.Drawing.Color.Transparent
        Me.BalloonTip1.SetBalloonCaption(Me.Pic_Help, "Adverse Impact Analysis-Termination")
        Me.BalloonTip1.SetBalloonText(Me.Pic_Help, resources.GetString("Pic_Help.BalloonText"))
        Me.Pic_Help.Image = CType(resources.GetObject("Pic_Help.Image"), System.Drawing.Image)
        Me.Pic_Help.Location = New System.Drawing.Point(960, 7)
        Me.Pic_Help.Name = "Pic_Help"
        Me.Pic_Help.Size = New System.Drawing.Size(16, 16)
        Me.Pic_Help.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic_Help.TabIndex = 242
        Me.Pic_Help.TabStop = False
        Me.Pic_Help.Visible = False
        '
        'pictureJobGrupsAndTheirFeederPools
        '
        Me.pictureJobGrupsAndTheirFeederPools.BackColor = System.Drawing.Color.Transparent
        Me.pictureJobGrupsAndTheirFeederPools.BackgroundImage = My.Resources.Resources.btn_IAT
        Me.pictureJobGrupsAndTheirFeederPools.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BalloonTip1.SetBalloonCaption(Me.pictureJobGrupsAndTheirFeederPools, "Adverse Impact Analysis-Termination")
        Me.BalloonTip1.SetBalloonText(Me.pictureJobGrupsAndTheirFeederPools, resources.GetString("pictureJobGrupsAndTheirFeederPools.BalloonText"))
        Me.pictureJobGrupsAndTheirFeederPools.Location = New System.Drawing.Point(12, 105)
        Me.pictureJobGrupsAndTheirFeederPools.Name = "pictureJobGrupsAndTheirFeederPools"
        Me.pictureJobGrupsAndTheirFeederPools.Size = New System.Drawing.Size(201, 36)
        Me.pictureJobGrupsAndTheirFeederPools.TabIndex = 345
        Me.pictureJobGrupsAndTheirFeederPools.TabStop = False
        '
        'panelTerminations
        '
        Me.panelTerminations.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelTerminations.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelTerminations.Controls.Add(Me.pnlMain)
        Me.panelTerminations.Controls.Add(Me.Label2)
        Me.panelTerminations.Controls.Add(Me.Label1)
        Me.panelTerminations.Location = New System.Drawing.Point(19, 90)
        Me.panelTerminations.Name = "panelTerminations"
        Me.panelTerminations.Size = New System.Drawing.Size(975, 541)
        Me.panelTerminations.TabIndex = 339
        '
        'pnlMain
        '
        Me.pnlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMain.AutoScroll = True
        Me.pnlMain.Location = New System.Drawing.Point(185, 17)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(784, 515)
        Me.pnlMain.TabIndex = 331
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(99, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(3, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(174, 78)
        Me.Label2.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.LightSlateGray
        Me.Label1.Location = New System.Drawing.Point(3, 169)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(174, 347)
        Me.Label1.TabIndex = 0
        '
        'panelBottom
        '
        Me.panelBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.panelBottom.Controls.Add(Me.lblLogo)
        Me.panelBottom.Controls.Add(Me.pictureBoxLogo)
        Me.panelBottom.Controls.Add(Me.pictureBoxIcon)
        Me.panelBottom.Location = New System.Drawing.Point(1, 673)
        Me.panelBottom.Name = "panelBottom"
        Me.panelBottom.Size = New System.Drawing.Size(1006, 28)
        Me.panelBottom.TabIndex = 337
        '
        'lblLogo
        '
        Me.lblLogo.ForeColor = System.Drawing.SystemColors.Control
        Me.lblLogo.Location = New System.Drawing.Point(51, 3)
        Me.lblLogo.Name = "lblLogo"
        Me.lblLogo.Size = New System.Drawing.Size(265, 23)
        Me.lblLogo.TabIndex = 2
        Me.lblLogo.Text = "EvraZo - The Affirmative Action Plan Creator"
        Me.lblLogo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pictureBoxLogo
        '
        Me.pictureBoxLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pictureBoxLogo.BackgroundImage = My.Resources.Resources.logoEEO
        Me.pictureBoxLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pictureBoxLogo.Location = New System.Drawing.Point(866, 5)
        Me.pictureBoxLogo.Name = "pictureBoxLogo"
        Me.pictureBoxLogo.Size = New System.Drawing.Size(129, 17)
        Me.pictureBoxLogo.TabIndex = 1
        Me.pictureBoxLogo.TabStop = False
        '
        'pictureBoxIcon
        '
        Me.pictureBoxIcon.BackgroundImage = My.Resources.Resources.ico1
        Me.pictureBoxIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pictureBoxIcon.Location = New System.Drawing.Point(12, 2)
        Me.pictureBoxIcon.Name = "pictureBoxIcon"
        Me.pictureBoxIcon.Size = New System.Drawing.Size(30, 24)
        Me.pictureBoxIcon.TabIndex = 0
        Me.pictureBoxIcon.TabStop = False
        '
        'barLeftDockSite
        '
        Me.barLeftDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.barLeftDockSite.BackgroundImageAlpha = CType(255, Byte)
        Me.barLeftDockSite.Dock = System.Windows.Forms.DockStyle.Left
        Me.barLeftDockSite.DocumentDockContainer = Nothing
        Me.barLeftDockSite.Location = New System.Drawing.Point(0, 43)
        Me.barLeftDockSite.Name = "barLeftDockSite"
        Me.barLeftDockSite.NeedsLayout = False
        Me.barLeftDockSite.Size = New System.Drawing.Size(0, 659)
        Me.barLeftDockSite.TabIndex = 227
        Me.barLeftDockSite.TabStop = False
        '
        'barRightDockSite
        '
        Me.barRightDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.barRightDockSite.BackgroundImageAlpha = CType(255, Byte)
        Me.barRightDockSite.Dock = System.Windows.Forms.DockStyle.Right
        Me.barRightDockSite.DocumentDockContainer = Nothing
        Me.barRightDockSite.Location = New System.Drawing.Point(1008, 43)
        Me.barRightDockSite.Name = "barRightDockSite"
        Me.barRightDockSite.NeedsLayout = False
        Me.barRightDockSite.Size = New System.Drawing.Size(0, 659)
        Me.barRightDockSite.TabIndex = 228
        Me.barRightDockSite.TabStop = False
        '
        'barTopDockSite
        '
        Me.barTopDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.barTopDockSite.BackgroundImageAlpha = CType(255, Byte)
        Me.barTopDockSite.Dock = System.Windows.Forms.DockStyle.Top
        Me.barTopDockSite.DocumentDockContainer = Nothing
        Me.barTopDockSite.Location = New System.Drawing.Point(0, 0)
        Me.barTopDockSite.Name = "barTopDockSite"
        Me.barTopDockSite.NeedsLayout = False
        Me.barTopDockSite.Size = New System.Drawing.Size(1008, 43)
        Me.barTopDockSite.TabIndex = 229
        Me.barTopDockSite.TabStop = False
        Me.barTopDockSite.Visible = False
        '
        'barBottomDockSite
        '
        Me.barBottomDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.barBottomDockSite.BackgroundImageAlpha = CType(255, Byte)
        Me.barBottomDockSite.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barBottomDockSite.DocumentDockContainer = Nothing
        Me.barBottomDockSite.Location = New System.Drawing.Point(0, 702)
        Me.barBottomDockSite.Name = "barBottomDockSite"
        Me.barBottomDockSite.NeedsLayout = False
        Me.barBottomDockSite.Size = New System.Drawing.Size(1008, 0)
        Me.barBottomDockSite.TabIndex = 230
        Me.barBottomDockSite.TabStop = False
        '
        'DotNetBarManager1
        '
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.F1)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlC)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlA)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlV)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlX)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlZ)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.Del)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.Ins)
        Me.DotNetBarManager1.BottomDockSite = Me.barBottomDockSite
        Me.DotNetBarManager1.ColorScheme.BarBackground = System.Drawing.Color.White
        Me.DotNetBarManager1.ColorScheme.BarBackground2 = System.Drawing.Color.LightGreen
        Me.DotNetBarManager1.ColorScheme.DockSiteBackColorGradientAngle = 0
        Me.DotNetBarManager1.DefinitionName = "Frm_ImpactAnalysisTermination.DotNetBarManager1.xml"
        Me.DotNetBarManager1.LeftDockSite = Me.barLeftDockSite
        Me.DotNetBarManager1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.DotNetBarManager1.ParentForm = Me
        Me.DotNetBarManager1.RightDockSite = Me.barRightDockSite
        Me.DotNetBarManager1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2003
        Me.DotNetBarManager1.ThemeAware = False
        Me.DotNetBarManager1.TopDockSite = Me.barTopDockSite
        Me.DotNetBarManager1.UseGlobalColorScheme = True
        '
        'PictureBox4
        '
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
        '
        'panelAction
        '
        Me.panelAction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelAction.BackColor = System.Drawing.SystemColors.Control
        Me.panelAction.BackgroundImage = My.Resources.Resources.EEO_r2_c5_s1
        Me.panelAction.Controls.Add(Me.pictureBoxUseJobGroupCount)
        Me.panelAction.Controls.Add(Me.PictureBoxClearAllActivity)
        Me.panelAction.Controls.Add(Me.pictureBoxViewReport)
        Me.panelAction.Controls.Add(Me.pictureBoxImport)
        Me.panelAction.Controls.Add(Me.pictureBoxSave)
        Me.panelAction.Location = New System.Drawing.Point(0, 0)
        Me.panelAction.Name = "panelAction"
        Me.panelAction.Size = New System.Drawing.Size(1008, 40)
        Me.panelAction.TabIndex = 336
        '
        'pictureBoxUseJobGroupCount
        '
        Me.pictureBoxUseJobGroupCount.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxUseJobGroupCount.BackgroundImage = CType(resources.GetObject("pictureBoxUseJobGroupCount.BackgroundImage"), System.Drawing.Image)
        Me.pictureBoxUseJobGroupCount.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxUseJobGroupCount.Location = New System.Drawing.Point(314, 9)
        Me.pictureBoxUseJobGroupCount.Name = "pictureBoxUseJobGroupCount"
        Me.pictureBoxUseJobGroupCount.Size = New System.Drawing.Size(196, 26)
        Me.pictureBoxUseJobGroupCount.TabIndex = 4
        Me.pictureBoxUseJobGroupCount.TabStop = False
        '
        'PictureBoxClearAllActivity
        '
        Me.PictureBoxClearAllActivity.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxClearAllActivity.BackgroundImage = My.Resources.Resources.ClearAllActivity1
        Me.PictureBoxClearAllActivity.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBoxClearAllActivity.Location = New System.Drawing.Point(516, 9)
        Me.PictureBoxClearAllActivity.Name = "PictureBoxClearAllActivity"
        Me.PictureBoxClearAllActivity.Size = New System.Drawing.Size(155, 26)
        Me.PictureBoxClearAllActivity.TabIndex = 3
        Me.PictureBoxClearAllActivity.TabStop = False
        '
        'pictureBoxViewReport
        '
        Me.pictureBoxViewReport.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxViewReport.BackgroundImage = CType(resources.GetObject("pictureBoxViewReport.BackgroundImage"), System.Drawing.Image)
        Me.pictureBoxViewReport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxViewReport.Location = New System.Drawing.Point(188, 9)
        Me.pictureBoxViewReport.Name = "pictureBoxViewReport"
        Me.pictureBoxViewReport.Size = New System.Drawing.Size(120, 26)
        Me.pictureBoxViewReport.TabIndex = 2
        Me.pictureBoxViewReport.TabStop = False
        '
        'pictureBoxImport
        '
        Me.pictureBoxImport.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxImport.BackgroundImage = CType(resources.GetObject("pictureBoxImport.BackgroundImage"), System.Drawing.Image)
        Me.pictureBoxImport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxImport.Location = New System.Drawing.Point(88, 9)
        Me.pictureBoxImport.Name = "pictureBoxImport"
        Me.pictureBoxImport.Size = New System.Drawing.Size(94, 26)
        Me.pictureBoxImport.TabIndex = 1
        Me.pictureBoxImport.TabStop = False
        '
        'pictureBoxSave
        '
        Me.pictureBoxSave.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxSave.BackgroundImage = My.Resources.Resources.Save1
        Me.pictureBoxSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxSave.Location = New System.Drawing.Point(12, 9)
        Me.pictureBoxSave.Name = "pictureBoxSave"
        Me.pictureBoxSave.Size = New System.Drawing.Size(70, 26)
        Me.pictureBoxSave.TabIndex = 0
        Me.pictureBoxSave.TabStop = False
        '
        'PictureBox5
        '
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
        '
        'PnlTopInfo
        '
        Me.PnlTopInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlTopInfo.BackColor = System.Drawing.Color.LightYellow
        Me.PnlTopInfo.BackgroundImage = My.Resources.Resources.EEO_r4_c7_s1
        Me.PnlTopInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlTopInfo.Controls.Add(Me.lblDataBaseName)
        Me.PnlTopInfo.Controls.Add(Me.lbl_AAPName)
        Me.PnlTopInfo.Controls.Add(Me.Pic_Help)
        Me.PnlTopInfo.Location = New System.Drawing.Point(0, 41)
        Me.PnlTopInfo.Name = "PnlTopInfo"
        Me.PnlTopInfo.Size = New System.Drawing.Size(1008, 30)
        Me.PnlTopInfo.TabIndex = 325
        '
        'lblDataBaseName
        '
        Me.lblDataBaseName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDataBaseName.BackColor = System.Drawing.Color.Transparent
        Me.lblDataBaseName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblDataBaseName.ForeColor = System.Drawing.Color.White
        Me.lblDataBaseName.Location = New System.Drawing.Point(308, 5)
        Me.lblDataBaseName.Name = "lblDataBaseName"
        Me.lblDataBaseName.Size = New System.Drawing.Size(520, 18)
        Me.lblDataBaseName.TabIndex = 243
        Me.lblDataBaseName.Text = "Impact Analysis for Terminations - Step 9"
        Me.lblDataBaseName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_AAPName
        '
        Me.lbl_AAPName.BackColor = System.Drawing.Color.Transparent
        Me.lbl_AAPName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_AAPName.ForeColor = System.Drawing.Color.White
        Me.lbl_AAPName.Location = New System.Drawing.Point(20, 7)
        Me.lbl_AAPName.Name = "lbl_AAPName"
        Me.lbl_AAPName.Size = New System.Drawing.Size(288, 16)
        Me.lbl_AAPName.TabIndex = 240
        Me.lbl_AAPName.Text = "<<AAPNAME>>"
        Me.lbl_AAPName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ContextMenuStripViewReports
        '
        Me.ContextMenuStripViewReports.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewImpactAnalysisHiringSummaryToolStripMenuItem, Me.ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem})
        Me.ContextMenuStripViewReports.Name = "ContextMenuStripViewReports"
        Me.ContextMenuStripViewReports.Size = New System.Drawing.Size(317, 48)
        '
        'ViewImpactAnalysisHiringSummaryToolStripMenuItem
        '
        Me.ViewImpactAnalysisHiringSummaryToolStripMenuItem.Name = "ViewImpactAnalysisHiringSummaryToolStripMenuItem"
        Me.ViewImpactAnalysisHiringSummaryToolStripMenuItem.Size = New System.Drawing.Size(316, 22)
        Me.ViewImpactAnalysisHiringSummaryToolStripMenuItem.Text = "Impact Analysis – Terminations Summary"
        '
        'ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem
        '
        Me.ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem.Name = "ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem"
        Me.ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem.Size = New System.Drawing.Size(316, 22)
        Me.ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem.Text = "Impact Analysis – Terminations by Racial Grps"
        '
        'Frm_ImpactAnalysisTermination
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 702)
        Me.Controls.Add(Me.pictureJobGrupsAndTheirFeederPools)
        Me.Controls.Add(Me.panelTerminations)
        Me.Controls.Add(Me.pictureBoxInformation)
        Me.Controls.Add(Me.panelBottom)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.panelAction)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.barLeftDockSite)
        Me.Controls.Add(Me.barRightDockSite)
        Me.Controls.Add(Me.barTopDockSite)
        Me.Controls.Add(Me.barBottomDockSite)
        Me.Controls.Add(Me.PnlTopInfo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 552)
        Me.Name = "Frm_ImpactAnalysisTermination"
        Me.Text = "EvraZo - Impact Analysis Termination"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CType(Me.pictureBoxInformation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_Help, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureJobGrupsAndTheirFeederPools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelTerminations.ResumeLayout(False)
        Me.panelBottom.ResumeLayout(False)
        CType(Me.pictureBoxLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelAction.ResumeLayout(False)
        CType(Me.pictureBoxUseJobGroupCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxClearAllActivity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxViewReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlTopInfo.ResumeLayout(False)
        Me.ContextMenuStripViewReports.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Load handler, run when the form first loads: it sets up logging, maximizes the window, may
    ''' disable the report button, fills the name label, then calls Initialization.
    ''' </summary>
    Public Sub Frm_ImpactAnalysisTermination_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Configure logging before the first log call below.
        XmlConfigurator.Configure()

        log.Debug(">>")

        ' The designer opens this form minimized; it is maximized only here.
        WindowState = FormWindowState.Maximized

        ' Reports stay unavailable while RenewStatus is set.
        If EVRAZO.REGISTRY.AAP_Registry.RenewStatus = True Then
            pictureBoxViewReport.Enabled = False
        End If

        ' Replaces the designer's "<<AAPNAME>>" placeholder text with the value returned by
        ' Get_AAPName.
        lbl_AAPName.Text = AAPFunctions.Get_AAPName()

        ' Called last, after the window state, report button and name label are already set.
        Initialization()
        log.Debug("<<")

    End Sub
End Class
