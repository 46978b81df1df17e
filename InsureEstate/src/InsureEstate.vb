' Manages two planning screens that run off one set of per-user preferences, one for insurance and
' one for estate planning, and the form's caption picks which one is shown when it loads. The
' insurance side reads the blanket policy fields from the user's preferences record and can total
' scheduled items across every collection file under the data directory. The estate side keeps
' heirs and sales methods as typed records in Estate.ms8, shows them in two grids whose row Tags
' hold file record indexes, and rebuilds the Heir and Sales Method combo files from those records.
' Most handlers reuse the shared database objects and record fields below, so they depend on Load
' having opened them first.
Imports DBSupportV8
Public Class InsureEstate
    ''' <summary>
    ''' Combo file accessor; UpdateEstateCombos points it at either the Heir or the Sales Method
    ''' file before each use.
    ''' </summary>
    Dim DBCombo As New ComboDB
    Dim V8ComboRecord As ComboDB.ComboDBRecord
    Dim DBPrefs As New DBSupportV8.Defaults
    ''' <summary>
    ''' Collection file accessor, reopened for each .cl8 file found during the scans. DBFileGet
    ''' fills both its V5CB0DBRec and V5CB1DBRec records.
    ''' </summary>
    Dim V8CollDB As New V5DB0
    Dim V8DB0Record As V5DB0.V5CB0DBRecord
    Dim V8DB1Record As V5DB0.V5CB1DBRecord
    Dim DBPrefRec As DBSupportV8.Defaults.DefaultDBRecord
    Dim V8CollHeaderRec As V5DB0.CollectHeaderDBRecord
    ''' <summary>
    ''' Screen definition accessor for a collection type; its GetIndexes results are used as
    ''' positions into a collection record's value arrays.
    ''' </summary>
    Dim V8CollDef As New CollScreenDB
    Dim V8CollDefRec As CollScreenDB.CollScreenDBRecord
    ''' <summary>
    ''' Estate file accessor, shared by every estate handler. AddRec, DBFilePut and DBFileGet all
    ''' act on whatever file it was last initialized for.
    ''' </summary>
    Dim DBEstate As New EstateDB
    ''' <summary>
    ''' Working estate record, shared across handlers; Add New Heir writes EsHeirBeneficiaries(0),
    ''' so that array must have been allocated by the ReDim in Load.
    ''' </summary>
    Dim DBEstateRecord As EstateDB.EstateDBRecord
    Private MyGblMainDirectory As String
    Private MyGblDataDirectory As String
    Private MyUserIndex, GroupIndex As Integer
    Private MyUserGroup As String
    ''' <summary>
    ''' Paths are built by plain concatenation, as in MyGblMainDirectory &amp; "Combos\", so the
    ''' value must end with a directory separator.
    ''' </summary>
    Public Property GblMainDirectory() As String
        Get
            Return MyGblMainDirectory
        End Get
        Set(ByVal value As String)
            MyGblMainDirectory = value
        End Set
    End Property
    ''' <summary>
    ''' Also concatenated directly with subfolder names and "Estate", so a trailing separator is
    ''' required.
    ''' </summary>
    Public Property GblDataDirectory() As String
        Get
            Return MyGblDataDirectory
        End Get
        Set(ByVal value As String)
            MyGblDataDirectory = value
        End Set
    End Property
    ''' <summary>
    ''' Record index of the user's preferences in UserPrefs.ms8; OpenPrefs raises values below 4 to
    ''' 4.
    ''' </summary>
    Public Property UserIndex() As Integer
        Get
            Return MyUserIndex
        End Get
        Set(ByVal value As Integer)
            MyUserIndex = value
        End Set
    End Property
    ''' <summary>
    ''' Raised by the Summary button after the heir totals have been rewritten to the estate file,
    ''' so handlers can read the refreshed records.
    ''' </summary>
    Public Event InsureEstateSummary(ByVal sender As Object)
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Loads the user's preferences record into DBPrefRec and applies its two colors to both group
    ''' boxes. Load and the save and update handlers rely on DBPrefRec and the corrected MyUserIndex
    ''' set here.
    ''' </summary>
    Public Sub OpenPrefs()
        Try
            ' Allocates DefAltVal with indexes 0 to 3.
            ReDim DBPrefRec.DefAltVal(3)
            DBPrefs.MainDir = MainDir
            DBPrefs.FileName = "UserPrefs"
            DBPrefs.FileExt = ".ms8"
            DBPrefs.DB_DefaultDBInit()
            ' Index values 0 to 3 are never used for user records, so a user index of 0 reads and
            ' later writes record 4.
            If MyUserIndex < 4 Then
                MyUserIndex = 4
            End If
            DBPrefs.DBFileGet(MyUserIndex)
            DBPrefRec = DBPrefs.DefaultDBRec
            UGBEstate.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorPreferences)
            UGBEstate.Appearance.BackColor2 = Color.FromArgb(DBPrefRec.ColorPreferencesBlend)
            UGBInsurance.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorPreferences)
            UGBInsurance.Appearance.BackColor2 = Color.FromArgb(DBPrefRec.ColorPreferencesBlend)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Me.Text must be set to exactly "Insurance Planning" or "Estate Planning" before the form
    ''' loads, or neither group box is configured. Any exception here is caught and dropped, which
    ''' leaves the form partly filled.
    ''' </summary>
    Private Sub InsureEstate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Xi As Integer
        Try
            OpenPrefs()
            Select Case Me.Text
                Case "Insurance Planning"
                    ' The stored coverage and cost are shown as whole dollars with thousands
                    ' separators, for example 250000 as $250,000.
                    UTETotal.Text = Format(DBPrefRec.IBlanketCoverage, "$#,##0")
                    UTECost.Text = Format(DBPrefRec.IBlanketCost, "$#,##0")
                    UTEPolicyNum.Text = Trim(DBPrefRec.IPolicyNum)
                    UTECompany.Text = Trim(DBPrefRec.ICompany)
                    UTEUnprotected.Text = ""
                    UGBInsurance.Visible = True
                    UGBEstate.Visible = False
                Case "Estate Planning"
                    UGBInsurance.Visible = False
                    UGBEstate.Visible = True
                    ' Estate.ms8 sits directly in the data directory, not in a collection
                    ' subfolder.
                    DBEstate.MainDir = MyGblDataDirectory
                    DBEstate.FileName = "Estate"
                    DBEstate.FileExt = ".ms8"
                    DBEstate.DB_EstateDBInit()
                    ' Gives heir beneficiaries indexes 0 to 63; adding an heir later writes slot 0
                    ' of this array.
                    ReDim DBEstateRecord.EsHeirBeneficiaries(63)
                    UDSHeirs.Rows.Clear()
                    UDSMethods.Rows.Clear()
                    ' Estate records begin at index 3. If the file holds 3 or fewer records, both
                    ' grids stay empty.
                    For Xi = 3 To DBEstate.DBInfo.DBNumRecords - 1
                        DBEstate.DBFileGet(Xi)
                        DBEstateRecord = DBEstate.EstateDBRec
                        ' Records typed "H" are heirs and every other type is a sales method. The
                        ' row Tag keeps the file index so that a selection can be mapped back to
                        ' its record.
                        If DBEstateRecord.EsType = "H" Then
                            UDSHeirs.Rows.Add()
                            UDSHeirs.Rows(UDSHeirs.Rows.Count - 1).SetCellValue(0, Trim(DBEstateRecord.EsHeirName))
                            UDSHeirs.Rows(UDSHeirs.Rows.Count - 1).Tag = Xi
                        Else
                            UDSMethods.Rows.Add()
                            UDSMethods.Rows(UDSMethods.Rows.Count - 1).Tag = Xi
                            UDSMethods.Rows(UDSMethods.Rows.Count - 1).SetCellValue(0, Trim(DBEstateRecord.EsLiqType))
                        End If
                    Next Xi
            End Select
            UGBEstate.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorPreferences)
            UGBInsurance.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorPreferences)
            UGBEstate.Appearance.BackColor2 = Color.FromArgb(DBPrefRec.ColorPreferencesBlend)
            UGBInsurance.Appearance.BackColor2 = Color.FromArgb(DBPrefRec.ColorPreferencesBlend)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Copies the four policy fields from the text boxes into the preferences record and writes it
    ''' back at MyUserIndex. The other preference fields keep the values loaded by OpenPrefs.
    ''' </summary>
    Private Sub UBSavePrintPref_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBSavePrintPref.Click
        Try
            DBPrefRec.IBlanketCoverage = Val(Format(UTETotal.Text, "General Number"))
            DBPrefRec.IBlanketCost = Val(Format(UTECost.Text, "General Number"))
            DBPrefRec.IPolicyNum = UTEPolicyNum.Text
            DBPrefRec.ICompany = UTECompany.Text
            DBPrefs.DBFilePut(MyUserIndex, DBPrefRec)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Maintains the Heir and Sales Method combo files. Mode "I" resets both files, and mode "A"
    ''' appends the name from the current DBEstateRecord to the file matching its type. Callers run
    ''' "I" once and then "A" for each estate record.
    ''' </summary>
    Private Sub UpdateEstateCombos(ByVal mode As String)
        Dim FilesFilled As Boolean
        Try
            ' Both combo files live in the Combos subfolder of the main directory.
            DBCombo.MainDir = MyGblMainDirectory & "Combos\"
            Select Case mode
                Case Is = "I"
                    DBCombo.FileName = "Sales Method"
                    DBCombo.FileExt = ".cb8"
                    DBCombo.DB_ComboDBInit()
                    ' Record 3 is rewritten with ComboNumFilled = -1 and the record count is set
                    ' to 3, so the next "A" call reads record 3 as the last record and treats it
                    ' as empty.
                    V8ComboRecord.ComboNumFilled = -1
                    DBCombo.DBFilePut(3, V8ComboRecord)
                    DBCombo.DBInfo.DBNumRecords = 3
                    DBCombo.FileName = "Heir"
                    DBCombo.FileExt = ".cb8"
                    DBCombo.DB_ComboDBInit()
                    V8ComboRecord.ComboNumFilled = -1
                    DBCombo.DBFilePut(3, V8ComboRecord)
                    DBCombo.DBInfo.DBNumRecords = 3
                Case Is = "A"
                    DBCombo.FileExt = ".cb8"
                    ' The working estate record decides the target file, so DBEstateRecord must
                    ' hold the record just read when "A" is called.
                    If DBEstateRecord.EsType = "H" Then
                        DBCombo.FileName = "Heir"
                        ReDim V8ComboRecord.ComboDesc(64), V8ComboRecord.ComboValue(64)
                        DBCombo.DB_ComboDBInit()
                        ' Always reads the last record, the one currently being filled.
                        DBCombo.DBFileGet(DBCombo.DBInfo.DBNumRecords - 1)
                        V8ComboRecord = DBCombo.ComboDBRec
                        ' Each combo record holds entries 0 to 64. After a reset, the first name
                        ' moves ComboNumFilled from -1 to 0 and goes into slot 0. The 65th name
                        ' fills slot 64, and the 66th starts a new record at slot 0 through
                        ' AddRec.
                        If V8ComboRecord.ComboNumFilled < 64 Then
                            V8ComboRecord.ComboNumFilled = V8ComboRecord.ComboNumFilled + 1
                            V8ComboRecord.ComboDesc(V8ComboRecord.ComboNumFilled) = DBEstateRecord.EsHeirName
                            V8ComboRecord.ComboValue(V8ComboRecord.ComboNumFilled) = 0
                            DBCombo.DBFilePut(DBCombo.DBInfo.DBNumRecords - 1, V8ComboRecord)
                        Else
                            ' When the last record is full, a fresh record of type "n" is appended
                            ' with this name as its only entry.
                            V8ComboRecord.ComboType = "n"
                            V8ComboRecord.ComboNumFilled = 0
                            V8ComboRecord.ComboDesc(0) = DBEstateRecord.EsHeirName
                            V8ComboRecord.ComboValue(0) = 0
                            V8ComboRecord.ComboExtra = ""
                            DBCombo.AddRec(V8ComboRecord)
                        End If
                    Else
                        ' Same fill-or-append rule as the heir branch, using the liquidation type
                        ' text as the entry.
                        DBCombo.FileName = "Sales Method"
                        ReDim V8ComboRecord.ComboDesc(64), V8ComboRecord.ComboValue(64)
                        DBCombo.DB_ComboDBInit()
                        DBCombo.DBFileGet(DBCombo.DBInfo.DBNumRecords - 1)
                        V8ComboRecord = DBCombo.ComboDBRec
                        If V8ComboRecord.ComboNumFilled < 64 Then
                            V8ComboRecord.ComboNumFilled = V8ComboRecord.ComboNumFilled + 1
                            V8ComboRecord.ComboDesc(V8ComboRecord.ComboNumFilled) = DBEstateRecord.EsLiqType
                            V8ComboRecord.ComboValue(V8ComboRecord.ComboNumFilled) = 0
                            DBCombo.DBFilePut(DBCombo.DBInfo.DBNumRecords - 1, V8ComboRecord)
                        Else
                            V8ComboRecord.ComboType = "n"
                            V8ComboRecord.ComboNumFilled = 0
                            V8ComboRecord.ComboDesc(0) = DBEstateRecord.EsLiqType
                            V8ComboRecord.ComboValue(0) = 0
                            V8ComboRecord.ComboExtra = ""
                            DBCombo.AddRec(V8ComboRecord)
                        End If
                    End If
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Totals insured items across every collection file in every subfolder of the data directory
    ''' except History. It shows the count and both sums, and stores them in the user's preferences.
    ''' The totals accumulate over all files, so the values written after the last file are the
    ''' grand totals.
    ''' </summary>
    Private Sub UBUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBUpdate.Click
        Dim ScheduledValue, TotalValue As Decimal
        Dim FileList, SubDirList As ArrayList, Xi, V8Num, Xj, Xk, Xl As Integer
        Dim FileString, TempString As String, CurrentCL8FileName, CollectName As String
        Dim TotalNumItems As Long
        Dim TempDec As Decimal
        Try
            ' This flag is only saved when at least one .cl8 file is processed, because the
            ' DBFilePut call sits inside the file loop.
            DBPrefRec.IScheduledCurrent = 1
            ScheduledValue = 0
            TotalValue = 0
            TotalNumItems = 0
            FileList = New ArrayList
            SubDirList = New ArrayList
            SubDirList = ArrayList.Adapter(My.Computer.FileSystem.GetDirectories(Trim(MyGblDataDirectory)))
            For V8Num = 0 To SubDirList.Count - 1
                CurrentCL8FileName = ""
                ' Keeps only the text after the last slash or backslash; for example,
                ' C:\Data\Coins gives Coins.
                For Xj = 1 To Len(SubDirList.Item(V8Num))
                    If Mid(SubDirList.Item(V8Num), Xj, 1) Like "[\/]" Then
                        CurrentCL8FileName = ""
                    Else
                        CurrentCL8FileName = CurrentCL8FileName & Mid(SubDirList.Item(V8Num), Xj, 1)
                    End If
                Next
                If CurrentCL8FileName <> "History" Then
                    FileList = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(Trim(MyGblDataDirectory) & CurrentCL8FileName & "\"))
                    CollectName = ""
                    For Xi = 0 To FileList.Count - 1
                        CollectName = My.Computer.FileSystem.GetName(FileList.Item(Xi))
                        ' Tests the last three characters of the file name. For Stamps.cl8 (length
                        ' 10) it compares characters 8 to 10, then strips the last four to get
                        ' Stamps.
                        If Mid(CollectName, Len(CollectName) - 2, 3) = "cl8" Then
                            CollectName = Mid(CollectName, 1, Len(CollectName) - 4)
                            V8CollDB.MainDir = GblDataDirectory & CurrentCL8FileName & "\"
                            V8CollDB.FileName = CollectName
                            V8CollDB.FileExt = ".cl8"
                            V8CollDB.DB_V5CB0DBInit()
                            V8CollDB.DBFileGetHdr()
                            V8CollHeaderRec = V8CollDB.CollectHeaderDBRec
                            TempString = Trim(V8CollHeaderRec.CollectType)
                            ' The collection header's type names a .vsd screen definition in the
                            ' main directory's Video folder; it supplies the positions of the lot
                            ' value and insured fields.
                            V8CollDef.MainDir = MyGblMainDirectory & "Video\"
                            V8CollDef.FileName = Trim(V8CollHeaderRec.CollectType)
                            V8CollDef.FileExt = ".vsd"
                            V8CollDef.DB_CollScreenDBInit()
                            Xk = V8CollDef.GetIndexes("Lot Value")
                            Xj = V8CollDef.GetIndexes("Insured for")

                            ' Items start at record 4 and are read at every second index; with 9
                            ' records, indexes 4, 6 and 8 are read.
                            For Xl = 4 To V8CollDB.DBInfo.DBNumRecords - 1 Step 2
                                V8CollDB.DBFileGet(Xl)
                                V8DB0Record = V8CollDB.V5CB0DBRec
                                V8DB1Record = V8CollDB.V5CB1DBRec
                                TempDec = V8DB0Record.DBIC(Xj)
                                ' Only items with a positive insured amount count. An item insured
                                ' for 500 with a lot value of 800 adds 1 to the count, 500 to
                                ' ScheduledValue and 800 to TotalValue.
                                If TempDec > 0 Then
                                    TotalValue = TotalValue + V8DB0Record.DBICCalc(Xk)
                                    TotalNumItems = TotalNumItems + 1
                                    ScheduledValue = ScheduledValue + TempDec
                                End If
                            Next Xl
                            ' Labels and preferences are refreshed after each file with the
                            ' running totals so far.
                            ULScheduledNum.Text = Format(TotalNumItems, "General Number")
                            ULScheduledAmount.Text = Format(ScheduledValue, "$#,##0.00")
                            ULActual.Text = Format(TotalValue, "$#,##0.00")
                            DBPrefRec.IScheduledPieces = TotalNumItems
                            ' IScheduledAmount receives the summed lot values and IScheduledValue
                            ' the summed insured amounts.
                            DBPrefRec.IScheduledAmount = TotalValue
                            DBPrefRec.IScheduledValue = ScheduledValue
                            DBPrefs.DBFilePut(MyUserIndex, DBPrefRec)
                        End If
                    Next Xi
                End If
            Next V8Num
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Counts the items and sums the lot values assigned to each heir across the collection files,
    ''' matching on the heir name stored in each item, and writes the count and value into each
    ''' heir's estate record. Heirs are identified by their row position in UDSHeirs, so the grid
    ''' must already list the heirs.
    ''' </summary>
    Private Sub UpDateHeirInfo()
        Dim FileList, SubDirList As ArrayList, CollectName, TempString, FileString As String
        Dim BeneficiaryList() As Double, AmountList() As Double, CurrentBenNum As Integer
        Dim TotalAmount, ScheduledTotal, TempDouble, BeneTotal As Double, Xj As Integer, Xi, Xk, Xl As Integer
        Try
            ' One counter and one amount slot per heir grid row, at indexes 0 to 31.
            ReDim BeneficiaryList(31), AmountList(31)
            FileList = New ArrayList
            CurrentBenNum = 0
            Do
                BeneficiaryList(CurrentBenNum) = 0.0#
                AmountList(CurrentBenNum) = 0.0#
                CurrentBenNum = CurrentBenNum + 1
            Loop Until CurrentBenNum > 31
            TotalAmount = 0.0#
            ScheduledTotal = 0.0#
            BeneTotal = 0.0#
            TempDouble = 0.0#
            SubDirList = New ArrayList
            SubDirList = ArrayList.Adapter(My.Computer.FileSystem.GetDirectories(Trim(MyGblDataDirectory)))
            For Xj = 0 To SubDirList.Count - 1
                CollectName = ""
                For Xi = 1 To Len(SubDirList.Item(Xj))
                    If Mid(SubDirList.Item(Xj), Xi, 1) Like "[\/]" Then
                        CollectName = ""
                    Else
                        CollectName = CollectName & Mid(SubDirList.Item(Xj), Xi, 1)
                    End If
                Next Xi
                If CollectName <> "History" Then
                    ' Only top-level files with the .cl8 extension are listed, so the name is
                    ' stripped of its last four characters without an extension check.
                    FileList = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(Trim(GblDataDirectory) & CollectName & "\", Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "*.cl8"))
                    For Xi = 0 To FileList.Count - 1
                        FileString = My.Computer.FileSystem.GetName(FileList.Item(Xi))
                        V8CollDB.MainDir = MyGblDataDirectory & CollectName & "\"
                        V8CollDB.FileExt = ".cl8"
                        V8CollDB.FileName = Mid(FileString, 1, Len(FileString) - 4)
                        V8CollDB.DB_V5CB0DBInit()
                        V8CollDB.DBFileGetHdr()
                        V8CollHeaderRec = V8CollDB.CollectHeaderDBRec
                        V8CollDef.MainDir = MyGblMainDirectory & "Video\"
                        V8CollDef.FileName = Trim(V8CollHeaderRec.CollectType)
                        V8CollDef.FileExt = ".vsd"
                        V8CollDef.DB_CollScreenDBInit()
                        Xk = V8CollDef.GetIndexes("Lot Value")
                        For Xl = 4 To V8CollDB.DBInfo.DBNumRecords - 1 Step 2
                            V8CollDB.DBFileGet(Xl)
                            V8DB0Record = V8CollDB.V5CB0DBRec
                            V8DB1Record = V8CollDB.V5CB1DBRec
                            ' The first estate field of an item's second record holds the heir
                            ' name; blank means unassigned.
                            TempString = Trim(V8DB1Record.DBIEstate32(0))
                            If TempString <> "" Then
                                For CurrentBenNum = 0 To UDSHeirs.Rows.Count - 1
                                    ' Compared with the trimmed grid text; the first heir row with
                                    ' a matching name gets the item, and later duplicates of that
                                    ' name get nothing.
                                    If TempString = Trim(UDSHeirs.Rows(CurrentBenNum).GetCellValue(0)) Then
                                        BeneficiaryList(CurrentBenNum) = BeneficiaryList(CurrentBenNum) + 1.0#
                                        ' The lot value position comes from the collection type's
                                        ' screen definition, the same field the Update button
                                        ' sums.
                                        AmountList(CurrentBenNum) = AmountList(CurrentBenNum) + V8DB0Record.DBICCalc(Xk)
                                        Exit For
                                    End If
                                Next CurrentBenNum
                            End If
                        Next Xl
                    Next Xi
                    ' Reopens Estate.ms8 in the data directory, because the collection loop above
                    ' repointed the shared accessors.
                    DBEstate.MainDir = MyGblDataDirectory
                    DBEstate.FileName = "Estate"
                    DBEstate.FileExt = ".ms8"
                    DBEstate.DB_EstateDBInit()
                    For CurrentBenNum = 0 To UDSHeirs.Rows.Count - 1
                        ' Each heir row's Tag is its estate record index, so the record is read,
                        ' given the new count and total, and written back in place; its other
                        ' fields are kept.
                        DBEstate.DBFileGet(UDSHeirs.Rows(CurrentBenNum).Tag)
                        DBEstateRecord = DBEstate.EstateDBRec
                        DBEstateRecord.EsHeirNumItems = BeneficiaryList(CurrentBenNum)
                        DBEstateRecord.EsHeirTotalValue = AmountList(CurrentBenNum)
                        DBEstate.DBFilePut(UDSHeirs.Rows(CurrentBenNum).Tag, DBEstateRecord)
                    Next CurrentBenNum
                End If
            Next Xj
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Shows the chosen sales method's details in the edit fields. The combo's selected position is
    ''' used as a row index into UDSMethods, so both must list methods in the same order.
    ''' </summary>
    Private Sub UCESales_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UCESales.SelectionChanged
        Try
            DBEstate.DBFileGet(UDSMethods.Rows(UCESales.SelectedIndex).Tag)
            DBEstateRecord = DBEstate.EstateDBRec
            UTENewMethod.Text = Trim(DBEstateRecord.EsLiqType)
            UCEContact.Text = Trim(DBEstateRecord.EsLiqContact)
            UNEPercLow.Value = DBEstateRecord.EsLiqLowPer
            UNEPercHigh.Value = DBEstateRecord.EsLiqHighPer
            UTEDetail.Text = Trim(DBEstateRecord.EsLiqInstruction)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves five buttons and branches on the clicked button's caption text. Changing
    ''' a caption means changing the matching Case. Every branch that does not exit early ends by
    ''' rebuilding both grids and both combo files from the estate file.
    ''' </summary>
    Private Sub UBAddMethod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBNewHeir.Click, UBDeleteMethod.Click, UBModifyMethod.Click, UBDeleteHeir.Click, UBAddMethod.Click
        Dim CurrentRec, Xi As Integer
        Try
            Select Case sender.Text
                Case Is = "Add New Heir"
                    If Trim(UTENewHeir.Text) = "" Then
                        MsgBox("Please enter a name for the heir!")
                        Exit Sub
                    End If
                    ' Builds a fresh heir record in the shared working record and appends it to
                    ' the estate file that Load opened.
                    DBEstateRecord.EsType = "H"
                    DBEstateRecord.EsHeirName = UTENewHeir.Text
                    DBEstateRecord.EsHeirExtra = ""
                    DBEstateRecord.EsHeirBeneficiaries(0) = ""
                    DBEstateRecord.EsHeirNumItems = 0
                    DBEstateRecord.EsHeirPercent = 0
                    DBEstateRecord.EsHeirTotalValue = 0
                    DBEstate.AddRec(DBEstateRecord)
                Case Is = "Delete Heir"
                    ' The heir combo's position is mapped through the heir grid row's Tag to a
                    ' file record index.
                    CurrentRec = UDSHeirs.Rows(UCEHeir.SelectedIndex).Tag
                    If UCEHeir.Text <> "" Then
                        ' Reopens Estate.ms8 before deleting, because other handlers may have left
                        ' the shared accessor pointing elsewhere.
                        DBEstate.MainDir = MyGblDataDirectory
                        DBEstate.FileName = "Estate"
                        DBEstate.FileExt = ".ms8"
                        DBEstate.DB_EstateDBInit()
                        DBEstate.Delete_Rec(CurrentRec)
                    End If
                Case Is = "Add Method"
                    If Trim(UTENewMethod.Text) = "" Then
                        MsgBox("Please enter a name for the heir!")
                        Exit Sub
                    End If
                    DBEstateRecord.EsType = "S"
                    DBEstateRecord.EsLiqType = UTENewMethod.Text
                    DBEstateRecord.EsLiqContact = UCEContact.Text
                    ' The percentages pass through text formatting and then go into the record
                    ' fields by implicit conversion.
                    DBEstateRecord.EsLiqLowPer = Format(UNEPercLow.Value, "General Number")
                    DBEstateRecord.EsLiqHighPer = Format(UNEPercHigh.Value, "General Number")
                    DBEstateRecord.EsLiqInstruction = UTEDetail.Text
                    DBEstate.AddRec(DBEstateRecord)
                Case Is = "Modify Method"
                    ' Writes the edited fields back over the method's existing record at the Tag
                    ' index instead of appending a new one.
                    CurrentRec = UDSMethods.Rows(UCESales.SelectedIndex).Tag
                    DBEstate.DBFileGet(CurrentRec)
                    DBEstateRecord.EsType = "S"
                    DBEstateRecord.EsLiqType = UTENewMethod.Text
                    DBEstateRecord.EsLiqContact = UCEContact.Text
                    DBEstateRecord.EsLiqLowPer = Format(UNEPercLow.Value, "General Number")
                    DBEstateRecord.EsLiqHighPer = Format(UNEPercHigh.Value, "General Number")
                    DBEstateRecord.EsLiqInstruction = UTEDetail.Text
                    DBEstate.DBFilePut(CurrentRec, DBEstateRecord)
                Case Is = "Delete Method"
                    CurrentRec = UDSMethods.Rows(UCESales.SelectedIndex).Tag
                    If UCESales.Text <> "" Then
                        DBEstate.MainDir = MyGblDataDirectory
                        DBEstate.FileName = "Estate"
                        DBEstate.FileExt = ".ms8"
                        DBEstate.DB_EstateDBInit()
                        DBEstate.Delete_Rec(CurrentRec)
                    End If
            End Select
            ' Grids are cleared and refilled so that row Tags match the current record indexes
            ' after an add or delete.
            UDSHeirs.Rows.Clear()
            UDSMethods.Rows.Clear()
            ' Resets both combo files, then appends each record's name in file order while the
            ' grids are refilled.
            UpdateEstateCombos("I")
            For Xi = 3 To DBEstate.DBInfo.DBNumRecords - 1
                DBEstate.DBFileGet(Xi)
                DBEstateRecord = DBEstate.EstateDBRec
                UpdateEstateCombos("A")
                If DBEstateRecord.EsType = "H" Then
                    UDSHeirs.Rows.Add()
                    UDSHeirs.Rows(UDSHeirs.Rows.Count - 1).SetCellValue(0, Trim(DBEstateRecord.EsHeirName))
                    UDSHeirs.Rows(UDSHeirs.Rows.Count - 1).Tag = Xi
                Else
                    UDSMethods.Rows.Add()
                    UDSMethods.Rows(UDSMethods.Rows.Count - 1).Tag = Xi
                    UDSMethods.Rows(UDSMethods.Rows.Count - 1).SetCellValue(0, Trim(DBEstateRecord.EsLiqType))
                End If
            Next Xi
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Opens the estate file, rebuilds both combo files from it, and adds a grid row for each
    ''' record. The grids are not cleared first, so rows are appended to any already listed.
    ''' </summary>
    Public Sub UpdateAllEstateCombos()
        Dim Xi As Integer
        Try
            DBEstate.MainDir = MyGblDataDirectory
            DBEstate.FileName = "Estate"
            DBEstate.FileExt = ".ms8"
            DBEstate.DB_EstateDBInit()
            UpdateEstateCombos("I")
            For Xi = 3 To DBEstate.DBInfo.DBNumRecords - 1
                DBEstate.DBFileGet(Xi)
                DBEstateRecord = DBEstate.EstateDBRec
                UpdateEstateCombos("A")
                If DBEstateRecord.EsType = "H" Then
                    UDSHeirs.Rows.Add()
                    UDSHeirs.Rows(UDSHeirs.Rows.Count - 1).SetCellValue(0, Trim(DBEstateRecord.EsHeirName))
                    UDSHeirs.Rows(UDSHeirs.Rows.Count - 1).Tag = Xi
                Else
                    UDSMethods.Rows.Add()
                    UDSMethods.Rows(UDSMethods.Rows.Count - 1).Tag = Xi
                    UDSMethods.Rows(UDSMethods.Rows.Count - 1).SetCellValue(0, Trim(DBEstateRecord.EsLiqType))
                End If
            Next Xi
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Recomputes each heir's item count and value first, so listeners of the summary event read
    ''' current totals from the estate file.
    ''' </summary>
    Private Sub UBSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBSummary.Click
        Try
            UpDateHeirInfo()
            RaiseEvent InsureEstateSummary(Me)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub UGBEstate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UGBEstate.Click

    End Sub
End Class
