' Computes a scaled "real value" from a catalogue value, sizes the record buffers and opens the
' value databases, and reads and writes fixed-length records in random-access files named MainDir
' plus the trimmed FileName and FileExt. Each get, put or add call opens the file with a fresh
' FreeFile number and RealRecLength as the record length, does one transfer, and closes the file.
' One of the Init methods must therefore run first, so that RealRecLength fits the record type
' being transferred. Status carries the outcome of init, get and put. The name lookups map a
' collectible number to a value-file name through global name tables, using number ranges for
' paper money and the quotient by 4194304 for coins.
Partial Public Class ValueDB
    Inherits Database.Database
    ''' <summary>
    ''' Sets MyRealValue from inCoinWorld using the first rule that applies, in this order:
    ''' pass-through, low-value face or bullion, scarce multiplier, then value tiers. A scarce coin
    ''' under the low-value threshold therefore gets face or bullion, not the scarce multiplier.
    ''' </summary>
    Public Sub CalcRealValue(ByVal inFace As Decimal, ByVal inBullion As Decimal, ByVal inCoinWorld As Decimal, ByVal inCDN As Decimal, ByVal inScarce As Boolean)
        ' A zero value gives MyRealValue = 0, and a value equal to inCDN is copied unchanged with
        ' no multiplier applied.
        If inCoinWorld = 0 Or inCoinWorld = inCDN Then
            'Red Book value or the coin world is not in records yet
            MyRealValue = inCoinWorld
            Exit Sub
        End If
        If MyLowValueStatus And inCoinWorld <= MyMultLowValue Then
            'If low value and active Low Value multiplier, use face
            If inBullion > inFace Then
                MyRealValue = inBullion
            Else
                MyRealValue = inFace
            End If
        ElseIf inScarce Then
            'Pick up the RealValue calculated multiplier for scarce
            MyRealValue = CSng(inCoinWorld) * MyMultScarce
        Else
            ' The tier bounds are exclusive at the top. For example, 100 uses MyMult100To500, 500
            ' uses MyMult500To5000, and 5000 uses MyMult5000. A value of 250 gives 250 *
            ' MyMult100To500.
            If inCoinWorld < 100 Then
                MyRealValue = CSng(inCoinWorld) * MyMult100
            ElseIf inCoinWorld < 500 Then
                MyRealValue = CSng(inCoinWorld) * MyMult100To500
            ElseIf inCoinWorld < 5000 Then
                MyRealValue = CSng(inCoinWorld) * MyMult500To5000
            Else
                MyRealValue = CSng(inCoinWorld) * MyMult5000
            End If
        End If
    End Sub
    Public Sub DB_ValueTotalInit()
        LoadNames()
    End Sub
    Public Sub DB_ValueDBInit()

        ' An upper bound of 4 gives five slots (0 to 4), and (4, 32) gives a 5 by 33 grid. Both
        ' the main and the GS buffers are sized here, before the record length is taken.
        ReDim MyValueDBRec.ValuesAuthorized(4)          'Grades/collectible
        ReDim MyValueDBRec.ValueGrades(4, 32)           'Values by grades per collectible
        ReDim MyValueDBRec.ValueVals(4, 32)             'Values by collectible per grades
        ReDim MyValueDBRec.ValueSpec(4, 32)             'Values by grades per collectible

        ReDim MyValueDBRecGS.ValuesAuthorized(4)          'Grades/collectible
        ReDim MyValueDBRecGS.ValueGrades(4, 32)           'Values by grades per collectible
        ReDim MyValueDBRecGS.ValueVals(4, 32)             'Values by collectible per grades
        ReDim MyValueDBRecGS.ValueSpec(4, 32)             'Values by grades per collectible

        ' The length comes from MyValueDBRec, so later FileOpen calls use the length that fits
        ' ValueDBRecord, even though the GS buffer was sized too.
        RealRecLength = Len(MyValueDBRec)

        ' An empty FileName defaults to "Generic" before InitDB runs, so the file path is never
        ' built from a blank name.
        If FileName = "" Then FileName = "Generic"
        ' Status mirrors the Boolean result of InitDB. The get and put methods later overwrite
        ' Status with their own outcome.
        If InitDB(AssignedFileNum, 3, DBInfo.Version, True) Then
            Status = True
        Else
            Status = False
        End If

    End Sub
    Public Sub DB_ValueDBInitGS()
        ReDim MyValueDBRecGS.ValuesAuthorized(4)    'Grades/collectible
        ReDim MyValueDBRecGS.ValueGrades(4, 32)     'Values by grades per collectible
        ReDim MyValueDBRecGS.ValueVals(4, 32)       'Values by collectible per grades
        ReDim MyValueDBRecGS.ValueSpec(4, 32)       'Values by grades per collectible
        ' The length is taken from MyValueDBRecGS, which has just been sized above.
        RealRecLength = Len(MyValueDBRecGS)
        If FileName = "" Then FileName = "Generic"
        If InitDB(AssignedFileNum, 3, DBInfo.Version, True) Then
            Status = True
        Else
            Status = False
        End If
    End Sub
    ''' <summary>
    ''' Sets up the currency record with a 5 by 17 grid and takes RealRecLength from it. Unlike the
    ''' other Init methods, this one does not default an empty FileName.
    ''' </summary>
    Public Sub DB_ValueDBCInit()
        ReDim MyValueDBCRec.ValuesAuthorized(4)         'Grades/collectible
        ReDim MyValueDBCRec.ValueGrades(4, 16)          'Values by grades per collectible
        ReDim MyValueDBCRec.ValueVals(4, 16)            'Values by collectible per grades
        ReDim MyValueDBCRec.ValueValsA(4, 16)           'Values by collectible per grades

        RealRecLength = Len(MyValueDBCRec)
        If InitDB(AssignedFileNum, 3, DBInfo.Version, True) Then
            Status = True
        Else
            Status = False
        End If
    End Sub
    ''' <summary>
    ''' Appends a record at position DBInfo.DBNumRecords, then increments the count and rewrites
    ''' DBInfo as record 1. For example, a count of 5 writes the new record at 5 and stores 6.
    ''' Status is not changed here; a failure shows message 24 instead.
    ''' </summary>
    Public Sub AddRec(ByVal SValueDBRec As ValueDBRecord)

        Try
            ' AssignedFileNum is a field that each call overwrites, so the Catch block closes the
            ' number that this call obtained.
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & (Trim(FileName) & Trim(FileExt)), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, RealRecLength)
            FilePut(AssignedFileNum, SValueDBRec, DBInfo.DBNumRecords)
            DBInfo.DBNumRecords += 1
            FilePut(AssignedFileNum, DBInfo, 1)

            FileClose(AssignedFileNum)

        Catch ex As Exception
            errSM.DisplayMsg(24, 0)
            FileClose(AssignedFileNum)
        End Try
    End Sub
    ''' <summary>
    ''' Does the same append as AddRec, but for currency records and with message 16 on failure. It
    ''' relies on RealRecLength having been set by DB_ValueDBCInit.
    ''' </summary>
    Public Sub AddRecC(ByVal SValueDBRec As V5CurrencyValueRecord)

        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & (Trim(FileName) & Trim(FileExt)), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, RealRecLength)
            FilePut(AssignedFileNum, SValueDBRec, DBInfo.DBNumRecords)
            DBInfo.DBNumRecords += 1
            FilePut(AssignedFileNum, DBInfo, 1)
            FileClose(AssignedFileNum)
        Catch ex As Exception
            errSM.DisplayMsg(16, 0)
            FileClose(AssignedFileNum)
        End Try
    End Sub

    ''' <summary>
    ''' Reads record RecNum into MyValueDBRecGS. Callers should check Status, because a failed read
    ''' leaves the buffer as it was before the call.
    ''' </summary>
    Public Sub DBFileGetGS(ByVal RecNum As Long)
        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & (Trim(FileName) & Trim(FileExt)), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, RealRecLength)
            FileGet(AssignedFileNum, MyValueDBRecGS, RecNum)
            FileClose(AssignedFileNum)
            Status = True
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub
    ''' <summary>
    ''' Reads record RecNum into MyValueDBRec using the current RealRecLength. Status is True only
    ''' if the open, read and close all succeed.
    ''' </summary>
    Public Sub DBFileGet(ByVal RecNum As Long)
        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & (Trim(FileName) & Trim(FileExt)), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, RealRecLength)
            FileGet(AssignedFileNum, MyValueDBRec, RecNum)
            FileClose(AssignedFileNum)
            Status = True
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub
    ''' <summary>
    ''' Reads record RecNum into MyValueDBCRec. RealRecLength must come from DB_ValueDBCInit, or the
    ''' record offsets will not line up.
    ''' </summary>
    Public Sub DBFileGetC(ByVal RecNum As Long)
        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & (Trim(FileName) & Trim(FileExt)), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, RealRecLength)
            FileGet(AssignedFileNum, MyValueDBCRec, RecNum)
            FileClose(AssignedFileNum)
            Status = True
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub
    ''' <summary>
    ''' Overwrites record RecNum in place. DBInfo and its record count are left unchanged, so use
    ''' AddRec to grow the file.
    ''' </summary>
    Public Sub DBFilePut(ByVal RecNum As Long, ByVal SValueDBRecord As ValueDBRecord)
        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & (Trim(FileName) & Trim(FileExt)), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, RealRecLength)
            FilePut(AssignedFileNum, SValueDBRecord, RecNum)
            FileClose(AssignedFileNum)
            Status = True
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub
    ''' <summary>
    ''' Does the same in-place overwrite as DBFilePut, but for the currency record type.
    ''' </summary>
    Public Sub DBFilePutC(ByVal RecNum As Long, ByVal SValueDBRecord As V5CurrencyValueRecord)
        Try
            AssignedFileNum = FreeFile()
            FileOpen(AssignedFileNum, MainDir & (Trim(FileName) & Trim(FileExt)), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, RealRecLength)
            FilePut(AssignedFileNum, SValueDBRecord, RecNum)
            FileClose(AssignedFileNum)
            Status = True
        Catch ex As Exception
            Status = False
            FileClose(AssignedFileNum)
        End Try
    End Sub
    ''' <summary>
    ''' Returns a value-file name from the global tables, or "" when no range or band matches.
    ''' </summary>
    Public Function GetValueFileName(ByVal nCoin As Long, ByVal CurrentCollectible As String) As String
        Dim TryNum As Long
        ' The paper-money ranges are tested top-down and the first match wins, so overlaps resolve
        ' by order. For example, 195 returns entry 1 rather than entry 8, and 1166 returns entry 7
        ' rather than entry 13. Entry 22 is never returned.
        If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
            If nCoin >= 190 And nCoin <= 195 Then
                GetValueFileName = gblCurrNumNames(1)
            ElseIf nCoin >= 1 And nCoin <= 15 Then
                GetValueFileName = gblCurrNumNames(2)
            ElseIf nCoin >= 1609 And nCoin <= 1610 Then
                GetValueFileName = gblCurrNumNames(3)
            ElseIf nCoin >= 708 And nCoin <= 831 Then
                GetValueFileName = gblCurrNumNames(4)
            ElseIf nCoin >= 832 And nCoin <= 1135 Then
                GetValueFileName = gblCurrNumNames(5)
            ElseIf nCoin >= 1226 And nCoin <= 1383 Then
                GetValueFileName = gblCurrNumNames(6)
            ElseIf nCoin >= 1166 And nCoin <= 1225 Then
                GetValueFileName = gblCurrNumNames(7)
            ElseIf nCoin >= 195 And nCoin <= 212 Then
                GetValueFileName = gblCurrNumNames(8)
            ElseIf nCoin >= 16 And nCoin <= 189 Then
                GetValueFileName = gblCurrNumNames(9)
            ElseIf nCoin >= 466 And nCoin <= 586 Then
                GetValueFileName = gblCurrNumNames(10)
            ElseIf nCoin >= 587 And nCoin <= 707 Then
                GetValueFileName = gblCurrNumNames(11)
            ElseIf nCoin >= 380 And nCoin <= 465 Then
                GetValueFileName = gblCurrNumNames(12)
            ElseIf nCoin >= 1136 And nCoin <= 1166 Then
                GetValueFileName = gblCurrNumNames(13)
            ElseIf nCoin >= 213 And nCoin <= 214 Then
                GetValueFileName = gblCurrNumNames(14)
            ElseIf nCoin >= 215 And nCoin <= 346 Then
                GetValueFileName = gblCurrNumNames(15)
            ElseIf nCoin >= 1850 And nCoin <= 1890 Then
                GetValueFileName = gblCurrNumNames(16)
            ElseIf nCoin >= 1900 And nCoin <= 2299 Then
                GetValueFileName = gblCurrNumNames(17)
            ElseIf nCoin >= 2400 And nCoin <= 2413 Then
                GetValueFileName = gblCurrNumNames(18)
            ElseIf nCoin >= 1500 And nCoin <= 1551 Then
                GetValueFileName = gblCurrNumNames(19)
            ElseIf nCoin >= 1800 And nCoin <= 1804 Then
                GetValueFileName = gblCurrNumNames(20)
            ElseIf nCoin >= 1600 And nCoin <= 1708 Then
                GetValueFileName = gblCurrNumNames(21)
            ElseIf nCoin >= 347 And nCoin <= 379 Then
                GetValueFileName = gblCurrNumNames(23)
            ElseIf nCoin >= 2300 And nCoin <= 2309 Then
                GetValueFileName = gblCurrNumNames(24)
            Else
                GetValueFileName = ""
            End If
        Else
            ' Subtracting the remainder first makes the division exact, so TryNum is nCoin
            ' integer-divided by 4194304. For example, 295556099 gives 70. A negative nCoin gives
            ' zero or less and falls to "".
            TryNum = (nCoin - (nCoin Mod 4194304)) / 4194304
            ' Quotients 1 to 159 index gblCoinNumNames directly. Quotients 256 to 359 index
            ' gblCoinWorldNames from 0 after subtracting 256, and every other quotient gives "".
            If TryNum > 0 And TryNum < 160 Then
                GetValueFileName = gblCoinNumNames(TryNum)
            ElseIf TryNum > 255 And TryNum < 360 Then
                GetValueFileName = gblCoinWorldNames(TryNum - 256)
            Else
                GetValueFileName = ""
            End If
        End If
    End Function
    ''' <summary>
    ''' Resolves a database file name in three steps: by the coin number taken from nUnique when
    ''' TryCoinNumber is set, then by an exact trimmed match of nType in gblCoinNumNames, then
    ''' through the synonym table. Any exception is swallowed, and the value assigned so far is
    ''' returned.
    ''' </summary>
    Public Function GetDatabaseFileName(ByVal nType As String, ByVal CurrentCollectible As String, _
                                        ByVal TryCoinNumber As Boolean, _
                                        ByVal nUnique As Long) As String
        Dim i As Integer
        Dim CoinNumber As Long
        GetDatabaseFileName = ""
        Try
            If TryCoinNumber Then
                ' Uses the same quotient by 4194304 as GetValueFileName, so both methods agree on
                ' which table entry a unique number selects.
                CoinNumber = (nUnique - (nUnique Mod 4194304)) / 4194304
                ' Only 1 to 159 are tried here. An empty or "reserved" entry falls through to
                ' the name search.
                If CoinNumber > 0 And CoinNumber < 160 Then
                    GetDatabaseFileName = Trim(gblCoinNumNames(CoinNumber))
                    If GetDatabaseFileName <> "" And GetDatabaseFileName <> "reserved" Then
                        Exit Function
                    End If
                End If
            End If
            ' The name search covers only entries 1 to 159. It returns the table's own trimmed
            ' text, so the result matches the stored spelling.
            For i = 1 To 159
                If Trim(gblCoinNumNames(i)) = Trim(nType) Then
                    GetDatabaseFileName = Trim(gblCoinNumNames(i))
                    Exit Function
                End If
            Next i
            ' A synonym match returns the paired gblNameSynNums entry, not the synonym itself.
            ' Only entries 1 to 49 are searched.
            For i = 1 To 49
                If Trim(gblNameSynonyms(i)) = Trim(nType) Then
                    GetDatabaseFileName = Trim(gblNameSynNums(i))
                    Exit Function
                End If
            Next i
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Returns nCoin unchanged unless nType is 70 to 85 and the number is one of the listed cases.
    ''' Types 71 to 76, 80 and 84 fall inside the outer range but have no Case, so they pass
    ''' through. Every number listed under a Case lies in that Case's 4194304-wide band. For
    ''' example, every number under Case 70 divides by 4194304 to 70, matching the quotient used by
    ''' the name lookups.
    ''' </summary>
    Private Function nCoinFixed(ByVal nCoin As Long, ByVal nType As Long) As Long
        nCoinFixed = nCoin
        Dim NumFixed As Long

        NumFixed = nType
        ' The outer range test skips the Select entirely for most types, and the default assigned
        ' above then stands.
        If NumFixed >= 70 And NumFixed <= 85 Then
            Select Case NumFixed
                Case 70
                    If nCoin = 295556099 Then
                        nCoinFixed = 295556097
                    ElseIf nCoin >= 295557120 And nCoin <= 295564289 Or _
                               nCoin >= 295583744 And nCoin <= 295589889 Or _
                               nCoin >= 295598080 And nCoin <= 295602177 Or _
                               nCoin >= 295604224 And nCoin <= 295606273 Then
                        ' VB gives And higher precedence than Or, so each And pair forms one
                        ' range. Inside a range, odd numbers map to the even number below them:
                        ' 295557121 becomes 295557120, and even numbers are kept.
                        If nCoin Mod 2 = 1 Then nCoinFixed = nCoin - 1
                    ElseIf nCoin = 295603202 Then
                        nCoinFixed = 295603200
                    End If
                Case 81
                    If nCoin >= 341747712 And nCoin <= 341754977 Or _
                        nCoin >= 341757024 And nCoin <= 341757025 Or _
                        nCoin >= 341758048 And nCoin <= 341760097 Then
                        ' Applies the same odd-to-even rule as Case 70, but over this type's own
                        ' ranges.
                        If nCoin Mod 2 = 1 Then nCoinFixed = nCoin - 1
                    End If
                Case 78
                    If nCoin >= 329141248 And nCoin <= 329144321 Or _
                        nCoin >= 329153536 And nCoin <= 329173089 Then
                        ' Odd numbers in the ranges step down by one. The two single values listed
                        ' after the ranges step up by one instead.
                        If nCoin Mod 2 = 1 Then nCoinFixed = nCoin - 1
                    ElseIf nCoin = 329140224 Then
                        nCoinFixed = 329140225
                    ElseIf nCoin = 329152512 Then
                        nCoinFixed = 329152513
                    End If
                Case 79
                    If nCoin >= 333346816 And nCoin <= 333361153 Then
                        ' Applies the same odd-to-even rule over a single range.
                        If nCoin Mod 2 = 1 Then nCoinFixed = nCoin - 1
                    End If
                Case 77
                    If nCoin >= 324943872 And nCoin <= 324950017 Or _
                        nCoin >= 324958208 And nCoin <= 324958209 Or _
                        nCoin >= 324959232 And nCoin <= 324972545 Then
                        ' Applies the same odd-to-even rule as above. The middle range holds just
                        ' two numbers, so only its odd one changes.
                        If nCoin Mod 2 = 1 Then nCoinFixed = nCoin - 1
                    End If
                Case 82
                    If nCoin = 345944064 Then
                        nCoinFixed = 345944065
                    End If
                Case 83
                    If nCoin = 350150756 Then
                        nCoinFixed = 350150755
                    End If
                Case 85
                    ' These are separate If statements, not ElseIf, and each tests the original
                    ' nCoin. A remapped value is never tested again, so one input cannot chain
                    ' through several remaps.
                    If nCoin = 358546530 Then nCoinFixed = 358546529
                    If nCoin = 358547555 Then nCoinFixed = 358547553
                    If nCoin = 358547682 Then nCoinFixed = 358547681
                    If nCoin = 358547682 Then nCoinFixed = 358547681
                    If nCoin = 358550754 Then nCoinFixed = 358550753
                    If nCoin = 358551778 Then nCoinFixed = 358551777
                    If nCoin = 358552802 Then nCoinFixed = 358552801
                    If nCoin = 358554850 Then nCoinFixed = 358554849
                    'DuckWY
                    If nCoin = 358556706 Then nCoinFixed = 358556705
                    'Elephant WY
                    If nCoin = 358562851 Then nCoinFixed = 358562850
                    'MooseWY
                    If nCoin = 358567138 Then nCoinFixed = 358567137
                    ' Each remap in this block moves a number by one or two toward a neighbouring
                    ' value. The direction varies from case to case, so none of them can be
                    ' derived from a rule; each has to be read as its own pair.
                    If nCoin = 358567142 Then nCoinFixed = 358567141
                    If nCoin = 358566116 Then nCoinFixed = 358566115
                    If nCoin = 358566114 Then nCoinFixed = 358566113
                    If nCoin = 358566118 Then nCoinFixed = 358566117
                    If nCoin = 358567140 Then nCoinFixed = 358567139
                    If nCoin = 358564068 Then nCoinFixed = 358564067
                    If nCoin = 358563873 Then nCoinFixed = 358563874
                    If nCoin = 358564066 Then nCoinFixed = 358564065
                    'MoscowID
                    If nCoin = 358567970 Then nCoinFixed = 358567969
                    If nCoin = 358568993 Then nCoinFixed = 358568994
                    If nCoin = 358568997 Then nCoinFixed = 358568998
                    If nCoin = 358570084 Then nCoinFixed = 358570083
                    If nCoin = 358570086 Then nCoinFixed = 358570085
                    'SitkaAK
                    If nCoin = 358571042 Then nCoinFixed = 358571041
                    If nCoin = 358571236 Then nCoinFixed = 358571235
                    'Moscow
                    If nCoin = 358567973 Then nCoinFixed = 358567974
                    If nCoin = 358571044 Then nCoinFixed = 358571043

            End Select
        End If
    End Function
End Class
