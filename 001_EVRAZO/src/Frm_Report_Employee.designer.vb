<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Report_Employee
    Inherits EVRAZO.MDIChild

    Friend WithEvents CRV_Employee As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents panelAction As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxClose As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxNext As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxPrevious As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxExport As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxPrint As System.Windows.Forms.PictureBox
    Friend WithEvents PnlTopInfo As System.Windows.Forms.Panel
    Friend WithEvents panelBottom As System.Windows.Forms.Panel
    Friend WithEvents lblLogo As System.Windows.Forms.Label
    Friend WithEvents pictureBoxLogo As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxIcon As System.Windows.Forms.PictureBox
    Friend WithEvents lblSelectZoom As System.Windows.Forms.Label
    Friend WithEvents cmbSizes As System.Windows.Forms.ComboBox

    Public Sub New()
        MyBase.New()

        '   This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Sub New(ByVal periodid As Integer)
        MyBase.New()

        period_id = periodid

        '   This call is required by the Windows Form Designer.
        InitializeComponent()


        'Add any initialization after InitializeComponent() call.

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents barLeftDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents barRightDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents barTopDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents barBottomDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents DotNetBarManager1 As DevComponents.DotNetBar.DotNetBarManager

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Report_Employee))
        Me.DotNetBarManager1 = New DevComponents.DotNetBar.DotNetBarManager(Me.components)
        Me.barBottomDockSite = New DevComponents.DotNetBar.DockSite()
        Me.barLeftDockSite = New DevComponents.DotNetBar.DockSite()
        Me.barRightDockSite = New DevComponents.DotNetBar.DockSite()
        Me.barTopDockSite = New DevComponents.DotNetBar.DockSite()
        Me.CRV_Employee = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.panelAction = New System.Windows.Forms.Panel()
        Me.lblSelectZoom = New System.Windows.Forms.Label()
        Me.cmbSizes = New System.Windows.Forms.ComboBox()
        Me.PictureBoxClose = New System.Windows.Forms.PictureBox()
        Me.PictureBoxNext = New System.Windows.Forms.PictureBox()
        Me.pictureBoxPrevious = New System.Windows.Forms.PictureBox()
        Me.pictureBoxExport = New System.Windows.Forms.PictureBox()
        Me.pictureBoxPrint = New System.Windows.Forms.PictureBox()
        Me.PnlTopInfo = New System.Windows.Forms.Panel()
        Me.panelBottom = New System.Windows.Forms.Panel()
        Me.lblLogo = New System.Windows.Forms.Label()
        Me.pictureBoxLogo = New System.Windows.Forms.PictureBox()
        Me.pictureBoxIcon = New System.Windows.Forms.PictureBox()
        Me.panelAction.SuspendLayout()
        CType(Me.PictureBoxClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxNext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxPrevious, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelBottom.SuspendLayout()
        CType(Me.pictureBoxLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.DotNetBarManager1.DefinitionName = "Frm_Report_Employee.DotNetBarManager1.xml"
        Me.DotNetBarManager1.LeftDockSite = Me.barLeftDockSite
        Me.DotNetBarManager1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.DotNetBarManager1.ParentForm = Me
        Me.DotNetBarManager1.RightDockSite = Me.barRightDockSite
        Me.DotNetBarManager1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2003
        Me.DotNetBarManager1.ThemeAware = False
        Me.DotNetBarManager1.TopDockSite = Me.barTopDockSite
        '
        'barBottomDockSite
        '
        Me.barBottomDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.barBottomDockSite.BackgroundImageAlpha = CType(255, Byte)
        Me.barBottomDockSite.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barBottomDockSite.DocumentDockContainer = Nothing
        Me.barBottomDockSite.Location = New System.Drawing.Point(0, 541)
        Me.barBottomDockSite.Name = "barBottomDockSite"
        Me.barBottomDockSite.NeedsLayout = False
        Me.barBottomDockSite.Size = New System.Drawing.Size(832, 0)
        Me.barBottomDockSite.TabIndex = 4
        Me.barBottomDockSite.TabStop = False
        '
        'barLeftDockSite
        '
        Me.barLeftDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.barLeftDockSite.BackgroundImageAlpha = CType(255, Byte)
        Me.barLeftDockSite.Dock = System.Windows.Forms.DockStyle.Left
        Me.barLeftDockSite.DocumentDockContainer = Nothing
        Me.barLeftDockSite.Location = New System.Drawing.Point(0, 26)
        Me.barLeftDockSite.Name = "barLeftDockSite"
        Me.barLeftDockSite.NeedsLayout = False
        Me.barLeftDockSite.Size = New System.Drawing.Size(0, 515)
        Me.barLeftDockSite.TabIndex = 1
        Me.barLeftDockSite.TabStop = False
        '
        'barRightDockSite
        '
        Me.barRightDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.barRightDockSite.BackgroundImageAlpha = CType(255, Byte)
        Me.barRightDockSite.Dock = System.Windows.Forms.DockStyle.Right
        Me.barRightDockSite.DocumentDockContainer = Nothing
        Me.barRightDockSite.Location = New System.Drawing.Point(832, 26)
        Me.barRightDockSite.Name = "barRightDockSite"
        Me.barRightDockSite.NeedsLayout = False
        Me.barRightDockSite.Size = New System.Drawing.Size(0, 515)
        Me.barRightDockSite.TabIndex = 2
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
        Me.barTopDockSite.Size = New System.Drawing.Size(832, 26)
        Me.barTopDockSite.TabIndex = 3
        Me.barTopDockSite.TabStop = False
        '
        'CRV_Employee
        '
        Me.CRV_Employee.ActiveViewIndex = -1
        Me.CRV_Employee.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CRV_Employee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CRV_Employee.DisplayGroupTree = False
        Me.CRV_Employee.DisplayToolbar = False
        Me.CRV_Employee.Location = New System.Drawing.Point(0, 71)
        Me.CRV_Employee.Name = "CRV_Employee"
        Me.CRV_Employee.SelectionFormula = ""
        Me.CRV_Employee.Size = New System.Drawing.Size(832, 442)
        Me.CRV_Employee.TabIndex = 9
        Me.CRV_Employee.ViewTimeSelectionFormula = ""
        '
        'panelAction
        '
        Me.panelAction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelAction.BackColor = System.Drawing.SystemColors.Control
        Me.panelAction.BackgroundImage = Global.EVRAZO.My.Resources.Resources.EEO_r2_c5_s1
        Me.panelAction.Controls.Add(Me.lblSelectZoom)
        Me.panelAction.Controls.Add(Me.cmbSizes)
        Me.panelAction.Controls.Add(Me.PictureBoxClose)
        Me.panelAction.Controls.Add(Me.PictureBoxNext)
        Me.panelAction.Controls.Add(Me.pictureBoxPrevious)
        Me.panelAction.Controls.Add(Me.pictureBoxExport)
        Me.panelAction.Controls.Add(Me.pictureBoxPrint)
        Me.panelAction.Location = New System.Drawing.Point(0, 0)
        Me.panelAction.Name = "panelAction"
        Me.panelAction.Size = New System.Drawing.Size(832, 40)
        Me.panelAction.TabIndex = 348
        '
        'lblSelectZoom
        '
        Me.lblSelectZoom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSelectZoom.AutoSize = True
        Me.lblSelectZoom.BackColor = System.Drawing.Color.Transparent
        Me.lblSelectZoom.ForeColor = System.Drawing.Color.White
        Me.lblSelectZoom.Location = New System.Drawing.Point(653, 16)
        Me.lblSelectZoom.Name = "lblSelectZoom"
        Me.lblSelectZoom.Size = New System.Drawing.Size(54, 13)
        Me.lblSelectZoom.TabIndex = 31
        Me.lblSelectZoom.Text = "Set zoom:"
        '
        'cmbSizes
        '
        Me.cmbSizes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSizes.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(47, Byte), Integer), CType(CType(49, Byte), Integer))
        Me.cmbSizes.ForeColor = System.Drawing.Color.White
        Me.cmbSizes.FormattingEnabled = True
        Me.cmbSizes.Items.AddRange(New Object() {"50%", "100%", "150%", "200%"})
        Me.cmbSizes.Location = New System.Drawing.Point(713, 12)
        Me.cmbSizes.Name = "cmbSizes"
        Me.cmbSizes.Size = New System.Drawing.Size(85, 21)
        Me.cmbSizes.TabIndex = 30
        '
        'PictureBoxClose
        '
        Me.PictureBoxClose.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxClose.BackgroundImage = Global.EVRAZO.My.Resources.Resources.Close_1
        Me.PictureBoxClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBoxClose.Location = New System.Drawing.Point(371, 9)
        Me.PictureBoxClose.Name = "PictureBoxClose"
        Me.PictureBoxClose.Size = New System.Drawing.Size(85, 26)
        Me.PictureBoxClose.TabIndex = 4
        Me.PictureBoxClose.TabStop = False
        '
        'PictureBoxNext
        '
        Me.PictureBoxNext.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxNext.BackgroundImage = Global.EVRAZO.My.Resources.Resources.Next_1
        Me.PictureBoxNext.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBoxNext.Location = New System.Drawing.Point(298, 9)
        Me.PictureBoxNext.Name = "PictureBoxNext"
        Me.PictureBoxNext.Size = New System.Drawing.Size(67, 26)
        Me.PictureBoxNext.TabIndex = 3
        Me.PictureBoxNext.TabStop = False
        '
        'pictureBoxPrevious
        '
        Me.pictureBoxPrevious.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxPrevious.BackgroundImage = Global.EVRAZO.My.Resources.Resources.Previous_1
        Me.pictureBoxPrevious.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxPrevious.Location = New System.Drawing.Point(186, 9)
        Me.pictureBoxPrevious.Name = "pictureBoxPrevious"
        Me.pictureBoxPrevious.Size = New System.Drawing.Size(106, 26)
        Me.pictureBoxPrevious.TabIndex = 2
        Me.pictureBoxPrevious.TabStop = False
        '
        'pictureBoxExport
        '
        Me.pictureBoxExport.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxExport.BackgroundImage = Global.EVRAZO.My.Resources.Resources.Export_1
        Me.pictureBoxExport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxExport.Location = New System.Drawing.Point(88, 9)
        Me.pictureBoxExport.Name = "pictureBoxExport"
        Me.pictureBoxExport.Size = New System.Drawing.Size(92, 26)
        Me.pictureBoxExport.TabIndex = 1
        Me.pictureBoxExport.TabStop = False
        '
        'pictureBoxPrint
        '
        Me.pictureBoxPrint.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxPrint.BackgroundImage = Global.EVRAZO.My.Resources.Resources.Print_1
        Me.pictureBoxPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxPrint.Location = New System.Drawing.Point(12, 9)
        Me.pictureBoxPrint.Name = "pictureBoxPrint"
        Me.pictureBoxPrint.Size = New System.Drawing.Size(70, 26)
        Me.pictureBoxPrint.TabIndex = 0
        Me.pictureBoxPrint.TabStop = False
        '
        'PnlTopInfo
        '
        Me.PnlTopInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlTopInfo.BackColor = System.Drawing.Color.LightYellow
        Me.PnlTopInfo.BackgroundImage = Global.EVRAZO.My.Resources.Resources.EEO_r4_c7_s1
        Me.PnlTopInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlTopInfo.Location = New System.Drawing.Point(0, 41)
        Me.PnlTopInfo.Name = "PnlTopInfo"
        Me.PnlTopInfo.Size = New System.Drawing.Size(832, 30)
        Me.PnlTopInfo.TabIndex = 349
        '
        'panelBottom
        '
        Me.panelBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.panelBottom.Controls.Add(Me.lblLogo)
        Me.panelBottom.Controls.Add(Me.pictureBoxLogo)
        Me.panelBottom.Controls.Add(Me.pictureBoxIcon)
        Me.panelBottom.Location = New System.Drawing.Point(0, 513)
        Me.panelBottom.Name = "panelBottom"
        Me.panelBottom.Size = New System.Drawing.Size(832, 28)
        Me.panelBottom.TabIndex = 350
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
        Me.pictureBoxLogo.BackgroundImage = Global.EVRAZO.My.Resources.Resources.logoEEO
        Me.pictureBoxLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pictureBoxLogo.Location = New System.Drawing.Point(692, 5)
        Me.pictureBoxLogo.Name = "pictureBoxLogo"
        Me.pictureBoxLogo.Size = New System.Drawing.Size(129, 17)
        Me.pictureBoxLogo.TabIndex = 1
        Me.pictureBoxLogo.TabStop = False
        '
        'pictureBoxIcon
        '
        Me.pictureBoxIcon.BackgroundImage = Global.EVRAZO.My.Resources.Resources.ico1
        Me.pictureBoxIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pictureBoxIcon.Location = New System.Drawing.Point(12, 2)
        Me.pictureBoxIcon.Name = "pictureBoxIcon"
        Me.pictureBoxIcon.Size = New System.Drawing.Size(30, 24)
        Me.pictureBoxIcon.TabIndex = 0
        Me.pictureBoxIcon.TabStop = False
        '
        'Frm_Report_Employee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(832, 541)
        Me.Controls.Add(Me.panelBottom)
        Me.Controls.Add(Me.PnlTopInfo)
        Me.Controls.Add(Me.panelAction)
        Me.Controls.Add(Me.CRV_Employee)
        Me.Controls.Add(Me.barLeftDockSite)
        Me.Controls.Add(Me.barRightDockSite)
        Me.Controls.Add(Me.barTopDockSite)
        Me.Controls.Add(Me.barBottomDockSite)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_Report_Employee"
        Me.Text = "Report - Employee Database"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.panelAction.ResumeLayout(False)
        Me.panelAction.PerformLayout()
        CType(Me.PictureBoxClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxNext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxPrevious, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxPrint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelBottom.ResumeLayout(False)
        CType(Me.pictureBoxLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
