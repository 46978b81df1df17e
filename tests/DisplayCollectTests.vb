Imports System.IO
Imports System.Windows.Forms
Imports DBSupportV8
Imports Infragistics.Win.UltraWinGrid
Imports Xunit

''' <summary>
''' The collection window driven as the start program opens it: a MainWindow on a fresh folder
''' (first-run data, the "My Collections\My Coins" collection), OpenCollection, then the menu's
''' calls; the grid and the collection file are read back.
''' </summary>
Public Class DisplayCollectTests
    ''' <summary>Adds coins ("type|date|mint[|money]", the money in every DBIC) to the collection.</summary>
    Friend Shared Sub AddCoins(ByVal t As TestFolder, ByVal ParamArray coins() As String)
        ' Each coin string is split on "|" into type (slot 3 of DBIS32), date (slot 1 of DBIS8)
        ' and mint (slot 14 of DBIS32). An optional fourth part is copied into all 16 DBIC
        ' entries. For example, "Dollar-Morgan|1881|S|10" gives DBIC(0) to DBIC(15) the value 10,
        ' and "Dollar-Morgan|1881|S" gives 0. CDec throws if the fourth part is not a number.
        Dim db As V5DB0 = Items(t)
        For Each coin As String In coins
            Dim p() As String = coin.Split("|"c)
            ' The record is cleared before each coin is filled in, so values written for the
            ' previous coin do not carry over into this one.
            db.ClearRecord()
            Dim r0 As V5DB0.V5CB0DBRecord = db.V5CB0DBRec
            r0.DBIS32(3) = p(0)
            r0.DBIS8(1) = p(1)
            r0.DBIS32(14) = p(2)
            r0.DBIL(1) = 1
            For i As Integer = 0 To 15
                r0.DBIC(i) = If(p.Length > 3, CDec(p(3)), 0D)
            Next
            ' Both record parts are passed to AddRec. Only the first is filled in here; the second
            ' is whatever ClearRecord left in V5CB1DBRec.
            db.AddRec(r0, db.V5CB1DBRec)
        Next
    End Sub

    ''' <summary>The start program on the test folder (its first run writes the data), with coins in My Coins.</summary>
    Private Shared Function Start(ByVal t As TestFolder, ByVal ParamArray coins() As String) As Global.Main.MainWindow
        ' The host must start before any coins are added, because its first run writes the data
        ' files that AddCoins then adds to. The coins go in before the collection is opened, so
        ' the window lists them when it loads.
        Dim host = StartHost(t)
        AddCoins(t, coins)
        Return host
    End Function

    ''' <summary>Opens My Coins from the Collections menu's call and waits for its rows.</summary>
    Private Shared Function OpenMyCoins(ByVal host As Global.Main.MainWindow, ByVal count As Integer) As DisplayCollect.DisplayCollect
        ' The collection is opened through the same call the Collections menu makes, and the
        ' window it shows is then taken from the host.
        host.OpenCollection("My Collections", "My Coins")
        Dim w As DisplayCollect.DisplayCollect = host.ActiveCollect()
        ' The wait needs both conditions: at least the given number of grid rows, and the UGBWait
        ' control hidden. With a count of 0, the wait depends only on UGBWait being hidden.
        Pump(Function() Grid(w).Rows.Count >= count AndAlso Not Part(Of Control)(w, "UGBWait").Visible)
        Return w
    End Function

    Private Shared Function Grid(ByVal w As Form) As UltraGrid
        ' Every grid lookup in these tests goes through this one control name.
        Return Part(Of UltraGrid)(w, "UltraGrid1")
    End Function

    ''' <summary>The grid's rows as "cell|cell|...".</summary>
    Private Shared Function Rows(ByVal w As Form) As List(Of String)
        ' Each row becomes one string of its cell texts, in the grid's cell order, joined by "|",
        ' so a test can match a row with Contains. Elsewhere, Cells(0) of a row is read as the
        ' item's record number.
        Dim list As New List(Of String)
        For Each r As UltraGridRow In Grid(w).Rows
            Dim cells As New List(Of String)
            For Each c As UltraGridCell In r.Cells
                cells.Add(c.Text)
            Next
            list.Add(String.Join("|", cells))
        Next
        Return list
    End Function


    ''' <summary>Calls a handler of the window (what its menu item or button runs).</summary>
    Private Shared Sub Handler(ByVal w As Form, ByVal name As String, Optional ByVal e As EventArgs = Nothing)
        ' The private handler is found by reflection and called with the window itself as sender,
        ' and with EventArgs.Empty when no arguments are given. A misspelled name makes GetMethod
        ' return Nothing, and the call then fails with a NullReferenceException. An exception
        ' thrown by the handler arrives wrapped in a TargetInvocationException.
        w.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(w, New Object() {w, If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>A menu item of the window by its designer name.</summary>
    Private Shared Function MenuItem(ByVal w As Form, ByVal name As String) As ToolStripItem
        ' Public is included in the binding flags alongside NonPublic, so the item is found
        ' whichever of the two the property is. A name that matches no property makes GetValue
        ' fail on Nothing.
        Return CType(w.GetType().GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public).GetValue(w), ToolStripItem)
    End Function

    ''' <summary>Answers every message box (OK unless told) while it lives; counts them.</summary>
    Private Class Answerer
        Implements IDisposable
        ''' <summary>
        ''' This count goes up once for each message box closed while the Answerer lives; the tests
        ''' assert on it.
        ''' </summary>
        Public Count As Integer
        ''' <summary>
        ''' Answer must be set before the message box appears, because each tick reads it when
        ''' closing a box.
        ''' </summary>
        Public Answer As DialogResult = DialogResult.OK
        ''' <summary>
        ''' The timer is a Windows Forms timer, so its ticks run on the UI thread. They still fire
        ''' while a handler is blocked inside a modal message box, because the box's own message
        ''' loop dispatches them.
        ''' </summary>
        Private ReadOnly Tick As New Timer With {.Interval = 100}
        Public Sub New()
            AddHandler Tick.Tick, Sub()
                                      ' The open forms are copied to a list first, because closing
                                      ' a form changes Application.OpenForms during the loop.
                                      For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                          ' A form counts as a message box when its type name
                                          ' contains "MessageBox". The box's DialogResult is set
                                          ' before it is closed, so the blocked caller receives
                                          ' Answer.
                                          If f.GetType().Name.Contains("MessageBox") Then Count += 1 : f.DialogResult = Answer : f.Close()
                                      Next
                                  End Sub
            Tick.Start()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Disposing stops the timer; message boxes shown afterwards are no longer answered.
            Tick.Dispose()
        End Sub
    End Class

    ''' <summary>Selects a grid row as a click does (active and selected).</summary>
    Private Shared Sub SelectRow(ByVal w As Form, ByVal i As Integer)
        ' The old selection is cleared so that only row i ends up selected. Several tests read the
        ' detail tabs of just that row.
        Grid(w).Selected.Rows.Clear()
        Grid(w).ActiveRow = Grid(w).Rows(i)
        Grid(w).Rows(i).Selected = True
        ' The selection handler is called directly, so the detail tabs are filled for this row
        ' whatever events the property changes above may or may not raise.
        Handler(w, "UltraGrid1_AfterSelectChange", New AfterSelectChangeEventArgs(GetType(UltraGridRow)))
        ' DoEvents processes queued messages before the caller reads the detail fields.
        Application.DoEvents()
    End Sub

    ''' <summary>The detail field (a one-line entry on the item tabs) showing this text.</summary>
    Private Shared Function DetailField(ByVal w As Form, ByVal text As String) As Control
        ' This returns the first match in a depth-first walk of the window's controls: a masked
        ' edit or text editor whose trimmed text equals the given text, and whose parent is not
        ' the UGBSearch box. Search fields are excluded this way. First throws
        ' InvalidOperationException when no control matches.
        Return All(w).First(Function(c) (TypeOf c Is Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit Or TypeOf c Is Infragistics.Win.UltraWinEditors.UltraTextEditor) AndAlso Trim(c.Text) = text AndAlso c.Parent.Name <> "UGBSearch")
    End Function

    Private Shared Function All(ByVal c As Control) As IEnumerable(Of Control)
        ' This walk is pre-order: each control comes before its own children, and siblings come in
        ' Controls order.
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(All(x)))
    End Function

    Private Shared Function ItemCount(ByVal t As TestFolder) As Integer
        ' The tests read items at record 4 and record 6, which puts two records per item after the
        ' first four. For example, 8 records give (8 − 4) / 2 = 2 items.
        Return CInt((Items(t).DBInfo.DBNumRecords - 4) / 2)
    End Function

    <Fact>
    Public Sub OpenAndList()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S", "Dollar-Morgan|1921|D")
            ' The Collections menu lists the group and its collection; its entry opens the window.
            Dim group = CType(CType(host.MainMenuStrip.Items(0), ToolStripMenuItem).DropDownItems(0), ToolStripMenuItem)
            Assert.Equal("My Collections", group.Text)
            group.DropDownItems(0).PerformClick()
            Dim w = host.ActiveCollect()
            Pump(Function() Grid(w).Rows.Count >= 2 AndAlso Not Part(Of Control)(w, "UGBWait").Visible)
            ' The expected title has two spaces before the listing format part.
            Assert.Equal("My Coins  (Listing Format - Standard)", w.Text)
            Assert.Equal(host.MainDir, w.GblMainDirectory)
            Assert.Equal(host.DataDir, w.GblDataDirectory)
            Assert.Equal("My Collections", w.GroupFolder)
            Assert.Equal(2, Grid(w).Rows.Count)
            Assert.Contains(Rows(w), Function(r) r.Contains("1881") And r.Contains("Dollar-Morgan"))
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub EditSavesRecord()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S", "Dollar-Morgan|1921|D")
            Dim w = OpenMyCoins(host, 2)
            SelectRow(w, 0)
            Dim field = DetailField(w, "Dollar-Morgan")
            field.Text = "Dollar-Trade"
            ' The field-changed handler is called directly, as the editor's change event would
            ' call it. The record is then read back from disk through a fresh Items(t).
            w.OnFieldChanged(field, EventArgs.Empty)
            Dim db = Items(t)
            ' Val reads the leading digits of the first cell as the record number. Text that does
            ' not start with a number gives 0.
            db.DBFileGet(CInt(Val(Grid(w).Rows(0).Cells(0).Text)))
            Assert.Equal("Dollar-Trade", Trim(db.V5CB0DBRec.DBIS32(3)))
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AddItem()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S")
            Dim w = OpenMyCoins(host, 1)
            SelectRow(w, 0)
            ' Only the tab field is changed, and no change handler is called. The new date takes
            ' effect only through AddItemsFromTabs.
            DetailField(w, "1881").Text = "1922"
            host.ActiveCollect().AddItemsFromTabs(-2)
            ' The grid is waited on for the second row before the file and the grid are checked.
            Pump(Function() Grid(w).Rows.Count = 2, 3000)
            Assert.Equal(2, ItemCount(t))
            Assert.Equal(2, Grid(w).Rows.Count)
            Assert.Contains(Rows(w), Function(r) r.Contains("1922"))
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SelectAllThenModifyAll()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S", "Dollar-Morgan|1921|D")
            Dim w = OpenMyCoins(host, 2)
            Handler(w, "SelectAllToolStripMenuItem_Click")
            ' The result of Pump is asserted, so the test fails if Modify All does not become
            ' enabled within the wait.
            Assert.True(Pump(Function() MenuItem(w, "ModifyAllToolStripMenuItem").Enabled, 3000))
            ' The Mint field (Tag: type 5, index 14) typed into, then Modify All Selected Items.
            All(w).First(Function(c) TypeOf c.Tag Is String AndAlso CStr(c.Tag).StartsWith("00050014")).Text = "O"
            ' After the handler runs, every grid row's record is read from disk and must hold the
            ' new mint "O".
            Handler(w, "ModifyAllToolStripMenuItem_Click")
            Dim db = Items(t)
            For Each r As UltraGridRow In Grid(w).Rows
                db.DBFileGet(CInt(Val(r.Cells(0).Text)))
                Assert.Equal("O", Trim(db.V5CB0DBRec.DBIS32(14)))
            Next
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAndUndo()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S", "Dollar-Morgan|1921|D")
            Dim w = OpenMyCoins(host, 2)
            SelectRow(w, 0)
            Using a As New Answerer
                Handler(w, "DeleteToolStripMenuItem_Click")
                ' The delete must raise exactly one message box while the Answerer is active.
                Assert.Equal(1, a.Count)
            End Using
            Assert.Equal(1, ItemCount(t))
            Assert.Equal(1, Grid(w).Rows.Count)
            ' The undo handler is given the clicked item through ToolStripItemClickedEventArgs,
            ' and mnuUndoDels selects undoing deletions. Both the file and the grid return to two
            ' items.
            Handler(w, "EditsToCurrentItemToolStripMenuItem_Click", New ToolStripItemClickedEventArgs(MenuItem(w, "mnuUndoDels")))
            Assert.Equal(2, ItemCount(t))
            Assert.Equal(2, Grid(w).Rows.Count)
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DeletedCollectionComesBackWithRestore()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S")
            Dim file As String = t.Path & "MyData/My Collections/My Coins.cl8"
            IO.File.Copy(file, t.Path & "MyData/My Collections/Other Coins.cl8")
            Dim w = OpenMyCoins(host, 1)
            Using a As New Answerer
                ' The collection deletion runs with its message boxes answered OK, and the My
                ' Coins file must then be gone.
                Handler(w, "DeleteToolStripMenuItem1_Click")
            End Using
            Assert.False(IO.File.Exists(file))
            host.OpenCollection("My Collections", "Other Coins")
            Dim other = host.ActiveCollect()
            Pump(Function() Not Part(Of Control)(other, "UGBWait").Visible)
            ' Here mnuUndoCols is the clicked item, so the edits handler restores deleted
            ' collections rather than deleted items.
            Handler(other, "EditsToCurrentItemToolStripMenuItem_Click", New ToolStripItemClickedEventArgs(MenuItem(other, "mnuUndoCols")))
            ' ItemCount reads through the same Items(t) that AddCoins wrote My Coins through. A
            ' count of 1 therefore means the My Coins file is back with its one coin.
            Assert.Equal(1, ItemCount(t))
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SearchByCriteria()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S", "Dollar-Morgan|1921|D")
            Dim w = host.OpenCollect("My Collections", "Search", "Search")
            Pump(Function() Grid(w).Rows.Count >= 2 AndAlso Not Part(Of Control)(w, "UGBWait").Visible)
            Assert.Equal(2, Grid(w).Rows.Count)
            Dim box = Part(Of Control)(w, "UGBSearch")
            Dim label = box.Controls.Cast(Of Control).First(Function(c) c.Text = "Date")
            ' The value field and the operator combo are tied to the label by having the same Top.
            ' Only a visible masked edit is taken for the value.
            Dim field = box.Controls.Cast(Of Control).First(Function(c) TypeOf c Is Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit AndAlso c.Top = label.Top AndAlso c.Visible)
            field.Text = "1921"
            box.Controls.Cast(Of Control).First(Function(c) TypeOf c Is Infragistics.Win.UltraWinEditors.UltraComboEditor AndAlso c.Top = label.Top).Text = "="
            Handler(w, "UBFindCollect_Click")
            Assert.Equal(1, Grid(w).Rows.Count)
            Assert.Contains("1921", Rows(w)(0))
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SortAndSave()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1921|D", "Dollar-Morgan|1881|S")
            Dim w = OpenMyCoins(host, 2)
            w.DisplaySortFind("Sort")
            Part(Of Control)(w, "UCMainSort").Text = "Date"
            ' DoEvents lets the sort chosen in UCMainSort reach the grid before the first row is
            ' checked.
            Application.DoEvents()
            Assert.Contains("1881", Rows(w)(0))
            Handler(w, "UBUpdateSorts_Click")
            Dim db = Items(t)
            ' The saved sort is read from the collection header on disk after UBUpdateSorts has
            ' run.
            db.DBFileGetHdr()
            Assert.Equal("Date", Trim(db.CollectHeaderDBRec.CollectSortNames(0)))
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ExportToText()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S", "Dollar-Morgan|1921|D")
            Dim w = OpenMyCoins(host, 2)
            Handler(w, "ExportToolStripMenuItem_Click")
            Handler(w, "UltraButton2_Click")
            Dim lines = File.ReadAllLines(t.Path & "MyData/CAExport.txt")
            Assert.Equal(2, lines.Length)
            Assert.Contains("1881", lines(0) & lines(1))
            Assert.Contains(vbTab, lines(0))
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ImportFromText()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S")
            Dim w = OpenMyCoins(host, 1)
            File.WriteAllText(t.Path & "Program/Import.txt", "Coin Type" & vbTab & "Date" & vbTab & "Mint" & vbCrLf & "Dollar-Peace" & vbTab & "1922" & vbTab & "S" & vbCrLf)
            Handler(w, "ImportDataFromOtherApplicationsToolStripMenuItem_Click")
            Handler(w, "UBGetFile_Click")
            Handler(w, "UBImport_Click")
            ' After import the file holds the original coin plus the imported one, and the grid
            ' shows the new row.
            Assert.Equal(2, ItemCount(t))
            Assert.Contains(Rows(w), Function(r) r.Contains("Dollar-Peace") And r.Contains("1922"))
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ImportWithoutImportFileIsRefused()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S")
            Dim w = OpenMyCoins(host, 1)
            Handler(w, "ImportDataFromOtherApplicationsToolStripMenuItem_Click")
            Using a As New Answerer
                Handler(w, "UBGetFile_Click")
                ' The test waits up to the given time for the message box to be answered before
                ' counting.
                Pump(Function() a.Count = 1, 3000)
                Assert.Equal(1, a.Count)
            End Using
            Handler(w, "UBImport_Click")
            Assert.Equal(1, ItemCount(t))
            Assert.Equal(1, Grid(w).Rows.Count)
            host.Close()
        End Using
    End Sub

    ''' <summary>Types a file name into the next file dialog and presses Enter (xdotool, as a user would).</summary>
    Private Shared Sub AnswerFileDialog(ByVal name As String)
        ' Mono's file dialog opens on the Desktop folder, and stops with a message where there is none.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
        ' The timer is armed before the handler that opens the dialog, because that handler blocks
        ' inside the modal dialog until it closes. The ticks run in the dialog's message loop.
        Dim tick As New Timer With {.Interval = 300}
        AddHandler tick.Tick, Sub()
                                  ' A form counts as the file dialog when its type name contains
                                  ' "DialogForm".
                                  If Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType().Name.Contains("DialogForm")) Then
                                      ' The timer disposes itself before typing, so it acts only
                                      ' once. It does not fire again while xdotool is running.
                                      tick.Dispose()
                                      ' WaitForExit keeps the order: the name is fully typed
                                      ' before Return is pressed.
                                      Process.Start("xdotool", "type --delay 20 '" & name & "'").WaitForExit()
                                      Process.Start("xdotool", "key Return").WaitForExit()
                                  End If
                              End Sub
        tick.Start()
    End Sub

    <Fact>
    Public Sub AttachRtfNote()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S", "Dollar-Morgan|1921|D")
            Dim w = OpenMyCoins(host, 2)
            Using rtb As New RichTextBox With {.Text = "A note"}
                ' The RichTextBox writes the note in RTF, so the attach handler reads a real RTF
                ' file.
                rtb.SaveFile(t.Path & "note.rtf")
            End Using
            SelectRow(w, 0)
            ' The dialog answer is armed before the attach handler runs, because the handler
            ' blocks in the dialog.
            AnswerFileDialog(t.Path & "note.rtf")
            Handler(w, "AttachDocumentToolStripMenuItem_Click")
            Dim db = Items(t)
            db.DBFileGet(CInt(Val(Grid(w).Rows(0).Cells(0).Text)))
            Assert.Equal(t.Path & "note.rtf", Trim(db.V5CB1DBRec.DBISNotePlus))
            Assert.Equal("A note", Part(Of Control)(w, "RTFNote").Text.Trim())
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub QuickReportToPdf()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S", "Dollar-Morgan|1921|D")
            Dim w = OpenMyCoins(host, 2)
            ' ReportSelect is given a new menu item with the text "My Report" as the clicked item,
            ' as if a report menu entry had been chosen.
            w.ReportSelect(w, New ToolStripItemClickedEventArgs(New ToolStripMenuItem("My Report")))
            Part(Of Control)(w, "UCQuickReport").Text = "My Report"
            Handler(w, "UBSaveQuickReport_Click")
            CType(Part(Of Control)(w, "UCEDetail"), Infragistics.Win.UltraWinEditors.UltraCheckEditor).Checked = True
            Part(Of Control)(w, "UTEPDFFileName").Text = "Coins"
            Handler(w, "UBCreatePDF_Click")
            ' A PDF of more than 1000 bytes under Program/Reports is taken as a report that was
            ' actually written.
            Assert.True(New FileInfo(t.Path & "Program/Reports/Coins.pdf").Length > 1000)
            host.Close()
        End Using
    End Sub

    ' Collection window: layout and loading

    ''' <summary>A record of the Coin listing formats file.</summary>
    Private Shared Function Listing(ByVal t As TestFolder, ByVal rec As Integer) As ListFormatDB.ListFmtDBRecord
        ' Every call opens the listing formats file afresh, so it reads what the window's handlers
        ' have already saved to disk.
        Dim db As New ListFormatDB
        db.MainDir = t.Dir & "Program\Video\"
        db.FileName = "Coin"
        db.FileExt = ".rpt"
        db.DB_ListFmtDBInit()
        db.DBFileGet(rec)
        Return db.ListFmtDBRec
    End Function

    <Fact>
    Public Sub NewFormatCopiesCurrentAndKeepsIt()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S")
            Dim w = OpenMyCoins(host, 1)
            ' Standard (record 3, 11 columns) is shown; the Database format (5 columns) is last.
            Part(Of Control)(w, "txtNewName").Text = "Mine"
            Handler(w, "UBOKName_Click")
            Dim mine = Listing(t, 5)
            Assert.Equal("Mine", Trim(mine.RepName))
            Assert.Equal(11, mine.RepNumFields)
            Assert.Equal("Inventory Code", Trim(mine.RepPLCap(11)))
            ' A column added next goes into Standard, which keeps its name.
            Part(Of Control)(w, "UCListFormat").Text = "Country"
            ' The column is added after the copy has been made, and it lands in Standard (record
            ' 3), which goes from 11 to 12 columns. Slot 11 still holds Inventory Code.
            Handler(w, "UBAddColumn_Click")
            Dim standard = Listing(t, 3)
            Assert.Equal("Standard", Trim(standard.RepName))
            Assert.Equal(12, standard.RepNumFields)
            Assert.Equal("Inventory Code", Trim(standard.RepPLCap(11)))
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SavedSortDirectionAfterUnlistedSortColumn()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S", "Dollar-Morgan|1921|D", "Dollar-Morgan|1900|O")
            ' The saved main sort names Country, which the Standard format does not list; the
            ' second sort is Date, descending.
            Dim db = Items(t)
            db.DBFileGetHdr()
            Dim h = db.CollectHeaderDBRec
            h.CollectSortNames(0) = "Country"
            h.CollectSortNames(1) = "Date"
            ' With three dates, the expected order is 1921, 1900, 1881, which is the descending
            ' order of the second sort. The main sort on Country, a column Standard does not list,
            ' must not stop this.
            h.CollectDirection1 = 2
            db.DBFilePutHdr(h)
            Dim w = OpenMyCoins(host, 3)
            Assert.Contains("1921", Rows(w)(0))
            Assert.Contains("1881", Rows(w)(2))
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ColumnMoveSavedInShortFormat()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S")
            Dim w = OpenMyCoins(host, 1)
            ' The Database format lists five columns, so its slots 6 and 7 have no caption.
            Part(Of Control)(w, "UCListFormatSelect").Text = "Database"
            ' The wait ends when the Grade column is gone from the grid, which the test takes as
            ' the Database format having loaded.
            Pump(Function() Not Grid(w).DisplayLayout.Bands(0).Columns.Exists("Grade"), 3000)
            ' Date (grid column 3) dragged in front of Coin Type.
            Dim col = Grid(w).DisplayLayout.Bands(0).Columns("Date")
            ' The asserts below show the mapping between grid position and caption slot. Visible
            ' position 2 corresponds to caption slot 1, so Date becomes slot 1 and Coin Type moves
            ' to slot 2.
            col.Header.VisiblePosition = 2
            ' The move handler is called directly with a Moved event that carries Date's header.
            Handler(w, "UltraGrid1_AfterColPosChanged1", New AfterColPosChangedEventArgs(PosChanged.Moved, {col.Header}))
            Dim database = Listing(t, 4)
            Assert.Equal("Date", Trim(database.RepPLCap(1)))
            Assert.Equal("Coin Type", Trim(database.RepPLCap(2)))
            host.Close()
        End Using
    End Sub

    ' Collection window: editing, search and values

    ''' <summary>Runs a search in the Search window: the row of this label gets the operator and the values (a second one for Between).</summary>
    Private Shared Function SearchFor(ByVal host As Global.Main.MainWindow, ByVal caption As String, ByVal op As String, ByVal ParamArray values() As String) As Form
        ' Each call opens a new Search window and waits until at least two rows are listed and
        ' UGBWait is hidden.
        Dim w = host.OpenCollect("My Collections", "Search", "Search")
        Pump(Function() Grid(w).Rows.Count >= 2 AndAlso Not Part(Of Control)(w, "UGBWait").Visible)
        Dim box = Part(Of Control)(w, "UGBSearch")
        Dim label = box.Controls.Cast(Of Control).First(Function(c) c.Text = caption)
        box.Controls.Cast(Of Control).First(Function(c) TypeOf c Is Infragistics.Win.UltraWinEditors.UltraComboEditor AndAlso c.Top = label.Top).Text = op
        ' The value fields on the label's row are ordered by Left, so the first value goes into
        ' the leftmost field. For Between, the values are the low bound and then the high bound.
        ' Passing more values than there are fields throws.
        Dim fields = box.Controls.Cast(Of Control).Where(Function(c) TypeOf c Is Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit AndAlso c.Top = label.Top).OrderBy(Function(c) c.Left).ToList()
        For i As Integer = 0 To values.Length - 1
            fields(i).Text = values(i)
        Next
        Handler(w, "UBFindCollect_Click")
        Return w
    End Function

    <Fact>
    Public Sub SearchBetweenKeepsLowBound()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S|10", "Dollar-Morgan|1921|D|30")
            Dim w = SearchFor(host, "Cost", "Between", "10", "20")
            Assert.Equal(1, Grid(w).Rows.Count)
            Assert.Contains("1881", Rows(w)(0))
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SearchDateAfter()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S", "Dollar-Morgan|1921|D")
            ' Purchase Date (type 12, index 1) made a search field; the 1881 coin bought 6/1/2010, the other has no date.
            Dim screen As New CollScreenDB With {.MainDir = t.Dir & "Program\Video\", .FileName = "Coin", .FileExt = ".vsd"}
            screen.DB_CollScreenDBInit()
            ' The screen records are scanned from record 4 to the last one, and the record whose
            ' caption is Purchase Date is marked as a search field.
            For j As Integer = 4 To CInt(screen.DBInfo.DBNumRecords) - 1
                screen.DBFileGet(j)
                If Trim(screen.CollScreenDBRec.CSRScreenCap) = "Purchase Date" Then
                    Dim rec = screen.CollScreenDBRec
                    rec.CSRSearchField = 1
                    screen.DBFilePut(j, rec)
                End If
            Next
            Dim db = Items(t)
            ' Record 4 is the first coin added, the 1881 one.
            db.DBFileGet(4)
            Dim r0 = db.V5CB0DBRec
            r0.DB0Date(1) = #6/1/2010#
            db.DBFilePut(4, r0, db.V5CB1DBRec)
            Dim w = SearchFor(host, "Purchase Date", ">", "1/1/2005")
            ' Only one row is expected, so the coin with no purchase date is not matched by ">".
            Assert.Equal(1, Grid(w).Rows.Count)
            Assert.Contains("1881", Rows(w)(0))
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ValidateCoinWithOnlyFrontPicture()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S")
            ' A front picture from the catalogue (".a01") and no back picture.
            Dim db = Items(t)
            db.DBFileGet(4)
            Dim r1 = db.V5CB1DBRec
            r1.DBIS64Pic(0) = "1881S.a01"
            r1.DBIS64Pic(1) = ""
            db.DBFilePut(4, db.V5CB0DBRec, r1)
            Dim w = OpenMyCoins(host, 1)
            Using a As New Answerer
                Handler(w, "UBValidate_Click")
                Assert.Equal(0, a.Count)
            End Using
            db.DBFileGet(4)
            Assert.True(db.V5CB0DBRec.DBIL(15) > 0)
            host.Close()
        End Using
    End Sub

    ' Collection window: reports, lots, import and export

    <Fact>
    Public Sub GridMenuKeepsLinksOfCurrentItem()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S")
            Dim db = Items(t)
            db.DBFileGet(4)
            Dim r1 As V5DB0.V5CB1DBRecord = db.V5CB1DBRec
            r1.DBIS64Pic(10) = "http://first.example"
            db.DBFilePut(4, db.V5CB0DBRec, r1)
            Dim w = OpenMyCoins(host, 1)
            SelectRow(w, 0)
            ' The grid menu's "Clear Groups and Sorts", then a second link attached to the item.
            w.GetType().GetMethod("MnuFormat_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(w, New Object() {MenuItem(w, "mnuUnGroup"), EventArgs.Empty})
            w.AttachLink("http://second.example")
            ' A fresh Items(t) is taken so that the record is read as the window saved it.
            db = Items(t)
            db.DBFileGet(CInt(Val(Grid(w).Rows(0).Cells(0).Text)))
            Assert.Equal("http://first.example", Trim(db.V5CB1DBRec.DBIS64Pic(10)))
            ' The second link goes into slot 11, and the first link stays in slot 10.
            Assert.Equal("http://second.example", Trim(db.V5CB1DBRec.DBIS64Pic(11)))
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ImportWarnsOfUnknownHeadingWithOneDataLine()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S")
            Dim w = OpenMyCoins(host, 1)
            File.WriteAllText(t.Path & "Program/Import.txt", "Coin Type" & vbTab & "Colour" & vbCrLf & "Dollar-Peace" & vbTab & "Red" & vbCrLf)
            Handler(w, "ImportDataFromOtherApplicationsToolStripMenuItem_Click")
            Handler(w, "UBGetFile_Click")
            Using a As New Answerer
                Handler(w, "UBAssignColumns_Click")
                Pump(Function() a.Count = 1, 3000)
                Assert.Equal(1, a.Count)
            End Using
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub PdfWithoutHeaderFileIsNotPublished()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S")
            Dim w = OpenMyCoins(host, 1)
            File.Delete(t.Path & "Program/Reports/Header.txt")
            CType(Part(Of Control)(w, "UCEDetail"), Infragistics.Win.UltraWinEditors.UltraCheckEditor).Checked = True
            Part(Of Control)(w, "UTEPDFFileName").Text = "Coins"
            Using a As New Answerer
                Handler(w, "UBCreatePDF_Click")
                Pump(Function() a.Count = 1, 3000)
                Assert.Equal(1, a.Count)
            End Using
            Assert.False(File.Exists(t.Path & "Program/Reports/Coins.pdf"))
            host.Close()
        End Using
    End Sub

    ' Collection window: pictures and sets

    <Fact>
    Public Sub ShortCataloguePictureNameIsShown()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S", "Dollar-Morgan|1921|D")
            ' Bare catalogue picture names: five characters on the first item, three on the second.
            GalleriesTests.Picture(t.Path & "Program/StdDB/United States Coin/Images/12345.a01", 12)
            GalleriesTests.Picture(t.Path & "Program/StdDB/United States Coin/Images/123.a01", 24)
            Dim db = Items(t)
            ' Records 4 and 6 are the first and second items. Only the bare picture names, five
            ' and three characters long, are stored in them.
            For Each item In {New With {.Rec = 4, .Pic = "12345"}, New With {.Rec = 6, .Pic = "123"}}
                db.DBFileGet(item.Rec)
                Dim r1 = db.V5CB1DBRec
                r1.DBIS64Pic(0) = item.Pic
                db.DBFilePut(item.Rec, db.V5CB0DBRec, r1)
            Next
            Dim w = OpenMyCoins(host, 2)
            Dim box = Part(Of Control)(w, "UGB0").Controls.OfType(Of Infragistics.Win.UltraWinEditors.UltraPictureBox)().First(Function(b) CStr(b.Tag) = "0")
            ' This maps a record number to its grid row index through the first cell, because the
            ' grid's order need not follow the record order.
            Dim rowOf = Function(rec As Integer) Grid(w).Rows.Cast(Of UltraGridRow)().First(Function(r) Val(r.Cells(0).Text) = rec).Index
            SelectRow(w, rowOf(4))
            Assert.Equal(12, CType(box.Image, Drawing.Image).Width)
            SelectRow(w, rowOf(6))
            ' The three-character name must also load a picture, and the 24-pixel width shows it
            ' is 123.a01.
            Assert.NotNull(box.Image)
            Assert.Equal(24, CType(box.Image, Drawing.Image).Width)
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ScanImageStoresOnlyCapturedPicture()
        Using t As New TestFolder
            Dim host = Start(t, "Dollar-Morgan|1881|S")
            Dim w = OpenMyCoins(host, 1)
            SelectRow(w, 0)
            ' The flag is shared with the timer below, which writes a captured picture only while
            ' it is True.
            Dim capture As Boolean = False
            Dim tick As New Timer With {.Interval = 100}
            AddHandler tick.Tick, Sub()
                                      ' Each form is handled as Object, so StorePath and FileName
                                      ' are read through late binding.
                                      For Each f As Object In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType().Name = "VideoForm").ToList()
                                          ' The picture file is written at the path the capture
                                          ' form names, with backslashes turned into slashes,
                                          ' before the form is closed.
                                          If capture Then GalleriesTests.Picture(CStr(f.StorePath & "My Images\" & f.FileName).Replace("\", "/"), 16)
                                          f.Close()
                                      Next
                                  End Sub
            tick.Start()
            ' The attach handler is called with ScanImageMenuItem as sender, which opens the
            ' capture form that the timer then closes.
            Dim scan = Sub() w.GetType().GetMethod("AttachPicture_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(w, New Object() {MenuItem(w, "ScanImageMenuItem"), EventArgs.Empty})
            Dim db = Items(t)
            ' The capture form closed without capturing: the item keeps no picture.
            scan()
            db.DBFileGet(4)
            Assert.Equal("", Trim(db.V5CB1DBRec.DBIS64Pic(0)))
            ' A picture captured: its path is stored.
            capture = True
            scan()
            ' The timer is disposed only after the second scan, because both scans need the
            ' capture form closed for them.
            tick.Dispose()
            db.DBFileGet(4)
            ' The expected file name holds the item's type, date and mint, and the file sits under
            ' the data directory's My Images folder.
            Assert.Equal(host.DataDir & "My Images\Dollar-Morgan1881S000.jpg", Trim(db.V5CB1DBRec.DBIS64Pic(0)))
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SetRollUpFillsDenominationField()
        Using t As New TestFolder
            Dim host = StartHost(t)
            ' The catalogue's set, and in My Coins a set item (no denomination) with one component.
            Dim sets As New V5DB0 With {.MainDir = t.Dir & "Program\StdDB\United States Coin\", .FileName = "Commemorative-Sets", .FileExt = ".ty8"}
            sets.DB_V5CB0DBInit()
            sets.ClearRecord()
            Dim s0 = sets.V5CB0DBRec
            s0.DBIS32(3) = "Mint Set"
            s0.DBIS8(1) = "1881"
            sets.AddRec(s0, sets.V5CB1DBRec)
            Dim db = Items(t)
            ' The component carries the denomination "$1" and "Other" in slot 0 of DBIS32. The set
            ' item has both of these empty.
            For Each item In {New With {.Type = 1, .Name = "Mint Set", .Denom = "", .Other = ""}, New With {.Type = -1, .Name = "Dollar-Morgan", .Denom = "$1", .Other = "Other"}}
                db.ClearRecord()
                Dim r0 = db.V5CB0DBRec
                r0.DB0Type = item.Type
                r0.DBIS32(3) = item.Name
                r0.DBIS8(1) = "1881"
                r0.DBIS32(29) = item.Denom
                r0.DBIS32(0) = item.Other
                r0.DBIL(1) = 1
                db.AddRec(r0, db.V5CB1DBRec)
            Next
            ' Opening asks to convert the sets; OK rolls the component up into the set.
            Using a As New Answerer
                ' The window is opened inside the Answerer because the question about converting
                ' the sets appears while the collection loads.
                OpenMyCoins(host, 1)
                Assert.Equal(1, a.Count)
            End Using
            ' After the roll-up, one item is left. It is the set at record 4, which now holds the
            ' component's denomination and still has an empty slot 0.
            Assert.Equal(1, ItemCount(t))
            db = Items(t)
            db.DBFileGet(4)
            Assert.Equal("Mint Set", Trim(db.V5CB0DBRec.DBIS32(3)))
            Assert.Equal("$1", Trim(db.V5CB0DBRec.DBIS32(29)))
            Assert.Equal("", Trim(db.V5CB0DBRec.DBIS32(0)))
            host.Close()
        End Using
    End Sub
End Class
