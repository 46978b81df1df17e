' Exposes the form's settings as properties over private fields, and reads collection database
' files (.ty8) into the form. GetCollectionHeaderInfo opens the file named by the form caption in
' the standard United States Coin folder and copies the header's collectible type, display format
' and five sort numbers and names into the form's current state. LoadCollection opens a named
' file, visits every second record from record 4 onward, and adds a grid row for each record with
' a non-negative type. Each column's field type and array index come from UDSCollectible through
' fieldRef, and number format, colour and alignment come from V8ListingRecord, so these must be
' filled before LoadCollection runs. Both methods report failures through errSM instead of
' throwing.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinMaskedEdit
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports DBSupportV8
Partial Public Class DisplayDB : Inherits DisplayWin.DisplayWin

    ''' <summary>
    ''' The properties from here down only read and write their matching My* field, with no checks
    ''' or conversion, so any value a caller sets is stored as given.
    ''' </summary>
    Public Property Version() As Integer
        Get
            Version = MyVersion
        End Get
        Set(ByVal Value As Integer)
            MyVersion = Value
        End Set
    End Property

    Public Property AdminMode() As Boolean
        Get
            AdminMode = MyAdminMode
        End Get
        Set(ByVal Value As Boolean)
            MyAdminMode = Value
        End Set
    End Property

    Public Property PrinterName() As String
        Get
            PrinterName = MyPrinterName
        End Get
        Set(ByVal Value As String)
            MyPrinterName = Value
        End Set
    End Property

    Public Property GroupFolder() As String
        Get
            GroupFolder = MyGroupFolder
        End Get
        Set(ByVal Value As String)
            MyGroupFolder = Value
        End Set
    End Property
    Public Property StartNum() As Long
        Get
            StartNum = MyStartNum
        End Get
        Set(ByVal Value As Long)
            MyStartNum = Value
        End Set
    End Property
    Public Property DBExpanded() As Boolean
        Get
            DBExpanded = MyDBExpanded
        End Get
        Set(ByVal Value As Boolean)
            MyDBExpanded = Value
        End Set
    End Property
    Public Property AutoID() As Boolean
        Get
            AutoID = MyAutoID
        End Get
        Set(ByVal Value As Boolean)
            MyAutoID = Value
        End Set
    End Property
    Public Property AutoPrefix() As Long
        Get
            AutoPrefix = MyAutoPrefix
        End Get
        Set(ByVal Value As Long)
            MyAutoPrefix = Value
        End Set
    End Property
    Public Property AddPlace() As Long
        Get
            AddPlace = MyAddPlace
        End Get
        Set(ByVal Value As Long)
            MyAddPlace = Value
        End Set
    End Property
    Public Property RecentCollectionType() As String
        Get
            RecentCollectionType = MyRecentCollectionType
        End Get
        Set(ByVal Value As String)
            MyRecentCollectionType = Value
        End Set
    End Property
    Public Property RecentCollectionName() As String
        Get
            RecentCollectionName = MyRecentCollectionName
        End Get
        Set(ByVal Value As String)
            MyRecentCollectionName = Value
        End Set
    End Property
    Public Property DBFileName() As String
        Get
            DBFileName = MyDBFileName
        End Get
        Set(ByVal Value As String)
            MyDBFileName = Value
        End Set
    End Property
    Public Property DBMode() As String
        Get
            DBMode = MyDBMode
        End Get
        Set(ByVal Value As String)
            MyDBMode = Value
        End Set
    End Property
    Public Property CollectibleType() As String
        Get
            CollectibleType = MyCollectibleType
        End Get
        Set(ByVal Value As String)
            MyCollectibleType = Value
        End Set
    End Property
    Public Property DisplayMode() As String
        Get
            DisplayMode = MyDisplayMode
        End Get
        Set(ByVal Value As String)
            MyDisplayMode = Value
        End Set
    End Property
    Public Property UpperLeftX() As Long
        Get
            UpperLeftX = MyUpperLeftX
        End Get
        Set(ByVal Value As Long)
            MyUpperLeftX = Value
        End Set
    End Property
    Public Property UpperLeftY() As Long
        Get
            UpperLeftY = MyUpperLeftY
        End Get
        Set(ByVal Value As Long)
            MyUpperLeftY = Value
        End Set
    End Property
    Public Property GblMainDirectory() As String
        Get
            GblMainDirectory = MyGblMainDirectory
        End Get
        Set(ByVal Value As String)
            MyGblMainDirectory = Value
        End Set
    End Property
    Public Property GblDataDirectory() As String
        Get
            GblDataDirectory = MyGblDataDirectory
        End Get
        Set(ByVal Value As String)
            MyGblDataDirectory = Value
        End Set
    End Property
    Public Property ListingType() As String
        Get
            ListingType = MyListingType
        End Get
        Set(ByVal Value As String)
            MyListingType = Value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the properties above, this getter uses Return rather than assigning to the property
    ''' name; the effect is the same.
    ''' </summary>
    Public Property ListingRecNum() As Long
        Get
            Return MyListingRecNum
        End Get
        Set(ByVal Value As Long)
            MyListingRecNum = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads the header of the collection whose file name is the form's Text and copies its type,
    ''' display format and sort settings into CurrentCollectible, CurrentListingFormat,
    ''' CurrentSortNums and CurrentSortNames.
    ''' </summary>
    Private Sub GetCollectionHeaderInfo()
        Dim thisDB As New DBSupportV8.V5DB0
        Dim thisRecord As DBSupportV8.V5DB0.CollectHeaderDBRecord

        ' New String(4) gives five elements (indexes 0 to 4), matching the five sort slots copied
        ' below; the other arrays hold 16 and 32 elements.
        thisRecord.CollectSortNames = New String(4) {}
        thisRecord.CollectSortNums = New Integer(4) {}
        thisRecord.CollectPars = New Double(15) {}
        thisRecord.CollectParameters = New String(31) {}
        thisRecord.CollectTotals = New Double(31) {}
        Try
            ' The folder is fixed here, unlike LoadCollection, which appends its Mode argument to
            ' GblMainDirectory.
            thisDB.MainDir = GblMainDirectory & "StdDB\United States Coin\"
            thisDB.FileExt = ".ty8"
            ' The form caption is used as the file name, so it must hold the collection name when
            ' this runs.
            thisDB.FileName = Me.Text

            ' The file must be initialised before DBFileGetHdr can read its header; a failure in
            ' either jumps to the Catch, leaving the current fields as they were.
            thisDB.DB_V5CB0DBInit()
            thisDB.DBFileGetHdr()
            thisRecord = thisDB.CollectHeaderDBRec

            ' Trim removes padding from the stored text, so comparisons against these fields see
            ' the bare values.
            Me.CurrentCollectible = Trim(thisRecord.CollectType)
            Me.CurrentListingFormat = Trim(thisRecord.CollectDisplayFormat)

            ' Exactly indexes 0 to 4 are copied, so CurrentSortNums and CurrentSortNames need at
            ' least five elements or the copy stops with an exception part way through.
            Me.CurrentSortNums(0) = thisRecord.CollectSortNums(0)
            Me.CurrentSortNums(1) = thisRecord.CollectSortNums(1)
            Me.CurrentSortNums(2) = thisRecord.CollectSortNums(2)
            Me.CurrentSortNums(3) = thisRecord.CollectSortNums(3)
            Me.CurrentSortNums(4) = thisRecord.CollectSortNums(4)

            Me.CurrentSortNames(0) = thisRecord.CollectSortNames(0)
            Me.CurrentSortNames(1) = thisRecord.CollectSortNames(1)
            Me.CurrentSortNames(2) = thisRecord.CollectSortNames(2)
            Me.CurrentSortNames(3) = thisRecord.CollectSortNames(3)
            Me.CurrentSortNames(4) = thisRecord.CollectSortNames(4)
        Catch ex As Exception
            ' The message carries the method label and the exception text; DisplaySilentMsg is
            ' called with error level and an OK-only button set.
            errSM.ErrorCaller = "DisplayDB:Get Collection Header " & ex.Message
            errSM.DisplaySilentMsg(ErrorMsg.MsgLevel.ErrorMsg, ErrorMsg.MsgType.OkayOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the records of file CollName from folder GblMainDirectory &amp; Mode into UDSDatabase,
    ''' one row per live record, converting each field to display text by its type code.
    ''' </summary>
    Public Sub LoadCollection(ByVal CollName As String, ByVal Mode As String)
        'initializations
        Dim ICompType As Integer
        Dim i As Integer
        ' j is the record number being read; ILCount, ICCount and SCount carry one field's value
        ' between the two Select blocks below.
        Dim j As Long
        Dim ILCount As Long
        Dim ICCount As Decimal
        Dim SCount As String
        'V8 definitions
        Dim thisDB As New DBSupportV8.V5DB0
        Dim thisV5CB0Record As V5DB0.V5CB0DBRecord
        Dim thisV8CB1Record As V5DB0.V5CB1DBRecord
        Dim thisRecord As V5DB0.CollectHeaderDBRecord
        ' The record arrays are given fixed sizes here, for example DBIL with 16 elements and
        ' DBIS32 with 36.
        thisRecord.CollectSortNames = New String(4) {}
        thisRecord.CollectSortNums = New Integer(4) {}
        thisRecord.CollectPars = New Double(15) {}
        thisRecord.CollectParameters = New String(31) {}
        thisRecord.CollectTotals = New Double(31) {}
        'V5DB definitions
        thisV5CB0Record.DBIL = New Integer(15) {}
        thisV5CB0Record.DBIC = New Decimal(15) {}
        thisV5CB0Record.DBICCalc = New Decimal(15) {}
        thisV5CB0Record.DB0Date = New DateTime(15) {}
        thisV5CB0Record.DB0Bool = New Boolean(15) {}
        thisV5CB0Record.DBIS8 = New String(11) {}
        thisV5CB0Record.DBIS12 = New String(11) {}
        thisV5CB0Record.DBIS16 = New String(19) {}
        thisV5CB0Record.DBIS32 = New String(35) {}
        thisV5CB0Record.DBIS64 = New String(11) {}
        thisV5CB0Record.DBIS128 = New String(11) {}
        thisV5CB0Record.DBIS256 = New String(7) {}
        thisV5CB0Record.DBIS512 = New String(5) {}
        thisV5CB0Record.DBICValHistory = New Decimal(15) {}
        thisV5CB0Record.DBICValDelta = New Decimal(15) {}
        thisV5CB0Record.DBICValFlag = New Boolean(15) {}
        thisV5CB0Record.DBIBullionPars = New String(1) {}
        thisV8CB1Record.DBIEstate32 = New String(31) {}
        thisV8CB1Record.DBIS64Pic = New String(19) {}
        thisV8CB1Record.DBISAL = New String(23) {}
        thisV8CB1Record.DBIS1024 = New String(2) {}
        thisV8CB1Record.ISAS = New Integer(23) {}
        thisV8CB1Record.IArrowX = New Single(23) {}
        thisV8CB1Record.IArrowY = New Single(23) {}
        thisV8CB1Record.IArrowP = New Integer(23) {}
        thisV8CB1Record.IArrowA = New Boolean(23) {}
        thisV8CB1Record.IEstateBool = New Boolean(31) {}
        thisV8CB1Record.IChildren = New Integer(31) {}

        ' SCount starts empty; it is not reset per column, so a type code that sets only ILCount
        ' or ICCount relies on the second Select to overwrite it.
        SCount = ""
        ' Mode forms part of the folder path as well as being written into column 1 of each row.
        thisDB.MainDir = GblMainDirectory & Mode
        thisDB.FileExt = ".ty8"
        Try
            thisDB.FileName = CollName
            thisDB.DB_V5CB0DBInit()
        Catch ex As Exception
            errSM.ErrorCaller = "DisplayDB:Load Collection " & ex.Message
            errSM.DisplaySilentMsg(ErrorMsg.MsgLevel.ErrorMsg, ErrorMsg.MsgType.OkayOnly)
        End Try

        Try
            'clear grid
            Select Case Mode
                ' With Mode "S" the grid is not cleared, so the new rows are appended after those
                ' already shown; every other Mode starts from an empty grid.
                Case "S"
                Case Else
                    Me.UDSDatabase.Rows.Clear()
            End Select
            ' Reads records 4, 6, 8 and so on up to DBNumRecords - 1; with DBNumRecords = 9 it
            ' reads 4, 6 and 8, and with 5 or fewer it reads nothing.
            For j = 4 To thisDB.DBInfo.DBNumRecords - 1 Step 2           'add = is a "heading"
                thisDB.DBFileGet(j)
                thisV5CB0Record = thisDB.V5CB0DBRec
                thisV8CB1Record = thisDB.V5CB1DBRec
                ' Records with a negative DB0Type are skipped and get no row. Each added row holds
                ' j in column 0 (6 shows as "6", with no thousands separator) and the trimmed Mode
                ' in column 1.
                If thisV5CB0Record.DB0Type >= 0 Then
                    'start new record
                    Me.UDSDatabase.Rows.Add()
                    'add record number to first column
                    Me.UDSDatabase.Rows(Me.UDSDatabase.Rows.Count - 1).SetCellValue(0, Format(j, "General Number"))
                    'copy 'requested' to second column
                    Me.UDSDatabase.Rows(Me.UDSDatabase.Rows.Count - 1).SetCellValue(1, Trim(Mode))
                    ' Columns 0 and 1 are filled above, so field columns start at 2; fieldRef(i)
                    ' picks the UDSCollectible row describing column i, whose cell 5 holds the
                    ' type code and cell 6 the index into the record array.
                    For i = 2 To Me.UDSDatabase.Band.Columns.Count - 1     'loop thru all columns
                        'set field values
                        'V8 need to convert individual fields from long/decimal to string rep

                        ICompType = CInt(Me.UDSCollectible.Rows(fieldRef(i)).GetCellValue(5))
                        ' Type codes choose which record array holds the value; the index in cell
                        ' 6 must be within that array's size or the outer Catch ends the load.
                        Select Case ICompType
                            Case 1, 13 '(Long)
                                ' Long and decimal values are only stored here and become text in
                                ' the second Select.
                                ILCount = thisV5CB0Record.DBIL(CInt(Me.UDSCollectible.Rows(fieldRef(i)).GetCellValue(6)))
                            Case 2 '(Dec)
                                ICCount = thisV5CB0Record.DBIC(CInt(Me.UDSCollectible.Rows(fieldRef(i)).GetCellValue(6)))
                            Case 3 '(String)
                                SCount = thisV5CB0Record.DBIS8(CInt(Me.UDSCollectible.Rows(fieldRef(i)).GetCellValue(6)))
                            Case 4 '(String)
                                SCount = thisV5CB0Record.DBIS12(CInt(Me.UDSCollectible.Rows(fieldRef(i)).GetCellValue(6)))
                            Case 5 '(String)
                                SCount = thisV5CB0Record.DBIS32(CInt(Me.UDSCollectible.Rows(fieldRef(i)).GetCellValue(6)))
                            Case 6 '(String)
                                SCount = thisV5CB0Record.DBIS64(CInt(Me.UDSCollectible.Rows(fieldRef(i)).GetCellValue(6)))
                            Case 7 '(String)
                                SCount = thisV5CB0Record.DBIS128(CInt(Me.UDSCollectible.Rows(fieldRef(i)).GetCellValue(6)))
                            Case 8 '(String)
                                SCount = thisV5CB0Record.DBIS256(CInt(Me.UDSCollectible.Rows(fieldRef(i)).GetCellValue(6)))
                            Case 10 '(Note)
                                ' The note is one string per record, so cell 6 is not used for
                                ' this type.
                                SCount = thisV8CB1Record.DBISNote
                            Case 11 '(String)
                                SCount = thisV5CB0Record.DBIS16(CInt(Me.UDSCollectible.Rows(fieldRef(i)).GetCellValue(6)))
                            Case 12 '(Date)
                                ' The DateTime is converted to text implicitly, using the current
                                ' culture's date format.
                                SCount = thisV5CB0Record.DB0Date(CInt(Me.UDSCollectible.Rows(fieldRef(i)).GetCellValue(6)))
                            Case 14 '(Bool)
                                If thisV5CB0Record.DB0Bool(CInt(Me.UDSCollectible.Rows(fieldRef(i)).GetCellValue(6))) = True Then
                                    SCount = "True"
                                Else
                                    SCount = "False"
                                End If
                            ' Codes 16 and 2016 always show a blank cell.
                            Case 16, 2016
                                SCount = ""
                            Case 17 '(Dec calc)
                                ICCount = thisV5CB0Record.DBICCalc(CInt(Me.UDSCollectible.Rows(fieldRef(i)).GetCellValue(6)))
                            Case 19 '(Picks)
                                SCount = thisV8CB1Record.DBIS64Pic(CInt(Me.UDSCollectible.Rows(fieldRef(i)).GetCellValue(6)))
                            ' Any code not listed, such as 9 or 15, shows the text "Not Copied".
                            Case Else 'data from field defaults to blank for copied fields
                                SCount = "Not Copied"
                        End Select
                        'number, percent, %, dollar values
                        Select Case ICompType
                            ' Long values get thousands separators, so 1234567 shows as
                            ' "1,234,567".
                            Case 1, 13
                                SCount = Format(ILCount, "#,##0")
                            Case 2, 17
                                ' RepPLFormat is indexed by i - 1, so column 2 uses entry 1.
                                ' Format 0 and 3 give "1,235" for 1234.5, format 1 gives "12.50%"
                                ' for 0.125 because the percent format multiplies by 100, and
                                ' format 2 or any other value gives "$1,234.50".
                                Select Case V8ListingRecord.RepPLFormat(i - 1)
                                    Case 0 'normal #,##0 display
                                        SCount = Format(ICCount, "#,##0")
                                    Case 1 'percent 0.0
                                        SCount = Format(ICCount, "#0.00%")
                                    Case 2 '$ display
                                        SCount = Format(ICCount, "$#,##0.00")
                                    Case 3 'no decimals 0
                                        SCount = Format(ICCount, "#,##0")
                                    Case Else 'all other cases
                                        SCount = Format(ICCount, "$#,##0.00")
                                End Select
                        End Select
                        ' Column i of the newest row receives the text built for this field.
                        Me.UDSDatabase.Rows(Me.UDSDatabase.Rows.Count - 1).SetCellValue(i, SCount)
                        'add formatting color to column(i)
                        Try
                            ' The colour entry is used as a packed ARGB integer; 0 means black
                            ' rather than transparent.
                            If V8ListingRecord.RepPLColor(i - 1) <> 0 Then
                                Me.UltraGrid1.Rows.Band.Columns(i).CellAppearance.ForeColor = Color.FromArgb(V8ListingRecord.RepPLColor(i - 1))
                            Else
                                Me.UltraGrid1.Rows.Band.Columns(i).CellAppearance.ForeColor = Color.Black
                            End If
                            ' Alignment is indexed by i, while format and colour use i - 1. Values
                            ' other than 0, 1 and 2 leave the column's alignment unchanged. These
                            ' settings apply to the whole column of UltraGrid1, so they are set
                            ' again for every row. Any exception here is ignored so that a style
                            ' error does not stop the load.
                            Select Case V8ListingRecord.RepPLAlignment(i)
                                Case 0
                                    Me.UltraGrid1.Rows.Band.Columns(i).CellAppearance.TextHAlign = HAlign.Left
                                Case 1
                                    Me.UltraGrid1.Rows.Band.Columns(i).CellAppearance.TextHAlign = HAlign.Center
                                Case 2
                                    Me.UltraGrid1.Rows.Band.Columns(i).CellAppearance.TextHAlign = HAlign.Right
                            End Select
                        Catch exc As Exception
                        End Try
                    Next i
                End If  'deleted record or not load
            Next j 'next record
        Catch exa As Exception
            ' An error anywhere in the loop ends it, so the rows already added stay in the grid
            ' and the rest of the records are not read.
            errSM.ErrorCaller = "DisplayDB:Load Collection - Main  " & exa.Message
            errSM.DisplaySilentMsg(ErrorMsg.MsgLevel.ErrorMsg, ErrorMsg.MsgType.OkayOnly)
        End Try
    End Sub


End Class
