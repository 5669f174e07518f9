Imports RowPro.BLL
Partial Public Class frmTrainingPlanWizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates every control declared below; none of them may be used before
    ''' this call, since each field is still Nothing until then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when called from the finalizer, where managed objects must not be
        ' touched; components stays Nothing if the designer created no non-visual components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base form still releases its handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
