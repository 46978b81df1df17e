' Sets up one of several calculator screens when the form loads, chosen by the Contents string,
' and recalculates that calculator whenever its inputs change. The grading calculator turns a
' weighted sum of four sub-scores into a grade label for two sets of editors, O and R. The
' crackout calculator takes a probability-weighted expected value of three grade values, and three
' handlers keep those three probabilities summing to 100. The bullion screens share currentSpot
' and notYetLoaded: optBullion and uneSpotPrice update currentSpot, then call ReCalcBullion only
' once Load has cleared notYetLoaded, and ReCalcBullion rewrites the price cells of the silver or
' gold data source.
Imports DisplayWin

Partial Public Class DisplaySpec
    Inherits DisplayWin.DisplayWin


    ''' <summary>
    ''' Each branch sets a background image and shows only the group boxes its calculator uses.
    ''' Image.FromFile is the first statement in each branch, so a missing image file throws before
    ''' any visibility is set, and the single Catch shows a message and leaves the designer layout.
    ''' </summary>
    Private Sub DisplaySpec_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            'set location of display screen on screen
            Me.Top = 5
            Me.Left = 5

            'Set identifiers
            Select Case Me.Contents

                Case "Spot Prices - Historical Chart"
                    'set background and start and end spot value and location
                    Me.BackgroundImage = Image.FromFile((MainDir & "\collageBullion.jpg").Replace("\", "/"))
                    UGBBullion.Visible = False
                    UGBCalcCrackout.Visible = False
                    UGBCalcGrade.Visible = False
                    UGBAnalyzeBA.Visible = False
                    UGBGraphBA.Visible = False
                    UGBGraphHistory.Visible = True
                    ' The history chart range starts out as 1960 to 2012.
                    UNEGraphHistoryStart.Value = 1960
                    UNEGraphHistoryStop.Value = 2012
                    UGBCalcVals.Visible = False
                    grdCrack.Visible = False
                    UGCaution.Visible = False
                    UGBPieCharts.Visible = False

                Case ("Projected ROI")
                    'set background and controls
                    Me.BackgroundImage = Image.FromFile((MainDir & "\collageBullion2.jpg").Replace("\", "/"))
                    UGBBullion.Visible = False
                    UGBCalcCrackout.Visible = False
                    'Locate text in app
                    ULAssetROI.Text = "Return on Investment"
                    UGBGraphHistory.Visible = False
                    'initialize to calc mode
                    calcMode = "R"
                    UGBCalcGrade.Visible = False
                    UGBAnalyzeBA.Visible = True
                    UGBCalcVals.Text = "Enter # of Years and spot growth %"
                    UGBAnalyzeBA.Text = "Projected Return on Investment"
                    UGBCalcVals.Visible = True
                    UGBGraphBA.Visible = True
                    grdCrack.Visible = False
                    UGCaution.Visible = False
                    UGBPieCharts.Visible = False

                Case ("Projected Asset Value")
                    'set background and controls
                    Me.BackgroundImage = Image.FromFile((MainDir & "\collageBullion3.jpg").Replace("\", "/"))
                    UGBBullion.Visible = False
                    UGBCalcCrackout.Visible = False
                    UGBCalcGrade.Visible = False
                    'locate text in app
                    ULAssetROI.Text = "Asset Value"
                    UGBGraphHistory.Visible = False
                    'set to calc mode
                    calcMode = "A"
                    UGBAnalyzeBA.Visible = True
                    UGBCalcVals.Text = "Enter # of Years and spot growth %"
                    UGBAnalyzeBA.Text = "Projected Asset Value"
                    UGBGraphBA.Visible = True
                    UGBCalcVals.Visible = True
                    grdCrack.Visible = False
                    UGCaution.Visible = False
                    UGBPieCharts.Visible = False


                Case ("Asset Value")
                    'set background and controls
                    Me.BackgroundImage = Image.FromFile((MainDir & "\collageBullion3.jpg").Replace("\", "/"))
                    UGBBullion.Visible = False
                    UGBCalcCrackout.Visible = False
                    UGBCalcGrade.Visible = False
                    'locate text in app
                    ULAssetROI.Text = "Asset Value"
                    UGBAnalyzeBA.Text = "Projected Asset Value"
                    UGBCalcVals.Text = "Enter # of Years and spot growth %"
                    UGBGraphHistory.Visible = False
                    'set to calc mode
                    calcMode = "A"
                    UGBAnalyzeBA.Visible = True
                    UGBCalcVals.Visible = True
                    ' Unlike Projected Asset Value, this screen hides UGBGraphBA and shows the end
                    ' value as whole dollars with thousands separators.
                    UGBGraphBA.Visible = False
                    grdCrack.Visible = False
                    UGCaution.Visible = False

                    'Round up format
                    UNEEndAssetValue.FormatString = "$,##0"
                    UGBPieCharts.Visible = False

                Case ("Return on Investment")
                    'set background and controls
                    Me.BackgroundImage = Image.FromFile((MainDir & "\collageBullion3.jpg").Replace("\", "/"))
                    UGBBullion.Visible = False
                    UGBCalcCrackout.Visible = False
                    UGBCalcGrade.Visible = False
                    'locate text in app
                    ULAssetROI.Text = "Return on Investment"
                    'Instruct how to enter params
                    UGBCalcVals.Text = "Enter # of years and expected spot growth %"
                    UGBGraphHistory.Visible = False
                    'initialize to calc mode
                    calcMode = "R"
                    UGBAnalyzeBA.Visible = True
                    UGBAnalyzeBA.Text = "Projected Return on Investment"
                    UGBCalcVals.Visible = True
                    UGBGraphBA.Visible = False
                    grdCrack.Visible = False
                    UGCaution.Visible = False
                    'set format
                    UNEEndAssetValue.FormatString = "#0.00"
                    UGBPieCharts.Visible = False

                Case ("Spot Price Growth to Achieve ROI")
                    'set background and controls
                    Me.BackgroundImage = Image.FromFile((MainDir & "\collageBullion2.jpg").Replace("\", "/"))
                    UGBBullion.Visible = False
                    UGBCalcCrackout.Visible = False
                    UGBCalcGrade.Visible = False
                    'set format
                    UNEEndAssetValue.FormatString = "#0.00"
                    'locate text in app
                    ULAssetROI.Text = "Return on Investment"
                    UGBCalcVals.Text = "Enter cumulative ROI % for a specified number years"
                    UGBGraphHistory.Visible = False
                    'initialize to calc mode
                    calcMode = "S"
                    UGBAnalyzeBA.Visible = True
                    UGBAnalyzeBA.Text = "Spot Growth needed to achieve a desired cumulative " & _
                                        "return percentage"
                    UGBCalcVals.Visible = True
                    UGBGraphBA.Visible = False
                    grdCrack.Visible = False
                    UGCaution.Visible = False
                    UGBPieCharts.Visible = False

                ' Two Contents strings share this branch.
                Case ("Collector's Assistant - Bullion Content"), "Bullion Content"
                    'set background and controls
                    Me.BackgroundImage = Image.FromFile((MainDir & "\collageBullion3.jpg").Replace("\", "/"))
                    UGBBullion.Visible = False
                    UGBCalcCrackout.Visible = False
                    UGBCalcGrade.Visible = False
                    UGBCalcVals.Visible = False
                    UGBGraphHistory.Visible = False
                    UGBAnalyzeBA.Visible = False
                    'This calc bullion, don't resize
                    grdCrack.Visible = True
                    'Turn off resizing in code for this calculator
                    notYetLoaded = False
                    UGCaution.Visible = False

                    ReadInCAContent()
                    grdCrack.Top = 0
                    'Must set height for small font, rows are sized to accommodate
                    grdCrack.Dock = DockStyle.None
                    ' With Dock set to None, the grid keeps this fixed height and a width 20
                    ' pixels narrower than the form. In the "Bullion Value vs Spot Price" branch
                    ' the grid starts at Top 216 and is docked to Fill instead.
                    grdCrack.Height = 216
                    grdCrack.Width = Me.Width - 20
                    UGBPieCharts.Visible = True
                    ' Both option sets go to index 0 before DrawBullionPie, so the first chart
                    ' uses the first entry of each.
                    UOptBreakdown.CheckedIndex = 0 'by metal class
                    UOptMetal.CheckedIndex = 0  'silver
                    'Set up Pie chart and draw
                    DrawBullionPie()

                Case ("Bullion Value vs Spot Price")
                    ' currentSpot starts at 9.0 here. optBullion_ValueChanged replaces it with 25
                    ' or 1500 when it runs.
                    currentSpot = 9.0
                    'set background and controls
                    Me.BackgroundImage = Image.FromFile((MainDir & "\collageBullion4.jpg").Replace("\", "/"))
                    UGBBullion.Visible = True
                    UGBCalcCrackout.Visible = False
                    UGBCalcGrade.Visible = False
                    UGBCalcVals.Visible = False
                    UGBGraphHistory.Visible = False
                    UGBAnalyzeBA.Visible = False
                    'This calc bullion, don't resize
                    grdCrack.Visible = True
                    grdCrack.Top = 216
                    grdCrack.Dock = DockStyle.Fill
                    ' notYetLoaded must be False before optBullion.Value is assigned. If that
                    ' assignment raises ValueChanged, the handler then calls ReCalcBullion instead
                    ' of skipping it.
                    Me.notYetLoaded = False
                    'this is default
                    Me.optBullion.Value = "Silver"
                    UGCaution.Visible = False
                    UGBPieCharts.Visible = False

                Case ("Bullion Calculator")
                    currentSpot = 9.0
                    'set background and controls
                    Me.BackgroundImage = Image.FromFile((MainDir & "\collageBullion.jpg").Replace("\", "/"))
                    UGBBullion.Visible = True
                    UGBCalcCrackout.Visible = False
                    UGBCalcGrade.Visible = False
                    UGBGraphHistory.Visible = False
                    UGBAnalyzeBA.Visible = False
                    'This calc bullion, don't resize
                    grdCrack.Visible = True
                    'Turn off resizing in code for this calculator
                    Me.notYetLoaded = False
                    'this is default
                    Me.optBullion.Value = "Silver"
                    UGCaution.Visible = False
                    UGBPieCharts.Visible = False

                ' Only the crackout screen shows UGCaution.
                Case ("Crackout Calculator")
                    'set background and controls
                    Me.BackgroundImage = Image.FromFile((MainDir & "\collageBullion.jpg").Replace("\", "/"))
                    UGBBullion.Visible = False
                    UGBCalcCrackout.Visible = True
                    UGBCalcGrade.Visible = False
                    UGBGraphHistory.Visible = False
                    UGBAnalyzeBA.Visible = False
                    grdCrack.Visible = False
                    UGCaution.Visible = True
                    UGBPieCharts.Visible = False

                Case ("Grading Service Calculator")
                    'set background and controls
                    Me.BackgroundImage = Image.FromFile((MainDir & "\collageBullion.jpg").Replace("\", "/"))
                    UGBBullion.Visible = False
                    UGBCalcCrackout.Visible = False
                    UGBGraphHistory.Visible = False
                    UGBAnalyzeBA.Visible = False
                    UGBCalcGrade.Visible = True
                    grdCrack.Visible = False
                    UGCaution.Visible = False
                    UGBPieCharts.Visible = False
                ' Any Contents string not matched above gets the same layout as "Bullion
                ' Calculator".
                Case Else
                    currentSpot = 9.0
                    'set background and controls
                    Me.BackgroundImage = Image.FromFile((MainDir & "\collageBullion.jpg").Replace("\", "/"))
                    UGBBullion.Visible = True
                    UGBCalcCrackout.Visible = False
                    UGBCalcGrade.Visible = False
                    UGBGraphHistory.Visible = False
                    UGBAnalyzeBA.Visible = False
                    'This calc bullion, don't resize
                    grdCrack.Visible = True
                    'Turn off resizing in code for this calculator
                    Me.notYetLoaded = False
                    'this is default
                    Me.optBullion.Value = "Silver"
                    UGCaution.Visible = False
                    UGBPieCharts.Visible = False
            End Select

        Catch ex As Exception
            ' The message covers every failure in Load, whichever branch it came from.
            MsgBox("Unable to display selected calculator, restart and if problem persists, re-install using the repair option!")
        End Try

    End Sub
    Private Sub uceHideTip_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' One handler serves all eight score editors, four for O and four for R, so a change to any of
    ''' them recomputes both grades.
    ''' </summary>
    Private Sub uneOSP_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uneOSP.ValueChanged, uneOLuster.ValueChanged, _
                                    uneOStrike.ValueChanged, uneOEye.ValueChanged, uneREye.ValueChanged, _
                                    uneRLuster.ValueChanged, uneRSP.ValueChanged, uneRStrike.ValueChanged

        CalcGrade()

    End Sub

    ''' <summary>
    ''' Score = 2 × SP + strike + luster + eye. The thresholds are tested in ascending order and
    ''' each one met overwrites the grade, so the highest threshold reached wins. Example: SP 4,
    ''' strike 3, luster 3, eye 3 gives 8 + 9 = 17, which reaches 17 but not 19, so the grade is
    ''' "64". A score below 5 leaves the grade empty.
    ''' </summary>
    Private Sub CalcGrade()
        'Determines grade based on score
        Try
            Dim myOScore As Double
            Dim myRScore As Double
            Dim myOGrade As String
            Dim myRGrade As String

            myOScore = uneOSP.Value * 2 + uneOStrike.Value + uneOLuster.Value + uneOEye.Value
            myRScore = uneRSP.Value * 2 + uneRStrike.Value + uneRLuster.Value + uneREye.Value
            myOGrade = ""
            myRGrade = ""
            'Assign grade

            If myOScore >= 5 Then myOGrade = "60"
            If myOScore >= 10.5 Then myOGrade = "61"
            If myOScore >= 12.5 Then myOGrade = "62"
            If myOScore >= 14 Then myOGrade = "63"
            If myOScore >= 17 Then myOGrade = "64"
            If myOScore >= 19 Then myOGrade = "65"
            If myOScore >= 21 Then myOGrade = "66"
            If myOScore >= 22.5 Then myOGrade = "67"

            If myRScore >= 5 Then myRGrade = "60"
            If myRScore >= 10.5 Then myRGrade = "61"
            If myRScore >= 12.5 Then myRGrade = "62"
            If myRScore >= 14 Then myRGrade = "63"
            If myRScore >= 17 Then myRGrade = "64"
            If myRScore >= 19 Then myRGrade = "65"
            If myRScore >= 21 Then myRGrade = "66"
            If myRScore >= 22.5 Then myRGrade = "67"


            ' The label shows the grade and then the score to two decimals, e.g. "64 (17.00)". For
            ' a score under 5 it shows only " (4.00)".
            ulOGrade.Text = myOGrade & " (" & Format(myOScore, "#0.00") & ")"
            ulRGrade.Text = myRGrade & " (" & Format(myRScore, "#0.00") & ")"
        Catch ex As Exception
            ' If any editor value cannot be converted to a number, both labels show "?".
            ulOGrade.Text = "?"
            ulRGrade.Text = "?"
        End Try

    End Sub

    ''' <summary>
    ''' Expected value = Σ grade value × probability / 100. Example: high 500 at 20%, current 300 at
    ''' 50%, low 150 at 30% gives 100 + 150 + 45 = 295. That displays as "$295", and because it is
    ''' below the current value of 300 the box turns red.
    ''' </summary>
    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btnCalculate.Click
        Dim myEV As Double
        Try
            myEV = (uneHighGrade.Value * uneProbHigh.Value / 100) + _
                   (uneCurrentGrade.Value * uneProbCurrent.Value / 100) + _
                   (uneLowerGrade.Value * uneProbLow.Value / 100)
            txtBoxExpectedValue.Text = Format(myEV, "$#,##0")
            'set color
            If myEV > uneCurrentGrade.Value Then
                txtBoxExpectedValue.BackColor = Color.Green
            ElseIf myEV < (uneCurrentGrade.Value) Then
                txtBoxExpectedValue.BackColor = Color.Red
            Else
                txtBoxExpectedValue.BackColor = Color.Yellow
            End If
        Catch ex As Exception
            txtBoxExpectedValue.Text = "??"
            txtBoxExpectedValue.BackColor = Color.Yellow
        End Try

    End Sub

    ''' <summary>
    ''' When high changes, current takes the rest of 100. If high + low leaves nothing, current
    ''' becomes 0 and low is cut to 100 − high. Example: low 30, high 80 gives −10, so current
    ''' becomes 0 and low becomes 20. Each assignment here can raise another of the three handlers.
    ''' Each handler writes the complement of the other two, so the values it recomputes match the
    ''' ones already set.
    ''' </summary>
    Private Sub uneProbHigh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uneProbHigh.ValueChanged
        Try
            If (100 - uneProbLow.Value - uneProbHigh.Value) > 0 Then
                uneProbCurrent.Value = (100 - uneProbLow.Value - uneProbHigh.Value)
            Else
                uneProbCurrent.Value = 0
                uneProbLow.Value = 100 - uneProbHigh.Value
            End If
        Catch ex As Exception
            ' On a conversion failure the low probability is reset to 0.
            uneProbLow.Value = 0
        End Try

    End Sub

    ''' <summary>
    ''' When current changes, low takes the rest of 100. Otherwise low becomes 0 and high becomes
    ''' 100 − current. A result of exactly 0 also takes the Else path.
    ''' </summary>
    Private Sub uneProbCurrent_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uneProbCurrent.ValueChanged
        Try
            If (100 - uneProbCurrent.Value - uneProbHigh.Value) > 0 Then
                uneProbLow.Value = 100 - uneProbCurrent.Value - uneProbHigh.Value
            Else
                uneProbLow.Value = 0
                uneProbHigh.Value = 100 - uneProbCurrent.Value
            End If
        Catch ex As Exception
            uneProbLow.Value = 0
        End Try
    End Sub

    ''' <summary>
    ''' When low changes, current takes the rest of 100. Otherwise current becomes 0 and high
    ''' becomes 100 − low. Example: high 70, low 30 gives 0, so current becomes 0 and high stays 70.
    ''' </summary>
    Private Sub uneProbLow_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uneProbLow.ValueChanged
        Try
            If (100 - uneProbHigh.Value - uneProbLow.Value) > 0 Then
                uneProbCurrent.Value = 100 - uneProbLow.Value - uneProbHigh.Value
            Else
                uneProbCurrent.Value = 0
                uneProbHigh.Value = 100 - uneProbLow.Value
            End If
        Catch ex As Exception
            uneProbCurrent.Value = 0
        End Try
    End Sub

    ''' <summary>
    ''' Any value other than "Silver" takes the gold path: spot 1500 shown in whole units, with the
    ''' grid bound to UDSGold. Setting uneSpotPrice.Value can raise uneSpotPrice_ValueChanged, which
    ''' also calls ReCalcBullion, so the recalculation may run twice.
    ''' </summary>
    Private Sub optBullion_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optBullion.ValueChanged
        Try
            'Assign the default spot and datasource for bullion type
            If optBullion.Value = "Silver" Then
                currentSpot = 25
                grdCrack.DataSource = UDSSilver
                uneSpotPrice.Value = 25
                uneSpotPrice.FormatString = "#0.00"
            Else
                currentSpot = 1500
                grdCrack.DataSource = UDSGold
                uneSpotPrice.Value = 1500
                uneSpotPrice.FormatString = "#0"
            End If
            ' During Load, ReCalcBullion runs only if notYetLoaded was cleared before optBullion
            ' was set.
            If Not (notYetLoaded) Then ReCalcBullion()
        Catch ex As Exception
            currentSpot = 25
        End Try
    End Sub

    ''' <summary>
    ''' currentSpot is stored before the check, so a zero or negative price is kept in currentSpot
    ''' while the grid keeps its previous figures.
    ''' </summary>
    Private Sub uneSpotPrice_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uneSpotPrice.ValueChanged
        Try
            currentSpot = uneSpotPrice.Value
            If currentSpot <= 0 Then Exit Sub
            If Not (notYetLoaded) Then ReCalcBullion()
        Catch ex As Exception
            ' The catch tries the conversion again with an explicit CDbl.
            currentSpot = CDbl(uneSpotPrice.Value)
        End Try

    End Sub

    ''' <summary>
    ''' Row 0 of the active data source becomes a header of seven spot prices in columns 2 to 8,
    ''' starting at currentSpot and stepping 0.25 for silver or 10 for gold. Each later row holds a
    ''' multiplier in column 1, and its columns 2 to 8 become that multiplier × the spot for that
    ''' column. Example, silver at spot 25: the header reads "25", "25.25", "25.5" and so on,
    ''' because "#.##" drops trailing zeros. A row with multiplier 0.5 gets "12.75" in column 4.
    ''' </summary>
    Private Sub ReCalcBullion()

        Try
            Dim i As Integer
            Dim p As Integer
            Dim ams As Integer
            Dim sCurrentValue As String
            Dim dTroyOz As Double

            'orient to current spot cell
            grdCrack.Rows(0).Appearance.BackColor = Color.SteelBlue
            ' optBullion.Value picks the data source. Any value other than "Silver" or "Gold"
            ' rewrites nothing beyond the row-0 colour.
            Select Case optBullion.Value
                Case "Silver"
                    If UDSSilver.Rows.Count > 0 Then
                        'for each column after the Date column
                        For i = 2 To 8
                            'recalc industry and store price
                            sCurrentValue = Format(currentSpot + 0.25 * (i - 2), "#.##")
                            'Save values to the cell value property
                            UDSSilver.Rows(0).SetCellValue(i, sCurrentValue)
                        Next
                        'for each row beginning at 1
                        For p = 1 To UDSSilver.Rows.Count - 1
                            ' Column 9 holds a flag letter. On the form whose Text is "Bullion
                            ' Value vs Spot Price", rows flagged S are hidden; on any other form,
                            ' rows flagged B are hidden. Grid row p is assumed to match data row
                            ' p.
                            sCurrentValue = UDSSilver.Rows(p).GetCellValue(9)
                            If Me.Text = "Bullion Value vs Spot Price" Then
                                'hide company-specific
                                If sCurrentValue = "S" Then
                                    grdCrack.Rows(p).Hidden = True
                                Else
                                    grdCrack.Rows(p).Hidden = False
                                End If
                                'bullion calculator
                            Else
                                If sCurrentValue = "B" Then
                                    grdCrack.Rows(p).Hidden = True
                                Else
                                    grdCrack.Rows(p).Hidden = False
                                End If
                            End If

                            'Get troy characterizer
                            dTroyOz = UDSSilver.Rows(p).GetCellValue(1)
                            'create for row, columns 3 to 9 store price
                            For ams = 2 To 8
                                ' "#.00" always keeps two decimals. Example: spot 25 at column 4
                                ' is 25.5, and 25.5 × 0.5 = 12.75.
                                sCurrentValue = Format((currentSpot + 0.25 * (ams - 2)) * dTroyOz, "#.00")
                                'Set the spreadsheet value
                                UDSSilver.Rows(p).SetCellValue(ams, sCurrentValue)
                            Next
                        Next
                    End If
                Case "Gold"
                    If UDSGold.Rows.Count > 0 Then
                        'for each column after the Date column
                        For i = 2 To 8
                            'recalc industry and store price
                            sCurrentValue = Format(currentSpot + (10 * (i - 2)), "#.##")
                            'Save values to the cell value property
                            UDSGold.Rows(0).SetCellValue(i, sCurrentValue)
                        Next
                        'for each row beginning at 1
                        For p = 1 To UDSGold.Rows.Count - 1
                            ' The same column-9 flag decides which rows to hide, as in the silver
                            ' branch.
                            sCurrentValue = UDSGold.Rows(p).GetCellValue(9)
                            If Me.Text = "Bullion Value vs Spot Price" Then
                                'hide company-specific
                                If sCurrentValue = "S" Then
                                    grdCrack.Rows(p).Hidden = True
                                End If
                                'bullion calculator
                            Else
                                If sCurrentValue = "B" Then
                                    grdCrack.Rows(p).Hidden = True
                                End If
                            End If
                            'Get troy characterizer
                            dTroyOz = UDSGold.Rows(p).GetCellValue(1)

                            'create for row, columns 3 to 9 store price
                            For ams = 2 To 8
                                ' Gold steps 10 per column. Example: spot 1500 at column 8 is
                                ' 1560, and a multiplier of 0.25 gives "390.00".
                                sCurrentValue = Format((currentSpot + (10 * (ams - 2))) * dTroyOz, "#.00")
                                'Set the spreadsheet value
                                UDSGold.Rows(p).SetCellValue(ams, sCurrentValue)
                            Next
                        Next
                    End If
            End Select
        Catch ex As Exception
            ' Any failure in the pass ends up here, and cells already written keep their new
            ' values.
            MsgBox("Error calculating bullion - please enter a different spot price!")
        End Try
    End Sub

End Class
