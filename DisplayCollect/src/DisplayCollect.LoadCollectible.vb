' Builds the collectible display screen from a collectible's screen definition file. It opens the
' definition, upgrades older layouts in place by rescaling coordinates and rewriting records,
' creates the six thumbnail image boxes, and builds the field tabs from that file and then from
' the shared "All" definition. It then reopens the collectible's own definition to cache the field
' indexes used elsewhere in the class, and loads report format names from the matching .rpt file.
' V8CollDef is one shared handle that is pointed at different files in turn, so the order of the
' Init calls matters. Each stage has its own Try block that reports errors silently, so a failure
' in one stage does not stop the later ones.
Imports DisplayWin
Imports ErrorMsg
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinDataSource
Imports System.ComponentModel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinGrid
Imports System.IO
Imports VideoClass2
Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin


    ''' <summary>
    ''' Set from the "Manual Value" lookup once the collectible's own definition has been reopened
    ''' near the end of LoadCollectible.
    ''' </summary>
    Dim MVIndex As Integer ' the rest are declared in DisplayCollect.vb: LotValueIndex, CostIndex, QtyIndex, MyValueInfoIndex,
'        MyValueDateIndex, MyValueSourceIndex,
'        MyWeightIndex,
'        MyCoinageMetalIndex,
'        MyBullionValueIndex,
'        MyCACIndex, MyValueChangeIndex, MyCoinWorldAskIndex, MyCDNAskIndex, MyCDNBidINdex, MyRealValueIndex,
'        MyScarceIndex, MyBullionWeightIndex As Integer

    Public Sub LoadCollectible(CollectibleType As String) ' Reads Collectible Screen Definition File and Sets up Search Criteria
        ' Sizes the record arrays before any file read fills them. VB bounds are inclusive, so
        ' ReDim x(4) gives five slots, and CSRThumbs(5, 4) gives six thumbs with five values each:
        ' left, width, top, height and a group code.
        ReDim fieldRef(33)
        ReDim V8CollDefRecord.CSRLinkFields(4)
        ReDim V8CollDefRecord.CSRLinkOps(3)
        ReDim V8CollDefRecord.CSRLinkConstant(4)
        ReDim V8CollDefRecord.CSRLinkFNames(3)
        ReDim V8CollHeaderRecord.CSRThumbs(5, 4)
        ReDim V8CollHeaderRecord.CSRQSID(5)
        ReDim V8CollHeaderRecord.CSRQSOper(5)
        ReDim V8CollHeaderRecord.CSRQSValue(5)
        ReDim V8CollDefRecordTemp.CSRLinkFields(4)
        ReDim V8CollDefRecordTemp.CSRLinkOps(3)
        ReDim V8CollDefRecordTemp.CSRLinkConstant(4)
        ReDim V8CollDefRecordTemp.CSRLinkFNames(3)

        Try
            ' A silent diagnostic trace that is written only when the diagnostic level is above 1.
            If DBPrefRec.DefDiagMode > 1 Then
                ErrorMessage.ErrorCaller = "Diagnostic-Loading Collectible" & Trim(CollectibleType)
                ErrorMessage.DisplaySilentMsg(1, 0)
            End If
            UDSCollectible.Rows.Clear()
            ' Combos are loaded for CurrentCollectible, not for the CollectibleType argument, and
            ' a blank current collectible falls back to "Coin".
            If Trim(CurrentCollectible) <> "" Then
                LoadCombos(Trim(CurrentCollectible))
            Else
                LoadCombos("Coin")
            End If
            ' The definition file is MyGblMainDirectory\Video\ plus the collectible name plus
            ' DEExtension, and every later read in this block goes through this handle.
            V8CollDef.MainDir = MyGblMainDirectory & "Video\"
            V8CollDef.FileName = CollectibleType
            V8CollDef.FileExt = DEExtension
            V8CollDef.DB_CollScreenDBInit()
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "DisplayCollect:Load Collectible " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try

        Try
            ' Taken before the header is read, while the handle points at the collectible's own
            ' definition.
            MyInventoryCode = V8CollDef.GetIndexes("Inventory Code")
            V8CollDef.DBFileGetHeader()
            V8CollHeaderRecord = V8CollDef.CBSDBRec
            ' Scales stored coordinates from old files, for example 1440 * (1 / 14.4) = 100.
            gFactor = 1 / 14.4
            fixupforV8 = False
            ' Any version other than V8.0.0 or V9.0.0, including a blank one, counts as an old
            ' layout. The header is stamped V8.0.0 here, so the V9 step further down also runs in
            ' this same call and upgrades the file twice in one load.
            If Not (V8CollHeaderRecord.CSRVersion = "V8.0.0") And Not (V8CollHeaderRecord.CSRVersion = "V9.0.0") Then
                V8CollHeaderRecord.CSRVersion = "V8.0.0"
                fixupforV8 = True
            End If
            If fixupforV8 Then   ' Fix the header for old vsd files
                For i1 = 0 To 5
                    V8CollHeaderRecord.CSRThumbs(i1, 0) = CInt(V8CollHeaderRecord.CSRThumbs(i1, 0) * gFactor)
                    V8CollHeaderRecord.CSRThumbs(i1, 1) = CInt(V8CollHeaderRecord.CSRThumbs(i1, 1) * gFactor)
                    ' Tops also get a fixed 25 offset, so a stored top of 1440 becomes 125.
                    V8CollHeaderRecord.CSRThumbs(i1, 2) = CInt(V8CollHeaderRecord.CSRThumbs(i1, 2) * gFactor + 25)
                    V8CollHeaderRecord.CSRThumbs(i1, 3) = CInt(V8CollHeaderRecord.CSRThumbs(i1, 3) * gFactor)
                Next
                ' Reorders thumb rows 1 to 4: slot 1 takes old row 3, slot 3 takes old row 4, slot
                ' 4 takes old row 2, and slot 2 takes old row 1. Row 1 is saved in wkArray because
                ' it is overwritten first.
                Dim wkArray(4) As Long
                wkArray(0) = V8CollHeaderRecord.CSRThumbs(1, 0)
                wkArray(1) = V8CollHeaderRecord.CSRThumbs(1, 1)
                wkArray(2) = V8CollHeaderRecord.CSRThumbs(1, 2)
                wkArray(3) = V8CollHeaderRecord.CSRThumbs(1, 3)
                wkArray(4) = V8CollHeaderRecord.CSRThumbs(1, 4)
                V8CollHeaderRecord.CSRThumbs(1, 0) = V8CollHeaderRecord.CSRThumbs(3, 0)
                V8CollHeaderRecord.CSRThumbs(1, 1) = V8CollHeaderRecord.CSRThumbs(3, 1)
                V8CollHeaderRecord.CSRThumbs(1, 2) = V8CollHeaderRecord.CSRThumbs(3, 2)
                V8CollHeaderRecord.CSRThumbs(1, 3) = V8CollHeaderRecord.CSRThumbs(3, 3)
                V8CollHeaderRecord.CSRThumbs(1, 4) = V8CollHeaderRecord.CSRThumbs(3, 4)
                V8CollHeaderRecord.CSRThumbs(3, 0) = V8CollHeaderRecord.CSRThumbs(4, 0)
                V8CollHeaderRecord.CSRThumbs(3, 1) = V8CollHeaderRecord.CSRThumbs(4, 1)
                V8CollHeaderRecord.CSRThumbs(3, 2) = V8CollHeaderRecord.CSRThumbs(4, 2)
                V8CollHeaderRecord.CSRThumbs(3, 3) = V8CollHeaderRecord.CSRThumbs(4, 3)
                V8CollHeaderRecord.CSRThumbs(3, 4) = V8CollHeaderRecord.CSRThumbs(4, 4)
                V8CollHeaderRecord.CSRThumbs(4, 0) = V8CollHeaderRecord.CSRThumbs(2, 0)
                V8CollHeaderRecord.CSRThumbs(4, 1) = V8CollHeaderRecord.CSRThumbs(2, 1)
                V8CollHeaderRecord.CSRThumbs(4, 2) = V8CollHeaderRecord.CSRThumbs(2, 2)
                V8CollHeaderRecord.CSRThumbs(4, 3) = V8CollHeaderRecord.CSRThumbs(2, 3)
                V8CollHeaderRecord.CSRThumbs(4, 4) = V8CollHeaderRecord.CSRThumbs(2, 4)
                V8CollHeaderRecord.CSRThumbs(2, 0) = CInt(wkArray(0))
                V8CollHeaderRecord.CSRThumbs(2, 1) = CInt(wkArray(1))
                V8CollHeaderRecord.CSRThumbs(2, 2) = CInt(wkArray(2))
                V8CollHeaderRecord.CSRThumbs(2, 3) = CInt(wkArray(3))
                V8CollHeaderRecord.CSRThumbs(2, 4) = CInt(wkArray(4))
                ' Writing the header back stores the new version, so the next load does not
                ' rescale and reorder the thumbs again.
                V8CollDef.DBFilePutHeader(V8CollHeaderRecord)
            End If
            For i2 = 0 To 5  ' Load Thumbnails 
                Dim locDEIndex As Integer
                ' The new image's key is one past the current count of deFields, so keys keep
                ' growing across calls as long as deFields is not cleared.
                locDEIndex = deFields.Count + 1
                Dim LocDI As New DataImage
                LocDI.DataImageBox.Visible = True

                ' Coordinates are stored unscaled and multiplied by DPIScale only when placed.
                LocDI.DataImageBox.Left = V8CollHeaderRecord.CSRThumbs(i2, 0) * DPIScale
                LocDI.DataImageBox.Width = V8CollHeaderRecord.CSRThumbs(i2, 1) * DPIScale
                LocDI.DataImageBox.Top = V8CollHeaderRecord.CSRThumbs(i2, 2) * DPIScale
                LocDI.DataImageBox.Height = V8CollHeaderRecord.CSRThumbs(i2, 3) * DPIScale

                Dim LocDE As Integer
                ' Determine Ultra Group box for the thumb.
                Dim iTab As Integer
                ' Column 4 picks the group box: 40 or more goes to UGB2, 20 to 39 to UGB1, and
                ' anything lower to UGB0. For example, a code of 25 selects UGB1.
                If V8CollHeaderRecord.CSRThumbs(i2, 4) >= 40 Then
                    iTab = 2
                    LocDE = locDEIndex - 1
                ElseIf V8CollHeaderRecord.CSRThumbs(i2, 4) >= 20 Then
                    iTab = 1
                    LocDE = locDEIndex - 1
                Else
                    iTab = 0
                    LocDE = locDEIndex - 1
                End If
                LocDI.MyType = "ImageBox"
                ' The tag holds locDEIndex - 1, the count before the add. With 10 entries already
                ' present, the tag is "10" while the key is "011".
                LocDI.DataImageBox.Tag = Format(LocDE, "General Number")
                LocDI.DataImageBox.ContextMenuStrip = CMSPicture
                Select Case iTab
                    Case 0
                        LocDI.DataImageBox.Parent = UGB0
                        LocDI.DataImageBox.BackColor = Color.Transparent
                        LocDI.DataImageBox.BorderStyle = UIElementBorderStyle.Solid
                    Case 1
                        LocDI.DataImageBox.Parent = UGB1
                        LocDI.DataImageBox.BackColor = Color.Transparent
                        LocDI.DataImageBox.BorderStyle = UIElementBorderStyle.Solid
                    Case 2
                        LocDI.DataImageBox.Parent = UGB2
                        LocDI.DataImageBox.BackColor = Color.Transparent
                        LocDI.DataImageBox.BorderStyle = UIElementBorderStyle.Solid
                    Case 3
                        LocDI.DataImageBox.Parent = UGB3
                        LocDI.DataImageBox.BackColor = Color.Transparent
                        LocDI.DataImageBox.BorderStyle = UIElementBorderStyle.Solid
                    Case 4
                        LocDI.DataImageBox.Parent = UGB4
                        LocDI.DataImageBox.BackColor = Color.Transparent
                        LocDI.DataImageBox.BorderStyle = UIElementBorderStyle.Solid
                    Case 5
                        LocDI.DataImageBox.Parent = UGB5
                        LocDI.DataImageBox.BackColor = Color.Transparent
                        LocDI.DataImageBox.BorderStyle = UIElementBorderStyle.Solid
                End Select

                ' The key is zero-padded to three digits, so index 11 is stored as "011".
                deFields.Add(LocDI, Format(locDEIndex, "000"))
                ' Every thumbnail box routes mouse-down to SetPicture, which can read the tag to
                ' find its entry.
                AddHandler LocDI.DataImageBox.MouseDown, AddressOf SetPicture
            Next
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "DisplayCollect:Load Collectible " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try


        Try
            ' The search collections are emptied before the fields are rebuilt, so a second load
            ' does not add duplicates.
            deSearchLabels.Clear()
            deSearchCombos.Clear()
            deSearchFields.Clear()
            deSearchFieldsB.Clear()
            deChildCombos.Clear()

            If fixupforV8 Then   ' Fixup Collectible screen definitions
                ' Record numbering starts at 4. The For bound is evaluated once on entry, so any
                ' records added by AddRec inside this loop are not visited again.
                For i2 As Int64 = 4 To V8CollDef.DBInfo.DBNumRecords - 1
                    V8CollDef.DBFileGet(i2)
                    V8CollDefRecord = V8CollDef.CollScreenDBRec
                    ' For records with code 17, the captions of up to four linked fields are
                    ' copied into CSRLinkFNames. A link value n reads record n + 3.
                    If V8CollDefRecord.CSRSMDN = 17 Then
                        ' this is a search range operator read fname for the 
                        For i3 As Integer = 0 To 3
                            ' Only link values from 1 to DBNumRecords - 1 are followed, and zero
                            ' means no link.
                            If V8CollDefRecord.CSRLinkFields(i3) > 0 And V8CollDefRecord.CSRLinkFields(i3) < V8CollDef.DBInfo.DBNumRecords Then
                                V8CollDef.DBFileGet(V8CollDefRecord.CSRLinkFields(i3) + 3)
                                V8CollDefRecordTemp = V8CollDef.CollScreenDBRec
                                V8CollDefRecord.CSRLinkFNames(i3) = V8CollDefRecordTemp.CSRScreenCap
                            End If
                        Next
                    End If
                    ' The same twips-style rescale as the thumbs, with the same +25 applied to the
                    ' label top and the text top.
                    V8CollDefRecord.CSRLH = CInt(V8CollDefRecord.CSRLH * gFactor)
                    V8CollDefRecord.CSRLL = CInt(V8CollDefRecord.CSRLL * gFactor)
                    V8CollDefRecord.CSRLT = CInt(V8CollDefRecord.CSRLT * gFactor + 25)
                    V8CollDefRecord.CSRTT = CInt(V8CollDefRecord.CSRTT * gFactor + 25)
                    V8CollDefRecord.CSRTL = CInt(V8CollDefRecord.CSRTL * gFactor)
                    V8CollDefRecord.CSRTW = CInt(V8CollDefRecord.CSRTW * gFactor)
                    ' Labels (field type 0) size themselves vertically, so their height is reduced
                    ' a further 20%: 300 becomes CInt(300 / 14.4 * 0.8) = 17.
                    If V8CollDefRecord.CSRFieldType = 0 Then ' adjustment for label box size which autosizes vertically
                        V8CollDefRecord.CSRTH = CInt(V8CollDefRecord.CSRTH * gFactor * 0.8)
                    Else
                        V8CollDefRecord.CSRTH = CInt(V8CollDefRecord.CSRTH * gFactor)
                    End If
                    Dim bSave As String
                    ' CSRScreenCap2 is cleared on every record, but its old value is kept so that
                    ' a split record below can reuse it as a caption.
                    bSave = V8CollDefRecord.CSRScreenCap2
                    V8CollDefRecord.CSRScreenCap2 = ""
                    ' Only the captions listed here are marked as search fields, and every other
                    ' caption is reset to 0.
                    Select Case Trim(V8CollDefRecord.CSRScreenCap)

                        Case "Coinage Metal", "Lot Value", "Date", "Mint",
                         "Quantity", "Coin Type", "Currency Type", "Signature", "Serial", "Variety", "Series",
                    "Denomination",
                    "Inventory Code",
                    "Cost", "Seller", "Buyer", "Grade", "Condition", "Certified By",
                    "Designer/Engraver", "Location", "Container", "Country",
                    "Profit"
                            V8CollDefRecord.CSRSearchField = 1
                        Case Else
                            V8CollDefRecord.CSRSearchField = 0
                    End Select
                    Dim did_change As Boolean
                    did_change = False
                    ' A code 16 record is turned into a code 5 type-1 field. A second code 5
                    ' type-3 record is then added beside it.
                    If V8CollDefRecord.CSRSMDN = 16 Then
                        V8CollDefRecord.CSRSMDN = 5
                        ' For example, an SMDI of 2 becomes 2 * 4 + 20 = 28, and the added
                        ' companion record gets 29.
                        V8CollDefRecord.CSRSMDI = V8CollDefRecord.CSRSMDI * 4 + 20
                        did_change = True
                        V8CollDefRecord.CSRFieldType = 1
                    End If
                    ' The converted record is written back first, because the same structure is
                    ' then changed in place to build the companion.
                    V8CollDef.DBFilePut(i2, V8CollDefRecord)

                    ' The companion swaps the captions, making the original caption CSRScreenCap2
                    ' and the saved one CSRScreenCap, and it is offset 50 and 60 right and 30 down
                    ' from the original.
                    If did_change Then
                        V8CollDefRecord.CSRSMDN = 5
                        V8CollDefRecord.CSRSMDI = V8CollDefRecord.CSRSMDI + 1
                        V8CollDefRecord.CSRScreenCap2 = V8CollDefRecord.CSRScreenCap
                        V8CollDefRecord.CSRScreenCap = bSave
                        V8CollDefRecord.CSRFieldType = 3
                        V8CollDefRecord.CSRLL = V8CollDefRecord.CSRLL + 50
                        V8CollDefRecord.CSRTL = V8CollDefRecord.CSRTL + 60
                        V8CollDefRecord.CSRLT = V8CollDefRecord.CSRLT + 30
                        V8CollDefRecord.CSRTT = V8CollDefRecord.CSRTT + 30
                        V8CollDef.AddRec(V8CollDefRecord)
                    End If
                Next
            End If
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "DisplayCollect:Load Collectible " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try

        Try
            Dim DoCoinvsdv9 As Boolean
            DoCoinvsdv9 = False
            ' Any header that is not V9, including one just stamped V8 above, is upgraded and
            ' written back, so the field additions below happen once per file.
            If V8CollHeaderRecord.CSRVersion <> "V9.0.0" Then
                V8CollHeaderRecord.CSRVersion = "V9.0.0"
                DoCoinvsdv9 = True
                V8CollDef.DBFilePutHeader(V8CollHeaderRecord)
            End If

            ' The "All" pseudo collectible is skipped when bullion and value-change fields are
            ' added.
            If DoCoinvsdv9 And CollectibleType <> "All" Then ' Add Value Change
                ' determine if where are currently 2 bullion value fields
                Dim Bullionvscoinv9 As Boolean
                Dim ValueChangeVsCoinV9 As Boolean
                Dim BuiltPercent As Integer
                Dim swkBullion As DBSupportV8.CollScreenDB.CollScreenDBRecord
                Dim swkValueChange As DBSupportV8.CollScreenDB.CollScreenDBRecord
                Bullionvscoinv9 = False
                ValueChangeVsCoinV9 = False
                BuiltPercent = 0
                ' The scan keeps "Insured for" as the template for Value Change and
                ' "Designer/Engraver" as the template for Bullion Value, and it stops early if
                ' either target field already exists.
                For bl = 4 To V8CollDef.DBInfo.DBNumRecords - 1  ' SCAN Fields
                    V8CollDef.DBFileGet(bl)
                    V8CollDefRecord = V8CollDef.CollScreenDBRec
                    If Trim(V8CollDefRecord.CSRScreenCap) = "Insured for" Then
                        swkValueChange = V8CollDefRecord
                    End If
                    If Trim(V8CollDefRecord.CSRScreenCap) = "Designer/Engraver" Then
                        swkBullion = V8CollDefRecord
                    End If

                    If Trim(V8CollDefRecord.CSRScreenCap) = "Bullion Value" Then
                        Bullionvscoinv9 = True
                        Exit For
                    End If
                    If Trim(V8CollDefRecord.CSRScreenCap) = "Value Change" Then
                        ValueChangeVsCoinV9 = True
                        Exit For
                    End If
                    ' BuiltPercent tracks the highest SMDI among code 2 fields. An existing 14 or
                    ' higher blocks the additions.
                    If V8CollDefRecord.CSRSMDN = 2 And V8CollDefRecord.CSRSMDI > BuiltPercent Then
                        BuiltPercent = V8CollDefRecord.CSRSMDI
                    End If
                Next bl
                ' Fields are added only if neither field exists and no code 2 slot has reached 14.
                If Not Bullionvscoinv9 And Not ValueChangeVsCoinV9 And BuiltPercent < 14 Then ' need to add bullion and value change fields
                    ' Bullion Value is added only for coins, while Value Change is added for every
                    ' other collectible type that reaches this point.
                    If CurrentCollectible = "Coin" Then
                        swkBullion.CSRSMDI = 14
                        swkBullion.CSRSMDN = 2
                        swkBullion.CSRScreenCap = "Bullion Value"
                        ' The new field ID is the record count at the time of the add.
                        swkBullion.CSRFieldID = V8CollDef.DBInfo.DBNumRecords
                        swkBullion.CSRFieldType = 0
                        swkBullion.CSRFieldWidth = 12
                        swkBullion.CSRSMDL = 12
                        swkBullion.CSRLL = swkBullion.CSRLL + 450
                        ' The text left is computed from the label left after its +450 shift, so
                        ' the text sits 100 to the right of the moved label.
                        swkBullion.CSRTL = swkBullion.CSRLL + 100
                        swkBullion.CSRTW = swkBullion.CSRTW / 2
                        swkBullion.CSRPF = 0
                        swkBullion.CSRCombo = 0
                        swkBullion.CSRComboName = ""
                        V8CollDef.AddRec(swkBullion)
                    End If


                    ' Value Change takes code 2 slot 15, next to the bullion slot 14, and reuses
                    ' the layout of the "Insured for" record, shifted 250 right.
                    swkValueChange.CSRSMDI = 15
                    swkValueChange.CSRSMDN = 2
                    swkValueChange.CSRScreenCap = "Value Change"
                    swkValueChange.CSRFieldID = V8CollDef.DBInfo.DBNumRecords
                    swkValueChange.CSRFieldWidth = 12
                    swkValueChange.CSRSMDL = 12
                    swkValueChange.CSRLL = swkValueChange.CSRLL + 250
                    swkValueChange.CSRTL = swkValueChange.CSRLL + 100
                    swkValueChange.CSRPF = 0
                    V8CollDef.AddRec(swkValueChange)
                End If
            End If
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "DisplayCollect:V9 Adjustments for coinvsd " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try
        ' now build the Fields screen for the 2. edit
        UDSFields.Rows.Clear()
        ' Builds the tabs from the collectible definition that is currently open, after UDSFields
        ' has been cleared.
        AddToTabs()
        ' load pseudo collectible
        Try
            ' Switches the shared handle to the "All" .vsd definition so that its fields are added
            ' to the same tabs.
            V8CollDef.MainDir = MyGblMainDirectory & "Video\"
            V8CollDef.FileName = "All"
            V8CollDef.FileExt = ".vsd"
            V8CollDef.DB_CollScreenDBInit()
            AddToTabs()
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "DisplayCollect:Load Collectible " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try


        Try
            ' The handle must be pointed back at the collectible's own file, otherwise the index
            ' lookups below would resolve against "All".
            V8CollDef.MainDir = MyGblMainDirectory & "Video\"
            V8CollDef.FileName = CollectibleType
            V8CollDef.FileExt = DEExtension
            V8CollDef.DB_CollScreenDBInit()
            MVIndex = V8CollDef.GetIndexes("Manual Value")
            MyValueChangeIndex = V8CollDef.GetIndexes("Value Change")
            MyBullionValueIndex = V8CollDef.GetIndexes("Bullion Value")
            MyValueInfoIndex = V8CollDef.GetIndexes("Value Info")
            MyCoinWorldAskIndex = V8CollDef.GetIndexes("Coin World Ask")
            MyCDNAskIndex = V8CollDef.GetIndexes("CDN-Ask")
            MyCACIndex = V8CollDef.GetIndexes("CAC")
            MyCDNBidINdex = V8CollDef.GetIndexes("CDN-Bid")
            MyScarceIndex = V8CollDef.GetIndexes("Scarce")
            MyRealValueIndex = V8CollDef.GetIndexes("RealValue")
            MyBullionWeightIndex = V8CollDef.GetIndexes("Bullion Weight")
            MyValueDateIndex = V8CollDef.GetIndexes("Value Date")
            MyValueSourceIndex = V8CollDef.GetIndexes("Value Source")
            MyCoinageMetalIndex = V8CollDef.GetIndexes("Coinage Metal")
            MyWeightIndex = V8CollDef.GetIndexes("Weight")
            LotValueIndex = V8CollDef.GetIndexes("Lot Value")
            CostIndex = V8CollDef.GetIndexes("Cost")
            ' Read straight after the Cost lookup, which it is paired with; putting another
            ' GetIndexes call between the two would change what it reports.
            MyCostType = V8CollDef.IndexFieldType
            QtyIndex = V8CollDef.GetIndexes("Quantity")


        Catch ex As Exception
            ErrorMessage.ErrorCaller = "DisplayCollect:Load Collectible " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try
        Try
            ' Sizes the arrays in the listing record before the report file is read, so each
            ' record read can fill them.
            ReDim V8ListingRecord.RepHeader(4)
            ReDim V8ListingRecord.RepFooter(2)
            ReDim V8ListingRecord.RepColors(8)
            ReDim V8ListingRecord.RepPLLength(32)
            ReDim V8ListingRecord.RepPLRec(32)
            ReDim V8ListingRecord.RepPLIndex(32)
            ReDim V8ListingRecord.RepPLFormat(32)
            ReDim V8ListingRecord.RepPLCap(32)
            ReDim V8ListingRecord.RepPLFType(32)
            ReDim V8ListingRecord.RepPLComboIndex(32)
            ReDim V8ListingRecord.RepPLColor(32)
            ReDim V8ListingRecord.RepPLAlignment(32)
            V8ListingFormat.MainDir = MyGblMainDirectory & "Video\"
            V8ListingFormat.FileName = CollectibleType
            V8ListingFormat.FileExt = ".rpt"
            V8ListingFormat.DB_ListFmtDBInit()
            ' Report records start at 3 in the .rpt file. Each one adds a grid row and a menu item
            ' with the trimmed report name.
            For i5 As Int64 = 3 To V8ListingFormat.DBInfo.DBNumRecords - 1
                UDSReports.Rows.Add()
                V8ListingFormat.DBFileGet(i5)
                V8ListingRecord = V8ListingFormat.ListFmtDBRec
                ' Row i5 - 3 puts record 3 in row 0. This matches the row just added only when
                ' UDSReports starts with no rows, and this method does not clear it.
                UDSReports.Rows(CInt(i5 - 3)).SetCellValue(0, Trim(V8ListingRecord.RepName))
                SelectListingFormatMenuItem.DropDownItems.Add(Trim(V8ListingRecord.RepName))
            Next
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "DisplayCollect:Load Collectible " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try

    End Sub

End Class
