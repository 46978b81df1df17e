' Handles a pick in the collectible tree. The leaf node's text chooses the collectible type and
' the file extension, and then the collectible and its field combos are reloaded. If loading
' fails, the earlier selection is restored.
Imports Microsoft.VisualBasic
Imports System
Imports DisplayWin.CommonFunctionsDW
Imports DBSupportV8.DBSupportV8
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTree

Partial Public Class ScreenCustomize
    Inherits DisplayWin.DisplayWin

    Private Sub UTreeDB_AfterSelect(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.SelectEventArgs) Handles UTreeDB.AfterSelect
        Dim pickedType As String
        Dim DbName As String = ""
        ' The previous type, collectible and extension are saved so the catch block can roll back
        ' to them.
        Dim PrevCollectibleType As String = CollectibleType
        Dim PrevCurrentCollectible As String = CurrentCollectible
        Dim PrevExtension As String = DEExtension
        pickedType = "Coin"
        ' Nodes with children are groups, so only leaf picks load anything.
        If UTreeDB.ActiveNode.Nodes.Count > 0 Then                    ''''''''''''''''''''''return when groupname is clicked
            Exit Sub
        End If

        Try
            pickedType = UTreeDB.ActiveNode.Text
            ' A leading "--" marks a .vss entry and is stripped, so "--Stamp" gives type "Stamp"
            ' with ".vss".
            If Mid(pickedType, 1, 2) = "--" Then
                DEExtension = ".vss"
                pickedType = Mid(pickedType, 3)
            Else
                DEExtension = ".vsd"
            End If
        Catch ex As Exception
            ' If reading the active node fails, this falls back to Coin with .vsd.
            pickedType = "Coin"
            DEExtension = ".vsd"
        End Try


        Try

            CollectibleType = pickedType
            CurrentCollectible = pickedType
            LoadCollectible(pickedType)

            LoadComboNames() ' load fields combo boxes

            UpdateTypes() 'dont change

        Catch ex As Exception
            ' Go back to the previously selected collectible and tell the user.
            CollectibleType = PrevCollectibleType
            CurrentCollectible = PrevCurrentCollectible
            DEExtension = PrevExtension
            ' Errors while restoring are swallowed so the message box still appears.
            Try
                LoadCollectible(PrevCollectibleType)
                LoadComboNames()
                UpdateTypes()
            Catch ex2 As Exception
            End Try
            MsgBox("The collectible " & pickedType & " could not be loaded: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub


End Class
