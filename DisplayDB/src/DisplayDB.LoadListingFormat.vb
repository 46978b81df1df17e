#Region "Imports statements"
Imports System.Drawing
Imports System.IO
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinMaskedEdit
Imports System.Windows.Forms
Imports Infragistics.Win
#End Region

Partial Public Class DisplayDB
    Inherits DisplayWin.DisplayWin

#Region "Class Variables"
    'Used to make a reference to a field 
    'Tree variables
#End Region

    Public Sub LoadListingFormat(ByVal reportName As String)
        Dim sCap As String
        Dim c As Long
        Dim x As Long
        Dim rowX As Integer
        Dim fieldMatch As Boolean
        Dim iSort As Integer


        ' Gives indexes 0 to 33. fieldRef(x + 1) is written for x up to RepNumFields, so
        ' RepNumFields must stay at or below 32, matching the RepPL arrays.
        ReDim fieldRef(33)

        ReDim V8CollDefRecord.CSRLinkFields(4)
        ReDim V8CollDefRecord.CSRLinkOps(3)
        ReDim V8CollDefRecord.CSRLinkConstant(4)
        ReDim V8CollDefRecord.CSRLinkFNames(3)


        ReDim V8CollHeaderRecord.CSRThumbs(5, 4)
        ReDim V8CollHeaderRecord.CSRQSID(5)
        ReDim V8CollHeaderRecord.CSRQSOper(5)
        ReDim V8CollHeaderRecord.CSRQSValue(5)

        'Init V8CollDef
        Try
            V8CollDef.MainDir = MyGblMainDirectory & "Video\"
            V8CollDef.FileName = CollectibleType
            V8CollDef.FileExt = ".vsd"
            ' Failures here are logged, yet V8CollDef is still used for sort
            ' modes below.
            V8CollDef.DB_CollScreenDBInit()
        Catch ex As Exception
            errSM.ErrorCaller = "DisplayDB:Load Listing Format " + ex.Message
            errSM.DisplaySilentMsg(1, 0)
        End Try

        'Init to valiates the array sizes for the listing records. Database will not take an array
        'that is not properly initialized. This forces the database to correct dimension size.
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

        'Find the listing format record based on the current collectible
        Try
            V8ListingFormat.MainDir = MyGblMainDirectory & "Video\"
            V8ListingFormat.FileName = Trim(CurrentCollectible)
            V8ListingFormat.FileExt = ".rpt"
            V8ListingFormat.DB_ListFmtDBInit()

            ' Reset drops earlier columns and rows before this load rebuilds them, and a single
            ' empty row is added.
            UDSDatabase.Reset()
            UDSDatabase.Rows.Add()
        Catch ex As Exception
            errSM.ErrorCaller = "DisplayDB:Load Listing Format " + ex.Message
            errSM.DisplaySilentMsg(1, 0)
        End Try

        'Force the report named database to load.
        'The reportName parameter must be named Database
        Try
            ' Any value passed in is replaced, so callers cannot pick another report.
            reportName = "Database"
            ' Added right after Reset, so these take positions 0 and 1 in the data source.
            UDSDatabase.Band.Columns.Add("Category")
            UDSDatabase.Band.Columns.Add("SubCategory")
            'grid hides key
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(0).Hidden = True
            'grid hides Order
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(1).Hidden = True
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(1).Width = 200
            ' Cleared so sort keys from an earlier selection do not pile up on the band.
            Me.UltraGrid1.Rows.Band.SortedColumns.Clear()
            ' The search starts at record 3, and the first record whose name matches is used.
            For c = 3 To V8ListingFormat.DBInfo.DBNumRecords - 1
                'get the listing record file record based on the given report name
                'Once it's found then format the column headers
                V8ListingFormat.DBFileGet(c)
                V8ListingRecord = V8ListingFormat.ListFmtDBRec

                'Puts the report header ino to the Listing Header String.
                'This string will be displayed on the main form.
                If Trim(V8ListingRecord.RepName) = reportName Then
                    ' Set only on a match. If nothing matches, the value from the previous load
                    ' remains.
                    MyListingRecNum = c

                    'Add the capitalization from the ListFormat to the data grid column header.
                    For x = 1 To V8ListingRecord.RepNumFields
                        'Get the capitalization file record from the ListFormat record
                        'Connect the field number of the coll def file with a column header name
                        'in the data grid. Get use the capitalization for the record as the
                        'column name in the data grid
                        UDSDatabase.Band.Columns.Add(Trim(V8ListingRecord.RepPLCap(x)))
                        UDSDatabase.Band.Columns(Trim(V8ListingRecord.RepPLCap(x))).DataType = System.Type.GetType("System.String")

                        'Transforms the stored pixel length of the listing record fields to the current screen resolution.
                        'The listing record stores the width of each column based on the original developmental screen resolution.
                        'Pixel length in listing record * calibration factor = pixel length for screen resolution.
                        Me.UltraGrid1.DisplayLayout.Bands(0).Columns(Trim(V8ListingRecord.RepPLCap(x))).Width = CInt(V8ListingRecord.RepPLLength(x) * gFactor)

                        'Get an index number for field in the listing record from the master collectible file
                        'This is used to find a record in the master collectible file.
                        fieldMatch = False

                        For rowX = 0 To UDSCollectible.Rows.Count - 1
                            sCap = CStr(UDSCollectible.Rows(rowX).GetCellValue(1))
                            If Trim(sCap) = Trim(V8ListingRecord.RepPLCap(x)) Then
                                ' With no matching caption the slot keeps the 0 from the ReDim
                                ' above.
                                fieldRef(x + 1) = rowX
                                fieldMatch = True
                                Exit For
                            End If
                        Next rowX
                        ' Values outside 0 to 6 leave the column's comparison as it is. Cases 0
                        ' and 1 do the same thing.
                        iSort = CInt(V8CollDef.GetSortMode(Trim(V8ListingRecord.RepPLCap(x))))
                        Select Case iSort
                            Case 0
                                'Alpha Sort Defined by Grid (Default)
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(Trim(V8ListingRecord.RepPLCap(x))).ResetSortComparisonType()
                            Case 1
                                'Numeric Sort Defined by Grid (Default)
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(Trim(V8ListingRecord.RepPLCap(x))).ResetSortComparisonType()
                            Case 2
                                'Mixed Sort Defined by Program
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(Trim(V8ListingRecord.RepPLCap(x))).SortComparer = New MixedSortComparerC
                            Case 3
                                'ADBC Sort Defined by Program
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(Trim(V8ListingRecord.RepPLCap(x))).SortComparer = New ADBCSortComparer
                            Case 4
                                'PDS Sort Defined by Program
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(Trim(V8ListingRecord.RepPLCap(x))).SortComparer = New PDSSortComparer
                            Case 5
                                'Mixed Sort Defined by Program
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(Trim(V8ListingRecord.RepPLCap(x))).SortComparer = New MixedSortComparer
                            Case 6
                                'Grade Sort Defined by Program
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(Trim(V8ListingRecord.RepPLCap(x))).SortComparer = New GradeSortComparer
                        End Select
                    Next x

                    'Once the listing record matches the report name
                    'then exit the loop.
                    Exit For
                End If
            Next c

            'Forces the database to sort on a specific field when the grid is loaded
            'The default behaviour does not sort.  This forces the collectible
            'data to appear in the same order as they appear in the listing reports
            Select Case CurrentCollectible
                Case "Coin"
                    ' The Exists checks keep a missing caption from raising an error. Add order
                    ' sets priority, so Date sorts before Mint. Both arguments False mean
                    ' ascending and not grouped.
                    If Me.UltraGrid1.Rows.Band.Columns.Exists("Date") Then
                        Me.UltraGrid1.Rows.Band.SortedColumns.Add("Date", False, False)
                    End If
                    If Me.UltraGrid1.Rows.Band.Columns.Exists("Mint") Then
                        Me.UltraGrid1.Rows.Band.SortedColumns.Add("Mint", False, False)
                    End If

                Case "Currency", "Paper Money"
                    If Me.UltraGrid1.Rows.Band.Columns.Exists("Friedberg #") Then
                        Me.UltraGrid1.Rows.Band.SortedColumns.Add("Friedberg #", False, False)
                    End If
                Case "Casino Chip"
                    If Me.UltraGrid1.Rows.Band.Columns.Exists("Casino") Then
                        Me.UltraGrid1.Rows.Band.SortedColumns.Add("Casino", False, False)
                    End If
                Case "Ancient Coin"
                    If Me.UltraGrid1.Rows.Band.Columns.Exists("Date") Then
                        Me.UltraGrid1.Rows.Band.SortedColumns.Add("Date", False, False)
                    End If
                    If Me.UltraGrid1.Rows.Band.Columns.Exists("Denomination") Then
                        Me.UltraGrid1.Rows.Band.SortedColumns.Add("Denomination", False, False)
                    End If
            End Select

            'the record does not need to be read in anymore
            'since we have taken the capitalization we need
        Catch ex As Exception
            errSM.ErrorCaller = "DisplayDB:Load Listing Format " + ex.Message
            errSM.DisplaySilentMsg(1, 0)
        End Try
    End Sub

    Private Sub UTreeDB_AfterSelect(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.SelectEventArgs) Handles UTreeDB.AfterSelect
        ' Defaults are restored on every selection, including branch nodes that leave early.
        sFileName = ""
        sCollectible = "Coin"
        sCollCategory = "United States Coin"
        sCollSubCategory = ""
        sMode = "StdDB\United States Coin\"
        'Only leaf nodes hold a database file
        If UTreeDB.ActiveNode.Nodes.Count > 0 Then
            Exit Sub
        End If
        UCEWanted.Checked = False
        Try
            sFileName = UTreeDB.ActiveNode.Text
            ' Drops the last four characters of the node text, e.g. a 12-character name keeps its
            ' first 8. Names of four characters or fewer are used whole.
            If Len(sFileName) > 4 Then
                sFileName = Mid(sFileName, 1, Len(sFileName) - 4)
            End If
            ' A leaf without a parent or grandparent throws here. The catch then resets only
            ' category, subcategory and collectible, so sFileName and sMode keep whatever was set
            ' before the failure.
            sCollCategory = UTreeDB.ActiveNode.Parent.Text
            sCollectible = UTreeDB.ActiveNode.Parent.Parent.Text
            sMode = "StdDB\" & sCollCategory & "\"
            ' "World" branches sit one level deeper, so everything shifts up. A leaf under A,
            ' under "World X", under C gives collectible C and mode StdDB\World X\A\. The prefix
            ' test is case-sensitive and looks at the first five characters only.
            If Mid(sCollectible, 1, 5) = "World" Then
                sCollSubCategory = sCollCategory
                sCollCategory = sCollectible
                sCollectible = UTreeDB.ActiveNode.Parent.Parent.Parent.Text
                sMode = "StdDB\" & sCollCategory & "\" & sCollSubCategory & "\"
                ' Skips the other prefix checks once one has matched.
                Exit Try
            End If
            ' For these branches the collectible stays as the grandparent text, which is also the
            ' new category.
            If Mid(sCollectible, 1, 5) = "Ancie" Then
                sCollSubCategory = sCollCategory
                sCollCategory = sCollectible
                sMode = "StdDB\" & sCollCategory & "\" & sCollSubCategory & "\"
                Exit Try
            End If
            If Mid(sCollectible, 1, 5) = "Casin" Then
                sCollSubCategory = sCollCategory
                sCollCategory = sCollectible
                sMode = "StdDB\" & sCollCategory & "\" & sCollSubCategory & "\"
                Exit Try
            End If
        Catch Ex As Exception
            sCollCategory = "United States Coin"
            sCollSubCategory = ""
            sCollectible = "Coin"
        End Try
        Try
            Me.CollectibleType = sCollectible
            Me.CurrentCollectible = sCollectible
            Me.DBFileName = sFileName
            Me.DBMode = sMode
            'Load all the GridInventory columns and properties as extracted
            'from a Collectible Listing Format record
            LoadListingFormat("Database")
            ' Runs after the columns, widths and sort comparers have been built.
            LoadCollection(sFileName, sMode)
        Catch ex As Exception
            errSM.ErrorCaller = "DisplayDB:AfterSelectTree " + ex.Message
            errSM.DisplaySilentMsg(1, 0)
        End Try
    End Sub

    Private Sub DisplayDB_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Lets the main screen show the current collection again.
        RaiseEvent RedisplayCurrentCollection(RecentCollectionName)

    End Sub
End Class
