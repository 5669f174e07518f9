Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

''' <summary>
''' Strongly typed wrapper for the rptSessionStrokeChart.rpt layout; both resource names give its name.
''' </summary>
Public Class rptSessionStrokeChart
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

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

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "rptSessionStrokeChart.rpt"
        End Get
        Set(ByVal value As String)
            ' do nothing
        End Set
    End Property

End Class
