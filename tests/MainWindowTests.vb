Imports System.IO
Imports System.Windows.Forms
Imports DBSupportV8
Imports Infragistics.Win.UltraWinGrid
Imports Xunit

''' <summary>
''' The start program's own jobs, driven through MainWindow's menus as a user clicks them: new
''' groups and collections, the collections' totals, Find and Find Text, opening a collection, and
''' the first-run Coin screen's data-entry and search flags.
''' </summary>
Public Class MainWindowTests
    ''' <summary>The start program on a fresh folder, with coins ("type|date|mint[|money]", the money in every DBIC) in My Coins.</summary>
    Private Shared Function Start(ByVal t As TestFolder, ByVal ParamArray coins() As String) As Global.Main.MainWindow
        ' My Coins is seeded only after StartHost, through DisplayCollectTests.AddCoins, so each
        ' coin string keeps its type|date|mint[|money] form.
        Dim host = StartHost(t)
        DisplayCollectTests.AddCoins(t, coins)
        Return host
    End Function

    ''' <summary>
    ''' Returns an initialised handle on a collection file under the host's DataDir; the tests read
    ''' or write its header and records directly.
    ''' </summary>
    Private Shared Function Items(ByVal host As Global.Main.MainWindow, ByVal group As String, ByVal name As String) As V5DB0
        Dim db As New V5DB0 With {.MainDir = host.DataDir & group & "\", .FileName = name, .FileExt = ".cl8"}
        db.DB_V5CB0DBInit()
        Return db
    End Function

    ''' <summary>Clicks a main-menu entry by its path ("Tools|Collection|Find").</summary>
    Private Shared Sub Click(ByVal host As Form, ByVal path As String)
        ' Walks the menu one level per path segment, matching Text exactly; OfType skips
        ' separators and other non-menu items, and First throws if a segment is not found.
        Dim entries As ToolStripItemCollection = host.MainMenuStrip.Items
        Dim item As ToolStripMenuItem = Nothing
        For Each name As String In path.Split("|"c)
            item = entries.OfType(Of ToolStripMenuItem).First(Function(i) i.Text = name)
            entries = item.DropDownItems
        Next
        ' Only the last segment's item is clicked; the parent menus are never opened.
        item.PerformClick()
    End Sub

    ''' <summary>While it lives, types the text into each InputBox (OK) and answers each message box Yes.</summary>
    Private Shared Function Answer(ByVal text As String) As Timer
        ' A WinForms Timer ticks on the UI thread, so it keeps firing while a modal InputBox or
        ' message box runs its own message loop inside the caller's click.
        Dim tick As New Timer With {.Interval = 100}
        AddHandler tick.Tick, Sub()
                                  ' ToList takes a snapshot, because closing a form while looping
                                  ' over Application.OpenForms would change the collection being
                                  ' enumerated.
                                  For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                      ' Message boxes are recognised by type name and closed with
                                      ' Yes; any form with an OK button and a text box is treated
                                      ' as an InputBox and gets the text before OK is pressed.
                                      If f.GetType().Name.Contains("MessageBox") Then f.DialogResult = DialogResult.Yes : f.Close()
                                      Dim ok As Button = f.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = "OK")
                                      If ok IsNot Nothing AndAlso f.Controls.OfType(Of TextBox).Any() Then f.Controls.OfType(Of TextBox).First().Text = text : ok.PerformClick()
                                  Next
                              End Sub
        tick.Start()
        ' The caller's Using disposes the timer, which ends the answering once the menu action has
        ' returned.
        Return tick
    End Function

    ''' <summary>The active collection window once its rows are loaded.</summary>
    Private Shared Function Loaded(ByVal host As Global.Main.MainWindow) As DisplayCollect.DisplayCollect
        Dim w As DisplayCollect.DisplayCollect = host.ActiveCollect()
        ' Waits until the window has a collection name and its UGBWait panel is hidden;
        ' Find(...)(0) throws if the window has no UGBWait.
        Pump(Function() w.RealCollectionName <> "" AndAlso Not w.Controls.Find("UGBWait", True)(0).Visible)
        Return w
    End Function

    Private Shared Function Control(ByVal w As Form, ByVal name As String) As Control
        ' Nested controls are searched too; the first match is returned, and an absent name throws
        ' on the empty array.
        Return w.Controls.Find(name, True)(0)
    End Function

    Private Shared Function Grid(ByVal w As Form, Optional ByVal name As String = "UltraGrid1") As UltraGrid
        Return CType(Control(w, name), UltraGrid)
    End Function

    <Fact>
    Public Sub NewGroupAndNewCollectionInIt()
        Using t As New TestFolder
            Dim host = Start(t)
            Using Answer("Silver")
                Click(host, "Collections|New Group")
            End Using
            ' My Coins moves into the new group from its window; the new collection goes into the active window's group.
            host.OpenCollection("My Collections", "My Coins")
            Dim w = Loaded(host)
            Using Answer("")
                ' Calls the Move Collection drop-down handler as if its Silver item were clicked;
                ' Answer with empty text accepts any confirmation with Yes.
                w.GetType().GetMethod("MoveCollectionMenuItem1_DropDownItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(w, New Object() {w, New ToolStripItemClickedEventArgs(New ToolStripMenuItem("Silver"))})
            End Using
            ' Opening Silver|My Coins leaves a Silver window active, so New Collection creates
            ' Dollars in Silver rather than in My Collections.
            Click(host, "Collections|Silver|My Coins")
            Loaded(host)
            Using Answer("Dollars")
                Click(host, "Collections|New Collection")
            End Using
            Click(host, "Collections|Silver|Dollars")
            w = Loaded(host)
            Assert.Equal("Dollars", w.RealCollectionName)
            Assert.Equal("Silver", w.GroupFolder)
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SummaryShowsTheTotalsTheFilesHold()
        Using t As New TestFolder
            Dim host = Start(t)
            Using Answer("Dollars")
                Click(host, "Collections|New Collection")
            End Using
            ' Each string is name|value|cost|items; the header values are written straight into
            ' the files, e.g. My Coins gets value 150.5, cost 100 and 3 items, and the summary
            ' must read them back.
            For Each c As String In New String() {"My Coins|150.5|100|3", "Dollars|40|30|1"}
                Dim p() As String = c.Split("|"c)
                Dim db As V5DB0 = Items(host, "My Collections", p(0))
                db.DBFileGetHdr()
                Dim h As V5DB0.CollectHeaderDBRecord = db.CollectHeaderDBRec
                ' Val always reads a dot as the decimal separator, whatever the culture, so 150.5
                ' stays 150.5.
                h.CollectValue = CDec(Val(p(1)))
                h.CollectCost = CDec(Val(p(2)))
                h.CollectItems = CInt(p(3))
                db.DBFilePutHdr(h)
            Next
            Click(host, "Tools|Collection|All Collections (Summary)")
            ' Cells 0, 2, 3 and 5 of each summary row are joined in the same name|value|cost|items
            ' order as the written strings, so matching rows compare equal as text.
            Dim rows = Grid(Loaded(host), "UGCollections").Rows.Cast(Of UltraGridRow).Select(Function(r) String.Join("|", r.Cells(0).Value, r.Cells(2).Value, r.Cells(3).Value, r.Cells(5).Value))
            Assert.Contains("My Coins|150.5|100|3", rows)
            Assert.Contains("Dollars|40|30|1", rows)
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub FindOnACollectionOpensTheSearchCriteria()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S")
            host.OpenCollection("My Collections", "My Coins")
            Loaded(host)
            ' Find opens a separate window whose collection name is Search; Coin Type being
            ' visible among its criteria means the Coin screen's fields were loaded into it.
            Click(host, "Tools|Collection|Find")
            Dim w = Loaded(host)
            Assert.Equal("Search", w.RealCollectionName)
            Assert.Contains(Control(w, "UGBSearch").Controls.Cast(Of Control), Function(c) c.Text = "Coin Type" AndAlso c.Visible)
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub FindTextListsOnlyTheItemsHoldingIt()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S", "Dollar-Peace|1922|D", "Dollar-Morgan|1921|D")
            ' Peace goes into the Find Text prompt; of the three coins only Dollar-Peace holds it.
            Using Answer("Peace")
                Click(host, "Tools|Collection|Find Text")
            End Using
            Dim w = Loaded(host)
            ' The result rows can arrive after the window reports loaded, so the test waits for
            ' them as well.
            Pump(Function() Grid(w).Rows.Count > 0)
            Assert.Single(Grid(w).Rows)
            ' Column 2 of the result grid holds the coin type.
            Assert.Equal("Dollar-Peace", Grid(w).Rows(0).Cells(2).Text.Trim())
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub OpeningACollectionOpensNoOtherWindow()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S")
            Click(host, "Collections|My Collections|My Coins")
            Loaded(host)
            Application.DoEvents()
            ' After opening from the menu, the collection's own window must be the only MDI child.
            Assert.Single(host.MdiChildren)
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub CopiedCatalogueRowsKeepTypeDateAndMint()
        ' CloseMessageBoxes from DisplayDBTests dismisses any message box raised during the copy,
        ' for as long as the Using lasts.
        Using t As New TestFolder, a = DisplayDBTests.CloseMessageBoxes()
            Dim host = DisplayDBTests.StartWithMyCoins(t)
            Using db = host.OpenDisplayDB(False)
                Dim tree = CType(DisplayDBTests.Part(db, "UTreeDB"), Infragistics.Win.UltraWinTree.UltraTree)
                tree.ActiveNode = tree.Nodes("Coin").Nodes("United States Coin").Nodes("Dollar-Morgan.ty8")
                ' AfterSelect is called directly with the Dollar-Morgan node active, so the grid
                ' holds that catalogue's rows before the first two are selected.
                db.GetType().GetMethod("UTreeDB_AfterSelect", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(db, New Object() {tree, Nothing})
                Grid(db).Rows(0).Selected = True
                Grid(db).Rows(1).Selected = True
                DisplayDBTests.Click(db, "UBCopy_Click")
            End Using
            Dim coll As V5DB0 = Items(host, "My Collections", "My Coins")
            Dim copied As New List(Of String)
            ' Reads records 4 and 6, every second record from 4, where the two copied rows are
            ' expected.
            For r As Integer = 4 To 6 Step 2
                coll.DBFileGet(r)
                copied.Add(Trim(coll.V5CB0DBRec.DBIS32(3)) & "|" & Trim(coll.V5CB0DBRec.DBIS8(1)) & "|" & Trim(coll.V5CB0DBRec.DBIS32(14)))
            Next
            ' Sorting makes the check independent of the order in which the rows were copied.
            Assert.Equal({"Dollar-Morgan|1881|S", "Dollar-Morgan|1884|O"}, copied.OrderBy(Function(s) s))
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SavedSearchOnTheLastSearchableFieldFindsItsItem()
        Using t As New TestFolder
            ' The first coin holds 25 in every money field and the second holds 0, so = 25 on any
            ' money field matches only 1881.
            Dim host = Start(t, "Dollar-Morgan|1881|S|25", "Dollar-Morgan|1921|D|0")
            Dim w = host.OpenCollect("My Collections", "Search", "Search")
            Loaded(host)
            ' The last search row (a money field: every money field of the first coin holds 25).
            Dim box = Control(w, "UGBSearch")
            Dim combo = box.Controls.OfType(Of Infragistics.Win.UltraWinEditors.UltraComboEditor).Last()
            ' The last combo and the visible masked edit at the same Top together make up the last
            ' search row.
            Dim field = box.Controls.OfType(Of Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit).Last(Function(c) c.Top = combo.Top AndAlso c.Visible)
            combo.Text = "="
            field.Text = "25"
            Control(w, "UCSearchSelect").Text = "Twenty-five"
            Dim run = Sub(name As String, e As Object) w.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(w, New Object() {w, e})
            run("UBSaveSearches_Click", EventArgs.Empty)
            ' The row is cleared after saving, so only reloading the saved search can bring the
            ' criteria back.
            combo.Text = ""
            field.Text = ""
            ' Selecting the saved search through its RowSelected handler, with no event args,
            ' reloads the criteria before Find runs.
            run("UCSearchSelect_RowSelected", Nothing)
            run("UBFindCollect_Click", EventArgs.Empty)
            Assert.Single(Grid(w).Rows)
            Assert.Contains("1881", Grid(w).Rows(0).Cells.Cast(Of UltraGridCell).Select(Function(c) c.Text.Trim()))
            host.Close()
        End Using
    End Sub
End Class
