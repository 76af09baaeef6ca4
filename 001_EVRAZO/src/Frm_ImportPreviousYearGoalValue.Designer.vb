<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ImportPreviousYearGoalValue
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

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents lst_jobGroupCode As System.Windows.Forms.CheckedListBox
	Friend WithEvents Grd_PriorData As System.Windows.Forms.DataGrid
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents pictureBoxImport As System.Windows.Forms.PictureBox
	Friend WithEvents CheckBoxSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents pictureBoxClose As System.Windows.Forms.PictureBox

    'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_ImportPreviousYearGoalValue))
        Me.lst_jobGroupCode = New System.Windows.Forms.CheckedListBox()
        Me.Grd_PriorData = New System.Windows.Forms.DataGrid()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxSelectAll = New System.Windows.Forms.CheckBox()
        Me.pictureBoxImport = New System.Windows.Forms.PictureBox()
        Me.pictureBoxClose = New System.Windows.Forms.PictureBox()
        CType(Me.Grd_PriorData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pictureBoxImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lst_jobGroupCode
        '
        Me.lst_jobGroupCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lst_jobGroupCode.BackColor = System.Drawing.Color.White
        Me.lst_jobGroupCode.CheckOnClick = True
        Me.lst_jobGroupCode.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lst_jobGroupCode.Location = New System.Drawing.Point(8, 56)
        Me.lst_jobGroupCode.Name = "lst_jobGroupCode"
        Me.lst_jobGroupCode.Size = New System.Drawing.Size(116, 308)
        Me.lst_jobGroupCode.TabIndex = 1
        '
        'Grd_PriorData
        '
        Me.Grd_PriorData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grd_PriorData.BackgroundColor = System.Drawing.Color.White
        Me.Grd_PriorData.CaptionFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Grd_PriorData.CaptionText = "Showing values of the selected Job Group Code"
        Me.Grd_PriorData.DataMember = ""
        Me.Grd_PriorData.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Grd_PriorData.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.Grd_PriorData.Location = New System.Drawing.Point(136, 25)
        Me.Grd_PriorData.Name = "Grd_PriorData"
        Me.Grd_PriorData.ReadOnly = True
        Me.Grd_PriorData.Size = New System.Drawing.Size(584, 340)
        Me.Grd_PriorData.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.CheckBoxSelectAll)
        Me.GroupBox2.Controls.Add(Me.lst_jobGroupCode)
        Me.GroupBox2.Controls.Add(Me.Grd_PriorData)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(732, 376)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Select Job Group Code which you want to import"
        '
        'CheckBoxSelectAll
        '
        Me.CheckBoxSelectAll.AutoSize = True
        Me.CheckBoxSelectAll.Location = New System.Drawing.Point(8, 25)
        Me.CheckBoxSelectAll.Name = "CheckBoxSelectAll"
        Me.CheckBoxSelectAll.Size = New System.Drawing.Size(87, 17)
        Me.CheckBoxSelectAll.TabIndex = 0
        Me.CheckBoxSelectAll.Text = "Select All"
        Me.CheckBoxSelectAll.UseVisualStyleBackColor = True
        '
        'pictureBoxImport
        '
        Me.pictureBoxImport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxImport.Image = My.Resources.Resources.btn_import
        Me.pictureBoxImport.Location = New System.Drawing.Point(542, 393)
        Me.pictureBoxImport.Name = "pictureBoxImport"
        Me.pictureBoxImport.Size = New System.Drawing.Size(96, 24)
        Me.pictureBoxImport.TabIndex = 329
        Me.pictureBoxImport.TabStop = False
        '
        'pictureBoxClose
        '
        Me.pictureBoxClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxClose.Image = My.Resources.Resources.close
        Me.pictureBoxClose.Location = New System.Drawing.Point(644, 393)
        Me.pictureBoxClose.Name = "pictureBoxClose"
        Me.pictureBoxClose.Size = New System.Drawing.Size(96, 24)
        Me.pictureBoxClose.TabIndex = 328
        Me.pictureBoxClose.TabStop = False
        '
        'Frm_ImportPreviousYearGoalValue
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(752, 421)
        Me.Controls.Add(Me.pictureBoxImport)
        Me.Controls.Add(Me.pictureBoxClose)
        Me.Controls.Add(Me.GroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 300)
        Me.Name = "Frm_ImportPreviousYearGoalValue"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EvraZo - Import Previous Year AAP Goals"
        CType(Me.Grd_PriorData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.pictureBoxImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
