' Stores report and label layout records in a random-access file through the inherited Database
' base. Each instance uses one of two fixed-length record shapes: LabelFormatRecord, with 64-bound
' field arrays and sheet geometry, or ListFmtDBRecord, with 32-bound field arrays. The matching
' init method must run first, since it allocates the record's arrays, sets RealRecLength and calls
' InitDB, and every later open depends on that length. Slot 1 holds the DBInfo header, whose
' DBNumRecords is both the next free slot and the limit for shifts on delete. Methods report
' success through Status rather than raising errors.
Imports Database
Public Class ListFormatDB
    Inherits Database.Database
    
    ''' <summary>
    ''' Reassigned by FreeFile at the start of each I/O method and closed before that method
    ''' returns, so it names an open file only during a call.
    ''' </summary>
    Private AssignedFileNum As Integer
    
    ''' <summary>
    ''' Buffer for the list shape: DBFileGet reads into it, and DeleteRec uses it as scratch while
    ''' shifting, so a delete replaces whatever was loaded.
    ''' </summary>
    Private MyListFmtDBRec As ListFmtDBRecord
    
    ''' <summary>
    ''' Buffer for the label shape, filled by DBFileGetLabel and overwritten as scratch by
    ''' DeleteRecLabel.
    ''' </summary>
    Private MyLabelFormatRec As LabelFormatRecord
    
    ''' <summary>
    ''' The VBFixedArray and VBFixedString attributes give each member a fixed byte size for
    ''' FilePut, and array bounds are inclusive, so VBFixedArray(64) means indices 0 to 64 (65
    ''' entries) and (7, 3) means 8 by 4.
    ''' </summary>
    Public Structure LabelFormatRecord
        <VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=64)> Public LSDesc As String
        Dim LSCols As Integer
        Dim LSRows As Integer
        Dim LSColDelta As Single
        Dim LSRowDelta As Single
        Dim LSTopOff As Single
        Dim LSLeftOff As Single
        Dim LSWidth As Single
        Dim LSHeight As Single
        <VBFixedArray(7, 3)> Public LSPic(,) As Double
        <VBFixedArray(7)> Public LSPSel() As Integer
        Dim LSPageWidth As Single
        Dim LSPageHeight As Single
        ' new for report -----------------------------------------------
        Dim RepNumFields As Integer
        <VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=64)> Public RepName As String
        ''' <summary>
        ''' Each element is padded or cut to 80 characters on write; VBFixedArray(4) gives five
        ''' header lines and VBFixedArray(2) gives three footer lines.
        ''' </summary>
        <VBFixedString(80), VBFixedArray(4)> Public RepHeader() As String
        <VBFixedString(80), VBFixedArray(2)> Public RepFooter() As String
        <VBFixedArray(8)> Public RepColors() As Integer
        <VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Public RepFontName As String
        Dim RepFontBold As Boolean
        Dim RepFontSize As Integer
        Dim RepFontItalic As Boolean
        ' for each property
        <VBFixedArray(64)> Public RepPLLength() As Integer
        <VBFixedArray(64)> Public RepPLRec() As Integer
        <VBFixedArray(64)> Public RepPLIndex() As Integer
        <VBFixedArray(64)> Public RepPLFormat() As Integer
        <VBFixedString(24), VBFixedArray(64)> Public RepPLCap() As String
        <VBFixedArray(64)> Public RepPLFType() As Integer
        <VBFixedArray(64)> Public RepPLComboIndex() As Integer
        <VBFixedArray(64)> Public RepFieldULX() As Single
        <VBFixedArray(64)> Public RepFieldULY() As Single
        <VBFixedArray(64)> Public RepFieldWidth() As Single
        <VBFixedArray(64)> Public RepFieldHeight() As Single
        <VBFixedArray(64)> Public RepAsgField() As Integer
        ' supports designation of label field to a report field
        <VBFixedString(64), VBFixedArray(64)> Public RepPLCap2() As String
        ' supports two additional lines of caption info
        <VBFixedString(24), VBFixedArray(64)> Public RepFieldFont() As String
        <VBFixedArray(64)> Public RepFieldFontSize() As Integer
        <VBFixedArray(64)> Public RepFieldFontBold() As Boolean
        <VBFixedArray(64)> Public RepFieldFontItalic() As Boolean
        <VBFixedArray(64)> Public RepFieldFontColor() As Integer
        <VBFixedArray(64)> Public RepFieldChars() As Integer
        <VBFixedArray(64)> Public RepFieldIncludeLabel() As Boolean
        ' added to support including label on print (6/06)
        Dim RepOrientation As Integer
        Dim RepSummaryOnly As Boolean
        Dim RepCollectionsSelectMode As Integer
        ' added with version 6.71 (RepSort will be delimited by CHR$(9) characters
        '   a pipe "|" will precede an ascending sort, descend = !
        Dim RepSort As String
        Dim LSLimitToText As Boolean
        ' just to be be compatible with the file we will create another variable
        <VBFixedString(2), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=2)> Public LSVersion As String
        <VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1)> Public LSExtra As String
    End Structure
    
    ''' <summary>
    ''' List-report layout whose per-field arrays hold 33 entries (0 to 32) and carry a colour and
    ''' an alignment for each field instead of label positions.
    ''' </summary>
    Public Structure ListFmtDBRecord
        ' new for report -----------------------------------------------
        Dim RepNumFields As Integer
        <VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=64)> Public RepName As String
        <VBFixedString(80), VBFixedArray(4)> Public RepHeader() As String
        <VBFixedString(80), VBFixedArray(2)> Public RepFooter() As String
        Dim RepIncludeSubs As Boolean
        Dim RepIncludeGrid As Boolean
        <VBFixedArray(8)> Public RepColors() As Integer
        <VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Public RepFontName As String
        Dim RepFontBold As Boolean
        Dim RepFontSize As Integer
        Dim RepFontItalic As Boolean
        ' for each property
        <VBFixedArray(32)> Public RepPLLength() As Integer
        <VBFixedArray(32)> Public RepPLRec() As Integer
        <VBFixedArray(32)> Public RepPLIndex() As Integer
        <VBFixedArray(32)> Public RepPLFormat() As Integer
        <VBFixedString(24), VBFixedArray(32)> Public RepPLCap() As String
        <VBFixedArray(32)> Public RepPLFType() As Integer
        <VBFixedArray(32)> Public RepPLComboIndex() As Integer
        <VBFixedArray(32)> Public RepPLColor() As Integer
        <VBFixedArray(32)> Public RepPLAlignment() As Integer
        Dim RepOrientation As Integer
        Dim RepSummaryOnly As Boolean
        Dim RepCollectionsSelectMode As Integer
        Dim RepEachCollectionOnNewPage As Boolean
        Dim RepSort As String
        Dim RepTotalsOnly As Boolean
        <VBFixedString(80), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=80)> Public RepPrtHeader As String
        Dim RepIncludePageNo As Boolean
        <VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1)> Public RepExtra As String
    End Structure
    
    ''' <summary>
    ''' The getter returns a copy of the structure, but its arrays are references, so changing an
    ''' element of a returned array also changes the cached record; the next DBFileGetLabel or
    ''' DeleteRecLabel overwrites whatever the setter stored.
    ''' </summary>
    Public Property LabelFormatRec() As LabelFormatRecord
        Get
            Return Me.MyLabelFormatRec
        End Get
        Set
            Me.MyLabelFormatRec = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Same copy behaviour as LabelFormatRec; it exposes the buffer filled by DBFileGet.
    ''' </summary>
    Public Property ListFmtDBRec() As ListFmtDBRecord
        Get
            Return Me.MyListFmtDBRec
        End Get
        Set
            Me.MyListFmtDBRec = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Must run before any label-shape I/O, because it allocates every fixed array of the cached
    ''' record and then sizes the records and opens the database through InitDB.
    ''' </summary>
    Public Sub DB_LabelFmtDBInit()
        ' Never assigned here, so InitDB receives 0.
        Dim InitParam As Integer
        With MyLabelFormatRec
            ' An upper bound of 64 yields 65 elements, so each allocated array agrees with its
            ' VBFixedArray(64) declaration.
            ReDim .RepPLLength(64)
            ReDim .RepPLRec(64)
            ReDim .RepPLIndex(64)
            ReDim .RepPLFormat(64)
            ReDim .RepPLCap(64)
            ReDim .RepPLFType(64)
            ReDim .RepPLComboIndex(64)
            ReDim .RepFieldULX(64)
            ReDim .RepFieldULY(64)
            ReDim .RepFieldWidth(64)
            ReDim .RepFieldHeight(64)
            ReDim .RepAsgField(64)
            ReDim .RepFieldFontSize(64)
            ReDim .RepFieldFontBold(64)
            ReDim .RepFieldFontItalic(64)
            ReDim .RepFieldFontColor(64)
            ReDim .RepFieldChars(64)
            ReDim .RepPLCap2(64)
            ReDim .RepFieldFont(64)
            ReDim .RepFieldIncludeLabel(64)
            ReDim .LSPic(7, 3)
            ReDim .LSPSel(7)
            ReDim .RepHeader(4)
            ReDim .RepFooter(2)
            ReDim .RepColors(8)
        End With
        ' This is measured after the ReDims, so the arrays count at their declared sizes. RepSort
        ' counts here only at its length prefix, so the 251 bytes taken from LSExtra are added as
        ' room for its text.
        Me.RealRecLength = Len(MyLabelFormatRec) + 251
        ' An empty name falls back to Generic, so the path that the I/O methods build from
        ' MainDir, FileName and FileExt always has a base name.
        If Me.FileName = "" Then
            Me.FileName = "Generic"
        End If
        ' Status mirrors InitDB's result; the I/O methods later pick their own file numbers with
        ' FreeFile.
        If Not Me.InitDB(AssignedFileNum, 3, InitParam, True) Then
            Me.Status = False
        Else
            Try 
                Me.Status = True
            Catch ErrorObj As Exception
                Me.Status = False
                FileClose(AssignedFileNum)
            End Try
        End If
    End Sub
    
    ''' <summary>
    ''' List-shape counterpart of DB_LabelFmtDBInit; it allocates only the list arrays and does not
    ''' default an empty FileName to Generic.
    ''' </summary>
    Public Sub DB_ListFmtDBInit()
        Dim InitParam As Integer
        With MyListFmtDBRec
            ReDim .RepHeader(4)
            ReDim .RepFooter(2)
            ReDim .RepColors(8)
            ReDim .RepPLLength(32)
            ReDim .RepPLRec(32)
            ReDim .RepPLIndex(32)
            ReDim .RepPLFormat(32)
            ReDim .RepPLCap(32)
            ReDim .RepPLFType(32)
            ReDim .RepPLComboIndex(32)
            ReDim .RepPLColor(32)
            ReDim .RepPLAlignment(32)
        End With
        ' A fixed length rather than one measured with Len, so any change to ListFmtDBRecord's
        ' layout must keep its written size, RepSort's text included, within 2780 bytes, or
        ' Random-mode writes will fail.
        Me.RealRecLength = 2780
        If Not Me.InitDB(AssignedFileNum, 3, InitParam, True) Then
            Me.Status = False
        Else
            Try 
                Me.Status = True
            Catch ErrorObj As Exception
                Me.Status = False
                FileClose(AssignedFileNum)
            End Try
        End If
    End Sub
    
    ''' <summary>
    ''' Appends using DBNumRecords as the next free slot: with a count of 5, the record goes to slot
    ''' 5, the count becomes 6, and the header is rewritten to slot 1 in the same open.
    ''' </summary>
    Public Sub AddRecLabel(ByVal SListFmtDBRec As LabelFormatRecord)
        ' procedure writes the specified record at the end of the file
        Try 
            AssignedFileNum = FreeFile()
            ' Opens the file shared in Random mode with RealRecLength, so the matching init must
            ' already have set it; every I/O method repeats this open-work-close pattern.
            FileOpen(AssignedFileNum, Me.MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, Me.RealRecLength)
            FilePut(AssignedFileNum, SListFmtDBRec, Me.DBInfo.DBNumRecords)
            ' The count is raised in memory before the header write, so if that write throws,
            ' memory stays one ahead of the header on disk.
            DBInfo.DBNumRecords += 1
            FilePut(AssignedFileNum, DBInfo, 1)
            FileClose(AssignedFileNum)
            Status = True
        Catch ErrorObj As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub
    
    ''' <summary>
    ''' List-shape twin of AddRecLabel, with the same slot arithmetic.
    ''' </summary>
    Public Sub AddRec(ByVal SListFmtDBRec As ListFmtDBRecord)
        ' procedure writes the specified record at the end of the file
        Try 
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, Me.MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, Me.RealRecLength)
            FilePut(AssignedFileNum, SListFmtDBRec, Me.DBInfo.DBNumRecords)
            DBInfo.DBNumRecords += 1
            FilePut(AssignedFileNum, DBInfo, 1)
            FileClose(AssignedFileNum)
            Status = True
        Catch ErrorObj As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub
    
    ''' <summary>
    ''' RecNum is expected to be a data slot below DBNumRecords. Example: with a count of 6 and
    ''' RecNum 3, slots 4 and 5 move to 3 and 4 and the count becomes 5, leaving a stale copy in
    ''' slot 5 beyond the count.
    ''' </summary>
    Public Sub DeleteRecLabel(ByVal RecNum As Long)
        ' procedure removes the record that has been passed and moves
        '   all subsequent record nuumbers down to fill the gap
        Dim I As Long
        Try 
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, Me.MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, Me.RealRecLength)
            ' When RecNum is already the last slot, the loop runs zero times and only the count
            ' drops.
            For I = RecNum + 1  To (Me.DBInfo.DBNumRecords - 1) 
                ' Shifting goes through the cached MyLabelFormatRec, so after a delete that record
                ' holds the last slot moved, not what DBFileGetLabel loaded.
                FileGet(AssignedFileNum, MyLabelFormatRec, I)
                FilePut(AssignedFileNum, MyLabelFormatRec, I - 1)
            Next I
            ' Slot 1 is rewritten so that the shorter count persists.
            DBInfo.DBNumRecords -= 1
            FilePut(AssignedFileNum, DBInfo, 1)
            FileClose(AssignedFileNum)
            Status = True
        Catch ErrorObj As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub
    
    ''' <summary>
    ''' List-shape twin of DeleteRecLabel; it likewise overwrites MyListFmtDBRec while shifting.
    ''' </summary>
    Public Sub DeleteRec(ByVal RecNum As Long)
        ' procedure removes the record that has been passed and moves
        '   all subsequent record nuumbers down to fill the gap
        Dim I As Long
        Try 
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, Me.MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, Me.RealRecLength)
            For I = RecNum + 1  To (Me.DBInfo.DBNumRecords - 1) 
                FileGet(AssignedFileNum, MyListFmtDBRec, I)
                FilePut(AssignedFileNum, MyListFmtDBRec, I - 1)
            Next I
            DBInfo.DBNumRecords -= 1
            FilePut(AssignedFileNum, DBInfo, 1)
            FileClose(AssignedFileNum)
            Status = True
        Catch ErrorObj As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub
    
    ''' <summary>
    ''' Loads slot RecNum into MyLabelFormatRec, which callers read back through LabelFormatRec;
    ''' RecNum is not compared with the count, and on failure Status is False with no exception
    ''' reaching the caller.
    ''' </summary>
    Public Sub DBFileGetLabel(ByVal RecNum As Long)
        ' used to return the record associated with the DB file
        ':  use this function if you want to randomly access the  records
        Try 
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, Me.MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, Me.RealRecLength)
            FileGet(AssignedFileNum, MyLabelFormatRec, RecNum)
            FileClose(AssignedFileNum)
            Status = True
        Catch ErrorObj As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub
    
    ''' <summary>
    ''' List-shape twin of DBFileGetLabel; it fills MyListFmtDBRec for ListFmtDBRec.
    ''' </summary>
    Public Sub DBFileGet(ByVal RecNum As Long)
        ' used to return the record associated with the DB file
        ':  use this function if you want to randomly access the  records
        Try 
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, Me.MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, Me.RealRecLength)
            FileGet(AssignedFileNum, MyListFmtDBRec, RecNum)
            FileClose(AssignedFileNum)
            Status = True
        Catch ErrorObj As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub
    
    ''' <summary>
    ''' Overwrites slot RecNum in place without touching DBNumRecords, so a slot at or past the
    ''' count stays outside the stored records, and the next AddRecLabel will write over it.
    ''' </summary>
    Public Sub DBFilePutLabel(ByVal RecNum As Long, ByVal SListFmtDBRecord As LabelFormatRecord)
        Try 
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, Me.MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, Me.RealRecLength)
            FilePut(AssignedFileNum, SListFmtDBRecord, RecNum)
            FileClose(AssignedFileNum)
            Status = True
        Catch ErrorObj As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub
    
    ''' <summary>
    ''' List-shape twin of DBFilePutLabel, following the same in-place rule.
    ''' </summary>
    Public Sub DBFilePut(ByVal RecNum As Long, ByVal SListFmtDBRecord As ListFmtDBRecord)
        Try 
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, Me.MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, Me.RealRecLength)
            FilePut(AssignedFileNum, SListFmtDBRecord, RecNum)
            FileClose(AssignedFileNum)
            Status = True
        Catch ErrorObj As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub
End Class
