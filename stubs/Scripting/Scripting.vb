' Stand-in for the Microsoft Scripting Runtime (COM, scrrun.dll), which can't be had here: the
' FileSystemObject.GetDrive and Drive.SerialNumber that the licence code reads to number this
' machine. A drive is named as on Windows ("C", "C:" or "C:\"); with MONO_IOMAP every drive letter
' stands for the root volume, whose serial number is its device number from /proc/self/mountinfo.
' Any other name fails, as GetDrive does for a drive that does not exist.
Imports System.IO
Imports System.Text.RegularExpressions

Public Class FileSystemObject

    Public Function GetDrive(ByVal DriveSpec As String) As Drive
        If Not Regex.IsMatch(DriveSpec, "^[A-Za-z](:\\?)?$") Then
            Throw New DriveNotFoundException("Device unavailable: " & DriveSpec)
        End If
        Return New Drive("/")
    End Function

End Class

Public Class FileSystemObjectClass
    Inherits FileSystemObject
End Class

Public Class Drive

    Private ReadOnly strMountPoint As String

    Friend Sub New(ByVal MountPoint As String)
        strMountPoint = MountPoint
    End Sub

    ''' <summary>
    ''' The volume's device number, major * 2^20 + minor, as the kernel numbers it. The last line
    ''' for the mount point counts, since a later mount covers an earlier one.
    ''' </summary>
    Public ReadOnly Property SerialNumber() As Integer
        Get
            Dim strDevice As String = Nothing
            For Each strLine As String In File.ReadAllLines("/proc/self/mountinfo")
                ' Fields: mount id, parent id, major:minor, root, mount point, ...
                Dim astrField() As String = strLine.Split(" "c)
                If astrField.Length > 4 AndAlso astrField(4) = strMountPoint Then strDevice = astrField(2)
            Next
            If strDevice Is Nothing Then Throw New DriveNotFoundException("Device unavailable: " & strMountPoint)
            Dim astrNumber() As String = strDevice.Split(":"c)
            Return CInt((CLng(astrNumber(0)) * 1048576L + CLng(astrNumber(1))) And &H7FFFFFFFL)
        End Get
    End Property

End Class
