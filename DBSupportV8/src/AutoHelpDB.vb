' Keeps help-topic records in a random-access file, where every slot is one fixed-length
' AutoHelpDBRecord and slot 1 holds the DBInfo header. DB_HistoryDBInit must run first, since it
' sets RealRecLength, which every later FileOpen uses as the record length. Each of AddRec,
' DBFileGet and DBFilePut opens the file on a fresh FreeFile number, does one transfer and closes
' it again. Get and put report through Status, and reads land in MyAutoHelpDBRec.
Option Strict Off
Option Explicit On
Public Class AutoHelpDB
	Inherits Database.Database
	Private AssignedFileNum As Integer
	Public Structure AutoHelpDBRecord
		Dim TopicID As Long
		<VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=64)> Dim TopicName As String
		<VBFixedArray(16), VBFixedString(128)> Dim TopicInst() As String
		<VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=64)> Dim ActionName As String
		Dim ActionID As Long
		Dim ErrorLogID As Long
		<VBFixedString(64), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=64)> Dim ErrorLogString As String
		<VBFixedString(512), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=512)> Dim TopicExtra As String
	End Structure
	Private MyAutoHelpDBRec As AutoHelpDBRecord
	Public Property AutoHelpDBRec() As AutoHelpDBRecord
		Get
			AutoHelpDBRec = MyAutoHelpDBRec
		End Get
		Set(ByVal Value As AutoHelpDBRecord)
			MyAutoHelpDBRec = Value
		End Set
	End Property
	
	Public Sub DB_HistoryDBInit()
		' Sizes TopicInst before Len measures the structure, so RealRecLength matches the bytes
		' FilePut writes.
		ReDim MyAutoHelpDBRec.TopicInst(16)
		RealRecLength = Len(AutoHelpDBRec)
		' initialize DB.
		If Me.InitDB(AssignedFileNum, 3, DBInfo.DBNumRecords, True) Then
			
			Try
				Status = True
			Catch e As Exception
				Status = False
				FileClose(AssignedFileNum)
			End Try
			
		Else
			Status = False
			
			'Can't initialize the DB
		End If
		
	End Sub
	Public Sub AddRec(ByVal SAutoHelpDBRec As AutoHelpDBRecord)
		AssignedFileNum = FreeFile
		FileOpen(AssignedFileNum, MainDir & (Trim(FileName) & Trim(FileExt)), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, RealRecLength)
		Try
			' Writes at slot DBNumRecords and then raises the count. For example, a count of 2
			' puts this record in slot 2, the count becomes 3, and the header is rewritten in slot
			' 1.
			FilePut(AssignedFileNum, SAutoHelpDBRec, DBInfo.DBNumRecords)
			DBInfo.DBNumRecords = DBInfo.DBNumRecords + 1
			FilePut(AssignedFileNum, DBInfo, 1)
		Finally
			' Closes the file even when a put fails, but Status is left unchanged here.
			FileClose(AssignedFileNum)
		End Try
	End Sub
	
	
	Public Sub DBFileGet(ByVal RecNum As Long)
		Try
			AssignedFileNum = FreeFile
			FileOpen(AssignedFileNum, MainDir & (Trim(FileName) & Trim(FileExt)), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, RealRecLength)
			' Fills MyAutoHelpDBRec, so callers read the result through AutoHelpDBRec only when
			' Status is True.
			FileGet(AssignedFileNum, MyAutoHelpDBRec, RecNum)
			FileClose(AssignedFileNum)
			Status = True
		Catch e As Exception
			Status = False
			FileClose(AssignedFileNum)
		End Try
	End Sub
	
	Public Sub DBFilePut(ByVal RecNum As Long, ByVal SAutoHelpDBRec As AutoHelpDBRecord)
		Try
			AssignedFileNum = FreeFile
			FileOpen(AssignedFileNum, MainDir & (Trim(FileName) & Trim(FileExt)), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, RealRecLength)
			FilePut(AssignedFileNum, SAutoHelpDBRec, RecNum)
			FileClose(AssignedFileNum)
			Status = True
		Catch e As Exception
			Status = False
			FileClose(AssignedFileNum)
		End Try
	End Sub
End Class
