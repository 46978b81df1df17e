Option Explicit On
Option Strict On

Imports System.Collections

Partial Public Class DisplayDB
    Inherits DisplayWin.DisplayWin

    Public Delegate Sub RedisplayCurrentCollectionEventHandler(ByVal CollectionName As String)
    Public Delegate Sub SaveWindowEventHandler(ByVal UL As Long, ByVal UT As Long, ByVal UW As Long, ByVal UH As Long, ByVal DBExpanded As Boolean)
    Public Delegate Sub UpdateCollectionEventHandler(ByVal sender As Object, ByVal ValueToReturn As String)
    Public Delegate Sub UpdateInventoryCodeEventHandler(ByVal UMax As Long)

    ' <summary>
    ' Compares two strings containing grades by extracting the numbers from each string
    ' If no numbers are present, the routine assumes that the numbers are spelled out and
    ' translates the spelled out numbers to numeric before comparing.
    ' </summary>
    Partial Private Class GradeSortComparer
        Implements IComparer

        ''' <summary>
        ''' Grid sort comparer: both arguments must be UltraGridCell. A cell holding DBNull gives an
        ''' empty string, which has no digits and no grade term, so it ranks as 0.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Compare = 0
            Dim value1 As Infragistics.Win.UltraWinGrid.UltraGridCell
            Dim value2 As Infragistics.Win.UltraWinGrid.UltraGridCell
            value1 = CType(x, Infragistics.Win.UltraWinGrid.UltraGridCell)
            value2 = CType(y, Infragistics.Win.UltraWinGrid.UltraGridCell)
            Dim TheGrade1 As String
            Dim TheGrade2 As String
            TheGrade1 = Trim(value1.Value.ToString)
            TheGrade2 = Trim(value2.Value.ToString)
            ' Any failure converting a grade leaves Compare at 0, so that pair is treated as equal
            ' rather than stopping the sort.
            Try
                Dim TheNumber1 As String
                Dim Dig1 As Int64
                Dim Dig2 As Int64
                Dim L1 As Integer
                Dim C As String
                TheNumber1 = ""
                'pull out all of the numbers from the string: Note: Alpha characters discounted
                For L1 = 1 To Len(TheGrade1)
                    Select Case Mid(TheGrade1, L1, 1)
                        Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                            TheNumber1 &= Mid(TheGrade1, L1, 1)
                    End Select
                Next L1
                If TheNumber1 = "" Then
                    'No numbers exist in the string (Assume grade is spelled out)
                    'Convert the string to the numeric value
                    Dig1 = 0
                    ' Spelled-out terms must match the whole trimmed text, ignoring case. Any
                    ' other text, such as "GOOD+", falls to Case Else and ranks 0, before Poor.
                    Select Case UCase(TheGrade1)
                        Case "P", "POOR"
                            Dig1 = 1
                        Case "FAIR"
                            Dig1 = 2
                        Case "G", "GD", "GOOD"
                            Dig1 = 4
                        ' Almost Good ranks 3, between Fair (2) and Good (4). Each Case sets its
                        ' own value, so the order of the clauses does not affect the result.
                        Case "AG", "ALMOST GOOD"
                            Dig1 = 3
                        Case "VG", "VERY GD", "VERY GOOD"
                            Dig1 = 8
                        Case "F", "FINE", "FN"
                            Dig1 = 12
                        Case "VF", "VERY FINE"
                            Dig1 = 20
                        Case "EF", "XF", "EXTRA FINE"
                            Dig1 = 40
                        Case "AU", "ALMOST UNCIRCULATED"
                            Dig1 = 50
                        Case "UNC", "BU", "NEW", "MINT", "CU", "CRISP UNC"
                            Dig1 = 60
                        Case "CHOICE BU", "CH BU", "CHOICE CU"
                            Dig1 = 63
                        Case "V CH CU"
                            Dig1 = 64
                        Case "GEM", "GEM BU", "GEM CU"
                            Dig1 = 65
                        Case "SUPERIOR CU", "SUP CU"
                            Dig1 = 67
                        Case Else
                            Dig1 = 0
                    End Select
                Else
                    'Numbers exist in the string (Assume these are the numbers that will be used)
                    Dig1 = CLng(CDbl(Val(TheNumber1)))
                End If

                'Do the same for the second grade -=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-
                TheNumber1 = ""
                'pull out all of the numbers from the string: Note: Alpha characters discounted
                For L1 = 1 To Len(TheGrade2)
                    Select Case Mid(TheGrade2, L1, 1)
                        Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                            TheNumber1 &= Mid(TheGrade2, L1, 1)
                    End Select
                Next L1
                If TheNumber1 = "" Then
                    If TheNumber1 = "" Then
                        'No numbers exist in the string (Assume grade is spelled out)
                        'Convert the string to the numeric value
                        Select Case UCase(TheGrade2)
                            Case "P", "POOR"
                                Dig2 = 1
                            Case "FAIR"
                                Dig2 = 2
                            Case "G", "GD", "GOOD"
                                Dig2 = 4
                            Case "AG", "ALMOST GOOD"
                                Dig2 = 3
                            Case "VG", "VERY GD", "VERY GOOD"
                                Dig2 = 8
                            Case "F", "FINE", "FN"
                                Dig2 = 12
                            Case "VF", "VERY FINE"
                                Dig2 = 20
                            Case "EF", "XF", "EXTRA FINE"
                                Dig2 = 40
                            Case "AU", "ALMOST UNCIRCULATED"
                                Dig2 = 50
                            Case "UNC", "BU", "NEW", "MINT", "CU", "CRISP UNC"
                                Dig2 = 60
                            Case "CHOICE BU", "CH BU", "CHOICE CU"
                                Dig2 = 63
                            Case "V CH CU"
                                Dig2 = 64
                            Case "GEM", "GEM BU", "GEM CU"
                                Dig2 = 65
                            Case "SUPERIOR CU", "SUP CU"
                                Dig2 = 67
                            Case Else
                                Dig2 = 0
                        End Select
                    Else
                        Dig1 = CLng(CDbl(Val(TheNumber1)))
                    End If
                Else
                    'Numbers exist in the string (Assume these are the numbers that will be used)
                    Dig2 = CLng(CDbl(Val(TheNumber1)))
                End If

                'At this point, the entries are boiled down to two numeric grades
                If Dig1 = Dig2 Then
                    Compare = 0
                ElseIf Dig1 > Dig2 Then
                    Compare = 1
                Else
                    Compare = -1
                End If

            Catch ex As Exception
            End Try


        End Function

    End Class

    ' <summary>
    ' Compares two strings containing mixed characters from which numbers
    ' are compared and returns decisions based on Standard compare rules
    ' </summary>
    Private Class MixedSortComparerC
        Implements IComparer

        ''' <summary>
        ''' Orders amounts by a one-letter qualifier first and by value second. N ranks 1, R ranks 2
        ''' and U ranks 3. "$", any other first character, or no qualifier ranks 0. For example,
        ''' "N5" sorts after "$100".
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Compare = 0
            Dim value1 As Infragistics.Win.UltraWinGrid.UltraGridCell
            Dim value2 As Infragistics.Win.UltraWinGrid.UltraGridCell
            value1 = CType(x, Infragistics.Win.UltraWinGrid.UltraGridCell)
            value2 = CType(y, Infragistics.Win.UltraWinGrid.UltraGridCell)
            Dim DollarChar1 As String
            Dim DollarChar2 As String
            DollarChar1 = value1.Value.ToString
            DollarChar2 = value2.Value.ToString
            Try
                Dim TheNumber1 As String
                Dim N1 As Int32 'Digit 1 qualifier
                Dim N2 As Int32 'Digit 2 qualifier
                Dim Dig1 As Int64 'resulting digit 1
                Dim Dig2 As Int64 'resulting digit 2
                Dim L1 As Int32
                Dim C As String
                TheNumber1 = ""
                N1 = 0
                N2 = 0
                'pull out all of the numbers from the string: Note: Alpha characters ignored
                For L1 = 1 To Len(DollarChar1)
                    C = Mid(DollarChar1, L1, 1)
                    Select Case C
                        ' The period is kept so decimals survive. "$1,250.00" loses "$" and the
                        ' comma and gives 1250. CLng rounds half to even, so 12.5 becomes 12 and
                        ' 12.75 becomes 13.
                        Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "."
                            TheNumber1 &= Mid(DollarChar1, L1, 1)
                        Case "N", "n"
                            ' A qualifier letter counts only as the first character. The same
                            ' letter later in the text is ignored.
                            If L1 = 1 Then
                                N1 = 1
                            End If
                        Case "R", "r"
                            If L1 = 1 Then
                                N1 = 2
                            End If
                        Case "u", "U"
                            If L1 = 1 Then
                                N1 = 3
                            End If
                        Case "$"
                            If L1 = 1 Then
                                N1 = 0
                            End If
                    End Select
                Next L1
                ' Text with no digits gives Val("") = 0, so the amount compares as zero.
                Dig1 = CLng(CDbl(Val(TheNumber1)))

                'Do the same for the second quantity -=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=-=
                TheNumber1 = ""
                'pull out all of the numbers from the string: Note: Alpha characters ignored
                For L1 = 1 To Len(DollarChar2)
                    C = Mid(DollarChar2, L1, 1)
                    Select Case C
                        Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "."
                            TheNumber1 &= Mid(DollarChar2, L1, 1)
                        Case "N", "n"
                            If L1 = 1 Then N2 = 1
                        Case "R", "r"
                            If L1 = 1 Then N2 = 2
                        Case "u", "U"
                            If L1 = 1 Then N2 = 3
                        Case "$"
                            If L1 = 1 Then N2 = 0
                    End Select
                Next L1
                Dig2 = CLng(CDbl(Val(TheNumber1)))

                ' Amounts are compared only when both entries carry the same qualifier.
                If N1 = N2 Then '                            <------------------ Both are same qualifier!
                    'Compare the respective numbers
                    If Dig1 = Dig2 Then
                        Compare = 0 '0    Equal
                    Else
                        If Dig1 > Dig2 Then
                            Compare = 1 '1    greater
                        Else
                            Compare = -1 '-1    less
                        End If
                    End If
                Else '                                       <------------------ Qualifiers are different
                    'Base the respective number sizes on the qualifiers
                    If N1 > N2 Then
                        Compare = 1
                    Else
                        Compare = -1
                    End If
                End If

            Catch ex As Exception
            End Try

        End Function

    End Class

End Class
