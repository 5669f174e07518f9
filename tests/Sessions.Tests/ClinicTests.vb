Imports System.Windows.Forms
Imports RowPro.GUI

''' <summary>The Coaching Clinic button of the main window's toolbar.</summary>
Public Class ClinicTests

    Public Sub New()
        Program.Start()
    End Sub

    ''' <summary>
    ''' The unlicensed copy answers that the clinic needs a product key; the Just Row goes on and
    ''' the toolbar is usable again.
    ''' </summary>
    <Fact>
    Public Sub CoachingClinicAnswersThatTheUnlicensedCopyHasNone()
        JustRowSession.GetInstance().RunJustRow()
        Dim justRow As Rowpro.Realtime.Interop.SessionM = JustRowSession.GetInstance().StartSession
        Using dialogs As New Dialogs(Dialogs.Press("OK"))
            Field(Of ToolStripButton)(Main, "tsbCoachingClinic").PerformClick()
            Assert.True(dialogs.Done)
            Assert.StartsWith("Coaching Clinic Unavailable", dialogs.Texts(0))
            Assert.Contains("The Coaching Clinic is not available in Reduced Functionality Mode.", dialogs.Texts(0))
        End Using

        Assert.Same(justRow, JustRowSession.GetInstance().StartSession)
        Assert.True(justRow.IsRunning())
        Assert.True(Field(Of ToolStripButton)(Main, "tsbSessionSetup").Enabled)
        Assert.True(Field(Of ToolStripButton)(Main, "tsbCoachingClinic").Enabled)
    End Sub

End Class
