Imports System.Windows.Forms
Imports DBSupportV8
Imports Xunit

''' <summary>
''' The insurance and estate window opened as the start program's menu does (ShowInsureEstate with
''' the caption); its buttons' handlers are called and the preferences and estate files read back.
''' </summary>
Public Class InsureEstateTests
    ''' <summary>
    ''' Calls the named non-public handler with the looked-up control as sender, so a handler shared
    ''' by several buttons can tell which one was pressed; a misspelt handler name leaves GetMethod
    ''' returning Nothing and the Invoke call throws.
    ''' </summary>
    Private Shared Sub Click(ByVal w As Form, ByVal handler As String, ByVal button As String)
        w.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(w, New Object() {Part(Of Control)(w, button), EventArgs.Empty})
        ' Lets the messages queued by the handler run before the caller asserts on controls or
        ' files.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Reads the preferences from disk through a fresh Defaults object on every call, so an
    ''' assertion sees what the window saved rather than what it holds in memory; record 4 is the
    ''' one whose fields the tests check.
    ''' </summary>
    Private Shared Function Prefs(ByVal t As TestFolder) As Defaults.DefaultDBRecord
        Dim p As New Defaults
        p.MainDir = t.Dir & "Program\"
        p.DB_DefaultDBInit()
        p.DBFileGet(4)
        Return p.DefaultDBRec
    End Function

    ''' <summary>A collection with the header of My Coins and items of (insured for, unit value, quantity).</summary>
    Private Shared Sub MakeCollection(ByVal t As TestFolder, ByVal name As String, ByVal insured As Integer, ByVal items()() As Decimal)
        ' My Coins is opened only to read its header, which the new collection then gets as its
        ' own header.
        Dim src As New V5DB0
        src.MainDir = t.Dir & "MyData\My Collections\"
        src.FileName = "My Coins"
        src.FileExt = ".cl8"
        src.DB_V5CB0DBInit()
        src.DBFileGetHdr()
        Dim db As New V5DB0
        db.MainDir = src.MainDir
        db.FileName = name
        db.FileExt = ".cl8"
        db.DB_V5CB0DBInit()
        db.DBFilePutHdr(src.CollectHeaderDBRec)
        db.DBInfo.DBNumRecords = 4
        For Each item As Decimal() In items
            db.ClearRecord()
            Dim r0 As V5DB0.V5CB0DBRecord = db.V5CB0DBRec
            r0.DBIS32(3) = "Dollar-Morgan"
            ' The insured amount goes into the currency slot the caller names (3 here, the same
            ' slot the Insured for field's CSRSMDI points at); an item given 0 there is left out
            ' of the scheduled totals.
            r0.DBIC(insured) = item(0)
            r0.DBIC(1) = item(1)
            r0.DBIL(1) = CInt(item(2))
            ' The lot value is filled in by the test as unit value times quantity, e.g. 120 x 2 =
            ' 240 for the first item of Insured A.
            r0.DBICCalc(1) = item(1) * item(2)
            db.AddRec(r0, db.V5CB1DBRec)
        Next
    End Sub

    <Fact>
    Public Sub BlanketPolicySaved()
        Using t As New TestFolder
            Dim host = StartHost(t)
            ' The caption chooses the panel: Insurance Planning shows UGBInsurance, while Estate
            ' Planning, used in HeirAddedAndDeleted, shows UGBEstate.
            Dim w = host.ShowInsureEstate("Insurance Planning")
            Application.DoEvents()
            Assert.True(Part(Of Control)(w, "UGBInsurance").Visible)
            Part(Of Control)(w, "UTETotal").Text = "12500"
            Part(Of Control)(w, "UTECost").Text = "300"
            Part(Of Control)(w, "UTEPolicyNum").Text = "P-77"
            Part(Of Control)(w, "UTECompany").Text = "Acme Mutual"
            ' Saving writes the four text boxes to the preferences record, which Prefs rereads;
            ' the plain text 12500 comes back as the decimal 12500.
            Click(w, "UBSavePrintPref_Click", "UBSavePrintPref")
            Assert.Equal(12500D, CDec(Prefs(t).IBlanketCoverage))
            Assert.Equal("Acme Mutual", Trim(Prefs(t).ICompany))
            w.Close()
            ' Reopening the window after Close shows the values are loaded from the file, and the
            ' total comes back formatted as currency, 12500 becoming $12,500.
            w = host.ShowInsureEstate("Insurance Planning")
            Application.DoEvents()
            Assert.Equal("$12,500", Part(Of Control)(w, "UTETotal").Text)
            Assert.Equal("P-77", Part(Of Control)(w, "UTEPolicyNum").Text)
            host.Close()
        End Using
    End Sub

    ''' <summary>
    ''' The Coin screen gains an "Insured for" field (currency slot 3); two collections hold
    ''' items, some insured: the scheduled totals are the insured items' count, insured sums and
    ''' lot values (unit value x quantity) over both.
    ''' </summary>
    <Fact>
    Public Sub ScheduledTotalsFromCollections()
        Using t As New TestFolder
            Dim host = StartHost(t)
            Dim screen As New CollScreenDB
            screen.MainDir = t.Dir & "Program\Video\"
            screen.FileName = "Coin"
            screen.FileExt = ".vsd"
            screen.DB_CollScreenDBInit()
            ' The last existing field record of the Coin screen is read and used as the template
            ' for the new field.
            screen.DBFileGet(CInt(screen.DBInfo.DBNumRecords) - 1)
            Dim rec As CollScreenDB.CollScreenDBRecord = screen.CollScreenDBRec
            rec.CSRScreenCap = "Insured for"
            rec.CSRSMDN = 2
            rec.CSRSMDI = 3
            ' The new field's ID is the record count read before AddRec, one past the index of the
            ' last record just read.
            rec.CSRFieldID = screen.DBInfo.DBNumRecords
            screen.AddRec(rec)
            ' Insured A: 500 on 120 x 2 and an uninsured 999 x 1; Insured B: 1000 on 300 x 3 and
            ' 250 on 45.50 x 1.
            MakeCollection(t, "Insured A", 3, {New Decimal() {500, 120, 2}, New Decimal() {0, 999, 1}})
            MakeCollection(t, "Insured B", 3, {New Decimal() {1000, 300, 3}, New Decimal() {250, 45.5D, 1}})
            Dim w = host.ShowInsureEstate("Insurance Planning")
            Application.DoEvents()
            ' Update gathers the scheduled totals from both collections and stores them in the
            ' preferences.
            Click(w, "UBUpdate_Click", "UBUpdate")
            ' Three pieces are insured (500, 1000, 250); the 999 item with 0 insured counts toward
            ' none of the three totals.
            Assert.Equal(3, CInt(Prefs(t).IScheduledPieces))
            ' IScheduledAmount holds the insured items' lot values, 120 x 2 + 300 x 3 + 45.50 x 1
            ' = 1185.50, which ULActual also shows; IScheduledValue holds their insured sums, 500
            ' + 1000 + 250 = 1750.
            Assert.Equal(240D + 900D + 45.5D, CDec(Prefs(t).IScheduledAmount))
            Assert.Equal(1750D, CDec(Prefs(t).IScheduledValue))
            Assert.Equal("$1,185.50", Part(Of Control)(w, "ULActual").Text)
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub HeirAddedAndDeleted()
        Using t As New TestFolder
            Dim host = StartHost(t)
            Dim w = host.ShowInsureEstate("Estate Planning")
            Application.DoEvents()
            Assert.True(Part(Of Control)(w, "UGBEstate").Visible)
            Part(Of Control)(w, "UTENewHeir").Text = "Alice"
            ' One handler, UBAddMethod_Click, serves the add-heir, add-method and delete-heir
            ' buttons; the sender passed by Click selects the action.
            Click(w, "UBAddMethod_Click", "UBNewHeir")
            Part(Of Control)(w, "UTENewHeir").Text = "Bob"
            Click(w, "UBAddMethod_Click", "UBNewHeir")
            Part(Of Control)(w, "UTENewMethod").Text = "Auction"
            Click(w, "UBAddMethod_Click", "UBAddMethod")
            Dim estate As New EstateDB
            estate.MainDir = t.Dir & "MyData\"
            estate.FileName = "Estate"
            estate.FileExt = ".ms8"
            estate.DB_EstateDBInit()
            Dim names As New List(Of String)
            ' Reads the estate records from index 3 to the end; heirs carry EsType H with the name
            ' in EsHeirName, sale methods EsType S with it in EsLiqType.
            For i As Integer = 3 To CInt(estate.DBInfo.DBNumRecords) - 1
                estate.DBFileGet(i)
                names.Add(estate.EstateDBRec.EsType & ":" & Trim(If(estate.EstateDBRec.EsType = "H", estate.EstateDBRec.EsHeirName, estate.EstateDBRec.EsLiqType)))
            Next
            Assert.Equal(New String() {"H:Alice", "H:Bob", "S:Auction"}, names.ToArray())
            Dim heirs = Part(Of Infragistics.Win.UltraWinEditors.UltraComboEditor)(w, "UCEHeir")
            ' UDSHeirs is not public, so it is read through reflection; the same Rows collection
            ' is checked again after the delete, so it must reflect later changes to the data
            ' source.
            Dim rows = CType(w.GetType().GetProperty("UDSHeirs", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(w), Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows
            Assert.Equal(2, rows.Count)
            Assert.Equal("Bob", CStr(rows(1).GetCellValue(0)))
            ' The choice list of heirs the item screens offer.
            Dim combo As New ComboDB
            combo.MainDir = t.Dir & "Program\Combos\"
            combo.FileName = "Heir"
            combo.FileExt = ".cb8"
            combo.DB_ComboDBInit()
            combo.DBFileGet(3)
            ' The Heir combo file's record 3 holds the heirs in ComboDesc, and the entry at
            ' ComboNumFilled is the last one added, Bob after Alice.
            Assert.Equal("Bob", Trim(combo.ComboDBRec.ComboDesc(combo.ComboDBRec.ComboNumFilled)))
            ' Delete Alice.
            heirs.SelectedIndex = 0
            Application.DoEvents()
            Click(w, "UBAddMethod_Click", "UBDeleteHeir")
            Assert.Equal(1, rows.Count)
            Assert.Equal("Bob", CStr(rows(0).GetCellValue(0)))
            ' The estate summary: Bob's items counted into his record, then the summary window.
            Dim coins As New V5DB0
            coins.MainDir = t.Dir & "MyData\My Collections\"
            coins.FileName = "My Coins"
            coins.FileExt = ".cl8"
            coins.DB_V5CB0DBInit()
            coins.ClearRecord()
            Dim r0 As V5DB0.V5CB0DBRecord = coins.V5CB0DBRec
            Dim r1 As V5DB0.V5CB1DBRecord = coins.V5CB1DBRec
            ' A coin assigned to Bob through DBIEstate32(0) with a lot value of 75, which Summary
            ' must count into Bob's estate record.
            r0.DBICCalc(1) = 75
            r1.DBIEstate32(0) = "Bob"
            coins.AddRec(r0, r1)
            Click(w, "UBSummary_Click", "UBSummary")
            ' The EstateDB object is initialised again before reading so the record the summary
            ' rewrote is picked up; its index comes from the remaining heir row's Tag.
            estate.DB_EstateDBInit()
            estate.DBFileGet(CInt(rows(0).Tag))
            Assert.Equal(1L, CLng(estate.EstateDBRec.EsHeirNumItems))
            Assert.Equal(75L, CLng(estate.EstateDBRec.EsHeirTotalValue))
            Assert.Contains(host.MdiChildren, Function(f) f.Text = "Estate Summary" And f.GetType().Name = "CollectionProcessing")
            host.Close()
        End Using
    End Sub
End Class
