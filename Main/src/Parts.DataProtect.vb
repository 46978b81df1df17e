''' <summary>Backup and restore (DataProtect): a restored collection refreshes the Collections menu.</summary>
Partial Class MainWindow
    Private Sub AddDataProtect()
        AddEntry("Backup and Restore", Sub() ShowDataProtect())
    End Sub

    ''' <summary>
    ''' Opens on the active window's group, or the default group; each UpdateGroups event rebuilds
    ''' the Collections menu and ignores the name it carries.
    ''' </summary>
    Public Function ShowDataProtect() As DataProtect.DataProtect
        Dim w As New DataProtect.DataProtect
        w.MainDir = MainDir
        w.GblMainDirectory = MainDir
        w.GblDataDirectory = DataDir
        w.GroupFolder = GroupOfActive()
        AddHandler w.UpdateGroups, Sub(added As String) ListCollections()
        ShowPart(w)
        Return w
    End Function
End Class
