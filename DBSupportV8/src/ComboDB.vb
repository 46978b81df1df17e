Option Strict Off
Option Explicit On

'This is the new Combo DB code.  All the old ComboDB code was replaced and
'deprecated.  This code is in the abstract dbsupport class and it should be
'removed as soon as the DB Conversion is complete.

'In the version 2 (this version) of combodb, each record is going to
'represent the following:
'The beginning 2 records are information and contain nothing but the DBinfo-
'ormation. (or one record if using the database class)
'the next record will be reserved for a possible new combo choice where
'the combodesc field will be set to "" and all the values will be set
'to 0 to indicate that they are not in use.
'Each record after this will represent a single combo.  The first combo
'in the ComboDesc array will always be the actual desc for that
'record.  Each subsequesuent field will represent some form of aliase
'for that combo choice.  That means that the combos each have to be
'unique to that database.
'We are not using this class at this time because DB 1 is too
'large to convert.

Public Class ComboDB
    Inherits Database.Database

    Private AssignedFileNum As Integer
    Private errSM As New ErrorMsg.ErrorMsg
    Private MyComboDBRec As ComboDBRecord

    Public Structure ComboDBRecord
        Dim ID As Short
        Dim ComboNumFilled As Integer
        <VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=1)> Dim ComboType As String
        <VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=64)> Dim ComboParentDesc As String
        <VBFixedArray(64), VBFixedString(64)> Dim ComboDesc() As String '1st is always desc
        <VBFixedString(64), VBFixedArray(64)> Dim ComboValue() As Long
        <VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=64)> Dim ComboExtra As String
    End Structure

    Public Structure ComboDBRecordOld
        Dim ID As Short
        <VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=64)> Dim ParentComboDesc As String
        <VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=64)> Dim Desc As String
        Dim ComboValue As Integer
        <VBFixedString(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=1)> Dim ComboType As String
        Dim StoreFire As Boolean
        Dim StoreBurglar As Boolean
        Dim StoreWater As Boolean
        Dim StoreFirst As Integer
        Dim StoreValue As Decimal
        Dim ComboPartyRec As Long
        <VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=64)> Dim ComboPartyName As String
        <VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=64)> Dim ComboExtra As String
    End Structure

    Public Property ComboDBRec() As ComboDBRecord
        Get
            Return MyComboDBRec
        End Get
        Set(ByVal value As ComboDBRecord)
            MyComboDBRec = value
        End Set
    End Property

    Public Sub DB_ComboDBInit()
        ' ReDim (64) gives indices 0 to 64, the same bounds as VBFixedArray(64). The arrays must
        ' exist before Len measures the record and before any FileGet or FilePut uses it.
        ReDim MyComboDBRec.ComboDesc(64)
        ReDim MyComboDBRec.ComboValue(64)
        ' Every FileOpen below uses this length, so DB_ComboDBInit has to run before any other
        ' method.
        RealRecLength = Len(MyComboDBRec)
        If InitDB(AssignedFileNum, 3, RealRecLength) Then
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

    Public Sub AddRec(ByVal SComboDBRec As ComboDBRecord)
        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, , OpenShare.Shared, RealRecLength)
            ' DBNumRecords is the next free record number, so the new record goes just past the
            ' last one. Record 1 holds DBInfo.
            FilePut(AssignedFileNum, SComboDBRec, DBInfo.DBNumRecords)
            DBInfo.DBNumRecords += 1
            ' The header is written only after the record, so a failed put leaves the stored count
            ' unchanged.
            FilePut(AssignedFileNum, DBInfo, 1)
            FileClose(AssignedFileNum)
        Catch ex As Exception
            FileClose(AssignedFileNum)
        End Try
    End Sub

    Public Sub DeleteRec(ByVal RecNum As Long)
        Dim i As Long
        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, , OpenShare.Shared, RealRecLength)
            ' Each later record moves down one slot. The old copy of the last record stays in the
            ' file but falls outside the count.
            For i = RecNum + 1 To DBInfo.DBNumRecords - 1
                ' MyComboDBRec is used as the copy buffer, so the record it held before the delete
                ' is lost.
                FileGet(AssignedFileNum, MyComboDBRec, i)
                FilePut(AssignedFileNum, MyComboDBRec, i - 1)
            Next i
            DBInfo.DBNumRecords -= 1
            FilePut(AssignedFileNum, DBInfo, 1)
            FileClose(AssignedFileNum)
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub

    Public Sub DBFileGet(ByVal RecNum As Long)
        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, , OpenShare.Shared, RealRecLength)
            ' The record read here is exposed through ComboDBRec.
            FileGet(AssignedFileNum, MyComboDBRec, RecNum)
            FileClose(AssignedFileNum)
            Status = True
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub

    Public Sub DBFilePut(ByVal RecNum As Long, ByVal SComboDBRecord As ComboDBRecord)
        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, , OpenShare.Shared, RealRecLength)
            FilePut(AssignedFileNum, SComboDBRecord, RecNum)
            FileClose(AssignedFileNum)
            Status = True
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub

    Public Sub AddNewChoice(ByVal comboName As String, ByVal comboChoice As String)
        Dim j As Integer
        Dim k As Integer
        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, , OpenShare.Shared, RealRecLength)
            ' The duplicate check covers only records 3 and up.
            For j = 3 To DBInfo.DBNumRecords - 1
                FileGet(AssignedFileNum, MyComboDBRec, j)
                ' ComboNumFilled is the index of the last filled entry, not a count, so the loop
                ' includes it.
                For k = 0 To MyComboDBRec.ComboNumFilled
                    If Trim(comboChoice) = Trim(MyComboDBRec.ComboDesc(k)) Then
                        ' If the choice is already stored, nothing is written.
                        FileClose(AssignedFileNum)
                        Exit Sub
                    End If
                Next k
            Next j
            ' With no combo records yet, a blank one is appended. ComboNumFilled = -1 makes the
            ' increment below put the choice at index 0.
            If DBInfo.DBNumRecords = 3 Then
                MyComboDBRec.ComboNumFilled = -1
                ' AddRec takes a new FreeFile number and closes it, so the number of the file
                ' still open here is saved and restored.
                Dim openFileNum As Integer = AssignedFileNum
                AddRec(MyComboDBRec)
                AssignedFileNum = openFileNum
            End If
            ' After the scan, MyComboDBRec holds the last record. If index 64 is already used, the
            ' choice goes into a new record instead.
            If MyComboDBRec.ComboNumFilled < 64 Then
                MyComboDBRec.ComboNumFilled += 1
                MyComboDBRec.ComboDesc(MyComboDBRec.ComboNumFilled) = comboChoice
                MyComboDBRec.ComboValue(MyComboDBRec.ComboNumFilled) = 0
                ' The last record is overwritten in place, so the count does not change.
                FilePut(AssignedFileNum, MyComboDBRec, DBInfo.DBNumRecords - 1)
            Else
                MyComboDBRec.ComboType = "n"
                MyComboDBRec.ComboNumFilled = 0
                MyComboDBRec.ComboDesc(0) = comboChoice
                MyComboDBRec.ComboValue(0) = 0
                MyComboDBRec.ComboExtra = ""
                ' The new record is appended and the header count is rewritten.
                FilePut(AssignedFileNum, MyComboDBRec, DBInfo.DBNumRecords)
                DBInfo.DBNumRecords += 1
                FilePut(AssignedFileNum, DBInfo, 1)
            End If
            FileClose(AssignedFileNum)
        Catch ex As Exception
            FileClose(AssignedFileNum)
        End Try
    End Sub

End Class
