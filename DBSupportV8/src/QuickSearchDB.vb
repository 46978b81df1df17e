' Stores saved quick-search and report settings in a random-access file where each entry is a pair
' of fixed-length slots: a QuickRSRecord0 followed by a QuickRSRecord1 in the next slot, with the
' DBInfo header rewritten to slot 1 whenever the entry count changes. DB_QuickSearchDBInit must
' run first, because it sizes the structure arrays and sets RealRecLength, which every later
' FileOpen uses as the slot width. DBFileGet loads a pair into the private copies exposed by
' QuickRSRec0 and QuickRSRec1, and DBFilePut overwrites a pair in place. AddRec appends a pair at
' DBInfo.DBNumRecords, and DeleteRec closes the gap by shifting later pairs down. Each method
' opens and closes the file itself and reports through Status or an error message.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Public Class QuickSearchDB
    Inherits Database.Database

    ''' <summary>
    ''' First slot of each stored pair, holding search criteria, report layout and quick-list layout
    ''' settings. FileGet and FilePut lay its fields out in declaration order at their fixed widths.
    ''' Reordering, resizing or inserting a field therefore shifts every later field, and existing
    ''' files are then read misaligned. Its serialized size must also fit within RealRecLength.
    ''' </summary>
    Public Structure QuickRSRecord0
<VBFixedString(16), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=16)> Public QType As String '====== QuickSearch, BSRec, DSRec, ESRec
<VBFixedString(128), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=128)> Public QName As String
<VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Public QOwner As String

       '*************************** { DO NOT ALTER ORDER } *************************************
        '*********************** { THIS PART CORRESPONDS TO QSFIELDS.CGI } **********************
        '****************************************************************************************

        Public QSNumParms As Integer

        ''' <summary>
        ''' VBFixedArray(16) is an upper bound, so each of these arrays holds 17 entries, 0 to 16.
        ''' DB_QuickSearchDBInit ReDims them to exactly that size so their serialized width matches
        ''' the attribute.
        ''' </summary>
        <VBFixedArray(16), VBFixedString(64)> Public QSSelValue() As String
        <VBFixedArray(16), VBFixedString(64)> Public QSSelValueB() As String
        <VBFixedArray(16), VBFixedString(64)> Public QSFieldName() As String
        <VBFixedArray(16), VBFixedString(16)> Public QSOperName() As String

        '****************************************************************************************
        '******************************* { END CORRESPONDS } ************************************
        '*************************** { DO NOT ALTER ORDER } *************************************


        '*************************** { DO NOT ALTER ORDER } *************************************
        '***************** { THIS PART CORRESPONDS TO REPTYPES.CGI } ****************************
        '****************************************************************************************

<VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=64)> Public QRName As String
<VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=64)> Public QRRepType As String  '=== SUMMARY OR LISTING OR LISTING SUMMARY OR QUICK LIST OF SLIDES
Public RepOrientation As Integer ' 0 IS PORTRAIT OR 1 IS LANDSCAPE
Public RepSummaryOnly As Boolean ' FOR LISTINGS SHOW ONLY THE SUMMARY LINE
Public RepCollectionsSelectMode As Integer
Public QRHeader As Boolean ' STILL USING QR PREPENDED INCASE NEED TO INCLUDE OTHER VARIABLES FROM LS AND CS
Public QRFooter As Boolean
Public QRTitle As Boolean
Public QRTrailer As Boolean
Public QRSummary As Boolean
Public QRDetail As Boolean     'THESE ARE BOOLEAN FOR LISTING
Public QROnePerPage As Boolean
'PREF STRING SHOULD BE A DELIMITED STRING CONTAINING THE SELECTION INFO ON SEARCH PARMS.
<VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Public QRPrefStfring As String
<VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=64)> Public QRRepFormatName As String
<VBFixedString(256), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=256)> Public QRHeaderText As String
<VBFixedString(256), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=256)> Public QRTitleText As String
<VBFixedString(256), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=256)> Public QRFooterText As String
<VBFixedString(256), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=256)> Public QRTrailerText As String
<VBFixedString(8), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=8)> Public QRHeaderAlign As String
<VBFixedString(8), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=8)> Public QRTitleAlign As String
<VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Public QRHeaderFontName As String
<VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Public QRTitleFontName As String
<VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Public QRDefaultFontName As String

Public QRHeaderFontSize As Integer
Public QRTitleFontSize As Integer
Public QRHeaderFontBold As Boolean
Public QRDefaultFontSize As Integer
Public QRTitleFontBold As Boolean
Public QRHeaderFontItalic As Boolean
Public QRTitleFontItalic As Boolean
Public QRHeaderColor As Long
Public QRTitleColor As Long
'Variables only used for listings
Public QRFilterType As Integer
<VBFixedString(256), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=256)> Public QRTotals As String
Public QRColTotalWidth As Long

'Variables only used for collections
<VBFixedString(1024), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1024)> Public QRCollections As String

'****************************************************************************************
'******************************* { END CORRESPONDS } ************************************
'*************************** { DO NOT ALTER ORDER } *************************************

<VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=64)> Public QRQSName As String
<VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=64)> Public QRCollType As String
'These are always 7x3 but just have one maxed out at 10
Public QLSCols As Integer
Public QLSRows As Integer
Public QLSColDelta As Single
Public QLSRowDelta As Single
Public QLSTopOff As Single
Public QLSLeftOff As Single
Public QLSWidth As Single
Public QLSHeight As Single
''' <summary>
''' VBFixedArray(7, 3) gives an 8 by 4 grid, indices 0 to 7 and 0 to 3, and QLSPSel likewise holds 8
''' entries; both must keep matching the ReDim in DB_QuickSearchDBInit.
''' </summary>
<VBFixedArray(7, 3)> Public QLSPic(,) As Double
<VBFixedArray(7)> Public QLSPSel() As Integer
Public QLSPageWidth As Single
Public QLSPageHeight As Single
Public QLSNumFields As Integer
Public LSLimitToText As Boolean
'These are new vars for collections based report
Public QRCTrailerWant As Boolean
Public QRCTrailerAnalysis As Boolean
Public QRCTrailerSummary As Boolean
Public QRCHeaderSummary As Boolean
Public QRCHeaderTOC As Boolean
Public QRCTrailerEstate As Boolean
Public QRCTrailerValue As Boolean
<VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=64)> Public QRCTitleFileName As String
<VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=64)> Public QRCTrailerFileName As String
<VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=64)> Public QRCFooterFileName As String
<VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=64)> Public QRCHeaderFileName As String

''' <summary>
''' Last field of the record; its 754 fixed characters count toward the serialized size, so changing
''' its width changes the length that must fit in RealRecLength.
''' </summary>
<VBFixedString(754), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=754)> Public QExtra As String
'****************************************************************************************
'*************************** { DO NOT ALTER ORDER BEFORE THIS POINT} *********************
'*************************** { ADD TO CHANGE TO CURRENT STRUCTURE LEVEL} *******************
'*************************** { THIS PTR REMOVE RECORDS IN SAME STRUCT} ********************
'***************************** { ADD ONLY ONE STRUCTURE PER PTR } ** ***********************
'****************************************************************************************
    End Structure

    ''' <summary>
    ''' Second slot of each pair, always stored immediately after its QuickRSRecord0. Its 18 arrays
    ''' each hold 65 entries (upper bound 64). Its serialized length is what DB_QuickSearchDBInit
    ''' takes as the slot width for the whole file.
    ''' </summary>
    Public Structure QuickRSRecord1

