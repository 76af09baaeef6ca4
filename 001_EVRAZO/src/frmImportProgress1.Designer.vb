<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportProgress1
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

    Friend WithEvents pbImportProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents pictureBoxClose As System.Windows.Forms.PictureBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.pbImportProgress = New System.Windows.Forms.ProgressBar()
    Me.pictureBoxClose = New System.Windows.Forms.PictureBox()
    CType(Me.pictureBoxClose, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'pbImportProgress
    '
    Me.pbImportProgress.Location = New System.Drawing.Point(8, 16)
    Me.pbImportProgress.Name = "pbImportProgress"
    Me.pbImportProgress.Size = New System.Drawing.Size(600, 23)
    Me.pbImportProgress.TabIndex = 0
    '
    'pictureBoxClose
    '
    Me.pictureBoxClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.pictureBoxClose.Cursor = System.Windows.Forms.Cursors.Hand
    Me.pictureBoxClose.Image = My.Resources.Resources.cancel
    Me.pictureBoxClose.Location = New System.Drawing.Point(260, 47)
    Me.pictureBoxClose.Name = "pictureBoxClose"
    Me.pictureBoxClose.Size = New System.Drawing.Size(96, 24)
    Me.pictureBoxClose.TabIndex = 324
    Me.pictureBoxClose.TabStop = False
    '
    'frmImportProgress1
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
    Me.BackColor = System.Drawing.Color.WhiteSmoke
    Me.ClientSize = New System.Drawing.Size(616, 77)
    Me.ControlBox = False
    Me.Controls.Add(Me.pictureBoxClose)
    Me.Controls.Add(Me.pbImportProgress)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmImportProgress1"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Import progress"
    CType(Me.pictureBoxClose, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
End Class
