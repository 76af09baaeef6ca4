Imports System.Data.SQLite
Imports System.Windows.Forms

''' <summary>
''' Pairs a wizard step's name with the Type of the form for that step.
''' </summary>
Class formInfo
    Friend stepName As String
    Friend formName As Type
    Public Sub New(stepName As String, formName As Type)
        Me.stepName = stepName
        Me.formName = formName
    End Sub
End Class

Public Class CustomMonthlyCalendar

    Private Const WM_NC_HITTEST As Integer = &H84
    Protected Overrides Sub WndProc(ByRef m As Message)
        Select Case m.Msg
            ' LParam packs screen X in its low word and Y in its high word, which Point(Integer)
            ' splits; only points below client Y 29 reach the base handler.
            Case WM_NC_HITTEST
                'Should the left-most day in a week be at location Y <= 59 then this alters the mouse scroll zone around row 3 to not be interpreted as NCHITTEST
                If Me.PointToClient(New Point(m.LParam.ToInt32)).Y > 29 Then
                    MyBase.WndProc(m)
                End If
                ' Returning here stops the base call below from handling a dropped hit test.
                Return
        End Select
        MyBase.WndProc(m)
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class

Public Class DataGridComboBox
    Inherits ComboBox
    Public isInEditOrNavigateMode As Boolean

    Public Sub New()
        MyBase.New()
        isInEditOrNavigateMode = True
    End Sub


    Public Sub New(ByVal DataSource As DataTable, ByVal DisplayMember As String,
                   ByVal ValueMember As String)
        Me.DataSource = DataSource
        Me.DisplayMember = DisplayMember
        Me.ValueMember = ValueMember
        isInEditOrNavigateMode = True
    End Sub

End Class
