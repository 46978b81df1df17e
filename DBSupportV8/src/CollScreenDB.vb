Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports Database

''' <summary>
''' Each call opens the shared file, does one read or write, and closes it again, so the file is
''' never held open between calls. Record 1 holds DBInfo, record 3 holds the CBSDBRecord header, and
''' field records run from 4 to DBInfo.DBNumRecords - 1.
''' </summary>
Public Class CollScreenDB : Inherits Database.Database
    Private AssignedFileNum As Integer


    ''' <summary>
    ''' This is the screen header, always stored at record 3. The field order and fixed sizes are
    ''' the on-disk layout, so changing either makes existing files unreadable.
    ''' </summary>
    Structure CBSDBRecord
        <VBFixedArray(5, 4)> Dim CSRThumbs(,) As Integer
        <VBFixedString(1), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=1)> Dim CSRTransact As String 'Returned but not currently used

        'Thumbnail Query Information
        <VBFixedArray(5)> Dim CSRQSID() As Integer 'Must all be in same view
        <VBFixedArray(5)> Dim CSRQSOper() As Integer 'Normally Equals
        <VBFixedArray(5), VBFixedString(32)> Dim CSRQSValue() As String 'Value of field to match

        <VBFixedString(6), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=6)> Dim CSRVersion As String 'Should be 5.2
    End Structure

    ''' <summary>
    ''' This is one field record at record 4 or later. The field order and the fixed lengths of its
    ''' strings and arrays set its byte layout, which existing files rely on.
    ''' </summary>
    Structure CollScreenDBRecord
        Dim CSRDeleted As Boolean
        Dim CSRFieldID As Integer 'Warning-Not Used by Retsort But must be kept
        Dim CSRTabOrder As Integer
        <VBFixedString(32), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Dim CSRScreenCap As String 'Fieldname as displayed on screen
        <VBFixedString(32), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Dim CSRScreenCap2 As String  'Field name as displayed on screen if padding is required
        <VBFixedString(16), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Dim CSRPrintCap1 As String  'Old Printcap now used for Ret Sort Hooks via Estate File

        'Retsort Extensions to screen capture 
        Dim CSRFieldLength As Integer 'internal maximum length
        Dim CSRFieldType As Integer 'Field can be lookup(15),Numeric(1),SmallText(5),LargeText(6),etc.
        Dim CSRFieldHeight As Integer 'Character height (number of lines)(Screen variable that does not need to be deciphered when inputting data to screen)
        Dim CSRFieldWidth As Integer 'Character width (Screen variable that does not need to be deciphered when inputting data to screen)
        Dim CSRTab As Integer

        'Screem Mapping Information
        Dim CSRSMDN As Integer 'File number which identifies the file to retrieve data
        Dim CSRSMDL As Integer 'Field Number in that file, usually null
        Dim CSRSMDI As Integer 'Index to display field using cbsmd instructions
        Dim CSRLT As Integer 'Label top
        Dim CSRLH As Integer 'Label height
        Dim CSRLL As Integer 'Label Left
        Dim CSRTL As Integer 'Thumb top
        Dim CSRTW As Integer 'Thumb width
        Dim CSRTH As Integer 'Thumb height
        Dim CSRTT As Integer 'Thumb top
        Dim CSRPF As Integer 'Padding Format

        'Default Mode is as follows:
        'Sort does not exist=1
        'Sort exists and field is default sort=2
        'Sort is exists but field is not default sort=3
        Dim CSRDefMode As Integer '1=Frozen of Invalid  2=Unfrozen Default Sort Keep Thumb Visible  3=Unfrozen Secondary Sort Create Popup Thumb
        Dim CSRCombo As Integer '0=Normal Field 1=Field requires a Combo Box, its Value can be stored as free text
        <VBFixedString(32), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Dim CSRComboName As String

        'Sort Field Information
        Dim CSRSortMode As Integer 'If non zero then field should be displayed in a subform with the following sort
        <VBFixedString(32), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Dim CSRSortName As String
        Dim CSRTotalPanel As Integer 'Field number in which field is created if subform is to do a "total"

        'Total Field Information
        <VBFixedString(12), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=12)> Dim CSRTotalLbl As String 'Function as displayed in Total Class Module
        <VBFixedArray(4)> Dim CSRLinkFields() As Integer 'Up to four fields containing up to three linke operations
        <VBFixedArray(3), VBFixedString(1)> Dim CSRLinkOps() As String
        <VBFixedArray(4)> Dim CSRLinkConstant() As Boolean
        <VBFixedArray(3), VBFixedString(32)> Dim CSRLinkFNames() As String

        'Version information
        <VBFixedString(8), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=8)> Dim CSRVersion As String  '****5.2 version is 5.2****

        'Field is designated as a thumbnail search
        Dim CSRSearchField As Short 'If this is a search field which field is used to search

        'Field is designated as a data entry field
        Dim CSRDataEntry As Boolean 'If this is active data entry

        'User Defined Field
        Dim UserFieldNumber As Short 'contains a value if this is a user defined field

        ''' <summary>
        ''' These are spare bytes in the record. A new member must take its size from here, or every
        ''' stored record shifts.
        ''' </summary>
        <VBFixedString(114), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=114)> Dim CSRExtra As String
    End Structure


    ''' <summary>
    ''' This is the last record read. GetSortMode, GetIndexes, GetFreeField and GetNumFreeFields all
    ''' overwrite it as they scan.
    ''' </summary>
    Private MyCollScreenDBRec As CollScreenDBRecord
    Private MyCBSDBRec As CBSDBRecord
    Private MyAssignedTotals As Integer
    Public MyIndexFieldType As Integer
    Public MyIndexFieldFormat As Integer


    Public Property IndexFieldFormat() As Integer
        Get
            IndexFieldFormat = MyIndexFieldFormat
        End Get
        Set(ByVal Value As Integer)
            MyIndexFieldFormat = Value
        End Set
    End Property
    Public Property IndexFieldType() As Integer
        Get
            IndexFieldType = MyIndexFieldType
        End Get
        Set(ByVal Value As Integer)
            MyIndexFieldType = Value
        End Set
    End Property
    Public Property AssignedTotals() As Integer
        Get
            AssignedTotals = MyAssignedTotals
        End Get
        Set(ByVal Value As Integer)
            MyAssignedTotals = Value
        End Set
    End Property
    Public Property CBSDBRec() As CBSDBRecord
        Get
            CBSDBRec = MyCBSDBRec
        End Get
        Set(ByVal Value As CBSDBRecord)
            MyCBSDBRec = Value
        End Set
    End Property

    ''' <summary>
    ''' The structure is returned as a copy, but its arrays are still shared, so changing an element
    ''' of a returned array also changes the cached record.
    ''' </summary>
    Public Property CollScreenDBRec() As CollScreenDBRecord
        Get
            CollScreenDBRec = MyCollScreenDBRec
        End Get
        Set(ByVal Value As CollScreenDBRecord)
            MyCollScreenDBRec = Value
        End Set
    End Property

    Sub DB_CollScreenDBInit()

        Dim AssignedRecords As Integer
        Dim recsize As Integer

        On Error GoTo Trap

        ' The arrays must be sized to match their VBFixedArray bounds before any FileGet or
        ' FilePut, or the record length and layout would not match the file.
        ReDim MyCBSDBRec.CSRThumbs(5, 4)
        ReDim MyCBSDBRec.CSRQSID(5)
        ReDim MyCBSDBRec.CSRQSOper(5)
        ReDim MyCBSDBRec.CSRQSValue(5)
        ReDim MyCollScreenDBRec.CSRLinkFields(4)
        ReDim MyCollScreenDBRec.CSRLinkOps(3)
        ReDim MyCollScreenDBRec.CSRLinkConstant(4)
        ReDim MyCollScreenDBRec.CSRLinkFNames(3)
        recsize = Len(MyCBSDBRec)
        recsize = Len(MyCollScreenDBRec)
        ' Every slot in the file is this many bytes. Both record types must fit in it, and
        ' changing it moves every record offset in existing files.
        RealRecLength = 536

        If FileName = "" Then
            FileName = "Generic"
        End If

        If InitDB(AssignedFileNum, 3, AssignedRecords, True) = True Then
            On Error GoTo Trap2
            Status = True
            Exit Sub
        Else
            Status = False
            Exit Sub
        End If

Trap2:

        Status = False

        FileClose(AssignedFileNum)

        Exit Sub

Trap:

        Exit Sub

    End Sub

    ''' <summary>
    ''' This only rewrites the count in record 1. Records past the new size stay on disk, but the
    ''' scans below stop reading them.
    ''' </summary>
    Public Sub DBSetSize(ByVal NewSize As Long)

        On Error GoTo Trap

        AssignedFileNum = FreeFile()

        FileOpen(AssignedFileNum, MainDir & Trim$(FileName) & Trim$(FileExt), OpenMode.Random, , OpenShare.Shared, RealRecLength)

        DBInfo.DBNumRecords = NewSize

        FilePut(AssignedFileNum, DBInfo, 1)

        FileClose(AssignedFileNum)

        Exit Sub

Trap:
        Status = False

        FileClose(AssignedFileNum)

    End Sub

    ''' <summary>
    ''' DBNumRecords is the next free record number. The record is written there first, then the
    ''' count is raised and saved. For example, with a count of 10 the record goes to 10 and the
    ''' count becomes 11.
    ''' </summary>
    Public Sub AddRec(ByVal SCollScreenDBRec As CollScreenDBRecord)

        Dim recsize As Integer

        On Error GoTo Trap

        AssignedFileNum = FreeFile()

        FileOpen(AssignedFileNum, MainDir & Trim$(FileName) & Trim$(FileExt), OpenMode.Random, , OpenShare.Shared, RealRecLength)

        recsize = Len(SCollScreenDBRec)

        FilePut(AssignedFileNum, SCollScreenDBRec, DBInfo.DBNumRecords)

        DBInfo.DBNumRecords = DBInfo.DBNumRecords + 1

        FilePut(AssignedFileNum, DBInfo, 1)

        FileClose(AssignedFileNum)

        Exit Sub

