Imports System.IO
Imports DBSupportV8
Imports Xunit

''' <summary>
''' The screen designer driven as the start program opens it (MainDir and the collectible type),
''' on a Video\Coin.vsd with the fields Date, Mint and Denomination. Its message boxes are closed
''' by a timer.
''' </summary>
Public Class ScreenCustomizeTests
    ''' <summary>
    ''' A left-button press at (0,0) with one click, used for the down and up events; only the move
    ''' events in the drag tests carry a position.
    ''' </summary>
    Private Shared ReadOnly Left1 As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)

    ''' <summary>
    ''' Lookups and handler clicks go through DisplayDBTests, so this class drives controls the same
    ''' way the display tests do.
    ''' </summary>
    Private Shared Function Part(form As Object, name As String) As Object
        Return DisplayDBTests.Part(form, name)
    End Function

    Private Shared Sub Click(form As Object, handler As String)
        DisplayDBTests.Click(form, handler)
    End Sub

    ''' <summary>Opens the designer and picks the Coin screen in its tree.</summary>
    Private Shared Function OpenScreen(main As String, Optional pick As Boolean = True) As ScreenCustomize.ScreenCustomize
        ' The directories and the collectible type are set before Show, so anything the form does
        ' while it is shown already sees them. When pick is False the tree is left with no active
        ' node.
        Dim sc As New ScreenCustomize.ScreenCustomize
        sc.MainDir = main
        sc.GblMainDirectory = main
        sc.CollectibleType = "Coin"
        sc.Show()
        If pick Then
            Dim tree = CType(Part(sc, "UTreeDB"), Infragistics.Win.UltraWinTree.UltraTree)
            tree.ActiveNode = tree.Nodes.First(Function(n) n.Text = "Coin")
            ' Setting ActiveNode alone doesn't run the handler from here, so AfterSelect is
            ' invoked by reflection with the tree as sender and Nothing as its event args. This
            ' works only while the handler doesn't read its args.
            sc.GetType().GetMethod("UTreeDB_AfterSelect", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(sc, New Object() {tree, Nothing})
        End If
        Return sc
    End Function

    ''' <summary>The caption control of a field, clicked as the user picks it.</summary>
    Private Shared Function PickLabel(sc As ScreenCustomize.ScreenCustomize, caption As String) As Control
        ' deLabels is read late bound: each entry's DataCap is the caption control, and a left
        ' mouse-up on it is how the designer selects the field. Nothing comes back when no trimmed
        ' caption matches, and callers that then use the result fail.
        For Each l In CType(Part(sc, "deLabels"), Collection)
            If Trim(l.DataCap.Text) = caption Then
                sc.OnDataClickUp(l.DataCap, Left1)
                Return l.DataCap
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>The stored definition of a field (record 4 is the first).</summary>
    Private Shared Function Field(main As String, rec As Integer) As CollScreenDB.CollScreenDBRecord
        ' A fresh CollScreenDB is opened on Video\Coin.vsd on each call, so the record is what the
        ' designer wrote to disk, not its in-memory copy. On the three-field screen Date is record
        ' 4, Mint is 5 and Denomination is 6.
        Dim sd As New CollScreenDB With {.MainDir = main & "Video\", .FileName = "Coin", .FileExt = ".vsd"}
        sd.DB_CollScreenDBInit()
        sd.DBFileGet(rec)
        Return sd.CollScreenDBRec
    End Function

    ''' <summary>
    ''' Counts every record in the file, not just fields. The made three-field screen holds 7, so
    ''' one added field gives 8 and lands at record 7.
    ''' </summary>
    Private Shared Function Records(main As String) As Integer
        Dim sd As New CollScreenDB With {.MainDir = main & "Video\", .FileName = "Coin", .FileExt = ".vsd"}
        sd.DB_CollScreenDBInit()
        Return sd.DBInfo.DBNumRecords
    End Function

    ''' <summary>
    ''' The fields are written in this order, which is what puts Date, Mint and Denomination at
    ''' records 4, 5 and 6. The backslash form of the folder is returned because the designer's
    ''' MainDir takes it.
    ''' </summary>
    Private Shared Function MakeMain(f As TestFolder) As String
        DisplayDBTests.MakeScreen(f.Dir, "Date", "Mint", "Denomination")
        Return f.Dir
    End Function

    <Fact>
    Public Sub AddedFieldIsStored()
        ' The three Using resources are disposed in reverse order: the designer closes first, then
        ' the message-box closer, then the folder is deleted.
        Using f As New TestFolder, t = DisplayDBTests.CloseMessageBoxes(), sc = OpenScreen(MakeMain(f))
            Dim before As Integer = sc.deFields.Count
            Part(sc, "UTELabel").Text = "Pedigree"
            Dim types = CType(Part(sc, "UCDataType"), Infragistics.Win.UltraWinGrid.UltraCombo)
            ' Row 7 of the type list is the type the asserts expect to store as CSRSMDN 5 with
            ' CSRSMDI 0.
            types.SelectedRow = types.Rows(7)
            Click(sc, "UBAddField_Click_1")
            Assert.Equal(8, Records(f.Dir))
            Dim r = Field(f.Dir, 7)
            Assert.Equal("Pedigree", Trim(r.CSRScreenCap))
            Assert.Equal(5, r.CSRSMDN)
            Assert.Equal(0, r.CSRSMDI)
            ' The designer's in-memory field list must grow by one as well as the file.
            Assert.Equal(before + 1, sc.deFields.Count)
        End Using
    End Sub

    <Fact>
    Public Sub AddWithoutLabelIsRefused()
        Using f As New TestFolder, t = DisplayDBTests.CloseMessageBoxes(), sc = OpenScreen(MakeMain(f))
            Dim before As Integer = Records(f.Dir)
            ' With an empty label the add must write nothing, so the record count stays at its
            ' value from before; the box the refusal raises is closed by t.
            Part(sc, "UTELabel").Text = ""
            Dim types = CType(Part(sc, "UCDataType"), Infragistics.Win.UltraWinGrid.UltraCombo)
            types.SelectedRow = types.Rows(7)
            Click(sc, "UBAddField_Click_1")
            Assert.Equal(before, Records(f.Dir))
        End Using
    End Sub

    <Fact>
    Public Sub SafeModeGuardsDeleteAndModify()
        Using f As New TestFolder, t = DisplayDBTests.CloseMessageBoxes(), sc = OpenScreen(MakeMain(f))
            ' The Safe box starts ticked, which keeps delete and modify disabled. Unticking it
            ' enables both, and ticking it again disables delete.
            Assert.False(Part(sc, "UBDeleteField").Enabled)
            Assert.False(Part(sc, "UBModifyField").Enabled)
            Part(sc, "UCESafe").Checked = False
            Assert.True(Part(sc, "UBDeleteField").Enabled)
            Assert.True(Part(sc, "UBModifyField").Enabled)
            Part(sc, "UCESafe").Checked = True
            Assert.False(Part(sc, "UBDeleteField").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub DeletedFieldIsMarked()
        Using f As New TestFolder, t = DisplayDBTests.CloseMessageBoxes(), sc = OpenScreen(MakeMain(f))
            ' The field is picked while Safe is still ticked; only the delete itself needs Safe
            ' off.
            Dim cap = PickLabel(sc, "Mint")
            Part(sc, "UCESafe").Checked = False
            Click(sc, "UBDeleteField_Click_1")
            ' A deleted field's record stays in the file with its caption overwritten, so later
            ' fields keep their record numbers and Date stays at 4.
            Assert.Equal("DELETEDFIELD", Trim(Field(f.Dir, 5).CSRScreenCap))
            Assert.Equal("Date", Trim(Field(f.Dir, 4).CSRScreenCap))
            Assert.False(cap.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ModifyFieldStoresTheNewCaption()
        Using f As New TestFolder, t = DisplayDBTests.CloseMessageBoxes(), sc = OpenScreen(MakeMain(f))
            PickLabel(sc, "Mint")
            Part(sc, "UCESafe").Checked = False
            Part(sc, "UTELabel").Text = "Mint Mark"
            Click(sc, "UBModifyField_Click_1")
            ' Modify writes the label box's text over the caption of the field picked earlier,
            ' which is Mint at record 5.
            Assert.Equal("Mint Mark", Trim(Field(f.Dir, 5).CSRScreenCap))
        End Using
    End Sub

    <Fact>
    Public Sub DraggedFieldKeepsItsPosition()
        Using f As New TestFolder, t = DisplayDBTests.CloseMessageBoxes(), sc = OpenScreen(MakeMain(f))
            Dim cap = PickLabel(sc, "Date")
            sc.OnDataClickDown(cap, Left1)
            ' A drag is down, move and up on the same caption. The move's position (45,33) is what
            ' shifts the field away from the left of 10 that the asserts take the made screen to
            ' give it.
            sc.OnDataClickMove(cap, New MouseEventArgs(MouseButtons.Left, 0, 45, 33, 0))
            sc.OnDataClickUp(cap, Left1)
            Dim r = Field(f.Dir, 4)
            Assert.NotEqual(10, r.CSRLL)
            ' The stored left is the caption's left rounded down to a multiple of 4; a left of 47,
            ' for example, is stored as 44.
            Assert.Equal(cap.Left - cap.Left Mod 4, r.CSRLL)
        End Using
    End Sub

    <Fact>
    Public Sub MoveCloserAwayAndToAnotherTab()
        Using f As New TestFolder, t = DisplayDBTests.CloseMessageBoxes(), sc = OpenScreen(MakeMain(f))
            PickLabel(sc, "Mint")
            Part(sc, "UTELabel").Text = "Mint"
            Click(sc, "UBMoveCloser_Click")
            ' After one step closer Mint's stored top is 112, and two steps away bring it to 128,
            ' 16 more in all.
            Assert.Equal(112, Field(f.Dir, 5).CSRTL)
            Click(sc, "UBMoveAway_Click")
            Click(sc, "UBMoveAway_Click")
            Assert.Equal(128, Field(f.Dir, 5).CSRTL)
            ' Option index 2 chooses the target tab, and the move stores that index as CSRTab.
            Part(sc, "UOptTab").CheckedIndex = 2
            Click(sc, "UBMoveTab_Click_1")
            Assert.Equal(2, Field(f.Dir, 5).CSRTab)
        End Using
    End Sub

    <Fact>
    Public Sub AddAndChangePicture()
        Using f As New TestFolder, t = DisplayDBTests.CloseMessageBoxes(), sc = OpenScreen(MakeMain(f))
            ' Index 1 picks picture 1, whose values sit in row 1 of the header's CSRThumbs table.
            Part(sc, "UOptPicNum").CheckedIndex = 1
            Part(sc, "UTEPicLeft").Text = "60"
            Part(sc, "UTEPicTop").Text = "70"
            Part(sc, "UTEPicWidth").Text = "120"
            Click(sc, "UBAddPic_Click")
            Dim sd As New CollScreenDB With {.MainDir = f.Dir & "Video\", .FileName = "Coin", .FileExt = ".vsd"}
            sd.DB_CollScreenDBInit()
            sd.DBFileGetHeader()
            Assert.Equal(60, sd.CBSDBRec.CSRThumbs(1, 0))
            ' Column 0 holds the left, column 1 the width, column 2 the top and column 3 the
            ' height. The typed top of 70 is stored as 68, the multiple of 4 below it; 60 and 120
            ' are already multiples of 4.
            Assert.Equal(68, sd.CBSDBRec.CSRThumbs(1, 2))
            Assert.Equal(120, sd.CBSDBRec.CSRThumbs(1, 1))
            Part(sc, "UTEPicLeft").Text = "100"
            Part(sc, "UTEPicHeight").Text = "80"
            Click(sc, "UBChangePic_Click_1")
            ' The same CollScreenDB is reused, and reading the header again picks up what the
            ' change wrote. The left becomes 100 and the height becomes 80.
            sd.DBFileGetHeader()
            Assert.Equal(100, sd.CBSDBRec.CSRThumbs(1, 0))
            Assert.Equal(80, sd.CBSDBRec.CSRThumbs(1, 3))
        End Using
    End Sub

    <Fact>
    Public Sub AddedFieldShowsInTheCollectionWindow()
        Using t As New TestFolder, a = DisplayDBTests.CloseMessageBoxes()
            Dim host = DisplayDBTests.StartWithMyCoins(t)
            ' The open collection window is closed so that the collection is opened again after
            ' the designer has saved the new field.
            host.ActiveCollect().Close()
            Using sc = host.OpenScreenCustomize()
                Dim tree = CType(Part(sc, "UTreeDB"), Infragistics.Win.UltraWinTree.UltraTree)
                ' Here only ActiveNode is set; AfterSelect is not invoked as it is in OpenScreen.
                tree.ActiveNode = tree.Nodes.First(Function(n) n.Text = "Coin")
                Part(sc, "UTELabel").Text = "Pedigree"
                Dim types = CType(Part(sc, "UCDataType"), Infragistics.Win.UltraWinGrid.UltraCombo)
                types.SelectedRow = types.Rows(7)
                Click(sc, "UBAddField_Click_1")
            End Using
            ' The inner Using has already disposed the designer before the collection is reopened.
            host.OpenCollection("My Collections", "My Coins")
            Dim coll = host.ActiveCollect()
            ' Pump waits up to 8 seconds for an UltraLabel anywhere among the nested controls
            ' whose trimmed text is Pedigree.
            Assert.True(Pump(Function() All(coll).Any(Function(c) TypeOf c Is Infragistics.Win.Misc.UltraLabel AndAlso Trim(c.Text) = "Pedigree")))
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ModifyAndDeleteAnAddedFieldTouchOnlyIt()
        Using f As New TestFolder, t = DisplayDBTests.CloseMessageBoxes()
            ' This test runs on the first-run data, not on MakeMain's three-field screen, so its
            ' record numbers differ.
            Global.Main.FirstRun.MakeIfMissing(f.Dir, f.Dir & "MyData\")
            ' Records are numbered from zero and an added field is appended, so the count before
            ' the add is the new field's record number.
            Dim added As Integer = Records(f.Dir)
            Using sc = OpenScreen(f.Dir)
                PickLabel(sc, "Mint")
                Part(sc, "UCESafe").Checked = False
                Part(sc, "UTELabel").Text = "Die Pair"
                Dim types = CType(Part(sc, "UCDataType"), Infragistics.Win.UltraWinGrid.UltraCombo)
                types.SelectedRow = types.Rows(7)
                Click(sc, "UBAddField_Click_1")
                Dim cap = PickLabel(sc, "Die Pair")
                ' No field of the first-run screen covers the new caption: a click reaches it.
                Assert.Same(cap, cap.Parent.GetChildAtPoint(cap.Location + New Size(cap.Width \ 2, cap.Height \ 2)))
                Part(sc, "UTELabel").Text = "Die Pairs"
                Click(sc, "UBModifyField_Click_1")
                ' The Die Pair caption is still selected after PickLabel, so modify and then
                ' delete act on the added record only.
                Assert.Equal("Die Pairs", Trim(Field(f.Dir, added).CSRScreenCap))
                Click(sc, "UBDeleteField_Click_1")
                Assert.Equal("DELETEDFIELD", Trim(Field(f.Dir, added).CSRScreenCap))
                ' Mint keeps record 6 of the first-run screen through both edits.
                Assert.Equal("Mint", Trim(Field(f.Dir, 6).CSRScreenCap))
            End Using
        End Using
    End Sub

    Private Shared Function All(c As Control) As IEnumerable(Of Control)
        ' Depth first: each control is followed by all of its descendants, so labels inside
        ' containers are found.
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(All(x)))
    End Function

    ' Designer: field list and edits
    <Fact>
    Public Sub DraggedCaptionStoresItsOwnTop()
        Using f As New TestFolder, t = DisplayDBTests.CloseMessageBoxes(), sc = OpenScreen(MakeMain(f))
            Dim cap = PickLabel(sc, "Date")
            sc.OnDataClickDown(cap, Left1)
            sc.OnDataClickMove(cap, New MouseEventArgs(MouseButtons.Left, 0, 45, 20, 0))
            ' The move to y 20 is what sets the new top; the asserts expect the caption at 40 and
            ' record 4's CSRLT to match it.
            sc.OnDataClickUp(cap, Left1)
            ' The entry box follows 2 above the caption, so its top snaps to 4 less.
            Assert.Equal(40, cap.Top)
            Assert.Equal(40, Field(f.Dir, 4).CSRLT)
        End Using
    End Sub

    ' Designer: pictures, placement and types

    ''' <summary>Each way of placing a picture stores the height typed in the height box, not the width.</summary>
    <Fact>
    Public Sub PlacedPicturesKeepTheTypedHeight()
        Using f As New TestFolder, t = DisplayDBTests.CloseMessageBoxes(), sc = OpenScreen(MakeMain(f))
            Part(sc, "UOptPicNum").CheckedIndex = 1
            Part(sc, "UTEPicLeft").Text = "60"
            Part(sc, "UTEPicTop").Text = "72"
            Part(sc, "UTEPicWidth").Text = "120"
            Part(sc, "UTEPicHeight").Text = "80"
            ' The button places picture 1, and the two menu items then place pictures 0 and 2 with
            ' the same typed boxes.
            Click(sc, "UBAddPic_Click")
            Click(sc, "AddToBuyAndSellTabToolStripMenuItem_Click")
            Click(sc, "AddToItemDetailTabToolStripMenuItem_Click")
            Dim sd As New CollScreenDB With {.MainDir = f.Dir & "Video\", .FileName = "Coin", .FileExt = ".vsd"}
            sd.DB_CollScreenDBInit()
            sd.DBFileGetHeader()
            ' Picture 1 by the button, 0 by the buy-and-sell menu, 2 by the item-detail menu.
            For Each k In {1, 0, 2}
                ' Column 1 must keep the width of 120 and column 3 the typed height of 80.
                Assert.Equal(120, sd.CBSDBRec.CSRThumbs(k, 1))
                Assert.Equal(80, sd.CBSDBRec.CSRThumbs(k, 3))
            Next
        End Using
    End Sub

    ''' <summary>The admin text type shown as 64 characters makes a field of 64.</summary>
    <Fact>
    Public Sub AdminTextFieldHoldsSixtyFourCharacters()
        Using f As New TestFolder, t = DisplayDBTests.CloseMessageBoxes(), sc = OpenScreen(MakeMain(f))
            Part(sc, "UTELabel").Text = "Appraiser"
            Dim types = CType(Part(sc, "UCDataType"), Infragistics.Win.UltraWinGrid.UltraCombo)
            ' Row 14 of the type list is the admin text type; the asserts expect it to store
            ' CSRSMDN 30 and a field length of 64 at record 7.
            types.SelectedRow = types.Rows(14)
            Click(sc, "UBAddField_Click_1")
            Dim r = Field(f.Dir, 7)
            Assert.Equal(30, r.CSRSMDN)
            Assert.Equal(64, r.CSRFieldLength)
        End Using
    End Sub
End Class
