' Evaluates a small formula for every collectible grid row whose type cell holds 17 and stores the
' result in V8CB0Record.DBICCalc at the index held in that row's cell 6. Each formula row supplies
' four operands, taken either as literal amounts or from the value arrays of other rows that it
' names by code. The operators in cells 32 and 34 each combine one pair of operands, and the
' operator in cell 33 combines the two pair results. Rows are processed in grid order, so an
' operand that points to another type 17 row reads whatever DBICCalc holds for that row at the
' moment of reading.
Option Strict Off
Option Explicit On

Imports System
Imports VB = Microsoft.VisualBasic
Imports ErrorMsg.clsErrorMessage
Imports VideoClass2.clsVideo
Imports DisplayWin.DisplayWin
Imports DBSupportV8



Partial Public Class DisplayCollect
	Inherits DisplayWin.DisplayWin
#Region " Declarations "
	
	' Local variable for units values
	' Set to zero for all items except Lot Value
	' Set to actual units for lot value
	
	#End Region
	
	
    ' Computes the linked collectible field and puts the result into the
    ' collectible array set DBICCalc.  The formula is a maximum of three
    ' operations with an operator at the end of each.  Operator may be
    ' "+", "-", "*", "/".
    ' Sample Formula Layout:
    ' (A +-/* B) +-/* (C +-/* D)
    ' Operators must be between ammounts.
    Private Sub ComputeLinkField()

        Dim ii, jj As Integer
        Dim AmountA As Double
        Dim AmountB As Double
        Dim DBIthAmounts(4) As Double
        Dim tempint As Integer
        Dim MyCode As String
        Const AMOUNT_COUNT As Integer = 4
        ' Any exception ends the whole pass silently, and results already written for earlier rows
        ' are kept.
        Try

            For ii = 0 To UDSCollectible.Rows.Count - 1
                If UDSCollectible.Rows(ii).GetCellValue(5) = 17 Then
                    AmountA = 0
                    AmountB = 0
                    jj = 0
                    Do
                        ' Cell 35+jj flags operand jj as a literal stored in cell 28+jj; otherwise
                        ' cell 39+jj holds the code of the row to look up.
                        If UDSCollectible.Rows(ii).GetCellValue(35 + jj) = True Then
                            DBIthAmounts(jj) = UDSCollectible.Rows(ii).GetCellValue(28 + jj)
                        Else
                            ' Find collectible proper value
                            ' For each collectible
                            MyCode = Trim(UDSCollectible.Rows(ii).GetCellValue(39 + jj))
                            DBIthAmounts(jj) = 0
                            ' Only the first row whose trimmed cell 1 equals the code is used; if
                            ' no row matches, the operand stays 0.
                            For tempint = 0 To UDSCollectible.Rows.Count - 1
                                If (Trim(UDSCollectible.Rows(tempint).GetCellValue(1)) = MyCode) Then
                                    ' The referenced row's type selects the source array, and its
                                    ' cell 6 gives the index into that array: type 1 reads DBIL,
                                    ' type 2 reads DBIC, type 17 reads DBICCalc, and any other
                                    ' type gives 0.
                                    Select Case UDSCollectible.Rows(tempint).GetCellValue(5)

                                        Case 1
                                            DBIthAmounts(jj) = V8CB0Record.DBIL(UDSCollectible.Rows(tempint).GetCellValue(6))
                                        Case 2
                                            DBIthAmounts(jj) = V8CB0Record.DBIC(UDSCollectible.Rows(tempint).GetCellValue(6))
                                        Case 17
                                            DBIthAmounts(jj) = V8CB0Record.DBICCalc(UDSCollectible.Rows(tempint).GetCellValue(6))
                                        Case Else
                                            DBIthAmounts(jj) = 0
                                    End Select
                                    Exit For
                                End If
                            Next
                        End If
                        jj = jj + 1
                    Loop Until jj > AMOUNT_COUNT - 1

                    ' An unrecognised operator falls back to addition. Division by zero leaves
                    ' AmountA at 0 because it was reset before the loop.
                    Select Case UDSCollectible.Rows(ii).GetCellValue(32)
                        Case "+"
                            AmountA = DBIthAmounts(0) + DBIthAmounts(1)
                        Case "-"
                            AmountA = DBIthAmounts(0) - DBIthAmounts(1)
                        Case "/"
                            If (DBIthAmounts(1) <> 0) Then AmountA = DBIthAmounts(0) / DBIthAmounts(1)
                        Case "*"
                            AmountA = DBIthAmounts(0) * DBIthAmounts(1)
                        Case Else
                            AmountA = DBIthAmounts(0) + DBIthAmounts(1)
                    End Select

                    Select Case UDSCollectible.Rows(ii).GetCellValue(34)
                        Case "+"
                            AmountB = DBIthAmounts(2) + DBIthAmounts(3)
                        Case "-"
                            AmountB = DBIthAmounts(2) - DBIthAmounts(3)
                        Case "/"
                            If (DBIthAmounts(3) <> 0) Then AmountB = DBIthAmounts(2) / DBIthAmounts(3)
                        Case "*"
                            AmountB = DBIthAmounts(2) * DBIthAmounts(3)
                        Case Else
                            AmountB = DBIthAmounts(2) + DBIthAmounts(3)
                    End Select

                    ' Example: operands 10, 2, 3, 4 with "/" in cell 32, "*" in cell 34 and "+" in
                    ' cell 33 give 5 + 12 = 17. An unrecognised operator here, or division by
                    ' zero, leaves only the first pair's result.
                    Select Case UDSCollectible.Rows(ii).GetCellValue(33)
                        Case "+"
                            AmountA = AmountA + AmountB
                        Case "-"
                            AmountA = AmountA - AmountB
                        Case "/"
                            If (AmountB <> 0) Then AmountA = AmountA / AmountB
                        Case "*"
                            AmountA = AmountA * AmountB
                    End Select

                    ' Only the row coded "Lot Value" is scaled by gblUnits, so 17 with gblUnits =
                    ' 3 would store 51.
                    If (Trim(UDSCollectible.Rows(ii).GetCellValue(1)) = "Lot Value") Then
                        ' To handle the special units field.
                        AmountA = AmountA * gblUnits
                    End If

                    V8CB0Record.DBICCalc(UDSCollectible.Rows(ii).GetCellValue(6)) = AmountA
                End If
            Next
        Catch ex As System.Exception

        End Try

    End Sub

#Region "Properties"

#End Region
End Class
