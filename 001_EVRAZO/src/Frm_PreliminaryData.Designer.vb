<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_PreliminaryData
    Inherits MDIChild

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents PnlTopInfo As System.Windows.Forms.Panel
    Friend WithEvents lbl_AAPName As System.Windows.Forms.Label
    Friend WithEvents lblDataBaseName As System.Windows.Forms.Label
    Friend WithEvents txt_CompanyName As System.Windows.Forms.TextBox
    Friend WithEvents txt_CompanyAddress As System.Windows.Forms.TextBox
    Friend WithEvents txt_CompanyCity As System.Windows.Forms.TextBox
    Friend WithEvents txt_CompanyState As System.Windows.Forms.TextBox
    Friend WithEvents txt_CompanyZipCode As System.Windows.Forms.TextBox
    Friend WithEvents dtp_AAPYearStarted As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtp_AAPYearEnded As System.Windows.Forms.DateTimePicker
    Friend WithEvents txt_LogoPath As System.Windows.Forms.TextBox
    Friend WithEvents pictureBoxBrowse As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxSave As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxInformation As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents panelGoTo As System.Windows.Forms.Panel
    Friend WithEvents lblGoTo As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PnlTopInfo = New System.Windows.Forms.Panel()
        Me.lbl_AAPName = New System.Windows.Forms.Label()
        Me.lblDataBaseName = New System.Windows.Forms.Label()
        Me.txt_CompanyName = New System.Windows.Forms.TextBox()
        Me.txt_CompanyAddress = New System.Windows.Forms.TextBox()
        Me.txt_CompanyCity = New System.Windows.Forms.TextBox()
        Me.txt_CompanyState = New System.Windows.Forms.TextBox()
        Me.txt_CompanyZipCode = New System.Windows.Forms.TextBox()
        Me.dtp_AAPYearStarted = New System.Windows.Forms.DateTimePicker()
        Me.dtp_AAPYearEnded = New System.Windows.Forms.DateTimePicker()
        Me.txt_LogoPath = New System.Windows.Forms.TextBox()
        Me.pictureBoxBrowse = New System.Windows.Forms.PictureBox()
        Me.pictureBoxSave = New System.Windows.Forms.PictureBox()
        Me.pictureBoxInformation = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.panelGoTo = New System.Windows.Forms.Panel()
        Me.lblGoTo = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PnlTopInfo.SuspendLayout()
        Me.panelGoTo.SuspendLayout()
        Me.SuspendLayout()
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
        Me.PnlTopInfo.Location = New System.Drawing.Point(0, 0)
        Me.PnlTopInfo.Name = "PnlTopInfo"
        Me.PnlTopInfo.Size = New System.Drawing.Size(1008, 30)
        '
        'lbl_AAPName
        '
        Me.lbl_AAPName.BackColor = System.Drawing.Color.Transparent
        Me.lbl_AAPName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lbl_AAPName.ForeColor = System.Drawing.Color.White
        Me.lbl_AAPName.Location = New System.Drawing.Point(20, 7)
        Me.lbl_AAPName.Name = "lbl_AAPName"
        Me.lbl_AAPName.Size = New System.Drawing.Size(288, 16)
        Me.lbl_AAPName.Text = "<<AAPNAME>>"
        '
        'lblDataBaseName
        '
        Me.lblDataBaseName.BackColor = System.Drawing.Color.Transparent
        Me.lblDataBaseName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblDataBaseName.ForeColor = System.Drawing.Color.White
        Me.lblDataBaseName.Location = New System.Drawing.Point(308, 5)
        Me.lblDataBaseName.Name = "lblDataBaseName"
        Me.lblDataBaseName.Size = New System.Drawing.Size(408, 18)
        Me.lblDataBaseName.Text = "Company Information – Step 1"
        Me.lblDataBaseName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'entry fields, each with its caption
        '
        Dim y As Integer = 60
        For Each field As Object() In New Object() {
                New Object() {"Company Name:", txt_CompanyName, 85}, New Object() {"Address:", txt_CompanyAddress, 100},
                New Object() {"City:", txt_CompanyCity, 50}, New Object() {"State:", txt_CompanyState, 150},
                New Object() {"Zip Code:", txt_CompanyZipCode, 8}, New Object() {"AAP Year Started:", dtp_AAPYearStarted, 0},
                New Object() {"AAP Year Ended:", dtp_AAPYearEnded, 0}, New Object() {"Company Logo:", txt_LogoPath, 0}}
            Dim entry As Control = CType(field(1), Control)
            Me.Controls.Add(New System.Windows.Forms.Label With {.Text = CStr(field(0)), .Location = New System.Drawing.Point(220, y + 3), .Size = New System.Drawing.Size(150, 18)})
            entry.Location = New System.Drawing.Point(380, y)
            entry.Size = New System.Drawing.Size(360, 20)
            entry.TabIndex = y
            If TypeOf entry Is TextBox AndAlso CInt(field(2)) > 0 Then CType(entry, TextBox).MaxLength = CInt(field(2))
            Me.Controls.Add(entry)
            y += 32
        Next
        Me.txt_CompanyName.Name = "txt_CompanyName"
        Me.txt_CompanyAddress.Name = "txt_CompanyAddress"
        Me.txt_CompanyCity.Name = "txt_CompanyCity"
        Me.txt_CompanyState.Name = "txt_CompanyState"
        Me.txt_CompanyZipCode.Name = "txt_CompanyZipCode"
        Me.dtp_AAPYearStarted.Name = "dtp_AAPYearStarted"
        Me.dtp_AAPYearStarted.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtp_AAPYearEnded.Name = "dtp_AAPYearEnded"
        Me.dtp_AAPYearEnded.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.txt_LogoPath.Name = "txt_LogoPath"
        '
        'pictureBoxBrowse
        '
        Me.pictureBoxBrowse.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxBrowse.Image = My.Resources.browse
        Me.pictureBoxBrowse.Location = New System.Drawing.Point(750, y - 32)
        Me.pictureBoxBrowse.Name = "pictureBoxBrowse"
        Me.pictureBoxBrowse.Size = New System.Drawing.Size(70, 24)
        Me.pictureBoxBrowse.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'pictureBoxSave
        '
        Me.pictureBoxSave.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxSave.BackgroundImage = My.Resources.Save1
        Me.pictureBoxSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxSave.Location = New System.Drawing.Point(380, y + 10)
        Me.pictureBoxSave.Name = "pictureBoxSave"
        Me.pictureBoxSave.Size = New System.Drawing.Size(70, 26)
        '
        'pictureBoxInformation
        '
        Me.pictureBoxInformation.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.pictureBoxInformation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBoxInformation.Image = My.Resources.Information
        Me.pictureBoxInformation.Location = New System.Drawing.Point(497, 635)
        Me.pictureBoxInformation.Name = "pictureBoxInformation"
        Me.pictureBoxInformation.Size = New System.Drawing.Size(30, 36)
        Me.pictureBoxInformation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'PictureBox5
        '
        Me.PictureBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox5.Image = My.Resources.Next_Step
        Me.PictureBox5.Location = New System.Drawing.Point(900, 643)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(96, 24)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'panelGoTo: lblGoTo and one link per step, whose Tag is the menu name Frm_MDI.GoToStep reads
        '
        Me.panelGoTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panelGoTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.panelGoTo.Location = New System.Drawing.Point(6, 330)
        Me.panelGoTo.Name = "panelGoTo"
        Me.panelGoTo.Size = New System.Drawing.Size(181, 204)
        Me.lblGoTo.BackColor = System.Drawing.Color.Gold
        Me.lblGoTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblGoTo.ForeColor = System.Drawing.Color.Red
        Me.lblGoTo.Location = New System.Drawing.Point(4, 5)
        Me.lblGoTo.Name = "lblGoTo"
        Me.lblGoTo.Size = New System.Drawing.Size(130, 15)
        Me.lblGoTo.Text = "GO TO:"
        Me.panelGoTo.Controls.Add(Me.lblGoTo)
        Dim steps(,) As String = {{"menu_PreliminaryData", "Step 1 - Company Info."}, {"menu_EmployeeDatabase", "Step 2 - Employees"},
            {"menu_FeederDatabase", "Step 3 - Job Groups"}, {"menu_CensusDatabase", "Step 4 - Recruit. Areas"},
            {"menu_AvailabilityAnalysis", "Step 5 - Avail. Analysis"}, {"menu_PriorYearAnalysis", "Step 6 - PYP"},
            {"menu_ImpactAnalysisHiring", "Step 7 - Hiring"}, {"menu_ImpactAnalysisPromotion", "Step 8 - Promotions"},
            {"menu_ImpactAnalysisTermination", "Step 9 - Terminations"}, {"menu_ActionOrientedProgram", "Step 10 - AOP"},
            {"menu_TableOfContents", "Step 11 - AAP Contents"}, {"menu_FinalStep", "Step 12 - Narratives"}}
        For i As Integer = 0 To steps.GetUpperBound(0)
            Dim link As New System.Windows.Forms.LinkLabel With {.Name = "LinkLabelStep" & (i + 1), .Tag = steps(i, 0), .Text = steps(i, 1),
                .LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline, .LinkColor = System.Drawing.Color.Green,
                .Location = New System.Drawing.Point(4, 20 + 15 * i), .Size = New System.Drawing.Size(130, 15),
                .TextAlign = System.Drawing.ContentAlignment.MiddleLeft}
            AddHandler link.LinkClicked, AddressOf LinkLabelStep_LinkClicked
            AddHandler link.Paint, AddressOf LinkLabelStep_Paint
            Me.panelGoTo.Controls.Add(link)
        Next
        AddHandler Me.lblGoTo.Paint, AddressOf LinkLabelStep_Paint
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Image Files|*.bmp;*.gif;*.jpg;*.jpeg;*.png"
        Me.OpenFileDialog1.Title = "Select the company logo"
        '
        'Frm_PreliminaryData
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 702)
        Me.Controls.Add(Me.PnlTopInfo)
        Me.Controls.Add(Me.pictureBoxBrowse)
        Me.Controls.Add(Me.pictureBoxSave)
        Me.Controls.Add(Me.pictureBoxInformation)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.panelGoTo)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Name = "Frm_PreliminaryData"
        Me.Text = "EvraZo-PreliminaryData"
        Me.PnlTopInfo.ResumeLayout(False)
        Me.panelGoTo.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
