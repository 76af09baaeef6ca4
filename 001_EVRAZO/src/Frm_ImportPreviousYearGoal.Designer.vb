<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ImportPreviousYearGoal
    Inherits MDIChild

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents BalloonTip1 As DevComponents.DotNetBar.BalloonTip
    Friend WithEvents TabItem1 As DevComponents.DotNetBar.TabItem
    Friend WithEvents lst_PrevAAP As LBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents pictureBoxClose As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxBrowse As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxNext As System.Windows.Forms.PictureBox
    Friend WithEvents lblMessege As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_ImportPreviousYearGoal))
        Me.BalloonTip1 = New DevComponents.DotNetBar.BalloonTip()
        Me.lst_PrevAAP = New LBox()
        Me.TabItem1 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.lblMessege = New System.Windows.Forms.Label()
        Me.pictureBoxNext = New System.Windows.Forms.PictureBox()
        Me.pictureBoxBrowse = New System.Windows.Forms.PictureBox()
        Me.pictureBoxClose = New System.Windows.Forms.PictureBox()
        CType(Me.pictureBoxNext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxBrowse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxClose, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'lst_PrevAAP
        '
        Me.lst_PrevAAP.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BalloonTip1.SetBalloonCaption(Me.lst_PrevAAP, "Importing from a previous AAP.")
        Me.BalloonTip1.SetBalloonText(Me.lst_PrevAAP, " Select the AAP from the list, then click next.")
        Me.lst_PrevAAP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lst_PrevAAP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lst_PrevAAP.Location = New System.Drawing.Point(30, 56)
        Me.lst_PrevAAP.Name = "lst_PrevAAP"
        Me.lst_PrevAAP.ScrollAlwaysVisible = True
        Me.lst_PrevAAP.Size = New System.Drawing.Size(380, 145)
        Me.lst_PrevAAP.TabIndex = 5
        '
        'TabItem1
        '
        Me.TabItem1.CloseButtonBounds = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.TabItem1.Name = "TabItem1"
        Me.TabItem1.Text = "Open an existing AAP to open or Browse to find"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "EVRAZO FILES|*.aap"
        Me.OpenFileDialog1.InitialDirectory = "C:\Users\jdoe\Documents\EVRAZO"
        '
        'lblMessege
        '
        Me.lblMessege.BackColor = System.Drawing.Color.Transparent
        Me.lblMessege.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblMessege.ForeColor = System.Drawing.Color.DarkRed
        Me.lblMessege.Location = New System.Drawing.Point(20, 20)
        Me.lblMessege.Name = "lblMessege"
        Me.lblMessege.Size = New System.Drawing.Size(402, 32)
        Me.lblMessege.TabIndex = 7
        Me.lblMessege.Text = "Please select the AAP file from the list below, then click Next. Or, browse to se" &
    "arch for more files."
        '
        'pictureBoxNext
        '
        Me.pictureBoxNext.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxNext.Enabled = False
        Me.pictureBoxNext.Image = My.Resources.Resources.next1
        Me.pictureBoxNext.Location = New System.Drawing.Point(30, 213)
        Me.pictureBoxNext.Name = "pictureBoxNext"
        Me.pictureBoxNext.Size = New System.Drawing.Size(96, 24)
        Me.pictureBoxNext.TabIndex = 329
        Me.pictureBoxNext.TabStop = False
        '
        'pictureBoxBrowse
        '
        Me.pictureBoxBrowse.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxBrowse.Image = My.Resources.Resources.browse
        Me.pictureBoxBrowse.Location = New System.Drawing.Point(168, 213)
        Me.pictureBoxBrowse.Name = "pictureBoxBrowse"
        Me.pictureBoxBrowse.Size = New System.Drawing.Size(96, 24)
        Me.pictureBoxBrowse.TabIndex = 328
        Me.pictureBoxBrowse.TabStop = False
        '
        'pictureBoxClose
        '
        Me.pictureBoxClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxClose.Image = My.Resources.Resources.close
        Me.pictureBoxClose.Location = New System.Drawing.Point(314, 213)
        Me.pictureBoxClose.Name = "pictureBoxClose"
        Me.pictureBoxClose.Size = New System.Drawing.Size(96, 24)
        Me.pictureBoxClose.TabIndex = 327
        Me.pictureBoxClose.TabStop = False
        '
        'Frm_ImportPreviousYearGoal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(428, 252)
        Me.Controls.Add(Me.pictureBoxNext)
        Me.Controls.Add(Me.pictureBoxBrowse)
        Me.Controls.Add(Me.pictureBoxClose)
        Me.Controls.Add(Me.lblMessege)
        Me.Controls.Add(Me.lst_PrevAAP)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(444, 290)
        Me.MinimumSize = New System.Drawing.Size(444, 290)
        Me.Name = "Frm_ImportPreviousYearGoal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EvraZo - Showing Previous Year AAP"
        CType(Me.pictureBoxNext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxBrowse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


End Class
