' Saves an edit made in one of the detail editors into the record behind the active grid row and,
' when a pricing field really changed, reprices that record. The row's record is read from the
' collection file or the standard database file. The edited value goes to the field that the
' control's Tag names. For coin, paper money or currency items, DBValue then recomputes prices
' into the record. The record is written back, the grid row and summary are refreshed, and file
' totals and the UpdateGrandTotals event follow. LastFieldValue, OKToLoadCombos and CombosLoaded
' carry state between calls.
Imports Database
Imports ErrorMsg
Imports VB = Microsoft.VisualBasic
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Documents
Imports Infragistics.Shared
Imports DBSupportV8
Imports DisplayWin
Imports System


Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin
    ''' <summary>
    ''' Shared change handler for the text, masked, date, check and combo editors. The sender is
    ''' late bound, so each editor must expose Tag, Text and, for check boxes, Checked.
    ''' </summary>
    Public Sub OnFieldChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim GetRow As Long
        Dim NewValue As String
        Dim MyControl As String
        Dim NewChildRec As DBSupportV8.ValueDB.ValueSetsRecord
        ' Sized for the 32 child values copied from the record part V8CB1Record when an item in
        ' the set-number range is valued as a set.
        ReDim NewChildRec.ChildVals(31)
        Dim UpdateCombos As Boolean
        Dim RedoSummary As Boolean
        Dim UpdateTotals As Boolean
        Dim ChildIndex As Long
        Dim CoinageMetal As String
        Dim Weight As String
        'JAN 29- TURN OFF ONFIELDCHANGED
        If MyDisableEdits = True Then
            Exit Sub
        End If
        If DisableFieldChange Then
            Exit Sub
        End If
        UpdateCombos = False
        ' Marked pending before the guards below, so even an edit that is not saved still flags a
        ' pending change.
        PendingChange = True
        Try
            ' With no active row, ActiveRow is Nothing and the property access throws, so the
            ' catch below doubles as the "no row" exit.
            If UltraGrid1.ActiveRow.Selected = False Then
                Exit Sub
            End If
        Catch Exp As Exception
            Exit Sub
        End Try
        ' This also blocks re-entry: the summary refresh near the end clears OKToLoadCombos, so
        ' change events raised during that refresh exit here.
        If OKToLoadCombos = False Then
            Exit Sub
        End If
        If MultiSelectActive = True Then Exit Sub
        If UltraGrid1.ActiveRow.Index <= 0 Then
            If UltraGrid1.ActiveRow.Selected = False Then
                Exit Sub
            End If
        End If

        ' An empty entry in the control tagged 00060010 is ignored and not saved.
        If sender.Tag = "00060010" And sender.Text = "" Then
            Exit Sub
        End If
        Try
            RedoSummary = False

            UpdateTotals = False

            V8CollectDB.FileName = RealCollectionName
            ' The file name actually used is the one in grid column 1, which replaces the value
            ' assigned on the line above.
            V8CollectDB.FileName = Trim(UltraGrid1.ActiveRow.Cells(1).Text)
            ' The standard database listing reads .ty8 files from the shared StdDB folder, while
            ' user collections read .cl8 files from the group's data folder.
            Select Case MyListingType
                Case "Database"
                    V8CollectDB.MainDir = GblMainDirectory & "StdDB\United States Coin\"
                    V8CollectDB.FileExt = ".ty8"
                Case Else
                    V8CollectDB.MainDir = GblDataDirectory & MyGroupFolder & "\"
                    V8CollectDB.FileExt = ".cl8"
            End Select



            V8CollectDB.DB_V5CB0DBInit()
            ' Grid column 0 holds the record number. Val gives 0 for non-numeric text.
            GetRow = Val(UltraGrid1.ActiveRow.Cells(0).Text)
            V8CollectDB.DBFileGet(GetRow)

            ' Both record parts are edited in memory and written back together by DBFilePut
            ' further down.
            V8CB0Record = V8CollectDB.V5CB0DBRec
            V8CB1Record = V8CollectDB.V5CB1DBRec

            Select Case sender.GetType.Name
                Case "UltraTextEditor"
                    Try
                        MyControl = ""
                        If Len(sender.Tag) > 8 Then
                            ' From character 9 on, the Tag holds the field's name, which picks the
                            ' special handling. For example, Tag "00060010Weight" gives "Weight".
                            MyControl = Trim(Mid(sender.Tag, 9, 99))
                        End If
                        Select Case UCase(MyControl)
                            Case "WEIGHT"
                                ' A revaluation is triggered only when the text differs from the
                                ' last value seen by any editor. A repeat event with the same
                                ' value leaves RedoSummary false.
                                If Trim(LastFieldValue) <> Trim(sender.Text) Then
                                    UpdateCombos = True
                                    RedoSummary = True
                                    LastFieldValue = sender.Text
                                Else
                                    RedoSummary = False
                                End If

                            Case Else
                                RedoSummary = False
                                ' Every other text field skips the revaluation flags and is saved
                                ' as typed.
                                GoTo SetEndFlag
                        End Select
                    Catch Exp As Exception
                    End Try
