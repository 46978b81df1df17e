Option Strict Off
Option Explicit On

Imports Database


Imports System.Drawing.Color
Imports System.Drawing

''' <summary>
''' Works through FileName, FileExt, MainDir, RealRecLength, DBInfo, Status and InitDB alongside its
''' own fields. The file methods report failure by setting Status rather than returning a value, so
''' callers must check Status after each call.
''' </summary>
Public Class Defaults
    Inherits Database.Database

    ''' <summary>
    ''' Current preference record, written as one fixed-length record per slot. The field order and
    ''' the declared widths fix the byte layout on disk. Adding, removing, reordering or resizing a
    ''' field changes Len of the structure and so the record length, and existing files would then
    ''' be read at the wrong offsets. The fields up to DefExtras repeat DefaultDBRecordV89 in the
    ''' same order; the fields after it exist only in this layout.
    ''' </summary>
    Public Structure DefaultDBRecord

        ''' <summary>
        ''' FilePut pads or cuts a fixed string to its declared width, 8 characters here. In memory
        ''' the field holds whatever was assigned, so a value read back from the file may carry
        ''' trailing spaces up to that width.
        ''' </summary>
        <VBFixedString(8), _
         System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=8)> Public DefVersion As String

        <VBFixedString(128), _
         System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=128)> Public DefgblDataDir As String

        <VBFixedString(32), _
         System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=32)> Public DefUserName As String

        Dim DefShowManual As Boolean
        Dim DefClearOnAdd As Boolean
        Dim DefWidth As Single
        Dim DefHeight As Single
        Dim DefULX As Single
        Dim DefULY As Single
        ''' <summary>
        ''' Long is 64-bit in VB.NET, so each Long field in this record takes 8 bytes of the layout.
        ''' </summary>
        Dim DefWindowLeft As Long
        Dim DefWindowTop As Long
        Dim DefPanelHeight As Long

        Dim DefNoHelperScreen As Boolean
        Dim DefAutoBackup As Boolean
        Dim DefQuickAdd As Long
        Dim DefNoToolTips As Boolean
        Dim DefNoSubTotals As Boolean

        Dim DefGridBackColor As Long

        Dim DefSyncAct As Boolean
        Dim DefV5NewItem As Boolean

        Dim DefUniqueItemMax As Long
        Dim DefAutoPrefix As Integer
        Dim DefAutoID As Boolean

        <VBFixedString(1), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=1)> Public DefValueFormat As String
        Dim DefCertMultiplier As Decimal
        Dim DefRawMultiplier As Decimal
        Dim DefUpdateValuesMode As Long
        Dim DefAutoCost As Boolean
        Dim DefSpotGold As Decimal
        Dim DefSpotSilver As Decimal
        Dim DefSpotPlatinum As Decimal
        ''' <summary>
        ''' VBFixedArray(3) describes four elements, indices 0 to 3. The array itself exists only
        ''' after a ReDim, which DB_DefaultDBInit performs on MyDefaultDBRec before anything indexes
        ''' it.
        ''' </summary>
        <VBFixedArray(3)> Dim DefAltVal() As Boolean

        <VBFixedString(4), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=4)> Public DefPrefix As String

        <VBFixedString(4), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=4)> Public DefSuffix As String

        <VBFixedString(1), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=1)> Public DefDecPoint As String

        Dim DefMultiUser As Long
        Dim DefPassAct As Boolean

        ''' <summary>
        ''' Written as at most 12 characters; longer values are cut by FilePut.
        ''' </summary>
        <VBFixedString(12), _
         System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=12)> Public DefPassword As String

        Dim DefX As Single
        Dim DefY As Single
        Dim DefM As Boolean

        Dim DefBarCodeTime As Single

        <VBFixedString(1), _
         System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=1)> Public DefBlankMode As String

        <VBFixedString(32), _
         System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=32)> Public DefFontNormal As String

        <VBFixedString(32), _
         System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=32)> Public DefCollectionExpand As String

        Dim DefFontBoldNormal As Boolean
        Dim DefFontBoldHeading As Boolean

        Dim DefFontItalicNormal As Boolean
        Dim DefFontItalicHeading As Boolean

        Dim DefFontForeColorNormal As Long
        Dim DefFontForeColorHeading As Long

        Dim DefFontBackColorNormal As Long
        Dim DefFontBackColorHeading As Long

        Dim DefFontMarginX As Double
        Dim DefFontMarginY As Double

        Dim DefFontSizeHeading As Long
        Dim DefFontSizeNormal As Long

        Dim IBlanketCoverage As Decimal
        Dim ISecureMax As Decimal
        Dim ISecureMid As Decimal
        Dim ISecureLow As Decimal
        Dim IBlanketCost As Decimal
        Dim IScheduledCost As Decimal

        <VBFixedString(24), _
         System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=24)> Public ICompany As String

        Dim IScheduledPieces As Long
        Dim IScheduledValue As Decimal
        Dim IScheduledAmount As Decimal
        Dim IScheduledCurrent As Long

        <VBFixedString(24), _
       System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=24)> Public IPolicyNum As String

        <VBFixedString(8), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=8)> Public DefQRAlign As String

        Dim DefQRHBold As Boolean
        Dim DefQRHItalic As Boolean

        <VBFixedString(24), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=24)> Public DefQRHName As String

        Dim DefQRHSize As Long
        Dim DefWindowMgmt As Boolean
        Dim DefTabMgmt As Boolean
        Dim DefFirstTime As Boolean
        Dim ColorUBar As Long
        Dim ColorTabs As Long
        Dim ColorTabsFont As Long
        Dim GuideUpperLeft As Long
        Dim GuideUpperTop As Long
        Dim WindowWidth As Long
        Dim WindowHeight As Long
        Dim WindowSplitter As Long
        Dim ValueTableState As Boolean
        Dim GuideToMenu As Boolean
        Dim TotalsInGuide As Boolean
        Dim UseDPI96 As Boolean
        Dim DefSpotPalladium As Decimal

        Dim DatabaseUL As Long
        Dim DatabaseTop As Long
        Dim DatabaseWidth As Long
        Dim DatabaseHeight As Long


        <VBFixedString(2), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=2)> Public DefExtras As String

        Dim ValueMult100 As Single
        Dim ValueMult100To500 As Single
        Dim ValueMult500To5000 As Single
        Dim ValueMult5000 As Single
        Dim ValueMultScarce As Single
        Dim ValueLow As Single
        Dim ValueLowActive As Boolean

        Dim ExpandUserPref As Boolean
        Dim ExpandMoreActions As Boolean
        Dim DisableUndo As Boolean

        Dim DatabaseExpanded As Boolean
        Dim DefDiagMode As Integer

        Dim ColorStatus As Long

        Dim ColorPreferences As Long
        Dim ColorPreferencesBlend As Long

        <VBFixedString(32), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=32)> Public RSort1 As String

        <VBFixedString(32), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=32)> Public RSort2 As String

        <VBFixedString(32), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=32)> Public RSort3 As String

        <VBFixedString(32), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=32)> Public RSort4 As String

        <VBFixedString(32), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=32)> Public RSort5 As String

        <VBFixedString(32), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=32)> Public RGroup As String

        Dim HistoryTakenMonth As Integer
        Dim HistoryTakenDay As Integer
        Dim HistoryTakenYear As Integer

        Dim BackupTakenMonth As Integer
        Dim BackupTakenYear As Integer

        <VBFixedString(12), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=12)> Public AutoBackup As String


        Dim DefCACMultiplier As Decimal

        <VBFixedString(2), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=2)> Public DefGridCapability As String

        ''' <summary>
        ''' The widest string in the record, at 234 characters. InitPrefs and PopulateFromMS8 both
        ''' assign it an empty string, so it is written as padding only.
        ''' </summary>
        <VBFixedString(234), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=234)> Public DefExtrasV10 As String


    End Structure

  
    ''' <summary>
    ''' Older record layout. It is identical to DefaultDBRecord up to and including DefExtras and
    ''' has none of the fields after it. PopulateFromMS8 opens UserPrefs.ms8 with Len of this
    ''' structure as the record length, so it has to match that file's records byte for byte.
    ''' </summary>
    Structure DefaultDBRecordV89

        <VBFixedString(8), _
         System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=8)> Public DefVersion As String

        <VBFixedString(128), _
         System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=128)> Public DefgblDataDir As String

        <VBFixedString(32), _
         System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=32)> Public DefUserName As String

        Dim DefShowManual As Boolean
        Dim DefClearOnAdd As Boolean
        Dim DefWidth As Single
        Dim DefHeight As Single
        Dim DefULX As Single
        Dim DefULY As Single
        Dim DefWindowLeft As Long
        Dim DefWindowTop As Long
        Dim DefPanelHeight As Long

        Dim DefNoHelperScreen As Boolean
        Dim DefAutoBackup As Boolean
        Dim DefQuickAdd As Long
        Dim DefNoToolTips As Boolean
        Dim DefNoSubTotals As Boolean

        Dim DefGridBackColor As Long

        Dim DefSyncAct As Boolean
        Dim DefV5NewItem As Boolean

        Dim DefUniqueItemMax As Long
        Dim DefAutoPrefix As Integer
        Dim DefAutoID As Boolean

        <VBFixedString(1), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=1)> Public DefValueFormat As String
        Dim DefCertMultiplier As Decimal
        Dim DefRawMultiplier As Decimal
        Dim DefUpdateValuesMode As Long
        Dim DefAutoCost As Boolean
        Dim DefSpotGold As Decimal
        Dim DefSpotSilver As Decimal
        Dim DefSpotPlatinum As Decimal
        ''' <summary>
        ''' Like the current layout, this array needs a ReDim before use; PopulateFromMS8 does that
        ''' before reading.
        ''' </summary>
        <VBFixedArray(3)> Dim DefAltVal() As Boolean

        <VBFixedString(4), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=4)> Public DefPrefix As String

        <VBFixedString(4), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=4)> Public DefSuffix As String

        <VBFixedString(1), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=1)> Public DefDecPoint As String

        Dim DefMultiUser As Long
        Dim DefPassAct As Boolean

        <VBFixedString(12), _
         System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=12)> Public DefPassword As String

        Dim DefX As Single
        Dim DefY As Single
        Dim DefM As Boolean

        Dim DefBarCodeTime As Single

        <VBFixedString(1), _
         System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=1)> Public DefBlankMode As String

        <VBFixedString(32), _
         System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=32)> Public DefFontNormal As String

        <VBFixedString(32), _
         System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=32)> Public DefCollectionExpand As String

        Dim DefFontBoldNormal As Boolean
        Dim DefFontBoldHeading As Boolean

        Dim DefFontItalicNormal As Boolean
        Dim DefFontItalicHeading As Boolean

        Dim DefFontForeColorNormal As Long
        Dim DefFontForeColorHeading As Long

        Dim DefFontBackColorNormal As Long
        Dim DefFontBackColorHeading As Long

        Dim DefFontMarginX As Double
        Dim DefFontMarginY As Double

        Dim DefFontSizeHeading As Long
        Dim DefFontSizeNormal As Long

        Dim IBlanketCoverage As Decimal
        Dim ISecureMax As Decimal
        Dim ISecureMid As Decimal
        Dim ISecureLow As Decimal
        Dim IBlanketCost As Decimal
        Dim IScheduledCost As Decimal

        <VBFixedString(24), _
         System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=24)> Public ICompany As String

        Dim IScheduledPieces As Long
        Dim IScheduledValue As Decimal
        Dim IScheduledAmount As Decimal
        Dim IScheduledCurrent As Long

        <VBFixedString(24), _
       System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=24)> Public IPolicyNum As String

        <VBFixedString(8), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=8)> Public DefQRAlign As String

        Dim DefQRHBold As Boolean
        Dim DefQRHItalic As Boolean

        <VBFixedString(24), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=24)> Public DefQRHName As String

        Dim DefQRHSize As Long
        Dim DefWindowMgmt As Boolean
        Dim DefTabMgmt As Boolean
        Dim DefFirstTime As Boolean
        Dim ColorUBar As Long
        Dim ColorTabs As Long
        Dim ColorTabsFont As Long
        Dim GuideUpperLeft As Long
        Dim GuideUpperTop As Long
        Dim WindowWidth As Long
        Dim WindowHeight As Long
        Dim WindowSplitter As Long
        Dim ValueTableState As Boolean
        Dim GuideToMenu As Boolean
        Dim TotalsInGuide As Boolean
        Dim UseDPI96 As Boolean
        Dim DefSpotPalladium As Decimal

        Dim DatabaseUL As Long
        Dim DatabaseTop As Long
        Dim DatabaseWidth As Long
        Dim DatabaseHeight As Long


        <VBFixedString(2), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=2)> Public DefExtras As String

    End Structure


    ''' <summary>
    ''' Holds the number from FreeFile only while one method has the file open. Each method takes a
    ''' fresh number rather than keeping the file open between calls.
    ''' </summary>
    Private AssignedFileNum As Integer
    ''' <summary>
    ''' The record that reads, default filling and migration all work on. DBFileGet, Delete_Rec,
    ''' InitPrefs and PopulateFromMS8 all overwrite it.
    ''' </summary>
    Private MyDefaultDBRec As DefaultDBRecord
    ''' <summary>
    ''' Get hands out a copy of the structure, so setting a field on the returned value changes
    ''' nothing here; assign a whole record through Set instead. DefAltVal is an array reference, so
    ''' the copy and the stored record share its elements.
    ''' </summary>
    Public Property DefaultDBRec() As DefaultDBRecord
        Get
            DefaultDBRec = MyDefaultDBRec
        End Get
        Set(ByVal Value As DefaultDBRecord)
            MyDefaultDBRec = Value
        End Set
    End Property

    Dim MyDefaultDBRecV89 As DefaultDBRecordV89
    ''' <summary>
    ''' Exposes the old-layout buffer last filled by PopulateFromMS8, with the same copy rules as
    ''' DefaultDBRec.
    ''' </summary>
    Public Property DefaultDBRecV89() As DefaultDBRecordV89
        Get
            DefaultDBRecV89 = MyDefaultDBRecV89
        End Get
        Set(ByVal Value As DefaultDBRecordV89)
            MyDefaultDBRecV89 = Value
        End Set
    End Property

    ''' <summary>
    ''' Prepares the preference file and must run before the other methods. It sets FileName and
    ''' FileExt, which the file methods join with MainDir to build the path. It also records the
    ''' record length they all open with. Status ends True only when InitDB reports success.
    ''' </summary>
    Public Sub DB_DefaultDBInit()

        ' Allocates indices 0 to 3 before the record is measured and before InitPrefs or
        ' PopulateFromMS8 write DefAltVal(0) to DefAltVal(3). Without this, those writes throw and
        ' both methods stop part way through in their Catch blocks.
        ReDim MyDefaultDBRec.DefAltVal(3)
        ' Every FileOpen on UserPrefs.ms9 uses this value as the record length, with each fixed
        ' string counted at its declared width.
        RealRecLength = Len(MyDefaultDBRec)

        FileName = "UserPrefs"
        FileExt = ".ms9"

        ' Only the Boolean result is used here: True sets Status and False clears it.
        If InitDB(AssignedFileNum, 3, RealRecLength, True) = True Then
            Try
                Status = True
            Catch ex As Exception
                Status = False
                FileClose(AssignedFileNum)
            End Try
        Else
            Status = False
        End If


    End Sub

    ''' <summary>
    ''' Reads record nRec into MyDefaultDBRec, replacing its previous contents. Record numbers start
    ''' at 1, and record 1 is where AddRec and Delete_Rec write DBInfo, so a preference read should
    ''' name a later slot. Status is False on any exception.
    ''' </summary>
    Public Sub DBFileGet(ByVal nRec As Integer)


        Try

            AssignedFileNum = FreeFile()
            ' Opens in Random mode with shared access and the record length from DB_DefaultDBInit.
            ' The path is MainDir followed by the trimmed name and extension, for example MainDir
            ' & "UserPrefs" & ".ms9".
            FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, , OpenShare.Shared, RealRecLength)

            FileGet(AssignedFileNum, MyDefaultDBRec, nRec)

            ' Closed straight after the read, so no handle stays open between calls.
            FileClose(AssignedFileNum)

            Status = True

        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try

    End Sub
    ''' <summary>
    ''' Removes record RecNum by moving each later record down one slot, then lowers the count in
    ''' DBInfo and rewrites record 1. AddRec writes at DBInfo.DBNumRecords before raising it, so
    ''' that value is the next free slot and the last used one is DBNumRecords - 1. For example,
    ''' with DBNumRecords = 6 and RecNum = 3, record 4 moves to 3 and record 5 to 4. The count drops
    ''' to 5, and the old copy in slot 5 stays on disk until AddRec overwrites it.
    ''' </summary>
    Public Sub Delete_Rec(ByVal RecNum As Integer)

        Dim n As Long

        Try

            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, , OpenShare.Shared, RealRecLength)

            ' When RecNum is the last used record, the loop runs zero times and only the count
            ' changes. MyDefaultDBRec serves as the buffer, so afterwards it holds the last record
            ' moved.
            For n = RecNum + 1 To DBInfo.DBNumRecords - 1
                FileGet(AssignedFileNum, MyDefaultDBRec, n)
                FilePut(AssignedFileNum, MyDefaultDBRec, n - 1)
            Next

            ' Lowered before record 1 is rewritten, so the header saved on disk carries the new
            ' count.
            DBInfo.DBNumRecords -= 1

            FilePut(AssignedFileNum, DBInfo, 1)

            FileClose(AssignedFileNum)

            Status = True

        Catch ex As Exception

            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub
    ''' <summary>
    ''' Appends SDefaultDBRecord at slot DBInfo.DBNumRecords, then raises the count and writes
    ''' DBInfo back to record 1 so the next append lands one slot further on. For example, with
    ''' DBNumRecords = 5 the record goes to slot 5 and the header then stores 6.
    ''' </summary>
    Public Sub AddRec(ByVal SDefaultDBRecord As DefaultDBRecord)

        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, , OpenShare.Shared, RealRecLength)

            FilePut(AssignedFileNum, SDefaultDBRecord, DBInfo.DBNumRecords)
            ' Raised only after the record write returns and before the header write, so the saved
            ' header includes the new record. If the header write throws, the in-memory count has
            ' already moved on while record 1 still holds the old count.
            DBInfo.DBNumRecords += 1
            FilePut(AssignedFileNum, DBInfo, 1)
            FileClose(AssignedFileNum)
            Status = True
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)

        End Try
    End Sub
    ''' <summary>
    ''' Overwrites record nRec in place without touching DBInfo. A write past the last used slot
    ''' therefore does not make the stored count include it.
    ''' </summary>
    Public Sub DBFilePut(ByVal nRec As Integer, ByVal SDefaultDBRecord As DefaultDBRecord)


        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, , OpenShare.Shared, RealRecLength)

            FilePut(AssignedFileNum, SDefaultDBRecord, nRec)
            FileClose(AssignedFileNum)

            Status = True

        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try



    End Sub
    ''' <summary>
    ''' Fills MyDefaultDBRec with default preferences in memory only; nothing reaches the file until
    ''' the record goes to DBFilePut or AddRec. Any exception is swallowed, leaving every field
    ''' after the failing line as it was, so DB_DefaultDBInit must already have allocated DefAltVal.
    ''' Fields not assigned here keep their previous values, such as the window and database
    ''' geometry, the sort and group names, ColorTabsFont and DefFirstTime.
    ''' </summary>
    Public Sub InitPrefs()

        Try

            With MyDefaultDBRec
 
                .DefVersion = "9.0.0"
                ' The data folder is built from MainDir, and the result must fit the 128-character
                ' field when written.
                .DefgblDataDir = Trim(MainDir + "MyData\")
                .DefUserName = "MyData"
                .DefShowManual = True
                .DefClearOnAdd = False
                .DefUniqueItemMax = 1

                .DefAutoBackup = False
                .DefMultiUser = 0
                .DefPassAct = False
                .DefPassword = ""

                .DefX = 1
                .DefY = 1
                .DefM = False

                ' The working area less 10 pixels makes the defaults depend on the machine
                ' InitPrefs runs on. For example, a 1920 by 1040 working area gives 1910 by 1030.
                .DefWidth = My.Computer.Screen.WorkingArea.Width - 10
                .DefHeight = My.Computer.Screen.WorkingArea.Height - 10


                .DefULX = -1
                .DefULY = -1

                .DefBlankMode = ""

                .DefFontNormal = "Arial"
                .DefCollectionExpand = "My Collections"

                .DefFontBoldNormal = False
                .DefFontBoldHeading = True

                .DefFontItalicNormal = False
                .DefFontItalicHeading = False

                .DefFontForeColorNormal = 0
                .DefFontForeColorHeading = 0

                .DefFontBackColorNormal = 7829367  ' RGB(119, 119, 119)
                .DefFontBackColorHeading = 7829367  ' RGB(119, 119, 119)

                .DefFontMarginX = 0.25
                .DefFontMarginY = 0.25

                .DefFontSizeHeading = 10
                .DefFontSizeNormal = 9

                .DefValueFormat = "Y"
                .DefCertMultiplier = 1
                .DefRawMultiplier = 1
                .DefUpdateValuesMode = 0
                .DefAutoCost = False
                .DefPrefix = "$"
                .DefSuffix = ""
                .DefDecPoint = "."
                .DefBarCodeTime = 2

                ' Assigning Nothing to a Decimal gives 0, so these amounts start at zero, like the
                ' Long fields set to 0 beside them.
                .IBlanketCoverage = Nothing
                .ISecureMax = Nothing
                .ISecureMid = Nothing
                .ISecureLow = Nothing
                .IBlanketCost = Nothing
                .IScheduledCost = Nothing
                .ICompany = ""
                .IScheduledPieces = 0
                .IScheduledValue = Nothing
                .IScheduledAmount = Nothing
                .IScheduledCurrent = 0
                .IPolicyNum = ""

                .DefQuickAdd = 0
                .DefNoToolTips = True
                .DefNoSubTotals = False

                .DefGridBackColor = 7829367 'RGB(119, 119, 119)

                .DefPanelHeight = 4000

                .DefNoHelperScreen = False

                .DefQRAlign = "Center"
                .DefQRHBold = False
                .DefQRHItalic = False
                .DefQRHName = "Arial"
                .DefQRHSize = 10

                .DefAltVal(0) = True
                .DefAltVal(1) = True
                .DefAltVal(2) = True
                .DefAltVal(3) = True

                .DefSpotGold = 1400
                .DefSpotSilver = 35
                .DefSpotPlatinum = 1800
                .DefSpotPalladium = 2000


                ' Dividing by 4 or 5 yields a Double, which Option Strict Off lets VB convert to
                ' Long, rounding a tie to the even integer. For example, a width of 1366 gives
                ' 341.5 and so 342, and a height of 1040 gives 208.
                .DefWindowLeft = My.Computer.Screen.WorkingArea.Width / 4
                .DefWindowTop = My.Computer.Screen.WorkingArea.Height / 5

                .DefSyncAct = False
                .DefV5NewItem = True

                .DefAutoID = False
                .DefAutoPrefix = 0

                ' ToArgb includes the alpha byte, so an opaque color is stored as a negative
                ' number (Black gives -16777216). Plain RGB values such as 7829367, used for the
                ' grid and font colors, are not stored this way. Color.FromArgb turns these stored
                ' values back into the named colors.
                .ColorUBar = System.Drawing.Color.Black.ToArgb
                .ColorTabs = System.Drawing.Color.RoyalBlue.ToArgb
                .ColorStatus = System.Drawing.Color.Beige.ToArgb
                .ColorPreferences = System.Drawing.Color.Teal.ToArgb
                .ColorPreferencesBlend = System.Drawing.Color.Cyan.ToArgb

                .ValueTableState = True

                .ValueLow = 3
                .ValueLowActive = True

                ' PopulateFromMS8 writes the same multiplier set, so a migrated record and a fresh
                ' one start with identical values here.
                .ValueMult100 = 0.65
                .ValueMult100To500 = 0.7
                .ValueMult500To5000 = 0.8
                .ValueMult5000 = 0.9
                .ValueMultScarce = 1

                .DefExtrasV10 = ""
                .DefExtras = ""

                .DatabaseExpanded = True


            End With

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Migrates preferences from UserPrefs.ms8. It reads record 4 of that file in the old layout
    ''' and copies most of the fields both layouts share into MyDefaultDBRec. ColorTabsFont, the
    ''' guide and window sizes and the database geometry are not copied. It fills the newer value
    ''' fields with the constants InitPrefs uses and appends the result to the current file.
    ''' Unassigned fields keep what MyDefaultDBRec already held, so calling InitPrefs first gives
    ''' them defaults. DB_DefaultDBInit must have run so AddRec has a file name and record length.
    ''' </summary>
    Public Sub PopulateFromMS8()

        ' The old-layout buffer needs its four DefAltVal elements before FileGet fills it and
        ' before they are copied below.
        ReDim MyDefaultDBRecV89.DefAltVal(3)

        Dim AFNum As Integer, n As Long

        Try

            AFNum = FreeFile()
            ' Opens the old file directly by name with the old structure's length, independent of
            ' FileName and RealRecLength.
            FileOpen(AFNum, MainDir & "UserPrefs.ms8", OpenMode.Random, , OpenShare.Shared, Len(MyDefaultDBRecV89))
            ' The loop runs exactly once, for record 4; no other record of the old file is read.
            For n = 4 To 4

                FileGet(AFNum, MyDefaultDBRecV89, n)

                With MyDefaultDBRec

                    .DefVersion = MyDefaultDBRecV89.DefVersion
                    .DefgblDataDir = MyDefaultDBRecV89.DefgblDataDir
                    .DefUserName = MyDefaultDBRecV89.DefUserName
                    .DefShowManual = MyDefaultDBRecV89.DefShowManual
                    .DefClearOnAdd = MyDefaultDBRecV89.DefClearOnAdd
                    .DefUniqueItemMax = MyDefaultDBRecV89.DefUniqueItemMax

                    .DefAutoBackup = MyDefaultDBRecV89.DefAutoBackup
                    .DefMultiUser = MyDefaultDBRecV89.DefMultiUser
                    .DefPassAct = MyDefaultDBRecV89.DefPassAct
                    .DefPassword = MyDefaultDBRecV89.DefPassword

                    .DefX = MyDefaultDBRecV89.DefX
                    .DefY = MyDefaultDBRecV89.DefY
                    .DefM = MyDefaultDBRecV89.DefM


                    .DefWidth = MyDefaultDBRecV89.DefWidth
                    .DefHeight = MyDefaultDBRecV89.DefHeight

                    .DefULX = MyDefaultDBRecV89.DefULX
                    .DefULY = MyDefaultDBRecV89.DefULY

                    .DefBlankMode = MyDefaultDBRecV89.DefBlankMode

                    .DefFontNormal = MyDefaultDBRecV89.DefFontNormal
                    .DefCollectionExpand = MyDefaultDBRecV89.DefCollectionExpand

                    .DefFontBoldNormal = MyDefaultDBRecV89.DefFontBoldNormal
                    .DefFontBoldHeading = MyDefaultDBRecV89.DefFontBoldHeading

                    .DefFontItalicNormal = MyDefaultDBRecV89.DefFontItalicNormal
                    .DefFontItalicHeading = MyDefaultDBRecV89.DefFontItalicHeading

                    .DefFontForeColorNormal = MyDefaultDBRecV89.DefFontForeColorNormal
                    .DefFontForeColorHeading = MyDefaultDBRecV89.DefFontForeColorHeading

                    .DefFontBackColorNormal = MyDefaultDBRecV89.DefFontBackColorNormal
                    .DefFontBackColorHeading = MyDefaultDBRecV89.DefFontBackColorHeading

                    .DefFontMarginX = MyDefaultDBRecV89.DefFontMarginX
                    .DefFontMarginY = MyDefaultDBRecV89.DefFontMarginY

                    .DefFontSizeHeading = MyDefaultDBRecV89.DefFontSizeHeading
                    .DefFontSizeNormal = MyDefaultDBRecV89.DefFontSizeNormal

                    .DefValueFormat = MyDefaultDBRecV89.DefValueFormat
                    .DefCertMultiplier = MyDefaultDBRecV89.DefCertMultiplier
                    .DefRawMultiplier = MyDefaultDBRecV89.DefRawMultiplier
                    .DefUpdateValuesMode = MyDefaultDBRecV89.DefUpdateValuesMode
                    .DefAutoCost = MyDefaultDBRecV89.DefAutoCost
                    .DefPrefix = MyDefaultDBRecV89.DefPrefix
                    .DefSuffix = MyDefaultDBRecV89.DefSuffix
                    .DefDecPoint = MyDefaultDBRecV89.DefDecPoint
                    .DefBarCodeTime = MyDefaultDBRecV89.DefBarCodeTime

                    .IBlanketCoverage = MyDefaultDBRecV89.IBlanketCoverage
                    .ISecureMax = MyDefaultDBRecV89.ISecureMax
                    .ISecureMid = MyDefaultDBRecV89.ISecureMid
                    .ISecureLow = MyDefaultDBRecV89.ISecureLow
                    .IBlanketCost = MyDefaultDBRecV89.IBlanketCost
                    .IScheduledCost = MyDefaultDBRecV89.IScheduledCost
                    .ICompany = MyDefaultDBRecV89.ICompany
                    .IScheduledPieces = MyDefaultDBRecV89.IScheduledPieces
                    .IScheduledValue = MyDefaultDBRecV89.IScheduledValue
                    .IScheduledAmount = MyDefaultDBRecV89.IScheduledAmount
                    .IScheduledCurrent = MyDefaultDBRecV89.IScheduledCurrent
                    .IPolicyNum = MyDefaultDBRecV89.IPolicyNum

                    .DefQuickAdd = MyDefaultDBRecV89.DefQuickAdd
                    .DefNoToolTips = MyDefaultDBRecV89.DefNoToolTips
                    .DefNoSubTotals = MyDefaultDBRecV89.DefNoSubTotals

                    .DefGridBackColor = MyDefaultDBRecV89.DefGridBackColor


                    .DefPanelHeight = MyDefaultDBRecV89.DefPanelHeight


                    .DefNoHelperScreen = MyDefaultDBRecV89.DefNoHelperScreen


                    .DefQRAlign = MyDefaultDBRecV89.DefQRAlign
                    .DefQRHBold = MyDefaultDBRecV89.DefQRHBold
                    .DefQRHItalic = MyDefaultDBRecV89.DefQRHItalic
                    .DefQRHName = MyDefaultDBRecV89.DefQRHName
                    .DefQRHSize = MyDefaultDBRecV89.DefQRHSize

                    ' Writing these requires MyDefaultDBRec.DefAltVal to be allocated. Otherwise
                    ' the exception jumps to the Catch and nothing is appended to the new file.
                    .DefAltVal(0) = MyDefaultDBRecV89.DefAltVal(0)
                    .DefAltVal(1) = MyDefaultDBRecV89.DefAltVal(1)
                    .DefAltVal(2) = MyDefaultDBRecV89.DefAltVal(2)
                    .DefAltVal(3) = MyDefaultDBRecV89.DefAltVal(3)


                    .DefSpotGold = MyDefaultDBRecV89.DefSpotGold
                    .DefSpotSilver = MyDefaultDBRecV89.DefSpotSilver
                    .DefSpotPlatinum = MyDefaultDBRecV89.DefSpotPlatinum
                    .DefSpotPalladium = MyDefaultDBRecV89.DefSpotPalladium


                    .DefWindowLeft = MyDefaultDBRecV89.DefWindowLeft
                    .DefWindowTop = MyDefaultDBRecV89.DefWindowTop

                    .DefSyncAct = MyDefaultDBRecV89.DefSyncAct
                    .DefV5NewItem = MyDefaultDBRecV89.DefV5NewItem

                    .DefAutoID = MyDefaultDBRecV89.DefAutoID
                    .DefAutoPrefix = MyDefaultDBRecV89.DefAutoPrefix


                    .ColorUBar = MyDefaultDBRecV89.ColorUBar
                    .ColorTabs = MyDefaultDBRecV89.ColorTabs

                    .ValueTableState = MyDefaultDBRecV89.ValueTableState

                    ' The old layout has no such fields, so they get the same constants InitPrefs
                    ' uses.
                    .ValueLow = 3
                    .ValueLowActive = True

                    .ValueMult100 = 0.65
                    .ValueMult100To500 = 0.7
                    .ValueMult500To5000 = 0.8
                    .ValueMult5000 = 0.9
                    .ValueMultScarce = 1

                    .DefExtrasV10 = ""
                    .DefExtras = ""

                    ' Marks the migrated record with DefFirstTime True, a field InitPrefs leaves
                    ' untouched.
                    .DefFirstTime = True

                End With

                ' Appends the same record twice, at two consecutive slots. The second append runs
                ' only if the first set Status True, and its result decides the delete below. For
                ' example, with DBNumRecords = 2 the copies go to slots 2 and 3 and the header
                ' ends at 4.
                AddRec(MyDefaultDBRec)
                If Status Then AddRec(MyDefaultDBRec)

                ' The old file has to be closed before Kill can delete it.
                FileClose(AFNum)
                ' The old file is deleted only when the open and the read above completed without
                ' throwing and both writes to the new file succeeded. Otherwise UserPrefs.ms8 is
                ' left in place.
                If Status Then Kill(MainDir & "UserPrefs.ms8")
            Next

        Catch ex As Exception
            ' An exception from the open, the read or the copying lands here before either append,
            ' so nothing is added to the new file and UserPrefs.ms8 stays.
            FileClose(AFNum)

        End Try

    End Sub

End Class
