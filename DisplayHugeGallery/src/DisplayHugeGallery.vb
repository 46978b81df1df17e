Option Strict Off
Option Explicit On

Imports DisplayWin
Imports ErrorMsg
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinDataSource
Imports Microsoft.VisualBasic.FileIO

''' <summary>
''' The gallery is built only from image file names in MainDir and from caption rows loaded out of
''' CDCapsTI.txt.
''' </summary>
Public Class DisplayHugeGallery
    Inherits DisplayWin.DisplayWin
    'this is the display only class, it displays a list of pictures using the 
    'extended gallery properties

    Dim MyImageIndex As Integer
    Dim MyImageMax As Integer
    Dim MyNumBigPics As Integer
    Dim MyStartType As String
    Dim MyCaptions As Short 'used to defined whether or not the captionfle was loaded
    Dim MyCurrentRec As Short
    Dim MyPicColumn As Short
    Dim MyPicRow As Short
    Dim errSM As New ErrorMsg.ErrorMsg
    Dim MyDenomination As String
    Dim MyCoinType As String
    Dim MyStartPic As Short
    Dim MyMode As Short
    Dim MyLastDisplay As Short
    Dim thisCountry As String
    Dim currentCountry As String
    Dim currentAbbr As String
    Dim tmpFileName As String
    Dim MyFontSize As Short
    Dim MyFontColor As Color

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Property Denomination() As String
        Get
            Denomination = MyDenomination
        End Get
        Set(ByVal Value As String)
            MyDenomination = Value
        End Set
    End Property

    Property CoinType() As String
        Get
            CoinType = MyCoinType
        End Get
        Set(ByVal Value As String)
            MyCoinType = Value
        End Set
    End Property
    Property ImageMax() As Integer
        Get
            ImageMax = MyImageMax
        End Get
        Set(ByVal Value As Integer)
            MyImageMax = Value
        End Set
    End Property

    Property ImageIndex() As Integer
        Get
            ImageIndex = MyImageIndex
        End Get
        Set(ByVal Value As Integer)
            MyImageIndex = Value
        End Set
    End Property

    Property StartType() As String
        Get
            StartType = MyStartType
        End Get
        Set(ByVal Value As String)
            MyStartType = Value
        End Set
    End Property

    Property CurrentRec() As Short
        Get
            CurrentRec = MyCurrentRec
        End Get
        Set(ByVal Value As Short)
            MyCurrentRec = Value
        End Set
    End Property

    Property PicColumn() As Short
        Get
            PicColumn = MyPicColumn
        End Get
        Set(ByVal Value As Short)
            MyPicColumn = Value
        End Set
    End Property

    Property PicRow() As Short
        Get
            PicRow = MyPicRow
        End Get
        Set(ByVal Value As Short)
            MyPicRow = Value
        End Set
    End Property

    Property FontSize() As Short
        Get
            FontSize = MyFontSize
        End Get
        Set(ByVal Value As Short)
            MyFontSize = Value
        End Set
    End Property

    Property FontColor() As Color
        Get
            FontColor = MyFontColor
        End Get
        Set(ByVal Value As Color)
            MyFontColor = Value
        End Set
    End Property

    Private Sub UltraGrid1_AfterRowResize(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowEventArgs)
        UltraGrid1.DisplayLayout.Override.ColumnAutoSizeMode = ColumnAutoSizeMode.AllRowsInBand
        UltraGrid1.DisplayLayout.Override.RowSizing = RowSizing.AutoFree

    End Sub

    ''' <summary>
    ''' Every filter change rebuilds the whole gallery from disk. CheckedIndex 0, 1 and 2 follow the
    ''' designer item order: type, variety, toned.
    ''' </summary>
    Private Sub UltraButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton4.Click, UCType.ValueChanged, UCDenom.ValueChanged, UCEGraphics.CheckedChanged, optGallery.ValueChanged

        On Error Resume Next


        Dim GT As String
        Dim nGraphics As String

        If UCEGraphics.Checked Then
            nGraphics = "g"
        Else
            nGraphics = "n"
        End If


        Select Case optGallery.CheckedIndex
            Case 0
                GT = "IDT"
            Case 1
                GT = "IDV"
            Case 2
                GT = "TON"
            Case Else
                GT = "IDT"
        End Select

        DisplayAllPictures(GT, nGraphics, MyDenomination, MyCoinType)


    End Sub
    ''' <summary>
    ''' Resize also lands here and redisplays the active row. Column 2 is Record and column 1 is the
    ''' caption.
    ''' </summary>
    Private Sub UltraGrid1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraGrid1.Click, Me.Resize

        Dim thisRec As Integer

        Try
            ' ActiveRow.Index is used as a row index into UltraDataSource1, which holds only while
            ' the grid is neither sorted nor filtered. Before any row is active, ActiveRow is
            ' Nothing and the Catch leaves the preview unchanged.
            MyPicRow = UltraGrid1.ActiveRow.Index
            UPBWCPic.Image = Image.FromFile(UltraDataSource1.Rows(MyPicRow).Tag.Replace("\", "/"))
            thisRec = UltraDataSource1.Rows(MyPicRow).GetCellValue(2)
            ULCaption.Text = UltraDataSource1.Rows(MyPicRow).GetCellValue(1)

        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' fires when this form first loads
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DisplayHugeGallery_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim GT As String
        Dim nGraphics As String

        Try
            Me.Text = Contents

            ' The images folder and CDCapsTI.txt are both resolved against this path by plain
            ' concatenation, so it needs the trailing backslash.
            MainDir = MainDir & "StdDB\United States Coin\Images-Tools\"

            ' Blank combos switch off the denomination filter, so every picture in the gallery is
            ' shown.
            UCDenom.Text = ""
            UCType.Text = ""
            ' "n" selects pictures without overlays, matching the unchecked UCEGraphics box.
            nGraphics = "n"

            ''just in case
            LoadCaptions()

            'fire the toolbar click that matches the window read
            Select Case Contents
                ' Contents must match these titles exactly; any other title falls back to the type
                ' gallery.
                Case "Coin Type Identification"
                    GT = "IDT"
                    DisplayAllPictures(GT, nGraphics, MyDenomination, MyCoinType)

                Case "Coin Variety Identification"
                    optGallery.CheckedIndex = 1
                    GT = "IDV"
                    DisplayAllPictures(GT, nGraphics, MyDenomination, MyCoinType)

                Case "Toned Image Gallery"
                    optGallery.CheckedIndex = 2
                    GT = "TON"
                    DisplayAllPictures(GT, nGraphics, MyDenomination, MyCoinType)

                Case Else
                    GT = "IDT"
                    DisplayAllPictures(GT, nGraphics, MyDenomination, MyCoinType)

            End Select

        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' changes this picture selection and displayed text
    ''' </summary>
    ''' <param name="thisGallery"></param>
    ''' <param name="thisDenomination"></param>
    ''' <param name="thisCoinType"></param>
    ''' <remarks></remarks>
    Private Sub DisplayAllPictures(ByVal thisGallery As String, ByVal nG As String, ByVal thisDenomination As String, ByVal thisCoinType As String)

        'gets all of the files in thsi directory, steps through and reads them all, extracting the 
        'picture names and other properties identify position in the record to display on form
        '//************\\
        '^^^convert the picid into a caption and deliver it to the caption window^^^
        '\\************//

        Dim found As Boolean
        Dim thisCaption As String

        Dim fileList As ArrayList = New ArrayList
        Dim index As Long
        Dim fileName As String
        Dim Obverse As String
        Dim i As Integer
        Dim segCount As Integer
        Dim DenominationValue As String
        Dim thisCoinValue As String
        Dim ObverseRevValue As String
        Dim GraphicValue As String
        Dim CoinSide As String
        Dim thisCellValue As String

        Try
            '***********turn on the hourglass******************     
            Me.Cursor = Windows.Forms.Cursors.WaitCursor
            ' The grid position resets before the rows are cleared and rebuilt.
            MyPicColumn = 0
            MyPicRow = 0
            'clear any previous files
            UltraDataSource1.Rows.Clear()

            'give me the clean list of files foundin the database    
            fileList = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MainDir))

            'loo through all of the files to find he ones i'm looking for
            For index = 0 To fileList.Count - 1


                'get the file name and extension
                fileName = My.Computer.FileSystem.GetName(fileList(index))
                'get rid of the extension
                fileName = Mid(fileName, 1, Len(fileName) - 4)
                'compare to coin type
                If Mid(fileName, 1, 3) = thisGallery Then

                    Try
                        found = False
                        'seg count is for the picture name segment indexs
                        '(names are separated by - or .)
                        segCount = 0
                        DenominationValue = ""
                        thisCoinValue = ""
                        ObverseRevValue = ""
                        GraphicValue = ""
                        CoinSide = ""

                        'extract values from the file name
                        For i = 1 To Len(fileName)


                            'get the segment and segment counter
                            If Mid(fileName, i, 1) = "-" Or Mid(fileName, i, 1) = "." Then
                                ' A '-' or '.' ends a segment, and segment 0 is the gallery prefix
                                ' already checked. Counting stops at the sixth separator, so
                                ' anything after segment 5 is ignored. For example
                                ' "IDT-Cent-Lin-o-n-012" gives denomination "Cent", coin value
                                ' "Lin", side flag "o", graphics "n" and coin number "012".
                                segCount = segCount + 1
                                If segCount = 6 Then Exit For
                                Continue For

                            Else  'get the segment value

                                Select Case segCount
                                    Case 1
                                        'denomination
                                        DenominationValue = DenominationValue & Mid(fileName, i, 1)

                                    Case 2
                                        'coin value
                                        thisCoinValue = thisCoinValue & Mid(fileName, i, 1)

                                    Case 3
                                        'obverse or reverse

                                        ObverseRevValue = ObverseRevValue & Mid(fileName, i, 1)

                                    Case 4
                                        GraphicValue = GraphicValue & Mid(fileName, i, 1)

                                    Case 5
                                        CoinSide = CoinSide & Mid(fileName, i, 1)

                                End Select
                            End If

                        Next 'finished getting all of the appropriate values for this line


                        'see if it is time do something with this entry
                        If (UCase(DenominationValue) = UCase(UCDenom.Text) Or Trim(UCDenom.Text) = "") And (UCase(DenominationValue & "-" & thisCoinValue) = UCase(UCType.Text) Or Trim(UCType.Text) = "") Then
                            'qualifies for the coin type
                            If GraphicValue = nG Then
                                ' Reached only when the denomination segment equals UCDenom.Text
                                ' and "denomination-coin value" equals UCType.Text, ignoring case,
                                ' or the combo is blank. The graphics segment must also equal nG
                                ' exactly, compared case-sensitively.
                                found = True

                            End If
                        End If


                        ' "o" and "r" become a caption suffix and a sort letter A or B. Any other
                        ' value passes through unchanged as both.
                        Select Case ObverseRevValue
                            Case "o"
                                ObverseRevValue = " Obv"
                                Obverse = "A"
                            Case "r"
                                Obverse = "B"
                                ObverseRevValue = " Rev"
                            Case Else
                                Obverse = ObverseRevValue
                        End Select

                        If found Then

                            If thisGallery <> "IDV" Then
                                thisCaption = DenominationValue & "-" & thisCoinValue & ObverseRevValue
                            Else
                                ''Build the coin type lookup value

                                thisCellValue = UCase(Mid(DenominationValue, 1, 2)) & UCase(Mid(thisCoinValue, 1, 2))

                                'special case for CELM
                                If Mid(thisCellValue, 1, 3) = "CEL" Then
                                    ' The key is the first two letters of the denomination plus
                                    ' the first two of the coin value, upper-cased, so "Cent" with
                                    ' "Lincoln" gives "CELI". Any key starting "CEL" is then
                                    ' replaced by "CELW" when the ninth character of the coin
                                    ' value is W, and by "CELM" otherwise.
                                    If UCase(Mid(thisCoinValue, 9, 1)) = "W" Then
                                        thisCellValue = "CELW"
                                    Else
                                        thisCellValue = "CELM"
                                    End If
                                End If

                                ' The fifth filename segment is matched as the three-character
                                ' coin number, so key "CELW" with segment "012" finds the caption
                                ' row "CELW012A" for an obverse, "CELW012B" for a reverse. With no
                                ' match the caption is empty.
                                thisCaption = GetCaption(thisCellValue, CoinSide, Obverse)
                            End If

                            ' This load comes before Rows.Add, so a missing or unreadable .jpg
                            ' throws into the inner Catch and no half-filled row is left. After
                            ' the loop the preview shows the last match.
                            UPBWCPic.Image = Image.FromFile((Trim(MainDir) & Trim(fileName) & ".jpg").Replace("\", "/"))

                            'add the picture to the datasource
                            UltraDataSource1.Rows.Add()
                            MyPicRow = UltraDataSource1.Rows.Count - 1

                            ' Column 0 is CtryPic (Bitmap) and column 1 is Country, which displays
                            ' the caption. Tag keeps the full path so a click can reload the
                            ' picture.
                            UltraDataSource1.Rows(MyPicRow).SetCellValue(0, Image.FromFile((Trim(MainDir) & Trim(fileName) & ".jpg").Replace("\", "/")))
                            UltraDataSource1.Rows(MyPicRow).SetCellValue(1, thisCaption)
                            UltraDataSource1.Rows(MyPicRow).Tag = Trim(MainDir) & Trim(fileName) & ".jpg"
                            UltraDataSource1.Rows(MyPicRow).SetCellValue(2, MyCurrentRec)

                        End If 'end if for adding the thumb
                    Catch ex As System.Exception
                        ' A failure skips only this file, and the outer loop goes on to the next
                        ' name.
                        Exit Try
                    End Try 'end try bloc for this picture name

                End If
            Next 'get next filename 

            '***********turn off the hourglass******************
            Me.Cursor = Windows.Forms.Cursors.Default

        Catch ex As Exception

        End Try

        ' Also reached after an outer failure, which skips the reset inside the Try.
        Me.Cursor = Windows.Forms.Cursors.Default
        Exit Sub

    End Sub


    ''' <summary>
    ''' Load the captions from the caption file
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadCaptions()

        'Load the caption file into a datasource for lookups
        Dim AccessIO As TextFieldParser
        Dim columns As Integer
        Dim MyCount As Integer

        Try

            'find the caption file and open it
            AccessIO = My.Computer.FileSystem.OpenTextFieldParser(MainDir & "CDCapsTI.txt")

            'read it

            AccessIO.TextFieldType = FieldType.Delimited
            ' Fields are tab-delimited.
            AccessIO.Delimiters = New String() {Chr(9)}

            MyCount = 0  'count the number of records
            columns = 0

            'clean out the old ones
            UDSCaptions.Rows.Clear()

            Do While Not AccessIO.EndOfData

                Try
                    ' Rows.Add comes after ReadFields, so a malformed line adds no row.
                    Dim currentRow As String() = AccessIO.ReadFields

                    'read in the data
                    UDSCaptions.Rows.Add()

                    'split each to the data source
                    columns = 0  'reset columns index
                    For Each s As String In currentRow

                        UDSCaptions.Rows(UDSCaptions.Rows.Count - 1).SetCellValue(columns, s)
                        'get next column
                        columns = columns + 1   'next column
                        ' Only PicID and Caption are kept and extra fields are dropped. A line
                        ' with one field leaves its caption empty.
                        If columns >= 2 Then Exit For
                    Next

                Catch ex As MalformedLineException
                    Exit Try

                End Try

            Loop

        Catch ex As Exception
            Exit Sub

        End Try

    End Sub
    ''' <summary>
    ''' return the caption for this datasource entry
    ''' </summary>
    ''' <param name="CoinType"></param>
    ''' <param name="CoinNum"></param>
    ''' <param name="CoinSide"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetCaption(ByVal CoinType As String, ByVal CoinNum As String, ByVal CoinSide As String) As String

        'Reads the caption datasource in the UDSCaptions, matches the first 4 characters against the coin type
        'and the next 3 characters against the coin number, then returns the caption for display


        Dim CoinText As String = ""
        Dim DTC As String
        Dim DCN As String
        Dim DCS As String
        Dim MyCount As Integer

        Dim CNText As String


        Try


            For MyCount = 0 To UDSCaptions.Rows.Count - 1
                CNText = UDSCaptions.Rows(MyCount).GetCellValue(0)
                ' Key layout is 1-4 coin type, 5-7 coin number and 8 side. A key shorter than
                ' seven characters never matches.
                DTC = Mid(CNText, 1, 4)
                DCN = Mid(CNText, 5, 3)
                DCS = Mid(CNText, 8, 1)

                ' The scan stops at the first match, so later duplicate keys are never returned.
                If DTC = CoinType And DCN = CoinNum And DCS = CoinSide Then
                    'I have found the match
                    CoinText = UDSCaptions.Rows(MyCount).GetCellValue(1)
                    Exit For
                End If

            Next


        Catch ex As Exception

        End Try

        'return the value
        Return CoinText

    End Function


End Class
