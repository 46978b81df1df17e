' Exports every collection found under the group folders of GblDataDirectory as comma-separated
' lines written to fileExpMob, and can also write a tab-separated bullion summary line per
' collection to fileBA. For each group folder and each .cl8 file in it, the collection database is
' opened and its header names a collectible type. The screen definition for that type then fills
' the UDSCollectible grid and supplies the field indexes. Each data record is read, its text
' fields are stripped of line breaks, commas and non-breaking spaces, and it is written as one
' line whose leading columns depend on the type. State such as thisLine, the Index values, the
' output writers and the bullion totals lives on the class and is overwritten for each collection,
' and the method closes fileExpMob and the form once every group has been exported.
Imports DisplayWin
Imports Infragistics.Win.UltraWinGrid
Imports Microsoft.VisualBasic.FileIO
Imports System.Diagnostics.FileVersionInfo
Imports Database

Partial Public Class CollectionProcessing
    Inherits DisplayWin.DisplayWin

    ''' <summary>
    ''' fileExpMob must already be open for writing when this is called, and so must fileBA when the
    ''' form caption is "Calculate Bullion Content", because both are written to here without being
    ''' opened. The whole export runs on the calling thread.
    ''' </summary>
    Public Sub CollectionDataProcessAllGroupsDetailed(ByVal UpMode As String)

        ' Examine all collections and print descriptive data for the Member.
        Dim i1 As Integer
        ' kk walks screen-definition record numbers and MyRecNum walks collection record numbers;
        ' both loops start at record 4.
        Dim kk As Long
        Dim MyRecNum As Long
        Dim j1 As Long
        ' Holds the collection file name with its directory and final extension removed, built one
        ' character at a time below.
        Dim CollName As String
        ' Holds a per-type text value placed in the common tail columns. It is chosen after the
        ' type-specific columns are built.
        Dim PDate3 As String
        ' PDate and PDate2 hold DB0Date(1) and DB0Date(2) as MM/dd/yyyy text, or an empty string
        ' when the date is blank or cannot be formatted.
        Dim PDate As String
        Dim PDate2 As String
        ' Four-digit year taken from DB0Date(3), for example "1964", or empty if formatting fails.
        Dim IssueYear As String

        ' Any exception, in any group or collection, ends the whole export. The handler closes
        ' fileExpMob and shows the message, and the form is left open in that case.
        Try
            ' ReDim without Preserve allocates new arrays whose argument is the upper bound.
            ' DBIL(15) therefore has 16 slots, indices 0 through 15, and index 15 is the highest
            ' DBIL slot the export reads.
            ReDim V8CB0Record.DBIL(15) ' list/long 4 bytes each
            ReDim V8CB0Record.DBIC(15)
            ReDim V8CB0Record.DBICCalc(15)
            ReDim V8CB0Record.DB0Date(15)
            ReDim V8CB0Record.DB0Bool(15)

            ' DBIS32(35) gives 36 slots; the export reads DBIS32 slots up to index 29, and DBIS16
            ' slots up to index 8.
            ReDim V8CB0Record.DBIS8(11) ' 8-byte string
            ReDim V8CB0Record.DBIS12(11) ' 12-byte string
            ReDim V8CB0Record.DBIS16(19)
            ReDim V8CB0Record.DBIS32(35)
            ReDim V8CB0Record.DBIS64(11) ' 64-byte string
            ReDim V8CB0Record.DBIS128(11) ' 128-byte string
            ReDim V8CB0Record.DBIS256(7) ' 256-byte string
            ReDim V8CB0Record.DBIS512(5) ' 512-byte string

            ReDim V8CB0Record.DBICValHistory(15)
            ReDim V8CB0Record.DBICValDelta(15)
            ReDim V8CB0Record.DBICValFlag(15)
            ReDim V8CB0Record.DBIBullionPars(1)

            ' The export reads DBIS64Pic slots 0 to 5, DBIEstate32 slots 0 to 2 and IEstateBool
            ' slots 0, 2 and 3 from the second record part.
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

            ReDim tmpV8CB0Record.DBIL(15) ' list/long 4 bytes each
            ReDim tmpV8CB0Record.DBIC(15)
            ReDim tmpV8CB0Record.DBICCalc(15)
            ReDim tmpV8CB0Record.DB0Date(15)
            ReDim tmpV8CB0Record.DB0Bool(15)

            ReDim tmpV8CB0Record.DBIS8(11) ' 8-byte string
            ReDim tmpV8CB0Record.DBIS12(11) ' 12-byte string
            ReDim tmpV8CB0Record.DBIS16(19)
            ReDim V8CB0Record.DBIS32(35)
            ReDim V8CB0Record.DBIS64(11) ' 64-byte string
            ReDim V8CB0Record.DBIS128(11) ' 128-byte string
            ReDim V8CB0Record.DBIS256(7) ' 256-byte string
            ReDim V8CB0Record.DBIS512(5) ' 512-byte string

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

            ' The grid below copies slots 0 to 3 of the link fields, constants and field names,
            ' and slots 0 to 2 of the link operators.
            ReDim V8CollDefRecord.CSRLinkFields(4)
            ReDim V8CollDefRecord.CSRLinkOps(3)
            ReDim V8CollDefRecord.CSRLinkConstant(4)
            ReDim V8CollDefRecord.CSRLinkFNames(3)

            ' CSRThumbs is two-dimensional, with 6 by 5 slots.
            ReDim V8CollHeaderRecord.CSRThumbs(5, 4)
            ReDim V8CollHeaderRecord.CSRQSID(5)
            ReDim V8CollHeaderRecord.CSRQSOper(5)
            ReDim V8CollHeaderRecord.CSRQSValue(5)


            ' GetDirectories returns only the immediate subfolders of GblDataDirectory, and each
            ' one is treated as a group. ArrayList.Adapter wraps the returned list so it can be
            ' indexed through nextDir.
            nextDir = ArrayList.Adapter(My.Computer.FileSystem.GetDirectories(GblDataDirectory))

            ' If the data directory has no subfolders, nothing is written and the method still
            ' goes on to close fileExpMob and the form.
            For i1 = 0 To nextDir.Count - 1
                ' GetName keeps only the last path segment. That name is written as the group
                ' column and is used to rebuild the folder path.
                MyGroupFolder = My.Computer.FileSystem.GetName(nextDir(i1))

                ' GetFiles lists only the .cl8 files in the group folder, so each listed
                ' file is treated as a collection. GblDataDirectory must end with a path
                ' separator, because the folder name is appended to it directly.
                nextFile = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(GblDataDirectory & MyGroupFolder & "\", Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "*.cl8"))
                ' A group folder with no .cl8 files skips this loop entirely, so it adds no lines
                ' and no totals.
                For j1 = 0 To nextFile.Count - 1
                    ' The directory and extension are rebuilt from the group folder instead of
                    ' being taken from nextFile(j1). FileName must therefore be the bare name
                    ' computed below.
                    V8CollectDB.MainDir = GblDataDirectory & MyGroupFolder & "\"
                    V8CollectDB.FileExt = ".cl8"

                    CollName = ""
                    ' Mid is 1-based, so i2 runs from the first to the last character of the full
                    ' path.
                    For i2 As Integer = 1 To Len(nextFile(j1))
                        ' The pattern's character class matches a backslash or a forward slash.
                        ' Clearing CollName at each separator keeps only the text after the last
                        ' one.
                        If Mid(nextFile(j1), i2, 1) Like "[\/]" Then
                            CollName = ""
                        ElseIf Mid(nextFile(j1), i2, 1) = "." Then
                            ' Only a dot followed by exactly three characters ends the scan; any
                            ' other dot is kept. For "G\A.b.cl8", Len is 9, so the dot at position
                            ' 6 stops the scan while the dot at 4 is kept, giving "A.b".
                            If i2 = Len(nextFile(j1)) - 3 Then
                                Exit For
                            Else
                                CollName = CollName & Mid(nextFile(j1), i2, 1)
                            End If
                        Else
                            CollName = CollName & Mid(nextFile(j1), i2, 1)
                        End If
                    Next i2
                    ' The extension is supplied separately by FileExt, so FileName carries only
                    ' the bare name.
                    V8CollectDB.FileName = CollName
                    ' The "All" definition is loaded first only to resolve IndexHeir. It is
                    ' replaced further down by the type's own definition, so IndexHeir is the only
                    ' index taken from "All".
                    V8CollDef.MainDir = GblMainDirectory & "Video\"
                    V8CollDef.FileName = "All"
                    V8CollDef.FileExt = ".vsd"
                    V8CollDef.DB_CollScreenDBInit()
                    IndexHeir = V8CollDef.GetIndexes("Heir")

                    ' The chart is hidden for the whole export.
                    UChart.Visible = False


                    ' ***** Initialize record and buffers

                    V8CollectDB.DB_V5CB0DBInit()

                    ' ***** Open files
                    V8CollectDB.DBFileGetHdr()
                    ' This must follow DBFileGetHdr, since it copies the header that call just
                    ' read.
                    V8CollectHeader = V8CollectDB.CollectHeaderDBRec

                    ' Select appropriate Collection Header Screen for Specific type.
                    MyCollectibleType = Trim(V8CollectHeader.CollectibleTypeName)
                    ' The area is set to "Coin" here. The type name read from the header chooses
                    ' the layout, and types outside the Coin area are skipped below.
                    AVUCollectibleType = "Coin"

                    ' Bypass Collectible Types not of Interest for now

                    If (AVUCollectibleType = "Coin" And MyCollectibleType <> "Coin" And MyCollectibleType <> "Casino Chip") Or (AVUCollectibleType = "Currency" And MyCollectibleType <> "Paper Money" And MyCollectibleType <> "Currency") Then
                        ' This Continue For moves on to the next file in the j1 loop, so a skipped
                        ' collection adds no grid rows, no export lines and no totals. For
                        ' example, a header type of "Paper Money" with the area set to "Coin"
                        ' meets the first clause and is skipped.
                        Continue For
                    End If

                    ' The trimmed header type name becomes the definition file name, so a "Casino
                    ' Chip" collection loads "Casino Chip.vsd" from the Video folder under
                    ' GblMainDirectory.
                    V8CollDef.MainDir = GblMainDirectory & "Video\"
                    V8CollDef.FileName = MyCollectibleType
                    V8CollDef.FileExt = ".vsd"

                    '    *****  Collectible Header Screen Def File Access
                    V8CollDef.DB_CollScreenDBInit()

                    ' The grid is cleared for each collection, so it lists only the current type's
                    ' fields.
                    UDSCollectible.Rows.Clear()

                    ' Listing starts at record 4, so definition records 0 through 3 never appear
                    ' in the grid. A definition with four or fewer records leaves the grid empty.
                    For kk = 4 To V8CollDef.DBInfo.DBNumRecords - 1
                        V8CollDef.DBFileGet(kk)
                        V8CollDefRecord = V8CollDef.CollScreenDBRec
                        ' Records captioned DELETEDFIELD are skipped, so the grid can have fewer
                        ' rows than definition records.
                        If Trim(V8CollDefRecord.CSRScreenCap) = "DELETEDFIELD" Then
                            Continue For
                        End If
                        UDSCollectible.Rows.Add()
                        ' Rows.Add appends the new row at the end, so Count - 1 addresses it. The
                        ' Tag keeps the definition record number, which need not match the row
                        ' position once deleted fields are skipped.
                        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).Tag = kk
                        ' Column layout: 0 is CSRSMDN, 1 the caption, 2 to 5 the link fields, 6 to
                        ' 8 the link operators, 9 to 12 the constants, 13 to 16 the link field
                        ' names and 17 CSRSMDI.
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
                    Next kk

                    '  *****************************************************************************************
                    '  ************************ Get the Field Index for general fields which may not exist for some types


                    IndexLotValue = V8CollDef.GetIndexes("Lot Value")
                    ' These lookups run after the type-specific definition is loaded, and again
                    ' for every collection, so each index refers to the current type's layout.
                    IndexQty = V8CollDef.GetIndexes("Quantity")
                    IndexLocation = V8CollDef.GetIndexes("Location")
                    IndexContainer = V8CollDef.GetIndexes("Container")
                    IndexDate = V8CollDef.GetIndexes("Date")
                    IndexMM = V8CollDef.GetIndexes("Mint")
                    IndexVariety = V8CollDef.GetIndexes("Variety")

                    ' ****** Commerative Detail Arrays
                    IndexCoinType = V8CollDef.GetIndexes("Coin Type")
                    IndexValueInfo = V8CollDef.GetIndexes("Value Info")
                    IndexInventoryCode = V8CollDef.GetIndexes("Inventory Code")
                    IndexCost = V8CollDef.GetIndexes("Cost")
                    ' IndexFieldType is read directly after the Cost lookup, and the value is
                    ' later handed to the totals as CostTotalType.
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

                    ' ******** Paper Money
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
                    MyCoinWorldAskIndex = V8CollDef.GetIndexes("Coin World Ask")
                    MyCDNAskIndex = V8CollDef.GetIndexes("CDN-Ask")
                    MyCDNBidINdex = V8CollDef.GetIndexes("CDN-Bid")

                    ' Both status labels name the current collection, and Refresh forces the
                    ' repaint while this loop keeps the thread busy.
                    ULStatus.Text = "Updating collection: " + V8CollectDB.FileName
                    ULStatus.Refresh()
                    ULStatus3.Text = "Updating collection: " + V8CollectDB.FileName
                    ULStatus3.Refresh()

                    ' Reads start at record 4 and advance by 2, and each read supplies both record
                    ' parts. With DBNumRecords = 10, records 4, 6 and 8 are exported. A collection
                    ' with four or fewer records writes no lines, but its totals are still
                    ' updated.
                    For MyRecNum = 4 To V8CollectDB.DBInfo.DBNumRecords - 1 Step 2

                        ' MyRecNum Mod 10 = 8 holds for 8, 18, 28 and so on, which is every fifth
                        ' record read. The label then shows MyRecNum / 2, so record 8 shows
                        ' "Record 4" and record 18 shows "Record 9".
                        If MyRecNum Mod 10 = 8 Then
                            ULStatus.Text = "Updating collection: " + V8CollectDB.FileName + " Record " + Format(MyRecNum / 2, "#0")
                            ULStatus.Refresh()
                        End If

                        ' The cleaning steps below write back into V8CB0Record and V8CB1Record,
                        ' and the output line is then built from those values.
                        V8CollectDB.DBFileGet(MyRecNum)
                        V8CB0Record = V8CollectDB.V5CB0DBRec
                        V8CB1Record = V8CollectDB.V5CB1DBRec

                        ' Resetting these for each record keeps a previous record's dates out of
                        ' this line when formatting fails partway.
                        PDate2 = ""
                        PDate = ""
                        IssueYear = ""
                        PDate3 = ""
                        Try
                            ' If any of these three lines throws, control jumps to the Catch
                            ' block, and the values not yet assigned stay empty.
                            PDate = Format(V8CB0Record.DB0Date(1), "MM/dd/yyyy")
                            PDate2 = Format(V8CB0Record.DB0Date(2), "MM/dd/yyyy")
                            ' Format with "0000" pads the year to four digits, so year 5 becomes
                            ' "0005".
                            IssueYear = Format(Year(V8CB0Record.DB0Date(3)), "0000")
                            ' A date that formats as 12/30/1899 is exported as an empty column.
                            ' IssueYear gets no such check and is written as formatted.
                            If Trim(PDate) = "12/30/1899" Then
                                PDate = ""
                            End If
                            If Trim(PDate2) = "12/30/1899" Then
                                PDate2 = ""
                            End If
                        Catch exc As Exception
                            ' DO NOTHING MOST ARE NO VALUE
                        End Try
                        ' *** Take out any new lines
                        ' ****************** Clean up record
                        Dim MyText As String
                        ' Each block trims the text, removes LF and CR so the record stays on one
                        ' output line, turns commas into semicolons so the text cannot add CSV
                        ' columns, and turns Chr(160) into a space. For example, " Lot, A"
                        ' followed by CR LF becomes "Lot; A".
                        MyText = Trim(V8CB0Record.DBIS128(1)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        ' Every field later appended with Trim is cleaned in one of these blocks,
                        ' while fields passed to MacCsvField are not cleaned here. A new field
                        ' appended with Trim needs its own block.
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS128(1) = MyText

                        ' The same cleaning applies to the single note string of the second record
                        ' part.
                        MyText = Trim(V8CB1Record.DBISNote).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB1Record.DBISNote = MyText

                        MyText = Trim(V8CB0Record.DBIS256(1)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS256(1) = MyText

                        ' Trim runs before the line breaks are removed, so spaces that were in
                        ' front of a removed break can remain. The Trim applied when the field is
                        ' appended to the line removes them.
                        MyText = Trim(V8CB0Record.DBIS64(3)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS64(3) = MyText

                        MyText = Trim(V8CB0Record.DBIS256(3)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS256(3) = MyText

                        MyText = Trim(V8CB0Record.DBIS32(1)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS32(1) = MyText

                        MyText = Trim(V8CB0Record.DBIS32(2)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS32(2) = MyText

                        MyText = Trim(V8CB0Record.DBIS32(3)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS32(3) = MyText

                        MyText = Trim(V8CB0Record.DBIS32(4)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS32(4) = MyText

                        MyText = Trim(V8CB0Record.DBIS32(5)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS32(5) = MyText

                        MyText = Trim(V8CB0Record.DBIS32(6)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS32(6) = MyText

                        ' The blocks are independent of one another, so their order has no effect
                        ' on the result.
                        MyText = Trim(V8CB0Record.DBIS32(25)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS32(25) = MyText

                        MyText = Trim(V8CB0Record.DBIS32(8)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS32(8) = MyText

                        MyText = Trim(V8CB0Record.DBIS32(24)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS32(24) = MyText

                        MyText = Trim(V8CB0Record.DBIS32(28)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS32(28) = MyText

                        MyText = Trim(V8CB0Record.DBIS32(29)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS32(29) = MyText

                        MyText = Trim(V8CB0Record.DBIS32(14)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS32(14) = MyText

                        MyText = Trim(V8CB0Record.DBIS32(18)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS32(18) = MyText

                        MyText = Trim(V8CB1Record.DBIEstate32(0)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB1Record.DBIEstate32(0) = MyText

                        MyText = Trim(V8CB0Record.DBIS16(2)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS16(2) = MyText

                        MyText = Trim(V8CB0Record.DBIS16(3)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS16(3) = MyText

                        MyText = Trim(V8CB0Record.DBIS16(4)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS16(4) = MyText

                        MyText = Trim(V8CB0Record.DBIS16(5)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS16(5) = MyText

                        MyText = Trim(V8CB0Record.DBIS8(1)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS8(1) = MyText

                        MyText = Trim(V8CB0Record.DBIS8(2)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS8(2) = MyText

                        ' This cleaned value is the one coin and casino chip records use for
                        ' PDate3.
                        MyText = Trim(V8CB0Record.DBIS12(3)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS12(3) = MyText
                        ' DBISNotePlus
                        MyText = Trim(V8CB1Record.DBISNotePlus).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB1Record.DBISNotePlus = MyText

                        MyText = Trim(V8CB0Record.DBIS256(2)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS256(2) = MyText

                        MyText = Trim(V8CB0Record.DBIS64(1)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS64(1) = MyText

                        MyText = Trim(V8CB0Record.DBIS64(2)).Replace(vbLf, "")
                        MyText = MyText.Replace(vbCr, "")
                        MyText = MyText.Replace(",", ";")
                        MyText = MyText.Replace(Chr(160), " ")
                        V8CB0Record.DBIS64(2) = MyText

                        ' The first Select assigns thisLine instead of appending to it, which
                        ' discards the previous record's line. Coin and Casino Chip records both
                        ' write "Coin" in the first column.
                        Select Case MyCollectibleType
                            Case "Coin"
                                ' Collectible-Area-ID Level Class
                                thisLine = "Coin" + "," + V8CollectDB.FileName + "," + MyGroupFolder + "," + V8CB0Record.DBIL(15).ToString + ","
                                thisLine = thisLine + Trim(V8CB0Record.DBIS32(3)) + "," + Trim(V8CB0Record.DBIS8(1)) + "," + Trim(V8CB0Record.DBIS32(14)) + "," + Trim(V8CB0Record.DBIS128(1)) + ","
                                thisLine = thisLine + Trim(V8CB0Record.DBIS32(28)) + "," + Trim(V8CB0Record.DBIS32(29)) + "," + Trim(V8CB0Record.DBIS32(5)) + "," + Trim(V8CB0Record.DBIS16(3)) + ","
                                thisLine = thisLine + Trim(V8CB0Record.DBIS16(4)) + "," + Trim(V8CB0Record.DBIS16(5)) + "," + Trim(V8CB0Record.DBIS32(8)) + "," + MacCsvField(V8CB0Record.DBIS8(4)) + ","
                                thisLine = thisLine + MacCsvField(V8CB0Record.DBIS8(5)) + "," + MacCsvField(V8CB1Record.DBIS64Pic(0)) + "," + MacCsvField(V8CB1Record.DBIS64Pic(1)) + "," + V8CB0Record.DBIC(7).ToString + ","
                                ' Each ", , , ," run pads the line with columns that hold a single
                                ' space. Changing a run's length in one branch shifts every later
                                ' column for that type.
                                thisLine = thisLine + V8CB0Record.DBIC(8).ToString + ", , , ,"
                                thisLine = thisLine + " , , , ,"
                            Case "Currency", "Paper Money"
                                ' Collectible-Area-ID Level Class
                                thisLine = "Paper Money" + "," + V8CollectDB.FileName + "," + MyGroupFolder + "," + "1" + ","
                                thisLine = thisLine + Trim(V8CB0Record.DBIS32(3)) + "," + MacCsvField(V8CB0Record.DBIS12(1)) + "," + Trim(V8CB0Record.DBIS16(4)) + "," + MacCsvField(V8CB0Record.DBIS128(2)) + ","
                                thisLine = thisLine + Trim(V8CB0Record.DBIS32(28)) + "," + Trim(V8CB0Record.DBIS32(29)) + "," + MacCsvField(V8CB0Record.DBIS32(9)) + "," + Trim(V8CB0Record.DBIS8(1)) + ","
                                thisLine = thisLine + "," + Trim(V8CB0Record.DBIS32(8)) + ",,,"
                                thisLine = thisLine + "," + MacCsvField(V8CB1Record.DBIS64Pic(0)) + "," + MacCsvField(V8CB1Record.DBIS64Pic(1)) + "," + V8CB0Record.DBIL(2).ToString + ","
                                thisLine = thisLine + ", , , ,"
                                thisLine = thisLine + " , , , ,"
                            Case "Ancient Coin"

                            Case "Casino Chip"
                                ' Collectible-Area-ID Level Class
                                thisLine = "Coin" + "," + V8CollectDB.FileName + "," + MyGroupFolder + "," + V8CB0Record.DBIL(15).ToString + ","
                                ' Casino chips fill these leading columns from different fields
                                ' than coins do.
                                thisLine = thisLine + Trim(V8CB0Record.DBIS64(2)) + "," + Trim(V8CB0Record.DBIS32(5)) + "," + Trim(V8CB0Record.DBIS32(6)) + "," + Trim(V8CB0Record.DBIS256(2)) + ","
                                thisLine = thisLine + Trim(V8CB0Record.DBIS64(1)) + "," + Trim(V8CB0Record.DBIS64(3)) + "," + MacCsvField(V8CB0Record.DBIS16(1)) + "," + Trim(V8CB0Record.DBIS16(3)) + ","
                                thisLine = thisLine + Trim(V8CB0Record.DBIS16(4)) + "," + Trim(V8CB0Record.DBIS32(3)) + "," + Trim(V8CB0Record.DBIS32(8)) + "," + MacCsvField(V8CB0Record.DBIS8(4)) + ","
                                thisLine = thisLine + MacCsvField(V8CB0Record.DBIS8(5)) + "," + MacCsvField(V8CB1Record.DBIS64Pic(0)) + "," + MacCsvField(V8CB1Record.DBIS64Pic(1)) + "," + V8CB0Record.DBIC(7).ToString + ","
                                thisLine = thisLine + V8CB0Record.DBIC(8).ToString + ", , , ,"
                                thisLine = thisLine + " , , , ,"
                        End Select

                        ' The second Select appends a type-specific block of columns after the
                        ' first one.
                        Select Case MyCollectibleType
                            Case "Coin"
                                thisLine = thisLine + MacCsvField(V8CB0Record.DBIS32(11)) + "," + MacCsvField(V8CB0Record.DBIS32(13)) + "," + MacCsvField(V8CB0Record.DBIS32(12)) + "," + Trim(V8CB0Record.DBIS8(2)) + ","
                                thisLine = thisLine + MacCsvField(V8CB0Record.DBIS8(3)) + "," + MacCsvField(V8CB0Record.DBIS16(1)) + "," + MacCsvField(V8CB0Record.DBIS8(6)) + "," + V8CB0Record.DBIL(4).ToString + ","
                                thisLine = thisLine + V8CB0Record.DBIL(5).ToString + ", , , ,"
                                ' Booleans are written with ToString, which gives "True" or
                                ' "False".
                                thisLine = thisLine + " ," + V8CB0Record.DB0Bool(2).ToString + "," + V8CB0Record.DB0Bool(13).ToString + "," + V8CB0Record.DB0Bool(7).ToString + ","
                            Case "Casino Chip"
                                thisLine = thisLine + MacCsvField(V8CB0Record.DBIS32(11)) + "," + MacCsvField(V8CB0Record.DBIS32(13)) + "," + MacCsvField(V8CB0Record.DBIS32(12)) + "," + Trim(V8CB0Record.DBIS8(2)) + ","
                                thisLine = thisLine + MacCsvField(V8CB0Record.DBIS8(3)) + "," + MacCsvField(V8CB0Record.DBIS16(1)) + "," + MacCsvField(V8CB0Record.DBIS8(6)) + "," + V8CB0Record.DBIL(4).ToString + ","
                                ' Where Coin writes three blank columns, Casino Chip writes
                                ' DBIS64(1), DBIS64(2) and DBIS256(2), so both types keep the same
                                ' column count.
                                thisLine = thisLine + V8CB0Record.DBIL(5).ToString + "," + Trim(V8CB0Record.DBIS64(1)) + "," + Trim(V8CB0Record.DBIS64(2)) + "," + Trim(V8CB0Record.DBIS256(2)) + ","
                                thisLine = thisLine + " ," + V8CB0Record.DB0Bool(2).ToString + "," + V8CB0Record.DB0Bool(13).ToString + "," + V8CB0Record.DB0Bool(7).ToString + ","
                            Case "Paper Money", "Currency"
                                thisLine = thisLine + MacCsvField(V8CB0Record.DBIS32(11)) + "," + MacCsvField(V8CB0Record.DBIS32(12)) + "," + MacCsvField(V8CB0Record.DBIS32(13)) + "," + Trim(V8CB0Record.DBIS16(3)) + ","
                                thisLine = thisLine + MacCsvField(V8CB0Record.DBIS16(8)) + "," + MacCsvField(V8CB0Record.DBIS32(15)) + "," + MacCsvField(V8CB0Record.DBIS16(7)) + "," + MacCsvField(V8CB0Record.DBIS32(10)) + ","
                                thisLine = thisLine + "," + MacCsvField(V8CB0Record.DBIS16(6)) + ",,,"
                                thisLine = thisLine + " , , , ,"
                            Case "Ancient Coin"

                        End Select

                        ' PDate3 comes from a different field per type. For coins it is DBIS12(3),
                        ' which was already cleaned above. For paper money it is DBIS16(1), which
                        ' is cleaned here.
                        Select Case MyCollectibleType
                            Case "Coin", "Casino Chip"
                                PDate3 = Trim(V8CB0Record.DBIS12(3))
                                PDate3 = PDate3.Replace(Chr(160), " ")
                            Case "Paper Money", "Currency"
                                PDate3 = MacCsvField(V8CB0Record.DBIS16(1))
                                PDate3 = PDate3.Replace(Chr(160), " ")
                            Case "Ancient Coin"
                        End Select

                        ' This common tail is appended for every exported type, so DBIL(4) and
                        ' DBIL(5) appear again here after the type blocks.
                        thisLine = thisLine + V8CB0Record.DBIL(4).ToString + "," + V8CB0Record.DBIL(5).ToString + ", , ,"
                        thisLine = thisLine + " , , , ,"
                        thisLine = thisLine + " , , , ,"
                        thisLine = thisLine + " , , , ,"
                        ' Numeric values are written with their default ToString text and no fixed
                        ' format.
                        thisLine = thisLine + V8CB0Record.DBIC(9).ToString + "," + V8CB0Record.DBIC(0).ToString + "," + V8CB0Record.DBIC(10).ToString + "," + V8CB0Record.DBIC(14).ToString + ","
                        thisLine = thisLine + Trim(V8CB0Record.DBIS32(2)) + "," + Trim(V8CB0Record.DBIS32(6)) + "," + Trim(V8CB0Record.DBIS32(4)) + "," + V8CB0Record.DBIL(0).ToString + ","
                        thisLine = thisLine + Trim(V8CB0Record.DBIS32(25)) + "," + V8CB0Record.DBIC(2).ToString + "," + Trim(V8CB0Record.DBIS256(1)) + "," + Trim(V8CB1Record.DBISNotePlus) + ","
                        ' PDate3 and the estate fields follow the same column positions for every
                        ' type.
                        thisLine = thisLine + V8CB1Record.IEstateBool(0).ToString + "," + Trim(PDate3) + "," + Trim(V8CB1Record.DBIEstate32(0)) + "," + V8CB0Record.DBIC(4).ToString + ","
                        thisLine = thisLine + Trim(V8CB0Record.DBIS16(2)) + "," + MacCsvField(V8CB1Record.DBIEstate32(1)) + "," + Trim(V8CB0Record.DBIS32(24)) + "," + Trim(V8CB1Record.DBISNote) + ","
                        thisLine = thisLine + V8CB1Record.IEstateBool(3).ToString + "," + MacCsvField(V8CB1Record.DBIS64Pic(2)) + "," + MacCsvField(V8CB1Record.DBIS64Pic(3)) + "," + MacCsvField(V8CB1Record.DBIS64Pic(4)) + ","
                        ' PDate is empty when the stored date formatted as 12/30/1899 or could not
                        ' be formatted.
                        thisLine = thisLine + MacCsvField(V8CB1Record.DBIS64Pic(5)) + "," + PDate + "," + V8CB0Record.DBIL(1).ToString + "," + V8CB0Record.DBIC(11).ToString + ","
                        thisLine = thisLine + PDate2 + "," + V8CB1Record.IEstateBool(2).ToString + "," + Trim(V8CB0Record.DBIS32(1)) + "," + V8CB0Record.DB0Bool(1).ToString + ","
                        thisLine = thisLine + V8CB0Record.DBIC(3).ToString + "," + MacCsvField(V8CB1Record.DBIEstate32(2)) + "," + Trim(V8CB0Record.DBIS32(18)) + "," + V8CB0Record.DB0Bool(4).ToString + ","
                        ' IssueYear is written as formatted, including when the date is blank.
                        thisLine = thisLine + V8CB0Record.DBIL(6).ToString + "," + V8CB0Record.DBIC(1).ToString + "," + IssueYear + "," + Trim(V8CB0Record.DBIS64(3)) + ","
                        ' The line ends with a comma and a space rather than a final value.
                        thisLine = thisLine + MacCsvField(V8CB0Record.DBIS32(7)) + "," + V8CB0Record.DBIC(0).ToString + "," + V8CB0Record.DBIC(11).ToString + ", "
                        ' One line is written per record read. No header line is written.
                        fileExpMob.WriteLine(thisLine)
                    Next MyRecNum


                    ' These settings come from the indexes looked up for the current type, so they
                    ' are assigned after the GetIndexes calls and before UpdateTotals runs for
                    ' this collection.
                    V8CollectDB.CostTotalIndex = IndexCost
                    V8CollectDB.CostTotalType = MyCostType
                    V8CollectDB.QtyTotalIndex = IndexQty
                    V8CollectDB.ValueTotalIndex = IndexLotValue

                    ' Totals are updated once for each collection, after all of its records have
                    ' been exported.
                    V8CollectDB.UpdateTotals()

                    ' The bullion summary is tab-separated and is built for every collection,
                    ' naming the collection followed by item and weight totals for each of four
                    ' metals.
                    thisLine = V8CollectDB.FileName + vbTab + "Gold" + vbTab + bullionTotalGoldItems.ToString + vbTab + bullionTotalGoldWeight.ToString + vbTab
                    thisLine = thisLine + "Silver" + vbTab + bullionTotalSilverItems.ToString + vbTab + bullionTotalSilverWeight.ToString + vbTab
                    thisLine = thisLine + "Platinum" + vbTab + bullionTotalPlatinumItems.ToString + vbTab + bullionTotalPlatinumWeight.ToString + vbTab
                    thisLine = thisLine + "Palladium" + vbTab + bullionTotalPalladiumItems.ToString + vbTab + bullionTotalPalladiumWeight.ToString + vbTab
                    ' The summary is written only when the caption is exactly "Calculate Bullion
                    ' Content" and the type is "Coin", so casino chip collections never reach
                    ' fileBA.
                    If Me.Text = "Calculate Bullion Content" And MyCollectibleType = "Coin" Then
                        fileBA.WriteLine(thisLine)
                    End If

                Next j1  ' All Collections
            Next i1 ' All Groups

            ' On success fileExpMob is closed here, once, after every group has been processed.
            fileExpMob.Close()

            ' The form closes only after a complete export. The failure path leaves it open.
            Me.Close()

        Catch ex As Exception
            ' fileExpMob is a class field, so the check guards against it never having been
            ' assigned.
            If fileExpMob IsNot Nothing Then
                fileExpMob.Close()
            End If
            ' Only the exception message is shown. Lines written before the failure stay in the
            ' already-closed output.
            MsgBox("Export stopped: " + ex.Message)
        End Try

    End Sub

End Class
