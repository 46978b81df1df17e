' Fills a set of shared String lookup tables by index, and turns numeric grade codes into grade
' labels. LoadNames sizes five arrays with ReDim and fills them. gblCoinNumNames maps catalog
' numbers to coin series names, gblCoinWorldNames maps world coin numbers to category names, and
' gblCurrNumNames maps numbers to currency note types. Two parallel arrays map alternate series
' titles onto those series names. GradeString does not touch the tables; it reads
' CurrentCollectible, so the same grade code gives a currency-style label for paper money and a
' coin-style label for everything else.
Partial Public Class ValueDB
    Inherits Database.Database

    ''' <summary>
    ''' Each call rebuilds every table from scratch, because ReDim without Preserve allocates new
    ''' arrays and drops what an earlier call stored. Any index the body does not assign keeps the
    ''' String default Nothing. Examples are gblNameSynonyms(46) and gblCoinNumNames(92) and 97
    ''' through 151.
    ''' </summary>
    Private Sub LoadNames()

        ' The values are upper bounds, and each array starts at 0, so gblCoinNumNames takes
        ' indices 0 to 160. The highest index filled below is 159. The other bounds also leave
        ' room above the last entry: 103 of 110, 32 of 40 and 49 of 60.
        ReDim gblCoinNumNames(160)
        ReDim gblCoinWorldNames(110)
        ReDim gblCurrNumNames(40)
        ' gblNameSynonyms and gblNameSynNums are parallel: the same index pairs an alternate title
        ' with the series name it stands for. An entry added to one needs its partner at the same
        ' index in the other, and both bounds must stay equal.
        ReDim gblNameSynonyms(60)
        ReDim gblNameSynNums(60)

        ' Every assignment uses a constant index inside the bounds set above. An exception
        ' anywhere in the block is caught and discarded, and the arrays keep only what was
        ' assigned before the statement that threw.
        Try

            ' The right-hand value is a series name spelled as it is stored in gblCoinNumNames.
            ' For example, 'Gold Bullion' maps to 'Bullion-Gold', the same string as
            ' gblCoinNumNames(87).
            gblNameSynonyms(1) = "Gold Bullion"
            gblNameSynNums(1) = "Bullion-Gold"

            gblNameSynonyms(2) = "Silver Bullion"
            gblNameSynNums(2) = "Bullion-Silver"

            gblNameSynonyms(3) = "Platinum Bullion"
            gblNameSynNums(3) = "Bullion-Platinum"

            gblNameSynonyms(4) = "Gold Commemoratives 1903-1926"
            gblNameSynNums(4) = "Commemorative-Gold"

            gblNameSynonyms(5) = "Silver Commemoratives 1892-1954"
            gblNameSynNums(5) = "Commemorative"

            gblNameSynonyms(6) = "Modern Commemorative"
            gblNameSynNums(6) = "Commemorative-Modern"

            ' Several titles may share one target. Indices 7 and 8 both give 'Dime-Early'
            ' (gblCoinNumNames(14)), and 16 through 20 all give 'Gold Half Eagle'. The mapping
            ' therefore runs one way only, from title to series name.
            gblNameSynonyms(7) = "Dime-Draped Bust"
            gblNameSynNums(7) = "Dime-Early"

            gblNameSynonyms(8) = "Dime-Capped Bust"
            gblNameSynNums(8) = "Dime-Early"

            gblNameSynonyms(9) = "Gold $1-Coronet"
            gblNameSynNums(9) = "Gold Dollar"

            gblNameSynonyms(10) = "Gold $1-Indian Head"
            gblNameSynNums(10) = "Gold Dollar"

            gblNameSynonyms(11) = "Gold $20-Coronet"
            gblNameSynNums(11) = "Gold Double Eagle"

            gblNameSynonyms(12) = "Gold $20-Saint Gauden"
            gblNameSynNums(12) = "Gold Double Eagle"

            gblNameSynonyms(13) = "Gold $10 Eagle-Coronet"
            gblNameSynNums(13) = "Gold Eagle"

            gblNameSynonyms(14) = "Gold $10 Eagle-Indian Head"
            gblNameSynNums(14) = "Gold Eagle"

            gblNameSynonyms(15) = "Gold $4-Stella"
            gblNameSynNums(15) = "Gold Four Dollar"

            gblNameSynonyms(16) = "Gold $5-Capped Bust"
            gblNameSynNums(16) = "Gold Half Eagle"

            gblNameSynonyms(17) = "Gold $5-Draped Bust"
            gblNameSynNums(17) = "Gold Half Eagle"

            gblNameSynonyms(18) = "Gold $5-Capped Head"
            gblNameSynNums(18) = "Gold Half Eagle"

            gblNameSynonyms(19) = "Gold $5-Classic Head"
            gblNameSynNums(19) = "Gold Half Eagle"

            gblNameSynonyms(20) = "Gold $5-Coronet"
            gblNameSynNums(20) = "Gold Half Eagle"

            gblNameSynonyms(21) = "Gold $2.50-Coronet"
            gblNameSynNums(21) = "Gold Quarter Eagle"

            gblNameSynonyms(22) = "Gold $2.50-Indian Head"
            gblNameSynNums(22) = "Gold Quarter Eagle"

            gblNameSynonyms(23) = "Gold $2.50-Classic Head"
            gblNameSynNums(23) = "Gold Quarter Eagle"

            gblNameSynonyms(24) = "Gold $2.50-Capped Head"
            gblNameSynNums(24) = "Gold Quarter Eagle"

            gblNameSynonyms(25) = "Gold $2.50-Capped Bust"
            gblNameSynNums(25) = "Gold Quarter Eagle"

            gblNameSynonyms(26) = "Gold $3-Princess"
            gblNameSynNums(26) = "Gold Princess"

            gblNameSynonyms(27) = "Half Cent-Liberty Cap"
            gblNameSynNums(27) = "Half Cent"

            gblNameSynonyms(28) = "Half Cent-Draped Bust"
            gblNameSynNums(28) = "Half Cent"

            gblNameSynonyms(29) = "Half Cent-Classic Head"
            gblNameSynNums(29) = "Half Cent"

            gblNameSynonyms(30) = "Half Cent-Coronet"
            gblNameSynNums(30) = "Half Cent"

            gblNameSynonyms(31) = "Half Dime-Flowing Hair"
            gblNameSynNums(31) = "Half Dime"

            gblNameSynonyms(32) = "Half Dime-Capped Bust"
            gblNameSynNums(32) = "Half Dime"

            gblNameSynonyms(33) = "Half Dime-Draped Bust"
            gblNameSynNums(33) = "Half Dime"

            gblNameSynonyms(34) = "Half Dime-Seated Liberty"
            gblNameSynNums(34) = "Half Dime"

            gblNameSynonyms(35) = "Half Dollar-Flowing Hair"
            gblNameSynNums(35) = "Half Dollar-Early"

            gblNameSynonyms(36) = "Half Dollar-Draped Bust"
            gblNameSynNums(36) = "Half Dollar-Early"

            gblNameSynonyms(37) = "Half Dollar-Capped Bust"
            gblNameSynNums(37) = "Half Dollar-Early"

            gblNameSynonyms(38) = "Half Dollar-Reeded Edge"
            gblNameSynNums(38) = "Half Dollar-Early"

            gblNameSynonyms(39) = "Large Cent-Braided Hair"
            gblNameSynNums(39) = "Large Cent"

            gblNameSynonyms(40) = "Large Cent-Coronet"
            gblNameSynNums(40) = "Large Cent"

            gblNameSynonyms(41) = "Large Cent-Chain"
            gblNameSynNums(41) = "Large Cent"

            gblNameSynonyms(42) = "Large Cent-Wreath"
            gblNameSynNums(42) = "Large Cent"

            gblNameSynonyms(43) = "Large Cent-Liberty Cap"
            gblNameSynNums(43) = "Large Cent"

            gblNameSynonyms(44) = "Large Cent-Draped Bust"
            gblNameSynNums(44) = "Large Cent"

            gblNameSynonyms(45) = "Large Cent-Classic Head"
            gblNameSynNums(45) = "Large Cent"

            gblNameSynonyms(47) = "Nickel-Liberty Head"
            gblNameSynNums(47) = "Nickel-Liberty"

            ' Here the title and its target are the same string, and index 49 below maps the
            ' capped bust quarter onto that same series, gblCoinNumNames(15).
            gblNameSynonyms(48) = "Quarter-Draped Bust"
            gblNameSynNums(48) = "Quarter-Draped Bust"

            gblNameSynonyms(49) = "Quarter-Capped Bust"
            gblNameSynNums(49) = "Quarter-Draped Bust"

            ' The index is the catalog number and the value is the series name. 'reserved' is a
            ' real string that marks a number with no series, unlike unassigned slots, which hold
            ' Nothing.
            gblCoinNumNames(1) = "Half Cent"
            gblCoinNumNames(2) = "Large Cent"
            gblCoinNumNames(3) = "reserved"
            gblCoinNumNames(4) = "reserved"
            gblCoinNumNames(5) = "reserved"
            gblCoinNumNames(6) = "Half Dime"
            gblCoinNumNames(7) = "Half Dollar-Early"
            gblCoinNumNames(8) = "Dollar-Flowing Hair"
            ' 'Dollar-Draped Bust' is stored at both 9 and 18, and 'Quarter-Standing Liberty' at
            ' both 73 and 75. A name on its own therefore does not pick out a single catalog
            ' number.
            gblCoinNumNames(9) = "Dollar-Draped Bust"
            gblCoinNumNames(10) = "Gold Half Eagle"
            gblCoinNumNames(11) = "Gold Eagle"
            gblCoinNumNames(12) = "reserved"
            gblCoinNumNames(13) = "reserved"
            gblCoinNumNames(14) = "Dime-Early"
            gblCoinNumNames(15) = "Quarter-Draped Bust"
            gblCoinNumNames(16) = "reserved"
            gblCoinNumNames(17) = "Gold Quarter Eagle"
            gblCoinNumNames(18) = "Dollar-Draped Bust"
            gblCoinNumNames(19) = "reserved"
            gblCoinNumNames(20) = "reserved"
            gblCoinNumNames(21) = "reserved"
            gblCoinNumNames(22) = "reserved"
            gblCoinNumNames(23) = "reserved"
            gblCoinNumNames(24) = "reserved"
            gblCoinNumNames(25) = "reserved"
            gblCoinNumNames(26) = "reserved"
            gblCoinNumNames(27) = "reserved"
            gblCoinNumNames(28) = "reserved"
            gblCoinNumNames(29) = "reserved"
            gblCoinNumNames(30) = "reserved"
            gblCoinNumNames(31) = "reserved"
            gblCoinNumNames(32) = "reserved"
            gblCoinNumNames(33) = "reserved"
            gblCoinNumNames(34) = "reserved"
            gblCoinNumNames(35) = "reserved"
            gblCoinNumNames(36) = "reserved"
            gblCoinNumNames(37) = "Dollar-Gobrecht"
            gblCoinNumNames(38) = "reserved"
            gblCoinNumNames(39) = "Dime-Seated Liberty"
            gblCoinNumNames(40) = "Quarter-Seated Liberty"
            gblCoinNumNames(41) = "reserved"
            gblCoinNumNames(42) = "Half Dollar-Seated Liberty"
            gblCoinNumNames(43) = "reserved"
            gblCoinNumNames(44) = "reserved"
            gblCoinNumNames(45) = "Dollar-Seated Liberty"
            gblCoinNumNames(46) = "reserved"
            gblCoinNumNames(47) = "Gold Dollar"
            gblCoinNumNames(48) = "Three Cent Silver"
            gblCoinNumNames(49) = "Gold Double Eagle"
            gblCoinNumNames(50) = "reserved"
            gblCoinNumNames(51) = "Gold Three Dollar"
            gblCoinNumNames(52) = "Cent-Flying Eagle"
            gblCoinNumNames(53) = "reserved"
            gblCoinNumNames(54) = "Cent-Indian Head"
            gblCoinNumNames(55) = "Two Cent"
            gblCoinNumNames(56) = "Three Cent Nickel"
            gblCoinNumNames(57) = "Nickel-Shield"
            gblCoinNumNames(58) = "Dollar-Trade"
            gblCoinNumNames(59) = "Twenty Cent"
            gblCoinNumNames(60) = "Dollar-Morgan"
            gblCoinNumNames(61) = "Nickel-Liberty"
            gblCoinNumNames(62) = "Dime-Barber"
            gblCoinNumNames(63) = "Quarter-Barber"
            gblCoinNumNames(64) = "Half Dollar-Barber"
            gblCoinNumNames(65) = "Commemorative"
            gblCoinNumNames(66) = "reserved"
            gblCoinNumNames(67) = "reserved"
            gblCoinNumNames(68) = "reserved"
            gblCoinNumNames(69) = "reserved"
            gblCoinNumNames(70) = "Cent-Lincoln Wheat"
            gblCoinNumNames(71) = "Nickel-Buffalo"
            gblCoinNumNames(72) = "Dime-Mercury"
            gblCoinNumNames(73) = "Quarter-Standing Liberty"
            gblCoinNumNames(74) = "Half Dollar-Walking Liberty"
            gblCoinNumNames(75) = "Quarter-Standing Liberty"
            gblCoinNumNames(76) = "Dollar-Peace"
            gblCoinNumNames(77) = "Quarter-Washington"
            gblCoinNumNames(78) = "Nickel-Jefferson"
            gblCoinNumNames(79) = "Dime-Roosevelt"
            gblCoinNumNames(80) = "Half Dollar-Franklin"
            gblCoinNumNames(81) = "Cent-Lincoln Memorial"
            gblCoinNumNames(82) = "Half Dollar-Kennedy"
            gblCoinNumNames(83) = "Dollar-Eisenhower"
            gblCoinNumNames(84) = "Dollar-Susan B Anthony"
            gblCoinNumNames(85) = "Commemorative-Modern"
            gblCoinNumNames(86) = "Bullion-Silver"
            gblCoinNumNames(87) = "Bullion-Gold"
            gblCoinNumNames(88) = "Bullion-Platinum"
            gblCoinNumNames(89) = "Quarter-Statehood"
            gblCoinNumNames(90) = "Dollar-Sacagawea"
            gblCoinNumNames(91) = "Dollar-Presidents"
            ' Number 92 is skipped here, and 97 through 151 are never assigned, so those slots
            ' read as Nothing rather than 'reserved'.
            gblCoinNumNames(93) = "Gold-Spouse"
            gblCoinNumNames(94) = "Quarter-Territorial"
            gblCoinNumNames(95) = "Quarter-National Parks"
            gblCoinNumNames(96) = "MultiCoinSets"
            ' Numbers from 152 upward form a second block apart from the main run. It ends with
            ' set and roll types at 156 to 159, one below the array bound of 160.
            gblCoinNumNames(152) = "Commemorative-Gold"
            gblCoinNumNames(153) = "Gold Four Dollar"
            gblCoinNumNames(154) = "Hawaiian"
            gblCoinNumNames(155) = "Top 100 Morgan Variety"
            gblCoinNumNames(156) = "BU Roll"
            gblCoinNumNames(157) = "Mint Set"
            gblCoinNumNames(158) = "Proof Set"
            gblCoinNumNames(159) = "Prestige Set"

            ' Currency types are numbered 1 to 24 in alphabetical order, and 25 to 32 are
            ' 'reserved'. Index 0 and indices 33 to 40 stay Nothing.
            gblCurrNumNames(1) = "Compound Interest Note"
            gblCurrNumNames(2) = "Demand Note"
            gblCurrNumNames(3) = "Experimental & Research"
            gblCurrNumNames(4) = "Federal Reserve Bank Note"
            gblCurrNumNames(5) = "Federal Reserve Note"
            gblCurrNumNames(6) = "Fractional Currency"
            gblCurrNumNames(7) = "Gold Certificate"
            gblCurrNumNames(8) = "Interest Bearing Note"
            gblCurrNumNames(9) = "Legal Tender Note"
            gblCurrNumNames(10) = "National Bank - 2nd Charter"
            gblCurrNumNames(11) = "National Bank - 3rd Charter"
            gblCurrNumNames(12) = "National Bank Note"
            gblCurrNumNames(13) = "National Gold Certificate"
            gblCurrNumNames(14) = "Refunding Certificate"
            gblCurrNumNames(15) = "Silver Certificate"
            gblCurrNumNames(16) = "Small Federal Reserve Bank Note"
            gblCurrNumNames(17) = "Small Federal Reserve Note"
            gblCurrNumNames(18) = "Small Gold Certificate"
            gblCurrNumNames(19) = "Small Legal Tender Note"
            gblCurrNumNames(20) = "Small National Bank Note"
            gblCurrNumNames(21) = "Small Silver Certificate"
            gblCurrNumNames(22) = "Special Issues"
            gblCurrNumNames(23) = "Treasury Note"
            gblCurrNumNames(24) = "Wartime Emergency Note"
            gblCurrNumNames(25) = "reserved"
            gblCurrNumNames(26) = "reserved"
            gblCurrNumNames(27) = "reserved"
            gblCurrNumNames(28) = "reserved"
            gblCurrNumNames(29) = "reserved"
            gblCurrNumNames(30) = "reserved"
            gblCurrNumNames(31) = "reserved"
            gblCurrNumNames(32) = "reserved"

            ' World coin numbers map to a category, so runs of consecutive numbers share one
            ' value. For example, 1 to 6 give 'Cent', 7 to 12 give 'Five Cent', and 13 to 17 give
            ' 'Ten Cent'. This continues through the RCM- groups up to 102. Index 0 is never set.
            gblCoinWorldNames(1) = "Cent"
            gblCoinWorldNames(2) = "Cent"
            gblCoinWorldNames(3) = "Cent"
            gblCoinWorldNames(4) = "Cent"
            gblCoinWorldNames(5) = "Cent"
            gblCoinWorldNames(6) = "Cent"
            gblCoinWorldNames(7) = "Five Cent"
            gblCoinWorldNames(8) = "Five Cent"
            gblCoinWorldNames(9) = "Five Cent"
            gblCoinWorldNames(10) = "Five Cent"
            gblCoinWorldNames(11) = "Five Cent"
            gblCoinWorldNames(12) = "Five Cent"
            gblCoinWorldNames(13) = "Ten Cent"
            gblCoinWorldNames(14) = "Ten Cent"
            gblCoinWorldNames(15) = "Ten Cent"
            gblCoinWorldNames(16) = "Ten Cent"
            gblCoinWorldNames(17) = "Ten Cent"
            gblCoinWorldNames(18) = "Twenty Cent"
            gblCoinWorldNames(19) = "Twenty Five Cent"
            gblCoinWorldNames(20) = "Twenty Five Cent"
            gblCoinWorldNames(21) = "Twenty Five Cent"
            gblCoinWorldNames(22) = "Twenty Five Cent"
            gblCoinWorldNames(23) = "Twenty Five Cent"
            gblCoinWorldNames(24) = "Fifty Cent"
            gblCoinWorldNames(25) = "Fifty Cent"
            gblCoinWorldNames(26) = "Fifty Cent"
            gblCoinWorldNames(27) = "Fifty Cent"
            gblCoinWorldNames(28) = "Fifty Cent"
            gblCoinWorldNames(29) = "Fifty Cent"
            gblCoinWorldNames(30) = "One Dollar"
            gblCoinWorldNames(31) = "One Dollar"
            gblCoinWorldNames(32) = "One Dollar"
            gblCoinWorldNames(33) = "Two Dollar"
            gblCoinWorldNames(34) = "Gold Coins"
            gblCoinWorldNames(35) = "Gold Coins"
            gblCoinWorldNames(36) = "Gold Coins"
            ' Index 103 sits outside the contiguous run but belongs with 34 to 36 under 'Gold
            ' Coins'. It is the highest world index filled, below the bound of 110.
            gblCoinWorldNames(103) = "Gold Coins"
            gblCoinWorldNames(37) = "Provincial"
            gblCoinWorldNames(38) = "Provincial"
            gblCoinWorldNames(39) = "Provincial"
            gblCoinWorldNames(40) = "Provincial"
            gblCoinWorldNames(41) = "Provincial"
            gblCoinWorldNames(42) = "Provincial"
            gblCoinWorldNames(43) = "Provincial"
            gblCoinWorldNames(44) = "Provincial"
            gblCoinWorldNames(45) = "Provincial"
            gblCoinWorldNames(46) = "Provincial"
            gblCoinWorldNames(47) = "Provincial"
            gblCoinWorldNames(48) = "Provincial"
            gblCoinWorldNames(49) = "Provincial"
            gblCoinWorldNames(50) = "Provincial"
            gblCoinWorldNames(51) = "Provincial"
            gblCoinWorldNames(52) = "Provincial"
            gblCoinWorldNames(53) = "Provincial"
            gblCoinWorldNames(54) = "Provincial"
            gblCoinWorldNames(55) = "Provincial"
            gblCoinWorldNames(56) = "Provincial"
            gblCoinWorldNames(57) = "Provincial"
            gblCoinWorldNames(58) = "Provincial"
            gblCoinWorldNames(59) = "Provincial"
            gblCoinWorldNames(60) = "Provincial"
            gblCoinWorldNames(61) = "Provincial"
            gblCoinWorldNames(62) = "Provincial"
            gblCoinWorldNames(63) = "Provincial"
            gblCoinWorldNames(64) = "Provincial"
            gblCoinWorldNames(65) = "RCM-Sets"
            gblCoinWorldNames(66) = "RCM-Sets"
            gblCoinWorldNames(67) = "RCM-Sets"
            gblCoinWorldNames(68) = "RCM-Sets"
            gblCoinWorldNames(69) = "RCM-Sets"
            gblCoinWorldNames(70) = "RCM-Sets"
            gblCoinWorldNames(71) = "RCM-ProofLike Dollars"
            gblCoinWorldNames(72) = "RCM-ProofLike Dollars"
            gblCoinWorldNames(73) = "RCM-ProofLike Dollars"
            gblCoinWorldNames(74) = "RCM-Commemoratives"
            gblCoinWorldNames(75) = "RCM-Commemoratives"
            gblCoinWorldNames(76) = "RCM-Commemoratives"
            gblCoinWorldNames(77) = "RCM-Commemoratives"
            gblCoinWorldNames(78) = "RCM-Commemoratives"
            gblCoinWorldNames(79) = "RCM-Commemoratives"
            gblCoinWorldNames(80) = "RCM-Commemoratives"
            gblCoinWorldNames(81) = "RCM-Olympic"
            gblCoinWorldNames(82) = "RCM-Olympic"
            gblCoinWorldNames(83) = "RCM-Olympic"
            gblCoinWorldNames(84) = "RCM-Olympic"
            gblCoinWorldNames(85) = "RCM-Olympic"
            gblCoinWorldNames(86) = "RCM-Olympic"
            gblCoinWorldNames(87) = "RCM-Olympic"
            gblCoinWorldNames(88) = "RCM-Commemoratives"
            gblCoinWorldNames(89) = "RCM-Commemoratives"
            gblCoinWorldNames(90) = "RCM-Silver Bullion"
            gblCoinWorldNames(91) = "RCM-Silver Bullion"
            gblCoinWorldNames(92) = "RCM-Silver Bullion"
            gblCoinWorldNames(93) = "RCM-Gold Bullion"
            gblCoinWorldNames(94) = "RCM-Platinum Bullion"
            gblCoinWorldNames(95) = "RCM-Platinum Bullion"
            gblCoinWorldNames(96) = "RCM-Commemoratives"
            gblCoinWorldNames(97) = "RCM-Commemoratives"
            gblCoinWorldNames(98) = "RCM-Commemoratives"
            gblCoinWorldNames(99) = "RCM-Commemoratives"
            gblCoinWorldNames(100) = "RCM-Commemoratives"
            gblCoinWorldNames(101) = "RCM-Commemoratives"
            gblCoinWorldNames(102) = "RCM-Commemoratives"

            ' gblCoinNumNames is the only table whose zero slot is used: index 0 holds 'Colonial',
            ' while index 0 of the other four arrays stays Nothing.
            gblCoinNumNames(0) = "Colonial"

        Catch ex As Exception
        End Try

        Exit Sub
    End Sub

    ''' <summary>
    ''' Converts a numeric grade code into its display label. The hundreds digit picks the family
    ''' and the last two digits give the grade. Codes 1 to 70 are circulated and MS grades, and 1xx
    ''' are PF. 2xx are MS with gSpec or 'R', 3xx are PF with 'R', and 4xx are MS with 'RB'. 5xx are
    ''' PF with 'RB', gSpec or 'DC', 6xx are MS with 'FS', and 7xx are PF with 'C'.
    ''' </summary>
    Function GradeString(ByVal gradeNum As Int64, ByVal gSpec As String) As String
        GradeString = ""
        ' Expands a one-letter shorthand before it is appended: 'A' becomes 'RB' and 'C' becomes
        ' 'DC'; any other value is appended as given. gSpec is ByVal, so the caller's variable is
        ' unchanged. The suffix appears only for codes 263 to 267 and 564 to 566.
        Select Case gSpec
            Case "A"
                gSpec = "RB"
            Case "C"
                gSpec = "DC"
        End Select

        Try
            Select Case gradeNum
                Case 1
                    GradeString = "Poor-1"
                Case 3
                    GradeString = "AG-3"
                Case 4
                    ' For 'Paper Money' or 'Currency' the grade word is returned without its
                    ' number. Codes 4, 8, 12, 20, 40, 50, 58, 60, 63, 64, 65 and 67 switch this
                    ' way. Other codes, such as 6 or 61, give the coin form whatever the
                    ' collectible is. Example: 20 gives 'VF' for currency and 'VF-20' otherwise.
                    If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                        GradeString = "G"
                    Else
                        GradeString = "G-4"
                    End If
                Case 6
                    GradeString = "G-6"
                Case 8
                    If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                        GradeString = "VG"
                    Else
                        GradeString = "VG-8"
                    End If
                Case 10
                    GradeString = "VG-10"
                Case 12
                    If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                        GradeString = "F"
                    Else
                        GradeString = "F-12"
                    End If
                Case 15
                    GradeString = "F-15"
                Case 20
                    If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                        GradeString = "VF"
                    Else
                        GradeString = "VF-20"
                    End If
                Case 25
                    GradeString = "VF-25"
                Case 30
                    GradeString = "VF-30"
                Case 35
                    GradeString = "VF-35"
                Case 40
                    If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                        GradeString = "EF"
                    Else
                        GradeString = "EF-40"
                    End If
                Case 45
                    GradeString = "EF-45"
                Case 48
                    GradeString = "EF-48"
                Case 50
                    If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                        GradeString = "AU"
                    Else
                        GradeString = "AU-50"
                    End If
                Case 53
                    GradeString = "AU-53"
                Case 55
                    GradeString = "AU-55"
                Case 58
                    If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                        GradeString = "AU58"
                    Else
                        GradeString = "AU-58"
                    End If
                Case 60
                    ' From 60 upward the currency labels use an uncirculated scale: 60 'CU', 63
                    ' 'Ch CU', 64 'V Ch CU', 65 'Gem CU' and 67 'Sup CU'. Coins get 'MS-60'
                    ' through 'MS-67' instead.
                    If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                        GradeString = "CU"
                    Else
                        GradeString = "MS-60"
                    End If

                Case 61
                    GradeString = "MS-61"
                ' The 4xx codes carry a fixed 'RB' suffix and ignore gSpec, so 461 gives 'MS-61RB'
                ' whatever designation is passed. By contrast, 264 reaches 'MS-64RB' only when
                ' gSpec is 'A'.
                Case 461
                    GradeString = "MS-61RB"

                Case 62
                    GradeString = "MS-62"
                Case 462
                    GradeString = "MS-62RB"


                Case 63
                    If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                        GradeString = "Ch CU"
                    Else
                        GradeString = "MS-63"
                    End If


                ' Worked example: GradeString(263, "C") expands gSpec to 'DC' and returns
                ' 'MS-63DC'. With "A" it returns 'MS-63RB'.
                Case 263
                    GradeString = "MS-63" & gSpec
                Case 463
                    GradeString = "MS-63RB"

                Case 64
                    If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                        GradeString = "V Ch CU"
                    Else
                        GradeString = "MS-64"
                    End If

                Case 264
                    GradeString = "MS-64" & gSpec
                Case 464
                    GradeString = "MS-64RB"
                Case 465
                    GradeString = "MS-65RB"

                Case 65
                    If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                        GradeString = "Gem CU"
                    Else
                        GradeString = "MS-65"
                    End If
                Case 265
                    GradeString = "MS-65" & gSpec

                Case 66
                    GradeString = "MS-66"
                Case 266
                    GradeString = "MS-66" & gSpec

                Case 67
                    If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                        GradeString = "Sup CU"
                    Else
                        GradeString = "MS-67"
                    End If
                Case 68
                    GradeString = "MS-68"

                Case 69
                    GradeString = "MS-69"
                Case 70
                    GradeString = "MS-70"
                Case 267
                    GradeString = "MS-67" & gSpec
                Case 268
                    ' From 268 the suffix is a fixed 'R' instead of gSpec, so codes 268 to 270
                    ' return the same label for any designation passed in.
                    GradeString = "MS-68R"
                Case 269
                    GradeString = "MS-69R"
                Case 270
                    GradeString = "MS-70R"


                ' Proof codes add 100 to the grade, so 160 to 170 give 'PF-60' to 'PF-70'. None of
                ' them has a currency variant.
                Case 160
                    GradeString = "PF-60"
                Case 161
                    GradeString = "PF-61"


                Case 162
                    GradeString = "PF-62"
                ' The 5xx range mixes suffix rules. Codes 562 and 563 use a fixed 'RB', 564 to 566
                ' append the expanded gSpec, and 567 to 570 use a fixed 'DC'. For example, 565
                ' with "C" first becomes 'DC' and returns 'PF-65DC'.
                Case 562
                    GradeString = "PF-62RB"

                Case 565
                    GradeString = "PF-65" & gSpec
                Case 566
                    GradeString = "PF-66" & gSpec

                Case 163
                    GradeString = "PF-63"
                Case 563
                    GradeString = "PF-63RB"

                ' The 3xx codes are the proof counterpart of 268 to 270: 363 to 369 return 'PF-',
                ' then the grade, then a fixed 'R'.
                Case 363
                    GradeString = "PF-63R"

                Case 164
                    GradeString = "PF-64"

                Case 564
                    GradeString = "PF-64" & gSpec

                Case 565
                    GradeString = "PF-65DC" & gSpec


                Case 364
                    GradeString = "PF-64R"

                Case 165
                    GradeString = "PF-65"

                Case 365
                    GradeString = "PF-65R"
                Case 366
                    GradeString = "PF-66R"
                Case 367
                    GradeString = "PF-67R"
                Case 368
                    GradeString = "PF-68R"
                Case 369
                    GradeString = "PF-69R"


                Case 566
                    GradeString = "PF-66DC"

                Case 567
                    GradeString = "PF-67DC"

                Case 568
                    GradeString = "PF-68DC"

                Case 569
                    GradeString = "PF-69DC"

                Case 570
                    GradeString = "PF-70DC"


                Case 166
                    GradeString = "PF-66"

                Case 167
                    GradeString = "PF-67"
                Case 168
                    GradeString = "PF-68"
                Case 169
                    GradeString = "PF-69"
                Case 170
                    GradeString = "PF-70"
                ' The 7xx codes add a plain 'C' to a proof grade, separate from the 'DC' of 567 to
                ' 570. For example, 766 gives 'PF-66C' and 770 gives 'PF-70C'.
                Case 766
                    GradeString = "PF-66C"
                Case 767
                    GradeString = "PF-67C"
                Case 768
                    GradeString = "PF-68C"
                Case 769
                    GradeString = "PF-69C"
                Case 770
                    GradeString = "PF-70C"
                ' The 6xx codes are MS grades with an 'FS' suffix, and only 665 to 667 are
                ' defined.
                Case 665
                    GradeString = "MS-65FS"


                Case 666
                    GradeString = "MS-66FS"

                Case 667
                    GradeString = "MS-67FS"

                ' Every code not listed falls here and yields 'SPEC'. That includes 0, 2, negative
                ' values and unused codes such as 171 or 460. Each Case therefore assigns a
                ' non-empty label.
                Case Else
                    GradeString = "SPEC"
            End Select
        Catch ex As Exception
        End Try

returntop:
        ' Returns the value assigned to the function name. The empty default from the start stays
        ' only if the Select is left through an exception.
        Return (GradeString)

    End Function

End Class
