' Looks up stored collectible values and combines them into totals for a set of items, working on
' shared state inherited from the database base class. DBGetSetsValue finds one item's record in a
' yearly value file by its numeric ID, matches the requested grade against the record's
' latest-quarter grade table, and leaves the value, source, date and bullion figures in the class
' fields. DBGetTotalSetsValue calls it once per child ID in ValueSetsRecords, adding each child's
' figures and merging each child's grade table into one combined record. Because every lookup
' overwrites the same fields, callers must read results straight after a call, and MainDir is
' redirected during a lookup and restored afterwards.
Partial Public Class ValueDB
    Inherits Database.Database

    Private AssignedFileNum As Integer
    Private errSM As New ErrorMsg.ErrorMsg
    Private MyValueDBCRec As V5CurrencyValueRecord
    ''' <summary>
    ''' Record of the most recent lookup; DBGetTotalSetsValue replaces it with the merged grade
    ''' table of all children once it finishes.
    ''' </summary>
    Private MyValueDBRec As ValueDBRecord
    Private MyValueDBRecGS As ValueDBRecord
    Private MyExactValue As Double
    ''' <summary>
    ''' Value chosen for the requested grade by the last lookup, or the running total after a set
    ''' lookup; zero means no value was found.
    ''' </summary>
    Private MyGradeResult As Decimal
    Private MyValueSourceInfo As String
    Private MyValueSourceFound As String
    Private MySourceDate As String
    Private gblCoinNumNames() As String
    Private gblCurrNumNames() As String
    Private gblCoinWorldNames() As String
    Private gblNameSynonyms() As String
    Private gblNameSynNums() As String
    Private MyValueGradeS As String
    Private MyNextLowerGrade1 As String
    Private MyNextLowerGrade2 As String
    Private MyNextLowerGrade3 As String
    Private MyNextLowerGrade4 As String
    Private MyCurrentCollectible As String
    ''' <summary>
    ''' Holds MainDir while DBGetSetsValue points MainDir at a year folder, so that every later exit
    ''' path can put it back.
    ''' </summary>
    Private MyGblMainDirectory As String
    Private MySpotSilver As Decimal
    Private MySpotGold As Decimal
    Private MySpotPlatinum As Decimal
    Private MySpotPalladium As Decimal
    Private MyFriedN1 As Long
    Private MyFriedN2 As Long
    Private MyAltValLower As Boolean
    Private MyAltValBullion As Boolean
    Private MyAltValFace As Boolean
    Private MyAltBullionFirst As Boolean
    Private MyValueYear As Long
    Private MyGradeWasFound As Boolean
    Private MyBullionValue As Double
    Private MyGreysheetActive As Boolean
    Private MyValueMode As Integer
    Private MyGreysheetYear As Long
    Private MyCoinWorld As Decimal
    Private MyGreysheetAsk As Decimal
    Private MyGreysheetBid As Decimal
    Private MyBullionWeight As Double
    Private MyBullionMetal As String
    Private MyMultScarce As Single
    Private MyMult100 As Single
    Private MyMult100To500 As Single
    Private MyMult500To5000 As Single
    Private MyMult5000 As Single
    Private MyMultLowValue As Single
    Private MyLowValueStatus As Boolean
    Private MyScarceStatus As Boolean
    Private MyRealValue As Decimal
    Private MyFaceValue As Decimal
    Private CDNValueSuffix As String
    Private MyValueSetsRecord As ValueSetsRecord
    Private MyCACMult As Single

    ''' <summary>
    ''' Supplies the ChildVals list of item IDs that DBGetTotalSetsValue walks; a zero or an ID
    ''' above 400000000 ends that list.
    ''' </summary>
    Public Property ValueSetsRecords() As ValueSetsRecord
        Get
            Return MyValueSetsRecord
        End Get
        Set(ByVal value As ValueSetsRecord)
            MyValueSetsRecord = value
        End Set
    End Property

    Public Property CACMult() As Single
        Get
            Return MyCACMult
        End Get
        Set(ByVal value As Single)
            MyCACMult = value
        End Set
    End Property

    Public Property FaceValue() As Decimal
        Get
            Return MyFaceValue
        End Get
        Set(ByVal value As Decimal)
            MyFaceValue = value
        End Set
    End Property

    Public Property RealValue() As Decimal
        Get
            Return MyRealValue
        End Get
        Set(ByVal value As Decimal)
            MyRealValue = value
        End Set
    End Property

    Public Property ScarceStatus() As Boolean
        Get
            Return MyScarceStatus
        End Get
        Set(ByVal value As Boolean)
            MyScarceStatus = value
        End Set
    End Property

    Public Property LowValueStatus() As Boolean
        Get
            Return MyLowValueStatus
        End Get
        Set(ByVal value As Boolean)
            MyLowValueStatus = value
        End Set
    End Property

    Public Property MultLowValue() As Single
        Get
            Return MyMultLowValue
        End Get
        Set(ByVal value As Single)
            MyMultLowValue = value
        End Set
    End Property

    Public Property Mult5000() As Single
        Get
            Return MyMult5000
        End Get
        Set(ByVal value As Single)
            MyMult5000 = value
        End Set
    End Property

    Public Property Mult500To5000() As Single
        Get
            Return MyMult500To5000
        End Get
        Set(ByVal value As Single)
            MyMult500To5000 = value
        End Set
    End Property

    Public Property Mult100To500() As Single
        Get
            Return MyMult100To500
        End Get
        Set(ByVal value As Single)
            MyMult100To500 = value
        End Set
    End Property

    Public Property Mult100() As Single
        Get
            Return MyMult100
        End Get
        Set(ByVal value As Single)
            MyMult100 = value
        End Set
    End Property

    Public Property MultScarce() As Single
        Get
            Return MyMultScarce
        End Get
        Set(ByVal value As Single)
            MyMultScarce = value
        End Set
    End Property

    ''' <summary>
    ''' A positive weight here is what lets DBGetSetsValue keep the bullion value it computes; at
    ''' zero or below, BullionValue is reset to zero.
    ''' </summary>
    Public Property BullionWeight() As Double
        Get
            Return MyBullionWeight
        End Get
        Set(ByVal value As Double)
            MyBullionWeight = value
        End Set
    End Property

    Public Property CoinWorld() As Decimal
        Get
            Return MyCoinWorld
        End Get
        Set(ByVal value As Decimal)
            MyCoinWorld = value
        End Set
    End Property

    Public Property GreysheetAsk() As Decimal
        Get
            Return MyGreysheetAsk
        End Get
        Set(ByVal value As Decimal)
            MyGreysheetAsk = value
        End Set
    End Property

    Public Property GreysheetBid() As Decimal
        Get
            Return MyGreysheetBid
        End Get
        Set(ByVal value As Decimal)
            MyGreysheetBid = value
        End Set
    End Property

    Public Property GreysheetYear() As Long
        Get
            Return MyGreysheetYear
        End Get
        Set(ByVal value As Long)
            MyGreysheetYear = value
        End Set
    End Property

    ''' <summary>
    ''' Only modes 0 to 5 let a matched table value become GradeResult; with any other mode the
    ''' match is stored but GradeResult stays zero.
    ''' </summary>
    Public Property ValueMode() As Integer
        Get
            Return MyValueMode
        End Get
        Set(ByVal value As Integer)
            MyValueMode = value
        End Set
    End Property

    Public Property SpotPalladium() As Decimal
        Get
            Return MySpotPalladium
        End Get
        Set(ByVal value As Decimal)
            MySpotPalladium = value
        End Set
    End Property

    Public Property GreysheetActive() As Boolean
        Get
            Return MyGreysheetActive
        End Get
        Set(ByVal value As Boolean)
            MyGreysheetActive = value
        End Set
    End Property

    Public Property GradeWasFound() As Boolean
        Get
            Return MyGradeWasFound
        End Get
        Set(ByVal value As Boolean)
            MyGradeWasFound = value
        End Set
    End Property

    Public Property AltValLower() As Boolean
        Get
            Return MyAltValLower
        End Get
        Set(ByVal value As Boolean)
            MyAltValLower = value
        End Set
    End Property

    ''' <summary>
    ''' When True and the computed bullion value exceeds the matched grade value, DBGetSetsValue
    ''' reports the bullion value instead.
    ''' </summary>
    Public Property AltBullionFirst() As Boolean
        Get
            Return MyAltBullionFirst
        End Get
        Set(ByVal value As Boolean)
            MyAltBullionFirst = value
        End Set
    End Property

    Public Property AltValBullion() As Boolean
        Get
            Return MyAltValBullion
        End Get
        Set(ByVal value As Boolean)
            MyAltValBullion = value
        End Set
    End Property

    Public Property AltValFace() As Boolean
        Get
            Return MyAltValFace
        End Get
        Set(ByVal value As Boolean)
            MyAltValFace = value
        End Set
    End Property

    Public Property SpotSilver() As Decimal
        Get
            Return MySpotSilver
        End Get
        Set(ByVal value As Decimal)
            MySpotSilver = value
        End Set
    End Property

    Public Property SpotGold() As Decimal
        Get
            Return MySpotGold
        End Get
        Set(ByVal value As Decimal)
            MySpotGold = value
        End Set
    End Property

    Public Property SpotPlatinum() As Decimal
        Get
            Return MySpotPlatinum
        End Get
        Set(ByVal value As Decimal)
            MySpotPlatinum = value
        End Set
    End Property

    Public Property NextLowerGrade1() As String
        Get
            Return MyNextLowerGrade1
        End Get
        Set(ByVal value As String)
            MyNextLowerGrade1 = value
        End Set
    End Property

    Public Property NextLowerGrade2() As String
        Get
            Return MyNextLowerGrade2
        End Get
        Set(ByVal value As String)
            MyNextLowerGrade2 = value
        End Set
    End Property

    Public Property NextLowerGrade3() As String
        Get
            Return MyNextLowerGrade3
        End Get
        Set(ByVal value As String)
            MyNextLowerGrade3 = value
        End Set
    End Property

    Public Property NextLowerGrade4() As String
        Get
            Return MyNextLowerGrade4
        End Get
        Set(ByVal value As String)
            MyNextLowerGrade4 = value
        End Set
    End Property

    Public Property ValueGradeS() As String
        Get
            Return MyValueGradeS
        End Get
        Set(ByVal value As String)
            MyValueGradeS = value
        End Set
    End Property

    ''' <summary>
    ''' A year from 1997 to 2099 selects that year's value folder; any other year makes
    ''' DBGetSetsValue use the highest four-character numeric folder present.
    ''' </summary>
    Public Property ValueYear() As Long
        Get
            Return MyValueYear
        End Get
        Set(ByVal value As Long)
            MyValueYear = value
        End Set
    End Property

    Public Property FriedN1() As Long
        Get
            Return MyFriedN1
        End Get
        Set(ByVal value As Long)
            MyFriedN1 = value
        End Set
    End Property

    Public Property FriedN2() As Long
        Get
            Return MyFriedN2
        End Get
        Set(ByVal value As Long)
            MyFriedN2 = value
        End Set
    End Property

    Public Property GradeResult() As Decimal
        Get
            Return MyGradeResult
        End Get
        Set(ByVal value As Decimal)
            MyGradeResult = value
        End Set
    End Property

    Public Property SourceDate() As String
        Get
            Return MySourceDate
        End Get
        Set(ByVal value As String)
            MySourceDate = value
        End Set
    End Property

    Public Property ValueSourceInfo() As String
        Get
            Return MyValueSourceInfo
        End Get
        Set(ByVal value As String)
            MyValueSourceInfo = value
        End Set
    End Property

    Public Property ValueSourceFound() As String
        Get
            Return MyValueSourceFound
        End Get
        Set(ByVal value As String)
            MyValueSourceFound = value
        End Set
    End Property

    Public Property BullionMetal() As String
        Get
            Return MyBullionMetal
        End Get
        Set(ByVal value As String)
            MyBullionMetal = value
        End Set
    End Property

    Public Property ExactValue() As Double
        Get
            Return MyExactValue
        End Get
        Set(ByVal value As Double)
            MyExactValue = value
        End Set
    End Property

    Public Property BullionValue() As Double
        Get
            Return MyBullionValue
        End Get
        Set(ByVal value As Double)
            MyBullionValue = value
        End Set
    End Property

    Public Property ValueDBRecGS() As ValueDBRecord
        Get
            Return MyValueDBRecGS
        End Get
        Set(ByVal value As ValueDBRecord)
            MyValueDBRecGS = value
        End Set
    End Property

    Public Property ValueDBRec() As ValueDBRecord
        Get
            Return MyValueDBRec
        End Get
        Set(ByVal value As ValueDBRecord)
            MyValueDBRec = value
        End Set
    End Property

    Public Property ValueDBCRec() As V5CurrencyValueRecord
        Get
            Return MyValueDBCRec
        End Get
        Set(ByVal value As V5CurrencyValueRecord)
            MyValueDBCRec = value
        End Set
    End Property

    ''' <summary>
    ''' DBGetSetsValue only carries out a lookup when this is "Coin"; any other value makes it
    ''' return before doing anything.
    ''' </summary>
    Public Property CurrentCollectible() As String
        Get
            Return MyCurrentCollectible
        End Get
        Set(ByVal value As String)
            MyCurrentCollectible = value
        End Set
    End Property

