' Handles several commands on the collection grid: picking a grading reference picture for the
' current item, colouring grid rows by value change, and showing the report composer options.
' GetGradeAbbr and GetGradeAbbrII map the loaded record's coin type, plus the numeric nType, to a
' picture-file code. The attach handler uses them to build picture paths and saves those paths
' back into the record. HighlightItems re-reads each row's record through the shared V8CollectDB
' and V8CB0Record, so it overwrites whatever record was loaded before. The composer handlers only
' toggle the visibility and enabled state of report option controls.
Option Strict Off
Option Explicit On

Imports ErrorMsg
Imports DBSupportV8
Imports DisplayWin
Imports Database
Imports System.Drawing.Printing
Imports Infragistics.Win.UltraWinGrid.DocumentExport

Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin

    ''' <summary>
    ''' Returns the picture code for the record already loaded into V8CB0Record; callers must load
    ''' it first, since both the year field and the type name come from it. An nType from 1 to 84
    ''' picks a code from the low slots, but a matching type name in slots 91 to 131 overrides it.
    ''' If neither applies, the empty string is returned.
    ''' </summary>
    Public Function GetGradeAbbr() As String

        ' Parallel tables indexed 0 to 132: NameArray holds full type names in 91 to 131, and
        ' AbbrArray holds the code at the same index. Slots never assigned stay Nothing, which VB
        ' treats as empty when concatenated.
        Dim AbbrArray(132) As String
        Dim NameArray(132) As String
        Dim TempString As String = ""

        Try
            ' Starter is the record's numeric year and chooses between alternative codes for some
            ' types. If the text Val receives has no leading digits, Starter is 0, which takes
            ' every "earlier year" branch and fails the 1793 test.
            Dim Starter As Integer = Val(Format(V8CB0Record.DBIS8(1), "General Number"))


            'SHORT FORM NAME, FULL NAME, ABBREVIATION
            'HALF CENTS
            NameArray(91) = "Half Cent-Liberty Cap"
            NameArray(92) = "Half Cent-Draped Bust"
            NameArray(93) = "Half Cent-Classic Head"
            NameArray(94) = "Half Cent-Coronet"
            ' Only the exact value 1793 gets the first code here, so 1794 and 1795 both get the
            ' second. The other year splits below use "<", so the boundary year itself falls into
            ' the later branch.
            If Starter = 1793 Then
                AbbrArray(91) = "hc193"
            Else
                AbbrArray(91) = "hc197"
            End If
            AbbrArray(92) = "hc108"
            AbbrArray(93) = "hc136"
            AbbrArray(94) = "hc157"

            'LARGE CENTS
            NameArray(95) = "Large Cent-Chain"
            NameArray(96) = "Large Cent-Wreath"
            NameArray(97) = "Large Cent-Liberty Cap"
            NameArray(98) = "Large Cent-Draped Bust"
            NameArray(99) = "Large Cent-Classic Head"
            NameArray(100) = "Large Cent-Coronet"
            NameArray(101) = "Large Cent-Braided Hair"
            AbbrArray(95) = "l__in"
            AbbrArray(96) = "l__th"
            AbbrArray(97) = "lcl96"
            AbbrArray(98) = "lcd07"
            AbbrArray(99) = "lcc14"
            AbbrArray(100) = "lcc35"
            AbbrArray(101) = "lcb57"

            'HALF DIMES
            NameArray(102) = "Half Dime-Flowing Hair"
            NameArray(103) = "Half Dime-Draped Bust"
            NameArray(104) = "Half Dime-Capped Bust"
            NameArray(105) = "Half Dime-Seated Liberty"
            AbbrArray(102) = "hdlir"
            ' Example: Starter 1796 takes the first half-dime code here, while 1797 takes the
            ' second.
            If Starter < 1797 Then
                AbbrArray(103) = "hdrst"
            Else
                AbbrArray(103) = "hdele"
            End If
            AbbrArray(104) = "hdast"
            If Starter < 1860 Then
                AbbrArray(105) = "hdi59"
            Else
                AbbrArray(105) = "hdi73"
            End If

            'DIMES
            AbbrArray(8) = "_oha5"
            AbbrArray(9) = "_auic"
            NameArray(106) = "Dime-Draped Bust"
            NameArray(107) = "Dime-Capped Bust"
            If Starter < 1798 Then
                AbbrArray(106) = "dd_97"
            Else
                AbbrArray(106) = "dhi07"
            End If
            AbbrArray(107) = "dc_37"

            'HALF DOLLARS
            NameArray(108) = "Half Dollar-Flowing Hair"
            NameArray(109) = "Half Dollar-Draped Bust"
            NameArray(110) = "Half Dollar-Capped Bust"
            NameArray(111) = "Half Dollar-Reeded Edge"
            AbbrArray(108) = "hfga5"
            AbbrArray(109) = "hd_07"
            AbbrArray(110) = "hc_36"
            AbbrArray(111) = "hc_39"

            'GOLD DOLLARS
            NameArray(112) = "Gold $1-Coronet"
            NameArray(113) = "Gold $1-Indian"
            If Starter < 1854 Then
                AbbrArray(112) = "_lee1"
            Else
                AbbrArray(112) = "_lee2"
            End If
            AbbrArray(113) = "_lee3"

            'QUARTER EAGLES
            NameArray(114) = "Gold $2.50-Capped Bust"
            NameArray(115) = "Gold $2.50-Capped Head"
            NameArray(116) = "Gold $2.50-Classic Head"
            NameArray(117) = "Gold $2.50-Coronet"
            NameArray(118) = "Gold $2.50-Indian Head"

            AbbrArray(114) = "_lp07"
            AbbrArray(115) = "_lp34"
            AbbrArray(116) = "_ls39"
            AbbrArray(117) = "_lo07"
            AbbrArray(118) = "_li29"

            'HALF EAGLES
            AbbrArray(119) = "_llle"
            AbbrArray(120) = "_lg95"
            AbbrArray(121) = "_lp34"
            AbbrArray(122) = "_ls38"
            AbbrArray(123) = "_loet"
            AbbrArray(124) = "_lian"
            NameArray(119) = "Gold $5-Capped Bust"
            NameArray(120) = "Gold $5-Capped Draped Bust"
            NameArray(121) = "Gold $5-Capped Head"
            NameArray(122) = "Gold $5-Classic Head"
            NameArray(123) = "Gold $5-Coronet"
            NameArray(124) = "Gold $5-Indian Head"

            'GOLD EAGLES
            If Starter < 1797 Then
                AbbrArray(125) = "_oale"
            Else
                AbbrArray(125) = "_orle"
            End If
            NameArray(125) = "Gold $10 Eagle-Capped Bust"
            AbbrArray(126) = "_oret"
            NameArray(126) = "Gold $10 Eagle-Coronet"
            AbbrArray(127) = "_odan"
            NameArray(127) = "Gold $10 Eagle-Indian Head"

            'DOUBLE EAGLES
            NameArray(128) = "Gold $20-Coronet"
            NameArray(129) = "Gold $20-Saint Gaudens"
            AbbrArray(128) = "_obty"
            AbbrArray(129) = "_o_ns"

            'QUARTERS
            NameArray(130) = "Quarter-Draped Bust"
            NameArray(131) = "Quarter-Capped Bust"
            If Starter < 1797 Then
                AbbrArray(130) = "qep96"
            Else
                AbbrArray(130) = "qea07"
            End If
            If Starter < 1829 Then
                AbbrArray(131) = "qep28"
            Else
                AbbrArray(131) = "qep38"
            End If

            'ABBREVIATIONS
            'a
            AbbrArray(18) = "_aua8"
            AbbrArray(37) = "_brht"

            'c
            If Starter < 1860 Then
                AbbrArray(39) = "dsb59"
            Else
                AbbrArray(39) = "dsb91"
            End If
            AbbrArray(40) = "qee91"
            AbbrArray(42) = "hly91"

            'd
            AbbrArray(45) = "_aity"
            AbbrArray(48) = "t__73"
            'e
            AbbrArray(51) = "_lnss"
            'f
            AbbrArray(52) = "s__58"
            AbbrArray(54) = "s__09"
            AbbrArray(55) = "te873"
            'h
            AbbrArray(56) = "t__89"
            AbbrArray(57) = "nll83"
            AbbrArray(58) = "_adde"
            'i
            AbbrArray(59) = "ty_nt"
            'j
            AbbrArray(60) = "_rgan"
            'l
            AbbrArray(61) = "nlr12"
            AbbrArray(62) = "db_16"
            AbbrArray(63) = "qeber"
            AbbrArray(64) = "hb_15"
            'r
            AbbrArray(70) = "s__te"
            AbbrArray(71) = "nla38"
            AbbrArray(72) = "dmy45"
            AbbrArray(73) = "qenv2"
            AbbrArray(74) = "hwgty"
            AbbrArray(75) = "qenv2"
            AbbrArray(76) = "_acce"
            AbbrArray(77) = "qehon"
            'S

            AbbrArray(78) = "nlete"
            AbbrArray(79) = "drete"
            AbbrArray(80) = "hfiin"
            AbbrArray(81) = "s__te"
            AbbrArray(82) = "hkydy"
            AbbrArray(83) = "_seer"
            AbbrArray(84) = "_ayny"

            ' nType is checked against 1 to 84 before indexing, so out-of-range values never index
            ' the array. A valid index that was never assigned (e.g. 10) returns Nothing rather
            ' than a code.
            If nType > 0 And nType < 85 Then
                TempString = AbbrArray(nType)
            End If

            ' The type-name search runs after the nType lookup, so a name match replaces that
            ' result. Both sides are trimmed, and the first matching index wins. Example:
            ' DBIS32(3) = "Large Cent-Coronet " matches index 100.
            For X As Integer = 91 To 131
                If Trim(NameArray(X)) = Trim(V8CB0Record.DBIS32(3)) Then
                    TempString = AbbrArray(X)
                    Exit For
                End If
            Next X


        Catch Ex As Exception

            ' On any error the message is reported without interrupting the user, and the function
            ' returns whatever TempString held when the error occurred.
            ErrorMessage.ErrorCaller = "Display Collect-GetGradeAbbr " & Ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try

        ' Callers append this result directly into a file name, so an empty result yields a path
        ' with no type code.
        Return TempString

    End Function

    ''' <summary>
    ''' Same lookup as GetGradeAbbr, with the same nType range, name search and override order, but
    ''' it returns readable descriptive codes used for the newer picture folder. Index 94 is set to
    ''' an empty string, so a half cent coronet yields "" even though its name matches.
    ''' </summary>
    Public Function GetGradeAbbrII() As String

        Dim AbbrArray(132) As String
        Dim NameArray(132) As String
        Dim TempString As String = ""

        Try
            ' Here the year matters only for the Coronet gold dollar. Example: Starter 1850 gives
            ' "gold dollar-t1", and 1854 or later gives "gold dollar-t2".
            Dim Starter As Integer = Val(Format(V8CB0Record.DBIS8(1), "General Number"))

            'SHORT FORM NAME, FULL NAME, ABBREVIATION
            'HALF CENTS
            NameArray(91) = "Half Cent-Liberty Cap"
            NameArray(92) = "Half Cent-Draped Bust"
            NameArray(93) = "Half Cent-Classic Head"
            NameArray(94) = "Half Cent-Coronet"
            AbbrArray(91) = "des-liberty cap"
            AbbrArray(92) = "des-draped bust"
            AbbrArray(93) = "des-classic head"
            AbbrArray(94) = ""

            'LARGE CENTS
            NameArray(95) = "Large Cent-Chain"
            NameArray(96) = "Large Cent-Wreath"
            NameArray(97) = "Large Cent-Liberty Cap"
            NameArray(98) = "Large Cent-Draped Bust"
            NameArray(99) = "Large Cent-Classic Head"
            NameArray(100) = "Large Cent-Coronet"
            NameArray(101) = "Large Cent-Braided Hair"
            AbbrArray(95) = "des-flowing hair"
            AbbrArray(96) = "des-flowing hair"
            AbbrArray(97) = "des-liberty cap"
            AbbrArray(98) = "des-draped bust"
            AbbrArray(99) = "des-classic head"
            AbbrArray(100) = "des-matron head"
            AbbrArray(101) = "des-braided hair"

            'HALF DIMES
            NameArray(102) = "Half Dime-Flowing Hair"
            NameArray(103) = "Half Dime-Draped Bust"
            NameArray(104) = "Half Dime-Capped Bust"
            NameArray(105) = "Half Dime-Seated Liberty"
            AbbrArray(102) = "des-flowing hair"
            AbbrArray(103) = "des-draped bust"
            AbbrArray(104) = "des-capped bust"
            AbbrArray(105) = "half dime-seated"

            'DIMES
            NameArray(106) = "Dime-Draped Bust"
            NameArray(107) = "Dime-Capped Bust"
            AbbrArray(106) = "des-draped bust"
            AbbrArray(107) = "des-capped bust"

            'HALF DOLLARS
            NameArray(108) = "Half Dollar-Flowing Hair"
            NameArray(109) = "Half Dollar-Draped Bust"
            NameArray(110) = "Half Dollar-Capped Bust"
            NameArray(111) = "Half Dollar-Reeded Edge"
            AbbrArray(108) = "des-flowing hair"
            AbbrArray(109) = "des-draped bust"
            AbbrArray(110) = "des-capped bust"
            AbbrArray(111) = "des-capped bust"

            'GOLD DOLLARS
            NameArray(112) = "Gold $1-Coronet"
            NameArray(113) = "Gold $1-Indian"
            If Starter < 1854 Then
                AbbrArray(112) = "gold dollar-t1"
            Else
                AbbrArray(112) = "gold dollar-t2"
            End If
            AbbrArray(113) = "gold dollar-t3"

            'QUARTER EAGLES
            NameArray(114) = "Gold $2.50-Capped Bust"
            NameArray(115) = "Gold $2.50-Capped Head"
            NameArray(116) = "Gold $2.50-Classic Head"
            NameArray(117) = "Gold $2.50-Coronet"
            NameArray(118) = "Gold $2.50-Indian Head"

            AbbrArray(114) = "gold quarter eagle-capped"
            AbbrArray(115) = "gold quarter eagle-capped head"
            AbbrArray(116) = "gold quarter eagle-classic"
            AbbrArray(117) = "gold quarter eagle-coronet"
            AbbrArray(118) = "indian"

            'HALF EAGLES
            AbbrArray(119) = "gold half eagle-capped"
            AbbrArray(120) = "gold half eagle-capped"
            AbbrArray(121) = "gold half eagle-capped head"
            AbbrArray(122) = "gold half eagle-clasic"
            AbbrArray(123) = "gold half eagle-coronet"
            AbbrArray(124) = "gold half eagle-indian"
            NameArray(119) = "Gold $5-Capped Bust"
            NameArray(120) = "Gold $5-Capped Draped Bust"
            NameArray(121) = "Gold $5-Capped Head"
            NameArray(122) = "Gold $5-Classic Head"
            NameArray(123) = "Gold $5-Coronet"
            NameArray(124) = "Gold $5-Indian Head"

            'GOLD EAGLES
            AbbrArray(125) = "gold eagle-capped"
            AbbrArray(126) = "gold eagle-coronet"
            AbbrArray(127) = "gold eagle-indian"
            NameArray(125) = "Gold $10 Eagle-Capped Bust"
            NameArray(126) = "Gold $10 Eagle-Coronet"
            NameArray(127) = "Gold $10 Eagle-Indian Head"

            'DOUBLE EAGLES
            NameArray(128) = "Gold $20-Coronet"
            NameArray(129) = "Gold $20-Saint Gaudens"
            AbbrArray(128) = "gold20-liberty"
            AbbrArray(129) = "gold20-saint"

            'QUARTERS
            NameArray(130) = "Quarter-Draped Bust"
            NameArray(131) = "Quarter-Capped Bust"
            AbbrArray(130) = "des-draped bust"
            AbbrArray(131) = "des-capped bust"

            'ABBREVIATIONS
            'a
            AbbrArray(8) = "des-flowing hair"
            AbbrArray(9) = "des-draped bust"
            AbbrArray(18) = "des-draped bust"
            AbbrArray(37) = "dollar-gobrecht"
            'c
            AbbrArray(39) = "dime-seated"
            AbbrArray(40) = "quarter-seated"
            AbbrArray(42) = "half-dollar-seated"
            'd
            AbbrArray(45) = "dollar-seated"
            AbbrArray(48) = "three-cent-silver"
            'e
            AbbrArray(51) = "gold3"
            'f
            AbbrArray(52) = "cent-fly"
            AbbrArray(54) = "cent-indian"
            AbbrArray(55) = "two-cent"
            'h
            AbbrArray(56) = "three-cent-nickel"
            AbbrArray(57) = "nickel-shield"
            AbbrArray(58) = "dollar-trade"
            'i
            AbbrArray(59) = "twenty-cent"
            'j
            AbbrArray(60) = "dollar-morgan"
            'l
            AbbrArray(61) = "nickel-liberty"
            AbbrArray(62) = "dime-barber"
            AbbrArray(63) = "quarter-barber"
            AbbrArray(64) = "half-dollar-barber"
            'r
            AbbrArray(70) = "cent-wheat"
            AbbrArray(71) = "nickel-buffalo"
            AbbrArray(72) = "dime-mercury"
            AbbrArray(73) = "quarter-standing"
            AbbrArray(74) = "half-dollar-walking"
            AbbrArray(75) = "quarter-standing"
            AbbrArray(76) = "dollar-peace"
            AbbrArray(77) = "quarter-washington"
            'S

            AbbrArray(78) = "nickel-jeff"
            AbbrArray(79) = "dime-roos"
            AbbrArray(80) = "half-dollar-franklin"
            AbbrArray(81) = "cent-wheat"
            AbbrArray(82) = "half-dollar-kennedy"
            AbbrArray(83) = "dollar-eisen"
            AbbrArray(84) = "dollar-sba"

            ' As in GetGradeAbbr, nType supplies a default from the low slots, and the type-name
            ' match below takes precedence over it.
            If nType > 0 And nType < 85 Then
                TempString = AbbrArray(nType)
            End If

            For X As Integer = 91 To 131
                If Trim(NameArray(X)) = Trim(V8CB0Record.DBIS32(3)) Then
                    TempString = AbbrArray(X)
                    Exit For
                End If
            Next X


        Catch Ex As Exception

            ErrorMessage.ErrorCaller = "Display Collect-GetGradeAbbr " & Ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try

        Return TempString

    End Function

    ''' <summary>
    ''' Loads the active grid row's record, derives a grade suffix and type code, and looks for a
    ''' matching picture. When one exists, it stores an "o"-prefixed source path and an "r"-prefixed
    ''' output path in the record's picture slots and saves the record. If no picture exists, it
    ''' returns without changing the record.
    ''' </summary>
    Private Sub AttachGradingPictureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            ' The database is initialised before DBFileGet. The record must then be copied into
            ' V8CB0Record before GetGradeAbbr or GetGradeAbbrII runs, because both read that
            ' record.
            V8CollectDB.DB_V5CB0DBInit()
            ' Cell 0 holds the database record number, and Val turns its text into the number. An
            ' empty cell gives 0.
            Dim RecNum As Long = Val(UltraGrid1.ActiveRow.Cells(0).Text)
            V8CollectDB.DBFileGet(RecNum)
            V8CB0Record = V8CollectDB.V5CB0DBRec
            V8CB1Record = V8CollectDB.V5CB1DBRec
            Dim About As String = ""

            ' The grade text is trimmed and upper-cased, then reduced to a two-letter suffix.
            ' Example: "vf-25" becomes "VF-25", which maps to "vf".
            Select Case UCase(Trim(V8CB0Record.DBIS12(3)))

                Case "AG", "AG3", "AG-3"
                    About = "ag"
                Case "G", "G4", "G-4", "GOOD"
                    About = "gg"
                Case "VG", "VG8", "VG-8", "VG10", "VG-10"
                    About = "vg"
                Case "F", "F12", "F-12", "FINE", "F-15", "F15"
                    About = "ff"
                Case "VF", "VF20", "VF-20", "VERY FINE", "VF-25", "VF25", "VF-30", "VF30", "VF-35", "VF35"
                    About = "vf"
                Case "EF", "EF40", "EF-40", "EXTRA FINE", "EF-45", "EF45", "EF-48", "EF48"
                    About = "ef"
                Case "AU", "AU50", "AU-50", "ALMOST UNC", "AU-53", "AU53", "AU-55", "AU55", "AU-58", "AU58"
                    About = "au"
                ' Any grade not listed here, including an empty grade, falls through to "ms".
                Case Else  'MS, MS-60, MS60, UNC....
                    About = "ms"
            End Select

            ' The newer "Grading Assistant II" folder is tried first, and only for .jpg. Example:
            ' type "Gold $1-Coronet", year 1850 and grade "VF-25" give the base name "ogold
            ' dollar-t1vf".
            Dim FileCode As String = GetGradeAbbrII()

            ' The "r" output path is built alongside the "o" source path but is never checked for
            ' existence. Only the source file decides which folder and extension are used.
            Dim GradePictureFileName As String = GblMainDirectory & "Grading Assistant II\BinP\o" & FileCode & About
            Dim GradePictureFileOutName As String = GblMainDirectory & "Grading Assistant II\BinP\r" & FileCode & About
            If FileIO.FileSystem.FileExists(GradePictureFileName & ".jpg") Then
                GradePictureFileName = GradePictureFileName & ".jpg"
                GradePictureFileOutName = GradePictureFileOutName & ".jpg"
            Else
                ' Falls back to the short codes in the older "Grading Assistant" folder, trying
                ' .jpg first and then .bmp.
                FileCode = GetGradeAbbr()
                GradePictureFileName = GblMainDirectory & "Grading Assistant\BinP\o" & FileCode & About
                GradePictureFileOutName = GblMainDirectory & "Grading Assistant\BinP\r" & FileCode & About
                If FileIO.FileSystem.FileExists(GradePictureFileName & ".jpg") Then
                    GradePictureFileName = GradePictureFileName & ".jpg"
                    GradePictureFileOutName = GradePictureFileOutName & ".jpg"
                ElseIf FileIO.FileSystem.FileExists(GradePictureFileName & ".bmp") Then
                    GradePictureFileName = GradePictureFileName & ".bmp"
                    GradePictureFileOutName = GradePictureFileOutName & ".bmp"
                Else
                    ' Leaving here skips DBFilePut, so a record without a matching picture keeps
                    ' its existing picture paths.
                    Exit Sub
                End If
            End If

            ' Slot 0 gets the source picture path and slot 1 gets the output path. Both end with
            ' the same extension that was found for the source.
            V8CB1Record.DBIS64Pic(0) = GradePictureFileName
            V8CB1Record.DBIS64Pic(1) = GradePictureFileOutName

            ' Writes both record parts back under the same record number they were read from.
            V8CollectDB.DBFilePut(RecNum, V8CB0Record, V8CB1Record)

        Catch Ex As Exception
            ErrorMessage.ErrorCaller = "Display Collect-Attach Grading Picture " & Ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try

    End Sub
    ''' <summary>
    ''' One handler serves all the percent menu items. Val reads the leading number from the item's
    ''' text, so text starting with "10" gives a threshold of 10 percent.
    ''' </summary>
    Private Sub MenuItemP10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemP10.Click, MenuItemP20.Click, MenuItemP30.Click, MenuItemP50.Click, MenuItemP75.Click, MenuItemP100.Click, MenuItemP5.Click

        Try
            Dim MySender As String = sender.text
            ' The text is read late-bound through sender, which works because Option Strict is
            ' Off.
            Dim MyPercent As Single = Val(MySender)
            HighlightItems("P", -1, MyPercent, 0)

        Catch Ex As Exception
            ErrorMessage.ErrorCaller = "Display Collect-Value Change Percent " & Ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try

    End Sub
    ''' <summary>
    ''' One handler serves all the dollar-amount menu items. The numeric part of the item text
    ''' becomes the dollar threshold for "A" mode highlighting.
    ''' </summary>
    Private Sub MenuItemD25_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemD25.Click, MenuItemD50.Click, MenuItemD100.Click, MenuItemD250.Click, MenuItemD500.Click, MenuItemD1000.Click, MenuItemD5000.Click, MenuItemD10000.Click, MenuItemD5.Click, MenuItemD10.Click

        Try
            Dim MySender As String = sender.Text
            Dim MyAmount As Single = Val(Format(MySender, "General Number"))
            HighlightItems("A", -1, MyAmount, 0)


        Catch Ex As Exception
            ErrorMessage.ErrorCaller = "Display Collect-Value Change Amount " & Ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try

    End Sub
    ''' <summary>
    ''' Type "C" paints every row white. "P" and "A" reload each row's record and colour it
    ''' PaleGreen for a gain at or above Param1, PaleVioletRed for a loss of at least Param1, and
    ''' white otherwise. Every row is deselected first, whatever the mode.
    ''' </summary>
    Private Sub HighlightItems(ByVal Type As String, ByVal Color As Integer, ByVal Param1 As Single, ByVal Param2 As Single)
        'Param1 = percentage or value change

        Try
            ' The data folder and extension are set separately, and any failure is ignored, so the
            ' row loop still runs.
            V8CollectDB.MainDir = GblDataDirectory & MyGroupFolder & "\"
            V8CollectDB.FileExt = ".cl8"
        Catch Ex As Exception
            'this is a try in case a file is open for editing
        End Try

        Try
            ' Any exception inside the loop ends it, so the rows after the failing one keep their
            ' previous colours.
            For X As Long = 0 To UltraGrid1.Rows.Count - 1

                'select row and set default background to white for all rows
                UltraGrid1.Rows(X).Selected = False

                If Type = "C" Then  'clear backgrounds
                    UltraGrid1.Rows(X).Appearance.BackColor = System.Drawing.Color.White

                Else  'Calculate

                    ' Cell 1 gives the file name for each row, so rows can come from different
                    ' files within the group folder. The file name must be set before the init and
                    ' record fetch.
                    V8CollectDB.FileName = Trim(UltraGrid1.Rows(X).Cells(1).Text)
                    V8CollectDB.DB_V5CB0DBInit()

                    Dim MyRecNum As Long = Val(UltraGrid1.Rows(X).Cells(0).Text)  'this is db rec number
                    ' MyItemRecNum and V8CB0Record are shared with the rest of the class. After
                    ' the loop they hold the last row's record.
                    MyItemRecNum = MyRecNum
                    V8CollectDB.DBFileGet(MyRecNum)
                    V8CB0Record = V8CollectDB.V5CB0DBRec

                    ' Both values come from the record's DBIC array at column indexes held
                    ' elsewhere in the class: the change in dollars and the current unit value.
                    Dim ValueChangeDollar As Decimal = V8CB0Record.DBIC(MyValueChangeIndex) 'Value Change Dollar

                    Dim CurrentValue As Decimal = V8CB0Record.DBIC(MyUnitValueIndex)   'Current Value

                    Select Case Type

                        Case "P"  'percent

                            ' The check for a current value above zero prevents division by zero.
                            ' Rows with a zero or negative current value are always white in
                            ' percent mode.
                            If CurrentValue > 0 Then

                                ' Example: a change of 15 on a current value of 100 gives 15. With
                                ' Param1 = 10 the row turns green, and a change of -12 gives -12,
                                ' whose negation 12 is at least 10, so that row turns red.
                                Dim ValueChangePercent As Single = CSng((ValueChangeDollar / CurrentValue) * 100)

                                ' With Param1 = 0, any row whose change is zero or positive is
                                ' green, because the test is ">=".
                                If ValueChangePercent >= Param1 Then
                                    UltraGrid1.Rows(X).Appearance.BackColor = System.Drawing.Color.PaleGreen
                                ElseIf -ValueChangePercent >= Param1 Then
                                    UltraGrid1.Rows(X).Appearance.BackColor = System.Drawing.Color.PaleVioletRed
                                Else
                                    UltraGrid1.Rows(X).Appearance.BackColor = System.Drawing.Color.White
                                End If

                            Else
                                UltraGrid1.Rows(X).Appearance.BackColor = System.Drawing.Color.White
                            End If

                        Case "A"  'amount


                            ' Compares the raw dollar change to the threshold. Example: with
                            ' Param1 = 25, a change of -30 turns the row red and a change of 20
                            ' leaves it white.
                            If ValueChangeDollar >= Param1 Then
                                UltraGrid1.Rows(X).Appearance.BackColor = System.Drawing.Color.PaleGreen
                            ElseIf -ValueChangeDollar >= Param1 Then
                                UltraGrid1.Rows(X).Appearance.BackColor = System.Drawing.Color.PaleVioletRed
                            Else
                                UltraGrid1.Rows(X).Appearance.BackColor = System.Drawing.Color.White
                            End If

                        ' Any mode letter other than "P" or "A" still reloads each row's record
                        ' but only paints it white.
                        Case Else

                            UltraGrid1.Rows(X).Appearance.BackColor = System.Drawing.Color.White

                    End Select

                End If

            Next X

        Catch Ex As Exception
            ErrorMessage.ErrorCaller = "Display Collect-Value Change Highlight " & Ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try

    End Sub
    ''' <summary>
    ''' Clears all row colours by using mode "C", which never reads records. The numeric arguments
    ''' are ignored in this mode.
    ''' </summary>
    Private Sub MenuItemClearHighlights_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemClearHighlights.Click

        Try
            HighlightItems("C", -1, 0, 0)

        Catch Ex As Exception
            ErrorMessage.ErrorCaller = "Display Collect-Value Change Clear " & Ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try

    End Sub
    ''' <summary>
    ''' Shows the report options group and sets the "add header" and "add title" buttons to match
    ''' their checkboxes, so the buttons are correct as soon as the group appears.
    ''' </summary>
    Private Sub UBComposer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBComposer.Click

        Try
            UGBReportOptions.Visible = True
            If UCEHeader.Checked Then
                UBAddContentHeader.Enabled = True
            Else
                UBAddContentHeader.Enabled = False
            End If

            If UCETitle.Checked Then
                UBAddContTitle.Enabled = True
            Else
                UBAddContTitle.Enabled = False
            End If
        Catch ex As Exception
            'if called with invisible grouype will wipe out, hence try
        End Try

    End Sub
    ''' <summary>
    ''' Only hides the group. The checkbox and button states stay as they were for the next time it
    ''' is shown.
    ''' </summary>
    Private Sub UBHideComposer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBHideComposer.Click
        UGBReportOptions.Visible = False
    End Sub
    ''' <summary>
    ''' Keeps the add-title button enabled exactly when the title checkbox is checked. Any exception
    ''' is silently ignored.
    ''' </summary>
    Private Sub UCETitle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UCETitle.CheckedChanged

        Try
            If UCETitle.Checked Then
                UBAddContTitle.Enabled = True
            Else
                UBAddContTitle.Enabled = False
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Keeps the add-header button enabled exactly when the header checkbox is checked, the same
    ''' rule UBComposer_Click applies when the group is shown.
    ''' </summary>
    Private Sub UCEHeader_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UCEHeader.CheckedChanged

        Try
            If UCEHeader.Checked Then
                UBAddContentHeader.Enabled = True
            Else
                UBAddContentHeader.Enabled = False
            End If
        Catch ex As Exception

        End Try

    End Sub

End Class
