' Migrates an older installation's data into a new directory layout. ConvertMode chooses the work,
' the directory properties say where it goes, and ConvertAll carries it out. A mode beginning with
' "A" finds the old install on its own, rebuilds the folder tree, copies files from Video,
' converts choice lists and preferences, then converts each user's collections, raising
' StatusMessage with a rising percentage. A mode beginning with "M" runs only the tasks whose
' codes the ConvertMode setter parsed. Each method that does work catches its own exceptions,
' shows error message 15 and skips the rest of its own work.
Imports System.Collections
Imports System.IO
Imports DBSupportV8.DBSupport
Imports DBSupport.DBSupport
Imports VB = Microsoft.VisualBasic

Public Class ConvertManage
    ''' <summary>
    ''' ConversionClass handles choice lists through ConvertCombos and ConversionClassData handles
    ''' collections through ConvertCollect; both get their directories set just before each call, so
    ''' values left from an earlier call never carry over.
    ''' </summary>
    Dim ConversionClass As New CVCombo
    Dim ConversionClassData As New CVCollect
    Dim ConversionValues As New CVValue
    Dim ConversionValuesC As New CVValueC

    ''' <summary>
    ''' ConversionPrefs reads the old Default.mst store into OldPrefsRec, while NewPrefDB is the
    ''' store that ConvertPrefs writes and that ConvertAll's user loops read back record by record
    ''' into NewPrefsRec.
    ''' </summary>
    Dim ConversionPrefs As New Defaults
    Dim OldPrefsRec As New Defaults.DefaultRecordV7
    Dim NewPrefDB As New DBSupportV8.Defaults
    Dim NewPrefsRec As New DBSupportV8.Defaults.DefaultDBRecord
    Private errSM As New ErrorMsg.ErrorMsg

    Dim MyNewDirectory As String
    Dim MyOldDirectory As String
    ''' <summary>
    ''' Its first character picks the path in ConvertAll: "A" for the automatic conversion, anything
    ''' else for the flag-driven tasks.
    ''' </summary>
    Dim MyConvertMode As String

    ''' <summary>
    ''' These flags are set only by the ConvertMode setter and read only by the non-"A" branch of
    ''' ConvertAll.
    ''' </summary>
    Dim ConvertAllCollections As Boolean
    Dim ConvertSelectedCollections As Boolean
    Dim ConvertChoiceLists As Boolean
    Dim ConvertDataEntryScreens As Boolean
    Dim ConvertDatabases As Boolean
    Dim ConvertValues As Boolean
    Dim ConvertReports As Boolean
    Dim RenamePics As Boolean

    Dim numPars As Integer
    Dim ParPtr As Integer

    Dim MySelectedCollection As String
    Dim MyGblDataDirectory As String
    Dim MyGblOldDataDirectory As String


    ''' <summary>
    ''' MyCurrentCompletion is the last percentage reported. MyCurrentUserStart and
    ''' MyCurrentUserStop bound the current user's slice of the progress bar, and ConvertDatabases
    ''' also passes them on as they stand.
    ''' </summary>
    Dim MyCurrentCompletion As Integer
    Dim MyCurrentUserStart As Integer
    Dim MyCurrentUserStop As Integer
    ''' <summary>
    ''' Setting a value that begins with "M" resets the task flags and then turns on one flag for
    ''' each two-letter code found in the value.
    ''' </summary>
    Public Property ConvertMode() As String
        Get
            Return MyConvertMode
        End Get
        Set(ByVal Value As String)
            MyConvertMode = Value
            ' Values that do not begin with "M" are only stored, and every flag keeps its previous
            ' state.
            If Mid(Value, 1, 1) <> "M" Then
                Exit Property
            End If
            ' Codes sit at character 8 and then every 3 characters, after a 7-character prefix,
            ' with one separator between codes; a 12-character value gives (12 - 6) / 3 = 2 codes,
            ' read from characters 8-9 and 11-12.
            numPars = (Len(Value) - 6) / 3
            ConvertDataEntryScreens = False
            ConvertSelectedCollections = False
            ConvertAllCollections = False
            ConvertChoiceLists = False
            ConvertDatabases = False
            ConvertValues = False
            ConvertReports = False
            For ParPtr = 0 To numPars - 1
                ' A code that matches none of the cases below is ignored without an error.
                Select Case Mid(Value, 8 + (ParPtr * 3), 2)
                    Case "CL"
                        ConvertChoiceLists = True
                    Case "SC"
                        ConvertSelectedCollections = True
                    Case "RF"
                        ConvertReports = True
                    Case "DE"
                        ConvertDataEntryScreens = True
                    Case "SD"
                        ConvertDatabases = True
                    Case "VF"
                        ConvertValues = True
                    Case "PE"
                        RenamePics = True
                    Case "AC"
                        ConvertAllCollections = True
                End Select
            Next ParPtr
        End Set
    End Property
    ''' <summary>
    ''' Names the collection for the "SC" task, and its length is also used to cut
    ''' GblOldDataDirectory down to the old parent folder.
    ''' </summary>
    Public Property SelectedCollection() As String
        Get
            Return MySelectedCollection
        End Get
        Set(ByVal Value As String)
            MySelectedCollection = Value

        End Set
    End Property

    Public Property OldDirectory() As String
        Get
            Return MyOldDirectory
        End Get
        Set(ByVal Value As String)
            MyOldDirectory = Value
        End Set
    End Property
    Public Property NewDirectory() As String
        Get
            Return MyNewDirectory
        End Get
        Set(ByVal Value As String)
            MyNewDirectory = Value
        End Set
    End Property


    ''' <summary>
    ''' Target folder for the "SC" task, passed to ConversionClassData as its new directory after
    ''' trimming.
    ''' </summary>
    Public Property GblDataDirectory() As String
        Get
            Return MyGblDataDirectory
        End Get
        Set(ByVal Value As String)
            MyGblDataDirectory = Value
        End Set
    End Property

    ''' <summary>
    ''' Path of the old selected collection; ConvertAll removes the collection name and 15 more
    ''' characters from its end to get the old directory.
    ''' </summary>
    Public Property GblOldDataDirectory() As String
        Get
            Return MyGblOldDataDirectory
        End Get
        Set(ByVal Value As String)
            MyGblOldDataDirectory = Value
        End Set
    End Property
    Public Sub ConvertStandardFiles()
        Try

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Runs the conversion chosen by ConvertMode. The directories and the mode must be set first,
    ''' and for "A" ConvertPrefs runs before the user loop because that loop reads the preference
    ''' records ConvertPrefs has just written.
    ''' </summary>
    Public Sub ConvertAll()
        Dim MyOldPath, MyOldCollectionsPath As String
        Dim UserSub As Integer
        Dim UserDir, CollSub As Integer
        Dim UserNumDir As String
        Dim DirList As String
        Dim CollList As String
        Dim Cnt As Integer, cnt2 As Integer
        Dim MyCollName, MyEntryName As String

        Try
            ' Four Boolean slots, indexes 0 to 3, matching the four DefAltVal entries that
            ' ConvertPrefs copies.
            NewPrefsRec.DefAltVal = New Boolean(3) {}
            If Mid(MyConvertMode, 1, 1) = "A" Then
                'use regkey to find old directory  for programs before V5
                'Don't even check v4, problems with local asps
                MyOldPath = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\Collector's Assistant Plus\Install", "InstallDir", "C:\CollectAsst\")
                If Directory.Exists(MyOldPath) Then
                    ' A trailing separator is added because every later path concatenates a file
                    ' or folder name directly onto MyOldDirectory.
                    MyOldDirectory = MyOldPath + "\"
                Else
                    If Directory.Exists("C:\CollectAsst\") Then
                        MyOldDirectory = "C:\CollectAsst\"
                    Else
                        If Directory.Exists("C:\Program Files\CollectAsst\") Then
                            MyOldDirectory = "C:\Program Files\CollectAsst\"
                        Else
                            MsgBox("Collector's Assistant V5,V6 or V7 not found, conversion cancelled")
                            Exit Sub
                        End If
                    End If

                End If
                ' Default.mst holds the old preferences; without it nothing can be migrated, so
                ' only a fresh UserPrefs store is created.
                If File.Exists(MyOldDirectory + "Default.mst") Then
                    MyCurrentCompletion = 5
                    RaiseEvent StatusMessage(Me, "Copying Screen and Report Files", MyCurrentCompletion)
                    CreateFolderStructures()

                    ' Mode "A" falls to the Case Else branch of CopyUnchangedFiles, so every Video
                    ' file that passes its name filter is copied.
                    CopyUnchangedFiles("A")
                    ConversionClass.NewDirectory = MyNewDirectory
                    ConversionClass.OldDirectory = MyOldDirectory
                    ConversionClassData.NewDirectory = MyNewDirectory
                    ConversionClassData.OldDirectory = MyOldDirectory

                    MyCurrentCompletion = 15
                    RaiseEvent StatusMessage(Me, "Copying Choice List Files", MyCurrentCompletion)
                    ConversionClass.ConvertCombos()
                    MyCurrentCompletion = 25
                    RaiseEvent StatusMessage(Me, "Copying User Preferences", MyCurrentCompletion)
                    ConvertPrefs()
                    MyCurrentCompletion = 30
                    RaiseEvent StatusMessage(Me, "Copying User Collection Files", MyCurrentCompletion)


                    ' The number of user records after the first four sets how finely the last 70
                    ' percent is split. A negative result becomes 1; with 0 or fewer users the
                    ' loop below never runs, so no division by zero takes place.
                    UserDir = NewPrefDB.DBInfo.DBNumRecords - 4
                    If UserDir < 0 Then
                        UserDir = 1
                    End If
                    ' Starts at record 4 because ConvertPrefs also converts only old records from
                    ' index 4 onward.
                    For UserSub = 4 To NewPrefDB.DBInfo.DBNumRecords - 1

                        ' With 6 records, UserDir is 2 and each slice is 35, so user 4 runs from
                        ' 30 to 65 and user 5 from 65 to 100. With 3 users, the result 70 / 3 =
                        ' 23.33 is rounded on assignment, so the second user runs from 53 to 76.
                        MyCurrentUserStart = (UserSub - 4) * (70 / UserDir) + 30
                        MyCurrentUserStop = MyCurrentUserStart + (70 / UserDir)
                        NewPrefDB.DBFileGet(UserSub)
                        NewPrefsRec = NewPrefDB.DefaultDBRec

                        ConversionClassData.NewDirectory = Trim(NewPrefsRec.DefgblDataDir)
                        ' Takes the part of the user's data path after the new base directory;
                        ' with a new base "D:\New\" and a data path "D:\New\User1\", UserNumDir is
                        ' "User1\", so the old path becomes the old base plus "User1\". The length
                        ' 128 only caps how much is taken.
                        UserNumDir = Mid(Trim(NewPrefsRec.DefgblDataDir), Len(MyNewDirectory) + 1, 128)
                        ConversionClassData.OldDirectory = MyOldDirectory + UserNumDir
                        ConversionClassData.ConvertCollect("u", "", MyCurrentUserStart, MyCurrentUserStop)
                        RaiseEvent StatusMessage(Me, "Copying User Collection Files", MyCurrentUserStop)
                    Next
                Else  'create new UsesPrefs file if convert all task and no previous version
                    ' No old preferences exist, so a new UserPrefs.ms8 is initialised and given
                    ' two copies of the default record.
                    NewPrefDB.MainDir = MyNewDirectory
                    NewPrefDB.FileName = "UserPrefs"
                    NewPrefDB.FileExt = ".ms8"
                    NewPrefDB.DB_DefaultDBInit()
                    NewPrefDB.InitPrefs()
                    NewPrefsRec = NewPrefDB.DefaultDBRec
                    NewPrefDB.AddRec(NewPrefsRec)
                    NewPrefDB.AddRec(NewPrefsRec)
                End If

            Else
                ' The manual tasks always run in the order below, whatever order their codes had
                ' in the mode string.
                If ConvertChoiceLists = True Then
                    ConversionClass.NewDirectory = MyNewDirectory
                    ConversionClass.OldDirectory = MyOldDirectory
                    ConversionClass.ConvertCombos()
                End If
                If ConvertReports = True Then
                    CopyUnchangedFiles("R")
                End If
                If RenamePics = True Then
                    RenamePictureFiles()
                End If
                If ConvertDatabases = True Then
                    ConversionClassData.NewDirectory = MyNewDirectory
                    ConversionClassData.OldDirectory = MyOldDirectory
                    ' The progress bounds are whatever the fields hold at this point, which is 0
                    ' unless an earlier user loop in this instance set them.
                    ConversionClassData.ConvertCollect("c", "", MyCurrentUserStart, MyCurrentUserStop)
                End If
                If ConvertValues = True Then
                    ConversionValues.NewDirectory = MyNewDirectory
                    ConversionValues.OldDirectory = MyOldDirectory
                    ConversionValues.ConvertValues()
                End If
                If ConvertDataEntryScreens = True Then
                    CopyUnchangedFiles("D")
                End If
                If ConvertSelectedCollections = True Then
                    ConversionClassData.NewDirectory = Trim(MyGblDataDirectory)
                    UserNumDir = Mid(Trim(MyGblDataDirectory), Len(MyNewDirectory) + 1, 128)
                    ' Strips the collection name plus 15 more characters from the end of the
                    ' trimmed old path; a 60-character path and a 10-character name keep the first
                    ' 35 characters.
                    ConversionClassData.OldDirectory = Mid(MyGblOldDataDirectory, 1, Len(Trim(MyGblOldDataDirectory)) - Len(MySelectedCollection) - 15)
                    ' The selected collection is given the whole 30-to-100 range of the progress
                    ' bar.
                    ConversionClassData.ConvertCollect("s", MySelectedCollection, 30, 100)
                End If

                If ConvertAllCollections = True Then

                    MyCurrentCompletion = 30
                    RaiseEvent StatusMessage(Me, "Copying User Collection Files", MyCurrentCompletion)
                    ' Same per-user slicing as the automatic branch, except that UserPrefs.ms8 in
                    ' the new directory is reopened here instead of being built by ConvertPrefs.
                    UserDir = NewPrefDB.DBInfo.DBNumRecords - 4
                    If UserDir < 0 Then
                        UserDir = 1
                    End If
                    NewPrefDB.MainDir = MyNewDirectory
                    NewPrefDB.DB_DefaultDBInit()
                    NewPrefsRec.DefAltVal = New Boolean(3) {}
                    NewPrefDB.FileName = "UserPrefs"
                    NewPrefDB.FileExt = ".ms8"
                    NewPrefDB.DB_DefaultDBInit()
                    For UserSub = 4 To NewPrefDB.DBInfo.DBNumRecords - 1

                        MyCurrentUserStart = (UserSub - 4) * (70 / UserDir) + 30
                        MyCurrentUserStop = MyCurrentUserStart + (70 / UserDir)
                        NewPrefDB.DBFileGet(UserSub)
                        NewPrefsRec = NewPrefDB.DefaultDBRec

                        ConversionClassData.NewDirectory = Trim(NewPrefsRec.DefgblDataDir)
                        UserNumDir = Mid(Trim(NewPrefsRec.DefgblDataDir), Len(MyNewDirectory) + 1, 128)
                        ConversionClassData.OldDirectory = MyOldDirectory + UserNumDir
                        ConversionClassData.ConvertCollect("u", "", MyCurrentUserStart, MyCurrentUserStop)
                        RaiseEvent StatusMessage(Me, "Copying User Collection Files", MyCurrentUserStop)
                    Next
                End If
            End If

        Catch e As System.Exception
            ' Any exception ends the whole conversion at the step that failed; the steps already
            ' done are left as they are.
            errSM.DisplayMsg(15, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the new preference store: one default record first, then one converted record for
    ''' each old user record from index 4. User folders are created in the new directory along the
    ''' way.
    ''' </summary>
    Public Sub ConvertPrefs()

        Dim UserSub As Integer
        Dim UserFileSub As Integer
        Dim UserDirName As String
        Dim ListOfDirs As New ArrayList

        Try
            NewPrefDB.MainDir = MyNewDirectory
            NewPrefDB.DB_DefaultDBInit()
            NewPrefsRec.DefAltVal = New Boolean(3) {}
            'Set Defaults- first record is always default for installation and sets default defaults
            NewPrefDB.InitPrefs()
            NewPrefsRec = NewPrefDB.DefaultDBRec
            NewPrefDB.AddRec(NewPrefsRec)

            ' Four Integer slots are allocated to match the four DefAltVal entries read below.
            OldPrefsRec.DefAltVal = New Integer(3) {}
            ConversionPrefs.FileExt = ".mst"
            ConversionPrefs.FileName = "Default"
            ConversionPrefs.MainDir = MyOldDirectory
            ConversionPrefs.DB_DefaultDBInit()
            ' Records 0 to 3 of the old store are skipped; only records from index 4 are treated
            ' as users.
            For UserSub = 4 To ConversionPrefs.DBInfo.DBNumRecords - 1

                ConversionPrefs.DBFileGet(UserSub)
                OldPrefsRec = ConversionPrefs.DefaultDBRec
                ' Each user starts from fresh defaults, so any field the old record does not
                ' supply keeps its default value.
                NewPrefDB.InitPrefs()
                NewPrefsRec = NewPrefDB.DefaultDBRec

                ' The data directory is the new base plus the trimmed user name and a separator,
                ' the same form ConvertAll later splits to find the old user folder.
                NewPrefsRec.DefgblDataDir = MyNewDirectory + Trim(OldPrefsRec.DefUserName) + "\"
                'Create my data directories if new user
                If Trim(OldPrefsRec.DefUserName) <> "MyData" Then

                    Directory.CreateDirectory(MyNewDirectory + Trim(OldPrefsRec.DefUserName))
                    ' Only the immediate subfolders of the old user folder are listed. Each one is
                    ' copied in full except "My Collections" and "My Home Inventory", which are
                    ' instead created empty below with History subfolders.
                    ListOfDirs = ArrayList.Adapter(My.Computer.FileSystem.GetDirectories(MyOldDirectory + Trim(OldPrefsRec.DefUserName) + "\"))
                    For UserFileSub = 0 To ListOfDirs.Count - 1
                        UserDirName = My.Computer.FileSystem.GetName(ListOfDirs(UserFileSub))

                        If UserDirName <> "My Collections" And UserDirName <> "My Home Inventory" Then
                            My.Computer.FileSystem.CopyDirectory(ListOfDirs(UserFileSub), MyNewDirectory + Trim(OldPrefsRec.DefUserName) + "\" + UserDirName)
                        End If
                    Next UserFileSub
                    Directory.CreateDirectory(MyNewDirectory + Trim(OldPrefsRec.DefUserName) + "\My Collections")
                    Directory.CreateDirectory(MyNewDirectory + Trim(OldPrefsRec.DefUserName) + "\My Collections\History")
                    Directory.CreateDirectory(MyNewDirectory + Trim(OldPrefsRec.DefUserName) + "\My Home Inventory")
                    Directory.CreateDirectory(MyNewDirectory + Trim(OldPrefsRec.DefUserName) + "\My Home Inventory\History")

                End If
                NewPrefsRec.DefUserName = OldPrefsRec.DefUserName
                NewPrefsRec.DefUniqueItemMax = OldPrefsRec.DefUniqueItemMax

                NewPrefsRec.DefMultiUser = OldPrefsRec.DefMultiUser
                NewPrefsRec.DefPassAct = OldPrefsRec.DefPassAct
                NewPrefsRec.DefPassword = OldPrefsRec.DefPassword
                NewPrefsRec.DefX = OldPrefsRec.DefX
                NewPrefsRec.DefY = OldPrefsRec.DefY
                NewPrefsRec.DefM = OldPrefsRec.DefM
                NewPrefsRec.DefWidth = OldPrefsRec.DefWidth
                NewPrefsRec.DefHeight = OldPrefsRec.DefHeight
                NewPrefsRec.DefULX = OldPrefsRec.DefULX
                NewPrefsRec.DefULY = OldPrefsRec.DefULY
                NewPrefsRec.DefBlankMode = OldPrefsRec.DefBlankMode
                NewPrefsRec.DefFontNormal = OldPrefsRec.DefFontNormal
                ' Always set to "My Collections" instead of copying the old value.
                NewPrefsRec.DefCollectionExpand = "My Collections"
                NewPrefsRec.DefFontBoldNormal = OldPrefsRec.DefFontBoldNormal
                NewPrefsRec.DefFontBoldHeading = OldPrefsRec.DefFontBoldHeading
                NewPrefsRec.DefFontItalicNormal = OldPrefsRec.DefFontItalicNormal
                NewPrefsRec.DefFontItalicHeading = OldPrefsRec.DefFontItalicHeading
                NewPrefsRec.DefFontForeColorNormal = OldPrefsRec.DefFontForeColorNormal
                NewPrefsRec.DefFontForeColorHeading = OldPrefsRec.DefFontForeColorHeading
                NewPrefsRec.DefFontBackColorNormal = OldPrefsRec.DefFontBackColorNormal
                NewPrefsRec.DefFontBackColorHeading = OldPrefsRec.DefFontBackColorHeading
                NewPrefsRec.DefFontMarginX = OldPrefsRec.DefFontMarginX
                NewPrefsRec.DefFontMarginY = OldPrefsRec.DefFontMarginY
                NewPrefsRec.DefFontSizeHeading = OldPrefsRec.DefFontSizeHeading
                NewPrefsRec.DefFontSizeNormal = OldPrefsRec.DefFontSizeNormal
                NewPrefsRec.DefValueFormat = OldPrefsRec.DefValueFormat
                ' The old amounts are stored as OLE Automation currency, which is a 64-bit integer
                ' scaled by 10000, so FromOACurrency turns 12345000 into 1234.5.
                NewPrefsRec.DefCertMultiplier = Decimal.FromOACurrency(OldPrefsRec.DefCertMultiplier)
                NewPrefsRec.DefRawMultiplier = Decimal.FromOACurrency(OldPrefsRec.DefRawMultiplier)
                NewPrefsRec.DefUpdateValuesMode = OldPrefsRec.DefUpdateValuesMode
                NewPrefsRec.DefAutoCost = OldPrefsRec.DefAutoCost
                NewPrefsRec.DefPrefix = OldPrefsRec.DefPrefix
                NewPrefsRec.DefSuffix = OldPrefsRec.DefSuffix
                NewPrefsRec.DefDecPoint = OldPrefsRec.DefDecPoint
                NewPrefsRec.DefBarCodeTime = OldPrefsRec.DefBarCodeTime
                NewPrefsRec.IBlanketCoverage = Decimal.FromOACurrency(OldPrefsRec.IBlanketCoverage)
                NewPrefsRec.ISecureMax = Decimal.FromOACurrency(OldPrefsRec.ISecureMax)
                NewPrefsRec.ISecureMid = Decimal.FromOACurrency(OldPrefsRec.ISecureMid)
                NewPrefsRec.ISecureLow = Decimal.FromOACurrency(OldPrefsRec.ISecureLow)
                NewPrefsRec.IBlanketCost = Decimal.FromOACurrency(OldPrefsRec.IBlanketCost)
                NewPrefsRec.IScheduledCost = Decimal.FromOACurrency(OldPrefsRec.IScheduledCost)
                NewPrefsRec.ICompany = OldPrefsRec.ICompany
                NewPrefsRec.IScheduledPieces = OldPrefsRec.IScheduledPieces
                NewPrefsRec.IScheduledValue = Decimal.FromOACurrency(OldPrefsRec.IScheduledValue)
                NewPrefsRec.IScheduledAmount = Decimal.FromOACurrency(OldPrefsRec.IScheduledAmount)
                NewPrefsRec.IScheduledCurrent = OldPrefsRec.IScheduledCurrent
                NewPrefsRec.IPolicyNum = OldPrefsRec.IPolicyNum
                NewPrefsRec.DefQuickAdd = OldPrefsRec.DefQuickAdd
                NewPrefsRec.DefNoToolTips = OldPrefsRec.DefNoToolTips
                NewPrefsRec.DefNoSubTotals = OldPrefsRec.DefNoSubTotals
                NewPrefsRec.DefGridBackColor = OldPrefsRec.DefGridBackColor
                NewPrefsRec.DefPanelHeight = OldPrefsRec.DefPanelHeight
                NewPrefsRec.DefNoHelperScreen = OldPrefsRec.DefNoHelperScreen
                NewPrefsRec.DefQRAlign = OldPrefsRec.DefQRAlign
                NewPrefsRec.DefQRHBold = OldPrefsRec.DefQRHBold
                NewPrefsRec.DefQRHItalic = OldPrefsRec.DefQRHItalic
                NewPrefsRec.DefQRHName = OldPrefsRec.DefQRHName
                NewPrefsRec.DefQRHSize = OldPrefsRec.DefQRHSize
                ' Each old integer flag becomes True when it is nonzero and False only when it is
                ' exactly 0.
                If OldPrefsRec.DefAltVal(0) <> 0 Then
                    NewPrefsRec.DefAltVal(0) = True
                Else
                    NewPrefsRec.DefAltVal(0) = False
                End If
                If OldPrefsRec.DefAltVal(1) <> 0 Then
                    NewPrefsRec.DefAltVal(1) = True
                Else
                    NewPrefsRec.DefAltVal(1) = False
                End If
                If OldPrefsRec.DefAltVal(2) <> 0 Then
                    NewPrefsRec.DefAltVal(2) = True
                Else
                    NewPrefsRec.DefAltVal(2) = False
                End If
                If OldPrefsRec.DefAltVal(3) <> 0 Then
                    NewPrefsRec.DefAltVal(3) = True
                Else
                    NewPrefsRec.DefAltVal(3) = False
                End If
                NewPrefsRec.DefSpotGold = Decimal.FromOACurrency(OldPrefsRec.DefSpotGold)
                NewPrefsRec.DefSpotSilver = Decimal.FromOACurrency(OldPrefsRec.DefSpotSilver)
                NewPrefsRec.DefSpotPlatinum = Decimal.FromOACurrency(OldPrefsRec.DefSpotPlatinum)
                NewPrefsRec.DefSpotPalladium = 2000 'actual will be set on sync
                NewPrefsRec.DefWindowLeft = OldPrefsRec.DefWindowLeft
                NewPrefsRec.DefWindowTop = OldPrefsRec.DefWindowTop
                NewPrefsRec.DefSyncAct = OldPrefsRec.DefSyncAct
                NewPrefsRec.DefV5NewItem = OldPrefsRec.DefV5NewItem
                NewPrefsRec.DefAutoID = OldPrefsRec.DefAutoID
                NewPrefsRec.DefAutoPrefix = OldPrefsRec.DefAutoPrefix
                NewPrefsRec.DatabaseExpanded = True
                NewPrefsRec.DefFirstTime = True

                ' These overwrite the width and height copied from the old record above, sizing
                ' the window to the current working area less 10.
                NewPrefsRec.DefWidth = My.Computer.Screen.WorkingArea.Width - 10 'screen size may have changed since conversion mode
                NewPrefsRec.DefHeight = My.Computer.Screen.WorkingArea.Height - 10 'screen size may have changed since conversion mode
                NewPrefsRec.DefExtras = ""
                ' The target file name and extension are set only now, so the per-user records go
                ' to UserPrefs.ms9 in NewDirectory.
                NewPrefDB.MainDir = NewDirectory
                NewPrefDB.FileName = "UserPrefs"
                NewPrefDB.FileExt = ".ms9"
                NewPrefDB.AddRec(NewPrefsRec)
            Next
        Catch e As System.Exception
            ' A failure here stops the remaining users, but ConvertAll carries on, since the
            ' exception does not leave this method.
            errSM.DisplayMsg(15, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Copies files from the old Video folder into the new one: "R" copies only report and label
    ''' files, "D" only files ending in "vsd", and any other mode copies every file that passes the
    ''' name filter. Existing targets are overwritten.
    ''' </summary>
    Public Sub CopyUnchangedFiles(ByVal Mode As String)
        Dim VideoDirName As String
        Dim ListOfDirs As New ArrayList
        Dim SubDir As Integer
        Dim VideoPtr As String
        Dim CharPtr As Integer
        Try
            ListOfDirs = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyOldDirectory + "Video\"))
            For SubDir = 0 To ListOfDirs.Count - 1
                VideoDirName = ""
                VideoPtr = ""
                ' Builds up the current path segment one character at a time and clears it at each
                ' separator. If any segment starts with one of the listed names, including folder
                ' names in the old base path or a file such as "Coin Report.rpt", the whole file
                ' is skipped.
                For CharPtr = 1 To Len(ListOfDirs.Item(SubDir))
                    If Mid(ListOfDirs.Item(SubDir), CharPtr, 1) <> Path.DirectorySeparatorChar Then
                        VideoPtr = VideoPtr + Mid(ListOfDirs.Item(SubDir), CharPtr, 1)

                        If VideoPtr = "Coin" Or VideoPtr = "Currency" Or VideoPtr = "Ancient Coin" Or VideoPtr = "Casino Chip" Or VideoPtr = "Autograph" Or VideoPtr = "Book" Or VideoPtr = "Home Inventory" Or VideoPtr = "Music and Videos" Or VideoPtr = "Autograph" Or VideoPtr = "Gun" Or VideoPtr = "Knife" Or VideoPtr = "Toy" Then
                            GoTo NextFile
                        Else
                            Continue For
                        End If
                    Else
                        VideoPtr = ""
                    End If
                Next

                ' After the scan, VideoPtr holds the last path segment, that is the bare file
                ' name, which is reused as the target name.
                Select Case Mode
                    Case "R"
                        ' Compares the last three characters of the file name.
                        If Mid(VideoPtr, Len(VideoPtr) - 2, 3) = "rpt" Or Mid(VideoPtr, Len(VideoPtr) - 2, 3) = "lbl" Then
                            File.Copy(ListOfDirs.Item(SubDir), MyNewDirectory + "Video\" + VideoPtr, True)
                        End If
                    Case "D"
                        If Mid(VideoPtr, Len(VideoPtr) - 2, 3) = "vsd" Then
                            File.Copy(ListOfDirs.Item(SubDir), MyNewDirectory + "Video\" + VideoPtr, True)
                        End If
                    Case Else
                        ' Continue For has the same effect as reaching Next here, since the
                        ' NextFile label sits directly before it.
                        File.Copy(ListOfDirs.Item(SubDir), MyNewDirectory + "Video\" + VideoPtr, True)
                        Continue For
                End Select
NextFile:
            Next
        Catch e As System.Exception
            errSM.DisplayMsg(15, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors the old Combos and StdDB folder trees into the new directory. Folders are created
    ''' when missing, and only Images folders are copied with their contents; for the listed
    ''' categories the Values subfolders are created without files.
    ''' </summary>
    Public Sub CreateFolderStructures()
        Dim ListOfDirs As New ArrayList
        Dim ListOfSubDirs As New ArrayList
        Dim ListOfSubSubDirs As New ArrayList
        Dim SubDir As Integer
        Dim SubSubDir As Integer
        Dim SubSubSubDir As Integer

        Dim DirName As String
        Dim SubDirName As String
        Dim SubsubDirName As String
        Dim TargetDir As String
        Dim SourceDir As String

        Try
            'Combos
            SourceDir = MyOldDirectory + "Combos\"
            TargetDir = MyNewDirectory + "Combos\"
            ListOfDirs = ArrayList.Adapter(My.Computer.FileSystem.GetDirectories(SourceDir))
            For SubDir = 0 To ListOfDirs.Count - 1
                DirName = My.Computer.FileSystem.GetName(ListOfDirs(SubDir))

                If Not (Directory.Exists(TargetDir + DirName)) Then
                    Directory.CreateDirectory(TargetDir + DirName)
                End If

            Next SubDir
            ' This pass repeats the Combos pass above; folders that now exist are skipped.
            SourceDir = MyOldDirectory + "Combos\"
            TargetDir = MyNewDirectory + "Combos\"
            ListOfDirs = ArrayList.Adapter(My.Computer.FileSystem.GetDirectories(SourceDir))
            For SubDir = 0 To ListOfDirs.Count - 1
                DirName = My.Computer.FileSystem.GetName(ListOfDirs(SubDir))

                If Not (Directory.Exists(TargetDir + DirName)) Then
                    Directory.CreateDirectory(TargetDir + DirName)
                End If

            Next SubDir

            'StdDb
            SourceDir = MyOldDirectory + "StdDB\"
            TargetDir = MyNewDirectory + "StdDB\"
            ListOfDirs = ArrayList.Adapter(My.Computer.FileSystem.GetDirectories(SourceDir))
            For SubDir = 0 To ListOfDirs.Count - 1
                DirName = My.Computer.FileSystem.GetName(ListOfDirs(SubDir))

                If Not (Directory.Exists(TargetDir + DirName)) Then
                    Directory.CreateDirectory(TargetDir + DirName)
                End If

                ' Only the Images folder of each StdDB category is copied with its files; the
                ' other files in the category are not handled here.
                If Directory.Exists(SourceDir + DirName + "\Images") Then
                    My.Computer.FileSystem.CopyDirectory(SourceDir + DirName + "\Images", TargetDir + DirName + "\Images")
                End If

                Select Case DirName
                    ' For these two categories the old Values subfolders are mirrored as empty
                    ' folders. If the old Values folder is missing, GetDirectories throws and the
                    ' handler ends the rest of the method.
                    Case "United States Coin", "United States Currency"
                        If Not (Directory.Exists(TargetDir + DirName + "\Values")) Then
                            Directory.CreateDirectory(TargetDir + DirName + "\Values")
                        End If

                        ListOfSubDirs = ArrayList.Adapter(My.Computer.FileSystem.GetDirectories(SourceDir + DirName + "\Values"))
                        For SubSubDir = 0 To ListOfSubDirs.Count - 1
                            SubDirName = My.Computer.FileSystem.GetName(ListOfSubDirs(SubSubDir))
                            If Not (Directory.Exists(TargetDir + DirName + "\Values\" + SubDirName)) Then
                                Directory.CreateDirectory(TargetDir + DirName + "\Values\" + SubDirName)
                            End If
                        Next SubSubDir
                    ' For these two categories each subfolder is mirrored one level down, together
                    ' with its own Images folder.
                    Case "World Coin", "Casino Chip"
                        ListOfSubDirs = ArrayList.Adapter(My.Computer.FileSystem.GetDirectories(SourceDir + DirName + "\"))
                        For SubSubDir = 0 To ListOfSubDirs.Count - 1
                            SubDirName = My.Computer.FileSystem.GetName(ListOfSubDirs(SubSubDir))
                            If Not (Directory.Exists(TargetDir + DirName + "\" + SubDirName)) Then
                                Directory.CreateDirectory(TargetDir + DirName + "\" + SubDirName)
                            End If
                            If Directory.Exists(SourceDir + DirName + "\" + SubDirName + "\Images") Then
                                My.Computer.FileSystem.CopyDirectory(SourceDir + DirName + "\" + SubDirName + "\Images", TargetDir + DirName + "\" + SubDirName + "\Images")
                            End If
                        Next SubSubDir

                End Select
            Next SubDir

        Catch e As System.Exception
            errSM.DisplayMsg(15, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Copies each .jpg file from the old RenamePics folder into NewPicDir, giving it a new
    ''' extension based on its file name.
    ''' </summary>
    Public Sub RenamePictureFiles()
        Dim PictureUserDir As String
        Dim OldVideoDirName As String
        Dim OldPictureVideoDirName As String
        Dim ListOfDirs As New ArrayList
        Dim SubDir As Integer
        Dim CharPtr As Integer
        Try
            ListOfDirs = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyOldDirectory + "RenamePics"))
            Directory.CreateDirectory(MyNewDirectory + "NewPicDir\")

            For SubDir = 0 To ListOfDirs.Count - 1
                OldVideoDirName = ""
                ' Keeps only the part after the last separator, so OldVideoDirName ends up as the
                ' bare file name.
                For CharPtr = 1 To Len(ListOfDirs.Item(SubDir))
                    If Mid(ListOfDirs.Item(SubDir), CharPtr, 1) <> Path.DirectorySeparatorChar Then
                        OldVideoDirName = OldVideoDirName + Mid(ListOfDirs.Item(SubDir), CharPtr, 1)

                    Else
                        OldVideoDirName = ""
                    End If
                Next
                ' A name must be longer than four characters and end in ".jpg"; all other files
                ' are ignored.
                If Len(OldVideoDirName) > 4 Then
                    If Mid(OldVideoDirName, Len(OldVideoDirName) - 3, 4) = ".jpg" Then
                        OldPictureVideoDirName = Mid(OldVideoDirName, 1, Len(OldVideoDirName) - 4)
                        ' A stem ending in "a" loses that letter and gets ".b01", and any other
                        ' stem gets ".a01"; "1234a.jpg" becomes "1234.b01" and "1234.jpg" becomes
                        ' "1234.a01".
                        If Mid(OldPictureVideoDirName, Len(OldPictureVideoDirName), 1) = "a" Then
                            PictureUserDir = ".b01"
                            OldPictureVideoDirName = Mid(OldPictureVideoDirName, 1, Len(OldPictureVideoDirName) - 1)
                        Else
                            PictureUserDir = ".a01"

                        End If

                        FileSystem.FileCopy(ListOfDirs.Item(SubDir), MyNewDirectory + "NewPicDir\" + OldPictureVideoDirName + PictureUserDir)
                    End If
                End If
            Next

        Catch e As System.Exception
            errSM.DisplayMsg(15, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Raised with a message and a completion percentage from 0 to 100 as ConvertAll moves through
    ''' its steps; ConvertAll's user loops report the end of each user's slice.
    ''' </summary>
    Public Event StatusMessage(ByVal sender As Object, ByVal StatusString As String, ByVal ProgNumber As Integer)
End Class
