Imports System.IO

''' <summary>
''' The processing window (CollectionProcessing): its caption picks the job, run over the
''' collections of a group folder; the settings come from the user preferences. Its events store
''' the item counter and refresh the collection windows.
''' </summary>
Partial Class MainWindow
    ''' <summary>The captions the window's Load and record loop know, one menu entry each.</summary>
    Friend Shared ReadOnly ProcessingCaptions() As String = {
        "Recalculate All Totals", "Apply Value Update", "Calculate Bullion Content", "Historical Values",
        "Collection History and Summary - Create History Record", "Collection History and Summary - View History",
        "Analysis Tools - Want List", "Analysis Tools - Buy/Sell", "Analysis Tools - Storage",
        "Export To Mobile", "Export To MAC", "Change Picture Path",
        "Assign Inventory Code-C", "Assign Inventory Code-D", "Assign Inventory Code-H", "Assign Inventory Code-h",
        "Assign Inventory Code-U", "Assign Inventory Code-V", "Convert Sets With SubItems", "Grand Totals", "Find Text",
        "Check for consistency of coin numbering", "Insurance Planning", "Estate Summary",
        "Merge data with standard database information"}

    Private Sub AddCollectionProcessing()
        For Each caption As String In ProcessingCaptions
            Dim job As String = caption
            AddEntry("Processing|" & job, Sub() OpenProcessing(job, GroupOfActive(), 0, CurrentCollectible))
        Next
    End Sub

    ''' <summary>The collection window's DisplayValueHistory: the open "Historical Values" window shows the item, else a new one opens.</summary>
    Friend Sub ShowValueHistory(ByVal startNum As Long, ByVal collectibleType As String)
        Dim open As CollectionProcessing.CollectionProcessing = MdiChildren.OfType(Of CollectionProcessing.CollectionProcessing).FirstOrDefault(Function(f) f.Text = "Historical Values")
        If open Is Nothing Then
            OpenProcessing("Historical Values", GroupOfActive(), startNum, collectibleType)
        Else
            open.StartNum = startNum
            open.CollectibleType = collectibleType
            open.ProcHistoricalValues(startNum, collectibleType)
            open.Activate()
        End If
    End Sub

    ''' <summary>Creates the window with the caption and the properties its Load reads, joins its events and shows it.</summary>
    Public Function OpenProcessing(ByVal caption As String, ByVal groupName As String, ByVal startNum As Long, ByVal collectibleType As String) As CollectionProcessing.CollectionProcessing
        Dim prefs As New DBSupportV8.Defaults
        prefs.MainDir = MainDir
        prefs.DB_DefaultDBInit()
        prefs.DBFileGet(UserIndex)
        Dim p As DBSupportV8.Defaults.DefaultDBRecord = prefs.DefaultDBRec
        ' The bullion and export jobs write into these folders of the main folder.
        For Each folder As String In New String() {"Bullion Analyzer", "Transfer"}
            Directory.CreateDirectory(Local(MainDir & folder))
        Next
        Dim w As New CollectionProcessing.CollectionProcessing With {
            .Text = caption, .MainDir = MainDir, .GblMainDirectory = MainDir, .GblDataDirectory = DataDir,
            .GroupFolder = groupName, .UserIndex = UserIndex, .Version = 13, .CollectibleType = collectibleType,
            .StartNum = If(caption = "Historical Values", startNum, p.DefUniqueItemMax), .PrefixMode = p.DefAutoPrefix,
            .SpotGold = p.DefSpotGold, .SpotSilver = p.DefSpotSilver, .SpotPlatinum = p.DefSpotPlatinum, .SpotPalladium = p.DefSpotPalladium,
            .AltLowerValue = p.DefAltVal(0), .AltBullionValue = p.DefAltVal(1), .AltFaceValue = p.DefAltVal(2), .AltBullionFirst = p.DefAltVal(3),
            .ValueUpdateMode = p.DefUpdateValuesMode}
        If caption = "Find Text" Then w.FindString = InputBox("Text to find:", caption)
        AddHandler w.UpdateUniqueMax, AddressOf StoreUniqueMax
        AddHandler w.ProcessingCompleted, Sub()
                                              For Each c As DisplayCollect.DisplayCollect In MdiChildren.OfType(Of DisplayCollect.DisplayCollect)()
                                                  c.LoadCollection("", "")
                                              Next
                                          End Sub
        ShowPart(w)
        Return w
    End Function

    ''' <summary>UpdateUniqueMax (and the collection window's UpdateInventoryCode): the next free item number goes into the user's preferences.</summary>
    Private Sub StoreUniqueMax(ByVal max As Long)
        Dim prefs As New DBSupportV8.Defaults
        prefs.MainDir = MainDir
        prefs.DB_DefaultDBInit()
        prefs.DBFileGet(UserIndex)
        Dim r As DBSupportV8.Defaults.DefaultDBRecord = prefs.DefaultDBRec
        r.DefUniqueItemMax = max
        prefs.DBFilePut(UserIndex, r)
    End Sub
End Class
