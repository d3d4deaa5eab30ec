' Stand-in for the Windows Script Host COM library (IWshRuntimeLibrary), which has no host
' outside Windows. Only what the Installer calls: CreateShortcut and the shortcut's
' TargetPath, IconLocation, Description, WorkingDirectory and Save. Save writes the shortcut
' as a small text file at its path, holding what it points to.
Namespace IWshRuntimeLibrary

    Public Class WshShell
        Public Function CreateShortcut(ByVal PathLink As String) As Object
            Return New WshShortcut With {.FullName = PathLink}
        End Function
    End Class

    Public Class WshShortcut
        Public Property FullName As String
        Public Property TargetPath As String
        Public Property IconLocation As String
        Public Property Description As String
        Public Property WorkingDirectory As String

        Public Sub Save()
            System.IO.File.WriteAllLines(FullName, New String() {
                "TargetPath=" & TargetPath,
                "IconLocation=" & IconLocation,
                "Description=" & Description,
                "WorkingDirectory=" & WorkingDirectory})
        End Sub
    End Class

End Namespace
