' Looks up a coin's or banknote's value at a requested grade in per-year value record files and
' leaves the results in shared fields before calling CalcRealValue. DBGetValue picks a data folder
' from CurrentCollectible and the coin number, chooses a year folder, and opens the base record
' file. It finds the record with a capped binary search and then, if needed, a linear scan. When
' MyGreysheetActive is set, it searches a sibling Greysheet file the same way for bid and ask
' prices. It then matches the grade against the record's grade list, with fallbacks to lower
' grades, ask or bid by MyValueMode, face value or bullion value. MainDir is rewritten to point
' into the data folders and is put back from MyGblMainDirectory before the final calculation and
' in the error handler.
Imports Database
Imports ErrorMsg

Partial Public Class ValueDB
    Inherits Database.Database

    ''' <summary>
    ''' nCoin is the record ID searched for. nCurrency supplies the banknote lookup text. theGrade
    ''' is the grade to price, or "all" to report only whether a record exists. nDenom is parsed for
    ''' face value. nWeight and nFine go to the bullion call. nMode "CW" enables a bullion fallback.
    ''' scarceMode is passed on to CalcRealValue. Results are left in GradeResult,
    ''' MyValueSourceFound, MyValueSourceInfo, MySourceDate, MyGreysheetAsk, MyGreysheetBid,
    ''' MyBullionValue and MyGradeWasFound.
    ''' </summary>
    Public Sub DBGetValue(ByVal nCoin As Long, ByVal nCurrency As String, ByVal theGrade As String, ByVal nDenom As String, ByVal nWeight As String, ByVal nFine As String, ByVal nMode As String, ByVal scarceMode As Boolean)

        Dim i As Integer

        Dim NoCtOfDate As String
        ' Set when the record is found in the base value file; together with NoGSRecordFound it
        ' decides between the grade-matching branch and the not-found branch after SkipRare.
        Dim GSRecordFound As Boolean
        ' Becomes True only when a matching record is read from the Greysheet file, so a
        ' Greysheet-only hit still reaches the grade-matching branch.
        Dim NoGSRecordFound As Boolean

        Dim AverageGrade As String

        Dim nDate As String
        Dim workDir As String
        ' Picks the banknote matching rule in the linear scan: a decoded number range when True,
        ' an exact text match otherwise.
        Dim FriedMode As Boolean

        Dim CountryFolder As String
        Dim CountryCode As Long
        Dim StartWith As Long
        Dim MySpec As String
        Dim DecodeResult As Integer


        FriedMode = False

        nDate = ""
        CountryFolder = "United States Coin"

        Try

            ' CountryFolder decides both the folder searched and which pricing branch runs later;
            ' it keeps the "United States Coin" default if this block throws.
            Select Case CurrentCollectible
                Case "Coin"
                    AverageGrade = "United States Coin"
                    ' Integer quotient of nCoin by 4194304: nCoin - nCoin Mod 4194304 is an exact
                    ' multiple, so the division has no remainder. For example, nCoin =
                    ' 1,000,000,000 gives 238, which falls inside 161..359 and selects the Canada
                    ' folder.
                    CountryCode = CLng((nCoin - nCoin Mod 4194304) / 4194304)
                    If CountryCode > 160 And CountryCode < 360 Then
                        CountryFolder = "World Coin\Canada"
                    Else
                        CountryFolder = "United States Coin"
                    End If
                Case "Paper Money", "Currency"
                    AverageGrade = "United States Currency"
                    CountryFolder = "United States Currency"
                ' Any other collectible returns here before the result fields below are reset, so
                ' they keep their earlier values.
                Case Else
                    Exit Sub
            End Select

        Catch exp As Exception
            ' After the message, execution falls through to the next Try with the default folder.
            errSM.DisplayMsg(SLesson.LoadDatabase2, 0)
        End Try

        Try

            ' MainDir is rewritten below to point into the year and Greysheet folders; this saved
            ' copy is what every later restore uses.
            MyGblMainDirectory = MainDir

            ValueGradeS = theGrade

            ' Cleared before any of the early returns below, so an early return leaves zeroed
            ' results rather than the previous lookup's.
            MyExactValue = 0.0
            MyGradeResult = 0
            MyValueSourceFound = ""
            MyValueSourceInfo = ""

            nDate = ""

            DB_ValueTotalInit()

            Dim sCurrency1 As String
            Dim sCurrency2 As String

            sCurrency1 = ""
            sCurrency2 = ""

            ' Banknote text must start with a digit; otherwise the method returns with results
            ' cleared.
            If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                sCurrency1 = ""
                If Trim(nCurrency) = "" Then
                    Exit Sub
                End If
                'This part is to get currency data to the DB
                If IsNumeric(Mid(nCurrency, 1, 1)) = False Then
                    Exit Sub
                End If
                ' sCurrency1 keeps only the digits and sCurrency2 drops only the spaces, so "1928
                ' A" yields "1928" and "1928A".
                For i = 1 To Len(nCurrency)
                    If IsNumeric(Mid(nCurrency, i, 1)) = True Then
                        sCurrency1 = sCurrency1 & Mid(nCurrency, i, 1)
                    End If
                    If Mid(nCurrency, i, 1) <> " " Then
                        sCurrency2 = sCurrency2 & Mid(nCurrency, i, 1)
                    End If
                Next i
                ' The file name is derived from the numeric value of the digits only, while the
                ' letters are kept in sCurrency2 for the exact-match scan.
                workDir = GetValueFileName(Val(Format(sCurrency1, "General Number")), CurrentCollectible)
            Else
                workDir = GetValueFileName(nCoin, CurrentCollectible)
            End If


            ' With no file name, both found flags stay False, so control lands in the not-found
            ' branch, which can still give face or bullion value.
            If Trim(workDir) = "" Then
                GoTo SkipRare
            End If

            Dim myFile As String
            Dim latestYear As Long
            ' A valid MyValueYear pins the folder; otherwise the newest four-character numeric
            ' subfolder of values is used.
            If MyValueYear > 1996 And MyValueYear < 2100 Then
                latestYear = MyValueYear
            Else
                latestYear = 1900
                ' Dir with the Directory attribute is called once with the pattern, then with no
                ' arguments to get each next entry until it returns "". Names that are not four
                ' characters, or not numeric, or not below 3000 are ignored, so folders "2014",
                ' "2016" and "misc" give 2016.
                myFile = Dir(MainDir + "StdDB\" + CountryFolder + "\values\*.", FileAttribute.Directory)
                Do While myFile <> ""
                    If Len(Trim(myFile)) = 4 Then
                        If Val(Format(myFile, "General Number")) > latestYear And Val(Format(myFile, "General Number")) < 3000 Then
                            latestYear = Val(Format(myFile, "General Number"))
                        End If
                    End If
                    myFile = Dir()
                Loop
            End If
            nDate = Format(latestYear, "0000")

            MySourceDate = nDate
            ' "1900" means no usable year folder was found, so the method returns without
            ' searching.
            If nDate = 1900 Then Exit Sub
            ' Years before 2015 switch banknote matching to the decoded range rule.
            If nDate < 2015 Then
                FriedMode = True
            End If
            If nDate = 2015 Then
                FriedMode = False
            End If

            GSRecordFound = False

            ' Points the shared file name, extension and directory at workDir.vl8 inside the
            ' chosen year folder before the type-specific init call.
            FileName = workDir
            FileExt = ".vl8"
            MainDir = MainDir + "StdDB\" + CountryFolder + "\values\" + nDate + "\"

            Select Case CurrentCollectible
                Case "Coin"
                    Call DB_ValueDBInit()
                Case "Paper Money", "Currency"
                    Call DB_ValueDBCInit()
                Case Else
                    Exit Sub
            End Select

            Dim theStart As Long
            Dim theEnd As Long
            Dim theCurrRec As Long
            Dim theCtr As Integer

            ' Records start at index 3, and the probe assumes they are sorted by ValueID
            ' ascending. The midpoint is a Double assigned to a Long, so it rounds to the nearest
            ' even integer on a .5: (3+10)/2 = 6.5 becomes 6, and (3+12)/2 = 7.5 becomes 8.
            theStart = 3
            theEnd = DBInfo.DBNumRecords - 1
            theCurrRec = (theStart + theEnd) / 2
            theCtr = 0


            If CurrentCollectible = "Coin" Then
                While theCurrRec >= theStart And theCurrRec <= theEnd
                    theCtr = theCtr + 1
                    ' At most 20 probes; if the record is not hit by then, the linear scan below
                    ' still finds it.
                    If theCtr > 20 Then
                        Exit While
                    Else
                        DBFileGet(theCurrRec)
                        MyValueDBRec = ValueDBRec
                        If nCoin = MyValueDBRec.ValueID Then
                            GSRecordFound = True
                            StartWith = theCurrRec
                            Exit While
                        End If
                        ' Narrows the range past the probed record, so the loop also ends when
                        ' theStart passes theEnd.
                        If nCoin > MyValueDBRec.ValueID Then
                            theStart = theCurrRec + 1
                        Else
                            theEnd = theCurrRec - 1
                        End If
                        theCurrRec = (theStart + theEnd) / 2
                    End If
                End While
            End If


            ' Brute search
            If GSRecordFound = False Then
                ' The linear scan is the only search for banknotes, and the fallback for coins
                ' whose binary search missed. On a match StartWith is left at the matching record
                ' index.
                For StartWith = 3 To DBInfo.DBNumRecords - 1
                    If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                        DBFileGetC(StartWith)
                        MyValueDBCRec = ValueDBCRec
                        ' Decode is given the record ID, and the digits of the input are then
                        ' tested against MyFriedN1..MyFriedN2. The first record whose range holds
                        ' them is taken; any other record moves straight to the next.
                        If FriedMode = True Then
                            DecodeResult = Decode(MyValueDBCRec.ValueID)
                            If Val(Format(sCurrency1, "General Number")) >= MyFriedN1 And Val(Format(sCurrency1, "General Number")) <= MyFriedN2 Then
                                GSRecordFound = True
                                MyValueSourceFound = "Greensheet"
                                Exit For
                            Else
                                GoTo Out1
                            End If
                        Else
                            ' From 2015 on, a banknote matches only when its space-free text
                            ' equals the trimmed record ID exactly.
                            If sCurrency2 = Trim(MyValueDBCRec.ValueID) Then
                                GSRecordFound = True
                                MyValueSourceFound = "Coin World"
                                Exit For
                            End If
                        End If
                    Else
                        DBFileGet(StartWith)
                        MyValueDBRec = ValueDBRec
                        If nCoin = MyValueDBRec.ValueID Then
                            GSRecordFound = True
                            Exit For
                        End If
                    End If
' Target of GoTo Out1, which just advances to the next record.
Out1:
                Next
            End If

            NoGSRecordFound = False

            Try
                ' The Greysheet lookup runs whether or not the base record was found, and fills
                ' MyValueDBRecGS for the ask and bid step.
                If MyGreysheetActive = True Then
                    If Len(MainDir) > 4 Then
                        ' Drops the last five characters, the year and its backslash, so
                        ' "...\values\2016\" becomes "...\values\Greysheet\".
                        MainDir = Mid(MainDir, 1, Len(MainDir) - 5) & "Greysheet\"
                    End If
                    DB_ValueDBInitGS()


                    'Try quick search first
                    theStart = 3
                    theEnd = DBInfo.DBNumRecords - 1
                    theCurrRec = (theStart + theEnd) / 2
                    theCtr = 0

                    While theCurrRec >= theStart And theCurrRec <= theEnd
                        theCtr = theCtr + 1
                        If theCtr > 20 Then
                            Exit While
                        Else
                            DBFileGetGS(theCurrRec)
                            MyValueDBRecGS = ValueDBRecGS
                            If nCoin = MyValueDBRecGS.ValueID Then
                                NoGSRecordFound = True
                                ' Each grade slot with a nonzero last two digits has both stored
                                ' values turned into (stored - 856) / (grade Mod 100). For
                                ' example, a stored 1056 with grade Mod 100 = 4 becomes 50. Slots
                                ' whose grade ends in 00 are left as stored.
                                For i = 1 To 32
                                    If MyValueDBRecGS.ValueGrades(1, i) Mod 100 > 0 Then
                                        MyValueDBRecGS.ValueVals(0, i) = (MyValueDBRecGS.ValueVals(0, i) - 856) / (MyValueDBRecGS.ValueGrades(1, i) Mod 100)
                                        MyValueDBRecGS.ValueVals(1, i) = (MyValueDBRecGS.ValueVals(1, i) - 856) / (MyValueDBRecGS.ValueGrades(1, i) Mod 100)
                                    End If
                                Next i
                                StartWith = theCurrRec
                                Exit While
                            End If
                            If nCoin > MyValueDBRecGS.ValueID Then
                                theStart = theCurrRec + 1
                            Else
                                theEnd = theCurrRec - 1
                            End If
                            theCurrRec = (theStart + theEnd) / 2
                        End If
                    End While

                    ' Same record test and value conversion as above, done over every record when
                    ' the capped binary search missed.
                    If Not NoGSRecordFound Then
                        For StartWith = 3 To DBInfo.DBNumRecords - 1
                            DBFileGetGS(StartWith)
                            MyValueDBRecGS = ValueDBRecGS
                            If nCoin = MyValueDBRecGS.ValueID Then
                                NoGSRecordFound = True
                                For i = 1 To 32
                                    If MyValueDBRecGS.ValueGrades(1, i) Mod 100 > 0 Then
                                        MyValueDBRecGS.ValueVals(0, i) = (MyValueDBRecGS.ValueVals(0, i) - 856) / (MyValueDBRecGS.ValueGrades(1, i) Mod 100)
                                        MyValueDBRecGS.ValueVals(1, i) = (MyValueDBRecGS.ValueVals(1, i) - 856) / (MyValueDBRecGS.ValueGrades(1, i) Mod 100)
                                    End If
                                Next i
                                Exit For
                            End If
                        Next StartWith
                    End If

                    ' A missing Greysheet record leaves slots 0..32 zeroed, so the later ask and
                    ' bid matching finds no prices.
                    If NoGSRecordFound = False Then
                        For i = 0 To 32
                            MyValueDBRecGS.ValueGrades(1, i) = 0
                            MyValueDBRecGS.ValueVals(0, i) = 0
                            MyValueDBRecGS.ValueVals(1, i) = 0
                        Next i
                    End If
                End If

            Catch ex As Exception
                ' Any failure in the Greysheet step is treated as not found; the inner Try ignores
                ' errors while zeroing in case the record arrays cannot be written.
                NoGSRecordFound = False
                Try
                    For i = 0 To 32
                        MyValueDBRecGS.ValueGrades(1, i) = 0
                        MyValueDBRecGS.ValueVals(0, i) = 0
                        MyValueDBRecGS.ValueVals(1, i) = 0
                    Next i
                Catch
                End Try
            End Try


            ' Skips the outer handler, so a successful lookup goes straight to pricing.
            GoTo SkipRare
        Catch exp As Exception
            errSM.DisplayMsg(SLesson.LoadDatabase2, 0)

        End Try

SkipRare:

        ' "all" asks only whether a base record exists, so it returns before any pricing and puts
        ' MainDir back first.
        If theGrade = "all" Then
            MyGradeWasFound = GSRecordFound
            MainDir = MyGblMainDirectory
            Exit Sub
        End If

        Try
            ' Resets all price outputs so each of the branches below starts from zero.
            If GSRecordFound = True Or NoGSRecordFound = True Then
                GradeResult = 0.0
                MyCoinWorld = 0.0
                MyGreysheetAsk = 0.0
                MyGreysheetBid = 0.0

                Select Case CountryFolder

                    Case "United States Currency"
                        Dim MyAGrade As String

                        MyAGrade = ""

                        ' The grade text is passed through EqualGrade before comparing, and the
                        ' same result is reused for every slot comparison below.
                        NoCtOfDate = EqualGrade(ValueGradeS)

                        ' Walks the latest quarter's grade slots of the banknote record; the first
                        ' zero grade ends the list.
                        For StartWith = 1 To 32
                            If CDbl(Trim(CStr(MyValueDBCRec.ValueGrades(MyValueDBCRec.ValueLatestQuarter, StartWith)))) = 0 Then Exit For

                            If UCase(NoCtOfDate) = UCase(GradeString(Format(MyValueDBCRec.ValueGrades(MyValueDBCRec.ValueLatestQuarter, StartWith), "General Number"), MyAGrade)) Then
                                ' An exact match with no price is not accepted; it jumps to
                                ' SkipUS2 and the scan goes on, so a lower-grade entry can still
                                ' supply the value.
                                If MyValueDBCRec.ValueVals(MyValueDBCRec.ValueLatestQuarter, StartWith) > 0 Then
                                    GradeResult = MyValueDBCRec.ValueVals(MyValueDBCRec.ValueLatestQuarter, StartWith)
                                    MyValueSourceFound = "CDN Greensheet"
                                    MyValueSourceInfo = ""
                                    Exit For
                                Else
                                    GoTo SkipUS2
                                End If
                            End If

                            ' With MyAltValLower, entries equal to NextLowerGrade1 are candidates
                            ' and the highest of their values is kept. An exact match found later
                            ' still overrides them.
                            If MyAltValLower = True And UCase(NextLowerGrade1) = UCase(GradeString(Format(MyValueDBCRec.ValueGrades(MyValueDBCRec.ValueLatestQuarter, StartWith), "General Number"), MyAGrade)) Then
                                If GradeResult < MyValueDBCRec.ValueVals(MyValueDBCRec.ValueLatestQuarter, StartWith) Then
                                    GradeResult = MyValueDBCRec.ValueVals(MyValueDBCRec.ValueLatestQuarter, StartWith)
                                    MyValueSourceFound = "CDN Greensheet (lower grade)"
                                    MyValueSourceInfo = "Note: value shown is for a lower grade"
                                End If
                            End If
SkipUS2:
                            ' Quarter 1..4 maps to the first day of that quarter, so quarter 3
                            ' with nDate "2016" gives "07/01/2016"; any other quarter value clears
                            ' the date.
                            Select Case MyValueDBCRec.ValueLatestQuarter
                                Case 1
                                    MySourceDate = "01/01/" & nDate
                                Case 2
                                    MySourceDate = "04/01/" & nDate
                                Case 3
                                    MySourceDate = "07/01/" & nDate
                                Case 4
                                    MySourceDate = "10/01/" & nDate
                                Case Else
                                    MySourceDate = ""
                            End Select
                        Next StartWith
                        ' No priced grade was found, so if MyAltValFace is set the value falls
                        ' back to face value taken from the denomination text.
                        If GradeResult = 0 Then
                            MyValueSourceInfo = ""
                            If MyAltValFace = True Then
                                'The default value for US currency could not be found in the greensheets
                                ' so return face value
                                MyValueSourceFound = "Face Value"
                                MyValueSourceInfo = "Note: value shown is face value"
                                Dim nNum As String
                                Dim MyDenom As String
                                nNum = ""
                                MyDenom = ""
                                ' Collects leading digits up to the first non-digit, then reads
                                ' the four characters after that one. "50 Cents" gives 50 and
                                ' "Cent", so 0.5. "5 Dollars" gives 5. Text made only of digits
                                ' never reaches the Else, so the value stays 0.
                                For i = 1 To Len(Trim(nDenom))
                                    If Mid(Trim(nDenom), i, 1) >= "0" And Mid(Trim(nDenom), i, 1) <= "9" Then
                                        nNum = nNum & Mid(Trim(nDenom), i, 1)
                                    Else
                                        If Len(nNum) > 0 And Len(nNum) < 8 Then
                                            MyDenom = Mid(Trim(nDenom), i + 1, 4)
                                            If MyDenom = "Cent" Then
                                                GradeResult = Val(Format(nNum, "General Number")) / 100
                                            Else
                                                GradeResult = Val(Format(nNum, "General Number"))
                                            End If
                                        End If
                                        Exit For
                                    End If
                                Next

                            End If
                        End If


                    Case "United States Coin", "World Coin\Canada"


                        NoCtOfDate = EqualGrade(ValueGradeS)

                        ' With only a Greysheet hit, the base record's latest-quarter grades are
                        ' zeroed so the Coin World scan below stops at once and falls to the ask
                        ' and bid choice.
                        If GSRecordFound = False Then
                            For i = 1 To 32
                                MyValueDBRec.ValueGrades(MyValueDBRec.ValueLatestQuarter, i) = 0
                            Next i
                        End If

                        ' First pass takes the Greysheet bid and ask for the exact grade. If none
                        ' match, a second pass retries with CDNCompGrade of the grade and marks
                        ' the result "(Base Grade)".
                        If MyGreysheetActive = True Then
                            Dim MyGotSlab As Boolean
                            MyGotSlab = False
                            CDNValueSuffix = "" 'Initialize


                            For StartWith = 1 To 32
                                ' The one-letter spec code is renamed before GradeString uses it:
                                ' C becomes DC, A becomes RB and M becomes C. Any other code
                                ' passes through unchanged.
                                MySpec = Trim$(MyValueDBRecGS.ValueSpec(1, StartWith))
                                If MySpec = "C" Then
                                    MySpec = "DC"
                                ElseIf MySpec = "A" Then
                                    MySpec = "RB"
                                ElseIf MySpec = "M" Then
                                    MySpec = "C"
                                End If
                                ' A zero grade is skipped as a gap; two zeros in a row end the
                                ' list. Slots 31 and 32 skip the look-ahead, so it never reads
                                ' past slot 32.
                                If CDbl(Trim(CStr(MyValueDBRecGS.ValueGrades(1, StartWith)))) = 0 Then
                                    If StartWith < 31 Then
                                        If CDbl(Trim(CStr(MyValueDBRecGS.ValueGrades(1, StartWith + 1)))) = 0 Then Exit For
                                    End If
                                Else
                                    If UCase(NoCtOfDate) = UCase(GradeString(Format(MyValueDBRecGS.ValueGrades(1, StartWith), "General Number"), MySpec)) Then
                                        If MyValueDBRecGS.ValueVals(1, StartWith) > 0 Then
                                            MyGotSlab = True
                                            ' Index 1 holds the ask and index 0 the bid. Both are
                                            ' copied only for grades whose last two digits are
                                            ' nonzero, which are the same slots converted during
                                            ' the search.
                                            If (MyValueDBRecGS.ValueGrades(1, StartWith) Mod 100) > 0 Then
                                                MyGreysheetAsk = MyValueDBRecGS.ValueVals(1, StartWith)
                                            End If
                                        End If
                                        If MyValueDBRecGS.ValueVals(0, StartWith) > 0 Then
                                            MyGotSlab = True
                                            If (MyValueDBRecGS.ValueGrades(1, StartWith) Mod 100) > 0 Then
                                                MyGreysheetBid = MyValueDBRecGS.ValueVals(0, StartWith)
                                            End If
                                        End If
                                        GoTo Out2
                                    End If
                                End If
                            Next
Out2:
                            ' MyGotSlab is True only when an exact-grade slot had a positive bid
                            ' or ask.
                            If MyGotSlab = False Then
                                Dim NoCtOfDate2 As String
                                NoCtOfDate2 = CDNCompGrade(NoCtOfDate)
                                For StartWith = 1 To 32
                                    MySpec = Trim$(MyValueDBRecGS.ValueSpec(1, StartWith))
                                    If MySpec = "C" Then
                                        MySpec = "DC"
                                    ElseIf MySpec = "A" Then
                                        MySpec = "RB"
                                    ElseIf MySpec = "M" Then
                                        MySpec = "C"
                                    End If
                                    If CDbl(Trim(CStr(MyValueDBRecGS.ValueGrades(1, StartWith)))) = 0 Then
                                        If StartWith < 31 Then
                                            If CDbl(Trim(CStr(MyValueDBRecGS.ValueGrades(1, StartWith + 1)))) = 0 Then Exit For
                                        End If
                                    Else
                                        If UCase(NoCtOfDate2) = UCase(GradeString(Format(MyValueDBRecGS.ValueGrades(1, StartWith), "General Number"), MySpec)) Then
                                            If MyValueDBRecGS.ValueVals(1, StartWith) > 0 Then
                                                CDNValueSuffix = "(Base Grade)"
                                                If (MyValueDBRecGS.ValueGrades(1, StartWith) Mod 100) > 0 Then
                                                    MyGreysheetAsk = MyValueDBRecGS.ValueVals(1, StartWith)
                                                End If
                                            End If
                                            If MyValueDBRecGS.ValueVals(0, StartWith) > 0 Then
                                                CDNValueSuffix = "(Base Grade)"
                                                If (MyValueDBRecGS.ValueGrades(1, StartWith) Mod 100) > 0 Then
                                                    MyGreysheetBid = MyValueDBRecGS.ValueVals(0, StartWith)
                                                End If
                                            End If
                                            GoTo Out3
                                        End If
                                    End If
                                Next
                            End If
Out3:
                            ' Copied whether or not any Greysheet price matched.
                            MyGreysheetYear = MyValueDBRecGS.ValueYear
                        End If


                        ' Scans the base record's latest-quarter slots using the same spec
                        ' renaming and two-zero end rule as the Greysheet passes.
                        For StartWith = 1 To 32

                            MySpec = Trim$(MyValueDBRec.ValueSpec(MyValueDBRec.ValueLatestQuarter, StartWith))
                            If MySpec = "C" Then
                                MySpec = "DC"
                            ElseIf MySpec = "A" Then
                                MySpec = "RB"
                            ElseIf MySpec = "M" Then
                                MySpec = "C"
                            End If

                            If CDbl(Trim(CStr(MyValueDBRec.ValueGrades(MyValueDBRec.ValueLatestQuarter, StartWith)))) = 0 Then
                                If StartWith < 31 Then
                                    If CDbl(Trim(CStr(MyValueDBRec.ValueGrades(MyValueDBRec.ValueLatestQuarter, StartWith + 1)))) = 0 Then

                                        ' Reaching the end of the list without an exact match lets
                                        ' modes 2,3 take the ask and modes 4,5 the bid, labelled
                                        ' with any "(Base Grade)" suffix. These replace a
                                        ' lower-grade value already chosen; modes 0,1 keep it.
                                        Select Case MyValueMode
                                            Case 2, 3 ' Retail Mint
                                                If MyGreysheetAsk > 0 Then
                                                    GradeResult = MyGreysheetAsk
                                                    MyValueSourceFound = "CDN-Ask" & CDNValueSuffix
                                                    MyValueSourceInfo = ""
                                                End If
                                            Case 4, 5 'Dealer bid/Gr/Buy higher mode
                                                If MyGreysheetBid > 0 Then
                                                    GradeResult = MyGreysheetBid
                                                    MyValueSourceFound = "CDN-Bid" & CDNValueSuffix
                                                    MyValueSourceInfo = ""
                                                End If
                                            Case Else
                                        End Select
                                        GoTo Out5
                                    End If
                                End If
                            Else
                                ' Exact match with a positive price sets MyCoinWorld. Modes 0,1
                                ' use it directly; modes 2,3 prefer the Greysheet ask and 4,5 the
                                ' bid when positive, falling back to Coin World. This ends the
                                ' scan at Out5.
                                If UCase(NoCtOfDate) = UCase(GradeString(Format(MyValueDBRec.ValueGrades(MyValueDBRec.ValueLatestQuarter, StartWith), "General Number"), MySpec)) Then
                                    If MyValueDBRec.ValueVals(MyValueDBRec.ValueLatestQuarter, StartWith) > 0 Then
                                        MyCoinWorld = MyValueDBRec.ValueVals(MyValueDBRec.ValueLatestQuarter, StartWith)
                                        Select Case MyValueMode
                                            Case 0, 1
                                                GradeResult = MyCoinWorld
                                                MyValueSourceFound = "Coin World"
                                                MyValueSourceInfo = ""
                                            Case 2, 3
                                                If MyGreysheetAsk > 0 Then
                                                    GradeResult = MyGreysheetAsk
                                                    MyValueSourceFound = "CDN-Ask"
                                                    MyValueSourceInfo = ""
                                                Else
                                                    GradeResult = MyCoinWorld
                                                    MyValueSourceFound = "Coin World"
                                                    MyValueSourceInfo = ""
                                                End If
                                            Case 4, 5
                                                If MyGreysheetBid > 0 Then
                                                    GradeResult = MyGreysheetBid
                                                    MyValueSourceFound = "CDN-Bid"
                                                    MyValueSourceInfo = ""
                                                Else
                                                    GradeResult = MyCoinWorld
                                                    MyValueSourceFound = "Coin World"
                                                    MyValueSourceInfo = ""
                                                End If
                                            Case Else
                                        End Select
                                    Else
                                        ' A zero price at the exact grade skips this slot's
                                        ' lower-grade checks and continues with the next slot.
                                        GoTo Skip
                                    End If
                                    GoTo Out5
                                End If

                                ' With MyAltValLower, a slot equal to any of NextLowerGrade1..4 is
                                ' a candidate, and only a value higher than the current
                                ' GradeResult replaces it. The result is therefore the highest
                                ' priced lower grade seen before an exact match or the end of the
                                ' list.
                                If MyAltValLower = True And UCase(NextLowerGrade1) = UCase(GradeString(Format(MyValueDBRec.ValueGrades(MyValueDBRec.ValueLatestQuarter, StartWith), "General Number"), MySpec)) Then
                                    If GradeResult < MyValueDBRec.ValueVals(MyValueDBRec.ValueLatestQuarter, StartWith) Then
                                        GradeResult = MyValueDBRec.ValueVals(MyValueDBRec.ValueLatestQuarter, StartWith)
                                        MyValueSourceFound = "Coin World (lower grade)"
                                        MyValueSourceInfo = "Note: value shown is for a lower grade"
                                    End If
                                Else
                                    If MyAltValLower = True And UCase(NextLowerGrade2) = UCase(GradeString(Format(MyValueDBRec.ValueGrades(MyValueDBRec.ValueLatestQuarter, StartWith), "General Number"), MySpec)) Then
                                        If GradeResult < MyValueDBRec.ValueVals(MyValueDBRec.ValueLatestQuarter, StartWith) Then
                                            GradeResult = MyValueDBRec.ValueVals(MyValueDBRec.ValueLatestQuarter, StartWith)
                                            MyValueSourceInfo = "Note: value shown is for a lower grade"
                                            MyValueSourceFound = "Coin World (lower grade)"
                                        End If
                                    Else
                                        If MyAltValLower = True And UCase(NextLowerGrade3) = UCase(GradeString(Format(MyValueDBRec.ValueGrades(MyValueDBRec.ValueLatestQuarter, StartWith), "General Number"), MySpec)) Then
                                            If GradeResult < MyValueDBRec.ValueVals(MyValueDBRec.ValueLatestQuarter, StartWith) Then
                                                GradeResult = MyValueDBRec.ValueVals(MyValueDBRec.ValueLatestQuarter, StartWith)
                                                MyValueSourceFound = "Coin World (lower grade)"
                                                MyValueSourceInfo = "Note: value shown is for a lower grade"
                                            End If
                                        Else
                                            If MyAltValLower = True And UCase(NextLowerGrade4) = UCase(GradeString(Format(MyValueDBRec.ValueGrades(MyValueDBRec.ValueLatestQuarter, StartWith), "General Number"), MySpec)) Then
                                                If GradeResult < MyValueDBRec.ValueVals(MyValueDBRec.ValueLatestQuarter, StartWith) Then
                                                    GradeResult = MyValueDBRec.ValueVals(MyValueDBRec.ValueLatestQuarter, StartWith)
                                                    MyValueSourceFound = "Coin World (lower grade)"
                                                    MyValueSourceInfo = "Note: value shown is for a lower grade"
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
Skip:
                        Next
Out5:
                        ' Same quarter-to-date mapping as the banknote branch.
                        Select Case MyValueDBRec.ValueLatestQuarter
                            Case 1
                                MySourceDate = "01/01/" & nDate
                            Case 2
                                MySourceDate = "04/01/" & nDate
                            Case 3
                                MySourceDate = "07/01/" & nDate
                            Case 4
                                MySourceDate = "10/01/" & nDate
                            Case Else
                                MySourceDate = ""
                        End Select
                        ' Labels from the grade lookup are saved so they can be put back after the
                        ' bullion step below.
                        Dim myLoc As String, myLoc2 As String
                        myLoc = MyValueSourceFound
                        myLoc2 = MyValueSourceInfo

                        Dim BValue As Double
                        ' MyBullionValue is kept only when MyBullionWeight is positive; otherwise
                        ' it is zero.
                        BValue = GetBullionFaceValue(nCoin, nWeight, nFine, False)
                        If MyBullionWeight > 0 Then
                            MyBullionValue = BValue
                        Else
                            MyBullionValue = 0
                        End If


                        ' Only multipliers strictly between 1 and 2 apply, so 1.25 turns 400 into
                        ' 500, while 1 or 2 leaves GradeResult unchanged.
                        If MyCACMult > 1 And MyCACMult < 2 Then
                            GradeResult = CDec(GradeResult * MyCACMult)
                        End If
                        'Use the greater of bullion vs. adjusted coin value
                        If BValue > GradeResult And Trim(NoCtOfDate) <> "" And MyAltBullionFirst = True Then
                            GradeResult = CDec(BValue)
                        Else
                            ' When bullion does not win, the labels saved before the bullion call
                            ' are restored, so they describe the grade-based value.
                            MyValueSourceFound = myLoc
                            MyValueSourceInfo = myLoc2
                        End If


                    Case Else

                End Select
            Else

                ' Neither file had the record: banknotes may get face value and coins may get
                ' bullion value.
                GradeResult = 0.0

                Select Case CountryFolder
                    Case "United States Currency"
                        If GradeResult = 0 Then
                            MyValueSourceInfo = ""
                            If MyAltValFace = True Then
                                'The default value for US currency could not be found in the greensheets
                                ' so return face value
                                MyValueSourceFound = "Face Value"
                                MyValueSourceInfo = "Note: value shown is face value"
                                Dim nNum As String
                                Dim MyDenom As String
                                nNum = ""
                                MyDenom = ""
                                For i = 1 To Len(Trim(nDenom))
                                    If Mid(Trim(nDenom), i, 1) >= "0" And Mid(Trim(nDenom), i, 1) <= "9" Then
                                        nNum = nNum & Mid(Trim(nDenom), i, 1)
                                    Else
                                        If Len(nNum) > 0 And Len(nNum) < 8 Then
                                            MyDenom = Mid(Trim(nDenom), i + 1, 4)
                                            If MyDenom = "Cent" Then
                                                GradeResult = Val(Format(nNum, "General Number")) / 100
                                            Else
                                                GradeResult = Val(Format(nNum, "General Number"))
                                            End If
                                            MyValueSourceInfo = "Note: value shown is Face Value"
                                        End If
                                        Exit For
                                    End If
                                Next

                            End If
                        End If
                    Case "United States Coin", "World Coin\Canada"

                        NoCtOfDate = EqualGrade(ValueGradeS)
                        ' Only mode "CW" with a non-empty grade uses the bullion value returned by
                        ' GetBullionFaceValue as the coin's value.
                        If GradeResult = 0 And Trim(NoCtOfDate) <> "" And nMode = "CW" Then
                            GradeResult = GetBullionFaceValue(nCoin, nWeight, nFine, False)
                        End If


                    Case Else

                End Select
            End If

            ' MainDir must be back at its saved value before CalcRealValue runs, which combines
            ' face, bullion, graded and bid values.
            MainDir = MyGblMainDirectory
            CalcRealValue(MyFaceValue, CDec(MyBullionValue), GradeResult, MyGreysheetBid, scarceMode)

        Catch exp As Exception
            ' Restores the directory if the pricing steps or CalcRealValue throw.
            MainDir = MyGblMainDirectory

        End Try

        ' Repeated here so MainDir is restored after both the normal path and the handler.
        MainDir = MyGblMainDirectory

    End Sub


End Class
