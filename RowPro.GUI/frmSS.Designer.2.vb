' Declares part of a Windows Forms form: its constructor, its Dispose override, and the controls
' and state fields the class shares. The constructor builds the designer controls before anything
' else, so the WithEvents fields exist once construction ends. Dispose frees the component
' container only on an explicit call and then always hands off to the base form. The helper
' objects, flags and four DataSets are created with each form instance.
Imports System.Threading.Thread
Imports System.Guid
Imports System.Threading
Imports System.ComponentModel
Imports System.Math
Imports System.Data.DataTable
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Lifetime
Imports System.Data.OleDb
Imports ADOX
Imports RowProEngine
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports RowPro.Memory
Imports RowPro.RK

Partial Public Class frmSS
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Base Form construction runs first; InitializeComponent then creates and lays out the
    ''' controls held in the WithEvents fields.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()


    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose call (disposing True) frees the component container; finalizer
        ' cleanup skips managed objects.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs in both cases so the base form can release its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Friend WithEvents btnTest As System.Windows.Forms.RadioButton
    Friend WithEvents btnTrainingPlan As System.Windows.Forms.RadioButton
    Friend WithEvents btnSetPiece As System.Windows.Forms.RadioButton
    Friend WithEvents btnCustom As System.Windows.Forms.RadioButton
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents comWhoAreYou As System.Windows.Forms.ComboBox
    Friend WithEvents lblWhoExplained As System.Windows.Forms.Label
    Friend WithEvents btnNewUser As System.Windows.Forms.Button
    Friend WithEvents pnlTrainingAlert As System.Windows.Forms.Panel
#End Region

    Private formula As New clsFormula

    Private blnCanAddToLog As Boolean = False
    Private lvInternet As New Internet

    ''' <summary>
    ''' Starts True when the form is built; as a Friend field, other code in the assembly can read
    ''' or clear it.
    ''' </summary>
    Friend blnLoading As Boolean = True
    ''' <summary>
    ''' Each of these four DataSets starts empty with the form instance.
    ''' </summary>
    Friend dstSetPiece As New DataSet
    Friend dstTrainingPlan As New DataSet
    Friend dstCustom As New DataSet
    Friend dstTest As New DataSet

    Friend WithEvents btnPlayBack As System.Windows.Forms.RadioButton
    Friend WithEvents btnCustomSessionStudio As System.Windows.Forms.Button
    Friend WithEvents btnInternet As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
