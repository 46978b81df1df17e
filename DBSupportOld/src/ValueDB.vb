''' <summary>
''' The earlier version's value files (.vlu): one coin per record from record 3, prices as OLE
''' Automation currency in a Long.
''' </summary>
Public Class ValueDB
    Inherits Database.Database

    Public Structure ValueDBRecord
        Dim ValueID As Integer
        Dim ValueIDExt As Integer
        Dim ValueYear As Integer
        Dim ValueLatestQuarter As Integer
        <VBFixedArray(4)> Dim ValuesAuthorized() As Boolean
        <VBFixedArray(4, 32)> Dim ValueGrades(,) As Integer
        <VBFixedArray(4, 32)> Dim ValueVals(,) As Long
        <VBFixedArray(4, 32), VBFixedString(1)> Dim ValueSpec(,) As String
        <VBFixedString(32)> Dim ValueExtra As String
    End Structure

    ''' <summary>Declared for the currency value conversion, which reads no field of it yet.</summary>
    Public Structure V5CurrencyValueRecord
        <VBFixedString(16)> Dim ValueID As String
    End Structure

    Dim AssignedFileNum As Integer
    Dim MyValueDBRec As ValueDBRecord

    Public ReadOnly Property ValueDBRec() As ValueDBRecord
        Get
            Return MyValueDBRec
        End Get
    End Property

    Public Sub DB_ValueDBInit()
        ReDim MyValueDBRec.ValuesAuthorized(4), MyValueDBRec.ValueGrades(4, 32), MyValueDBRec.ValueVals(4, 32), MyValueDBRec.ValueSpec(4, 32)
        RealRecLength = Len(MyValueDBRec)
        Status = InitDB(AssignedFileNum, 3, RealRecLength, True)
    End Sub

    Public Sub DBFileGet(ByVal RecNum As Long)
        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, RealRecLength)
            FileGet(AssignedFileNum, MyValueDBRec, RecNum)
            FileClose(AssignedFileNum)
            Status = True
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub
End Class
