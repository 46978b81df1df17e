' Stores transaction records in a random-access file of 1024-byte records, with the record count
' kept in a header at record 1. DB_TransactDBInit must run before the other calls because it sets
' RealRecLength. Each later call opens the file, reads or writes one record by number, and closes
' it again. DBFileGet fills the record exposed by TransactDBRec, and Status reports whether init,
' read or write succeeded.
Option Strict Off
Option Explicit On

Imports Database

Public Class TransactDB
    Inherits Database.Database
    Dim AssignedFileNum As Integer

#Region "TransactDBRecord"
    ''' <summary>
    ''' Only String4 has a fixed width of 8 characters, so a record's size depends on its contents,
    ''' and all four strings together must fit within the 1024 bytes set at init.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Auto, CharSet:=System.Runtime.InteropServices.CharSet.Unicode)> _
    Structure TransactDBRecord
        Dim String1 As String
        Dim String2 As String
        Dim String3 As String
        <VBFixedString(8)> Dim String4 As String
    End Structure
#End Region

#Region "MyTransactDBRec"
    Dim MyTransactDBRec As TransactDBRecord
    Public Property TransactDBRec() As TransactDBRecord
        Get
            TransactDBRec = MyTransactDBRec
        End Get
        Set(ByVal Value As TransactDBRecord)
            MyTransactDBRec = Value
        End Set
    End Property
#End Region
    Public Sub DB_TransactDBInit()
        ' Set as a constant, since the variable-length strings give the structure no fixed size
        ' for Len to measure.
        RealRecLength = 1024
        If Not (InitDB(AssignedFileNum, MYReadRecord, DBInfo.DBNumRecords)) Then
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
    ''' Writes at slot DBInfo.DBNumRecords, then raises the count and rewrites the header. With no
    ''' Catch, a failed write reaches the caller before the count changes.
    ''' </summary>
    Public Sub AddRec(ByVal STransactDBRec As TransactDBRecord)
        AssignedFileNum = FreeFile()
        FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, Access:=OpenAccess.Default, Share:=OpenShare.Shared, RecordLength:=RealRecLength)
        Try
            FilePut(AssignedFileNum, STransactDBRec, DBInfo.DBNumRecords)

            DBInfo.DBNumRecords = DBInfo.DBNumRecords + 1
            FilePut(AssignedFileNum, DBInfo, 1)
        Finally
            FileClose(AssignedFileNum)
        End Try
    End Sub
    Public Sub DBFileGet(ByVal RecNum As Long)
        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, Access:=OpenAccess.Default, Share:=OpenShare.Shared, RecordLength:=RealRecLength)
            FileGet(AssignedFileNum, MyTransactDBRec, RecNum)
            FileClose(AssignedFileNum)
            Status = True
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub
    ''' <summary>
    ''' Replaces a record in place; the header count is left as it is.
    ''' </summary>
    Public Sub DBFilePut(ByVal RecNum As Long, ByVal STransactDBRecord As TransactDBRecord)
        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, Access:=OpenAccess.Default, Share:=OpenShare.Shared, RecordLength:=RealRecLength)
            FilePut(AssignedFileNum, STransactDBRecord, RecNum)
            FileClose(AssignedFileNum)
            Status = True
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub
    Public Sub New()

    End Sub
End Class
