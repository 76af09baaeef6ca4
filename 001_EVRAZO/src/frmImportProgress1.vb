''' <summary>
''' Tracks a cancel request: clicking the close picture sets a private flag, loading the form clears
''' it, and the read-only Stopped property reports it.
''' </summary>
Public Class frmImportProgress1

  Private bStop As Boolean = False

  Public Sub New()
    MyBase.New()
    InitializeComponent()
  End Sub

  Public ReadOnly Property Stopped As Boolean
    Get
      Return bStop
    End Get
  End Property

  Private Sub frmImportProgress1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    bStop = False
  End Sub

  Private Sub pictureBoxClose_Click(sender As Object, e As EventArgs) Handles pictureBoxClose.Click
    bStop = True
  End Sub
End Class
