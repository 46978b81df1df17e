''' <summary>
''' The earlier version's record classes that the conversion reaches through
''' `Imports DBSupport.DBSupport`.
''' </summary>
Public Class DBSupport

    ''' <summary>
    ''' The earlier version's preferences (Default.mst): DBInfo in record 1, the installation
    ''' template in record 3, one record per user from record 4. Amounts are OLE Automation
    ''' currency kept in a Long; the four alternate-value flags are integers.
    ''' </summary>
    Public Class Defaults
        Inherits Database.Database

        ''' <summary>
        ''' Field order and sizes are the byte layout of one file record: moving, resizing or
        ''' retyping a field shifts every later field on read.
        ''' </summary>
        Public Structure DefaultRecordV7
            ''' <summary>
            ''' FileGet reads exactly 32 characters, and shorter names were padded with spaces when
            ''' written, so compare or display the value trimmed.
            ''' </summary>
            <VBFixedString(32)> Dim DefUserName As String
            Dim DefWidth As Single
            Dim DefHeight As Single
            Dim DefULX As Single
            Dim DefULY As Single
            Dim DefWindowLeft As Long
            Dim DefWindowTop As Long
            Dim DefPanelHeight As Long
            Dim DefNoHelperScreen As Boolean
            Dim DefQuickAdd As Long
            Dim DefNoToolTips As Boolean
            Dim DefNoSubTotals As Boolean
            Dim DefGridBackColor As Long
            Dim DefSyncAct As Boolean
            Dim DefV5NewItem As Boolean
            Dim DefUniqueItemMax As Long
            Dim DefAutoPrefix As Integer
            Dim DefAutoID As Boolean
            <VBFixedString(1)> Dim DefValueFormat As String
            Dim DefCertMultiplier As Long
            Dim DefRawMultiplier As Long
            Dim DefUpdateValuesMode As Long
            Dim DefAutoCost As Boolean
            ''' <summary>
            ''' A Long takes eight bytes, the size of an OLE Automation currency value, the form the
            ''' class note gives for amounts; such a value is scaled by 10,000, so 12345000 stands
            ''' for 1234.5, as Decimal.FromOACurrency returns.
            ''' </summary>
            Dim DefSpotGold As Long
            Dim DefSpotSilver As Long
            Dim DefSpotPlatinum As Long
            ''' <summary>
            ''' VBFixedArray(3) gives indices 0 to 3, the four flags, and the record always stores
            ''' all four Integers, 16 bytes, whether or not they are set.
            ''' </summary>
            <VBFixedArray(3)> Dim DefAltVal() As Integer
            <VBFixedString(4)> Dim DefPrefix As String
            <VBFixedString(4)> Dim DefSuffix As String
            <VBFixedString(1)> Dim DefDecPoint As String
            Dim DefMultiUser As Long
            Dim DefPassAct As Boolean
            <VBFixedString(12)> Dim DefPassword As String
            Dim DefX As Single
            Dim DefY As Single
            Dim DefM As Boolean
            Dim DefBarCodeTime As Single
            <VBFixedString(1)> Dim DefBlankMode As String
            <VBFixedString(32)> Dim DefFontNormal As String
            Dim DefFontBoldNormal As Boolean
            Dim DefFontBoldHeading As Boolean
            Dim DefFontItalicNormal As Boolean
            Dim DefFontItalicHeading As Boolean
            Dim DefFontForeColorNormal As Long
            Dim DefFontForeColorHeading As Long
            Dim DefFontBackColorNormal As Long
            Dim DefFontBackColorHeading As Long
            Dim DefFontMarginX As Double
            Dim DefFontMarginY As Double
            Dim DefFontSizeHeading As Long
            Dim DefFontSizeNormal As Long
            Dim IBlanketCoverage As Long
            Dim ISecureMax As Long
            Dim ISecureMid As Long
            Dim ISecureLow As Long
            Dim IBlanketCost As Long
            Dim IScheduledCost As Long
            <VBFixedString(24)> Dim ICompany As String
            Dim IScheduledPieces As Long
            Dim IScheduledValue As Long
            Dim IScheduledAmount As Long
            Dim IScheduledCurrent As Long
            <VBFixedString(24)> Dim IPolicyNum As String
            <VBFixedString(8)> Dim DefQRAlign As String
            Dim DefQRHBold As Boolean
            Dim DefQRHItalic As Boolean
            <VBFixedString(24)> Dim DefQRHName As String
            Dim DefQRHSize As Long
        End Structure

        Dim AssignedFileNum As Integer
        ''' <summary>
        ''' Holds the last record read; DefaultDBRec returns a copy of the structure, but that copy
        ''' shares the DefAltVal array with this field.
        ''' </summary>
        Dim MyDefaultDBRec As DefaultRecordV7

        Public ReadOnly Property DefaultDBRec() As DefaultRecordV7
            Get
                Return MyDefaultDBRec
            End Get
        End Property

        ''' <summary>Opens MainDir & FileName & FileExt, which the caller sets.</summary>
        Public Sub DB_DefaultDBInit()
            ' The array is sized to its VBFixedArray bounds before Len measures the record and
            ' before FileGet fills it.
            ReDim MyDefaultDBRec.DefAltVal(3)
            RealRecLength = Len(MyDefaultDBRec)
            ' DB_DefaultDBInit has to run before DBFileGet, because every open uses the
            ' RealRecLength measured here as its record length.
            Status = InitDB(AssignedFileNum, 3, RealRecLength, True)
        End Sub

        Public Sub DBFileGet(ByVal nRec As Integer)
            Try
                ' Each call takes a fresh file number and closes it again, so no file stays open
                ' between reads.
                AssignedFileNum = FreeFile()
                FileOpen(AssignedFileNum, MainDir & Trim(FileName) & Trim(FileExt), OpenMode.Random, OpenAccess.Default, OpenShare.Shared, RealRecLength)
                ' In Random mode record nRec starts after nRec - 1 full slots: with the class
                ' note's first user record 4 and a length L, the read begins at byte 3L + 1.
                FileGet(AssignedFileNum, MyDefaultDBRec, nRec)
                FileClose(AssignedFileNum)
                Status = True
            Catch ex As Exception
                ' The buffer is not cleared on failure, so DefaultDBRec may still show an earlier
                ' record; callers check Status first.
                Status = False
                FileClose(AssignedFileNum)
            End Try
        End Sub
    End Class
End Class
