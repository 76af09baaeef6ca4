<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_About
    Inherits MDIChild

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents pictureBoxLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Product As System.Windows.Forms.Label
    Friend WithEvents btn_close As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pictureBoxLogo = New System.Windows.Forms.PictureBox()
        Me.lbl_Product = New System.Windows.Forms.Label()
        Me.btn_close = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'pictureBoxLogo
        '
        Me.pictureBoxLogo.Image = My.Resources.logoEEO
        Me.pictureBoxLogo.Location = New System.Drawing.Point(12, 12)
        Me.pictureBoxLogo.Name = "pictureBoxLogo"
        Me.pictureBoxLogo.Size = New System.Drawing.Size(120, 60)
        Me.pictureBoxLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'lbl_Product
        '
        Me.lbl_Product.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_Product.Location = New System.Drawing.Point(140, 12)
        Me.lbl_Product.Name = "lbl_Product"
        Me.lbl_Product.Size = New System.Drawing.Size(220, 60)
        Me.lbl_Product.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_close
        '
        Me.btn_close.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_close.Location = New System.Drawing.Point(285, 85)
        Me.btn_close.Name = "btn_close"
        Me.btn_close.Size = New System.Drawing.Size(75, 23)
        Me.btn_close.Text = "OK"
        '
        'Frm_About
        '
        Me.AcceptButton = Me.btn_close
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(372, 120)
        Me.Controls.Add(Me.pictureBoxLogo)
        Me.Controls.Add(Me.lbl_Product)
        Me.Controls.Add(Me.btn_close)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_About"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About EVRAZO"
        Me.ResumeLayout(False)
    End Sub
End Class
