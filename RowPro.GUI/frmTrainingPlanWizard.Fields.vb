Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmTrainingPlanWizard
	
       Friend WithEvents Label3 As System.Windows.Forms.Label
       Friend WithEvents Label18 As System.Windows.Forms.Label
       Friend WithEvents Label13 As System.Windows.Forms.Label
       Friend WithEvents Label19 As System.Windows.Forms.Label
       Friend WithEvents lblCreatePlan As System.Windows.Forms.Label
       Friend WithEvents lblCreatePlanHeading As System.Windows.Forms.Label
       Friend WithEvents lblStartDate As System.Windows.Forms.Label
       Friend WithEvents rtbSelections As System.Windows.Forms.RichTextBox
       ''' <summary>
       ''' Along with lblWMBurn, lblWMMedium and lblWMBeginner, this label is repainted by
       ''' ChangeLevelforWeight. Each Label in pnlWeightControl is reset to conBackground, and the
       ''' label that matches the checked weight-control button then takes that button's BackColor.
       ''' </summary>
       Friend WithEvents lblWMLight As System.Windows.Forms.Label
       Friend WithEvents lblWMBurn As System.Windows.Forms.Label
       Friend WithEvents lblWMMedium As System.Windows.Forms.Label
       Friend WithEvents Label8 As System.Windows.Forms.Label
       Friend WithEvents lblWMBeginner As System.Windows.Forms.Label
       ''' <summary>
       ''' ChangeLevelforFitnessType resets every Label inside this panel to conBackground on each
       ''' Cardio or ToneUp change, so any Label placed here loses a BackColor set in the designer.
       ''' </summary>
       Friend WithEvents pnlFitnessType As System.Windows.Forms.Panel
       Friend WithEvents lblFitnessTypeHeading As System.Windows.Forms.Label
       ''' <summary>
       ''' On each fitness level change, ChangeLevelforFitness hides every PictureBox in this panel
       ''' and resets every Label to conBackground. Designer visibility and label colours therefore
       ''' do not survive a selection.
       ''' </summary>
       Friend WithEvents pnlFitness As System.Windows.Forms.Panel
       Friend WithEvents lblFitnessHeader As System.Windows.Forms.Label
       ''' <summary>
       ''' Takes the checked fitness button's BackColor. The buttons are tested in order from
       ''' btnFvFit down to btnFBeginner, so the first checked one in that order decides which label
       ''' is highlighted.
       ''' </summary>
       Friend WithEvents lblFCasual As System.Windows.Forms.Label
       Friend WithEvents Label20 As System.Windows.Forms.Label
       Friend WithEvents lblFmFit As System.Windows.Forms.Label
       Friend WithEvents lblFFit As System.Windows.Forms.Label
       Friend WithEvents lblFvFit As System.Windows.Forms.Label
       Friend WithEvents lblFBeginner As System.Windows.Forms.Label
       Friend WithEvents lblConfirmSelections As System.Windows.Forms.Label
       Friend WithEvents lblSelections As System.Windows.Forms.Label
       ''' <summary>
       ''' DisplayEstimate writes the plan-count estimate here for the fitness choices. It sets the
       ''' text to an empty string when the chosen level is not above the level FindUserLevel
       ''' returns.
       ''' </summary>
       Friend WithEvents lblFitnessEstimate As System.Windows.Forms.Label
       ''' <summary>
       ''' This is the weight-control counterpart of lblFitnessEstimate. ChangeLevelforWeight passes
       ''' it to DisplayEstimate under this exact spelling, so renaming it also means changing those
       ''' calls.
       ''' </summary>
       Friend WithEvents lblWeightControlEsitmate As System.Windows.Forms.Label
       Friend WithEvents lblEndDate As System.Windows.Forms.Label
       ''' <summary>
       ''' DisplayEstimate makes this visible when the picked fitness level is one or more above the
       ''' level FindUserLevel returns. DisplayEstimate never hides it, so hiding depends on the
       ''' PictureBox loop in the caller.
       ''' </summary>
       Friend WithEvents picFitnessNote As System.Windows.Forms.PictureBox
       ''' <summary>
       ''' This note follows the same rule as picFitnessNote, with ChangeLevelforWeight as the
       ''' caller.
       ''' </summary>
       Friend WithEvents picWeightControlNote As System.Windows.Forms.PictureBox
       Friend WithEvents lblStep As System.Windows.Forms.Label
       Friend WithEvents pnlRacingHistory As System.Windows.Forms.Panel
       Friend WithEvents Label4 As System.Windows.Forms.Label
       Friend WithEvents lblRacingHistoryHeader As System.Windows.Forms.Label
       Friend WithEvents Label5 As System.Windows.Forms.Label
       Friend WithEvents lblYearsRecing As System.Windows.Forms.Label
       Friend WithEvents Label1 As System.Windows.Forms.Label
       Friend WithEvents lblRacingCompetitions As System.Windows.Forms.Label
       Friend WithEvents Label2 As System.Windows.Forms.Label
       Friend WithEvents lblBestResult As System.Windows.Forms.Label
       Friend WithEvents lblRacing As System.Windows.Forms.Label
       Friend WithEvents lblRowing As System.Windows.Forms.Label
       Friend WithEvents lblTraining As System.Windows.Forms.Label
       Friend WithEvents lblYearsRowing As System.Windows.Forms.Label
       Friend WithEvents lblHoursPerMonth As System.Windows.Forms.Label
       Friend WithEvents lblEver As System.Windows.Forms.Label
       Friend WithEvents lblLongestWorkout As System.Windows.Forms.Label
       Friend WithEvents lblYear As System.Windows.Forms.Label
       Friend WithEvents btnDatePicker As System.Windows.Forms.Button
       Friend WithEvents lblHoursPerWeek As System.Windows.Forms.Label
       Friend WithEvents txtDateOfBirth As System.Windows.Forms.TextBox
       ''' <summary>
       ''' An ImageList is a component, not a control. It never appears in a Controls collection
       ''' and is not disposed along with the form's child controls.
       ''' </summary>
       Friend WithEvents imgLevelIndicator As System.Windows.Forms.ImageList
       Friend WithEvents lblEventDistance As System.Windows.Forms.Label
       Friend WithEvents lblTrainingPurpose As System.Windows.Forms.Label
       Friend WithEvents lblFitnessPurpose As System.Windows.Forms.Label
       Friend WithEvents lblWeightControlPurpose As System.Windows.Forms.Label
       Friend WithEvents lblCare1 As System.Windows.Forms.Label
       Friend WithEvents lblFitness As System.Windows.Forms.Label
       Friend WithEvents lblSport As System.Windows.Forms.Label
       Friend WithEvents Label6 As System.Windows.Forms.Label
       Friend WithEvents pnlSelections As System.Windows.Forms.Panel
       ''' <summary>
       ''' Unless Checked is set elsewhere, both buttons start unchecked. Because of this,
       ''' acceptance has to be tested as rdbAccept.Checked; Not rdbDecline.Checked is also True
       ''' when neither button has been chosen.
       ''' </summary>
       Friend WithEvents rdbDecline As System.Windows.Forms.RadioButton
       Friend WithEvents rdbAccept As System.Windows.Forms.RadioButton
       Friend WithEvents rtbMedicalWarning As System.Windows.Forms.RichTextBox
       Friend WithEvents lblIaccept As System.Windows.Forms.Label
       Friend WithEvents lblMedicalWarning As System.Windows.Forms.Label
	''' <summary>
	''' This container starts as Nothing and is only assigned when something creates it. Code
	''' that disposes it must allow for Nothing.
	''' </summary>
	Private components As System.ComponentModel.IContainer
	
End Class
