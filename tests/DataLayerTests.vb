Imports System.IO
Imports DBSupportV8
Imports Xunit

''' <summary>
''' Each test builds its files in a fresh TestFolder. Where persistence matters, the test reopens
''' the files through a second object, so the asserts read what reached the file.
''' </summary>
Public Class DataLayerTests
    <Fact>
    Public Sub InitDBOnMissingFolderFails()
        Dim db As New Database.Database
        db.MainDir = "/nonexistent-folder-" & Guid.NewGuid().ToString("N") & "/"
        db.FileName = "x"
        db.FileExt = ".cl8"
        db.RealRecLength = 64
        ' The GUID makes the folder name unique, so the folder cannot exist and InitDB must report
        ' failure by returning False.
        Assert.False(db.InitDB(0, 3, 0, True))
    End Sub

    ' A collection opened the way the collection window opens it.
    Private Shared Function OpenCollection(dir As String) As V5DB0
        Dim db As New V5DB0
        db.MainDir = dir
        db.FileName = "My Coins"
        db.FileExt = ".cl8"
        ' The Init call opens My Coins.cl8 in dir, creating it in an empty folder as
        ' MakeCollection relies on, and callers use the object straight away.
        db.DB_V5CB0DBInit()
        Return db
    End Function

    ' Appends one item pair: description in DBIS32(3), value in DBICCalc(1), quantity in DBIL(1).
    Private Shared Sub AddItem(db As V5DB0, desc As String, value As Decimal, type As Integer)
        ' ClearRecord resets the scratch pair first so nothing from an earlier item carries over.
        ' The edited first record is then added together with the cleared second record.
        db.ClearRecord()
        Dim r0 = db.V5CB0DBRec
        r0.DB0Type = type
        r0.DBIS32(3) = desc
        r0.DBICCalc(1) = value
        r0.DBIL(1) = 2
        db.AddRec(r0, db.V5CB1DBRec)
    End Sub

    ' Header at 3, item pairs at 4 and 6: the layout every collection file has.
    Private Shared Function MakeCollection(dir As String) As V5DB0
        Dim db = OpenCollection(dir)
        Dim h As New V5DB0.CollectHeaderDBRecord
        ' The header's arrays are sized before DBFilePutHdr writes it: five sort names, five group
        ' names and five sort numbers, 16 pars, 32 parameters and 32 totals.
        ReDim h.CollectSortNames(4), h.CollectGroupNames(4), h.CollectSortNums(4)
        ReDim h.CollectPars(15), h.CollectParameters(31), h.CollectTotals(31)
        h.CollectDesc = "Type set"
        db.DBFilePutHdr(h)
        ' The first item is type 1 worth 12.5 and the second is type 0 worth 40. Both have
        ' quantity 2.
        AddItem(db, "1909 Lincoln Cent", 12.5D, 1)
        AddItem(db, "1921 Morgan Dollar", 40D, 0)
        Return db
    End Function

    <Fact>
    Public Sub CollectionKeepsHeaderAndItems()
        Using f As New TestFolder
            MakeCollection(f.Dir)
            Assert.True(File.Exists(f.Path & "My Coins.cl8"))
            Dim db = OpenCollection(f.Dir)
            Assert.True(db.Status)
            ' Eight is the next free record after the header at 3 and the pairs at 4/5 and 6/7.
            Assert.Equal(8, db.DBInfo.DBNumRecords)
            db.DBFileGetHdr()
            Assert.Equal("Type set", Trim(db.CollectHeaderDBRec.CollectDesc))
            db.DBFileGet(4)
            Assert.Equal("1909 Lincoln Cent", Trim(db.V5CB0DBRec.DBIS32(3)))
            Assert.Equal(12.5D, db.V5CB0DBRec.DBICCalc(1))
            db.DBFileGet(6)
            Assert.Equal("1921 Morgan Dollar", Trim(db.V5CB0DBRec.DBIS32(3)))
            Assert.Equal(40D, db.V5CB0DBRec.DBICCalc(1))
        End Using
    End Sub

    <Fact>
    Public Sub UpdateTotalsSumsItemsButNotSubItems()
        Using f As New TestFolder
            Dim db = MakeCollection(f.Dir)
            db.ClearRecord()
            Dim sub0 = db.V5CB0DBRec
            sub0.DBICCalc(1) = 1000D
            ' The sub-item, worth 1000, is inserted under the item at record 4.
            db.InsertSubItem(4, sub0, db.V5CB1DBRec)
            ' Both indexes are 1, matching where AddItem puts the value and the quantity.
            db.ValueTotalIndex = 1
            db.QtyTotalIndex = 1
            db.UpdateTotals()
            db.DBFileGetHdr()
            ' 52.5 is 12.5 plus 40, so the sub-item's 1000 is left out of the value.
            Assert.Equal(52.5D, db.CollectHeaderDBRec.CollectValue)
            Assert.Equal(4, db.CollectHeaderDBRec.CollectItems)
            Assert.Equal(2.0, db.CollectHeaderDBRec.CollectTotals(0))
            ' Rewriting the totals keeps the other header fields, such as the description.
            Assert.Equal("Type set", Trim(db.CollectHeaderDBRec.CollectDesc))
        End Using
    End Sub

    <Fact>
    Public Sub DeletingHeadItemTakesItsSubItemsAndLowersCount()
        Using f As New TestFolder
            Dim db = MakeCollection(f.Dir)
            db.ClearRecord()
            ' The inserted sub-item raises the count from 8 to 10 before its head item is deleted.
            db.InsertSubItem(4, db.V5CB0DBRec, db.V5CB1DBRec)
            db.MarkRecordForDelete(4)
            db.DeleteMarkedRecords()
            Dim re = OpenCollection(f.Dir)
            ' Deleting the head item also removes its sub-item, so 10 less 4 records leaves 6, and
            ' the Morgan Dollar moves up to record 4.
            Assert.Equal(6, re.DBInfo.DBNumRecords)
            re.DBFileGet(4)
            Assert.Equal("1921 Morgan Dollar", Trim(re.V5CB0DBRec.DBIS32(3)))
        End Using
    End Sub

    ' Import clears the scratch pair for each new item; the pair last read may be a sub-item.
    <Fact>
    Public Sub ClearedRecordAfterReadingSubItemAddsPlainItem()
        Using f As New TestFolder
            Dim db = MakeCollection(f.Dir)
            db.ClearRecord()
            Dim s1 = db.V5CB1DBRec
            s1.DBIS1024(0) = "sub-item text"
            db.InsertSubItem(4, db.V5CB0DBRec, s1)
            ' The sub-item inserted under record 4 sits at 6, so the pair loaded here is that
            ' sub-item's.
            db.DBFileGet(6)
            db.ClearRecord()
            db.AddRec(db.V5CB0DBRec, db.V5CB1DBRec)
            ' The file already has ten records, so AddRec puts the new pair at 10.
            db.DBFileGet(10)
            Assert.Equal(0, db.V5CB0DBRec.DB0Type)
            ' Type 0 and an empty DBIS1024(0) show that nothing of the sub-item read last survived
            ' ClearRecord.
            Assert.Equal("", Trim(db.V5CB1DBRec.DBIS1024(0)))
        End Using
    End Sub

    <Fact>
    Public Sub UserPrefsKeepAddedUser()
        Using f As New TestFolder
            Dim prefs As New Defaults
            prefs.MainDir = f.Dir
            prefs.DB_DefaultDBInit()
            ' InitPrefs fills DefaultDBRec with the template values checked below: user "MyData",
            ' version "9.0.0" and DefAltVal(3) True.
            prefs.InitPrefs()
            Dim rec = prefs.DefaultDBRec
            ' The first AddRec writes the template at record 3. The second, after the rename,
            ' writes Alice at 4, so the reopened file counts 5.
            prefs.AddRec(rec)
            rec.DefUserName = "Alice"
            prefs.AddRec(rec)
            Dim again As New Defaults
            again.MainDir = f.Dir
            again.DB_DefaultDBInit()
            Assert.Equal(5, again.DBInfo.DBNumRecords)
            again.DBFileGet(4)
            Assert.True(again.Status)
            Assert.Equal("Alice", Trim(again.DefaultDBRec.DefUserName))
            Assert.Equal("9.0.0", Trim(again.DefaultDBRec.DefVersion))
            Assert.True(again.DefaultDBRec.DefAltVal(3))
            again.DBFileGet(3)
            Assert.Equal("MyData", Trim(again.DefaultDBRec.DefUserName))
        End Using
    End Sub

    Private Shared Function OpenGrades(dir As String) As ComboDB
        Dim c As New ComboDB
        c.MainDir = dir
        c.FileName = "Grade"
        c.FileExt = ".cb8"
        c.DB_ComboDBInit()
        Return c
    End Function

    <Fact>
    Public Sub ChoiceListStoresEachChoiceOnce()
        Using f As New TestFolder
            Dim c = OpenGrades(f.Dir)
            c.AddNewChoice("Grade", "MS-65")
            ' Adding the same choice twice must store it only once.
            c.AddNewChoice("Grade", "MS-65")
            c.AddNewChoice("Grade", "AU-50")
            Dim re = OpenGrades(f.Dir)
            Assert.Equal(4, re.DBInfo.DBNumRecords)
            re.DBFileGet(3)
            ' Two distinct choices give ComboNumFilled 1, which is the last filled index.
            Assert.Equal(1, re.ComboDBRec.ComboNumFilled)
            Assert.Equal("MS-65", Trim(re.ComboDBRec.ComboDesc(0)))
            Assert.Equal("AU-50", Trim(re.ComboDBRec.ComboDesc(1)))
        End Using
    End Sub

    ' A record holds choices 0 to 64; the next choice starts a new record with just itself.
    <Fact>
    Public Sub FullChoiceRecordOverflowsIntoNewOne()
        Using f As New TestFolder
            Dim c = OpenGrades(f.Dir)
            ' There are 67 choices, C0 to C66. The first 65 fill record 3 and C65 opens record 4,
            ' which brings the count to 5.
            For i = 0 To 66
                c.AddNewChoice("Grade", "C" & i)
            Next
            Dim re = OpenGrades(f.Dir)
            Assert.Equal(5, re.DBInfo.DBNumRecords)
            re.DBFileGet(4)
            Assert.Equal("C65", Trim(re.ComboDBRec.ComboDesc(0)))
            Assert.Equal("C66", Trim(re.ComboDBRec.ComboDesc(1)))
            ' A ComboNumFilled of 1 shows that record 4 holds two choices, C65 and C66.
            Assert.Equal(1, re.ComboDBRec.ComboNumFilled)
        End Using
    End Sub

    <Fact>
    Public Sub ValueLookupFindsGradeInYearFile()
        Using f As New TestFolder
            ' Type 1 in the bits above bit 22 is the "Half Cent" value file.
            Dim coin As Long = 1L * 4194304 + 5
            ' The value file is written under StdDB\United States Coin\values\2020, which the
            ' lookup below must reach from MainDir, CurrentCollectible "Coin" and ValueYear 2020.
            Directory.CreateDirectory(Path.Combine(f.Path, "StdDB", "United States Coin", "values", "2020"))
            Dim w As New ValueDB
            w.MainDir = f.Dir & "StdDB\United States Coin\values\2020\"
            w.FileName = "Half Cent"
            w.FileExt = ".vl8"
            w.DB_ValueDBInit()
            Dim r = w.ValueDBRec
            r.ValueID = coin
            r.ValueLatestQuarter = 1
            ' Grade 60 worth 120 and grade 65 worth 250 sit in the same row, and "MS-65" must
            ' match the second.
            r.ValueGrades(1, 1) = 60
            r.ValueVals(1, 1) = 120D
            r.ValueGrades(1, 2) = 65
            r.ValueVals(1, 2) = 250D
            w.AddRec(r)

            Dim v As New ValueDB
            v.CurrentCollectible = "Coin"
            v.MainDir = f.Dir
            v.ValueYear = 2020
            v.Mult100To500 = 0.8F
            v.DBGetValue(coin, "", "MS-65", "", "", "", "", False)
            Assert.Equal(250D, v.GradeResult)
            Assert.Equal("Coin World", v.ValueSourceFound)
            ' RealValue is GradeResult scaled by Mult100To500: 250 × 0.8 = 200.
            Assert.Equal(200D, v.RealValue)
            ' ValueLatestQuarter 1 in the 2020 file gives a source date of 01/01/2020.
            Assert.Equal("01/01/2020", v.SourceDate)
            ' The lookup must leave MainDir unchanged, even though it reads from a folder below
            ' it.
            Assert.Equal(f.Dir, v.MainDir)
        End Using
    End Sub

    ' A coin found only in the greysheet must not be priced from the price-guide record last scanned.
    <Fact>
    Public Sub GreysheetOnlyCoinIsNotPricedFromAnotherCoin()
        Using f As New TestFolder
            Dim coinA As Long = 1L * 4194304 + 5, coinB As Long = 1L * 4194304 + 6
            ' The same file name is written in both the 2020 and the Greysheet folders. Coin A has
            ' grade 65 worth 250 in the 2020 file, and coin B has no grades in the greysheet.
            For Each sub1 In {"2020", "Greysheet"}
                Directory.CreateDirectory(Path.Combine(f.Path, "StdDB", "United States Coin", "values", sub1))
                Dim w As New ValueDB
                w.MainDir = f.Dir & "StdDB\United States Coin\values\" & sub1 & "\"
                w.FileName = "Half Cent"
                w.FileExt = ".vl8"
                w.DB_ValueDBInit()
                Dim r = w.ValueDBRec
                r.ValueID = If(sub1 = "2020", coinA, coinB)
                r.ValueLatestQuarter = 1
                If sub1 = "2020" Then
                    r.ValueGrades(1, 1) = 65
                    r.ValueVals(1, 1) = 250D
                End If
                w.AddRec(r)
            Next

            Dim v As New ValueDB
            v.CurrentCollectible = "Coin"
            v.MainDir = f.Dir
            v.ValueYear = 2020
            v.GreysheetActive = True
            v.DBGetValue(coinB, "", "MS-65", "", "", "", "", False)
            ' Coin B must come out at 0, not at coin A's 250.
            Assert.Equal(0D, v.GradeResult)
        End Using
    End Sub

    <Fact>
    Public Sub SilentMessageAppendsCallerToErrorLog()
        Using f As New TestFolder
            Dim e As New ErrorMsg.ErrorMsg
            e.MainDir = f.Dir
            ' ClearErrorFile starts CAErrorLog.txt in MainDir with a "New Error Log" line.
            e.ClearErrorFile()
            e.ErrorCaller = "LoadGrid"
            e.DisplaySilentMsg(1, 0)
            ' The silent message appends the caller's name after "Function:", so the log holds
            ' exactly these two lines.
            Assert.Equal({"New Error Log", "Function:LoadGrid"}, File.ReadAllLines(f.Path & "CAErrorLog.txt"))
        End Using
    End Sub

    ''' <summary>A listing format and a label style keep a sort string of two fields.</summary>
    <Fact>
    Public Sub FormatRecordsKeepTheirSortString()
        Using f As New TestFolder
            ' The sort string holds a tab and the | and ! marks. It is compared without Trim, so
            ' it must come back exactly as stored.
            Dim sort As String = "|Date" & vbTab & "!Mint"
            Dim lst As New ListFormatDB With {.MainDir = f.Dir, .FileName = "Coin", .FileExt = ".rpt"}
            lst.DB_ListFmtDBInit()
            ' The count is read before adding, because the new record lands at that slot.
            Dim n As Integer = lst.DBInfo.DBNumRecords
            Dim r = lst.ListFmtDBRec
            r.RepName = "Sorted"
            r.RepSort = sort
            r.RepPrtHeader = "Coins"
            lst.AddRec(r)
            Assert.True(lst.Status)
            lst.DBFileGet(n)
            Assert.Equal(sort, lst.ListFmtDBRec.RepSort)
            Assert.Equal("Coins", Trim(lst.ListFmtDBRec.RepPrtHeader))
            ' The label style uses the same class and file name with .lbl, through its own Init,
            ' add and get methods.
            Dim lbl As New ListFormatDB With {.MainDir = f.Dir, .FileName = "Coin", .FileExt = ".lbl"}
            lbl.DB_LabelFmtDBInit()
            n = lbl.DBInfo.DBNumRecords
            Dim l = lbl.LabelFormatRec
            l.LSDesc = "Sorted"
            l.RepSort = sort
            l.LSVersion = "V8"
            lbl.AddRecLabel(l)
            Assert.True(lbl.Status)
            lbl.DBFileGetLabel(n)
            Assert.Equal(sort, lbl.LabelFormatRec.RepSort)
            Assert.Equal("V8", lbl.LabelFormatRec.LSVersion)
        End Using
    End Sub
End Class
