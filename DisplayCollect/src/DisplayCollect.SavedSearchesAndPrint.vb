' Manages saved quick searches and printing for the collection display. Saved searches are read
' from the AllCollectibles.qs8 file in the Video folder under the main directory, scanning record
' numbers 3, 5, 7 and so on. Choosing a name copies its field names, operators and values into the
' indexed search controls. Deleting a name removes its record and rebuilds the name list from the
' file. Printing builds a header with $D and $C tokens, applies the preference margins and
' orientation, prints the grid document and then shows hidden rows again, while the footer handler
' adds page numbers.
#Region "Imports"
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinGrid.UltraWinGridDocument
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.Printing
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ApplicationServices
Imports DBSupportV8.CollectDB
Imports DBSupportV8.QuickSearchDB
Imports DBSupportV8.ListFormatDB
Imports DBSupportV8.Defaults
Imports DBSupportV8.DeclarationsCL
Imports DBSupportV8.DeclarationsPL
Imports VideoClass2.Search
Imports ErrorMsg.ErrorMsg
#End Region

Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin

#Region "Global Variables"

#End Region

#Region "Controls"

#End Region

#Region "Quick Searches"

    ''' <summary>
    ''' Runs when a saved search is chosen in the combo. The fresh arrays are given to QRSRecord0
    ''' before the file is opened, and each fetched record then replaces QRSRecord0 as a whole. The
    ''' controls use indices 1 to deSearchLabels.Count, so index 0 is never used and more than 16
    ''' controls would run past these arrays.
    ''' </summary>
    Private Sub UCSearchSelect_RowSelected(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowSelectedEventArgs) Handles UCSearchSelect.RowSelected

        Dim i, RecNum As Integer
        Dim DataLabel As DataLabel
        Dim DataEnter As DataEnter
        Dim DataCombo As DataCombo
        Dim DataEnterB As DataEnter

        Try

            'Display selected quick search
            Dim QSSelValue(16) As String
            Dim QSSelValueB(16) As String
            Dim QSFieldName(16) As String
            Dim QSOperName(16) As String
            Dim QLSPic(7, 3) As Double
            Dim QLSPSel(7) As Integer
            QRSRecord0.QSSelValue = QSSelValue
            QRSRecord0.QSSelValueB = QSSelValueB
            QRSRecord0.QSFieldName = QSFieldName
            QRSRecord0.QSOperName = QSOperName
            QRSRecord0.QLSPic = QLSPic
            QRSRecord0.QLSPSel = QLSPSel

            QRSDB.MainDir = (GblMainDirectory & "Video\")
            QRSDB.FileExt = ".qs8"
            QRSDB.FileName = "AllCollectibles"
            QRSDB.DB_QuickSearchDBInit()

            ' Only odd records from 3 up to DBNumRecords - 2 are read. With 9 records the loop
            ' reads 3, 5 and 7, and with fewer than 5 it reads nothing.
            For RecNum = 3 To QRSDB.DBInfo.DBNumRecords - 2 Step 2

                QRSDB.DBFileGet(RecNum)

                QRSRecord0 = QRSDB.QuickRSRec0

                ' Names are compared after trimming, so padding stored in the file does not stop a
                ' match. The first matching record wins.
                If Trim(QRSRecord0.QRName) = Trim(UCSearchSelect.Text) Then

                    DataLabel = New DataLabel
                    DataEnter = New DataEnter
                    DataEnterB = New DataEnter
                    DataCombo = New DataCombo

                    For i = 1 To deSearchLabels.Count

                        DataLabel = deSearchLabels.Item(i)

                        DataLabel.DataCap.Text = Trim(QRSRecord0.QSFieldName(i))

                        DataEnter = deSearchFields.Item(i)

                        DataEnter.DataEntry.Text = Trim(QRSRecord0.QSSelValue(i))

                        DataEnterB = deSearchFieldsB.Item(i)

                        DataEnterB.DataEntry.Text = Trim(QRSRecord0.QSSelValueB(i))

                        DataCombo = deSearchCombos.Item(i)

                        DataCombo.DataEntry.Text = Trim(QRSRecord0.QSOperName(i))

                        ' In StandardMenu mode, every row that has an operator gets
                        ' MySelectedSearchPar as its first value, which replaces the saved value.
                        ' Rows with a blank operator keep what was saved.
                        If MySelectedSearchMode = "StandardMenu" And Trim(DataCombo.DataEntry.Text) <> "" Then

                            DataEnter.DataEntry.Text = MySelectedSearchPar

                        End If

                    Next i

                    ' A match stops the scan here; the find below runs and the mode is cleared
                    ' whether or not a saved name matches the combo text.
                    Exit For

                End If

            Next RecNum

            ' The find runs only when the selection came through StandardMenu mode. Clearing the
            ' mode afterwards means a later manual pick only loads the fields.
            If MySelectedSearchMode = "StandardMenu" Then

                UBFindCollect_Click(Me, e)

            End If

            MySelectedSearchMode = ""

        Catch ex As Exception

            ' Errors go to the silent message path tagged with the operation, so a bad file does
            ' not interrupt the user.
            ErrorMessage.ErrorCaller = "DisplayCollect:Select Search " + ex.Message
            ErrorMessage.DisplaySilentMsg(ErrorMsg.ErrorMsg.MsgType.RegularMsg, 0)

        End Try

    End Sub

    ''' <summary>
    ''' Does the reverse of the selection handler: it copies the label, value, second value and
    ''' operator controls into QRSRecord0 under the combo's name with type "Search". It writes into
    ''' whatever arrays QRSRecord0 holds at that moment, and nothing is written to the file here.
    ''' </summary>
    Private Sub LoadSearchRec()

        Dim i As Integer

        Dim DataLabel As DataLabel
        Dim DataEnter As DataEnter
        Dim DataCombo As DataCombo
        Dim DataEnterB As DataEnter


        Try

            DataLabel = New DataLabel
            DataEnter = New DataEnter
            DataEnterB = New DataEnter
            DataCombo = New DataCombo

            QRSRecord0.QRName = UCSearchSelect.Text
            QRSRecord0.QType = "Search"

            For i = 1 To deSearchLabels.Count

                DataLabel = deSearchLabels.Item(i)
                QRSRecord0.QSFieldName(i) = Trim(DataLabel.DataCap.Text)

                DataEnter = deSearchFields.Item(i)
                QRSRecord0.QSSelValue(i) = Trim(DataEnter.DataEntry.Text)

                DataEnterB = deSearchFieldsB.Item(i)
                QRSRecord0.QSSelValueB(i) = Trim(DataEnterB.DataEntry.Text)

                DataCombo = deSearchCombos.Item(i)
                QRSRecord0.QSOperName(i) = Trim(DataCombo.DataEntry.Text)

            Next i

            QRSRecord0.QRCollections = "Current Window"

        Catch ex As Exception

            ErrorMessage.ErrorCaller = "DisplayCollect:Load Search " + ex.Message
            ErrorMessage.DisplaySilentMsg(ErrorMsg.ErrorMsg.MsgType.RegularMsg, 0)

        End Try


    End Sub

    ''' <summary>
    ''' Deletes the first record whose trimmed name matches the combo text, then rebuilds the name
    ''' list from the file as it is after the delete.
    ''' </summary>
    Private Sub UBDeleteSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBDeleteSearch.Click

        Dim RecNum As Integer

        Try


            Dim QSSelValue(16) As String
            Dim QSSelValueB(16) As String
            Dim QSFieldName(16) As String
            Dim QSOperName(16) As String
            Dim QLSPic(7, 3) As Double
            Dim QLSPSel(7) As Integer
            QRSRecord0.QSSelValue = QSSelValue
            QRSRecord0.QSSelValueB = QSSelValueB
            QRSRecord0.QSFieldName = QSFieldName
            QRSRecord0.QSOperName = QSOperName
            QRSRecord0.QLSPic = QLSPic
            QRSRecord0.QLSPSel = QLSPSel

            QRSDB.MainDir = (GblMainDirectory & "Video\")
            QRSDB.FileExt = ".qs8"
            QRSDB.FileName = "AllCollectibles"
            QRSDB.DB_QuickSearchDBInit()

            For RecNum = 3 To QRSDB.DBInfo.DBNumRecords - 2 Step 2

                QRSDB.DBFileGet(RecNum)

                QRSRecord0 = QRSDB.QuickRSRec0

                If Trim(QRSRecord0.QRName) = Trim(UCSearchSelect.Text) Then

                    ' The loop stops after the first delete, so a second record with the same name
                    ' stays in the file.
                    QRSDB.DeleteRec(RecNum)

                    Exit For

                End If

            Next RecNum

            UCSearchSelect.Text = "" 'UltraCombo's 'Clear' method does not work.
            UDSQuickSearches.Rows.Clear()

            ' This second scan reads DBNumRecords again when the loop starts, so it sees the
            ' record count after the delete. Only records of type "Search" with a non-blank name
            ' become rows.
            For RecNum = 3 To QRSDB.DBInfo.DBNumRecords - 2 Step 2

                QRSDB.DBFileGet(RecNum)

                QRSRecord0 = QRSDB.QuickRSRec0

                If Trim(QRSRecord0.QType) = "Search" And Trim(QRSRecord0.QRName) <> "" Then

                    UDSQuickSearches.Rows.Add()
                    ' Each name goes into cell 0 of the row that was just added, which is the last
                    ' row.
                    UDSQuickSearches.Rows(UDSQuickSearches.Rows.Count - 1).SetCellValue(0, Trim(QRSRecord0.QRName))

                End If

            Next RecNum

            ' Lets other listeners refresh their own quick-search lists after the file changes.
            RaiseEvent UpdateQuickSearches(Me)

        Catch ex As Exception

            ErrorMessage.ErrorCaller = "DisplayCollect:Delete Search " + ex.Message
            ErrorMessage.DisplaySilentMsg(ErrorMsg.ErrorMsg.MsgType.RegularMsg, 0)

        End Try

    End Sub

    ''' <summary>
    ''' Toggles the extra search panel. "More ..." stores the current height and grows the panel to
    ''' 1.45 times UGBSearch, so 200 becomes 290. Any other label text restores the stored height.
    ''' Errors are ignored.
    ''' </summary>
    Private Sub UltraLabel12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraLabel12.Click

        Try

            Select Case UltraLabel12.Text

                Case "More ..."

                    SearchWindowHeight = UGBSearchC.Height
                    UGBSearchC.Height = CInt(1.45 * UGBSearch.Height)

                    UltraLabel12.Text = "Hide ..."

                Case Else

                    UGBSearchC.Height = CInt(SearchWindowHeight)

                    UltraLabel12.Text = "More ..."

            End Select

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Printing and Preview"

    ''' <summary>
    ''' Both menu items share this handler, and the clicked item's text becomes the print mode.
    ''' </summary>
    Private Sub CurrentCollectionMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrentCollectionMenuItem.Click, CurrentSelectionMenuItem.Click

        PrintCurrentCollection(sender.Text)

    End Sub

    ''' <summary>
    ''' Prints UltraGrid1 through UGPrintDoc with a header built from UTEHeaderText, margins from
    ''' DBPrefRec and orientation from V8ListingRecord.
    ''' </summary>
    Public Sub PrintCurrentCollection(ByVal eMode As String)

        Dim MyString As String
        Dim MyBool As Boolean
        Dim NameChar As Integer
        Dim i As Integer

        Try

            ' Only this exact trimmed text limits printing to the selected rows, by hiding every
            ' unselected row. The Finally block shows those rows again even if printing fails.
            If Trim(eMode) = "Current Collection - Selected Items" Then

                ' Cycle thru the rows and hide the ones that are not selected
                For i = 0 To (UltraGrid1.Rows.Count - 1)

                    If Not UltraGrid1.Rows(i).Selected = True Then

                        UltraGrid1.Rows(i).Hidden = True

                    End If

                Next

            End If

            ' With an empty header box, the header becomes "Collection: " plus the collection
            ' name.
            If Trim(UTEHeaderText.Text) = "" Then

                UGPrintDoc.Header.TextCenter = "Collection: " & RealCollectionName

            Else

                MyString = ""
                MyBool = False

                ' A "$" sets MyBool and jumps to the next character without adding anything. That
                ' next character is then read as a token: D adds today's short date, C adds the
                ' collection name, and any other character is kept as "$" plus that character. For
                ' example, "Stock $C" becomes "Stock  Collection: name ". A trailing "$" is
                ' dropped.
                For NameChar = 1 To Len(Trim(UTEHeaderText.Text))

                    If Mid$(Trim(UTEHeaderText.Text), NameChar, 1) <> "$" And Not MyBool Then

                        MyString = MyString & Mid$(Trim(UTEHeaderText.Text), NameChar, 1)

                    Else

                        If Not MyBool Then

                            MyBool = True

                            GoTo AddDateNo

                        End If

                        If Mid$(Trim(UTEHeaderText.Text), NameChar, 1) = "D" Then

                            MyString = MyString & " " & Date.Today.ToShortDateString & " "

                        ElseIf Mid$(Trim(UTEHeaderText.Text), NameChar, 1) = "C" Then

                            MyString = MyString & " Collection: " & RealCollectionName & " "

                        Else

                            ' Add whatever it is to the header string
                            MyString = MyString & "$" & Mid$(Trim(UTEHeaderText.Text), NameChar, 1)

                        End If

                        MyBool = False

                    End If

' The jump target is the loop's Next, so the "$" itself is never added to the header.
AddDateNo:

                Next

                UGPrintDoc.Header.TextCenter = MyString

            End If

            ' The footer starts empty on each print and is filled only by the footer printing
            ' handler.
            UGPrintDoc.Footer.TextCenter = ""

            ' Page margins are in hundredths of an inch, so a preference of 0.5 gives 50.
            UGPrintDoc.DefaultPageSettings.Margins.Left = CInt(DBPrefRec.DefFontMarginX * 100)
            UGPrintDoc.DefaultPageSettings.Margins.Right = CInt(DBPrefRec.DefFontMarginX * 100)
            UGPrintDoc.DefaultPageSettings.Margins.Top = CInt(DBPrefRec.DefFontMarginY * 100)
            UGPrintDoc.DefaultPageSettings.Margins.Bottom = CInt(DBPrefRec.DefFontMarginY * 100)

            'Set default orientation..
            If V8ListingRecord.RepOrientation = 1 Then
                MyPrintOrientation = True
            Else
                MyPrintOrientation = False
            End If

            ' A RepOrientation of 1 gives landscape, and any other value gives portrait.
            UGPrintDoc.DefaultPageSettings.Landscape = MyPrintOrientation

            ' A blank printer name leaves the document's default printer in place.
            If MyPrinterName <> "" Then
                UGPrintDoc.PrinterSettings.PrinterName = MyPrinterName
            End If

            UGPrintDoc.Print()

            ' After printing, the parent form is moved so its left edge is at least 50 pixels from
            ' the left.
            If Me.ParentForm.Left < 50 Then Me.ParentForm.Left = 50

        Catch ex As Exception

            ErrorMessage.ErrorCaller = "DisplayCollect:Print " + ex.Message
            ErrorMessage.DisplaySilentMsg(ErrorMsg.ErrorMsg.MsgType.RegularMsg, 0)

        Finally

            If Trim(eMode) = "Current Collection - Selected Items" Then

                ' Cycle thru the rows and show the hidden ones again
                For i = 0 To (UltraGrid1.Rows.Count - 1)

                    ' Uses the same test as the hiding loop, so rows that were selected keep their
                    ' current state.
                    If Not UltraGrid1.Rows(i).Selected = True Then

                        UltraGrid1.Rows(i).Hidden = False

                    End If

                Next

            End If

        End Try

    End Sub

    ''' <summary>
    ''' The preview uses the same margins and orientation as printing, but with an empty header and
    ''' footer and all rows shown. The dialog opens without blocking.
    ''' </summary>
    Private Sub Preview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Preview.Click

        Dim PrintPreviewDialog As New UltraPrintPreviewDialog

        Try

            UGPrintDoc.Header.TextCenter = ""
            UGPrintDoc.Footer.TextCenter = ""

            UGPrintDoc.DefaultPageSettings.Margins.Left = CInt(DBPrefRec.DefFontMarginX * 100)
            UGPrintDoc.DefaultPageSettings.Margins.Right = CInt(DBPrefRec.DefFontMarginX * 100)
            UGPrintDoc.DefaultPageSettings.Margins.Top = CInt(DBPrefRec.DefFontMarginY * 100)
            UGPrintDoc.DefaultPageSettings.Margins.Bottom = CInt(DBPrefRec.DefFontMarginY * 100)

            'Set default orientation..
            If V8ListingRecord.RepOrientation = 1 Then
                MyPrintOrientation = True
            Else
                MyPrintOrientation = False
            End If

            UGPrintDoc.DefaultPageSettings.Landscape = MyPrintOrientation

            PrintPreviewDialog.Document = UGPrintDoc

            PrintPreviewDialog.Show()

            PrintPreviewDialog.Refresh()

        Catch ex As Exception
            ErrorMessage.ErrorCaller = "DisplayCollect:Preview " + ex.Message
            ErrorMessage.DisplaySilentMsg(ErrorMsg.ErrorMsg.MsgType.RegularMsg, 0)
        End Try

    End Sub

    ''' <summary>
    ''' After any print job ends, column 1 of UGCollections' first band is made visible again.
    ''' </summary>
    Private Sub UGPrintDoc_EndPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles UGPrintDoc.EndPrint

        Dim Row As Integer

        Try

            For Row = 0 To UGCollections.Rows.Count - 1

            Next Row
            UGCollections.DisplayLayout.Bands(0).Columns(1).Hidden = False
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' When page numbering is checked or the collection is virtual, each page footer becomes
    ''' FooterText plus, for example, "Page 3". The "#0" format always shows at least one digit.
    ''' Errors are ignored.
    ''' </summary>
    Private Sub UGPrintDoc_PageFooterPrinting(ByVal sender As Object, ByVal e As Infragistics.Win.Printing.HeaderFooterPrintingEventArgs) Handles UGPrintDoc.PageFooterPrinting

        Try

            If UCEPageNumber.Checked Or VirtualCollection Then

                UGPrintDoc.Footer.TextCenter = FooterText & "Page " & Format(UGPrintDoc.PageNumber, "#0")

            End If


        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Events"

#End Region

End Class
