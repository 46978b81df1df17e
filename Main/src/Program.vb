Imports System.Globalization
Imports System.IO

''' <summary>
''' The start: en-US formats, the main and data folders (arguments 1 and 2, else beside the
''' program), the first-run data, then the main window.
''' </summary>
Public Module Program
    Public Sub Main(ByVal args() As String)
        Dim culture As New CultureInfo("en-US")
        Threading.Thread.CurrentThread.CurrentCulture = culture
        Threading.Thread.CurrentThread.CurrentUICulture = culture
        CultureInfo.DefaultThreadCurrentCulture = culture
        Application.EnableVisualStyles()
        Dim mainDir As String = If(args.Length > 0, args(0), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Program"))
        Dim dataDir As String = If(args.Length > 1, args(1), Path.Combine(mainDir, "MyData"))
        Application.Run(New MainWindow(Folder(mainDir), Folder(dataDir)))
    End Sub

    ''' <summary>A full folder path with backslashes, ending in a backslash, as the parts build paths.</summary>
    Public Function Folder(ByVal dir As String) As String
        Directory.CreateDirectory(dir)
        Return Path.GetFullPath(dir).Replace("/"c, "\"c).TrimEnd("\"c) & "\"
    End Function
End Module
