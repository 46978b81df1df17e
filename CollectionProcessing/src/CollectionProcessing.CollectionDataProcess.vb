Imports System.IO
Imports DBSupportV8
Imports Database
Imports ErrorMsg
Imports System.Text.RegularExpressions
Imports DisplayWin


Partial Public Class CollectionProcessing
    Inherits DisplayWin.DisplayWin

    ''' <summary>Runs the selected operation over every collection in the group folder.</summary>
    Sub CollectionDataProcess(ByVal UpMode As String)
        ' One Try wraps the whole run. An exception from any file or record ends the run at once:
        ' later files are not opened, no closing step in the final Select runs, and the Catch at
        ' the end reports the message instead.
        Try
            Dim I As Long
            Dim thisindex As Integer
            ' j counts positions in nextFile. It is also the argument to ProcGrandTotals, which
            ' therefore receives a file position rather than a record index.
            Dim j As Long
            ' j1 is the 1-based character position used with Mid while the file name is cut out of
            ' the full path.
            Dim j1 As Integer
            ' prefix is rebuilt for each file, first as the bare file name and then cut down for
            ' inventory codes according to MyPrefixMode.
            Dim prefix As String
            ' The want list setup runs on the first file that passes the collectible type filter,
            ' which is not always file 0, and then never again in this run.
            Dim wantInitDone As Boolean = False
            'Start the database record
            ReDim V8CB0Record.DBIL(15)
            ' ReDim without Preserve builds new arrays, and the number given is the upper bound,
            ' so DBIC(15) holds 16 slots, indexes 0 to 15, all zero. The indexes the export lines
            ' read later, such as DBIC(14), DB0Date(3) and DB0Bool(13), fall inside these bounds.
            ReDim V8CB0Record.DBIC(15)
            ReDim V8CB0Record.DBICCalc(15)
            ReDim V8CB0Record.DB0Date(15)
            ReDim V8CB0Record.DB0Bool(15)
            'Set string
            ReDim V8CB0Record.DBIS8(11)
            ' String arrays are sized the same way: DBIS12(11) gives 12 entries, DBIS16(19) gives
            ' 20 and DBIS32(35) gives 36. New string slots start as Nothing until a record fills
            ' them.
            ReDim V8CB0Record.DBIS12(11)
            ReDim V8CB0Record.DBIS16(19)
            ReDim V8CB0Record.DBIS32(35)
            ReDim V8CB0Record.DBIS64(11)
            ReDim V8CB0Record.DBIS128(11)
            ReDim V8CB0Record.DBIS256(7)
            ReDim V8CB0Record.DBIS512(5)
            ReDim V8CB0Record.DBICValHistory(15)
            ReDim V8CB0Record.DBICValDelta(15)
            ReDim V8CB0Record.DBICValFlag(15)
            ReDim V8CB0Record.DBIBullionPars(1)
            ' The second half of the item record gets its own arrays: 32 estate strings, flags and
            ' children, 20 picture paths, and 24 entries for each of the ISAS and IArrow arrays.
            ReDim V8CB1Record.DBIEstate32(31)
            ReDim V8CB1Record.DBIS64Pic(19)
            ReDim V8CB1Record.DBISAL(23)
            ReDim V8CB1Record.DBIS1024(2)
            ReDim V8CB1Record.ISAS(23)
            ReDim V8CB1Record.IArrowX(23)
            ReDim V8CB1Record.IArrowY(23)
            ReDim V8CB1Record.IArrowP(23)
            ReDim V8CB1Record.IArrowA(23)
            ReDim V8CB1Record.IEstateBool(31)
            ReDim V8CB1Record.IChildren(31)
            'Set the temporary record
            ReDim tmpV8CB0Record.DBIL(15)
            ' The temporary records' arrays sized in this block use the same upper bounds as the
            ' matching arrays of the main records above.
            ReDim tmpV8CB0Record.DBIC(15)
            ReDim tmpV8CB0Record.DBICCalc(15)
            ReDim tmpV8CB0Record.DB0Date(15)
            ReDim tmpV8CB0Record.DB0Bool(15)
            'Set string
            ReDim tmpV8CB0Record.DBIS8(11)
            ReDim tmpV8CB0Record.DBIS12(11)
            ReDim tmpV8CB0Record.DBIS16(19)
            ReDim V8CB0Record.DBIS32(35)
            ReDim V8CB0Record.DBIS64(11)
            ReDim V8CB0Record.DBIS128(11)
            ReDim V8CB0Record.DBIS256(7)
            ReDim V8CB0Record.DBIS512(5)
            ReDim V8CB0Record.DBICValHistory(15)
            ReDim V8CB0Record.DBICValDelta(15)
            ReDim V8CB0Record.DBICValFlag(15)
            ReDim V8CB0Record.DBIBullionPars(1)
            ReDim V8CB1Record.DBIEstate32(31)
            ReDim V8CB1Record.DBIS64Pic(19)
            ReDim V8CB1Record.DBISAL(23)
            ReDim V8CB1Record.DBIS1024(2)
            ReDim tmpV8CB1Record.ISAS(23)
            ReDim tmpV8CB1Record.IArrowX(23)
            ReDim tmpV8CB1Record.IArrowY(23)
            ReDim tmpV8CB1Record.IArrowP(23)
            ReDim tmpV8CB1Record.IArrowA(23)
            ReDim tmpV8CB1Record.IEstateBool(31)
            ReDim tmpV8CB1Record.IChildren(31)

            ' The grid fill below reads link entries 0 to 3 from these arrays. V8CollDefRecord is
            ' replaced by each DBFileGet in that loop.
            ReDim V8CollDefRecord.CSRLinkFields(4)
            ReDim V8CollDefRecord.CSRLinkOps(3)
            ReDim V8CollDefRecord.CSRLinkConstant(4)
            ReDim V8CollDefRecord.CSRLinkFNames(3)
            ' CSRThumbs is two-dimensional, so (5, 4) gives 6 by 5 elements. The three CSRQS
            ' arrays each get six entries, indexes 0 to 5.
            ReDim V8CollHeaderRecord.CSRThumbs(5, 4)
            ReDim V8CollHeaderRecord.CSRQSID(5)
            ReDim V8CollHeaderRecord.CSRQSOper(5)
            ReDim V8CollHeaderRecord.CSRQSValue(5)

            ''Get the new file list
            nextFile = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(GblDataDirectory & MyGroupFolder & "\", Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "*.cl8"))
            ''Loop until all collections are done
            numContainers = 0
            ' Only element 0 of these working arrays is cleared here. All ten grand-total slots (0
            ' to 9) are cleared.
            tempValsC(0) = 0.0
            tempCosts(0) = 0
            tempQtys(0) = 0
            tempQtysD(0) = 0
            For thisindex = 0 To 9
                gblGrandTotals(thisindex) = 0
            Next

            ' The value database is initialized once for the whole run, before any collection is
            ' opened.
            ValueDB.DB_ValueDBInit()
            ValueDB.DB_ValueTotalInit()


            ' With an empty folder, the loop body never runs, but the closing Select after the
            ' loop still does.
            For j = 0 To (nextFile.Count - 1)
                'Initialize bullion totals
                bullionTotalGoldWeight = 0
                bullionTotalGoldItems = 0
                bullionTotalSilverWeight = 0
                bullionTotalSilverItems = 0
                bullionTotalPlatinumWeight = 0
                bullionTotalPlatinumItems = 0
                bullionTotalPalladiumWeight = 0
                bullionTotalPalladiumItems = 0

                'Set directory
                V8CollectDB.MainDir = GblDataDirectory & MyGroupFolder & "\"
                V8CollectDB.FileExt = ".cl8"
                'Determine prefix
                prefix = ""
                ' This walks the full path. Each backslash clears what has been built so far, so
                ' only the file name part survives. A dot is kept unless it sits three characters
                ' from the end, where the loop stops. Example: "...\Grp\Silver.Eagles.cl8" gives
                ' "Silver.Eagles". An extension that is not three characters long stays in the
                ' name.
                For j1 = 1 To Len(nextFile(j))
                    ' The pattern [\/] is a character list, so a forward slash resets the name
                    ' just as a backslash does.
                    If Mid(nextFile(j), j1, 1) Like "[\/]" Then
                        prefix = ""
                    ElseIf Mid(nextFile(j), j1, 1) = "." Then
                        ' The test fires only on a dot followed by exactly three characters. For
                        ' "C:\A\Gold.cl8", 13 characters long, the dot sits at position 10 = 13 -
                        ' 3, so the loop stops with prefix "Gold". A dot earlier in the name fails
                        ' the test and is kept as part of the name.
                        If j1 = Len(nextFile(j)) - 3 Then
                            Exit For
                        Else
                            prefix = prefix & Mid(nextFile(j), j1, 1)
                        End If
                    Else
                        prefix = prefix & Mid(nextFile(j), j1, 1)
                    End If
                Next j1
                ' FileName gets the full name before the cut below, so the status labels, both
                ' export lines and the bullion line all show the whole collection name.
                V8CollectDB.FileName = prefix
                ' With prefix mode 1, names longer than four characters are cut to their first
                ' four ("Morgan" gives "Morg"), and shorter names are kept whole. Any other mode
                ' gives an empty prefix. FileName above already holds the full name, so only the
                ' inventory-code prefix is cut.
                If Len(prefix) > 4 And MyPrefixMode = 1 Then
                    prefix = Mid(prefix, 1, 4)
                ElseIf MyPrefixMode <> 1 Then
                    prefix = ""
                End If
                'Get the collectible definition file
                ''Open the collectible screens file if available
                V8CollDef.MainDir = GblMainDirectory & "Video\"
                V8CollDef.FileName = "All"
                V8CollDef.FileExt = ".vsd"
                V8CollDef.DB_CollScreenDBInit()
                ''Establish the definition arrays
                IndexHeir = V8CollDef.GetIndexes("Heir")

                'Disable the chart if it is visible
                UChart.Visible = False
                'Open the collection file if available
                V8CollectDB.DB_V5CB0DBInit()
                'Get the header record for the collection.
                V8CollectDB.DBFileGetHdr()
                ' The header is read before the type filter, so every .cl8 file in the folder is
                ' opened and its header read, even one that is then skipped.
                V8CollectHeader = V8CollectDB.CollectHeaderDBRec
                'Check to see if the displayed collection is the right one, if not, skip it
                MyCollectibleType = Trim(V8CollectHeader.CollectibleTypeName)
                ' And binds tighter than Or here. A Coin run skips everything except "Coin", and a
                ' Currency run skips everything except "Paper Money" or "Currency". Any other
                ' AVUCollectibleType skips nothing.
                If AVUCollectibleType = "Coin" And Not MyCollectibleType = "Coin" Or AVUCollectibleType = "Currency" And Not MyCollectibleType = "Paper Money" And Not MyCollectibleType = "Currency" Then
                    ' Continue For skips everything else for this file: the type-specific
                    ' definitions, the status text, the record loop, UpdateTotals and the bullion
                    ' line.
                    Continue For
                End If

                'Open the collectible screens file if available
                V8CollDef.MainDir = GblMainDirectory & "Video\"
                ' The definition file name is the trimmed collectible type name, so a header
                ' naming "Coin" opens Coin.vsd in the Video folder under GblMainDirectory.
                V8CollDef.FileName = MyCollectibleType
                V8CollDef.FileExt = ".vsd"
                V8CollDef.DB_CollScreenDBInit()
                'Place the screendefs into the grid
                UDSCollectible.Rows.Clear()
                ' Screen definitions start at record 4. Fields captioned DELETEDFIELD get no grid
                ' row. The row Tag keeps the definition record index, so rows still map back when
                ' there are gaps.
                For i = 4 To (V8CollDef.DBInfo.DBNumRecords - 1)
                    ' DBFileGet loads definition record i into CollScreenDBRec, which the next
                    ' line reads, so the two lines must stay in this order.
                    V8CollDef.DBFileGet(i)
                    V8CollDefRecord = V8CollDef.CollScreenDBRec
                    ' Trim lets a caption padded with spaces still match DELETEDFIELD and be left
                    ' out.
                    If Not Trim(V8CollDefRecord.CSRScreenCap) = "DELETEDFIELD" Then
                        UDSCollectible.Rows.Add()
                        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).Tag = i
                        ' Grid columns are positional: 0 holds CSRSMDN and 17 holds CSRSMDI, 1 the
                        ' caption, 2 to 5 four link fields, 6 to 8 three link operators, 9 to 12
                        ' four constants and 13 to 16 four field names.
                        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(0, V8CollDefRecord.CSRSMDN)
                        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(1, V8CollDefRecord.CSRScreenCap)
                        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(2, V8CollDefRecord.CSRLinkFields(0))
                        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(3, V8CollDefRecord.CSRLinkFields(1))
                        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(4, V8CollDefRecord.CSRLinkFields(2))
                        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(5, V8CollDefRecord.CSRLinkFields(3))
                        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(6, V8CollDefRecord.CSRLinkOps(0))
                        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(7, V8CollDefRecord.CSRLinkOps(1))
                        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(8, V8CollDefRecord.CSRLinkOps(2))
                        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(9, V8CollDefRecord.CSRLinkConstant(0))
                        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(10, V8CollDefRecord.CSRLinkConstant(1))
                        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(11, V8CollDefRecord.CSRLinkConstant(2))
                        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(12, V8CollDefRecord.CSRLinkConstant(3))
                        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(13, V8CollDefRecord.CSRLinkFNames(0))
                        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(14, V8CollDefRecord.CSRLinkFNames(1))
                        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(15, V8CollDefRecord.CSRLinkFNames(2))
                        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(16, V8CollDefRecord.CSRLinkFNames(3))
                        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(17, V8CollDefRecord.CSRSMDI)

                    End If
                Next i
                'Establish the definition arrays
                IndexLotValue = V8CollDef.GetIndexes("Lot Value")
                IndexQty = V8CollDef.GetIndexes("Quantity")
                IndexLocation = V8CollDef.GetIndexes("Location")
                IndexContainer = V8CollDef.GetIndexes("Container")
                IndexDate = V8CollDef.GetIndexes("Date")
                IndexMM = V8CollDef.GetIndexes("Mint")
                IndexVariety = V8CollDef.GetIndexes("Variety")
                IndexCoinType = V8CollDef.GetIndexes("Coin Type")
                IndexValueInfo = V8CollDef.GetIndexes("Value Info")
                IndexInventoryCode = V8CollDef.GetIndexes("Inventory Code")
                IndexCost = V8CollDef.GetIndexes("Cost")
                ' IndexFieldType reflects the most recent GetIndexes call, so this line must stay
                ' directly after the "Cost" lookup.
                MyCostType = V8CollDef.IndexFieldType
                IndexPurchaseDate = V8CollDef.GetIndexes("Purchase Date")
                IndexSaleDate = V8CollDef.GetIndexes("Sale Date")
                IndexSeller = V8CollDef.GetIndexes("Seller")
                IndexGrade = V8CollDef.GetIndexes("Grade")
                IndexTargetCost = V8CollDef.GetIndexes("Target Cost")
                IndexGradeSought = V8CollDef.GetIndexes("Grade Sought")
                IndexProfit = V8CollDef.GetIndexes("Profit")
                IndexRealizedProfit = V8CollDef.GetIndexes("Realized Profit")
                IndexUnitsofQty = V8CollDef.GetIndexes("Unit (qty)")
                IndexSold = V8CollDef.GetIndexes("Sold")
                IndexCountry = V8CollDef.GetIndexes("Country")
                IndexSoldAmount = V8CollDef.GetIndexes("Sold Amount")
                IndexUnitCost = V8CollDef.GetIndexes("Unit Cost")
                IndexWeight = V8CollDef.GetIndexes("Weight")
                IndexCoinageMetal = V8CollDef.GetIndexes("Coinage Metal")
                IndexFB = V8CollDef.GetIndexes("Friedberg #")
                IndexDenomination = V8CollDef.GetIndexes("Denomination")
                IndexManualValue = V8CollDef.GetIndexes("Manual Value")
                IndexScarce = V8CollDef.GetIndexes("Scarce")
                IndexValueSource = V8CollDef.GetIndexes("Value Source")
                IndexValueDate = V8CollDef.GetIndexes("Value Date")
                IndexUnitValue = V8CollDef.GetIndexes("Unit Value")
                IndexHSRec = V8CollDef.GetIndexes("User Assign #")
                IndexBullionValue = V8CollDef.GetIndexes("Bullion Value")
                IndexValueChange = V8CollDef.GetIndexes("Value Change")
                IndexCumValueChange = V8CollDef.GetIndexes("Value Change Cum")
                IndexWant = V8CollDef.GetIndexes("Want")
                IndexCertBy = V8CollDef.GetIndexes("Certified by")
                MyCoinWorldAskIndex = V8CollDef.GetIndexes("Coin World Ask")
                MyCDNAskIndex = V8CollDef.GetIndexes("CDN-Ask")
                MyCDNBidINdex = V8CollDef.GetIndexes("CDN-Bid")
                'Show file being operated on
                ULStatus.Text = "Updating collection: " + V8CollectDB.FileName
                ULStatus.Refresh()
                ULStatus3.Text = "Updating collection: " + V8CollectDB.FileName
                ULStatus3.Refresh()

                ' Grand Totals leaves for the next file, Want List and Find Text do one-time
                ' setup, and any other title goes straight on to the record loop.
                Select Case Me.Text
                    ' Continue For here moves on to the next file. For Grand Totals, the record
                    ' loop, the UpdateTotals call and the bullion line below are all skipped.
                    Case "Grand Totals"
                        ' ProcGrandTotals gets the file counter j and is called once for each file
                        ' that passes the type filter.
                        ProcGrandTotals(j)
                        Continue For
                    Case "Analysis Tools - Want List"
                        If Not wantInitDone Then
                            'Set flag and initialize output file
                            ProcAnalyzeWant(I, "Initialize")
                            wantInitDone = True
                        End If
                    Case "Analysis Tools - Storage"
                        If j = 0 Then
                        End If
                    Case "Find Text"
                        ' This runs only while j is 0. If the first file is skipped by the type
                        ' filter, the call with record 0 is never made in this run.
                        If j = 0 Then ProcFindText(0)

                End Select
                'Now look at the values of the collection.
                gblTotalValue = 0
                ' Items start at record 4 and take two record slots each, so i / 2 is the
                ' displayed item number. i = 4 shows "Record 2".
                For i = 4 To (V8CollectDB.DBInfo.DBNumRecords - 1) Step 2
                    ' Since i is always even, this matches i = 8, 18, 28 and so on, so the labels
                    ' refresh on every fifth item instead of every one.
                    If i Mod 10 = 8 Then
                        ' i / 2 is floating division and "#0" prints it with no decimals; since i
                        ' is even the result is whole, so i = 18 shows "Record 9". All four labels
                        ' get the same text.
                        ULStatus.Text = "Updating collection: " + V8CollectDB.FileName + " Record " + Format(i / 2, "#0")
                        ULStatus.Refresh()
                        ULUpdateBuySell.Text = "Updating collection: " + V8CollectDB.FileName + " Record " + Format(i / 2, "#0")
                        ULUpdateBuySell.Refresh()
                        ULUpdateStorage.Text = "Updating collection: " + V8CollectDB.FileName + " Record " + Format(i / 2, "#0")
                        ULUpdateStorage.Refresh()
                        ULUpdateWant.Text = "Updating collection: " + V8CollectDB.FileName + " Record " + Format(i / 2, "#0")
                        ULUpdateWant.Refresh()
                    End If
                    ' One call loads both halves of the item, V5CB0 and V5CB1, and the two lines
                    ' below copy them out.
                    V8CollectDB.DBFileGet(i)    'Open the details file
                    ' Every case below reads the item through V8CB0Record and V8CB1Record, so
                    ' these two assignments must come right after DBFileGet and before the Select.
                    V8CB0Record = V8CollectDB.V5CB0DBRec
                    V8CB1Record = V8CollectDB.V5CB1DBRec
                    'Edit data.
                    Select Case Me.Text
                        ' A Continue For inside this Select continues the record loop, so the item
                        ' is skipped without writing any export line.
                        Case "Insurance Planning"
                            ' The handlers called with "InProcess" in this Select are called again
                            ' with "Present" after all files, except ProcEstate, which gets no
                            ' Present step in the closing Select.
                            ProcInsurance(i, "InProcess")
                        Case "Convert Sets With SubItems"
                            ProcConvertSets(i, "InProcess")
                        Case "Find Text"
                            ' ProcFindText and ProcMergeStdDB get only the record index, with no
                            ' phase text, and have no closing step in the final Select.
                            ProcFindText(i)
                        Case "Analysis Tools - Want List"
                            ProcAnalyzeWant(I, "InProcess")
                        Case "Analysis Tools - Buy/Sell"
                            ProcAnalyzeBuy(I, "InProcess")
                        Case "Analysis Tools - Storage"
                            ProcAnalyzeStorage(I, "InProcess")
                        Case "Merge data with standard database information"
                            ProcMergeStdDB(i)
                        ' These three jobs share ProcRecalculate, which gets the caption to tell
                        ' them apart.
                        Case "Recalculate All Totals", "Apply Value Update", "Calculate Bullion Content"
                            ProcRecalculate(i, Me.Text)
                            Continue For
                        ' Exit For leaves only the record loop. Totals for this file are still
                        ' updated below, and the next file is processed.
                        Case "Check for consistency of coin numbering"
                            If MyCollectibleType <> "Coin" Then
                                Exit For
                            End If
                            ProcCheckForBadNumbers(i, "InProcess")
                        Case "Change Picture Path"
                            ProcPicturePath(i)
                        ' Both "-H" and "-h" captions are listed, so either one reaches
                        ' ProcInventoryCode. The prefix comes from the file name worked out above.
                        Case "Assign Inventory Code-C", "Assign Inventory Code-H", "Assign Inventory Code-h", "Assign Inventory Code-U", "Assign Inventory Code-D", "Assign Inventory Code-V"
                            ProcInventoryCode(i, "InProcess", prefix)
                            Continue For
                        Case "Estate Summary"
                            ProcEstate(i, "InProcess")
                        Case "Export To Mobile"
                            ' Dim with an initializer inside the loop runs for every record, so
                            ' these start empty for each item and never carry a previous item's
                            ' dates into its line.
                            Dim tmpDate1 As String = ""
                            Dim tmpDate3 As String = ""
                            Dim tmpDate2 As String = ""
                            ' A failure while formatting leaves the later date strings empty and
                            ' skips the 12/30/1899 blanking for this item.
                            Try
                                ' The "/" in a custom date pattern is the current culture's date
                                ' separator, so the text built here, and the compares below,
                                ' follow the machine's regional settings.
                                tmpDate1 = Format(V8CB0Record.DB0Date(1), "MM/dd/yyyy")
                                tmpDate3 = Format(V8CB0Record.DB0Date(2), "MM/dd/yyyy")
                                ' Only the four-digit year of DB0Date(3) is exported. For example,
                                ' a date in 2015 becomes "2015".
                                tmpDate2 = Format(Year(V8CB0Record.DB0Date(3)), "0000")
                                ' A date that formats as 12/30/1899 is exported as an empty
                                ' column.
                                If Trim(tmpDate1) = "12/30/1899" Then
                                    tmpDate1 = ""
                                End If
                                If Trim(tmpDate3) = "12/30/1899" Then
                                    tmpDate3 = ""
                                End If
                            Catch ex As Exception

                            End Try
                            ' Line feeds and carriage returns are removed and commas become
                            ' semicolons, so each item stays on one CSV line with a fixed column
                            ' count. The cleaned value is written back into the loaded record, and
                            ' the line builder below reads it from there.
                            Dim tmpstring As String = Trim(V8CB0Record.DBIS128(1))
                            ' Line breaks are removed outright, not turned into spaces, so "a" &
                            ' vbCrLf & "b" becomes "ab".
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            ' A comma becomes a semicolon, so "Gold, proof" is stored back as
                            ' "Gold; proof" and no longer splits the CSV column.
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB0Record.DBIS128(1) = tmpstring
                            tmpstring = Trim(V8CB1Record.DBISNote)
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB1Record.DBISNote = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS256(1))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB0Record.DBIS256(1) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS64(3))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB0Record.DBIS64(3) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS256(3))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB0Record.DBIS256(3) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(1))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB0Record.DBIS32(1) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(2))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB0Record.DBIS32(2) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(3))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB0Record.DBIS32(3) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(4))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB0Record.DBIS32(4) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(5))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB0Record.DBIS32(5) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(6))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB0Record.DBIS32(6) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(25))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB0Record.DBIS32(25) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(8))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB0Record.DBIS32(8) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(24))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB0Record.DBIS32(24) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(28))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB0Record.DBIS32(28) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(29))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB0Record.DBIS32(29) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(14))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB0Record.DBIS32(14) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(18))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB0Record.DBIS32(18) = tmpstring
                            ' Only entry 0 of the estate strings is cleaned here, because it is
                            ' the only estate entry the mobile line writes.
                            tmpstring = Trim(V8CB1Record.DBIEstate32(0))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB1Record.DBIEstate32(0) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS16(2))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB0Record.DBIS16(2) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS16(3))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB0Record.DBIS16(3) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS16(4))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB0Record.DBIS16(4) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS16(5))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB0Record.DBIS16(5) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS8(1))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB0Record.DBIS8(1) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS8(2))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB0Record.DBIS8(2) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS12(3))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB0Record.DBIS12(3) = tmpstring
                            ' After this block every text field the mobile line writes through
                            ' Trim or ToString has been cleaned. The two picture paths are cleaned
                            ' by MacCsvField as they are written instead.
                            tmpstring = Trim(V8CB1Record.DBISNotePlus)
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            V8CB1Record.DBISNotePlus = tmpstring
                            ' Columns are positional. Adding, removing or reordering a field
                            ' shifts every later column. The first two columns are the record
                            ' index i and the collection file name.
                            thisLine = i.ToString + "," + V8CollectDB.FileName + ","
                            ' After i and the file name, column 3 holds DBIC(14) and column 4
                            ' DBIS32(2). Numeric values go in through ToString and are not cleaned
                            ' like the text fields.
                            thisLine = thisLine & V8CB0Record.DBIC(14).ToString & "," & Trim(V8CB0Record.DBIS32(2)) & "," & V8CB0Record.DBIC(9).ToString & "," & V8CB0Record.DBIC(10).ToString & ","
                            thisLine = thisLine & Trim(V8CB0Record.DBIS32(4)) & "," & V8CB0Record.DBIL(15).ToString & "," & V8CB0Record.DBIC(0).ToString & "," & Trim(V8CB0Record.DBIS32(5)) & ","
                            thisLine = thisLine & Trim(V8CB0Record.DBIS32(3)) & "," & V8CB0Record.DBIS32(25).ToString & "," & V8CB0Record.DBICCalc(1).ToString & "," & V8CB0Record.DBIC(2).ToString & ","
                            thisLine = thisLine & Trim(V8CB0Record.DBIS32(28)) & "," & Trim(V8CB0Record.DBIS8(1)) & "," & V8CB0Record.DBIS32(29).ToString & "," & Trim(V8CB0Record.DBIS32(8)) & ","
                            thisLine = thisLine & Trim(V8CB0Record.DBIS256(1)) & "," & Trim(V8CB1Record.DBISNotePlus) & "," & V8CB0Record.DBIS16(5).ToString & "," & Trim(V8CB0Record.DBIS12(3)) & ","
                            thisLine = thisLine & Trim(V8CB1Record.DBIEstate32(0)) & "," & Trim(V8CB0Record.DBIS32(6)) & "," & V8CB0Record.DBIC(4).ToString & "," & Trim(V8CB0Record.DBIS16(2)) & ","
                            thisLine = thisLine & Trim(V8CB0Record.DBIS32(24)) & "," & Trim(V8CB0Record.DBIS32(14)) & "," & V8CB0Record.DBIC(7).ToString & "," & Trim(V8CB0Record.DBIS8(2)) & ","
                            ' MacCsvField cleans the picture path as it is written, and it also
                            ' replaces non-breaking spaces, a step the mobile cleaning block above
                            ' does not apply to the other text columns.
                            thisLine = thisLine & MacCsvField(V8CB1Record.DBIS64Pic(0)) & "," & tmpDate1 & "," & Trim(V8CB0Record.DBIS32(1)) & "," & Trim(V8CB0Record.DBIS128(1)) & ","
                            thisLine = thisLine & V8CB0Record.DBIL(1).ToString & ","
                            ' The mobile export writes these flags as Yes/No. The Mac export
                            ' writes Boolean.ToString, which is True/False.
                            If V8CB0Record.DB0Bool(4) Then
                                thisLine = thisLine & "Yes,"
                            Else
                                thisLine = thisLine & "No,"
                            End If
                            thisLine = thisLine & V8CB0Record.DBIC(1).ToString & ","
                            ' DBIS32(18) is written without Trim here, but the cleaning above
                            ' already trimmed it, so the column text is the same as if it were.
                            thisLine = thisLine & Trim(V8CB0Record.DBIS64(3)) & "," & V8CB0Record.DBIS32(18) & "," & Trim(V8CB0Record.DBIS16(3)) & "," & Trim(V8CB0Record.DBIS16(4)) & ","
                            If V8CB0Record.DB0Bool(1) Then
                                thisLine = thisLine & "Yes,"
                            Else
                                thisLine = thisLine & "No,"
                            End If
                            ' tmpDate3 comes before tmpDate2 in the line, so the full date taken
                            ' from DB0Date(2) precedes the year taken from DB0Date(3).
                            thisLine = thisLine & V8CB0Record.DBIC(3).ToString & "," & tmpDate3 & "," & tmpDate2 & "," & Trim(V8CB1Record.DBISNote) & ","
                            ' The mobile line ends with the second picture path and has no
                            ' trailing comma.
                            thisLine = thisLine & V8CB0Record.DBIC(8).ToString & "," & MacCsvField(V8CB1Record.DBIS64Pic(1))
                            ' Every item of every file goes through the one fileExpMob writer; it
                            ' is closed only by the closing Select or by the Catch.
                            fileExpMob.WriteLine(thisLine)
                        Case "Export To MAC"
                            Dim tmpDate1 As String = ""
                            Dim tmpDate3 As String = ""
                            Dim tmpDate2 As String = ""
                            Dim tmpCoInvC As String = ""
                            Try
                                tmpDate1 = Format(V8CB0Record.DB0Date(1), "MM/dd/yyyy")
                                tmpDate3 = Format(V8CB0Record.DB0Date(2), "MM/dd/yyyy")
                                tmpDate2 = Format(Year(V8CB0Record.DB0Date(3)), "0000")
                                ' The Mac export compares against its own date text, which differs
                                ' from the one the mobile export checks, so the same stored date
                                ' can be blanked in one export and written in full in the other.
                                If Trim(tmpDate1) = "12/31/1899" Then
                                    tmpDate1 = ""
                                End If
                                If Trim(tmpDate3) = "12/31/1899" Then
                                    tmpDate3 = ""
                                End If
                            Catch ex As Exception

                            End Try
                            ' The Mac export also replaces Chr(160), the non-breaking space, with
                            ' an ordinary space.
                            Dim tmpstring As String = Trim(V8CB0Record.DBIS128(1))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            ' Chr(160) is replaced after the comma step, so "A," & Chr(160) & "B"
                            ' becomes "A; B".
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB0Record.DBIS128(1) = tmpstring
                            tmpstring = Trim(V8CB1Record.DBISNote)
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB1Record.DBISNote = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS256(1))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB0Record.DBIS256(1) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS64(3))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB0Record.DBIS64(3) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS256(3))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB0Record.DBIS256(3) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(1))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB0Record.DBIS32(1) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(2))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB0Record.DBIS32(2) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(3))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB0Record.DBIS32(3) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(4))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB0Record.DBIS32(4) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(5))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB0Record.DBIS32(5) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(6))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB0Record.DBIS32(6) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(25))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB0Record.DBIS32(25) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(8))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB0Record.DBIS32(8) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(24))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB0Record.DBIS32(24) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(28))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB0Record.DBIS32(28) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(29))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB0Record.DBIS32(29) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(14))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB0Record.DBIS32(14) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS32(18))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB0Record.DBIS32(18) = tmpstring
                            tmpstring = Trim(V8CB1Record.DBIEstate32(0))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB1Record.DBIEstate32(0) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS16(2))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB0Record.DBIS16(2) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS16(3))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB0Record.DBIS16(3) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS16(4))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB0Record.DBIS16(4) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS16(5))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB0Record.DBIS16(5) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS8(1))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB0Record.DBIS8(1) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS8(2))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB0Record.DBIS8(2) = tmpstring
                            tmpstring = Trim(V8CB0Record.DBIS12(3))
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB0Record.DBIS12(3) = tmpstring
                            tmpstring = Trim(V8CB1Record.DBISNotePlus)
                            tmpstring = tmpstring.Replace(Chr(10), "")
                            tmpstring = tmpstring.Replace(Chr(13), "")
                            tmpstring = tmpstring.Replace(Chr(44), Chr(59))
                            tmpstring = tmpstring.Replace(Chr(160), " ")
                            V8CB1Record.DBISNotePlus = tmpstring
                            Select Case MyCollectibleType
                                ' Select Case takes the first Case that matches, so Casino Chip
                                ' items take this branch and get the coin layout.
                                Case "Coin", "Casino Chip"
                                    ' Coin rows put DBIL(15) in the fourth column. Paper money
                                    ' rows put a constant "1" in the same place.
                                    thisLine = i.ToString + "," + V8CollectDB.FileName + "," + MyGroupFolder + "," + V8CB0Record.DBIL(15).ToString + ","
                                    ' For coins, columns 5 to 8 are DBIS32(3), DBIS8(1),
                                    ' DBIS32(14) and DBIS128(1).
                                    thisLine = thisLine & Trim(V8CB0Record.DBIS32(3)) & "," & Trim(V8CB0Record.DBIS8(1)) & "," & Trim(V8CB0Record.DBIS32(14)) & "," & Trim(V8CB0Record.DBIS128(1)) & ","
                                    thisLine = thisLine & Trim(V8CB0Record.DBIS32(28)) & "," & Trim(V8CB0Record.DBIS32(29)) & "," & Trim(V8CB0Record.DBIS32(5)) & "," & Trim(V8CB0Record.DBIS16(3)) & ","
                                    ' DBIS8(4) and DBIS8(5) are not in the cleaning block above,
                                    ' so MacCsvField cleans them as they are written.
                                    thisLine = thisLine & Trim(V8CB0Record.DBIS16(4)) & "," & Trim(V8CB0Record.DBIS16(5)) & "," & Trim(V8CB0Record.DBIS32(8)) & "," & MacCsvField(V8CB0Record.DBIS8(4)) & ","
                                    thisLine = thisLine & MacCsvField(V8CB0Record.DBIS8(5)) & "," & MacCsvField(V8CB1Record.DBIS64Pic(0)) & "," & MacCsvField(V8CB1Record.DBIS64Pic(1)) & "," & V8CB0Record.DBIC(7).ToString & ","
                                    ' The " ," groups are empty placeholder columns that keep
                                    ' later fields at fixed positions for every collectible type.
                                    thisLine = thisLine & V8CB0Record.DBIC(8).ToString & ", , , ,"
                                    ' Counting from the start, this first coin section fills
                                    ' columns 1 to 28: the two pictures are columns 18 and 19,
                                    ' DBIC(7) and DBIC(8) are 20 and 21, and 22 to 28 are blank.
                                    thisLine = thisLine & " , , , ,"
                                Case "Currency", "Paper Money"
                                    thisLine = i.ToString + "," + V8CollectDB.FileName + "," + MyGroupFolder + "," + "1" + ","
                                    ' Paper money fills the same positions from other fields:
                                    ' column 6 is DBIS12(1) where coins write DBIS8(1), and column
                                    ' 8 is DBIS128(2) where coins write DBIS128(1).
                                    thisLine = thisLine & Trim(V8CB0Record.DBIS32(3)) & "," & MacCsvField(V8CB0Record.DBIS12(1)) & "," & Trim(V8CB0Record.DBIS16(4)) & "," & MacCsvField(V8CB0Record.DBIS128(2)) & ","
                                    thisLine = thisLine & Trim(V8CB0Record.DBIS32(28)) & "," & Trim(V8CB0Record.DBIS32(29)) & "," & MacCsvField(V8CB0Record.DBIS32(9)) & "," & Trim(V8CB0Record.DBIS8(1)) & ","
                                    ' The leading comma adds an empty column 13, DBIS32(8) lands
                                    ' in column 14, and ",,," leaves columns 15 and 16 empty.
                                    thisLine = thisLine & "," & Trim(V8CB0Record.DBIS32(8)) & ",,,"
                                    ' The leading comma leaves column 17 empty, so the pictures
                                    ' land in columns 18 and 19 and DBIL(2) in 20, matching the
                                    ' coin layout. After the next two lines this section also ends
                                    ' at column 28.
                                    thisLine = thisLine & "," & MacCsvField(V8CB1Record.DBIS64Pic(0)) & "," & MacCsvField(V8CB1Record.DBIS64Pic(1)) & "," & V8CB0Record.DBIL(2).ToString & ","
                                    thisLine = thisLine & ", , , ,"
                                    thisLine = thisLine & " , , , ,"
                                Case "Ancient Coin"
                                Case "Casino Chip"
                            End Select
                            ' This second type-specific section continues the columns the first
                            ' one started. Both selects must list the same types so the shared
                            ' tail below lines up.
                            Select Case MyCollectibleType
                                Case "Coin", "Casino Chip"
                                    ' Coins write DBIS32(13) before DBIS32(12), in columns 30 and
                                    ' 31, while paper money writes them in index order.
                                    thisLine = thisLine & MacCsvField(V8CB0Record.DBIS32(11)) & "," & MacCsvField(V8CB0Record.DBIS32(13)) & "," & MacCsvField(V8CB0Record.DBIS32(12)) & "," & Trim(V8CB0Record.DBIS8(2)) & ","
                                    thisLine = thisLine & MacCsvField(V8CB0Record.DBIS8(3)) & "," & MacCsvField(V8CB0Record.DBIS16(1)) & "," & MacCsvField(V8CB0Record.DBIS8(6)) & "," & V8CB0Record.DBIL(4).ToString & ","
                                    thisLine = thisLine & V8CB0Record.DBIL(5).ToString & ", , , ,"
                                    ' This coin section runs from column 29 to 44: DBIL(4) and
                                    ' DBIL(5) are 36 and 37, 38 to 41 are blank, and the three
                                    ' Boolean flags, written as True or False, are 42 to 44.
                                    thisLine = thisLine & " ," & V8CB0Record.DB0Bool(2).ToString & "," & V8CB0Record.DB0Bool(13).ToString & "," & V8CB0Record.DB0Bool(7).ToString & ","
                                Case "Paper Money", "Currency"
                                    thisLine = thisLine & MacCsvField(V8CB0Record.DBIS32(11)) & "," & MacCsvField(V8CB0Record.DBIS32(12)) & "," & MacCsvField(V8CB0Record.DBIS32(13)) & "," & Trim(V8CB0Record.DBIS16(3)) & ","
                                    thisLine = thisLine & MacCsvField(V8CB0Record.DBIS16(8)) & "," & MacCsvField(V8CB0Record.DBIS32(15)) & "," & MacCsvField(V8CB0Record.DBIS16(7)) & "," & MacCsvField(V8CB0Record.DBIS32(10)) & ","
                                    ' Paper money reaches column 44 as well: the empty column 37,
                                    ' DBIS16(6) in 38, then blanks in 39 to 44.
                                    thisLine = thisLine & "," & MacCsvField(V8CB0Record.DBIS16(6)) & ",,,"
                                    thisLine = thisLine & " , , , ,"
                                Case "Ancient Coin"
                                Case "Casino Chip"
                            End Select
                            Select Case MyCollectibleType
                                Case "Coin", "Casino Chip"
                                    ' The coin inventory code comes from DBIS12(3), and the paper
                                    ' money code from DBIS16(1). Both are written in the same
                                    ' column near the end of the line.
                                    tmpCoInvC = Trim(V8CB0Record.DBIS12(3))
                                    tmpCoInvC = tmpCoInvC.Replace(Chr(160), " ")
                                Case "Paper Money", "Currency"
                                    tmpCoInvC = MacCsvField(V8CB0Record.DBIS16(1))
                                    tmpCoInvC = tmpCoInvC.Replace(Chr(160), " ")
                                Case "Ancient Coin"
                                Case "Casino Chip"
                            End Select
                            ' From here on, the tail is the same for every collectible type.
                            thisLine = thisLine & V8CB0Record.DBIL(4).ToString & "," & V8CB0Record.DBIL(5).ToString & ", , ,"
                            thisLine = thisLine & " , , , ,"
                            thisLine = thisLine & " , , , ,"
                            thisLine = thisLine & " , , , ,"
                            ' DBIC(9) is column 61, DBIC(0) 62, DBIC(10) 63 and DBIC(14) 64. A
                            ' column added anywhere before this point shifts all of them.
                            thisLine = thisLine & V8CB0Record.DBIC(9).ToString & "," & V8CB0Record.DBIC(0).ToString & "," & V8CB0Record.DBIC(10).ToString & "," & V8CB0Record.DBIC(14).ToString & ","
                            thisLine = thisLine & Trim(V8CB0Record.DBIS32(2)) & "," & Trim(V8CB0Record.DBIS32(6)) & "," & Trim(V8CB0Record.DBIS32(4)) & "," & V8CB0Record.DBIL(0).ToString & ","
                            thisLine = thisLine & Trim(V8CB0Record.DBIS32(25)) & "," & V8CB0Record.DBIC(2).ToString & "," & Trim(V8CB0Record.DBIS256(1)) & "," & Trim(V8CB1Record.DBISNotePlus) & ","
                            ' tmpCoInvC is trimmed again as it is written, between the flag
                            ' IEstateBool(0) and DBIEstate32(0).
                            thisLine = thisLine & V8CB1Record.IEstateBool(0).ToString & "," & Trim(tmpCoInvC) & "," & Trim(V8CB1Record.DBIEstate32(0)) & "," & V8CB0Record.DBIC(4).ToString & ","
                            thisLine = thisLine & Trim(V8CB0Record.DBIS16(2)) & "," & MacCsvField(V8CB1Record.DBIEstate32(1)) & "," & Trim(V8CB0Record.DBIS32(24)) & "," & Trim(V8CB1Record.DBISNote) & ","
                            thisLine = thisLine & V8CB1Record.IEstateBool(3).ToString & "," & MacCsvField(V8CB1Record.DBIS64Pic(2)) & "," & MacCsvField(V8CB1Record.DBIS64Pic(3)) & "," & MacCsvField(V8CB1Record.DBIS64Pic(4)) & ","
                            ' DBIC(11) is written here and again on the last line, as DBIC(0) is
                            ' on the last line and above, so each of these values appears in two
                            ' columns.
                            thisLine = thisLine & MacCsvField(V8CB1Record.DBIS64Pic(5)) & "," & tmpDate1 & "," & V8CB0Record.DBIL(1).ToString & "," & V8CB0Record.DBIC(11).ToString & ","
                            thisLine = thisLine & tmpDate3 & "," & V8CB1Record.IEstateBool(2).ToString & "," & Trim(V8CB0Record.DBIS32(1)) & "," & V8CB0Record.DB0Bool(1).ToString & ","
                            thisLine = thisLine & V8CB0Record.DBIC(3).ToString & "," & MacCsvField(V8CB1Record.DBIEstate32(2)) & "," & Trim(V8CB0Record.DBIS32(18)) & "," & V8CB0Record.DB0Bool(4).ToString & ","
                            thisLine = thisLine & V8CB0Record.DBIL(6).ToString & "," & V8CB0Record.DBIC(1).ToString & "," & tmpDate2 & "," & Trim(V8CB0Record.DBIS64(3)) & ","
                            ' The line ends with ", ", so the last column holds a single space.
                            thisLine = thisLine & MacCsvField(V8CB0Record.DBIS32(7)) & "," & V8CB0Record.DBIC(0).ToString & "," & V8CB0Record.DBIC(11).ToString & ", "
                            ' Both export jobs write through the same fileExpMob writer, so only
                            ' one of them can run at a time into it.
                            fileExpMob.WriteLine(thisLine)
                        Case "Grand Totals"
                            ProcGrandTotals(i)
                    End Select
                Next i
                ' Totals are updated with the cost, quantity and value field indexes found for
                ' this file's definition. This runs for every job except Grand Totals, including
                ' the export jobs.
                V8CollectDB.CostTotalIndex = IndexCost
                ' CostTotalType carries the field type captured right after the Cost lookup for
                ' this file's definition.
                V8CollectDB.CostTotalType = MyCostType
                V8CollectDB.QtyTotalIndex = IndexQty
                V8CollectDB.ValueTotalIndex = IndexLotValue
                ' UpdateTotals runs after the four settings just assigned, so they must stay above
                ' the call.
                V8CollectDB.UpdateTotals()
                ' This is a tab-separated line: the file name, then for each metal its name, item
                ' count and weight. The counters were reset at the start of this file, so the
                ' figures cover this one collection only.
                thisLine = V8CollectDB.FileName & vbTab & "Gold" & vbTab & bullionTotalGoldItems.ToString & vbTab & bullionTotalGoldWeight.ToString & vbTab
                thisLine = thisLine & "Silver" & vbTab & bullionTotalSilverItems.ToString & vbTab & bullionTotalSilverWeight.ToString & vbTab
                thisLine = thisLine & "Platinum" & vbTab & bullionTotalPlatinumItems.ToString & vbTab & bullionTotalPlatinumWeight.ToString & vbTab
                ' The finished line has 13 fields, the file name and three per metal, and ends
                ' with a tab.
                thisLine = thisLine & "Palladium" & vbTab & bullionTotalPalladiumItems.ToString & vbTab & bullionTotalPalladiumWeight.ToString & vbTab
                ' The line is built for every file but written only for bullion runs on Coin
                ' collections.
                If Me.Text = "Calculate Bullion Content" And MyCollectibleType = "Coin" Then
                    fileBA.WriteLine(thisLine)
                End If
            Next j
            ' After every file has been processed, each job gets its Present or closing step.
            ' Change Picture Path has none, so the form stays open.
            Select Case Me.Text
                Case "Convert Sets With SubItems"
                    ' i is the same variable as I, so each Present call gets the counter value
                    ' left by the last record loop that ran. With an empty folder that value is 0.
                    ProcConvertSets(i, "Present")
                Case "Analysis Tools - Buy/Sell"
                    ProcAnalyzeBuy(I, "Present")
                Case "Analysis Tools - Storage"
                    ProcAnalyzeStorage(I, "Present")
                Case "Analysis Tools - Want List"
                    ProcAnalyzeWant(I, "Present")
                Case "Recalculate All Totals", "Apply Value Update"
                    ' These jobs write no output file, so only the form is closed.
                    Me.Close()
                Case "Calculate Bullion Content"
                    'Close the bullion file
                    fileBA.Close()
                    'Close the form
                    Me.Close()
                Case "Export To Mobile", "Export To MAC"
                    'Close the CSV file
                    fileExpMob.Close()
                    'Close the form
                    Me.Close()
                Case "Check for consistency of coin numbering"
                    ' This Present step runs even when every coin file was cut short by the Exit
                    ' For above or when no Coin file was found.
                    ProcCheckForBadNumbers(i, "Present")
                Case "Insurance Planning"
                    ProcInsurance(i, "Present")
                Case "Change Picture Path"
                Case "Grand Totals"
                    ' Reset clears the columns and rows of UDSResults, then one "Coins" column and
                    ' one row are built holding only gblGrandTotals(0); slots 1 to 9 are not
                    ' placed in the results.
                    UDSResults.Reset()
                    UDSResults.Band.Columns.Add("Coins")
                    UDSResults.Rows.Add()
                    UDSResults.Rows(0).SetCellValue(0, gblGrandTotals(0))
                Case "Assign Inventory Code-C", "Assign Inventory Code-H", "Assign Inventory Code-h", "Assign Inventory Code-U", "Assign Inventory Code-D", "Assign Inventory Code-V"
                    ' The final pass gets an empty prefix, not the last file's prefix.
                    ProcInventoryCode(I, "Present", "")
            End Select
        Catch ex As Exception
            ' The Catch closes the export writer whenever it exists, whichever job was running,
            ' and leaves the form open behind the message.
            If fileExpMob IsNot Nothing Then
                fileExpMob.Close()
            End If
            MsgBox("Processing stopped: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Cleans one text value for a CSV column: Trim, remove line feeds and carriage returns, turn
    ''' commas into semicolons, then turn non-breaking spaces into ordinary spaces. For example "
    ''' Gold, 1oz " gives "Gold; 1oz". A Nothing value comes back as an empty string, because Trim
    ''' returns an empty string for Nothing. Both exports call it for fields that the in-place
    ''' cleaning blocks do not cover.
    ''' </summary>
    Private Function MacCsvField(ByVal value As String) As String
        Dim s As String = Trim(value)
        s = s.Replace(Chr(10), "")
        s = s.Replace(Chr(13), "")
        s = s.Replace(Chr(44), Chr(59))
        Return s.Replace(Chr(160), " ")
    End Function
End Class
