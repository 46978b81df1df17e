''' <summary>
''' The earlier version's choice lists (.cb5): one choice per record from record 4, the linked
''' lists naming their parent choice.
''' </summary>
Public Class ComboDB
    Inherits Database.Database

    ''' <summary>
    ''' Each field is read straight from the file in this order, so the layout must match the .cb5
    ''' record byte for byte; unlike the other record types here it has no fixed arrays, so nothing
    ''' needs sizing before Len measures it.
    ''' </summary>
    Public Structure ComboDBRecord
        Dim ID As Short
        <VBFixedString(64)> Dim ParentComboDesc As String
        <VBFixedString(64)> Dim Desc As String
        Dim ComboValue As Integer
        <VBFixedString(1)> Dim ComboType As String
        Dim StoreFire As Boolean
        Dim StoreBurglar As Boolean
        Dim StoreWater As Boolean
        Dim StoreFirst As Integer
        Dim StoreValue As Long
        Dim ComboPartyRec As Long
        <VBFixedString(64)> Dim ComboPartyName As String
        <VBFixedString(64)> Dim ComboExtra As String
    End Structure

    Dim AssignedFileNum As Integer
    Dim MyComboDBRec As ComboDBRecord

    Public ReadOnly Property ComboDBRec() As ComboDBRecord
        Get
            Return MyComboDBRec
        End Get
    End Property

    Public Sub DB_ComboDBInit()
        RealRecLength = Len(MyComboDBRec)
        Status = InitDB(AssignedFileNum, 4, RealRecLength, True)
    End Sub

    ''' <summary>
    ''' RealRecLength from DB_ComboDBInit must be set first; the record read here stays in
    ''' MyComboDBRec, exposed by ComboDBRec, and is not reset when Status comes back False.
    ''' </summary>
    Public Sub DBFileGet(ByVal RecNum As Long)
        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, RealRecLength)
            FileGet(AssignedFileNum, MyComboDBRec, RecNum)
            FileClose(AssignedFileNum)
            Status = True
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub
End Class
