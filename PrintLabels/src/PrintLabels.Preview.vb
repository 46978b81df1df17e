' Fills the label preview with values from one record of the collection file. CollPreviewLabels
' resets the record arrays, opens the file, reads its header and the record chosen by the mode,
' then writes a caption-plus-value string into each label control. Each caption is looked up
' through V8CollDef, whose reported field type picks the record array that supplies the value and
' how it is formatted. When pictures are enabled, DispPicture builds a path for each of the four
' picture slots from the record and passes it to SetPicture, which swaps the image into its box.
' V8CB0Record and V8CB1Record are shared state, so the file read must come before both the
' pictures and the label loop.
Partial Public Class PrintLabels
    Inherits DisplayWin.DisplayWin

    ''' <summary>
    ''' Reads one record and shows it in the preview labels; plMode goes straight to DBFileGet and
    ''' decides which record is read. Errors are shown in a message box rather than raised to the
    ''' caller.
    ''' </summary>
    Private Sub CollPreviewLabels(ByVal plMode As Long)
        Dim ReturnValue As String
        Dim lReturnValue As String

        Dim occurANum As Integer
        Dim fieldType As Integer
        Dim ExtrLength As Integer
        Dim Cnt As Integer
        Dim CalcString As String
        Dim DisplayString As String
        Dim ibcDateTest As String

        Try
            'initialize all reuseable V6 arrays  stuff
            'to avoid any chance of false value occurring.  Particcularly io flags 

            ReDim V8CollectHeader.CollectSortNames(4)    '3 Sorts available from a Collection Listing 
            ReDim V8CollectHeader.CollectSortNums(4)
            ReDim V8CollectHeader.CollectPars(15)     '16 Query Parameters available 
            ReDim V8CollectHeader.CollectParameters(31)
            ReDim V8CollectHeader.CollectTotals(31)
            ReDim V8CB0Record.DBIL(15)
            ReDim V8CB0Record.DBIC(15)
            ReDim V8CB0Record.DBICCalc(15)
            ReDim V8CB0Record.DB0Date(15)
            ReDim V8CB0Record.DB0Bool(15)
            ReDim V8CB0Record.DBIS8(11)
            ReDim V8CB0Record.DBIS12(11)
            ReDim V8CB0Record.DBIS16(19)
            ReDim V8CB0Record.DBIS32(35)
            ReDim V8CB0Record.DBIS64(11)
            ReDim V8CB0Record.DBIS128(11)
            ReDim V8CB0Record.DBIS256(7)
            ReDim V8CB0Record.DBIS512(5)
            ReDim V8CB1Record.DBIEstate32(31)
            ReDim V8CB1Record.DBIS64Pic(19)
            ReDim V8CB1Record.DBISAL(23)
            ReDim V8CB1Record.DBIS1024(2)
            ReDim V8CB1Record.ISAS(23)
            ReDim V8CB1Record.IArrowX(23)
            ReDim V8CB1Record.IArrowY(23)
            ReDim V8CB1Record.IArrowP(23)
            ReDim V8CB1Record.IArrowA(23)
            ReDim V8CB1Record.IEstateBool(31)
            ReDim V8CB1Record.IChildren(31)
            ' Get records based on mode  all, current or selected
            V8CollectDB.MainDir = GblDataDirectory
            V8CollectDB.FileName = "Label99"              'always open random sample file
            V8CollectDB.MainDir = MainDir
            V8CollectDB.FileExt = ".cl8"
            ' The buffers are initialized, then the header is read, then the record for plMode;
            ' the record count checked at the end of this method is read from V8CollectDB after
            ' these calls.
            V8CollectDB.DB_V5CB0DBInit()
            V8CollectDB.DBFileGetHdr()
            V8CollectDB.DBFileGet(plMode)
            ' The fill loop and DispPicture both read these two records, so they must be assigned
            ' before either runs.
            V8CB0Record = V8CollectDB.V5CB0DBRec
            V8CB1Record = V8CollectDB.V5CB1DBRec
            ' Mode "V" makes DispPicture load every enabled slot instead of stopping at picNum.
            If UCEPictures.Checked Then
                DispPicture("V", 0)
            End If

            DisplayString = ""
            ReturnValue = ""
            ' Calc   0      misc calc,  use the string created by collectCalc
            '*****                      and cast it to value.                     
            ' Format Cnt, add the cmbtype string to it - use generic format  
            For Cnt = 1 To V8LabelRecord.RepNumFields
                If V8LabelRecord.RepFieldIncludeLabel(Cnt) Then
                    ' An assigned field gets a colon after its caption, e.g. "Year" becomes
                    ' "Year:" and later "Year: 1921".
                    If V8LabelRecord.RepAsgField(Cnt) > 0 Then
                        ReturnValue = Trim(V8LabelRecord.RepPLCap(Cnt)) & ":"
                    Else
                        ReturnValue = Trim(V8LabelRecord.RepPLCap(Cnt))
                    End If
                Else
                    'if flagged with 'i' no data corresponds.
                    'if this a jump from some sort of drag and drop copy,
                    'need to make sure that full PLcap strings are 
                    'replaced with nulls so after pressing update button - no actual Data
                    'labels' shows up on screen.  Null fields are used by the Query update 
                    'routine to parse the query.
                    If V8LabelRecord.RepAsgField(Cnt) <= 0 Then
                        lReturnValue = Trim(V8LabelRecord.RepPLCap(Cnt))
                        ReturnValue = ""
                        If lReturnValue = "%D" Then
                        ElseIf lReturnValue = "%C" Then
                        ElseIf lReturnValue = "%P" Then
                            ReturnValue = "Page " & Format(gblLabelPageNumber, "#0")
                        End If
                    Else
                        ' An assigned field whose label is not included shows its value alone; the
                        ' leading space added below is removed by the Trim before display.
                        ReturnValue = ""
                    End If
                End If
                If V8LabelRecord.RepAsgField(Cnt) > 0 Then
                    ExtrLength = CInt(V8LabelRecord.RepFieldWidth(Cnt))
                    ' GetIndexes maps the caption to the slot number inside the record arrays and
                    ' also sets IndexFieldType and IndexFieldFormat, so both are read right after
                    ' it, before the next lookup.
                    occurANum = CInt(V8CollDef.GetIndexes(Trim(V8LabelRecord.RepPLCap(Cnt))))
                    fieldType = V8CollDef.IndexFieldType
                    Dim fieldFormat As Integer = V8CollDef.IndexFieldFormat
                    ' Codes 3 to 9 and 11 read string arrays of different widths, 12 a date, 14
                    ' and 31 booleans, 2 and 17 numbers with a selectable format, and 33 and 34
                    ' single note strings that ignore the slot number.
                    Select Case fieldType
                        Case Is = 1, 13
                            DisplayString = ReturnValue & " " & Format(V8CB0Record.DBIL(occurANum), "General Number")
                        Case Is = 2
                            If fieldFormat = 2 Then
                                ' "$#0.00" keeps two decimals: 12.5 gives "$12.50" and
                                ' 0.5 gives "$0.50".
                                CalcString = Format(V8CB0Record.DBIC(occurANum), "$#0.00")
                            ElseIf fieldFormat = 1 Then
                                ' The percent sign multiplies by 100, so 0.125 gives "12.50%".
                                CalcString = Format(V8CB0Record.DBIC(occurANum), "###.00%")
                            ElseIf fieldFormat = 3 Then
                                ' Rounds to whole units with grouping, so 1234.6 gives "1,235".
                                CalcString = Format(V8CB0Record.DBIC(occurANum), "#,##0")
                            Else
                                CalcString = Format(V8CB0Record.DBIC(occurANum), "General Number")
                            End If
                            DisplayString = (ReturnValue) & " " & (CalcString)
                        Case Is = 3
                            DisplayString = ReturnValue & " " & Trim(V8CB0Record.DBIS8(occurANum))
                        Case Is = 4
                            DisplayString = ReturnValue & " " & Trim(V8CB0Record.DBIS12(occurANum))
                        Case Is = 5
                            DisplayString = ReturnValue & " " & Trim(V8CB0Record.DBIS32(occurANum))
                        Case Is = 6
                            DisplayString = ReturnValue & " " & Trim(V8CB0Record.DBIS64(occurANum))
                        Case Is = 7
                            DisplayString = ReturnValue & " " & Trim(V8CB0Record.DBIS128(occurANum))
                        Case Is = 8
                            DisplayString = ReturnValue & " " & Trim(V8CB0Record.DBIS256(occurANum))
                        Case Is = 9
                            DisplayString = ReturnValue & " " & Trim(V8CB0Record.DBIS512(occurANum))
                        Case Is = 33
                            DisplayString = ReturnValue & " " & Trim(V8CB1Record.DBISNote)
                        Case Is = 11
                            DisplayString = ReturnValue & " " & Trim(V8CB0Record.DBIS16(occurANum))
                            ' When this slot is the inventory code and that option is active, the
                            ' number in DBIL(0) is appended after a dash, e.g. "A12" and 7 give
                            ' "A12-7".
                            If MyInventoryCode = occurANum And MyInventoryCodeActive Then
                                DisplayString = Trim(DisplayString) & "-" & Format(V8CB0Record.DBIL(0), "#0")
                                ' need to add V8CB0Record.DBIL(0) to the string.  80% of the time - this instance will not be used.
                            End If
                        Case Is = 12
                            ibcDateTest = V8CB0Record.DB0Date(occurANum).ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                            ' Only strings of 10 or more characters are checked for the empty
                            ' date, which is rendered month first here whatever the culture.
                            If Len(ibcDateTest) > 9 Then
                                If Mid$(ibcDateTest, 1, 10) = "12/30/1899" Then
                                    DisplayString = ReturnValue
                                Else
                                    ' The shown date uses ToShortDateString and so follows the
                                    ' current culture, unlike the test string above.
                                    DisplayString = ReturnValue & " " & V8CB0Record.DB0Date(occurANum).ToShortDateString
                                End If
                            Else
                                DisplayString = ReturnValue & " " & V8CB0Record.DB0Date(occurANum).ToShortDateString
                            End If
                        Case Is = 14
                            If V8CB0Record.DB0Bool(occurANum) Then
                                DisplayString = ReturnValue & " Yes"
                            Else
                                DisplayString = ReturnValue & " No"
                            End If
                        Case Is = 20
                            DisplayString = ReturnValue & " " & Trim(V8CB1Record.DBIS1024(occurANum))
                        Case Is = 30
                            DisplayString = ReturnValue & " " & Trim(V8CB1Record.DBIEstate32(occurANum))
                        Case Is = 31
                            If V8CB1Record.IEstateBool(occurANum) Then
                                DisplayString = ReturnValue & " Checked"
                            Else
                                DisplayString = ReturnValue & " Not Checked"
                            End If
                        Case Is = 32
                            DisplayString = ReturnValue & " " & Format(V8CB1Record.IChildren(occurANum), "General Number")
                        Case Is = 34
                            DisplayString = ReturnValue & " " & Trim(V8CB1Record.DBISNotePlus)
                        ' Uses the same format codes as type 2 but reads the calculated values in
                        ' DBICCalc.
                        Case Is = 17 'calc variable
                            If fieldFormat = 2 Then
                                CalcString = Format(V8CB0Record.DBICCalc(occurANum), "$#0.00")
                            ElseIf fieldFormat = 1 Then
                                CalcString = Format(V8CB0Record.DBICCalc(occurANum), "###.00%")
                            ElseIf fieldFormat = 3 Then
                                CalcString = Format(V8CB0Record.DBICCalc(occurANum), "#,##0")
                            Else
                                CalcString = Format(V8CB0Record.DBICCalc(occurANum), "General Number")
                            End If
                            DisplayString = ReturnValue & " " & CalcString
                    End Select
                    ' Any exception ends the fill and is reported, so labels after the failing field keep
                    ' their earlier text.
                    deLabels(Cnt).DataCap.Text = Trim(DisplayString)
                Else
                    ' A field with no assigned data shows only its caption or the page text.
                    deLabels(Cnt).DataCap.Text = Trim(ReturnValue)
                End If
            Next Cnt

            ' Advances by 2 while below the record count minus 3: with 10 records it goes 0, 2, 4,
            ' 6, 8 and stops, since 8 is not below 7.
            If gblLastItemPreview < (V8CollectDB.DBInfo.DBNumRecords - 3) Then
                gblLastItemPreview = gblLastItemPreview + 2
            End If
        Catch excpt As Exception
            MsgBox(excpt.Message)
        End Try
    End Sub

    ''' <summary>
    ''' For each slot 0 to 3 with LSPic(Cnt, 2) &gt; 0, turns the stored picture name into a path in
    ''' the fullPath field. Mode "V" loads it into the matching box; mode "P" ends the loop at slot
    ''' picNum, leaving fullPath holding that slot's path.
    ''' </summary>
    Private Sub DispPicture(ByVal mode As String, ByVal picNum As Integer)
        Dim Cnt As Integer
        Try
            For Cnt = 0 To 3
                If V8LabelRecord.LSPic(Cnt, 2) > 0 Then
                    fullPath = Trim(V8CB1Record.DBIS64Pic(Cnt))
                    ' A name counts as having an extension when the fourth character from the end
                    ' is a dot, as in "1921.jpg". Names starting with "StdDB" are placed under
                    ' MainDir, and paths with the 14-character drive prefix have it replaced by
                    ' MainDir, keeping up to 128 characters after it.
                    If Len(fullPath) > 4 Then
                        If Mid(fullPath, Len(fullPath) - 3, 1) = "." Then
                            If Mid(fullPath, 1, 5) = "StdDB" Then
                                fullPath = MainDir & fullPath
                            ElseIf Len(fullPath) > 14 Then
                                If Mid(fullPath, 1, 14) = "C:\CollectAsst" Then
                                    fullPath = MainDir & Mid(fullPath, 15, 128)
                                End If
                            End If
                        Else
                            'To editing of existing pictures, no need to append addditional directory info.  
                            If MyCurrentCollectible = "Coin" Then
                                fullPath = MainDir & "StdDB\United States Coin\Images\" & fullPath
                            ElseIf MyCurrentCollectible = "Currency" Or MyCurrentCollectible = "Paper Money" Then
                                fullPath = MainDir & "StdDB\United States Currency\Images\" & fullPath
                            Else
                                fullPath = MainDir & "StdDB\Casino Chip\Images\" & fullPath
                            End If

                            ' The suffix letter follows the slot, so name "X" in slot 2 ends as
                            ' "X.c01".
                            Select Case Cnt
                                Case Is = 0
                                    fullPath = fullPath & ".a01"
                                Case Is = 1
                                    fullPath = fullPath & ".b01"
                                Case Is = 2
                                    fullPath = fullPath & ".c01"
                                Case Is = 3
                                    fullPath = fullPath & ".d01"
                            End Select
                        End If
                        ' Every backslash becomes a forward slash, including those in MainDir;
                        ' Windows file calls accept either separator.
                        fullPath = fullPath.Replace("\", "/")
                        ' end Picture Stuff
                        Select Case mode
                            Case Is = "P"   ' Print All 
                                If Cnt = picNum Then
                                    Exit For
                                End If
                            Case Is = "V"  'Set View picture button to check
                                Select Case Cnt
                                    Case Is = 0
                                        ' Image.FromFile keeps the file locked until the image is
                                        ' disposed. A file that cannot be loaded is reported, and the
                                        ' later slots are still loaded.
                                        SetPicture(pbPicture0, fullPath)
                                    Case Is = 1
                                        SetPicture(pbPicture1, fullPath)
                                    Case Is = 2
                                        SetPicture(pbPicture2, fullPath)
                                    Case Is = 3
                                        SetPicture(pbPicture3, fullPath)
                                End Select
                        End Select
                    End If
                End If
            Next
        Catch excpt As Exception
            MsgBox(excpt.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the new image before touching the box, so a failed load leaves the old picture in
    ''' place and only shows a message. The old image is disposed after the swap, so the box never
    ''' holds a disposed image.
    ''' </summary>
    Private Sub SetPicture(ByVal pb As Infragistics.Win.UltraWinEditors.UltraPictureBox, ByVal picPath As String)
        Try
            Dim newImage As System.Drawing.Image = System.Drawing.Image.FromFile(picPath)
            ' TryCast gives Nothing for an empty box, so the first load disposes nothing.
            Dim oldImage As System.Drawing.Image = TryCast(pb.Image, System.Drawing.Image)
            pb.Image = newImage
            If oldImage IsNot Nothing Then oldImage.Dispose()
        Catch excpt As Exception
            MsgBox(excpt.Message)
        End Try
    End Sub

    ''' <summary>
    ''' sS is an ordinary variable-length string, while the attributes make marshalling and VB file
    ''' I/O treat sSFixed as a fixed block of 32 characters.
    ''' </summary>
    <Serializable()> _
    Public Structure TestText
        Public sS As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32), VBFixedString(32)> _
        Public sSFixed As String
    End Structure
End Class
