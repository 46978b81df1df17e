Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>Backup and Restore opened by the start program on its first-run data: a backup, and one collection restored.</summary>
Public Class DataProtectTests
    ''' <summary>Sets the mode and the chosen folder or file as the user does, then clicks Start.</summary>
    Private Shared Sub Run(ByVal w As Form, ByVal mode As Integer, ByVal chosen As String)
        ' Controls are found by name through UpdatesTests.Part, and the private Start click
        ' handler is invoked by reflection. In these tests, option 0 is a backup and option 2
        ' restores one collection.
        CType(UpdatesTests.Part(w, "UltraOptionSet1"), Infragistics.Win.UltraWinEditors.UltraOptionSet).CheckedIndex = mode
        CType(UpdatesTests.Part(w, "ULFolder"), Control).Text = chosen
        w.GetType().GetMethod("UBStartBack_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(w, New Object() {w, EventArgs.Empty})
        ' DoEvents lets pending window messages run before the caller checks the results.
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub BackupHoldsTheDataVideoAndCombos()
        ' The closer answers every message box raised, and its texts are what the asserts check.
        Using t As New TestFolder, answer As New UpdatesTests.MessageCloser
            Dim host = StartHost(t, "Program/MyData")
            Dim w As Form = host.ShowDataProtect()
            Run(w, 0, t.Dir & "Backup")
            Assert.True(answer.Saw("Backup Successful"), String.Join("|", answer.Texts))
            Dim back As String = t.Path & "Backup/"
            Assert.True(File.Exists(back & "MyData/My Collections/My Coins.cl8"))
            Assert.NotEmpty(Directory.GetFiles(back & "Video", "*.vsd"))
            ' The choice lists must be copied byte for byte.
            Assert.Equal(File.ReadAllBytes(t.Path & "Program/Combos/Coin/Grades.cb8"), File.ReadAllBytes(back & "Combos/Coin/Grades.cb8"))
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub RestoredCollectionLandsInTheGroupAndRaisesUpdateGroups()
        Using t As New TestFolder, answer As New UpdatesTests.MessageCloser
            Dim host = StartHost(t, "Program/MyData")
            Directory.CreateDirectory(t.Path & "Saved")
            File.Copy(t.Path & "Program/MyData/My Collections/My Coins.cl8", t.Path & "Saved/Old Coins.cl8")
            Dim w = host.ShowDataProtect()
            Dim raised As String = Nothing
            ' The handler captures the path the form reports when it raises the event.
            AddHandler w.UpdateGroups, Sub(added As String) raised = added
            Run(w, 2, t.Path & "Saved/Old Coins.cl8")
            Assert.Equal(t.Path & "Saved/Old Coins.cl8", raised)
            Assert.Empty(answer.Texts)
            ' The restored file is copied unchanged into the My Collections group of the data
            ' folder.
            Assert.Equal(File.ReadAllBytes(t.Path & "Saved/Old Coins.cl8"), File.ReadAllBytes(t.Path & "Program/MyData/My Collections/Old Coins.cl8"))
            ' The start program's handler lists it in the Collections menu.
            Dim menu = CType(host.GetType().GetField("CollectionsMenu", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(host), ToolStripMenuItem)
            ' The private menu field is read by reflection, and the restored collection is listed
            ' under its file name without the extension.
            Dim group = menu.DropDownItems.OfType(Of ToolStripMenuItem).Single(Function(m) m.Text = "My Collections")
            Assert.Contains(group.DropDownItems.OfType(Of ToolStripItem), Function(m) m.Text = "Old Coins")
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub BackupWhoseCombosCopyFailsIsReportedAsFailed()
        Using t As New TestFolder, answer As New UpdatesTests.MessageCloser
            Dim host = StartHost(t, "Program/MyData")
            Dim w As Form = host.ShowDataProtect()
            ' A file already named Combos in the chosen folder stops the last copy, after Video.
            Directory.CreateDirectory(t.Path & "Backup")
            ' A plain file named Combos makes the Combos copy fail, while Video, which is copied
            ' before it, still arrives.
            File.WriteAllText(t.Path & "Backup/Combos", "")
            Run(w, 0, t.Dir & "Backup")
            Assert.NotEmpty(Directory.GetFiles(t.Path & "Backup/Video", "*.vsd"))
            Assert.True(answer.Saw("Backup Failed"), String.Join("|", answer.Texts))
            Assert.False(answer.Saw("Backup Successful"))
            ' After the failed backup, UPBFiles must be hidden.
            Assert.False(CType(UpdatesTests.Part(w, "UPBFiles"), Control).Visible)
            host.Close()
        End Using
    End Sub
End Class
