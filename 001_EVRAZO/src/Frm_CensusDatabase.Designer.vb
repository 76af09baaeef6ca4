<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_CensusDatabase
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_CensusDatabase))
        Me.TabItem1 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabItem2 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabItem3 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabItem4 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.BalloonTip1 = New DevComponents.DotNetBar.BalloonTip()
        Me.txt_Censource = New System.Windows.Forms.TextBox()
        Me.pictureJobGrupsAndTheirFeederPools = New System.Windows.Forms.PictureBox()
        Me.pictureBoxInformation = New System.Windows.Forms.PictureBox()
        Me.Pic_Help1 = New System.Windows.Forms.PictureBox()
        Me.TabItem6 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabItem7 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabItem5 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.panelCensusOfPopulation = New System.Windows.Forms.Panel()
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
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.panelBottom = New System.Windows.Forms.Panel()
        Me.lblLogo = New System.Windows.Forms.Label()
        Me.pictureBoxLogo = New System.Windows.Forms.PictureBox()
        Me.pictureBoxIcon = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.panelAction = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pictureBoxViewReport = New System.Windows.Forms.PictureBox()
        Me.pictureBoxImport = New System.Windows.Forms.PictureBox()
        Me.pictureBoxSave = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PnlTopInfo = New System.Windows.Forms.Panel()
        Me.lblDataBaseName = New System.Windows.Forms.Label()
        Me.lbl_AAPName = New System.Windows.Forms.Label()
        CType(Me.pictureJobGrupsAndTheirFeederPools, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_Help1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelCensusOfPopulation.SuspendLayout()
        Me.panelGoTo.SuspendLayout()
        Me.panelBottom.SuspendLayout()
        CType(Me.pictureBoxLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelAction.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxViewReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlTopInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabItem1
        '
        Me.TabItem1.CloseButtonBounds = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.TabItem1.Name = "TabItem1"
        Me.TabItem1.Text = "TabItem1"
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
        Me.TabItem3.Text = "TabItem1"
        '
        'TabItem4
        '
        Me.TabItem4.CloseButtonBounds = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.TabItem4.Name = "TabItem4"
        Me.TabItem4.Text = "TabItem1"
        '
        'BalloonTip1
        '
        Me.BalloonTip1.AutoClose = False
        Me.BalloonTip1.AutoCloseTimeOut = 300
        Me.BalloonTip1.InitialDelay = 0
        Me.BalloonTip1.ShowAlways = True
        Me.BalloonTip1.ShowCloseButton = False
        '
        'txt_Censource
        '
        Me.txt_Censource.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txt_Censource.BackColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.BalloonTip1.SetBalloonCaption(Me.txt_Censource, "External Source.")
        Me.BalloonTip1.SetBalloonText(Me.txt_Censource, "Click here to enter your external data source")
        Me.txt_Censource.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_Censource.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_Censource.ForeColor = System.Drawing.Color.White
        Me.txt_Censource.Location = New System.Drawing.Point(300, 8)
        Me.txt_Censource.MaxLength = 200
        Me.txt_Censource.Name = "txt_Censource"
        Me.txt_Censource.Size = New System.Drawing.Size(560, 11)
        Me.txt_Censource.TabIndex = 234
        Me.txt_Censource.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pictureJobGrupsAndTheirFeederPools
        '
        Me.pictureJobGrupsAndTheirFeederPools.BackColor = System.Drawing.Color.Transparent
        Me.pictureJobGrupsAndTheirFeederPools.BackgroundImage = My.Resources.Resources.btn_COP1
        Me.pictureJobGrupsAndTheirFeederPools.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BalloonTip1.SetBalloonCaption(Me.pictureJobGrupsAndTheirFeederPools, "  External Recruitment Database")
        Me.BalloonTip1.SetBalloonText(Me.pictureJobGrupsAndTheirFeederPools, resources.GetString("pictureJobGrupsAndTheirFeederPools.BalloonText"))
        Me.pictureJobGrupsAndTheirFeederPools.Location = New System.Drawing.Point(12, 105)
        Me.pictureJobGrupsAndTheirFeederPools.Name = "pictureJobGrupsAndTheirFeederPools"
        Me.pictureJobGrupsAndTheirFeederPools.Size = New System.Drawing.Size(166, 36)
        Me.pictureJobGrupsAndTheirFeederPools.TabIndex = 340
        Me.pictureJobGrupsAndTheirFeederPools.TabStop = False
        '
        'pictureBoxInformation
        '
        Me.pictureBoxInformation.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BalloonTip1.SetBalloonCaption(Me.pictureBoxInformation, "  External Recruitment Database")
        Me.BalloonTip1.SetBalloonText(Me.pictureBoxInformation, resources.GetString("pictureBoxInformation.BalloonText"))
        Me.pictureBoxInformation.Image = CType(resources.GetObject("pictureBoxInformation.Image"), System.Drawing.Image)
        Me.pictureBoxInformation.Location = New System.Drawing.Point(497, 635)
        Me.pictureBoxInformation.Name = "pictureBoxInformation"
        Me.pictureBoxInformation.Size = New System.Drawing.Size(30, 36)
        Me.pictureBoxInformation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictureBoxInformation.TabIndex = 337
        Me.pictureBoxInformation.TabStop = False
        '
        'Pic_Help1
        '
        Me.Pic_Help1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.BalloonTip1.SetBalloonCaption(Me.Pic_Help1, "  Census Database")
        Me.BalloonTip1.SetBalloonText(Me.Pic_Help1, resources.GetString("Pic_Help1.BalloonText"))
        Me.Pic_Help1.Image = CType(resources.GetObject("Pic_Help1.Image"), System.Drawing.Image)
        Me.Pic_Help1.Location = New System.Drawing.Point(960, 7)
        Me.Pic_Help1.Name = "Pic_Help1"
        Me.Pic_Help1.Size = New System.Drawing.Size(16, 16)
        Me.Pic_Help1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic_Help1.TabIndex = 244
        Me.Pic_Help1.TabStop = False
        Me.Pic_Help1.Visible = False
        '
        'TabItem6
        '
        Me.TabItem6.CloseButtonBounds = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.TabItem6.Name = "TabItem6"
        Me.TabItem6.Text = "TabItem1"
        '
        'TabItem7
        '
        Me.TabItem7.CloseButtonBounds = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.TabItem7.Name = "TabItem7"
        Me.TabItem7.Text = "TabItem1"
        '
        'TabItem5
        '
        Me.TabItem5.CloseButtonBounds = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.TabItem5.Name = "TabItem5"
        Me.TabItem5.Text = "TabItem1"
        '
        'panelCensusOfPopulation
        '
        Me.panelCensusOfPopulation.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.panelCensusOfPopulation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelCensusOfPopulation.Controls.Add(Me.panelGoTo)
        Me.panelCensusOfPopulation.Controls.Add(Me.pnlMain)
        Me.panelCensusOfPopulation.Controls.Add(Me.Label1)
        Me.panelCensusOfPopulation.Controls.Add(Me.Label3)
        Me.panelCensusOfPopulation.Location = New System.Drawing.Point(19, 90)
        Me.panelCensusOfPopulation.Name = "panelCensusOfPopulation"
        Me.panelCensusOfPopulation.Size = New System.Drawing.Size(972, 541)
        Me.panelCensusOfPopulation.TabIndex = 338
        '
        'panelGoTo
        '
        Me.panelGoTo.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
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
        Me.panelGoTo.TabIndex = 343
        '
        'lblGoTo
        '
        Me.lblGoTo.BackColor = System.Drawing.Color.Gold
        Me.lblGoTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGoTo.ForeColor = System.Drawing.Color.Red
        Me.lblGoTo.Location = New System.Drawing.Point(4, 5)
        Me.lblGoTo.Name = "lblGoTo"
        Me.lblGoTo.Size = New System.Drawing.Size(130, 15)
        Me.lblGoTo.TabIndex = 19
        Me.lblGoTo.Text = "GO TO:"
        '
        'LinkLabelStep12
        '
        Me.LinkLabelStep12.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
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
        Me.LinkLabelStep11.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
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
        Me.LinkLabelStep10.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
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
        Me.LinkLabelStep9.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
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
        Me.LinkLabelStep8.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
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
        Me.LinkLabelStep7.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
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
        Me.LinkLabelStep6.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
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
        Me.LinkLabelStep5.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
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
        Me.LinkLabelStep4.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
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
        Me.LinkLabelStep3.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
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
        Me.LinkLabelStep2.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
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
        Me.LinkLabelStep1.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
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
        'pnlMain
        '
        Me.pnlMain.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
        Me.pnlMain.AutoScroll = True
        Me.pnlMain.Location = New System.Drawing.Point(184, 17)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(784, 519)
        Me.pnlMain.TabIndex = 326
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label1.ForeColor = System.Drawing.Color.LightSlateGray
        Me.Label1.Location = New System.Drawing.Point(3, 129)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(174, 198)
        Me.Label1.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.LightSlateGray
        Me.Label3.Location = New System.Drawing.Point(210, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(288, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "*Note: All values are in percentage"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panelBottom
        '
        Me.panelBottom.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.panelBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.panelBottom.Controls.Add(Me.lblLogo)
        Me.panelBottom.Controls.Add(Me.txt_Censource)
        Me.panelBottom.Controls.Add(Me.pictureBoxLogo)
        Me.panelBottom.Controls.Add(Me.pictureBoxIcon)
        Me.panelBottom.Location = New System.Drawing.Point(1, 673)
        Me.panelBottom.Name = "panelBottom"
        Me.panelBottom.Size = New System.Drawing.Size(1006, 28)
        Me.panelBottom.TabIndex = 336
        '
        'lblLogo
        '
        Me.lblLogo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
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
        Me.pictureBoxLogo.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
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
        'PictureBox5
        '
        Me.PictureBox5.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox5.Image = My.Resources.Resources.previous
        Me.PictureBox5.Location = New System.Drawing.Point(20, 643)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(96, 24)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox5.TabIndex = 321
        Me.PictureBox5.TabStop = False
        '
        'panelAction
        '
        Me.panelAction.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.panelAction.BackColor = System.Drawing.SystemColors.Control
        Me.panelAction.BackgroundImage = My.Resources.Resources.EEO_r2_c5_s1
        Me.panelAction.Controls.Add(Me.PictureBox1)
        Me.panelAction.Controls.Add(Me.pictureBoxViewReport)
        Me.panelAction.Controls.Add(Me.pictureBoxImport)
        Me.panelAction.Controls.Add(Me.pictureBoxSave)
        Me.panelAction.Location = New System.Drawing.Point(0, 0)
        Me.panelAction.Name = "panelAction"
        Me.panelAction.Size = New System.Drawing.Size(1008, 40)
        Me.panelAction.TabIndex = 335
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Location = New System.Drawing.Point(314, 9)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(175, 26)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'pictureBoxViewReport
        '
        Me.pictureBoxViewReport.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxViewReport.BackgroundImage = My.Resources.Resources.ViewReport1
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
        Me.pictureBoxImport.BackgroundImage = My.Resources.Resources.Import1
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
        'PictureBox6
        '
        Me.PictureBox6.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.PictureBox6.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox6.Image = My.Resources.Resources.Next_Step
        Me.PictureBox6.Location = New System.Drawing.Point(900, 643)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(96, 24)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox6.TabIndex = 320
        Me.PictureBox6.TabStop = False
        '
        'PnlTopInfo
        '
        Me.PnlTopInfo.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.PnlTopInfo.BackColor = System.Drawing.Color.LightYellow
        Me.PnlTopInfo.BackgroundImage = My.Resources.Resources.EEO_r4_c7_s1
        Me.PnlTopInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlTopInfo.Controls.Add(Me.Pic_Help1)
        Me.PnlTopInfo.Controls.Add(Me.lblDataBaseName)
        Me.PnlTopInfo.Controls.Add(Me.lbl_AAPName)
        Me.PnlTopInfo.Location = New System.Drawing.Point(0, 41)
        Me.PnlTopInfo.Name = "PnlTopInfo"
        Me.PnlTopInfo.Size = New System.Drawing.Size(1008, 30)
        Me.PnlTopInfo.TabIndex = 324
        '
        'lblDataBaseName
        '
        Me.lblDataBaseName.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.lblDataBaseName.BackColor = System.Drawing.Color.Transparent
        Me.lblDataBaseName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblDataBaseName.ForeColor = System.Drawing.Color.White
        Me.lblDataBaseName.Location = New System.Drawing.Point(308, 5)
        Me.lblDataBaseName.Name = "lblDataBaseName"
        Me.lblDataBaseName.Size = New System.Drawing.Size(416, 18)
        Me.lblDataBaseName.TabIndex = 243
        Me.lblDataBaseName.Text = "External Recruitment Database – Step 4"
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
        Me.lbl_AAPName.TabIndex = 187
        Me.lbl_AAPName.Text = "<<AAPNAME>>"
        Me.lbl_AAPName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Frm_CensusDatabase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 702)
        Me.Controls.Add(Me.pictureJobGrupsAndTheirFeederPools)
        Me.Controls.Add(Me.panelCensusOfPopulation)
        Me.Controls.Add(Me.pictureBoxInformation)
        Me.Controls.Add(Me.panelBottom)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.panelAction)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.PnlTopInfo)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 552)
        Me.Name = "Frm_CensusDatabase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Census Database"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CType(Me.pictureJobGrupsAndTheirFeederPools, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxInformation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_Help1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelCensusOfPopulation.ResumeLayout(False)
        Me.panelGoTo.ResumeLayout(False)
        Me.panelBottom.ResumeLayout(False)
        Me.panelBottom.PerformLayout()
        CType(Me.pictureBoxLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelAction.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxViewReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlTopInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabItem2 As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabItem1 As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabItem3 As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabItem4 As DevComponents.DotNetBar.TabItem
    Friend WithEvents BalloonTip1 As DevComponents.DotNetBar.BalloonTip
    Friend WithEvents TabItem6 As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabItem7 As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabItem5 As DevComponents.DotNetBar.TabItem
    Friend WithEvents Pic_Help As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_AAPName As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PnlTopInfo As System.Windows.Forms.Panel
    Friend WithEvents lblDataBaseName As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents txt_Censource As System.Windows.Forms.TextBox
    Friend WithEvents Pic_Help1 As System.Windows.Forms.PictureBox
    Friend WithEvents panelAction As System.Windows.Forms.Panel
    Friend WithEvents pictureBoxViewReport As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxImport As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxSave As System.Windows.Forms.PictureBox
    Friend WithEvents panelBottom As System.Windows.Forms.Panel
    Friend WithEvents lblLogo As System.Windows.Forms.Label
    Friend WithEvents pictureBoxLogo As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxIcon As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents panelCensusOfPopulation As System.Windows.Forms.Panel
    Friend WithEvents pictureJobGrupsAndTheirFeederPools As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents panelGoTo As Panel
    Friend WithEvents LinkLabelStep12 As LinkLabel
    Friend WithEvents LinkLabelStep11 As LinkLabel
    Friend WithEvents LinkLabelStep10 As LinkLabel
    Friend WithEvents LinkLabelStep9 As LinkLabel
    Friend WithEvents LinkLabelStep8 As LinkLabel
    Friend WithEvents LinkLabelStep7 As LinkLabel
    Friend WithEvents LinkLabelStep6 As LinkLabel
    Friend WithEvents LinkLabelStep5 As LinkLabel
    Friend WithEvents LinkLabelStep4 As LinkLabel
    Friend WithEvents LinkLabelStep3 As LinkLabel
    Friend WithEvents LinkLabelStep2 As LinkLabel
    Friend WithEvents LinkLabelStep1 As LinkLabel
    Friend WithEvents lblGoTo As Label
    Friend WithEvents pictureBoxInformation As PictureBox
End Class
