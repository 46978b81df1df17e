Imports System.IO
Imports System.Reflection
Imports DBSupportV8
Imports Xunit

''' <summary>
''' The standard catalogue window driven as the start program opens it: the main folder with
''' Video\Coin.vsd and .rpt and a StdDB\United States Coin catalogue, and an open collection
''' "My Coins" in the group "My Collections".
''' </summary>
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The windows run on one thread at a time (Mono's Windows Forms is not safe across threads).
Public Class DisplayDBTests
    ''' <summary>
    ''' Name of the catalogue file, without extension, that MakeData writes and most tests pick;
    ''' SelectCatalogue is given this name with ".ty8" added.
    ''' </summary>
    Const Catalogue As String = "Cent-Lincoln Wheat"

    ''' <summary>A Friend control or a private handler of a part's form.</summary>
    Friend Shared Function Part(form As Object, name As String) As Object
        ' The lookup covers public and non-public instance properties, so designer controls
        ' declared Friend are reachable. A name with no such property makes GetProperty return
        ' Nothing, and the call fails with a NullReferenceException. Callers use the Object result
        ' late-bound, for example to set Checked or Text directly.
        Return form.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(form)
    End Function

    ''' <summary>
    ''' Runs a handler as its control would, with the form itself as sender and EventArgs.Empty as
    ''' arguments. Only non-public instance methods are searched, so a Public handler of that name
    ''' is not found and the call fails.
    ''' </summary>
    Friend Shared Sub Click(form As Object, handler As String)
        form.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, New Object() {form, EventArgs.Empty})
    End Sub

    ''' <summary>Closes every message box the part shows while the test runs (they are modal).</summary>
    Friend Shared Function CloseMessageBoxes() As Timer
        ' The timer ticks every 200 ms. A modal message box blocks the test's call until it
        ' closes, and the tick is what closes it.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               ' The open forms are copied to a list first because closing a form
                               ' removes it from Application.OpenForms while that collection is
                               ' being walked.
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.GetType().Name = "MessageBoxForm" Then f.Close()
                               Next
                           End Sub
        ' The timer is returned running so that the caller's Using disposes it, which ends the
        ' polling when the test ends.
        t.Start()
        Return t
    End Function

    ''' <summary>The start program on a fresh folder (its first run writes the data) with My Coins open.</summary>
    Friend Shared Function StartWithMyCoins(t As TestFolder) As Global.Main.MainWindow
        Dim host = StartHost(t)
        host.OpenCollection("My Collections", "My Coins")
        ' Controls.Find searches every child control of the active collection window. The
        ' condition holds once its UGBWait control is hidden. Indexing the result fails if no
        ' control has that name.
        Pump(Function() Not host.ActiveCollect().Controls.Find("UGBWait", True)(0).Visible)
        Return host
    End Function

    ''' <summary>Video\Coin.vsd: header at 3, one field a record from 4 (string fields in DBIS32).</summary>
    Friend Shared Sub MakeScreen(mainDir As String, ParamArray fields() As String)
        ' mainDir must end with a path separator, because every path here is built by plain
        ' concatenation, e.g. mainDir & "Video\".
        Directory.CreateDirectory(mainDir & "Video")
        Dim sd As New CollScreenDB With {.MainDir = mainDir & "Video\", .FileName = "Coin", .FileExt = ".vsd"}
        sd.DB_CollScreenDBInit()
        ' The header keeps whatever the freshly initialised CBSDBRec holds; only the version is
        ' set.
        Dim h As CollScreenDB.CBSDBRecord = sd.CBSDBRec
        h.CSRVersion = "5.2"
        sd.DBFilePutHeader(h)
        ' The file is sized to four records before any field is added, so AddRec places the first
        ' field at record 4. With "Date", "Mint" and "Denomination" the fields land at records 4,
        ' 5 and 6, which is why TypeSixteenColumnDoesNotRepeatThePreviousColumn edits record 6.
        sd.DBSetSize(4)
        sd.DBInfo.DBNumRecords = 4
        For i As Integer = 0 To fields.Length - 1
            Dim r As CollScreenDB.CollScreenDBRecord = sd.CollScreenDBRec
            r.CSRScreenCap = fields(i)
            r.CSRPrintCap1 = fields(i)
            ' Every field gets type 5 and data index i + 1, so field i reads DBIS32(i + 1). Date
            ' reads DBIS32(1) and Mint reads DBIS32(2), the two slots MakeItems fills;
            ' Denomination's DBIS32(3) is never written.
            r.CSRSMDN = 5
            r.CSRSMDI = i + 1
            r.CSRFieldLength = 32
            r.CSRTW = 160
            r.CSRTH = 25
            r.CSRTL = 120
            ' Each field sits 30 units below the one before, and CSRLT is 2 more than CSRTT. For i
            ' = 2 these are 80 and 82.
            r.CSRTT = 20 + 30 * i
            r.CSRLL = 10
            r.CSRLT = 22 + 30 * i
            r.CSRLH = 15
            ' Field IDs are zero-based, while the data index above is one-based.
            r.CSRFieldID = i
            sd.AddRec(r)
        Next
    End Sub

    ''' <summary>Video\Coin.rpt with the catalogue's listing format "Database".</summary>
    Private Shared Sub MakeListing(mainDir As String, ParamArray caps() As String)
        Dim lf As New ListFormatDB With {.MainDir = mainDir & "Video\", .FileName = "Coin", .FileExt = ".rpt"}
        lf.DB_ListFmtDBInit()
        Dim r As ListFormatDB.ListFmtDBRecord = lf.ListFmtDBRec
        r.RepName = "Database"
        r.RepNumFields = caps.Length
        For i As Integer = 0 To caps.Length - 1
            ' Captions and lengths are stored from index 1 and slot 0 is unused; RepNumFields
            ' gives how many follow. Every column gets a length of 1440.
            r.RepPLCap(i + 1) = caps(i)
            r.RepPLLength(i + 1) = 1440
        Next
        lf.AddRec(r)
    End Sub

    ''' <summary>A .ty8 catalogue or .cl8 collection: header at 3, items (date, mint, id) from 4.</summary>
    Friend Shared Function MakeItems(dir As String, name As String, ext As String, ParamArray items()() As String) As V5DB0
        Directory.CreateDirectory(dir)
        Dim db As New V5DB0 With {.MainDir = dir, .FileName = name, .FileExt = ext}
        db.DB_V5CB0DBInit()
        Dim h As New V5DB0.CollectHeaderDBRecord
        ' The header's arrays are sized to 5, 5, 5, 16, 32 and 32 elements before the header is
        ' written.
        ReDim h.CollectSortNames(4), h.CollectGroupNames(4), h.CollectSortNums(4)
        ReDim h.CollectPars(15), h.CollectParameters(31), h.CollectTotals(31)
        h.CollectType = "Coin"
        db.DBFilePutHdr(h)
        ' With no items, as for "My Coins", the loop does nothing and the file holds only its
        ' header.
        For Each it In items
            ' Each item starts from a cleared record and takes three fields from the item: it(0)
            ' goes to DBIS32(1), it(1) to DBIS32(2), and it(2), converted with CInt, to DBIL(15).
            ' For example, {"1909", "S", "101"} stores "1909", "S" and 101. A non-numeric id makes
            ' CInt throw.
            db.ClearRecord()
            Dim r0 = db.V5CB0DBRec
            r0.DBIS32(1) = it(0)
            r0.DBIS32(2) = it(1)
            r0.DBIL(15) = CInt(it(2))
            ' Both parts of the item are added together. V5CB1DBRec is added as it stands;
            ' CatalogueShowsTheItemsPicture later rewrites it to attach a picture.
            db.AddRec(r0, db.V5CB1DBRec)
        Next
        ' The database is returned so that a test can read or rewrite records after they are
        ' created.
        Return db
    End Function

    Private Shared Function MakeData(f As TestFolder) As String
        Dim main As String = f.Dir
        ' The screen defines three fields but the listing names only the first two, and the first
        ' test expects only those two in the catalogue grid.
        MakeScreen(main, "Date", "Mint", "Denomination")
        MakeListing(main, "Date", "Mint")
        ' Three catalogue items with ids 101 to 103; the last one has an empty mint. The
        ' collection is written with no items.
        MakeItems(main & "StdDB\United States Coin\", Catalogue, ".ty8", {"1909", "S", "101"}, {"1910", "D", "102"}, {"1911", "", "103"})
        MakeItems(main & "MyData\My Collections\", "My Coins", ".cl8")
        Return main
    End Function

    ''' <summary>The window as the start program opens it on the open collection.</summary>
    Private Shared Function Open(main As String) As DisplayDB.DisplayDB
        ' Every property is set before Show, which raises the form's Load. StartNum 500 is the
        ' first number given to copied items: CopiedRowsLandInTheCollection expects 500 on the
        ' first copy and a counter of 502 after two.
        Dim db As New DisplayDB.DisplayDB
        db.MainDir = main
        db.GblMainDirectory = main
        db.GblDataDirectory = main & "MyData\"
        db.GroupFolder = "My Collections"
        db.RecentCollectionName = "My Coins"
        db.RecentCollectionType = "Coin"
        db.StartNum = 500
        db.Show()
        Return db
    End Function

    ''' <summary>Picks a catalogue in the tree, as a click on its node does.</summary>
    Private Shared Sub SelectCatalogue(db As DisplayDB.DisplayDB, file As String)
        Dim tree = CType(Part(db, "UTreeDB"), Infragistics.Win.UltraWinTree.UltraTree)
        ' The node path is "Coin", then the catalogue group, then the file name with its
        ' extension; these match the "Coin" type and the StdDB folder that MakeData writes.
        tree.ActiveNode = tree.Nodes("Coin").Nodes("United States Coin").Nodes(file)
        ' The AfterSelect handler is called directly, with the tree as sender and Nothing as its
        ' event arguments. The tests read the grid as soon as this returns.
        db.GetType().GetMethod("UTreeDB_AfterSelect", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(db, New Object() {tree, Nothing})
    End Sub

    Private Shared Function Grid(db As DisplayDB.DisplayDB) As Infragistics.Win.UltraWinGrid.UltraGrid
        Return CType(Part(db, "UltraGrid1"), Infragistics.Win.UltraWinGrid.UltraGrid)
    End Function

    <Fact>
    Public Sub CatalogueLoadsWithListingColumns()
        ' Using releases its resources in reverse order, so the window is disposed before the
        ' folder.
        Using f As New TestFolder, db = Open(MakeData(f))
            SelectCatalogue(db, Catalogue & ".ty8")
            Dim g = Grid(db)
            Dim cols = g.DisplayLayout.Bands(0).Columns
            ' Two columns come before the listing's captions, so "Date" and "Mint" sit at indexes
            ' 2 and 3 of the four.
            Assert.Equal(4, cols.Count)
            Assert.Equal("Date", cols(2).Key)
            Assert.Equal("Mint", cols(3).Key)
            Assert.Equal(3, g.Rows.Count)
            ' Cell text is trimmed before comparing, because stored fields may carry padding.
            Assert.Equal("1909", Trim(g.Rows(0).Cells(2).Text))
            Assert.Equal("S", Trim(g.Rows(0).Cells(3).Text))
        End Using
    End Sub

    <Fact>
    Public Sub TypeSixteenColumnDoesNotRepeatThePreviousColumn()
        Using f As New TestFolder
            Dim main As String = f.Dir
            MakeScreen(main, "Date", "Mint", "Denomination")
            MakeListing(main, "Mint", "Denomination")
            MakeItems(main & "StdDB\United States Coin\", Catalogue, ".ty8", {"1909", "S", "101"})
            MakeItems(main & "MyData\My Collections\", "My Coins", ".cl8")
            ' Denomination becomes a field of type 16; the grid has no text of its own for it.
            Dim sd As New CollScreenDB With {.MainDir = main & "Video\", .FileName = "Coin", .FileExt = ".vsd"}
            sd.DB_CollScreenDBInit()
            ' Record 6 is Denomination, the third screen field, since MakeScreen adds fields from
            ' record 4. Only its type is changed.
            sd.DBFileGet(6)
            Dim r As CollScreenDB.CollScreenDBRecord = sd.CollScreenDBRec
            r.CSRSMDN = 16
            sd.DBFilePut(6, r)
            Using db = Open(main)
                SelectCatalogue(db, Catalogue & ".ty8")
                Dim g = Grid(db)
                ' The listing is now Mint then Denomination, so cell 2 holds Mint's "S". Cell 3,
                ' the type 16 field, must stay empty rather than show "S" again.
                Assert.Equal("S", Trim(g.Rows(0).Cells(2).Text))
                Assert.Equal("", Trim(g.Rows(0).Cells(3).Text))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub CopiedRowsLandInTheCollection()
        Using f As New TestFolder, db = Open(MakeData(f))
            Dim updated As String = Nothing
            Dim counter As Long = 0
            ' The two events are captured in locals so the test can check what the window reports
            ' to its host.
            AddHandler db.UpdateCollection, Sub(s, name) updated = name
            AddHandler db.UpdateInventoryCode, Sub(n) counter = n
            SelectCatalogue(db, Catalogue & ".ty8")
            Dim g = Grid(db)
            ' Rows 0 and 2 are the 1909 and 1911 items; row 1 is left unselected.
            g.Rows(0).Selected = True
            g.Rows(2).Selected = True
            Click(db, "UBCopy_Click")
            Assert.Equal("My Coins", updated)
            ' The counter reported after two copies is StartNum 500 plus 2.
            Assert.Equal(502L, counter)
            Dim coll As New V5DB0 With {.MainDir = f.Dir & "MyData\My Collections\", .FileName = "My Coins", .FileExt = ".cl8"}
            coll.DB_V5CB0DBInit()
            ' Eight records, with the second copy at record 6, fit four leading records and two
            ' records per item. The first copy, at record 4, received number 500 in DBIL(0).
            Assert.Equal(8, coll.DBInfo.DBNumRecords)
            coll.DBFileGet(4)
            Assert.Equal("1909", Trim(coll.V5CB0DBRec.DBIS32(1)))
            Assert.Equal(500, coll.V5CB0DBRec.DBIL(0))
            coll.DBFileGet(6)
            Assert.Equal("1911", Trim(coll.V5CB0DBRec.DBIS32(1)))
        End Using
    End Sub

    <Fact>
    Public Sub WantedHidesItemsInTheCollection()
        Using f As New TestFolder
            Dim main = MakeData(f)
            ' A second collection that holds the 1910 D 102 item, which is also row 1 of the
            ' catalogue.
            MakeItems(main & "MyData\My Collections\", "Few Coins", ".cl8", {"1910", "D", "102"})
            Using db = Open(main)
                ' The collection name is switched after Show and before the catalogue is picked.
                ' Checking Wanted must then hide only the row that this collection already holds.
                db.RecentCollectionName = "Few Coins"
                SelectCatalogue(db, Catalogue & ".ty8")
                Part(db, "UCEWanted").Checked = True
                Dim g = Grid(db)
                Assert.False(g.Rows(0).Hidden)
                Assert.True(g.Rows(1).Hidden)
                Assert.False(g.Rows(2).Hidden)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub FindUsCoinTypeByDateAndDenomination()
        Using f As New TestFolder
            Dim main = MakeData(f)
            ' A second cent catalogue whose one item is dated 1900. Searching 1920 with ".01
            ' Dollar" must still land on Lincoln Wheat and load its three rows.
            MakeItems(main & "StdDB\United States Coin\", "Cent-Indian Head", ".ty8", {"1900", "", "1"})
            Using db = Open(main)
                Part(db, "UTEDateFind").Text = "1920"
                Part(db, "UCEDenomFind").Text = ".01 Dollar"
                Click(db, "UBFindDB_Click")
                Assert.Equal(Catalogue & ".ty8", CType(Part(db, "UTreeDB"), Infragistics.Win.UltraWinTree.UltraTree).ActiveNode.Text)
                Assert.Equal(3, Grid(db).Rows.Count)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub PrintPreviewAndSaveWindow()
        Using f As New TestFolder, db = Open(MakeData(f))
            Dim saved As Long() = Nothing
            ' The lambda's third argument is the width, which saved(2) checks after the window is
            ' widened to 900. The fifth argument is ignored.
            AddHandler db.SaveWindow, Sub(l, t, w, h, x) saved = {l, t, w, h}
            SelectCatalogue(db, Catalogue & ".ty8")
            Click(db, "UBPrintDB_Click")
            ' The preview is found by type name among the open forms. FirstOrDefault gives Nothing
            ' if none opened, which NotNull then catches.
            Dim preview = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType().Name = "UltraPrintPreviewDialog")
            Assert.NotNull(preview)
            preview.Close()
            db.Width = 900
            Click(db, "UBSaveWindow_Click")
            Assert.Equal(900L, saved(2))
            ' The check passes when no error log exists, or when the log exists but does not
            ' contain "Preview".
            Assert.False(File.Exists(f.Path & "CAErrorLog.txt") AndAlso File.ReadAllText(f.Path & "CAErrorLog.txt").Contains("Preview"))
        End Using
    End Sub

    <Fact>
    Public Sub CatalogueShowsTheItemsPicture()
        Using f As New TestFolder
            Dim main = MakeData(f)
            Dim cat = MakeItems(main & "StdDB\United States Coin\", "Dollar-Morgan", ".ty8", {"1884", "O", "2"})
            ' Record 4 is the only item. Its second part gets the picture name in DBIS64Pic(0),
            ' and both parts are written back.
            cat.DBFileGet(4)
            Dim r1 = cat.V5CB1DBRec
            r1.DBIS64Pic(0) = "m1884"
            cat.DBFilePut(4, cat.V5CB0DBRec, r1)
            Directory.CreateDirectory(f.Path & "StdDB/United States Coin/Images")
            ' A JPEG is saved under the .a01 extension in the catalogue's Images folder. Its width
            ' of 9 is what shows that the window loaded this file.
            Using b As New Bitmap(9, 8)
                b.Save(f.Path & "StdDB/United States Coin/Images/m1884.a01", Imaging.ImageFormat.Jpeg)
            End Using
            Using db = Open(main)
                SelectCatalogue(db, "Dollar-Morgan.ty8")
                Grid(db).ActiveRow = Grid(db).Rows(0)
                Click(db, "UltraGrid1_Click")
                Assert.Equal(9, Part(db, "UPB1").Image.Width)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub AdminModifyAppendAndNewYear()
        ' The window is built without Open, so StartNum, MainDir and the collection are never set.
        ' AdminMode is set before Show.
        Using f As New TestFolder, db = New DisplayDB.DisplayDB
            Dim main = MakeData(f)
            db.GblMainDirectory = main
            db.GblDataDirectory = main & "MyData\"
            db.RecentCollectionType = "Coin"
            db.AdminMode = True
            db.Show()
            SelectCatalogue(db, Catalogue & ".ty8")
            Dim g = Grid(db)
            ' Row 1 is the 1910 item with id 102, which the editor shows after the click.
            g.ActiveRow = g.Rows(1)
            g.Rows(1).Selected = True
            Click(db, "UltraGrid1_Click")
            Assert.Equal("102", Part(db, "UltraTextEditor1").Text)
            Part(db, "UltraTextEditor1").Text = "202"
            ' The order is Modify, then UltraButton5, then New Year. The records checked below
            ' show both later steps carrying the modified id.
            Click(db, "UBModify_Click")
            Click(db, "UltraButton5_Click")
            Click(db, "UBNewYear_Click")
            Dim cat As New V5DB0 With {.MainDir = main & "StdDB\United States Coin\", .FileName = Catalogue, .FileExt = ".ty8"}
            cat.DB_V5CB0DBInit()
            ' Fourteen records fit four leading records plus five items of two records each: the
            ' originals at 4, 6 and 8, then new items at 10 and 12. The modified record 6 and
            ' record 10 hold 202, and record 12 holds 202 + 1024.
            Assert.Equal(14, cat.DBInfo.DBNumRecords)
            cat.DBFileGet(6)
            Assert.Equal(202, cat.V5CB0DBRec.DBIL(15))
            cat.DBFileGet(10)
            Assert.Equal(202, cat.V5CB0DBRec.DBIL(15))
            cat.DBFileGet(12)
            Assert.Equal(202 + 1024, cat.V5CB0DBRec.DBIL(15))
        End Using
    End Sub

    <Fact>
    Public Sub CopiedRowsShowInTheCollectionWindow()
        ' The timer closes message boxes for the whole test and is disposed along with the folder.
        Using t As New TestFolder, a = CloseMessageBoxes()
            Dim host = StartWithMyCoins(t)
            Dim coll = host.ActiveCollect()
            Dim coins = CType(coll.Controls.Find("UltraGrid1", True)(0), Infragistics.Win.UltraWinGrid.UltraGrid)
            ' The collection grid's row count is taken before copying so its growth can be checked
            ' afterwards.
            Dim before As Integer = coins.Rows.Count
            Dim counter As Long
            Using db = host.OpenDisplayDB(False)
                ' StartNum is read before copying, because the stored counter must later equal it
                ' plus 2.
                counter = db.StartNum
                ' This test does not write Dollar-Morgan; it comes from the data the start program
                ' writes on its first run.
                SelectCatalogue(db, "Dollar-Morgan.ty8")
                Assert.True(Grid(db).Rows.Count > 1)
                Grid(db).Rows(0).Selected = True
                Grid(db).Rows(1).Selected = True
                Click(db, "UBCopy_Click")
                ' The saved width and the counter are checked in the preferences after this window
                ' is disposed.
                db.Width = 910
                Click(db, "UBSaveWindow_Click")
            End Using
            ' Pump is given the condition that the collection window shows exactly two more rows,
            ' and the test asserts on its result.
            Assert.True(Pump(Function() coins.Rows.Count = before + 2))
            ' The counter and the window's place are stored in the user's preferences.
            Dim prefs As New Defaults With {.MainDir = host.MainDir}
            prefs.DB_DefaultDBInit()
            ' The preferences record read is the one at host.UserIndex.
            prefs.DBFileGet(host.UserIndex)
            Assert.Equal(910, prefs.DefaultDBRec.DatabaseWidth)
            Assert.Equal(counter + 2, prefs.DefaultDBRec.DefUniqueItemMax)
            ' The host is not held in a Using, so it is closed explicitly.
            host.Close()
        End Using
    End Sub
End Class
