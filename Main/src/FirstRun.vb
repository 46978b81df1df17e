Imports System.IO
Imports DBSupportV8

''' <summary>
''' On a first run, writes with the project's own record classes whatever is missing of the data
''' files the parts read, in their plainest working form: the user preferences, the Coin screen,
''' listing and label definitions, the choice lists, a small catalogue with one year of values, and
''' one empty collection "My Collections\My Coins".
''' </summary>
Public Module FirstRun
    Public Const TypeName As String = "Coin"
    Public Const GroupName As String = "My Collections"
    Public Const CollectionName As String = "My Coins"
    Private Const Series As String = "Dollar-Morgan"
    ' Catalogue numbers carry the series above bit 22: 60 is the Morgan dollar series.
    Private Const SeriesBase As Integer = 60 * 4194304
    Private Const ValueYear As String = "2024"
    ' The fields a collector enters about his own piece: the catalogue's "User Entered Data" panel.
    Private ReadOnly Entered() As String = {"Grade", "Quantity", "Inventory Code", "Cost", "Purchase Date", "Seller", "Sale Date", "Sold Amount", "Certified by", "Location"}

    Public Sub MakeIfMissing(ByVal MainDir As String, ByVal DataDir As String)
        Dim stdDB As String = MainDir & "StdDB\United States Coin\"
        For Each folder As String In New String() {MainDir & "Video\", MainDir & "Reports\", MainDir & "Combos\" & TypeName & "\",
                stdDB & "values\" & ValueYear & "\", DataDir & GroupName & "\History\"}
            Directory.CreateDirectory(Local(folder))
        Next
        If Missing(MainDir & "UserPrefs.ms9") Then MakePrefs(MainDir, DataDir)
        ' The collection window reads this help text first; without it the rest of its set-up is skipped.
        If Missing(MainDir & "ReportHelp.rtf") Then File.WriteAllText(Local(MainDir & "ReportHelp.rtf"), "{\rtf1\ansi Reports\par}")
        ' The QuickReport's PDF starts by reading its header and title texts (the composer rewrites them).
        For Each part As String In New String() {"Header", "Title"}
            If Missing(MainDir & "Reports\" & part & ".txt") Then File.WriteAllText(Local(MainDir & "Reports\" & part & ".txt"), "")
        Next
        If Missing(MainDir & "Video\All.vsd") Then
            MakeScreen(MainDir, "All", New Object() {"Heir", 0, 30, 0, 5, 0, "", ""})
        End If
        If Missing(MainDir & "Video\" & TypeName & ".vsd") Then
            MakeScreen(MainDir, TypeName, New Object() {
                "Coin Type", 0, 5, 3, 0, 0, "", "",
                "Date", 0, 3, 1, 0, 1, "", "",
                "Mint", 0, 5, 14, 0, 2, "", "",
                "Denomination", 1, 5, 29, 0, 3, "Denominations", "",
                "Variety", 0, 7, 1, 0, 4, "", "",
                "Grade", 1, 4, 3, 0, 5, "Grades", "",
                "Quantity", 0, 1, 1, 0, 6, "", "",
                "Inventory Code", 0, 11, 2, 0, 7, "", "",
                "Cost", 0, 2, 2, 1, 0, "", "",
                "Purchase Date", 0, 12, 1, 1, 1, "", "",
                "Seller", 0, 5, 1, 1, 2, "", "",
                "Unit Value", 0, 2, 1, 1, 3, "", "",
                "Lot Value", 0, 17, 1, 1, 4, "", "Unit Value*Quantity",
                "Value Date", 0, 12, 2, 1, 5, "", "",
                "Manual Value", 2, 14, 1, 1, 6, "", "",
                "CAC", 2, 14, 4, 1, 7, "", "",
                "Sold", 2, 14, 2, 2, 0, "", "",
                "Sale Date", 0, 12, 3, 2, 1, "", "",
                "Sold Amount", 0, 2, 11, 2, 2, "", "",
                "Profit", 0, 17, 2, 2, 3, "", "Lot Value-Cost",
                "Realized Profit", 0, 17, 3, 2, 4, "", "Sold Amount-Cost",
                "Bullion Value", 0, 2, 14, 2, 5, "", "",
                "Value Change", 0, 2, 5, 2, 6, "", "",
                "Value Info", 0, 6, 3, 2, 7, "", "",
                "Value Source", 0, 5, 18, 2, 8, "", "",
                "Coinage Metal", 0, 5, 5, 2, 9, "", "",
                "Weight", 0, 11, 4, 2, 10, "", "",
                "Insured for", 0, 2, 3, 2, 11, "", "",
                "Certified by", 0, 5, 4, 4, 0, "", "",
                "Country", 0, 5, 28, 4, 1, "", "",
                "Location", 0, 5, 24, 4, 2, "", "",
                "Container", 0, 5, 25, 4, 3, "", "",
                "Grade Sought", 1, 4, 4, 4, 4, "Grades", "",
                "Target Cost", 0, 2, 6, 4, 5, "", "",
                "Want", 2, 14, 5, 4, 6, "", "",
                "Notes", 0, 33, 0, 3, 0, "", ""})
        End If
        If Missing(MainDir & "Video\" & TypeName & ".rpt") Then
            MakeListing(MainDir, "Standard", New String() {"Coin Type", "Date", "Mint", "Denomination", "Variety", "Grade", "Quantity", "Cost", "Unit Value", "Lot Value", "Inventory Code"})
            MakeListing(MainDir, "Database", New String() {"Coin Type", "Date", "Mint", "Denomination", "Variety"})
        End If
        If Missing(MainDir & "Video\" & TypeName & ".lbl") Then MakeLabel(MainDir)
        If Missing(MainDir & "Video\AllCollectibles.qs8") Then
            Dim qs As New QuickSearchDB
            qs.MainDir = MainDir & "Video\"
            qs.FileName = "AllCollectibles"
            qs.FileExt = ".qs8"
            qs.DB_QuickSearchDBInit()
        End If
        If Missing(MainDir & "Combos\" & TypeName & "\Grades.cb8") Then
            MakeCombo(MainDir & "Combos\" & TypeName & "\", "Grades", "G-4|4|VG-8|8|F-12|12|VF-20|20|EF-40|40|AU-50|50|AU-58|58|MS-60|60|MS-63|63|MS-65|65")
        End If
        If Missing(MainDir & "Combos\" & TypeName & "\Denominations.cb8") Then
            MakeCombo(MainDir & "Combos\" & TypeName & "\", "Denominations", "1 Cent|0|5 Cents|0|10 Cents|0|25 Cents|0|50 Cents|0|$1|0")
        End If
        ' The estate window's heir and sales method lists: one empty record each.
        For Each list As String In New String() {"Heir", "Sales Method"}
            If Missing(MainDir & "Combos\" & list & ".cb8") Then MakeCombo(MainDir & "Combos\", list, "")
        Next
        If Missing(stdDB & Series & ".ty8") Then
            Dim items As V5DB0 = NewItems(stdDB, Series, ".ty8", "Database")
            For Each coin As String In New String() {"1|1881|S", "2|1884|O", "3|1921|", "4|1921|D"}
                Dim part() As String = coin.Split("|"c)
                items.ClearRecord()
                Dim r0 As V5DB0.V5CB0DBRecord = items.V5CB0DBRec
                r0.DBIL(15) = SeriesBase + CInt(part(0))
                r0.DBIS8(1) = part(1)
                r0.DBIS32(14) = part(2)
                r0.DBIS32(3) = Series
                r0.DBIS32(29) = "$1"
                r0.DBIS32(5) = "Silver"
                r0.DBIS32(28) = "United States"
                items.AddRec(r0, items.V5CB1DBRec)
            Next
        End If
        If Missing(stdDB & "values\" & ValueYear & "\" & Series & ".vl8") Then MakeValues(stdDB & "values\" & ValueYear & "\")
        If Missing(DataDir & GroupName & "\" & CollectionName & ".cl8") Then NewCollection(DataDir & GroupName & "\", CollectionName)
    End Sub

    ''' <summary>An empty Coin collection with the Standard listing: My Coins, and the Collections menu's New Collection.</summary>
    Friend Sub NewCollection(ByVal folder As String, ByVal name As String)
        NewItems(folder, name, ".cl8", "Standard")
    End Sub

    ''' <summary>A path as this machine spells it (MONO_IOMAP covers the record files' own opens).</summary>
    Friend Function Local(ByVal path As String) As String
        Return path.Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function

    Private Function Missing(ByVal path As String) As Boolean
        Return Not File.Exists(Local(path))
    End Function

    ''' <summary>Template record 3 and the first user at 4, whose data folder is DataDir.</summary>
    Private Sub MakePrefs(ByVal MainDir As String, ByVal DataDir As String)
        Dim prefs As New Defaults
        prefs.MainDir = MainDir
        prefs.DB_DefaultDBInit()
        prefs.InitPrefs()
        Dim rec As Defaults.DefaultDBRecord = prefs.DefaultDBRec
        prefs.AddRec(rec)
        rec.DefgblDataDir = DataDir
        rec.DefUserName = Path.GetFileName(Local(DataDir).TrimEnd(Path.DirectorySeparatorChar))
        prefs.AddRec(rec)
    End Sub

    ''' <summary>
    ''' A screen definition: header at 3 (V9.0.0, so no upgrade is applied), then one field record
    ''' per 8 values: caption, control (0 text, 1 choice list, 2 check box), data type, index into
    ''' the item arrays, tab, row on the tab, choice list, and "A*B" or "A-B" for a computed field.
    ''' </summary>
    Private Sub MakeScreen(ByVal MainDir As String, ByVal name As String, ByVal fields() As Object)
        Dim db As New CollScreenDB
        db.MainDir = MainDir & "Video\"
        db.FileName = name
        db.FileExt = ".vsd"
        db.DB_CollScreenDBInit()
        db.DBInfo.DBNumRecords = 4
        Dim hdr As CollScreenDB.CBSDBRecord = db.CBSDBRec
        hdr.CSRVersion = "V9.0.0"
        For i As Integer = 0 To 1
            hdr.CSRThumbs(i, 0) = 400 + i * 170
            hdr.CSRThumbs(i, 1) = 160
            hdr.CSRThumbs(i, 2) = 30
            hdr.CSRThumbs(i, 3) = 160
        Next
        db.DBFilePutHeader(hdr)
        Dim searchable As Integer = 0
        For f As Integer = 0 To fields.Length - 1 Step 8
            Dim rec As CollScreenDB.CollScreenDBRecord = db.CollScreenDBRec
            Dim top As Integer = 30 + CInt(fields(f + 5)) * 30
            rec.CSRFieldID = db.DBInfo.DBNumRecords
            rec.CSRScreenCap = fields(f)
            rec.CSRFieldType = fields(f + 1)
            rec.CSRCombo = If(rec.CSRFieldType = 1, 1, 0)
            rec.CSRComboName = fields(f + 6)
            rec.CSRSMDN = fields(f + 2)
            rec.CSRSMDI = fields(f + 3)
            rec.CSRTab = fields(f + 4)
            rec.CSRFieldLength = 32
            rec.CSRFieldWidth = 24
            rec.CSRFieldHeight = If(rec.CSRSMDN = 33, 8, 1)
            rec.CSRPF = If(rec.CSRSMDN = 2 Or rec.CSRSMDN = 17, 2, 0)
            rec.CSRLL = 10
            rec.CSRLT = top
            rec.CSRLH = 20
            rec.CSRTL = 140
            rec.CSRTT = top
            ' Boxes end at 290: the designer's Add Field puts a new caption at 300,205, where it must stay clickable.
            rec.CSRTW = If(rec.CSRSMDN = 33, 500, 150)
            rec.CSRTH = If(rec.CSRSMDN = 33, 200, 22)
            rec.CSRDefMode = 1
            ' A saved search holds 16 fields (QuickSearchDB), so at most 16 are searchable.
            rec.CSRSearchField = If((rec.CSRTab = 0 Or rec.CSRSMDN = 2 Or rec.CSRSMDN = 17) And searchable < 16, 1, 0)
            searchable += rec.CSRSearchField
            rec.CSRDataEntry = Array.IndexOf(Entered, fields(f)) >= 0
            rec.CSRVersion = "V9.0.0"
            Dim op As String = If(CStr(fields(f + 7)).Contains("-"), "-", "*")
            Dim links() As String = CStr(fields(f + 7)).Split(op(0))
            rec.CSRLinkFNames = New String(3) {}
            rec.CSRLinkOps = New String(3) {}
            If links.Length = 2 Then
                rec.CSRLinkFNames(0) = links(0)
                rec.CSRLinkFNames(1) = links(1)
                rec.CSRLinkOps = New String() {op, "+", "+", ""}
            End If
            db.AddRec(rec)
        Next
    End Sub

    ''' <summary>One listing format of the Coin listing file, its columns named by screen caption.</summary>
    Private Sub MakeListing(ByVal MainDir As String, ByVal name As String, ByVal columns() As String)
        Dim db As New ListFormatDB
        db.MainDir = MainDir & "Video\"
        db.FileName = TypeName
        db.FileExt = ".rpt"
        db.DB_ListFmtDBInit()
        Dim rec As ListFormatDB.ListFmtDBRecord = db.ListFmtDBRec
        rec.RepName = name
        rec.RepNumFields = columns.Length
        rec.RepIncludeGrid = True
        rec.RepIncludePageNo = True
        rec.RepPrtHeader = TypeName & " " & name
        For i As Integer = 1 To columns.Length
            rec.RepPLCap(i) = columns(i - 1)
            rec.RepPLLength(i) = 1440
            rec.RepPLFormat(i) = If(columns(i - 1) = "Cost" Or columns(i - 1).EndsWith("Value"), 2, 0)
        Next
        db.AddRec(rec)
    End Sub

    ''' <summary>One plain label style (three across, ten down on letter paper) with three fields.</summary>
    Private Sub MakeLabel(ByVal MainDir As String)
        Dim db As New ListFormatDB
        db.MainDir = MainDir & "Video\"
        db.FileName = TypeName
        db.FileExt = ".lbl"
        db.DB_LabelFmtDBInit()
        Dim rec As ListFormatDB.LabelFormatRecord = db.LabelFormatRec
        rec.LSDesc = "Plain"
        rec.LSVersion = "V8"
        rec.LSCols = 3
        rec.LSRows = 10
        rec.LSWidth = 2.625
        rec.LSHeight = 1
        rec.LSColDelta = 2.75
        rec.LSRowDelta = 1
        rec.LSTopOff = 0.5
        rec.LSLeftOff = 0.19
        rec.LSPageWidth = 8.5
        rec.LSPageHeight = 11
        Dim fields() As String = {"Coin Type", "Date", "Grade"}
        Dim types() As Integer = {5, 3, 4}
        Dim indexes() As Integer = {3, 1, 3}
        rec.RepNumFields = fields.Length
        For i As Integer = 1 To fields.Length
            rec.RepPLCap(i) = fields(i - 1)
            rec.RepPLFType(i) = types(i - 1)
            rec.RepPLIndex(i) = indexes(i - 1)
            rec.RepAsgField(i) = 1
            rec.RepFieldULX(i) = 0.1
            rec.RepFieldULY(i) = 0.1 + (i - 1) * 0.3
            rec.RepFieldWidth(i) = 2.4
            rec.RepFieldHeight(i) = 0.25
            rec.RepFieldFont(i) = "Times New Roman"
            rec.RepFieldFontSize(i) = 10
            rec.RepFieldFontColor(i) = Color.Black.ToArgb
        Next
        db.AddRecLabel(rec)
    End Sub

    ''' <summary>A choice list file: one record holding "text|value|text|value..." as its choices.</summary>
    Private Sub MakeCombo(ByVal folder As String, ByVal name As String, ByVal choices As String)
        Dim db As New ComboDB
        db.MainDir = folder
        db.FileName = name
        db.FileExt = ".cb8"
        db.DB_ComboDBInit()
        Dim rec As ComboDB.ComboDBRecord = db.ComboDBRec
        Dim part() As String = choices.Split("|"c)
        rec.ComboType = "n"
        rec.ComboNumFilled = part.Length \ 2 - 1
        For i As Integer = 0 To rec.ComboNumFilled
            rec.ComboDesc(i) = part(2 * i)
            rec.ComboValue(i) = CLng(part(2 * i + 1))
        Next
        db.AddRec(rec)
    End Sub

    ''' <summary>An item file (collection or catalogue) with its header at 3 and no items yet.</summary>
    Private Function NewItems(ByVal folder As String, ByVal name As String, ByVal ext As String, ByVal listing As String) As V5DB0
        Dim db As New V5DB0
        db.MainDir = folder
        db.FileName = name
        db.FileExt = ext
        db.DB_V5CB0DBInit()
        Dim hdr As New V5DB0.CollectHeaderDBRecord
        ReDim hdr.CollectSortNames(4), hdr.CollectGroupNames(4), hdr.CollectSortNums(4)
        ReDim hdr.CollectPars(15), hdr.CollectParameters(31), hdr.CollectTotals(31)
        hdr.CollectVersion = "V8.0.0"
        hdr.CollectType = TypeName
        hdr.CollectibleTypeName = TypeName
        hdr.CollectDisplayFormat = listing
        hdr.CollectUpdated = Today
        db.DBFilePutHdr(hdr)
        Return db
    End Function

    ''' <summary>The values of the catalogue's coins for one year, by grade, sorted by coin number.</summary>
    Private Sub MakeValues(ByVal folder As String)
        Dim db As New ValueDB
        db.MainDir = folder
        db.FileName = Series
        db.FileExt = ".vl8"
        db.DB_ValueDBInit()
        Dim grades() As Integer = {4, 8, 12, 20, 40, 50, 60, 63, 65}
        Dim prices()() As Decimal = {
            New Decimal() {40, 42, 44, 46, 50, 55, 70, 110, 215},
            New Decimal() {40, 42, 44, 46, 50, 55, 65, 75, 135},
            New Decimal() {38, 39, 40, 41, 42, 44, 50, 60, 110},
            New Decimal() {38, 39, 40, 41, 42, 45, 60, 90, 275}}
        For c As Integer = 0 To 3
            Dim rec As ValueDB.ValueDBRecord = db.ValueDBRec
            rec.ValueID = SeriesBase + c + 1
            rec.ValueYear = CInt(ValueYear)
            rec.ValueLatestQuarter = 1
            rec.ValuesAuthorized = New Boolean(4) {}
            rec.ValueGrades = New Integer(4, 32) {}
            rec.ValueVals = New Decimal(4, 32) {}
            rec.ValueSpec = New String(4, 32) {}
            rec.ValuesAuthorized(1) = True
            For g As Integer = 0 To grades.Length - 1
                rec.ValueGrades(1, g + 1) = grades(g)
                rec.ValueVals(1, g + 1) = prices(c)(g)
            Next
            db.AddRec(rec)
        Next
    End Sub
End Module
