Imports Rowpro.Realtime.Interop
Imports RowPro.DK

Public Class CoachingClinicSession
    Private Shared _coachingclinicsession As CoachingClinicSession
    Private objStartSession As Rowpro.Realtime.Interop.SessionM
    Private Shared _mu As New System.Threading.Mutex

    Private Sub New()
    End Sub

    ''' <summary>
    ''' The mutex makes creation of the single instance happen once even when several threads call
    ''' this together.
    ''' </summary>
    Public Shared Shadows Function GetInstance() As CoachingClinicSession
        _mu.WaitOne()
        Try
            If _coachingclinicsession Is Nothing Then _coachingclinicsession = New CoachingClinicSession
        Finally
            _mu.ReleaseMutex()
        End Try
        Return _coachingclinicsession
    End Function

    Public Property StartSession() As Rowpro.Realtime.Interop.SessionM
        Get
            StartSession = objStartSession
        End Get
        Set(ByVal Value As Rowpro.Realtime.Interop.SessionM)
            objStartSession = Value
        End Set
    End Property

    Public Sub RunCoachingClinic()
        Select Case RowProLicense.GetInstance.LicenseType

            ' Only a NewLocked licence gets the prompt; every other licence type runs the clinic.
            Case RowProLicense.LicenseTypeOf.NewLocked
                Dim frm As New frmResPrompt
                With frm
                    .Text = MLString.ml_string(1256, "Coaching Clinic Unavailable")
                    .btnSettings.Visible = False
                    .lblPrompt.Text = MLString.ml_string(1257, "The Coaching Clinic is not available in Reduced Functionality Mode.  Please purchase a RowPro Product Key from our Online Store at www.solvonix.com to enable the Coaching Clinic.")
                    .ShowDialog()
                    Application.DoEvents()
                End With
                ' The Just Row goes on, so the toolbar that the clinic button disabled comes back.
                MainForm.EnableRowingButtons(True, False)

            Case Else
                'Display Loading form
                frmLoading.ShowForm(frmLoading.conLoadingImage.CoachingClinic, "")

                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                'stop any currently running justrow session:
                JustRowSession.GetInstance.RunNextJustRow = False
                ' Clearing RunNextJustRow first keeps the aborted free-rowing session from
                ' starting again; the ended command checks this flag to decide whether to resume.
                JustRowSession.GetInstance.AbortJustRow()

                'Create the CoachBoatM object for the coaching clinic
                Dim objTargetCoachBoat As New Rowpro.Realtime.Interop.CoachBoatM

                'Create the C3DRowerDataM List to store the Target Boat Positions
                Dim lscrdTargetCoach As New ArrayList

                'Create the Coaching Clinic Session object
                Dim objSession As New Rowpro.Realtime.Interop.SessionM(New uclCoachingClinicEnded)

                'Set the height of the Session Graphic
                Dim objGraphic As C3DGraphicM

                objGraphic = clsSession.GetCoachingClinicGraphic()
                objSession.SetGraphic(objGraphic)

                'Add the Target Coach to the list
                lscrdTargetCoach.Add(clsSession.GetRowerData(clsUser.Visual.GetRowerImage, clsUser.Visual.GetBoatImage(IIf(clsUser.UserID > 0, conLaneType.User, 0), 4, 0, ""), clsUser.Visual.GetOarImage(IIf(clsUser.UserID > 0, conLaneType.User, 0), 0), IIf(clsUser.UserID > 0, conLaneType.User, 0), 4, objTargetCoachBoat, 0))

                ' The field holds one rower entry, the target coach boat, so the session shows a
                ' single lane.
                objGraphic.SetField(lscrdTargetCoach)

                'set the SegmentTarget to empty heart rate range to shutoff heart rate cues

                Dim objSegmentTarget As New SegmentM.SegmentTarget
                With objSegmentTarget
                    ' Hi and Lo of zero give an empty heart-rate range, which with NoHRCue
                    ' switches heart-rate cues off; pace and stroke rate are zeroed too.
                    .HeartRateHi = 0
                    .HeartRateLo = 0
                    .HeartRateText = GlobalStrings.GetInstance.NoHRCue
                    .PaceHi = 0
                    .PaceLo = 0
                    .StrokeRateHi = 0
                    .StrokeRateLo = 0
                End With

                'Make a list of segments including one empty segment
                Dim objLstSegments As New ArrayList
                ' The playlist has exactly one segment, bound to this session.
                objLstSegments.Add(New CoachSegmentM(objSession, objSegmentTarget))

                'Set the properties of the Coaching Clinic Session and Start the Session
                With objSession
                    .SetTitle("Coaching Clinic")
                    .SetStartMessage("")
                    .SetFinishMessage("")
                    .SetPlaylist(objLstSegments)
                End With

                ' Execute in uclCoachingClinicEnded reads the status of StartSession through the
                ' singleton, so it must be set before Start.
                StartSession = objSession

                System.Windows.Forms.Cursor.Current = Cursors.Default
                Application.DoEvents()

                objSession.SetSessionID(0)
                objSession.Start()

                'Hide Loading form
                frmLoading.HideForm()

                frmMain.BringToFront()
        End Select


    End Sub
End Class


''' <summary>
''' Command handed to the clinic session; it acts on the session's status code when run.
''' </summary>
Public Class uclCoachingClinicEnded
    Inherits Rowpro.Realtime.Interop.CommandM

    Public Sub New()
    End Sub

    Public Overrides Sub Execute()

        'Display loading form
        frmLoading.ShowForm(frmLoading.conLoadingImage.Graphics, "")

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor


        ' A clinic ends when it is stopped (Ended) or finished: that disposes the session and
        ' resumes free rowing; Aborted and the running states do nothing here.
        Select Case CoachingClinicSession.GetInstance.StartSession.GetStatusCode
            Case SessionM.SessionStatusCode.Aborted

            Case SessionM.SessionStatusCode.Finished, SessionM.SessionStatusCode.Ended

                'When a CoachingClinic ends
                'Redisplay the prompts and resume the JustRowSession()

                JustRowSession.GetInstance.SuppressPrompt = False

                'dispose of CoachingClinic
                With CoachingClinicSession.GetInstance
                    modGlobal.DisposeSession(.StartSession)
                End With

                'Resume JustRow
                If JustRowSession.GetInstance.RunNextJustRow Then
                    JustRowSession.GetInstance.RunJustRow()
                Else
                    ' Restores the flag so later sessions resume free rowing again.
                    JustRowSession.GetInstance.RunNextJustRow = True
                End If

            Case SessionM.SessionStatusCode.InProgress, SessionM.SessionStatusCode.NotStarted, SessionM.SessionStatusCode.Paused
                'Do Nothing

            Case Else
                'Do Nothing
        End Select

        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub 'Execute

End Class
