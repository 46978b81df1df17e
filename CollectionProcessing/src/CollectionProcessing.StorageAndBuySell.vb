' Groups collection records into per-key totals for two reports: a storage report keyed by
' location (optionally with container) and a buy/sell report keyed by seller. Each of the six
' button handlers zeroes the shared parallel arrays (tempContainers, tempValsC, tempCosts,
' tempQtys, tempQtysD) and numContainers. It then stores which report and output was chosen in
' MyAnalyzeCaller and MyAnalyzerFunction and runs UBAnalyze while a status label is shown.
' ProcAnalyzeStorage and ProcAnalyzeBuy take Mode "InProcess" to fold the current V8CB0Record into
' the arrays, and "Present" to write the totals into UDSResults, plus UDSGraph for buy/sell. The
' arrays are only ever added to during "InProcess", so they must be cleared before each pass.
Option Strict Off
Option Explicit On
Imports DBSupportV8
Imports DBSupportV8.V5DB0
Imports DBSupportV8.V5DB1
Imports DBSupportV8.V5DBM
Imports DBSupportV8.V5DBM1
Imports DBSupportV8.V5DB5
Imports Infragistics.Win.UltraWinGrid

Partial Public Class CollectionProcessing
  Inherits DisplayWin.DisplayWin

    ' Version: declared in CollectionProcessing.Properties.vb (backed by MyVersion)

    '-------------------

    Private Sub ProcAnalyzeStorage(ByVal nRec As Long, ByVal Mode As String)

      ' Storage totals use slots 1 through numContainers, and slot 0 is never filled or shown.
      ' Each slot sums lot value in tempValsC and item quantity in tempQtys for one key.
      Dim ContainerType As String
      Dim CurrentQty As Double
      Dim I As Integer
      Dim isfound As Boolean
      Dim tempValue As Double

      Dim CanUse As Boolean

      Try

        Select Case Mode

          Case "InProcess"

            ' A record qualifies if the certified box is ticked and CertBy is non-blank, or the
            ' raw box is ticked and CertBy is blank. The value floor and United States checks can
            ' then exclude it. With neither certified nor raw ticked, no record qualifies.
            CanUse = False
            If UCEStoreCert.Checked = True And (Not Trim(V8CB0Record.DBIS32(IndexCertBy)) = "") Then CanUse = True
            If UCEStoreRaw.Checked = True And Trim(V8CB0Record.DBIS32(IndexCertBy)) = "" Then CanUse = True
            If CanUse = True Then
              If UCEStoreValue.Checked = True And V8CB0Record.DBICCalc(IndexLotValue) < UNEStoreValue.Value Then CanUse = False
              If UCEStoreCountry.Checked = True And Not V8CB0Record.DBIS32(IndexCountry) = "United States" Then CanUse = False
            End If

            ' For Version below 14 the filters are overridden and every record is counted.
            If Version < 14 Then CanUse = True
            If CanUse = True Then

              tempValue = CType(V8CB0Record.DBICCalc(IndexLotValue), Double)
              CurrentQty = V8CB0Record.DBIL(IndexQty)
              ' With option 0 the key joins location and container, so location "Safe" with
              ' container "Tray 2" gives "Safe-Tray 2". Otherwise the key is just "Safe", and all
              ' containers in a location merge into one row.
              If UOptStorage.CheckedIndex = 0 Then
                ContainerType = Trim(V8CB0Record.DBIS32(IndexLocation)) & "-" & Trim(V8CB0Record.DBIS32(IndexContainer))
              Else
                ContainerType = Trim(V8CB0Record.DBIS32(IndexLocation))
              End If
              isfound = False

              ' Linear search from slot 1 up to numContainers. Names left in higher slots from an
              ' earlier run are never compared, and a new slot's name is overwritten when it is
              ' claimed.
              For I = 1 To numContainers
                If ContainerType = tempContainers(I) Then
                  tempValsC(I) = tempValsC(I) + tempValue
                  tempQtys(I) = tempQtys(I) + CurrentQty
                  isfound = True
                  Exit For
                End If
              Next I

              If Not isfound Then

                ' The counter is clamped at 255. Past 255 distinct keys, each further new key adds
                ' into slot 255 and renames it to that latest key.
                numContainers = numContainers + 1
                If numContainers > 255 Then numContainers = 255
                tempValsC(numContainers) = tempValsC(numContainers) + tempValue
                tempQtys(numContainers) = tempQtys(numContainers) + CurrentQty
                tempContainers(numContainers) = ContainerType

              End If

            End If

          Case "Present"

            ' Reset rebuilds the band with three columns, so the grid layout that follows
            ' addresses them by index 0 to 2.
            UDSResults.Reset()
            UDSResults.Band.Columns.Add("Container")
            UDSResults.Band.Columns.Add("Value")
            UDSResults.Band.Columns.Add("# Items")

            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Width = 300
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            UltraGrid1.DisplayLayout.Bands(0).Columns(2).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right

            UDSResults.Rows.Clear()
            For I = 1 To numContainers

              UDSResults.Rows.Add()
              UDSResults.Rows(I - 1).SetCellValue(0, tempContainers(I))
              UDSResults.Rows(I - 1).SetCellValue(1, Format(tempValsC(I), "$#,##0.00"))
              UDSResults.Rows(I - 1).SetCellValue(2, Format(tempQtys(I), "#0"))


            Next

        End Select

      Catch ex As Exception

      End Try

    End Sub


    '-------------------

    Private Sub UBDisplayStorage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBDisplayStorage.Click
      Dim I As Integer

      ' The two fields record the chosen report and output before UBAnalyze runs.
      MyAnalyzeCaller = "Storage"
      MyAnalyzerFunction = "Display"

      ' Refresh paints the label at once, since UBAnalyze runs synchronously on this thread before
      ' the label is hidden again.
      ULUpdateStorage.Visible = True
      ULUpdateStorage.Refresh()

      ' initialize here
      numContainers = 0
      ' Totals are zeroed for all 256 slots because "InProcess" only adds to them, and
      ' numContainers 0 makes the next key claim a fresh slot.
      For I = 0 To 255
        tempContainers(0) = ""
        tempValsC(I) = 0
        tempCosts(I) = 0
        tempQtys(I) = 0
        tempQtysD(I) = 0
      Next I

      UBAnalyze()

      ULUpdateStorage.Visible = False
      ULUpdateStorage.Refresh()

    End Sub

    '------------------

    Private Sub UBPrintStorage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBPrintStorage.Click
      Dim I As Integer

      MyAnalyzeCaller = "Storage"
      MyAnalyzerFunction = "Print"

      ULUpdateStorage.Visible = True
      ULUpdateStorage.Refresh()

      ' Same reset as the display handler, with slot 0 also cleared explicitly before the loop.
      numContainers = 0
      tempContainers(0) = ""
      tempCosts(0) = 0
      tempQtys(0) = 0
      tempQtysD(0) = 0
      tempValsC(0) = 0

      For I = 0 To 255
        tempContainers(0) = ""
        tempValsC(I) = 0
        tempCosts(I) = 0
        tempQtys(I) = 0
        tempQtysD(I) = 0
      Next I

      UBAnalyze()

      ULUpdateStorage.Visible = False
      ULUpdateStorage.Refresh()

    End Sub

    '----------------

    Private Sub UBGraphStorage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBGraphStorage.Click
      Dim I As Integer

      MyAnalyzeCaller = "Storage"
      MyAnalyzerFunction = "Graph"

      ULUpdateStorage.Visible = True
      ULUpdateStorage.Refresh()

      ' Same reset, then UBAnalyze with the graph output selected.
      numContainers = 0
      For I = 0 To 255
        tempContainers(0) = ""
        tempValsC(I) = 0
        tempCosts(I) = 0
        tempQtys(I) = 0
        tempQtysD(I) = 0
      Next I
      UBAnalyze()

      ULUpdateStorage.Visible = False
      ULUpdateStorage.Refresh()

    End Sub

    '-------------------------

    Private Sub ProcAnalyzeBuy(ByVal nRec As Long, ByVal Mode As String)

      ' Buy/sell totals per seller are value, cost, summed years held (tempQtys) and the number of
      ' records with a positive span (tempQtysD). These feed the return and average-held columns.
      Dim ContainerType As String
      Dim CurrentCost As Double
      Dim CurrentQty As Double
      Dim I As Integer
      Dim isfound As Boolean
      Dim tempValue As Double
      Dim PurchaseDate As Date
      Dim SaleDate As Date
      Dim Years As Double
      Dim ReturnValue As Double
      Dim CanUse As Boolean

      Try

        Select Case Mode

          Case "InProcess"

            ' The filter mirrors the storage report using the BS check boxes, and the UCEBSGrade
            ' box applies the same United States test.
            CanUse = False
            If UCEBSCert.Checked = True And (Not Trim(V8CB0Record.DBIS32(IndexCertBy)) = "") Then CanUse = True
            If UCEBSRaw.Checked = True And Trim(V8CB0Record.DBIS32(IndexCertBy)) = "" Then CanUse = True
            If CanUse = True Then
              If UCEBSValue.Checked = True And V8CB0Record.DBICCalc(IndexLotValue) < UNEBSValue.Value Then CanUse = False
              If UCEBSGrade.Checked = True And Not V8CB0Record.DBIS32(IndexCountry) = "United States" Then CanUse = False
            End If

            ' For Version 12 the filters are overridden and every record is counted.
            If Version = 12 Then CanUse = True
            If CanUse = True Then

              tempValue = CType(V8CB0Record.DBICCalc(IndexLotValue), Double)
              CurrentQty = V8CB0Record.DBIL(IndexQty)
              ' When MyCostType is 17 the calculated cost is taken, otherwise the stored cost
              ' field.
              If MyCostType = 17 Then
                CurrentCost = CType(V8CB0Record.DBICCalc(IndexCost), Double)
              Else
                CurrentCost = CType(V8CB0Record.DBIC(IndexCost), Double)
              End If

              PurchaseDate = V8CB0Record.DB0Date(IndexPurchaseDate)
              SaleDate = V8CB0Record.DB0Date(IndexSaleDate)

              ' Years first holds the purchase year, or 0 when the purchase year is 1500 or
              ' earlier or the sale year is 10000 or later. Records with 0 add nothing to the
              ' years totals.
              If Year(PurchaseDate) > 1500 And Year(SaleDate) < 10000 Then

                Years = Year(PurchaseDate)

              Else

                Years = 0

              End If

              ' Both branches subtract the purchase year from the sale year. A purchase in 2001
              ' and sale in 2010 gives 9.
              If Years > 0 Then 'programmed around baddates
                If Year(SaleDate) > 1500 And Year(SaleDate) < 10000 Then
                  Years = Year(SaleDate) - Years
                Else
                  Years = Year(SaleDate) - Years
                End If
              End If

              ' A sale year before the purchase year, including an unset sale date, would give a
              ' negative span and is floored to 0.
              If Years < 0 Then Years = 0

              ' The key is the trimmed seller name, so names differing only in outer spaces merge.
              ContainerType = Trim(V8CB0Record.DBIS32(IndexSeller))

              isfound = False
              ' The search starts at slot 0, whose name was cleared to blank. Records with a blank
              ' seller therefore collect in slot 0, while named sellers start at slot 1.
              For I = 0 To numContainers
                If ContainerType = tempContainers(I) Then
                  tempValsC(I) = tempValsC(I) + tempValue
                  tempCosts(I) = tempCosts(I) + CurrentCost
                  tempQtys(I) = tempQtys(I) + Years
                  If Years > 0 Then tempQtysD(I) = tempQtysD(I) + 1
                  isfound = True
                  Exit For
                End If
              Next I

              If Not isfound Then

                ' A new slot's years and count are assigned rather than added. The 255 clamp means
                ' further new sellers share slot 255, as in the storage report.
                numContainers = numContainers + 1
                If numContainers > 255 Then numContainers = 255
                tempValsC(numContainers) = tempValsC(numContainers) + tempValue
                tempCosts(numContainers) = tempCosts(numContainers) + CurrentCost
                tempQtys(numContainers) = Years
                If Years > 0 Then tempQtysD(numContainers) = 1
                tempContainers(numContainers) = ContainerType

              End If

            End If

          Case "Present"
            ' Reset rebuilds five columns, and UDSGraph is cleared so its rows line up with the
            ' results rows.
            UDSResults.Reset()
            UDSResults.Band.Columns.Add("Seller")
            UDSResults.Band.Columns.Add("Total Value")
            UDSResults.Band.Columns.Add("Total Cost")
            UDSResults.Band.Columns.Add("Return")
            UDSResults.Band.Columns.Add("Average Time Held")

            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Width = 200
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            UltraGrid1.DisplayLayout.Bands(0).Columns(2).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            UltraGrid1.DisplayLayout.Bands(0).Columns(3).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            UltraGrid1.DisplayLayout.Bands(0).Columns(4).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right

            UDSResults.Rows.Clear()
            UDSGraph.Rows.Clear()


            For I = 0 To numContainers

              ' Return is gain over cost: value 1500 and cost 1000 give 0.5, shown as "50.00%". A
              ' zero cost shows 0.
              If tempCosts(I) <> 0 Then 'egregious bug fix
                ReturnValue = (tempValsC(I) - tempCosts(I)) / tempCosts(I)
              Else
                ReturnValue = 0

              End If
              ' UDSGraph gets the raw ratio for charting while UDSResults gets formatted text. In
              ' the last column, 6 years over 3 counted records shows 2, and a seller with no
              ' positive span shows 0.
              UDSResults.Rows.Add()
              UDSGraph.Rows.Add()
              UDSResults.Rows(I).SetCellValue(0, tempContainers(I))
              UDSResults.Rows(I).SetCellValue(1, Format(tempValsC(I), "$#,##0.00"))
              UDSResults.Rows(I).SetCellValue(2, Format(tempCosts(I), "$#,##0.00"))
              UDSGraph.Rows(I).SetCellValue(0, tempContainers(I))
              UDSGraph.Rows(I).SetCellValue(1, ReturnValue)
              UDSResults.Rows(I).SetCellValue(3, Format(ReturnValue, "#0.00%"))
              ' The column shows the summed years for the seller divided by the records counted.
              UDSResults.Rows(I).SetCellValue(4, Format(If(tempQtysD(I) > 0, tempQtys(I) / tempQtysD(I), 0), "#0"))


            Next I


        End Select

      Catch ex As Exception

      End Try

    End Sub


    '------------------------- 


    Private Sub UBDisplayBuySell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBDisplayBuySell.Click
      Dim I As Integer


      ' The buy/sell handlers store "Dealer" as the caller and reset the same shared arrays as the
      ' storage handlers before UBAnalyze.
      MyAnalyzeCaller = "Dealer"
      MyAnalyzerFunction = "Display"

      ULUpdateBuySell.Visible = True
      ULUpdateBuySell.Refresh()


      ' Zeroing must precede UBAnalyze because every total is accumulated with addition.
      numContainers = 0
      For I = 0 To 255
        tempContainers(0) = ""
        tempValsC(I) = 0
        tempCosts(I) = 0
        tempQtys(I) = 0
        tempQtysD(I) = 0
      Next I
      UBAnalyze()

      ULUpdateBuySell.Visible = False
      ULUpdateBuySell.Refresh()

    End Sub

    '-----------------------

    Private Sub UBPrintBuySell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBPrintBuySell.Click
      Dim I As Integer

      ' Same reset as the display handler, with the print output selected.
      MyAnalyzeCaller = "Dealer"
      MyAnalyzerFunction = "Print"

      ULUpdateBuySell.Visible = True
      ULUpdateBuySell.Refresh()

      numContainers = 0
      For I = 0 To 255
        tempContainers(0) = ""
        tempValsC(I) = 0
        tempCosts(I) = 0
        tempQtys(I) = 0
        tempQtysD(I) = 0
      Next I
      UBAnalyze()

      ULUpdateBuySell.Visible = False
      ULUpdateBuySell.Refresh()

    End Sub

    '---------------------

    Private Sub UBGraphBuySell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBGraphBuySell.Click
      Dim I As Integer


      ' Same reset as the display handler, with the graph output selected.
      MyAnalyzeCaller = "Dealer"
      MyAnalyzerFunction = "Graph"

      ULUpdateBuySell.Visible = True
      ULUpdateBuySell.Refresh()


      numContainers = 0
      For I = 0 To 255
        tempContainers(0) = ""
        tempValsC(I) = 0
        tempCosts(I) = 0
        tempQtys(I) = 0
        tempQtysD(I) = 0
      Next I
      UBAnalyze()

      ULUpdateBuySell.Visible = False
      ULUpdateBuySell.Refresh()

    End Sub

  End Class
