' Converts collectible database files from an older record layout, read through DBSupportOld, into
' a newer layout, written through DBSupportV8, and raises StatusMessageSub with a percentage as
' files are finished. ConvertCollect chooses the source folders and files by mode and points one
' shared reader and one shared writer at each file in turn. For each file it copies the header,
' then calls CopyData for each record slot and passes the refilled shared V8 records to AddRec.
' CopyData relies on ConvertCollect having already opened the reader and allocated the V8 arrays,
' and it overwrites the class-level record fields on every call. OldDirectory and NewDirectory
' must be set before ConvertCollect runs.
Imports Microsoft.VisualBasic.FileIO.FileSystem

Public Class CVCollect

    ''' <summary>
    ''' Shared reader for old-layout files. ConvertCollect points it at each source file by setting
    ''' MainDir, FileName and FileExt and then calling an init method. CopyData reads from whichever
    ''' file it was last pointed at.
    ''' </summary>
    Dim V7CollectDB As DBSupportOld.V5DB0 = New DBSupportOld.V5DB0
    ''' <summary>
    ''' Shared writer for new-layout files. It is pointed at each target file the same way as the
    ''' reader, using the same FileName under the new root with a different extension.
    ''' </summary>
    Dim V8CollectDB As DBSupportV8.V5DB0 = New DBSupportV8.V5DB0
    Dim V7CB0Record As DBSupportOld.V5DB0.V5CB0DBRecord
    ''' <summary>
    ''' Reused as the output buffer for every record of every file. Its arrays are allocated once
    ''' per ConvertCollect call, so any element CopyData does not set keeps its allocated default or
    ''' whatever an earlier record put there.
    ''' </summary>
    Dim V8CB0Record As DBSupportV8.V5DB0.V5CB0DBRecord
    Dim V7CB1Record As DBSupportOld.V5DB0.V5CB1DBRecord
    Dim V8CB1Record As DBSupportV8.V5DB0.V5CB1DBRecord
    Dim V7CollHdrRecord As DBSupportOld.V5DB0.CollectHeaderDBRecord
    ''' <summary>
    ''' Header output buffer, reused across files. Only the fields assigned in ConvertCollect change
    ''' from file to file. CollectPars, CollectTotals and CollectParameters are allocated, but this
    ''' class never fills them.
    ''' </summary>
    Dim V8CollHdrRecord As DBSupportV8.V5DB0.CollectHeaderDBRecord
    Dim errSM As New ErrorMsg.ErrorMsg

    ''' <summary>
    ''' Root of the old data. Paths are built by appending text such as "StdDB\" or "My
    ''' Collections\" directly to this value, so it must end with a path separator.
    ''' </summary>
    Dim MyOldDirectory As String
    Dim MyNewDirectory As String
    ''' <summary>
    ''' The part of MyNewDirectory up to and including a folder named CollectorAssistant, without a
    ''' trailing separator. CopyData uses it to rebase stored picture paths. It stays equal to
    ''' MyNewDirectory when no such folder is found.
    ''' </summary>
    Dim MyNewMainDirectory As String
    ''' <summary>
    ''' Width of the progress band between PercentStart and PercentStop, held at 1 or more.
    ''' MyCurrentPercent holds the last value reported through StatusMessageSub.
    ''' </summary>
    Dim MyCurrentPercentRange As Integer
    Dim MyCurrentPercent As Integer

    ''' <summary>
    ''' Source root. It is read only through the backing field, and it needs a trailing separator
    ''' for the path building in ConvertCollect.
    ''' </summary>
    Public Property OldDirectory() As String
        Get
            OldDirectory = MyOldDirectory
        End Get
        Set(ByVal value As String)
            MyOldDirectory = value
        End Set
    End Property
    ''' <summary>
    ''' Target root. It has the same trailing-separator rule as OldDirectory and is also scanned for
    ''' the CollectorAssistant folder name.
    ''' </summary>
    Public Property NewDirectory() As String
        Get
            NewDirectory = MyNewDirectory
        End Get
        Set(ByVal value As String)
            MyNewDirectory = value
        End Set
    End Property
    ''' <summary>
    ''' nMode "c" converts the standard databases under StdDB. "s" converts the single user
    ''' collection named by SelectedCollection. Any other value converts every user collection and
    ''' then the home inventory files. PercentStart and PercentStop bound the progress values passed
    ''' to StatusMessageSub.
    ''' </summary>
    Sub ConvertCollect(ByVal nMode As String, ByVal SelectedCollection As String, ByVal PercentStart As Integer, ByVal PercentStop As Integer)

        Dim J As Integer
        Dim X As Long, Z As Long, y As Long, w As Long
        Dim Prefix As String
        Dim CurrentFile As String
        ' Despite its name, Pictures holds the file list of whichever folder is being processed,
        ' and it is replaced for each folder.
        Dim Pictures As New ArrayList
        Dim Category As New ArrayList
        Dim Subcategories As New ArrayList
        Dim SubDir As String



        ' Allocating here gives the shared V8 records fixed sizes before CopyData indexes into
        ' them. New T(n) makes n+1 elements, so DBIL holds 16 entries and DBIS32 holds 36, which
        ' matches the highest indexes CopyData writes (15 and 35).
        V8CB0Record.DBIL = New Integer(15) {}
        V8CB0Record.DBIC = New Decimal(15) {}
        V8CB0Record.DBICCalc = New Decimal(15) {}
        V8CB0Record.DB0Date = New Date(15) {}
        V8CB0Record.DB0Bool = New Boolean(15) {}
        V8CB0Record.DBIS8 = New String(11) {}
        V8CB0Record.DBIS12 = New String(11) {}
        V8CB0Record.DBIS16 = New String(19) {}
        V8CB0Record.DBIS32 = New String(35) {}
        V8CB0Record.DBIS64 = New String(11) {}
        V8CB0Record.DBIS128 = New String(11) {}
        V8CB0Record.DBIS256 = New String(7) {}
        V8CB0Record.DBIS512 = New String(5) {}
        ' CopyData never writes DBICValHistory, DBICValDelta, DBICValFlag or DBIBullionPars, so
        ' every converted record passes them to AddRec as the freshly allocated defaults.
        V8CB0Record.DBICValHistory = New Decimal(15) {}
        V8CB0Record.DBICValDelta = New Decimal(15) {}
        V8CB0Record.DBICValFlag = New Boolean(15) {}
        V8CB0Record.DBIBullionPars = New String(1) {}

        ' Sizes match the CopyData loops. DBIS64Pic and the arrow arrays get 20 entries, and
        ' DBISAL and ISAS get 24. DBIEstate32, IEstateBool and IChildren get 32 entries, though
        ' CopyData fills only the first 4, 4 and 9 of them.
        V8CB1Record.DBIEstate32 = New String(31) {}
        V8CB1Record.DBIS64Pic = New String(19) {}
        V8CB1Record.DBISAL = New String(23) {}
        V8CB1Record.DBIS1024 = New String(2) {}
        V8CB1Record.ISAS = New Integer(23) {}
        V8CB1Record.IArrowX = New Single(19) {}
        V8CB1Record.IArrowY = New Single(19) {}
        V8CB1Record.IArrowP = New Integer(19) {}
        V8CB1Record.IArrowA = New Boolean(19) {}
        V8CB1Record.IEstateBool = New Boolean(31) {}
        V8CB1Record.IChildren = New Integer(31) {}
        ' Five sort names and five sort numbers, one entry for each index copied from the old
        ' header in every branch below.
        V8CollHdrRecord.CollectSortNames = New String(4) {}
        V8CollHdrRecord.CollectSortNums = New Integer(4) {}

        V8CollHdrRecord.CollectPars = New Double(15) {}
        V8CollHdrRecord.CollectTotals = New Double(31) {}
        V8CollHdrRecord.CollectParameters = New String(31) {}

        ' Any exception from here on ends the conversion and shows the conversion error message. No
        ' further event is raised, later files are skipped, and files already written stay in place.
        Try
            ' Example: PercentStart 10 and PercentStop 50 give a range of 40. A stop value at or
            ' below the start forces the range to 1, so the per-file formula still produces values
            ' from PercentStart upward.
            MyCurrentPercentRange = PercentStop - PercentStart
            If MyCurrentPercentRange < 1 Then MyCurrentPercentRange = 1
            MyCurrentPercent = PercentStart
            MyNewMainDirectory = MyNewDirectory
            ' Looks for the first 18-character run equal to "CollectorAssistant". For
            ' "C:\Data\CollectorAssistant\V8\" the match starts at J = 9, and Mid keeps the first
            ' 26 characters, giving "C:\Data\CollectorAssistant". Exit For makes the first
            ' occurrence win.
            If Len(MyNewDirectory) > 18 Then
                For J = 1 To Len(MyNewDirectory) - 18
                    If Mid(MyNewDirectory, J, 18) = "CollectorAssistant" Then
                        MyNewMainDirectory = Mid(MyNewDirectory, 1, J + 17)
                        Exit For
                    End If
                Next
            End If

            Select Case nMode
                Case "c"
                    ' GetDirectories returns the full paths of the folders directly under StdDB.
                    ' Adapter wraps that list as an ArrayList so it can be indexed with Count.
                    Category = ArrayList.Adapter(My.Computer.FileSystem.GetDirectories(MyOldDirectory + "StdDB\"))
                    For y = 0 To Category.Count - 1
                        ' Keeps only the last path segment. Each separator clears SubDir, so after
                        ' the loop it holds only the text after the final separator:
                        ' "C:\Old\StdDB\World Coin" gives "World Coin".
                        SubDir = ""
                        For J = 1 To Len(Category(y))
                            If Mid(Category(y), J, 1) <> IO.Path.DirectorySeparatorChar Then
                                SubDir = SubDir + Mid(Category(y), J, 1)
                            Else
                                SubDir = ""
                            End If
                        Next
                        ' Only the listed folder names are converted. There is no Case Else, so
                        ' any other category folder is skipped without a message.
                        Select Case SubDir
                            Case "United States Coin", "United States Currency"
                                'Is this a US Coin, Is this a US Currency
                                Pictures = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyOldDirectory + "StdDB\" + SubDir + "\"))

                                ' Every file in the category folder is treated as a database,
                                ' whatever its extension. Subfolders of these two categories are
                                ' not visited.
                                For X = 0 To Pictures.Count - 1
                                    CurrentFile = My.Computer.FileSystem.GetName(Pictures(X))
                                    ' Drops the last four characters, expected to be a dot and a
                                    ' three-letter extension, so "Cents.tyu" becomes "Cents". A
                                    ' file name shorter than four characters gives Mid a negative
                                    ' length, which throws and ends the whole run through the
                                    ' outer Catch.
                                    CurrentFile = Mid(CurrentFile, 1, Len(CurrentFile) - 4)
                                    ' Reader and writer share FileName but use different roots and
                                    ' extensions, so each output file mirrors its source folder
                                    ' under the new root.
                                    V7CollectDB.MainDir = MyOldDirectory + "StdDB\" + SubDir + "\"
                                    V8CollectDB.MainDir = MyNewDirectory + "StdDB\" + SubDir + "\"
                                    ' The target category folder is created when it is first
                                    ' needed. Later files in the same folder find it already
                                    ' there.
                                    If Not (My.Computer.FileSystem.DirectoryExists(MyNewDirectory + "StdDB\" + SubDir)) Then
                                        My.Computer.FileSystem.CreateDirectory(MyNewDirectory + "StdDB\" + SubDir)
                                    End If
                                    V7CollectDB.FileName = CurrentFile
                                    V7CollectDB.FileExt = ".tyu"
                                    V8CollectDB.FileName = CurrentFile
                                    V8CollectDB.FileExt = ".ty8"
                                    ' Both init calls come after MainDir, FileName and FileExt are
                                    ' set, and the header is read only after init.
                                    V7CollectDB.DB_V5CB0DBInit()
                                    V8CollectDB.DB_V5CB0DBInit()
                                    V7CollectDB.DBFileGetHdr()
                                    V7CollHdrRecord = V7CollectDB.CollectHeaderDBRec
                                    ' If CollectType is blank or exactly 32 characters long after
                                    ' trimming, the reader is reopened with DB_V5CB0DBInitAA and
                                    ' the header is read again. The second header is used as it
                                    ' is, even if it fails the same test.
                                    If Trim(V7CollHdrRecord.CollectType) = "" Or Len(Trim(V7CollHdrRecord.CollectType)) = 32 Then
                                        V7CollectDB.DB_V5CB0DBInitAA()
                                        V7CollectDB.DBFileGetHdr()
                                        V7CollHdrRecord = V7CollectDB.CollectHeaderDBRec

                                    End If

                                    ' In this branch CollectibleTypeName is filled from the old
                                    ' CollectType, while the world-category branch copies the old
                                    ' CollectibleTypeName.
                                    V8CollHdrRecord.CollectType = V7CollHdrRecord.CollectType
                                    V8CollHdrRecord.CollectibleTypeName = V7CollHdrRecord.CollectType
                                    V8CollHdrRecord.CollectSortNames(0) = V7CollHdrRecord.CollectSortNames(0)
                                    V8CollHdrRecord.CollectSortNames(1) = V7CollHdrRecord.CollectSortNames(1)
                                    V8CollHdrRecord.CollectSortNames(2) = V7CollHdrRecord.CollectSortNames(2)
                                    V8CollHdrRecord.CollectSortNames(3) = V7CollHdrRecord.CollectSortNames(3)
                                    V8CollHdrRecord.CollectSortNames(4) = V7CollHdrRecord.CollectSortNames(4)
                                    V8CollHdrRecord.CollectSortNums(0) = V7CollHdrRecord.CollectSortNums(0)
                                    V8CollHdrRecord.CollectSortNums(1) = V7CollHdrRecord.CollectSortNums(1)
                                    V8CollHdrRecord.CollectSortNums(2) = V7CollHdrRecord.CollectSortNums(2)
                                    V8CollHdrRecord.CollectSortNums(3) = V7CollHdrRecord.CollectSortNums(3)
                                    V8CollHdrRecord.CollectSortNums(4) = V7CollHdrRecord.CollectSortNums(4)
                                    ' CollectUpdated gets a fixed string literal rather than a
                                    ' value from the old header. Standard databases and home
                                    ' inventory use one literal, and user collections use another.
                                    V8CollHdrRecord.CollectUpdated = "07/01/2009"
                                    V8CollHdrRecord.CollectDesc = V7CollHdrRecord.CollectDesc
                                    V8CollHdrRecord.CollectDisplayFormat = V7CollHdrRecord.CollectDisplayFormat
                                    V8CollHdrRecord.CollectDisplayMode = V7CollHdrRecord.CollectDisplayMode
                                    ' The header is written before any record is added to the
                                    ' target file.
                                    V8CollectDB.DBFilePutHdr(V8CollHdrRecord)
                                    ' Slots start at 4 and advance by 2. With DBNumRecords 9,
                                    ' slots 4, 6 and 8 are copied. With 4 or fewer, the target
                                    ' gets a header and no records. Slots below 4 and odd slots
                                    ' are never passed to CopyData.
                                    For Z = 4 To V7CollectDB.DBInfo.DBNumRecords - 1 Step 2
                                        ' CopyData refills the shared V8 records from slot Z, and
                                        ' AddRec then receives them. If CopyData throws, AddRec is
                                        ' not reached for that slot.
                                        CopyData(Z)
                                        V8CollectDB.AddRec(V8CB0Record, V8CB1Record)
                                    Next Z
                                    ' X / Pictures.Count is floating division, and the result is
                                    ' rounded when stored in the Integer. With start 10, range 40
                                    ' and four files, X = 1 reports 20. Because X is zero-based,
                                    ' the first file reports 10 and the last reports 40, never
                                    ' PercentStop.
                                    MyCurrentPercent = PercentStart + X / Pictures.Count * MyCurrentPercentRange
                                    RaiseEvent StatusMessageSub(Me, "Copying Standard Databases: " + CurrentFile, MyCurrentPercent)

                                Next X
                            ' These categories get the same per-file steps as the US group. After
                            ' that, the files in each of their subfolders are converted too.
                            Case "World Coin", "Casino Chip", "Euro Coin", "Ancient Coin", "World Bullion", "World Currency"
                                'Is this a World Coin, Is this a Casino Chip, Is this a Euro Coin, Is this a Ancient Coin, Is this World Bullion, Is this World Currency

                                Pictures = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyOldDirectory + "StdDB\" + SubDir + "\"))

                                For X = 0 To Pictures.Count - 1
                                    CurrentFile = My.Computer.FileSystem.GetName(Pictures(X))
                                    CurrentFile = Mid(CurrentFile, 1, Len(CurrentFile) - 4)
                                    V7CollectDB.MainDir = MyOldDirectory + "StdDB\" + SubDir + "\"
                                    V8CollectDB.MainDir = MyNewDirectory + "StdDB\" + SubDir + "\"
                                    If Not (My.Computer.FileSystem.DirectoryExists(MyNewDirectory + "StdDB\" + SubDir)) Then
                                        My.Computer.FileSystem.CreateDirectory(MyNewDirectory + "StdDB\" + SubDir)
                                    End If
                                    V7CollectDB.FileName = CurrentFile
                                    V7CollectDB.FileExt = ".tyu"
                                    V8CollectDB.FileName = CurrentFile
                                    V8CollectDB.FileExt = ".ty8"
                                    V7CollectDB.DB_V5CB0DBInit()
                                    V8CollectDB.DB_V5CB0DBInit()
                                    V7CollectDB.DBFileGetHdr()
                                    V7CollHdrRecord = V7CollectDB.CollectHeaderDBRec
                                    If Trim(V7CollHdrRecord.CollectType) = "" Or Len(Trim(V7CollHdrRecord.CollectType)) = 32 Then
                                        V7CollectDB.DB_V5CB0DBInitAA()
                                        V7CollectDB.DBFileGetHdr()
                                        V7CollHdrRecord = V7CollectDB.CollectHeaderDBRec

                                    End If
                                    'Assign CollectHdr Info

                                    V8CollHdrRecord.CollectType = V7CollHdrRecord.CollectType
                                    ' Unlike the US branch, CollectibleTypeName here comes from
                                    ' the old CollectibleTypeName field.
                                    V8CollHdrRecord.CollectibleTypeName = V7CollHdrRecord.CollectibleTypeName
                                    V8CollHdrRecord.CollectSortNames(0) = V7CollHdrRecord.CollectSortNames(0)
                                    V8CollHdrRecord.CollectSortNames(1) = V7CollHdrRecord.CollectSortNames(1)
                                    V8CollHdrRecord.CollectSortNames(2) = V7CollHdrRecord.CollectSortNames(2)
                                    V8CollHdrRecord.CollectSortNames(3) = V7CollHdrRecord.CollectSortNames(3)
                                    V8CollHdrRecord.CollectSortNames(4) = V7CollHdrRecord.CollectSortNames(4)
                                    V8CollHdrRecord.CollectSortNums(0) = V7CollHdrRecord.CollectSortNums(0)
                                    V8CollHdrRecord.CollectSortNums(1) = V7CollHdrRecord.CollectSortNums(1)
                                    V8CollHdrRecord.CollectSortNums(2) = V7CollHdrRecord.CollectSortNums(2)
                                    V8CollHdrRecord.CollectSortNums(3) = V7CollHdrRecord.CollectSortNums(3)
                                    V8CollHdrRecord.CollectSortNums(4) = V7CollHdrRecord.CollectSortNums(4)
                                    V8CollHdrRecord.CollectUpdated = "07/01/2009"
                                    V8CollHdrRecord.CollectDesc = V7CollHdrRecord.CollectDesc
                                    V8CollHdrRecord.CollectDisplayFormat = V7CollHdrRecord.CollectDisplayFormat
                                    V8CollHdrRecord.CollectDisplayMode = V7CollHdrRecord.CollectDisplayMode
                                    V8CollectDB.DBFilePutHdr(V8CollHdrRecord)
                                    For Z = 4 To V7CollectDB.DBInfo.DBNumRecords - 1 Step 2
                                        CopyData(Z)
                                        V8CollectDB.AddRec(V8CB0Record, V8CB1Record)

                                    Next Z
                                    MyCurrentPercent = PercentStart + X / Pictures.Count * MyCurrentPercentRange
                                    RaiseEvent StatusMessageSub(Me, "Copying Standard Databases: " + CurrentFile, MyCurrentPercent)
                                Next X

                                'Get subcategories
                                Subcategories = ArrayList.Adapter(My.Computer.FileSystem.GetDirectories(MyOldDirectory + "StdDB\" + SubDir + "\"))
                                ' Each subfolder name is reduced to its last segment the same way
                                ' as SubDir. Folders named Values, Images or Images-Tools are
                                ' skipped, and every other subfolder is converted into a matching
                                ' subfolder under the new root.
                                For w = 0 To Subcategories.Count - 1
                                    Prefix = ""
                                    For J = 1 To Len(Subcategories(w))
                                        If Mid(Subcategories(w), J, 1) <> IO.Path.DirectorySeparatorChar Then
                                            Prefix = Prefix + Mid(Subcategories(w), J, 1)
                                        Else
                                            Prefix = ""
                                        End If
                                    Next
                                    If Prefix <> "Values" And Prefix <> "Images" And Prefix <> "Images-Tools" Then
                                        Pictures = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyOldDirectory + "StdDB\" + SubDir + "\" + Prefix + "\"))
                                        ' Files in subfolders raise no StatusMessageSub, so the
                                        ' reported progress stays at the value from the category's
                                        ' last top-level file.
                                        For X = 0 To Pictures.Count - 1
                                            CurrentFile = My.Computer.FileSystem.GetName(Pictures(X))
                                            CurrentFile = Mid(CurrentFile, 1, Len(CurrentFile) - 4)
                                            V7CollectDB.MainDir = MyOldDirectory + "StdDB\" + SubDir + "\" + Prefix + "\"
                                            V8CollectDB.MainDir = MyNewDirectory + "StdDB\" + SubDir + "\" + Prefix + "\"
                                            If Not (My.Computer.FileSystem.DirectoryExists(MyNewDirectory + "StdDB\" + SubDir + "\" + Prefix)) Then
                                                My.Computer.FileSystem.CreateDirectory(MyNewDirectory + "StdDB\" + SubDir + "\" + Prefix)
                                            End If
                                            V7CollectDB.FileName = CurrentFile
                                            V7CollectDB.FileExt = ".tyu"
                                            V8CollectDB.FileName = CurrentFile
                                            V8CollectDB.FileExt = ".ty8"
                                            ' Unlike the other branches, the reader here goes
                                            ' straight to DB_V5CB0DBInitAA without first trying
                                            ' DB_V5CB0DBInit and testing the header.
                                            V8CollectDB.DB_V5CB0DBInit()
                                            V7CollectDB.DB_V5CB0DBInitAA()
                                            V7CollectDB.DBFileGetHdr()
                                            V7CollHdrRecord = V7CollectDB.CollectHeaderDBRec

                                            V8CollHdrRecord.CollectType = V7CollHdrRecord.CollectType
                                            V8CollHdrRecord.CollectibleTypeName = V7CollHdrRecord.CollectibleTypeName
                                            V8CollHdrRecord.CollectSortNames(0) = V7CollHdrRecord.CollectSortNames(0)
                                            V8CollHdrRecord.CollectSortNames(1) = V7CollHdrRecord.CollectSortNames(1)
                                            V8CollHdrRecord.CollectSortNames(2) = V7CollHdrRecord.CollectSortNames(2)
                                            V8CollHdrRecord.CollectSortNames(3) = V7CollHdrRecord.CollectSortNames(3)
                                            V8CollHdrRecord.CollectSortNames(4) = V7CollHdrRecord.CollectSortNames(4)
                                            V8CollHdrRecord.CollectSortNums(0) = V7CollHdrRecord.CollectSortNums(0)
                                            V8CollHdrRecord.CollectSortNums(1) = V7CollHdrRecord.CollectSortNums(1)
                                            V8CollHdrRecord.CollectSortNums(2) = V7CollHdrRecord.CollectSortNums(2)
                                            V8CollHdrRecord.CollectSortNums(3) = V7CollHdrRecord.CollectSortNums(3)
                                            V8CollHdrRecord.CollectSortNums(4) = V7CollHdrRecord.CollectSortNums(4)
                                            V8CollHdrRecord.CollectUpdated = "07/01/2009"
                                            V8CollHdrRecord.CollectDesc = V7CollHdrRecord.CollectDesc
                                            V8CollHdrRecord.CollectDisplayFormat = V7CollHdrRecord.CollectDisplayFormat
                                            V8CollHdrRecord.CollectDisplayMode = V7CollHdrRecord.CollectDisplayMode
                                            V8CollectDB.DBFilePutHdr(V8CollHdrRecord)
                                            For Z = 4 To V7CollectDB.DBInfo.DBNumRecords - 1 Step 2
                                                CopyData(Z)
                                                V8CollectDB.AddRec(V8CB0Record, V8CB1Record)
                                            Next Z


                                        Next X

                                    End If
                                Next w
                        End Select


                    Next

                Case "s"
                    ' SelectedCollection must be a bare file name from "My Collections" with a
                    ' four-character extension. Only that one file is converted.
                    CurrentFile = SelectedCollection
                    CurrentFile = Mid(CurrentFile, 1, Len(CurrentFile) - 4)
                    V7CollectDB.MainDir = MyOldDirectory + "My Collections\"
                    V8CollectDB.MainDir = MyNewDirectory + "My Collections\"
                    ' Any existing .cl8 target is deleted before conversion. The StdDB branches do
                    ' not delete existing .ty8 files.
                    If My.Computer.FileSystem.FileExists(MyNewDirectory + "My Collections\" + CurrentFile + ".cl8") Then
                        My.Computer.FileSystem.DeleteFile(MyNewDirectory + "My Collections\" + CurrentFile + ".cl8")
                    End If
                    V7CollectDB.FileName = CurrentFile
                    V7CollectDB.FileExt = ".clu"
                    V8CollectDB.FileName = CurrentFile
                    V8CollectDB.FileExt = ".cl8"
                    V7CollectDB.DB_V5CB0DBInit()
                    V8CollectDB.DB_V5CB0DBInit()
                    V7CollectDB.DBFileGetHdr()
                    V7CollHdrRecord = V7CollectDB.CollectHeaderDBRec
                    If Trim(V7CollHdrRecord.CollectType) = "" Or Len(Trim(V7CollHdrRecord.CollectType)) = 32 Then
                        V7CollectDB.DB_V5CB0DBInitAA()
                        V7CollectDB.DBFileGetHdr()
                        V7CollHdrRecord = V7CollectDB.CollectHeaderDBRec

                    End If
                    V8CollHdrRecord.CollectType = V7CollHdrRecord.CollectType
                    V8CollHdrRecord.CollectibleTypeName = V7CollHdrRecord.CollectType
                    V8CollHdrRecord.CollectSortNames(0) = V7CollHdrRecord.CollectSortNames(0)
                    V8CollHdrRecord.CollectSortNames(1) = V7CollHdrRecord.CollectSortNames(1)
                    V8CollHdrRecord.CollectSortNames(2) = V7CollHdrRecord.CollectSortNames(2)
                    V8CollHdrRecord.CollectSortNames(3) = V7CollHdrRecord.CollectSortNames(3)
                    V8CollHdrRecord.CollectSortNames(4) = V7CollHdrRecord.CollectSortNames(4)
                    V8CollHdrRecord.CollectSortNums(0) = V7CollHdrRecord.CollectSortNums(0)
                    V8CollHdrRecord.CollectSortNums(1) = V7CollHdrRecord.CollectSortNums(1)
                    V8CollHdrRecord.CollectSortNums(2) = V7CollHdrRecord.CollectSortNums(2)
                    V8CollHdrRecord.CollectSortNums(3) = V7CollHdrRecord.CollectSortNums(3)
                    V8CollHdrRecord.CollectSortNums(4) = V7CollHdrRecord.CollectSortNums(4)
                    V8CollHdrRecord.CollectUpdated = "01/19/2010"
                    V8CollHdrRecord.CollectDesc = V7CollHdrRecord.CollectDesc
                    V8CollHdrRecord.CollectDisplayFormat = V7CollHdrRecord.CollectDisplayFormat
                    V8CollHdrRecord.CollectDisplayMode = V7CollHdrRecord.CollectDisplayMode
                    V8CollectDB.DBFilePutHdr(V8CollHdrRecord)
                    For Z = 4 To V7CollectDB.DBInfo.DBNumRecords - 1 Step 2
                        CopyData(Z)
                        V8CollectDB.AddRec(V8CB0Record, V8CB1Record)
                    Next Z
                    ' A single file gives a single report, sent with PercentStop after all its
                    ' records are copied.
                    RaiseEvent StatusMessageSub(Me, "Copying User Collection: " + CurrentFile, PercentStop)

                Case Else
                    'user collections
                    Pictures = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyOldDirectory + "My Collections\"))
                    ' Every file in the old "My Collections" folder is converted, whatever its
                    ' extension. This branch does not create the target folder itself.
                    For X = 0 To Pictures.Count - 1
                        CurrentFile = My.Computer.FileSystem.GetName(Pictures(X))
                        CurrentFile = Mid(CurrentFile, 1, Len(CurrentFile) - 4)
                        If My.Computer.FileSystem.FileExists(MyNewDirectory + "My Collections\" + CurrentFile + ".cl8") Then
                            My.Computer.FileSystem.DeleteFile(MyNewDirectory + "My Collections\" + CurrentFile + ".cl8")
                        End If
                        V7CollectDB.MainDir = MyOldDirectory + "My Collections\"
                        V8CollectDB.MainDir = MyNewDirectory + "My Collections\"
                        V7CollectDB.FileName = CurrentFile
                        V7CollectDB.FileExt = ".clu"
                        V8CollectDB.FileName = CurrentFile
                        V8CollectDB.FileExt = ".cl8"
                        V7CollectDB.DB_V5CB0DBInit()
                        V8CollectDB.DB_V5CB0DBInit()
                        V7CollectDB.DBFileGetHdr()
                        V7CollHdrRecord = V7CollectDB.CollectHeaderDBRec
                        If Trim(V7CollHdrRecord.CollectType) = "" Or Len(Trim(V7CollHdrRecord.CollectType)) = 32 Then
                            V7CollectDB.DB_V5CB0DBInitAA()
                            V7CollectDB.DBFileGetHdr()
                            V7CollHdrRecord = V7CollectDB.CollectHeaderDBRec

                        End If
                        V8CollHdrRecord.CollectType = V7CollHdrRecord.CollectType
                        V8CollHdrRecord.CollectibleTypeName = V7CollHdrRecord.CollectType
                        V8CollHdrRecord.CollectSortNames(0) = V7CollHdrRecord.CollectSortNames(0)
                        V8CollHdrRecord.CollectSortNames(1) = V7CollHdrRecord.CollectSortNames(1)
                        V8CollHdrRecord.CollectSortNames(2) = V7CollHdrRecord.CollectSortNames(2)
                        V8CollHdrRecord.CollectSortNames(3) = V7CollHdrRecord.CollectSortNames(3)
                        V8CollHdrRecord.CollectSortNames(4) = V7CollHdrRecord.CollectSortNames(4)
                        V8CollHdrRecord.CollectSortNums(0) = V7CollHdrRecord.CollectSortNums(0)
                        V8CollHdrRecord.CollectSortNums(1) = V7CollHdrRecord.CollectSortNums(1)
                        V8CollHdrRecord.CollectSortNums(2) = V7CollHdrRecord.CollectSortNums(2)
                        V8CollHdrRecord.CollectSortNums(3) = V7CollHdrRecord.CollectSortNums(3)
                        V8CollHdrRecord.CollectSortNums(4) = V7CollHdrRecord.CollectSortNums(4)
                        V8CollHdrRecord.CollectUpdated = "01/19/2010"
                        V8CollHdrRecord.CollectDesc = V7CollHdrRecord.CollectDesc
                        V8CollHdrRecord.CollectDisplayFormat = V7CollHdrRecord.CollectDisplayFormat
                        V8CollHdrRecord.CollectDisplayMode = V7CollHdrRecord.CollectDisplayMode
                        V8CollectDB.DBFilePutHdr(V8CollHdrRecord)
                        For Z = 4 To V7CollectDB.DBInfo.DBNumRecords - 1 Step 2
                            CopyData(Z)
                            V8CollectDB.AddRec(V8CB0Record, V8CB1Record)
                        Next Z
                        ' Same progress formula as the StdDB branches, with the same zero-based X.
                        MyCurrentPercent = PercentStart + X / Pictures.Count * MyCurrentPercentRange

                        RaiseEvent StatusMessageSub(Me, "Copying User Collection: " + CurrentFile, MyCurrentPercent)

                    Next X

                    'change user inventory to my home inventory
                    If My.Computer.FileSystem.DirectoryExists(MyOldDirectory + "My Home Inventory\") = True Then
                        ' Home inventory is converted only when the old folder exists. Progress
                        ' starts again from PercentStart, because the formula reuses the same
                        ' start and range as the user collections.
                        Pictures = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyOldDirectory + "My Home Inventory\"))
                        For X = 0 To Pictures.Count - 1
                            CurrentFile = My.Computer.FileSystem.GetName(Pictures(X))
                            CurrentFile = Mid(CurrentFile, 1, Len(CurrentFile) - 4)
                            If My.Computer.FileSystem.FileExists(MyNewDirectory + "My Home Inventory\" + CurrentFile + ".cl8") Then
                                My.Computer.FileSystem.DeleteFile(MyNewDirectory + "My Home Inventory\" + CurrentFile + ".cl8")
                            End If
                            V7CollectDB.MainDir = MyOldDirectory + "My Home Inventory\"
                            V8CollectDB.MainDir = MyNewDirectory + "My Home Inventory\"

                            V7CollectDB.FileName = CurrentFile
                            V7CollectDB.FileExt = ".clu"
                            V8CollectDB.FileName = CurrentFile
                            V8CollectDB.FileExt = ".cl8"
                            V7CollectDB.DB_V5CB0DBInit()
                            V8CollectDB.DB_V5CB0DBInit()
                            V7CollectDB.DBFileGetHdr()
                            V7CollHdrRecord = V7CollectDB.CollectHeaderDBRec
                            If Trim(V7CollHdrRecord.CollectType) = "" Or Len(Trim(V7CollHdrRecord.CollectType)) = 32 Then
                                V7CollectDB.DB_V5CB0DBInitAA()
                                V7CollectDB.DBFileGetHdr()
                                V7CollHdrRecord = V7CollectDB.CollectHeaderDBRec

                            End If
                            V8CollHdrRecord.CollectType = V7CollHdrRecord.CollectType
                            ' Copies the old CollectibleTypeName directly, while the
                            ' user-collection loop above fills it from CollectType.
                            V8CollHdrRecord.CollectibleTypeName = V7CollHdrRecord.CollectibleTypeName
                            V8CollHdrRecord.CollectSortNames(0) = V7CollHdrRecord.CollectSortNames(0)
                            V8CollHdrRecord.CollectSortNames(1) = V7CollHdrRecord.CollectSortNames(1)
                            V8CollHdrRecord.CollectSortNames(2) = V7CollHdrRecord.CollectSortNames(2)
                            V8CollHdrRecord.CollectSortNames(3) = V7CollHdrRecord.CollectSortNames(3)
                            V8CollHdrRecord.CollectSortNames(4) = V7CollHdrRecord.CollectSortNames(4)
                            V8CollHdrRecord.CollectSortNums(0) = V7CollHdrRecord.CollectSortNums(0)
                            V8CollHdrRecord.CollectSortNums(1) = V7CollHdrRecord.CollectSortNums(1)
                            V8CollHdrRecord.CollectSortNums(2) = V7CollHdrRecord.CollectSortNums(2)
                            V8CollHdrRecord.CollectSortNums(3) = V7CollHdrRecord.CollectSortNums(3)
                            V8CollHdrRecord.CollectSortNums(4) = V7CollHdrRecord.CollectSortNums(4)
                            V8CollHdrRecord.CollectUpdated = "07/01/2009"
                            V8CollHdrRecord.CollectDesc = V7CollHdrRecord.CollectDesc
                            V8CollHdrRecord.CollectDisplayFormat = V7CollHdrRecord.CollectDisplayFormat
                            V8CollHdrRecord.CollectDisplayMode = V7CollHdrRecord.CollectDisplayMode
                            V8CollectDB.DBFilePutHdr(V8CollHdrRecord)
                            For Z = 4 To V7CollectDB.DBInfo.DBNumRecords - 1 Step 2
                                CopyData(Z)
                                V8CollectDB.AddRec(V8CB0Record, V8CB1Record)

                            Next Z
                            MyCurrentPercent = PercentStart + X / Pictures.Count * MyCurrentPercentRange
                            RaiseEvent StatusMessageSub(Me, "Copying User Inventory: " + CurrentFile, MyCurrentPercent)

                        Next X
                    End If

            End Select

        Catch ex As Exception
            ' The exception object is not inspected, so every failure shows the same message,
            ' whichever file or step failed.
            errSM.DisplayMsg(15, 0)
        End Try


    End Sub
    ''' <summary>
    ''' Reads slot nRec from the reader's current file and rewrites V8CB0Record and V8CB1Record in
    ''' place. It returns nothing, and the caller takes the result from those shared fields. The
    ''' reader must already be initialised for the file.
    ''' </summary>
    Sub CopyData(ByVal nRec As Long)
        Dim K As Long
        Dim DBWk As String
        Dim J As Long

        ' An exception while reading or copying ends this record's copy early and is passed on to
        ' ConvertCollect, so the shared records are not passed to AddRec afterwards.
        Try

            ' DBFileGet loads the slot, and V5CB0DBRec and V5CB1DBRec then expose its two record
            ' halves.
            V7CollectDB.DBFileGet(nRec)
            V7CB0Record = V7CollectDB.V5CB0DBRec
            V7CB1Record = V7CollectDB.V5CB1DBRec
            V8CB0Record.DB0Continue = V7CB0Record.DB0Continue
            V8CB0Record.DB0Type = V7CB0Record.DB0Type

            'This section is specific to converting from V7 collectibles data to V8 collectibles data
            'In V7, the database file was 1280 for a 64-bit system
            'In V8, the database was upgraded to 2592 bytes for a 64-bit system
            'There is no good way to convert existing records to V8 record sizes.  Too much movement of data adds problems.
            'The acceptable solution was to clean out the databases found as DBISSXX.
            'This patch will remove DBIS32 values.  There is room in V7 DBIS32 to contain up to 140 characters.  In V8, the size is reduced.
            'The value is inserted into array #4 of V7 database storage buffer.  The V8 only has 36 slots for the array of 32 characters.
            'The remaining 4 slots are used by all remaining database buffers and they, in conjunction, contain a total of=
            '32x4(database buffers)+48x2(database buffers)+128x2(database buffers)=+16x5(database buffers)=+32x1(database buffer)=+8x2(database buffers)= 512+96+256+80+32+16
            For K = 20 To 35
                V8CB0Record.DBIS32(K) = ""
            Next
            ' DBIS64 and DBIS128 slots 4 to 11 and DBIS256 slots 6 and 7 are not refilled below,
            ' so they always leave empty. The DBIS32 slots 20 to 35 cleared above are all
            ' rewritten from DBIS32L later in the same call.
            For K = 4 To 11
                V8CB0Record.DBIS64(K) = ""
                V8CB0Record.DBIS128(K) = ""
            Next
            For K = 6 To 7
                V8CB0Record.DBIS256(K) = ""
            Next
            ' DBIS512 and DBIS1024 take nothing from the old record, so every converted record
            ' carries only empty strings in them.
            For K = 0 To 5
                V8CB0Record.DBIS512(K) = ""
            Next
            For K = 0 To 2
                V8CB1Record.DBIS1024(K) = ""
            Next

            ' One loop from 0 to 19 serves arrays of different lengths. Each guard (K < 16, K <
            ' 12, K < 6, K < 4) matches the V8 array size, so no index goes out of bounds. DBIS16
            ' and DBIS32 take all 20 positions.
            For K = 0 To 19
                If K < 16 Then
                    ' A value IsDate accepts is copied. A number strictly between 1900 and 4000 is
                    ' treated as a year and becomes the first of January of that year, and Format
                    ' rounds fractions, so 1985.6 gives 1986. Any other number or text gets
                    ' #12/30/1899#, the OLE Automation day zero.
                    If IsDate(V7CB0Record.DB0Date(K)) Then
                        V8CB0Record.DB0Date(K) = V7CB0Record.DB0Date(K)
                    ElseIf IsNumeric(V7CB0Record.DB0Date(K)) Then
                        If Val(V7CB0Record.DB0Date(K)) > 1900 And Val(V7CB0Record.DB0Date(K)) < 4000 Then
                            DBWk = "01/01/" + Format(Val(V7CB0Record.DB0Date(K)), "0000")
                            ' If the built string fails IsDate, the element is left unchanged and
                            ' keeps the value from the previous record of this run, or the default
                            ' for the first record.
                            If IsDate(DBWk) Then
                                V8CB0Record.DB0Date(K) = DBWk
                            End If
                        Else
                            V8CB0Record.DB0Date(K) = #12/30/1899#
                        End If
                    Else
                        V8CB0Record.DB0Date(K) = #12/30/1899#
                    End If
                    V8CB0Record.DB0Bool(K) = V7CB0Record.DB0Bool(K)
                    ' Index 3 takes the old index 4, and index 4 becomes 0, so the old DBIL(3) is
                    ' dropped. Every other index copies straight across.
                    If K = 4 Then
                        V8CB0Record.DBIL(K) = 0
                    ElseIf K = 3 Then
                        V8CB0Record.DBIL(K) = V7CB0Record.DBIL(4)
                    Else
                        V8CB0Record.DBIL(K) = V7CB0Record.DBIL(K)
                    End If
                    ' FromOACurrency reads a 64-bit integer as a currency amount scaled by 10,000,
                    ' so a raw 12345 becomes 1.2345.
                    V8CB0Record.DBIC(K) = Decimal.FromOACurrency(V7CB0Record.DBIC(K))
                    V8CB0Record.DBICCalc(K) = Decimal.FromOACurrency(V7CB0Record.DBICCalc(K))
                End If
                If K < 12 Then
                    ' Strings are stored trimmed of leading and trailing spaces here, while the
                    ' CB1 strings further down are copied as read.
                    V8CB0Record.DBIS8(K) = Trim(V7CB0Record.DBIS8(K))
                    V8CB0Record.DBIS12(K) = Trim(V7CB0Record.DBIS12(K))
                End If
                If K < 6 Then
                    V8CB0Record.DBIS256(K) = Trim(V7CB0Record.DBIS256(K))
                End If
                If K < 4 Then
                    V8CB0Record.DBIS64(K) = Trim(V7CB0Record.DBIS64(K))
                    V8CB0Record.DBIS128(K) = Trim(V7CB0Record.DBIS128(K))
                End If
                V8CB0Record.DBIS16(K) = Trim(V7CB0Record.DBIS16(K))
                V8CB0Record.DBIS32(K) = Trim(V7CB0Record.DBIS32(K))
                If K < 4 Then
                    For J = 0 To 3
                        ' Packs the old 4-by-4 DBIS32L table into DBIS32 slots 20 to 35, row by
                        ' row. K = 2, J = 1 lands in 29, and K = 3, J = 3 lands in 35, the last
                        ' slot.
                        Dim Index As Integer = K * 4 + J + 20
                        V8CB0Record.DBIS32(Index) = Trim(V7CB0Record.DBIS32L(K, J))
                    Next
                End If


            Next K
            V8CB1Record.DB1Continue = V7CB1Record.DB1Continue
            V8CB1Record.DB1Type = V7CB1Record.DB1Type
            V8CB1Record.DBISNote = V7CB1Record.DBISNote
            V8CB1Record.DBISNotePlus = V7CB1Record.DBISNotePlus
            ' One loop from 0 to 31 with guards sized to each V8 CB1 array, as in the CB0 loop
            ' above.
            For K = 0 To 31
                If K < 20 Then
                    V8CB1Record.DBIS64Pic(K) = V7CB1Record.DBIS64Pic(K)
                    ' A picture path is rebased onto MyNewMainDirectory when its trimmed text has
                    ' "CollectAsst" at position 4 or at position 18. "C:\CollectAsst\Images\a.jpg"
                    ' keeps "\Images\a.jpg" from position 15, which gives
                    ' "C:\Data\CollectorAssistant\Images\a.jpg". Mid keeps at most 80 characters
                    ' of that remainder.
                    If Len(Trim(V8CB1Record.DBIS64Pic(K))) > 14 Then
                        If Mid(Trim(V8CB1Record.DBIS64Pic(K)), 4, 11) = "CollectAsst" Then
                            V8CB1Record.DBIS64Pic(K) = MyNewMainDirectory + Mid(Trim(V8CB1Record.DBIS64Pic(K)), 15, 80)
                        ElseIf Len(Trim(V8CB1Record.DBIS64Pic(K))) > 28 AndAlso Mid(Trim(V8CB1Record.DBIS64Pic(K)), 18, 11) = "CollectAsst" Then
                            V8CB1Record.DBIS64Pic(K) = MyNewMainDirectory + Mid(Trim(V8CB1Record.DBIS64Pic(K)), 29, 80)
                        End If
                    End If


                End If
                ' DBISAL and ISAS copy 24 entries, and the four arrow arrays copy the first 20 at
                ' matching indexes.
                If K < 24 Then
                    V8CB1Record.DBISAL(K) = V7CB1Record.DBISAL(K)
                    V8CB1Record.ISAS(K) = V7CB1Record.ISAS(K)
                    If K < 20 Then
                        V8CB1Record.IArrowX(K) = V7CB1Record.IArrowX(K)
                        V8CB1Record.IArrowY(K) = V7CB1Record.IArrowY(K)
                        V8CB1Record.IArrowP(K) = V7CB1Record.IArrowP(K)
                        V8CB1Record.IArrowA(K) = V7CB1Record.IArrowA(K)
                    End If
                End If
                ' Only the first four estate entries and the first nine children are copied. The
                ' rest keep the defaults from allocation, since nothing else in this class writes
                ' them.
                If K < 4 Then
                    V8CB1Record.DBIEstate32(K) = V7CB1Record.DBIEstate32(K)
                    V8CB1Record.IEstateBool(K) = V7CB1Record.IEstateBool(K)
                End If
                If K < 9 Then
                    V8CB1Record.IChildren(K) = V7CB1Record.IChildren(K)
                End If

            Next K

        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Raised synchronously, so handlers run before conversion goes on. PercentComplete is
    ''' MyCurrentPercent for multi-file modes and PercentStop for the single-collection mode, and
    ''' StatusString names the file just converted.
    ''' </summary>
    Public Event StatusMessageSub(sender As Object, StatusString As String, PercentComplete As Integer)

End Class
