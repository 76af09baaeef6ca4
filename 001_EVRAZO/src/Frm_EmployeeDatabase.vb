' Sets up an MDI child form that holds designer controls, search and employee-count state, a
' logger and a command-key filter. InitializeComponent runs in the constructor before the controls
' are used. Dispose releases the component container and then the base form.
Imports EVRAZO.FUNCTIONS
Imports EVRAZO.MESSAGESTRING

Partial Public Class Frm_EmployeeDatabase
    Inherits MDIChild

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtDateofHire As System.Windows.Forms.TextBox

    Dim Emp_Gen As String
    Dim EmpEthnicCode As String
    Dim Sqlqry As String
    ''' <summary>
    ''' Built while the form's fields initialize, so Frm_MDI.Period_id and DB_LOCATION must already
    ''' be set when this form is created.
    ''' </summary>
    Dim AAPFunction As New AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    Dim MsgStr As New AAP_MSGSTRING
    Dim Total_No_of_Employee As Short
    Dim Total_No_of_JobGroup As Short
    Dim counter As Short
    Dim KEY_CHANGED As Boolean = False
    Dim counter_Check As Short
    Dim Dtr_Serch As Jet.OleDb.OleDbDataReader
    Dim chk_SearchFlg As Boolean
    Dim EmpLoyeeID As String
    Dim bHireCal As Boolean
    Dim intGridRowsCount As Integer = 0
    Dim strLastIDSelected As String = String.Empty

    Private log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Public Sub New()
        MyBase.New()

        ' This method is required by the Windows Form Designer
        InitializeComponent()

    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' components stays Nothing when the designer created no components, so the check
            ' avoids calling Dispose on nothing.
            If Not (components Is Nothing) Then
                'Form is being closed:Clean up resources
                components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)

    End Sub


    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Masking with Keys.KeyCode drops modifier flags such as Shift, so each case sees only the
        ' bare key code.
        Select Case keyData And Keys.KeyCode
            Case Keys.Shift Or Keys.Down
                System.Windows.Forms.SendKeys.Send("{Shift}")
                Return True
            Case Else
                ' Keys not handled here go to the base form so normal shortcut processing still
                ' runs.
                Return MyBase.ProcessCmdKey(msg, keyData)
        End Select
    End Function

End Class
