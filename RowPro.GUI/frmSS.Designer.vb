Partial Class frmSS
    Inherits RowPro.Controls.Template

    Friend WithEvents btnAllMale As System.Windows.Forms.Button
    Friend WithEvents btnAllFemale As System.Windows.Forms.Button
    Friend WithEvents comVRCrew As System.Windows.Forms.ComboBox
    Friend WithEvents lsvErgSetup As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlVRErgSelected As System.Windows.Forms.Panel
    Friend WithEvents lblVRErgNo As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlCrewGraphic As System.Windows.Forms.Panel
    Friend WithEvents imlThemes As System.Windows.Forms.ImageList
    Friend WithEvents btnSaveVenueRace As System.Windows.Forms.Button
    Friend WithEvents chkShowAllCustom As System.Windows.Forms.CheckBox
    Friend WithEvents uclRaceClock As uclClock
    Friend WithEvents ubtnDeleteVenueRace As System.Windows.Forms.Button
    Friend WithEvents ubtnEditVenueRace As System.Windows.Forms.Button
    Friend WithEvents btnVRDuration As System.Windows.Forms.Button
    Friend WithEvents txtVRDurationTime As ctlPaceBox
    Friend WithEvents nudVRRepeat As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnWorkout As System.Windows.Forms.RadioButton
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        formula = New clsFormula()
        blnCanAddToLog = False
        blnAbortRow = False
        netClient = Rowpro.Realtime.Interop.NetClientM.Instance()
        blnLoading = True
        dstSetPiece = New System.Data.DataSet()
        dstTrainingPlan = New System.Data.DataSet()
        dstCustom = New System.Data.DataSet()
        dstTest = New System.Data.DataSet()
        blnCreateHandlers = True
        blnCheckingCrew = False
        blnCheckingErgs = False

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        AddHandler MlRuntime.MlRuntime.LanguageChanged, AddressOf Me.ml_UpdateControls

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents pnlWarmUpDn As System.Windows.Forms.Panel
    Friend WithEvents lblWarmUpDn As System.Windows.Forms.Label
    Friend WithEvents nudWarmUp As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblWarmUp As System.Windows.Forms.Label
    Friend WithEvents lblWarmDn As System.Windows.Forms.Label
    Friend WithEvents nudWarmDn As System.Windows.Forms.NumericUpDown
    Friend WithEvents tipSessionSetup As System.Windows.Forms.ToolTip
    Friend WithEvents lblWarmDnUnit As System.Windows.Forms.Label
    Friend WithEvents lblWarmUpUnit As System.Windows.Forms.Label
    Friend WithEvents nudNumSplits As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSplitValue As System.Windows.Forms.Label
    Friend WithEvents tmrInternet As System.Windows.Forms.Timer
    Friend WithEvents imlConnectionStatus As System.Windows.Forms.ImageList
    Friend WithEvents picStatus As System.Windows.Forms.PictureBox
    Friend WithEvents imgListIcons As System.Windows.Forms.ImageList
    Friend WithEvents UclInternetRefresh As uclInternetRefresh
    Friend WithEvents uclLane3 As uclLaneButton
    Friend WithEvents uclLane4 As uclLaneButton
    Friend WithEvents uclLane1 As uclLaneButton
    Friend WithEvents uclLane2 As uclLaneButton
    Friend WithEvents ubtnCancel As System.Windows.Forms.Button
    Friend WithEvents ubtnRow As System.Windows.Forms.Button
    Friend WithEvents ubtnCustomSessionStudio As System.Windows.Forms.Button
    Friend WithEvents ubtnQuickRace As System.Windows.Forms.Button
    Friend WithEvents ubtnChat As System.Windows.Forms.Button
    Friend WithEvents ubtnSetPiece As System.Windows.Forms.RadioButton
    Friend WithEvents ubtnInternet As System.Windows.Forms.RadioButton
    Friend WithEvents ubtnCustom As System.Windows.Forms.RadioButton
    Friend WithEvents ubtnTest As System.Windows.Forms.RadioButton
    Friend WithEvents ubtnDemo As System.Windows.Forms.RadioButton
    Friend WithEvents ubtnTrainingPlan As System.Windows.Forms.RadioButton
    Friend WithEvents ubtnWorkout As System.Windows.Forms.RadioButton
    Friend WithEvents ubtnRace As System.Windows.Forms.RadioButton
    Friend WithEvents chkUseBroadcastCameraWork As System.Windows.Forms.CheckBox
#End Region

End Class
