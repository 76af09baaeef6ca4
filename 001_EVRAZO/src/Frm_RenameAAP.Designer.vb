Partial Class Frm_RenameAAP
    Inherits EVRAZO.MDIChild

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents txt_NewAAPName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl_CurrentAAPName As System.Windows.Forms.Label
    Friend WithEvents lbl_CurrAAP As System.Windows.Forms.Label
    Friend WithEvents btn_close As System.Windows.Forms.Button
    Friend WithEvents btn_Rename As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents BalloonTip1 As DevComponents.DotNetBar.BalloonTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_RenameAAP))
        Me.btn_close = New System.Windows.Forms.Button()
        Me.txt_NewAAPName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_CurrentAAPName = New System.Windows.Forms.Label()
        Me.lbl_CurrAAP = New System.Windows.Forms.Label()
        Me.btn_Rename = New System.Windows.Forms.Button()
        Me.BalloonTip1 = New DevComponents.DotNetBar.BalloonTip()
        Me.SuspendLayout()
        '
        'btn_close
        '
        Me.btn_close.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.btn_close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_close.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btn_close.Image = CType(resources.GetObject("btn_close.Image"), System.Drawing.Image)
        Me.btn_close.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_close.Location = New System.Drawing.Point(144, 120)
        Me.btn_close.Name = "btn_close"
        Me.btn_close.Size = New System.Drawing.Size(75, 23)
        Me.btn_close.TabIndex = 4
        Me.btn_close.Text = "Close"
        Me.btn_close.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_close.UseVisualStyleBackColor = False
        '
        'txt_NewAAPName
        '
        Me.BalloonTip1.SetBalloonCaption(Me.txt_NewAAPName, "Enter name for the AAP")
        Me.BalloonTip1.SetBalloonText(Me.txt_NewAAPName, "Here you can enter the new name which you want for the current AAP.")
        Me.txt_NewAAPName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_NewAAPName.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_NewAAPName.Location = New System.Drawing.Point(20, 85)
        Me.txt_NewAAPName.MaxLength = 35
        Me.txt_NewAAPName.Name = "txt_NewAAPName"
        Me.txt_NewAAPName.Size = New System.Drawing.Size(220, 18)
        Me.txt_NewAAPName.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "New Name For AAP:"
        '
        'lbl_CurrentAAPName
        '
        Me.lbl_CurrentAAPName.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_CurrentAAPName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_CurrentAAPName.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_CurrentAAPName.ForeColor = System.Drawing.Color.SteelBlue
        Me.lbl_CurrentAAPName.Location = New System.Drawing.Point(20, 41)
        Me.lbl_CurrentAAPName.Name = "lbl_CurrentAAPName"
        Me.lbl_CurrentAAPName.Size = New System.Drawing.Size(220, 18)
        Me.lbl_CurrentAAPName.TabIndex = 1
        '
        'lbl_CurrAAP
        '
        Me.lbl_CurrAAP.BackColor = System.Drawing.Color.Transparent
        Me.lbl_CurrAAP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_CurrAAP.Location = New System.Drawing.Point(20, 25)
        Me.lbl_CurrAAP.Name = "lbl_CurrAAP"
        Me.lbl_CurrAAP.Size = New System.Drawing.Size(120, 16)
        Me.lbl_CurrAAP.TabIndex = 0
        Me.lbl_CurrAAP.Text = "Current AAPName:"
        '
        'btn_Rename
        '
        Me.btn_Rename.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.btn_Rename.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Rename.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btn_Rename.Image = CType(resources.GetObject("btn_Rename.Image"), System.Drawing.Image)
        Me.btn_Rename.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Rename.Location = New System.Drawing.Point(40, 120)
        Me.btn_Rename.Name = "btn_Rename"
        Me.btn_Rename.Size = New System.Drawing.Size(75, 23)
        Me.btn_Rename.TabIndex = 3
        Me.btn_Rename.Text = "Rename"
        Me.btn_Rename.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Rename.UseVisualStyleBackColor = False
        '
        'BalloonTip1
        '
        Me.BalloonTip1.AutoClose = False
        Me.BalloonTip1.AutoCloseTimeOut = 300
        Me.BalloonTip1.InitialDelay = 200
        Me.BalloonTip1.ShowAlways = True
        Me.BalloonTip1.ShowCloseButton = False
        '
        'Frm_RenameAAP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(257, 156)
        Me.Controls.Add(Me.btn_Rename)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbl_CurrentAAPName)
        Me.Controls.Add(Me.lbl_CurrAAP)
        Me.Controls.Add(Me.txt_NewAAPName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Frm_RenameAAP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "EvraZo - Rename Your AAP"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
