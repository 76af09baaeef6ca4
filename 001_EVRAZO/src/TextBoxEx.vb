Imports System.Windows.Forms

Public Class TextBoxEx
    Inherits TextBox

    Const EM_GETLINECOUNT As Integer = 186

    Public ReadOnly Property LineCount() As Integer
        Get
            Dim m As Message = Message.Create(Me.Handle, EM_GETLINECOUNT, IntPtr.Zero, IntPtr.Zero)
            DefWndProc(m)
            Return m.Result.ToInt32()
        End Get
    End Property

End Class
