' Stores party records (company, contact, address, payment and type fields) as fixed-length
' records in a random-access file, with the DBInfo header written at record 1. DB_PartyDBInit must
' run first, because it sizes the pay-dates array and sets RealRecLength, which every later
' FileOpen uses as the record length. Each read, write, append or delete then opens the file on a
' fresh FreeFile number, does its work and closes it, reporting the outcome through Status. Reads
' land in a shared current record exposed by PartyDBRec, and Delete_Rec also uses that record as
' its copy buffer.
Imports Database
Imports ErrorMsg
Imports System.Runtime.InteropServices

Public Class PartyDB
    Inherits Database.Database
    Private AssignedFileNum As Integer


    ''' <summary>
    ''' Fixed widths on the strings, plus the fixed pay-dates array, let FilePut write records of
    ''' one constant size, so a record number maps straight to a file position.
    ''' </summary>
    Public Structure PartyDBRecord
        <VBFixedString(32), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Public PaCompanyName As String
        <VBFixedString(32), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Public PaName As String
        <VBFixedString(16), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Public PaHPhone As String
        <VBFixedString(16), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Public PaWPhone As String
        <VBFixedString(16), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Public PaCellPhone As String
        <VBFixedString(24), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=24)> Public PaAddress As String
        <VBFixedString(24), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=24)> Public PaAddress2 As String
        <VBFixedString(24), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=24)> Public PaCity As String
        <VBFixedString(24), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=24)> Public PaCountry As String
        <VBFixedString(24), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=24)> Public PaTitle As String
        <VBFixedString(2), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=2)> Public PaState As String
        <VBFixedString(10), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=10)> Public PaZip As String
        <VBFixedString(24), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=24)> Public PaReferName As String
        <VBFixedString(64), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=64)> Public PaEMail As String
        <VBFixedString(64), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=64)> Public PaWebsite As String
        <VBFixedString(18), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=18)> Public PaPayMethod As String
        <VBFixedString(18), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=18)> Public PaPayNumber As String
        ''' <summary>
        ''' VBFixedArray(9) means indexes 0 to 9, ten dates; the array still has to be allocated
        ''' with ReDim before Len or FilePut can size the record.
        ''' </summary>
        <VBFixedArray(9)> Public PaPayDates() As Date
        <VBFixedString(16), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Public PaPayRating As String
        Public PAType As Integer  '0 store, 1 talent/sub-contractor/party, 2 vendor/manufacturer/contractor, 3 consumer
        <VBFixedString(252), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=252)> Public PaExtra As String
    End Structure

    ''' <summary>
    ''' Current record, filled by DBFileGet and returned by PartyDBRec; Delete_Rec overwrites it
    ''' while shifting records.
    ''' </summary>
    Private MyPartyDBRec As PartyDBRecord


    Public Property PartyDBRec() As PartyDBRecord
        Set(ByVal SPartyDBRec As PartyDBRecord)
            MyPartyDBRec = SPartyDBRec
        End Set
        Get
            Return MyPartyDBRec
        End Get

    End Property


    Public Sub DB_PartyDBInit()
        'init outside of routine
        ReDim MyPartyDBRec.PaPayDates(9)

        ' Len counts the fixed widths and the ten-date array, so this has to follow the ReDim
        ' above and come before any file access.
        RealRecLength = Len(MyPartyDBRec)
        If InitDB(AssignedFileNum, 3, 0, True) = True Then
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

    Public Sub AddRec(ByVal SPartyDBRec As PartyDBRecord)
        Try
        AssignedFileNum = FreeFile()
        FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, , OpenShare.Shared, RealRecLength)
        ' The new record goes in the slot numbered by the current count, then the count is raised
        ' and the header rewritten at record 1, so the count names the next free slot.
        FilePut(AssignedFileNum, SPartyDBRec, DBInfo.DBNumRecords)
        DBInfo.DBNumRecords = DBInfo.DBNumRecords + 1
        FilePut(AssignedFileNum, DBInfo, 1)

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
            FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, , OpenShare.Shared, RealRecLength)
            ' The record is read into the shared current record, not returned; callers read it
            ' afterwards through PartyDBRec.
            FileGet(AssignedFileNum, MyPartyDBRec, RecNum)

            FileClose(AssignedFileNum)
            Status = True
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub
    Public Sub DBFilePut(ByVal RecNum As Long, ByVal SPartyDBRecord As PartyDBRecord)

        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, , OpenShare.Shared, RealRecLength)
            ' Overwrites in place and leaves the header count unchanged, so this is for updating
            ' existing slots, not adding new ones.
            FilePut(AssignedFileNum, SPartyDBRecord, RecNum)

            FileClose(AssignedFileNum)
            Status = True
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub

    Public Sub Delete_Rec(ByVal RecNum As Integer)
        Dim lcv As Long

        Try
            'Open File
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, , OpenShare.Shared, RealRecLength)

            ' Each later record moves down one slot. With DBNumRecords 5 and RecNum 3, record 4 is
            ' copied into 3 and the count drops to 4, leaving the old record 4 in the file past
            ' the count. Deleting RecNum 4 skips the loop entirely.
            For lcv = (RecNum + 1) To DBInfo.DBNumRecords - 1
                FileGet(AssignedFileNum, MyPartyDBRec, lcv)
                FilePut(AssignedFileNum, MyPartyDBRec, lcv - 1)
            Next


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
