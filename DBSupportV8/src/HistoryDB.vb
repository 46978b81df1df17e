' Stores and retrieves yearly history records for named collections in a random-access file,
' building on the inherited Database class, which supplies the file name, directory, record
' length, DBInfo header and Status flag. DB_HistoryDBInit must run first: it sizes the record
' arrays, measures the record length, then calls InitDB. AddRec, DBFileGet and DBFilePut each open
' the file, move one record, and close it again. AddRec also rewrites DBInfo at record 1.
Imports Database.Database
Imports ErrorMsg

Public Class HistoryDB
    Inherits Database.Database

    ''' <summary>
    ''' File number taken from FreeFile on every open and shared by all methods, so an instance has
    ''' at most one file open at a time.
    ''' </summary>
    Private AssignedFileNum As Integer

    Public Property HistoryDBRec() As DBSupportV8.HistoryDB.HistoryDBRecord
        Get
            HistoryDBRec = MyHistoryDBRec
        End Get
        Set(ByVal value As DBSupportV8.HistoryDB.HistoryDBRecord)
            MyHistoryDBRec = value
        End Set
    End Property
    Private MyHistoryDBRec As HistoryDBRecord
    Public Structure CollectionInfo
        Public CollCount As Integer
        Public CollNames() As String
        Public CollSelected() As Boolean
        Public CollTotalValues() As Decimal
        Public CollTotalCost() As Decimal
        Public CollTotalItems() As Decimal
    End Structure
    Public Structure HistoryDBRecord
        <VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=64)> Public HCollectName As String
        Public HYear As Integer
        ''' <summary>
        ''' The bounds 12 and 9 mean indexes 0..12 and 0..9, so each record holds 130 doubles inline
        ''' and every record has the same length.
        ''' </summary>
        <VBFixedArray(12, 9)> Public HTotals(,) As Double           '13 values:=months, 10 totals for each month
        <VBFixedString(24), VBFixedArray(9)> Public HCPars() As String      '10 colums:=Grand Collectables Categories
        <VBFixedString(256), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=256)> Public HExtra As String            'for future development  
    End Structure
    Public Sub DB_HistoryDBInit()

        ' Arrays inside a structure start unallocated, so they are sized here to match the
        ' VBFixedArray bounds before the record length is measured.
        ReDim MyHistoryDBRec.HTotals(12, 9)         '13 values:=months, 10 totals for each month
        ReDim MyHistoryDBRec.HCPars(9)              '10 colums:=Grand Collectables Categories

        ' Every FileOpen uses this as its record length, so all record positions depend on this
        ' value.
        RealRecLength = Len(HistoryDBRec)

        ' Status ends True only when InitDB reports success. Otherwise execution falls through to
        ' False.
        If InitDB(AssignedFileNum, _FDBI, DBInfo.DBNumRecords, True) Then
            Try
                Status = True
            Catch ex As Exception
                Status = False
                FileClose(AssignedFileNum)
            End Try
            Exit Sub
        End If
        Status = False
    End Sub
    '******************************************************************************
    '* This opens the Data file and writes a record - closes it, then updates the
    '*        info that this file was written to 
    '******************************************************************************
    Public Sub AddRec(ByVal SHistoryDBRec As HistoryDBRecord)

        AssignedFileNum = FreeFile()

        FileOpen(AssignedFileNum, MainDir & (Trim(FileName) & Trim(FileExt)), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, RealRecLength)

        'here the writing to file was done
        FilePut(AssignedFileNum, SHistoryDBRec, DBInfo.DBNumRecords)
        '=============================================
        'increment the number of records
        DBInfo.DBNumRecords += 1
        ' The new record was written at DBNumRecords before the increment. For example, with 5 the
        ' record lands at 5, the count becomes 6, and the header is saved at record 1, so the next
        ' append goes to 6.
        FilePut(AssignedFileNum, DBInfo, 1)
        '=============================================
        FileClose(AssignedFileNum)
    End Sub
    '******************************************************************************
    '* This opens the Data file and reads the  record available in this.RecNum 
    '*     - closes it
    '******************************************************************************
    Public Sub DBFileGet(ByVal RecNum As Long)

        Try

            AssignedFileNum = FreeFile()

            FileOpen(AssignedFileNum, MainDir & (Trim(FileName) & Trim(FileExt)), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, RealRecLength)


            ' Fills MyHistoryDBRec, which callers then read through the HistoryDBRec property.
            FileGet(AssignedFileNum, MyHistoryDBRec, RecNum)

            FileClose(AssignedFileNum)
            Status = True
            Exit Sub
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
            Exit Sub
        End Try
    End Sub
    '******************************************************************************
    Public Sub DBFilePut(ByVal RecNum As Long, ByVal SHistoryDBRecord As HistoryDBRecord)

        Try
            AssignedFileNum = FreeFile()

            FileOpen(AssignedFileNum, MainDir & (Trim(FileName) & Trim(FileExt)), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, RealRecLength)


            ' Overwrites the record at RecNum without touching DBInfo, so the record count does
            ' not change.
            FilePut(AssignedFileNum, SHistoryDBRecord, RecNum)

            FileClose(AssignedFileNum)
            Status = True
            Exit Sub
        Catch ex As Exception
            ' A failed open or write leaves Status False, and the file number is closed.
            Status = False
            FileClose(AssignedFileNum)
            Exit Sub
        End Try
    End Sub

End Class