<VBFixedString(16), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=16)> Public QType As String 'FOR GENERIC PURPOSES
        '*********************************************************
        '*********** ESTATE VARS ASSOCD WITH LEVELS***************
        '*********************************************************
<VBFixedArray(64)> Public RepCollectP1() As Integer ' => DflSortOrder
<VBFixedArray(64)> Public RepCollectP2() As Integer '=> POfRec
<VBFixedArray(64)> Public RepCollectP3() As Integer ' => NumCHild
<VBFixedArray(64)> Public RepCollectLots() As Integer
<VBFixedArray(64)> Public RepCollectItems() As Integer
<VBFixedArray(64)> Public RepCollectValue() As Single
<VBFixedArray(64)> Public RepCollectCost() As Single
<VBFixedArray(64)> Public RepCollectProfit() As Single
<VBFixedArray(64)> Public RepCollectSold() As Single
<VBFixedArray(64)> Public RepCollectP4() As Integer
''' <summary>
''' Each name is written at a fixed 64 characters and each extension at 24, whatever length the
''' string has in memory.
''' </summary>
<VBFixedArray(64), VBFixedString(64)> Public RepCollName() As String
<VBFixedArray(64), VBFixedString(24)> Public RepCollExt() As String
<VBFixedArray(64)> Public RepCollectP5() As Integer
<VBFixedArray(64)> Public RepCollectInclude() As Boolean
<VBFixedArray(64)> Public RepCollectB2() As Boolean
<VBFixedArray(64)> Public RepCollectP6() As Integer  ' => DflLevelRelationship and used for how THUMBNAIL is use
<VBFixedArray(64)> Public RepCollectP7() As Integer  ' => number of rows and cols used if using owner page stuff.
<VBFixedArray(64)> Public RepCollectB1() As Boolean   'POBAttrib
    End Structure

    ''' <summary>
    ''' Holds a file number only between a method's FileOpen and FileClose; the file methods each
    ''' take a fresh one from FreeFile, while DB_QuickSearchDBInit hands it to InitDB.
    ''' </summary>
    Private AssignedFileNum As Integer
    Private errSM As New ErrorMsg.ErrorMsg

    ''' <summary>
    ''' Cached current pair, filled by DBFileGet and also overwritten as a side effect by
    ''' DeleteRec's shifting loop; AddRec and DBFilePut leave it untouched.
    ''' </summary>
    Private MyQuickRSRec As QuickRSRecord0
    ''' <summary>
    ''' Get returns a copy of the structure, but the copy shares its array fields with the cached
    ''' one. Assigning an element such as QuickRSRec0.QSSelValue(0) therefore changes the cached
    ''' record, while scalar fields change only by assigning a whole structure through Set.
    ''' </summary>
    Public Property QuickRSRec0() As QuickRSRecord0
        Get

            QuickRSRec0 = MyQuickRSRec

        End Get
        Set(ByVal Value As QuickRSRecord0)

            MyQuickRSRec = Value

        End Set
    End Property
    Private MyQuickRSRec1 As QuickRSRecord1
    Public Property QuickRSRec1() As QuickRSRecord1
        Get

            QuickRSRec1 = MyQuickRSRec1

        End Get
        Set(ByVal Value As QuickRSRecord1)

            MyQuickRSRec1 = Value

        End Set
    End Property
    ''' <summary>
    ''' Must run before any other method. The ReDims give every array the bounds its VBFixedArray
    ''' attribute declares, and only then is RealRecLength measured.
    ''' </summary>
    Public Sub DB_QuickSearchDBInit()

        ReDim MyQuickRSRec.QSSelValue(16)
        ReDim MyQuickRSRec.QSSelValueB(16)
        ReDim MyQuickRSRec.QSFieldName(16)
        ReDim MyQuickRSRec.QSOperName(16)
        ReDim MyQuickRSRec.QLSPic(7, 3)
        ReDim MyQuickRSRec.QLSPSel(7)
        ReDim MyQuickRSRec1.RepCollectP1(64)
        ReDim MyQuickRSRec1.RepCollectP2(64)
        ReDim MyQuickRSRec1.RepCollectP3(64)
        ReDim MyQuickRSRec1.RepCollectLots(64)
        ReDim MyQuickRSRec1.RepCollectItems(64)
        ReDim MyQuickRSRec1.RepCollectValue(64)
        ReDim MyQuickRSRec1.RepCollectCost(64)
        ReDim MyQuickRSRec1.RepCollectProfit(64)
        ReDim MyQuickRSRec1.RepCollectSold(64)
        ReDim MyQuickRSRec1.RepCollectP4(64)
        ReDim MyQuickRSRec1.RepCollName(64)
        ReDim MyQuickRSRec1.RepCollExt(64)
        ReDim MyQuickRSRec1.RepCollectP5(64)
        ReDim MyQuickRSRec1.RepCollectInclude(64)
        ReDim MyQuickRSRec1.RepCollectB2(64)
        ReDim MyQuickRSRec1.RepCollectP6(64)
        ReDim MyQuickRSRec1.RepCollectP7(64)
        ReDim MyQuickRSRec1.RepCollectB1(64)
        ' Len counts the fixed strings and arrays at their declared sizes. This value becomes the
        ' slot width for every FileOpen in this class, so QuickRSRecord0 and the DBInfo header
        ' must fit within it too.
        RealRecLength = Len(MyQuickRSRec1)
        Dim NumRecs As Integer
        ' Status ends True only when InitDB reports success; otherwise it is set False.
        If Me.InitDB(AssignedFileNum, 3, NumRecs, True) = True Then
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
    ''' RecNum must be the first slot of a pair. Each later pair is copied two slots down over the
    ''' deleted one, then the count drops by 2 and the header in slot 1 is rewritten. Example: with
    ''' DBInfo.DBNumRecords 8 and RecNum 2, the loop runs for ctr 4 and 6, moving slots 4,5 to 2,3
    ''' and 6,7 to 4,5, and the count becomes 6. The old slots 6 and 7 stay in the file beyond the
    ''' count.
    ''' </summary>
    Public Sub DeleteRec(ByVal RecNum As Long)
        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, , OpenShare.Shared, RealRecLength)
            Dim ctr As Long
            For ctr = RecNum + 2 To DBInfo.DBNumRecords - 1 Step 2
                ' Reads into the cached fields, so after a delete QuickRSRec0 and QuickRSRec1 hold
                ' the last pair moved rather than what DBFileGet loaded.
                FileGet(AssignedFileNum, MyQuickRSRec, ctr)
                FileGet(AssignedFileNum, MyQuickRSRec1, ctr + 1)
                FilePut(AssignedFileNum, MyQuickRSRec, ctr - 2)
                FilePut(AssignedFileNum, MyQuickRSRec1, ctr - 1)
            Next
            DBInfo.DBNumRecords = DBInfo.DBNumRecords - 2
            FilePut(AssignedFileNum, DBInfo, 1)
            FileClose(AssignedFileNum)
        Catch ex As Exception
            ' Failure is reported by a message only; Status is left as it was.
            errSM.DisplayMsg(16, 0)
            FileClose(AssignedFileNum)
        End Try
    End Sub
    ''' <summary>
    ''' Appends the pair at the slot DBInfo.DBNumRecords names and the one after it, then advances
    ''' that value by 2 so it points past the new pair. For example, at 6 the pair goes to slots 6
    ''' and 7 and the count becomes 8.
    ''' </summary>
    Public Sub AddRec(ByVal SQuickSRRec As QuickRSRecord0, ByVal SQuickSRRec1 As QuickRSRecord1)
        Try

            AssignedFileNum = FreeFile()

            FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, , OpenShare.Shared, RealRecLength)

            FilePut(AssignedFileNum, SQuickSRRec, DBInfo.DBNumRecords)
            FilePut(AssignedFileNum, SQuickSRRec1, DBInfo.DBNumRecords + 1)

            DBInfo.DBNumRecords = DBInfo.DBNumRecords + 2
            ' The header is rewritten in slot 1 so the new count persists; a failure in either
            ' FilePut above jumps to the catch and skips the count update.
            FilePut(AssignedFileNum, DBInfo, 1)


            FileClose(AssignedFileNum)

        Catch ex As Exception

            ' Like DeleteRec, AddRec reports failure only through this message and never sets
            ' Status.
            errSM.DisplayMsg(16, 0)

            FileClose(AssignedFileNum)

        End Try
    End Sub
    ''' <summary>
    ''' Loads slots RecNum and RecNum + 1 into the cached pair read through QuickRSRec0 and
    ''' QuickRSRec1. RecNum should be the first slot of a pair, or the two structures come from
    ''' mismatched slots. Status tells the caller whether both reads succeeded.
    ''' </summary>
    Public Sub DBFileGet(ByVal RecNum As Long)

        Try

            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, , OpenShare.Shared, RealRecLength)

            FileGet(AssignedFileNum, MyQuickRSRec, RecNum)
            FileGet(AssignedFileNum, MyQuickRSRec1, RecNum + 1)


            FileClose(AssignedFileNum)

            Status = True
        Catch ex As Exception

            Status = False

            FileClose(AssignedFileNum)

        End Try

    End Sub
    ''' <summary>
    ''' Overwrites the pair at RecNum in place without changing DBInfo.DBNumRecords, so it suits
    ''' updating existing entries; new entries go through AddRec. The cached copies are not
    ''' refreshed, so QuickRSRec0 keeps its old values until the next DBFileGet.
    ''' </summary>
    Public Sub DBFilePut(ByVal RecNum As Long, ByVal SQuickSRRec As QuickRSRecord0, ByVal SQuickSRRec1 As QuickRSRecord1)
        Try
            AssignedFileNum = FreeFile()

            FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, , OpenShare.Shared, RealRecLength)

            FilePut(AssignedFileNum, SQuickSRRec, RecNum)
            FilePut(AssignedFileNum, SQuickSRRec1, RecNum + 1)


            FileClose(AssignedFileNum)

            Status = True


        Catch ex As Exception

            ' Status False means at least one of the two writes failed, so the first slot may
            ' already hold the new data while the second does not.
            Status = False

            FileClose(AssignedFileNum)
        End Try
    End Sub
End Class
