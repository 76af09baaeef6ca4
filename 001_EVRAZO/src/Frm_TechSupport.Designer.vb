<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_TechSupport
    Inherits MDIChild

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents pictureBoxTechSupport As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Support As System.Windows.Forms.Label
    Friend WithEvents btn_close As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pictureBoxTechSupport = New System.Windows.Forms.PictureBox()
        Me.lbl_Support = New System.Windows.Forms.Label()
        Me.btn_close = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'pictureBoxTechSupport
        '
        Me.pictureBoxTechSupport.Image = My.Resources.TechSupport
        Me.pictureBoxTechSupport.Location = New System.Drawing.Point(12, 12)
        Me.pictureBoxTechSupport.Name = "pictureBoxTechSupport"
        Me.pictureBoxTechSupport.Size = New System.Drawing.Size(60, 60)
        Me.pictureBoxTechSupport.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'lbl_Support
        '
        Me.lbl_Support.Location = New System.Drawing.Point(80, 12)
        Me.lbl_Support.Name = "lbl_Support"
        Me.lbl_Support.Size = New System.Drawing.Size(280, 60)
        Me.lbl_Support.Text = "For technical support with EVRAZO please visit" & vbCrLf & "http://www.aap-vendor.example"
        Me.lbl_Support.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_close
        '
        Me.btn_close.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_close.Location = New System.Drawing.Point(285, 85)
        Me.btn_close.Name = "btn_close"
        Me.btn_close.Size = New System.Drawing.Size(75, 23)
        Me.btn_close.Text = "OK"
        '
        'Frm_TechSupport
        '
        Me.AcceptButton = Me.btn_close
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(372, 120)
        Me.Controls.Add(Me.pictureBoxTechSupport)
        Me.Controls.Add(Me.lbl_Support)
        Me.Controls.Add(Me.btn_close)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_TechSupport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Technical Support"
        Me.ResumeLayout(False)
    End Sub
End Class
