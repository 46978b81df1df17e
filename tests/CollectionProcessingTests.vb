Imports System.IO
Imports System.Windows.Forms
Imports DBSupportV8
Imports Infragistics.Win.UltraWinGrid
Imports Xunit

''' <summary>
''' The processing window driven as the start program opens it: a MainWindow on a fresh folder
''' (first-run data), coins added to "My Collections\My Coins", OpenProcessing with the caption,
''' then the start button's call; the collection file, the output files and the grid are read back.
''' </summary>
Public Class CollectionProcessingTests
    ''' <summary>The start program on the test folder with coins ("number|quantity|unit value|cost") in My Coins.</summary>
    Private Shared Function Start(ByVal t As TestFolder, ByVal ParamArray coins() As String) As Global.Main.MainWindow
        ' The host is started before any coin is written, and the coins go in through a separate
        ' Items handle rather than through the window.
        Dim host = StartHost(t)
        Dim db As V5DB0 = Items(t)
        For Each coin As String In coins
            Dim p() As String = coin.Split("|"c)
            ' Each coin starts from ClearRecord and then gets only the fields set below.
            db.ClearRecord()
            Dim r0 As V5DB0.V5CB0DBRecord = db.V5CB0DBRec
            r0.DBIS32(3) = "Dollar-Morgan"
            ' The coin's number is added to 60 * 4194304; for "3|1|5|4" the field gets 251658243.
            r0.DBIL(15) = 60 * 4194304 + CInt(p(0))
            r0.DBIL(1) = CInt(p(1))
            r0.DBIC(1) = CDec(p(2))
            r0.DBIC(2) = CDec(p(3))
            ' Records are added in argument order, and the tests read the first coin back at
            ' record 4 and the second at record 6.
            db.AddRec(r0, db.V5CB1DBRec)
        Next
        Return host
    End Function

    ''' <summary>Opens the window with the caption as the menu does and presses its start button.</summary>
    Private Shared Function Run(ByVal host As Global.Main.MainWindow, ByVal caption As String) As CollectionProcessing.CollectionProcessing
        Dim w As CollectionProcessing.CollectionProcessing = host.OpenProcessing(caption, "My Collections", 0, "Coin")
        ' The first DoEvents lets the new window handle its pending messages before the start
        ' call, and the second lets any messages posted by the run be handled before the caller
        ' reads files or grids.
        Application.DoEvents()
        w.UniversalDataAnalyzer(w.Text)
        Application.DoEvents()
        Return w
    End Function

    <Fact>
    Public Sub RecalculateAllTotalsGivesTheHeaderTotals()
        Using t As New TestFolder
            ' Coin one has quantity 2 at 10 each and cost 15; coin two has quantity 1 at 5 and
            ' cost 4.
            Dim host = Start(t, "1|2|10|15", "3|1|5|4")
            Run(host, "Recalculate All Totals")
            Dim db As V5DB0 = Items(t)
            db.DBFileGetHdr()
            ' Value 25 is 2 × 10 + 1 × 5, cost 19 is 15 + 4 with no quantity factor, and the item
            ' count 3 is 2 + 1.
            Assert.Equal(25D, CDec(db.CollectHeaderDBRec.CollectValue))
            Assert.Equal(19D, CDec(db.CollectHeaderDBRec.CollectCost))
            Assert.Equal(3L, CLng(db.CollectHeaderDBRec.CollectItems))
            ' Record 4 holds the first coin, whose calculated value 20 is its quantity 2 times its
            ' unit value 10.
            db.DBFileGet(4)
            Assert.Equal(20D, CDec(db.V5CB0DBRec.DBICCalc(1)))
            ' The host is closed inside the Using block, so the window is shut before the test
            ' folder is disposed.
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub CalculateBullionContentWritesTheMetalWeights()
        Using t As New TestFolder
            Dim host = Start(t, "1|2|10|15", "3|1|5|4")
            Run(host, "Calculate Bullion Content")
            ' The first line of the bullion file is split on tabs: column 5 holds 3, matching the
            ' quantities 2 + 1, and column 6 holds three times 0.773, compared to six decimal
            ' places.
            Dim line() As String = File.ReadAllLines(t.Path & "Program/Bullion Analyzer/CABullion.txt")(0).Split(vbTab(0))
            Assert.Equal("My Coins", line(0))
            Assert.Equal("Silver", line(4))
            Assert.Equal("3", line(5))
            Assert.Equal(3 * 0.773, CDbl(line(6)), 6)
            Assert.Equal("0", line(2))
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub CreateHistoryWritesThisMonthAndViewHistoryListsIt()
        Using t As New TestFolder
            Dim host = Start(t, "1|2|10|15")
            Run(host, "Recalculate All Totals")
            ' Opening with this caption is enough to write the history record, because no start
            ' call is made before the history file is read.
            host.OpenProcessing("Collection History and Summary - Create History Record", "My Collections", 0, "Coin")
            Dim h As New HistoryDB
            h.MainDir = t.Dir & "MyData\My Collections\History\"
            h.FileName = "CAHistory"
            h.FileExt = ".hs8"
            ' The history file is opened directly under the group's History folder; four records
            ' are expected, and record 3 is the one for My Coins.
            h.DB_HistoryDBInit()
            Assert.Equal(4L, CLng(h.DBInfo.DBNumRecords))
            h.DBFileGet(3)
            Assert.Equal("My Coins", Trim(h.HistoryDBRec.HCollectName))
            Assert.Equal(Today.Year, CInt(h.HistoryDBRec.HYear))
            ' HTotals is indexed by month first, and this month's first total is the 20
            ' recalculated above (2 × 10).
            Assert.Equal(20D, CDec(h.HistoryDBRec.HTotals(Today.Month, 1)))
            Dim w = Run(host, "Collection History and Summary - View History")
            Dim grid As UltraGrid = CType(w.Controls.Find("UltraGrid1", True)(0), UltraGrid)
            Dim names = grid.Rows.Cast(Of UltraGridRow).Select(Function(r) Trim(r.Cells(0).Text)).ToList()
            Assert.Contains("My Coins", names)
            ' The row after the collection's name row is its Value row, and its column for the
            ' current month must show the same 20.
            Dim valueRow As UltraGridRow = grid.Rows(names.IndexOf("My Coins") + 1)
            Assert.Equal("Value", valueRow.Cells(0).Text)
            Assert.Equal(20.0, CDbl(valueRow.Cells(Today.Month).Value))
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ExportToMobileWritesOneLinePerItem()
        Using t As New TestFolder
            Dim host = Start(t, "1|2|10|15", "3|1|5|4")
            Run(host, "Export To Mobile")
            Dim lines() As String = File.ReadAllLines(t.Path & "Program/Transfer/CAAllCollectionsFromWindows.csv")
            ' One header line plus one line for each of the two coins.
            Assert.Equal(3, lines.Length)
            ' The header starts with tab-separated names, while each data line starts with
            ' comma-separated fields; 4 and 6 are the records of the two coins.
            Assert.StartsWith("record" & vbTab & "collectionName", lines(0))
            Assert.StartsWith("4,My Coins,", lines(1))
            Assert.StartsWith("6,My Coins,", lines(2))
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AssignInventoryCodeCNumbersTheItemsAndRaisesTheMaximum()
        Using t As New TestFolder
            Dim host = Start(t, "1|2|10|15", "3|1|5|4")
            Dim raised As Long = -1
            ' OpenProcessing and UniversalDataAnalyzer are called directly instead of through Run,
            ' so the UpdateUniqueMax handler is attached before the job starts. Run would start
            ' the job before a handler could be added.
            Dim w As CollectionProcessing.CollectionProcessing = host.OpenProcessing("Assign Inventory Code-C", "My Collections", 0, "Coin")
            AddHandler w.UpdateUniqueMax, Sub(max As Long) raised = max
            w.UniversalDataAnalyzer(w.Text)
            Dim db As V5DB0 = Items(t)
            db.DBFileGet(4)
            ' Codes are given in record order, 1 to record 4 and 2 to record 6, and the maximum
            ' raised is 3, one past the last code given.
            Assert.Equal(1L, CLng(db.V5CB0DBRec.DBIL(0)))
            db.DBFileGet(6)
            Assert.Equal(2L, CLng(db.V5CB0DBRec.DBIL(0)))
            Assert.Equal(3L, raised)
            ' The same 3 must also be stored in record 4 of the defaults file under Program.
            Dim prefs As New Defaults
            prefs.MainDir = t.Dir & "Program\"
            prefs.DB_DefaultDBInit()
            prefs.DBFileGet(4)
            Assert.Equal(3L, CLng(prefs.DefaultDBRec.DefUniqueItemMax))
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub GrandTotalsShowsTheSumOfTwoCollectionsHeaderTotals()
        Using t As New TestFolder
            Dim host = Start(t, "1|2|10|15", "3|1|5|4")
            ' The copy is made before the recalculation, so the group holds two collection files
            ' with the same two coin records when Grand Totals runs.
            File.Copy(t.Path & "MyData/My Collections/My Coins.cl8", t.Path & "MyData/My Collections/Silver.cl8")
            Run(host, "Recalculate All Totals")
            Dim grid As UltraGrid = CType(Run(host, "Grand Totals").Controls.Find("UltraGrid1", True)(0), UltraGrid)
            Assert.Equal(4.0, CDbl(grid.Rows(0).Cells("Coins").Value))
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ExportToMobileWritesAnEmptyPurchaseDateEmpty()
        Using t As New TestFolder
            Dim host = Start(t, "1|2|10|15")
            Run(host, "Export To Mobile")
            Dim lines() As String = File.ReadAllLines(t.Path & "Program/Transfer/CAAllCollectionsFromWindows.csv")
            ' The purchase date column is found by name in the tab-split header and read from the
            ' comma-split first data line; Start sets no purchase date, so the field must be
            ' empty.
            Assert.Equal("", lines(1).Split(","c)(Array.IndexOf(lines(0).Split(vbTab(0)), "purchaseDate")))
            host.Close()
        End Using
    End Sub

    ''' <summary>A backup copy beside the collection is no collection, and a comma in a picture name stays in its column.</summary>
    <Fact>
    Public Sub ExportsWriteEachItemOnceInFixedColumns()
        Using t As New TestFolder
            Dim host = Start(t, "1|2|10|15", "3|1|5|4")
            Dim db As V5DB0 = Items(t)
            db.DBFileGet(4)
            Dim r1 As V5DB0.V5CB1DBRecord = db.V5CB1DBRec
            ' Record 4 is read, its first picture name is given a comma, and it is written back
            ' with both record parts.
            r1.DBIS64Pic(0) = "Morgan, 1881.jpg"
            db.DBFilePut(4, db.V5CB0DBRec, r1)
            ' The .bak copy beside the collection must be skipped; if it were read as a
            ' collection, its two records would add two more lines to the three expected.
            File.Copy(t.Path & "MyData/My Collections/My Coins.cl8", t.Path & "MyData/My Collections/My Coins.bak")
            Run(host, "Export To Mobile")
            Dim lines() As String = File.ReadAllLines(t.Path & "Program/Transfer/CAAllCollectionsFromWindows.csv")
            Assert.Equal(3, lines.Length)
            ' Every data line must split into exactly 48 comma fields, with the comma in the
            ' picture name not adding a column.
            Assert.All(lines.Skip(1), Sub(l) Assert.Equal(48, l.Split(","c).Length))
            Run(host, "Export To MAC")
            lines = File.ReadAllLines(t.Path & "Program/Transfer/CAAllCollectionsFromWindows.csv")
            ' The MAC export rewrites the same file and holds two lines here; unlike the Mobile
            ' header, its header is compared on commas and must have as many fields as its data
            ' line.
            Assert.Equal(2, lines.Length)
            Assert.Equal(lines(1).Split(","c).Length, lines(0).Split(","c).Length)
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AssignInventoryCodeHRaisesTheMaximumPastANumberInUse()
        Using t As New TestFolder
            Dim host = Start(t, "1|2|10|15")
            Dim db As V5DB0 = Items(t)
            db.DBFileGet(4)
            Dim r0 As V5DB0.V5CB0DBRecord = db.V5CB0DBRec
            ' Setting this field to 1 puts code 1 in use before the job runs; it is the same field
            ' the Code-C test reads the assigned codes from.
            r0.DBIL(0) = 1
            db.DBFilePut(4, r0, db.V5CB1DBRec)
            Dim raised As Long = -1
            Dim w As CollectionProcessing.CollectionProcessing = host.OpenProcessing("Assign Inventory Code-H", "My Collections", 0, "Coin")
            AddHandler w.UpdateUniqueMax, Sub(max As Long) raised = max
            w.UniversalDataAnalyzer(w.Text)
            ' With code 1 already in use, the maximum raised is 2, one past it.
            Assert.Equal(2L, raised)
            host.Close()
        End Using
    End Sub

    ''' <summary>
    ''' A note's historical values: each year folder of the currency price guide gives a column and
    ''' each grade of the note a row with the paper money label, for a Paper Money and a Currency
    ''' collection alike.
    ''' </summary>
    <Fact>
    Public Sub HistoricalValuesOfANoteListItsGradesByYear()
        Using t As New TestFolder
            Dim host = StartHost(t)
            ' Each year gets its own folder and value file with the same note ID; only grade 63's
            ' value changes between years (150, then 175), while grade 65 stays at 300.
            For Each year As Integer In {2019, 2020}
                Directory.CreateDirectory(t.Path & "Program/StdDB/United States Currency/values/" & year)
                Dim v As New ValueDB
                v.MainDir = t.Dir & "Program\StdDB\United States Currency\values\" & year & "\"
                v.FileName = "Legal Tender Note"
                v.FileExt = ".vl8"
                v.DB_ValueDBCInit()
                Dim r As ValueDB.V5CurrencyValueRecord = v.ValueDBCRec
                r.ValueID = "100"
                r.ValueLatestQuarter = 1
                r.ValueGrades(1, 1) = 63
                r.ValueVals(1, 1) = If(year = 2019, 150, 175)
                r.ValueGrades(1, 2) = 65
                r.ValueVals(1, 2) = 300
                v.AddRecC(r)
            Next
            For Each collectible As String In {"Paper Money", "Currency"}
                ' 100 is the same number as the ValueID written above; each collectible type opens
                ' its own window on the same value files.
                Dim w = host.OpenProcessing("Historical Values", "My Collections", 100, collectible)
                Application.DoEvents()
                Dim grid As UltraGrid = Part(Of UltraGrid)(w, "UltraGrid1")
                Dim rows = grid.Rows.Cast(Of UltraGridRow).ToDictionary(Function(g) CStr(g.Cells(0).Value), Function(g) g)
                ' Grades 63 and 65 appear as the labels "Ch CU" and "Gem CU", and each year folder
                ' becomes a column named by its year.
                Assert.Equal(New String() {"Ch CU", "Gem CU"}, rows.Keys.ToArray())
                Assert.Equal(150D, CDec(rows("Ch CU").Cells("2019").Value))
                Assert.Equal(175D, CDec(rows("Ch CU").Cells("2020").Value))
                Assert.Equal(300D, CDec(rows("Gem CU").Cells("2020").Value))
                ' The window is closed before the next collectible type opens another.
                w.Close()
            Next
            host.Close()
        End Using
    End Sub

    ''' <summary>A run on a group whose folder is gone (renamed by the user) stops, and the user is told.</summary>
    <Fact>
    Public Sub ProcessingStoppedByAnErrorIsReported()
        Using t As New TestFolder
            Dim host = Start(t, "1|2|10|15")
            ' The group folder is renamed after the host has started, so the run is made on a
            ' group whose folder no longer exists.
            Directory.Move(t.Path & "MyData/My Collections", t.Path & "MyData/Coins")
            Using closer As New UpdatesTests.MessageCloser
                ' Only messages shown while the closer is alive are collected in Texts, and
                ' exactly one is expected from the stopped run.
                Run(host, "Recalculate All Totals")
                Assert.Equal(1, closer.Texts.Count)
            End Using
            host.Close()
        End Using
    End Sub
End Class
