' Declares the state and controls of a Windows Forms wizard form built on the shared template
' base. The panels hold groups of radio buttons, labels and text boxes. Integer fields hold a
' score, level, focus, template ID, day count, age and the current step. The constructor runs the
' base constructor and then builds the controls. Dispose releases the component container before
' handing off to the base class.
Imports RowPro.Database
Imports RowPro.Database.tblProgramTrackingDB
Imports RowPro.Database.tblTrainingLogDB
Imports RowPro.Database.tblTrainingLogTrackingDB
Imports RowPro.Database.tblFitnessTestTypeDB
Imports RowPro.Database.tblTrainingPlanDB
Imports RowPro.Database.tblTrainingLevelDB
Imports RowPro.Database.tblTrainingFocusDB
Imports RowPro.Database.tblUserProfileDB
Imports RowPro.Database.tblUserScoreDB
Imports RowPro.Database.tblFitnessTestTypeFormulaDB
Imports RowPro.Database.tblFitnessTestFormulaDB

Partial Public Class frmTrainingPlanWizard
    Inherits RowPro.Controls.Template
    ''' <summary>
    ''' Class-level Dim fields are Private, so these values are visible only inside this form. The
    ''' numeric ones start at zero until code assigns them.
    ''' </summary>
    Dim intUserScore As Integer = 0
    Dim intTrainingLevel As Integer = 0
    Dim intTrainingFocus As Integer = 0
    Dim intTemplateID As Integer = 0
    Dim intTotalDays As Integer = 0
    ''' <summary>
    ''' The step counter starts at 1, not 0 like the other fields, so the first step is numbered 1.
    ''' </summary>
    Dim intStep As Integer = 1
    ''' <summary>
    ''' The instance is created along with the form, so it already exists before any event handler
    ''' can use it.
    ''' </summary>
    Dim clsFormula As New clsFormula
    ''' <summary>
    ''' Starts at zero; nothing in this declaration derives it from a birth date.
    ''' </summary>
    Dim intAge As Integer = 0

    Public Sub New()
        ' The template base is constructed first, so its setup is in place before
        ' InitializeComponent adds this form's controls.
        MyBase.New()
        InitializeComponent()
    End Sub

    'Overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call. On the finalizer path it is False,
        ' and other managed objects must not be touched then.
        If disposing Then
            ' The components container may never have been created, so it is checked for Nothing
            ' before Dispose is called on it.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base class always gets the call, whichever way disposing is set, so its own
        ' resources are released too.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' WithEvents lets methods in this class hook the control's events with Handles clauses. If a
    ''' new control is assigned to the field, those handlers follow it. Friend makes the control
    ''' reachable from anywhere in the assembly.
    ''' </summary>
    Friend WithEvents btnFitness As System.Windows.Forms.RadioButton
    Friend WithEvents lblIntentions As System.Windows.Forms.Label
    Friend WithEvents btnTraining As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Panels act as containers, and radio buttons inside one panel are mutually exclusive. This
    ''' lets each panel hold its own single choice.
    ''' </summary>
    Friend WithEvents pnlIntentions As System.Windows.Forms.Panel
    Friend WithEvents btnWeightControl As System.Windows.Forms.RadioButton
    Friend WithEvents lblIntentionsHeader As System.Windows.Forms.Label
    Friend WithEvents pnlUserProfile As System.Windows.Forms.Panel
    Friend WithEvents lblUserProfileHeader As System.Windows.Forms.Label
    ''' <summary>
    ''' Gender, weight units and height units each sit in their own panel. Because of this, choosing
    ''' a unit does not clear the gender choice.
    ''' </summary>
    Friend WithEvents pnlGender As System.Windows.Forms.Panel
    Friend WithEvents rdbMale As System.Windows.Forms.RadioButton
    Friend WithEvents rdbFemale As System.Windows.Forms.RadioButton
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents lblWeight As System.Windows.Forms.Label
    Friend WithEvents lblGender As System.Windows.Forms.Label
    Friend WithEvents pnlWeightUnits As System.Windows.Forms.Panel
    Friend WithEvents rdbKg As System.Windows.Forms.RadioButton
    Friend WithEvents rdbLbs As System.Windows.Forms.RadioButton
    Friend WithEvents lblUserProfile As System.Windows.Forms.Label
    Friend WithEvents lblBirthday As System.Windows.Forms.Label
    Friend WithEvents pnlHeightUnits As System.Windows.Forms.Panel
    Friend WithEvents rdbCm As System.Windows.Forms.RadioButton
    Friend WithEvents rdbIn As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Like the other section panels, this one is a separate container, so its controls can be
    ''' shown or hidden as a group.
    ''' </summary>
    Friend WithEvents pnlHistory As System.Windows.Forms.Panel
    Friend WithEvents lblHistoryHeader As System.Windows.Forms.Label
    Friend WithEvents pnlWeightControl As System.Windows.Forms.Panel
    Friend WithEvents lblWeightControlHeader As System.Windows.Forms.Label
    Friend WithEvents lblWeightControl As System.Windows.Forms.Label
    Friend WithEvents lblMarathonActual As System.Windows.Forms.Label
    Friend WithEvents lblVeryLongSession As System.Windows.Forms.Label
    Friend WithEvents btnShort As System.Windows.Forms.RadioButton
    Friend WithEvents btnVeryLong As System.Windows.Forms.RadioButton
    Friend WithEvents lblLongActual As System.Windows.Forms.Label
    Friend WithEvents lblShortActual As System.Windows.Forms.Label
    Friend WithEvents lblMediumSession As System.Windows.Forms.Label
    Friend WithEvents lblMarathonSession As System.Windows.Forms.Label
    Friend WithEvents lblFocus As System.Windows.Forms.Label
    Friend WithEvents btnLong As System.Windows.Forms.RadioButton
    Friend WithEvents lblVeryLongActual As System.Windows.Forms.Label
    Friend WithEvents lblMediumLongSession As System.Windows.Forms.Label
    Friend WithEvents btnMedium As System.Windows.Forms.RadioButton
    Friend WithEvents lblLongSession As System.Windows.Forms.Label
    Friend WithEvents btnMediumLong As System.Windows.Forms.RadioButton
    Friend WithEvents btnMarathon As System.Windows.Forms.RadioButton
    Friend WithEvents lblMediumLongActual As System.Windows.Forms.Label
    Friend WithEvents lblMediumActual As System.Windows.Forms.Label
    Friend WithEvents lblShortSession As System.Windows.Forms.Label
    Friend WithEvents lblFocusHeader As System.Windows.Forms.Label
    ''' <summary>
    ''' The radio buttons declared here and those for session lengths are paired with labels. The
    ''' labels sit beside them but do not affect which button is checked.
    ''' </summary>
    Friend WithEvents pnlTraining As System.Windows.Forms.Panel
    Friend WithEvents btnCompetitive As System.Windows.Forms.RadioButton
    Friend WithEvents btnBeginner As System.Windows.Forms.RadioButton
    Friend WithEvents lblElite As System.Windows.Forms.Label
    Friend WithEvents lblBeginner As System.Windows.Forms.Label
    Friend WithEvents lblCompetitive As System.Windows.Forms.Label
    Friend WithEvents lblLiteCompetitive As System.Windows.Forms.Label
    Friend WithEvents btnSemiCompetitive As System.Windows.Forms.RadioButton
    Friend WithEvents lblSemiCompetitive As System.Windows.Forms.Label
    Friend WithEvents btnElite As System.Windows.Forms.RadioButton
    Friend WithEvents btnLiteCompetitive As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Controls from here on keep numbered names. Go by their placement and use in code, not by the
    ''' name, when changing them.
    ''' </summary>
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents pnlFocus As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents pnlCreatePlan As System.Windows.Forms.Panel
    Friend WithEvents btnCardio As System.Windows.Forms.RadioButton
    Friend WithEvents lblCardio As System.Windows.Forms.Label
    Friend WithEvents btnToneUp As System.Windows.Forms.RadioButton
    Friend WithEvents lblToneUp As System.Windows.Forms.Label
    ''' <summary>
    ''' Text boxes return free text, so any number typed here has to be parsed and range-checked
    ''' before it is used.
    ''' </summary>
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This is the last control field. Any new control added to the form also needs a matching
    ''' WithEvents field here if handlers use Handles clauses.
    ''' </summary>
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
