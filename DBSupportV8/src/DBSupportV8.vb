Imports Database
Imports ErrorMsg


''' <summary>
''' Each instance works on one random-access file whose slots all have the length of EstateDBRecord.
''' Slot 1 holds the DBInfo header with the record count. DB_EstateDBInit must run first, since
''' every open uses RealRecLength.
''' </summary>
Public Class EstateDB
    Inherits Database.Database

    ''' <summary>
    ''' This is reassigned from FreeFile on every open, so it only names the file while one method
    ''' is running.
    ''' </summary>
    Private AssignedFileNum As Integer
    'Record type declaration
    Public Structure EstateDBRecord
        'Beneficiary record
        <VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1)> Public EsType As String
        ''' <summary>
        ''' Field order and the fixed sizes set the byte layout of a slot. Changing either shifts
        ''' every field in files already written, so new fields should take their room from
        ''' EsHeirExtra and keep the length the same.
        ''' </summary>
        <VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Public EsHeirName As String
        Public EsHeirPercent As Single
        ''' <summary>
        ''' Long is 8 bytes in VB.NET, so these two fields take 16 bytes of the slot.
        ''' </summary>
        Public EsHeirNumItems As Long
        Public EsHeirTotalValue As Long
        ''' <summary>
        ''' VBFixedArray(63) means 64 strings of 32 characters each, indexes 0 to 63.
        ''' </summary>
        <VBFixedString(32), VBFixedArray(63)> Public EsHeirBeneficiaries() As String
        'Liquidation record
        <VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=64)> Public EsLiqType As String
        <VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Public EsLiqContact As String
        Public EsLiqLowPer As Single
        Public EsLiqHighPer As Single
        <VBFixedString(1024), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1024)> Public EsLiqInstruction As String
        <VBFixedString(128), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=128)> Public EsLiqDoc As String
        'Extra space for future fields
        <VBFixedString(512), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=512)> Public EsHeirExtra As String
    End Structure

    'Define the private record

    Private MyEstateDBRec As EstateDBRecord

    ''' <summary>
    ''' The structure comes back as a copy, but EsHeirBeneficiaries is an array, so the copy and the
    ''' held record share the same array.
    ''' </summary>
    Public Property EstateDBRec() As EstateDBRecord
        Get
            Dim SEstateDBRec As EstateDBRecord
            SEstateDBRec = Me.MyEstateDBRec
            EstateDBRec = SEstateDBRec
        End Get
        Set(ByVal Value As EstateDBRecord)
            MyEstateDBRec = Value
        End Set
    End Property

    ''' <summary>
    ''' The ReDim gives the held record the 64 elements VBFixedArray(63) declares before its length
    ''' is taken and before it is used as a read buffer.
    ''' </summary>
    Public Sub DB_EstateDBInit()
        'Initializes the DB directory structure on a DB Info object
        ReDim MyEstateDBRec.EsHeirBeneficiaries(63)

        ' This becomes the slot size for every later FileOpen, and any other value would misread
        ' every slot.
        Me.RealRecLength = Len(Me.MyEstateDBRec)
        Dim RecLen As Integer
        If Me.InitDB(AssignedFileNum, 3, RecLen, True) = True Then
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
    ''' DBNumRecords is the slot the new record goes into, and only then is it raised. Example: with
    ''' a count of 5 the record lands in slot 5 and the header then says 6. There is no Try here, so
    ''' a failing open or write reaches the caller and Status is left unchanged.
    ''' </summary>
    Public Sub AddRec(ByVal SEstateDBRec As EstateDBRecord)
        'Open the database file
        AssignedFileNum = FreeFile()
        FileOpen(AssignedFileNum, Me.MainDir & (Trim(Me.FileName) & Trim(Me.FileExt)), _
                        OpenMode.Random, OpenAccess.Default, OpenShare.Shared, Me.RealRecLength)

        'Now add the record
        'Write the record to the database file
        FilePut(AssignedFileNum, SEstateDBRec, Me.DBInfo.DBNumRecords)

        'Update the number of records in the current file
        Me.DBInfo.DBNumRecords = Me.DBInfo.DBNumRecords + 1
        ' Rewriting slot 1 keeps the stored count in step with DBInfo in memory.
        FilePut(AssignedFileNum, Me.DBInfo, 1)

        'Wrap it up clearly
        FileClose(AssignedFileNum)

    End Sub

    ''' <summary>
    ''' Reads slot RecNum into the held record, which is read through EstateDBRec when Status is
    ''' True.
    ''' </summary>
    Public Sub DBFileGet(ByVal RecNum As Long)
        'Open the database
        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, Me.MainDir & (Trim(Me.FileName) & Trim(Me.FileExt)), _
                        OpenMode.Random, OpenAccess.Default, OpenShare.Shared, Me.RealRecLength)

            'Get the specified record
            FileGet(AssignedFileNum, Me.MyEstateDBRec, RecNum)

            FileClose(AssignedFileNum)
            Status = True
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try

    End Sub

    ''' <summary>
    ''' Overwrites slot RecNum in place and leaves the count alone, so new records go through
    ''' AddRec.
    ''' </summary>
    Public Sub DBFilePut(ByVal RecNum As Long, ByVal SEstateDBRecord As EstateDBRecord)
        'Put a new record into the database
        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, Me.MainDir & (Trim(Me.FileName) & Trim(Me.FileExt)), _
                        OpenMode.Random, OpenAccess.Default, OpenShare.Shared, Me.RealRecLength)

            'Put the specified record
            FilePut(AssignedFileNum, SEstateDBRecord, RecNum)

            'Leave clean!
            FileClose(AssignedFileNum)
            Status = True
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub

    ''' <summary>
    ''' Example: with a count of 6, deleting 3 copies slot 4 to 3 and slot 5 to 4, then the count
    ''' becomes 5. Slot 5 keeps its old bytes until the next AddRec writes over it. Deleting the
    ''' last record (RecNum = count - 1) copies nothing and only lowers the count. The loop runs
    ''' upward, so each slot is read before it is overwritten.
    ''' </summary>
    Public Sub Delete_Rec(ByVal RecNum As Integer)
        'Deletes a record from a Database file shuffling all other entries down one (i.e RecNum is
        'overwritten by RecNum + 1, RecNum + 1 is overwritten by RecNum + 2... up to the last (or most
        'recent) record). Basically, the record to be deleted is
        'overwritten by the record above, the record above is overwritten by the record above it, etc...
        'Once the record to be deleted has been overwritten - everything moves down one
        Dim RecNumber As Long

        ' The held record is the copy buffer, so after a delete EstateDBRec holds the last record
        ' moved.
        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, Me.MainDir & (Trim(Me.FileName) & Trim(Me.FileExt)), _
                        OpenMode.Random, OpenAccess.Default, OpenShare.Shared, Me.RealRecLength)

            'Overwrite the specified record with the one from RecNum + 1 and subsequent records
            For RecNumber = RecNum + 1 To Me.DBInfo.DBNumRecords - 1
                'Read the next record in the file
                FileGet(AssignedFileNum, Me.MyEstateDBRec, RecNumber)
                'Save the record to the database file as the previous record
                FilePut(AssignedFileNum, Me.MyEstateDBRec, RecNumber - 1)
            Next RecNumber

            'Update the number of records in the current file
            Me.DBInfo.DBNumRecords = Me.DBInfo.DBNumRecords - 1
            ' The count is lowered only after every move, so an error during the moves leaves the
            ' stored count as it was.
            FilePut(AssignedFileNum, Me.DBInfo, 1)

            'Wrap it up clearly
            FileClose(AssignedFileNum)
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try


    End Sub
