Imports System.IO

''' <summary>Conversion of the earlier version's data: everything ("A"), or one kind from a folder the user picks ("M").</summary>
Partial Class MainWindow
    ''' <summary>
    ''' The status label and progress bar in the window's status strip; ConversionMessage is the
    ''' only code here that writes to them.
    ''' </summary>
    Private ReadOnly ConversionStatus As New ToolStripStatusLabel
    Private ReadOnly ConversionProgress As New ToolStripProgressBar

    Private Sub AddConversions()
        Dim bar As New StatusStrip
        bar.Items.AddRange(New ToolStripItem() {ConversionStatus, ConversionProgress})
        Controls.Add(bar)
        AddEntry("Convert Earlier Version|Everything (preferences, choice lists, collections)", Sub() Convert("A", "", ""))
        ' Each pair is a menu label and a two-letter code, and the code is appended to "Mselect"
        ' to make the mode ConvertManage receives; for example, "Choice Lists" gives "MselectCL".
        For Each kind As String() In {New String() {"Choice Lists", "CL"}, New String() {"Report Files", "RF"}, New String() {"Screen Files", "DE"},
                                     New String() {"Pictures", "PE"}, New String() {"Standard Catalogues", "SD"}, New String() {"Value Files", "VF"},
                                     New String() {"All Collections", "AC"}, New String() {"One Collection", "SC"}}
            Dim code As String = kind(1)
            AddEntry("Convert Earlier Version|" & kind(0), Sub() ConvertFromPickedFolder(code))
        Next
    End Sub

    Private Sub ConvertFromPickedFolder(ByVal code As String)
        ' For one collection, the user picks the old .clu file, and the old folder is two levels
        ' above it: C:\Old\User\Group\Coins.clu gives C:\Old\User.
        If code = "SC" Then
            Using pick As New OpenFileDialog With {.Filter = "Collections (*.clu)|*.clu"}
                If pick.ShowDialog(Me) = DialogResult.OK Then Convert("Mselect" & code, Path.GetDirectoryName(Path.GetDirectoryName(pick.FileName)), pick.FileName)
            End Using
        Else
            ' Every other kind converts a whole picked folder, with no single collection.
            Using pick As New FolderBrowserDialog
                If pick.ShowDialog(Me) = DialogResult.OK Then Convert("Mselect" & code, pick.SelectedPath, "")
            End Using
        End If
    End Sub

    ''' <summary>Runs ConvertManage; for one collection, the old file's user folder is the folder above its group.</summary>
    Friend Sub Convert(ByVal mode As String, ByVal oldDir As String, ByVal oldCollection As String)
        Dim manager As New Conversions.ConvertManage
        AddHandler manager.StatusMessage, AddressOf ConversionMessage
        manager.ConvertMode = mode
        manager.NewDirectory = MainDir
        ' Mode "A" passes an empty folder, so OldDirectory is left as ConvertManage has it.
        If oldDir <> "" Then manager.OldDirectory = Program.Folder(oldDir)
        ' Only the one-collection case sets SelectedCollection (the file name with its extension)
        ' and the old data path with forward slashes turned into backslashes.
        If oldCollection <> "" Then
            manager.SelectedCollection = Path.GetFileName(oldCollection)
            manager.GblOldDataDirectory = oldCollection.Replace("/"c, "\"c)
            manager.GblDataDirectory = DataDir
        End If
        ' ConvertAll runs on this thread, so the status goes to 0 before it and to 100 after it,
        ' and the Collections menu is rebuilt to show any new collections.
        ConversionMessage(manager, "Converting", 0)
        manager.ConvertAll()
        ConversionMessage(manager, "Conversion finished", 100)
        ListCollections()
    End Sub

    Private Sub ConversionMessage(ByVal sender As Object, ByVal StatusString As String, ByVal ProgNumber As Integer)
        ConversionStatus.Text = StatusString
        ' ProgNumber is clamped to 0..100 because the progress bar rejects values outside that
        ' range; 150 shows 100 and -5 shows 0.
        ConversionProgress.Value = Math.Max(0, Math.Min(100, ProgNumber))
        Refresh()
    End Sub
End Class
