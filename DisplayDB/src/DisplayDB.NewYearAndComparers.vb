' Copies form editor text into two shared records, and sorts grid cells with custom IComparer
' classes. UltraButton5's handler fills V8CB0Record and V8CB1Record from the editors and passes
' them to V8CollectDB.AddRec. UBNewYear's handler reads the record behind each selected, visible
' grid row from the current DBFileName file, adjusts several fields and hands it to AddRec on the
' same file object. Both handlers work on the same two form-level records, so what one leaves in
' them is what the other sees next. The comparers build sort keys from cell text in three ways:
' blank-or-P-first text order, an order where a B makes the value sort below unmarked values, and
' a numeric order of the digits.
Option Strict Off
Option Explicit On

Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinMaskedEdit
Imports Infragistics.Win.Misc
Imports Infragistics.Win


Partial Public Class DisplayDB
    Inherits DisplayWin.DisplayWin

#Region " Windows Form Designer generated code "
#End Region

    Private Sub UltraButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton5.Click
        ' Text fields are stored as typed, but numeric ones go through Val, which reads only the
        ' leading number. Editor text that doesn't start with a number stores 0, and digits after
        ' a comma or letter are dropped.
        V8CB0Record.DBIL(15) = CInt(Val(UltraTextEditor1.Text))
        V8CB0Record.DBIS32(14) = UltraTextEditor2.Text
        V8CB0Record.DBIS128(1) = UltraTextEditor3.Text
        V8CB1Record.DBIS64Pic(0) = UltraTextEditor4.Text
        V8CB1Record.DBIS64Pic(1) = UltraTextEditor5.Text
        ' The untrimmed text is stored, then the editor is refreshed with its trimmed form, so
        ' leading or trailing spaces stay in the record but vanish from the screen.
        UltraTextEditor5.Text = Trim(V8CB1Record.DBIS64Pic(1))
        V8CB1Record.IChildVals(0) = CLng(Val(UltraTextEditor6.Text))
        V8CB1Record.IChildVals(1) = CLng(Val(UltraTextEditor7.Text))
        V8CB1Record.IChildVals(2) = CLng(Val(UltraTextEditor8.Text))
        V8CB1Record.IChildVals(3) = CLng(Val(UltraTextEditor9.Text))
        V8CB1Record.IChildVals(4) = CLng(Val(UltraTextEditor10.Text))
        V8CB1Record.IChildVals(5) = CLng(Val(UltraTextEditor11.Text))
        V8CB0Record.DBIS32(8) = UltraTextEditor12.Text
        V8CB0Record.DBIS8(1) = UTEADMINDATE.Text
        ' The mintage text passes through Format before Val and lands in DBIC slots 7 and 8, which
        ' the new-year handler later resets to 0.
        V8CB0Record.DBIC(7) = CDec(Val(Format(UTEMintage.Text, "General Number")))
        V8CB0Record.DBIC(8) = CDec(Val(Format(UTEProofMintage.Text, "General Number")))
        V8CB0Record.DBIS32(5) = UTECoinMetal.Text
        V8CB0Record.DBIS16(3) = UTEWeight.Text
        V8CB0Record.DBIS16(4) = UTESize.Text
        V8CB0Record.DBIS16(5) = UTEEdge.Text
        V8CB0Record.DBIS32(28) = UTECountry.Text
        V8CB0Record.DBIS32(29) = UltraComboEditor1.Text
        ' Fields not set above keep whatever the last load in UBNewYear_Click, or the last run of
        ' this handler, left in the two records.
        V8CollectDB.AddRec(V8CB0Record, V8CB1Record)

    End Sub

    Private Sub UBNewYear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBNewYear.Click
        Dim V51DBrec As New DBSupportV8.V5DB0
        Dim picDigits As String
        Dim picName As String
        Dim j As Integer
        Dim picNumber As Integer
        Dim i As Long

        ' Every array of both records is replaced with a fresh one of fixed size, such as 16
        ' Integer slots for DBIL or 36 strings for DBIS32. When a row qualifies below, the loaded
        ' records replace these, so the empty arrays remain only if no row is selected and
        ' visible.
        V8CB0Record.DBIL = New Integer(15) {}
        V8CB0Record.DBIC = New Decimal(15) {}
        V8CB0Record.DBICCalc = New Decimal(15) {}
        V8CB0Record.DB0Date = New DateTime(15) {}
        V8CB0Record.DB0Bool = New Boolean(15) {}

        V8CB0Record.DBIS8 = New String(11) {}
        V8CB0Record.DBIS12 = New String(11) {}
        V8CB0Record.DBIS16 = New String(19) {}
        V8CB0Record.DBIS32 = New String(35) {}
        V8CB0Record.DBIS64 = New String(11) {}
        V8CB0Record.DBIS128 = New String(11) {}
        V8CB0Record.DBIS256 = New String(7) {}
        V8CB0Record.DBIS512 = New String(5) {}

        V8CB0Record.DBICValHistory = New Decimal(15) {}
        V8CB0Record.DBICValDelta = New Decimal(15) {}
        V8CB0Record.DBICValFlag = New Boolean(15) {}
        V8CB0Record.DBIBullionPars = New String(1) {}

        V8CB1Record.DBIEstate32 = New String(31) {}
        V8CB1Record.DBIS64Pic = New String(19) {}
        V8CB1Record.DBISAL = New String(23) {}
        V8CB1Record.DBIS1024 = New String(2) {}

        V8CB1Record.ISAS = New Integer(23) {}
        V8CB1Record.IArrowX = New Single(19) {}
        V8CB1Record.IArrowY = New Single(19) {}
        V8CB1Record.IArrowP = New Integer(19) {}
        V8CB1Record.IArrowA = New Boolean(19) {}
        V8CB1Record.IEstateBool = New Boolean(31) {}
        V8CB1Record.IChildren = New Integer(31) {}

        Try
            With V51DBrec
                ' The file object is pointed at GblMainDirectory plus DBMode, the .ty8 extension
                ' and the current DBFileName, and DB_V5CB0DBInit runs once before any DBFileGet in
                ' the loop.
                .MainDir = GblMainDirectory & DBMode
                .FileExt = ".ty8"
                .FileName = DBFileName
                V51DBrec.DB_V5CB0DBInit()

                ' i is Long, hence the CInt when a row is indexed for its key. Rows that are
                ' selected but hidden are skipped.
                For i = 0 To UltraGrid1.Rows.Count - 1
                    If UltraGrid1.Rows(i).Selected = True And _
                            UltraGrid1.Rows(i).Hidden = False Then
                        ' The first cell's text is the key for DBFileGet. The loaded records then
                        ' become V8CB0Record and V8CB1Record, the same fields UltraButton5_Click
                        ' writes.
                        V51DBrec.DBFileGet(UltraGrid1.Rows(CInt(i)).Cells(0).Text)
                        V8CB0Record = V51DBrec.V5CB0DBRec
                        V8CB1Record = V51DBrec.V5CB1DBRec
                        ' DBIL(15) is raised by 1024, so 100 becomes 1124.
                        V8CB0Record.DBIL(15) = V8CB0Record.DBIL(15) + 1024
                        If DBFileName = "Quarter-National Parks" Then
                            ' The picture name's digits are collected in order, read as a number
                            ' and increased by 5. The name is rebuilt on every pass, so the one
                            ' left is built from all the digits: qusta012 gives 012, then 12 + 5 =
                            ' 17, written as qusta017. An empty name runs no passes and stays
                            ' unchanged.
                            picName = Trim(V8CB1Record.DBIS64Pic(1))
                            picDigits = ""
                            For j = 1 To Len(picName)
                                If IsNumeric(Mid(picName, j, 1)) Then
                                    picDigits = picDigits & Mid(picName, j, 1)
                                End If
                                picNumber = CInt(Val(Format(picDigits, "General Number")) + 5)
                                V8CB1Record.DBIS64Pic(1) = "qusta" & Format(picNumber, "000")
                            Next
                        End If
                        If DBFileName = "Bullion-Silver ATB5oz" Then
                            ' Same digit extraction with a two-digit pad: Silver_BAM07 gives 7 + 5
                            ' and becomes Silver_BAM12. A result above 99 prints all its digits,
                            ' since the 00 pattern sets only a minimum width.
                            picName = Trim(V8CB1Record.DBIS64Pic(1))
                            picDigits = ""
                            For j = 1 To Len(picName)
                                If IsNumeric(Mid(picName, j, 1)) Then
                                    picDigits = picDigits & Mid(picName, j, 1)
                                End If
                                picNumber = CInt(Val(Format(picDigits, "General Number")) + 5)
                                V8CB1Record.DBIS64Pic(1) = "Silver_BAM" & Format(picNumber, "00")
                            Next
                        End If

                        ' DBIS8(1), which UltraButton5 fills from UTEADMINDATE, is read as a
                        ' number and stored back one higher, so 12 becomes 13.
                        V8CB0Record.DBIS8(1) = Format(Val(Format(V8CB0Record.DBIS8(1), "General Number")) + 1, "General Number")
                        ' The two slots filled from the mintage editors are zeroed before the
                        ' record is handed to AddRec.
                        V8CB0Record.DBIC(7) = 0
                        V8CB0Record.DBIC(8) = 0
                        V51DBrec.AddRec(V8CB0Record, V8CB1Record)

                    End If
                Next i

            End With

        Catch exc As Exception
            ' A failure on any row ends the loop. Rows already passed to AddRec are not revisited,
            ' and the message goes out through errSM's silent display.
            errSM.ErrorCaller = "DisplayDB:New Year " & exc.Message
            errSM.DisplaySilentMsg(1, 0)
        End Try

    End Sub

    Private Sub UGBEnterData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UGBEnterData.Click
    End Sub

    ''' <summary>
    ''' Orders cells so that text starting with a space or P, or empty text, comes first and ties
    ''' within that group. All other text follows, ordered by String.Compare, which is culture-aware
    ''' and case-sensitive. P5 sorts before 1998, and 1998 before 2001.
    ''' </summary>
    Private Class PDSSortComparer
        Implements IComparer
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
          Implements IComparer.Compare

            'Get references to the UltraGridCell objects
            'that are being compared.
            Dim celX As UltraGridCell = CType(x, UltraGridCell)
            Dim celY As UltraGridCell = CType(y, UltraGridCell)

            'Get the text for each cell.
            Dim myvaluex As String = celX.Value.ToString()
            Dim myvaluey As String = celY.Value.ToString()

            'Perform the comparison.
            Try
                ' Only the first character picks the group. Mid on empty text returns empty, which
                ' matches the "" case.
                Select Case Mid(myvaluex, 1, 1)
                    Case " ", "P", ""
                        Select Case Mid(myvaluey, 1, 1)
                            Case " ", "P", ""
                                Return 0
                            Case Else
                                Return -1
                        End Select
                    Case Else
                        Select Case Mid(myvaluey, 1, 1)
                            Case " ", "P", ""
                                Return 1
                            Case Else
                                Return String.Compare(myvaluex, myvaluey)
                        End Select
                End Select
            Catch ex As Exception

            End Try

        End Function ' Compare
    End Class ' PDSSortComparer

    ''' <summary>
    ''' Turns each cell's trimmed text into a Long key. The key starts as Val's leading number and
    ''' gains 5000 for every character before the first B. When a B is found, the key becomes 5000
    ''' minus the total so far. Without a B every character adds 5000, so longer unmarked text ranks
    ''' higher whatever its number.
    ''' </summary>
    Private Class ADBCSortComparer
        Implements IComparer
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
          Implements IComparer.Compare
            Dim M1 As String
            Dim M2 As String
            Dim d1 As Long
            Dim d2 As Long
            Dim i As Long
            'Get references to the UltraGridCell objects
            'that are being compared.
            Dim celX As UltraGridCell = CType(x, UltraGridCell)
            Dim celY As UltraGridCell = CType(y, UltraGridCell)

            'Get the text for each cell.
            Try
                M1 = Trim(celX.Value.ToString())
                M2 = Trim(celY.Value.ToString())
                d1 = CLng(Val(M1))

                d2 = CLng(Val(M2))
                'Handle variable Length input, account for B in column

                For i = 1 To Len(M1)
                    If Mid(M1, CInt(i), 1) = "B" Then
                        d1 = 5000 - d1
                        Exit For
                    End If
                    d1 = d1 + 5000
                Next i
                For i = 1 To Len(M2)
                    If Mid(M2, CInt(i), 1) = "B" Then
                        d2 = 5000 - d2
                        Exit For
                    End If
                    d2 = d2 + 5000
                Next i
                ' Keys compare numerically. Equal keys give 0, and so does any caught error, such
                ' as a number too large for Long.
                If d1 < d2 Then
                    Return -1
                End If
                If d2 < d1 Then
                    Return 1
                End If
                Return 0
            Catch ex As Exception
                Return 0
            End Try

        End Function ' Compare
    End Class ' ADBCSortComparer

    ''' <summary>
    ''' Compares cells by the number formed from their digits and dots rather than by text, so 9
    ''' sorts before 10, and Type 2 before Lot 10.
    ''' </summary>
    Private Class MixedSortComparer
        Implements IComparer
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
          Implements IComparer.Compare

            'Get references to the UltraGridCell objects
            'that are being compared.
            Dim celX As UltraGridCell = CType(x, UltraGridCell)
            Dim celY As UltraGridCell = CType(y, UltraGridCell)

            'Get the text for each cell.
            Dim myvaluex As String = celX.Value.ToString()
            Dim myvaluey As String = celY.Value.ToString()
            Dim i As Integer
            Dim tvx As String
            Dim tvy As String
            Dim vx As Double
            Dim vy As Double
            ' Only digits and dots are kept, so "12a" and "12b" compare equal. Val reads up to the
            ' second dot, fractions included. Text with no digits counts as 0.
            ' If an error is caught, the function falls through and returns 0.
            Try
                tvx = ""
                For i = 1 To Len(myvaluex)
                    Select Case Mid(myvaluex, i, 1)
                        Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "."
                            tvx = tvx & Mid(myvaluex, i, 1)
                    End Select
                Next i
                ' Letters between digits are dropped and the digits join up, so 1a5 is read as 15
                ' and sorts after 9.
                vx = Val(tvx)

                tvy = ""
                For i = 1 To Len(myvaluey)
                    Select Case Mid(myvaluey, i, 1)
                        Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "."
                            tvy = tvy & Mid(myvaluey, i, 1)
                    End Select
                Next i
                vy = Val(tvy)

                If vx = vy Then
                    Return 0
                ElseIf vx > vy Then
                    Return 1
                Else
                    Return -1
                End If
            Catch ex As Exception

            End Try

        End Function ' Compare
    End Class ' MixedSortComparer

    Partial Private Class GradeSortComparer
        Implements IComparer

    End Class ' GradeSortComparer


End Class
