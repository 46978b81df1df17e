''' <summary>
''' Shows which data-update subscriptions the local subscription database records for the current
''' year, lets the user download the updates that are due, and accepts activation codes for new
''' subscriptions. On load the form works out the current quarter and reads a customer number from a
''' product key file. MnuSubscribe then reads the subscription file into SubRec, ticks the covered
''' components and shows an update button for each component that is due. An update button goes
''' through UpdateNowProcess, which stamps the component in SubRec, writes the record back at
''' CurrentSubRecordNum and raises DisplayWebSub with a download address. The activate button runs
''' AcceptSubscriberCode, which decodes the code into flags for this year and the next, checks it
''' against the customer number, stores both records and reruns MnuSubscribe; both later steps rely
''' on fields that MnuSubscribe sets first.
''' </summary>
Public Class Updates
    ''' <summary>
    ''' Raised with the full download address; this class does not navigate to it, so whatever
    ''' handles the event decides how the download is shown.
    ''' </summary>
    Public Event DisplayWebSub(ByVal sender As Object, ByVal URLToUse As String)
    ''' <summary>
    ''' Subscription file store; MnuSubscribe sets its folder, name and extension before each init,
    ''' and AcceptSubscriberCode reinitializes it with those same settings.
    ''' </summary>
    Private subDB As New DBSupportV8.SubscriptionDB
    ''' <summary>
    ''' Current-year record loaded by MnuSubscribe and changed and saved by UpdateNowProcess;
    ''' AcceptSubscriberCode rebuilds it as the record for the activated year.
    ''' </summary>
    Private SubRec As New DBSupportV8.SubscriptionDB.SubscriptionDBRecord
    ''' <summary>
    ''' Record for the year after: built by AcceptSubscriberCode for the rest of the subscription,
    ''' and read by MnuSubscribe to carry the expiry into next year.
    ''' </summary>
    Private SubRec2 As New DBSupportV8.SubscriptionDB.SubscriptionDBRecord
    ''' <summary>
    ''' Scratch record that holds whatever record the last database scan in AcceptSubscriberCode
    ''' stopped on.
    ''' </summary>
    Private SubRecTemp As New DBSupportV8.SubscriptionDB.SubscriptionDBRecord
    ''' <summary>
    ''' Set by MnuSubscribe only when a current-year record whose end quarter has not yet passed is
    ''' found; it decides between the detailed display and the no-subscription message.
    ''' </summary>
    Private AnySubs As Boolean
    Private currentYear As Long
    Private currentMonth As Long
    ''' <summary>
    ''' Quarter 1 to 4 of today's date, worked out once on load.
    ''' </summary>
    Private currentQuarter As Long
    ''' <summary>
    ''' Year and quarter shown as the expiry in ULRenewal, extended into next year when the current
    ''' record runs to quarter 4.
    ''' </summary>
    Private expireYear As Long
    Private expireQuarter As Long
    ''' <summary>
    ''' Loop indexes for the record scans in MnuSubscribe; AcceptSubscriberCode declares its own
    ''' local nRec that hides this field.
    ''' </summary>
    Private nRec As Long
    Private nRec2 As Long
    Private datestr As String
    Private gblURL As String
    ''' <summary>
    ''' Customer number read on load: -1 when neither key file exists, 0 when a key file could not
    ''' be read, otherwise the five digits taken from the file.
    ''' </summary>
    Private gblCustID As Long
    ''' <summary>
    ''' Index of the current-year record found by MnuSubscribe; UpdateNowProcess writes SubRec back
    ''' at this index.
    ''' </summary>
    Private CurrentSubRecordNum As Long

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Sets the date fields, reads the customer number and fills the subscription display; an
    ''' exception in the outer block ends the load silently, leaving the designer defaults.
    ''' </summary>
    Private Sub Updates_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim fileReader As String
        Try
            currentYear = Year(Today)
            currentMonth = Month(Today)
            ' Months go to quarters three at a time, e.g. month 8 falls in 7 To 9 and gives
            ' quarter 3; the Else arm only covers values Month never returns.
            Select Case currentMonth
                Case 1 To 3
                    currentQuarter = 1
                Case 4 To 6
                    currentQuarter = 2
                Case 7 To 9
                    currentQuarter = 3
                Case 10 To 12
                    currentQuarter = 4
                Case Else
                    currentQuarter = 1
            End Select
            ' -1 marks that no key file was found; the Catch arms below store 0 instead, and
            ' AcceptSubscriberCode treats both as no customer number.
            gblCustID = -1
            ' MainDir comes from outside this class and is used as a folder prefix, so it must end
            ' with a path separator because file names are appended directly.
            If System.IO.File.Exists(MainDir & "Prodkey.txt") Then
                Try
                    ' Only the first line of the file is read, split into tab-separated fields.
                    Dim MyReader As Microsoft.VisualBasic.FileIO.TextFieldParser = My.Computer.FileSystem.OpenTextFieldParser(MainDir & "Prodkey.txt")
                    MyReader.TextFieldType = FileIO.FieldType.Delimited
                    MyReader.Delimiters = New String() {vbTab}
                    Try
                        Dim currentRow As String()

                        ' On an empty file ReadFields gives Nothing, the For Each throws, and the
                        ' empty inner Catch leaves gblCustID at -1.
                        currentRow = MyReader.ReadFields()
                        For Each fileReader In currentRow
                            ' The first field longer than 18 characters holds the number at
                            ' characters 14 to 18, so a field whose characters 14 to 18 are 00123
                            ' gives 123; Val stops at the first non-digit, so letters there give 0
                            ' or a partial number.
                            If Len(fileReader) > 18 Then
                                gblCustID = Val(Format(Mid(fileReader, 14, 5), "General Number"))
                                Exit For
                            End If
                        Next
                    Catch ex As Exception

                    End Try
                Catch ex As Exception
                    ' The file exists but could not be opened or parsed, so 0 is stored rather
                    ' than -1.
                    gblCustID = 0
                End Try
            ElseIf System.IO.File.Exists("C:\CollectAsst\prod.txt") Then
                Try
                    Dim MyReader2 As Microsoft.VisualBasic.FileIO.TextFieldParser = My.Computer.FileSystem.OpenTextFieldParser("C:\CollectAsst\prod.txt")
                    MyReader2.TextFieldType = FileIO.FieldType.Delimited
                    MyReader2.Delimiters = New String() {vbTab}

                    Dim currentRow As String()

                    currentRow = MyReader2.ReadFields()
                    For Each fileReader In currentRow
                        If Len(fileReader) > 14 Then
                            gblCustID = Val(Format(Mid(fileReader, 10, 5), "General Number"))
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                    gblCustID = 0
                End Try
            End If

            ' The display is built even when no customer number was found, because the
            ' subscription file is read independently of it.
            MnuSubscribe()
        Catch ex As Exception
            Return
        End Try

        Return
    End Sub
    ''' <summary>
    ''' Every update button routes here, and each button's Tag must hold the integer code that
    ''' UpdateNowProcess maps to a component. Tag is converted here, before UpdateNowProcess's error
    ''' handler is active, so a Tag that is not numeric throws in this handler.
    ''' </summary>
    Private Sub UPNow0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UPNow0.Click, UBNow6.Click, UBNow5.Click, UBNow4.Click, UBNow3.Click, UBNow2.Click, UBNow1.Click, UBNow7.Click, UBNow8.Click
        UpdateNowProcess(sender.Tag)
    End Sub
    ''' <summary>
    ''' Stamps the chosen component as updated today, saves the current-year record, raises
    ''' DisplayWebSub with the download address and hides the pressed button. It uses SubRec and
    ''' CurrentSubRecordNum exactly as MnuSubscribe or a later activation left them.
    ''' </summary>
    Private Sub UpdateNowProcess(ByVal whichOne As Integer)
        ' From here on any run-time error, including a flag array that was never loaded, jumps to
        ' L1 and shows the failure message. Steps already done, such as the save, are not undone.
        On Error GoTo L1
        Dim myDate As Date
        Dim longYear As Long
        Dim longMonth As Long
        Dim shortYear1 As String
        Dim shortYear2 As String
        Dim shortYear3 As String
        Dim shortMonth As String
        Dim DatabaseChar As String
        Dim CompProd1 As String
        Dim CompProd2 As String
        Dim ItemSelected As Integer
        Dim exeString As String
        myDate = Today
        longYear = Year(myDate)
        longMonth = Month(myDate)
        ' Worked example for 2012: shortYear1 is 2012, shortYear2 is 0+4 = 4, shortYear3 is 1+3 =
        ' 4, shortMonth is 2 (the year's last digit, not the month) and DatabaseChar is 2. A third
        ' year digit of 7 or more gives two characters, e.g. 2075 gives 10.
        shortYear1 = Format(longYear, "0000")
        shortYear2 = Format(Val(Mid(shortYear1, 2, 1)) + 4, "0")
        shortYear3 = Format(Val(Mid(shortYear1, 3, 1)) + 3, "0")
        shortMonth = Mid(shortYear1, 4, 1)
        DatabaseChar = Mid(shortYear1, 1, 1)
        ' n means no quarterly component applies; codes 6 and 7 leave the method early in that
        ' case, before anything is saved.
        CompProd1 = "n"
        CompProd2 = "n"
        ' Picks the latest subscribed quarter that has been reached, with a, d, g and j standing
        ' for flags 8 to 11 in the first quarterly set and 12 to 15 in the second. In August with
        ' flags 8 and 9 set but not 10, CompProd1 becomes d. In any month it stays n when no
        ' reached quarter's flag is set.
        Select Case longMonth
            Case 1, 2, 3
                If SubRec.SubComponent(8) Then CompProd1 = "a"
                If SubRec.SubComponent(12) Then CompProd2 = "a"
            Case 4, 5, 6
                If SubRec.SubComponent(9) Then
                    CompProd1 = "d"
                ElseIf SubRec.SubComponent(8) Then
                    CompProd1 = "a"
                End If
                If SubRec.SubComponent(13) Then
                    CompProd2 = "d"
                ElseIf SubRec.SubComponent(12) Then
                    CompProd2 = "a"
                End If

            Case 7, 8, 9
                If SubRec.SubComponent(10) Then
                    CompProd1 = "g"
                ElseIf SubRec.SubComponent(9) Then
                    CompProd1 = "d"
                ElseIf SubRec.SubComponent(8) Then
                    CompProd1 = "a"
                End If
                If SubRec.SubComponent(14) Then
                    CompProd2 = "g"
                ElseIf SubRec.SubComponent(13) Then
                    CompProd2 = "d"
                ElseIf SubRec.SubComponent(12) Then
                    CompProd2 = "a"
                End If
            Case 10, 11, 12
                If SubRec.SubComponent(11) Then
                    CompProd1 = "j"
                ElseIf SubRec.SubComponent(10) Then
                    CompProd1 = "g"
                ElseIf SubRec.SubComponent(9) Then
                    CompProd1 = "d"
                ElseIf SubRec.SubComponent(8) Then
                    CompProd1 = "a"
                End If
                If SubRec.SubComponent(15) Then
                    CompProd2 = "j"
                ElseIf SubRec.SubComponent(14) Then
                    CompProd2 = "g"
                ElseIf SubRec.SubComponent(13) Then
                    CompProd2 = "d"
                ElseIf SubRec.SubComponent(12) Then
                    CompProd2 = "a"
                End If
        End Select
        ItemSelected = 0
        UBPurchase.Visible = True
        ' Tag codes map to record flags as 0 to 0, 1 to 1, 2 to 5, 3 to 6, 4 to 4 and 8 to 3. Each
        ' branch clears the never-updated flag, stamps today, and picks the letter placed before
        ' shortMonth. For code 0 in 2012 the file name is c4l4u2r2d8x5.exe.
        If whichOne = 0 Then
            SubRec.SubComponentNeverUpdated(0) = False
            SubRec.SubComponentLastUpdate(0) = Date.Today
            exeString = "c" & shortYear2 & "l" & shortYear3 & "u" & shortMonth & "r" & DatabaseChar & "d8x5.exe"
        ElseIf whichOne = 1 Then
            SubRec.SubComponentNeverUpdated(1) = False
            SubRec.SubComponentLastUpdate(1) = Date.Today
            exeString = "c" & shortYear2 & "l" & shortYear3 & "f" & shortMonth & "r" & DatabaseChar & "d8x5.exe"
        ElseIf whichOne = 2 Then
            SubRec.SubComponentNeverUpdated(5) = False
            SubRec.SubComponentLastUpdate(5) = Date.Today
            exeString = "p" & shortYear2 & "l" & shortYear3 & "u" & shortMonth & "r" & DatabaseChar & "d8x5.exe"
        ElseIf whichOne = 3 Then
            SubRec.SubComponentLastUpdate(6) = Date.Today
            SubRec.SubComponentNeverUpdated(6) = False
            exeString = "p" & shortYear2 & "l" & shortYear3 & "f" & shortMonth & "r" & DatabaseChar & "d8x5.exe"
        ElseIf whichOne = 4 Then
            SubRec.SubComponentLastUpdate(4) = Date.Today
            SubRec.SubComponentNeverUpdated(4) = False
            exeString = "c" & shortYear2 & "l" & shortYear3 & "a" & shortMonth & "r" & DatabaseChar & "d8x5.exe"
        ElseIf whichOne = 8 Then
            SubRec.SubComponentLastUpdate(3) = Date.Today
            SubRec.SubComponentNeverUpdated(3) = False
            exeString = "c" & shortYear2 & "l" & shortYear3 & "c" & shortMonth & "r" & DatabaseChar & "d8x5.exe"
        ElseIf whichOne = 6 Then
            ItemSelected = 7
            If CompProd1 = "n" Then Exit Sub
            Select Case CompProd1
                Case "a"
                    SubRec.SubComponentNeverUpdated(8) = False
                    SubRec.SubComponentLastUpdate(8) = Date.Today
                Case "d"
                    SubRec.SubComponentNeverUpdated(9) = False
                    SubRec.SubComponentLastUpdate(9) = Date.Today
                Case "g"
                    SubRec.SubComponentNeverUpdated(10) = False
                    SubRec.SubComponentLastUpdate(10) = Date.Today
                Case "j"
                    SubRec.SubComponentNeverUpdated(11) = False
                    SubRec.SubComponentLastUpdate(11) = Date.Today
            End Select
            exeString = "c" & shortYear2 & "v" & shortYear3 & "u" & shortMonth & CompProd1 & DatabaseChar & "d8x6.exe"
        ElseIf whichOne = 7 Then
            ItemSelected = 8
            If CompProd2 = "n" Then Exit Sub
            Select Case CompProd2
                Case "a"
                    SubRec.SubComponentNeverUpdated(12) = False
                    SubRec.SubComponentLastUpdate(12) = Date.Today
                Case "d"
                    SubRec.SubComponentNeverUpdated(13) = False
                    SubRec.SubComponentLastUpdate(13) = Date.Today
                Case "g"
                    SubRec.SubComponentNeverUpdated(14) = False
                    SubRec.SubComponentLastUpdate(14) = Date.Today
                Case "j"
                    SubRec.SubComponentNeverUpdated(15) = False
                    SubRec.SubComponentLastUpdate(15) = Date.Today
            End Select
            exeString = "p" & shortYear2 & "v" & shortYear3 & "u" & shortMonth & CompProd2 & DatabaseChar & "d8x6.exe"
        End If
        ' The record is saved before the event is raised, so the stamp stays even when an error in
        ' the event handler sends control to L1.
        subDB.DBFilePut(CurrentSubRecordNum, SubRec)
        ' The address joins the record's base address, its year folder and the file name, with
        ' surrounding spaces trimmed from each part.
        gblURL = Trim(SubRec.SubURL) & Trim(SubRec.SubURLThisYear) & Trim(exeString)
        RaiseEvent DisplayWebSub(Me, gblURL)
        ' Hides only the button that was pressed; MnuSubscribe sets every button's visibility
        ' again the next time it runs. The early exits for codes 6 and 7 leave their buttons
        ' visible.
        Select Case whichOne
            Case 0
                UPNow0.Visible = False
            Case 1
                UBNow1.Visible = False
            Case 2
                UBNow2.Visible = False
            Case 3
                UBNow3.Visible = False
            Case 4
                UBNow4.Visible = False
            Case 5
                UBNow5.Visible = False
            Case 6
                UBNow6.Visible = False
            Case 7
                UBNow7.Visible = False
            Case 8
                UBNow8.Visible = False
        End Select
        Exit Sub
' Reached only through the On Error jump, because the normal path leaves at the Exit Sub above.
L1:     MsgBox("Update not successful, try again later and contact Fenmeno Development if the problem persists.")
    End Sub
    ''' <summary>
    ''' Opens the fixed purchase page inside this form's own browser panel, filling the form,
    ''' instead of raising DisplayWebSub as the update path does.
    ''' </summary>
    Private Sub UBPurchase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UBPurchase.Click
        Try
            UGBBrowse.Visible = True
            UGBBrowse.Dock = DockStyle.Fill
            gblURL = "http://www.fenmenodevelopment.example/Existing_Customer_Upgrades_and_Updates.html"
            WebBrowser.Visible = True
            WebBrowser.Show()
            WebBrowser.Navigate(gblURL)
        Catch ex As Exception
            Exit Sub
        End Try
        Exit Sub
    End Sub
    ''' <summary>
    ''' Activation is done from the code typed in txtActivateCode.
    ''' </summary>
    Private Sub UBActivate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UBActivate.Click
        AcceptSubscriberCode()
    End Sub
    ''' <summary>
    ''' Hides rather than closes, so the loaded records and fields are kept if the same form
    ''' instance is shown again.
    ''' </summary>
    Private Sub UPDone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UPDone.Click
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Decodes txtActivateCode into component flags for the activated year (SubRec) and the year
    ''' after (SubRec2), checks three values against the customer number, then writes both records
    ''' and refreshes the display. A rejected code shows a message and changes no subscription
    ''' records; any exception ends the method without a message.
    ''' </summary>
    Private Sub AcceptSubscriberCode()
        Dim SubKey1 As String
        Dim SubKey2 As String
        Dim SubKey3 As String
        Dim SubKey4 As String
        Dim SubKey5 As String
        Dim SubKey6 As String
        Dim SubKey7 As String
        Dim SubKey8 As String
        Dim SubCurrentYear As Integer
        Dim SubYear As Long
        Dim SubYearKey As String
        Dim CheckSum As Long
        Dim CheckSumKey As Long
        Dim CostKey As Long
        Dim CostTotal As Double
        Dim CostThisYr As Long
        Dim nRec As Long
        Dim PreviousRec As Boolean
        Dim RecWritten As Long
        Dim RecDate As String
        Dim CustIDStr As String
        Dim fs As Microsoft.VisualBasic.FileIO.FileSystem

        ' Fresh arrays (indexes 0 to 24, URLs 0 to 64) mean every flag the code does not set is
        ' False. They also replace the flags MnuSubscribe loaded into SubRec, so after a rejected
        ' code SubRec holds only the decoded flags until MnuSubscribe runs again.
        SubRec.SubComponent = New Boolean(24) {}
        SubRec.SubComponentURL = New String(64) {}
        SubRec.SubComponentLastUpdate = New Date(24) {}
        SubRec.SubComponentNeverUpdated = New Boolean(24) {}
        SubRec2.SubComponent = New Boolean(24) {}
        SubRec2.SubComponentURL = New String(64) {}
        SubRec2.SubComponentLastUpdate = New Date(24) {}
        SubRec2.SubComponentNeverUpdated = New Boolean(24) {}
        SubRecTemp.SubComponent = New Boolean(24) {}
        SubRecTemp.SubComponentURL = New String(64) {}
        SubRecTemp.SubComponentLastUpdate = New Date(24) {}
        SubRecTemp.SubComponentNeverUpdated = New Boolean(24) {}
        Try

            ' Layout of the trimmed code by character position: 1 to 3 are the three component-set
            ' letters, 4 to 9 six hex digits of checksum key, 10 to 13 four hex digits of customer
            ' number, 14 to 19 six hex digits of cost total, 20 and 21 the quarterly letters, 22
            ' the start quarter and 23 the year digit. Positions past the end of a short code come
            ' back empty.
            SubKey2 = Mid(Trim(txtActivateCode.Text), 1, 1)
            SubKey3 = Mid(Trim(txtActivateCode.Text), 2, 1)
            SubKey4 = Mid(Trim(txtActivateCode.Text), 3, 1)
            SubKey7 = Mid(Trim(txtActivateCode.Text), 4, 6)
            SubKey8 = Mid(Trim(txtActivateCode.Text), 14, 6)
            SubKey1 = Mid(Trim(txtActivateCode.Text), 10, 4)

            SubKey5 = Mid(Trim(txtActivateCode.Text), 20, 1)
            SubKey6 = Mid(Trim(txtActivateCode.Text), 21, 1)
            ' A start-quarter digit of 1 to 4 selects a case below; any other value matches none,
            ' leaving quarters and quarterly flags unset while the cost checks still run.
            SubCurrentYear = Val(Format(Mid(Trim(txtActivateCode.Text), 22, 1), "General Number"))
            SubYearKey = Mid(Trim(txtActivateCode.Text), 23, 1)
            ' The string is compared with numbers, so it is converted: 7 to 9 give 2007 to 2009,
            ' and the Else arm reads one hex digit, so a gives 2010 and f gives 2015. A position
            ' that is empty or not a hex digit fails the numeric comparison with an exception,
            ' which ends the method silently through the outer Catch.
            Select Case SubYearKey
                Case 7, 8, 9
                    SubYear = Val(Format(SubYearKey, "General Number")) + 2000
                Case Else
                    SubYear = 2000 + Val("&h" & SubYearKey)
            End Select
            ' CostThisYr adds a weight for each set: the first letter u=1, f=2, b=3; the second
            ' c=4, e=8, b=12; the third u=16, f=32, b=48. A code starting bcu gives 3+4+16 = 23.
            ' Flags go u to 0, f to 1, b to both; c to 3, e to 4; then u to 5, f to 6.
            CostThisYr = 0
            Select Case SubKey2
                Case "u"
                    ' Setting never-updated makes MnuSubscribe show the component's update button
                    ' straight away.
                    SubRec.SubComponentNeverUpdated(0) = True
                    SubRec.SubComponent(0) = True
                    SubRec.SubComponent(1) = False
                    SubRec2.SubComponentNeverUpdated(0) = True
                    SubRec2.SubComponent(0) = True
                    SubRec2.SubComponent(1) = False
                    CostThisYr = 1
                Case "f"
                    SubRec.SubComponentNeverUpdated(1) = True
                    SubRec.SubComponent(1) = True
                    SubRec.SubComponent(0) = False
                    SubRec2.SubComponentNeverUpdated(1) = True
                    SubRec2.SubComponent(1) = True
                    SubRec2.SubComponent(0) = False
                    CostThisYr = 2
                Case "b"
                    SubRec.SubComponentNeverUpdated(0) = True
                    SubRec.SubComponent(0) = True
                    SubRec.SubComponentNeverUpdated(1) = True
                    SubRec.SubComponent(1) = True
                    SubRec2.SubComponentNeverUpdated(0) = True
                    SubRec2.SubComponent(0) = True
                    SubRec2.SubComponentNeverUpdated(1) = True
                    SubRec2.SubComponent(1) = True
                    CostThisYr = 3
                Case Else
                    SubRec.SubComponent(0) = False
                    SubRec.SubComponent(1) = False
                    SubRec2.SubComponent(0) = False
                    SubRec2.SubComponent(1) = False
            End Select

            Select Case SubKey3
                Case "c"
                    SubRec.SubComponentNeverUpdated(3) = True
                    SubRec.SubComponent(3) = True
                    SubRec.SubComponent(4) = False
                    SubRec2.SubComponentNeverUpdated(3) = True
                    SubRec2.SubComponent(3) = True
                    SubRec2.SubComponent(4) = False
                    CostThisYr = CostThisYr + 4
                Case "e"
                    SubRec.SubComponentNeverUpdated(4) = True
                    SubRec.SubComponent(4) = True
                    SubRec.SubComponent(3) = False
                    SubRec2.SubComponentNeverUpdated(4) = True
                    SubRec2.SubComponent(4) = True
                    SubRec2.SubComponent(3) = False
                    CostThisYr = CostThisYr + 8
                Case "b"
                    SubRec.SubComponentNeverUpdated(3) = True
                    SubRec.SubComponent(3) = True
                    SubRec.SubComponentNeverUpdated(4) = True
                    SubRec.SubComponent(4) = True
                    SubRec2.SubComponentNeverUpdated(3) = True
                    SubRec2.SubComponent(3) = True
                    SubRec2.SubComponentNeverUpdated(4) = True
                    SubRec2.SubComponent(4) = True
                    CostThisYr = CostThisYr + 12
                Case Else
                    SubRec.SubComponent(4) = False
                    SubRec2.SubComponent(4) = False
            End Select
            Select Case SubKey4
                Case "u"
                    SubRec.SubComponentNeverUpdated(5) = True
                    SubRec.SubComponent(5) = True
                    SubRec.SubComponent(6) = False
                    SubRec2.SubComponentNeverUpdated(5) = True
                    SubRec2.SubComponent(5) = True
                    SubRec2.SubComponent(6) = False
                    CostThisYr = CostThisYr + 16
                Case "f"
                    SubRec.SubComponentNeverUpdated(6) = True
                    SubRec.SubComponent(6) = True
                    SubRec.SubComponent(5) = False
                    SubRec2.SubComponentNeverUpdated(6) = True
                    SubRec2.SubComponent(6) = True
                    SubRec2.SubComponent(5) = False
                    CostThisYr = CostThisYr + 32
                Case "b"
                    SubRec.SubComponentNeverUpdated(5) = True
                    SubRec.SubComponent(5) = True
                    SubRec.SubComponentNeverUpdated(6) = True
                    SubRec.SubComponent(6) = True
                    SubRec2.SubComponentNeverUpdated(5) = True
                    SubRec2.SubComponent(5) = True
                    SubRec2.SubComponentNeverUpdated(6) = True
                    SubRec2.SubComponent(6) = True
                    CostThisYr = CostThisYr + 48
                Case Else
                    SubRec.SubComponent(5) = False
                    SubRec.SubComponent(6) = False
                    SubRec2.SubComponent(5) = False
                    SubRec.SubComponent(6) = False
            End Select
            ' Flag 4 is cleared whatever the second letter was, so e and b still add 8 or 12 to
            ' the cost but do not leave flag 4 set in the stored records.
            SubRec.SubComponent(4) = False
            SubRec2.SubComponent(4) = False
            ' The six hex digits are read with the last as the lowest, so 00002E gives 2*16 + 14 =
            ' 46; an empty position reads as 0.
            CheckSumKey = 0
            CheckSumKey = CheckSumKey + Val("&H" & Mid(SubKey7, 6, 1))
            CheckSumKey = CheckSumKey + Val("&H" & Mid(SubKey7, 5, 1)) * 16
            CheckSumKey = CheckSumKey + Val("&H" & Mid(SubKey7, 4, 1)) * 256
            CheckSumKey = CheckSumKey + Val("&H" & Mid(SubKey7, 3, 1)) * 4096
            CheckSumKey = CheckSumKey + Val("&H" & Mid(SubKey7, 2, 1)) * 65536
            CheckSumKey = CheckSumKey + Val("&H" & Mid(SubKey7, 1, 1)) * 1048576
            ' Built the same way from positions 14 to 19, held as a Double though only whole
            ' numbers result.
            CostTotal = 0.0#
            CostTotal = CostTotal + Val("&H" & Mid(SubKey8, 6, 1))
            CostTotal = CostTotal + Val("&H" & Mid(SubKey8, 5, 1)) * 16
            CostTotal = CostTotal + Val("&H" & Mid(SubKey8, 4, 1)) * 256
            CostTotal = CostTotal + Val("&H" & Mid(SubKey8, 3, 1)) * 4096
            CostTotal = CostTotal + Val("&H" & Mid(SubKey8, 2, 1)) * 65536
            CostTotal = CostTotal + Val("&H" & Mid(SubKey8, 1, 1)) * 1048576
            ' Four hex digits give the customer number, so 007B gives 7*16 + 11 = 123.
            CheckSum = 0
            CheckSum = CheckSum + Val("&H" & Mid(SubKey1, 4, 1))
            CheckSum = CheckSum + Val("&H" & Mid(SubKey1, 3, 1)) * 16
            CheckSum = CheckSum + Val("&H" & Mid(SubKey1, 2, 1)) * 256
            CheckSum = CheckSum + Val("&H" & Mid(SubKey1, 1, 1)) * 4096

            ' First check if Prodkey.txt exists with the right customer id
            If Not System.IO.File.Exists(MainDir & "Prodkey.txt") Then
                fs = New Microsoft.VisualBasic.FileIO.FileSystem()
                Try
                    ' The key file is written before the code is checked, so even a code rejected
                    ' below creates it. With no number read on load, the number from the code is
                    ' used. Format pads to five digits (123 gives 00123), and the 13-character
                    ' prefix puts them at positions 14 to 18, where Updates_Load reads them back.
                    If gblCustID <= 0 Then
                        CustIDStr = "pv-umnrz-zz-0" & Format(CheckSum, "00000") & "-0745678"
                    Else
                        CustIDStr = "pv-umnrz-zz-0" & Format(gblCustID, "00000") & "-0745678"
                    End If
                    Microsoft.VisualBasic.FileIO.FileSystem.WriteAllText(MainDir & "Prodkey.txt", CustIDStr, False)
                    CustIDStr = "AutoUser"
                    ' The second write appends directly after the first with no separator, so the
                    ' file holds one line.
                    Microsoft.VisualBasic.FileIO.FileSystem.WriteAllText(MainDir & "Prodkey.txt", CustIDStr, True)
                    ' Only a 0 from a failed read is replaced by the code's number; a -1 is left
                    ' as it is.
                    If gblCustID = 0 Then gblCustID = CheckSum
                Catch ex As Exception

                End Try
            End If

            SubRec.SubThisYear = SubYear
            SubRec2.SubThisYear = SubYear
            CostKey = 0
            ' The start quarter q splits the four covered quarters: SubRec runs from q to 4 of
            ' SubYear, and SubRec2 runs from 1 to q-1 of the next year, ending at 0 when q is 1.
            ' Each q after the first adds 16*(q-1) to CostKey, i.e. 0, 16, 32 or 48.
            Select Case SubCurrentYear
                Case 1
                    SubRec.SubStartQuarter = 1
                    SubRec2.SubStartQuarter = 1
                    SubRec.SubEndQUarter = 4
                    SubRec2.SubEndQUarter = 0
                    ' Quarterly letters: a sets only the starting quarter's flag, s sets every
                    ' other quarter from the start, and q sets four quarters in a row, with
                    ' anything past quarter 4 spilling into SubRec2. For q=3, s sets SubRec flag
                    ' 10 and SubRec2 flag 8, while q sets SubRec 10 and 11 and SubRec2 8 and 9.
                    ' The first letter weighs a=1, s=2, q=3 and the second a=4, s=8, q=12.
                    Select Case SubKey5
                        Case "a"
                            SubRec.SubComponent(8) = True
                            SubRec.SubComponentNeverUpdated(8) = True
                            SubRec.SubComponent(9) = False
                            SubRec.SubComponent(10) = False
                            SubRec.SubComponent(11) = False
                            CostKey = CostKey + 1
                        Case "s"
                            SubRec.SubComponent(8) = True
                            SubRec.SubComponentNeverUpdated(8) = True
                            SubRec.SubComponent(9) = False
                            SubRec.SubComponent(10) = True
                            SubRec.SubComponentNeverUpdated(10) = True
                            SubRec.SubComponent(11) = False
                            CostKey = CostKey + 2
                        Case "q"
                            SubRec.SubComponent(8) = True
                            SubRec.SubComponentNeverUpdated(8) = True
                            SubRec.SubComponent(9) = True
                            SubRec.SubComponentNeverUpdated(9) = True
                            SubRec.SubComponent(10) = True
                            SubRec.SubComponentNeverUpdated(10) = True
                            SubRec.SubComponent(11) = True
                            SubRec.SubComponentNeverUpdated(11) = True
                            CostKey = CostKey + 3
                        Case Else
                            SubRec.SubComponent(8) = False
                            SubRec.SubComponent(9) = False
                            SubRec.SubComponent(10) = False
                            SubRec.SubComponent(11) = False
                    End Select
                    Select Case SubKey6
                        Case "a"
                            SubRec.SubComponent(12) = True
                            SubRec.SubComponentNeverUpdated(12) = True
                            SubRec.SubComponent(13) = False
                            SubRec.SubComponent(14) = False
                            SubRec.SubComponent(15) = False
                            CostKey = CostKey + 4
                        Case "s"
                            SubRec.SubComponent(12) = True
                            SubRec.SubComponentNeverUpdated(12) = True
                            SubRec.SubComponent(13) = False
                            SubRec.SubComponent(14) = True
                            SubRec.SubComponentNeverUpdated(14) = True
                            SubRec.SubComponent(15) = False
                            CostKey = CostKey + 8
                        Case "q"
                            SubRec.SubComponent(12) = True
                            SubRec.SubComponentNeverUpdated(12) = True
                            SubRec.SubComponent(13) = True
                            SubRec.SubComponentNeverUpdated(13) = True
                            SubRec.SubComponent(14) = True
                            SubRec.SubComponentNeverUpdated(14) = True
                            SubRec.SubComponent(15) = True
                            SubRec.SubComponentNeverUpdated(15) = True
                            CostKey = CostKey + 12
                        Case Else
                            SubRec.SubComponent(12) = False
                            SubRec.SubComponent(13) = False
                            SubRec.SubComponent(14) = False
                            SubRec.SubComponent(15) = False
                    End Select
                Case 2
                    SubRec.SubStartQuarter = 2
                    SubRec2.SubStartQuarter = 1
                    SubRec.SubEndQUarter = 4
                    SubRec2.SubEndQUarter = 1
                    CostKey = CostKey + 16
                    Select Case SubKey5
                        Case "a"
                            SubRec.SubComponent(8) = False
                            SubRec.SubComponent(9) = True
                            SubRec.SubComponentNeverUpdated(9) = True
                            SubRec.SubComponent(10) = False
                            SubRec.SubComponent(11) = False
                            SubRec2.SubComponent(8) = False
                            SubRec2.SubComponent(9) = False
                            SubRec2.SubComponent(10) = False
                            SubRec2.SubComponent(11) = False
                            CostKey = CostKey + 1
                        Case "s"
                            SubRec.SubComponent(8) = False
                            SubRec.SubComponent(9) = True
                            SubRec.SubComponentNeverUpdated(9) = True
                            SubRec.SubComponent(10) = False
                            SubRec.SubComponent(11) = True
                            SubRec.SubComponentNeverUpdated(11) = True
                            SubRec2.SubComponent(8) = False
                            SubRec2.SubComponent(9) = False
                            SubRec2.SubComponent(10) = False
                            SubRec2.SubComponent(11) = False
                            CostKey = CostKey + 2
                        Case "q"
                            SubRec.SubComponent(8) = False
                            SubRec.SubComponentNeverUpdated(8) = False
                            SubRec.SubComponent(9) = True
                            SubRec.SubComponentNeverUpdated(9) = True
                            SubRec.SubComponent(10) = True
                            SubRec.SubComponentNeverUpdated(10) = True
                            SubRec.SubComponent(11) = True
                            SubRec.SubComponentNeverUpdated(11) = True
                            SubRec2.SubComponent(8) = True
                            SubRec2.SubComponentNeverUpdated(8) = True
                            SubRec2.SubComponent(9) = False
                            SubRec2.SubComponent(10) = False
                            SubRec2.SubComponent(11) = False
                            CostKey = CostKey + 3
                        Case Else
                            SubRec.SubComponent(8) = False
                            SubRec.SubComponent(9) = False
                            SubRec.SubComponent(10) = False
                            SubRec.SubComponent(11) = False
                            SubRec2.SubComponent(8) = False
                            SubRec2.SubComponent(9) = False
                            SubRec2.SubComponent(10) = False
                            SubRec2.SubComponent(11) = False
                    End Select
                    Select Case SubKey6
                        Case "a"
                            SubRec.SubComponent(12) = False
                            SubRec.SubComponent(13) = True
                            SubRec.SubComponentNeverUpdated(13) = True
                            SubRec.SubComponent(14) = False
                            SubRec.SubComponent(15) = False
                            SubRec2.SubComponent(12) = False
                            SubRec2.SubComponent(13) = False
                            SubRec2.SubComponent(14) = False
                            SubRec2.SubComponent(15) = False
                            CostKey = CostKey + 4
                        Case "s"
                            SubRec.SubComponent(12) = False
                            SubRec.SubComponent(13) = True
                            SubRec.SubComponentNeverUpdated(13) = True
                            SubRec.SubComponent(14) = False
                            SubRec.SubComponent(15) = True
                            SubRec.SubComponentNeverUpdated(15) = True
                            SubRec2.SubComponent(12) = False
                            SubRec2.SubComponent(13) = False
                            SubRec2.SubComponent(14) = False
                            SubRec2.SubComponent(15) = False
                            CostKey = CostKey + 8
                        Case "q"
                            SubRec.SubComponent(12) = False
                            SubRec.SubComponentNeverUpdated(12) = False
                            SubRec.SubComponent(13) = True
                            SubRec.SubComponentNeverUpdated(13) = True
                            SubRec.SubComponent(14) = True
                            SubRec.SubComponentNeverUpdated(14) = True
                            SubRec.SubComponent(15) = True
                            SubRec.SubComponentNeverUpdated(15) = True
                            SubRec2.SubComponent(12) = True
                            SubRec2.SubComponentNeverUpdated(12) = True
                            SubRec2.SubComponent(13) = False
                            SubRec2.SubComponent(14) = False
                            SubRec2.SubComponent(15) = False
                            CostKey = CostKey + 12
                        Case Else
                            SubRec.SubComponent(12) = False
                            SubRec.SubComponent(13) = False
                            SubRec.SubComponent(14) = False
                            SubRec.SubComponent(15) = False
                            SubRec2.SubComponent(12) = False
                            SubRec2.SubComponent(13) = False
                            SubRec2.SubComponent(14) = False
                            SubRec2.SubComponent(15) = False
                    End Select

                Case 3
                    CostKey = CostKey + 32
                    SubRec.SubStartQuarter = 3
                    SubRec2.SubStartQuarter = 1
                    SubRec.SubEndQUarter = 4
                    SubRec2.SubEndQUarter = 2
                    Select Case SubKey5
                        Case "a"
                            SubRec.SubComponent(8) = False
                            SubRec.SubComponent(9) = False
                            SubRec.SubComponent(10) = True
                            SubRec.SubComponentNeverUpdated(10) = True
                            SubRec.SubComponent(11) = False
                            SubRec2.SubComponent(8) = False
                            SubRec2.SubComponent(9) = False
                            SubRec2.SubComponent(10) = False
                            SubRec2.SubComponent(11) = False
                            CostKey = CostKey + 1
                        Case "s"
                            SubRec.SubComponent(8) = False
                            SubRec.SubComponent(9) = False
                            SubRec.SubComponent(10) = True
                            SubRec.SubComponentNeverUpdated(10) = True
                            SubRec.SubComponent(11) = False
                            SubRec2.SubComponentNeverUpdated(8) = True
                            SubRec2.SubComponent(8) = True
                            SubRec2.SubComponent(9) = False
                            SubRec2.SubComponent(10) = False
                            SubRec2.SubComponent(11) = False
                            CostKey = CostKey + 2
                        Case "q"
                            SubRec.SubComponent(8) = False
                            SubRec.SubComponent(9) = False
                            SubRec.SubComponent(10) = True
                            SubRec.SubComponentNeverUpdated(10) = True
                            SubRec.SubComponent(11) = True
                            SubRec.SubComponentNeverUpdated(11) = True
                            SubRec2.SubComponent(8) = True
                            SubRec2.SubComponentNeverUpdated(8) = True
                            SubRec2.SubComponent(9) = True
                            SubRec2.SubComponentNeverUpdated(9) = True
                            SubRec2.SubComponent(10) = False
                            SubRec2.SubComponent(11) = False
                            CostKey = CostKey + 3
                        Case Else
                            SubRec.SubComponent(8) = False
                            SubRec.SubComponent(9) = False
                            SubRec.SubComponent(10) = False
                            SubRec.SubComponent(11) = False
                            SubRec2.SubComponent(8) = False
                            SubRec2.SubComponent(9) = False
                            SubRec2.SubComponent(10) = False
                            SubRec2.SubComponent(11) = False
                    End Select
                    Select Case SubKey6
                        Case "a"
                            SubRec.SubComponent(12) = False
                            SubRec.SubComponent(13) = False
                            SubRec.SubComponent(14) = True
                            SubRec.SubComponentNeverUpdated(14) = True
                            SubRec.SubComponent(15) = False
                            SubRec2.SubComponent(12) = False
                            SubRec2.SubComponent(13) = False
                            SubRec2.SubComponent(14) = False
                            SubRec2.SubComponent(15) = False
                            CostKey = CostKey + 4
                        Case "s"
                            SubRec.SubComponent(12) = False
                            SubRec.SubComponent(14) = True
                            SubRec.SubComponentNeverUpdated(14) = True
                            SubRec.SubComponent(13) = False
                            SubRec.SubComponent(15) = False
                            SubRec2.SubComponentNeverUpdated(12) = True
                            SubRec2.SubComponent(12) = True
                            SubRec2.SubComponent(13) = False
                            SubRec2.SubComponent(14) = False
                            SubRec2.SubComponent(15) = False
                            CostKey = CostKey + 8
                        Case "q"
                            SubRec.SubComponent(12) = False
                            SubRec.SubComponent(13) = False
                            SubRec.SubComponent(14) = True
                            SubRec.SubComponentNeverUpdated(14) = True
                            SubRec.SubComponent(15) = True
                            SubRec.SubComponentNeverUpdated(15) = True
                            SubRec2.SubComponent(12) = True
                            SubRec2.SubComponentNeverUpdated(12) = True
                            SubRec2.SubComponent(13) = True
                            SubRec2.SubComponentNeverUpdated(13) = True
                            SubRec2.SubComponent(14) = False
                            SubRec2.SubComponent(15) = False
                            CostKey = CostKey + 12
                        Case Else
                            SubRec.SubComponent(12) = False
                            SubRec.SubComponent(13) = False
                            SubRec.SubComponent(14) = False
                            SubRec.SubComponent(15) = False
                            SubRec2.SubComponent(12) = False
                            SubRec2.SubComponent(13) = False
                            SubRec2.SubComponent(14) = False
                            SubRec2.SubComponent(15) = False
                    End Select
                Case 4
                    SubRec.SubStartQuarter = 4
                    SubRec2.SubStartQuarter = 1
                    SubRec.SubEndQUarter = 4
                    SubRec2.SubEndQUarter = 3
                    CostKey = CostKey + 48
                    Select Case SubKey5
                        Case "a"
                            SubRec.SubComponent(8) = False
                            SubRec.SubComponent(9) = False
                            SubRec.SubComponentNeverUpdated(11) = True
                            SubRec.SubComponent(10) = False
                            SubRec.SubComponent(11) = True
                            SubRec2.SubComponent(8) = False
                            SubRec2.SubComponent(9) = False
                            SubRec2.SubComponent(10) = False
                            SubRec2.SubComponent(11) = False
                            CostKey = CostKey + 1
                        Case "s"
                            SubRec.SubComponent(8) = False
                            SubRec.SubComponent(9) = False
                            SubRec.SubComponentNeverUpdated(11) = True
                            SubRec.SubComponent(10) = False
                            SubRec.SubComponent(11) = True
                            SubRec2.SubComponentNeverUpdated(9) = True
                            SubRec2.SubComponent(8) = False
                            SubRec2.SubComponent(9) = True
                            SubRec2.SubComponent(10) = False
                            SubRec2.SubComponent(11) = False
                            CostKey = CostKey + 2
                        Case "q"
                            SubRec.SubComponent(8) = False
                            SubRec.SubComponent(9) = False
                            SubRec.SubComponent(10) = False
                            SubRec.SubComponent(11) = True
                            SubRec.SubComponentNeverUpdated(11) = True
                            SubRec2.SubComponent(8) = True
                            SubRec2.SubComponentNeverUpdated(8) = True
                            SubRec2.SubComponent(9) = True
                            SubRec2.SubComponentNeverUpdated(9) = True
                            SubRec2.SubComponent(10) = True
                            SubRec2.SubComponentNeverUpdated(10) = True
                            SubRec2.SubComponent(11) = False
                            CostKey = CostKey + 3
                        Case Else
                            SubRec.SubComponent(8) = False
                            SubRec.SubComponent(9) = False
                            SubRec.SubComponent(10) = False
                            SubRec.SubComponent(11) = False
                            SubRec2.SubComponent(8) = False
                            SubRec2.SubComponent(9) = False
                            SubRec2.SubComponent(10) = False
                            SubRec2.SubComponent(11) = False
                    End Select
                    Select Case SubKey6
                        Case "a"
                            SubRec.SubComponent(12) = False
                            SubRec.SubComponent(15) = True
                            SubRec.SubComponentNeverUpdated(15) = True
                            SubRec.SubComponent(14) = False
                            SubRec.SubComponent(13) = False
                            SubRec2.SubComponent(12) = False
                            SubRec2.SubComponent(13) = False
                            SubRec2.SubComponent(14) = False
                            SubRec2.SubComponent(15) = False
                            CostKey = CostKey + 4
                        Case "s"
                            SubRec.SubComponent(12) = False
                            SubRec.SubComponent(13) = False
                            SubRec.SubComponent(14) = False
                            SubRec.SubComponent(15) = True
                            SubRec.SubComponentNeverUpdated(15) = True
                            SubRec2.SubComponent(12) = False
                            SubRec2.SubComponent(13) = True
                            SubRec2.SubComponentNeverUpdated(13) = True
                            SubRec2.SubComponent(14) = False
                            SubRec2.SubComponent(15) = False
                            CostKey = CostKey + 8
                        Case "q"
                            SubRec.SubComponent(12) = False
                            SubRec.SubComponent(13) = False
                            SubRec.SubComponent(14) = False
                            SubRec.SubComponentNeverUpdated(15) = True
                            SubRec.SubComponent(15) = True
                            SubRec2.SubComponent(12) = True
                            SubRec2.SubComponentNeverUpdated(12) = True
                            SubRec2.SubComponent(13) = True
                            SubRec2.SubComponentNeverUpdated(13) = True
                            SubRec2.SubComponent(14) = True
                            SubRec2.SubComponentNeverUpdated(14) = True
                            SubRec2.SubComponent(15) = False
                            CostKey = CostKey + 12
                        Case Else
                            SubRec.SubComponent(12) = False
                            SubRec.SubComponent(13) = False
                            SubRec.SubComponent(14) = False
                            SubRec.SubComponent(15) = False
                            SubRec2.SubComponent(12) = False
                            SubRec2.SubComponent(13) = False
                            SubRec2.SubComponent(14) = False
                            SubRec2.SubComponent(15) = False
                    End Select
            End Select
            ' Adds 64 for each year after 2007. Start quarter 2 with s and a in 2010 gives
            ' 16+2+4+64*3 = 214; a year before 2007 makes the total negative.
            CostKey = CostKey + 64 * (SubYear - 2007)
            ' All three must hold: CostThisYr times the customer number equals the checksum key,
            ' CostKey times it equals the cost total, and it equals gblCustID. Customer 123 with
            ' CostThisYr 23 needs a checksum key of 2829.
            If (CostThisYr * CheckSum <> CheckSumKey) Or (CostKey * CheckSum <> CostTotal) Or (CheckSum <> gblCustID) Then
                MsgBox("Invalid activation code - check and correct, contact Fenmeno Development Corp if you need assistance!")
                Exit Sub
            End If

            PreviousRec = False
            ' Reinitializes with the folder and file name MnuSubscribe set, so MnuSubscribe must
            ' have run first.
            subDB.DB_SubscriptionDBInit()
            RecWritten = 0
            ' Looks for an existing next-year record, skipping indexes 0 to 2 as MnuSubscribe
            ' does; because scans start at 3, a RecWritten of 0 can only mean none was found.
            For nRec = 3 To subDB.DBInfo.DBNumRecords - 1
                subDB.DBFileGet(nRec)
                SubRecTemp = subDB.SubscriptionDBRec
                If SubRecTemp.SubThisYear = SubYear + 1 Then
                    RecWritten = nRec
                    Exit For
                End If
            Next nRec
            SubRec2.SubThisYear = SubYear + 1
            ' Stops at the first record for the activated year, leaving nRec at its index and
            ' SubRecTemp holding it; without a match nRec ends at the record count.
            For nRec = 3 To subDB.DBInfo.DBNumRecords - 1
                subDB.DBFileGet(nRec)
                SubRecTemp = subDB.SubscriptionDBRec
                If SubRecTemp.SubThisYear = SubYear Then
                    PreviousRec = True
                    Exit For
                End If
            Next nRec
            SubRec.SubThisYear = SubYear
            ' A new record for the activated year is appended only when that year has none. Its
            ' folder name uses the same digit scheme as UpdateNowProcess: 2012 gives CQY4422USAR\.
            If PreviousRec = False Then
                SubRec.SubURL = "http:\\www.fenmenodevelopment.example\ARSUB\"
                RecDate = ""
                SubYearKey = Format(SubYear, "0000")
                ' Adding 4 to the one-character string converts it to a number, so a second digit
                ' 0 gives 4, and Format turns the sum back into text.
                RecDate = Format(Val(Mid(SubYearKey, 2, 1) + 4), "0")
                RecDate = RecDate & Format(Val(Mid(SubYearKey, 3, 1) + 3), "0") & Mid(SubYearKey, 4, 1) & Mid(SubYearKey, 1, 1)
                SubRec.SubURLThisYear = "CQY" & RecDate & "USAR\"
                SubRec.SubRecActive = True
                SubRec.SubCustomerID = CheckSum
                subDB.AddRec(SubRec)
                nRec = subDB.DBInfo.DBNumRecords
            End If
            ' The next-year record is always stored, either over the one found by the first scan
            ' or appended.
            SubRec2.SubURL = "http:\\www.fenmenodevelopment.example\ARSUB\"
            RecDate = ""
            SubYearKey = Format(SubYear + 1, "0000")
            RecDate = Format(Val(Mid(SubYearKey, 2, 1) + 4), "0")
            RecDate = RecDate & Format(Val(Mid(SubYearKey, 3, 1) + 3), "0") & Mid(SubYearKey, 4, 1) & Mid(SubYearKey, 1, 1)
            SubRec2.SubURLThisYear = "CQY" & RecDate & "USAR\"
            SubRec2.SubRecActive = True
            SubRec2.SubCustomerID = CheckSum
            If RecWritten = 0 Then
                subDB.AddRec(SubRec2)
            Else
                subDB.DBFilePut(RecWritten, SubRec2)
            End If
            ' When the year already had a record, the stored flags for the quarters before the new
            ' start quarter are copied back in, so activating mid-year keeps the earlier quarters.
            ' The record is then overwritten at the index the second scan stopped on.
            If PreviousRec Then
                Select Case SubCurrentYear
                    Case 2
                        SubRec.SubComponent(8) = SubRecTemp.SubComponent(8)
                        SubRec.SubComponent(12) = SubRecTemp.SubComponent(12)
                    Case 3
                        SubRec.SubComponent(8) = SubRecTemp.SubComponent(8)
                        SubRec.SubComponent(9) = SubRecTemp.SubComponent(9)
                        SubRec.SubComponent(12) = SubRecTemp.SubComponent(12)
                        SubRec.SubComponent(13) = SubRecTemp.SubComponent(13)

                    Case 4
                        SubRec.SubComponent(8) = SubRecTemp.SubComponent(8)
                        SubRec.SubComponent(9) = SubRecTemp.SubComponent(9)
                        SubRec.SubComponent(10) = SubRecTemp.SubComponent(10)
                        SubRec.SubComponent(12) = SubRecTemp.SubComponent(12)
                        SubRec.SubComponent(13) = SubRecTemp.SubComponent(13)
                        SubRec.SubComponent(14) = SubRecTemp.SubComponent(14)
                End Select
                subDB.DBFilePut(nRec, SubRec)
            End If
            ' Reloads the records so the new flags, ticks and buttons appear.
            MnuSubscribe()
        Catch ex As Exception
            ' Any exception, such as an unreadable year digit, ends activation without a message.
            Exit Sub
        End Try

        Exit Sub
    End Sub
    ''' <summary>
    ''' Clears every tick and update button, loads the current-year record into SubRec, works out
    ''' the expiry, then ticks each covered component and shows the buttons for updates that are
    ''' due. It runs on load and after each activation.
    ''' </summary>
    Private Sub MnuSubscribe()
        Try

            'Get valid subscriptions
            'Incorporating new structure for updates whereby each quarter is updateable
            UBPurchase.Enabled = True
            UCEUSCoin.Checked = False
            UCEWorldCoin.Checked = False
            UCEUSPaper.Checked = False
            UCEWorldPaper.Checked = False
            UCECanadaValues.Checked = False
            UCECoinQ1.Checked = False
            UCECoinQ2.Checked = False
            UCECoinQ3.Checked = False
            UCECoinQ4.Checked = False
            UCEPMQ1.Checked = False
            UCEPMQ2.Checked = False
            UCEPMQ3.Checked = False
            UCEPMQ4.Checked = False
            UPNow0.Visible = False
            UBNow1.Visible = False
            UBNow2.Visible = False
            UBNow3.Visible = False
            UBNow4.Visible = False
            UBNow5.Visible = False
            UBNow6.Visible = False
            UBNow7.Visible = False
            UBNow8.Visible = False
            AnySubs = False
            ' These settings are also the ones AcceptSubscriberCode's later reinit relies on.
            subDB.MainDir = MainDir & "MyData\"
            subDB.FileName = "AutoUpdates"
            subDB.FileExt = ".ms8"
            subDB.DB_SubscriptionDBInit()
            ' The first record for the current year is used, and its index is kept in
            ' CurrentSubRecordNum for UpdateNowProcess.
            For nRec = 3 To subDB.DBInfo.DBNumRecords - 1
                subDB.DBFileGet(nRec)
                SubRec = subDB.SubscriptionDBRec
                If SubRec.SubThisYear = currentYear Then
                    CurrentSubRecordNum = nRec
                    ' When the record's end quarter has passed, the loop ends without setting
                    ' AnySubs, so nothing is ticked, though SubRec and CurrentSubRecordNum still
                    ' point at that record.
                    If SubRec.SubEndQUarter < currentQuarter Then
                        Exit For
                    Else
                        expireYear = currentYear
                        expireQuarter = SubRec.SubEndQUarter
                        ' Coverage that runs to quarter 4 continues into a next-year record if one
                        ' exists. A next-year end quarter of 1 gives March of next year; a
                        ' next-year record with end quarter 0, as written for a start quarter of
                        ' 1, falls to the January case below.
                        If expireQuarter = 4 Then
                            For nRec2 = 4 To subDB.DBInfo.DBNumRecords - 1
                                subDB.DBFileGet(nRec2)
                                SubRec2 = subDB.SubscriptionDBRec
                                If SubRec2.SubThisYear = currentYear + 1 Then
                                    expireYear = currentYear + 1
                                    expireQuarter = SubRec2.SubEndQUarter
                                    Exit For
                                End If
                            Next nRec2
                        End If
                    End If
                    AnySubs = True
                    Exit For
                End If
            Next nRec
            ' Cleared first so a stale expiry is not left when no subscription is found.
            ULRenewal.Text = ""
            If AnySubs Then
                ' Each end quarter maps to its last month, e.g. 3 gives September.
                Select Case expireQuarter
                    Case 1
                        datestr = "March " & Format(expireYear, "0000")
                    Case 2
                        datestr = "June " & Format(expireYear, "0000")
                    Case 3
                        datestr = "September " & Format(expireYear, "0000")
                    Case 4
                        datestr = "December " & Format(expireYear, "0000")
                    Case Else
                        datestr = "January " & Format(expireYear, "0000")
                End Select
                ULRenewal.Text = "Current subscription expires on " & datestr
                ' Yearly components are ticked when their flag is set. Their button shows when
                ' never updated or when the last update's month is earlier than this month; last
                ' updated in March and now May gives 3 < 5, so it shows. The flags map to UPNow0,
                ' UBNow1, UBNow2, UBNow3, UBNow4 and UBNow8 in the same code order
                ' UpdateNowProcess uses.
                If SubRec.SubComponent(0) Then
                    UCEUSCoin.Checked = True
                    If (Month(SubRec.SubComponentLastUpdate(0)) < currentMonth Or SubRec.SubComponentNeverUpdated(0)) Then
                        UPNow0.Visible = True

                    End If
                End If
                If SubRec.SubComponent(1) Then
                    UCEWorldCoin.Checked = True
                    If (Month(SubRec.SubComponentLastUpdate(1)) < currentMonth Or SubRec.SubComponentNeverUpdated(1)) Then UBNow1.Visible = True
                End If
                If SubRec.SubComponent(5) Then
                    UCEUSPaper.Checked = True
                    If (Month(SubRec.SubComponentLastUpdate(5)) < currentMonth Or SubRec.SubComponentNeverUpdated(5)) Then
                        UBNow2.Visible = True
                    End If
                End If
                If SubRec.SubComponent(6) Then
                    UCEWorldPaper.Checked = True
                    If (Month(SubRec.SubComponentLastUpdate(6)) < currentMonth Or SubRec.SubComponentNeverUpdated(6)) Then UBNow3.Visible = True
                End If
                If SubRec.SubComponent(4) Then
                    UCEAncientCoin.Checked = True
                    If Month(SubRec.SubComponentLastUpdate(4)) < currentMonth Or SubRec.SubComponentNeverUpdated(4) Then UBNow4.Visible = True
                End If
                If SubRec.SubComponent(3) Then
                    UCECanadaValues.Checked = True
                    If (Month(SubRec.SubComponentLastUpdate(3)) < currentMonth Or SubRec.SubComponentNeverUpdated(3)) Then
                        UBNow8.Visible = True
                    End If
                End If
                ' The first quarterly set shares UBNow6, shown while a subscribed quarter is still
                ' never updated and its first month has arrived (month above 0, 3, 6 or 9).
                ' UpdateNowProcess clears never-updated only for the quarter it picks, so the
                ' button can return for later quarters.
                If SubRec.SubComponent(8) Then
                    UCECoinQ1.Checked = True
                    If SubRec.SubComponentNeverUpdated(8) And currentMonth > 0 Then
                        UBNow6.Visible = True
                    End If
                End If
                If SubRec.SubComponent(9) Then
                    UCECoinQ2.Checked = True
                    If SubRec.SubComponentNeverUpdated(9) And currentMonth > 3 Then
                        UBNow6.Visible = True
                    End If
                End If
                If SubRec.SubComponent(10) Then
                    UCECoinQ3.Checked = True
                    If SubRec.SubComponentNeverUpdated(10) And currentMonth > 6 Then
                        UBNow6.Visible = True
                    End If
                End If
                If SubRec.SubComponent(11) Then
                    UCECoinQ4.Checked = True
                    If SubRec.SubComponentNeverUpdated(11) And currentMonth > 9 Then
                        UBNow6.Visible = True
                    End If
                End If
                ' The second quarterly set shares UBNow7. Quarter 1 uses the same month test as
                ' the yearly components.
                If SubRec.SubComponent(12) Then
                    UCEPMQ1.Checked = True
                    If (Month(SubRec.SubComponentLastUpdate(12)) < currentMonth Or SubRec.SubComponentNeverUpdated(12)) Then
                        UBNow7.Visible = True

                    End If
                End If
                If SubRec.SubComponent(13) Then
                    UCEPMQ2.Checked = True
                    ' And binds tighter than Or, so this reads as (within the quarter's months and
                    ' last update month earlier, or never updated) and the quarter reached. In
                    ' August with flag 13 never updated the button still shows.
                    If (currentMonth > 3 And currentMonth < 7 And Month(SubRec.SubComponentLastUpdate(13)) < currentMonth Or SubRec.SubComponentNeverUpdated(13)) And currentMonth > 3 Then
                        UBNow7.Visible = True

                    End If
                End If
                If SubRec.SubComponent(14) Then
                    UCEPMQ3.Checked = True
                    If (currentMonth > 6 And currentMonth < 10 And Month(SubRec.SubComponentLastUpdate(14)) < currentMonth Or SubRec.SubComponentNeverUpdated(14)) And currentMonth > 6 Then
                        UBNow7.Visible = True

                    End If
                End If
                If SubRec.SubComponent(15) Then
                    UCEPMQ4.Checked = True
                    If (currentMonth > 9 And currentMonth < 13 And Month(SubRec.SubComponentLastUpdate(15)) < currentMonth Or SubRec.SubComponentNeverUpdated(15)) And currentMonth > 9 Then
                        UBNow7.Visible = True
                    End If
                End If
            End If
            ' Shown both when no current-year record exists and when its coverage has already
            ' ended.
            If AnySubs = False Then
                MsgBox("You do not have any active subscriptions, you may click on Purchase Subscriptions to subscribe or exit the Update Manager by clicking on Done with Update Manager.")
            End If
        Catch ex As Exception
        End Try
        Exit Sub
    End Sub
    ''' <summary>
    ''' Clicking the browser panel hides it again; UBPurchase_Click is what shows it.
    ''' </summary>
    Private Sub UGBBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UGBBrowse.Click

        UGBBrowse.Visible = False
    End Sub

End Class
