' Stand-in for Windows Script Host's COM library (IWshRuntimeLibrary), which can't be had here.
' Only what frmINS calls. Save writes the shortcut as plain text lines naming the target and the
' icon, since the binary .lnk format belongs to the Windows shell.
Public Interface IWshShortcut
    Property TargetPath As String
    Property IconLocation As String
    Sub Save()
End Interface

Public Class WshShell
    Public Function CreateShortcut(ByVal PathLink As String) As IWshShortcut
        Return New Shortcut With {.FullName = PathLink}
    End Function

    Private Class Shortcut
        Implements IWshShortcut
        Public FullName As String
        Public Property TargetPath As String Implements IWshShortcut.TargetPath
        Public Property IconLocation As String Implements IWshShortcut.IconLocation

        Public Sub Save() Implements IWshShortcut.Save
            System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(FullName))
            System.IO.File.WriteAllLines(FullName, {"TargetPath=" & TargetPath, "IconLocation=" & IconLocation})
        End Sub
    End Class
End Class
