Imports System.Windows.Forms

Public Class TextBoxEx
    Inherits TextBox

    Const EM_GETLINECOUNT As Integer = 186

    Public ReadOnly Property LineCount() As Integer
        Get
            Dim m As Message = Message.Create(Me.Handle, EM_GETLINECOUNT, IntPtr.Zero, IntPtr.Zero)
            DefWndProc(m)
            ' Mono answers EM_GETLINECOUNT with 0; the lines from the first to the last character then give the count.
            Return If(m.Result.ToInt32() > 0, m.Result.ToInt32(), GetLineFromCharIndex(TextLength) - GetLineFromCharIndex(0) + 1)
        End Get
    End Property

End Class
