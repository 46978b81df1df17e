' Sets up one shared window for many collection jobs, each chosen by the exact text of the form's
' caption. On load, the form reads the user's preference record, colours the group boxes from it,
' and hides features by Version. It then does the caption's setup: it shows a panel, resets
' totals, opens an output writer or runs work at once. The start button sends the same caption to
' UniversalDataAnalyzer, which picks the processing routine, and CollectionDataProcessAllGroups
' adds grand totals across every group folder. Closing the form raises ProcessingCompleted so the
' caller learns the job has ended.
Partial Public Class CollectionProcessing
    Inherits DisplayWin.DisplayWin
    ''' <summary>
    ''' Has no arguments, so a handler learns only that the window closed, not how the job ended.
    ''' </summary>
    Public Event ProcessingCompleted As ProcessingCompletedEventHandler

    Private Sub CollectionProcessing_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Raised on every close, whether or not the start button was ever pressed.
        RaiseEvent ProcessingCompleted()
    End Sub

    ''' <summary>
    ''' Runs before the form is shown, so the default layout is built first and each caption case
    ''' then changes only what it needs.
    ''' </summary>
    Private Sub CollectionProcessing_Load(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load
        UGBChangePath.Visible = False
        UBStartProc.Visible = True

        ' The location, name and extension are set before DB_DefaultDBInit, and the user's record
        ' is read only after that init, so these four steps must keep this order.
        DBPrefs.MainDir = MainDir
        DBPrefs.FileName = "UserPrefs"
        DBPrefs.FileExt = ".ms9"
        DBPrefs.DB_DefaultDBInit()
        DBPrefs.DBFileGet(MyUserIndex)
        DBPrefRec = DBPrefs.DefaultDBRec
        ' Each stored integer is read as a packed ARGB value; BackColor and BackColor2 give each
        ' group box its two-colour fill.
        UGBChangePath.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorPreferences)
        UGBFunctions.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorPreferences)
        UGBProcess.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorPreferences)
        UGBChangePath.Appearance.BackColor2 = Color.FromArgb(DBPrefRec.ColorPreferencesBlend)
        UGBFunctions.Appearance.BackColor2 = Color.FromArgb(DBPrefRec.ColorPreferencesBlend)
        UGBProcess.Appearance.BackColor2 = Color.FromArgb(DBPrefRec.ColorPreferencesBlend)
        UGBWantList.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorPreferences)
        UGBStorage.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorPreferences)
        UGBBuySell.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorPreferences)
        UGBWantList.Appearance.BackColor2 = Color.FromArgb(DBPrefRec.ColorPreferencesBlend)
        UGBStorage.Appearance.BackColor2 = Color.FromArgb(DBPrefRec.ColorPreferencesBlend)
        UGBBuySell.Appearance.BackColor2 = Color.FromArgb(DBPrefRec.ColorPreferencesBlend)

        'set invisible controls
        UBDisplayValueChange.Visible = True
        ' These three buttons start visible; only the Create History Record mode hides them again
        ' further down.
        UBPrintValueCbange.Visible = True
        UBGraphValueChange.Visible = True
        ' All four task panels start hidden, so a caption case only has to reveal its own panel.
        UGBBuySell.Visible = False
        UGBWantList.Visible = False
        UGBStorage.Visible = False
        UGBProcess.Visible = False
        ' The two version checks are separate: at Version 12 both the storage and the buy/sell
        ' extras are hidden, and at Version 13 only the storage extras are hidden.
        If Version < 14 Then
            UCEStoreCert.Visible = False
            UCEStoreCountry.Visible = False
            UCEStoreRaw.Visible = False
            UCEStoreValue.Visible = False
            UNEStoreValue.Visible = False
            ULStore.Visible = False
        End If
        If Version < 13 Then
            UCEBSCert.Visible = False
            UCEBSGrade.Visible = False
            UCEBSRaw.Visible = False
            UCEBSValue.Visible = False
            UNEBSValue.Visible = False
            ULBS.Visible = False
        End If
        ' A caption with no matching case, such as Find Text, keeps the defaults set above.
        Dim UpMode As String = Me.Text
        Select Case UpMode
            Case "Insurance Planning"
                UGBProcess.Visible = False
            Case "Estate Summary"
                UGBProcess.Visible = True
                UBStartProc.Visible = False
            Case "Historical Values"
                ' This mode starts its work during load, and the start button stays visible, so
                ' pressing it runs ProcHistoricalValues again with the same StartNum and
                ' CollectibleType.
                ProcHistoricalValues(StartNum, CollectibleType)
            Case "Analysis Tools - Want List"
                UGBWantList.Visible = True
                UBStartProc.Visible = False
            Case "Analysis Tools - Buy/Sell"
                UGBBuySell.Visible = True
                UBStartProc.Visible = False
            Case "Analysis Tools - Storage"
                UGBStorage.Visible = True
                UBStartProc.Visible = False
            Case "Merge data with standard database information"
                UGBProcess.Visible = False
            Case "Recalculate All Totals", "Apply Value Update"
                UGBProcess.Visible = False
            Case "Calculate Bullion Content"
                UGBProcess.Visible = False
                ' The running bullion totals start at zero each time the form opens, and passing
                ' False to the writer replaces any earlier CABullion.txt rather than adding to it.
                bullionTotalGoldWeight = 0
                bullionTotalGoldItems = 0
                bullionTotalSilverWeight = 0
                bullionTotalSilverItems = 0
                bullionTotalPlatinumWeight = 0
                bullionTotalPlatinumItems = 0
                bullionTotalPalladiumWeight = 0
                bullionTotalPalladiumItems = 0
                fileBA = My.Computer.FileSystem.OpenTextFileWriter(GblMainDirectory & "Bullion Analyzer\" & "CABullion.txt", False)
            Case "Export To MAC"
                UGBProcess.Visible = False
                ' Opens the same export file as the mobile mode, but no header line is written
                ' here.
                fileExpMob = My.Computer.FileSystem.OpenTextFileWriter(GblMainDirectory & "Transfer\" & "CAAllCollectionsFromWindows.csv", False)
            Case "Export To Mobile"
                UGBProcess.Visible = False
                fileExpMob = My.Computer.FileSystem.OpenTextFileWriter(GblMainDirectory & "Transfer\" & "CAAllCollectionsFromWindows.csv", False)
                ' Builds a header of 48 tab-separated column names, with no tab after the last
                ' one, even though the file ends in .csv; data rows must keep this order and count
                ' to line up with it.
                thisLine = "record" & vbTab
                thisLine = thisLine & "collectionName" & vbTab
                thisLine = thisLine & "bullionValue" & vbTab
                thisLine = thisLine & "buyer" & vbTab
                thisLine = thisLine & "cdnAsk" & vbTab
                thisLine = thisLine & "cdnBid" & vbTab
                thisLine = thisLine & "certifiedBy" & vbTab
                thisLine = thisLine & "coinID" & vbTab
                thisLine = thisLine & "coinWorldAsk" & vbTab
                thisLine = thisLine & "coinageMetal" & vbTab
                thisLine = thisLine & "coinType" & vbTab
                thisLine = thisLine & "container" & vbTab
                thisLine = thisLine & "lotValue" & vbTab
                thisLine = thisLine & "cost" & vbTab
                thisLine = thisLine & "country" & vbTab
                thisLine = thisLine & "date" & vbTab
                thisLine = thisLine & "denomination" & vbTab
                thisLine = thisLine & "designer" & vbTab
                thisLine = thisLine & "detailedCondition" & vbTab
                thisLine = thisLine & "documentPath" & vbTab
                thisLine = thisLine & "edge" & vbTab
                thisLine = thisLine & "grade" & vbTab
                thisLine = thisLine & "heir" & vbTab
                thisLine = thisLine & "certID" & vbTab
                thisLine = thisLine & "insuredFor" & vbTab
                thisLine = thisLine & "inventoryCode" & vbTab
                thisLine = thisLine & "location" & vbTab
                thisLine = thisLine & "mint" & vbTab
                thisLine = thisLine & "mintage" & vbTab
                thisLine = thisLine & "numismaticCode" & vbTab
                thisLine = thisLine & "picture0" & vbTab
                thisLine = thisLine & "purchaseDate" & vbTab
                thisLine = thisLine & "seller" & vbTab
                thisLine = thisLine & "variety" & vbTab
                thisLine = thisLine & "quantity" & vbTab
                thisLine = thisLine & "unitValue" & vbTab
                thisLine = thisLine & "manualValue" & vbTab
                thisLine = thisLine & "valueInfo" & vbTab
                thisLine = thisLine & "unitQty" & vbTab
                thisLine = thisLine & "weight" & vbTab
                thisLine = thisLine & "size" & vbTab
                thisLine = thisLine & "sold" & vbTab
                thisLine = thisLine & "soldAmount" & vbTab
                thisLine = thisLine & "saleDate" & vbTab
                thisLine = thisLine & "valueDate" & vbTab
                thisLine = thisLine & "note" & vbTab
                thisLine = thisLine & "proofMintage" & vbTab
                thisLine = thisLine & "picture1"
                ' The header goes first, so any later rows come after it in the freshly emptied
                ' file.
                fileExpMob.WriteLine(thisLine)
            Case "Check for consistency of coin numbering"
                UGBProcess.Visible = False
            Case "Change Picture Path"
                UGBProcess.Visible = False
                UGBChangePath.Visible = True
                UBStartProc.Visible = False
            ' An empty case, so this mode keeps the defaults from above.
            Case "Convert Sets With SubItems"
            Case "Assign Inventory Code-C"
                ' The code letter is kept in MyInventoryAssignMode; load does nothing else with
                ' it.
                MyInventoryAssignMode = "C"
                UGBProcess.Visible = False
            Case "Assign Inventory Code-D"
                MyInventoryAssignMode = "D"
                UGBProcess.Visible = False
            Case "Assign Inventory Code-H"
                MyInventoryAssignMode = "H"
                UGBProcess.Visible = False
            ' This case differs from the -H case only in letter case, so it is reached only while
            ' string comparison is binary, the default Option Compare.
            Case "Assign Inventory Code-h"
                MyInventoryAssignMode = "h"
                UGBProcess.Visible = False
            Case "Assign Inventory Code-U"
                MyInventoryAssignMode = "U"
                UGBProcess.Visible = False
            Case "Assign Inventory Code-V"
                MyInventoryAssignMode = "V"
                UGBProcess.Visible = False
            Case "Grand Totals"
                UGBProcess.Visible = False
            ' Both history modes show the process panel, then branch again on the caption to
            ' choose between creating a record and viewing one.
            Case "Collection History and Summary - Create History Record", "Collection History and Summary - View History"
                UGBProcess.Visible = True
                Select Case Me.Text
                    Case "Collection History and Summary - Create History Record"
                        CreateHistoryFile("C")
                        ' After writing the history file, the current month and year are saved
                        ' into the user's preference record.
                        DBPrefRec.HistoryTakenMonth = Today.Month
                        DBPrefRec.HistoryTakenYear = Today.Year
                        DBPrefs.DBFilePut(MyUserIndex, DBPrefRec)
                        UBDisplayValueChange.Visible = False
                        UBPrintValueCbange.Visible = False
                        UBGraphValueChange.Visible = False
                    Case Else
                        CreateHistoryFile("V")
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' The status labels are shown before the work starts, then the caption is passed on as the
    ''' mode.
    ''' </summary>
    Private Sub UBStartProc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBStartProc.Click
        ULStatus.Visible = True
        ULStatus3.Visible = True
        UniversalDataAnalyzer(Me.Text)
    End Sub
    ''' <summary>
    ''' Sends each mode to its routine; modes without their own case go through
    ''' CollectionDataProcess after AVUCollectibleType is set.
    ''' </summary>
    Sub UniversalDataAnalyzer(ByVal UpMode As String)
        Select Case UpMode
            Case "Estate Summary"
                ' The estate totals are initialized before the collection pass that fills them.
                ProcEstate(0, "Initialize")
                CollectionDataProcess(UpMode)
            Case "Collection History and Summary - Create History Record", "Collection History and Summary - View History"
                ProcCollectionHistory("Present")
            Case "Historical Values"
                ProcHistoricalValues(StartNum, CollectibleType)
            Case "Export To MAC"
                ' This mode uses the detailed all-groups routine, unlike Export To Mobile, which
                ' goes through the general branch.
                CollectionDataProcessAllGroupsDetailed(UpMode)
            Case "Find Text"
                CollectionDataProcess(UpMode)
            Case Else
                ' Cleared first, so every mode except the two below runs with an empty collectible
                ' type and no value from an earlier run carries over.
                AVUCollectibleType = ""
                If UpMode = "Apply Value Update" Then
                    AVUCollectibleType = MyCollectibleType
                End If
                If UpMode = "Export To Mobile" Then
                    AVUCollectibleType = "Coin"
                End If
                CollectionDataProcess(UpMode)
        End Select
    End Sub
    ''' <summary>
    ''' Adds the first ten grand-total slots across every group folder and leaves the sums in
    ''' gblGrandTotals.
    ''' </summary>
    Sub CollectionDataProcessAllGroups(ByVal UpMode As String)
        ' Declared with upper bound 10, giving eleven slots, but the loops use only indices 0 to
        ' 9.
        Dim CDPAGgrandTotals(10) As Double
        Dim j As Integer
        Dim i As Integer
        For i = 0 To 9
            CDPAGgrandTotals(i) = 0
        Next

        ' Each subdirectory of GblDataDirectory is treated as one group; if there are none, the
        ' loop does not run and gblGrandTotals ends up all zeros.
        nextDir = ArrayList.Adapter(My.Computer.FileSystem.GetDirectories(GblDataDirectory))
        For j = 0 To nextDir.Count - 1 Step 1
            ' The folder's own name, without its path, goes into the shared MyGroupFolder before
            ' the Grand Totals pass for that group runs.
            MyGroupFolder = My.Computer.FileSystem.GetName(nextDir(j))
            CollectionDataProcess("Grand Totals")
            For i = 0 To 9
                ' Picks up the totals this group's pass left in gblGrandTotals; for example, two
                ' groups with 100 and 250 in slot 0 give 350.
                CDPAGgrandTotals(i) = CDPAGgrandTotals(i) + gblGrandTotals(i)
            Next
        Next
        ' Overwrites gblGrandTotals, which still holds the last group's totals, with the sums
        ' across all groups.
        For i = 0 To 9
            gblGrandTotals(i) = CDPAGgrandTotals(i)
        Next
    End Sub
End Class
