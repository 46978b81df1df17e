Imports VB = Microsoft.VisualBasic
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinGrid
Imports DBSupportV8.V5DB0
Imports DBSupportV8
Imports DBSupportV8.Defaults

Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin

    Private Function IncludeMe() As Boolean

        ' Default is to include. With no criteria and no FTA mode, every record matches.
        IncludeMe = True

        'convert the parameters to something we can handle (sort of CConP in DBF437V8)
        'get the par out of the db
        'convert the par out of the db to something we can handle
        'check it out
        'if it fits then set CDBInME(RowReturn) to true (or false if it doesn't work)

        Dim i As Integer
        Dim LastStart As Integer
        Dim k As Integer
        Dim DRVal As Double
        Dim DR2Val As Double
        Dim DTVal As Date
        Dim DT2Val As Date
        Dim DTDBVal As Date
        Dim DRDBVal As Double
        Dim DSDBVal As String

        Dim DSVal As String
        Dim DS2Val As String
        Dim DSDBHVal As String

        Try

            'matchcase is not checked so make everything lowercase
            If UCEMatchCase.Checked = True Then
                ' Match case only affects the FTA pass. The per-field string criteria below always
                ' compare in upper case, whatever the box says.
                DSDBHVal = Trim(MySelectedSearchPar)
            Else
                DSDBHVal = LCase(Trim(MySelectedSearchPar))
            End If


            'here is where I am creating a determination that will determine mostly everywhere in the database!!!
            'the priorities should be FTA then others - is there any way to tell this????
            'no only if the exclude standard fields is removed!

            Select Case MySearchModes
                Case "FTA"
                    ' We are doing a Search Across Everything because we are doing an FTA on everything
                    IncludeMe = False

                    'NOW LETS GO THROUGH THE DATABASE

                    For i = 0 To 35

                        'matchcase is not checked so make everything lowercase
                        If UCEMatchCase.Checked = True Then
                            DSDBVal = Trim(V8CB0Record.DBIS32(i))
                        Else
                            DSDBVal = LCase(Trim(V8CB0Record.DBIS32(i)))
                        End If

                        'Is the exclude standard fields checked and is it a standard field - skip to the next field and don't evaluate the field
                        Select Case UCEExcludeStandardFields.Checked And (i = 3 Or i = 5 Or i = 8 Or i = 14 Or i = 28 Or i = 29)
                            Case False

                                'evaluate the field by comparing the selected parameter with the database value
                                LastStart = Len(DSDBVal) - Len(DSDBHVal) + 1

                                If LastStart > 0 Then

                                    For k = 1 To LastStart
                                        If (Mid(DSDBVal, k, Len(DSDBHVal))) = DSDBHVal Then

                                            IncludeMe = True
                                            GoTo OutOfHere 'Exit when the string is found
                                        End If
                                    Next
                                Else
                                End If
                        End Select
                    Next


                    For i = 0 To 11

                        'matchcase is not checked so make everything lowercase
                        If UCEMatchCase.Checked = True Then
                            DSDBVal = Trim(V8CB0Record.DBIS64(i))
                        Else
                            DSDBVal = LCase(Trim(V8CB0Record.DBIS64(i)))
                        End If

                        'evaluate the field by comparing the selected parameter with the database value
                        LastStart = Len(DSDBVal) - Len(DSDBHVal) + 1

                        If LastStart > 0 Then

                            For k = 1 To LastStart
                                If (Mid(DSDBVal, k, Len(DSDBHVal))) = DSDBHVal Then

                                    IncludeMe = True
                                    GoTo OutOfHere 'Exit when the string is found
                                End If
                            Next
                        Else
                        End If
                    Next


                    For i = 0 To 11

                        'matchcase is not checked so make everything lowercase
                        If UCEMatchCase.Checked = True Then
                            DSDBVal = Trim(V8CB0Record.DBIS128(i))
                        Else
                            DSDBVal = LCase(Trim(V8CB0Record.DBIS128(i)))
                        End If

                        'Is the exclude standard fields checked and is it a standard field - skip to the next field and don't evaluate the field
                        Select Case UCEExcludeStandardFields.Checked And (i = 1)
                            Case False

                                'evaluate the field by comparing the selected parameter with the database value
                                LastStart = Len(DSDBVal) - Len(DSDBHVal) + 1

                                If LastStart > 0 Then

                                    For k = 1 To LastStart
                                        If (Mid(DSDBVal, k, Len(DSDBHVal))) = DSDBHVal Then

                                            IncludeMe = True
                                            GoTo OutOfHere 'Exit when the string is found
                                        End If
                                    Next
                                Else
                                End If
                        End Select
                    Next

                    For i = 0 To 7

                        'matchcase is not checked so make everything lowercase
                        If UCEMatchCase.Checked = True Then
                            DSDBVal = Trim(V8CB0Record.DBIS256(i))
                        Else
                            DSDBVal = LCase(Trim(V8CB0Record.DBIS256(i)))
                        End If

                        'evaluate the field by comparing the selected parameter with the database value
                        LastStart = Len(DSDBVal) - Len(DSDBHVal) + 1

                        If LastStart > 0 Then

                            For k = 1 To LastStart
                                If (Mid(DSDBVal, k, Len(DSDBHVal))) = DSDBHVal Then

                                    IncludeMe = True
                                    GoTo OutOfHere 'Exit when the string is found
                                End If
                            Next
                        Else
                        End If
                    Next


                    For i = 0 To 5

                        'matchcase is not checked so make everything lowercase
                        If UCEMatchCase.Checked = True Then
                            DSDBVal = Trim(V8CB0Record.DBIS512(i))
                        Else
                            DSDBVal = LCase(Trim(V8CB0Record.DBIS512(i)))
                        End If

                        'evaluate the field by comparing the selected parameter with the database value
                        LastStart = Len(DSDBVal) - Len(DSDBHVal) + 1

                        If LastStart > 0 Then

                            For k = 1 To LastStart
                                If (Mid(DSDBVal, k, Len(DSDBHVal))) = DSDBHVal Then

                                    IncludeMe = True
                                    GoTo OutOfHere 'Exit when the string is found
                                End If
                            Next
                        Else
                        End If
                    Next

                    For i = 0 To 11

                        'matchcase is not checked so make everything lowercase
                        If UCEMatchCase.Checked = True Then
                            DSDBVal = Trim(V8CB0Record.DBIS8(i))
                        Else
                            DSDBVal = LCase(Trim(V8CB0Record.DBIS8(i)))
                        End If

                        'Is the exclude standard fields checked and is it a standard field - skip to the next field and don't evaluate the field
                        Select Case UCEExcludeStandardFields.Checked And (i = 1 Or i = 5 Or i = 4)
                            Case False

                                'evaluate the field by comparing the selected parameter with the database value
                                LastStart = Len(DSDBVal) - Len(DSDBHVal) + 1

                                If LastStart > 0 Then

                                    For k = 1 To LastStart
                                        If (Mid(DSDBVal, k, Len(DSDBHVal))) = DSDBHVal Then

                                            IncludeMe = True
                                            GoTo OutOfHere 'Exit when the string is found
                                        End If
                                    Next
                                Else
                                End If
                        End Select
                    Next

                    For i = 0 To 11

                        'matchcase is not checked so make everything lowercase
                        If UCEMatchCase.Checked = True Then
                            DSDBVal = Trim(V8CB0Record.DBIS12(i))
                        Else
                            DSDBVal = LCase(Trim(V8CB0Record.DBIS12(i)))
                        End If

                        'evaluate the field by comparing the selected parameter with the database value
                        LastStart = Len(DSDBVal) - Len(DSDBHVal) + 1

                        If LastStart > 0 Then

                            For k = 1 To LastStart
                                If (Mid(DSDBVal, k, Len(DSDBHVal))) = DSDBHVal Then

                                    IncludeMe = True
                                    GoTo OutOfHere 'Exit when the string is found
                                End If
                            Next
                        Else
                        End If
                    Next

                    For i = 0 To 19

                        'matchcase is not checked so make everything lowercase
                        If UCEMatchCase.Checked = True Then
                            DSDBVal = Trim(V8CB0Record.DBIS16(i))
                        Else
                            DSDBVal = LCase(Trim(V8CB0Record.DBIS16(i)))
                        End If

                        'Is the exclude standard fields checked and is it a standard field - skip to the next field and don't evaluate the field
                        Select Case UCEExcludeStandardFields.Checked And (i = 3 Or i = 5 Or i = 4)
                            Case False

                                'evaluate the field by comparing the selected parameter with the database value
                                LastStart = Len(DSDBVal) - Len(DSDBHVal) + 1

                                If LastStart > 0 Then

                                    For k = 1 To LastStart
                                        If (Mid(DSDBVal, k, Len(DSDBHVal))) = DSDBHVal Then

                                            IncludeMe = True
                                            GoTo OutOfHere 'Exit when the string is found
                                        End If
                                    Next
                                Else
                                End If
                        End Select
                    Next

                    'matchcase is not checked so make everything lowercase
                    If UCEMatchCase.Checked = True Then
                        DSDBVal = Trim(V8CB1Record.DBISNote)
                    Else
                        DSDBVal = LCase(Trim(V8CB1Record.DBISNote))
                    End If

                    'evaluate the field by comparing the selected parameter with the database value
                    LastStart = Len(DSDBVal) - Len(DSDBHVal) + 1

                    If LastStart > 0 Then

                        For k = 1 To LastStart
                            If (Mid(DSDBVal, k, Len(DSDBHVal))) = DSDBHVal Then

                                IncludeMe = True
                                GoTo OutOfHere 'Exit when the string is found
                            End If
                        Next
                    Else
                    End If

                    'Exclude Paths
                    Select Case UCEExcludePaths.Checked
                        ' With Exclude Paths unchecked, the 20 picture path fields are searched as
                        ' well.
                        Case False
                            For i = 0 To 19

                                'matchcase is not checked so make everything lowercase
                                If UCEMatchCase.Checked = True Then
                                    DSDBVal = Trim(V8CB1Record.DBIS64Pic(i))
                                Else
                                    DSDBVal = LCase(Trim(V8CB1Record.DBIS64Pic(i)))
                                End If

                                'evaluate the field by comparing the selected parameter with the database value
                                LastStart = Len(DSDBVal) - Len(DSDBHVal) + 1

                                If LastStart > 0 Then

                                    For k = 1 To LastStart
                                        If (Mid(DSDBVal, k, Len(DSDBHVal))) = DSDBHVal Then

                                            IncludeMe = True
                                            GoTo OutOfHere 'Exit when the string is found
                                        End If
                                    Next
                                Else
                                End If
                            Next

                    End Select

                    ' An FTA search ends here, so the per-field criteria in nPars are never
                    ' applied in that mode. The record is kept only if some searched field
                    ' contained the text.
                    GoTo OutOfHere

                Case Else


            End Select

            '***************** Searching Algorithms *************************
            For i = 1 To nPars(0, 0)

                ' Criteria are combined with AND. The first criterion that clears IncludeMe stops
                ' the loop, so later criteria are not read.
                If Not IncludeMe Then Exit For

                DSDBVal = GetFieldValue(0, CLng(nPars(5, i)), CLng(nPars(6, i)), 0)
                Select Case nPars(5, i)

                    Case 1, 2, 13, 17 '1 = int 2=long 13=double 17=currency

                        ' Val stops at the first character it cannot read and returns 0 for text
                        ' with no leading number, so blank fields compare as 0.
                        DRDBVal = Val(Format(DSDBVal, "General Number"))
                        DRVal = Val(Format(nPars(2, i), "General Number"))
                        DR2Val = Val(Format(nPars(3, i), "General Number"))


                        Select Case nPars(4, i)
                            'short int , long integer double currency

                            Case "Between"
                                ' Between keeps values from the low bound up to the high
                                ' bound. With 10 and 20, both 10 and 20 are kept.
                                If DRDBVal < DRVal Or DRDBVal > DR2Val Then IncludeMe = False
                            Case ">"
                                If DRDBVal <= DRVal Then IncludeMe = False
                            Case "="
                                If DRDBVal <> DRVal Then IncludeMe = False
                            Case ">="
                                If DRDBVal < DRVal Then IncludeMe = False
                            Case "<="
                                If DRDBVal > DRVal Then IncludeMe = False
                            Case "<"
                                If DRDBVal >= DRVal Then IncludeMe = False
                        End Select
                    Case 12 'date
                        DTDBVal = CDate(Format(DSDBVal, "General Date"))
                        DTVal = CDate(Format(nPars(2, i), "General Date"))
                        If nPars(4, i) = "Between" Then DT2Val = CDate(Format(nPars(3, i), "General Date"))

                        Select Case nPars(4, i)

                            Case "Between"
                                ' Same bounds as the numeric Between: both the low and the high
                                ' date are included.
                                If DTDBVal < DTVal Or DTDBVal > DT2Val Then IncludeMe = False
                            Case ">"
                                If DTDBVal <= DTVal Then IncludeMe = False
                            Case "="
                                If DTDBVal <> DTVal Then IncludeMe = False
                            Case ">="
                                If DTDBVal < DTVal Then IncludeMe = False
                            Case "<="
                                If DTDBVal > DTVal Then IncludeMe = False
                            Case "<"
                                If DTDBVal >= DTVal Then IncludeMe = False
                        End Select
                    Case 14 'Boolean
                        DSVal = UCase(Trim(nPars(2, i)))
                        DSDBVal = UCase(DSDBVal)
                        Select Case nPars(4, i)
                            Case "="
                                ' Only "=" is handled. A field that is neither "CHECKED" nor "NOT
                                ' CHECKED" never excludes the record. A search value other than
                                ' YES or NO excludes both checked and unchecked records.
                                If DSDBVal = "CHECKED" And DSVal <> "YES" Then IncludeMe = False
                                If DSDBVal = "NOT CHECKED" And DSVal <> "NO" Then IncludeMe = False
                        End Select
                    Case Else
                        'string
                        DSVal = UCase(Trim(nPars(2, i)))
                        DS2Val = UCase(Trim(nPars(3, i)))
                        DSDBVal = UCase(DSDBVal)
                        Select Case nPars(7, i)
                            'grade
                            Case "6"
                                ' Grades become six-digit numbers so the plain string comparisons
                                ' below order them by value: "VF" gives "000020" and "EF" gives
                                ' "000040", so "EF" > "VF".
                                DSVal = ConvertSearchVal(DSVal, 6)
                                DS2Val = ConvertSearchVal(DS2Val, 6)
                                DSDBVal = ConvertSearchVal(DSDBVal, 6)
                            Case "2", "5" 'short,long,money,single,double
                                DSVal = ConvertSearchVal(DSVal, 2)
                                DS2Val = ConvertSearchVal(DS2Val, 2)
                                DSDBVal = ConvertSearchVal(DSDBVal, 2)

                        End Select
                        Select Case nPars(4, i)

                            Case "Contains"

                                ' Reset to False only here. Earlier criteria have already passed,
                                ' or the loop would have exited.
                                IncludeMe = False



                                LastStart = Len(DSDBVal) - Len(DSVal) + 1

                                If LastStart > 0 Then

                                    For k = 1 To LastStart

                                        If (Mid(DSDBVal, k, Len(DSVal))) = DSVal Then

                                            IncludeMe = True
                                            Exit For
                                        End If
                                    Next

                                Else
                                End If

                            Case "Between"
                                ' String Between excludes both bounds, unlike the numeric and date
                                ' forms.
                                If DSDBVal <= DSVal Or DSDBVal >= DS2Val Then IncludeMe = False
                            Case ">"
                                If DSDBVal <= DSVal Then IncludeMe = False
                            Case "="
                                If DSDBVal <> DSVal Then IncludeMe = False
                            Case ">="
                                If DSDBVal < DSVal Then IncludeMe = False
                            Case "<="
                                If DSDBVal > DSVal Then IncludeMe = False
                            Case "<"
                                If DSDBVal >= DSVal Then IncludeMe = False
                        End Select
                End Select

            Next

