''' <summary>About box: the program's name and version.</summary>
Public Class Frm_About
    Private log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Frm_About_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        log.Debug(">>")
        ' Shows the product name, then on a second line "Version " followed by the version number,
        ' both read through Application.
        lbl_Product.Text = Application.ProductName & vbCrLf & "Version " & Application.ProductVersion
        log.Debug("<<")
    End Sub
End Class
