Partial Class Frm_EmployeeDatabase
    Inherits MDIChild

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_EmployeeDatabase))
        Me.TabItem1 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.B_Tip = New DevComponents.DotNetBar.BalloonTip()
        Me.chkCarporate = New System.Windows.Forms.CheckBox()
        Me.txtsalGrade = New System.Windows.Forms.TextBox()
        Me.txtSal = New System.Windows.Forms.TextBox()
        Me.TxtDateofHire = New System.Windows.Forms.TextBox()
        Me.cmbGender = New System.Windows.Forms.ComboBox()
        Me.txtdateCurJob = New System.Windows.Forms.TextBox()
        Me.CmbEthnicCode = New System.Windows.Forms.ComboBox()
        Me.TxtJobGroupCode = New System.Windows.Forms.TextBox()
        Me.TxtDept = New System.Windows.Forms.TextBox()
        Me.pictureBoxInformation = New System.Windows.Forms.PictureBox()
        Me.pictureBoxDateOfCurJob = New System.Windows.Forms.PictureBox()
        Me.pictureBoxDateofHire = New System.Windows.Forms.PictureBox()
        Me.Pic_Help = New System.Windows.Forms.PictureBox()
        Me.lblEmployeeDetails = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnNextYear = New System.Windows.Forms.Button()
        Me.btnNextMonth = New System.Windows.Forms.Button()
        Me.btnPrevMonth = New System.Windows.Forms.Button()
        Me.btnPrevYear = New System.Windows.Forms.Button()
        Me.ContextMenuStripViewReports = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ViewEmployeeDatabase1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewCompensationAnalysisToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewEmployeeDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewCompensationAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlCalendarTitle1 = New System.Windows.Forms.Panel()
        Me.cmbYear = New System.Windows.Forms.ComboBox()
        Me.cmbMonths = New System.Windows.Forms.ComboBox()
        Me.MCal = New EVRAZO.CustomMonthlyCalendar()
        Me.DGEmployee = New System.Windows.Forms.DataGrid()
        Me.panelBottom = New System.Windows.Forms.Panel()
        Me.lblLogo = New System.Windows.Forms.Label()
        Me.pictureBoxLogo = New System.Windows.Forms.PictureBox()
        Me.pictureBoxIcon = New System.Windows.Forms.PictureBox()
        Me.panelEmployeeDetails = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lbl_JobGroups = New System.Windows.Forms.Label()
        Me.txtEmpID = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Lbl_Total_Count = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtJobTitle = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panelAction = New System.Windows.Forms.Panel()
        Me.pictureBoxSearch = New System.Windows.Forms.PictureBox()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.pictureBoxClear = New System.Windows.Forms.PictureBox()
        Me.pictureBoxDeleteAll = New System.Windows.Forms.PictureBox()
        Me.pictureBoxDelete = New System.Windows.Forms.PictureBox()
        Me.pictureBoxViewReport = New System.Windows.Forms.PictureBox()
        Me.pictureBoxImport = New System.Windows.Forms.PictureBox()
        Me.pictureBoxSave = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PnlTopInfo = New System.Windows.Forms.Panel()
        Me.lblDataBaseName = New System.Windows.Forms.Label()
        Me.lbl_AAPName = New System.Windows.Forms.Label()
        Me.panelGoTo = New System.Windows.Forms.Panel()
        Me.lblGoTo = New System.Windows.Forms.Label()
        Me.LinkLabelStep12 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep11 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep10 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep9 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep8 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep7 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep6 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep5 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelStep1 = New System.Windows.Forms.LinkLabel()
        CType(Me.pictureBoxInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxDateOfCurJob, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxDateofHire, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_Help, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripViewReports.SuspendLayout()
        Me.pnlCalendarTitle1.SuspendLayout()
        CType(Me.DGEmployee, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelBottom.SuspendLayout()
        CType(Me.pictureBoxLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelEmployeeDetails.SuspendLayout()
        Me.panelAction.SuspendLayout()
        CType(Me.pictureBoxSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxClear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxDeleteAll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxViewReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlTopInfo.SuspendLayout()
        Me.panelGoTo.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabItem1
        '
        Me.TabItem1.CloseButtonBounds = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.TabItem1.Name = "TabItem1"
        Me.TabItem1.Text = "Employee Details"
        '
        'B_Tip
        '
        Me.B_Tip.AutoClose = False
        Me.B_Tip.AutoCloseTimeOut = 300
        Me.B_Tip.DefaultBalloonWidth = 265
        Me.B_Tip.InitialDelay = 0
        Me.B_Tip.ShowAlways = True
        Me.B_Tip.ShowCloseButton = False
        '
        'chkCarporate
        '
        Me.chkCarporate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkCarporate.BackColor = System.Drawing.Color.Transparent
        Me.B_Tip.SetBalloonCaption(Me.chkCarporate, "    Corp. Init.")
        Me.B_Tip.SetBalloonText(Me.chkCarporate, "Check this box if employee sits at this location but reports directly to a manage" &
        "r at the Corporate Office.")
        Me.chkCarporate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCarporate.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chkCarporate.Location = New System.Drawing.Point(740, 123)
        Me.chkCarporate.Name = "chkCarporate"
        Me.chkCarporate.Size = New System.Drawing.Size(191, 18)
        Me.chkCarporate.TabIndex = 12
        Me.chkCarporate.Tag = ""
        Me.chkCarporate.Text = "Corporate Initiative"
        Me.chkCarporate.UseVisualStyleBackColor = False
        '
        'txtsalGrade
        '
        Me.txtsalGrade.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.B_Tip.SetBalloonCaption(Me.txtsalGrade, "     Salary Level")
        Me.B_Tip.SetBalloonText(Me.txtsalGrade, "Enter salary level or grade. Type ""None"" if none (Mandatory).")
        Me.txtsalGrade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtsalGrade.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtsalGrade.ForeColor = System.Drawing.Color.Blue
        Me.txtsalGrade.Location = New System.Drawing.Point(732, 57)
        Me.txtsalGrade.MaxLength = 15
        Me.txtsalGrade.Name = "txtsalGrade"
        Me.txtsalGrade.Size = New System.Drawing.Size(176, 18)
        Me.txtsalGrade.TabIndex = 7
        '
        'txtSal
        '
        Me.txtSal.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.B_Tip.SetBalloonCaption(Me.txtSal, "     Salary     ")
        Me.B_Tip.SetBalloonText(Me.txtSal, "Enter salary here. If you enter hourly rate for one employee, you must enter ho" &
        "urly rate for all employees.")
        Me.txtSal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSal.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtSal.ForeColor = System.Drawing.Color.Blue
        Me.txtSal.Location = New System.Drawing.Point(732, 35)
        Me.txtSal.MaxLength = 25
        Me.txtSal.Name = "txtSal"
        Me.txtSal.Size = New System.Drawing.Size(176, 18)
        Me.txtSal.TabIndex = 6
        '
        'TxtDateofHire
        '
        Me.TxtDateofHire.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.TxtDateofHire.BackColor = System.Drawing.Color.White
        Me.B_Tip.SetBalloonCaption(Me.TxtDateofHire, "     Date Of Hire")
        Me.B_Tip.SetBalloonText(Me.TxtDateofHire, "Select date of hire if you would like to generate a compensation analysis.")
        Me.TxtDateofHire.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDateofHire.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TxtDateofHire.ForeColor = System.Drawing.Color.Blue
        Me.TxtDateofHire.Location = New System.Drawing.Point(732, 79)
        Me.TxtDateofHire.MaxLength = 20
        Me.TxtDateofHire.Name = "TxtDateofHire"
        Me.TxtDateofHire.ReadOnly = True
        Me.TxtDateofHire.Size = New System.Drawing.Size(176, 18)
        Me.TxtDateofHire.TabIndex = 8
        '
        'cmbGender
        '
        Me.cmbGender.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.B_Tip.SetBalloonCaption(Me.cmbGender, "     Gender")
        Me.B_Tip.SetBalloonText(Me.cmbGender, "Select gender (Mandatory).")
        Me.cmbGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGender.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmbGender.ForeColor = System.Drawing.Color.Blue
        Me.cmbGender.ItemHeight = 12
        Me.cmbGender.Items.AddRange(New Object() {"Please select gender", "Male", "Female"})
        Me.cmbGender.Location = New System.Drawing.Point(355, 57)
        Me.cmbGender.Name = "cmbGender"
        Me.cmbGender.Size = New System.Drawing.Size(176, 20)
        Me.cmbGender.TabIndex = 2
        '
        'txtdateCurJob
        '
        Me.txtdateCurJob.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtdateCurJob.BackColor = System.Drawing.Color.White
        Me.B_Tip.SetBalloonCaption(Me.txtdateCurJob, "     Date In Current Job")
        Me.B_Tip.SetBalloonText(Me.txtdateCurJob, "Select date of current job if you would like to generate a compensation analysis." &
        "")
        Me.txtdateCurJob.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtdateCurJob.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtdateCurJob.ForeColor = System.Drawing.Color.Blue
        Me.txtdateCurJob.Location = New System.Drawing.Point(732, 101)
        Me.txtdateCurJob.Name = "txtdateCurJob"
        Me.txtdateCurJob.ReadOnly = True
        Me.txtdateCurJob.Size = New System.Drawing.Size(176, 18)
        Me.txtdateCurJob.TabIndex = 10
        '
        'CmbEthnicCode
        '
        Me.CmbEthnicCode.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.B_Tip.SetBalloonCaption(Me.CmbEthnicCode, "     Ethnicity")
        Me.B_Tip.SetBalloonText(Me.CmbEthnicCode, "Select race/ethnicity (Mandatory).")
        Me.CmbEthnicCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbEthnicCode.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CmbEthnicCode.ForeColor = System.Drawing.Color.Blue
        Me.CmbEthnicCode.ItemHeight = 12
        Me.CmbEthnicCode.Items.AddRange(New Object() {"Please select race/ethnicity", "American Indian/Alaskan Native", "Asian", "Black", "Hispanic", "Native Hawaiian/Pacific Islander", "White", "Two or more races"})
        Me.CmbEthnicCode.Location = New System.Drawing.Point(355, 79)
        Me.CmbEthnicCode.Name = "CmbEthnicCode"
        Me.CmbEthnicCode.Size = New System.Drawing.Size(176, 20)
        Me.CmbEthnicCode.TabIndex = 3
        '
        'TxtJobGroupCode
        '
        Me.TxtJobGroupCode.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.B_Tip.SetBalloonCaption(Me.TxtJobGroupCode, "     Job Group Code")
        Me.B_Tip.SetBalloonText(Me.TxtJobGroupCode, "Enter job group code (Mandatory).")
        Me.TxtJobGroupCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtJobGroupCode.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TxtJobGroupCode.ForeColor = System.Drawing.Color.Blue
        Me.TxtJobGroupCode.Location = New System.Drawing.Point(355, 35)
        Me.TxtJobGroupCode.MaxLength = 8
        Me.TxtJobGroupCode.Name = "TxtJobGroupCode"
        Me.TxtJobGroupCode.Size = New System.Drawing.Size(176, 18)
        Me.TxtJobGroupCode.TabIndex = 1
        '
        'TxtDept
        '
        Me.TxtDept.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.B_Tip.SetBalloonCaption(Me.TxtDept, "     Department")
        Me.B_Tip.SetBalloonText(Me.TxtDept, "Enter organizational unit/department (Mandatory).")
        Me.TxtDept.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDept.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TxtDept.ForeColor = System.Drawing.Color.Blue
        Me.TxtDept.Location = New System.Drawing.Point(732, 13)
        Me.TxtDept.MaxLength = 60
        Me.TxtDept.Name = "TxtDept"
        Me.TxtDept.Size = New System.Drawing.Size(176, 18)
        Me.TxtDept.TabIndex = 5
        '
        'pictureBoxInformation
        '
        Me.pictureBoxInformation.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.B_Tip.SetBalloonCaption(Me.pictureBoxInformation, "  Employee Database ")
        Me.B_Tip.SetBalloonText(Me.pictureBoxInformation, resources.GetString("pictureBoxInformation.BalloonText"))
        Me.pictureBoxInformation.Image = CType(resources.GetObject("pictureBoxInformation.Image"), System.Drawing.Image)
        Me.pictureBoxInformation.Location = New System.Drawing.Point(497, 635)
        Me.pictureBoxInformation.Name = "pictureBoxInformation"
        Me.pictureBoxInformation.Size = New System.Drawing.Size(30, 36)
        Me.pictureBoxInformation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictureBoxInformation.TabIndex = 331
        Me.pictureBoxInformation.TabStop = False
        '
        'pictureBoxDateOfCurJob
        '
        Me.pictureBoxDateOfCurJob.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.B_Tip.SetBalloonCaption(Me.pictureBoxDateOfCurJob, "     Clear")
        Me.B_Tip.SetBalloonText(Me.pictureBoxDateOfCurJob, "Click here to clear date in current job.")
        Me.pictureBoxDateOfCurJob.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxDateOfCurJob.Image = My.Resources.Resources.arrow
        Me.pictureBoxDateOfCurJob.Location = New System.Drawing.Point(912, 102)
        Me.pictureBoxDateOfCurJob.Name = "pictureBoxDateOfCurJob"
        Me.pictureBoxDateOfCurJob.Size = New System.Drawing.Size(20, 16)
        Me.pictureBoxDateOfCurJob.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictureBoxDateOfCurJob.TabIndex = 201
        Me.pictureBoxDateOfCurJob.TabStop = False
        '
        'pictureBoxDateofHire
        '
        Me.pictureBoxDateofHire.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.B_Tip.SetBalloonCaption(Me.pictureBoxDateofHire, "     Clear")
        Me.B_Tip.SetBalloonText(Me.pictureBoxDateofHire, "Click here to clear date of hire.")
        Me.pictureBoxDateofHire.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxDateofHire.Image = My.Resources.Resources.arrow
        Me.pictureBoxDateofHire.Location = New System.Drawing.Point(912, 80)
        Me.pictureBoxDateofHire.Name = "pictureBoxDateofHire"
        Me.pictureBoxDateofHire.Size = New System.Drawing.Size(20, 16)
        Me.pictureBoxDateofHire.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictureBoxDateofHire.TabIndex = 200
        Me.pictureBoxDateofHire.TabStop = False
        '
        'Pic_Help
        '
        Me.Pic_Help.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pic_Help.BackColor = System.Drawing.Color.Transparent
        Me.B_Tip.SetBalloonCaption(Me.Pic_Help, "  Employee Database")
        Me.B_Tip.SetBalloonText(Me.Pic_Help, resources.GetString("Pic_Help.BalloonText"))
        Me.Pic_Help.Image = CType(resources.GetObject("Pic_Help.Image"), System.Drawing.Image)
        Me.Pic_Help.Location = New System.Drawing.Point(960, 7)
        Me.Pic_Help.Name = "Pic_Help"
        Me.Pic_Help.Size = New System.Drawing.Size(16, 16)
        Me.Pic_Help.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic_Help.TabIndex = 240
        Me.Pic_Help.TabStop = False
        Me.Pic_Help.Visible = False
        '
        'lblEmployeeDetails
        '
        Me.lblEmployeeDetails.BackColor = System.Drawing.Color.Transparent
        Me.B_Tip.SetBalloonCaption(Me.lblEmployeeDetails, "  Employee Database ")
        Me.B_Tip.SetBalloonText(Me.lblEmployeeDetails, resources.GetString("lblEmployeeDetails.BalloonText"))
        Me.lblEmployeeDetails.ForeColor = System.Drawing.Color.White
        Me.lblEmployeeDetails.Image = My.Resources.Resources.btn_blue_w_line
        Me.lblEmployeeDetails.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblEmployeeDetails.Location = New System.Drawing.Point(9, 94)
        Me.lblEmployeeDetails.Name = "lblEmployeeDetails"
        Me.lblEmployeeDetails.Size = New System.Drawing.Size(244, 50)
        Me.lblEmployeeDetails.TabIndex = 335
        Me.lblEmployeeDetails.Text = "      Employee Details"
        Me.lblEmployeeDetails.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        '
        'btnNextYear
        '
        Me.btnNextYear.BackColor = System.Drawing.SystemColors.Control
        Me.btnNextYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNextYear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNextYear.Image = CType(resources.GetObject("btnNextYear.Image"), System.Drawing.Image)
        Me.btnNextYear.Location = New System.Drawing.Point(147, 6)
        Me.btnNextYear.Name = "btnNextYear"
        Me.btnNextYear.Size = New System.Drawing.Size(16, 16)
        Me.btnNextYear.TabIndex = 5
        Me.btnNextYear.TabStop = False
        Me.btnNextYear.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip1.SetToolTip(Me.btnNextYear, "Next Year")
        Me.btnNextYear.UseVisualStyleBackColor = False
        '
        'btnNextMonth
        '
        Me.btnNextMonth.BackColor = System.Drawing.SystemColors.Control
        Me.btnNextMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNextMonth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNextMonth.Image = CType(resources.GetObject("btnNextMonth.Image"), System.Drawing.Image)
        Me.btnNextMonth.Location = New System.Drawing.Point(130, 6)
        Me.btnNextMonth.Name = "btnNextMonth"
        Me.btnNextMonth.Size = New System.Drawing.Size(16, 16)
        Me.btnNextMonth.TabIndex = 4
        Me.btnNextMonth.TabStop = False
        Me.btnNextMonth.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip1.SetToolTip(Me.btnNextMonth, "Next Month")
        Me.btnNextMonth.UseVisualStyleBackColor = False
        '
        'btnPrevMonth
        '
        Me.btnPrevMonth.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrevMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevMonth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPrevMonth.Image = CType(resources.GetObject("btnPrevMonth.Image"), System.Drawing.Image)
        Me.btnPrevMonth.Location = New System.Drawing.Point(18, 6)
        Me.btnPrevMonth.Name = "btnPrevMonth"
        Me.btnPrevMonth.Size = New System.Drawing.Size(16, 16)
        Me.btnPrevMonth.TabIndex = 3
        Me.btnPrevMonth.TabStop = False
        Me.btnPrevMonth.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip1.SetToolTip(Me.btnPrevMonth, "Previous Month")
        Me.btnPrevMonth.UseVisualStyleBackColor = False
        '
        'btnPrevYear
        '
        Me.btnPrevYear.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrevYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevYear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPrevYear.Image = CType(resources.GetObject("btnPrevYear.Image"), System.Drawing.Image)
        Me.btnPrevYear.Location = New System.Drawing.Point(1, 6)
        Me.btnPrevYear.Name = "btnPrevYear"
        Me.btnPrevYear.Size = New System.Drawing.Size(16, 16)
        Me.btnPrevYear.TabIndex = 2
        Me.btnPrevYear.TabStop = False
        Me.btnPrevYear.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip1.SetToolTip(Me.btnPrevYear, "Previous Year")
        Me.btnPrevYear.UseVisualStyleBackColor = False
        '
        'ContextMenuStripViewReports
        '
        Me.ContextMenuStripViewReports.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewEmployeeDatabase1ToolStripMenuItem, Me.ViewCompensationAnalysisToolStripMenuItem1})
        Me.ContextMenuStripViewReports.Name = "ContextMenuStripViewReports"
        Me.ContextMenuStripViewReports.Size = New System.Drawing.Size(227, 48)
        '
        'ViewEmployeeDatabase1ToolStripMenuItem
        '
        Me.ViewEmployeeDatabase1ToolStripMenuItem.Name = "ViewEmployeeDatabase1ToolStripMenuItem"
        Me.ViewEmployeeDatabase1ToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.ViewEmployeeDatabase1ToolStripMenuItem.Text = "View Employee Database"
        '
        'ViewCompensationAnalysisToolStripMenuItem1
        '
        Me.ViewCompensationAnalysisToolStripMenuItem1.Name = "ViewCompensationAnalysisToolStripMenuItem1"
        Me.ViewCompensationAnalysisToolStripMenuItem1.Size = New System.Drawing.Size(226, 22)
        Me.ViewCompensationAnalysisToolStripMenuItem1.Text = "View Compensation Analysis"
        '
        'ViewEmployeeDatabaseToolStripMenuItem
        '
        Me.ViewEmployeeDatabaseToolStripMenuItem.Name = "ViewEmployeeDatabaseToolStripMenuItem"
        Me.ViewEmployeeDatabaseToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.ViewEmployeeDatabaseToolStripMenuItem.Text = "View Employee Database"
        '
        'ViewCompensationAnalysisToolStripMenuItem
        '
        Me.ViewCompensationAnalysisToolStripMenuItem.Name = "ViewCompensationAnalysisToolStripMenuItem"
        Me.ViewCompensationAnalysisToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.ViewCompensationAnalysisToolStripMenuItem.Text = "View Compensation Analysis"
        '
        'pnlCalendarTitle1
        '
        Me.pnlCalendarTitle1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.pnlCalendarTitle1.BackColor = System.Drawing.Color.SteelBlue
        Me.pnlCalendarTitle1.Controls.Add(Me.btnNextYear)
        Me.pnlCalendarTitle1.Controls.Add(Me.btnNextMonth)
        Me.pnlCalendarTitle1.Controls.Add(Me.btnPrevMonth)
        Me.pnlCalendarTitle1.Controls.Add(Me.cmbYear)
        Me.pnlCalendarTitle1.Controls.Add(Me.cmbMonths)
        Me.pnlCalendarTitle1.Controls.Add(Me.btnPrevYear)
        Me.pnlCalendarTitle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.pnlCalendarTitle1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCalendarTitle1.Location = New System.Drawing.Point(754, 171)
        Me.pnlCalendarTitle1.Name = "pnlCalendarTitle1"
        Me.pnlCalendarTitle1.Size = New System.Drawing.Size(164, 29)
        Me.pnlCalendarTitle1.TabIndex = 326
        Me.pnlCalendarTitle1.Visible = False
        '
        'cmbYear
        '
        Me.cmbYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cmbYear.ItemHeight = 13
        Me.cmbYear.Location = New System.Drawing.Point(81, 4)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(48, 21)
        Me.cmbYear.TabIndex = 1
        '
        'cmbMonths
        '
        Me.cmbMonths.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonths.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cmbMonths.ItemHeight = 13
        Me.cmbMonths.Location = New System.Drawing.Point(35, 4)
        Me.cmbMonths.Name = "cmbMonths"
        Me.cmbMonths.Size = New System.Drawing.Size(44, 21)
        Me.cmbMonths.TabIndex = 0
        '
        'MCal
        '
        Me.MCal.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.MCal.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.MCal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.MCal.Location = New System.Drawing.Point(754, 171)
        Me.MCal.Name = "MCal"
        Me.MCal.ScrollChange = 1
        Me.MCal.TabIndex = 200
        Me.MCal.TitleBackColor = System.Drawing.Color.SteelBlue
        Me.MCal.TitleForeColor = System.Drawing.Color.WhiteSmoke
        Me.MCal.TrailingForeColor = System.Drawing.Color.DarkGoldenrod
        Me.MCal.Visible = False
        '
        'DGEmployee
        '
        Me.DGEmployee.AllowDrop = True
        Me.DGEmployee.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGEmployee.BackColor = System.Drawing.Color.White
        Me.DGEmployee.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.DGEmployee.CaptionFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.DGEmployee.CaptionVisible = False
        Me.DGEmployee.DataMember = ""
        Me.DGEmployee.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.DGEmployee.HeaderBackColor = System.Drawing.SystemColors.Desktop
        Me.DGEmployee.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DGEmployee.Location = New System.Drawing.Point(173, 298)
        Me.DGEmployee.Name = "DGEmployee"
        Me.DGEmployee.ReadOnly = True
        Me.DGEmployee.Size = New System.Drawing.Size(820, 331)
        Me.DGEmployee.TabIndex = 27
        Me.DGEmployee.TabStop = False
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
        Me.panelBottom.TabIndex = 330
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
        'panelEmployeeDetails
        '
        Me.panelEmployeeDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelEmployeeDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelEmployeeDetails.Controls.Add(Me.pictureBoxDateOfCurJob)
        Me.panelEmployeeDetails.Controls.Add(Me.pictureBoxDateofHire)
        Me.panelEmployeeDetails.Controls.Add(Me.Label10)
        Me.panelEmployeeDetails.Controls.Add(Me.lbl_JobGroups)
        Me.panelEmployeeDetails.Controls.Add(Me.chkCarporate)
        Me.panelEmployeeDetails.Controls.Add(Me.txtsalGrade)
        Me.panelEmployeeDetails.Controls.Add(Me.txtEmpID)
        Me.panelEmployeeDetails.Controls.Add(Me.Label11)
        Me.panelEmployeeDetails.Controls.Add(Me.Label2)
        Me.panelEmployeeDetails.Controls.Add(Me.Label9)
        Me.panelEmployeeDetails.Controls.Add(Me.txtSal)
        Me.panelEmployeeDetails.Controls.Add(Me.TxtDateofHire)
        Me.panelEmployeeDetails.Controls.Add(Me.cmbGender)
        Me.panelEmployeeDetails.Controls.Add(Me.txtdateCurJob)
        Me.panelEmployeeDetails.Controls.Add(Me.Label4)
        Me.panelEmployeeDetails.Controls.Add(Me.Lbl_Total_Count)
        Me.panelEmployeeDetails.Controls.Add(Me.Label8)
        Me.panelEmployeeDetails.Controls.Add(Me.CmbEthnicCode)
        Me.panelEmployeeDetails.Controls.Add(Me.TxtJobGroupCode)
        Me.panelEmployeeDetails.Controls.Add(Me.txtJobTitle)
        Me.panelEmployeeDetails.Controls.Add(Me.Label6)
        Me.panelEmployeeDetails.Controls.Add(Me.Label5)
        Me.panelEmployeeDetails.Controls.Add(Me.TxtDept)
        Me.panelEmployeeDetails.Controls.Add(Me.Label7)
        Me.panelEmployeeDetails.Controls.Add(Me.Label3)
        Me.panelEmployeeDetails.Controls.Add(Me.Label1)
        Me.panelEmployeeDetails.Location = New System.Drawing.Point(20, 90)
        Me.panelEmployeeDetails.Name = "panelEmployeeDetails"
        Me.panelEmployeeDetails.Size = New System.Drawing.Size(973, 190)
        Me.panelEmployeeDetails.TabIndex = 324
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(11, 163)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(373, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Import your employee roster or key in one employee at a time."
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbl_JobGroups
        '
        Me.lbl_JobGroups.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lbl_JobGroups.BackColor = System.Drawing.Color.Transparent
        Me.lbl_JobGroups.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_JobGroups.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_JobGroups.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(99, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.lbl_JobGroups.Location = New System.Drawing.Point(422, 145)
        Me.lbl_JobGroups.Name = "lbl_JobGroups"
        Me.lbl_JobGroups.Size = New System.Drawing.Size(200, 18)
        Me.lbl_JobGroups.TabIndex = 199
        Me.lbl_JobGroups.Text = "Job Groups :"
        '
        'txtEmpID
        '
        Me.txtEmpID.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtEmpID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpID.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtEmpID.ForeColor = System.Drawing.Color.Blue
        Me.txtEmpID.Location = New System.Drawing.Point(355, 13)
        Me.txtEmpID.MaxLength = 40
        Me.txtEmpID.Name = "txtEmpID"
        Me.txtEmpID.Size = New System.Drawing.Size(176, 18)
        Me.txtEmpID.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label11.Location = New System.Drawing.Point(596, 101)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(134, 18)
        Me.Label11.TabIndex = 53
        Me.Label11.Text = "Date in Current Job:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(243, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 18)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Job Group Code:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.Location = New System.Drawing.Point(631, 79)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 18)
        Me.Label9.TabIndex = 52
        Me.Label9.Text = "Date of Hire:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.Location = New System.Drawing.Point(259, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 18)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Ethnicity:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Total_Count
        '
        Me.Lbl_Total_Count.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Lbl_Total_Count.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Total_Count.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Total_Count.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Lbl_Total_Count.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(99, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.Lbl_Total_Count.Location = New System.Drawing.Point(422, 123)
        Me.Lbl_Total_Count.Name = "Lbl_Total_Count"
        Me.Lbl_Total_Count.Size = New System.Drawing.Size(200, 18)
        Me.Lbl_Total_Count.TabIndex = 48
        Me.Lbl_Total_Count.Text = "Employees :"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.Location = New System.Drawing.Point(596, 57)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(134, 18)
        Me.Label8.TabIndex = 40
        Me.Label8.Text = "Salary Level/Grade:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtJobTitle
        '
        Me.txtJobTitle.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtJobTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtJobTitle.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtJobTitle.ForeColor = System.Drawing.Color.Blue
        Me.txtJobTitle.Location = New System.Drawing.Point(355, 101)
        Me.txtJobTitle.MaxLength = 50
        Me.txtJobTitle.Name = "txtJobTitle"
        Me.txtJobTitle.Size = New System.Drawing.Size(176, 18)
        Me.txtJobTitle.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.Location = New System.Drawing.Point(604, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 18)
        Me.Label6.TabIndex = 36
        Me.Label6.Text = "Org. Unit Or Dept.:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.Location = New System.Drawing.Point(259, 101)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 18)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Job Title:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.Location = New System.Drawing.Point(604, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 18)
        Me.Label7.TabIndex = 38
        Me.Label7.Text = "Salary:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(259, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 18)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Gender:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(259, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 18)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Employee ID:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panelAction
        '
        Me.panelAction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelAction.BackColor = System.Drawing.SystemColors.Control
        Me.panelAction.BackgroundImage = My.Resources.Resources.EEO_r2_c5_s1
        Me.panelAction.Controls.Add(Me.pictureBoxSearch)
        Me.panelAction.Controls.Add(Me.txtSearch)
        Me.panelAction.Controls.Add(Me.pictureBoxClear)
        Me.panelAction.Controls.Add(Me.pictureBoxDeleteAll)
        Me.panelAction.Controls.Add(Me.pictureBoxDelete)
        Me.panelAction.Controls.Add(Me.pictureBoxViewReport)
        Me.panelAction.Controls.Add(Me.pictureBoxImport)
        Me.panelAction.Controls.Add(Me.pictureBoxSave)
        Me.panelAction.Location = New System.Drawing.Point(0, 0)
        Me.panelAction.Name = "panelAction"
        Me.panelAction.Size = New System.Drawing.Size(1008, 40)
        Me.panelAction.TabIndex = 334
        '
        'pictureBoxSearch
        '
        Me.pictureBoxSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pictureBoxSearch.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxSearch.BackgroundImage = My.Resources.Resources.Search1
        Me.pictureBoxSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxSearch.ContextMenuStrip = Me.ContextMenuStripViewReports
        Me.pictureBoxSearch.Location = New System.Drawing.Point(901, 9)
        Me.pictureBoxSearch.Name = "pictureBoxSearch"
        Me.pictureBoxSearch.Size = New System.Drawing.Size(93, 26)
        Me.pictureBoxSearch.TabIndex = 7
        Me.pictureBoxSearch.TabStop = False
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(47, Byte), Integer), CType(CType(49, Byte), Integer))
        Me.txtSearch.ForeColor = System.Drawing.Color.White
        Me.txtSearch.Location = New System.Drawing.Point(752, 11)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(143, 20)
        Me.txtSearch.TabIndex = 6
        Me.txtSearch.Text = "Type here"
        '
        'pictureBoxClear
        '
        Me.pictureBoxClear.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxClear.BackgroundImage = CType(resources.GetObject("pictureBoxClear.BackgroundImage"), System.Drawing.Image)
        Me.pictureBoxClear.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxClear.ContextMenuStrip = Me.ContextMenuStripViewReports
        Me.pictureBoxClear.Location = New System.Drawing.Point(517, 9)
        Me.pictureBoxClear.Name = "pictureBoxClear"
        Me.pictureBoxClear.Size = New System.Drawing.Size(76, 26)
        Me.pictureBoxClear.TabIndex = 5
        Me.pictureBoxClear.TabStop = False
        '
        'pictureBoxDeleteAll
        '
        Me.pictureBoxDeleteAll.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxDeleteAll.BackgroundImage = CType(resources.GetObject("pictureBoxDeleteAll.BackgroundImage"), System.Drawing.Image)
        Me.pictureBoxDeleteAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxDeleteAll.ContextMenuStrip = Me.ContextMenuStripViewReports
        Me.pictureBoxDeleteAll.Location = New System.Drawing.Point(403, 9)
        Me.pictureBoxDeleteAll.Name = "pictureBoxDeleteAll"
        Me.pictureBoxDeleteAll.Size = New System.Drawing.Size(108, 26)
        Me.pictureBoxDeleteAll.TabIndex = 4
        Me.pictureBoxDeleteAll.TabStop = False
        '
        'pictureBoxDelete
        '
        Me.pictureBoxDelete.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxDelete.BackgroundImage = CType(resources.GetObject("pictureBoxDelete.BackgroundImage"), System.Drawing.Image)
        Me.pictureBoxDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxDelete.ContextMenuStrip = Me.ContextMenuStripViewReports
        Me.pictureBoxDelete.Location = New System.Drawing.Point(314, 9)
        Me.pictureBoxDelete.Name = "pictureBoxDelete"
        Me.pictureBoxDelete.Size = New System.Drawing.Size(83, 26)
        Me.pictureBoxDelete.TabIndex = 3
        Me.pictureBoxDelete.TabStop = False
        '
        'pictureBoxViewReport
        '
        Me.pictureBoxViewReport.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxViewReport.BackgroundImage = CType(resources.GetObject("pictureBoxViewReport.BackgroundImage"), System.Drawing.Image)
        Me.pictureBoxViewReport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxViewReport.ContextMenuStrip = Me.ContextMenuStripViewReports
        Me.pictureBoxViewReport.Location = New System.Drawing.Point(188, 9)
        Me.pictureBoxViewReport.Name = "pictureBoxViewReport"
        Me.pictureBoxViewReport.Size = New System.Drawing.Size(120, 26)
        Me.pictureBoxViewReport.TabIndex = 2
        Me.pictureBoxViewReport.TabStop = False
        '
        'pictureBoxImport
        '
        Me.pictureBoxImport.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxImport.BackgroundImage = CType(resources.GetObject("pictureBoxImport.BackgroundImage"), System.Drawing.Image)
        Me.pictureBoxImport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxImport.Location = New System.Drawing.Point(88, 9)
        Me.pictureBoxImport.Name = "pictureBoxImport"
        Me.pictureBoxImport.Size = New System.Drawing.Size(94, 26)
        Me.pictureBoxImport.TabIndex = 1
        Me.pictureBoxImport.TabStop = False
        '
        'pictureBoxSave
        '
        Me.pictureBoxSave.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxSave.BackgroundImage = My.Resources.Resources.Save1
        Me.pictureBoxSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxSave.Location = New System.Drawing.Point(12, 9)
        Me.pictureBoxSave.Name = "pictureBoxSave"
        Me.pictureBoxSave.Size = New System.Drawing.Size(70, 26)
        Me.pictureBoxSave.TabIndex = 0
        Me.pictureBoxSave.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Image = My.Resources.Resources.previous
        Me.PictureBox4.Location = New System.Drawing.Point(20, 643)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(96, 24)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox4.TabIndex = 321
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox5.Image = My.Resources.Resources.Next_Step
        Me.PictureBox5.Location = New System.Drawing.Point(900, 643)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(96, 24)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox5.TabIndex = 320
        Me.PictureBox5.TabStop = False
        '
        'PnlTopInfo
        '
        Me.PnlTopInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlTopInfo.BackColor = System.Drawing.Color.LightYellow
        Me.PnlTopInfo.BackgroundImage = My.Resources.Resources.EEO_r4_c7_s1
        Me.PnlTopInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlTopInfo.Controls.Add(Me.Pic_Help)
        Me.PnlTopInfo.Controls.Add(Me.lblDataBaseName)
        Me.PnlTopInfo.Controls.Add(Me.lbl_AAPName)
        Me.PnlTopInfo.Location = New System.Drawing.Point(0, 41)
        Me.PnlTopInfo.Name = "PnlTopInfo"
        Me.PnlTopInfo.Size = New System.Drawing.Size(1008, 30)
        Me.PnlTopInfo.TabIndex = 322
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
        Me.lblDataBaseName.Size = New System.Drawing.Size(432, 18)
        Me.lblDataBaseName.TabIndex = 242
        Me.lblDataBaseName.Text = "Employee DataBase - Step 2"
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
        Me.lbl_AAPName.TabIndex = 236
        Me.lbl_AAPName.Text = "<<AAPNAME>>"
        Me.lbl_AAPName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panelGoTo
        '
        Me.panelGoTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panelGoTo.Controls.Add(Me.lblGoTo)
        Me.panelGoTo.Controls.Add(Me.LinkLabelStep12)
        Me.panelGoTo.Controls.Add(Me.LinkLabelStep11)
        Me.panelGoTo.Controls.Add(Me.LinkLabelStep10)
        Me.panelGoTo.Controls.Add(Me.LinkLabelStep9)
        Me.panelGoTo.Controls.Add(Me.LinkLabelStep8)
        Me.panelGoTo.Controls.Add(Me.LinkLabelStep7)
        Me.panelGoTo.Controls.Add(Me.LinkLabelStep6)
        Me.panelGoTo.Controls.Add(Me.LinkLabelStep5)
        Me.panelGoTo.Controls.Add(Me.LinkLabelStep4)
        Me.panelGoTo.Controls.Add(Me.LinkLabelStep3)
        Me.panelGoTo.Controls.Add(Me.LinkLabelStep2)
        Me.panelGoTo.Controls.Add(Me.LinkLabelStep1)
        Me.panelGoTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.panelGoTo.Location = New System.Drawing.Point(1, 420)
        Me.panelGoTo.Name = "panelGoTo"
        Me.panelGoTo.Size = New System.Drawing.Size(181, 204)
        Me.panelGoTo.TabIndex = 345
        '
        'lblGoTo
        '
        Me.lblGoTo.BackColor = System.Drawing.Color.Gold
        Me.lblGoTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGoTo.ForeColor = System.Drawing.Color.Red
        Me.lblGoTo.Location = New System.Drawing.Point(4, 5)
        Me.lblGoTo.Name = "lblGoTo"
        Me.lblGoTo.Size = New System.Drawing.Size(130, 15)
        Me.lblGoTo.TabIndex = 21
        Me.lblGoTo.Text = "GO TO:"
        '
        'LinkLabelStep12
        '
        Me.LinkLabelStep12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelStep12.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelStep12.LinkColor = System.Drawing.Color.Green
        Me.LinkLabelStep12.Location = New System.Drawing.Point(4, 185)
        Me.LinkLabelStep12.Name = "LinkLabelStep12"
        Me.LinkLabelStep12.Size = New System.Drawing.Size(130, 15)
        Me.LinkLabelStep12.TabIndex = 11
        Me.LinkLabelStep12.TabStop = True
        Me.LinkLabelStep12.Tag = "menu_FinalStep"
        Me.LinkLabelStep12.Text = "Step 12 - Narratives"
        Me.LinkLabelStep12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelStep11
        '
        Me.LinkLabelStep11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelStep11.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelStep11.LinkColor = System.Drawing.Color.Green
        Me.LinkLabelStep11.Location = New System.Drawing.Point(4, 170)
        Me.LinkLabelStep11.Name = "LinkLabelStep11"
        Me.LinkLabelStep11.Size = New System.Drawing.Size(130, 15)
        Me.LinkLabelStep11.TabIndex = 10
        Me.LinkLabelStep11.TabStop = True
        Me.LinkLabelStep11.Tag = "menu_TableOfContents"
        Me.LinkLabelStep11.Text = "Step 11 - AAP Contents"
        Me.LinkLabelStep11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelStep10
        '
        Me.LinkLabelStep10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelStep10.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelStep10.LinkColor = System.Drawing.Color.Green
        Me.LinkLabelStep10.Location = New System.Drawing.Point(4, 155)
        Me.LinkLabelStep10.Name = "LinkLabelStep10"
        Me.LinkLabelStep10.Size = New System.Drawing.Size(130, 15)
        Me.LinkLabelStep10.TabIndex = 9
        Me.LinkLabelStep10.TabStop = True
        Me.LinkLabelStep10.Tag = "menu_ActionOrientedProgram"
        Me.LinkLabelStep10.Text = "Step 10 - AOP"
        Me.LinkLabelStep10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelStep9
        '
        Me.LinkLabelStep9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelStep9.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelStep9.LinkColor = System.Drawing.Color.Green
        Me.LinkLabelStep9.Location = New System.Drawing.Point(4, 140)
        Me.LinkLabelStep9.Name = "LinkLabelStep9"
        Me.LinkLabelStep9.Size = New System.Drawing.Size(130, 15)
        Me.LinkLabelStep9.TabIndex = 8
        Me.LinkLabelStep9.TabStop = True
        Me.LinkLabelStep9.Tag = "menu_ImpactAnalysisTermination"
        Me.LinkLabelStep9.Text = "Step 9 - Terminations"
        Me.LinkLabelStep9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelStep8
        '
        Me.LinkLabelStep8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelStep8.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelStep8.LinkColor = System.Drawing.Color.Green
        Me.LinkLabelStep8.Location = New System.Drawing.Point(4, 125)
        Me.LinkLabelStep8.Name = "LinkLabelStep8"
        Me.LinkLabelStep8.Size = New System.Drawing.Size(130, 15)
        Me.LinkLabelStep8.TabIndex = 7
        Me.LinkLabelStep8.TabStop = True
        Me.LinkLabelStep8.Tag = "menu_ImpactAnalysisPromotion"
        Me.LinkLabelStep8.Text = "Step 8 - Promotions"
        Me.LinkLabelStep8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelStep7
        '
        Me.LinkLabelStep7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelStep7.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelStep7.LinkColor = System.Drawing.Color.Green
        Me.LinkLabelStep7.Location = New System.Drawing.Point(4, 110)
        Me.LinkLabelStep7.Name = "LinkLabelStep7"
        Me.LinkLabelStep7.Size = New System.Drawing.Size(130, 15)
        Me.LinkLabelStep7.TabIndex = 6
        Me.LinkLabelStep7.TabStop = True
        Me.LinkLabelStep7.Tag = "menu_ImpactAnalysisHiring"
        Me.LinkLabelStep7.Text = "Step 7 - Hiring"
        Me.LinkLabelStep7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelStep6
        '
        Me.LinkLabelStep6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelStep6.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelStep6.LinkColor = System.Drawing.Color.Green
        Me.LinkLabelStep6.Location = New System.Drawing.Point(4, 95)
        Me.LinkLabelStep6.Name = "LinkLabelStep6"
        Me.LinkLabelStep6.Size = New System.Drawing.Size(130, 15)
        Me.LinkLabelStep6.TabIndex = 5
        Me.LinkLabelStep6.TabStop = True
        Me.LinkLabelStep6.Tag = "menu_PriorYearAnalysis"
        Me.LinkLabelStep6.Text = "Step 6 - PYP"
        Me.LinkLabelStep6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelStep5
        '
        Me.LinkLabelStep5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelStep5.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelStep5.LinkColor = System.Drawing.Color.Green
        Me.LinkLabelStep5.Location = New System.Drawing.Point(4, 80)
        Me.LinkLabelStep5.Name = "LinkLabelStep5"
        Me.LinkLabelStep5.Size = New System.Drawing.Size(130, 15)
        Me.LinkLabelStep5.TabIndex = 4
        Me.LinkLabelStep5.TabStop = True
        Me.LinkLabelStep5.Tag = "menu_AvailabilityAnalysis"
        Me.LinkLabelStep5.Text = "Step 5 - Avail. Analysis"
        Me.LinkLabelStep5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelStep4
        '
        Me.LinkLabelStep4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelStep4.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelStep4.LinkColor = System.Drawing.Color.Green
        Me.LinkLabelStep4.Location = New System.Drawing.Point(4, 65)
        Me.LinkLabelStep4.Name = "LinkLabelStep4"
        Me.LinkLabelStep4.Size = New System.Drawing.Size(130, 15)
        Me.LinkLabelStep4.TabIndex = 3
        Me.LinkLabelStep4.TabStop = True
        Me.LinkLabelStep4.Tag = "menu_CensusDatabase"
        Me.LinkLabelStep4.Text = "Step 4 - Recruit. Areas"
        Me.LinkLabelStep4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelStep3
        '
        Me.LinkLabelStep3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelStep3.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelStep3.LinkColor = System.Drawing.Color.Green
        Me.LinkLabelStep3.Location = New System.Drawing.Point(4, 50)
        Me.LinkLabelStep3.Name = "LinkLabelStep3"
        Me.LinkLabelStep3.Size = New System.Drawing.Size(130, 15)
        Me.LinkLabelStep3.TabIndex = 2
        Me.LinkLabelStep3.TabStop = True
        Me.LinkLabelStep3.Tag = "menu_FeederDatabase"
        Me.LinkLabelStep3.Text = "Step 3 - Job Groups"
        Me.LinkLabelStep3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelStep2
        '
        Me.LinkLabelStep2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelStep2.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelStep2.LinkColor = System.Drawing.Color.Green
        Me.LinkLabelStep2.Location = New System.Drawing.Point(4, 35)
        Me.LinkLabelStep2.Name = "LinkLabelStep2"
        Me.LinkLabelStep2.Size = New System.Drawing.Size(130, 15)
        Me.LinkLabelStep2.TabIndex = 1
        Me.LinkLabelStep2.TabStop = True
        Me.LinkLabelStep2.Tag = "menu_EmployeeDatabase"
        Me.LinkLabelStep2.Text = "Step 2 - Employees"
        Me.LinkLabelStep2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelStep1
        '
        Me.LinkLabelStep1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelStep1.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelStep1.LinkColor = System.Drawing.Color.Green
        Me.LinkLabelStep1.Location = New System.Drawing.Point(4, 20)
        Me.LinkLabelStep1.Name = "LinkLabelStep1"
        Me.LinkLabelStep1.Size = New System.Drawing.Size(130, 15)
        Me.LinkLabelStep1.TabIndex = 0
        Me.LinkLabelStep1.TabStop = True
        Me.LinkLabelStep1.Tag = "menu_PreliminaryData"
        Me.LinkLabelStep1.Text = "Step 1 - Company Info."
        Me.LinkLabelStep1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Frm_EmployeeDatabase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 702)
        Me.Controls.Add(Me.pnlCalendarTitle1)
        Me.Controls.Add(Me.lblEmployeeDetails)
        Me.Controls.Add(Me.MCal)
        Me.Controls.Add(Me.panelAction)
        Me.Controls.Add(Me.DGEmployee)
        Me.Controls.Add(Me.pictureBoxInformation)
        Me.Controls.Add(Me.panelBottom)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.panelEmployeeDetails)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PnlTopInfo)
        Me.Controls.Add(Me.panelGoTo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(1024, 726)
        Me.Name = "Frm_EmployeeDatabase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EvraZo-Employee Database"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CType(Me.pictureBoxInformation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxDateOfCurJob, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxDateofHire, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_Help, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripViewReports.ResumeLayout(False)
        Me.pnlCalendarTitle1.ResumeLayout(False)
        CType(Me.DGEmployee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelBottom.ResumeLayout(False)
        CType(Me.pictureBoxLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelEmployeeDetails.ResumeLayout(False)
        Me.panelEmployeeDetails.PerformLayout()
        Me.panelAction.ResumeLayout(False)
        Me.panelAction.PerformLayout()
        CType(Me.pictureBoxSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxClear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxDeleteAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxViewReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlTopInfo.ResumeLayout(False)
        Me.panelGoTo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
