<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_OpenExistingAAP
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


    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TabItem1 As DevComponents.DotNetBar.TabItem
    Friend WithEvents BalloonTip1 As DevComponents.DotNetBar.BalloonTip
    Friend WithEvents lst_OpenExisting As System.Windows.Forms.ListBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_OpenExistingAAP))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TabItem1 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.BalloonTip1 = New DevComponents.DotNetBar.BalloonTip()
        Me.lst_OpenExisting = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblMessege = New System.Windows.Forms.Label()
        Me.pictureBoxClose = New System.Windows.Forms.PictureBox()
        Me.pictureBoxBrowse = New System.Windows.Forms.PictureBox()
        Me.pictureBoxOpen = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.pictureBoxClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxBrowse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxOpen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "EVRAZO FILES|*.aap"
        '
        'TabItem1
        '
        Me.TabItem1.CloseButtonBounds = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.TabItem1.Name = "TabItem1"
        Me.TabItem1.Text = "Open an existing AAP to open or Browse to find"
        '
        'BalloonTip1
        '
        Me.BalloonTip1.AutoClose = False
        Me.BalloonTip1.AutoCloseTimeOut = 300
        Me.BalloonTip1.InitialDelay = 200
        Me.BalloonTip1.ShowAlways = True
        Me.BalloonTip1.ShowCloseButton = False
        '
        'lst_OpenExisting
        '
        Me.lst_OpenExisting.BackColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.BalloonTip1.SetBalloonCaption(Me.lst_OpenExisting, "Open an existing aap.")
        Me.BalloonTip1.SetBalloonText(Me.lst_OpenExisting, "Before opening an AAP first select the AAP from the list and click on the open bu" &
        "tton.")
        Me.lst_OpenExisting.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lst_OpenExisting.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lst_OpenExisting.ForeColor = System.Drawing.Color.White
        Me.lst_OpenExisting.HorizontalScrollbar = True
        Me.lst_OpenExisting.IntegralHeight = False
        Me.lst_OpenExisting.Location = New System.Drawing.Point(30, 132)
        Me.lst_OpenExisting.Name = "lst_OpenExisting"
        Me.lst_OpenExisting.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lst_OpenExisting.Size = New System.Drawing.Size(505, 213)
        Me.lst_OpenExisting.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(190, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(345, 38)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Or click Browse to search for more files. "
        '
        'lblMessege
        '
        Me.lblMessege.BackColor = System.Drawing.Color.Transparent
        Me.lblMessege.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblMessege.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.lblMessege.Location = New System.Drawing.Point(190, 20)
        Me.lblMessege.Name = "lblMessege"
        Me.lblMessege.Size = New System.Drawing.Size(345, 38)
        Me.lblMessege.TabIndex = 6
        Me.lblMessege.Text = "Please select the AAP file from the list below, then click Open."
        '
        'pictureBoxClose
        '
        Me.pictureBoxClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pictureBoxClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxClose.Image = My.Resources.Resources.close
        Me.pictureBoxClose.Location = New System.Drawing.Point(439, 364)
        Me.pictureBoxClose.Name = "pictureBoxClose"
        Me.pictureBoxClose.Size = New System.Drawing.Size(96, 24)
        Me.pictureBoxClose.TabIndex = 323
        Me.pictureBoxClose.TabStop = False
        '
        'pictureBoxBrowse
        '
        Me.pictureBoxBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pictureBoxBrowse.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxBrowse.Image = My.Resources.Resources.browse
        Me.pictureBoxBrowse.Location = New System.Drawing.Point(233, 364)
        Me.pictureBoxBrowse.Name = "pictureBoxBrowse"
        Me.pictureBoxBrowse.Size = New System.Drawing.Size(96, 24)
        Me.pictureBoxBrowse.TabIndex = 322
        Me.pictureBoxBrowse.TabStop = False
        '
        'pictureBoxOpen
        '
        Me.pictureBoxOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pictureBoxOpen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxOpen.Image = My.Resources.Resources.open
        Me.pictureBoxOpen.Location = New System.Drawing.Point(30, 364)
        Me.pictureBoxOpen.Name = "pictureBoxOpen"
        Me.pictureBoxOpen.Size = New System.Drawing.Size(96, 24)
        Me.pictureBoxOpen.TabIndex = 321
        Me.pictureBoxOpen.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(30, 20)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(154, 106)
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'Frm_OpenExistingAAP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(564, 412)
        Me.Controls.Add(Me.pictureBoxClose)
        Me.Controls.Add(Me.pictureBoxBrowse)
        Me.Controls.Add(Me.pictureBoxOpen)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblMessege)
        Me.Controls.Add(Me.lst_OpenExisting)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(444, 288)
        Me.Name = "Frm_OpenExistingAAP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "EvraZo - Open An Existing AAP"
        CType(Me.pictureBoxClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxBrowse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxOpen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMessege As System.Windows.Forms.Label
    Friend WithEvents pictureBoxOpen As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxBrowse As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxClose As System.Windows.Forms.PictureBox
End Class
