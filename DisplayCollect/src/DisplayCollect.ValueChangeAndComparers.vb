' Shows a fiscal-year value history in a popup grid and supplies several IComparer classes that
' order UltraGrid cells by parsed content rather than raw text. The history panel reads two
' parallel 16-slot arrays on V8CB0Record, a flag array and a value array. It rebuilds the
' UDSValChange rows from them each time the menu item is clicked, and the close button only hides
' the panel. Each comparer casts both arguments to UltraGridCell, turns the cell content into a
' number, rank or text, and returns -1, 0 or 1. The first four return 0, treating the pair as
' equal, when an error is raised inside their Try blocks.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinMaskedEdit
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Documents.Excel
Imports DisplayWin
Imports ErrorMsg
Imports DBSupportV8
Imports VideoClass2

Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin

#Region " Sub menu Buttons "

#Region " Button code for UGBValchange  "
    Private Sub MenuValChangeHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuValChangeHistory.Click
        Try
            'Intitalize variables
            UGBValChange.Visible = True
            ' Clearing first keeps repeated clicks from stacking duplicate rows.
            UDSValChange.Rows.Clear()
            Dim I As Integer
            ' Both arrays are read at indexes 0 through 15, so each must hold at least 16 entries.
            For I = 0 To 15
                If V8CB0Record.DBICValFlag(I) = True Then
                    UDSValChange.Rows.Add()
                    'Insert the FY
                    UDSValChange.Rows(UDSValChange.Rows.Count - 1).SetCellValue(0, I + 2010)
                    'Insert the value history
                    UDSValChange.Rows(UDSValChange.Rows.Count - 1).SetCellValue(1, V8CB0Record.DBICValHistory(I))
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only hides the panel; the rows stay in UDSValChange until the next open clears them.
    ''' </summary>
    Private Sub UBCloseValChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBCloseValChange.Click
        UGBValChange.Visible = False
    End Sub
    'End Code for UGBValChange showing changes
#End Region

#End Region

#Region " Sort Comparers "
    '**********************************************************************
    '*  Comparers are needed for sorting
    '*
    '**********************************************************************

    Private Class PDSSortComparer
        Implements System.Collections.IComparer
        'Compare specially formated Parts from database parts column into proper format for sort ignoring Datemade
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Int32 Implements System.Collections.IComparer.Compare
            ' These casts and ToString calls sit outside the Try, so a failure here goes to the
            ' caller instead of returning 0.
            Dim xx As UltraGridCell = CType(x, UltraGridCell)
            Dim xy As UltraGridCell = CType(y, UltraGridCell)
            Dim lx As String = xx.Value.ToString
            Dim ly As String = xy.Value.ToString
            Try
                ' Mid returns an empty string for an empty value, so blank cells join the group of
                ' values starting with a space or P. Any two members of that group are equal and
                ' the group sorts before everything else; for example "P12" against "A7" gives -1.
                Select Case Mid(lx, 1, 1)
                    Case " ", "P", ""
                        Select Case Mid(ly, 1, 1)
                            Case " ", "P", ""
                                Compare = 0
                            Case Else
                                Compare = -1
                        End Select
                    Case Else
                        Select Case Mid(ly, 1, 1)
                            Case " ", "P", ""
                                Compare = 1
                            Case Else
                                ' Only when neither value is in that group is the full text
                                ' compared, using String.Compare's culture-aware, case-sensitive
                                ' ordering.
                                Compare = String.Compare(lx, ly)
                        End Select
                End Select
            Catch ex As Exception

            End Try

        End Function

    End Class
    'Compare A Lot and B Lot and sort acordingly, First all the A lots in a group then all the B Lots in a group
    Private Class ADBCSortComparer
        Implements System.Collections.IComparer
        ''' <summary>
        ''' Maps each lot string to a Long key and compares the keys; the key depends on the leading
        ''' number, on whether a B appears, and on how many characters come before that B.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Int32 Implements System.Collections.IComparer.Compare
            Dim xx As UltraGridCell = CType(x, UltraGridCell)
            Dim xy As UltraGridCell = CType(y, UltraGridCell)
            Dim lx As String
            Dim ly As String
            Dim ldx As Long
            Dim ldy As Long
            Dim I As Long
            Try
                lx = Trim(xx.Value.ToString)
                ly = Trim(xy.Value.ToString)
                ' Val reads only the leading number, so "12B" gives 12 and text with no leading
                ' digits gives 0.
                ldx = Val(lx)
                ldy = Val(ly)
                ' Each non-B character adds 5000 to the key; the first B instead replaces the key
                ' with 5000 minus the running total and ends the scan. Traced: "12A" gives
                ' 12+5000+5000+5000 = 15012, while "12B" gives 5000 - (12+5000+5000) = -5012 and
                ' "3B" gives 5000 - (3+5000) = -3, so B lots get negative keys and sort ahead of A
                ' lots.
                For I = 1 To Len(lx)
                    If Mid(lx, I, 1) = "B" Then
                        ldx = 5000 - ldx
                        Exit For
                    Else
                        ldx = ldx + 5000
                    End If
                Next I
                ' Same key derivation for the second value.
                For I = 1 To Len(ly)
                    If Mid(ly, I, 1) = "B" Then
                        ldy = 5000 - ldy
                        Exit For
                    Else
                        ldy = ldy + 5000
                    End If
                Next I

                ' Ascending order on the keys; equal keys, such as two identical lots, fall
                ' through to 0.
                If ldx < ldy Then
                    Compare = -1
                    Exit Function
                End If
                If ldy < ldx Then
                    Compare = 1
                    Exit Function
                End If
                Compare = 0
            Catch ex As Exception
                Compare = 0
            End Try
        End Function
    End Class

    ''' <summary>
    ''' Orders cells by the number formed from all digits and dots in the text, ignoring letters and
    ''' other characters wherever they appear.
    ''' </summary>
    Private Class MixedSortComparer
        Implements System.Collections.IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Int32 Implements System.Collections.IComparer.Compare
            Dim xx As UltraGridCell = CType(x, UltraGridCell)
            Dim xy As UltraGridCell = CType(y, UltraGridCell)
            Dim lx As String = xx.Value.ToString
            Dim ly As String = xy.Value.ToString
            Dim I As Integer
            Dim C As String
            Dim lxt As String
            Dim lxx As Double
            Dim lxy As Double
            Try
                lxt = ""
                ' Digits are collected from the whole string, not just its start, so "A1-B2"
                ' yields "12" and compares as 12; a value with no digits yields an empty string,
                ' which Val turns into 0.
                For I = 1 To Len(lx)
                    C = Mid(lx, I, 1)
                    Select Case C
                        Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "."
                            lxt = lxt + Mid(lx, I, 1)
                        Case Else
                            'Do nothing char is not numeric or . for decimal
                    End Select
                Next I
                ' Storing into a Double keeps fractions, so 3.2 and 3.4 stay distinct and
                ' are ordered.
                lxx = Val(lxt)
                ' The buffer is reused, so it must be emptied here or the second value's digits
                ' would be appended to the first value's.
                lxt = ""
                For I = 1 To Len(ly)
                    C = Mid(ly, I, 1)
                    Select Case C
                        Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "."
                            lxt = lxt + Mid(ly, I, 1)
                        Case Else
                            'Do nothing char is not numeric or . for decimal
                    End Select
                Next I
                ' Val stops at a second dot, so "1.2.3" compares as 1.2.
                lxy = Val(lxt)
                If lxx = lxy Then
                    Compare = 0
                Else
                    If lxx > lxy Then
                        Compare = 1
                    Else
                        Compare = -1
                    End If
                End If
            Catch ex As Exception
                ' Compare has not been assigned at this point, so the function returns 0.
                Exit Function
            End Try
        End Function


    End Class

    ''' <summary>
    ''' Ranks grade values on one numeric scale: text containing digits uses those digits, and text
    ''' without digits is looked up as a grade word or abbreviation.
    ''' </summary>
    Private Class GradeSortComparer
        Implements System.Collections.IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Int32 Implements System.Collections.IComparer.Compare
            Dim xx As UltraGridCell = CType(x, UltraGridCell)
            Dim xy As UltraGridCell = CType(y, UltraGridCell)
            Dim lx As String = Trim(xx.Value.ToString)
            Dim ly As String = Trim(xy.Value.ToString)
            Dim I As Integer
            Dim C As String
            Dim lxt As String
            Dim lxx As Long
            Dim lxy As Long
            Try
                lxt = ""
                ' Only digits are kept, with no dot, so "VF-20" and "VF20" both rank 20, the same
                ' as the word "VF".
                For I = 1 To Len(lx)
                    C = Mid(lx, I, 1)
                    Select Case C
                        Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                            lxt = lxt & Mid(lx, I, 1)
                        Case Else
                            'Do nothing char is not numeric
                    End Select
                Next I
                If lxt = "" Then
                    lxx = 0
                    ' UCase makes the lookup case-insensitive; matching is on the whole trimmed
                    ' text, so a word not in the list, or extra spaces inside it, ranks 0 and
                    ' sorts with blanks. AG ranks 3, below G at 4.
                    Select Case UCase(lx)
                        Case "P", "POOR"
                            lxx = 1
                        Case "FAIR"
                            lxx = 2
                        Case "G", "GD", "GOOD"
                            lxx = 4
                        Case "AG", "ALMOST GOOD"
                            lxx = 3
                        Case "VG", "VERY GD", "VERY GOOD"
                            lxx = 8
                        Case "F", "FINE", "FN"
                            lxx = 12
                        Case "VF", "VERY FINE"
                            lxx = 20
                        Case "EF", "XF", "EXTRA FINE"
                            lxx = 40
                        Case "AU", "ALMOST UNCIRCULATED"
                            lxx = 50
                        Case "UNC", "BU", "NEW", "MINT", "CU", "CRISP UNC"
                            lxx = 60
                        Case "CHOICE BU", "CH BU", "CHOICE CU"
                            lxx = 63
                        Case "V CH CU"
                            lxx = 64
                        Case "GEM", "GEM BU", "GEM CU"
                            lxx = 65
                        Case "SUPERIOR CU", "SUP CU"
                            lxx = 67
                        Case Else
                            lxx = 0
                    End Select
                Else
                    lxx = Val(lxt)
                End If

                lxt = ""
                ' Same digit extraction for the second value, reusing the emptied buffer.
                For I = 1 To Len(ly)
                    C = Mid(ly, I, 1)
                    Select Case C
                        Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                            lxt = lxt & Mid(ly, I, 1)
                        Case Else
                            'Do nothing char is not numeric
                    End Select
                Next I
                ' The grade table here mirrors the one above, so a change to one ranking must be
                ' made in both.
                If lxt = "" Then
                    If lxt = "" Then
                        Select Case UCase(ly)
                            Case "P", "POOR"
                                lxy = 1
                            Case "FAIR"
                                lxy = 2
                            Case "G", "GD", "GOOD"
                                lxy = 4
                            Case "AG", "ALMOST GOOD"
                                lxy = 3
                            Case "VG", "VERY GD", "VERY GOOD"
                                lxy = 8
                            Case "F", "FINE", "FN"
                                lxy = 12
                            Case "VF", "VERY FINE"
                                lxy = 20
                            Case "EF", "XF", "EXTRA FINE"
                                lxy = 40
                            Case "AU", "ALMOST UNCIRCULATED"
                                lxy = 50
                            Case "UNC", "BU", "NEW", "MINT", "CU", "CRISP UNC"
                                lxy = 60
                            Case "CHOICE BU", "CH BU", "CHOICE CU"
                                lxy = 63
                            Case "V CH CU"
                                lxy = 64
                            Case "GEM", "GEM BU", "GEM CU"
                                lxy = 65
                            Case "SUPERIOR CU", "SUP CU"
                                lxy = 67
                            Case Else
                                lxy = 0
                        End Select
                    Else
                        lxx = Val(lxt)
                    End If
                Else
                    lxy = Val(lxt)
                End If

                ' Ascending by rank, for example "Fine" (12) against "EF" (40) gives -1.
                If lxx = lxy Then
                    Compare = 0
                Else
                    If lxx > lxy Then
                        Compare = 1
                    Else
                        Compare = -1
                    End If
                End If
            Catch ex As Exception
                ' Leaves Compare unassigned, so a failure treats the pair as equal.
                Exit Function
            End Try
        End Function
    End Class

    Partial Private Class MixedSortComparerC
        Implements System.Collections.IComparer

        ' Mixed: the leading number first (Val), then the whole text, so "2a" < "10" and "5a" < "5b".
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Int32 Implements System.Collections.IComparer.Compare
            ' Uses the displayed Text rather than Value, so the order follows the grid's
            ' formatting of the cell.
            Dim lx As String = CType(x, UltraGridCell).Text
            Dim ly As String = CType(y, UltraGridCell).Text
            ' Val skips spaces and stops at the first other non-numeric character, so text with no
            ' leading number counts as 0 and all such values fall through to the text comparison.
            If Val(lx) <> Val(ly) Then Return If(Val(lx) > Val(ly), 1, -1)
            ' The final True makes the text tie-break case-insensitive, so "5A" and "5a" return 0.
            Return String.Compare(lx, ly, True)
        End Function
    End Class

#End Region

End Class
