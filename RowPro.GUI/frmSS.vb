' Holds the fields of a form built on RowPro.Controls.Template: three realtime session objects,
' datasets and a selected index, network-session selection state, and the controls wired for
' events. Private fields keep working state inside the class, while the Friend fields can be read
' and set by other code in the same assembly. Other parts of the class act on all of these fields.
Imports Rowpro.Realtime.Interop.SessionM
Imports Rowpro.Realtime.Interop.NetClientM
Imports Rowpro.Realtime.Interop.Training
Imports RowPro.Database
Imports RowPro.Database.TableManager
Imports System.Data.SqlClient
Imports System.Web
Imports System.Threading
Imports RowPro.RK.Interop
Imports RowPro.RK.Interop.RowpRO_RK
Imports RowPro.DK.Interop
Imports RowPro.DK.Interop.RowPro_DK

Partial Public Class frmSS
    Inherits RowPro.Controls.Template

#Region "Properties"
    Private frmPrompt As frmPrompt
    ''' <summary>
    ''' Three separate fields of the same SessionM type, so three session objects can be held at
    ''' once and each replaced without affecting the others.
    ''' </summary>
    Private objMainSession As Rowpro.Realtime.Interop.SessionM
    Private objWarmUpSession As Rowpro.Realtime.Interop.SessionM
    Private objWarmDownSession As Rowpro.Realtime.Interop.SessionM
    Private intSelectedIndex As Integer
    Private formula As clsFormula
    Private strStartMessage As String
    ''' <summary>
    ''' Boolean fields start as False and Integer fields as 0, so these flags are off until code
    ''' sets them.
    ''' </summary>
    Private blnCanAddToLog As Boolean
    Private blnAbortRow As Boolean
    Private intCurrentUser As Integer
    Private objVenueRace As VenueRace
    Private objSelectedRadioButton As RadioButton

#End Region

    ''' <summary>
    ''' Friend rather than Private, so code elsewhere in the assembly can read or set this state
    ''' directly on the form instance.
    ''' </summary>
    Friend blnLoading As Boolean
    Friend dstSetPiece As DataSet
    Friend dstTrainingPlan As DataSet
    Friend dstCustom As DataSet
    Friend dstTest As DataSet
    Friend intMaxHR As Integer
    Friend pntStartPosition As Drawing.Point
    Friend objClientSize As Drawing.Size
    Friend blnCreateHandlers As Boolean

#Region "NetSession"
    ''' <summary>
    ''' Declared with empty parentheses, so the array is Nothing until assigned, and indexing or
    ''' reading its Length before then throws.
    ''' </summary>
    Private lvExistingSessionList() As com_solvonixwww.InternetSession
    Private intSelectedNetSession As Integer
    ''' <summary>
    ''' A String field starts as Nothing, not an empty string, so checks on it must allow for
    ''' Nothing.
    ''' </summary>
    Private strSelectedSessionName As String
    Private blnFirstNetPass As Boolean
    Private blnCheckingCrew As Boolean
    Private blnCheckingErgs As Boolean
#End Region
#Region "Designer Generated code"
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new control to a
    ''' field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents pnlStartType As System.Windows.Forms.Panel
    Friend WithEvents btnRace As System.Windows.Forms.RadioButton
    Friend WithEvents lblTimeTrial As System.Windows.Forms.Label
    Friend WithEvents lblSelectRow As System.Windows.Forms.Label
    Friend WithEvents comTTSelection As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlLanes As System.Windows.Forms.Panel
    Friend WithEvents lblStart As System.Windows.Forms.Label
    Friend WithEvents lblGraphic As System.Windows.Forms.Label
    Friend WithEvents lblwho As System.Windows.Forms.Label
    Friend WithEvents pnlSplit As System.Windows.Forms.Panel
    Friend WithEvents lblSplit As System.Windows.Forms.Label
    Friend WithEvents LsvSession As System.Windows.Forms.ListView
    Friend WithEvents Column1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Column2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Column3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Column4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Column5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Column6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnUsers As System.Windows.Forms.Button
    Friend WithEvents comCurrentUser As System.Windows.Forms.ComboBox
    Friend WithEvents ubtnVenue As System.Windows.Forms.RadioButton
    Friend WithEvents comVRErgs As System.Windows.Forms.ComboBox
    Friend WithEvents lblNoErgs As System.Windows.Forms.Label
    Friend WithEvents btnErgAssignment As System.Windows.Forms.Button
    Friend WithEvents txtVRErgName As System.Windows.Forms.TextBox
    Friend WithEvents rdbVRErgFemale As System.Windows.Forms.RadioButton
    Friend WithEvents rdbVRErgMale As System.Windows.Forms.RadioButton
    Friend WithEvents comVRErgTheme As ThemeCombo
    Friend WithEvents lblVRDurationUnit As System.Windows.Forms.Label
    Friend WithEvents nudVRDurationDistance As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblVRDuration As System.Windows.Forms.Label
    Friend WithEvents txtVRName As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Private WithEvents, so its events can be handled in this class with Handles, but other
    ''' classes cannot reach the field.
    ''' </summary>
    Private WithEvents netClient As Rowpro.Realtime.Interop.NetClientM


#End Region
    ''' <summary>
    ''' A designer-style container field; it stays Nothing until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
End Class
