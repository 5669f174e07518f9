' Runs the Just Row session, a single open rowing session. RunJustRow builds a session with one
' count-up segment, the 2D or 3D graphic chosen by configuration, and uclJustRowEnded as its end
' command, then starts it and keeps it in StartSession. When the session ends, that command reads
' the flags held here (RunNextJustRow, SuppressPrompt, SaveJustRow and UserID) to decide whether
' to prompt, whether to save through CreateRow, and whether to start another Just Row.
' AbortJustRow stops a running session and waits for SessionState to leave Aborting, and
' IgnoreAbort and AllowAbort control that call. CreateRow writes the log rows for a user in one
' transaction.
Option Strict Off
Option Explicit On
Imports Rowpro.Realtime.Interop
Public Class JustRowSession

    ''' <summary>
    ''' Lifecycle of the current session: RunJustRow sets Started, AbortJustRow sets Aborting, and
    ''' the end command sets Disposed after it disposes a finished session.
    ''' </summary>
    Enum State
        NotStarted
        Started
        Aborting
        Disposed
    End Enum

    ''' <summary>
    ''' Id of the row last written by CreateRow; it keeps its old value when no user is set.
    ''' </summary>
    Friend intRowID As Integer
    Private intUserID As Integer
    Private objStartSession As Rowpro.Realtime.Interop.SessionM
    Private blnSaveJustRow As Boolean = False
    ''' <summary>
    ''' Starts as True, so by default a finished session is followed by a fresh Just Row.
    ''' </summary>
    Private blnRunNextJustRow As Boolean = True
    ''' <summary>
    ''' When True, the end command skips the finish prompt once; it sets this back to False after
    ''' each finished session.
    ''' </summary>
    Private blnSuppressPrompt As Boolean = False
    Private blnNeedToShowDialog As Boolean = False
    Private blnPMFound As Boolean = False
    Private objSessionState As State = State.NotStarted
    ''' <summary>
    ''' Works as a one-shot gate: IgnoreAbort clears it, so the next AbortJustRow call does nothing
    ''' except set it back to True.
    ''' </summary>
    Private blnAllowAbort As Boolean = True

    Public Property SessionState() As State
        Get
            SessionState = objSessionState
        End Get
        Set(ByVal Value As State)
            objSessionState = Value
        End Set
    End Property

    Public Property StartSession() As Rowpro.Realtime.Interop.SessionM
        Get
            StartSession = objStartSession
        End Get
        Set(ByVal Value As Rowpro.Realtime.Interop.SessionM)
            objStartSession = Value
        End Set
    End Property


    Public Property UserID() As Integer
        Get
            UserID = intUserID
        End Get
        Set(ByVal Value As Integer)
            intUserID = Value
        End Set
    End Property

    Public Property RowID() As Integer
        Get
            RowID = intRowID
        End Get
        Set(ByVal Value As Integer)
            intRowID = Value
        End Set
    End Property

    Public Property PMFound() As Boolean
        Get
            PMFound = blnPMFound
        End Get
        Set(ByVal Value As Boolean)
            blnPMFound = Value
        End Set
    End Property


    Public Property RunNextJustRow() As Boolean
        Get
            RunNextJustRow = blnRunNextJustRow
        End Get
        Set(ByVal Value As Boolean)
            blnRunNextJustRow = Value
        End Set
    End Property

    Public Property SaveJustRow() As Boolean
        Get
            SaveJustRow = blnSaveJustRow
        End Get
        Set(ByVal Value As Boolean)
            blnSaveJustRow = Value
        End Set
    End Property

    Public Property SuppressPrompt() As Boolean
        Get
            SuppressPrompt = blnSuppressPrompt
        End Get
        Set(ByVal Value As Boolean)
            blnSuppressPrompt = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds and starts a new Just Row session. The order matters. The end command, graphic and
    ''' playlist are all set before Start. StartSession is assigned before Start so that the end
    ''' command, which reads StartSession, finds this session.
    ''' </summary>
    Public Sub RunJustRow()
        Dim colSegments As System.Collections.ArrayList
        Dim objSessionEndCommand As Rowpro.Realtime.Interop.SessionM
        Dim objSessionStartSegment As Rowpro.Realtime.Interop.SegmentM
        Dim objSessionGraphic As Rowpro.Realtime.Interop.C2DGraphicM
        Dim objSessionGraphic3D As Rowpro.Realtime.Interop.C3DGraphicM
        Dim objErgM As Rowpro.Realtime.Interop.ErgM = New Rowpro.Realtime.Interop.ErgM
        Dim colRowerData As System.Collections.ArrayList = New System.Collections.ArrayList
        Dim tmpSegmentTarget As SegmentM.SegmentTarget

        ' uclJustRowEnded runs when this session ends and decides whether another Just Row
        ' follows.
        objSessionEndCommand = New Rowpro.Realtime.Interop.SessionM(New uclJustRowEnded)

        'Set up session.
        frmDisplayMediator.DisableButtons()
        clsSession.SessionOrigin = SessionOrigin.JustRow

        'Set the display mode
        If Config.ResolutionLevel = clsConfig.ResolutionLevelType.Res2D Then
            'Set graphics
            objSessionGraphic = clsSession.Get2DGraphic(False)
            ' The graphic is attached before the field is filled. The single rower added next uses
            ' the user lane type for boat, oars and lane when clsUser.UserID is above 0, and 0
            ' otherwise.
            objSessionEndCommand.SetGraphic(objSessionGraphic)

            'Set the rowerdata
            'REGIONAL FIX : We made some changes in following code according to this fix.
            colRowerData.Add(clsSession.GetRowerData(clsUser.Visual.GetRowerImage, clsUser.Visual.GetBoatImage(CInt(IIf(clsUser.UserID > 0, conLaneType.User, 0)), rpBoatColor.White), clsUser.Visual.GetOarImage(CInt(IIf(clsUser.UserID > 0, conLaneType.User, 0)), rpBoatSide.Starboard), CInt(IIf(clsUser.UserID > 0, conLaneType.User, 0)), rpBoatColor.White, objErgM))
            'End of Regional Fix
            objSessionGraphic.SetField(colRowerData)
            ' HRMType 0 shows heart rate as a number, 1 as a graphic, and 2 hides it; any other
            ' value leaves the graphic's own setting.
            Select Case clsUser.SessionDefaults.HRMType
                Case 0 : objSessionGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.BPMNumber)
                Case 1 : objSessionGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.BPMGraphic)
                Case 2 : objSessionGraphic.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.BPMHide)
            End Select

        Else
            'Set graphics
            objSessionGraphic3D = clsSession.Get3DGraphic()
            objSessionEndCommand.SetGraphic(objSessionGraphic3D)

            'Set the rowerdata
            'REGIONAL FIX : We made some changes in following code according to this fix.
            colRowerData.Add(clsSession.GetRowerData(clsUser.Visual.GetRowerImage, clsUser.Visual.GetBoatImage(CInt(IIf(clsUser.UserID > 0, conLaneType.User, 0)), rpBoatColor.White), clsUser.Visual.GetOarImage(CInt(IIf(clsUser.UserID > 0, conLaneType.User, 0)), rpBoatSide.Starboard), CInt(IIf(clsUser.UserID > 0, conLaneType.User, 0)), rpBoatColor.White, objErgM))
            'End of Regional Fix
            objSessionGraphic3D.SetField(colRowerData)
            ' Same heart-rate mapping as the 2D branch.
            Select Case clsUser.SessionDefaults.HRMType
                Case 0 : objSessionGraphic3D.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.BPMNumber)
                Case 1 : objSessionGraphic3D.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.BPMGraphic)
                Case 2 : objSessionGraphic3D.SetHeartRateDisplayMode(SessionGraphicM.HeartRateDisplayMode.BPMHide)
            End Select

        End If


        'Set up just row session.
        'Create a countup segment
        tmpSegmentTarget = New SegmentM.SegmentTarget
        colSegments = New System.Collections.ArrayList
        ' Every target is zero, so the count-up segment has no pace, stroke-rate or heart-rate
        ' limits set.
        With tmpSegmentTarget
            .HeartRateHi = 0
            .HeartRateLo = 0
            .HeartRateText = "No HR targets"
            .PaceHi = 0
            .PaceLo = 0
            .StrokeRateHi = 0
            .StrokeRateLo = 0
        End With
        objSessionStartSegment = New Rowpro.Realtime.Interop.CountUpSegmentM(objSessionEndCommand, tmpSegmentTarget)
        colSegments.Add(objSessionStartSegment)


        'Set playlist
        With objSessionEndCommand
            'REGIONAL FIX
            .SetTitle("Just Row")
            .SetStartMessage(conStartMessage & "Just Row")
            ' No finish message is set; what happens at the end is left to the end command.
            .SetFinishMessage("")
            'End of Regional Fix
            .SetPlaylist(colSegments)
        End With

        'Start the just row.
        RunNextJustRow = True
        Me.StartSession = objSessionEndCommand
        Me.StartSession.Start()
        ' The state is recorded after Start returns, so Started is set only if Start did not
        ' throw.
        Me.SessionState = State.Started

        frmLoading.Hide()

        'Adjust FPS if in 3d.
        If Config.ResolutionLevel <> clsConfig.ResolutionLevelType.Res2D Then
            ' In 3D the uclCheckFPS command is handed to AdjustFPS, and the buttons are not
            ' re-enabled here. In 2D the buttons, cursor and pending messages are restored
            ' directly.
            frmDisplayMediator.AdjustFPS(New uclCheckFPS)
        Else
            frmDisplayMediator.EnableButtons()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            System.Windows.Forms.Application.DoEvents()
        End If

    End Sub

    ''' <summary>
    ''' Makes the next AbortJustRow call do nothing; that call then allows aborting again.
    ''' </summary>
    Public Sub IgnoreAbort()
        blnAllowAbort = False
    End Sub
    ''' <summary>
    ''' Allows aborting again and also sets RunNextJustRow and SuppressPrompt. When the current
    ''' session finishes, the end command then skips the prompt and starts another Just Row.
    ''' </summary>
    Public Sub AllowAbort()
        blnRunNextJustRow = True
        blnSuppressPrompt = True
        blnAllowAbort = True
    End Sub

    ''' <summary>
    ''' Aborts the running session and blocks until SessionState leaves Aborting. In the shown code
    ''' that change comes from the end command marking a finished session Disposed, or from
    ''' RunJustRow marking a new one Started. ProcessCommands and DoEvents let that happen while
    ''' this thread waits.
    ''' </summary>
    Public Sub AbortJustRow()
        Dim i As Integer

        If blnAllowAbort Then
            Me.SessionState = State.Aborting
            Me.StartSession.Abort()

            Do While Me.SessionState = State.Aborting
                ' i counts 100 ms waits. After 50 of them, about five seconds, error 26000 is
                ' raised instead of waiting on.
                If i = 50 Then
                    Err.Raise(26000, "Aborting Just Row", "RowPro experienced a problem setting up this row for you.  If the problem persists, please contact help@support.example")
                End If
                frmDisplayMediator.ProcessCommands()
                System.Windows.Forms.Application.DoEvents()
                System.Threading.Thread.Sleep(100)
                i += 1
            Loop
        Else
            ' This abort was skipped, so the next one is allowed.
            blnAllowAbort = True
        End If

    End Sub
    ''' <summary>
    ''' Writes a Row record and the matching UserRow link for intUserID, and returns the new id.
    ''' With no user (intUserID 0 or less) nothing is written and the current intRowID is returned.
    ''' Both inserts share one ReadCommitted transaction, so if either throws, Commit is never
    ''' reached and Finally disposes the uncommitted transaction.
    ''' </summary>
    Public Function CreateRow() As Integer
        Dim Cmd As OleDb.OleDbCommand
        Dim oleTran As OleDb.OleDbTransaction
        Dim oleConn As OleDb.OleDbConnection

        If Me.intUserID > 0 Then
            oleConn = New OleDb.OleDbConnection(DBConnectionString)
            ' The id is taken before the connection opens, and it stays in intRowID even if the
            ' inserts fail.
            Me.intRowID = db.GetNextID("Row", "RowID")
            Try
            oleConn.Open()
            oleTran = oleConn.BeginTransaction(IsolationLevel.ReadCommitted)
            Cmd = New OleDb.OleDbCommand(db.sqlCreateRow, oleConn)
            Cmd.Transaction = oleTran
            ' OleDb binds parameters by position, so this order must match the placeholders in
            ' sqlCreateRow. The appearance values come from the current clsUser, not from
            ' intUserID.
            With Cmd.Parameters
                .Clear()
                .Add("@RowID", OleDb.OleDbType.Numeric).Value = Me.intRowID
                .Add("@RowerTypeID", OleDb.OleDbType.Numeric).Value = 1
                .Add("@SessionOriginID", OleDb.OleDbType.Numeric).Value = conSessionOrigin.JustRow
                .Add("@EventTypeID", OleDb.OleDbType.Numeric).Value = conEventType.JustRow
                .Add("@SessionTypeID", OleDb.OleDbType.Numeric).Value = conSessionType.JustRow
                .Add("@Format", OleDb.OleDbType.VarChar, 50).Value = ""
                .Add("@HairColour", OleDb.OleDbType.Numeric).Value = clsUser.Visual.Hair
                .Add("@SkinColour", OleDb.OleDbType.Numeric).Value = clsUser.Visual.Skin
                .Add("@ShirtColour", OleDb.OleDbType.Numeric).Value = clsUser.Visual.Shirt
                .Add("@ShortsColour", OleDb.OleDbType.Numeric).Value = clsUser.Visual.Shorts
                .Add("@BoatColour", OleDb.OleDbType.Numeric).Value = clsUser.Visual.Boat
                .Add("@OarImage", OleDb.OleDbType.VarChar, 50).Value = clsUser.Visual.OarEmblem
                .Add("@UserID", OleDb.OleDbType.Numeric).Value = Me.intUserID
            End With
            db.ExecuteNonQuery(Cmd)

            'Create row userrow
            Cmd.CommandText = db.sqlCreateUserRow
            ' The same command and transaction are reused for the link insert. The parameters are
            ' cleared so that only UserID and RowID are bound.
            With Cmd.Parameters
                .Clear()
                .Add("@UserID", OleDb.OleDbType.Numeric).Value = Me.intUserID
                .Add("@RowID", OleDb.OleDbType.Numeric).Value = Me.intRowID
            End With
            db.ExecuteNonQuery(Cmd)
            oleTran.Commit()
            Finally
                If Not Cmd Is Nothing Then Cmd.Dispose()
                If Not oleTran Is Nothing Then oleTran.Dispose()
                oleConn.Dispose()
            End Try
        End If

        CreateRow = Me.intRowID
    End Function
End Class
