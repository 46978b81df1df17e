Imports System.IO
Imports Xunit

Public Class DataLayerTests
    <Fact>
    Public Sub InitDBOnMissingFolderFails()
        Dim db As New Database.Database
        db.MainDir = "/nonexistent-folder-" & Guid.NewGuid().ToString("N") & "/"
        db.FileName = "x"
        db.FileExt = ".cl8"
        db.RealRecLength = 64
        Assert.False(db.InitDB(0, 3, 0, True))
    End Sub
End Class