SetEndFlag:
                    NewValue = sender.Text
                    ' The Tag's first four characters give the first field number and characters 5
                    ' to 12 give the second, with Val stopping at the first non-digit. For
                    ' example, "00060010Weight" gives 6 and "0010Weig" gives 10.
                    SetFieldValue(GetRow, Val(Mid(sender.Tag, 1, 4)), Val(Mid(sender.Tag, 5, 8)), NewValue, "")
                Case "UltraMaskedEdit"
                    ' Masked edits always refresh the summary. They never set UpdateCombos,
                    ' though, so they do not trigger a revaluation.
                    RedoSummary = True
                    NewValue = sender.Text
                    SetFieldValue(GetRow, Val(Mid(sender.Tag, 1, 4)), Val(Mid(sender.Tag, 5, 8)), NewValue, "")
                Case "UltraDateTimeEditor"
                    NewValue = sender.Text
                    SetFieldValue(GetRow, Val(Mid(sender.Tag, 1, 4)), Val(Mid(sender.Tag, 5, 8)), NewValue, "")
                Case "UltraCheckEditor"
                    If sender.Checked = True Then
                        ' A check box is stored as the text "Checked" or "UnChecked", not as a
                        ' Boolean.
                        SetFieldValue(GetRow, Val(Mid(sender.Tag, 1, 4)), Val(Mid(sender.Tag, 5, 8)), "Checked", "")
                    Else
                        SetFieldValue(GetRow, Val(Mid(sender.Tag, 1, 4)), Val(Mid(sender.Tag, 5, 8)), "UnChecked", "")
                    End If
                    Dim MyHold As String
                    MyHold = ""
                    If Len(sender.Tag) > 8 Then
                        MyHold = Trim(Mid(sender.Tag, 9, 99))
                    End If
                    Select Case UCase(MyHold)
                        ' Toggling CAC always triggers a revaluation because it changes the CAC
                        ' multiplier applied to the price.
                        Case "CAC"
                            UpdateCombos = True
                            RedoSummary = True
                        Case Else
                    End Select
                Case "UltraComboEditor"
                    ' The linked combo lists are loaded once, on the first combo edit after
                    ' loading is allowed.
                    If CombosLoaded = False And OKToLoadCombos = True Then
                        CombosLoaded = True
                        LoadLinkCombos(CurrentCollectible)
                    End If
                    Dim MyHold As String
                    Try
                        MyHold = ""
                        If Len(sender.Tag) > 8 Then
                            MyHold = Trim(Mid(sender.Tag, 9, 99))
                        End If
                        Select Case UCase(MyHold)
                            Case "GRADE", "CONDITION"
                                If Trim(LastFieldValue) <> Trim(sender.Text) Then
                                    UpdateCombos = True
                                    RedoSummary = True
                                    LastFieldValue = sender.Text
                                Else
                                    RedoSummary = False
                                End If
                                ' MyGrade is taken from the combo text here. Inside the
                                ' revaluation it is read again from the record when MyIndexGrade
                                ' is set.
                                MyGrade = sender.Text
                            Case "COINAGE METAL"
                                If Trim(LastFieldValue) <> Trim(sender.Text) Then
                                    UpdateCombos = True
                                    RedoSummary = True
                                    LastFieldValue = sender.Text
                                Else
                                    RedoSummary = False
                                End If
                            ' A quantity change refreshes the summary without repricing.
                            Case "UNIT (QTY)"
                                RedoSummary = True
                            Case Else
                                RedoSummary = False
                        End Select
                        NewValue = sender.Text
                        SetFieldValue(GetRow, Val(Mid(sender.Tag, 1, 4)), Val(Mid(sender.Tag, 5, 8)), NewValue, "")

                        ' When the bound data has a child band named after the chosen value, each
                        ' dependent combo is rebound to that band. A dependent combo is one whose
                        ' MyComboChild matches the Tag's name part. For example, choosing "Proof"
                        ' binds them to "Band 0.Proof".
                        If UDSCombosLink.Band.ChildBands.Exists(Trim(NewValue)) Then
                            Dim ThisControl As DataCombo
                            For Each ThisControl In deChildCombos
                                If ThisControl.MyType = "ComboChild" Then
                                    If Len(sender.Tag) > 8 Then
                                        If Trim(ThisControl.MyComboChild) = Mid(sender.Tag, 9, 64) Then
                                            Try
                                                ThisControl.DataEntry.DataMember = "Band 0." & Trim(NewValue)
                                            Catch Exp As Exception
                                            End Try
                                        End If
                                    End If
                                End If
                            Next
                        Else
                            ' With no matching child band, the dependent combos are pointed at the
                            ' bare "Band 0." member.
                            Try
                                Dim ThisControl As DataCombo
                                For Each ThisControl In deChildCombos
                                    If ThisControl.MyType = "ComboChild" Then
                                        If Len(sender.Tag) > 8 Then
                                            If Trim(ThisControl.MyComboChild) = Mid(sender.Tag, 9, 64) Then
                                                Try
                                                    ThisControl.DataEntry.DataMember = "Band 0."

                                                Catch Exp As Exception
                                                End Try
                                            End If
                                        End If

                                    End If
                                Next
                            Catch Exp As Exception

                            End Try
                        End If
                    Catch Exp As Exception
                    End Try
                Case Else
            End Select
            ' A revaluation needs all three conditions: a pricing field that really changed,
            ' flagged by both booleans, and a coin, paper money or currency item. Only this case
            ' also recalculates file totals.
            If RedoSummary = True And UpdateCombos = True And (MyCollectibleType = "Coin" Or MyCollectibleType = "Paper Money" Or MyCollectibleType = "Currency") Then
                UpdateTotals = True
                CoinageMetal = ""
                Weight = ""
                Try
                    ' Metal and weight come from the saved record, not the editor. If either index
                    ' does not fit the record, both fall back to empty strings.
                    CoinageMetal = V8CB0Record.DBIS32(MyCoinageMetalIndex)
                    Weight = V8CB0Record.DBIS16(MyWeightIndex)
                Catch Exp As Exception
                    CoinageMetal = ""
                    Weight = ""
                End Try
                If MyIndexGrade >= 0 Then
                    MyGrade = V8CB0Record.DBIS12(MyIndexGrade)
                End If
                ' When MVIndex is set, repricing happens only while that record flag is False.
                ' With no such field, the else branch always reprices.
                If MVIndex >= 0 Then
                    If V8CB0Record.DB0Bool(MVIndex) = False Then
                        Dim OldUnitValue As Decimal
                        Dim NewUnitValue As Decimal
                        ' The value arrays are cleared to 5 by 33 entries before each lookup, so
                        ' results from an earlier row do not carry over.
                        ReDim DBValueRecord.ValuesAuthorized(4)
                        ReDim DBValueRecord.ValueGrades(4, 32)
                        ReDim DBValueRecord.ValueVals(4, 32)
                        ReDim DBValueRecord.ValueSpec(4, 32)
                        DBValue.CurrentCollectible = MyCollectibleType
                        DBValue.MainDir = GblMainDirectory
                        DBValue.GreysheetActive = CDNGSExists
                        OldUnitValue = V8CB0Record.DBIC(MyUnitValueIndex)
                        If MyScarceIndex >= 0 Then
                            sScarce = V8CB0Record.DB0Bool(MyScarceIndex)
                        Else
                            sScarce = False
                        End If
                        Select Case MyCollectibleType
                            Case "Coin"
                                ' Items numbered in this range are valued as a set from their 32
                                ' child values rather than by a single lookup.
                                If gblCurrentCoinNum >= 400000000 And gblCurrentCoinNum <= 410000000 Then
                                    Try
                                        For ChildIndex = 0 To 31
                                            NewChildRec.ChildVals(ChildIndex) = V8CB1Record.IChildVals(ChildIndex)
                                        Next
                                    Catch Exp As Exception
                                    End Try
                                    DBValue.ValueSetsRecords = NewChildRec
                                    DBValue.DBGetTotalSetsValue(V8CB0Record.DBIL(15), V8CB0Record.DBIS8(1), MyGrade, "Dollar", Weight, CoinageMetal, "CW", sScarce)
                                Else
                                    ' The preference multiplier applies only when the record's CAC
                                    ' flag is set. Otherwise a multiplier of 1 leaves the price
                                    ' unchanged.
                                    If MyCACIndex >= 0 AndAlso V8CB0Record.DB0Bool(MyCACIndex) = True Then
                                        DBValue.CACMult = Convert.ToSingle(DBPrefRec.DefCACMultiplier)
                                    Else
                                        DBValue.CACMult = 1
                                    End If
                                    DBValue.DBGetValue(V8CB0Record.DBIL(15), V8CB0Record.DBIS8(1), MyGrade, "Dollar", Weight, CoinageMetal, "CW", sScarce)
                                End If
                            Case "Paper Money", "Currency"
                                ' Paper money passes the field DBIS16(1) in place of the grade and
                                ' never passes the scarce flag.
                                DBValue.DBGetValue(V8CB0Record.DBIL(15), V8CB0Record.DBIS8(1), V8CB0Record.DBIS16(1), "Dollar", Weight, CoinageMetal, "CW", False)
                        End Select
                        ' Each result is copied only when its field exists in this collection's
                        ' layout, shown by an index of 0 or more.
                        If MyRealValueIndex >= 0 Then
                            V8CB0Record.DBIC(MyRealValueIndex) = DBValue.RealValue
                        End If
                        If MyBullionWeightIndex >= 0 Then
                            V8CB0Record.DBIC(MyBullionWeightIndex) = DBValue.BullionWeight
                        End If
                        If MyValueInfoIndex >= 0 Then
                            V8CB0Record.DBIS64(MyValueInfoIndex) = DBValue.ValueSourceInfo
                        End If
                        If MyValueSourceIndex >= 0 Then
                            V8CB0Record.DBIS32(MyValueSourceIndex) = DBValue.ValueSourceFound
                        End If
                        If MyBullionValueIndex >= 0 Then
                            V8CB0Record.DBIC(MyBullionValueIndex) = DBValue.BullionValue
                        End If
                        Try
                            ' When the source date is not a valid date, a fixed fallback date is
                            ' stored instead.
                            V8CB0Record.DB0Date(MyValueDateIndex) = CDate(DBValue.SourceDate)
                        Catch Exp As Exception
                            V8CB0Record.DB0Date(MyValueDateIndex) = New Date(1899, 12, 30)
                        End Try
                        If MyCoinWorldAskIndex >= 0 Then
                            V8CB0Record.DBIC(MyCoinWorldAskIndex) = DBValue.CoinWorld
                        End If
                        If MyCDNAskIndex >= 0 Then
                            V8CB0Record.DBIC(MyCDNAskIndex) = DBValue.GreysheetAsk
                        End If
                        If MyCDNBidINdex >= 0 Then
                            V8CB0Record.DBIC(MyCDNBidINdex) = DBValue.GreysheetBid
                        End If
                        ' GradeResult becomes the new unit value for the record.
                        NewUnitValue = DBValue.GradeResult
                        If DBValue.BullionValue > 0 And MyBullionValueIndex >= 0 Then
                            V8CB0Record.DBIC(MyBullionValueIndex) = DBValue.BullionValue
                        End If
                        V8CB0Record.DBIC(MyUnitValueIndex) = NewUnitValue
                    End If
                Else
                    Dim OldUnitValue As Decimal
                    Dim NewUnitValue As Decimal
                    ReDim DBValueRecord.ValuesAuthorized(4)
                    ReDim DBValueRecord.ValueGrades(4, 32)
                    ReDim DBValueRecord.ValueVals(4, 32)
                    ReDim DBValueRecord.ValueSpec(4, 32)
                    DBValue.CurrentCollectible = MyCollectibleType
                    DBValue.MainDir = GblMainDirectory
                    DBValue.GreysheetActive = CDNGSExists
                    OldUnitValue = V8CB0Record.DBIC(MyUnitValueIndex)
                    If MyScarceIndex >= 0 Then
                        sScarce = V8CB0Record.DB0Bool(MyScarceIndex)
                    Else
                        sScarce = False
                    End If
                    Select Case MyCollectibleType
                        Case "Coin"
                            If gblCurrentCoinNum >= 400000000 And gblCurrentCoinNum <= 410000000 Then
                                Try
                                    For ChildIndex = 0 To 31
                                        NewChildRec.ChildVals(ChildIndex) = V8CB1Record.IChildVals(ChildIndex)
                                    Next
                                Catch Exp As Exception
                                End Try
                                DBValue.ValueSetsRecords = NewChildRec
                                DBValue.DBGetTotalSetsValue(V8CB0Record.DBIL(15), V8CB0Record.DBIS8(1), MyGrade, "Dollar", Weight, CoinageMetal, "CW", sScarce)
                            Else
                                If MyCACIndex >= 0 AndAlso V8CB0Record.DB0Bool(MyCACIndex) = True Then
                                    DBValue.CACMult = Convert.ToSingle(DBPrefRec.DefCACMultiplier)
                                Else
                                    DBValue.CACMult = 1
                                End If
                                DBValue.DBGetValue(V8CB0Record.DBIL(15), V8CB0Record.DBIS8(1), MyGrade, "Dollar", Weight, CoinageMetal, "CW", sScarce)
                            End If
                        Case "Paper Money", "Currency"
                            DBValue.DBGetValue(V8CB0Record.DBIL(15), V8CB0Record.DBIS8(1), V8CB0Record.DBIS16(1), "Dollar", Weight, CoinageMetal, "CW", False)
                    End Select
                    ' Unlike the branch above, this branch writes these result fields without
                    ' checking their indexes.
                    V8CB0Record.DBIS64(MyValueInfoIndex) = DBValue.ValueSourceInfo
                    V8CB0Record.DBIS32(MyValueSourceIndex) = DBValue.ValueSourceFound
                    V8CB0Record.DBIC(MyBullionValueIndex) = DBValue.BullionValue
                    Try
                        V8CB0Record.DB0Date(MyValueDateIndex) = CDate(DBValue.SourceDate)
                    Catch Exp As Exception
                        V8CB0Record.DB0Date(MyValueDateIndex) = New Date(1899, 12, 30)
                    End Try
                    NewUnitValue = DBValue.GradeResult
                    If DBValue.BullionValue > 0 Then
                        V8CB0Record.DBIC(MyBullionValueIndex) = DBValue.BullionValue
                    End If
                    V8CB0Record.DBIC(MyUnitValueIndex) = NewUnitValue
                End If
            End If
            ' Field 14 is stamped with today's date on every saved edit, whether or not a
            ' revaluation ran.
            V8CB0Record.DB0Date(14) = Date.Today
            ' The link field is recomputed before the write, so the stored record holds the
            ' updated value.
            ComputeLinkField()
            V8CollectDB.DBFilePut(GetRow, V8CB0Record, V8CB1Record)

            If RedoSummary = True Then
                ' Combo loading is switched off while the summary is rebuilt, so change events
                ' fired by the refresh return early. Finally turns it back on even when the
                ' refresh throws.
                OKToLoadCombos = False
                Try
                    UpdateTheData("V")
                    UpdateOneRow()
                Finally
                    OKToLoadCombos = True
                End Try
            Else
                UpdateOneRow()
            End If


            ' The cost, quantity and lot-value field positions are set on every call because
            ' UpdateTotals depends on them.
            V8CollectDB.CostTotalIndex = V8CollDef.GetIndexes("Cost")
            V8CollectDB.CostTotalType = V8CollDef.IndexFieldType
            MyCostType = V8CollDef.IndexFieldType
            V8CollectDB.QtyTotalIndex = V8CollDef.GetIndexes("Quantity")
            V8CollectDB.ValueTotalIndex = V8CollDef.GetIndexes("Lot Value")
            If UpdateTotals = True Then
                V8CollectDB.UpdateTotals()
            End If
            ' The search listing is not a real collection, so no grand-total event is raised for
            ' it.
            If RealCollectionName = "Search" Then
                Exit Sub
            End If
            RaiseEvent UpdateGrandTotals(Me, RealCollectionName, CurrentCollectible)

            Exit Sub

        Catch Exp As Exception
            ' Any failure after the guards is reported through the silent error message, and the
            ' grid refresh and totals for this edit are skipped.
            ErrorMessage.ErrorCaller = "DisplayCollect:OnFieldChange " & Exp.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try
    End Sub

End Class
