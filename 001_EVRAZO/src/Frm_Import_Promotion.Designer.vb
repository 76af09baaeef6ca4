<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Import_Promotion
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

    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lbl_FilePath As System.Windows.Forms.Label
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Browse As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Combo_SheetName As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Combo_JobGroupCode As System.Windows.Forms.ComboBox
    Friend WithEvents btn_Fill As System.Windows.Forms.Button
    Friend WithEvents Combo_Race As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_Gender As System.Windows.Forms.ComboBox
    Friend WithEvents btn_next As System.Windows.Forms.Button
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents BalloonTip1 As DevComponents.DotNetBar.BalloonTip

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Import_Promotion))
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.btn_next = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Combo_Race = New System.Windows.Forms.ComboBox()
        Me.Combo_Gender = New System.Windows.Forms.ComboBox()
        Me.Combo_JobGroupCode = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Combo_SheetName = New System.Windows.Forms.ComboBox()
        Me.btn_Fill = New System.Windows.Forms.Button()
        Me.btn_Browse = New System.Windows.Forms.Button()
        Me.lbl_FilePath = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.BalloonTip1 = New DevComponents.DotNetBar.BalloonTip()
        Me.GroupBox4.SuspendLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_Close
        '
        Me.btn_Close.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btn_Close.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.btn_Close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Close.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btn_Close.Image = CType(resources.GetObject("btn_Close.Image"), System.Drawing.Image)
        Me.btn_Close.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Close.Location = New System.Drawing.Point(680, 480)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(65, 21)
        Me.btn_Close.TabIndex = 4
        Me.btn_Close.Text = "Close"
        Me.btn_Close.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Close.UseVisualStyleBackColor = False
        '
        'btn_next
        '
        Me.btn_next.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btn_next.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.btn_next.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_next.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btn_next.Image = CType(resources.GetObject("btn_next.Image"), System.Drawing.Image)
        Me.btn_next.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_next.Location = New System.Drawing.Point(576, 480)
        Me.btn_next.Name = "btn_next"
        Me.btn_next.Size = New System.Drawing.Size(65, 21)
        Me.btn_next.TabIndex = 3
        Me.btn_next.Text = "Next"
        Me.btn_next.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_next.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.Combo_Race)
        Me.GroupBox4.Controls.Add(Me.Combo_Gender)
        Me.GroupBox4.Controls.Add(Me.Combo_JobGroupCode)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.GroupBox4.Location = New System.Drawing.Point(445, 25)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(325, 150)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Map Fields with Columns"
        '
        'Combo_Race
        '
        Me.BalloonTip1.SetBalloonCaption(Me.Combo_Race, "Select Race")
        Me.BalloonTip1.SetBalloonText(Me.Combo_Race, "Select the Race column name of the excel file .")
        Me.Combo_Race.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Race.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Combo_Race.ForeColor = System.Drawing.Color.SteelBlue
        Me.Combo_Race.Location = New System.Drawing.Point(115, 110)
        Me.Combo_Race.Name = "Combo_Race"
        Me.Combo_Race.Size = New System.Drawing.Size(200, 20)
        Me.Combo_Race.TabIndex = 5
        '
        'Combo_Gender
        '
        Me.BalloonTip1.SetBalloonCaption(Me.Combo_Gender, "Select Gender")
        Me.BalloonTip1.SetBalloonText(Me.Combo_Gender, "Select the Gender column name of the excel file .")
        Me.Combo_Gender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Gender.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Combo_Gender.ForeColor = System.Drawing.Color.SteelBlue
        Me.Combo_Gender.Location = New System.Drawing.Point(115, 70)
        Me.Combo_Gender.Name = "Combo_Gender"
        Me.Combo_Gender.Size = New System.Drawing.Size(200, 20)
        Me.Combo_Gender.TabIndex = 4
        '
        'Combo_JobGroupCode
        '
        Me.BalloonTip1.SetBalloonCaption(Me.Combo_JobGroupCode, "Select the Job Group Code")
        Me.BalloonTip1.SetBalloonText(Me.Combo_JobGroupCode, "Select the job group code column name of the excel file.")
        Me.Combo_JobGroupCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_JobGroupCode.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Combo_JobGroupCode.ForeColor = System.Drawing.Color.SteelBlue
        Me.Combo_JobGroupCode.Location = New System.Drawing.Point(115, 30)
        Me.Combo_JobGroupCode.Name = "Combo_JobGroupCode"
        Me.Combo_JobGroupCode.Size = New System.Drawing.Size(200, 20)
        Me.Combo_JobGroupCode.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(10, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 21)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Race"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(10, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 21)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Gender"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(10, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Job Group Code"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DataGrid1
        '
        Me.DataGrid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGrid1.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGrid1.CaptionBackColor = System.Drawing.Color.SteelBlue
        Me.DataGrid1.CaptionFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.DataGrid1.CaptionForeColor = System.Drawing.Color.Snow
        Me.DataGrid1.CaptionText = "Showing Contents of File"
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.DataGrid1.ForeColor = System.Drawing.Color.Blue
        Me.DataGrid1.GridLineColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(20, 175)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.Size = New System.Drawing.Size(750, 289)
        Me.DataGrid1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Controls.Add(Me.btn_Browse)
        Me.GroupBox2.Controls.Add(Me.lbl_FilePath)
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(20, 25)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(425, 150)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Select File "
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Combo_SheetName)
        Me.GroupBox5.Controls.Add(Me.btn_Fill)
        Me.GroupBox5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(10, 80)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(280, 55)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Select Sheet Name"
        '
        'Combo_SheetName
        '
        Me.BalloonTip1.SetBalloonCaption(Me.Combo_SheetName, "Choose the sheet")
        Me.BalloonTip1.SetBalloonText(Me.Combo_SheetName, "Here you can select the sheet which contains the data.")
        Me.Combo_SheetName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_SheetName.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Combo_SheetName.Location = New System.Drawing.Point(15, 20)
        Me.Combo_SheetName.Name = "Combo_SheetName"
        Me.Combo_SheetName.Size = New System.Drawing.Size(200, 20)
        Me.Combo_SheetName.TabIndex = 0
        '
        'btn_Fill
        '
        Me.btn_Fill.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.BalloonTip1.SetBalloonCaption(Me.btn_Fill, "Populate Data")
        Me.BalloonTip1.SetBalloonText(Me.btn_Fill, "Click to populate data from the file.")
        Me.btn_Fill.Enabled = False
        Me.btn_Fill.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Fill.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btn_Fill.Image = CType(resources.GetObject("btn_Fill.Image"), System.Drawing.Image)
        Me.btn_Fill.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Fill.Location = New System.Drawing.Point(220, 18)
        Me.btn_Fill.Name = "btn_Fill"
        Me.btn_Fill.Size = New System.Drawing.Size(47, 21)
        Me.btn_Fill.TabIndex = 1
        Me.btn_Fill.Text = "Fill"
        Me.btn_Fill.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Fill.UseVisualStyleBackColor = False
        '
        'btn_Browse
        '
        Me.btn_Browse.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.BalloonTip1.SetBalloonCaption(Me.btn_Browse, "Browse ")
        Me.BalloonTip1.SetBalloonText(Me.btn_Browse, "Browse to find an excel file")
        Me.btn_Browse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Browse.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btn_Browse.Image = CType(resources.GetObject("btn_Browse.Image"), System.Drawing.Image)
        Me.btn_Browse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Browse.Location = New System.Drawing.Point(310, 98)
        Me.btn_Browse.Name = "btn_Browse"
        Me.btn_Browse.Size = New System.Drawing.Size(75, 21)
        Me.btn_Browse.TabIndex = 1
        Me.btn_Browse.Text = "Browse"
        Me.btn_Browse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Browse.UseVisualStyleBackColor = False
        '
        'lbl_FilePath
        '
        Me.lbl_FilePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_FilePath.BackColor = System.Drawing.Color.White
        Me.lbl_FilePath.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_FilePath.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_FilePath.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_FilePath.ForeColor = System.Drawing.Color.Black
        Me.lbl_FilePath.Location = New System.Drawing.Point(10, 25)
        Me.lbl_FilePath.Name = "lbl_FilePath"
        Me.lbl_FilePath.Size = New System.Drawing.Size(405, 50)
        Me.lbl_FilePath.TabIndex = 0
        '
        'BalloonTip1
        '
        Me.BalloonTip1.AutoClose = False
        Me.BalloonTip1.AutoCloseTimeOut = 300
        Me.BalloonTip1.InitialDelay = 0
        Me.BalloonTip1.ShowAlways = True
        Me.BalloonTip1.ShowCloseButton = False
        '
        'Frm_Import_Promotion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(792, 525)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.btn_next)
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.DataGrid1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 559)
        Me.Name = "Frm_Import_Promotion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EvraZo - Import Data"
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
