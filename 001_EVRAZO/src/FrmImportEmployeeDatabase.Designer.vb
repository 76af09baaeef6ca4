<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImportEmployeeDatabase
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

    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents lblSourcePath As System.Windows.Forms.Label
    Friend WithEvents chkHeader As System.Windows.Forms.CheckBox
    Friend WithEvents dgMatch As System.Windows.Forms.DataGrid
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbTables As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSourceType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkInsertUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents pictureBoxBrowse As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxImport As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxClose As System.Windows.Forms.PictureBox
    Friend WithEvents chkReplaceInsert As System.Windows.Forms.CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImportEmployeeDatabase))
		Me.pictureBoxClose = New System.Windows.Forms.PictureBox()
		Me.pictureBoxImport = New System.Windows.Forms.PictureBox()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.pictureBoxBrowse = New System.Windows.Forms.PictureBox()
		Me.chkHeader = New System.Windows.Forms.CheckBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.cmbSourceType = New System.Windows.Forms.ComboBox()
		Me.lblSourcePath = New System.Windows.Forms.Label()
		Me.cmbTables = New System.Windows.Forms.ComboBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.chkInsertUpdate = New System.Windows.Forms.CheckBox()
		Me.chkReplaceInsert = New System.Windows.Forms.CheckBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.dgMatch = New System.Windows.Forms.DataGrid()
		Me.txtState = New System.Windows.Forms.TextBox()
		Me.Label5 = New System.Windows.Forms.Label()
		CType(Me.pictureBoxClose, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pictureBoxImport, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox2.SuspendLayout()
		CType(Me.pictureBoxBrowse, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dgMatch, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'pictureBoxClose
		'
		Me.pictureBoxClose.Cursor = System.Windows.Forms.Cursors.Hand
		Me.pictureBoxClose.Image = My.Resources.Resources.close
		Me.pictureBoxClose.Location = New System.Drawing.Point(538, 462)
		Me.pictureBoxClose.Name = "pictureBoxClose"
		Me.pictureBoxClose.Size = New System.Drawing.Size(96, 24)
		Me.pictureBoxClose.TabIndex = 327
		Me.pictureBoxClose.TabStop = False
		'
		'pictureBoxImport
		'
		Me.pictureBoxImport.Cursor = System.Windows.Forms.Cursors.Hand
		Me.pictureBoxImport.Image = CType(resources.GetObject("pictureBoxImport.Image"), System.Drawing.Image)
		Me.pictureBoxImport.Location = New System.Drawing.Point(434, 462)
		Me.pictureBoxImport.Name = "pictureBoxImport"
		Me.pictureBoxImport.Size = New System.Drawing.Size(96, 24)
		Me.pictureBoxImport.TabIndex = 326
		Me.pictureBoxImport.TabStop = False
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.pictureBoxBrowse)
		Me.GroupBox2.Controls.Add(Me.chkHeader)
		Me.GroupBox2.Controls.Add(Me.Label6)
		Me.GroupBox2.Controls.Add(Me.Label3)
		Me.GroupBox2.Controls.Add(Me.Label1)
		Me.GroupBox2.Controls.Add(Me.cmbSourceType)
		Me.GroupBox2.Controls.Add(Me.lblSourcePath)
		Me.GroupBox2.Controls.Add(Me.cmbTables)
		Me.GroupBox2.Controls.Add(Me.Label4)
		Me.GroupBox2.Controls.Add(Me.chkInsertUpdate)
		Me.GroupBox2.Controls.Add(Me.chkReplaceInsert)
		Me.GroupBox2.Location = New System.Drawing.Point(8, 8)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(632, 152)
		Me.GroupBox2.TabIndex = 42
		Me.GroupBox2.TabStop = False
		'
		'pictureBoxBrowse
		'
		Me.pictureBoxBrowse.Cursor = System.Windows.Forms.Cursors.Hand
		Me.pictureBoxBrowse.Image = My.Resources.Resources.browse
		Me.pictureBoxBrowse.Location = New System.Drawing.Point(530, 52)
		Me.pictureBoxBrowse.Name = "pictureBoxBrowse"
		Me.pictureBoxBrowse.Size = New System.Drawing.Size(96, 24)
		Me.pictureBoxBrowse.TabIndex = 324
		Me.pictureBoxBrowse.TabStop = False
		'
		'chkHeader
		'
		Me.chkHeader.Checked = True
		Me.chkHeader.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkHeader.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.chkHeader.Location = New System.Drawing.Point(280, 88)
		Me.chkHeader.Name = "chkHeader"
		Me.chkHeader.Size = New System.Drawing.Size(192, 24)
		Me.chkHeader.TabIndex = 21
		Me.chkHeader.Text = "First line contains header"
		'
		'Label6
		'
		Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label6.Location = New System.Drawing.Point(8, 123)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(96, 16)
		Me.Label6.TabIndex = 45
		Me.Label6.Text = "Import options:"
		'
		'Label3
		'
		Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label3.Location = New System.Drawing.Point(8, 56)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(72, 16)
		Me.Label3.TabIndex = 27
		Me.Label3.Text = "Source file:"
		'
		'Label1
		'
		Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label1.Location = New System.Drawing.Point(8, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(80, 16)
		Me.Label1.TabIndex = 26
		Me.Label1.Text = "Source type:"
		'
		'cmbSourceType
		'
		Me.cmbSourceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbSourceType.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.cmbSourceType.Location = New System.Drawing.Point(104, 16)
		Me.cmbSourceType.Name = "cmbSourceType"
		Me.cmbSourceType.Size = New System.Drawing.Size(160, 20)
		Me.cmbSourceType.TabIndex = 25
		'
		'lblSourcePath
		'
		Me.lblSourcePath.BackColor = System.Drawing.SystemColors.Control
		Me.lblSourcePath.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblSourcePath.Location = New System.Drawing.Point(104, 56)
		Me.lblSourcePath.Name = "lblSourcePath"
		Me.lblSourcePath.Size = New System.Drawing.Size(419, 18)
		Me.lblSourcePath.TabIndex = 24
		Me.lblSourcePath.Text = "..."
		'
		'cmbTables
		'
		Me.cmbTables.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbTables.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.cmbTables.Location = New System.Drawing.Point(104, 88)
		Me.cmbTables.Name = "cmbTables"
		Me.cmbTables.Size = New System.Drawing.Size(160, 20)
		Me.cmbTables.TabIndex = 43
		'
		'Label4
		'
		Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label4.Location = New System.Drawing.Point(8, 88)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(88, 16)
		Me.Label4.TabIndex = 44
		Me.Label4.Text = "Source table:"
		'
		'chkInsertUpdate
		'
		Me.chkInsertUpdate.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.chkInsertUpdate.Location = New System.Drawing.Point(184, 120)
		Me.chkInsertUpdate.Name = "chkInsertUpdate"
		Me.chkInsertUpdate.Size = New System.Drawing.Size(72, 24)
		Me.chkInsertUpdate.TabIndex = 39
		Me.chkInsertUpdate.Text = "Update"
		Me.chkInsertUpdate.Visible = False
		'
		'chkReplaceInsert
		'
		Me.chkReplaceInsert.Checked = True
		Me.chkReplaceInsert.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkReplaceInsert.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.chkReplaceInsert.Location = New System.Drawing.Point(104, 120)
		Me.chkReplaceInsert.Name = "chkReplaceInsert"
		Me.chkReplaceInsert.Size = New System.Drawing.Size(72, 24)
		Me.chkReplaceInsert.TabIndex = 40
		Me.chkReplaceInsert.Text = "Replace"
		'
		'Label2
		'
		Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label2.Location = New System.Drawing.Point(8, 168)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(96, 16)
		Me.Label2.TabIndex = 38
		Me.Label2.Text = "Match columns:"
		'
		'dgMatch
		'
		Me.dgMatch.DataMember = ""
		Me.dgMatch.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.dgMatch.Location = New System.Drawing.Point(8, 184)
		Me.dgMatch.Name = "dgMatch"
		Me.dgMatch.ParentRowsVisible = False
		Me.dgMatch.PreferredColumnWidth = 100
		Me.dgMatch.RowHeaderWidth = 15
		Me.dgMatch.Size = New System.Drawing.Size(632, 144)
		Me.dgMatch.TabIndex = 37
		'
		'txtState
		'
		Me.txtState.BackColor = System.Drawing.Color.White
		Me.txtState.Location = New System.Drawing.Point(8, 352)
		Me.txtState.Multiline = True
		Me.txtState.Name = "txtState"
		Me.txtState.ReadOnly = True
		Me.txtState.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.txtState.Size = New System.Drawing.Size(632, 104)
		Me.txtState.TabIndex = 34
		'
		'Label5
		'
		Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label5.Location = New System.Drawing.Point(8, 336)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(88, 16)
		Me.Label5.TabIndex = 36
		Me.Label5.Text = "Import status:"
		'
		'FrmImportEmployeeDatabase
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.Color.WhiteSmoke
		Me.ClientSize = New System.Drawing.Size(648, 495)
		Me.Controls.Add(Me.pictureBoxClose)
		Me.Controls.Add(Me.pictureBoxImport)
		Me.Controls.Add(Me.GroupBox2)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.dgMatch)
		Me.Controls.Add(Me.txtState)
		Me.Controls.Add(Me.Label5)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmImportEmployeeDatabase"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Import Employee Database"
		CType(Me.pictureBoxClose, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.pictureBoxImport, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox2.ResumeLayout(False)
		CType(Me.pictureBoxBrowse, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dgMatch, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub


End Class