End Class

''' <summary>
''' This uses the same file scheme as EstateDB. Slot 1 holds DBInfo, every slot has the length of
''' EditLogDBRecord, and DB_EditLogDBInit must run first.
''' </summary>
Public Class EditLogDB
    Inherits Database.Database

    Private AssignedFileNum As Integer
    'Record type declaration
    Public Structure EditLogDBRecord
        ''' <summary>
        ''' Field order and sizes set the slot layout, so new fields should take their room from
        ''' CExtra to keep existing files readable.
        ''' </summary>
        Public EditDate As Date
        <VBFixedString(10), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=10)> Public EditTime As String
        <VBFixedString(24), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=24)> Public EditSystem As String
        Public EditUndone As Boolean
        Public EditIDNum As Integer
        Public EditOpClass As Integer
        Public OldEditDataRec As Integer
        Public OldEditDataRecs As Integer
        Public NewEditDataRec As Integer
        Public NewEditDataRecs As Integer

        <VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=64)> Public CurrentCollectionName As String
        <VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Public CurrentCollectionType As String
        <VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=64)> Public MoveToCollectionName As String
        <VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Public CLName As String
        <VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Public CLOp As String
        <VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Public CLNewChoice As String
        <VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Public CLOldChoice As String
        Public CLValue As Integer
        <VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Public CLParentName As String
        <VBFixedString(80), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=80)> Public CLChoiceDir As String
        'Extra space for future fields
        <VBFixedString(588), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=588)> Public CExtra As String
    End Structure

    'Define the private record

    Private MyEditLogDBRec As EditLogDBRecord

    ''' <summary>
    ''' The record holds only value fields and strings, so the returned copy shares nothing
    ''' changeable with the held record.
    ''' </summary>
    Public Property EditLogDBRec() As EditLogDBRecord
        Get
            Dim SEditLogDBRec As EditLogDBRecord
            SEditLogDBRec = Me.MyEditLogDBRec
            EditLogDBRec = SEditLogDBRec
        End Get
        Set(ByVal Value As EditLogDBRecord)
            MyEditLogDBRec = Value
        End Set
    End Property

    Public Sub DB_EditLogDBInit()
        'Initializes the DB directory structure on a DB Info object
        Me.RealRecLength = Len(Me.MyEditLogDBRec)
        Dim RecLen As Integer
        If Me.InitDB(AssignedFileNum, 3, RecLen, True) = True Then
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
    ''' The new record goes into slot DBNumRecords, then the count is raised and written to slot 1.
    ''' A failure here reaches the caller.
    ''' </summary>
    Public Sub AddRec(ByVal SEditLogDBRec As EditLogDBRecord)
        'Open the database file
        AssignedFileNum = FreeFile()
        FileOpen(AssignedFileNum, Me.MainDir & (Trim(Me.FileName) & Trim(Me.FileExt)), _
                        OpenMode.Random, OpenAccess.Default, OpenShare.Shared, Me.RealRecLength)

        'Now add the record
        'Write the record to the database file
        FilePut(AssignedFileNum, SEditLogDBRec, Me.DBInfo.DBNumRecords)

        'Update the number of records in the current file
        Me.DBInfo.DBNumRecords = Me.DBInfo.DBNumRecords + 1
        FilePut(AssignedFileNum, Me.DBInfo, 1)

        'Wrap it up clearly
        FileClose(AssignedFileNum)

    End Sub

    ''' <summary>
    ''' Fills the held record, which is read through EditLogDBRec when Status is True.
    ''' </summary>
    Public Sub DBFileGet(ByVal RecNum As Long)
        'Open the database
        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, Me.MainDir & (Trim(Me.FileName) & Trim(Me.FileExt)), _
                        OpenMode.Random, OpenAccess.Default, OpenShare.Shared, Me.RealRecLength)

            'Get the specified record
            FileGet(AssignedFileNum, Me.MyEditLogDBRec, RecNum)

            FileClose(AssignedFileNum)
            Status = True
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try

    End Sub

    ''' <summary>
    ''' Overwrites in place and leaves the count unchanged.
    ''' </summary>
    Public Sub DBFilePut(ByVal RecNum As Long, ByVal SEditLogDBRecord As EditLogDBRecord)
        'Put a new record into the database
        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, Me.MainDir & (Trim(Me.FileName) & Trim(Me.FileExt)), _
                        OpenMode.Random, OpenAccess.Default, OpenShare.Shared, Me.RealRecLength)

            'Put the specified record
            FilePut(AssignedFileNum, SEditLogDBRecord, RecNum)

            'Leave clean!
            FileClose(AssignedFileNum)
            Status = True
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub

    ''' <summary>
    ''' Later slots move down one, the last slot keeps stale bytes, and the held record ends up as
    ''' the last record moved.
    ''' </summary>
    Public Sub Delete_Rec(ByVal RecNum As Integer)
        'Deletes a record from a Database file shuffling all other entries down one (i.e RecNum is
        'overwritten by RecNum + 1, RecNum + 1 is overwritten by RecNum + 2... up to the last (or most
        'recent) record). Basically, the record to be deleted is
        'overwritten by the record above, the record above is overwritten by the record above it, etc...
        'Once the record to be deleted has been overwritten - everything moves down one
        Dim RecNumber As Long

        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, Me.MainDir & (Trim(Me.FileName) & Trim(Me.FileExt)), _
                        OpenMode.Random, OpenAccess.Default, OpenShare.Shared, Me.RealRecLength)

            'Overwrite the specified record with the one from RecNum + 1 and subsequent records
            For RecNumber = RecNum + 1 To Me.DBInfo.DBNumRecords - 1
                'Read the next record in the file
                FileGet(AssignedFileNum, Me.MyEditLogDBRec, RecNumber)
                'Save the record to the database file as the previous record
                FilePut(AssignedFileNum, Me.MyEditLogDBRec, RecNumber - 1)
            Next RecNumber

            'Update the number of records in the current file
            Me.DBInfo.DBNumRecords = Me.DBInfo.DBNumRecords - 1
            FilePut(AssignedFileNum, Me.DBInfo, 1)

            'Wrap it up clearly
            FileClose(AssignedFileNum)
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try


    End Sub
End Class
