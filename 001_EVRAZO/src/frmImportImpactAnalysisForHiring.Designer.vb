<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportImpactAnalysisForHiring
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

    Friend WithEvents lblSourcePath As System.Windows.Forms.Label
    Friend WithEvents chkHeader As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbTables As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSourceType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dgJGMatch As System.Windows.Forms.DataGrid
    Friend WithEvents dgContents As System.Windows.Forms.DataGrid
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbMatchRace As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMatchGender As System.Windows.Forms.ComboBox
    Friend WithEvents pictureBoxBrowse As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxImport As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxClose As System.Windows.Forms.PictureBox
    Friend WithEvents cmbMatchJG As System.Windows.Forms.ComboBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSourcePath = New System.Windows.Forms.Label()
        Me.chkHeader = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pictureBoxBrowse = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbSourceType = New System.Windows.Forms.ComboBox()
        Me.cmbTables = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dgContents = New System.Windows.Forms.DataGrid()
        Me.dgJGMatch = New System.Windows.Forms.DataGrid()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbMatchRace = New System.Windows.Forms.ComboBox()
        Me.cmbMatchGender = New System.Windows.Forms.ComboBox()
        Me.cmbMatchJG = New System.Windows.Forms.ComboBox()
        Me.pictureBoxImport = New System.Windows.Forms.PictureBox()
        Me.pictureBoxClose = New System.Windows.Forms.PictureBox()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pictureBoxBrowse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgContents, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgJGMatch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pictureBoxImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.pictureBoxBrowse)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.cmbSourceType)
        Me.GroupBox2.Controls.Add(Me.lblSourcePath)
        Me.GroupBox2.Controls.Add(Me.cmbTables)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.chkHeader)
        Me.GroupBox2.Controls.Add(Me.dgContents)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(632, 328)
        Me.GroupBox2.TabIndex = 42
        Me.GroupBox2.TabStop = False
        '
        'pictureBoxBrowse
        '
        Me.pictureBoxBrowse.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxBrowse.Image = My.Resources.Resources.browse
        Me.pictureBoxBrowse.Location = New System.Drawing.Point(530, 54)
        Me.pictureBoxBrowse.Name = "pictureBoxBrowse"
        Me.pictureBoxBrowse.Size = New System.Drawing.Size(96, 24)
        Me.pictureBoxBrowse.TabIndex = 324
        Me.pictureBoxBrowse.TabStop = False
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
        'dgContents
        '
        Me.dgContents.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgContents.CaptionFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.dgContents.CaptionForeColor = System.Drawing.Color.Snow
        Me.dgContents.CaptionText = "Contents of File"
        Me.dgContents.DataMember = ""
        Me.dgContents.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.dgContents.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgContents.Location = New System.Drawing.Point(8, 120)
        Me.dgContents.Name = "dgContents"
        Me.dgContents.ReadOnly = True
        Me.dgContents.Size = New System.Drawing.Size(616, 200)
        Me.dgContents.TabIndex = 51
        '
        'dgJGMatch
        '
        Me.dgJGMatch.CaptionText = "Match Job Groups"
        Me.dgJGMatch.DataMember = ""
        Me.dgJGMatch.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgJGMatch.Location = New System.Drawing.Point(168, 16)
        Me.dgJGMatch.Name = "dgJGMatch"
        Me.dgJGMatch.Size = New System.Drawing.Size(456, 168)
        Me.dgJGMatch.TabIndex = 50
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmbMatchRace)
        Me.GroupBox1.Controls.Add(Me.cmbMatchGender)
        Me.GroupBox1.Controls.Add(Me.cmbMatchJG)
        Me.GroupBox1.Controls.Add(Me.dgJGMatch)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 344)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(632, 192)
        Me.GroupBox1.TabIndex = 51
        Me.GroupBox1.TabStop = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(152, 16)
        Me.Label6.TabIndex = 56
        Me.Label6.Text = "Match Job Groups Column:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 16)
        Me.Label5.TabIndex = 55
        Me.Label5.Text = "Match Gender Column:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 16)
        Me.Label2.TabIndex = 54
        Me.Label2.Text = "Match Race Column:"
        '
        'cmbMatchRace
        '
        Me.cmbMatchRace.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMatchRace.Location = New System.Drawing.Point(8, 160)
        Me.cmbMatchRace.Name = "cmbMatchRace"
        Me.cmbMatchRace.Size = New System.Drawing.Size(152, 21)
        Me.cmbMatchRace.TabIndex = 53
        '
        'cmbMatchGender
        '
        Me.cmbMatchGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMatchGender.Location = New System.Drawing.Point(8, 96)
        Me.cmbMatchGender.Name = "cmbMatchGender"
        Me.cmbMatchGender.Size = New System.Drawing.Size(152, 21)
        Me.cmbMatchGender.TabIndex = 52
        '
        'cmbMatchJG
        '
        Me.cmbMatchJG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMatchJG.Location = New System.Drawing.Point(8, 32)
        Me.cmbMatchJG.Name = "cmbMatchJG"
        Me.cmbMatchJG.Size = New System.Drawing.Size(152, 21)
        Me.cmbMatchJG.TabIndex = 51
        '
        'pictureBoxImport
        '
        Me.pictureBoxImport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxImport.Enabled = False
        Me.pictureBoxImport.Image = My.Resources.Resources.btn_import
        Me.pictureBoxImport.Location = New System.Drawing.Point(436, 544)
        Me.pictureBoxImport.Name = "pictureBoxImport"
        Me.pictureBoxImport.Size = New System.Drawing.Size(96, 24)
        Me.pictureBoxImport.TabIndex = 327
        Me.pictureBoxImport.TabStop = False
        '
        'pictureBoxClose
        '
        Me.pictureBoxClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxClose.Image = My.Resources.Resources.[close]
        Me.pictureBoxClose.Location = New System.Drawing.Point(538, 544)
        Me.pictureBoxClose.Name = "pictureBoxClose"
        Me.pictureBoxClose.Size = New System.Drawing.Size(96, 24)
        Me.pictureBoxClose.TabIndex = 326
        Me.pictureBoxClose.TabStop = False
        '
        'frmImportImpactAnalysisForHiring
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(648, 575)
        Me.Controls.Add(Me.pictureBoxImport)
        Me.Controls.Add(Me.pictureBoxClose)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportImpactAnalysisForHiring"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import Impact Analisys for Hiring"
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.pictureBoxBrowse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgContents, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgJGMatch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.pictureBoxImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
