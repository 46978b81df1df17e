Imports System.Windows.Forms
Imports DBSupportV8

''' <summary>What the test classes share: the start program on a test folder, the message loop, a
''' window's controls and the first-run collection file.</summary>
Friend Module TestHost
    ''' <summary>The start program on the test folder (its first run writes the data): Program\ and the data folder.</summary>
    Friend Function StartHost(ByVal t As TestFolder, Optional ByVal dataFolder As String = "MyData") As Global.Main.MainWindow
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Dim host As New Global.Main.MainWindow(Global.Main.Program.Folder(t.Path & "Program"), Global.Main.Program.Folder(t.Path & dataFolder))
        host.Show()
        Return host
    End Function

    ''' <summary>Runs the message loop until the condition holds (at most ms milliseconds).</summary>
    Friend Function Pump(ByVal done As Func(Of Boolean), Optional ByVal ms As Integer = 8000) As Boolean
        Dim until As Date = Now.AddMilliseconds(ms)
        Do Until done() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return done()
    End Function

    ''' <summary>A control of the window by its designer name.</summary>
    Friend Function Part(Of T As Control)(ByVal w As Form, ByVal name As String) As T
        Return CType(w.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>The first-run collection My Coins opened with the project's record class.</summary>
    Friend Function Items(ByVal t As TestFolder) As V5DB0
        Dim db As New V5DB0
        db.MainDir = t.Dir & "MyData\My Collections\"
        db.FileName = "My Coins"
        db.FileExt = ".cl8"
        db.DB_V5CB0DBInit()
        Return db
    End Function
End Module
