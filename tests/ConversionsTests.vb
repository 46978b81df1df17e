Imports System.IO
Imports Xunit

''' <summary>
''' Conversion of the earlier version's data, driven through ConvertManage as the start program
''' drives it in its selective "M" modes, which take OldDirectory.
''' </summary>
Public Class ConversionsTests
    ''' <summary>Writes records into a file made by one of the old classes' Init (header in record 1).</summary>
    Private Shared Sub PutRecords(db As Database.Database, ParamArray recs() As ValueType)
        ' Opens the file for random access with records of RealRecLength bytes, the record size
        ' the database object reports, in shared mode.
        Dim fn As Integer = FreeFile()
        FileOpen(fn, db.MainDir & db.FileName & db.FileExt, OpenMode.Random, OpenAccess.Default, OpenShare.Shared, db.RealRecLength)
        For n = 0 To recs.Length - 1
            ' Each record goes at slot DBNumRecords + n, so the count is treated as the number of
            ' the next free record. With DBNumRecords 3 and five records, they fill records 3 to
            ' 7. A Nothing entry writes nothing but still uses up its slot.
            If recs(n) IsNot Nothing Then FilePut(fn, recs(n), db.DBInfo.DBNumRecords + n)
        Next
        ' The count grows by every entry, Nothing included, so the example above ends at 8.
        db.DBInfo.DBNumRecords += recs.Length
        ' The header is rewritten in record 1 only after the records are written, so the count
        ' stored in the file covers them.
        FilePut(fn, db.DBInfo, 1)
        FileClose(fn)
    End Sub

    ''' <summary>Runs a conversion step, closing and counting the message boxes it shows.</summary>
    Private Shared Function Messages(run As Action) As Integer
        ' The closer is disposed when the Using block ends, after its texts have been counted, so
        ' each call counts only the boxes raised by its own run.
        Using m As New UpdatesTests.MessageCloser
            run()
            Return m.Texts.Count
        End Using
    End Function

    ''' <summary>The old preferences Default.mst: the template record 3 left empty, one record a user from record 4.</summary>
    Private Shared Sub OldPrefs(oldDir As String, ParamArray users() As DBSupport.DBSupport.Defaults.DefaultRecordV7)
        ' The old preferences file goes straight into oldDir, not into a subfolder.
        Dim old As New DBSupport.DBSupport.Defaults With {.MainDir = oldDir, .FileName = "Default", .FileExt = ".mst"}
        old.DB_DefaultDBInit()
        ' A leading Nothing takes the first free slot and leaves it empty, so each user record
        ' lands one slot later, in the order given.
        PutRecords(old, New ValueType() {Nothing}.Concat(users.Cast(Of ValueType)).ToArray)
    End Sub

    <Fact>
    Public Sub OldCollectionConvertsToCl8()
        Using tf As New TestFolder
            ' Paths handed to the database and conversion classes come from tf.Dir and end in a
            ' backslash, while System.IO calls use tf.Path with forward slashes.
            Dim oldDir = tf.Dir & "old\", newDir = tf.Dir & "new\"
            Directory.CreateDirectory(tf.Path & "old/Bob/My Collections")
            Directory.CreateDirectory(tf.Path & "old/Combos")
            ' Only the user's group folder in the new tree is made here, and the test expects the
            ' .cl8 file inside it.
            Directory.CreateDirectory(tf.Path & "new/Bob/My Collections")

            ' The old collection is a .clu file in the user's My Collections group folder, written
            ' through the old-format class.
            Dim old As New DBSupportOld.V5DB0 With {.MainDir = oldDir & "Bob\My Collections\", .FileName = "Coins", .FileExt = ".clu"}
            old.DB_V5CB0DBInit()
            Dim hdr As New DBSupportOld.V5DB0.CollectHeaderDBRecord
            hdr.CollectType = "Coin"
            hdr.CollectDesc = "My coins"
            ' The header arrays are allocated before FilePut writes the structure: five sort names
            ' and five sort numbers.
            hdr.CollectSortNames = New String(4) {}
            hdr.CollectSortNums = New Integer(4) {}
            Dim items As New List(Of ValueType) From {hdr}
            ' The two items cover a full date and a bare year, with values stored as whole Longs.
            ' The asserts below show how each one converts.
            For Each it In {Tuple.Create("Lincoln cent", "03/15/2001", 125000L), Tuple.Create("Buffalo nickel", "1937", 4500000L)}
                Dim r0 As New DBSupportOld.V5DB0.V5CB0DBRecord
                ' Every array field of both records is allocated with the sizes used here, for
                ' instance 16 dates and 20 DBIS32 strings, so FilePut has each field to write.
                r0.DB0Date = New String(15) {} : r0.DB0Bool = New Boolean(15) {} : r0.DBIL = New Integer(15) {}
                r0.DBIC = New Long(15) {} : r0.DBICCalc = New Long(15) {}
                r0.DBIS8 = New String(11) {} : r0.DBIS12 = New String(11) {} : r0.DBIS16 = New String(19) {}
                r0.DBIS32 = New String(19) {} : r0.DBIS32L = New String(3, 3) {}
                r0.DBIS64 = New String(3) {} : r0.DBIS128 = New String(3) {} : r0.DBIS256 = New String(5) {}
                r0.DB0Type = 1
                r0.DBIS32(0) = it.Item1
                r0.DB0Date(0) = it.Item2
                r0.DBIC(0) = it.Item3
                ' The note in the two-dimensional DBIS32L is expected at DBIS32(21) after
                ' conversion.
                r0.DBIS32L(0, 1) = "note " & it.Item1
                Dim r1 As New DBSupportOld.V5DB0.V5CB1DBRecord
                r1.DBIS64Pic = New String(19) {} : r1.DBISAL = New String(23) {} : r1.ISAS = New Integer(23) {}
                r1.IArrowX = New Single(19) {} : r1.IArrowY = New Single(19) {} : r1.IArrowP = New Integer(19) {}
                r1.IArrowA = New Boolean(19) {} : r1.DBIEstate32 = New String(3) {} : r1.IEstateBool = New Boolean(3) {}
                r1.IChildren = New Integer(8) {}
                r1.DBISNote = "kept in the album"
                items.Add(r0)
                items.Add(r1)
            Next
            ' The header goes to record 3, the pairs to 4/5 and 6/7.
            old.DBInfo.DBNumRecords = 3
            PutRecords(old, items.ToArray)

            Dim cm As New Conversions.ConvertManage
            cm.OldDirectory = oldDir
            cm.NewDirectory = newDir
            ' The mode is the selective prefix followed by a two-letter step code. This step works
            ' on the one collection named by SelectedCollection.
            cm.ConvertMode = "Mselect" & "SC"
            cm.SelectedCollection = "Coins.clu"
            ' GblOldDataDirectory is the full path of the old file and GblDataDirectory is the
            ' user's new folder. The asserted output location shows that the My Collections group
            ' is kept from the old path.
            cm.GblOldDataDirectory = oldDir & "Bob\My Collections\Coins.clu"
            cm.GblDataDirectory = newDir & "Bob\"
            cm.ConvertAll()

            Dim cl8 As New DBSupportV8.V5DB0 With {.MainDir = newDir & "Bob\My Collections\", .FileName = "Coins", .FileExt = ".cl8"}
            Assert.True(File.Exists(tf.Path & "new/Bob/My Collections/Coins.cl8"))
            cl8.DB_V5CB0DBInit()
            ' Eight records means the layout carries over unchanged: the header in 3, the item
            ' pairs in 4/5 and 6/7, and 8 as the next free slot.
            Assert.Equal(8, cl8.DBInfo.DBNumRecords)
            cl8.DBFileGetHdr()
            Assert.Equal("My coins", Trim(cl8.CollectHeaderDBRec.CollectDesc))
            ' One read of record 4 loads the whole pair, which is why the note from the pair's
            ' second record is checked after it.
            cl8.DBFileGet(4)
            Assert.Equal("Lincoln cent", Trim(cl8.V5CB0DBRec.DBIS32(0)))
            Assert.Equal(New Date(2001, 3, 15), cl8.V5CB0DBRec.DB0Date(0))
            ' Old values are scaled down by ten thousand: 125000 becomes 12.5 and 4500000 becomes
            ' 450.
            Assert.Equal(12.5D, cl8.V5CB0DBRec.DBIC(0))
            Assert.Equal("note Lincoln cent", Trim(cl8.V5CB0DBRec.DBIS32(21)))
            Assert.Equal("kept in the album", Trim(cl8.V5CB1DBRec.DBISNote))
            cl8.DBFileGet(6)
            Assert.Equal("Buffalo nickel", Trim(cl8.V5CB0DBRec.DBIS32(0)))
            ' A bare year converts to the first of January of that year, here 1937.
            Assert.Equal(New Date(1937, 1, 1), cl8.V5CB0DBRec.DB0Date(0))
            Assert.Equal(450D, cl8.V5CB0DBRec.DBIC(0))
        End Using
    End Sub

    <Fact>
    Public Sub OldChoiceListConvertsToCb8()
        Using tf As New TestFolder
            Dim oldDir = tf.Dir & "old\", newDir = tf.Dir & "new\"
            ' The choice list is read from the old Combos folder and expected in the new one under
            ' the same file name with .cb8.
            Directory.CreateDirectory(tf.Path & "old/Combos")
            Directory.CreateDirectory(tf.Path & "new/Combos")
            Dim old As New DBSupportOld.ComboDB With {.MainDir = oldDir & "Combos\", .FileName = "Colors", .FileExt = ".cb5"}
            old.DB_ComboDBInit()
            Dim recs As New List(Of ValueType)
            For Each c In {"Red", "Green", "Blue"}
                ' recs.Count is read before Add, so the values come out as 1, 2 and 3 for Red,
                ' Green and Blue.
                recs.Add(New DBSupportOld.ComboDB.ComboDBRecord With {.Desc = c, .ComboValue = recs.Count + 1})
            Next
            PutRecords(old, recs.ToArray)

            Dim cm As New Conversions.ConvertManage
            cm.OldDirectory = oldDir
            cm.NewDirectory = newDir
            cm.ConvertMode = "Mselect" & "CL"
            cm.ConvertAll()

            Dim cb8 As New DBSupportV8.ComboDB With {.MainDir = newDir & "Combos\", .FileName = "Colors", .FileExt = ".cb8"}
            cb8.DB_ComboDBInit()
            ' The three old records, one choice each, are packed into a single new record at 3,
            ' which leaves the count at 4.
            Assert.Equal(4, cb8.DBInfo.DBNumRecords)
            cb8.DBFileGet(3)
            ' ComboNumFilled holds the last filled index, not the number of choices, so three
            ' choices give 2.
            Assert.Equal(2, cb8.ComboDBRec.ComboNumFilled)
            Assert.Equal({"Red", "Green", "Blue"}, cb8.ComboDBRec.ComboDesc.Take(3).Select(Function(s) Trim(s)).ToArray)
            ' Blue's value 3 stays at the same index as its description.
            Assert.Equal(3L, cb8.ComboDBRec.ComboValue(2))
        End Using
    End Sub

    <Fact>
    Public Sub OldPicturesCopyIntoTheNewPictureFolder()
        Using tf As New TestFolder
            Directory.CreateDirectory(tf.Path & "old/RenamePics")
            ' Two files with the same number, the second ending in "a", become front and back
            ' pictures: 1234.jpg turns into 1234.a01 and 1234a.jpg into 1234.b01.
            File.WriteAllText(tf.Path & "old/RenamePics/1234.jpg", "front")
            File.WriteAllText(tf.Path & "old/RenamePics/1234a.jpg", "back")
            Dim cm As New Conversions.ConvertManage
            cm.OldDirectory = tf.Dir & "old\"
            ' The new folder is not created beforehand, so the step has to make both it and
            ' NewPicDir.
            cm.NewDirectory = tf.Dir & "new\"
            cm.ConvertMode = "Mselect" & "PE"
            cm.ConvertAll()
            Assert.Equal("front", File.ReadAllText(tf.Path & "new/NewPicDir/1234.a01"))
            Assert.Equal("back", File.ReadAllText(tf.Path & "new/NewPicDir/1234.b01"))
        End Using
    End Sub

    <Fact>
    Public Sub OldUserPreferencesKeepTheirFlagsAndFolders()
        Using tf As New TestFolder
            Dim oldDir = tf.Dir & "old\", newDir = tf.Dir & "new\"
            ' Bob has an old user folder with a Notes file. That folder is what separates this
            ' case from the failing case for Ann below.
            Directory.CreateDirectory(tf.Path & "old/Bob/Notes")
            Directory.CreateDirectory(tf.Path & "old/Bob/My Collections")
            Directory.CreateDirectory(tf.Path & "new")
            File.WriteAllText(tf.Path & "old/Bob/Notes/wants.txt", "1909-S VDB")
            ' DefAltVal holds the old integer flags, where -1 is the Visual Basic value of True
            ' and 0 is False.
            OldPrefs(oldDir, New DBSupport.DBSupport.Defaults.DefaultRecordV7 With {.DefUserName = "Bob", .DefAltVal = {0, -1, 0, -1}})

            Dim cm As New Conversions.ConvertManage
            cm.OldDirectory = oldDir
            cm.NewDirectory = newDir
            ' ConvertPrefs runs with no mode set. It reads Default.mst from OldDirectory and
            ' writes the new preferences into NewDirectory.
            cm.ConvertPrefs()

            Dim prefs As New DBSupportV8.Defaults With {.MainDir = newDir}
            prefs.DB_DefaultDBInit()
            ' The user stays at record 4, behind the template in 3.
            prefs.DBFileGet(4)
            Assert.Equal("Bob", Trim(prefs.DefaultDBRec.DefUserName))
            ' The integers {0, -1, 0, -1} convert to {False, True, False, True}.
            Assert.Equal({False, True, False, True}, prefs.DefaultDBRec.DefAltVal)
            ' Only "new" existed beforehand, so the conversion itself makes the user folder and
            ' copies Notes into it.
            Assert.Equal("1909-S VDB", File.ReadAllText(tf.Path & "new/Bob/Notes/wants.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub FailedConversionStepsShowTheConversionMessage()
        Using tf As New TestFolder
            Dim oldDir = tf.Dir & "old\", newDir = tf.Dir & "new\"
            Directory.CreateDirectory(tf.Path & "old/Video")
            Directory.CreateDirectory(tf.Path & "new")
            File.WriteAllText(tf.Path & "old/Video/Standard.rpt", "")
            ' One ConvertManage object is reused for every case. Each case only changes the mode
            ' or calls another entry point, and each must end with exactly one message box.
            Dim cm As New Conversions.ConvertManage
            cm.OldDirectory = oldDir
            cm.NewDirectory = newDir
            ' No new Video folder to copy the report into.
            cm.ConvertMode = "Mselect" & "RF"
            Assert.Equal(1, Messages(AddressOf cm.ConvertAll))
            ' One collection named without its user and group folders.
            cm.ConvertMode = "Mselect" & "SC"
            cm.SelectedCollection = "Coins.clu"
            cm.GblOldDataDirectory = "Coins.clu"
            cm.GblDataDirectory = newDir & "Bob\"
            Assert.Equal(1, Messages(AddressOf cm.ConvertAll))
            ' No RenamePics folder in the old folder.
            cm.ConvertMode = "Mselect" & "PE"
            Assert.Equal(1, Messages(AddressOf cm.ConvertAll))
            ' The old user Ann has no folder.
            OldPrefs(oldDir, New DBSupport.DBSupport.Defaults.DefaultRecordV7 With {.DefUserName = "Ann", .DefAltVal = New Integer(3) {}})
            ' OldPrefs needs oldDir to exist, which the Video folder made above ensures.
            Assert.Equal(1, Messages(AddressOf cm.ConvertPrefs))
            ' No old Combos folder.
            Assert.Equal(1, Messages(AddressOf cm.CreateFolderStructures))
        End Using
    End Sub

    <Fact>
    Public Sub ConvertingChoiceListsAgainBacksUpTheLinkedLists()
        Using tf As New TestFolder
            Dim oldDir = tf.Dir & "old\", newDir = tf.Dir & "new\"
            ' Only the old France folder is made here, and the new Combos folder comes from the
            ' line below.
            Directory.CreateDirectory(tf.Path & "old/Combos/France")
            ' The new France folder is made by the conversion, whichever of its lists comes first.
            Directory.CreateDirectory(tf.Path & "new/Combos")
            ' LocationsLink is written as LinkContainers, a country's CountriesLink as LinkDenominations.
            Dim lists = {New String() {"Combos\", "LocationsLink", "LinkContainers"}, New String() {"Combos\France\", "CountriesLink", "LinkDenominations"}}
            For Each l In lists
                ' Each list gets the same two choices under the parent "Safe", written with the
                ' old class into its own folder.
                Dim old As New DBSupportOld.ComboDB With {.MainDir = oldDir & l(0), .FileName = l(1), .FileExt = ".cb5"}
                old.DB_ComboDBInit()
                PutRecords(old, New DBSupportOld.ComboDB.ComboDBRecord With {.ParentComboDesc = "Safe", .Desc = "Box 1"},
                           New DBSupportOld.ComboDB.ComboDBRecord With {.ParentComboDesc = "Safe", .Desc = "Box 2"})
            Next
            ' Converting twice is the point of the test: the second run finds the .cb8 files left
            ' by the first.
            For run = 1 To 2
                Dim cm As New Conversions.ConvertManage
                cm.OldDirectory = oldDir
                cm.NewDirectory = newDir
                cm.ConvertMode = "Mselect" & "CL"
                cm.ConvertAll()
            Next
            For Each l In lists
                ' A .cb_ copy of each renamed list must exist after the second run. newDir is in
                ' backslash form, so it is turned into slashes before File.Exists.
                Assert.True(File.Exists((newDir & l(0) & l(2) & ".cb_").Replace("\", "/")))
                Dim cb8 As New DBSupportV8.ComboDB With {.MainDir = newDir & l(0), .FileName = l(2), .FileExt = ".cb8"}
                cb8.DB_ComboDBInit()
                ' A count of 4 and the two choices at the front of record 3 show that the lists
                ' still sit in a single record after the second run.
                Assert.Equal(4, cb8.DBInfo.DBNumRecords)
                cb8.DBFileGet(3)
                Assert.Equal({"Box 1", "Box 2"}, cb8.ComboDBRec.ComboDesc.Take(2).Select(Function(s) Trim(s)).ToArray)
            Next
        End Using
    End Sub
End Class
