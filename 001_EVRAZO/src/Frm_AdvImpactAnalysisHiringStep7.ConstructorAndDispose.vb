Imports System
Imports System.Math


Imports System.Reflection

Imports EVRAZO.FUNCTIONS

Imports EVRAZO.MAINDATABASE
Imports EVRAZO.ENCRYPTION
Imports EVRAZO.REGISTRY
Imports EVRAZO.SUBDATABASE
Imports EVRAZO.REPORTS

Imports EVRAZO_CONNECTION


Imports log4net

Imports Microsoft.Office


Partial Public Class Frm_AdvImpactAnalysisHiringStep7
    Inherits MDIChild

    ''' <summary>
    ''' Field initializers run before this body, so Period_id, the adapter, _Const and AAPFunctions
    ''' already hold the values frm_MDI had when the form was created. Later changes to frm_MDI's
    ''' period or database location do not reach this form.
    ''' </summary>
    Public Sub New(ByVal Dtable As System.Data.DataTable)
        ' This stores a reference to the caller's table, not a copy. Changes made to it here are
        ' seen by the caller, and the reverse is also true.
        ImportDTable = Dtable
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose. When disposing is False the call
        ' comes from the finalizer, and other managed objects must not be touched then.
        If disposing Then
            If components IsNot Nothing Then components.Dispose()
        End If
        ' The base call runs in both cases so the form's own resources are always released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer


End Class
