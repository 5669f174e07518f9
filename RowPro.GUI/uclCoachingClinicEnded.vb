' Runs when a coaching clinic session ends: it shows the loading screen with a wait cursor,
' re-enables every display button, and then acts on the session's final status.
Imports Rowpro.Realtime
Imports Rowpro.Realtime.Callback

Public Class uclCoachingClinicEnded
    Inherits CommandM

#Region "Constructors"

    Public Sub New()
        MyBase.New()
    End Sub

#End Region

#Region "Public Methods" 'BEGIN PUBLIC METHODS----------------------------------------------

    Public Overrides Sub Execute()
        frmLoading.ShowForm(frmLoading.conLoadingImage.Graphics)
        Cursor.Current = Cursors.WaitCursor
        frmDisplayMediator.EnableButtons(Realtime.Interop.DisplayMediatorM.ButtonCode.All)
        ' Only Completed does any work: it re-allows the just-row prompt, disposes the session,
        ' and then either runs a just-row or flips RunNextJustRow from False to True. Aborted and
        ' Stopped leave the session undisposed.
        Select Case clsCoachingClinicSession.StartSession.GetStatusCode
            Case Realtime.Interop.SessionM.SessionStatusCode.Aborted

            Case Realtime.Interop.SessionM.SessionStatusCode.Completed
                clsJustRowSession.SuppressPrompt = False
                DisposeSession(clsCoachingClinicSession.StartSession)
                If clsJustRowSession.RunNextJustRow = True Then
                    clsJustRowSession.RunJustRow()
                Else
                    clsJustRowSession.RunNextJustRow = True
                End If
            Case Realtime.Interop.SessionM.SessionStatusCode.Stopped

        End Select

        Cursor.Current = Cursors.Default
    End Sub

#End Region 'END PUBLIC METHODS------------------------------------------------------------

End Class
