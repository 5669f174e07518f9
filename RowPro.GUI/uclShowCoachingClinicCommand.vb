Imports Rowpro.Realtime.Callback
Imports Rowpro.Realtime.Interop

Public Class uclShowCoachingClinicCommand
    Inherits Rowpro.Realtime.Callback.CommandM

#Region "Constructors"

    Public Sub New()
        MyBase.New()
    End Sub

#End Region

#Region "Public Methods"

    'The framework calls this method when it has executed the last command in the playlist
    Public Overrides Sub Execute()
        ' Runs the clinic on the shared clsCoachingClinicSession, whose StartSession the end
        ' command later reads.
        CoachingClinicSession.GetInstance.RunCoachingClinic()
    End Sub

#End Region

End Class
