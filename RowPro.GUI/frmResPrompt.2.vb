Imports rptController.DisplayMediator
Imports rptController.User

''' <summary>
''' This form acts to present the user with a 'switch' prompt.
''' The prompt type is set through its <c>SwitchType</c>
''' property.
''' </summary>
''' <remarks>This is highly dependent on the <c>Switch</c> property
''' for the <c>User</c> object.
''' </remarks>
Public Class frmResPrompt
    Inherits System.Windows.Forms.Form

    'v3.2 chg 0504
    ' -- The true/false in the clsUser function is intentional and is NOT an error. True means
    '    SHOW the message.  False is to set it so the message IS NOT shown.

    Private blnHyperlink As Boolean = False 'v3.2.0.0 CR1369

    Private objSwitchType As Switch
    ''' <summary>
    ''' True means a ticked box stores True (show the prompt). False stores the opposite of the box.
    ''' </summary>
    Private blnSwitchDirection As Boolean = True

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Set this before the form loads. The Checked value set here is not saved, because the handler
    ''' is only attached in Load.
    ''' </summary>
    Public WriteOnly Property SwitchType() As Switch
        Set(ByVal value As Switch)
            objSwitchType = value
            Select Case value
                ' For the medical warning the box starts unticked and the mapping is inverted.
                Case Switch.MedicalWarning
                    blnSwitchDirection = False
                    chkShowAgain.Checked = False
                Case Else
                    blnSwitchDirection = True
                    chkShowAgain.Checked = True
            End Select
        End Set
    End Property

    Private Sub frmResPrompt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shows and paints the form before Load returns.
        Me.Show() 'v2.1 chg 1607 added Me.Show
        System.Windows.Forms.Application.DoEvents()
        ' Attached only when the box is visible, and after its initial value, so only user clicks
        ' change the stored setting.
        If chkShowAgain.Visible Then AddHandler chkShowAgain.CheckedChanged, AddressOf chkShowAgain_CheckedChanged
    End Sub

    'v3.2.0.0 CR1529 Displayed the configuration centre so new user details can be added.
    Private Sub btnSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        Me.Hide()

        Dim frm As New frmCC

        frm.LastButton = 4

        'v3.2.0.0 CR2226 Disabling configuration centre even though switched on if some buttons
        'recently disabled.  Need to recover controls enablement so can re-enable configuration centre
        frm.ShowDialog()
        ' All display buttons are re-enabled after the configuration dialog closes.
        frmDisplayMediator.EnableButtons(Rowpro.Realtime.Interop.DisplayMediatorM.ButtonCode.All)
        frm.Dispose()

        System.Windows.Forms.Application.DoEvents()
    End Sub

    'v3.2.0.0 CR1369 Added allow hyperlink to be placed in text. Commented code formally in observer.vb
    Private Sub rtbPrompt_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtbPrompt.MouseMove
        With rtbPrompt
            ' Moves the caret to the character under the pointer so SelectionColor reports that
            ' character's colour. Blue text is treated as a link.
            .SelectionStart = IIf(.GetCharIndexFromPosition(New Point(e.X, e.Y)) - 1 < 0, 0, .GetCharIndexFromPosition(New Point(e.X, e.Y)))
            Dim clrCurrent As Color = .SelectionColor
            If clrCurrent.ToArgb = System.Drawing.Color.Blue.ToArgb Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Hand
                blnHyperlink = True
            Else
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                blnHyperlink = False
            End If
        End With

    End Sub
    'v3.2.0.0 CR1369 Added allow hyperlink to be placed in text. Commented code formally in observer.vb
    Private Sub rtbPrompt_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtbPrompt.MouseUp
        ' Opens the site only if the last mouse move was over blue text.
        If blnHyperlink Then
            LaunchWebsite("http://www.vendor.example/default.aspx?ItemId=42", LaunchType.Website)
        End If
        btnOK.Focus()
    End Sub

    'v3.2.0.0 CR1776 Display user settings as desired against correct axis
    Private Sub chkShowAgain_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If blnSwitchDirection Then
            clsUser.Prompt(objSwitchType) = chkShowAgain.Checked
        Else
            clsUser.Prompt(objSwitchType) = Not chkShowAgain.Checked
        End If
    End Sub

End Class
