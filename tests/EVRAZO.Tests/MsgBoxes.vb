Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the message boxes that code under test shows on this thread, and keeps their texts.
''' </summary>
Public Class MsgBoxes
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly Answer As DialogResult
    ''' <summary>
    ''' A Windows Forms timer ticks only while this thread pumps messages, which a modal message box
    ''' does.
    ''' </summary>
    Private WithEvents Ticker As New Timer With {.Interval = 100}

    Public Sub New(Optional ByVal answer As DialogResult = DialogResult.OK)
        Me.Answer = answer
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        ' OpenForms is copied first because closing a box changes that collection while it is
        ' being walked.
        For Each f As Form In New ArrayList(Application.OpenForms)
            If f.GetType().Name = "MessageBoxForm" Then
                ' The text is read from the box's non-public msgbox_text field. Without that field
                ' GetField returns Nothing and the tick throws.
                Texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                ' DialogResult is set before Close, so the code that showed the box receives
                ' Answer.
                f.DialogResult = Answer
                f.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
    End Sub
End Class
