Partial Public Class ctlTimePicker
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents comDropDown As System.Windows.Forms.ComboBox
    Friend WithEvents txtDisplay As System.Windows.Forms.TextBox
    Friend WithEvents tipTime As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlTimePicker))
        Me.comDropDown = New System.Windows.Forms.ComboBox
        Me.txtDisplay = New System.Windows.Forms.TextBox
        Me.tipTime = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'comDropDown
        '
        resources.ApplyResources(Me.comDropDown, "comDropDown")
        Me.comDropDown.ForeColor = System.Drawing.SystemColors.WindowText
        Me.comDropDown.Name = "comDropDown"
        Me.comDropDown.TabStop = False
        '
        'txtDisplay
        '
        Me.txtDisplay.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtDisplay, "txtDisplay")
        Me.txtDisplay.Name = "txtDisplay"
        Me.Controls.Add(Me.txtDisplay)
        '
        'ctlTimePicker
        '
        Me.Controls.Add(Me.comDropDown)
        Me.Name = "ctlTimePicker"
        resources.ApplyResources(Me, "$this")
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
