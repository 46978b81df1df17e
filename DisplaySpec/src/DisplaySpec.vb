' Declares the fields of a Windows Forms screen that inherits DisplayWin.DisplayWin. The fields
' are Infragistics group boxes, labels, numeric editors, option sets, a grid, charts, in-memory
' data sources and print components, plus standard buttons and a text box. A few private Double,
' Decimal and String fields hold values alongside the controls. Every field starts as Nothing or
' zero until code assigns it, so any handler that reads a control or value must run only after
' that assignment.
Imports System
Imports System.Data.OleDb
Imports System.drawing.printing
Imports DisplayWin
Imports Infragistics.Win.Printing
Imports Infragistics.Shared

Partial Public Class DisplaySpec
    Inherits DisplayWin.DisplayWin

    '******** Analyze Buying Assets Control Variables ********

    Private currentSpot As Double

    ''' <summary>
    ''' Friend WithEvents lets any code in the same assembly read or replace each control.
    ''' Reassigning a WithEvents field detaches Handles-clause handlers from the old instance and
    ''' attaches them to the new one.
    ''' </summary>
    Friend WithEvents UGBAnalyzeBA As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel18 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnCalculateROI As System.Windows.Forms.Button
    Friend WithEvents UNETransactBuy As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UNEAnnualCost As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UNETransactSell As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UNEInitialValue As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraLabel20 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel21 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel26 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UGBCalcVals As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UNESpotGrowth As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UNEYears As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UNEEndAssetValue As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraLabel27 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel28 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ULAssetROI As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' UltraDataSource is a non-visual component that holds rows in memory for controls bound to
    ''' it, such as a chart or grid.
    ''' </summary>
    Friend WithEvents UDSHistory As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents Button2 As System.Windows.Forms.Button
    ''' <summary>
    ''' Unlike most neighbouring controls, this chart is Private, so code outside the class cannot
    ''' reach it directly.
    ''' </summary>
    Private WithEvents ULChart As Infragistics.Win.UltraWinChart.UltraChart
    Friend WithEvents UDSGraph As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UDSResults As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UGBGraphBA As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UNEEndYearBA As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraLabel31 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UNEStartYearBA As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraLabel30 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UGBGraphHistory As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UBGraphHistory As System.Windows.Forms.Button
    Friend WithEvents UNEGraphHistoryStop As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraLabel29 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UNEGraphHistoryStart As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraLabel32 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UDSContent As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UGBPieCharts As Infragistics.Win.Misc.UltraGroupBox
    ''' <summary>
    ''' A second chart field, also Private, kept separate from ULChart so each can be configured and
    ''' bound independently.
    ''' </summary>
    Private WithEvents ULChartPie As Infragistics.Win.UltraWinChart.UltraChart
    Friend WithEvents UBPieGraph As System.Windows.Forms.Button
    Friend WithEvents UOptMetal As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UOptBreakdown As Infragistics.Win.UltraWinEditors.UltraOptionSet
    ''' <summary>
    ''' The preview dialog and the print document below come from Infragistics.Win.Printing, which
    ''' the Imports at the top bring into scope along with System.Drawing.Printing.
    ''' </summary>
    Friend WithEvents UPPChart As Infragistics.Win.Printing.UltraPrintPreviewDialog
    Friend WithEvents UBPrintGraph As System.Windows.Forms.Button
    Friend WithEvents UBPrintTable As System.Windows.Forms.Button
    Friend WithEvents UPPDocument As Infragistics.Win.Printing.UltraPrintDocument
    Friend WithEvents UBPrintGraphAnalyze As System.Windows.Forms.Button
    Friend WithEvents UBPrintGraphHistory As System.Windows.Forms.Button
    ''' <summary>
    ''' String field with no default text, so it stays Nothing until assigned and a comparison
    ''' against it must allow for that.
    ''' </summary>
    Private calcMode As String

    ''' <summary>
    ''' These four Decimal fields default to 0D. currentSpot above is a Double, and assigning a
    ''' Double to a Decimal is a narrowing conversion that needs an explicit conversion under Option
    ''' Strict On.
    ''' </summary>
    Private MySpotGold As Decimal
    Private MySpotSilver As Decimal
    Private MySpotPlatinum As Decimal
    Private MySpotPalladium As Decimal

    ''' <summary>
    ''' IContainer to which components can be added so that disposing the container disposes them
    ''' together; it is Nothing until assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer


    ''' <summary>
    ''' A second in-memory data source of the same type as UDSGold below, so each can carry its own
    ''' rows and columns.
    ''' </summary>
    Friend WithEvents UDSSilver As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UGBCalcGrade As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel10 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel11 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel12 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel13 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel14 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraNumericEditor10 As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents ulRGrade As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ulOGrade As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' These editors form two parallel sets whose names differ only in the R or O letter, matching
    ''' the two labels ulRGrade and ulOGrade above.
    ''' </summary>
    Friend WithEvents uneRSP As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents uneOSP As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents uneREye As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents uneRLuster As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents uneRStrike As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents uneOEye As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents uneOLuster As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents uneOStrike As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UDSGold As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UGBBullion As Infragistics.Win.Misc.UltraGroupBox
    ''' <summary>
    ''' An UltraOptionSet lets the user pick one item from a list; the selected item can be read
    ''' from the control when a value is needed.
    ''' </summary>
    Friend WithEvents optBullion As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UltraLabel19 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents uneSpotPrice As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UGBCalcCrackout As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    ''' <summary>
    ''' A plain Windows Forms TextBox, unlike the numeric editors around it, accepts any text.
    ''' Reading it as a number therefore needs parsing that copes with empty or non-numeric input.
    ''' </summary>
    Friend WithEvents txtBoxExpectedValue As System.Windows.Forms.TextBox
    Friend WithEvents lblResult As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' Three probability editors line up with the three grade editors below (low, current, high).
    ''' Code that combines them should keep that pairing in order.
    ''' </summary>
    Friend WithEvents uneProbLow As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents uneProbCurrent As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents uneProbHigh As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents uneLowerGrade As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents uneCurrentGrade As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents uneHighGrade As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' UltraGrid shows rows from whatever data source it is bound to; until it is bound, it shows
    ''' none.
    ''' </summary>
    Friend WithEvents grdCrack As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UGCaution As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel17 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel16 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel15 As Infragistics.Win.Misc.UltraLabel
End Class