Trap:
        Status = False

        FileClose(AssignedFileNum)

    End Sub

    ''' <summary>
    ''' The record is loaded into the cached record. Status is the only sign of success, because
    ''' errors are caught here and not raised.
    ''' </summary>
    Sub DBFileGet(ByVal RecNum As Long)

        On Error GoTo Trap

        AssignedFileNum = FreeFile()

        FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, , OpenShare.Shared, RealRecLength)

        FileGet(AssignedFileNum, MyCollScreenDBRec, RecNum)

        FileClose(AssignedFileNum)

        Status = True

        Exit Sub

Trap:

        Status = False

        FileClose(AssignedFileNum)

        Exit Sub

    End Sub

    Sub DBFileGetHeader()

        On Error GoTo Trap

        AssignedFileNum = FreeFile()

        FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, , OpenShare.Shared, RealRecLength)

        FileGet(AssignedFileNum, MyCBSDBRec, 3)

        FileClose(AssignedFileNum)

        Status = True

        Exit Sub

Trap:

        Status = False

        FileClose(AssignedFileNum)

        Exit Sub

    End Sub

    Sub DBFilePutHeader(ByVal SCollScreenHeaderRecord As CBSDBRecord)

        On Error GoTo Trap

        AssignedFileNum = FreeFile()

        FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, , OpenShare.Shared, RealRecLength)

        FilePut(AssignedFileNum, SCollScreenHeaderRecord, 3)

        FileClose(AssignedFileNum)

        Status = True

        Exit Sub

