' Builds a tree of the standard databases found under the StdDB folder when the form loads, and
' copies rows picked in UltraGrid1 from one of those databases into the current collection file.
' Load reads the first level of StdDB subfolders and matches each folder name against fixed
' category names. Each match that passes the MyRecentCollectionType filter shows its top-level
' node and adds child nodes for its database files, or for its subfolders and their files.
' UBCopy_Click reads each selected, visible row's record from the .ty8 source, resets and refills
' some fields, and writes it to a .cl8 collection. It also sets form-level state such as
' MyStartNum, V8CB0Record, V8CB1Record and sCollectName4, which keep their values after it
' returns. The grid's extended selection mode and the select-all button decide which rows are
' copied.
Option Strict Off
Option Explicit On

Partial Public Class DisplayDB
	Inherits DisplayWin.DisplayWin

	'local variable(s) to hold property value(s)


	Private Sub DisplayDB_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' X walks the StdDB category folders, Y the database files or subfolders of one category,
        ' and Z the files inside one subfolder; every category branch reuses the same Y and Z.
        Dim X As Integer 'loop counter
        Dim Y As Integer 'loop counter
        Dim Z As Integer 'loop counter
        Dim sMessage As String
        Dim V8DirArray As New ArrayList
        Dim V8DBFilesArray As New ArrayList
        ' These lists wrap the path collections returned by GetDirectories and GetFiles so they
        ' can be indexed by position; each is reassigned whenever another folder is read.
        Dim DBFolderFilesArray As New ArrayList()

        Dim treeNodeGZ As Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim treeNodeGZE As Infragistics.Win.UltraWinTree.UltraTreeNode
		' Set before the folder scan, whose failures are passed to errSM.DisplaySilentMsg in the
		' Catch below.
		errSM.MainDir = MyGblMainDirectory '24 Sep13
        ' Visibility is set on every load, so a change of admin mode between openings of the form
        ' takes effect.
        If MyAdminMode = True Then          '5Okt13; 15Mrz14
            UGBDataAdmin.Visible = True
        Else                                '15Mrz14
            UGBDataAdmin.Visible = False    '15Mrz14
        End If 'MyAdminMode  
		gFactor = 0.06944444444444445#
        ' The form is placed at the stored upper-left coordinates during Load, before it is shown.
        Me.Left = Me.MyUpperLeftX '28Apr10
        Me.Top = Me.MyUpperLeftY '28Apr10
        ' The picture and value panel and the button caption both follow MyDBExpanded; the doubled
        ' ampersand makes the button show a literal "&" instead of a mnemonic underline.
        If MyDBExpanded = True Then             '8Dec13
            UBShowPics.Text = "Hide Pictures && Values"
            UEGPicValues.Visible = True         '19April11
        Else                                    '8Dec13
            UBShowPics.Text = "Show Pictures && Values"
            UEGPicValues.Visible = False         '19April11
        End If 'MyDBExpanded '8Dec13
        ' Each entry is a full folder path such as MyGblMainDirectory & "StdDB\Euro Coin"; only
        ' the first level of subfolders is returned, and the Select Case below matches their bare
        ' names.
        V8DirArray = ArrayList.Adapter(My.Computer.FileSystem.GetDirectories(MyGblMainDirectory & "StdDB\")) '10Sep10
        ' All four top-level category nodes start hidden, so a category appears only when its
        ' folder exists under StdDB and passes the collection-type filter.
        UTreeDB.Nodes("Coin").Visible = False
        UTreeDB.Nodes("Paper Money").Visible = False
        UTreeDB.Nodes("Casino Chip").Visible = False
        UTreeDB.Nodes("Ancient Coin").Visible = False
        For X = 0 To V8DirArray.Count - 1
            sMessage = V8DirArray(X)
            ' Strips the path prefix; the extra backslash in the length makes up for Mid being
            ' 1-based. With MyGblMainDirectory = "C:\App\" (7 chars) the length is 14, and
            ' Mid("C:\App\StdDB\Euro Coin", 14, 50) returns "Euro Coin". Names are cut to 50
            ' characters. The arithmetic relies on MyGblMainDirectory ending in a backslash, as
            ' the path built above does.
            sMessage = Mid(sMessage, Len(MyGblMainDirectory & "\StdDB\"), 50) '22 Sep13
            ' Each folder is handled in its own Try, so an exception while listing one folder is
            ' reported silently and the loop moves on to the next; nodes already added for that
            ' folder stay in the tree.
            Try
                ' Folder names not listed here get no node.
                Select Case sMessage
                    Case "United States Coin"       '10 Dec 08
                        ' An empty MyRecentCollectionType shows every category; otherwise the coin
                        ' folders pass only for type "Coin". Continue For moves to the next X, and
                        ' the Coin node stays hidden unless another coin folder passes.
                        If MyRecentCollectionType <> "Coin" And MyRecentCollectionType <> "" Then
                            Continue For '26 Aug11
                        End If
                        UTreeDB.Nodes("Coin").Visible = True '5Aug10
                        UTreeDB.Nodes("Coin").Nodes("United States Coin").Visible = True '5Aug10
                        'Now list all the db files for US Coins
                        V8DBFilesArray = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyGblMainDirectory & "StdDB\United States Coin\")) '5Aug10
                        ' US coin databases are plain files directly in the folder, so they become
                        ' one level of leaves keyed by file name, extension included.
                        For Y = 0 To V8DBFilesArray.Count - 1
                            sMessage = V8DBFilesArray(Y) '16Jun11
                            sMessage = Mid(sMessage, Len(MyGblMainDirectory & "\StdDB\United States Coin\"), 100)
                            ' These three bullion databases never get a node in the US Coin list.
                            If sMessage = "Bullion-Silver.ty8" Then Continue For        '8Apr12
                            If sMessage = "Bullion-Gold.ty8" Then Continue For          '8Apr12
                            If sMessage = "Bullion-Platinum.ty8" Then Continue For      '20Apr12
                            treeNodeGZ = New Infragistics.Win.UltraWinTree.UltraTreeNode '5Aug10
                            treeNodeGZ.Text = sMessage '5Aug10
                            treeNodeGZ.Key = sMessage '5Aug10
                            'Zeigt jetzt das gesamte Dateinamen
                            UTreeDB.Nodes("Coin").Nodes("United States Coin").Nodes.Add(treeNodeGZ) '5Aug10
                        Next Y
                        ' Coin is expanded and the US Coin branch fully opened, while the Euro,
                        ' World Bullion and World Coin branches are collapsed after filling.
                        UTreeDB.Nodes("Coin").Expanded = True
                        UTreeDB.Nodes("Coin").Nodes("United States Coin").ExpandAll() '31 Aug13
                    Case "Euro Coin" '12 Dec 08
                        If MyRecentCollectionType <> "Coin" And MyRecentCollectionType <> "" Then                                                                  '8Sep12
                            Continue For '26 Aug11
                        End If
                        UTreeDB.Nodes("Coin").Visible = True '22 Sep13
                        UTreeDB.Nodes("Coin").Nodes("Euro Coin").Visible = True
                        'Now list all the db files for Euro Coins
                        V8DBFilesArray = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyGblMainDirectory & "StdDB\Euro Coin\")) '5Aug10
                        ' Same flat listing as US coins, with no file names excluded.
                        For Y = 0 To V8DBFilesArray.Count - 1
                            sMessage = V8DBFilesArray(Y) '16Jun11
                            sMessage = Mid(sMessage, Len(MyGblMainDirectory & "\StdDB\Euro Coin\"), 100) '10Sep10
                            treeNodeGZ = New Infragistics.Win.UltraWinTree.UltraTreeNode '5Aug10
                            treeNodeGZ.Text = sMessage '5Aug10
                            treeNodeGZ.Key = sMessage '5Aug10
                            'Zeigt jetzt das gesamte Dateinamen
                            UTreeDB.Nodes("Coin").Nodes("Euro Coin").Nodes.Add(treeNodeGZ) '5Aug10
                        Next Y
                        UTreeDB.Nodes("Coin").Nodes("Euro Coin").CollapseAll()
                    Case "World Bullion" '12 Dec 08
                        If MyRecentCollectionType <> "Coin" And MyRecentCollectionType <> "" Then                                                                  '8Sep12
                            Continue For '26 Aug11
                        End If
                        UTreeDB.Nodes("Coin").Visible = True '22 Sep13
                        UTreeDB.Nodes("Coin").Nodes("World Bullion").Visible = True
                        'Now list all the db folders for World Bullion
                        V8DBFilesArray = ArrayList.Adapter(My.Computer.FileSystem.GetDirectories(MyGblMainDirectory & "StdDB\World Bullion\")) '27Dec09
                        ' World Bullion has two levels: each subfolder becomes a node and each
                        ' file inside it becomes a child of that node.
                        For Y = 0 To V8DBFilesArray.Count - 1
                            sMessage = V8DBFilesArray(Y) '27Dec09
                            sMessage = Mid(sMessage, Len(MyGblMainDirectory & "\StdDB\World Bullion\"), 100) '27Dec09
                            treeNodeGZ = New Infragistics.Win.UltraWinTree.UltraTreeNode '5Aug10
                            treeNodeGZ.Text = sMessage '5Aug10
                            treeNodeGZ.Key = sMessage '5Aug10
                            'Zeigt jetzt das gesamte Dateinamen
                            UTreeDB.Nodes("Coin").Nodes("World Bullion").Nodes.Add(treeNodeGZ) '5Aug10
                            ' sMessage still holds the subfolder name here. The Z loop overwrites
                            ' it, so the inner lines read the folder name back from
                            ' treeNodeGZ.Text.
                            DBFolderFilesArray = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyGblMainDirectory & "StdDB\World Bullion\" & sMessage & "\")) '27Dec
                            For Z = 0 To DBFolderFilesArray.Count - 1
                                sMessage = DBFolderFilesArray(Z) '16Jun11
                                ' Same prefix stripping, one folder deeper: for folder "Gold", the
                                ' path "...\StdDB\World Bullion\Gold\Bars.ty8" yields "Bars.ty8".
                                sMessage = Mid(sMessage, Len(MyGblMainDirectory & "\StdDB\World Bullion\" & treeNodeGZ.Text & "\"), 100) '27Dec
                                treeNodeGZE = New Infragistics.Win.UltraWinTree.UltraTreeNode '5Aug10
                                treeNodeGZE.Text = sMessage '5Aug10
                                ' The child key joins folder and file names, e.g. "Gold" &
                                ' "Bars.ty8" = "GoldBars.ty8", so the same file name in two
                                ' folders gets two keys.
                                treeNodeGZE.Key = treeNodeGZ.Text & sMessage '5Aug10
                                ' The parent is found by its text, which works because its key was
                                ' set equal to its text.
                                UTreeDB.Nodes("Coin").Nodes("World Bullion").Nodes(treeNodeGZ.Text).Nodes.Add(treeNodeGZE) '5Aug10
                            Next Z
                        Next Y
                        UTreeDB.Nodes("Coin").Nodes("World Bullion").CollapseAll()
                    Case "World Coin" '12 Dec 08
                        If MyRecentCollectionType <> "Coin" And MyRecentCollectionType <> "" Then
                            Continue For '26 Aug11
                        End If
                        UTreeDB.Nodes("Coin").Visible = True '22 Sep13
                        UTreeDB.Nodes("Coin").Nodes("World Coin").Visible = True
                        'Now list all the db folders for World Coins
                        V8DBFilesArray = ArrayList.Adapter(My.Computer.FileSystem.GetDirectories(MyGblMainDirectory & "StdDB\World Coin\")) '5Aug10
                        For Y = 0 To V8DBFilesArray.Count - 1
                            sMessage = V8DBFilesArray(Y) '16Jun11
                            sMessage = Mid(sMessage, Len(MyGblMainDirectory & "\StdDB\World Coin\"), 100) '10Sep10
                            treeNodeGZ = New Infragistics.Win.UltraWinTree.UltraTreeNode '5Aug10
                            treeNodeGZ.Text = sMessage '5Aug10
                            ' Unlike the other categories, this folder node's key carries a "World
                            ' Coin\" prefix, so the parent is found below through treeNodeGZ.Key
                            ' rather than its text.
                            treeNodeGZ.Key = "World Coin\" & sMessage '5Aug10
                            'Zeigt jetzt das gesamte Dateinamen
                            UTreeDB.Nodes("Coin").Nodes("World Coin").Nodes.Add(treeNodeGZ) '5Aug10
                            DBFolderFilesArray = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyGblMainDirectory & "StdDB\World Coin\" & sMessage & "\")) '27Dec
                            For Z = 0 To DBFolderFilesArray.Count - 1
                                sMessage = DBFolderFilesArray(Z) '16Jun11
                                sMessage = Mid(sMessage, Len(MyGblMainDirectory & "\StdDB\World Coin\" & treeNodeGZ.Text & "\"), 100) '27Dec
                                treeNodeGZE = New Infragistics.Win.UltraWinTree.UltraTreeNode '5Aug10
                                treeNodeGZE.Text = sMessage '5Aug10
                                ' The child key is folder text plus file name, without the prefix
                                ' used on the parent key.
                                treeNodeGZE.Key = treeNodeGZ.Text & sMessage '5Aug10
                                UTreeDB.Nodes("Coin").Nodes("World Coin").Nodes(treeNodeGZ.Key).Nodes.Add(treeNodeGZE) '5Aug10
                            Next Z
                        Next Y
                        UTreeDB.Nodes("Coin").Nodes("World Coin").CollapseAll()
                    Case "Ancient Coin" '12 Dec 08
                        ' Ancient coins form their own top-level category, shown only for an empty
                        ' type or type "Ancient Coin".
                        If MyRecentCollectionType <> "Ancient Coin" And MyRecentCollectionType <> "" Then
                            Continue For '26 Aug11
                        End If
                        UTreeDB.Nodes("Ancient Coin").Visible = True '26 Aug11
                        ' The subfolders sit directly under the top-level node, each with a level
                        ' of file nodes, and the whole branch is expanded afterwards.
                        V8DBFilesArray = ArrayList.Adapter(My.Computer.FileSystem.GetDirectories(MyGblMainDirectory & "StdDB\Ancient Coin\"))
                        For Y = 0 To V8DBFilesArray.Count - 1
                            sMessage = V8DBFilesArray(Y) '16Jun11
                            sMessage = Mid(sMessage, Len(MyGblMainDirectory & "\StdDB\Ancient Coin\"), 100)
                            treeNodeGZ = New Infragistics.Win.UltraWinTree.UltraTreeNode
                            treeNodeGZ.Text = sMessage
                            treeNodeGZ.Key = sMessage
                            'Zeigt jetzt das gesamte Dateinamen
                            UTreeDB.Nodes("Ancient Coin").Nodes.Add(treeNodeGZ)
                            DBFolderFilesArray = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyGblMainDirectory & "StdDB\Ancient Coin\" & sMessage & "\"))
                            For Z = 0 To DBFolderFilesArray.Count - 1
                                sMessage = DBFolderFilesArray(Z) '16Jun11
                                sMessage = Mid(sMessage, Len(MyGblMainDirectory & "\StdDB\Ancient Coin\" & treeNodeGZ.Text & "\"), 100)
                                treeNodeGZE = New Infragistics.Win.UltraWinTree.UltraTreeNode
                                treeNodeGZE.Text = sMessage
                                treeNodeGZE.Key = treeNodeGZ.Text & sMessage
                                UTreeDB.Nodes("Ancient Coin").Nodes(treeNodeGZ.Text).Nodes.Add(treeNodeGZE)
                            Next Z
                        Next Y
                        UTreeDB.Nodes("Ancient Coin").ExpandAll()
                    Case "Casino Chip" '26Aug11
                        ' Casino chips use the same two-level folder and file layout as ancient
                        ' coins, filtered on type "Casino Chip".
                        If MyRecentCollectionType <> "Casino Chip" And MyRecentCollectionType <> "" Then
                            Continue For
                        End If
                        UTreeDB.Nodes("Casino Chip").Visible = True
                        V8DBFilesArray = ArrayList.Adapter(My.Computer.FileSystem.GetDirectories(MyGblMainDirectory & "StdDB\Casino Chip\"))
                        For Y = 0 To V8DBFilesArray.Count - 1
                            sMessage = V8DBFilesArray(Y)
                            sMessage = Mid(sMessage, Len(MyGblMainDirectory & "\StdDB\Casino Chip\"), 100)
                            treeNodeGZ = New Infragistics.Win.UltraWinTree.UltraTreeNode
                            treeNodeGZ.Text = sMessage
                            treeNodeGZ.Key = sMessage
                            'Zeigt jetzt das gesamte Dateinamen
                            UTreeDB.Nodes("Casino Chip").Nodes.Add(treeNodeGZ)
                            DBFolderFilesArray = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyGblMainDirectory & "StdDB\Casino Chip\" & sMessage & "\"))
                            For Z = 0 To DBFolderFilesArray.Count - 1
                                sMessage = DBFolderFilesArray(Z) '16Jun11
                                sMessage = Mid(sMessage, Len(MyGblMainDirectory & "\StdDB\Casino Chip\" & treeNodeGZ.Text & "\"), 100)
                                treeNodeGZE = New Infragistics.Win.UltraWinTree.UltraTreeNode
                                treeNodeGZE.Text = sMessage
                                treeNodeGZE.Key = treeNodeGZ.Text & sMessage
                                UTreeDB.Nodes("Casino Chip").Nodes(treeNodeGZ.Text).Nodes.Add(treeNodeGZE)
                            Next Z
                        Next Y
                        UTreeDB.Nodes("Casino Chip").ExpandAll()
                    Case "United States Currency" '12 Dec 08 '26Aug11
                        ' US currency passes for "Paper Money", "Currency" or an empty type, while
                        ' World Banknote below passes only for "Paper Money" or empty.
                        If MyRecentCollectionType <> "Paper Money" And MyRecentCollectionType <> "" And MyRecentCollectionType <> "Currency" Then
                            Continue For '26 Aug11
                        End If
                        UTreeDB.Nodes("Paper Money").Visible = True '5Aug10
                        UTreeDB.Nodes("Paper Money").Nodes("United States Currency").Visible = True '5Aug10
                        ' This branch is expanded before its file nodes are added. Its files form
                        ' a flat list, like the US coin list.
                        UTreeDB.Nodes("Paper Money").Expanded = True
                        UTreeDB.Nodes("Paper Money").Nodes("United States Currency").ExpandAll()
                        'Now list all the db files for US Currency
                        V8DBFilesArray = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyGblMainDirectory & "StdDB\United States Currency\")) '5Aug10
                        For Y = 0 To V8DBFilesArray.Count - 1
                            sMessage = V8DBFilesArray(Y) '16Jun11
                            sMessage = Mid(sMessage, Len(MyGblMainDirectory & "\StdDB\United States Currency\"), 100)
                            treeNodeGZ = New Infragistics.Win.UltraWinTree.UltraTreeNode '5Aug10
                            treeNodeGZ.Text = sMessage '5Aug10
                            treeNodeGZ.Key = sMessage '5Aug10
                            'Zeigt jetzt das gesamte Dateinamen
                            UTreeDB.Nodes("Paper Money").Nodes("United States Currency").Nodes.Add(treeNodeGZ) '5Aug10
                        Next Y
                    Case "World Banknote" '17 Dec 08 '26Aug11
                        If MyRecentCollectionType <> "Paper Money" And MyRecentCollectionType <> "" Then
                            Continue For '26 Aug11
                        End If
                        UTreeDB.Nodes("Paper Money").Visible = True
                        UTreeDB.Nodes("Paper Money").Nodes("World Banknote").Visible = True
                        ' World banknotes use the two-level folder and file layout under the Paper
                        ' Money node, and the branch is collapsed at the end.
                        V8DBFilesArray = ArrayList.Adapter(My.Computer.FileSystem.GetDirectories(MyGblMainDirectory & "StdDB\World Banknote\"))
                        For Y = 0 To V8DBFilesArray.Count - 1
                            sMessage = V8DBFilesArray(Y) '16Jun11
                            sMessage = Mid(sMessage, Len(MyGblMainDirectory & "\StdDB\World Banknote\"), 100)
                            treeNodeGZ = New Infragistics.Win.UltraWinTree.UltraTreeNode
                            treeNodeGZ.Text = sMessage
                            treeNodeGZ.Key = sMessage
                            'Zeigt jetzt das gesamte Dateinamen
                            UTreeDB.Nodes("Paper Money").Nodes("World Banknote").Nodes.Add(treeNodeGZ)
                            DBFolderFilesArray = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyGblMainDirectory & "StdDB\World Banknote\" & sMessage & "\"))
                            For Z = 0 To DBFolderFilesArray.Count - 1
                                sMessage = DBFolderFilesArray(Z) '16Jun11
                                sMessage = Mid(sMessage, Len(MyGblMainDirectory & "\StdDB\World Banknote\" & treeNodeGZ.Text & "\"), 100)
                                treeNodeGZE = New Infragistics.Win.UltraWinTree.UltraTreeNode
                                treeNodeGZE.Text = sMessage
                                treeNodeGZE.Key = treeNodeGZ.Text & sMessage
                                UTreeDB.Nodes("Paper Money").Nodes("World Banknote").Nodes(treeNodeGZ.Text).Nodes.Add(treeNodeGZE)
                            Next Z
                        Next Y
                        UTreeDB.Nodes("Paper Money").Nodes("World Banknote").CollapseAll() '31Aug13
                End Select

            Catch ex As Exception
                ' The message joins the routine name and the exception text before
                ' DisplaySilentMsg is called with fixed arguments; the loop then carries on with
                ' the next folder.
                errSM.ErrorCaller = "DisplayDB:Load " & ex.Message
                Call errSM.DisplaySilentMsg(1, 0)
            End Try
        Next X
        Try
            ' Combos and the collectible are loaded only when a collection type is set; an
            ' exception from either is ignored, so the form still opens with the tree built.
            If Trim(MyRecentCollectionType) <> "" Then
                LoadCombos(MyRecentCollectionType) '13Dec08 Populates text combos 
                LoadCollectible(MyRecentCollectionType)
            End If

        Catch ex As Exception

        End Try
	End Sub
	
	
	
	
	''' <summary>
	''' Copies each selected, visible row of UltraGrid1 from the standard database DBFileName into
	''' the current collection. Each row gets a new label number from MyStartNum, reset dates, a
	''' minimum quantity, today's modified date and an inventory code prefix. A type-1 record also
	''' brings along the run of records that follows it.
	''' </summary>
	Private Sub UBCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UBCopy.Click
        Dim I As Integer
		Dim InvCodeIndex As Integer 'index in collection definition
		Dim DateMIndex As Integer
		Dim Y As Long 'loop variable through grid
        Dim RecNum As Long
        Dim FoundTypeTwo As Boolean
        'Added the following kludge to solve path problems with open database 4 May 09'
        Dim V8DB0A As New DBSupportV8.V5DB0 ''
        Dim V8DB0B As New DBSupportV8.V5DB0
        Dim tempHold0 As New DBSupportV8.V5DB0.CollectHeaderDBRecord ''
        ' ReDim takes upper bounds, so each array gets one more element than the number shown;
        ' CollectParameters(31) holds 32 entries, indexes 0 to 31. The record arrays below follow
        ' the same rule.
        ReDim tempHold0.CollectParameters(31)
        ReDim tempHold0.CollectPars(15)
        ReDim tempHold0.CollectSortNames(4)
        ReDim tempHold0.CollectSortNums(4)
        ReDim tempHold0.CollectTotals(31)
        ' The form-level record structures get their arrays sized before any row is read.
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
        ReDim V8CB0Record.DBICValHistory(15)
        ReDim V8CB0Record.DBICValDelta(15)
        ReDim V8CB0Record.DBICValFlag(15)
        ReDim V8CB0Record.DBIBullionPars(1)
        ' 
        ReDim V8CB1Record.DBIEstate32(31)
        ReDim V8CB1Record.DBIS64Pic(19)
        ReDim V8CB1Record.DBISAL(23)
        ReDim V8CB1Record.DBIS1024(2)
        ReDim V8CB1Record.ISAS(23)
        ReDim V8CB1Record.IArrowX(19)
        ReDim V8CB1Record.IArrowY(19)
        ReDim V8CB1Record.IArrowP(19)
        ReDim V8CB1Record.IArrowA(19)
        ReDim V8CB1Record.IEstateBool(31)
        ReDim V8CB1Record.IChildren(31)
        ' 
        Dim TempDB As String
        Dim MyInventCodePrefix As String
        Try
            'Insert the item into the current collection data base directury

            TempDB = RecentCollectionName
            V8DB0A.MainDir = GblMainDirectory & DBMode '29 July 09
            V8DB0A.FileExt = ".ty8" '29 July 09
            ' sCollectName4 becomes the inventory code prefix: the first four characters of the
            ' collection name, e.g. "Morgan Dollars" gives "Morg", or the whole name when it is
            ' shorter.
            If MyRecentCollectionName <> "" Then '09Mrz11
                If Len(MyRecentCollectionName) >= 4 Then '09Mrz11
                    sCollectName4 = Mid(MyRecentCollectionName, 1, 4) 'define prefix for inventory code  17Jun11
                Else '09Mrz11
                    sCollectName4 = MyRecentCollectionName  '09Mrz11
                End If '09Mrz11
                V8DB0B.FileName = MyRecentCollectionName
                V8DB0B.MainDir = GblDataDirectory & MyGroupFolder & "\"  '10Mrz11; 4Aug13
            Else '09Mrz11
                ' With no current collection, items go to a file named "Edit99" in the main
                ' directory instead of the group folder under the data directory.
                V8DB0B.FileName = "Edit99" '09Mrz11
                V8DB0B.MainDir = GblMainDirectory '09Mrz11
                sCollectName4 = ""
            End If '09Mrz11
            V8DB0B.FileExt = ".cl8"
            V8DB0B.DB_V5CB0DBInit()
            V8DB0A.FileName = DBFileName
            V8DB0A.DB_V5CB0DBInit()
            ' The source header is read here so it can seed an Edit99 target below.
            V8DB0A.DBFileGetHdr()
            tempHold0 = V8DB0A.CollectHeaderDBRec

            If MyRecentCollectionName = "" Then
                ' Only the Edit99 target gets the source header and a record count of 4 before
                ' items are added.
                V8DB0B.DBFilePutHdr(tempHold0)
                V8DB0B.DBInfo.DBNumRecords = 4
            End If
            'Add the new coin
			V8CollDef.FileName = MyRecentCollectionType
			' The collection definition for the current type supplies the field positions. The >=
			' 0 checks below treat a negative index as a missing field and skip it.
			V8CollDef.DB_CollScreenDBInit()
            ' InvCodeIndex holds the position of the "Quantity" field; it is used below to raise
            ' the quantity to at least 1.
            InvCodeIndex = V8CollDef.GetIndexes("Quantity") '14 Sep 10
            DateMIndex = V8CollDef.GetIndexes("Date Modified") '14 Sep 10
            '1 Dec 10
            InventoryCodeIndex = V8CollDef.GetIndexes("Inventory Code") '18Apr11
			For Y = 0 To UltraGrid1.Rows.Count - 1
				' Selected rows hidden by a filter are skipped, so after UltraButton2 selects
				' everything only the rows on screen are copied.
				If UltraGrid1.Rows(Y).Selected = True And UltraGrid1.Rows(Y).Hidden = False Then '5Aug10
                    ' Cells(0) holds the record number of the row in the source database.
                    V8DB0A.DBFileGet(UltraGrid1.Rows(Y).Cells(0).Text)
                    V8CB0Record = V8DB0A.V5CB0DBRec
                    V8CB1Record = V8DB0A.V5CB1DBRec
                    ' A stored picture name becomes a path: "P123" turns into sMode &
                    ' "Images\P123.a01" for the first picture and ".b01" for the second. Blank
                    ' names stay blank.
                    If Trim(V8CB1Record.DBIS64Pic(0)) <> "" Then
                        V8CB1Record.DBIS64Pic(0) = sMode & "Images\" & Trim(V8CB1Record.DBIS64Pic(0)) & ".a01"  '11Sep09
                    End If
					If Trim(V8CB1Record.DBIS64Pic(1)) <> "" Then
						V8CB1Record.DBIS64Pic(1) = sMode & "Images\" & Trim(V8CB1Record.DBIS64Pic(1)) & ".b01" '11Sep09
					End If
					' Each copied item takes the next label number; MyStartNum rises by one per
					' item and is reported through UpdateInventoryCode at the end.
					V8CB0Record.DBIL(0) = MyStartNum 'label number
					'
					'now initialize dates to 1 Jan 1900 'mydate
					For RecNum = 0 To 15
                        ' All 16 date slots are reset to 1 Jan 1900 before the user's entries are
                        ' applied, so source dates survive only where GetUserEnteredData writes
                        ' them again.
                        V8CB0Record.DB0Date(RecNum) = #1/1/1900#
					Next RecNum 'myDate
                    'Moved following two routines from below so they could be overwritten if there is data to completely cover the field. 10 Dec 08
                    GetUserEnteredData()     '7Dec13
                    If InvCodeIndex >= 0 Then
                        ' A quantity of zero or less becomes 1.
                        If V8CB0Record.DBIL(InvCodeIndex) <= 0 Then V8CB0Record.DBIL(InvCodeIndex) = 1 '14 Sep 10
                    End If
                    ' The Date Modified field is stamped after the user data is applied, so
                    ' today's date replaces any entered value.
                    If DateMIndex >= 0 Then V8CB0Record.DB0Date(DateMIndex) = Today '14 Sep 10
                    If MyAutoPrefix = 1 Then        '12Mrz13
                        MyInventCodePrefix = sCollectName4
                    Else                            '12Mrz13
                        MyInventCodePrefix = ""     '12Mrz13
                    End If                          '12Mrz13
                    ' When automatic IDs are on, the inventory code field is replaced by the
                    ' prefix alone, or by an empty string when auto-prefix is off, whatever the
                    ' source or user data held.
                    If InventoryCodeIndex >= 0 And MyAutoID = True Then '20Jun12
                        'solve the problem of distorted recently selected collection name 
                        V8CB0Record.DBIS16(InventoryCodeIndex) = MyInventCodePrefix
                    End If  '20Jun12
                    MyStartNum = MyStartNum + 1
                    ' MyAddPlace values below 4 append the item to the collection; any other value
                    ' is passed as the first argument of InsertSubItem.
                    If MyAddPlace < 4 Then '14 SepEinfügen 10
                        V8DB0B.AddRec(V8CB0Record, V8CB1Record)  '20Jun12 Need to account for children as well
                        ' After a type-1 record is appended, the records that follow it in the
                        ' source are copied as well.
                        If V8CB0Record.DB0Type = 1 Then
                            FoundTypeTwo = True
                            ' The row's record number is read again as a number so it can start
                            ' the loop below.
                            RecNum = Val(Format(UltraGrid1.Rows(Y).Cells(0).Text, ""))       '
                            ' Reading goes in steps of 2 from RecNum + 2 and stops at the first
                            ' record whose type is 0 or more. With row 10 of type 1, records 12
                            ' and 14 of negative type and 16 of type 0, records 12 and 14 are
                            ' copied and the loop stops. These records are copied as stored,
                            ' without the label, date or inventory code changes.
                            For I = RecNum + 2 To V8DB0A.DBInfo.DBNumRecords - 1 Step 2 '06 Sep11
                                V8DB0A.DBFileGet(I)
                                V8CB0Record = V8DB0A.V5CB0DBRec
                                V8CB1Record = V8DB0A.V5CB1DBRec
                                If V8CB0Record.DB0Type >= 0 Then Exit For
                                V8DB0B.AddRec(V8CB0Record, V8CB1Record)
                            Next I '9Jun12
                        End If
                    Else
                        V8DB0B.InsertSubItem(MyAddPlace, V8CB0Record, V8CB1Record)
                    End If
                End If
			Next Y

			' Target totals are recomputed once after all items are written, not once per item.
			V8DB0B.UpdateTotals()
            ' The updated MyStartNum and the collection name are raised as events so listeners can
            ' show the new state.
            RaiseEvent UpdateInventoryCode(MyStartNum) '17 Oct 10
            RaiseEvent UpdateCollection(Me, MyRecentCollectionName) '17 Oct 10
            ' The box is toggled only when it is already checked, so it ends in its original
            ' state.
            If UCEWanted.Checked = True Then
                '03 Jan12 Force reload of item rows
                UCEWanted.Checked = False
                UCEWanted.Checked = True
            End If

        Catch ex As Exception
            errSM.ErrorCaller = "DisplayDB:Adding Items " & ex.Message
            Call errSM.DisplaySilentMsg(1, 0)
        End Try
	End Sub
	

	''' <summary>
	''' Extended selection lets several rows be chosen with Shift or Ctrl, and clicking a cell
	''' selects its whole row; UBCopy_Click copies exactly these selected rows. Any error while
	''' setting the layout is ignored.
	''' </summary>
	Private Sub UltraGrid1_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) 
		Try
			e.Layout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Extended
			e.Layout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
		Catch ex As Exception
		End Try
	End Sub

    ''' <summary>
    ''' Selects every row, hidden ones included; UBCopy_Click skips the hidden rows later.
    ''' </summary>
    Private Sub UltraButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UltraButton2.Click
        Dim Y As Long
        Try
            For Y = 0 To UltraGrid1.Rows.Count - 1
                UltraGrid1.Rows(Y).Selected = True
            Next Y
        Catch ex As Exception

        End Try
    End Sub

End Class
