' Adds the text typed into a combo box to that combo's saved choice list. The list name is taken
' from the sender's DataMember, and the list file is searched for first under a folder for the
' current collectible type, then under the shared Combos folder. DBPrefRec.DefQuickAdd decides
' whether the entry is added silently, only after confirmation, or not at all. Option Strict Off
' is what lets sender.Text and sender.DataMember be read late-bound from an Object.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Color
Imports System.IO

Partial Public Class DisplayCollect
	Inherits DisplayWin.DisplayWin

    Public Sub OnComboLeft(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim I As Integer
        Dim sText As String
        Dim Ext As String
        Dim manu As String

        Try
            sText = sender.Text
            Ext = sender.DataMember
            manu = ""
            ' The segment after the last dot is kept, because each dot resets manu. For example,
            ' "Coins.Mint" yields "Mint", and a DataMember with no dot is used whole.
            For I = 1 To Len(Ext)
                If (Mid(Ext, I, 1) = ".") Then
                    manu = ""
                Else
                    manu = manu & Mid(Ext, I, 1)
                End If
            Next
            ' The type-specific list takes precedence. The shared list is consulted only when it
            ' is absent, and if neither file exists nothing is added.
            If File.Exists(MainDir & "Combos\" & MyCollectibleType & "\" & manu & ".cb8") Then
                ' A DefQuickAdd of 0 adds without asking, 2 asks first, and any other value leaves
                ' the list unchanged.
                Select Case DBPrefRec.DefQuickAdd
                    Case 0
                        DBCombo.MainDir = MainDir & "Combos\" & MyCollectibleType & "\"
                        DBCombo.FileExt = ".cb8"
                        DBCombo.FileName = manu
                        ' The MainDir, FileExt and FileName settings are assigned before
                        ' DB_ComboDBInit, so the DBCombo object is pointed at the chosen file
                        ' before the choice is added.
                        DBCombo.DB_ComboDBInit()
                        DBCombo.AddNewChoice(manu, sText)
                    Case 2
                        If MsgBox("Add new choice: " & sText & " to choice list?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            DBCombo.MainDir = MainDir & "Combos\" & MyCollectibleType & "\"
                            DBCombo.FileExt = ".cb8"
                            DBCombo.FileName = manu
                            DBCombo.DB_ComboDBInit()
                            DBCombo.AddNewChoice(manu, sText)
                        End If
                End Select
            ElseIf File.Exists(MainDir & "Combos\" & manu & ".cb8") Then
                Select Case DBPrefRec.DefQuickAdd
                    Case 0
                        DBCombo.MainDir = MainDir & "Combos\"
                        DBCombo.FileExt = ".cb8"
                        DBCombo.FileName = manu
                        DBCombo.DB_ComboDBInit()
                        DBCombo.AddNewChoice(manu, sText)
                    Case 2
                        If MsgBox("Add new choice: " & sText & " to choice list?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            DBCombo.MainDir = MainDir & "Combos\"
                            DBCombo.FileExt = ".cb8"
                            DBCombo.FileName = manu
                            DBCombo.DB_ComboDBInit()
                            DBCombo.AddNewChoice(manu, sText)
                        End If
                End Select
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
