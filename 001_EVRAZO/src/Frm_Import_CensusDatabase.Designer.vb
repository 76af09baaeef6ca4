<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Import_CensusDatabase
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

    Friend WithEvents TabItem1 As DevComponents.DotNetBar.TabItem
    Friend WithEvents BalloonTip1 As DevComponents.DotNetBar.BalloonTip
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Cmd_SelFile As System.Windows.Forms.Button
    Friend WithEvents txt_FilePath As System.Windows.Forms.TextBox
    Friend WithEvents Cmd_Ok As System.Windows.Forms.Button
    
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Import_CensusDatabase))
        Me.TabItem1 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.BalloonTip1 = New DevComponents.DotNetBar.BalloonTip
        Me.btn_Close = New System.Windows.Forms.Button
        Me.Cmd_Ok = New System.Windows.Forms.Button
        Me.Cmd_SelFile = New System.Windows.Forms.Button
        Me.txt_FilePath = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'TabItem1
        '
        Me.TabItem1.CloseButtonBounds = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.TabItem1.Name = "TabItem1"
        Me.TabItem1.Text = "New AAP"
        '
        'BalloonTip1
        '
        Me.BalloonTip1.AutoClose = False
        Me.BalloonTip1.AutoCloseTimeOut = 300
        Me.BalloonTip1.DefaultBalloonWidth = 500
        Me.BalloonTip1.InitialDelay = 200
        Me.BalloonTip1.ShowAlways = True
        Me.BalloonTip1.ShowCloseButton = False
        '
        'btn_Close
        '
        Me.btn_Close.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.btn_Close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Close.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btn_Close.Image = CType(resources.GetObject("btn_Close.Image"), System.Drawing.Image)
        Me.btn_Close.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Close.Location = New System.Drawing.Point(195, 80)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(70, 21)
        Me.btn_Close.TabIndex = 2
        Me.btn_Close.Text = "Close"
        Me.btn_Close.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Close.UseVisualStyleBackColor = False
        '
        'Cmd_Ok
        '
        Me.Cmd_Ok.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Cmd_Ok.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmd_Ok.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Cmd_Ok.Image = CType(resources.GetObject("Cmd_Ok.Image"), System.Drawing.Image)
        Me.Cmd_Ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd_Ok.Location = New System.Drawing.Point(95, 80)
        Me.Cmd_Ok.Name = "Cmd_Ok"
        Me.Cmd_Ok.Size = New System.Drawing.Size(70, 21)
        Me.Cmd_Ok.TabIndex = 1
        Me.Cmd_Ok.Text = "Import"
        Me.Cmd_Ok.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Cmd_Ok.UseVisualStyleBackColor = False
        '
        'Cmd_SelFile
        '
        Me.Cmd_SelFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Cmd_SelFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmd_SelFile.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Cmd_SelFile.Image = CType(resources.GetObject("Cmd_SelFile.Image"), System.Drawing.Image)
        Me.Cmd_SelFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd_SelFile.Location = New System.Drawing.Point(245, 39)
        Me.Cmd_SelFile.Name = "Cmd_SelFile"
        Me.Cmd_SelFile.Size = New System.Drawing.Size(75, 21)
        Me.Cmd_SelFile.TabIndex = 8
        Me.Cmd_SelFile.Text = "Browse"
        Me.Cmd_SelFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Cmd_SelFile.UseVisualStyleBackColor = False
        '
        'txt_FilePath
        '
        Me.txt_FilePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_FilePath.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_FilePath.Location = New System.Drawing.Point(20, 41)
        Me.txt_FilePath.MaxLength = 32767
        Me.txt_FilePath.Name = "txt_FilePath"
        Me.txt_FilePath.Size = New System.Drawing.Size(220, 18)
        Me.txt_FilePath.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Select Census Database File"
        '
        'Frm_Import_CensusDatabase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(334, 122)
        Me.Controls.Add(Me.Cmd_Ok)
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.Cmd_SelFile)
        Me.Controls.Add(Me.txt_FilePath)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(350, 160)
        Me.MinimumSize = New System.Drawing.Size(350, 160)
        Me.Name = "Frm_Import_CensusDatabase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EvraZo Import Census Database"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
