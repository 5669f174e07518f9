' Shows a small status window while a long task runs, centred across the primary screen and kept
' in front of other windows. ShowForm takes a conLoadingImage value and picks the caption, the
' window height, which extra controls appear and how far down the screen the window sits. HideForm
' reverses this. The blnHidden flag is shared with the LostFocus handler, so the window jumps back
' to the front only while it is meant to be shown. Layout happens only when the form is not
' already visible, so a second ShowForm call while it is shown leaves the caption unchanged.
Option Explicit On 
Option Strict On

Public Class frmLoading

    ''' <summary>
    ''' Starts True, ShowForm sets it to False and HideForm sets it back to True; LostFocus reads
    ''' it.
    ''' </summary>
    Private blnHidden As Boolean = True

    ''' <summary>
    ''' The first eleven members take the values 0 to 10; the rest carry explicit values.
    ''' </summary>
    Enum conLoadingImage

        ControlCenter
        SessionSetup
        Report
        SavingStrokes
        RowerStudio
        Graphics
        TrainingPlan
        AnalyzeRows
        CoachingClinic
        Playback
        RowingLog
        ReadingPM3SmartCard = 20
        ExportingRowToC2 = 30
        ExportingRow = 31
        ImportingRow = 35
        LicenceActivate = 40
        LicenceDeactivate = 41
        Optimization = 50
        CheckIn = 60
        MergingDB = 61

    End Enum

#Region "Display and Hide"

    Public Function ShowForm(ByVal intIndex As conLoadingImage, Optional ByVal Additional As String = "") As System.Windows.Forms.DialogResult
        blnHidden = False

        ' When the form is already visible, only blnHidden is reset and the current caption stays.
        If Not Visible Then

            ' The default height is 104; SavingStrokes and MergingDB raise it to 128 to make room
            ' for the progress bar or the small label.
            Height = 104
            ' Centres the window across the screen: on a 1920-pixel-wide screen with a 300-pixel
            ' form, Left = 960 - 150 = 810.
            Left = CInt(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width / 2 - Width / 2)
            pgbProgress.Visible = False
            ' The screen height is divided by fraction to place the window's centre: 3 puts it a
            ' third of the way down, 2 at the middle and 6 a sixth of the way down.
            Dim fraction As Integer = 3
            lblSmallLoadingText.Visible = False

            Select Case intIndex
                Case conLoadingImage.ControlCenter
                    lblLoadingText.Text = String.Format(ml_string(964, "Loading{0}Control Center"), vbCrLf)

                Case conLoadingImage.SessionSetup
                    lblLoadingText.Text = String.Format(ml_string(965, "Loading{0}Session Setup"), vbCrLf)

                Case conLoadingImage.Report
                    lblLoadingText.Text = String.Format(ml_string(966, "Generating{0}Report"), vbCrLf)
                    fraction = 2
                Case conLoadingImage.SavingStrokes
                    Height = 128
                    ' Additional is only used here; when it is empty, the generic caption is shown
                    ' instead of the named one.
                    If Additional = "" Then
                        lblLoadingText.Text = String.Format(ml_string(1884, "Saving{0}Strokes Data"), vbCrLf)
                    Else
                        lblLoadingText.Text = String.Format(ml_string(1885, "Saving Strokes for{0}{1}"), vbCrLf, Additional)
                    End If

                    ' The progress bar is shown only for this case, and the height set above makes
                    ' room for it.
                    pgbProgress.Visible = True
                Case conLoadingImage.RowerStudio
                    lblLoadingText.Text = String.Format(ml_string(968, "Loading{0}Color Studio"), vbCrLf)
                    fraction = 2
                Case conLoadingImage.Graphics
                    lblLoadingText.Text = String.Format(ml_string(969, "Resetting{0}Graphics"), vbCrLf)

                Case conLoadingImage.TrainingPlan
                    lblLoadingText.Text = String.Format(ml_string(970, "Loading{0}Training Plan"), vbCrLf)
                    fraction = 2
                Case conLoadingImage.AnalyzeRows
                    lblLoadingText.Text = String.Format(ml_string(971, "Analyzing{0}Rows"), vbCrLf)
                    fraction = 2
                Case conLoadingImage.CoachingClinic
                    lblLoadingText.Text = String.Format(ml_string(972, "Loading{0}Coaching Clinic"), vbCrLf)
                Case conLoadingImage.Playback
                    lblLoadingText.Text = String.Format(ml_string(973, "Loading{0}Playback Session"), vbCrLf)
                Case conLoadingImage.RowingLog
                    lblLoadingText.Text = String.Format(ml_string(974, "Loading{0}Rowing Log"), vbCrLf)
                    fraction = 2
                Case conLoadingImage.ReadingPM3SmartCard
                    lblLoadingText.Text = String.Format(ml_string(975, "Reading{0}Smart Card"), vbCrLf)
                    fraction = 2
                Case conLoadingImage.ExportingRowToC2
                    lblLoadingText.Text = String.Format(ml_string(984, "Exporting to{0}Concept2"), vbCrLf)
                    fraction = 2
                Case conLoadingImage.ExportingRow
                    lblLoadingText.Text = String.Format(ml_string(976, "Exporting{0}Row"), vbCrLf)
                    fraction = 2
                Case conLoadingImage.ImportingRow
                    lblLoadingText.Text = String.Format(ml_string(977, "Importing{0}Row"), vbCrLf)
                    fraction = 2
                Case conLoadingImage.LicenceActivate
                    lblLoadingText.Text = String.Format(ml_string(978, "Activating{0}RowPro"), vbCrLf)
                    fraction = 2
                Case conLoadingImage.LicenceDeactivate
                    lblLoadingText.Text = String.Format(ml_string(979, "Deactivating{0}RowPro"), vbCrLf)
                    fraction = 2
                Case conLoadingImage.Optimization
                    lblLoadingText.Text = String.Format(ml_string(980, "Optimizing{0}Graphics"), vbCrLf)
                Case conLoadingImage.CheckIn
                    lblLoadingText.Text = String.Format(ml_string(1886, "Configuring{0}Check-In"), vbCrLf)

                Case conLoadingImage.MergingDB
                    Height = 128
                    lblLoadingText.Text = String.Format(ml_string(2041, "Merging Beta{0}Database"), vbCrLf)
                    ' The small text label is shown only when merging and is hidden again on the
                    ' next fresh layout.
                    lblSmallLoadingText.Visible = True
                    fraction = 6

            End Select

            ' Example: on a 1080-pixel-high screen with fraction 3 and Height 104, Top = 360 - 52
            ' = 308. With fraction 2 and Height 128, Top = 540 - 64 = 476.
            Top = CInt(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height / fraction - Height / 2)

            Show()
            SetTopLevel(True)
            BringToFront()

            ' Lets the window paint before ShowForm returns to its caller.
            Application.DoEvents()

        End If

    End Function

    ''' <summary>
    ''' The flag is cleared first, so LostFocus will not bring the window back while it is being
    ''' hidden.
    ''' </summary>
    Public Sub HideForm()
        blnHidden = True
        SetTopLevel(False)
        Hide()
    End Sub

    Private Sub frmLoading_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
        ' While the window is meant to be shown, losing focus brings it back to the front.
        If Not blnHidden Then BringToFront()
    End Sub

#End Region

End Class
