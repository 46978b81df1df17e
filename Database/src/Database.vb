''' <summary>
''' Base of every record-file class: a random-access file MainDir & FileName & FileExt whose
''' record 1 holds the DBInfo header. DBNumRecords is the next free record number.
''' </summary>
Public Class Database
    Public Const MYReadRecord As Integer = 3
    Public Const _FDBI As Integer = 3
    Public Const MultPayerData As Integer = 3

    Public Structure DBInfoRecord
        Public DBNumRecords As Integer
        Public DBRecLen As Integer
        Public Version As Integer
    End Structure

    Public MainDir As String = ""
    Public FileName As String = ""
    Public FileExt As String = ""
    Public RealRecLength As Integer
    Public Status As Boolean
    Public DBInfo As DBInfoRecord

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Opens the file with RealRecLength and reads DBInfo from record 1, or writes a new header
    ''' whose DBNumRecords is FirstFree when the file is empty. True when the file could be used.
    ''' </summary>
    Public Function InitDB(ByRef FileNum As Integer, ByVal FirstFree As Integer, Optional ByVal RecordParam As Integer = 0, Optional ByVal CreateNew As Boolean = True) As Boolean
        Try
            FileNum = FreeFile()
            FileOpen(FileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, RealRecLength)
            If LOF(FileNum) = 0 Then
                DBInfo.DBNumRecords = FirstFree
                DBInfo.DBRecLen = RealRecLength
                FilePut(FileNum, DBInfo, 1)
            Else
                FileGet(FileNum, DBInfo, 1)
            End If
            FileClose(FileNum)
            Return True
        Catch ex As Exception
            If FileNum > 0 Then FileClose(FileNum)
            Return False
        End Try
    End Function
End Class
