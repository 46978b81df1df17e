' Stand-in for the Windows Script Host COM library: its shell makes shortcuts, and a shortcut's
' Save writes a small file naming its target, working folder and icon.
Imports System.IO

Namespace IWshRuntimeLibrary

    Public Interface IWshShortcut
        Property TargetPath As String
        Property WorkingDirectory As String
        Property IconLocation As String
        Sub Save()
    End Interface

    Public Class WshShellClass
        Public Function CreateShortcut(ByVal PathLink As String) As Object
            Return New WshShortcut(PathLink)
        End Function
    End Class

    Friend Class WshShortcut
        Implements IWshShortcut
        Private ReadOnly LinkPath As String

        Public Sub New(ByVal PathLink As String)
            LinkPath = PathLink
        End Sub

        Public Property TargetPath As String Implements IWshShortcut.TargetPath
        Public Property WorkingDirectory As String Implements IWshShortcut.WorkingDirectory
        Public Property IconLocation As String Implements IWshShortcut.IconLocation

        Public Sub Save() Implements IWshShortcut.Save
            File.WriteAllLines(LinkPath, New String() {"[Desktop Entry]", "Type=Application", "Exec=" & TargetPath, "Path=" & WorkingDirectory, "Icon=" & IconLocation})
        End Sub
    End Class

End Namespace
