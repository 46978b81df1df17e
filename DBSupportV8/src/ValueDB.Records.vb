' Holds fixed-layout value records and the pricing helpers of the partial ValueDB class. Coin
' numbers are packed integers: the coin group sits above bit 22 and a type field in bits 10 to 21.
' GetBullionFaceValue maps the group to a face value and metal content. For unlisted groups it
' falls back to CalcBullionValue, which parses free-text weight and fineness. Both write shared
' members (MyFaceValue, BullionValue, MyBullionWeight, MyBullionMetal, ValueSource*), and the
' MyAltVal flags pick the returned figure. Decode and CDNCompGrade stand alone, and every method
' swallows exceptions, leaving whatever values were set before the failure.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports Database
Partial Public Class ValueDB
    Inherits Database.Database
    ''' <summary>
    ''' A per-coin value record of fixed size. VBFixedArray takes upper bounds, so (4) gives five
    ''' entries and (4, 32) gives a 5 by 33 grid. The array fields stay Nothing until they are
    ''' ReDim'd to those bounds.
    ''' </summary>
    Public Structure ValueDBRecord
        Dim ValueID As Integer
        Dim ValueIDExt As Integer
        Dim ValueYear As Integer
        Dim ValueLatestQuarter As Integer
        <VBFixedArray(4)> Dim ValuesAuthorized() As Boolean
        <VBFixedArray(4, 32)> Dim ValueGrades(,) As Integer
        <VBFixedArray(4, 32)> Dim ValueVals(,) As Decimal
        ''' <summary>
        ''' A grade cell's spec is a single character, one for each of the 5 by 33 value cells.
        ''' </summary>
        <VBFixedArray(4, 32)> <VBFixedString(1)> Dim ValueSpec(,) As String
        ''' <summary>
        ''' The 32 characters are fixed both for VB file I/O and for interop marshaling, so longer
        ''' text is cut and shorter text is padded.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> <VBFixedString(32)> Dim ValueExtra As String
    End Structure
    ''' <summary>
    ''' This layout keys on a 16-character string ID rather than the integer pair. It carries 5 by
    ''' 17 grids with two parallel value arrays, ValueVals and ValueValsA.
    ''' </summary>
    Public Structure V5CurrencyValueRecord
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> <VBFixedString(16)> Dim ValueID As String
        Dim ValueYear As Integer
        Dim ValueLatestQuarter As Integer
        <VBFixedArray(4)> Dim ValuesAuthorized() As Boolean
        <VBFixedArray(4, 16)> Dim ValueGrades(,) As Integer
        <VBFixedArray(4, 16)> Dim ValueVals(,) As Decimal
        <VBFixedArray(4, 16)> Dim ValueValsA(,) As Decimal
    End Structure
    ''' <summary>
    ''' Links one value ID pair to up to 32 child entries, indexes 0 through 31.
    ''' </summary>
    Public Structure ValueSetsRecord
        Dim ValueID As Integer
        Dim ValueIDExt As Integer
        <VBFixedArray(31)> Dim ChildVals() As Integer
    End Structure
    ''' <summary>
    ''' Only sets MyFaceValue from the coin group, without touching any bullion fields. A group not
    ''' listed in the cases leaves retval at its Decimal default, so MyFaceValue becomes 0.
    ''' </summary>
    Public Sub LoadFaceValue(ByVal gbCoinNum As Long)
        Dim retval As Decimal
        Dim CoinGroup As Long
        Try
            ' Strips the low 22 bits to leave the group. For example, 333361157 = 79 * 4194304 +
            ' 1964 * 1024 + 5, which gives group 79.
            CoinGroup = (gbCoinNum - (gbCoinNum Mod &H400000)) / &H400000
            Select Case CoinGroup
                Case 14, 39, 62, 72, 79
                    retval = 0.1
                Case 15, 40, 63, 73, 75, 77, 89
                    retval = 0.25
                Case 7, 42, 64, 74, 80, 82
                    retval = 0.5
                Case 8, 9, 18, 37, 45, 58, 60, 76, 83, 84, 90, 91
                    retval = 1
                Case 2, 52, 54, 70, 81
                    retval = 0.01
                Case 1
                    retval = 0.005
                Case 57, 61, 71, 78
                    retval = 0.05
                Case 6
                    retval = 0.05
                Case 56
                    retval = 0.03
                Case 48
                    retval = 0.03
                Case 47
                    retval = 1
                Case 49
                    retval = 20
                Case 51
                    retval = 3
                Case 55
                    retval = 0.02
                Case 59
                    retval = 0.2
                Case 10
                    retval = 5
                Case 11
                    retval = 10
                Case 17
                    retval = 2.5
            End Select
            MyFaceValue = retval
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns 0 unless MyAltValFace or MyAltValBullion is set. Either way it always updates
    ''' MyFaceValue, BullionValue, MyBullionWeight and MyBullionMetal for callers to read.
    ''' </summary>
    Public Function GetBullionFaceValue(ByVal gbCoinNum As Long,
       ByVal sWeight As String,
       ByVal sFine As String,
       ByVal contentOnly As Boolean) As Decimal
        Dim retval As Decimal
        Dim bullionval As Double
        Dim FaceVal As Decimal
        ' Fine-metal weights looked up by slot. Index 0 is never read, and the weight is
        ' multiplied by the matching spot price.
        Dim BullionWTS(16) As Double
        Dim CoinGroup As Long
        Dim CoinType As Long
        Dim i As Integer
        Try
            bullionval = 0
            retval = 0
            BullionWTS(1) = 0.072
            BullionWTS(2) = 0.181
            BullionWTS(3) = 0.361
            BullionWTS(4) = 0.773
            BullionWTS(5) = 0.0483
            BullionWTS(6) = 0.1209
            BullionWTS(7) = 0.145
            BullionWTS(8) = 0.2419
            BullionWTS(9) = 0.4837
            BullionWTS(10) = 0.9675
            BullionWTS(11) = 0.056
            BullionWTS(12) = 0.148
            BullionWTS(13) = 0.316
            BullionWTS(14) = 0.999
            BullionWTS(15) = 0.9999
            CoinGroup = (gbCoinNum - (gbCoinNum Mod &H400000)) / &H400000
            ' Removes the low 10 bits and the group bits, then divides by 1024. With 333361157
            ' this leaves CoinType 1964, which the dime, quarter and group 82 branches compare
            ' against.
            CoinType = ((gbCoinNum - (gbCoinNum Mod 1024)) - CoinGroup * &H400000) ' This gets rid of the upper two digits
            CoinType = CoinType / 1024
            ' Clears the outputs first, so groups without metal content report an empty metal and
            ' zero weight.
            MyBullionMetal = ""
            MyBullionWeight = 0
            bullionval = 0
            Select Case CoinGroup
                Case 14, 39, 62, 72, 79
                    FaceVal = 0.1
                    ' Groups 14, 39, 62 and 72 always get silver. Group 79 gets silver only when
                    ' CoinType is 1964 or lower.
                    If CoinGroup <> 79 Then
                        bullionval = (BullionWTS(1) * MySpotSilver)
                        MyBullionWeight = BullionWTS(1)
                        MyBullionMetal = "Silver"
                    ElseIf CoinType <= 1964 And CoinGroup = 79 Then
                        bullionval = (BullionWTS(1) * MySpotSilver)
                        MyBullionWeight = BullionWTS(1)
                        MyBullionMetal = "Silver"
                    Else
                        bullionval = 0
                    End If

                Case 15, 40, 63, 73, 75, 77, 89
                    FaceVal = 0.25
                    ' Groups 15, 40, 63, 73 and 75 fall below 77 and get silver. Group 77 gets
                    ' silver only when CoinType is 1964 or lower, and group 89 gets none.
                    If CoinGroup < 77 Then
                        bullionval = (BullionWTS(2) * MySpotSilver)
                        MyBullionWeight = BullionWTS(2)
                        MyBullionMetal = "Silver"
                    ElseIf CoinType <= 1964 And CoinGroup = 77 Then
                        bullionval = (BullionWTS(2) * MySpotSilver)
                        MyBullionWeight = BullionWTS(2)
                        MyBullionMetal = "Silver"
                    Else
                        bullionval = 0
                    End If

                Case 7, 42, 64, 74, 80
                    FaceVal = 0.5
                    bullionval = (BullionWTS(3) * MySpotSilver)
                    MyBullionWeight = BullionWTS(3)
                    MyBullionMetal = "Silver"

                Case 8, 9, 18, 37, 45, 58, 60, 76, 84, 90, 91
                    FaceVal = 1
                    ' Within this case, groups 84, 90 and 91 get a face value of 1 but no bullion.
                    If Not CoinGroup = 83 And Not CoinGroup = 84 And Not _
                    CoinGroup = 90 And Not CoinGroup = 91 Then
                        bullionval = (BullionWTS(4) * MySpotSilver)
                        MyBullionWeight = BullionWTS(4)
                        MyBullionMetal = "Silver"
                    Else
                        bullionval = 0
                    End If

                Case 2, 52, 54, 70, 81
                    FaceVal = 0.01
                    bullionval = 0
                Case 1
                    FaceVal = 0.005
                    bullionval = 0
                Case 57, 61, 71
                    FaceVal = 0.05
                    bullionval = 0
                Case 6
                    FaceVal = 0.05
                    ' The scaled quarter weight comes to 0.181 * 0.45926, about 0.0831, and is
                    ' stored as both the weight and the multiplier.
                    bullionval = ((BullionWTS(2) * 0.4592592592592592) * MySpotSilver)
                    MyBullionWeight = (BullionWTS(2) * 0.4592592592592592)
                    MyBullionMetal = "Silver"
                Case 56
                    FaceVal = 0.03
                    bullionval = 0
                Case 48
                    FaceVal = 0.03
                    ' Here 0.181 * 0.27778 is about 0.0503.
                    bullionval = ((BullionWTS(2) * 0.27777777777777773) * MySpotSilver)
                    MyBullionWeight = BullionWTS(2) * 0.27777777777777773
                    MyBullionMetal = "Silver"
                Case 47
                    FaceVal = 1
                    bullionval = (BullionWTS(5) * MySpotGold)
                    MyBullionWeight = BullionWTS(5)
                    MyBullionMetal = "Gold"
                Case 49
                    FaceVal = 20
                    bullionval = (BullionWTS(10) * MySpotGold)
                    MyBullionWeight = BullionWTS(10)
                    MyBullionMetal = "Gold"
                Case 51
                    FaceVal = 3
                    bullionval = (BullionWTS(7) * MySpotGold)
                    MyBullionWeight = BullionWTS(7)
                    MyBullionMetal = "Gold"
                Case 55
                    FaceVal = 0.02
                    bullionval = 0
                Case 59
                    FaceVal = 0.2
                    ' Here 0.181 * 0.74184 is about 0.1343.
                    bullionval = (BullionWTS(2) * 0.7418397626112759) * MySpotSilver
                    MyBullionWeight = BullionWTS(2) * 0.7418397626112759
                    MyBullionMetal = "Silver"
                Case 10
                    FaceVal = 5
                    bullionval = (BullionWTS(8) * MySpotGold)
                    MyBullionWeight = BullionWTS(8)
                    MyBullionMetal = "Gold"
                Case 11
                    FaceVal = 10
                    bullionval = (BullionWTS(9) * MySpotGold)
                    MyBullionWeight = BullionWTS(9)
                    MyBullionMetal = "Gold"
                Case 17
                    FaceVal = 2.5
                    bullionval = (BullionWTS(6) * MySpotGold)
                    MyBullionWeight = BullionWTS(6)
                    MyBullionMetal = "Gold"
                ' Reached by groups 78, 82 and 83 and by any group not listed. Face value defaults
                ' to 0.5 and is then overridden for 83 and 78.
                Case Else
                    If CoinGroup = 82 And CoinType <= 1964 Then
                        bullionval = (BullionWTS(3) * MySpotSilver)
                        MyBullionWeight = BullionWTS(3)
                        MyBullionMetal = "Silver"
                        FaceVal = 0.5
                    Else
                        bullionval = 0
                        FaceVal = 0.5
                    End If
                    If CoinGroup = 83 Then FaceVal = 1
                    If CoinGroup = 78 Then FaceVal = 0.05
                    ' Falls back to text parsing only when no fixed content was found and a
                    ' fineness of at least four characters and a nonblank weight are given.
                    ' CalcBullionValue leaves its result in BullionValue, which is copied back
                    ' here.
                    If Len(sFine) >= 4 And Trim(sWeight) <> "" And bullionval = 0 Then
                        Select Case UCase(Mid(sFine, 1, 4))
                            Case "GOLD"
                                CalcBullionValue("Gold", sWeight, sFine)
                                bullionval = BullionValue ' set by calcbullion val function
                                MyBullionMetal = "Gold"
                            Case "SILV"
                                CalcBullionValue("Silver", sWeight, sFine)
                                bullionval = BullionValue
                                MyBullionMetal = "Silver"
                            Case "PLAT"
                                CalcBullionValue("Platinum", sWeight, sFine)
                                bullionval = BullionValue
                                MyBullionMetal = "Platinum"
                            Case "PALL"
                                CalcBullionValue("Palladium", sWeight, sFine)
                                bullionval = BullionValue
                                MyBullionMetal = "Palladium"
                            ' When the fineness does not start with a metal name, each
                            ' four-character window is scanned and the first metal found wins. For
                            ' example, ".900 silver" matches at position 6.
                            Case Else
                                For i = 1 To Len(Trim(sFine)) - 3
                                    Select Case UCase(Mid(sFine, i, 4))
                                        Case "GOLD"
                                            CalcBullionValue("Gold", sWeight, sFine)
                                            bullionval = BullionValue ' set by calcbullion val function
                                            MyBullionMetal = "Gold"
                                            Exit For
                                        Case "SILV"
                                            CalcBullionValue("Silver", sWeight, sFine)
                                            bullionval = BullionValue
                                            MyBullionMetal = "Silver"
                                            Exit For
                                        Case "PLAT"
                                            CalcBullionValue("Platinum", sWeight, sFine)
                                            bullionval = BullionValue
                                            MyBullionMetal = "Platinum"
                                            Exit For
                                        Case "PALL"
                                            CalcBullionValue("Palladium", sWeight, sFine)
                                            bullionval = BullionValue
                                            MyBullionMetal = "Palladium"
                                            Exit For
                                    End Select
                                Next i
                        End Select
                    End If
            End Select
            ' BullionValue is rewritten here, so the fixed-table value replaces anything left over
            ' from an earlier call.
            ValueSourceInfo = ""
            BullionValue = bullionval
            MyFaceValue = FaceVal
            If MyAltValFace = True Then
                retval = FaceVal
                ValueSourceFound = "Face Value"
                ValueSourceInfo = "Note: value shown is face value"
            End If
            ' Checked after the face-value flag, so when both flags are set bullion wins whenever
            ' it exceeds face. For example, group 49 at a gold spot of 2000 gives 0.9675 * 2000 =
            ' 1935, which beats 20.
            If bullionval > FaceVal And MyAltValBullion = True Then
                retval = bullionval
                ValueSourceFound = "Bullion"
                ValueSourceInfo = "Note: value shown is bullion value"
            End If

        Catch ex As Exception
        End Try
        Return retval
    End Function

    ''' <summary>
    ''' Returns 0 when the input contains a "#" anywhere, and -1 otherwise. Only a successful decode
    ''' sets FriedN1 and FriedN2.
    ''' </summary>
    Public Function Decode(ByVal InS As String) As Integer ' 0 if we are decoding
        Dim retv As Integer
        Dim i As Integer
        Dim j As Integer
        ' Static, but both slots are cleared at the start of each call, so nothing carries over
        ' between calls.
        Static num(2) As String
        Try
            retv = -1 'usually if error
            num(1) = ""
            num(2) = ""
            j = 1
            For i = 1 To Len(InS)
                ' Each digit passes through a fixed one-to-one substitution before being appended.
                ' Digits after "^" go to the second number, and all other characters are ignored.
                Select Case Mid(InS, i, 1)
                    Case "#"
                        retv = 0
                    Case "^"
                        j = 2
                    Case "0"
                        num(j) = num(j) & "7"
                    Case "1"
                        num(j) = num(j) & "2"
                    Case "2"
                        num(j) = num(j) & "6"
                    Case "3"
                        num(j) = num(j) & "9"
                    Case "4"
                        num(j) = num(j) & "0"
                    Case "5"
                        num(j) = num(j) & "8"
                    Case "6"
                        num(j) = num(j) & "1"
                    Case "7"
                        num(j) = num(j) & "5"
                    Case "8"
                        num(j) = num(j) & "4"
                    Case "9"
                        num(j) = num(j) & "3"
                End Select
            Next i
            If retv = 0 Then
                FriedN1 = Val(Format(num(1), "General Number"))
                FriedN2 = Val(Format(num(2), "General Number"))
                ' Forces FriedN2 to be no smaller than FriedN1. An absent or smaller second number
                ' becomes equal to the first, and an empty string parses as 0 and takes this path.
                If FriedN2 < FriedN1 Then FriedN2 = 0
                If FriedN2 = 0 Then FriedN2 = FriedN1
            Else
                MyFriedN1 = 0
                MyFriedN2 = 0
            End If
            Return retv
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Parses a free-text weight and fineness into ounces of pure metal. It sets BullionValue,
    ''' MyBullionWeight and MyBullionMetal, and any character it does not recognize in the weight
    ''' yields 0.
    ''' </summary>
    Public Sub CalcBullionValue(ByVal MetalStr As String,
                                ByVal WeightStr As String,
                                ByVal FineStr As String)
        Dim i As Long
        Dim NotOz As Boolean
        Dim FineStr1 As String
        Dim WeightStr1 As String
        Dim WeightDU As Double
        Dim WeightUOM As String
        Dim WeightNU As Double

        Try
            WeightUOM = "O" 'assume troy oz
            WeightNU = 0
            BullionValue = 0
            NotOz = True
            FineStr1 = ""
            WeightStr1 = ""
            ' Keeps only digits and periods, so ".9167 fine gold" reduces to ".9167" and Val gives
            ' 0.9167.
            For i = 1 To Len(FineStr)  'fetch all numbers and period (decimal point) from FINE
                If (Mid(FineStr, i, 1) >= "0" _
                  And Mid(FineStr, i, 1) <= "9") _
                  Or Mid(FineStr, i, 1) = "." Then FineStr1 = FineStr1 & Mid(FineStr, i, 1)
            Next i
            ' Walks the weight text, collecting a number and stopping at the first unit letter.
            ' Spaces are skipped, and any other character aborts with BullionValue 0.
            For i = 1 To Len(WeightStr)  'fetch (explicit) units of measure from weight note first numberstring
                If (Mid(WeightStr, i, 1) >= "0" _
                  And Mid(WeightStr, i, 1) <= "9") _
                  Or Mid(WeightStr, i, 1) = "." Then
                    WeightStr1 = WeightStr1 & Mid(WeightStr, i, 1)
                ElseIf Mid(WeightStr, i, 1) = "/" Then 'this implies oz unless contradicted
                    WeightNU = Val(WeightStr1)
                    WeightStr1 = ""
                    NotOz = False
                    WeightUOM = "O" ' assume not contradicted, by g or G
                Else
                    ' An "o" ends the scan. If no numerator came first, the collected digits
                    ' become the weight, so "2 oz" gives 2.
                    If Mid(WeightStr, i, 1) = "o" Or Mid(WeightStr, i, 1) = "O" Then
                        WeightUOM = "O"
                        If WeightNU = 0 Then ' deal with both number-unit orders
                            WeightNU = Val(WeightStr1)
                            Exit For 'only one number string and UOM
                        End If
                        Exit For 'both numbers and uom found
                    End If
                    If Mid(WeightStr, i, 1) = "g" Or Mid(WeightStr, i, 1) = "G" Then
                        WeightUOM = "G"
                        If WeightNU = 0 Then ' deal with both number-unit orders
                            WeightNU = Val(WeightStr1)
                            Exit For
                        End If
                        Exit For 'both numbers and uom found
                    End If
                    ' A space is skipped, and any other character ends the method with a zero
                    ' value.
                    If Mid(WeightStr, i, 1) = " " Then
                    ElseIf Mid(WeightStr, i, 1) <> " " Then
                        BullionValue = 0
                        Return
                    End If
                End If
            Next i
            ' Divides by the denominator only for the ounce unit after a slash, guarding against a
            ' zero divisor. "1/10 oz" ends at 0.1, while every other form takes the last digit run
            ' as the weight.
            If WeightUOM = "O" And Len(WeightStr1) > 0 And Not NotOz Then
                WeightDU = Val(WeightStr1)
                If WeightDU > 0.0 Then
                    WeightNU /= WeightDU
                End If
            Else
                WeightNU = Val(WeightStr1)
            End If
            ' Grams are turned into troy ounces. For example, "31.1 g" becomes 31.1 / 31.103476,
            ' about 0.9999.
            If WeightUOM = "G" Then WeightNU /= 31.103476 'its grams, convert to oz troy for fine multiplication
            ' The pure-metal weight is the gross weight times fineness, so 0.1 oz at 0.9167 gives
            ' 0.09167.
            MyBullionWeight = WeightNU * Val(FineStr1)
            ' MetalStr must match these exact capitalized names. Anything else clears the metal
            ' and returns 0.
            Select Case MetalStr
                Case "Gold"
                    BullionValue = SpotGold * Val(FineStr1) * WeightNU
                    MyBullionMetal = "Gold"
                Case "Silver"
                    MyBullionMetal = "Silver"
                    BullionValue = SpotSilver * Val(FineStr1) * WeightNU
                Case "Platinum"
                    MyBullionMetal = "Platinum"
                    BullionValue = SpotPlatinum * Val(FineStr1) * WeightNU
                Case "Palladium"
                    MyBullionMetal = "Palladium"
                    BullionValue = SpotPalladium * Val(FineStr1) * WeightNU
                Case Else
                    MyBullionMetal = ""
                    BullionValue = 0
            End Select
        Catch ex As Exception
            ' A parse or arithmetic failure reports zero bullion, while other fields keep whatever
            ' was already assigned.
            BullionValue = 0
        End Try

    End Sub
    ''' <summary>
    ''' Maps a grade to its base grade by stripping spaces and uppercasing, so "au 58" becomes
    ''' "AU58" and then "AU-50". Unmatched grades return the original trimmed text, with any inner
    ''' spaces kept.
    ''' </summary>
    Public Function CDNCompGrade(ByVal gSpec As String) As String
        ' Trimmed before the spaces are removed, so this is the fallback return value for grades
        ' not listed below.
        Dim compgrade1 As String = Trim(gSpec)
        Dim g3 As Long
        Dim compgrade2 As String
        Try
            compgrade2 = ""
            For g3 = 1 To Len(gSpec)
                If Mid(gSpec, g3, 1) <> " " Then compgrade2 =
                    compgrade2 & Mid(gSpec, g3, 1)
            Next g3
            ' The four NextLowerGrade fields are always reset to empty, even though no branch here
            ' fills them.
            NextLowerGrade1 = ""
            NextLowerGrade2 = ""
            NextLowerGrade3 = ""
            NextLowerGrade4 = ""
            gSpec = compgrade2 'grade without spaces (for sure)
            Select Case UCase(Trim(gSpec))
                Case "G-6", "G6"
                    compgrade1 = "G-4"
                Case "VG10", "VG-10"
                    compgrade1 = "VG-8"
                Case "F-15", "F15"
                    compgrade1 = "F-12"
                Case "VF25", "VF-25", "VF30", "VF-30", "VF-35", "VF35"
                    compgrade1 = "VF-20"
                Case "EF-45", "EF45", "EF-48", "EF48"
                    compgrade1 = "EF-40"
                Case "AU-53", "AU53", "AU-55", "AU55", "AU-58", "AU58"
                    compgrade1 = "AU-50"
                Case "MS-61", "MS61", "MS-62", "MS62", "MS62B"
                    compgrade1 = "MS-60"
            End Select ' end of case of grades
        Catch ex As Exception
        End Try
        Return compgrade1
    End Function

End Class
