''' <summary>
''' The earlier version's collection and catalogue files (.clu, .tyu), read only by the conversion.
''' Same frame as the new files: DBInfo in record 1, the header in record 3, item pairs from 4.
''' Amounts are OLE Automation currency kept in a Long; dates are text (a date or a bare year).
''' </summary>
Public Class V5DB0
    Inherits Database.Database

    ''' <summary>
    ''' DBFileGetHdr reads this from record 3 into a slot of RealRecLength; the header is smaller
    ''' than the slot, and the rest of the slot is not read.
    ''' </summary>
    Public Structure CollectHeaderDBRecord
        <VBFixedString(32)> Dim CollectType As String
        <VBFixedString(32)> Dim CollectibleTypeName As String
        <VBFixedString(128)> Dim CollectDesc As String
        <VBFixedString(32)> Dim CollectDisplayFormat As String
        Dim CollectDisplayMode As Integer
        ''' <summary>
        ''' Both arrays run 0 to 4, five sort entries, each name 32 characters padded with spaces.
        ''' </summary>
        <VBFixedArray(4), VBFixedString(32)> Dim CollectSortNames() As String
        <VBFixedArray(4)> Dim CollectSortNums() As Integer
    End Structure

    ''' <summary>
    ''' The first half of an item: DBFileGet reads it from record RecNum and the matching
    ''' V5CB1DBRecord from RecNum + 1, so with pairs starting at 4 the first item sits in 4 and 5,
    ''' the next in 6 and 7.
    ''' </summary>
    Public Structure V5CB0DBRecord
        Dim DB0Continue As Integer
        Dim DB0Type As Integer
        ''' <summary>
        ''' Sixteen 10-character texts; a bare year such as 1921 comes back as those four digits
        ''' plus six spaces, so trim before parsing.
        ''' </summary>
        <VBFixedArray(15), VBFixedString(10)> Dim DB0Date() As String
        <VBFixedArray(15)> Dim DB0Bool() As Boolean
        <VBFixedArray(15)> Dim DBIL() As Integer
        <VBFixedArray(15)> Dim DBIC() As Long
        <VBFixedArray(15)> Dim DBICCalc() As Long
        <VBFixedArray(11), VBFixedString(8)> Dim DBIS8() As String
        <VBFixedArray(11), VBFixedString(12)> Dim DBIS12() As String
        <VBFixedArray(19), VBFixedString(16)> Dim DBIS16() As String
        <VBFixedArray(19), VBFixedString(32)> Dim DBIS32() As String
        ''' <summary>
        ''' A 4 by 4 block of 32-character strings, 16 entries or 512 characters in the record.
        ''' </summary>
        <VBFixedArray(3, 3), VBFixedString(32)> Dim DBIS32L(,) As String
        <VBFixedArray(3), VBFixedString(64)> Dim DBIS64() As String
        <VBFixedArray(3), VBFixedString(128)> Dim DBIS128() As String
        <VBFixedArray(5), VBFixedString(256)> Dim DBIS256() As String
    End Structure

    Public Structure V5CB1DBRecord
        Dim DB1Continue As Integer
        Dim DB1Type As Integer
        <VBFixedString(1024)> Dim DBISNote As String
        <VBFixedString(128)> Dim DBISNotePlus As String
        <VBFixedArray(19), VBFixedString(64)> Dim DBIS64Pic() As String
        <VBFixedArray(23), VBFixedString(50)> Dim DBISAL() As String
        <VBFixedArray(23)> Dim ISAS() As Integer
        <VBFixedArray(19)> Dim IArrowX() As Single
        <VBFixedArray(19)> Dim IArrowY() As Single
        <VBFixedArray(19)> Dim IArrowP() As Integer
        <VBFixedArray(19)> Dim IArrowA() As Boolean
        <VBFixedArray(3), VBFixedString(32)> Dim DBIEstate32() As String
        <VBFixedArray(3)> Dim IEstateBool() As Boolean
        <VBFixedArray(8)> Dim IChildren() As Integer
    End Structure

    Dim AssignedFileNum As Integer
    Dim MyV5CB0DBRec As V5CB0DBRecord
    Dim MyV5CB1DBRec As V5CB1DBRecord
    Dim MyCollectHeaderDBRec As CollectHeaderDBRecord

    Public ReadOnly Property V5CB0DBRec() As V5CB0DBRecord
        Get
            Return MyV5CB0DBRec
        End Get
    End Property
    Public ReadOnly Property V5CB1DBRec() As V5CB1DBRecord
        Get
            Return MyV5CB1DBRec
        End Get
    End Property
    Public ReadOnly Property CollectHeaderDBRec() As CollectHeaderDBRecord
        Get
            Return MyCollectHeaderDBRec
        End Get
    End Property

    ''' <summary>Sizes the arrays to their fixed bounds; a record slot is the larger of the pair.</summary>
    Public Sub DB_V5CB0DBInit()
        ' The arrays are sized to their VBFixedArray bounds, ReDim(15) giving indices 0 to 15,
        ' before Len measures the two record halves.
        ReDim MyV5CB0DBRec.DB0Date(15), MyV5CB0DBRec.DB0Bool(15), MyV5CB0DBRec.DBIL(15), MyV5CB0DBRec.DBIC(15), MyV5CB0DBRec.DBICCalc(15)
        ReDim MyV5CB0DBRec.DBIS8(11), MyV5CB0DBRec.DBIS12(11), MyV5CB0DBRec.DBIS16(19), MyV5CB0DBRec.DBIS32(19), MyV5CB0DBRec.DBIS32L(3, 3)
        ReDim MyV5CB0DBRec.DBIS64(3), MyV5CB0DBRec.DBIS128(3), MyV5CB0DBRec.DBIS256(5)
        ReDim MyV5CB1DBRec.DBIS64Pic(19), MyV5CB1DBRec.DBISAL(23), MyV5CB1DBRec.ISAS(23), MyV5CB1DBRec.IArrowX(19), MyV5CB1DBRec.IArrowY(19)
        ReDim MyV5CB1DBRec.IArrowP(19), MyV5CB1DBRec.IArrowA(19), MyV5CB1DBRec.DBIEstate32(3), MyV5CB1DBRec.IEstateBool(3), MyV5CB1DBRec.IChildren(8)
        ReDim MyCollectHeaderDBRec.CollectSortNames(4), MyCollectHeaderDBRec.CollectSortNums(4)
        ' Both halves share one slot size, so each slot is as large as the bigger half: if one
        ' measured 9000 bytes and the other 7000, every slot is 9000 and the smaller half leaves
        ' 2000 unread bytes.
        RealRecLength = Math.Max(Len(MyV5CB0DBRec), Len(MyV5CB1DBRec))
        Status = InitDB(AssignedFileNum, 4, 0, True)
    End Sub

    ''' <summary>
    ''' Older files were written with another record length: read them with the length their own
    ''' header (record 1) stores.
    ''' </summary>
    Public Sub DB_V5CB0DBInitAA()
        DB_V5CB0DBInit()
        ' DBInfo.DBRecLen is checked only after DB_V5CB0DBInit has run, and 0 or less keeps the
        ' measured maximum; the override also moves the header, because record 3 begins after two
        ' slots of RealRecLength.
        If DBInfo.DBRecLen > 0 Then RealRecLength = DBInfo.DBRecLen
    End Sub

    Public Sub DBFileGetHdr()
        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, RealRecLength)
            FileGet(AssignedFileNum, MyCollectHeaderDBRec, 3)
            FileClose(AssignedFileNum)
            Status = True
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub

    Public Sub DBFileGet(ByVal RecNum As Long)
        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, RealRecLength)
            FileGet(AssignedFileNum, MyV5CB0DBRec, RecNum)
            ' If this second read fails, MyV5CB0DBRec already holds the new first half while
            ' MyV5CB1DBRec keeps the previous item's, so the pair is only consistent when Status
            ' is True.
            FileGet(AssignedFileNum, MyV5CB1DBRec, RecNum + 1)
            FileClose(AssignedFileNum)
            Status = True
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub
End Class
