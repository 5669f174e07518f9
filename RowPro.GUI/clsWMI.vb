Imports System.IO

''' <summary>
''' The computer facts that GlobalStrings.SystemInfo reports. Windows answers these through WMI,
''' which Mono lacks, so they come from System.Environment and, on Linux, from /proc, /sys and
''' /etc/os-release. A value that cannot be read throws, and SystemInfo then leaves its line out.
''' </summary>
Public Class clsWMI

    Public ReadOnly Property ComputerName() As String
        Get
            Return Environment.MachineName
        End Get
    End Property

    Public ReadOnly Property Manufacturer() As String
        Get
            Return File.ReadAllText("/sys/class/dmi/id/sys_vendor").Trim()
        End Get
    End Property

    Public ReadOnly Property Model() As String
        Get
            Return File.ReadAllText("/sys/class/dmi/id/product_name").Trim()
        End Get
    End Property

    Public ReadOnly Property OSName() As String
        Get
            If File.Exists("/etc/os-release") Then
                Return ReadField("/etc/os-release", "PRETTY_NAME", "="c).Trim(""""c)
            End If
            Return Environment.OSVersion.VersionString
        End Get
    End Property

    Public ReadOnly Property OSVersion() As String
        Get
            Return Environment.OSVersion.Version.ToString()
        End Get
    End Property

    Public ReadOnly Property SystemType() As String
        Get
            Return System.Runtime.InteropServices.RuntimeInformation.OSArchitecture.ToString() & "-based PC"
        End Get
    End Property

    ''' <summary>In bytes, as WMI gives it; /proc/meminfo counts in kB.</summary>
    Public ReadOnly Property TotalPhysicalMemory() As Long
        Get
            Return CLng(ReadField("/proc/meminfo", "MemTotal", ":"c).Split(" "c)(0)) * 1024
        End Get
    End Property

    Public ReadOnly Property WindowsDirectory() As String
        Get
            Return Environment.GetFolderPath(Environment.SpecialFolder.Windows)
        End Get
    End Property

    Public ReadOnly Property CPUName() As String
        Get
            Return ReadField("/proc/cpuinfo", "model name", ":"c)
        End Get
    End Property

    ''' <summary>In MHz.</summary>
    Public ReadOnly Property CPUClockSpeed() As Integer
        Get
            Return CInt(Double.Parse(ReadField("/proc/cpuinfo", "cpu MHz", ":"c), Globalization.CultureInfo.InvariantCulture))
        End Get
    End Property

    ''' <summary>
    ''' The value of the first "Name&lt;Separator&gt;Value" line of a text file, trimmed; throws
    ''' when the file or the name is missing.
    ''' </summary>
    Private Shared Function ReadField(ByVal Path As String, ByVal Name As String, ByVal Separator As Char) As String
        For Each strLine As String In File.ReadAllLines(Path)
            Dim intAt As Integer = strLine.IndexOf(Separator)
            If intAt > 0 AndAlso strLine.Substring(0, intAt).Trim() = Name Then
                Return strLine.Substring(intAt + 1).Trim()
            End If
        Next
        Throw New InvalidDataException(Name & " is not in " & Path)
    End Function

End Class
