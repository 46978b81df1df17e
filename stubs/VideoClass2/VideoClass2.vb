' Stands in for the camera capture library: a plain window with no device behind it, so the
' Scan Image job runs (and stores its picture path) on a machine without a camera.
Namespace VideoClass2
    Public Class VideoForm
        Inherits System.Windows.Forms.Form

        ''' <summary>The folder the picture goes under (in "My Images\"), ending in "\".</summary>
        Public StorePath As String = ""
        ''' <summary>The picture's file name.</summary>
        Public FileName As String = ""

        Public Sub New()
            Text = "Scan Image"
        End Sub
    End Class
End Namespace
