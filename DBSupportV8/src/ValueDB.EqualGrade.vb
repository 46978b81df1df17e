' Turns a free-text coin or paper-money grade into one canonical grade label, and as a side effect
' fills four shared lower-grade fields with nearby grades below it. The single method removes
' spaces from the input and uppercases it only for matching. It then picks a branch from a fixed
' alias table. When the class member CurrentCollectible is "Paper Money" or "Currency", branches
' that have a paper-money form return letter grades such as "VF" instead of numbered ones such as
' "VF-20". Unrecognized input passes through with its spaces removed.
Imports Database.Database
Imports ErrorMsg.ErrMsg
Imports System.Windows.Forms.Cursors
Imports System.Drawing.SystemColors

' This portion of ValueDB.vb contains grade related functions
Partial Public Class ValueDB
    Inherits Database.Database


    ''' <summary>
    ''' Returns the canonical grade for gSpec and also sets NextLowerGrade1 to NextLowerGrade4.
    ''' These are cleared on each call that reaches them and then filled from 1 upward in descending
    ''' grade order, so any unused slot is an empty string.
    ''' </summary>
    Public Function EqualGrade(ByVal gSpec As String) As String


        Dim S As String
        Dim length As Long
        ' This is the fallback result, the trimmed original text. It survives only if something
        ' inside the Try throws, because every path through the Select assigns the result again.
        EqualGrade = Trim(gSpec)
        Try
            S = ""
            ' Copies every character except the plain space into S, so "vf 25" becomes "vf25".
            ' Tabs and other whitespace are kept, and letter case is not changed here.
            For length = 1 To Len(gSpec)
                Select Case Mid(gSpec, length, 1)
                    Case " "
                    Case Else
                        S = S & Mid(gSpec, length, 1)
                End Select
            Next length
            ' All four fallback slots are reset before matching so that grades from a previous
            ' call cannot carry over into this one. Branches that set fewer slots leave the rest
            ' empty.
            NextLowerGrade1 = ""
            NextLowerGrade2 = ""
            NextLowerGrade3 = ""
            NextLowerGrade4 = ""
            gSpec = S
            ' Matching ignores case because of UCase, while gSpec itself keeps its original case.
            ' That difference shows only in the Case Else result.
            Select Case UCase(Trim(gSpec))
                ' Poor returns "Poor-1" and exits at once, leaving all four fallback slots empty;
                ' AG-3 below likewise sets none.
                Case "P", "POOR", "PR"
                    EqualGrade = "Poor-1"
                    Exit Function
                Case "AG", "AG3", "AG-3"
                    EqualGrade = "AG-3"
                Case "G", "G4", "G-4", "GD", "GOOD"
                    ' For paper money the letter grade is returned and the function exits before
                    ' the coin value is assigned, and "G" gets no lower grade. The collectible
                    ' names are compared exactly, so any other spelling or casing takes the coin
                    ' path.
                    If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                        EqualGrade = "G"
                        Exit Function
                    End If
                    EqualGrade = "G-4"
                    NextLowerGrade1 = "AG-3"
                Case "VG", "VG-8", "VG8", "VERY GD", "VERY GOOD", "VERYGD", "VERYGOOD"
                    If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                        EqualGrade = "VG"
                        NextLowerGrade1 = "G"
                        Exit Function
                    End If
                    EqualGrade = "VG-8"
                    NextLowerGrade1 = "G-4"
                ' This grade and several other intermediate grades (F-15, VF-30, VF-35, EF-45,
                ' EF-48, AU-53 to AU-58, MS-61, MS-62) have no paper-money branch. They return the
                ' numbered coin grade even when CurrentCollectible is "Currency".
                Case "VG-10", "VG10"
                    EqualGrade = "VG-10"
                    NextLowerGrade1 = "VG-8"
                    NextLowerGrade2 = "G-6"
                    NextLowerGrade3 = "G-4"
                Case "F", "F-12", "F12", "FINE", "FN"
                    If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                        EqualGrade = "F"
                        NextLowerGrade1 = "VG"
                        Exit Function
                    End If
                    EqualGrade = "F-12"
                    NextLowerGrade1 = "VG-8"
                Case "F-15", "F15"
                    EqualGrade = "F-15"
                    NextLowerGrade1 = "F-12"
                    NextLowerGrade2 = "VG-8"
                Case "VF", "VF20", "VF-20", "VERY FINE", "VERYFINE"
                    If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                        EqualGrade = "VF"
                        NextLowerGrade1 = "F"
                        Exit Function
                    End If
                    EqualGrade = "VF-20"
                    NextLowerGrade1 = "F-12"
                ' For example, input "vf 25" is matched as "VF25". For coins the result is "VF-25"
                ' with slots "VF-20" and "F-12". For paper money the result is "VF" with only slot
                ' 1 set to "F", the same as a plain VF input.
                Case "VF25", "VF-25"
                    If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                        EqualGrade = "VF"
                        NextLowerGrade1 = "F"
                        Exit Function
                    End If
                    EqualGrade = "VF-25"
                    NextLowerGrade1 = "VF-20"
                    NextLowerGrade2 = "F-12"
                Case "VF30", "VF-30"
                    EqualGrade = "VF-30"
                    NextLowerGrade1 = "VF-25"
                    NextLowerGrade2 = "VF-20"
                    NextLowerGrade3 = "F-12"
                Case "VF-35", "VF35"
                    EqualGrade = "VF-35"
                    NextLowerGrade1 = "VF-30"
                    NextLowerGrade2 = "VF-25"
                    NextLowerGrade3 = "VF-20"
                ' EF and XF spellings are treated as the same grade. The coin result's single
                ' fallback is VF-20, and the paper-money result falls back to "VF".
                Case "EF", "XF", "EF40", "XF40", "EF-40", "XF-40", "EXTRA FINE", "EXTRAFINE"
                    If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                        EqualGrade = "EF"
                        NextLowerGrade1 = "VF"
                        Exit Function
                    End If
                    EqualGrade = "EF-40"
                    NextLowerGrade1 = "VF-20"
                Case "EF-45", "EF45"
                    EqualGrade = "EF-45"
                    NextLowerGrade1 = "EF-40"
                    NextLowerGrade2 = "VF-20"
                Case "EF-48", "EF48"
                    EqualGrade = "EF-48"
                    NextLowerGrade1 = "EF-45"
                    NextLowerGrade2 = "EF-40"
                    NextLowerGrade3 = "VF-35"
                Case "AU", "AU50", "AU-50"
                    If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                        EqualGrade = "AU"
                        NextLowerGrade1 = "EF"
                        Exit Function
                    End If
                    EqualGrade = "AU-50"
                    NextLowerGrade1 = "EF-40"
                Case "AU-53", "AU53"
                    EqualGrade = "AU-53"
                    NextLowerGrade1 = "AU-50"
                    NextLowerGrade2 = "EF-40"
                Case "AU-55", "AU55"
                    EqualGrade = "AU-55"
                    NextLowerGrade1 = "AU-53"
                    NextLowerGrade2 = "AU-50"
                Case "AU-58", "AU58"
                    EqualGrade = "AU-58"
                    NextLowerGrade1 = "AU-55"
                    NextLowerGrade2 = "AU-53"
                    NextLowerGrade3 = "AU-50"
                ' Uncirculated aliases, including the B-suffixed variant, collapse to MS-60 for
                ' coins and to "CU" for paper money. The single fallback goes straight to AU-50,
                ' or to "AU" for paper money.
                Case "CU", "MS-60", "MS60", "UNC", "MS60B"
                    If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                        EqualGrade = "CU"
                        NextLowerGrade1 = "AU"
                        Exit Function
                    End If
                    EqualGrade = "MS-60"
                    NextLowerGrade1 = "AU-50"
                Case "MS-61", "MS61"
                    EqualGrade = "MS-61"
                    NextLowerGrade1 = "MS-60"
                    NextLowerGrade2 = "AU-50"
                Case "MS-62", "MS62", "MS62B"
                    EqualGrade = "MS-62"
                    NextLowerGrade1 = "MS-60"
                    NextLowerGrade2 = "AU-50"
                Case "MS-63", "MS63", "CH CU", "CHCU", "MS63B"
                    If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                        EqualGrade = "Ch CU"
                        NextLowerGrade1 = "CU"
                        Exit Function
                    End If
                    EqualGrade = "MS-63"
                    NextLowerGrade1 = "MS-62"
                    NextLowerGrade2 = "MS-60"
                ' On the paper-money side each choice tier falls back exactly one tier: "V Ch CU"
                ' to "Ch CU", "Gem CU" to "V Ch CU" and "Sup CU" to "Gem CU".
                Case "MS-64", "MS64", "VCHCU", "V CH CU", "VERYCHOICECU", "MS64B"
                    If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                        EqualGrade = "V Ch CU"
                        NextLowerGrade1 = "Ch CU"
                        Exit Function
                    End If
                    EqualGrade = "MS-64"
                    NextLowerGrade1 = "MS-63"
                    NextLowerGrade2 = "MS-62"
                Case "MS-65", "MS65", "GEM CU", "GEMCU", "MS65B"
                    If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                        EqualGrade = "Gem CU"
                        NextLowerGrade1 = "V Ch CU"
                        Exit Function
                    End If
                    EqualGrade = "MS-65"
                    NextLowerGrade1 = "MS-64"
                    NextLowerGrade2 = "MS-63"
                Case "MS-66", "MS66", "MS66B"
                    EqualGrade = "MS-66"
                    NextLowerGrade1 = "MS-65"
                    NextLowerGrade2 = "MS-64"
                Case "MS-67", "MS67", "SUP CU", "SUPCU", "SUPERIORCU", "MS67B"
                    If CurrentCollectible = "Paper Money" Or CurrentCollectible = "Currency" Then
                        EqualGrade = "Sup CU"
                        NextLowerGrade1 = "Gem CU"
                        Exit Function
                    End If
                    EqualGrade = "MS-67"
                    NextLowerGrade1 = "MS-66"
                    NextLowerGrade2 = "MS-65"
                Case "MS-68", "MS68", "MS68B"
                    EqualGrade = "MS-68"
                    NextLowerGrade1 = "MS-67"
                    NextLowerGrade2 = "MS-66"
                    NextLowerGrade3 = "MS-65"
                ' MS-69 is one of the branches that fill all four slots. For example, "ms 69b"
                ' yields "MS-69" with "MS-68", "MS-67", "MS-66" and "MS-65".
                Case "MS-69", "MS69", "MS69B"
                    EqualGrade = "MS-69"
                    NextLowerGrade1 = "MS-68"
                    NextLowerGrade2 = "MS-67"
                    NextLowerGrade3 = "MS-66"
                    NextLowerGrade4 = "MS-65"
                ' The fallback list here goes MS-69, MS-67, MS-66, MS-65 without MS-68, and PF-70
                ' below follows the same pattern.
                Case "MS-70", "MS70"
                    EqualGrade = "MS-70"
                    NextLowerGrade1 = "MS-69"
                    NextLowerGrade2 = "MS-67"
                    NextLowerGrade3 = "MS-66"
                    NextLowerGrade4 = "MS-65"
                ' Proof grades have no paper-money branch, and PF-60 leaves every slot empty. Each
                ' proof level accepts PF, PR and PROOF spellings, and B-suffixed forms appear only
                ' for 60, 63 and 64.
                Case "PF-60", "PF60", "PR60", "PR-60", "PROOF 60", "PROOF-60", "PF-60B", "PROOF 60B", "PROOF60", "PROOF60B"
                    EqualGrade = "PF-60"
                Case "PF-61", "PF61", "PR61", "PR-61", "PROOF 61", "PROOF-61", "PROOF61"
                    EqualGrade = "PF-61"
                    NextLowerGrade1 = "PF-60"
                Case "PF-62", "PF62", "PR62", "PR-62", "PROOF 62", "PROOF-62", "PROOF62"
                    EqualGrade = "PF-62"
                    NextLowerGrade1 = "PF-60"
                Case "PF-63", "PF63", "PR63", "PR-63", "PROOF 63", "PROOF-63", "PF-63B", "PROOF 63B", "PROOF63", "PROOF63B"
                    EqualGrade = "PF-63"
                    NextLowerGrade1 = "PF-62"
                    NextLowerGrade2 = "PF-60"
                Case "PF-64", "PF64", "PR64", "PR-64", "PROOF 64", "PROOF-64", "PF-64B", "PROOF 64B", "PROOF64", "PROOF64B"
                    EqualGrade = "PF-64"
                    NextLowerGrade1 = "PF-63"
                    NextLowerGrade2 = "PF-62"
                Case "PF-65", "PF65", "PR65", "PR-65", "PROOF 65", "PROOF-65", "PROOF65"
                    EqualGrade = "PF-65"
                    NextLowerGrade1 = "PF-64"
                    NextLowerGrade2 = "PF-63"
                Case "PF-66", "PF66", "PR66", "PR-66", "PROOF 66", "PROOF-66", "PROOF66"
                    EqualGrade = "PF-66"
                    NextLowerGrade1 = "PF-65"
                    NextLowerGrade2 = "PF-64"
                    NextLowerGrade3 = "PF-63"
                Case "PF-67", "PF67", "PR67", "PR-67", "PROOF 67", "PROOF-67", "PROOF67"
                    EqualGrade = "PF-67"
                    NextLowerGrade1 = "PF-66"
                    NextLowerGrade2 = "PF-65"
                    NextLowerGrade3 = "PF-64"
                Case "PF-68", "PF68", "PR68", "PR-68", "PROOF 68", "PROOF-68", "PROOF68"
                    EqualGrade = "PF-68"
                    NextLowerGrade1 = "PF-67"
                    NextLowerGrade2 = "PF-66"
                    NextLowerGrade3 = "PF-65"
                Case "PF-69", "PF69", "PR69", "PR-69", "PROOF 69", "PROOF-69", "PROOF69"
                    EqualGrade = "PF-69"
                    NextLowerGrade1 = "PF-68"
                    NextLowerGrade2 = "PF-67"
                    NextLowerGrade3 = "PF-66"
                    NextLowerGrade4 = "PF-65"
                Case "PF-70", "PF70", "PR70", "PR-70", "PROOF 70", "PROOF-70", "PROOF70"
                    EqualGrade = "PF-70"
                    NextLowerGrade1 = "PF-69"
                    NextLowerGrade2 = "PF-67"
                    NextLowerGrade3 = "PF-66"
                    NextLowerGrade4 = "PF-65"
                ' Unmatched input is returned with its spaces removed and its original case, not
                ' as the trimmed original. For example, "abc xyz" comes back as "abcxyz" with all
                ' four slots empty.
                Case Else
                    EqualGrade = Trim(gSpec)
            End Select
        Catch ex As Exception
        End Try
    End Function


End Class
