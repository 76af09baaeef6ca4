''' <summary>
''' One result per race group, as shown in the W, B, H, A, P, N and T columns of the impact analyses.
''' </summary>
Public Class Group
    Public ReadOnly Property WValue As String
    Public ReadOnly Property BValue As String
    Public ReadOnly Property HValue As String
    Public ReadOnly Property AValue As String
    Public ReadOnly Property PValue As String
    Public ReadOnly Property NValue As String
    Public ReadOnly Property TValue As String

    ''' <summary>The seven values in column order W, B, H, A, P, N, T.</summary>
    Public Sub New(ByVal values() As String)
        WValue = values(0)
        BValue = values(1)
        HValue = values(2)
        AValue = values(3)
        PValue = values(4)
        NValue = values(5)
        TValue = values(6)
    End Sub
End Class
