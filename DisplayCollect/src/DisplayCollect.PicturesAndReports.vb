' Attaches, removes, scans, credits and zooms pictures for the collectible in the active grid row,
' then reloads the form's image boxes; it also drags and closes the reports panel and lists or
' saves quick reports. The attach, delete and scan actions change the picture slot chosen by
' CurrentPicture, which SetPicture takes from a control's Tag. The grading action fills slots 0
' and 1. Each of these writes the record pair back through V8CollectDB and then falls through to
' the image refresh loop, while the credit and zoom actions return before it. Both quick-report
' handlers open the same search file and walk its records from 3 in steps of 2.
Imports VideoClass2

Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin

    ''' <summary>
    ''' One handler serves every listed button and menu item and picks its branch by the sender's
    ''' Text caption, so changing a caption sends that control to no branch and straight to the
    ''' image refresh.
    ''' </summary>
    Private Sub AttachPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AttachPicture.Click, PictureCredit.Click, DeletePicture.Click _
        , RS75.Click, RS100.Click, RS125.Click, RS150.Click, RS200.Click, RS300.Click, RS400.Click _
        , AttachGradingPictureToolStripMenuItem.Click, ScanImageMenuItem.Click

        Try
            Dim FName As String

            ' The database is initialised before DBFileGet, and the record number is Val of the
            ' first cell of the active row, so a non-numeric cell gives record 0.
            V8CollectDB.DB_V5CB0DBInit()
            Dim DBCnum As Long = Val(UltraGrid1.ActiveRow.Cells(0).Text)
            V8CollectDB.DBFileGet(DBCnum)
            ' Both records are kept in form fields so each branch can edit one and DBFilePut can
            ' write the pair back together.
            V8CB0Record = V8CollectDB.V5CB0DBRec
            V8CB1Record = V8CollectDB.V5CB1DBRec

            FName = FileDialog.FileName
            Select Case sender.text
                Case "Attach Picture"
                    ' The dialog opens preset to the slot's current path, and an empty file name
                    ' afterwards leaves the record untouched.
                    FileDialog.FileName = V8CB1Record.DBIS64Pic(CurrentPicture)
                    FileDialog.ShowDialog()
                    FName = FileDialog.FileName
                    If FName = "" Then
                    Else
                        V8CB1Record.DBIS64Pic(CurrentPicture) = FName
                        V8CollectDB.DBFilePut(DBCnum, V8CB0Record, V8CB1Record)
                    End If
                Case "Delete Picture"
                    V8CB1Record.DBIS64Pic(CurrentPicture) = ""
                    V8CollectDB.DBFilePut(DBCnum, V8CB0Record, V8CB1Record)
                Case "Picture Source"
                    Dim SMsg As String

                    ' Only paths longer than three characters are checked, and their first three
                    ' characters pick the credit message; shorter paths and unknown prefixes get
                    ' the default message, and every case returns without reloading the images.
                    If Len(V8CB1Record.DBIS64Pic(CurrentPicture)) > 3 Then
                        SMsg = Mid(V8CB1Record.DBIS64Pic(CurrentPicture), 1, 3)
                    Else
                        SMsg = ""
                    End If
                    Select Case SMsg
                        Case "NN-"
                            MsgBox("Picture courtesy of Northeast Numismatics")
                            Return
                        Case "PA-"
                            MsgBox("Picture courtesy of Pandaamerica.com")
                            Return
                        Case "AN-"
                            MsgBox("Picture courtesy of American Numismatic Association")
                            Return
                        Case Else
                            MsgBox("Picture courtesy of Contoso Imaging Services")
                            Return
                    End Select
                Case "Scan Image"
                    Dim MyVideoCapture As VideoClass2.VideoForm
                    Dim Filename1 As String
                    Dim FCount As Integer

                    MyVideoCapture = New VideoClass2.VideoForm
                    Filename1 = ""
                    FCount = 0
                    MyVideoCapture.StorePath = GblDataDirectory
                    ' The scan file name joins up to 16 characters of DBIS32(3), DBIS8(1),
                    ' DBIS32(14) and a three-digit counter, so fields "ABC", "D" and "E" give
                    ' "ABCDE000.jpg".
                    Filename1 = Trim(V8CB0Record.DBIS32(3))
                    If Len(Filename1) > 16 Then
                        Filename1 = Mid(Filename1, 1, 16)
                    End If
                    MyVideoCapture.FileName = Filename1 & Trim(V8CB0Record.DBIS8(1)) & Trim(V8CB0Record.DBIS32(14)) & Format(FCount, "000") & ".jpg"
                    ' The counter rises while the name is taken in the "My Images" folder under
                    ' the store path, and once names 000 to 499 all exist the handler returns
                    ' without opening the capture form.
                    While FileIO.FileSystem.FileExists(MyVideoCapture.StorePath & "My Images\" & MyVideoCapture.FileName) = True
                        FCount = FCount + 1
                        MyVideoCapture.FileName = Filename1 & Trim(V8CB0Record.DBIS8(1)) & Trim(V8CB0Record.DBIS32(14)) & Format(FCount, "000") & ".jpg"
                        If FCount > 499 Then
                            Return
                        End If
                    End While
                    ' The path is stored only when the capture form, closed again, left an
                    ' image under that name.
                    MyVideoCapture.ShowDialog()

                    If FileIO.FileSystem.FileExists(MyVideoCapture.StorePath & "My Images\" & MyVideoCapture.FileName) = True Then
                        V8CB1Record.DBIS64Pic(CurrentPicture) = MyVideoCapture.StorePath & "My Images\" & MyVideoCapture.FileName
                        V8CollectDB.DBFilePut(DBCnum, V8CB0Record, V8CB1Record)
                    End If
                Case "Attach Grading Picture"
                    Try
                        Dim GStyle As String = ""
                        Dim GAbbr As String
                        Dim FNameO As String
                        Dim FNameR As String

                        ' The grade text is trimmed and uppercased before matching, so "vf-25"
                        ' becomes "VF-25" and maps to "vf"; blank or unlisted grades fall to "ms".
                        Select Case UCase(Trim(V8CB0Record.DBIS12(3)))
                            Case "AG", "AG3", "AG-3"
                                GStyle = "ag"
                            Case "G", "G4", "G-4", "GOOD"
                                GStyle = "gg"
                            Case "VG", "VG8", "VG-8", "VG10", "VG-10"
                                GStyle = "vg"
                            Case "F", "F12", "F-12", "FINE", "F-15", "F15"
                                GStyle = "ff"
                            Case "VF", "VF20", "VF-20", "VERY FINE", "VF-25", "VF25", "VF-30", "VF30", "VF-35", "VF35"
                                GStyle = "vf"
                            Case "EF", "EF40", "EF-40", "EXTRA FINE", "EF-45", "EF45", "EF-48", "EF48"
                                GStyle = "ef"
                            Case "AU", "AU50", "AU-50", "ALMOST UNC", "AU-53", "AU53", "AU-55", "AU55", "AU-58", "AU58"
                                GStyle = "au"
                            Case Else
                                GStyle = "ms"
                        End Select
                        ' The newer assistant folder is tried first, using the GetGradeAbbrII
                        ' abbreviation and only a .jpg file. Failing that, the older folder is
                        ' tried with GetGradeAbbr, first as .jpg and then as .bmp. Only the
                        ' obverse file is tested, and the reverse path simply gets the same
                        ' extension. If nothing is found, the handler returns with the record
                        ' unchanged.
                        GAbbr = GetGradeAbbrII()
                        FNameO = GblMainDirectory & "Grading Assistant II\BinP\o" & GAbbr & GStyle
                        FNameR = GblMainDirectory & "Grading Assistant II\BinP\r" & GAbbr & GStyle
                        If FileIO.FileSystem.FileExists(FNameO & ".jpg") = True Then
                            FNameO = FNameO & ".jpg"
                            FNameR = FNameR & ".jpg"
                        Else
                            GAbbr = GetGradeAbbr()
                            FNameO = GblMainDirectory & "Grading Assistant\BinP\o" & GAbbr & GStyle
                            FNameR = GblMainDirectory & "Grading Assistant\BinP\r" & GAbbr & GStyle
                            If FileIO.FileSystem.FileExists(FNameO & ".jpg") = True Then
                                FNameO = FNameO & ".jpg"
                                FNameR = FNameR & ".jpg"
                            ElseIf FileIO.FileSystem.FileExists(FNameO & ".bmp") = True Then
                                FNameO = FNameO & ".bmp"
                                FNameR = FNameR & ".bmp"
                            Else
                                Return
                            End If
                        End If

                        ' Grading pictures always overwrite slots 0 and 1, whatever CurrentPicture
                        ' holds.
                        V8CB1Record.DBIS64Pic(0) = FNameO
                        V8CB1Record.DBIS64Pic(1) = FNameR
                        V8CollectDB.DBFilePut(DBCnum, V8CB0Record, V8CB1Record)

                    Catch ex As Exception
                        ' After reporting the error the branch ends normally, so the image refresh
                        ' loop still runs.
                        ErrorMessage.ErrorCaller = "Display Collect-Attach Grading Picture " & ex.Message
                        ErrorMessage.DisplaySilentMsg(ErrorMsg.ErrorMsg.ErrorMsgLEVEL.FYI, ErrorMsg.ErrorMsg.ErrorMsgMODE.MsgBoxDisplay)
                    End Try
                Case "75%", "100%", "125%", "150%", "200%", "300%", "400%"
                    ' The percentage caption becomes the numeric zoom sent to BigPicture listeners
                    ' with the slot's trimmed path, the slot and the collectible, and the handler
                    ' returns without refreshing the images.
                    RaiseEvent BigPicture(Me, Trim(V8CB1Record.DBIS64Pic(CurrentPicture)), Val(Format(sender.text, "General Number")), CurrentPicture, CurrentCollectible)
                    Return
            End Select

            Dim DEF As DataEntryBase
            Dim MyFieldType As String
            Dim MyRecordNumber As Long
            ' Only fields of type ImageBox are refreshed. The Tag picks the slot: tags below 20
            ' are used directly, 20 to 39 lose 20, and 40 and above lose 40, so tags 5, 25 and 45
            ' all show slot 5.
            For Each DEF In deFields
                MyRecordNumber = DEF.MyRecord
                MyFieldType = DEF.MyType
                Select Case MyFieldType
                    Case "ImageBox"
                        Dim DIB As DataImage
                        Dim FName1 As String
                        DIB = DEF
                        FName1 = ""
                        If DIB.DataImageBox.Tag < 20 Then
                            FName1 = Trim(V8CB1Record.DBIS64Pic(DIB.DataImageBox.Tag))
                        ElseIf DIB.DataImageBox.Tag < 40 Then
                            FName1 = Trim(V8CB1Record.DBIS64Pic(DIB.DataImageBox.Tag - 20))
                        Else
                            FName1 = Trim(V8CB1Record.DBIS64Pic(DIB.DataImageBox.Tag - 40))
                        End If
                        Dim FExt As String
                        ' A dot four characters from the end marks a full path; "abc.jpg" has
                        ' length 7 and a dot at position 4.
                        If Len(FName1) > 4 Then
                            FExt = Mid(FName1, Len(FName1) - 3, 1)
                            If FExt = "." Then
                                ' Stored paths starting with "StdDB", or with the fixed
                                ' 14-character install prefix, are rebased onto
                                ' MyGblMainDirectory. Mid from 15 keeps up to 128 characters after
                                ' that prefix.
                                If Mid(FName1, 1, 5) = "StdDB" Then
                                    FName1 = MyGblMainDirectory & FName1
                                ElseIf Len(FName1) > 14 Then
                                    If Mid(FName1, 1, 14) = "C:\CollectAsst" Then
                                        FName1 = MyGblMainDirectory & Mid(FName1, 15, 128)
                                    End If
                                End If
                            Else
                                ' A name without such an extension is treated as a standard image
                                ' name. It goes in the Images folder for the collectible type,
                                ' with ".a01" added for tags 0, 20 and 40 and ".b01" for all other
                                ' tags.
                                If MyCollectibleType = "Coin" Then
                                    FName1 = MyGblMainDirectory & "StdDB\United States Coin\Images\" & FName1
                                ElseIf MyCollectibleType = "Currency" Or MyCollectibleType = "Paper Money" Then
                                    FName1 = MyGblMainDirectory & "StdDB\United States Currency\Images\" & FName1
                                Else
                                    FName1 = MyGblMainDirectory & "StdDB\Casino Chip\Images\" & FName1
                                End If
                                If DIB.DataImageBox.Tag = 0 Or DIB.DataImageBox.Tag = 20 Or DIB.DataImageBox.Tag = 40 Then
                                    FName1 = FName1 & ".a01"
                                Else
                                    FName1 = FName1 & ".b01"
                                End If
                            End If
                            ' Backslashes become forward slashes before loading, and a missing
                            ' file throws into the outer Catch, which stops the loop and leaves
                            ' the remaining boxes unrefreshed.
                            DIB.DataImageBox.Image = Image.FromFile(FName1.Replace("\", "/"))
                        Else
                            DIB.DataImageBox.Image = ""
                        End If
                End Select
            Next
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "Display Collect-Attach Picture " & ex.Message
            ErrorMessage.DisplaySilentMsg(ErrorMsg.ErrorMsg.ErrorMsgLEVEL.FYI, ErrorMsg.ErrorMsg.ErrorMsgMODE.MsgBoxDisplay)
        End Try
    End Sub
    Private Sub SetPicture(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            ' The Tag is formatted and passed through Val, and anything outside 0 to 19 resets to
            ' slot 0, the range the lowest tag band addresses.
            CurrentPicture = Val(Format(sender.tag, "General Number"))
            If CurrentPicture < 0 Or CurrentPicture > 19 Then
                CurrentPicture = 0
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub UGBReports_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UGBReports.MouseClick
        Try
            ' A right click hides the reports panel and closes the whole form.
            If e.Button = Windows.Forms.MouseButtons.Right Then
                UGBReports.Visible = False
                Close()
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub UGBReports_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UGBReports.MouseDown
        Try
            ' The press point is kept in panel coordinates and is not updated while dragging, so
            ' MouseMove measures every move from it.
            MouseStartX = e.X
            MouseStartY = e.Y
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UGBReports_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UGBReports.MouseMove

        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' The panel moves only after the pointer leaves a 10-pixel band on either axis.
                ' For example, a press at (30,30) and a move to (45,32) give dx 15, so Left grows
                ' by 15 and Top by 2, which puts the panel back under the pointer.
                If (e.X - MouseStartX) > 10 Or (MouseStartX - e.X) > 10 Or (e.Y - MouseStartY) > 10 Or (MouseStartY - e.Y) > 10 Then
                    UGBReports.Left = UGBReports.Left + e.X - MouseStartX
                    UGBReports.Top = UGBReports.Top + e.Y - MouseStartY
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ReportManagerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UGBReports.Visible = True
        RTBText.Visible = True
        Try
            ' The arrays are recreated before loading, each String(16) holding 17 entries (0 to
            ' 16) and the pictures array holding 8 by 4 values.
            QRSRecord0.QSSelValue = New String(16) {}
            QRSRecord0.QSFieldName = New String(16) {}
            QRSRecord0.QSOperName = New String(16) {}
            QRSRecord0.QLSPic = New Double(7, 3) {}
            QRSRecord0.QLSPSel = New Integer(7) {}

            QRSDB.MainDir = GblMainDirectory & "Video\"
            QRSDB.FileExt = ".qs8"
            QRSDB.FileName = "AllCollectibles"
            QRSDB.DB_QuickSearchDBInit()
            UDSQuickReports.Rows.Clear()

            Dim I As Long
            ' Records at odd numbers from 3 up to DBNumRecords minus 2 are read, and only entries
            ' whose trimmed QType is "Report" are listed by trimmed name.
            For I = 3 To QRSDB.DBInfo.DBNumRecords - 2 Step 2
                QRSDB.DBFileGet(I)
                QRSRecord0 = QRSDB.QuickRSRec0
                If Trim(QRSRecord0.QType) = "Report" Then
                    UDSQuickReports.Rows.Add()
                    UDSQuickReports.Rows(UDSQuickReports.Rows.Count - 1).SetCellValue(0, Trim(QRSRecord0.QRName))
                End If
            Next
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "DisplayCollect:Report Manager " & ex.Message
            ErrorMessage.DisplaySilentMsg(ErrorMsg.ErrorMsg.ErrorMsgLEVEL.FYI, ErrorMsg.ErrorMsg.ErrorMsgMODE.MsgBoxDisplay)
        End Try
    End Sub

    Private Sub UBSaveQuickReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBSaveQuickReport.Click
        Try

            QRSDB.MainDir = MainDir & "Video\"
            QRSDB.FileExt = ".qs8"
            QRSDB.FileName = "AllCollectibles"
            QRSDB.DB_QuickSearchDBInit()

            Dim I As Integer
            ' The first entry whose trimmed name matches the combo text is refilled by
            ' LoadReportRec and written back in place, and the handler returns without rebuilding
            ' the list.
            For I = 3 To QRSDB.DBInfo.DBNumRecords - 2 Step 2
                QRSDB.DBFileGet(I)
                QRSRecord0 = QRSDB.QuickRSRec0
                QRSRecord1 = QRSDB.QuickRSRec1
                If Trim(QRSRecord0.QRName) = Trim(UCQuickReport.Text) Then
                    LoadReportRec()
                    QRSDB.DBFilePut(I, QRSRecord0, QRSRecord1)
                    Return
                End If
            Next I
            ' With no match, a new entry is appended and the list is rebuilt.
            LoadReportRec()
            QRSDB.AddRec(QRSRecord0, QRSRecord1)
            UDSQuickReports.Rows.Clear()
            For I = 3 To QRSDB.DBInfo.DBNumRecords - 2 Step 2
                QRSDB.DBFileGet(I)
                QRSRecord0 = QRSDB.QuickRSRec0
                ' The rebuilt list takes every entry not typed "Search", unlike the Report Manager
                ' listing, which takes only "Report" entries.
                If Trim(QRSRecord0.QType) = "Search" Then

                Else
                    UDSQuickReports.Rows.Add()
                    UDSQuickReports.Rows(UDSQuickReports.Rows.Count - 1).SetCellValue(0, Trim(QRSRecord0.QRName))
                End If
            Next I
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "DisplayCollect:Save QuickReport " & ex.Message
            ErrorMessage.DisplaySilentMsg(ErrorMsg.ErrorMsg.ErrorMsgLEVEL.FYI, ErrorMsg.ErrorMsg.ErrorMsgMODE.MsgBoxDisplay)
        End Try
    End Sub
End Class
