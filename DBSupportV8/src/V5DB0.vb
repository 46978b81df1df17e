' Stores collection items in a random-access file as pairs of fixed-length records: a
' V5CB0DBRecord at an even record number N and its V5CB1DBRecord at N+1. DBInfo is kept in record
' 1, a CollectHeaderDBRecord in record 3, and the first item pair in 4. DBInfo.DBNumRecords is the
' next free record number, so appends write at it and add 2, and every scan runs from 4 to
' DBNumRecords - 1 in steps of 2. Most methods open the file, work through the shared member
' records and close it again, leaving results in V5CB0DBRec, V5CB1DBRec and CollectHeaderDBRec.
' DB_V5CB0DBInit sizes the record arrays and sets RealRecLength, which every FileOpen here uses as
' the record length. The *Only methods instead keep one file open across calls, in the order
' DBFileOpenOnly, then DBFileGetOnly or DBFileGetFirstOnly, then DBFileCloseOnly.
Imports Database
Imports ErrorMsg
Imports Microsoft.VisualBasic.FileSystem
Public Class V5DB0
	Inherits Database.Database

	''' <summary>
	''' File number from FreeFile for the file most recently opened by this instance. Each opening
	''' method overwrites it, so the DBFile*Only methods rely on no other method of this instance
	''' running between DBFileOpenOnly and DBFileCloseOnly.
	''' </summary>
	Dim AssignedFileNum As Integer
	''' <summary>
	''' Shows the numbered messages (2, 19, 20, 22, 23) used when a file operation fails.
	''' </summary>
	Dim errSM As New ErrorMsg.ErrorMsg

	''' <summary>
	''' Working copies of the current item pair and header. Reads land here, and InsertSubItem,
	''' MarkRecordForDelete, DeleteRec, DeleteMarkedRecords and the scans also use them as buffers,
	''' so their contents change on any of those calls.
	''' </summary>
	Dim MyV5CB0DBRec As V5CB0DBRecord
	Dim MyV5CB1DBRec As V5CB1DBRecord
	Dim MyCollectHeaderDBRec As CollectHeaderDBRecord

	''' <summary>
	''' Positions, 0 to 15, into the 16-entry DBIL, DBIC and DBICCalc arrays that UpdateTotals sums.
	''' An index outside that range makes UpdateTotals fail and set Status to False. A
	''' MyCostTotalType of 17 selects DBICCalc instead of DBIC for the cost.
	''' </summary>
	Dim MyValueTotalIndex As Long
	Dim MyCostTotalIndex As Long
	Dim MyCostTotalType As Long
	Dim MyQtyTotalIndex As Long

	Property CostTotalType() As Long
		Get
			CostTotalType = MyCostTotalType
		End Get
		Set(ByVal Ndx As Long)
			MyCostTotalType = Ndx
		End Set
	End Property

	Property CostTotalIndex() As Long
		Get
			CostTotalIndex = MyCostTotalIndex
		End Get
		Set(ByVal Ndx As Long)
			MyCostTotalIndex = Ndx
		End Set
	End Property

	Property QtyTotalIndex() As Long
		Get
			QtyTotalIndex = MyQtyTotalIndex
		End Get
		Set(ByVal Ndx As Long)
			MyQtyTotalIndex = Ndx
		End Set
	End Property

	Property ValueTotalIndex() As Long
		Get
			ValueTotalIndex = MyValueTotalIndex
		End Get
		Set(ByVal Ndx As Long)
			MyValueTotalIndex = Ndx
		End Set
	End Property

	''' <summary>
	''' Because V5CB0DBRecord is a structure, Get returns a copy of the member record. The copy's
	''' array fields still refer to the same arrays, so changing an element through the copy changes
	''' the member record too.
	''' </summary>
	Property V5CB0DBRec() As V5CB0DBRecord
		Get
			V5CB0DBRec = MyV5CB0DBRec
			Exit Property
		End Get
		Set(ByVal RecNum As V5CB0DBRecord)
			MyV5CB0DBRec = RecNum
		End Set
	End Property

	Property V5CB1DBRec() As V5CB1DBRecord
		Get
			V5CB1DBRec = MyV5CB1DBRec
			Exit Property
		End Get
		Set(ByVal RecNum As V5CB1DBRecord)
			MyV5CB1DBRec = RecNum
		End Set
	End Property

	Property CollectHeaderDBRec() As CollectHeaderDBRecord
		Get
			CollectHeaderDBRec = MyCollectHeaderDBRec
		End Get
		Set(ByVal RecNum As CollectHeaderDBRecord)
			MyCollectHeaderDBRec = RecNum
		End Set
	End Property

    ''' <summary>
    ''' Sizes every array of the two member records to the upper bound given in its VBFixedArray
    ''' attribute, so reads and writes match the fixed on-disk layout. RealRecLength is then taken
    ''' as the longer of the two record lengths, and Status reports whether InitDB succeeded.
    ''' </summary>
    Public Sub DB_V5CB0DBInit()

        ReDim MyV5CB0DBRec.DBIL(15)
        ReDim MyV5CB0DBRec.DBIC(15)
        ReDim MyV5CB0DBRec.DBICCalc(15)
        ReDim MyV5CB0DBRec.DB0Date(15)
        ReDim MyV5CB0DBRec.DB0Bool(15)
        ReDim MyV5CB0DBRec.DBIS8(11)
        ReDim MyV5CB0DBRec.DBIS12(11)
        ReDim MyV5CB0DBRec.DBIS16(19)
        ReDim MyV5CB0DBRec.DBIS32(35)
        ReDim MyV5CB0DBRec.DBIS64(11)
        ReDim MyV5CB0DBRec.DBIS128(11)
        ReDim MyV5CB0DBRec.DBIS256(7)
        ReDim MyV5CB0DBRec.DBIS512(5)
        ReDim MyV5CB0DBRec.DBICValHistory(15)
        ReDim MyV5CB0DBRec.DBICValDelta(15)
        ReDim MyV5CB0DBRec.DBICValFlag(15)
        ReDim MyV5CB0DBRec.DBIBullionPars(1)

        ReDim MyV5CB1DBRec.DBIEstate32(31)
        ReDim MyV5CB1DBRec.DBIS64Pic(19)
        ReDim MyV5CB1DBRec.DBISAL(23)
        ReDim MyV5CB1DBRec.DBIS1024(2)
        ReDim MyV5CB1DBRec.ISAS(23)
        ReDim MyV5CB1DBRec.IArrowX(19)
        ReDim MyV5CB1DBRec.IArrowY(19)
        ReDim MyV5CB1DBRec.IArrowP(19)
        ReDim MyV5CB1DBRec.IArrowA(19)
        ReDim MyV5CB1DBRec.IEstateBool(31)
        ReDim MyV5CB1DBRec.IChildren(31)
        ReDim MyV5CB1DBRec.IChildVals(31)

        ' Both record types share one random file and one record length, so the slot must hold the
        ' larger record; a smaller length would make writing the larger record fail.
        RealRecLength = Len(MyV5CB0DBRec)
        If (Len(MyV5CB1DBRec) > Len(MyV5CB0DBRec)) Then
            RealRecLength = Len(MyV5CB1DBRec)
        End If
        If InitDB(AssignedFileNum, 4, 0, True) Then
            Status = True
        Else
            Status = False
        End If

    End Sub

	''' <summary>
	''' Appends a pair at the end: the CB0 record goes to slot DBNumRecords and the CB1 record to
	''' the next slot. The count then grows by 2 and DBInfo is rewritten to record 1 so the new
	''' count persists. For example, with pairs at 4 and 6, DBNumRecords is 8, the new pair lands in
	''' 8 and 9, and the count becomes 10.
	''' </summary>
	Public Sub AddRec(
		ByVal SV5CB0DBRec As V5CB0DBRecord,
		ByVal SV5CB1DBRec As V5CB1DBRecord)

		Try
			AssignedFileNum = FreeFile()
			FileOpen( _
				AssignedFileNum, _
				MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, _
				OpenAccess.Default, OpenShare.Shared, RealRecLength)
			FilePut(AssignedFileNum, SV5CB0DBRec, DBInfo.DBNumRecords)
			FilePut(AssignedFileNum, SV5CB1DBRec, DBInfo.DBNumRecords + 1)
			DBInfo.DBNumRecords += 2
			FilePut(AssignedFileNum, DBInfo, 1)
			FileClose(AssignedFileNum)
		Catch ex As Exception
			errSM.DisplayMsg(19, 0)
			FileClose(AssignedFileNum)
		End Try

	End Sub

	''' <summary>
	''' Inserts a pair directly after the pair at RecNum and marks it as a sub-item by setting
	''' DB0Type to -1. Later pairs move up two slots, starting with the last, so each pair is copied
	''' before its old slot is overwritten. The member records serve as the copy buffer and end up
	''' holding the pair moved last.
	''' </summary>
	Public Sub InsertSubItem(ByVal RecNum As Long, _
		ByVal SV5CB0DBRec As V5CB0DBRecord, _
		ByVal SV5CB1DBRec As V5CB1DBRecord)

		Dim TempRecNum As Long
		Try
			AssignedFileNum = FreeFile()
			FileOpen( _
				AssignedFileNum, _
				MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, _
				OpenAccess.Default, OpenShare.Shared, RealRecLength)

			' No shift is needed when RecNum is the last pair (DBNumRecords - 2). Example:
			' DBNumRecords is 10 with pairs at 4, 6 and 8, and RecNum is 4. Slots 8,9 go to 10,11,
			' then 6,7 go to 8,9, the new pair is written at 6,7, and the count becomes 12.
			If RecNum < (DBInfo.DBNumRecords - 2) Then
				For TempRecNum = DBInfo.DBNumRecords - 2 To RecNum + 2 Step -2
					FileGet(AssignedFileNum, MyV5CB0DBRec, TempRecNum)
					FileGet(AssignedFileNum, MyV5CB1DBRec, TempRecNum + 1)
					FilePut(AssignedFileNum, MyV5CB0DBRec, TempRecNum + 2)
					FilePut(AssignedFileNum, MyV5CB1DBRec, TempRecNum + 3)
				Next TempRecNum
			End If
			' -1 is the sub-item mark that UpdateTotals skips and that MarkRecordForDelete follows
			' after a type 1 record.
			SV5CB0DBRec.DB0Type = -1
			FilePut(AssignedFileNum, SV5CB0DBRec, RecNum + 2)
			FilePut(AssignedFileNum, SV5CB1DBRec, RecNum + 3)
			DBInfo.DBNumRecords += 2
			FilePut(AssignedFileNum, DBInfo, 1)
			FileClose(AssignedFileNum)
		Catch ex As Exception
			errSM.DisplayMsg(20, 0)
			FileClose(AssignedFileNum)
		End Try

	End Sub

	''' <summary>
	''' Resets the member records to empty values before they are filled for a new item, for example
	''' by AddUniqueRecord, which writes its optional fields only when they are set.
	''' </summary>
	Public Sub ClearRecord()
		Dim ndx As Integer

		' One loop runs 0 to 35, the upper bound of the largest array, DBIS32. Each guard stops at
		' the upper bound of its own arrays (15, 11, 7, 5 and 19), so no index leaves its range.
		For ndx = 0 To 35
			If (ndx <= 15) Then
				' This is the date whose OLE Automation value is zero, used here as the empty
				' date.
				MyV5CB0DBRec.DB0Date(ndx) = #12/30/1899#
				MyV5CB0DBRec.DB0Bool(ndx) = False
				MyV5CB0DBRec.DBIL(ndx) = 0
				MyV5CB0DBRec.DBIC(ndx) = 0
				MyV5CB0DBRec.DBICCalc(ndx) = 0
			End If
			If (ndx <= 11) Then
				MyV5CB0DBRec.DBIS8(ndx) = ""
				MyV5CB0DBRec.DBIS12(ndx) = ""
				MyV5CB0DBRec.DBIS64(ndx) = ""
				MyV5CB0DBRec.DBIS128(ndx) = ""
			End If
			If (ndx <= 7) Then
				MyV5CB0DBRec.DBIS256(ndx) = ""
			End If
			If (ndx <= 5) Then
				MyV5CB0DBRec.DBIS512(ndx) = ""
			End If
			If (ndx <= 19) Then
				MyV5CB0DBRec.DBIS16(ndx) = ""
			End If
			MyV5CB0DBRec.DBIS32(ndx) = ""
		Next ndx
		' Fields not handled here, such as DB0Continue, DBICValHistory, DBICValDelta, DBICValFlag,
		' the bullion fields and IChildVals, keep whatever values they already held.
		MyV5CB0DBRec.DB0Type = 0
		MyV5CB1DBRec.DB1Continue = 0
		MyV5CB1DBRec.DB1Type = 0
		MyV5CB1DBRec.DBISNote = ""
		MyV5CB1DBRec.DBISNotePlus = ""
		MyV5CB1DBRec.DBIS1024(0) = ""
		MyV5CB1DBRec.DBIS1024(1) = ""
		MyV5CB1DBRec.DBIS1024(2) = ""

		' A second loop covers the CB1 arrays, 32 entries at most, with guards at 19 and 23 for
		' the shorter arrays.
		For ndx = 0 To 31
			If (ndx <= 19) Then
				MyV5CB1DBRec.DBIS64Pic(ndx) = ""
				MyV5CB1DBRec.IArrowX(ndx) = 0
				MyV5CB1DBRec.IArrowY(ndx) = 0
				MyV5CB1DBRec.IArrowP(ndx) = 0
				MyV5CB1DBRec.IArrowA(ndx) = 0
			End If
			If (ndx <= 23) Then
				MyV5CB1DBRec.DBISAL(ndx) = ""
				MyV5CB1DBRec.ISAS(ndx) = 0
			End If
			MyV5CB1DBRec.DBIEstate32(ndx) = ""
			MyV5CB1DBRec.IEstateBool(ndx) = 0
			MyV5CB1DBRec.IChildren(ndx) = 0
		Next ndx

	End Sub

	''' <summary>
	''' Writes the given count and the current RealRecLength into DBInfo and saves it to record 1.
	''' Other methods treat this count as the next free record number, so 4 means the file holds no
	''' item pairs.
	''' </summary>
	Public Sub SetNumRecords(ByVal RecNum As Long)
		Try
			AssignedFileNum = FreeFile()
			FileOpen( _
				AssignedFileNum, _
				MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, _
				OpenAccess.Default, OpenShare.Shared, RealRecLength)
			DBInfo.DBNumRecords = RecNum
			DBInfo.DBRecLen = RealRecLength
			FilePut(AssignedFileNum, DBInfo, 1)
			FileClose(AssignedFileNum)
		Catch ex As Exception
			errSM.DisplayMsg(2, 0)
			FileClose(AssignedFileNum)
		End Try

	End Sub

	''' <summary>
	''' Marks the pair at RecNum for deletion by setting its DB0Type to 999, which
	''' DeleteMarkedRecords later removes; only the CB0 record is rewritten. When the record had
	''' type 1, the following pairs with a negative type are marked too, stopping at the first pair
	''' whose type is 0 or more. For example, with types 1, -1, -1 and 0 at 4, 6, 8 and 10, marking
	''' 4 also marks 6 and 8 and leaves 10.
	''' </summary>
	Public Sub MarkRecordForDelete(ByVal RecNum As Long)
		Dim TempRecNum As Long
		Dim UseRec As Boolean
		Try
			UseRec = False
			AssignedFileNum = FreeFile()
			FileOpen( _
				AssignedFileNum, _
				MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, _
				OpenAccess.Default, OpenShare.Shared, RealRecLength)
			FileGet(AssignedFileNum, MyV5CB0DBRec, RecNum)
			If (MyV5CB0DBRec.DB0Type = 1) Then
				UseRec = True
			End If
			MyV5CB0DBRec.DB0Type = 999
			FilePut(AssignedFileNum, MyV5CB0DBRec, RecNum)
			If (UseRec) Then
				For TempRecNum = (RecNum + 2) To (DBInfo.DBNumRecords - 1) Step 2
					FileGet(AssignedFileNum, MyV5CB0DBRec, TempRecNum)
					' A type of 0 or more starts the next ordinary item, so the run of sub-items
					' after RecNum ends here.
					If (MyV5CB0DBRec.DB0Type >= 0) Then
						Exit For
					Else
						MyV5CB0DBRec.DB0Type = 999
						FilePut(AssignedFileNum, MyV5CB0DBRec, TempRecNum)
					End If
				Next TempRecNum
			End If
			FileClose(AssignedFileNum)
		Catch ex As Exception
			errSM.DisplayMsg(22, 0)
			FileClose(AssignedFileNum)
		End Try

	End Sub

	''' <summary>
	''' Compacts the file in one forward pass: each pair marked 999 adds 2 to NumDeletes, and each
	''' kept pair is copied down by NumDeletes slots, so kept pairs stay in order. Example: pairs at
	''' 4, 6 and 8 with 6 marked. Pair 4 is rewritten in place, 6 is skipped, 8 moves to 6,7, and
	''' DBNumRecords drops from 10 to 8. Slots past the new count are not cleared but lie outside
	''' every later scan.
	''' </summary>
	Public Sub DeleteMarkedRecords()
		Dim RecNum As Long
		Dim NumDeletes As Long = 0


		AssignedFileNum = FreeFile()
		FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), _
			OpenMode.Random, OpenAccess.Default, OpenShare.Shared, RealRecLength)

		For RecNum = 4 To (DBInfo.DBNumRecords - 1) Step 2
			FileGet(AssignedFileNum, MyV5CB0DBRec, RecNum)
			If (MyV5CB0DBRec.DB0Type = 999) Then
				NumDeletes += 2
			Else
				' The CB1 record is read only for kept pairs, since a marked pair's slots are
				' simply overwritten later.
				FileGet(AssignedFileNum, MyV5CB1DBRec, RecNum + 1)
				FilePut(AssignedFileNum, MyV5CB0DBRec, RecNum - NumDeletes)
				FilePut(AssignedFileNum, MyV5CB1DBRec, RecNum + 1 - NumDeletes)
			End If
		Next RecNum
		DBInfo.DBNumRecords -= NumDeletes
		FilePut(AssignedFileNum, DBInfo, 1)
		FileClose(AssignedFileNum)

	End Sub

	''' <summary>
	''' Removes the pair at RecNum by copying every later pair down two slots, nearest first, then
	''' lowers the count by 2. Example: with pairs at 4, 6 and 8 and RecNum 4, slots 6,7 move to 4,5
	''' and 8,9 move to 6,7, and the count goes from 10 to 8. Sub-items following RecNum stay in the
	''' file.
	''' </summary>
	Public Sub DeleteRec(ByVal RecNum As Long)
		Dim TempRecNum As Long
		Try

			AssignedFileNum = FreeFile()
			FileOpen( _
				AssignedFileNum, _
				MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, _
				OpenAccess.Default, OpenShare.Shared, RealRecLength)

			For TempRecNum = (RecNum + 2) To (DBInfo.DBNumRecords - 1) Step 2
				FileGet(AssignedFileNum, MyV5CB0DBRec, TempRecNum)
				FileGet(AssignedFileNum, MyV5CB1DBRec, TempRecNum + 1)
				FilePut(AssignedFileNum, MyV5CB0DBRec, TempRecNum - 2)
				FilePut(AssignedFileNum, MyV5CB1DBRec, TempRecNum - 1)
			Next TempRecNum
			DBInfo.DBNumRecords -= 2
			FilePut(AssignedFileNum, DBInfo, 1)
			FileClose(AssignedFileNum)
		Catch ex As Exception
			errSM.DisplayMsg(23, 0)
			FileClose(AssignedFileNum)
		End Try

	End Sub

	''' <summary>
	''' Opens the file and leaves it open under AssignedFileNum, so a series of DBFileGetOnly or
	''' DBFileGetFirstOnly calls can read without reopening; DBFileCloseOnly must follow. Status
	''' tells whether the open succeeded.
	''' </summary>
	Public Sub DBFileOpenOnly()
		Try
			AssignedFileNum = FreeFile()
			FileOpen( _
				AssignedFileNum, _
				MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, _
				OpenAccess.Default, OpenShare.Shared, RealRecLength)
			Status = True
		Catch ex As Exception
			Status = False
		End Try

	End Sub

	''' <summary>
	''' Closes the file left open by DBFileOpenOnly. On failure the close is tried once more and
	''' Status becomes False.
	''' </summary>
	Public Sub DBFileCloseOnly()
		Try
			FileClose(AssignedFileNum)
			Status = True
		Catch ex As Exception
			Status = False
			FileClose(AssignedFileNum)
		End Try

	End Sub

	''' <summary>
	''' Reads the pair at RecNum and RecNum + 1 into the member records through the file already
	''' opened by DBFileOpenOnly; RecNum must be the even slot of a pair.
	''' </summary>
	Public Sub DBFileGetOnly(ByVal RecNum As Long)
		Try
			FileGet(AssignedFileNum, MyV5CB0DBRec, RecNum)
			FileGet(AssignedFileNum, MyV5CB1DBRec, RecNum + 1)
			Status = True
		Catch ex As Exception
			Status = False
		End Try

	End Sub

	''' <summary>
	''' Reads only the CB0 record at RecNum, which is enough for checks on DB0Type or on other
	''' fields kept in the CB0 record.
	''' </summary>
	Public Sub DBFileGetFirstOnly(ByVal RecNum As Long)
		Try
			FileGet(AssignedFileNum, MyV5CB0DBRec, RecNum)
			Status = True
		Catch ex As Exception
			Status = False
		End Try

	End Sub

	''' <summary>
	''' Performs the same read as DBFileGetOnly but opens and closes the file itself, so it needs no
	''' earlier DBFileOpenOnly.
	''' </summary>
	Public Sub DBFileGet(ByVal RecNum As Long)
		Try
			AssignedFileNum = FreeFile()
			FileOpen(AssignedFileNum,
				MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random,
				OpenAccess.Default, OpenShare.Shared, RealRecLength)
			FileGet(AssignedFileNum, MyV5CB0DBRec, RecNum)
			FileGet(AssignedFileNum, MyV5CB1DBRec, RecNum + 1)
			FileClose(AssignedFileNum)
			Status = True
		Catch ex As Exception
			Status = False
			FileClose(AssignedFileNum)
		End Try

	End Sub

	''' <summary>
	''' Overwrites the pair at RecNum in place without changing DBNumRecords, so RecNum should be
	''' the even slot of an existing pair.
	''' </summary>
	Public Sub DBFilePut(ByVal RecNum As Long,
		ByVal SV5CB0DBRecord As V5CB0DBRecord,
		ByVal SV5CB1DBRecord As V5CB1DBRecord)
		Try
			AssignedFileNum = FreeFile()
			FileOpen( _
				AssignedFileNum, _
				MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, _
				OpenAccess.Default, OpenShare.Shared, RealRecLength)

			FilePut(AssignedFileNum, SV5CB0DBRecord, RecNum)
			FilePut(AssignedFileNum, SV5CB1DBRecord, RecNum + 1)
			FileClose(AssignedFileNum)
			Status = True
		Catch ex As Exception
			Status = False
			FileClose(AssignedFileNum)
		End Try

	End Sub

	''' <summary>
	''' Recomputes the header totals from every pair whose DB0Type is not -1 and writes the header
	''' back to record 3; pairs marked 999 but not yet removed still count. Cost comes from DBICCalc
	''' when CostTotalType is 17 and from DBIC otherwise, at CostTotalIndex; value comes from
	''' DBICCalc at ValueTotalIndex; quantity comes from DBIL at QtyTotalIndex. Example: two counted
	''' pairs with quantities 3 and 2 give CollectItems 5 and CollectTotals(0) 2. Status is set only
	''' on failure.
	''' </summary>
	Public Sub UpdateTotals()
		Dim RecNum As Long
		Dim CollectTotalCost# = 0
		Dim CollectTotalItems As Long = 0
		Dim CollectTotalCoins As Long = 0
		Dim CollectTotalValue# = 0

		Try
			AssignedFileNum = FreeFile()
			FileOpen( _
				AssignedFileNum, _
				MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, _
				OpenAccess.Default, OpenShare.Shared, RealRecLength)

			' The header is read first so its fields other than the totals are written back
			' unchanged.
			FileGet(AssignedFileNum, MyCollectHeaderDBRec, 3)
			For RecNum = 4 To (DBInfo.DBNumRecords - 1) Step 2
				FileGet(AssignedFileNum, MyV5CB0DBRec, RecNum)
				If (MyV5CB0DBRec.DB0Type <> -1) Then
					If (MyCostTotalType = 17) Then
						CollectTotalCost += MyV5CB0DBRec.DBICCalc(MyCostTotalIndex)
					Else
						CollectTotalCost += MyV5CB0DBRec.DBIC(MyCostTotalIndex)
					End If
					CollectTotalValue += MyV5CB0DBRec.DBICCalc(MyValueTotalIndex)
					CollectTotalItems += MyV5CB0DBRec.DBIL(MyQtyTotalIndex)
					CollectTotalCoins += 1
				End If
			Next RecNum
			MyCollectHeaderDBRec.CollectCost = CollectTotalCost
			MyCollectHeaderDBRec.CollectItems = CollectTotalItems
			MyCollectHeaderDBRec.CollectValue = CollectTotalValue
			MyCollectHeaderDBRec.CollectTotals(0) = CollectTotalCoins
			FilePut(AssignedFileNum, MyCollectHeaderDBRec, 3)

			FileClose(AssignedFileNum)
		Catch ex As Exception
			Status = False
			FileClose(AssignedFileNum)
		End Try

	End Sub

	''' <summary>
	''' Returns True as soon as a pair's DBIL(15) equals CoinNum, closing the file before leaving.
	''' Returns False when no pair matches or the read fails; on failure Status is also False.
	''' </summary>
	Public Function IsCoinInCollection(ByVal CoinNum As Long) As Boolean
		Dim RecNum As Long
		Try
			IsCoinInCollection = False
			AssignedFileNum = FreeFile()
			FileOpen( _
				AssignedFileNum, _
				MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, _
				OpenAccess.Default, OpenShare.Shared, RealRecLength)
			FileGet(AssignedFileNum, MyCollectHeaderDBRec, 3)
			For RecNum = 4 To (DBInfo.DBNumRecords - 1) Step 2
				FileGet(AssignedFileNum, MyV5CB0DBRec, RecNum)
				If (MyV5CB0DBRec.DBIL(15) = CoinNum) Then
					IsCoinInCollection = True
					FileClose(AssignedFileNum)
					Exit Function
				End If
			Next RecNum
			FileClose(AssignedFileNum)
		Catch ex As Exception
			Status = False
			FileClose(AssignedFileNum)
		End Try

	End Function

	''' <summary>
	''' Appends a new pair built in the member records from the arguments, then returns True, or
	''' returns False after showing message 19 if the file work fails. Coin number, date, variety,
	''' type, mint, metal, country, denomination, designer and pictures are always written. Cost,
	''' quantity, insured amount and the other text fields are written only when positive or
	''' non-empty, otherwise keeping what the member records already held, so call ClearRecord first
	''' to start from empty values.
	''' </summary>
	Public Function AddUniqueRecord( _
		ByVal CoinNum As Long, _
		ByVal CoinType As String, _
		ByVal CoinDate As String, _
		ByVal CoinMint As String, _
		ByVal CoinVariety As String, _
		ByVal CoinCost As Decimal, _
		ByVal CoinPurchaseDate As Date, _
		ByVal CoinSeller As String, _
		ByVal CoinGrade As String, _
		ByVal CoinCert As String, _
		ByVal CoinCertID As String, _
		ByVal CoinLocation As String, _
		ByVal CoinContainer As String, _
		ByVal CoinInsuredFor As Decimal, _
		ByVal CoinDetail As String, _
		ByVal CoinNote As String, _
		ByVal CoinQuantity As Integer, _
		ByVal CoinMetal As String, _
		ByVal CoinCountry As String, _
		ByVal CoinDenomination As String, _
		ByVal CoinPic0 As String, _
		ByVal CoinPic1 As String, _
		ByVal CoinDesigner As String) As Boolean
		' The result is set True here and becomes False when the write fails.
		AddUniqueRecord = True
		Try
			AssignedFileNum = FreeFile()
			FileOpen( _
				AssignedFileNum, _
				MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, _
				OpenAccess.Default, OpenShare.Shared, RealRecLength)

			If (CoinCost > 0) Then
				MyV5CB0DBRec.DBIC(2) = CoinCost
			End If
			MyV5CB0DBRec.DB0Date(1) = CoinPurchaseDate
			If (CoinSeller <> "") Then
				MyV5CB0DBRec.DBIS32(1) = CoinSeller
			End If
			If (CoinGrade <> "") Then
				MyV5CB0DBRec.DBIS12(3) = CoinGrade
			End If
			If (CoinCert <> "") Then
				MyV5CB0DBRec.DBIS32(4) = CoinCert
			End If
			If (CoinCertID <> "") Then
				MyV5CB0DBRec.DBIS32(6) = CoinCertID
			End If
			If (CoinLocation <> "") Then
				MyV5CB0DBRec.DBIS32(24) = CoinLocation
			End If
			If (CoinContainer <> "") Then
				MyV5CB0DBRec.DBIS32(25) = CoinContainer
			End If
			If (CoinInsuredFor > 0) Then
				MyV5CB0DBRec.DBIC(4) = CoinInsuredFor
			End If

			If (CoinDetail <> "") Then
				MyV5CB0DBRec.DBIS256(1) = CoinDetail
			End If
			If (CoinNote <> "") Then
				MyV5CB1DBRec.DBISNote = CoinNote
			End If

			If (CoinQuantity > 0) Then
				MyV5CB0DBRec.DBIL(1) = CoinQuantity
			End If

			' DBIL(15) carries the coin number that IsCoinInCollection and
			' IsUniqueCoinInCollection match on. DBIS32(3), DBIS8(1), DBIS32(14) and DBIS128(1)
			' are the type, date, mint and variety fields that IsUniqueCoinInCollection's
			' descriptive fallback compares.
			MyV5CB0DBRec.DBIL(15) = CoinNum
			MyV5CB0DBRec.DBIS8(1) = CoinDate
			MyV5CB0DBRec.DBIS128(1) = CoinVariety
			MyV5CB0DBRec.DBIS32(3) = CoinType
			MyV5CB0DBRec.DBIS32(14) = CoinMint
			MyV5CB0DBRec.DBIS32(5) = CoinMetal
			MyV5CB0DBRec.DBIS32(28) = CoinCountry
			MyV5CB0DBRec.DBIS32(29) = CoinDenomination
			MyV5CB0DBRec.DBIS32(8) = CoinDesigner

			MyV5CB1DBRec.DBIS64Pic(0) = CoinPic0
			MyV5CB1DBRec.DBIS64Pic(1) = CoinPic1

			' As in AddRec, the pair goes to the next free slots and the raised count is saved to
			' record 1.
			FilePut(AssignedFileNum, MyV5CB0DBRec, DBInfo.DBNumRecords)
			FilePut(AssignedFileNum, MyV5CB1DBRec, DBInfo.DBNumRecords + 1)
			DBInfo.DBNumRecords += 2
			FilePut(AssignedFileNum, DBInfo, 1)
			FileClose(AssignedFileNum)
		Catch ex As Exception
			AddUniqueRecord = False
			errSM.DisplayMsg(19, 0)
			FileClose(AssignedFileNum)
		End Try

	End Function

	''' <summary>
	''' Reads the pair at recNum, overwrites only the fields whose new value is usable, and writes
	''' the pair back in place. A text argument is ignored when empty or equal to the literal
	''' "(null)", and a numeric one when it is 0 or less; the purchase date is always replaced.
	''' Returns True only after the write completes; any exception leaves the result False.
	''' </summary>
	Public Function UpdateUniqueRecord( _
		ByVal recNum As Long, _
		ByVal CoinCost As Decimal, _
		ByVal CoinPurchaseDate As Date, _
		ByVal CoinSeller As String, _
		ByVal CoinGrade As String, _
		ByVal CoinCert As String, _
		ByVal CoinCertID As String, _
		ByVal CoinLocation As String, _
		ByVal CoinContainer As String, _
		ByVal CoinInsuredFor As Decimal, _
		ByVal CoinDetail As String, _
		ByVal CoinNote As String, _
		ByVal CoinQuantity As Integer, _
		ByVal CoinWeight As String, _
		ByVal CoinSize As String, _
		ByVal CoinEdge As String, _
		ByVal CoinNumCode As String, _
		ByVal CoinMintage As Long, _
		ByVal CoinUnitValue As Decimal) As Boolean

		UpdateUniqueRecord = False
		Try
			AssignedFileNum = FreeFile()
			FileOpen( _
				AssignedFileNum, _
				MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, _
				OpenAccess.Default, OpenShare.Shared, RealRecLength)
			FileGet(AssignedFileNum, MyV5CB0DBRec, recNum)
			FileGet(AssignedFileNum, MyV5CB1DBRec, recNum + 1)
			If (CoinCost > 0) Then
				MyV5CB0DBRec.DBIC(2) = CoinCost
			End If
			MyV5CB0DBRec.DB0Date(1) = CoinPurchaseDate
			If (CoinSeller <> "" And CoinSeller <> "(null)") Then
				MyV5CB0DBRec.DBIS32(1) = CoinSeller
			End If
			If (CoinGrade <> "" And CoinGrade <> "(null)") Then
				MyV5CB0DBRec.DBIS12(3) = CoinGrade
			End If
			If (CoinCert <> "" And CoinCert <> "(null)") Then
				MyV5CB0DBRec.DBIS32(4) = CoinCert
			End If
			If (CoinCertID <> "" And CoinCertID <> "(null)") Then
				MyV5CB0DBRec.DBIS32(6) = CoinCertID
			End If
			If (CoinLocation <> "" And CoinLocation <> "(null)") Then
				MyV5CB0DBRec.DBIS32(24) = CoinLocation
			End If
			If (CoinContainer <> "" And CoinContainer <> "(null)") Then
				MyV5CB0DBRec.DBIS32(25) = CoinContainer
			End If
			If (CoinInsuredFor > 0) Then
				MyV5CB0DBRec.DBIC(4) = CoinInsuredFor
			End If

			If (CoinDetail <> "" And CoinDetail <> "(null)") Then
				MyV5CB0DBRec.DBIS256(1) = CoinDetail
			End If
			If (CoinNote <> "" And CoinNote <> "(null)") Then
				MyV5CB1DBRec.DBISNote = CoinNote
			End If

			If (CoinQuantity > 0) Then
				MyV5CB0DBRec.DBIL(1) = CoinQuantity
			End If

			If (CoinWeight <> "" And CoinWeight <> "(null)") Then
				MyV5CB0DBRec.DBIS16(3) = CoinWeight
			End If
			If (CoinSize <> "" And CoinSize <> "(null)") Then
				MyV5CB0DBRec.DBIS16(4) = CoinSize
			End If
			If (CoinEdge <> "" And CoinEdge <> "(null)") Then
				MyV5CB0DBRec.DBIS16(5) = CoinEdge
			End If
			If (CoinNumCode <> "" And CoinNumCode <> "(null)") Then
				MyV5CB0DBRec.DBIS8(2) = CoinNumCode
			End If
			If (CoinMintage > 0) Then
				MyV5CB0DBRec.DBIC(7) = CoinMintage
			End If
			If (CoinUnitValue > 0) Then
				MyV5CB0DBRec.DBIC(1) = CoinUnitValue
			End If
			FilePut(AssignedFileNum, MyV5CB0DBRec, recNum)
			FilePut(AssignedFileNum, MyV5CB1DBRec,recNum + 1)
			FileClose(AssignedFileNum)
			UpdateUniqueRecord = True
		Catch ex As Exception
		End Try

	End Function

	''' <summary>
	''' Finds the single pair that best matches a coin and returns its CB0 record number, or -1 when
	''' no single pair can be chosen. It first counts pairs whose DBIL(15) equals CoinNum and
	''' returns the pair if there is exactly one. With several matches, the inventory code in
	''' DBIS16(2) narrows them, then the grade in DBIS12(3), falling back to coin number plus grade
	''' when no pair has the inventory code. With no coin number match, the same narrowing runs on
	''' type, date, mint and variety.
	''' </summary>
	Public Function IsUniqueCoinInCollection(ByVal CoinNum As Long, _
		ByVal CoinType As String, _
		ByVal CoinDate As String, _
		ByVal CoinMint As String, _
		ByVal CoinVariety As String, _
		ByVal CoinInvCode As String, _
		ByVal CoinGrade As String) As Long
		Dim RecNum As Long
		Dim MatchesFound As Integer
		Try
			' -1 stays the result unless a narrowing step ends with exactly one match. The result
			' is overwritten by every match, so it names the one pair only when the count is 1.
			IsUniqueCoinInCollection = -1
			AssignedFileNum = FreeFile()
			FileOpen( _
				AssignedFileNum, _
				MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, _
				OpenAccess.Default, OpenShare.Shared, RealRecLength)
			FileGet(AssignedFileNum, MyCollectHeaderDBRec, 3)
			MatchesFound = 0
			For RecNum = 4 To (DBInfo.DBNumRecords - 1) Step 2
				FileGet(AssignedFileNum, MyV5CB0DBRec, RecNum)
				' Example: CoinNum matches pairs 4 and 10, and only pair 10 has CoinInvCode in
				' DBIS16(2). The second pass then counts one match and returns 10.
				If (MyV5CB0DBRec.DBIL(15) = CoinNum) Then
					MatchesFound += 1
					IsUniqueCoinInCollection = RecNum
				End If
			Next RecNum
			If (MatchesFound = 1) Then
				FileClose(AssignedFileNum)
				Exit Function
			ElseIf (MatchesFound > 1) Then
				MatchesFound = 0
				For RecNum = 4 To (DBInfo.DBNumRecords - 1) Step 2
					FileGet(AssignedFileNum, MyV5CB0DBRec, RecNum)
					' Stored fixed-length strings are trimmed of their padding, but the arguments
					' are compared as given, so an argument with leading or trailing spaces never
					' matches.
					If ((MyV5CB0DBRec.DBIL(15) = CoinNum) And (Trim(MyV5CB0DBRec.DBIS16(2)) = CoinInvCode)) Then
						MatchesFound += 1
						IsUniqueCoinInCollection = RecNum
					End If
				Next RecNum
				If (MatchesFound = 1) Then
					FileClose(AssignedFileNum)
					Exit Function
				ElseIf (MatchesFound > 1) Then
					MatchesFound = 0
					For RecNum = 4 To (DBInfo.DBNumRecords - 1) Step 2
						FileGet(AssignedFileNum, MyV5CB0DBRec, RecNum)
						If ((MyV5CB0DBRec.DBIL(15) = CoinNum) And (Trim(MyV5CB0DBRec.DBIS16(2)) = CoinInvCode) And (Trim(MyV5CB0DBRec.DBIS12(3)) = CoinGrade)) Then
							MatchesFound += 1
							IsUniqueCoinInCollection = RecNum
						End If
					Next RecNum
					If (MatchesFound = 1) Then
						FileClose(AssignedFileNum)
						Exit Function
					Else
						IsUniqueCoinInCollection = -1
						FileClose(AssignedFileNum)
						Exit Function
					End If
				Else
					' No pair had the inventory code, so the narrowing switches to coin number
					' plus grade instead.
					MatchesFound = 0
					For RecNum = 4 To (DBInfo.DBNumRecords - 1) Step 2
						FileGet(AssignedFileNum, MyV5CB0DBRec, RecNum)
						If ((MyV5CB0DBRec.DBIL(15) = CoinNum) And (Trim(MyV5CB0DBRec.DBIS12(3)) = CoinGrade)) Then
							MatchesFound += 1
							IsUniqueCoinInCollection = RecNum
						End If
					Next RecNum
					If (MatchesFound = 1) Then
						FileClose(AssignedFileNum)
						Exit Function
					Else
						IsUniqueCoinInCollection = -1
						FileClose(AssignedFileNum)
						Exit Function
					End If
				End If
			Else
				' No coin number matched and MatchesFound is still 0, so pairs are matched on the
				' descriptive fields that AddUniqueRecord writes.
				For RecNum = 4 To (DBInfo.DBNumRecords - 1) Step 2
					FileGet(AssignedFileNum, MyV5CB0DBRec, RecNum)
					If ((Trim(MyV5CB0DBRec.DBIS32(3)) = CoinType) And (Trim(MyV5CB0DBRec.DBIS8(1)) = CoinDate) And (Trim(MyV5CB0DBRec.DBIS32(14)) = CoinMint) And (Trim(MyV5CB0DBRec.DBIS128(1)) = CoinVariety)) Then
						MatchesFound += 1
						IsUniqueCoinInCollection = RecNum
					End If
				Next RecNum
				If (MatchesFound = 1) Then
					FileClose(AssignedFileNum)
					Exit Function
				ElseIf (MatchesFound > 1) Then
					MatchesFound = 0
					For RecNum = 4 To (DBInfo.DBNumRecords - 1) Step 2
						FileGet(AssignedFileNum, MyV5CB0DBRec, RecNum)
						If ((Trim(MyV5CB0DBRec.DBIS32(3)) = CoinType) And (Trim(MyV5CB0DBRec.DBIS8(1)) = CoinDate) And (Trim(MyV5CB0DBRec.DBIS32(14)) = CoinMint) And (Trim(MyV5CB0DBRec.DBIS128(1)) = CoinVariety) And (Trim(MyV5CB0DBRec.DBIS16(2)) = CoinInvCode)) Then
							MatchesFound += 1
							IsUniqueCoinInCollection = RecNum
						End If
					Next RecNum
					If (MatchesFound = 1) Then
						FileClose(AssignedFileNum)
						Exit Function
					ElseIf (MatchesFound > 1) Then
						MatchesFound = 0
						For RecNum = 4 To (DBInfo.DBNumRecords - 1) Step 2
							FileGet(AssignedFileNum, MyV5CB0DBRec, RecNum)
							If ((Trim(MyV5CB0DBRec.DBIS32(3)) = CoinType) And (Trim(MyV5CB0DBRec.DBIS8(1)) = CoinDate) And (Trim(MyV5CB0DBRec.DBIS32(14)) = CoinMint) And (Trim(MyV5CB0DBRec.DBIS128(1)) = CoinVariety) And (Trim(MyV5CB0DBRec.DBIS16(2)) = CoinInvCode) And (Trim(MyV5CB0DBRec.DBIS12(3)) = CoinGrade)) Then
								MatchesFound += 1
								IsUniqueCoinInCollection = RecNum
							End If
						Next RecNum
						If (MatchesFound = 1) Then
							FileClose(AssignedFileNum)
							Exit Function
						Else
							IsUniqueCoinInCollection = -1
							FileClose(AssignedFileNum)
							Exit Function
						End If
					Else
						MatchesFound = 0
						For RecNum = 4 To (DBInfo.DBNumRecords - 1) Step 2
							FileGet(AssignedFileNum, MyV5CB0DBRec, RecNum)
							If ((Trim(MyV5CB0DBRec.DBIS32(3)) = CoinType) And (Trim(MyV5CB0DBRec.DBIS8(1)) = CoinDate) And (Trim(MyV5CB0DBRec.DBIS32(14)) = CoinMint) And (Trim(MyV5CB0DBRec.DBIS128(1)) = CoinVariety) And (Trim(MyV5CB0DBRec.DBIS12(3)) = CoinGrade)) Then
								MatchesFound += 1
								IsUniqueCoinInCollection = RecNum
							End If
						Next RecNum
						If (MatchesFound = 1) Then
							FileClose(AssignedFileNum)
							Exit Function
						Else
							IsUniqueCoinInCollection = -1
							FileClose(AssignedFileNum)
							Exit Function
						End If
					End If
				Else
					' With zero descriptive matches, the result is still the initial -1.
					FileClose(AssignedFileNum)
					Exit Function
				End If
			End If
		Catch ex As Exception
			' On failure Status becomes False and the result keeps its last assigned value.
			Status = False
			FileClose(AssignedFileNum)
		End Try

	End Function

	''' <summary>
	''' Reads the collection header from record 3 into CollectHeaderDBRec.
	''' </summary>
	Public Sub DBFileGetHdr()
		Try
			AssignedFileNum = FreeFile()
			FileOpen( _
				AssignedFileNum, _
				MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, _
				OpenAccess.Default, OpenShare.Shared, RealRecLength)
			FileGet(AssignedFileNum, MyCollectHeaderDBRec, 3)
			FileClose(AssignedFileNum)
			Status = True
		Catch ex As Exception
			Status = False
			FileClose(AssignedFileNum)
		End Try

	End Sub

	''' <summary>
	''' Writes the given header to record 3 and leaves the item pairs and DBInfo untouched.
	''' </summary>
	Public Sub DBFilePutHdr(ByVal SCollectHeaderDBRecord As CollectHeaderDBRecord)
		Try
			AssignedFileNum = FreeFile()
			FileOpen( _
				AssignedFileNum, _
				MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, _
				OpenAccess.Default, OpenShare.Shared, RealRecLength)

			FilePut(AssignedFileNum, SCollectHeaderDBRecord, 3)
			FileClose(AssignedFileNum)
			Status = True
		Catch ex As Exception
			Status = False
			FileClose(AssignedFileNum)
		End Try

	End Sub

	''' <summary>
	''' The header is stored in record 3. Fields are written in declaration order with the fixed
	''' widths from VBFixedString and VBFixedArray, so reordering, resizing or adding fields changes
	''' the file layout and misreads existing files. UpdateTotals fills CollectCost, CollectItems,
	''' CollectValue and CollectTotals(0).
	''' </summary>
	Public Structure CollectHeaderDBRecord
		<VBFixedString(8), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=8)> Dim CollectVersion As String
		<VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Dim CollectType As String
		<VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Dim CollectibleTypeName As String
		<VBFixedString(128), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=128)> Dim CollectDesc As String
		Dim CollectDateBackedUp As Date
		Dim CollectUpdated As Date
		Dim ExcludeFromTotals As Boolean
		<VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Dim CollectUpReference As String
		Dim CollectStoreCode As Boolean
		<VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Dim CollectLocation As String
		<VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Dim CollectContainer As String
		<VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Dim CollectDisplayFormat As String
		Dim CollectDisplayMode As Integer
		''' <summary>
		''' VBFixedArray(4) gives five entries, indices 0 to 4; the 32 - 1 bounds below give 32
		''' entries.
		''' </summary>
		<VBFixedArray(4), VBFixedString(32)> Dim CollectSortNames() As String
		<VBFixedArray(4)> Dim CollectSortNums() As Integer
		Dim CollectDirection As Long
		Dim CollectValue As Decimal
		Dim CollectCost As Decimal
		Dim CollectItems As Integer
		<VBFixedArray(15)> Dim CollectPars() As Double
		<VBFixedArray(32 - 1)> Dim CollectTotals() As Double
		<VBFixedArray(32 - 1), VBFixedString(24)> Dim CollectParameters() As String
		<VBFixedArray(4), VBFixedString(32)> Dim CollectGroupNames() As String
		Dim CollectDirection1 As Long
		Dim CollectDirection2 As Long
		Dim CollectDirection3 As Long
		Dim CollectDirection4 As Long
		<VBFixedString(96), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=96)> Dim CollectExtra As String
	End Structure

	''' <summary>
	''' The first record of each pair. DB0Type marks the pair: ClearRecord sets 0, InsertSubItem
	''' sets -1 for a sub-item, MarkRecordForDelete treats 1 as the parent of the negative-typed
	''' pairs after it and sets 999 for deletion. DB_V5CB0DBInit sizes its arrays to these bounds.
	''' </summary>
	<Serializable()> Public Structure V5CB0DBRecord
		'CB0
		Dim DB0Continue As Integer
		Dim DB0Type As Integer
		<VBFixedArray(15)> Dim DB0Date() As Date

		<VBFixedArray(15)> Dim DB0Bool() As Boolean
		''' <summary>
		''' Slots written by AddUniqueRecord and UpdateUniqueRecord are DBIL(1) for quantity and
		''' DBIL(15) for coin number, plus DBIC(1) for unit value, DBIC(2) for cost, DBIC(4) for
		''' insured amount and DBIC(7) for mintage.
		''' </summary>
		<VBFixedArray(15)> Dim DBIL() As Integer
		<VBFixedArray(15)> Dim DBIC() As Decimal
		<VBFixedArray(12 - 1), VBFixedString(8)> Dim DBIS8() As String
		<VBFixedArray(12 - 1), VBFixedString(12)> Dim DBIS12() As String
		<VBFixedArray(20 - 1), VBFixedString(16)> Dim DBIS16() As String
		''' <summary>
		''' DBIS32 slots written here are 1 seller, 3 type, 4 cert, 5 metal, 6 cert ID, 8 designer,
		''' 14 mint, 24 location, 25 container, 28 country and 29 denomination. DBIS8(1) holds the
		''' date and DBIS8(2) the number code, DBIS12(3) the grade, DBIS16(2) the inventory code,
		''' and DBIS16(3) to DBIS16(5) weight, size and edge.
		''' </summary>
		<VBFixedArray(36 - 1), VBFixedString(32)> Dim DBIS32() As String
		<VBFixedArray(12 - 1), VBFixedString(64)> Dim DBIS64() As String
		<VBFixedArray(12 - 1), VBFixedString(128)> Dim DBIS128() As String
		<VBFixedArray(8 - 1), VBFixedString(256)> Dim DBIS256() As String
		<VBFixedArray(6 - 1), VBFixedString(512)> Dim DBIS512() As String
		<VBFixedArray(15)> Dim DBICCalc() As Decimal
		<VBFixedArray(15)> Dim DBICValHistory() As Decimal
		<VBFixedArray(15)> Dim DBICValDelta() As Decimal
		<VBFixedArray(15)> Dim DBICValFlag() As Boolean
		Dim DBBullionValue As Decimal
		<VBFixedArray(2 - 1), VBFixedString(32)> Dim DBIBullionPars() As String
	End Structure

	''' <summary>
	''' The second record of each pair, stored in the odd slot after its V5CB0DBRecord. Its field
	''' order and fixed widths define its bytes on disk in the same way as the header's.
	''' </summary>
	<Serializable()> Public Structure V5CB1DBRecord
		'CB1
		Dim DB1Continue As Integer
		Dim DB1Type As Integer
		''' <summary>
		''' Each entry is 128 characters wide; AddUniqueRecord puts its two picture arguments in
		''' entries 0 and 1.
		''' </summary>
		<VBFixedArray(20 - 1), VBFixedString(128)> Dim DBIS64Pic() As String
		<VBFixedString(1024), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1024)> Dim DBISNote As String
		<VBFixedString(128), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=128)> Dim DBISNotePlus As String

		<VBFixedArray(2), VBFixedString(1024)> Dim DBIS1024() As String
		<VBFixedArray(24 - 1), VBFixedString(50)> Dim DBISAL() As String
		<VBFixedArray(24 - 1)> Dim ISAS() As Integer
		<VBFixedArray(20 - 1)> Dim IArrowX() As Single
		<VBFixedArray(20 - 1)> Dim IArrowY() As Single
		<VBFixedArray(20 - 1)> Dim IArrowP() As Integer
		<VBFixedArray(20 - 1)> Dim IArrowA() As Boolean
		<VBFixedArray(32 - 1), VBFixedString(64)> Dim DBIEstate32() As String
		<VBFixedArray(32 - 1)> Dim IEstateBool() As Boolean
		<VBFixedArray(32 - 1)> Dim IChildren() As Integer
		<VBFixedArray(32 - 1)> Dim IChildVals() As Long
	End Structure

End Class
