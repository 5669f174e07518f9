''' <summary>
''' Shows a clock in UTC with a GMT suffix. StartClock stores the start time converted to UTC and
''' resets the offset. Each timer tick adds ten seconds to the offset and redraws the start time
''' plus that offset, while StopClock halts and hides it.
''' </summary>
Public Class uclClock

  Public Sub New()
    InitializeComponent()
  End Sub

#Region "Public Properties"

  Public WriteOnly Property TimeFormat() As String
    Set(ByVal Value As String)
      strTimeFormat = Value
    End Set
  End Property

#End Region

#Region "Private Member Variables"

  Private strTimeFormat As String = "HH:mm"
  Private datServerTime As Date
  Private intSeconds As Integer

#End Region

#Region "Timer Event Handlers"

  Private Sub tmrClock_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrClock.Elapsed
    ' Time advances by counting ticks, not by reading the system clock: after three ticks the
    ' label shows the start time plus 30 seconds.
    intSeconds = intSeconds + 10
    ' With the default "HH:mm", a start of 14:00:00 UTC and intSeconds = 300 displays "14:05 GMT
    ' ".
    lblClock.Text = Format(DateAdd(DateInterval.Second, intSeconds, datServerTime), strTimeFormat) & " GMT "
    lblClock.Refresh()
  End Sub

#End Region

#Region "Procedures"

  Public Sub StartClock(ByVal StartTime As DateTime)
    ' A DateTime already of Utc kind is unchanged by ToUniversalTime; Local or Unspecified values
    ' are converted from local time.
    datServerTime = StartTime.ToUniversalTime()
    intSeconds = 0
    tmrClock.Start()
    lblClock.Visible = True
  End Sub

  Public Sub StopClock()
    tmrClock.Stop()
    lblClock.Visible = False
  End Sub

#End Region

#Region "Form Event Handlers"

  Private Sub uclClock_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    ' Keeps the label filling the whole control whenever it is resized.
    lblClock.Width = Me.Width
    lblClock.Height = Me.Height
  End Sub

#End Region

End Class
