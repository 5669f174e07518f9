' Defines part of a Windows Forms dialog built on Template, holding its controls, a DataSet and
' helper objects for editing custom rowing sessions. The constructor runs InitializeComponent and
' then builds a ctlPaceBox in code. It configures the box and places it on TabPage1, so it is not
' created alongside the other controls. Dispose releases the components container before handing
' the rest of the cleanup to the base class.
Imports RowPro.Database
Imports RowPro.Controls
Imports InRow

Partial Public Class frmCustomSessionStudio
    Inherits Template

    ''' <summary>
    ''' Because this field is WithEvents, any Handles clauses that name it start receiving events
    ''' only when the constructor assigns a new ctlPaceBox to it.
    ''' </summary>
    Friend WithEvents PaceTimePicker As ctlPaceBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TabSessionType As System.Windows.Forms.TabControl
    Friend WithEvents TabPage0 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents LblDuration As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LblRecoveryDuration As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PanWorkLevels As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents ChkSPM As System.Windows.Forms.CheckBox
    Friend WithEvents ChkHR As System.Windows.Forms.CheckBox
    Friend WithEvents ChkPace As System.Windows.Forms.CheckBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtLevel0 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This is the older DataGrid control rather than DataGridView, so code that binds to or
    ''' formats it must use the DataGrid API.
    ''' </summary>
    Friend WithEvents DGrIntervals As System.Windows.Forms.DataGrid
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblPace9 As System.Windows.Forms.Label
    Friend WithEvents lblPace8 As System.Windows.Forms.Label
    Friend WithEvents TxtPace9 As System.Windows.Forms.TextBox
    Friend WithEvents lblActiveX As System.Windows.Forms.Label
    Friend WithEvents lblRecoveryX As System.Windows.Forms.Label
    Friend WithEvents lblPace7 As System.Windows.Forms.Label
    Friend WithEvents lblPace6 As System.Windows.Forms.Label
    Friend WithEvents lblPace5 As System.Windows.Forms.Label
    Friend WithEvents lblPace4 As System.Windows.Forms.Label
    Friend WithEvents lblPace3 As System.Windows.Forms.Label
    Friend WithEvents lblPace2 As System.Windows.Forms.Label
    Friend WithEvents lblPace1 As System.Windows.Forms.Label
    Friend WithEvents lblPace0 As System.Windows.Forms.Label
    Friend WithEvents chkChallengeMode As System.Windows.Forms.CheckBox
    Friend WithEvents OptModern As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TxtSPM6 As System.Windows.Forms.TextBox
    Friend WithEvents TxtPace6 As System.Windows.Forms.TextBox
    Friend WithEvents TxtHR6 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSPM7 As System.Windows.Forms.TextBox
    Friend WithEvents TxtPace7 As System.Windows.Forms.TextBox
    Friend WithEvents TxtHR7 As System.Windows.Forms.TextBox
    Friend WithEvents TxtPace8 As System.Windows.Forms.TextBox
    Friend WithEvents TxtHR8 As System.Windows.Forms.TextBox
    Friend WithEvents TxtHR9 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSPM8 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSPM9 As System.Windows.Forms.TextBox
    Friend WithEvents LabHR As System.Windows.Forms.Label
    Friend WithEvents LabPace As System.Windows.Forms.Label
    Friend WithEvents LabPace2 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents LabIntervals As System.Windows.Forms.Label
    Friend WithEvents TxtLevel6 As System.Windows.Forms.TextBox
    Friend WithEvents TxtLevel7 As System.Windows.Forms.TextBox
    Friend WithEvents LblLevel6 As System.Windows.Forms.Label
    Friend WithEvents LblLevel7 As System.Windows.Forms.Label
    Friend WithEvents LblLevel5 As System.Windows.Forms.Label
    Friend WithEvents LblLevel4 As System.Windows.Forms.Label
    Friend WithEvents LblLevel3 As System.Windows.Forms.Label
    Friend WithEvents LblLevel2 As System.Windows.Forms.Label
    Friend WithEvents LblLevel1 As System.Windows.Forms.Label
    Friend WithEvents LblLevel0 As System.Windows.Forms.Label
    Friend WithEvents LblRecovery As System.Windows.Forms.Label
    Friend WithEvents LblRecTarget As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LblActive As System.Windows.Forms.Label
    Private components As System.ComponentModel.IContainer
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents OptNone As System.Windows.Forms.RadioButton
    Friend WithEvents chkChallengeModeFI As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    'gets populated by a GUI
    Private gvobjSessionDS As New DataSet

    'Getting value from another class
    Private gvintSessionId As Integer

    'Will check if values are sets either by user
    Private gvboolReady As Boolean = False

    ''' <summary>
    ''' A new clsFormula is created for each form instance as the form is constructed, so every open
    ''' dialog has its own instance.
    ''' </summary>
    Private formula As New clsFormula

    ''' <summary>
    ''' Like formula, this clsPace is created per form instance and is not shared between dialogs.
    ''' </summary>
    Private Pace As New clsPace

    'Used when click OK or Cancel in AddGoalForm
    Private intPreviousFixedIntTypeId As Integer = 2

    'These are used to switch between a control and a NUD
    Private gvobjCurrentControl As Control

    ''' <summary>
    ''' This field and the two below it follow the same pattern as gvobjCurrentControl, each holding
    ''' a single Control reference that starts as Nothing.
    ''' </summary>
    Private gvobjCurrentNUDControl As Control

    Private gvobjCurrentDTPControl As Control

    Private gvobjCurrentPTPControl As Control

    ''' <summary>
    ''' InitializeComponent must run first, because the last line of this constructor adds the pace
    ''' box to TabPage1; if TabPage1 were still Nothing, that call would throw.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Assigning the WithEvents field here is what attaches its event handlers, so the box
        ' raises no handled events before this point.
        PaceTimePicker = New ctlPaceBox
        With PaceTimePicker
            ' These two properties set the upper and lower bounds the box accepts, and
            ' DecimalPlaces 0 keeps its values whole.
            .MaxTime = 26999
            .MinTime = 60
            .DecimalPlaces = 0
            ' The box starts hidden, so it stays invisible on the tab until other code sets
            ' Visible to True.
            .Visible = False
            ' The font is set here by hand because this control is created in code and gets none
            ' of the settings the rest of the form's controls receive.
            .Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .Location = New Point(420, 422)
            .Name = "PaceTimePicker"
            .Size = New Size(56, 21)
            .Tag = "Pac0"
            ' The inner text box is moved up 2 pixels from where it currently sits, so the shift
            ' adds up: running this line again would move it another 2 pixels.
            .txtDisplay.Top = .txtDisplay.Top - 2
        End With

        ' Once the box is a child of TabPage1, its Location of (420, 422) is measured from the tab
        ' page. It is also shown only while that tab is selected.
        Me.TabPage1.Controls.Add(PaceTimePicker)
    End Sub

    ''' <summary>
    ''' Managed resources are released only when disposing is True, meaning an explicit Dispose call
    ''' rather than finalization.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' The components container can be Nothing, so it is checked before use to avoid a null
            ' reference.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call always runs. Disposing a control also disposes its child controls, so the
        ' pace box is disposed along with TabPage1.
        MyBase.Dispose(disposing)
    End Sub

End Class