' Every exception is swallowed, and the function returns False, so a criterion that throws
' (for example CDate on text that is not a date) excludes the record.
OutOfHere:

        Catch ex As Exception
            IncludeMe = False
        End Try

    End Function


    Private Function ConvertSearchVal(ByRef InS As String, ByRef Mode As Integer) As String
        Dim TCount As Integer
        Dim S As String
        Dim L As Long

        Try
            ConvertSearchVal = ""
            S = ""

            ' Only digits are kept, and they override any grade name. "MS-65" gives "000065", and
            ' "VF-20" gives "000020", not the VF code.
            For TCount = 1 To Len(InS)
                'Only allow 0-9 to remain in the search sring
                Select Case Mid(InS, TCount, 1)

                    Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                        S = S & Mid(InS, TCount, 1)
                    Case Else
                End Select

            Next TCount

            ' Grade names are tried only when the text holds no digits. Mode 2 with no digits, or
            ' an unlisted name, yields "000000".
            If S = "" Then
                L = 0
                Select Case Mode
                    Case 6
                        Select Case UCase(InS)
                            Case "P", "POOR"
                                L = 1
                            Case "FAIR"
                                L = 2
                            Case "G", "GD", "GOOD"
                                L = 4
                            Case "AG", "ALMOST GOOD"
                                ' AG sits between Poor (1) and Good (4), so it takes 3 even though
                                ' it is listed after Good.
                                L = 3
                            Case "VG", "VERY GD", "VERY GOOD"
                                L = 8
                            Case "F", "FINE", "FN"
                                L = 12
                            Case "VF", "VERY FINE"
                                L = 20
                            Case "EF", "XF", "EXTRA FINE"
                                L = 40
                            Case "AU", "ALMOST UNCIRCULATED"
                                L = 50
                            Case "UNC", "BU", "NEW", "MINT"
                                L = 60
                            Case "CHOICE BU", "CH BU"
                                L = 63
                            Case "GEM", "GEM BU"
                                L = 65
                            Case Else
                                L = 0
                        End Select

                End Select
                ' Six-digit zero padding keeps string order equal to numeric order only up to
                ' 999999. A seven-digit result is not truncated and would sort by its first digit.
                ConvertSearchVal = Format(L, "000000")
            Else
                ' A digit string too large for a Long overflows here. The Catch then returns the
                ' input text unchanged.
                L = Val(S)
                ConvertSearchVal = Format(L, "000000")
            End If

        Catch ex As Exception
            ConvertSearchVal = InS
        End Try

    End Function


    Private Sub UBSaveSearches_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBSaveSearches.Click
        Dim i As Integer

        Try


            ' The arrays get 17 entries (0 to 16) and QLSPic gets 8 by 4. When an existing search
            ' is found, reading it replaces QRSRecord0 and these arrays with it.
            ReDim QRSRecord0.QSSelValue(16)
            ReDim QRSRecord0.QSSelValueB(16)
            ReDim QRSRecord0.QSFieldName(16)
            ReDim QRSRecord0.QSOperName(16)

            ReDim QRSRecord0.QLSPic(7, 3)
            ReDim QRSRecord0.QLSPSel(7)

            ' The diagnostic trace is written only when the diagnostic mode is above 1.
            If DBPrefRec.DefDiagMode > 1 Then
                ErrorMessage.ErrorCaller = "Diagnostic-Save Searches"
                ErrorMessage.DisplaySilentMsg(1, 0)
            End If
            QRSDB.MainDir = GblMainDirectory & "Video\"
            QRSDB.FileExt = ".qs8"
            QRSDB.FileName = "AllCollectibles"
            QRSDB.DB_QuickSearchDBInit()
            ' The file has already been initialised before this check. An empty name saves
            ' nothing.
            If Trim(UCSearchSelect.Text) = "" Then
                MsgBox("Please enter a name for the search!")
                Exit Sub
            Else

                ' Only odd record numbers from 3 are read as search headers, stopping 2 short of
                ' the record count. With 9 records, numbers 3, 5 and 7 are read.
                For i = 3 To QRSDB.DBInfo.DBNumRecords - 2 Step 2

                    QRSDB.DBFileGet(i)
                    QRSRecord0 = QRSDB.QuickRSRec0

                    ' The names are trimmed and compared with case sensitivity, so "Coins" and
                    ' "coins" are saved as two searches.
                    If Trim(QRSRecord0.QRName) = Trim(UCSearchSelect.Text) Then
                        'savesearchrec
                        LoadSearchRec()
                        'saverec

                        QRSDB.DBFilePut(i, QRSRecord0, QRSRecord1)
                        Exit Sub

                    End If
                Next
                LoadSearchRec()
                ' A new name is appended to the file and the grid, and then listeners are told
                ' through UpdateQuickSearches.
                QRSDB.AddRec(QRSRecord0, QRSRecord1)
                UDSQuickSearches.Rows.Add()
                UDSQuickSearches.Rows(UDSQuickSearches.Rows.Count - 1).SetCellValue(0, UCSearchSelect.Text)


                'call for an after the fact update for the quicksearch
                RaiseEvent UpdateQuickSearches(Me)

            End If
            Exit Sub

        Catch ex As Exception
            ' The failure is reported silently with the exception text, and the save is abandoned
            ' at whatever step it reached.
            ErrorMessage.ErrorCaller = "DisplayCollect:Save Searches " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try

    End Sub

End Class
