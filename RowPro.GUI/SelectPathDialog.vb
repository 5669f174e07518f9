' Wraps a folder browser limited to file-system folders: the constructor sets that limit,
' ShowDialog opens it, and reading DirectoryPath afterwards returns the folder chosen.
Imports System.Windows.Forms.Design

Public Class SelectPathDialog
    Inherits FolderNameEditor

    Private lvobjPathDlg As FolderNameEditor.FolderBrowser

    Public Sub New()

        lvobjPathDlg = New FolderNameEditor.FolderBrowser
        lvobjPathDlg.Style = FolderNameEditor.FolderBrowserStyles.RestrictToFilesystem

    End Sub

    Public Sub ShowDialog()

        lvobjPathDlg.ShowDialog()

    End Sub

    Public Property DirectoryPath() As String

        Get
            Return lvobjPathDlg.DirectoryPath
        End Get

        Set(ByVal Value As String)

            ' Assigning any value only makes the browser open at the Desktop; the value itself is
            ' not kept.
            lvobjPathDlg.StartLocation = FolderNameEditor.FolderBrowserFolder.Desktop

        End Set

    End Property

    Public WriteOnly Property Description() As String

        Set(ByVal Value As String)

            lvobjPathDlg.Description = Value

        End Set

    End Property

End Class
