<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_renewLicense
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

    Friend WithEvents BalloonTip1 As DevComponents.DotNetBar.BalloonTip
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_key5 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_key4 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_key3 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_key2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_key1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_exp_date As System.Windows.Forms.TextBox
    Friend WithEvents txt_licenseto As System.Windows.Forms.TextBox
    Friend WithEvents Btn_OK As System.Windows.Forms.Button
    Friend WithEvents Btn_Close As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_renewLicense))
        Me.BalloonTip1 = New DevComponents.DotNetBar.BalloonTip()
        Me.txt_licenseto = New System.Windows.Forms.TextBox()
        Me.Btn_OK = New System.Windows.Forms.Button()
        Me.Btn_Close = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txt_key5 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_key4 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_key3 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_key2 = New System.Windows.Forms.TextBox()
        Me.txt_key1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_exp_date = New System.Windows.Forms.TextBox()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'BalloonTip1
        '
        Me.BalloonTip1.AutoClose = False
        Me.BalloonTip1.AutoCloseTimeOut = 300
        Me.BalloonTip1.InitialDelay = 200
        Me.BalloonTip1.ShowAlways = True
        Me.BalloonTip1.ShowCloseButton = False
        '
        'txt_licenseto
        '
        Me.txt_licenseto.BackColor = System.Drawing.Color.White
        Me.BalloonTip1.SetBalloonCaption(Me.txt_licenseto, "Register To")
        Me.BalloonTip1.SetBalloonText(Me.txt_licenseto, "Enter the name to whom this product is issued.")
        Me.txt_licenseto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_licenseto.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_licenseto.Location = New System.Drawing.Point(120, 25)
        Me.txt_licenseto.MaxLength = 40
        Me.txt_licenseto.Name = "txt_licenseto"
        Me.txt_licenseto.Size = New System.Drawing.Size(264, 18)
        Me.txt_licenseto.TabIndex = 9
        '
        'Btn_OK
        '
        Me.Btn_OK.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_OK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Btn_OK.Image = CType(resources.GetObject("Btn_OK.Image"), System.Drawing.Image)
        Me.Btn_OK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_OK.Location = New System.Drawing.Point(80, 168)
        Me.Btn_OK.Name = "Btn_OK"
        Me.Btn_OK.Size = New System.Drawing.Size(90, 22)
        Me.Btn_OK.TabIndex = 252
        Me.Btn_OK.Text = "Register"
        Me.Btn_OK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_OK.UseVisualStyleBackColor = False
        '
        'Btn_Close
        '
        Me.Btn_Close.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Btn_Close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Close.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Btn_Close.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Btn_Close.Image = CType(resources.GetObject("Btn_Close.Image"), System.Drawing.Image)
        Me.Btn_Close.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Close.Location = New System.Drawing.Point(232, 168)
        Me.Btn_Close.Name = "Btn_Close"
        Me.Btn_Close.Size = New System.Drawing.Size(90, 22)
        Me.Btn_Close.TabIndex = 253
        Me.Btn_Close.Text = "Trial"
        Me.Btn_Close.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.txt_key5)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.txt_key4)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.txt_key3)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.txt_key2)
        Me.GroupBox3.Controls.Add(Me.txt_key1)
        Me.GroupBox3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(20, 50)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(364, 70)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Enter Registration Key : "
        '
        'txt_key5
        '
        Me.txt_key5.BackColor = System.Drawing.Color.White
        Me.txt_key5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_key5.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_key5.Location = New System.Drawing.Point(297, 30)
        Me.txt_key5.MaxLength = 4
        Me.txt_key5.Name = "txt_key5"
        Me.txt_key5.Size = New System.Drawing.Size(48, 18)
        Me.txt_key5.TabIndex = 5
        Me.txt_key5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(212, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 18)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "-"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_key4
        '
        Me.txt_key4.BackColor = System.Drawing.Color.White
        Me.txt_key4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_key4.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_key4.Location = New System.Drawing.Point(229, 30)
        Me.txt_key4.MaxLength = 4
        Me.txt_key4.Name = "txt_key4"
        Me.txt_key4.Size = New System.Drawing.Size(48, 18)
        Me.txt_key4.TabIndex = 4
        Me.txt_key4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(144, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 18)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "-"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_key3
        '
        Me.txt_key3.BackColor = System.Drawing.Color.White
        Me.txt_key3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_key3.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_key3.Location = New System.Drawing.Point(161, 30)
        Me.txt_key3.MaxLength = 4
        Me.txt_key3.Name = "txt_key3"
        Me.txt_key3.Size = New System.Drawing.Size(48, 18)
        Me.txt_key3.TabIndex = 3
        Me.txt_key3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(280, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(16, 18)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "-"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(75, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 18)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "-"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_key2
        '
        Me.txt_key2.BackColor = System.Drawing.Color.White
        Me.txt_key2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_key2.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_key2.Location = New System.Drawing.Point(93, 30)
        Me.txt_key2.MaxLength = 4
        Me.txt_key2.Name = "txt_key2"
        Me.txt_key2.Size = New System.Drawing.Size(48, 18)
        Me.txt_key2.TabIndex = 2
        Me.txt_key2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_key1
        '
        Me.txt_key1.BackColor = System.Drawing.Color.White
        Me.txt_key1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_key1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_key1.Location = New System.Drawing.Point(25, 30)
        Me.txt_key1.MaxLength = 4
        Me.txt_key1.Name = "txt_key1"
        Me.txt_key1.Size = New System.Drawing.Size(48, 18)
        Me.txt_key1.TabIndex = 1
        Me.txt_key1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Location = New System.Drawing.Point(12, 132)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Expires On: "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(4, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Registered To:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_exp_date
        '
        Me.txt_exp_date.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txt_exp_date.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_exp_date.Enabled = False
        Me.txt_exp_date.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_exp_date.Location = New System.Drawing.Point(120, 130)
        Me.txt_exp_date.MaxLength = 10
        Me.txt_exp_date.Name = "txt_exp_date"
        Me.txt_exp_date.ReadOnly = True
        Me.txt_exp_date.Size = New System.Drawing.Size(264, 18)
        Me.txt_exp_date.TabIndex = 8
        Me.txt_exp_date.TabStop = False
        '
        'Frm_renewLicense
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(402, 212)
        Me.Controls.Add(Me.Btn_OK)
        Me.Controls.Add(Me.Btn_Close)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_exp_date)
        Me.Controls.Add(Me.txt_licenseto)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(408, 240)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(408, 240)
        Me.Name = "Frm_renewLicense"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "EvraZo - Enter Registration Key "
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
