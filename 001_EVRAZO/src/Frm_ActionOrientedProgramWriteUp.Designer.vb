<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ActionOrientedProgramWriteUp
    Inherits MDIChild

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
    Friend WithEvents TabItem1 As DevComponents.DotNetBar.TabItem
    Friend WithEvents lbl_AAPName As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_ActionOrientedProgramWriteUp))
        Me.TabItem1 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.B_Tip = New DevComponents.DotNetBar.BalloonTip()
        Me.pnlMain1 = New System.Windows.Forms.Panel()
        Me.barLeftDockSite = New DevComponents.DotNetBar.DockSite()
        Me.barRightDockSite = New DevComponents.DotNetBar.DockSite()
        Me.barTopDockSite = New DevComponents.DotNetBar.DockSite()
        Me.barBottomDockSite = New DevComponents.DotNetBar.DockSite()
        Me.DotNetBarManager1 = New DevComponents.DotNetBar.DotNetBarManager(Me.components)
        Me.panelAction = New System.Windows.Forms.Panel()
        Me.pictureBoxClose = New System.Windows.Forms.PictureBox()
        Me.pictureBoxSave = New System.Windows.Forms.PictureBox()
        Me.PnlTopInfo = New System.Windows.Forms.Panel()
        Me.lblDataBaseName = New System.Windows.Forms.Label()
        Me.lbl_AAPName = New System.Windows.Forms.Label()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.panelAction.SuspendLayout()
        CType(Me.pictureBoxClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxSave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlTopInfo.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabItem1
        '
        Me.TabItem1.CloseButtonBounds = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.TabItem1.Name = "TabItem1"
        Me.TabItem1.Text = "TabItem1"
        '
        'B_Tip
        '
        Me.B_Tip.AutoClose = False
        Me.B_Tip.AutoCloseTimeOut = 300
        Me.B_Tip.InitialDelay = 200
        Me.B_Tip.ShowAlways = True
        Me.B_Tip.ShowCloseButton = False
        '
        'pnlMain1
        '
        Me.pnlMain1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.pnlMain1.AutoScroll = True
        Me.pnlMain1.Location = New System.Drawing.Point(16, 75)
        Me.pnlMain1.Name = "pnlMain1"
        Me.pnlMain1.Size = New System.Drawing.Size(608, 413)
        Me.pnlMain1.TabIndex = 327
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
        Me.barLeftDockSite.Size = New System.Drawing.Size(0, 445)
        Me.barLeftDockSite.TabIndex = 198
        Me.barLeftDockSite.TabStop = False
        '
        'barRightDockSite
        '
        Me.barRightDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.barRightDockSite.BackgroundImageAlpha = CType(255, Byte)
        Me.barRightDockSite.Dock = System.Windows.Forms.DockStyle.Right
        Me.barRightDockSite.DocumentDockContainer = Nothing
        Me.barRightDockSite.Location = New System.Drawing.Point(642, 43)
        Me.barRightDockSite.Name = "barRightDockSite"
        Me.barRightDockSite.NeedsLayout = False
        Me.barRightDockSite.Size = New System.Drawing.Size(0, 445)
        Me.barRightDockSite.TabIndex = 199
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
        Me.barTopDockSite.Size = New System.Drawing.Size(642, 43)
        Me.barTopDockSite.TabIndex = 200
        Me.barTopDockSite.TabStop = False
        Me.barTopDockSite.Visible = False
        '
        'barBottomDockSite
        '
        Me.barBottomDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.barBottomDockSite.BackgroundImageAlpha = CType(255, Byte)
        Me.barBottomDockSite.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barBottomDockSite.DocumentDockContainer = Nothing
        Me.barBottomDockSite.Location = New System.Drawing.Point(0, 488)
        Me.barBottomDockSite.Name = "barBottomDockSite"
        Me.barBottomDockSite.NeedsLayout = False
        Me.barBottomDockSite.Size = New System.Drawing.Size(642, 0)
        Me.barBottomDockSite.TabIndex = 201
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
        Me.DotNetBarManager1.DefinitionName = "Frm_ActionOrientedProgramWriteUp.DotNetBarManager1.xml"
        Me.DotNetBarManager1.LeftDockSite = Me.barLeftDockSite
        Me.DotNetBarManager1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.DotNetBarManager1.ParentForm = Me
        Me.DotNetBarManager1.RightDockSite = Me.barRightDockSite
        Me.DotNetBarManager1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2003
        Me.DotNetBarManager1.ThemeAware = False
        Me.DotNetBarManager1.TopDockSite = Me.barTopDockSite
        Me.DotNetBarManager1.UseGlobalColorScheme = True
        '
        'panelAction
        '
        Me.panelAction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelAction.BackColor = System.Drawing.SystemColors.Control
        Me.panelAction.BackgroundImage = My.Resources.EEO_r2_c5_s1
        Me.panelAction.Controls.Add(Me.pictureBoxClose)
        Me.panelAction.Controls.Add(Me.pictureBoxSave)
        Me.panelAction.Location = New System.Drawing.Point(0, 0)
        Me.panelAction.Name = "panelAction"
        Me.panelAction.Size = New System.Drawing.Size(642, 40)
        Me.panelAction.TabIndex = 349
        '
        'pictureBoxClose
        '
        Me.pictureBoxClose.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxClose.BackgroundImage = My.Resources.Close1
        Me.pictureBoxClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxClose.Location = New System.Drawing.Point(88, 9)
        Me.pictureBoxClose.Name = "pictureBoxClose"
        Me.pictureBoxClose.Size = New System.Drawing.Size(77, 26)
        Me.pictureBoxClose.TabIndex = 2
        Me.pictureBoxClose.TabStop = False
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
        'PnlTopInfo
        '
        Me.PnlTopInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlTopInfo.BackColor = System.Drawing.Color.LightYellow
        Me.PnlTopInfo.BackgroundImage = My.Resources.EEO_r4_c7_s1
        Me.PnlTopInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlTopInfo.Controls.Add(Me.lblDataBaseName)
        Me.PnlTopInfo.Controls.Add(Me.lbl_AAPName)
        Me.PnlTopInfo.Controls.Add(Me.PictureBox7)
        Me.PnlTopInfo.Location = New System.Drawing.Point(0, 41)
        Me.PnlTopInfo.Name = "PnlTopInfo"
        Me.PnlTopInfo.Size = New System.Drawing.Size(642, 30)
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
        Me.lblDataBaseName.Size = New System.Drawing.Size(240, 18)
        Me.lblDataBaseName.TabIndex = 243
        Me.lblDataBaseName.Text = "Action Plan by Department"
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
        Me.lbl_AAPName.TabIndex = 197
        Me.lbl_AAPName.Text = "<<AAPNAME>>"
        Me.lbl_AAPName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox7
        '
        Me.PictureBox7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox7.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(600, 7)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 242
        Me.PictureBox7.TabStop = False
        Me.PictureBox7.Visible = False
        '
        'Frm_ActionOrientedProgramWriteUp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(642, 488)
        Me.Controls.Add(Me.panelAction)
        Me.Controls.Add(Me.pnlMain1)
        Me.Controls.Add(Me.PnlTopInfo)
        Me.Controls.Add(Me.barLeftDockSite)
        Me.Controls.Add(Me.barRightDockSite)
        Me.Controls.Add(Me.barTopDockSite)
        Me.Controls.Add(Me.barBottomDockSite)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Frm_ActionOrientedProgramWriteUp"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "EvraZo - Action Oriented Program Write - Up"
        Me.panelAction.ResumeLayout(False)
        CType(Me.pictureBoxClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxSave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlTopInfo.ResumeLayout(False)
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DotNetBarManager1 As DevComponents.DotNetBar.DotNetBarManager
    Friend WithEvents barLeftDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents barRightDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents barTopDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents barBottomDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents B_Tip As DevComponents.DotNetBar.BalloonTip
    Friend WithEvents PnlTopInfo As System.Windows.Forms.Panel
    Friend WithEvents lblDataBaseName As System.Windows.Forms.Label
    Friend WithEvents panelAction As System.Windows.Forms.Panel
    Friend WithEvents pictureBoxClose As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxSave As System.Windows.Forms.PictureBox
    Friend WithEvents pnlMain1 As System.Windows.Forms.Panel
End Class