Trap:

        Status = False

        FileClose(AssignedFileNum)

        Exit Sub

    End Sub

    Sub DBFilePut(ByVal RecNum As Long, ByVal SCollScreenDBRecord As CollScreenDBRecord)


        On Error GoTo Trap

        AssignedFileNum = FreeFile()

        FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, , OpenShare.Shared, RealRecLength)

        FilePut(AssignedFileNum, SCollScreenDBRecord, RecNum)

        FileClose(AssignedFileNum)

        Status = True

        Exit Sub

Trap:

        Status = False

        FileClose(AssignedFileNum)

        Exit Sub


    End Sub

    ''' <summary>
    ''' The result is -1 when no trimmed screen caption matches exactly, with case counted. When
    ''' several records match, the first one wins.
    ''' </summary>
    Function GetSortMode(ByVal fieldName As String) As Object
        Dim j As Integer
        GetSortMode = -1
        Try
            For j = 4 To DBInfo.DBNumRecords - 1

                Call DBFileGet(j)

                If Trim(MyCollScreenDBRec.CSRScreenCap) = fieldName Then
                    GetSortMode = MyCollScreenDBRec.CSRSortMode
                    Exit Function
                End If

            Next j

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' On a match this also sets IndexFieldType from CSRSMDN and IndexFieldFormat from CSRPF. On -1
    ''' both keep their earlier values.
    ''' </summary>
    Function GetIndexes(ByVal fieldName As String) As Object
        Dim j As Integer

        GetIndexes = -1

        Try
            For j = 4 To DBInfo.DBNumRecords - 1

                Call DBFileGet(j)

                If Trim(MyCollScreenDBRec.CSRScreenCap) = fieldName Then
                    MyIndexFieldType = MyCollScreenDBRec.CSRSMDN
                    MyIndexFieldFormat = MyCollScreenDBRec.CSRPF

                    GetIndexes = MyCollScreenDBRec.CSRSMDI

                    Exit Function

                End If

            Next j

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' This returns the lowest free CSRSMDI slot for a field type, or -1 when the type is full,
    ''' unknown, or an error occurs.
    ''' </summary>
    Function GetFreeField(ByVal nType As Integer) As Object

        Dim TakenFields(0 To 35) As Boolean
        Dim i As Integer
        Dim FieldType As Integer
        Dim j As Integer

        GetFreeField = -1

        Try
            For i = 0 To 35
                TakenFields(i) = False
            Next i

            For i = 4 To DBInfo.DBNumRecords - 1

                Call DBFileGet(i)

                ' Records whose trimmed caption is DELETEDFIELD do not hold a slot, so their index
                ' can be reused.
                If MyCollScreenDBRec.CSRSMDN = nType And Trim(MyCollScreenDBRec.CSRScreenCap) <> "DELETEDFIELD" Then
                    ' A CSRSMDI above 35 or below 0 throws here, and the catch then returns -1.
                    TakenFields(MyCollScreenDBRec.CSRSMDI) = True
                End If

            Next i

            ' For types 1 and 13, slots 0 and 15 are never handed out.
            If nType = 1 Or nType = 13 Then 'array 1 13 is not used as a CSRSMDI. Field 0 of 1 13 is always System No so take it out
                TakenFields(0) = True
                TakenFields(15) = True
            End If

            'Note this is overridden by FreeFieldArray which returns a multiselect listbox. Therefore change specs require
            'modifications to that function.

            Select Case nType
                ' This is the number of slots for each type. It must stay the same as the table in
                ' GetNumFreeFields. Any type not listed gets 0 slots, so the result is -1.
                Case 1, 2, 12, 13, 14, 17 'Renamed from 11 11 and 12 to 13 and 17-07-2001
                    FieldType = 16
                Case 3, 4, 6, 7
                    FieldType = 12
                Case 5, 11
                    FieldType = 20
                Case 8
                    FieldType = 8
                Case 9
                    FieldType = 6
                Case 10
                    FieldType = 1
                Case 20
                    FieldType = 3
                Case 16
                    FieldType = 4
                Case 30, 31, 32
                    FieldType = 32
                Case 33, 34
                    FieldType = 1
                Case 35
                    FieldType = 20
                Case Else
                    FieldType = 0

            End Select
            'updated 17-07-2001
            For j = 0 To FieldType - 1
                ' Example: for type 8, which has 8 slots, with slots 0, 1 and 3 taken, this
                ' returns 2.
                If TakenFields(j) = False Then
                    GetFreeField = j
                    Exit Function
                End If
            Next j

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' This is the type's capacity minus the count of records of that type that are not
    ''' DELETEDFIELD. It is 0 for an unknown type, and it goes below zero when more records are
    ''' assigned than the capacity. For example, type 9 with 2 records gives 6 - 2 = 4.
    ''' </summary>
    Function GetNumFreeFields(ByVal nType As Integer) As Object
        Dim i As Integer
        Dim AssignedFields As Integer

        GetNumFreeFields = 0
        Try
            AssignedFields = 0
            For i = 4 To DBInfo.DBNumRecords - 1

                Call DBFileGet(i)

                If MyCollScreenDBRec.CSRSMDN = nType And Trim(MyCollScreenDBRec.CSRScreenCap) <> "DELETEDFIELD" Then

                    AssignedFields = AssignedFields + 1

                End If

            Next i

            Select Case nType
                Case 1, 2, 12, 13, 14, 17 'Renamed from 11 11 and 12 to 13 and 17-07-2001
                    GetNumFreeFields = 16 - AssignedFields
                Case 3, 4, 6, 7
                    GetNumFreeFields = 12 - AssignedFields
                Case 5, 11
                    GetNumFreeFields = 20 - AssignedFields
                Case 8
                    GetNumFreeFields = 8 - AssignedFields
                Case 9
                    GetNumFreeFields = 6 - AssignedFields
                Case 10
                    GetNumFreeFields = 1 - AssignedFields
                Case 20
                    GetNumFreeFields = 3 - AssignedFields
                Case 16
                    GetNumFreeFields = 4 - AssignedFields
                Case 30, 31, 32
                    GetNumFreeFields = 32 - AssignedFields
                Case 33, 34
                    GetNumFreeFields = 1 - AssignedFields
                Case 35
                    GetNumFreeFields = 20 - AssignedFields
            End Select
        Catch ex As Exception

        End Try

    End Function

End Class
