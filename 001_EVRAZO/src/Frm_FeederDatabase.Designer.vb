<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_FeederDatabase
    Inherits EVRAZO.MDIChild

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_FeederDatabase))
        Me.TabItem1 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabItem2 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabItem3 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.BalloonTip1 = New DevComponents.DotNetBar.BalloonTip()
        Me.chk_jobcode = New System.Windows.Forms.CheckedListBox()
        Me.pictureBoxInformation = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.pictureJobGrupsAndTheirFeederPools = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStripViewReports = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ViewFeederPoolAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewJobGroupAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewJobGroupKeyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewWorkforceAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewJobGroupListingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.panelJobGrupsAndTheirFeederPools = New System.Windows.Forms.Panel()
        Me.panelGoTo = New System.Windows.Forms.Panel()
        Me.lblGoTo = New System.Windows.Forms.Label()
        Me.LinkLabelStep12 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep11 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep10 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep9 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep8 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep7 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep6 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep5 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep1 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxFootnote = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.panelBottom = New System.Windows.Forms.Panel()
        Me.lblLogo = New System.Windows.Forms.Label()
        Me.pictureBoxLogo = New System.Windows.Forms.PictureBox()
        Me.pictureBoxIcon = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.panelAction = New System.Windows.Forms.Panel()
        Me.pictureBoxViewReport = New System.Windows.Forms.PictureBox()
        Me.pictureBoxSave = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PnlTopInfo = New System.Windows.Forms.Panel()
        Me.lblDataBaseName = New System.Windows.Forms.Label()
        Me.lbl_AAPName = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        CType(Me.pictureBoxInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureJobGrupsAndTheirFeederPools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripViewReports.SuspendLayout()
        Me.panelJobGrupsAndTheirFeederPools.SuspendLayout()
        Me.panelGoTo.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelBottom.SuspendLayout()
        CType(Me.pictureBoxLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelAction.SuspendLayout()
        CType(Me.pictureBoxViewReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlTopInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabItem1
        '
        Me.TabItem1.CloseButtonBounds = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.TabItem1.Name = "TabItem1"
        Me.TabItem1.Text = "Feeder Details"
        '
        'TabItem2
        '
        Me.TabItem2.CloseButtonBounds = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.TabItem2.Name = "TabItem2"
        Me.TabItem2.Text = "TabItem2"
        '
        'TabItem3
        '
        Me.TabItem3.CloseButtonBounds = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.TabItem3.Name = "TabItem3"
        Me.TabItem3.Text = "Job Groups and Their Feeder Pools"
        '
        'BalloonTip1
        '
        Me.BalloonTip1.AutoClose = False
        Me.BalloonTip1.AutoCloseTimeOut = 300
        Me.BalloonTip1.InitialDelay = 0
        Me.BalloonTip1.ShowAlways = True
        Me.BalloonTip1.ShowCloseButton = False
        '
        'chk_jobcode
        '
        Me.chk_jobcode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_jobcode.BackColor = System.Drawing.Color.White
        Me.BalloonTip1.SetBalloonCaption(Me.chk_jobcode, "Feeder Job Group Code")
        Me.BalloonTip1.SetBalloonText(Me.chk_jobcode, "Select feeder groups for selected job group code.")
        Me.chk_jobcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.chk_jobcode.CheckOnClick = True
        Me.chk_jobcode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk_jobcode.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chk_jobcode.Location = New System.Drawing.Point(889, 36)
        Me.chk_jobcode.Name = "chk_jobcode"
        Me.chk_jobcode.Size = New System.Drawing.Size(65, 450)
        Me.chk_jobcode.TabIndex = 220
        '
        'pictureBoxInformation
        '
        Me.pictureBoxInformation.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BalloonTip1.SetBalloonCaption(Me.pictureBoxInformation, "  Internal Feeder Pool")
        Me.BalloonTip1.SetBalloonText(Me.pictureBoxInformation, resources.GetString("pictureBoxInformation.BalloonText"))
        Me.pictureBoxInformation.Image = CType(resources.GetObject("pictureBoxInformation.Image"), System.Drawing.Image)
        Me.pictureBoxInformation.Location = New System.Drawing.Point(497, 635)
        Me.pictureBoxInformation.Name = "pictureBoxInformation"
        Me.pictureBoxInformation.Size = New System.Drawing.Size(30, 36)
        Me.pictureBoxInformation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictureBoxInformation.TabIndex = 337
        Me.pictureBoxInformation.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox7.BackColor = System.Drawing.Color.Transparent
        Me.BalloonTip1.SetBalloonCaption(Me.PictureBox7, "                        Feeder Database")
        Me.BalloonTip1.SetBalloonText(Me.PictureBox7, resources.GetString("PictureBox7.BalloonText"))
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(960, 7)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 242
        Me.PictureBox7.TabStop = False
        Me.PictureBox7.Visible = False
        '
        'pictureJobGrupsAndTheirFeederPools
        '
        Me.pictureJobGrupsAndTheirFeederPools.BackColor = System.Drawing.Color.Transparent
        Me.pictureJobGrupsAndTheirFeederPools.BackgroundImage = My.Resources.btn_JGTFP
        Me.pictureJobGrupsAndTheirFeederPools.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BalloonTip1.SetBalloonCaption(Me.pictureJobGrupsAndTheirFeederPools, "  Internal Feeder Pool")
        Me.BalloonTip1.SetBalloonText(Me.pictureJobGrupsAndTheirFeederPools, resources.GetString("pictureJobGrupsAndTheirFeederPools.BalloonText"))
        Me.pictureJobGrupsAndTheirFeederPools.Location = New System.Drawing.Point(12, 105)
        Me.pictureJobGrupsAndTheirFeederPools.Name = "pictureJobGrupsAndTheirFeederPools"
        Me.pictureJobGrupsAndTheirFeederPools.Size = New System.Drawing.Size(198, 36)
        Me.pictureJobGrupsAndTheirFeederPools.TabIndex = 339
        Me.pictureJobGrupsAndTheirFeederPools.TabStop = False
        '
        'ContextMenuStripViewReports
        '
        Me.ContextMenuStripViewReports.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewFeederPoolAnalysisToolStripMenuItem, Me.ViewJobGroupAnalysisToolStripMenuItem, Me.ViewJobGroupKeyToolStripMenuItem, Me.ViewWorkforceAnalysisToolStripMenuItem, Me.ViewJobGroupListingToolStripMenuItem})
        Me.ContextMenuStripViewReports.Name = "ContextMenuStripViewReports"
        Me.ContextMenuStripViewReports.Size = New System.Drawing.Size(211, 114)
        '
        'ViewFeederPoolAnalysisToolStripMenuItem
        '
        Me.ViewFeederPoolAnalysisToolStripMenuItem.Name = "ViewFeederPoolAnalysisToolStripMenuItem"
        Me.ViewFeederPoolAnalysisToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.ViewFeederPoolAnalysisToolStripMenuItem.Text = "View Feeder Pool Analysis"
        '
        'ViewJobGroupAnalysisToolStripMenuItem
        '
        Me.ViewJobGroupAnalysisToolStripMenuItem.Name = "ViewJobGroupAnalysisToolStripMenuItem"
        Me.ViewJobGroupAnalysisToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.ViewJobGroupAnalysisToolStripMenuItem.Text = "View Job Group Analysis"
        '
        'ViewJobGroupKeyToolStripMenuItem
        '
        Me.ViewJobGroupKeyToolStripMenuItem.Name = "ViewJobGroupKeyToolStripMenuItem"
        Me.ViewJobGroupKeyToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.ViewJobGroupKeyToolStripMenuItem.Text = "View Job Group Key"
        '
        'ViewWorkforceAnalysisToolStripMenuItem
        '
        Me.ViewWorkforceAnalysisToolStripMenuItem.Name = "ViewWorkforceAnalysisToolStripMenuItem"
        Me.ViewWorkforceAnalysisToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.ViewWorkforceAnalysisToolStripMenuItem.Text = "View Workforce Analysis"
        '
        'ViewJobGroupListingToolStripMenuItem
        '
        Me.ViewJobGroupListingToolStripMenuItem.Name = "ViewJobGroupListingToolStripMenuItem"
        Me.ViewJobGroupListingToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.ViewJobGroupListingToolStripMenuItem.Text = "View Job Group Listing"
        '
        'panelJobGrupsAndTheirFeederPools
        '
        Me.panelJobGrupsAndTheirFeederPools.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelJobGrupsAndTheirFeederPools.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelJobGrupsAndTheirFeederPools.Controls.Add(Me.panelGoTo)
        Me.panelJobGrupsAndTheirFeederPools.Controls.Add(Me.PictureBox1)
        Me.panelJobGrupsAndTheirFeederPools.Controls.Add(Me.Label3)
        Me.panelJobGrupsAndTheirFeederPools.Controls.Add(Me.Label5)
        Me.panelJobGrupsAndTheirFeederPools.Controls.Add(Me.TextBoxFootnote)
        Me.panelJobGrupsAndTheirFeederPools.Controls.Add(Me.Panel1)
        Me.panelJobGrupsAndTheirFeederPools.Controls.Add(Me.Label1)
        Me.panelJobGrupsAndTheirFeederPools.Controls.Add(Me.chk_jobcode)
        Me.panelJobGrupsAndTheirFeederPools.Controls.Add(Me.Label7)
        Me.panelJobGrupsAndTheirFeederPools.Controls.Add(Me.Label6)
        Me.panelJobGrupsAndTheirFeederPools.Location = New System.Drawing.Point(20, 90)
        Me.panelJobGrupsAndTheirFeederPools.Name = "panelJobGrupsAndTheirFeederPools"
        Me.panelJobGrupsAndTheirFeederPools.Size = New System.Drawing.Size(973, 539)
        Me.panelJobGrupsAndTheirFeederPools.TabIndex = 338
        '
        'panelGoTo
        '
        Me.panelGoTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panelGoTo.Controls.Add(Me.lblGoTo)
        Me.panelGoTo.Controls.Add(Me.LinkLabelStep12)
        Me.panelGoTo.Controls.Add(Me.LinkLabelStep11)
        Me.panelGoTo.Controls.Add(Me.LinkLabelStep10)
        Me.panelGoTo.Controls.Add(Me.LinkLabelStep9)
        Me.panelGoTo.Controls.Add(Me.LinkLabelStep8)
        Me.panelGoTo.Controls.Add(Me.LinkLabelStep7)
        Me.panelGoTo.Controls.Add(Me.LinkLabelStep6)
        Me.panelGoTo.Controls.Add(Me.LinkLabelStep5)
        Me.panelGoTo.Controls.Add(Me.LinkLabelStep4)
        Me.panelGoTo.Controls.Add(Me.LinkLabelStep3)
        Me.panelGoTo.Controls.Add(Me.LinkLabelStep2)
        Me.panelGoTo.Controls.Add(Me.LinkLabelStep1)
        Me.panelGoTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.panelGoTo.Location = New System.Drawing.Point(6, 330)
        Me.panelGoTo.Name = "panelGoTo"
        Me.panelGoTo.Size = New System.Drawing.Size(181, 204)
        Me.panelGoTo.TabIndex = 344
        '
        'lblGoTo
        '
        Me.lblGoTo.BackColor = System.Drawing.Color.Gold
        Me.lblGoTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGoTo.ForeColor = System.Drawing.Color.Red
        Me.lblGoTo.Location = New System.Drawing.Point(4, 5)
        Me.lblGoTo.Name = "lblGoTo"
        Me.lblGoTo.Size = New System.Drawing.Size(130, 15)
        Me.lblGoTo.TabIndex = 20
        Me.lblGoTo.Text = "GO TO:"
        '
        'LinkLabelStep12
        '
        Me.LinkLabelStep12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelStep12.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelStep12.LinkColor = System.Drawing.Color.Green
        Me.LinkLabelStep12.Location = New System.Drawing.Point(4, 185)
        Me.LinkLabelStep12.Name = "LinkLabelStep12"
        Me.LinkLabelStep12.Size = New System.Drawing.Size(130, 15)
        Me.LinkLabelStep12.TabIndex = 11
        Me.LinkLabelStep12.TabStop = True
        Me.LinkLabelStep12.Tag = "menu_FinalStep"
        Me.LinkLabelStep12.Text = "Step 12 - Narratives"
        Me.LinkLabelStep12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelStep11
        '
        Me.LinkLabelStep11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelStep11.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelStep11.LinkColor = System.Drawing.Color.Green
        Me.LinkLabelStep11.Location = New System.Drawing.Point(4, 170)
        Me.LinkLabelStep11.Name = "LinkLabelStep11"
        Me.LinkLabelStep11.Size = New System.Drawing.Size(130, 15)
        Me.LinkLabelStep11.TabIndex = 10
        Me.LinkLabelStep11.TabStop = True
        Me.LinkLabelStep11.Tag = "menu_TableOfContents"
        Me.LinkLabelStep11.Text = "Step 11 - AAP Contents"
        Me.LinkLabelStep11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelStep10
        '
        Me.LinkLabelStep10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelStep10.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelStep10.LinkColor = System.Drawing.Color.Green
        Me.LinkLabelStep10.Location = New System.Drawing.Point(4, 155)
        Me.LinkLabelStep10.Name = "LinkLabelStep10"
        Me.LinkLabelStep10.Size = New System.Drawing.Size(130, 15)
        Me.LinkLabelStep10.TabIndex = 9
        Me.LinkLabelStep10.TabStop = True
        Me.LinkLabelStep10.Tag = "menu_ActionOrientedProgram"
        Me.LinkLabelStep10.Text = "Step 10 - AOP"
        Me.LinkLabelStep10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelStep9
        '
        Me.LinkLabelStep9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelStep9.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelStep9.LinkColor = System.Drawing.Color.Green
        Me.LinkLabelStep9.Location = New System.Drawing.Point(4, 140)
        Me.LinkLabelStep9.Name = "LinkLabelStep9"
        Me.LinkLabelStep9.Size = New System.Drawing.Size(130, 15)
        Me.LinkLabelStep9.TabIndex = 8
        Me.LinkLabelStep9.TabStop = True
        Me.LinkLabelStep9.Tag = "menu_ImpactAnalysisTermination"
        Me.LinkLabelStep9.Text = "Step 9 - Terminations"
        Me.LinkLabelStep9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelStep8
        '
        Me.LinkLabelStep8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelStep8.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelStep8.LinkColor = System.Drawing.Color.Green
        Me.LinkLabelStep8.Location = New System.Drawing.Point(4, 125)
        Me.LinkLabelStep8.Name = "LinkLabelStep8"
        Me.LinkLabelStep8.Size = New System.Drawing.Size(130, 15)
        Me.LinkLabelStep8.TabIndex = 7
        Me.LinkLabelStep8.TabStop = True
        Me.LinkLabelStep8.Tag = "menu_ImpactAnalysisPromotion"
        Me.LinkLabelStep8.Text = "Step 8 - Promotions"
        Me.LinkLabelStep8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelStep7
        '
        Me.LinkLabelStep7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelStep7.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelStep7.LinkColor = System.Drawing.Color.Green
        Me.LinkLabelStep7.Location = New System.Drawing.Point(4, 110)
        Me.LinkLabelStep7.Name = "LinkLabelStep7"
        Me.LinkLabelStep7.Size = New System.Drawing.Size(130, 15)
        Me.LinkLabelStep7.TabIndex = 6
        Me.LinkLabelStep7.TabStop = True
        Me.LinkLabelStep7.Tag = "menu_ImpactAnalysisHiring"
        Me.LinkLabelStep7.Text = "Step 7 - Hiring"
        Me.LinkLabelStep7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelStep6
        '
        Me.LinkLabelStep6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelStep6.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelStep6.LinkColor = System.Drawing.Color.Green
        Me.LinkLabelStep6.Location = New System.Drawing.Point(4, 95)
        Me.LinkLabelStep6.Name = "LinkLabelStep6"
        Me.LinkLabelStep6.Size = New System.Drawing.Size(130, 15)
        Me.LinkLabelStep6.TabIndex = 5
        Me.LinkLabelStep6.TabStop = True
        Me.LinkLabelStep6.Tag = "menu_PriorYearAnalysis"
        Me.LinkLabelStep6.Text = "Step 6 - PYP"
        Me.LinkLabelStep6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelStep5
        '
        Me.LinkLabelStep5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelStep5.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelStep5.LinkColor = System.Drawing.Color.Green
        Me.LinkLabelStep5.Location = New System.Drawing.Point(4, 80)
        Me.LinkLabelStep5.Name = "LinkLabelStep5"
        Me.LinkLabelStep5.Size = New System.Drawing.Size(130, 15)
        Me.LinkLabelStep5.TabIndex = 4
        Me.LinkLabelStep5.TabStop = True
        Me.LinkLabelStep5.Tag = "menu_AvailabilityAnalysis"
        Me.LinkLabelStep5.Text = "Step 5 - Avail. Analysis"
        Me.LinkLabelStep5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelStep4
        '
        Me.LinkLabelStep4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelStep4.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelStep4.LinkColor = System.Drawing.Color.Green
        Me.LinkLabelStep4.Location = New System.Drawing.Point(4, 65)
        Me.LinkLabelStep4.Name = "LinkLabelStep4"
        Me.LinkLabelStep4.Size = New System.Drawing.Size(130, 15)
        Me.LinkLabelStep4.TabIndex = 3
        Me.LinkLabelStep4.TabStop = True
        Me.LinkLabelStep4.Tag = "menu_CensusDatabase"
        Me.LinkLabelStep4.Text = "Step 4 - Recruit. Areas"
        Me.LinkLabelStep4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelStep3
        '
        Me.LinkLabelStep3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelStep3.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelStep3.LinkColor = System.Drawing.Color.Green
        Me.LinkLabelStep3.Location = New System.Drawing.Point(4, 50)
        Me.LinkLabelStep3.Name = "LinkLabelStep3"
        Me.LinkLabelStep3.Size = New System.Drawing.Size(130, 15)
        Me.LinkLabelStep3.TabIndex = 2
        Me.LinkLabelStep3.TabStop = True
        Me.LinkLabelStep3.Tag = "menu_FeederDatabase"
        Me.LinkLabelStep3.Text = "Step 3 - Job Groups"
        Me.LinkLabelStep3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelStep2
        '
        Me.LinkLabelStep2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelStep2.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelStep2.LinkColor = System.Drawing.Color.Green
        Me.LinkLabelStep2.Location = New System.Drawing.Point(4, 35)
        Me.LinkLabelStep2.Name = "LinkLabelStep2"
        Me.LinkLabelStep2.Size = New System.Drawing.Size(130, 15)
        Me.LinkLabelStep2.TabIndex = 1
        Me.LinkLabelStep2.TabStop = True
        Me.LinkLabelStep2.Tag = "menu_EmployeeDatabase"
        Me.LinkLabelStep2.Text = "Step 2 - Employees"
        Me.LinkLabelStep2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelStep1
        '
        Me.LinkLabelStep1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelStep1.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelStep1.LinkColor = System.Drawing.Color.Green
        Me.LinkLabelStep1.Location = New System.Drawing.Point(4, 20)
        Me.LinkLabelStep1.Name = "LinkLabelStep1"
        Me.LinkLabelStep1.Size = New System.Drawing.Size(130, 15)
        Me.LinkLabelStep1.TabIndex = 0
        Me.LinkLabelStep1.TabStop = True
        Me.LinkLabelStep1.Tag = "menu_PreliminaryData"
        Me.LinkLabelStep1.Text = "Step 1 - Company Info."
        Me.LinkLabelStep1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(815, 25)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(18, 23)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(783, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 32)
        Me.Label3.TabIndex = 338
        Me.Label3.Text = "Pick Feeder Job Group"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.Location = New System.Drawing.Point(224, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 16)
        Me.Label5.TabIndex = 226
        Me.Label5.Text = "Job Group"
        '
        'TextBoxFootnote
        '
        Me.TextBoxFootnote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxFootnote.ForeColor = System.Drawing.Color.Blue
        Me.TextBoxFootnote.Location = New System.Drawing.Point(212, 502)
        Me.TextBoxFootnote.MaxLength = 250
        Me.TextBoxFootnote.Name = "TextBoxFootnote"
        Me.TextBoxFootnote.Size = New System.Drawing.Size(742, 20)
        Me.TextBoxFootnote.TabIndex = 230
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Panel1.Location = New System.Drawing.Point(212, 36)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(661, 422)
        Me.Panel1.TabIndex = 221
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(212, 483)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(428, 16)
        Me.Label1.TabIndex = 229
        Me.Label1.Text = "Type Footnote for Workforce Analysis Report Here (if needed)"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.Location = New System.Drawing.Point(616, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(161, 16)
        Me.Label7.TabIndex = 228
        Me.Label7.Text = "Can Be Promoted From:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.Location = New System.Drawing.Point(392, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(122, 16)
        Me.Label6.TabIndex = 227
        Me.Label6.Text = "Job Group Name"
        '
        'panelBottom
        '
        Me.panelBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelBottom.BackColor = System.Drawing.Color.FromArgb(88, 102, 120)
        Me.panelBottom.Controls.Add(Me.lblLogo)
        Me.panelBottom.Controls.Add(Me.pictureBoxLogo)
        Me.panelBottom.Controls.Add(Me.pictureBoxIcon)
        Me.panelBottom.Location = New System.Drawing.Point(1, 673)
        Me.panelBottom.Name = "panelBottom"
        Me.panelBottom.Size = New System.Drawing.Size(1006, 28)
        Me.panelBottom.TabIndex = 336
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
        Me.pictureBoxLogo.BackgroundImage = My.Resources.logoEEO
        Me.pictureBoxLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pictureBoxLogo.Location = New System.Drawing.Point(866, 5)
        Me.pictureBoxLogo.Name = "pictureBoxLogo"
        Me.pictureBoxLogo.Size = New System.Drawing.Size(129, 17)
        Me.pictureBoxLogo.TabIndex = 1
        Me.pictureBoxLogo.TabStop = False
        '
        'pictureBoxIcon
        '
        Me.pictureBoxIcon.BackgroundImage = My.Resources.ico1
        Me.pictureBoxIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pictureBoxIcon.Location = New System.Drawing.Point(12, 2)
        Me.pictureBoxIcon.Name = "pictureBoxIcon"
        Me.pictureBoxIcon.Size = New System.Drawing.Size(30, 24)
        Me.pictureBoxIcon.TabIndex = 0
        Me.pictureBoxIcon.TabStop = False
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
        Me.PictureBox4.TabIndex = 321
        Me.PictureBox4.TabStop = False
        '
        'panelAction
        '
        Me.panelAction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelAction.BackColor = System.Drawing.SystemColors.Control
        Me.panelAction.BackgroundImage = My.Resources.EEO_r2_c5_s1
        Me.panelAction.Controls.Add(Me.pictureBoxViewReport)
        Me.panelAction.Controls.Add(Me.pictureBoxSave)
        Me.panelAction.Location = New System.Drawing.Point(0, 0)
        Me.panelAction.Name = "panelAction"
        Me.panelAction.Size = New System.Drawing.Size(1008, 40)
        Me.panelAction.TabIndex = 335
        '
        'pictureBoxViewReport
        '
        Me.pictureBoxViewReport.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxViewReport.BackgroundImage = My.Resources.ViewReport1
        Me.pictureBoxViewReport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxViewReport.Location = New System.Drawing.Point(88, 9)
        Me.pictureBoxViewReport.Name = "pictureBoxViewReport"
        Me.pictureBoxViewReport.Size = New System.Drawing.Size(120, 26)
        Me.pictureBoxViewReport.TabIndex = 2
        Me.pictureBoxViewReport.TabStop = False
        '
        'pictureBoxSave
        '
        Me.pictureBoxSave.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxSave.BackgroundImage = My.Resources.Save1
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
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox5.Image = My.Resources.Next_Step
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
        Me.PnlTopInfo.BackgroundImage = My.Resources.EEO_r4_c7_s1
        Me.PnlTopInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlTopInfo.Controls.Add(Me.lblDataBaseName)
        Me.PnlTopInfo.Controls.Add(Me.PictureBox7)
        Me.PnlTopInfo.Controls.Add(Me.lbl_AAPName)
        Me.PnlTopInfo.Location = New System.Drawing.Point(0, 41)
        Me.PnlTopInfo.Name = "PnlTopInfo"
        Me.PnlTopInfo.Size = New System.Drawing.Size(1008, 30)
        Me.PnlTopInfo.TabIndex = 323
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
        Me.lblDataBaseName.Size = New System.Drawing.Size(408, 18)
        Me.lblDataBaseName.TabIndex = 243
        Me.lblDataBaseName.Text = "Internal Feeder Pool – Step 3"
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
        Me.lbl_AAPName.TabIndex = 185
        Me.lbl_AAPName.Text = "<<AAPNAME>>"
        Me.lbl_AAPName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(197, 111, 85)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(731, 643)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(163, 23)
        Me.Button2.TabIndex = 340
        Me.Button2.Text = "Go to Disabled Util. Analysis"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Frm_FeederDatabase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 702)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.pictureJobGrupsAndTheirFeederPools)
        Me.Controls.Add(Me.panelJobGrupsAndTheirFeederPools)
        Me.Controls.Add(Me.pictureBoxInformation)
        Me.Controls.Add(Me.panelBottom)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.panelAction)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PnlTopInfo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 552)
        Me.Name = "Frm_FeederDatabase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EvraZo-FeederDatabase"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CType(Me.pictureBoxInformation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureJobGrupsAndTheirFeederPools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripViewReports.ResumeLayout(False)
        Me.panelJobGrupsAndTheirFeederPools.ResumeLayout(False)
        Me.panelJobGrupsAndTheirFeederPools.PerformLayout()
        Me.panelGoTo.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelBottom.ResumeLayout(False)
        CType(Me.pictureBoxLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelAction.ResumeLayout(False)
        CType(Me.pictureBoxViewReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlTopInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabItem1 As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabItem2 As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabItem3 As DevComponents.DotNetBar.TabItem
    Friend WithEvents BalloonTip1 As DevComponents.DotNetBar.BalloonTip
    Friend WithEvents chk_jobcode As System.Windows.Forms.CheckedListBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbl_AAPName As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PnlTopInfo As System.Windows.Forms.Panel
    Friend WithEvents lblDataBaseName As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxFootnote As System.Windows.Forms.TextBox
    Friend WithEvents panelAction As System.Windows.Forms.Panel
    Friend WithEvents pictureBoxViewReport As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxSave As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStripViewReports As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ViewFeederPoolAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewJobGroupAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewJobGroupKeyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewWorkforceAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewJobGroupListingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panelBottom As System.Windows.Forms.Panel
    Friend WithEvents lblLogo As System.Windows.Forms.Label
    Friend WithEvents pictureBoxLogo As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxIcon As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxInformation As System.Windows.Forms.PictureBox
    Friend WithEvents panelJobGrupsAndTheirFeederPools As System.Windows.Forms.Panel
    Friend WithEvents pictureJobGrupsAndTheirFeederPools As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents panelGoTo As System.Windows.Forms.Panel
    Friend WithEvents LinkLabelStep12 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep11 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep10 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep9 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep8 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep7 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep6 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep5 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblGoTo As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
