Imports System.IO

''' <summary>A fresh temporary folder for one test, ending in a backslash as the parts expect.</summary>
Public Class TestFolder
    Implements IDisposable
    Public ReadOnly Path As String

    Public Sub New()
        Path = IO.Path.Combine(IO.Path.GetTempPath(), "catest" & Guid.NewGuid().ToString("N").Substring(0, 8)) & IO.Path.DirectorySeparatorChar
        Directory.CreateDirectory(Path)
    End Sub

    ''' <summary>The folder as the parts name it: backslashes, which MONO_IOMAP lets stand.</summary>
    Public ReadOnly Property Dir As String
        Get
            Return Path.Replace("/"c, "\"c).TrimEnd("\"c) & "\"
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Directory.Delete(Path, True)
        Catch
        End Try
    End Sub
End Class
