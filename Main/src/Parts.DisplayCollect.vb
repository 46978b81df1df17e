Imports System.IO

''' <summary>
''' The collection window (DisplayCollect): opened on a collection (caption = its name), on
''' "Search" and on the collection summaries; its host-only methods sit in the menu, and its
''' events store the item counter, rename the file and refresh the list of collections.
''' </summary>
Partial Class MainWindow
    ''' <summary>The collectible type of the collection last loaded (IdentifyCollectible).</summary>
    Private CurrentCollectible As String = FirstRun.TypeName
    ''' <summary>The search and combined views: windows over the group's collections, not one collection.</summary>
    Private Shared ReadOnly CollectViews() As String = {"Search", "All Collections (Summary)", "All Collections (Detailed)", "Selected Collections (Summary)", "Selected Collections (Detailed)"}

    Private Sub AddDisplayCollect()
        For Each view As String In CollectViews
            Dim caption As String = view
            AddEntry("Collection|" & view, Sub() OpenCollect(GroupOfActive(), caption, If(caption = "Search", "Search", "")))
        Next
        AddEntry("Collection|Sort", Sub() ActiveCollect()?.DisplaySortFind("Sort"))
        ' Find shows the criteria of a search or combined view; on a collection it opens the Search window.
        AddEntry("Collection|Find", Sub() If CollectViews.Contains(ActiveCollect()?.RealCollectionName) Then ActiveCollect().DisplaySortFind("Find") Else OpenCollect(GroupOfActive(), "Search", "Search"))
        AddEntry("Collection|Find Text", Sub()
                                             Dim text As String = InputBox("Text to find:", "Find Text")
                                             If text <> "" Then OpenCollect(GroupOfActive(), "Search", "Find Text =", text)
                                         End Sub)
        AddEntry("Collection|Add Item", Sub() ActiveCollect()?.AddItemsFromTabs(-2))
        AddEntry("Collection|Update Collection", Sub() ActiveCollect()?.UpdateCollection())
        AddEntry("Collection|Links|Attach Link", Sub() ActiveCollect()?.AttachLink(InputBox("Link (web address or file):")))
        AddEntry("Collection|Links|Modify Link", Sub() ActiveCollect()?.ModifyLink(InputBox("New text of the link:")))
        AddEntry("Collection|Links|Delete Link", Sub() ActiveCollect()?.DeleteLink(InputBox("Link to delete:")))
    End Sub

    ''' <summary>The Collections menu's entry: the window of one collection.</summary>
    Public Sub OpenCollection(ByVal groupName As String, ByVal collectionName As String)
        OpenCollect(groupName, collectionName, "")
    End Sub

    ''' <summary>The active collection window, else the first one open.</summary>
    Public Function ActiveCollect() As DisplayCollect.DisplayCollect
        Return If(TryCast(ActiveMdiChild, DisplayCollect.DisplayCollect), MdiChildren.OfType(Of DisplayCollect.DisplayCollect).FirstOrDefault())
    End Function

    Private Function GroupOfActive() As String
        Return If(ActiveCollect()?.GroupFolder, FirstRun.GroupName)
    End Function

    ''' <summary>Creates the window with the properties its Load reads, joins its events and shows it.</summary>
    Public Function OpenCollect(ByVal groupName As String, ByVal caption As String, ByVal search As String, Optional ByVal searchPar As String = "") As DisplayCollect.DisplayCollect
        Dim prefs As New DBSupportV8.Defaults
        prefs.MainDir = MainDir
        prefs.DB_DefaultDBInit()
        prefs.DBFileGet(UserIndex)
        Dim w As New DisplayCollect.DisplayCollect
        w.Text = caption
        w.MainDir = MainDir
        w.GblMainDirectory = MainDir
        w.GblDataDirectory = DataDir
        w.GroupFolder = groupName
        w.UserIndex = UserIndex
        w.UserName = Trim(prefs.DefaultDBRec.DefUserName)
        w.Version = 13
        w.MonitorDPI = 96
        w.SelectedSearch = search
        w.SelectedSearchPar = searchPar
        w.CurrentCollectionInfo = CollectionsOf(groupName, If(File.Exists(Local(DataDir & groupName & "\" & caption & ".cl8")), caption, ""))
        ' Mono's menu merge takes only menu items at the top: the window's 4-pixel spacer box stays out.
        For Each m As MenuStrip In w.Controls.OfType(Of MenuStrip)()
            For Each box As ToolStripTextBox In m.Items.OfType(Of ToolStripTextBox)().ToList()
                m.Items.Remove(box)
            Next
        Next
        ' A window closed from its own menu (Move Collection to Group) leaves that menu open, unmerged, and Mono fails painting it.
        AddHandler w.FormClosing, Sub() MainMenu.Items.OfType(Of ToolStripMenuItem)().ToList().ForEach(Sub(m) m.HideDropDown())
        AddHandler w.BigPicture, AddressOf ShowBigPicture
        AddHandler w.IdentifyCollectible, Sub(sender As Object, collectible As String) CurrentCollectible = collectible
        AddHandler w.PrintLabels, Sub(sender As Object, name As String, collectible As String) ShowPrintLabels(collectible)
        AddHandler w.DisplayValueHistory, Sub(sender As Object, coinNum As Long, collectible As String) ShowValueHistory(coinNum, collectible)
        AddHandler w.DisplayBrowser, Sub(url As String) ShowWeb(url)
        AddHandler w.UpdateInventoryCode, AddressOf StoreUniqueMax
        AddHandler w.RenameCollection, Sub(sender As Object, oldName As String, newName As String)
                                           Dim folder As String = DataDir & groupName & "\"
                                           File.Move(Local(folder & oldName & ".cl8"), Local(folder & newName & ".cl8"))
                                           ListCollections()
                                       End Sub
        AddHandler w.UpdateUsers, Sub(sender As Object) ListCollections()
        AddHandler w.UpdateDestination, Sub(sender As Object, itemMenu As String) ListCollections()
        AddHandler w.UpdateUBar, Sub(fromGroup As String, toGroup As String, name As String) ListCollections()
        ShowPart(w)
        Return w
    End Function

    ''' <summary>The collections of a group (or only the one named), with the totals their headers hold (V5DB0.UpdateTotals).</summary>
    Private Function CollectionsOf(ByVal groupName As String, ByVal only As String) As DBSupportV8.HistoryDB.CollectionInfo
        Dim names As New List(Of String)
        For Each f As String In Directory.GetFiles(Local(DataDir & groupName), "*.cl8")
            If only = "" Or Path.GetFileNameWithoutExtension(f) = only Then names.Add(Path.GetFileNameWithoutExtension(f))
        Next
        Dim info As New DBSupportV8.HistoryDB.CollectionInfo
        info.CollCount = names.Count
        ReDim info.CollNames(names.Count), info.CollSelected(names.Count), info.CollTotalValues(names.Count), info.CollTotalCost(names.Count), info.CollTotalItems(names.Count)
        For i As Integer = 1 To names.Count
            Dim db As New DBSupportV8.V5DB0 With {.MainDir = DataDir & groupName & "\", .FileName = names(i - 1), .FileExt = ".cl8"}
            db.DB_V5CB0DBInit()
            db.DBFileGetHdr()
            info.CollNames(i) = names(i - 1)
            info.CollSelected(i) = True
            info.CollTotalValues(i) = db.CollectHeaderDBRec.CollectValue
            info.CollTotalCost(i) = db.CollectHeaderDBRec.CollectCost
            info.CollTotalItems(i) = db.CollectHeaderDBRec.CollectItems
        Next
        Return info
    End Function
End Class
