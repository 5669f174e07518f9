' Links the embedded layout rptPerformanceStats.rpt to a typed ReportClass and exposes its six
' sections by position, including one named as a detail section. A companion component implements
' ICachedReport for a cached report source. It reports fixed answers: cacheable, no shared
' database logon, and the library's default timeout. Its CreateReport builds a new
' rptPerformanceStats on each call and copies over the component's Site. No fields are kept; every
' getter returns a constant or reads from the base ReportDefinition.
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

''' <summary>
''' The accessors cover indexes 0 to 5: Section1 to Section3 are 0 to 2, DetailSection1 is 3, and
''' Section4 and Section5 are 4 and 5.
''' </summary>
Public Class rptPerformanceStats
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Returns a fixed file name; the setter discards its value.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "rptPerformanceStats.rpt"
        End Get
        Set(ByVal value As String)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Always True, whatever is assigned.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Same bare name as ResourceName, with no namespace prefix.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "rptPerformanceStats.rpt"
        End Get
        Set(ByVal value As String)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Kept out of the property grid and out of designer serialization. The zero-based lookups
    ''' require the layout to keep six sections in this order.
    ''' </summary>
    <Browsable(False)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return MyBase.ReportDefinition.Sections(0)
        End Get
    End Property

    <Browsable(False)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return MyBase.ReportDefinition.Sections(1)
        End Get
    End Property

    <Browsable(False)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return MyBase.ReportDefinition.Sections(2)
        End Get
    End Property

    <Browsable(False)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Returns the fourth section, at index 3. Its name differs from the SectionN pattern
            ' of the other accessors, so the numbered accessors skip from 3 to 4 around it.
            Return MyBase.ReportDefinition.Sections(3)
        End Get
    End Property

    <Browsable(False)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return MyBase.ReportDefinition.Sections(4)
        End Get
    End Property

    <Browsable(False)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' This is the highest index read. A layout with fewer than six sections makes this
            ' accessor fail first.
            Return MyBase.ReportDefinition.Sections(5)
        End Get
    End Property

End Class

'''<summary>
''' Represents the strongly typed cached report source for rptPerformanceStats.vb. It contains the specified properties to facilitate the report job creation.
'''</summary>
<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedrptPerformanceStats
    Inherits Component
    Implements ICachedReport

    ''' <summary>
    ''' Returns True so built reports may be cached. The setter has no effect.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Returns False, so database logon details are not shared between built reports.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Returns the library's default timeout constant for every instance.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As System.TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As System.TimeSpan)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' A new rptPerformanceStats is built on every call; reuse depends only on the caller's cache.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As rptPerformanceStats = New rptPerformanceStats

        ' Copies this component's Site to the report, which is Nothing when the component is not
        ' sited.
        rpt.Site = Me.Site

        Return rpt
    End Function

    ''' <summary>
    ''' The request is ignored, so every request gets the same Nothing key.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing

        Return key
    End Function

End Class
