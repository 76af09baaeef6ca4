<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Frm_DeleteExistingAAP
    Inherits MDIChild

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents TabItem1 As DevComponents.DotNetBar.TabItem
    Friend WithEvents BalloonTip1 As DevComponents.DotNetBar.BalloonTip
    Friend WithEvents lst_OpenExisting As LBox
    Friend WithEvents btn_close As Button
    Friend WithEvents btn_Delete As Button
    Friend WithEvents lst_DeleteExisting As System.Windows.Forms.ListBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_DeleteExistingAAP))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TabItem1 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.BalloonTip1 = New DevComponents.DotNetBar.BalloonTip()
        Me.btn_Delete = New System.Windows.Forms.Button()
        Me.btn_close = New System.Windows.Forms.Button()
        Me.lst_DeleteExisting = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "EVRAZO FILES|*.aap"
        Me.OpenFileDialog1.InitialDirectory = "%USERPROFILE%\My Documents\EVRAZO"
        '
        'TabItem1
        '
        Me.TabItem1.CloseButtonBounds = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.TabItem1.Name = "TabItem1"
        Me.TabItem1.Text = "Open an existing AAP to open or Browse to find"
        '
        'BalloonTip1
        '
        Me.BalloonTip1.AutoClose = False
        Me.BalloonTip1.AutoCloseTimeOut = 300
        Me.BalloonTip1.InitialDelay = 200
        Me.BalloonTip1.ShowAlways = True
        Me.BalloonTip1.ShowCloseButton = False
        '
        'btn_Delete
        '
        Me.btn_Delete.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.btn_Delete.Enabled = False
        Me.btn_Delete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Delete.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btn_Delete.Image = CType(resources.GetObject("btn_Delete.Image"), System.Drawing.Image)
        Me.btn_Delete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Delete.Location = New System.Drawing.Point(80, 175)
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(65, 21)
        Me.btn_Delete.TabIndex = 1
        Me.btn_Delete.Text = "Delete"
        Me.btn_Delete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Delete.UseVisualStyleBackColor = False
        '
        'btn_close
        '
        Me.btn_close.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.btn_close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_close.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btn_close.Image = CType(resources.GetObject("btn_close.Image"), System.Drawing.Image)
        Me.btn_close.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_close.Location = New System.Drawing.Point(175, 175)
        Me.btn_close.Name = "btn_close"
        Me.btn_close.Size = New System.Drawing.Size(65, 21)
        Me.btn_close.TabIndex = 2
        Me.btn_close.Text = "Close"
        Me.btn_close.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_close.UseVisualStyleBackColor = False
        '
        'lst_DeleteExisting
        '
        Me.lst_DeleteExisting.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lst_DeleteExisting.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lst_DeleteExisting.Location = New System.Drawing.Point(20, 20)
        Me.lst_DeleteExisting.Name = "lst_DeleteExisting"
        Me.lst_DeleteExisting.Size = New System.Drawing.Size(300, 145)
        Me.lst_DeleteExisting.TabIndex = 0
        '
        'Frm_DeleteExistingAAP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(338, 212)
        Me.Controls.Add(Me.btn_Delete)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.lst_DeleteExisting)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(344, 240)
        Me.MinimumSize = New System.Drawing.Size(344, 240)
        Me.Name = "Frm_DeleteExistingAAP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "EvraZo - Delete An Existing AAP"
        Me.ResumeLayout(False)

    End Sub

End Class
