' Implements the investment and history features of DisplaySpec: a return calculator driven by
' calcMode, tab-delimited import and export of a price history, a year-filtered chart of that
' history, and a grid of bullion content. The calculator reads and writes the UNE numeric fields.
' Three of its modes search for a growth rate in 0.5-point steps, and the fourth compounds a given
' rate forward. ReadInHistory fills UDSHistory from MainDir\CAHistory.txt, and both ExportHistory
' and the graph handler read UDSHistory. The graph handler reloads the file on every click before
' copying the selected years into UDSGraph for ULChart.
Imports Microsoft.Win32
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinChart
Imports System.IO

Partial Public Class DisplaySpec
    Inherits DisplayWin.DisplayWin

    ''' <summary>
    ''' Takes the start value, buy and sell fees (percent), and annual cost (percent points taken
    ''' off growth), then branches on calcMode. Z, R and S search for a growth rate, and the other
    ''' modes compound a known rate forward. Any exception ends the calculation silently, leaving
    ''' whatever fields were already written.
    ''' </summary>
    Private Sub btnCalculateROI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculateROI.Click
        Dim InitValue, transbuy, transsell, annualcost As Decimal
        Dim growth, growthhigh, growthlow, compgrowth As Double
        Dim yearlypayment, endassetvalue, years As Decimal
        Dim yearlygrowth As Double
        Dim AYears, AYear As Integer
        Dim Number, NumberLow, Numbercalc As Double
        Dim tlow, thigh, tgrowth As Double
        Try
            InitValue = UNEInitialValue.Value
            transbuy = UNETransactBuy.Value
            transsell = UNETransactSell.Value
            annualcost = UNEAnnualCost.Value
            ' Each branch except Z first rejects a zero or negative input with a message and
            ' returns before writing any field.
            Select Case calcMode
                Case "Z" 'Targeted Return
                    'solve for growth given end value
                    endassetvalue = UNEEndAssetValue.Value
                    years = UNEYears.Value
                    If years <= 0 Then
                        MsgBox("Please enter number of years!")
                        Exit Sub
                    End If
                    'beginning number

                    'reverse interest calculation
                    Dim counter As Integer
                    ' Saved starts False and counter starts at 0 each time this branch runs,
                    ' because VB initialises local variables.
                    Dim Saved As Boolean
                    tlow = 0 'tlow
                    thigh = 200 'thigh
                    ' The search starts at 10 percent and moves 0.5 points per pass, so it can
                    ' only return multiples of 0.5.
                    compgrowth = 10 'compgrowth
                    While Not Saved
                        ' The buy fee is taken off the start value once, before any growth. For
                        ' example, 1000 with a 2 percent buy fee starts at 980.
                        Number = InitValue * ((100 - transbuy) / 100)
                        NumberLow = InitValue * ((100 - transbuy) / 100)
                        Numbercalc = InitValue * ((100 - transbuy) / 100)
                        'Comp growth
                        yearlygrowth = (compgrowth - annualcost) / 100
                        For AYear = 1 To years
                            Number = Number * (1 + yearlygrowth)
                            ' NumberLow and Numbercalc compound at half a point below and above
                            ' the trial rate. Together they form a tolerance band for the target
                            ' end value.
                            NumberLow = NumberLow * (1 + yearlygrowth - 0.005)
                            Numbercalc = Numbercalc * (1 + yearlygrowth + 0.005)
                        Next
                        ' Example over one year: 980 at 8.5 percent gives 1063.3 and at 9.5
                        ' percent gives 1073.1. A target of 1070 falls in the band, so the trial
                        ' rate of 10 is accepted.
                        If endassetvalue >= NumberLow And endassetvalue <= Numbercalc Then
                            Saved = True
                        ElseIf endassetvalue < NumberLow Then
                            thigh = compgrowth
                            compgrowth = compgrowth - 0.5
                        ElseIf endassetvalue > Numbercalc Then
                            tlow = compgrowth
                            compgrowth = compgrowth + 0.5
                        End If
                        counter = counter + 1
                        ' After 51 passes without a match the loop stops and keeps the last trial.
                        ' The result therefore stays within 10 ± 25.5, from -15.5 to 35.5.
                        If counter > 50 Then
                            Exit While
                        End If
                    End While
                    UNESpotGrowth.Value = compgrowth
                Case "R" 'Input Growth
                    years = UNEYears.Value
                    If years <= 0 Then
                        MsgBox("Please enter number of years!")
                        Exit Sub
                    End If
                    ' In this mode UNESpotGrowth holds the yearly growth percent, not a payment.
                    yearlypayment = UNESpotGrowth.Value
                    If yearlypayment <= 0 Then
                        MsgBox("Please enter a positive growth rate!")
                        Exit Sub
                    End If
                    'beg number - transbuy
                    'calc for each line
                    endassetvalue = InitValue * ((100 - transbuy) / 100)
                    'comp growth
                    yearlygrowth = (yearlypayment - annualcost) / 100

                    For AYear = 1 To years
                        endassetvalue = endassetvalue * (1 + yearlygrowth)
                    Next
                    ' The sell fee is applied once, after all the years of growth.
                    endassetvalue = endassetvalue * ((100 - transsell) / 100)
                    'reverse interest calculation
                    Dim counter As Integer
                    Dim Saved As Boolean
                    tlow = 0 'tlow
                    thigh = 200 'thigh
                    compgrowth = 10 'compgrowth
                    ' This runs the same search as the Z branch, using the end value just computed
                    ' as the target. It therefore recovers roughly the net rate behind that value.
                    While Not Saved
                        Number = InitValue * ((100 - transbuy) / 100)
                        NumberLow = InitValue * ((100 - transbuy) / 100)
                        Numbercalc = InitValue * ((100 - transbuy) / 100)
                        'Comp growth
                        yearlygrowth = (compgrowth - annualcost) / 100
                        For AYear = 1 To years
                            Number = Number * (1 + yearlygrowth)
                            NumberLow = NumberLow * (1 + yearlygrowth - 0.005)
                            Numbercalc = Numbercalc * (1 + yearlygrowth + 0.005)
                        Next
                        If endassetvalue >= NumberLow And endassetvalue <= Numbercalc Then
                            Saved = True
                        ElseIf endassetvalue < NumberLow Then
                            thigh = compgrowth
                            compgrowth = compgrowth - 0.5
                        ElseIf endassetvalue > Numbercalc Then
                            tlow = compgrowth
                            compgrowth = compgrowth + 0.5
                        End If
                        counter = counter + 1
                        If counter > 50 Then
                            Exit While
                        End If
                    End While
                    ' When InitValue is above zero, the block after the Select overwrites this
                    ' field with the percentage return.
                    UNEEndAssetValue.Value = compgrowth
                Case "S" 'Input Desired
                    'input end value different
                    growth = UNEEndAssetValue.Value
                    If growth <= 0 Then
                        MsgBox("Please enter desired return %!")
                        Exit Sub
                    End If
                    years = UNEYears.Value
                    If years <= 0 Then
                        MsgBox("Please enter number of years!")
                        Exit Sub
                    End If
                    'beginning number



                    'reverse interest calculation
                    Dim counter As Integer
                    Dim Saved As Boolean
                    tlow = 0 'tlow
                    thigh = 200 'thigh
                    compgrowth = 10 'compgrowth
                    ' The target is the total return over the whole period, not per year. For
                    ' example, 1000 with 20 percent gives 1200 whatever the number of years.
                    endassetvalue = InitValue * (1 + (growth / 100))
                    While Not Saved
                        Number = InitValue * ((100 - transbuy) / 100)
                        NumberLow = InitValue * ((100 - transbuy) / 100)
                        Numbercalc = InitValue * ((100 - transbuy) / 100)
                        'Comp growth
                        yearlygrowth = (compgrowth - annualcost) / 100
                        For AYear = 1 To years
                            NumberLow = NumberLow * (1 + yearlygrowth - 0.005)
                            Numbercalc = Numbercalc * (1 + yearlygrowth + 0.005)
                        Next
                        ' Here the sell fee is taken off both band limits instead of the target,
                        ' so the fees are charged on the computed side.
                        NumberLow = NumberLow * (1 - (transsell / 100))
                        Numbercalc = Numbercalc * (1 - (transsell / 100))
                        If endassetvalue >= NumberLow And endassetvalue <= Numbercalc Then
                            Saved = True
                        ElseIf endassetvalue < NumberLow Then
                            thigh = compgrowth
                            compgrowth = compgrowth - 0.5
                        ElseIf endassetvalue > Numbercalc Then
                            tlow = compgrowth
                            compgrowth = compgrowth + 0.5
                        End If
                        counter = counter + 1
                        If counter > 50 Then
                            Exit While
                        End If
                    End While
                    UNESpotGrowth.Value = compgrowth
                Case Else
                    years = UNEYears.Value
                    If years <= 0 Then
                        MsgBox("Please enter number of years!")
                        Exit Sub
                    End If
                    ' This branch serves calcMode A and any other value not handled above. It
                    ' compounds forward with no search.
                    yearlypayment = UNESpotGrowth.Value
                    If yearlypayment <= 0 Then
                        MsgBox("Please enter a positive growth rate!")
                        Exit Sub
                    End If
                    'beg number - transbuy
                    'calc for each line
                    endassetvalue = InitValue * ((100 - transbuy) / 100)
                    'comp growth
                    yearlygrowth = (yearlypayment - annualcost) / 100

                    For AYear = 1 To years
                        endassetvalue = endassetvalue * (1 + yearlygrowth)
                    Next
                    ' Example: 1000, a 2 percent buy fee, 8 percent growth, a 1 percent cost, 2
                    ' years and a 3 percent sell fee give 980 × 1.07 × 1.07 × 0.97 ≈ 1088.34.
                    endassetvalue = endassetvalue * ((100 - transsell) / 100)
            End Select
            ' Only A and R write results here. Z and S have already written theirs inside the
            ' Select, and other modes display nothing.
            If calcMode = "A" Then 'Target Value
                UNEEndAssetValue.Value = endassetvalue
                UNEEndAssetValue.FormatString = "$#,##0"
            ElseIf calcMode = "R" Then
                If InitValue > 0 Then
                    ' This is the total percentage gain over the start value, so 1088.34 from 1000
                    ' shows as 8.83. The InitValue check avoids dividing by zero.
                    UNEEndAssetValue.Value = ((endassetvalue - InitValue) / InitValue) * 100
                    UNEEndAssetValue.FormatString = "#.00"
                End If
            End If
        Catch ex As Exception
            'do nothing can be a problem with exponent
        End Try

    End Sub

    ''' <summary>
    ''' Writes every UDSHistory row as one line of tab-separated cell values to CAExport.txt under
    ''' MainDir\Bullion Analyzer. Any failure is ignored without a message.
    ''' </summary>
    Private Sub ExportHistory()
        Dim FS As New Microsoft.VisualBasic.FileIO.FileSystem
        Try
            Dim file As System.IO.StreamWriter
            ' False means the file is overwritten on each export rather than appended to.
            file = My.Computer.FileSystem.OpenTextFileWriter(MainDir & "\Bullion Analyzer\CAExport.txt", False)
            Dim export As String
            Dim exptxt As String
            For counter As Long = 0 To UDSHistory.Rows.Count - 1
                export = ""
                For cn = 0 To UDSHistory.Band.Columns.Count - 1
                    ' Each value, including the last, is followed by a tab, so every line ends
                    ' with a tab.
                    exptxt = UDSHistory.Rows(counter).GetCellValue(cn).ToString & Chr(9)
                    export = export & exptxt
                Next
                file.WriteLine(export)
            Next
            file.Close()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Replaces all UDSHistory rows with the tab-delimited lines of MainDir\CAHistory.txt, matching
    ''' fields to columns by position.
    ''' </summary>
    Sub ReadInHistory()
        Try
            Dim currentRow As String()
            Dim currentField As String
            Dim parser As FileIO.TextFieldParser
            parser = My.Computer.FileSystem.OpenTextFieldParser(MainDir & "\CAHistory.txt")
            parser.TextFieldType = FileIO.FieldType.Delimited
            parser.Delimiters = New String(0) {Chr(9)}
            Dim intFieldCount As Integer
            intFieldCount = 0
            ' Rows are cleared only after the file opens. If the file is missing, the old rows
            ' remain and only the message is shown.
            UDSHistory.Rows.Clear()
            While Not parser.EndOfData
                Try
                    currentRow = parser.ReadFields
                    ' A row is added only after ReadFields succeeds, so a malformed line adds no
                    ' row.
                    UDSHistory.Rows.Add()
                    intFieldCount = 0
                    For Each currentField In currentRow
                        Try
                            ' Fields beyond the column count, or values the column rejects, throw
                            ' here and are skipped one cell at a time. The rest of the row is
                            ' still kept.
                            UDSHistory.Rows(UDSHistory.Rows.Count - 1).SetCellValue(intFieldCount, currentField)
                        Catch ex As Exception
                            'do nothing
                        End Try
                        intFieldCount = intFieldCount + 1
                    Next
                Catch ex As FileIO.MalformedLineException
                    ' Do nothing will show line as all empty
                End Try
            End While
        Catch ex As Exception
            MsgBox("Import requires a tab delimited text file named CAHistory.txt located in the folder:" & MainDir & "\CAHistory.txt")
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the history file, then builds UDSGraph from the rows whose year lies in the chosen
    ''' range and binds ULChart to it. Any error hides the chart.
    ''' </summary>
    Private Sub UBGraphHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBGraphHistory.Click
        ULChart.Visible = True
        UDSGraph.Reset()
        UDSGraph.Band.Columns.Clear()
        UDSGraph.Rows.Clear()
        UDSGraph.Rows.Add()
        ULChart.Legend.Visible = True

        ULChart.TitleTop.Text = "Spot Prices vs Time"
        ULChart.TitleLeft.Text = "Dollar Value"
        Dim yrstart As Integer
        Dim yrstop As Integer
        Try
            yrstart = UNEGraphHistoryStart.Value
            yrstop = UNEGraphHistoryStop.Value
        Catch ex As Exception
            yrstart = 0
            yrstop = 0
        End Try

        ' Blank or zero bounds become an open range of 1900 to 3000, and reversed bounds are
        ' swapped. For example, a start of 2010 with a stop of 0 gives 2010 to 3000.
        If yrstart < 1 Then yrstart = 1900
        If yrstop < 1 Then yrstop = 3000
        If yrstop < yrstart Then
            Dim temp As Integer
            temp = yrstart
            yrstart = yrstop
            yrstop = temp
        End If

        Try
            ReadInHistory()
            ULChart.Visible = True

            UDSGraph.Reset()
            UDSGraph.Band.Columns.Clear()
            UDSGraph.Rows.Clear()
            UDSGraph.Rows.Add()
            UDSGraph.Band.Columns.Add("Year", GetType(String))
            ' The graph takes history columns 1 through the second-to-last. The last history
            ' column is not charted.
            For cn = 1 To UDSHistory.Band.Columns.Count - 2
                UDSGraph.Band.Columns.Add(UDSHistory.Band.Columns(cn).Key, GetType(Double))
            Next

            ' Graph row 0 always takes the data values of history row 0, whatever the year range.
            For cn = 1 To UDSHistory.Band.Columns.Count - 2
                UDSGraph.Rows(0).SetCellValue(cn, UDSHistory.Rows(0).GetCellValue(cn))
            Next
            For counter = 0 To UDSHistory.Rows.Count - 1
                ' Val turns a non-numeric year into 0. Such a row is always skipped because
                ' yrstart is at least 1.
                If Val(UDSHistory.Rows(counter).GetCellValue(0)) >= yrstart And Val(UDSHistory.Rows(counter).GetCellValue(0)) <= yrstop Then
                    ' History row 0 only fills in the year of the existing graph row 0. Every
                    ' later matching row adds a new graph row.
                    If counter = 0 Then
                        UDSGraph.Rows(counter).SetCellValue(0, UDSHistory.Rows(counter).GetCellValue(0))
                    Else
                        UDSGraph.Rows.Add()
                        UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(0, UDSHistory.Rows(counter).GetCellValue(0))
                        For cn = 1 To UDSHistory.Band.Columns.Count - 2
                            Select Case cn
                                ' Non-numeric cells become 0, so the line plot never receives
                                ' text.
                                Case 1, 3, 4
                                    If IsNumeric(UDSHistory.Rows(counter).GetCellValue(cn)) Then
                                        UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(cn, ToNumber(UDSHistory.Rows(counter).GetCellValue(cn)))
                                    Else
                                        UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(cn, 0)
                                    End If
                                Case 2
                                    If IsNumeric(UDSHistory.Rows(counter).GetCellValue(cn)) Then
                                        ' Column 2 is multiplied by 50 before plotting. Columns
                                        ' past 4 are not set by this Select.
                                        UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(cn, 50 * ToNumber(UDSHistory.Rows(counter).GetCellValue(cn)))
                                    Else
                                        UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(cn, 0)
                                    End If
                            End Select
                        Next
                    End If
                End If
            Next
            ULChart.DataBind()
        Catch ex As Exception
            ULChart.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Loads MainDir\Bullion Analyzer\CABullion.txt into UDSContent, then shows it in grdCrack.
    ''' </summary>
    Sub ReadInCAContent()
        Try

            Dim currentRow As String()
            Dim currentField As String
            Dim parser As FileIO.TextFieldParser
            ' The file is opened before the grid is bound and shown. If the file is missing,
            ' grdCrack is left untouched and only the message appears.
            parser = My.Computer.FileSystem.OpenTextFieldParser(MainDir & "\Bullion Analyzer\CABullion.txt")
            parser.TextFieldType = FileIO.FieldType.Delimited
            parser.Delimiters = New String(0) {Chr(9)}
            Dim intFieldCount As Integer
            intFieldCount = 0
            grdCrack.DataSource = UDSContent
            grdCrack.Visible = True

            UDSContent.Rows.Clear()
            While Not parser.EndOfData
                Try
                    currentRow = parser.ReadFields
                    ' As in ReadInHistory, a row is added only after a line parses, and fields
                    ' that cannot be stored are skipped one cell at a time.
                    UDSContent.Rows.Add()
                    intFieldCount = 0
                    For Each currentField In currentRow
                        Try
                            UDSContent.Rows(UDSContent.Rows.Count - 1).SetCellValue(intFieldCount, currentField)
                        Catch ex As Exception
                            'do nothing
                        End Try
                        intFieldCount = intFieldCount + 1
                    Next
                Catch ex As FileIO.MalformedLineException
                    ' Do nothing will show line as all empty
                End Try
            End While

            ' Every column except the first is set to a fixed width of 85.
            For cn = 1 To UDSContent.Band.Columns.Count - 1
                grdCrack.DisplayLayout.Bands(0).Columns(cn).Width = 85
            Next
        Catch
            MsgBox("Import requires a tab delimited text file named CABullion.txt located in the Collector's Assistant installation folder")
        End Try
    End Sub
    Private Sub UBPieGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBPieGraph.Click
        DrawBullionPie()
    End Sub

End Class
