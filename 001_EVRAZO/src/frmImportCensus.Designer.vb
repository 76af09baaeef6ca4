<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportCensus
    Inherits MDIChild

    'Form overrides dispose to clean up the component list.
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

    Friend WithEvents tvCensus As System.Windows.Forms.TreeView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblSourcePath As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstDBJobGroups As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents pictureBoxBrowse As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxClose As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxImport As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents RadioButtonFromFile As System.Windows.Forms.RadioButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonFromFile = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lstDBJobGroups = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblSourcePath = New System.Windows.Forms.Label()
        Me.tvCensus = New System.Windows.Forms.TreeView()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pictureBoxImport = New System.Windows.Forms.PictureBox()
        Me.pictureBoxClose = New System.Windows.Forms.PictureBox()
        Me.pictureBoxBrowse = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxBrowse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadioButton2
        '
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Location = New System.Drawing.Point(128, 2)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(144, 24)
        Me.RadioButton2.TabIndex = 56
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "From previous imports"
        '
        'RadioButtonFromFile
        '
        Me.RadioButtonFromFile.Location = New System.Drawing.Point(288, 2)
        Me.RadioButtonFromFile.Name = "RadioButtonFromFile"
        Me.RadioButtonFromFile.Size = New System.Drawing.Size(104, 24)
        Me.RadioButtonFromFile.TabIndex = 55
        Me.RadioButtonFromFile.Text = "From File"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(47, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 16)
        Me.Label2.TabIndex = 54
        Me.Label2.Text = "Database job groups:"
        '
        'lstDBJobGroups
        '
        Me.lstDBJobGroups.Location = New System.Drawing.Point(50, 131)
        Me.lstDBJobGroups.Name = "lstDBJobGroups"
        Me.lstDBJobGroups.Size = New System.Drawing.Size(184, 290)
        Me.lstDBJobGroups.TabIndex = 53
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(285, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 16)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "Source job groups and areas:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(125, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 16)
        Me.Label3.TabIndex = 48
        Me.Label3.Text = "Source file:"
        '
        'lblSourcePath
        '
        Me.lblSourcePath.BackColor = System.Drawing.SystemColors.Control
        Me.lblSourcePath.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSourcePath.Location = New System.Drawing.Point(128, 50)
        Me.lblSourcePath.Name = "lblSourcePath"
        Me.lblSourcePath.Size = New System.Drawing.Size(280, 48)
        Me.lblSourcePath.TabIndex = 47
        Me.lblSourcePath.Text = "..."
        '
        'tvCensus
        '
        Me.tvCensus.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tvCensus.CheckBoxes = True
        Me.tvCensus.Location = New System.Drawing.Point(284, 131)
        Me.tvCensus.Name = "tvCensus"
        Me.tvCensus.Size = New System.Drawing.Size(184, 290)
        Me.tvCensus.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.img_import1
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(22, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(85, 88)
        Me.PictureBox1.TabIndex = 326
        Me.PictureBox1.TabStop = False
        '
        'pictureBoxImport
        '
        Me.pictureBoxImport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxImport.Image = My.Resources.Resources.btn_import
        Me.pictureBoxImport.Location = New System.Drawing.Point(50, 435)
        Me.pictureBoxImport.Name = "pictureBoxImport"
        Me.pictureBoxImport.Size = New System.Drawing.Size(96, 24)
        Me.pictureBoxImport.TabIndex = 325
        Me.pictureBoxImport.TabStop = False
        '
        'pictureBoxClose
        '
        Me.pictureBoxClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxClose.Image = My.Resources.Resources.close
        Me.pictureBoxClose.Location = New System.Drawing.Point(372, 435)
        Me.pictureBoxClose.Name = "pictureBoxClose"
        Me.pictureBoxClose.Size = New System.Drawing.Size(96, 24)
        Me.pictureBoxClose.TabIndex = 324
        Me.pictureBoxClose.TabStop = False
        '
        'pictureBoxBrowse
        '
        Me.pictureBoxBrowse.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxBrowse.Enabled = False
        Me.pictureBoxBrowse.Image = My.Resources.Resources.browse
        Me.pictureBoxBrowse.Location = New System.Drawing.Point(414, 61)
        Me.pictureBoxBrowse.Name = "pictureBoxBrowse"
        Me.pictureBoxBrowse.Size = New System.Drawing.Size(96, 24)
        Me.pictureBoxBrowse.TabIndex = 323
        Me.pictureBoxBrowse.TabStop = False
        '
        'frmImportCensus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(514, 471)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.pictureBoxImport)
        Me.Controls.Add(Me.pictureBoxClose)
        Me.Controls.Add(Me.pictureBoxBrowse)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButtonFromFile)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lstDBJobGroups)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblSourcePath)
        Me.Controls.Add(Me.tvCensus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportCensus"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import Recruitment Area Data"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxBrowse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
