' Handles the "add to buy and sell" menu command: it switches to the third tab and places a
' picture in the first free thumbnail slot. It sizes and positions that slot's image box from the
' picture text boxes, with fallback values. It then saves the geometry through UpdateDataEntry.
Partial Public Class ScreenCustomize
    Inherits DisplayWin.DisplayWin

    Private Sub AddToBuyAndSellTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddToBuyAndSellTabToolStripMenuItem.Click
        Try
            Dim PictureExists As Boolean = False
            UltraTabControl1.SelectedTab = UltraTabControl1.Tabs.Item(2)
            MyActiveTab = 2
            Dim ctr As Int32
            ' Looks for the first of six slots whose fourth column is 0. After Exit For, ctr keeps
            ' that slot index, and if no slot matches nothing is placed.
            For ctr = 0 To 5
                If V8CollHeaderRecord.CSRThumbs(ctr, 3) = 0 Then
                    PictureExists = True
                    Exit For
                End If
            Next
            If PictureExists = True Then
                UTELabel.Text = "Picture " & Format(ctr, "General Number")
                MyCurrentLabelIndex = ctr
                ' Values at or below the threshold get defaults: a left of 5 becomes 10, and a
                ' width of 30 becomes 200, since width and height use 50.
                If Val(Format(UTEPicLeft.Text, "General Number")) > 10 Then
                    ' Slot ctr maps to deFields(ctr + 1), so slot 0 uses deFields(1).
                    deFields(ctr + 1).DataImageBox.Left = Val(Format(UTEPicLeft.Text, "General Number"))
                Else
                    deFields(ctr + 1).DataImageBox.Left = 10
                End If
                If Val(Format(UTEPicTop.Text, "General Number")) > 10 Then
                    deFields(ctr + 1).DataImageBox.Top = Val(Format(UTEPicTop.Text, "General Number"))
                Else
                    deFields(ctr + 1).DataImageBox.Top = 10
                End If
                If Val(Format(UTEPicWidth.Text, "General Number")) > 50 Then
                    deFields(ctr + 1).DataImageBox.Width = Val(Format(UTEPicWidth.Text, "General Number"))
                Else
                    deFields(ctr + 1).DataImageBox.Width = 200
                End If
                If Val(Format(UTEPicHeight.Text, "General Number")) > 50 Then
                    deFields(ctr + 1).DataImageBox.Height = Val(Format(UTEPicHeight.Text, "General Number"))
                Else
                    deFields(ctr + 1).DataImageBox.Height = 200
                End If
                ' Stores the final top, left, height and width of the slot for the current row as
                ' Long values.
                UpdateDataEntry("N", MyCurrentRow, ctr, CLng(deFields(ctr + 1).DataImageBox.Top), CLng(deFields(ctr + 1).DataImageBox.Left), CLng(deFields(ctr + 1).DataImageBox.Height), CLng(deFields(ctr + 1).DataImageBox.Width))
            End If
        Catch ex As Exception
            ' Any failure while placing the picture is reported here, and the handler then exits.
            MsgBox("Unable to place the picture: " & ex.Message)
            Exit Sub
        End Try

    End Sub

End Class