#Region " ** Database Get Value Sets code ** "

    ''' <summary>
    ''' Totals the value of a set by running DBGetSetsValue for each child ID and summing grade,
    ''' bullion, weight and real value. If any child yields a zero grade value, every total becomes
    ''' -1 and stays there. Afterwards GradeResult is clamped to zero, while the other totals keep
    ''' -1. For example, children worth 40 and 60 give 100. Children worth 40 and 0 give a
    ''' GradeResult of 0 and a RealValue of -1.
    ''' </summary>
    Public Sub DBGetTotalSetsValue(ByVal nCoin As Long, ByVal nCurrency As String, ByVal theGrade As String, ByVal nDenom As String, ByVal nWeight As String, ByVal nFine As String, ByVal nMode As String, ByVal scarceMode As Boolean)

        Dim searchPosition As Integer
        Dim foundItFlag As Boolean
        Dim q As Integer
        Dim qq As Integer
        Dim matchPosition As Integer
        Dim foundBullionFlag As Boolean

        Dim bullionVal As Decimal
        Dim bullionWeight As Double

        Dim theGradeVal As Decimal
        Dim realVal As Decimal

        Dim lastValueDBRec As ValueDBRecord
        ' Sizes the arrays to 5 rows by 33 slots, matching the 0 to 4 and 0 to 32 bounds that
        ' every loop below uses.
        ReDim lastValueDBRec.ValuesAuthorized(4)
        ReDim lastValueDBRec.ValueGrades(4, 32)
        ReDim lastValueDBRec.ValueVals(4, 32)
        ReDim lastValueDBRec.ValueSpec(4, 32)

        ReDim lastValueDBRec.ValuesAuthorized(4)
        ReDim lastValueDBRec.ValueGrades(4, 32)
        ReDim lastValueDBRec.ValueVals(4, 32)
        ReDim lastValueDBRec.ValueSpec(4, 32)

        foundItFlag = False
        realVal = 0
        bullionVal = 0
        theGradeVal = 0
        bullionWeight = 0
        lastValueDBRec = MyValueDBRec

        ' At most 32 children are read; the list ends early at the first zero or out-of-range ID.
        For searchPosition = 0 To 31
            If ValueSetsRecords.ChildVals(searchPosition) = 0 Then Exit For
            If ValueSetsRecords.ChildVals(searchPosition) > 400000000 Then Exit For

            ' Each call overwrites MyGradeResult, MyBullionValue, MyBullionWeight, MyRealValue and
            ' MyValueDBRec, so the sums below must take those fields before the next iteration.
            DBGetSetsValue(ValueSetsRecords.ChildVals(searchPosition), nCurrency, theGrade, nDenom, nWeight, nFine, nMode, scarceMode)

            ' A first child with no value makes the whole set unknown from the start, which the >=
            ' 0 test below then keeps.
            If (MyGradeResult = 0) And (searchPosition = 0) Then
                bullionVal = CDec(-1)
                bullionWeight = -1
                realVal = CDec(-1)
                theGradeVal = CDec(-1)
            End If

            ' Once the totals hold the -1 sentinel, later children no longer change them, so one
            ' missing child is enough to void the sums.
            If theGradeVal >= 0 Then
                If MyGradeResult <> 0 Then
                    bullionVal = bullionVal + MyBullionValue
                    bullionWeight = bullionWeight + MyBullionWeight
                    realVal = realVal + MyRealValue
                    theGradeVal = theGradeVal + MyGradeResult
                Else
                    bullionVal = CDec(-1)
                    bullionWeight = -1
                    realVal = CDec(-1)
                    theGradeVal = CDec(-1)
                End If
            End If

            ' The first child's record becomes the base table. Any grade slot whose matching value
            ' is zero is marked -1, so that later additions skip it.
            If searchPosition = 0 Then
                lastValueDBRec = MyValueDBRec

                For qq = 0 To 4
                    For q = 0 To 32
                        For matchPosition = 0 To 32
                            If lastValueDBRec.ValueGrades(qq, q) = MyValueDBRec.ValueGrades(qq, matchPosition) Then
                                If (searchPosition = 0) And (MyValueDBRec.ValueVals(qq, matchPosition) = 0) Then
                                    lastValueDBRec.ValueVals(qq, q) = CDec(-1)
                                End If
                                Exit For
                            End If
                        Next
                    Next
                Next
                ' Only the first child decides whether the grade counts as found for the whole
                ' set.
                foundItFlag = MyGradeWasFound
            Else
                ' For later children, grade codes 165 to 170 and 565 to 570 are folded to 65 to 70
                ' in both records before comparing. A child storing 565 therefore adds into a base
                ' slot holding 65.
                For qq = 0 To 4
                    For q = 0 To 32
                        For matchPosition = 0 To 32
                            If (lastValueDBRec.ValueGrades(qq, q) = 165) Or (lastValueDBRec.ValueGrades(qq, q) = 565) Then
                                lastValueDBRec.ValueGrades(qq, q) = 65
                            End If
                            If (lastValueDBRec.ValueGrades(qq, q) = 166) Or (lastValueDBRec.ValueGrades(qq, q) = 566) Then
                                lastValueDBRec.ValueGrades(qq, q) = 66
                            End If
                            If (lastValueDBRec.ValueGrades(qq, q) = 167) Or (lastValueDBRec.ValueGrades(qq, q) = 567) Then
                                lastValueDBRec.ValueGrades(qq, q) = 67
                            End If
                            If (lastValueDBRec.ValueGrades(qq, q) = 168) Or (lastValueDBRec.ValueGrades(qq, q) = 568) Then
                                lastValueDBRec.ValueGrades(qq, q) = 68
                            End If
                            If (lastValueDBRec.ValueGrades(qq, q) = 169) Or (lastValueDBRec.ValueGrades(qq, q) = 569) Then
                                lastValueDBRec.ValueGrades(qq, q) = 69
                            End If
                            If (lastValueDBRec.ValueGrades(qq, q) = 170) Or (lastValueDBRec.ValueGrades(qq, q) = 570) Then
                                lastValueDBRec.ValueGrades(qq, q) = 70
                            End If

                            If (MyValueDBRec.ValueGrades(qq, matchPosition) = 165) Or (MyValueDBRec.ValueGrades(qq, matchPosition) = 565) Then
                                MyValueDBRec.ValueGrades(qq, matchPosition) = 65
                            End If
                            If (MyValueDBRec.ValueGrades(qq, matchPosition) = 166) Or (MyValueDBRec.ValueGrades(qq, matchPosition) = 566) Then
                                MyValueDBRec.ValueGrades(qq, matchPosition) = 66
                            End If
                            If (MyValueDBRec.ValueGrades(qq, matchPosition) = 167) Or (MyValueDBRec.ValueGrades(qq, matchPosition) = 567) Then
                                MyValueDBRec.ValueGrades(qq, matchPosition) = 67
                            End If
                            If (MyValueDBRec.ValueGrades(qq, matchPosition) = 168) Or (MyValueDBRec.ValueGrades(qq, matchPosition) = 568) Then
                                MyValueDBRec.ValueGrades(qq, matchPosition) = 68
                            End If
                            If (MyValueDBRec.ValueGrades(qq, matchPosition) = 169) Or (MyValueDBRec.ValueGrades(qq, matchPosition) = 569) Then
                                MyValueDBRec.ValueGrades(qq, matchPosition) = 69
                            End If
                            If (MyValueDBRec.ValueGrades(qq, matchPosition) = 170) Or (MyValueDBRec.ValueGrades(qq, matchPosition) = 570) Then
                                MyValueDBRec.ValueGrades(qq, matchPosition) = 70
                            End If

                            ' The first slot in the child's row with the same grade code is added
                            ' into the base slot. A base value that is already negative stays
                            ' negative. A child value of zero turns a positive sum into -1, so a
                            ' partly priced grade is not shown as a total.
                            If lastValueDBRec.ValueGrades(qq, q) = MyValueDBRec.ValueGrades(qq, matchPosition) Then
                                If (searchPosition = 0) And (MyValueDBRec.ValueVals(qq, matchPosition) = 0) Then
                                    lastValueDBRec.ValueVals(qq, q) = CDec(-1)
                                End If
                                If lastValueDBRec.ValueVals(qq, q) >= 0 Then
                                    lastValueDBRec.ValueVals(qq, q) = lastValueDBRec.ValueVals(qq, q) + MyValueDBRec.ValueVals(qq, matchPosition)
                                    If (lastValueDBRec.ValueVals(qq, q) > 0) And (MyValueDBRec.ValueVals(qq, matchPosition) = 0) Then
                                        lastValueDBRec.ValueVals(qq, q) = CDec(-1)
                                    End If
                                End If
                                Exit For
                            End If
                        Next
                    Next
                Next
            End If

        Next

        ' Slots with a negative grade code have their value cleared, so no sentinel or leftover
        ' value remains in unused slots.
        For qq = 0 To 4
            For q = 0 To 32
                If lastValueDBRec.ValueGrades(qq, q) < 0 Then
                    lastValueDBRec.ValueVals(qq, q) = 0
                End If
            Next
        Next

        ' The merged table and the found flag replace the last child's record, so callers see the
        ' set as one item.
        MyValueDBRec = lastValueDBRec
        MyGradeWasFound = foundItFlag

        ' Ask and bid are not summed across children, so they are cleared for a set result.
        MyGreysheetAsk = 0
        MyGreysheetBid = 0
        If theGradeVal < 0 Then
            theGradeVal = 0
        End If

        MyGradeResult = theGradeVal
        MyBullionValue = bullionVal
        MyBullionWeight = bullionWeight
        MyRealValue = realVal

    End Sub

    ''' <summary>
    ''' Looks up one item's value for one grade. It picks the value folder, locates the record by
    ''' ID, matches the grade and its alternates, then applies bullion rules and CalcRealValue. When
    ''' theGrade is "all", it only sets GradeWasFound. Results are left in the class fields, not
    ''' returned.
    ''' </summary>
    Public Sub DBGetSetsValue(ByVal nCoin As Long, ByVal nCurrency As String, ByVal theGrade As String, ByVal nDenom As String, ByVal nWeight As String, ByVal nFine As String, ByVal nMode As String, ByVal scarceMode As Boolean)

        Dim testStr As String
        Dim thingBase As String
        Dim valueFileName As String
        Dim fileYear As Long
        Dim fileYearS As String
        Dim locationString As String
        Dim skipFlag As Boolean

        Dim foundItFlag As Boolean
        Dim searchPosition As Long
        Dim searchPositionMid As Long
        Dim searchPositionEnd As Long

        Dim gradeComp0 As String
        Dim gradeComp1 As String
        Dim gradeComp2 As String

        Dim q As Long
        Dim qq As Long

        Dim sCoinType As String
        Dim bSpecStr As String

        Dim yearFileFound As Boolean

        Dim gradeString2 As String
        Dim gradeString3 As String
        Dim gradeString0 As String

        Dim valueFound As Boolean
        Dim valueString As String
        Dim sourceName As String
        Dim bullionValue As Double

        gradeString0 = ""
        gradeString2 = ""
        fileYearS = ""
        ' Default folder, used in the later grade-matching Select when the collectible type is not
        ' handled.
        locationString = "United States Coin"

        Try


            Select Case CurrentCollectible
                Case "Coin"
                    thingBase = "United States Coin"
                    ' Whole quotient of the ID by 4194304; the remainder is taken off first, so
                    ' the division is exact. For example, an ID of 200 * 4194304 + 5 gives 200,
                    ' which selects the Canada folder.
                    q = (nCoin - (nCoin Mod 4194304)) / 4194304
                    If (q > 160) And (q < 360) Then
                        locationString = "World Coin\Canada"
                    Else
                        locationString = "United States Coin"
                    End If
                Case Else
                    Exit Sub
            End Select

        Catch ex As System.Exception
            ' A failure here shows error message 16 and continues with the default location.
            errSM.DisplayMsg(16, 0)
        End Try

        Try

            MyGblMainDirectory = MainDir

            ValueGradeS = theGrade
            gradeString0 = ""

            ' Builds alternate grades by swapping the two-letter prefix. For example, "MS63" gives
            ' "PF63" and also "PF63DC", and "PF65" gives "MS65". Grades of two characters or fewer
            ' get no alternates.
            If Len(ValueGradeS) > 2 Then
                If Mid(ValueGradeS, 1, 2) = "PF" Then
                    gradeString0 = "MS" & Mid(ValueGradeS, 3, Len(ValueGradeS) - 2)
                End If
                If Mid(ValueGradeS, 1, 2) = "MS" Then
                    gradeString0 = "PF" & Mid(ValueGradeS, 3, Len(ValueGradeS) - 2)
                    gradeString2 = "PF" & Trim(Mid(ValueGradeS, 3, Len(ValueGradeS) - 2)) & "DC"
                End If
            End If

            ' Clears the previous lookup's results so that a failed lookup does not report stale
            ' values.
            MyExactValue = 0
            MyGradeResult = 0
            MyValueSourceFound = ""
            MyValueSourceInfo = ""
            fileYearS = ""

            DB_ValueTotalInit()

            'This is where we get the file name to search for the coin's value info

            valueFileName = GetValueFileName(nCoin, CurrentCollectible)

            ' With no file name, control jumps past the search with foundItFlag still at its
            ' default False, so the not-found branch runs later.
            If Trim(valueFileName) = "" Then GoTo xgo

            ' Out-of-range years fall back to scanning for the newest year folder. For example,
            ' folders "2019", "2021" and "temp" yield 2021; names that do not convert to a number
            ' between 1900 and 3000 are ignored.
            If (MyValueYear > 1996) And (MyValueYear < 2100) Then
                fileYear = MyValueYear
            Else
                fileYear = 1900
                testStr = Dir(MainDir + "StdDB\" + locationString + "\values\*.", FileAttribute.Directory)
                Do Until testStr = ""
                    If Len(Trim(testStr)) = 4 Then
                        If (Val(Format(testStr, "General Number")) > fileYear) And (Val(Format(testStr, "General Number")) < 3000) Then
                            fileYear = Val(Format(testStr, "General Number"))
                        End If
                    End If
                    testStr = Dir()
                Loop

            End If
            fileYearS = Format(fileYear, "0000")
            MySourceDate = fileYearS

            ' No year folder was found, so there is nothing to read; MainDir has not been
            ' redirected yet at this point.
            If CDbl(fileYearS) = 1900 Then Exit Sub

            foundItFlag = False
            FileName = valueFileName
            FileExt = ".vl8"
            ' MainDir now points into the year folder, for example <MainDir>StdDB\United States
            ' Coin\values\2021\, so every later exit must restore it from MyGblMainDirectory.
            MainDir = MainDir + "StdDB\" + locationString + "\values\" + fileYearS + "\"

            Select Case CurrentCollectible
                Case "Coin"
                    Call DB_ValueDBInit()
                Case Else
                    Exit Sub
            End Select


            'The next section does a binary search of the value directory for the specific coin
            searchPosition = 3
            ' Binary search over records 3 through the last, which relies on records being ordered
            ' by ValueID; records 0 to 2 are never read. CLng rounds .5 to the even number, so a
            ' range of 3 to 10 probes record 6 first.
            searchPositionEnd = DBInfo.DBNumRecords - 1
            searchPositionMid = CLng((searchPosition + searchPositionEnd) / 2)
            q = 0
            Do While (searchPositionMid >= searchPosition) And (searchPositionMid <= searchPositionEnd)
                q = q + 1
                ' Caps the search at 20 probes so that an unordered file cannot loop forever; the
                ' linear scan below then takes over.
                If q > 20 Then
                    Exit Do
                End If
                DBFileGet(searchPositionMid)
                MyValueDBRec = ValueDBRec
                If nCoin = MyValueDBRec.ValueID Then
                    foundItFlag = True
                    searchPositionEnd = searchPositionMid
                    Exit Do
                ElseIf nCoin > MyValueDBRec.ValueID Then
                    searchPosition = searchPositionMid + 1
                Else
                    searchPositionEnd = searchPositionMid - 1
                End If
                searchPositionMid = CLng((searchPosition + searchPositionEnd) / 2)
            Loop

            ' If the ordered search fails, every record from 3 onward is read in turn, so an
            ' out-of-order file still finds the ID.
            If Not foundItFlag Then
                For searchPositionMid = CLng(3) To CLng(DBInfo.DBNumRecords - 1)

                    DBFileGet(searchPositionMid)
                    MyValueDBRec = ValueDBRec

                    If nCoin = MyValueDBRec.ValueID Then
                        foundItFlag = True
                        Exit For
                    End If

                Next searchPositionMid
            End If

            Try

            Catch ex As System.Exception

            End Try

            ' Jumps to the shared tail while skipping the handler, so both success and early
            ' failure reach the same value logic.
            GoTo xgo

        Catch ex As System.Exception
            errSM.DisplayMsg(16, 0)
        End Try

xgo:


        ' Callers asking for "all" grades only need to know whether the record exists, so the
        ' function returns here after restoring MainDir.
        If theGrade = "all" Then
            MyGradeWasFound = foundItFlag
            MainDir = MyGblMainDirectory
            Exit Sub
        End If

        Try
            If foundItFlag Then

                GradeResult = 0

                MyCoinWorld = 0
                MyGreysheetAsk = 0
                MyGreysheetBid = 0

                ' Grade matching only runs for the United States folder. For the Canada folder, a
                ' found record leaves GradeResult at zero and no bullion value is computed.
                Select Case locationString
                    Case "United States Coin"
                        gradeComp0 = EqualGrade(ValueGradeS)
                        gradeComp1 = EqualGrade(gradeString0)
                        gradeComp2 = EqualGrade(gradeString2)

                        ' Scans slots 1 to 32 of the latest-quarter row; slot 0 is never read.
                        For qq = 1 To 32
                            ' Stored spec letters are mapped to the suffixes GradeString expects
                            ' before building a comparable grade string: C to DC, A to RB, M to C.
                            bSpecStr = Trim(MyValueDBRec.ValueSpec(MyValueDBRec.ValueLatestQuarter, qq))
                            If bSpecStr = "C" Then
                                bSpecStr = "DC"
                            ElseIf bSpecStr = "A" Then
                                bSpecStr = "RB"
                            ElseIf bSpecStr = "M" Then
                                bSpecStr = "C"
                            End If

                            ' A zero grade code marks an empty slot, so this slot is skipped and
                            ' the scan goes on to the next one.
                            If Trim(MyValueDBRec.ValueGrades(MyValueDBRec.ValueLatestQuarter, qq)) = 0 Then
                                GoTo xgo2
                            End If
                            ' Tries the requested grade, then the swapped prefix, then the DC
                            ' variant, and stops at the first slot whose value is positive. For a
                            ' request of MS63, a slot whose GradeString is PF63 matches through
                            ' the second comparison.
                            If UCase(gradeComp0) = UCase(GradeString(Format(MyValueDBRec.ValueGrades(MyValueDBRec.ValueLatestQuarter, qq), "General Number"), bSpecStr)) Then
                                'Offical Value from Coin World
                                If MyValueDBRec.ValueVals(MyValueDBRec.ValueLatestQuarter, qq) > 0 Then
                                    MyCoinWorld = MyValueDBRec.ValueVals(MyValueDBRec.ValueLatestQuarter, qq)
                                    ' Modes outside 0 to 5 still store the matched table value but
                                    ' leave GradeResult at zero.
                                    Select Case MyValueMode
                                        Case 0, 1, 2, 3, 4, 5
                                            GradeResult = MyCoinWorld
                                            MyValueSourceFound = "Coin World"
                                            MyValueSourceInfo = ""
                                    End Select
                                    Exit For
                                End If
                            ElseIf UCase(gradeComp1) = UCase(GradeString(Format(MyValueDBRec.ValueGrades(MyValueDBRec.ValueLatestQuarter, qq), "General Number"), bSpecStr)) Then
                                'Offical Value from Coin World
                                If MyValueDBRec.ValueVals(MyValueDBRec.ValueLatestQuarter, qq) > 0 Then
                                    MyCoinWorld = MyValueDBRec.ValueVals(MyValueDBRec.ValueLatestQuarter, qq)
                                    Select Case MyValueMode
                                        Case 0, 1, 2, 3, 4, 5
                                            GradeResult = MyCoinWorld
                                            MyValueSourceFound = "Coin World"
                                            MyValueSourceInfo = ""
                                    End Select
                                    Exit For
                                End If
                            ElseIf (UCase(gradeComp2) = UCase(GradeString(Format(MyValueDBRec.ValueGrades(MyValueDBRec.ValueLatestQuarter, qq), "General Number"), bSpecStr))) AndAlso (MyValueDBRec.ValueVals(MyValueDBRec.ValueLatestQuarter, qq) > 0) Then
                                MyCoinWorld = MyValueDBRec.ValueVals(MyValueDBRec.ValueLatestQuarter, qq)
                                Select Case MyValueMode
                                    Case 0, 1, 2, 3, 4, 5
                                        GradeResult = MyCoinWorld
                                        MyValueSourceFound = "Coin World"
                                        MyValueSourceInfo = ""
                                End Select
                                Exit For
                            End If
xgo2:
                        Next qq

                        ' Quarters 1 to 4 map to the first day of January, April, July and October
                        ' of the file year; any other quarter clears the date.
                        Select Case MyValueDBRec.ValueLatestQuarter
                            Case 1
                                MySourceDate = "01/01/" & fileYearS
                            Case 2
                                MySourceDate = "04/01/" & fileYearS
                            Case 3
                                MySourceDate = "07/01/" & fileYearS
                            Case 4
                                MySourceDate = "10/01/" & fileYearS
                            Case Else
                                MySourceDate = ""
                        End Select

                        ' Keeps the source label and info so they can be restored if the bullion
                        ' call below changes them.
                        sourceName = MyValueSourceFound
                        valueString = MyValueSourceInfo

                        bullionValue = GetBullionFaceValue(nCoin, nWeight, nFine, False)
                        ' The bullion value is only kept when MyBullionWeight, as it stands after
                        ' the call, is positive; otherwise it is reported as zero.
                        If MyBullionWeight > 0 Then
                            MyBullionValue = bullionValue
                        Else
                            MyBullionValue = 0
                        End If

                        ' Bullion replaces the table value only when it is higher, a grade was
                        ' given, and AltBullionFirst is set. For example, a table value of 20 with
                        ' a bullion value of 25 gives 25.
                        If (bullionValue > GradeResult) And (Trim(gradeComp0) <> "") And (MyAltBullionFirst = True) Then
                            GradeResult = bullionValue
                        Else
                            MyValueSourceFound = sourceName
                            MyValueSourceInfo = valueString
                        End If
                End Select

            Else
                'Initialization stuff:
                GradeResult = 0

                Select Case locationString

                    Case "United States Coin"
                        gradeComp0 = EqualGrade(ValueGradeS)
                        ' With no record, a value is still produced from bullion or face data, but
                        ' only for a non-empty grade in mode "CW".
                        If (GradeResult = 0) And (Trim(gradeComp0) <> "") And (nMode = "CW") Then
                            GradeResult = GetBullionFaceValue(nCoin, nWeight, nFine, False)
                        End If

                End Select

            End If

            ' MainDir is restored before CalcRealValue, so that call and any later database access
            ' use the original directory.
            MainDir = MyGblMainDirectory

            ' Derives the real value from face value, bullion value, grade value and bid;
            ' scarceMode is passed through unchanged.
            CalcRealValue(MyFaceValue, MyBullionValue, GradeResult, MyGreysheetBid, scarceMode)

        Catch ex As System.Exception
            ' Any failure in the value logic still puts MainDir back, and leaves whatever results
            ' were set before the failure.
            MainDir = MyGblMainDirectory
        End Try

        ' Final restore, which also covers the path through the handler above.
        MainDir = MyGblMainDirectory

        Exit Sub


    End Sub
#End Region
End Class
