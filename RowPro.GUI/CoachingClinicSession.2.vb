''' <summary>
''' Gates the coaching clinic on the license type and, when allowed, builds and starts a one-segment
''' clinic session. Blocked licenses get a modal prompt and then have the display buttons
''' re-enabled. Allowed licenses abort any running just-row session, attach the clinic graphic with
''' one rower field, and set a single target-free segment as the playlist. The started session is
''' kept in objStartSession and read back through StartSession.
''' </summary>
Public Class CoachingClinicSession
#Region "Private Variables"
    ''' <summary>
    ''' Stays Nothing until RunCoachingClinic reaches its licensed path, and each such run replaces
    ''' it.
    ''' </summary>
    Private objStartSession As Realtime.Interop.SessionM
#End Region

#Region "Constructors"
    '-------------------------------------------------------------------------
    ' Create a coaching clinic to assist the user in identifying potential problems
    '-------------------------------------------------------------------------
    Public Sub New()
        MyBase.new()

    End Sub
#End Region

#Region "Public Properties"
    Public Property StartSession() As Realtime.Interop.SessionM
        Get
            StartSession = objStartSession
        End Get
        Set(ByVal Value As Realtime.Interop.SessionM)
            objStartSession = Value
        End Set
    End Property
#End Region

#Region "Public Methods"
    Public Sub RunCoachingClinic()
        Dim objForm As frmResPrompt

        ' ReducedFunctionality and NewLocked only get the prompt; every other license type builds
        ' a session.
        Select Case LicenseInfo.GetLicenseType
            Case LicenseInfo.LicenseType.ReducedFunctionality, LicenseInfo.LicenseType.NewLocked
                objForm = New frmResPrompt
                With objForm
                    .Text = "Coaching Clinic Unavailable"
                    .btnSettings.Visible = False
                    .lblPrompt.Text = "The Coaching Clinic is not available in Reduced Functionality Mode.  Please purchase a RowPro Product Key from our Online Store at www.productstore.example to enable the Coaching Clinic."
                    .ShowDialog()
                    ' Buttons come back only after ShowDialog returns, and DoEvents lets the form
                    ' repaint.
                    frmDisplayMediator.EnableButtons(Rowpro.Realtime.Interop.DisplayMediatorM.ButtonCode.All)
                    System.Windows.Forms.Application.DoEvents()
                End With
            Case Else
                frmLoading.ShowForm(frmLoading.conLoadingImage.CoachingClinic)
                Cursor.Current = Cursors.WaitCursor
                ' The flag is cleared before the abort; on a completed clinic,
                ' uclCoachingClinicEnded starts a just-row only if this flag is True again, and
                ' otherwise sets it back to True.
                clsJustRowSession.RunNextJustRow = False
                clsJustRowSession.AbortJustRow()

                'Create the graphic    
                Dim objCoachBoat As New Realtime.Interop.CoachBoatM
                Dim fields As New ArrayList()
                ' The session is handed a uclCoachingClinicEnded command, whose Execute acts on
                ' the session's final status.
                Dim fCoachingClinic As New Realtime.Interop.SessionM(New uclCoachingClinicEnded)
                Dim C3DGraphic As Realtime.Interop.C3DGraphicM

                frmDisplayMediator.DisableButtons(Realtime.Interop.DisplayMediatorM.ButtonCode.All)
                C3DGraphic = clsSession.GetCoachingClinicGraphic
                fCoachingClinic.SetGraphic(C3DGraphic)
                ' The lane type is conLaneType.User when UserID > 0 and 0 otherwise, and that same
                ' choice picks the boat image, the oar image and the lane argument; a guest with
                ' UserID 0 gets lane type 0.
                fields.Add(clsSession.GetRowerData(clsUser.Visual.GetRowerImage, clsUser.Visual.GetBoatImage(CType(IIf(clsUser.UserID > 0, conLaneType.User, 0), Integer), 4, 0), clsUser.Visual.GetOarImage(CType(IIf(clsUser.UserID > 0, conLaneType.User, 0), Integer), 0), CInt(IIf(clsUser.UserID > 0, conLaneType.User, 0)), 4, objCoachBoat, 0))
                C3DGraphic.SetField(fields)


                'Set up the playlist
                Dim objSegment As Realtime.Interop.CoachSegmentM
                Dim playlist As New ArrayList
                Dim objSegmentTarget As New Realtime.Interop.SegmentM.SegmentTarget

                'Define the empty perfect target
                With objSegmentTarget
                    ' All-zero bands leave the segment with no heart rate, pace or stroke-rate
                    ' targets.
                    .HeartRateHi = 0
                    .HeartRateLo = 0
                    .HeartRateText = "No HR targets"
                    .PaceHi = 0
                    .PaceLo = 0
                    .StrokeRateHi = 0
                    .StrokeRateLo = 0
                End With

                objSegment = New Realtime.Interop.CoachSegmentM(fCoachingClinic, objSegmentTarget)
                playlist.Add(objSegment)

                With fCoachingClinic
                    .SetTitle("Coaching Clinic")
                    .SetStartMessage("")
                    .SetFinishMessage("")
                    .SetPlaylist(playlist)
                End With

                'Start the session
                objStartSession = fCoachingClinic

                ' objStartSession is assigned before Start, so StartSession already returns this
                ' session when its end is handled.
                Cursor.Current = Cursors.Default
                System.Windows.Forms.Application.DoEvents()
                fCoachingClinic.Start()
                ' Only pause/resume and end are usable while the clinic runs; the other buttons
                ' stay disabled until uclCoachingClinicEnded enables all of them.
                frmDisplayMediator.EnableButtons(Realtime.Interop.DisplayMediatorM.ButtonCode.PauseResume)
                frmDisplayMediator.EnableButtons(Realtime.Interop.DisplayMediatorM.ButtonCode.EndSession)


        End Select
    End Sub

#End Region

End Class
