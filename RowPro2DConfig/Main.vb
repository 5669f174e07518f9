' Asks for confirmation, then sets the root's Resolution element to "7" in the XML config file and
' saves it; any failure is reported and skips the success message.
Imports System.Xml

Module Main
    ''' <summary>
    ''' Relative path, so it is resolved against the current working directory, not the EXE's
    ''' folder.
    ''' </summary>
    Private ConfigFileName As String = ".\RowPro.config"
    Private ConfigFile As New XmlDocument

    <STAThread()> _
    Public Sub Main()
        Try
            If MsgBox("This Utility changes the RowPro Configuration so that the next time you run RowPro it will start in 2D Graphics Mode (not any of the 3D ones)." & ControlChars.NewLine & ControlChars.NewLine & "Select YES if you want RowPro to start in 2D mode.  Selecting NO does nothing.", MsgBoxStyle.YesNo, "Set RowPro to Start in 2D Mode") = MsgBoxResult.Yes Then
                If IO.File.Exists(ConfigFileName) Then
                    ConfigFile.Load(ConfigFileName)
                    ' If no Resolution child exists, Item returns Nothing and the resulting
                    ' exception lands in the Catch before saving.
                    ConfigFile.DocumentElement.Item("Resolution").InnerText = "7"
                    ConfigFile.Save(ConfigFileName)
                Else
                    ' Err.Raise throws, so control jumps to the Catch and the success message
                    ' below never shows.
                    Err.Raise(1, "File Not Found", "The RowPro.Config file could not be found.  Please make sure you run this EXE from your root RowPro directory.")
                End If
                MsgBox("RowPro Configuration changed successfully!  RowPro will start in 2D Graphics Mode the next time you run it.", MsgBoxStyle.OKOnly, "RowPro Configuration Changed")
            End If
        Catch ex As Exception
            MsgBox(ex.Message & ControlChars.NewLine & ControlChars.NewLine & "RowPro configuration was NOT changed!", MsgBoxStyle.OKOnly, "Issue Encountered")
        End Try
    End Sub
End Module
