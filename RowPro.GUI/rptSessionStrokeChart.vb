''' <summary>
''' Strongly typed wrapper for the rptSessionStrokeChart.rpt layout; the viewer names the report by ResourceName.
''' </summary>
Public Class rptSessionStrokeChart
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' The setter discards its value, so assignments leave the name unchanged.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "rptSessionStrokeChart.rpt"
        End Get
        Set(ByVal value As String)
            ' do nothing
        End Set
    End Property

End Class
