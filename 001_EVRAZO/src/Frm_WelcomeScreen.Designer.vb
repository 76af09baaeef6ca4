<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_WelcomeScreen
    Inherits EVRAZO.MDIChild

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_WelcomeScreen))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LinkLabelEEOPriviRel = New System.Windows.Forms.LinkLabel()
        Me.lblAboutAPP = New System.Windows.Forms.Label()
        Me.lblPrint = New System.Windows.Forms.Label()
        Me.lblPrintHelp = New System.Windows.Forms.Label()
        Me.lblHelp = New System.Windows.Forms.Label()
        Me.lblOpenAPP = New System.Windows.Forms.Label()
        Me.lblNewAPP = New System.Windows.Forms.Label()
        Me.pictureBoxAboutAPP = New System.Windows.Forms.PictureBox()
        Me.pictureBoxInformation = New System.Windows.Forms.PictureBox()
        Me.pictureBoxPrint = New System.Windows.Forms.PictureBox()
        Me.pictureBoxHelp = New System.Windows.Forms.PictureBox()
        Me.panelBottom = New System.Windows.Forms.Panel()
        Me.lblLogo = New System.Windows.Forms.Label()
        Me.pictureBoxLogo = New System.Windows.Forms.PictureBox()
        Me.pictureBoxIcon = New System.Windows.Forms.PictureBox()
        Me.pictureBoxOpenAPP = New System.Windows.Forms.PictureBox()
        Me.pictureBoxNewAPP = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblWelcome = New System.Windows.Forms.Label()
        Me.panelAction = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxAboutAPP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelBottom.SuspendLayout()
        CType(Me.pictureBoxLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxOpenAPP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxNewAPP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.ty
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(299, 79)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(679, 52)
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'LinkLabelEEOPriviRel
        '
        Me.LinkLabelEEOPriviRel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelEEOPriviRel.AutoSize = True
        Me.LinkLabelEEOPriviRel.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelEEOPriviRel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelEEOPriviRel.LinkColor = System.Drawing.Color.FromArgb(CType(CType(117, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.LinkLabelEEOPriviRel.Location = New System.Drawing.Point(760, 640)
        Me.LinkLabelEEOPriviRel.Name = "LinkLabelEEOPriviRel"
        Me.LinkLabelEEOPriviRel.Size = New System.Drawing.Size(229, 20)
        Me.LinkLabelEEOPriviRel.TabIndex = 15
        Me.LinkLabelEEOPriviRel.TabStop = True
        Me.LinkLabelEEOPriviRel.Text = "www.aap-vendor.example"
        '
        'lblAboutAPP
        '
        Me.lblAboutAPP.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblAboutAPP.BackColor = System.Drawing.Color.Transparent
        Me.lblAboutAPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAboutAPP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(99, Byte), Integer))
        Me.lblAboutAPP.Location = New System.Drawing.Point(156, 590)
        Me.lblAboutAPP.Name = "lblAboutAPP"
        Me.lblAboutAPP.Size = New System.Drawing.Size(234, 33)
        Me.lblAboutAPP.TabIndex = 10
        Me.lblAboutAPP.Text = "About EvraZo"
        Me.lblAboutAPP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPrint
        '
        Me.lblPrint.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPrint.BackColor = System.Drawing.Color.Transparent
        Me.lblPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(99, Byte), Integer))
        Me.lblPrint.Location = New System.Drawing.Point(156, 350)
        Me.lblPrint.Name = "lblPrint"
        Me.lblPrint.Size = New System.Drawing.Size(137, 32)
        Me.lblPrint.TabIndex = 9
        Me.lblPrint.Text = "Print"
        Me.lblPrint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPrintHelp
        '
        Me.lblPrintHelp.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblPrintHelp.AutoSize = True
        Me.lblPrintHelp.BackColor = System.Drawing.Color.Transparent
        Me.lblPrintHelp.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrintHelp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(108, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.lblPrintHelp.Location = New System.Drawing.Point(363, 316)
        Me.lblPrintHelp.Name = "lblPrintHelp"
        Me.lblPrintHelp.Size = New System.Drawing.Size(598, 32)
        Me.lblPrintHelp.TabIndex = 13
        Me.lblPrintHelp.Text = "The easiest way to develop a fully compliant"
        '
        'lblHelp
        '
        Me.lblHelp.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblHelp.BackColor = System.Drawing.Color.Transparent
        Me.lblHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(99, Byte), Integer))
        Me.lblHelp.Location = New System.Drawing.Point(156, 464)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(137, 37)
        Me.lblHelp.TabIndex = 8
        Me.lblHelp.Text = "Help"
        Me.lblHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOpenAPP
        '
        Me.lblOpenAPP.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblOpenAPP.BackColor = System.Drawing.Color.Transparent
        Me.lblOpenAPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOpenAPP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(99, Byte), Integer))
        Me.lblOpenAPP.Location = New System.Drawing.Point(156, 226)
        Me.lblOpenAPP.Name = "lblOpenAPP"
        Me.lblOpenAPP.Size = New System.Drawing.Size(234, 33)
        Me.lblOpenAPP.TabIndex = 7
        Me.lblOpenAPP.Text = "Open Existing AAP"
        Me.lblOpenAPP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNewAPP
        '
        Me.lblNewAPP.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblNewAPP.BackColor = System.Drawing.Color.Transparent
        Me.lblNewAPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewAPP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(99, Byte), Integer))
        Me.lblNewAPP.Location = New System.Drawing.Point(156, 118)
        Me.lblNewAPP.Name = "lblNewAPP"
        Me.lblNewAPP.Size = New System.Drawing.Size(150, 30)
        Me.lblNewAPP.TabIndex = 6
        Me.lblNewAPP.Text = "Create AAP"
        Me.lblNewAPP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pictureBoxAboutAPP
        '
        Me.pictureBoxAboutAPP.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.pictureBoxAboutAPP.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxAboutAPP.BackgroundImage = My.Resources.Resources.Welcome_About
        Me.pictureBoxAboutAPP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pictureBoxAboutAPP.Location = New System.Drawing.Point(40, 550)
        Me.pictureBoxAboutAPP.Name = "pictureBoxAboutAPP"
        Me.pictureBoxAboutAPP.Size = New System.Drawing.Size(100, 100)
        Me.pictureBoxAboutAPP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictureBoxAboutAPP.TabIndex = 4
        Me.pictureBoxAboutAPP.TabStop = False
        '
        'pictureBoxInformation
        '
        Me.pictureBoxInformation.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.pictureBoxInformation.Image = My.Resources.Resources.EEO_r10_c12_s1
        Me.pictureBoxInformation.Location = New System.Drawing.Point(497, 635)
        Me.pictureBoxInformation.Name = "pictureBoxInformation"
        Me.pictureBoxInformation.Size = New System.Drawing.Size(30, 36)
        Me.pictureBoxInformation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictureBoxInformation.TabIndex = 6
        Me.pictureBoxInformation.TabStop = False
        '
        'pictureBoxPrint
        '
        Me.pictureBoxPrint.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.pictureBoxPrint.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxPrint.BackgroundImage = My.Resources.Resources.Welcome_Print
        Me.pictureBoxPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pictureBoxPrint.Location = New System.Drawing.Point(40, 316)
        Me.pictureBoxPrint.Name = "pictureBoxPrint"
        Me.pictureBoxPrint.Size = New System.Drawing.Size(100, 100)
        Me.pictureBoxPrint.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictureBoxPrint.TabIndex = 3
        Me.pictureBoxPrint.TabStop = False
        '
        'pictureBoxHelp
        '
        Me.pictureBoxHelp.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.pictureBoxHelp.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxHelp.BackgroundImage = My.Resources.Resources.Welcome_Help
        Me.pictureBoxHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pictureBoxHelp.Location = New System.Drawing.Point(40, 432)
        Me.pictureBoxHelp.Name = "pictureBoxHelp"
        Me.pictureBoxHelp.Size = New System.Drawing.Size(100, 100)
        Me.pictureBoxHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictureBoxHelp.TabIndex = 2
        Me.pictureBoxHelp.TabStop = False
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
        Me.panelBottom.TabIndex = 3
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
        'pictureBoxOpenAPP
        '
        Me.pictureBoxOpenAPP.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.pictureBoxOpenAPP.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxOpenAPP.BackgroundImage = My.Resources.Resources.Welcome_Open
        Me.pictureBoxOpenAPP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pictureBoxOpenAPP.Location = New System.Drawing.Point(40, 195)
        Me.pictureBoxOpenAPP.Name = "pictureBoxOpenAPP"
        Me.pictureBoxOpenAPP.Size = New System.Drawing.Size(100, 100)
        Me.pictureBoxOpenAPP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictureBoxOpenAPP.TabIndex = 1
        Me.pictureBoxOpenAPP.TabStop = False
        '
        'pictureBoxNewAPP
        '
        Me.pictureBoxNewAPP.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.pictureBoxNewAPP.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxNewAPP.BackgroundImage = My.Resources.Resources.Welcome_New
        Me.pictureBoxNewAPP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pictureBoxNewAPP.Location = New System.Drawing.Point(40, 79)
        Me.pictureBoxNewAPP.Name = "pictureBoxNewAPP"
        Me.pictureBoxNewAPP.Size = New System.Drawing.Size(100, 100)
        Me.pictureBoxNewAPP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictureBoxNewAPP.TabIndex = 0
        Me.pictureBoxNewAPP.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.BackgroundImage = My.Resources.Resources.EEO_r4_c7_s1
        Me.Panel2.Controls.Add(Me.lblWelcome)
        Me.Panel2.Location = New System.Drawing.Point(0, 41)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1008, 25)
        Me.Panel2.TabIndex = 2
        '
        'lblWelcome
        '
        Me.lblWelcome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWelcome.BackColor = System.Drawing.Color.Transparent
        Me.lblWelcome.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblWelcome.ForeColor = System.Drawing.SystemColors.Control
        Me.lblWelcome.Location = New System.Drawing.Point(3, 2)
        Me.lblWelcome.Name = "lblWelcome"
        Me.lblWelcome.Size = New System.Drawing.Size(1005, 21)
        Me.lblWelcome.TabIndex = 0
        Me.lblWelcome.Text = "Welcome to EvraZo"
        Me.lblWelcome.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panelAction
        '
        Me.panelAction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelAction.BackColor = System.Drawing.SystemColors.Control
        Me.panelAction.BackgroundImage = My.Resources.Resources.EEO_r2_c5_s1
        Me.panelAction.Location = New System.Drawing.Point(0, 0)
        Me.panelAction.Name = "panelAction"
        Me.panelAction.Size = New System.Drawing.Size(1006, 40)
        Me.panelAction.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(108, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(514, 350)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(317, 32)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Affirmative Action Plan"
        '
        'Frm_WelcomeScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.Background1
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1008, 702)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LinkLabelEEOPriviRel)
        Me.Controls.Add(Me.lblAboutAPP)
        Me.Controls.Add(Me.lblPrint)
        Me.Controls.Add(Me.lblPrintHelp)
        Me.Controls.Add(Me.lblHelp)
        Me.Controls.Add(Me.lblOpenAPP)
        Me.Controls.Add(Me.lblNewAPP)
        Me.Controls.Add(Me.pictureBoxAboutAPP)
        Me.Controls.Add(Me.pictureBoxInformation)
        Me.Controls.Add(Me.pictureBoxPrint)
        Me.Controls.Add(Me.pictureBoxHelp)
        Me.Controls.Add(Me.panelBottom)
        Me.Controls.Add(Me.pictureBoxOpenAPP)
        Me.Controls.Add(Me.pictureBoxNewAPP)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.panelAction)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1024, 740)
        Me.Name = "Frm_WelcomeScreen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Welcome Screen"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxAboutAPP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxInformation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxPrint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelBottom.ResumeLayout(False)
        CType(Me.pictureBoxLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxOpenAPP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxNewAPP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub

    Friend WithEvents panelAction As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblWelcome As System.Windows.Forms.Label
    Friend WithEvents panelBottom As System.Windows.Forms.Panel
    Friend WithEvents pictureBoxInformation As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxAboutAPP As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxPrint As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxHelp As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxOpenAPP As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxNewAPP As System.Windows.Forms.PictureBox
    Friend WithEvents lblAboutAPP As System.Windows.Forms.Label
    Friend WithEvents lblPrint As System.Windows.Forms.Label
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents lblOpenAPP As System.Windows.Forms.Label
    Friend WithEvents lblNewAPP As System.Windows.Forms.Label
    Friend WithEvents pictureBoxIcon As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblLogo As System.Windows.Forms.Label
    Friend WithEvents lblPrintHelp As System.Windows.Forms.Label
    Friend WithEvents LinkLabelEEOPriviRel As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
