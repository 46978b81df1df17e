' Recomputes the stored value of one collection record and writes it back. ProcRecalculate reads
' the record's quantity, metal and weight fields. In Apply Value Update mode it asks the ValueDB
' lookup for a fresh unit value; in Calculate Bullion Content mode it adds a coin's bullion weight
' to class-wide metal totals. It then sets lot value, profit and a per-year value-change history.
' It relies on class-level state: the V8CB0Record and V8CB1Record buffers hold the record, the
' Index fields give column positions, and gblTotalValue and the bullion totals accumulate across
' calls.
Imports System
Imports DBSupportV8.V5DB0
Imports Database

Partial Public Class CollectionProcessing
    Inherits DisplayWin.DisplayWin

#Region "Global variables"

    ' RECORD INDEX INTEGERS 

#End Region

#Region "Data Recalculation Procedure"


    ''' <summary>
    ''' Mode selects the work: "Apply Value Update" fetches new values, "Calculate Bullion Content"
    ''' only adds to the bullion totals for coins, and any other mode just recomputes lot value,
    ''' profit and history from the unit value already stored.
    ''' </summary>
    Private Sub ProcRecalculate(ByVal nRec As Long, ByVal Mode As String)
        Try
            ' In Apply Value Update mode only Coin, Currency and Paper Money records are
            ' processed; other types return before anything is changed or saved. In other modes
            ' every type continues.
            If (Not (Trim(MyCollectibleType) = "Coin") And Not (Trim(MyCollectibleType) = "Currency") And _
             Not (Trim(MyCollectibleType) = "Paper Money")) And Mode = "Apply Value Update" Then Exit Sub
            Dim LastYear As Long, LastMonth As Long
            Dim CurYear As Long, CurMonth As Long
            ' Lot value before this recalculation; the value change and the history below are the
            ' new lot value minus this.
            Dim LotVal2 As Decimal = V8CB0Record.DBICCalc(IndexLotValue)
            Dim DenomVal As String, CoinAge As String, CoinWeight As String
            Dim NewSets As DBSupportV8.ValueDB.ValueSetsRecord

            ' Thirty-two child slots, indices 0 to 31, matching the copy loop used for set
            ' records.
            ReDim NewSets.ChildVals(31)
            ' Offset of the current year from 2010; only offsets 0 to 15 index the value history
            ' below, so any other offset skips the history and value-change update.
            CurYear = Year(Today) - 2010
            ' Month and year come from the record's value date before any lookup overwrites it.
            ' LastYear is replaced by the source-date year when a lookup runs; LastMonth stays 0
            ' when no lookup runs, so no case of the history split below matches.
            CurMonth = Month(V8CB0Record.DB0Date(IndexValueDate))
            LastYear = Year(V8CB0Record.DB0Date(IndexValueDate))

            Dim TmpQty As Integer = 1
            Dim tempQty2 As String = ""
            Dim tempQty3 As String

            'qty 2 is efectively total qty
            If IndexUnitsofQty > 0 Then
                tempQty2 = V8CB0Record.DBIS32(IndexUnitsofQty)
            Else
                tempQty2 = "1"
            End If

            tempQty3 = ""

            ' Keeps only the characters 0 to 9 (ASCII 48 to 57), so "2 rolls" gives "2" and
            ' "12x50" gives "1250". A zero or negative field index falls back to the text "1".
            For nFF = 1 To Len(Trim(tempQty2))
                If Asc(Mid(Trim(tempQty2), nFF, 1)) >= 48 And Asc(Mid(Trim(tempQty2), nFF, 1)) <= 57 Then tempQty3 = tempQty3 & _
                Mid(Trim(tempQty2), nFF, 1)
            Next nFF

            ' Digit strings of 1 to 6 characters are converted; empty or longer strings give 1, so
            ' "1234567" becomes 1.
            If Len(tempQty3) > 0 And Len(tempQty3) < 7 Then
                TmpQty = Format(tempQty3, "General Number")
            Else
                TmpQty = 1
            End If

            ' Clamps the parsed count to 1 through 10000: "0" and "20000" both end up as 1.
            If TmpQty <= 0 Or TmpQty > 10000 Then TmpQty = 1

            Dim nSold As Integer = 1

            ' The lookup object gets the directory, spot metal prices, alternate-value settings,
            ' greysheet availability and update mode before any value call below uses them.
            With ValueDB
                .MainDir = GblMainDirectory

                .SpotGold = MySpotGold
                .SpotPlatinum = MySpotPlatinum
                .SpotPalladium = MySpotPalladium
                .SpotSilver = MySpotSilver
                .AltValBullion = MyAltBullionValue
                .AltValFace = MyAltFaceValue
                .AltValLower = MyAltLowerValue
                .AltBullionFirst = MyAltBullionFirst
                .GreysheetActive = CDNGSExists
                .ValueMode = ValueUpdateMode

                If V8CB0Record.DB0Bool(IndexSold) = False Then nSold = 0
                Dim ItemQty As Long

                ' A negative quantity index means a count of 1. This count is used for the
                ' bullion totals and the lot value.
                If IndexQty >= 0 Then
                    ItemQty = V8CB0Record.DBIL(IndexQty)
                Else
                    ItemQty = 1
                End If

                CoinAge = ""
                CoinWeight = ""

                ' add some precious metal tracking, if age and metal indexes are valid
                Try
                    ' Metal and weight text are passed to the value lookups; if reading either
                    ' fails, both are cleared so the lookups run without metal data.
                    If IndexCoinageMetal >= 0 Then CoinAge = V8CB0Record.DBIS32(IndexCoinageMetal)
                    If IndexWeight >= 0 Then CoinWeight = V8CB0Record.DBIS16(IndexWeight)
                Catch ex As Exception
                    CoinAge = ""
                    CoinWeight = ""
                End Try


                ' Unlike the check at the top, the type is compared untrimmed here. This branch
                ' calls the single-item lookup with a zero first argument plus the FB and grade
                ' fields, and never uses the set lookup.
                If (MyCollectibleType = "Currency" Or MyCollectibleType = "Paper Money") And Mode = "Apply Value Update" Then
                    ' The lot value is saved before it is recomputed, so the value change is
                    ' new minus old. In modes other than "Apply Value Update" it keeps the lot
                    ' value read at the start, so the change written below is new minus old.
                    LotVal2 = V8CB0Record.DBICCalc(IndexLotValue)
                    DenomVal = V8CB0Record.DBIS32(IndexDenomination)
                    .CurrentCollectible = Trim(MyCollectibleType)
                    ' A negative index means the record has no scarce field, so the item counts as
                    ' not scarce.
                    If IndexScarce >= 0 Then
                        sScarce = V8CB0Record.DB0Bool(IndexScarce)
                    Else
                        sScarce = False
                    End If
                    .DBGetValue(0&, V8CB0Record.DBIS8(IndexFB), V8CB0Record.DBIS16(IndexGrade), _
                                DenomVal, CoinWeight, CoinAge, "CW", sScarce)
                    ' The lookup's source date sets LastMonth, which chooses the history split
                    ' below.
                    LastMonth = Month(.SourceDate)
                    LastYear = Year(.SourceDate)
                    ' A manual value keeps the user's unit value, source and date; only the value
                    ' info field is still refreshed below.
                    If Not V8CB0Record.DB0Bool(IndexManualValue) Then
                        V8CB0Record.DBIC(IndexUnitValue) = .GradeResult
                        V8CB0Record.DBIS32(IndexValueSource) = .ValueSourceFound
                        Try
                            ' If the source date cannot be stored, the fixed fallback date is
                            ' written instead so the record can still be saved.
                            V8CB0Record.DB0Date(IndexValueDate) = .SourceDate
                        Catch ex As Exception
                            V8CB0Record.DB0Date(IndexValueDate) = #12/30/1899#
                        End Try
                    End If
                    V8CB0Record.DBIS64(IndexValueInfo) = .ValueSourceInfo
                Else

                    ' In Apply Value Update mode this branch handles the records that did not take
                    ' the Currency or Paper Money branch above.
                    If Mode = "Apply Value Update" Then
                        DenomVal = V8CB0Record.DBIS32(IndexDenomination)
                        .CurrentCollectible = Trim(MyCollectibleType)
                        LotVal2 = V8CB0Record.DBICCalc(IndexLotValue)
                        If IndexScarce >= 0 Then
                            sScarce = V8CB0Record.DB0Bool(IndexScarce)
                        Else
                            sScarce = False
                        End If

                        ' Field 15 values from 400000000 to 410000000 are valued as sets: the 32
                        ' child values are copied from the second record buffer and the lookup
                        ' totals them. Other values go through the single-item lookup. A failed
                        ' copy is ignored, leaving the remaining child slots at their defaults.
                        If V8CB0Record.DBIL(15) >= 400000000 And V8CB0Record.DBIL(15) <= 410000000 Then
                            Try
                                For nC = 0 To 31
                                    NewSets.ChildVals(nC) = V8CB1Record.IChildVals(nC)
                                Next nC
                            Catch ex As Exception
                            End Try
                            .ValueSetsRecords = NewSets
                            .DBGetTotalSetsValue(V8CB0Record.DBIL(15), 0, V8CB0Record.DBIS12(IndexGrade), _
                                DenomVal, CoinWeight, CoinAge, "CW", sScarce)
                        Else
                            .DBGetValue(V8CB0Record.DBIL(15), 0, V8CB0Record.DBIS12(IndexGrade), _
                                DenomVal, CoinWeight, CoinAge, "CW", sScarce)
                        End If
                        LastMonth = Month(.SourceDate)
                        LastYear = Year(.SourceDate)
                        ' The bullion value is stored even when the unit value is manual.
                        V8CB0Record.DBIC(IndexBullionValue) = .BullionValue

                        If Not V8CB0Record.DB0Bool(IndexManualValue) Then

                            V8CB0Record.DBIC(IndexUnitValue) = .GradeResult
                            Try
                                V8CB0Record.DB0Date(IndexValueDate) = .SourceDate
                            Catch ex As Exception
                                V8CB0Record.DB0Date(IndexValueDate) = #12/30/1899#
                            End Try

                            ' Value info, value source and each ask or bid column are written only
                            ' when their index is not negative.
                            If IndexValueInfo >= 0 Then
                                V8CB0Record.DBIS64(IndexValueInfo) = .ValueSourceInfo
                            End If

                            If IndexValueSource >= 0 Then
                                V8CB0Record.DBIS32(IndexValueSource) = .ValueSourceFound
                            End If

                            If MyCoinWorldAskIndex >= 0 Then V8CB0Record.DBIC(MyCoinWorldAskIndex) = .CoinWorld
                            If MyCDNAskIndex >= 0 Then V8CB0Record.DBIC(MyCDNAskIndex) = .GreysheetAsk
                            If MyCDNBidINdex >= 0 Then V8CB0Record.DBIC(MyCDNBidINdex) = .GreysheetBid
                        End If
                    ElseIf Mode = "Calculate Bullion Content" And MyCollectibleType = "Coin" Then
                        Try
                            'Get bullion content if applicable
                            DBValue.GetBullionFaceValue(V8CB0Record.DBIL(15), CoinWeight, CoinAge, True)
                            ' Weight and count are scaled by ItemQty, not by the parsed unit
                            ' count. For ItemQty 3 and weight 0.5, the metal's weight total grows
                            ' by 1.5 and its item count by 3. Metals other than these four, and
                            ' lookup errors, add nothing.
                            If DBValue.BullionWeight > 0 Then
                                Select Case DBValue.BullionMetal
                                    Case "Gold"
                                        bullionTotalGoldWeight += ItemQty * DBValue.BullionWeight
                                        bullionTotalGoldItems += ItemQty

                                    Case "Silver"
                                        bullionTotalSilverWeight += ItemQty * DBValue.BullionWeight
                                        bullionTotalSilverItems += ItemQty

                                    Case "Platinum"
                                        bullionTotalPlatinumWeight += ItemQty * DBValue.BullionWeight
                                        bullionTotalPlatinumItems += ItemQty ' count is count not weight

                                    Case "Palladium"
                                        bullionTotalPalladiumWeight += ItemQty * DBValue.BullionWeight
                                        bullionTotalPalladiumItems += ItemQty

                                End Select
                            End If
                        Catch ex As Exception
                        End Try
                    End If
                End If


                ' reset to full multi qty
                V8CB0Record.DBICCalc(IndexLotValue) = V8CB0Record.DBIC(IndexUnitValue) * ItemQty * TmpQty ' IndexQty changed the way this shows up giving overall total value.
                ' The lot value just set is unit value times ItemQty times the parsed unit count,
                ' e.g. 10 × 2 × 5 = 100. It is added to gblTotalValue, which accumulates over
                ' calls and is not reset here.
                gblTotalValue = gblTotalValue + V8CB0Record.DBICCalc(IndexLotValue)

                ' Cost type 17 reads the cost through DBICCalc, other types through DBIC. Profit
                ' is lot value minus cost and realized profit is sold amount minus cost, so a lot
                ' of 100 with a cost of 60 gives 40.
                If MyCostType = 17 Then
                    V8CB0Record.DBICCalc(IndexProfit) = V8CB0Record.DBICCalc(IndexLotValue) - V8CB0Record.DBICCalc(IndexCost)
                    V8CB0Record.DBICCalc(IndexRealizedProfit) = V8CB0Record.DBICCalc(IndexSoldAmount) - V8CB0Record.DBICCalc(IndexCost)
                Else
                    V8CB0Record.DBICCalc(IndexProfit) = V8CB0Record.DBICCalc(IndexLotValue) - V8CB0Record.DBIC(IndexCost)
                    V8CB0Record.DBICCalc(IndexRealizedProfit) = V8CB0Record.DBICCalc(IndexSoldAmount) - V8CB0Record.DBIC(IndexCost)
                End If

                ' Called after lot value and profits are set, with the parsed unit count.
                ComputeLinkField(TmpQty)

                ' Each year offset has a flag and a history slot holding that year's accumulated
                ' value change. Once a year is flagged, later changes in that year are simply
                ' added to its slot.
                If CurYear >= 0 And CurYear <= 15 Then
                    If V8CB0Record.DBICValFlag(CurYear) Then
                        V8CB0Record.DBICValHistory(CurYear) = V8CB0Record.DBICValHistory(CurYear) + _
                        V8CB0Record.DBICCalc(IndexLotValue) - LotVal2
                    Else
                        ' First change recorded for this year: its slot is overwritten, not added
                        ' to. If the previous year is already flagged, part of the change is added
                        ' to it. LastMonth (the source-date month) and CurMonth (the old
                        ' value-date month) choose the shares.
                        V8CB0Record.DBICValFlag(CurYear) = True
                        If CurYear >= 1 And V8CB0Record.DBICValFlag(CurYear - 1) Then
                            Select Case LastMonth
                                Case 1, 2, 3
                                    Select Case CurMonth
                                        Case 1, 2, 3
                                            ' Example: a change of 100 with LastMonth 2 and
                                            ' CurMonth 1 puts 25 in this year and adds 75 to the
                                            ' previous one; CurMonth 5 instead gives 33 and 67.
                                            V8CB0Record.DBICValHistory(CurYear) = (V8CB0Record.DBICCalc(IndexLotValue) - LotVal2) * 0.25
                                            If CurYear >= 1 Then V8CB0Record.DBICValHistory(CurYear - 1) = _
                                                V8CB0Record.DBICValHistory(CurYear - 1) + _
                                                (V8CB0Record.DBICCalc(IndexLotValue) - LotVal2) * 0.75
                                        Case 4, 5, 6
                                            V8CB0Record.DBICValHistory(CurYear) = (V8CB0Record.DBICCalc(IndexLotValue) - LotVal2) * 0.33
                                            If CurYear >= 1 Then V8CB0Record.DBICValHistory(CurYear - 1) = _
                                                V8CB0Record.DBICValHistory(CurYear - 1) + _
                                                (V8CB0Record.DBICCalc(IndexLotValue) - LotVal2) * 0.67
                                        Case 7, 8, 9
                                            V8CB0Record.DBICValHistory(CurYear) = (V8CB0Record.DBICCalc(IndexLotValue) - LotVal2) * 0.5
                                            If CurYear >= 1 Then V8CB0Record.DBICValHistory(CurYear - 1) = _
                                                V8CB0Record.DBICValHistory(CurYear - 1) + _
                                                (V8CB0Record.DBICCalc(IndexLotValue) - LotVal2) * 0.5
                                        Case 10, 11, 12
                                            V8CB0Record.DBICValHistory(CurYear) = V8CB0Record.DBICCalc(IndexLotValue) - LotVal2
                                    End Select
                                Case 4, 5, 6
                                    Select Case CurMonth
                                        Case 1, 2, 3, 4, 5, 6
                                            V8CB0Record.DBICValHistory(CurYear) = (V8CB0Record.DBICCalc(IndexLotValue) - LotVal2) * 0.5
                                            If CurYear >= 1 Then V8CB0Record.DBICValHistory(CurYear - 1) = _
                                                V8CB0Record.DBICValHistory(CurYear - 1) + _
                                                (V8CB0Record.DBICCalc(IndexLotValue) - LotVal2) * 0.5
                                        Case 7, 8, 9
                                            V8CB0Record.DBICValHistory(CurYear) = (V8CB0Record.DBICCalc(IndexLotValue) - LotVal2) * 0.67
                                            If CurYear >= 1 Then V8CB0Record.DBICValHistory(CurYear - 1) = _
                                                V8CB0Record.DBICValHistory(CurYear - 1) + _
                                                (V8CB0Record.DBICCalc(IndexLotValue) - LotVal2) * 0.33
                                        Case 10, 11, 12
                                            V8CB0Record.DBICValHistory(CurYear) = V8CB0Record.DBICCalc(IndexLotValue) - LotVal2
                                    End Select
                                Case 7, 8, 9
                                    Select Case CurMonth
                                        Case 1, 2, 3, 4, 5, 6, 7, 8, 9
                                            V8CB0Record.DBICValHistory(CurYear) = (V8CB0Record.DBICCalc(IndexLotValue) - LotVal2) * 0.75
                                            If CurYear >= 1 Then V8CB0Record.DBICValHistory(CurYear - 1) = _
                                                V8CB0Record.DBICValHistory(CurYear - 1) + _
                                                (V8CB0Record.DBICCalc(IndexLotValue) - LotVal2) * 0.25
                                        Case 10, 11, 12
                                            V8CB0Record.DBICValHistory(CurYear) = V8CB0Record.DBICCalc(IndexLotValue) - LotVal2
                                    End Select
                                ' A source date from October through December puts the whole
                                ' change in the current year and leaves the previous year
                                ' untouched.
                                Case 10, 11, 12
                                    V8CB0Record.DBICValHistory(CurYear) = V8CB0Record.DBICCalc(IndexLotValue) - LotVal2
                            End Select
                        Else
                            ' The previous year had no flag, so it is flagged now and its slot is
                            ' overwritten with its share instead of added to; the shares match the
                            ' branch above. At offset 0 there is no previous year and only the
                            ' current slot is set.
                            If CurYear >= 1 Then V8CB0Record.DBICValFlag(CurYear - 1) = True
                            Select Case LastMonth
                                Case 1, 2, 3
                                    Select Case CurMonth
                                        Case 1, 2, 3
                                            V8CB0Record.DBICValHistory(CurYear) = (V8CB0Record.DBICCalc(IndexLotValue) - LotVal2) * 0.25
                                            If CurYear >= 1 Then V8CB0Record.DBICValHistory(CurYear - 1) = _
                                                (V8CB0Record.DBICCalc(IndexLotValue) - LotVal2) * 0.75
                                        Case 4, 5, 6
                                            V8CB0Record.DBICValHistory(CurYear) = (V8CB0Record.DBICCalc(IndexLotValue) - LotVal2) * 0.33
                                            If CurYear >= 1 Then V8CB0Record.DBICValHistory(CurYear - 1) = _
                                                (V8CB0Record.DBICCalc(IndexLotValue) - LotVal2) * 0.67
                                        Case 7, 8, 9
                                            V8CB0Record.DBICValHistory(CurYear) = (V8CB0Record.DBICCalc(IndexLotValue) - LotVal2) * 0.5
                                            If CurYear >= 1 Then V8CB0Record.DBICValHistory(CurYear - 1) = _
                                                (V8CB0Record.DBICCalc(IndexLotValue) - LotVal2) * 0.5
                                        Case 10, 11, 12
                                            V8CB0Record.DBICValHistory(CurYear) = V8CB0Record.DBICCalc(IndexLotValue) - LotVal2
                                    End Select
                                Case 4, 5, 6
                                    Select Case CurMonth
                                        Case 1, 2, 3, 4, 5, 6
                                            V8CB0Record.DBICValHistory(CurYear) = (V8CB0Record.DBICCalc(IndexLotValue) - LotVal2) * 0.5
                                            If CurYear >= 1 Then V8CB0Record.DBICValHistory(CurYear - 1) = _
                                                (V8CB0Record.DBICCalc(IndexLotValue) - LotVal2) * 0.5
                                        Case 7, 8, 9
                                            V8CB0Record.DBICValHistory(CurYear) = (V8CB0Record.DBICCalc(IndexLotValue) - LotVal2) * 0.67
                                            If CurYear >= 1 Then V8CB0Record.DBICValHistory(CurYear - 1) = _
                                                (V8CB0Record.DBICCalc(IndexLotValue) - LotVal2) * 0.33
                                        Case 10, 11, 12
                                            V8CB0Record.DBICValHistory(CurYear) = V8CB0Record.DBICCalc(IndexLotValue) - LotVal2
                                    End Select
                                Case 7, 8, 9
                                    Select Case CurMonth
                                        Case 1, 2, 3, 4, 5, 6, 7, 8, 9
                                            V8CB0Record.DBICValHistory(CurYear) = (V8CB0Record.DBICCalc(IndexLotValue) - LotVal2) * 0.75
                                            If CurYear >= 1 Then V8CB0Record.DBICValHistory(CurYear - 1) = _
                                                (V8CB0Record.DBICCalc(IndexLotValue) - LotVal2) * 0.25
                                        Case 10, 11, 12
                                            V8CB0Record.DBICValHistory(CurYear) = V8CB0Record.DBICCalc(IndexLotValue) - LotVal2
                                    End Select
                                Case 10, 11, 12
                                    V8CB0Record.DBICValHistory(CurYear) = V8CB0Record.DBICCalc(IndexLotValue) - LotVal2
                            End Select

                        End If
                    End If
                    Try
                        ' The value change is the new lot value minus the old one; the cumulative
                        ' change is this year's history slot. A failure sets the value change to 0
                        ' but keeps any history already written. Both are written only when the
                        ' year offset is in range.
                        V8CB0Record.DBIC(IndexValueChange) = V8CB0Record.DBICCalc(IndexLotValue) - LotVal2
                        If IndexCumValueChange >= 0 Then V8CB0Record.DBIC(IndexCumValueChange) = _
                            V8CB0Record.DBICValHistory(CurYear)
                    Catch ex As Exception
                        V8CB0Record.DBIC(IndexValueChange) = 0
                    End Try
                End If

            End With
            ' Writes both record buffers back to position nRec.
            V8CollectDB.DBFilePut(nRec, V8CB0Record, V8CB1Record)

        Catch ex As Exception
            ' Any error in the steps above ends the call without saving the record, though
            ' gblTotalValue and the bullion totals may already have been increased.
            Exit Sub
        End Try

    End Sub

#End Region

End Class   ' ===== End of class CollectionProcessing
