' Stores subscription records in a random-access file of fixed-length records, with a header at
' record 1 that holds the record count. DB_SubscriptionDBInit must run first, because it sets
' RealRecLength, and every later call opens the file with that record length, reads or writes by
' record number, and closes it. DBFileGet loads into the buffer that the SubscriptionDBRec
' property exposes. Status reports the outcome of the last init, read, write or delete; AddRec
' leaves it unchanged.
Option Strict Off
Option Explicit On

Imports Database

Public Class SubscriptionDB
    Inherits Database.Database
	''' <summary>
	''' Reassigned from FreeFile on every open, so no handle stays open between calls.
	''' </summary>
	Dim AssignedFileNum As Integer

    ''' <summary>
    ''' The VBFixedString and VBFixedArray sizes fix each field's width, so every record takes the
    ''' same number of bytes and can be found by its number.
    ''' </summary>
    Structure SubscriptionDBRecord

        <VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=1)> Public SubType As String
        Public SubRecActive As Boolean
        <VBFixedString(16), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=16)> Public SubSalesID As String
        Public SubCustomerID As Integer

        Public SubPlacedDate As Date
        Public SubStartQuarter As Short
        Public SubEndQUarter As Short
        Public SubThisYear As Short
        Public SubThisYearEnd As Short
        <VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=64)> Public SubURL As String
        <VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=64)> Public SubURLThisYear As String
        ''' <summary>
        ''' VBFixedArray(24) gives an upper bound, so this array has 25 elements, indices 0 to 24;
        ''' SubComponentURL below has bound 64, so it holds 65 strings of 32 characters each.
        ''' </summary>
        <VBFixedArray(24)> Public SubComponent() As Boolean
        <VBFixedString(24), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=24)> Public SubKeyCode As String
        <VBFixedString(24), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=24)> Public SubValueKeyCode As String
        <VBFixedArray(64), VBFixedString(32)> Public SubComponentURL() As String
        <VBFixedArray(24)> Public SubComponentLastUpdate() As Date
        <VBFixedArray(24)> Public SubComponentNeverUpdated() As Boolean
        <VBFixedString(2), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=2)> Public SubEncryptScheme As String
        <VBFixedString(16), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=16)> Public SubExtra As String

    End Structure

    ''' <summary>
    ''' Filled by DBFileGet and also used by DeleteRec as its copy buffer, so a delete replaces
    ''' whatever was last read.
    ''' </summary>
    Dim MySubscriptionDBRec As SubscriptionDBRecord

    Public Property SubscriptionDBRec() As SubscriptionDBRecord
        Get
            SubscriptionDBRec = MySubscriptionDBRec
        End Get
        Set(ByVal Value As SubscriptionDBRecord)
            MySubscriptionDBRec = Value
        End Set
    End Property

    ''' <summary>
    ''' The ReDims give the arrays the same bounds as their VBFixedArray attributes before Len
    ''' measures the record. Status ends True only when InitDB returns False.
    ''' </summary>
    Public Sub DB_SubscriptionDBInit()
        ReDim MySubscriptionDBRec.SubComponent(24)
        ReDim MySubscriptionDBRec.SubComponentURL(64)
        ReDim MySubscriptionDBRec.SubComponentLastUpdate(24)
        ReDim MySubscriptionDBRec.SubComponentNeverUpdated(24)
        RealRecLength = (Len(MySubscriptionDBRec))
        If Not (InitDB(AssignedFileNum, MultPayerData, DBInfo.DBNumRecords)) Then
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
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Writes the new record at slot DBInfo.DBNumRecords, then writes the raised count back to
    ''' record 1, so the count names the next free slot. For example, with a count of 5 the record
    ''' goes to slot 5 and the header then reads 6.
    ''' </summary>
    Public Sub AddRec(ByVal SSubscriptionDBRec As SubscriptionDBRecord)
        AssignedFileNum = FreeFile()
        FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, Access:=OpenAccess.Default, Share:=OpenShare.Shared, RecordLength:=RealRecLength)
        ' There is no Catch here, so a failure reaches the caller and Status is left as it was. The
        ' count is raised only after the record is written.
        Try
            FilePut(AssignedFileNum, SSubscriptionDBRec, DBInfo.DBNumRecords)
            DBInfo.DBNumRecords = DBInfo.DBNumRecords + 1
            FilePut(AssignedFileNum, DBInfo, 1)
        Finally
            FileClose(AssignedFileNum)
        End Try

    End Sub
    ''' <summary>
    ''' On success, read the loaded record through SubscriptionDBRec.
    ''' </summary>
    Public Sub DBFileGet(ByVal RecNum As Long)
        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, Access:=OpenAccess.Default, Share:=OpenShare.Shared, RecordLength:=RealRecLength)
            FileGet(AssignedFileNum, MySubscriptionDBRec, RecNum)
            FileClose(AssignedFileNum)
            Status = True
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub
    ''' <summary>
    ''' Overwrites one record in place and leaves the header count unchanged.
    ''' </summary>
    Public Sub DBFilePut(ByVal RecNum As Long, ByVal SSubscriptionDBRecord As SubscriptionDBRecord)

        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, Access:=OpenAccess.Default, Share:=OpenShare.Shared, RecordLength:=RealRecLength)
            FilePut(AssignedFileNum, SSubscriptionDBRecord, RecNum)
            FileClose(AssignedFileNum)
            Status = True
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try

    End Sub
    ''' <summary>
    ''' Copies each later record one slot down, then lowers the count. For example, with a count of
    ''' 6, deleting 3 copies 4 to 3 and 5 to 4, and the count becomes 5. Deleting 5 copies nothing.
    ''' </summary>
    Public Sub DeleteRec(ByVal RecNum As Long)
        Dim Counter As Long
        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, Access:=OpenAccess.Default, Share:=OpenShare.Shared, RecordLength:=RealRecLength)
            For Counter = RecNum + 1 To DBInfo.DBNumRecords - 1
                FileGet(AssignedFileNum, MySubscriptionDBRec, Counter)
                FilePut(AssignedFileNum, MySubscriptionDBRec, Counter - 1)
            Next Counter
            DBInfo.DBNumRecords = DBInfo.DBNumRecords - 1
            FilePut(AssignedFileNum, DBInfo, 1)
            FileClose(AssignedFileNum)
            Status = True
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub
End Class
