' Converts combo list files and coin value files from the old database format (DBSupportOld) into
' the new one (DBSupportV8), writing each new file under the same relative path below a new root
' folder. A caller sets OldDirectory and NewDirectory, then calls ConvertCombos or ConvertValues.
' Both roots are joined to subfolder names by plain concatenation, so each must end with a
' backslash. Combo conversion backs up any existing new file, then packs the old
' one-entry-per-record data into new records of up to 65 entries. The two link files are grouped
' by parent entry, and every other combo file is packed in plain order. Value conversion copies
' each record field by field, and an error inside one file is swallowed so the remaining files are
' still converted.
Imports DBSupportOld
Imports DBSupportV8
Imports ErrorMsg
''' <summary>
''' Holds one old and one new combo database object, plus one record buffer for each, and reuses
''' them for every file. ConvertCombos repoints MainDir, FileName and FileExt on both objects before
''' each DB_ComboDBInit call.
''' </summary>
Public Class CVCombo
    Dim V7Combo As New DBSupportOld.ComboDB
    Dim V7ComboRecord As DBSupportOld.ComboDB.ComboDBRecord
    Dim V8Combo As New DBSupportV8.ComboDB
    ''' <summary>
    ''' Filled in place and passed to AddRec whenever a group is complete. Its two arrays are
    ''' allocated once in ConvertCombos and cleared by hand between groups. ComboParentDesc,
    ''' ComboType and ComboExtra keep their last values until they are assigned again.
    ''' </summary>
    Dim V8ComboRecord As DBSupportV8.ComboDB.ComboDBRecord
    ''' <summary>
    ''' Used only by the outer handler in ConvertCombos.
    ''' </summary>
    Dim errSM As New ErrorMsg.ErrorMsg()
    Private MyOldDirectory As String
    Private MyNewDirectory As String
    ''' <summary>
    ''' Root of the old tree, used as a prefix with no separator added: "C:\Old\" gives
    ''' "C:\Old\Combos\".
    ''' </summary>
    Property OldDirectory() As String
        Get
            Return MyOldDirectory
        End Get
        Set(ByVal Value As String)
            MyOldDirectory = Value
        End Set
    End Property
    ''' <summary>
    ''' Root of the new tree, joined the same way as OldDirectory, so it also needs a trailing
    ''' backslash.
    ''' </summary>
    Property NewDirectory() As String
        Get
            Return MyNewDirectory
        End Get
        Set(ByVal Value As String)
            MyNewDirectory = Value
        End Set
    End Property
    ''' <summary>
    ''' Works in two passes. The first handles the files directly in the old Combos folder, and the
    ''' second handles the files in each immediate subfolder, writing them into a matching subfolder
    ''' of the new Combos folder.
    ''' </summary>
    Public Sub ConvertCombos()
        Dim index As Integer
        Dim mcd As Long
        Dim scds As Long
        Dim D1Folders As New ArrayList
        Dim D2Folders As New ArrayList
        Dim ComboFile As Long
        Dim ComboName As String
        Dim NewComboName As String

        Try

            Dim cbdesc As String
            Dim cpdesc As String
            Dim cbind As Integer

            ' New String(64) gives 65 slots, indexes 0 to 64. That is why every group is cut at 65
            ' entries and every clearing loop runs to 64.
            V8ComboRecord.ComboDesc = New String(64) {}
            V8ComboRecord.ComboValue = New Long(64) {}

            ' Takes every file whatever its extension, but the old file is always opened with
            ' ".cb5". Subfolders are left to the second pass.
            D2Folders = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyOldDirectory + "Combos\"))

            For ComboFile = 0 To D2Folders.Count - 1
                ComboName = My.Computer.FileSystem.GetName(D2Folders(ComboFile))
                ' Cuts the last four characters, so "Locations.cb5" becomes "Locations". A name
                ' shorter than four characters makes Mid throw here, outside the per-file Try, so
                ' the outer handler reports it and the whole conversion stops.
                ComboName = Mid(ComboName, 1, Len(ComboName) - 4)

                ' The old LocationsLink file is written under the new name LinkContainers, and
                ' every other name is kept.
                NewComboName = If(ComboName = "LocationsLink", "LinkContainers", ComboName)
                ' An existing new .cb8 is renamed to .cb_ before the file is built again
                ' (RenameFile takes only the new file name, not a path). If a .cb_ already exists,
                ' that older backup is kept and the .cb8 is left where it is.
                If My.Computer.FileSystem.FileExists(MyNewDirectory + "Combos\" + NewComboName + ".cb8") Then
                    If Not My.Computer.FileSystem.FileExists(MyNewDirectory + "Combos\" + NewComboName + ".cb_") Then
                        My.Computer.FileSystem.RenameFile(MyNewDirectory + "Combos\" + NewComboName + ".cb8", NewComboName + ".cb_")
                    End If
                End If

                ' Clears the shared buffer so that entries from the previous file's last record
                ' cannot leak into this file.
                For index = 0 To 64
                    V8ComboRecord.ComboDesc(index) = ""
                    V8ComboRecord.ComboValue(index) = 0
                Next

                ' The link file is grouped by parent description, and all other files are packed
                ' in plain order.
                Select Case ComboName
                    Case "LocationsLink"
                        Try
                            V7Combo.MainDir = MyOldDirectory + "Combos\"
                            V8Combo.MainDir = MyNewDirectory + "Combos\"
                            V7Combo.FileName = ComboName
                            V7Combo.FileExt = ".cb5"
                            V8Combo.FileName = "LinkContainers"
                            V8Combo.FileExt = ".cb8"

                            ' Both databases are initialised only after their folder, name and
                            ' extension have been set for this file.
                            V7Combo.DB_ComboDBInit()
                            V8Combo.DB_ComboDBInit()
                            ' cpdesc is the parent of the group being built. cbind is both the
                            ' next free slot and the count of entries stored so far.
                            cpdesc = ""
                            cbind = 0
                            ' Reading starts at record 4, so slots 0 to 3 of the old file are not
                            ' converted. With DBNumRecords of 4 or less the loop does nothing.
                            For scds = 4 To V7Combo.DBInfo.DBNumRecords - 1
                                V7Combo.DBFileGet(scds)
                                V7ComboRecord = V7Combo.ComboDBRec
                                cbdesc = Trim(V7ComboRecord.ParentComboDesc)
                                ' A new parent first flushes the group being built, then opens a
                                ' new group at slot 0 with this record.
                                If cbdesc <> cpdesc Then    'parent changed
                                    If cbind > 0 Then       'set all blank to other type
                                        V8ComboRecord.ComboType = "n"
                                        ' ComboNumFilled holds the index of the last filled slot,
                                        ' not the count: three entries leave cbind at 3 and store
                                        ' 2. ComboExtra comes from the record just read, which
                                        ' already belongs to the next parent.
                                        V8ComboRecord.ComboNumFilled = cbind - 1
                                        V8ComboRecord.ComboExtra = V7ComboRecord.ComboExtra
                                        V8Combo.AddRec(V8ComboRecord)
                                        'blank out both arrays
                                        For index = 0 To 64
                                            V8ComboRecord.ComboDesc(index) = ""
                                            V8ComboRecord.ComboValue(index) = 0
                                        Next
                                        cbind = 0
                                    End If
                                    cpdesc = cbdesc
                                    ' Each new record carries the parent it was grouped under.
                                    V8ComboRecord.ComboParentDesc = cpdesc
                                    V8ComboRecord.ComboDesc(cbind) = V7ComboRecord.Desc
                                    V8ComboRecord.ComboValue(cbind) = V7ComboRecord.ComboValue
                                    cbind = cbind + 1
                                ElseIf cbdesc <> "" Then    'not changed
                                    V8ComboRecord.ComboDesc(cbind) = V7ComboRecord.Desc
                                    V8ComboRecord.ComboValue(cbind) = V7ComboRecord.ComboValue
                                    cbind = cbind + 1
                                    ' When all 65 slots are full, the record is written with
                                    ' ComboNumFilled 64. Resetting cpdesc sends the next record
                                    ' with the same parent into the parent-changed branch, where
                                    ' cbind is 0, so a continuation record starts with the same
                                    ' parent. For example, 70 children of one parent give one
                                    ' record with 64 and one with 4.
                                    If cbind = 65 Then
                                        cbind = 0
                                        V8ComboRecord.ComboType = "n"
                                        V8ComboRecord.ComboNumFilled = 64
                                        V8ComboRecord.ComboExtra = V7ComboRecord.ComboExtra
                                        V8Combo.AddRec(V8ComboRecord)
                                        For index = 0 To 64
                                            V8ComboRecord.ComboDesc(index) = ""
                                            V8ComboRecord.ComboValue(index) = 0
                                        Next
                                        cpdesc = ""
                                    End If
                                End If
                            Next scds
                            ' Writes the group still open when the loop ends; without this the
                            ' last parent's entries would be lost.
                            If cbind > 0 Then       'set all blank to other type
                                V8ComboRecord.ComboType = "n"
                                V8ComboRecord.ComboNumFilled = cbind - 1
                                V8ComboRecord.ComboExtra = V7ComboRecord.ComboExtra
                                V8Combo.AddRec(V8ComboRecord)
                                'blank out both arrays
                                For index = 0 To 64
                                    V8ComboRecord.ComboDesc(cbind) = ""
                                    V8ComboRecord.ComboValue(cbind) = 0
                                Next
                                cbind = 0
                            End If
                        Catch ex As Exception

                        End Try
                    ' Plain packing: entries go 65 per record in file order, with no parent.
                    Case Else
                        Try
                            V7Combo.MainDir = MyOldDirectory + "Combos\"
                            V8Combo.MainDir = MyNewDirectory + "Combos\"
                            V7Combo.FileName = ComboName
                            V7Combo.FileExt = ".cb5"
                            V8Combo.FileName = ComboName
                            V8Combo.FileExt = ".cb8"
                            V7Combo.DB_ComboDBInit()
                            V8Combo.DB_ComboDBInit()
                            ' Only Locations gets an extra leading record of type "c". Its single
                            ' entry, "Containers", matches the LinkContainers file written from
                            ' LocationsLink.
                            If ComboName = "Locations" Then
                                V8ComboRecord.ComboDesc(0) = "Containers"
                                V8ComboRecord.ComboNumFilled = 0
                                V8ComboRecord.ComboType = "c"
                                V8Combo.AddRec(V8ComboRecord)
                                For index = 0 To 64
                                    V8ComboRecord.ComboDesc(index) = ""
                                    V8ComboRecord.ComboValue(index) = 0
                                Next
                            End If
                            ' For example, 150 old records from index 4 on give three records of
                            ' 65, 65 and 20 entries, with ComboNumFilled 64, 64 and 19.
                            cbind = 0
                            For scds = 4 To V7Combo.DBInfo.DBNumRecords - 1
                                V7Combo.DBFileGet(scds)
                                V7ComboRecord = V7Combo.ComboDBRec
                                V8ComboRecord.ComboDesc(cbind) = V7ComboRecord.Desc
                                V8ComboRecord.ComboValue(cbind) = V7ComboRecord.ComboValue
                                cbind = cbind + 1
                                If cbind = 65 Then
                                    cbind = 0
                                    V8ComboRecord.ComboType = "n"
                                    V8ComboRecord.ComboNumFilled = 64
                                    ' Cleared because the shared buffer may still hold a parent
                                    ' left by grouped conversion.
                                    V8ComboRecord.ComboParentDesc = ""
                                    V8ComboRecord.ComboExtra = V7ComboRecord.ComboExtra
                                    V8Combo.AddRec(V8ComboRecord)
                                    'blank out both arrays
                                    For index = 0 To 64
                                        V8ComboRecord.ComboDesc(index) = ""
                                        V8ComboRecord.ComboValue(index) = 0
                                    Next
                                End If

                            Next scds
                            ' Writes the last, partly filled record. cbind is 0 here when the
                            ' count was an exact multiple of 65, so no empty record is added.
                            If cbind > 0 Then
                                V8ComboRecord.ComboType = "n"
                                V8ComboRecord.ComboNumFilled = cbind - 1
                                V8ComboRecord.ComboParentDesc = ""
                                V8ComboRecord.ComboExtra = V7ComboRecord.ComboExtra
                                V8Combo.AddRec(V8ComboRecord)
                                For index = 0 To 64
                                    V8ComboRecord.ComboDesc(index) = ""
                                    V8ComboRecord.ComboValue(index) = 0
                                Next
                                cbind = 0
                            End If
                        Catch ex As Exception

                        End Try
                End Select
            Next ComboFile

            ' Only immediate subfolders of the old Combos folder are visited; deeper levels are
            ' not.
            D1Folders = ArrayList.Adapter(My.Computer.FileSystem.GetDirectories(MyOldDirectory + "Combos\"))

            For mcd = 0 To D1Folders.Count - 1
                ' D2Folders is reused to hold this subfolder's file list.
                D2Folders = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(D1Folders(mcd)))

                For ComboFile = 0 To D2Folders.Count - 1
                    ComboName = My.Computer.FileSystem.GetName(D2Folders(ComboFile))
                    ComboName = Mid(ComboName, 1, Len(ComboName) - 4)

                    ' Clears the shared buffer before each file, as in the first pass.
                    For index = 0 To 64
                        V8ComboRecord.ComboDesc(index) = ""
                        V8ComboRecord.ComboValue(index) = 0
                    Next
                    Dim GovStr As String
                    Dim govc As Integer

                    Select Case ComboName
                        ' CountriesLink becomes LinkDenominations inside the matching new
                        ' subfolder and is grouped by parent, the same way as LocationsLink.
                        Case "CountriesLink"
                            Try
                                V7Combo.MainDir = D1Folders(mcd) + "\"
                                GovStr = ""
                                ' GovStr is the text after the first "Combos" in the folder path,
                                ' cut to 40 characters. For example, "C:\Old\Combos\Region" gives
                                ' "\Region", keeping its leading separator. If the old root itself
                                ' contains "Combos", that earlier match is the one used.
                                For govc = 1 To Len(D1Folders(mcd)) - 6
                                    If Mid(D1Folders(mcd), govc, 6) = "Combos" Then
                                        GovStr = Mid(D1Folders(mcd), govc + 6, 40)
                                        Exit For
                                    End If
                                Next
                                ' Backs up an existing LinkDenominations.cb8 as .cb_ unless a
                                ' backup is already there. This check runs before the new
                                ' subfolder is created.
                                If My.Computer.FileSystem.FileExists(MyNewDirectory + "Combos\" + GovStr + "\LinkDenominations.cb8") Then
                                    If Not My.Computer.FileSystem.FileExists(MyNewDirectory + "Combos\" + GovStr + "\LinkDenominations.cb_") Then
                                        My.Computer.FileSystem.RenameFile(MyNewDirectory + "Combos\" + GovStr + "\LinkDenominations.cb8", "LinkDenominations.cb_")
                                    End If
                                End If
                                V8Combo.MainDir = MyNewDirectory + "Combos\" + GovStr + "\"
                                ' Creates the new subfolder when it is missing, so the new file
                                ' has a folder to go into.
                                If Not My.Computer.FileSystem.DirectoryExists(V8Combo.MainDir) Then
                                    My.Computer.FileSystem.CreateDirectory(V8Combo.MainDir)
                                End If
                                V7Combo.FileName = ComboName
                                V7Combo.FileExt = ".cb5"
                                V8Combo.FileName = "LinkDenominations"
                                V8Combo.FileExt = ".cb8"

                                V7Combo.DB_ComboDBInit()
                                V8Combo.DB_ComboDBInit()
                                ' Resets the group state for this file.
                                cpdesc = ""
                                cbind = 0
                                ' Uses the same parent-grouping rules as the LocationsLink pass,
                                ' including skipping blank-parent records while cpdesc is blank.
                                For scds = 4 To V7Combo.DBInfo.DBNumRecords - 1
                                    V7Combo.DBFileGet(scds)
                                    V7ComboRecord = V7Combo.ComboDBRec
                                    cbdesc = Trim(V7ComboRecord.ParentComboDesc)
                                    If cbdesc <> cpdesc Then    'parent changed
                                        If cbind > 0 Then       'set all blank to other type
                                            V8ComboRecord.ComboType = "n"
                                            ' Stores the last filled index, so the count minus
                                            ' one.
                                            V8ComboRecord.ComboNumFilled = cbind - 1
                                            V8ComboRecord.ComboExtra = V7ComboRecord.ComboExtra
                                            V8Combo.AddRec(V8ComboRecord)
                                            'blank out both arrays
                                            For index = 0 To 64
                                                V8ComboRecord.ComboDesc(index) = ""
                                                V8ComboRecord.ComboValue(index) = 0
                                            Next
                                            cbind = 0
                                        End If
                                        cpdesc = cbdesc
                                        V8ComboRecord.ComboParentDesc = cpdesc
                                        V8ComboRecord.ComboDesc(cbind) = V7ComboRecord.Desc
                                        V8ComboRecord.ComboValue(cbind) = V7ComboRecord.ComboValue
                                        cbind = cbind + 1
                                    ElseIf cbdesc <> "" Then    'not changed
                                        V8ComboRecord.ComboDesc(cbind) = V7ComboRecord.Desc
                                        V8ComboRecord.ComboValue(cbind) = V7ComboRecord.ComboValue
                                        cbind = cbind + 1
                                        ' When a group is full it is written with ComboNumFilled
                                        ' 64, and cpdesc is cleared so that the same parent
                                        ' continues in a fresh record.
                                        If cbind = 65 Then
                                            cbind = 0
                                            V8ComboRecord.ComboType = "n"
                                            V8ComboRecord.ComboNumFilled = 64
                                            V8ComboRecord.ComboExtra = V7ComboRecord.ComboExtra
                                            V8Combo.AddRec(V8ComboRecord)
                                            For index = 0 To 64
                                                V8ComboRecord.ComboDesc(index) = ""
                                                V8ComboRecord.ComboValue(index) = 0
                                            Next
                                            cpdesc = ""
                                        End If
                                    End If
                                Next scds
                                ' Writes the group still open at the end of the file.
                                If cbind > 0 Then       'set all blank to other type
                                    V8ComboRecord.ComboType = "n"
                                    V8ComboRecord.ComboNumFilled = cbind - 1
                                    V8ComboRecord.ComboExtra = V7ComboRecord.ComboExtra
                                    V8Combo.AddRec(V8ComboRecord)
                                    'blank out both arrays
                                    For index = 0 To 64
                                        V8ComboRecord.ComboDesc(cbind) = ""
                                        V8ComboRecord.ComboValue(cbind) = 0
                                    Next
                                    cbind = 0
                                End If
                            Catch ex As Exception

                            End Try
                        ' Every other file in a subfolder is packed in plain order into a
                        ' same-named file in the new subfolder.
                        Case Else
                            Try
                                V7Combo.MainDir = D1Folders(mcd) + "\"
                                GovStr = ""
                                For govc = 1 To Len(D1Folders(mcd)) - 6
                                    If Mid(D1Folders(mcd), govc, 6) = "Combos" Then
                                        GovStr = Mid(D1Folders(mcd), govc + 6, 40)
                                        Exit For
                                    End If
                                Next
                                ' Here the folder is created before the backup check, the reverse
                                ' of the order in the CountriesLink branch.
                                V8Combo.MainDir = MyNewDirectory + "Combos\" + GovStr + "\"
                                If Not My.Computer.FileSystem.DirectoryExists(V8Combo.MainDir) Then
                                    My.Computer.FileSystem.CreateDirectory(V8Combo.MainDir)
                                End If
                                ' Renames an existing new file to .cb_ unless a backup already
                                ' exists.
                                If My.Computer.FileSystem.FileExists(MyNewDirectory + "Combos\" + GovStr + "\" + ComboName + ".cb8") Then
                                    If Not My.Computer.FileSystem.FileExists(MyNewDirectory + "Combos\" + GovStr + "\" + ComboName + ".cb_") Then
                                        My.Computer.FileSystem.RenameFile(MyNewDirectory + "Combos\" + GovStr + "\" + ComboName + ".cb8", ComboName + ".cb_")
                                    End If
                                End If
                                V7Combo.FileName = ComboName
                                V7Combo.FileExt = ".cb5"
                                V8Combo.FileName = ComboName
                                V8Combo.FileExt = ".cb8"
                                V7Combo.DB_ComboDBInit()
                                V8Combo.DB_ComboDBInit()
                                ' Only Countries gets the leading "c" record, whose single entry
                                ' "Denominations" matches the LinkDenominations file.
                                If ComboName = "Countries" Then
                                    V8ComboRecord.ComboDesc(0) = "Denominations"
                                    V8ComboRecord.ComboNumFilled = 0
                                    V8ComboRecord.ComboType = "c"
                                    V8Combo.AddRec(V8ComboRecord)
                                    For index = 0 To 64
                                        V8ComboRecord.ComboDesc(index) = ""
                                        V8ComboRecord.ComboValue(index) = 0
                                    Next
                                End If
                                cbind = 0
                                ' Packs 65 entries per record as in the first pass, starting at
                                ' old record 4.
                                For scds = 4 To V7Combo.DBInfo.DBNumRecords - 1
                                    V7Combo.DBFileGet(scds)
                                    V7ComboRecord = V7Combo.ComboDBRec
                                    V8ComboRecord.ComboDesc(cbind) = V7ComboRecord.Desc
                                    V8ComboRecord.ComboValue(cbind) = V7ComboRecord.ComboValue
                                    cbind = cbind + 1
                                    If cbind = 65 Then
                                        cbind = 0
                                        V8ComboRecord.ComboType = "n"
                                        V8ComboRecord.ComboNumFilled = 64
                                        V8ComboRecord.ComboParentDesc = ""
                                        V8ComboRecord.ComboExtra = V7ComboRecord.ComboExtra
                                        V8Combo.AddRec(V8ComboRecord)
                                        For index = 0 To 64
                                            V8ComboRecord.ComboDesc(index) = ""
                                            V8ComboRecord.ComboValue(index) = 0
                                        Next
                                    End If
                                Next scds
                                ' Writes the last partial record, storing the last filled index as
                                ' ComboNumFilled.
                                If cbind > 0 Then
                                    V8ComboRecord.ComboType = "n"
                                    V8ComboRecord.ComboNumFilled = cbind - 1
                                    V8ComboRecord.ComboParentDesc = ""
                                    V8ComboRecord.ComboExtra = V7ComboRecord.ComboExtra
                                    V8Combo.AddRec(V8ComboRecord)
                                    For index = 0 To 64
                                        V8ComboRecord.ComboDesc(index) = ""
                                        V8ComboRecord.ComboValue(index) = 0
                                    Next
                                    cbind = 0
                                End If
                            Catch ex As Exception

                            End Try
                    End Select
                Next ComboFile
            Next mcd
        Catch ex As Exception
            ' Reached for errors outside the per-file handlers, such as an unreadable Combos
            ' folder or a file name that is too short. Files written before the error remain.
            errSM.DisplayMsg(15, 0)
        End Try

    End Sub
End Class


''' <summary>
''' Converts value files for one fixed year folder, writing one new record for each old record.
''' Unlike the combo conversion, it makes no backup of existing new files.
''' </summary>
Public Class CVValue
    Dim V8ValueDB As New DBSupportV8.ValueDB
    Dim V7ValueDB As New DBSupportOld.ValueDB
    ''' <summary>
    ''' Its arrays are allocated once in ConvertValues, and every element is overwritten for each
    ''' record, so no values carry over between records.
    ''' </summary>
    Dim V8ValueRecord As DBSupportV8.ValueDB.ValueDBRecord
    Dim V7ValueRecord As DBSupportOld.ValueDB.ValueDBRecord
    Private MyOldDirectory As String
    Private MyNewDirectory As String
    ''' <summary>
    ''' Joined to "StdDB\..." with no separator added, so it must end with a backslash.
    ''' </summary>
    Property OldDirectory() As String
        Get
            Return MyOldDirectory
        End Get
        Set(ByVal Value As String)
            MyOldDirectory = Value
        End Set
    End Property
    Property NewDirectory() As String
        Get
            Return MyNewDirectory
        End Get
        Set(ByVal Value As String)
            MyNewDirectory = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads each old .vlu file and writes a .vl8 file of the same name in the same year folder
    ''' under the new root.
    ''' </summary>
    Public Sub ConvertValues()
        Dim DBFile, DBRec, DBX, DBY As Long
        Dim ValueFiles As New ArrayList
        Dim ValueName As String
        Dim YearFile As String

        ' The year folder name is used for both the old and the new path.
        YearFile = "2020"
        ' Bounds of 4 and 32 give 5 flags and 5 by 33 tables, which are exactly the ranges the
        ' copy loops walk.
        V8ValueRecord.ValuesAuthorized = New Boolean(4) {}
        V8ValueRecord.ValueGrades = New Integer(4, 32) {}
        V8ValueRecord.ValueVals = New Decimal(4, 32) {}
        V8ValueRecord.ValueSpec = New String(4, 32) {}

        V7ValueRecord.ValuesAuthorized = New Boolean(4) {}
        V7ValueRecord.ValueGrades = New Integer(4, 32) {}
        V7ValueRecord.ValueVals = New Long(4, 32) {}
        V7ValueRecord.ValueSpec = New String(4, 32) {}

        Try
            ' The file list comes from the old folder's values of that year. If this folder cannot
            ' be read, the error is ignored, the list stays empty and nothing is converted.
            ValueFiles = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyOldDirectory + "StdDB\United States Coin\Values\" + YearFile + "\"))
        Catch ex As Exception

        End Try

        ' Each file has its own Try, so a file that fails is skipped and the next file is still
        ' processed.
        For DBFile = 0 To ValueFiles.Count - 1
            Try
                ValueName = My.Computer.FileSystem.GetName(ValueFiles(DBFile))
                ' Drops the four-character extension to get the base name shared by the old and
                ' new file.
                ValueName = Mid(ValueName, 1, Len(ValueName) - 4)

                V7ValueDB.MainDir = MyOldDirectory + "StdDB\United States Coin\Values\" + YearFile + "\"
                V8ValueDB.MainDir = MyNewDirectory + "StdDB\United States Coin\Values\" + YearFile + "\"
                V7ValueDB.FileName = ValueName
                V7ValueDB.FileExt = ".vlu"
                V8ValueDB.FileName = ValueName
                V8ValueDB.FileExt = ".vl8"
                V7ValueDB.DB_ValueDBInit()
                V8ValueDB.DB_ValueDBInit()
                ' Starts at record 3, so old slots 0 to 2 are not copied. With DBNumRecords of 3
                ' or less nothing is written.
                For DBRec = 3 To V7ValueDB.DBInfo.DBNumRecords - 1
                    V7ValueDB.DBFileGet(DBRec)
                    V7ValueRecord = V7ValueDB.ValueDBRec
                    V8ValueRecord.ValueYear = V7ValueRecord.ValueYear
                    V8ValueRecord.ValueExtra = V7ValueRecord.ValueExtra
                    V8ValueRecord.ValueID = V7ValueRecord.ValueID
                    V8ValueRecord.ValueIDExt = V7ValueRecord.ValueIDExt
                    V8ValueRecord.ValueLatestQuarter = V7ValueRecord.ValueLatestQuarter
                    ' Copies every element of both dimensions.
                    For DBX = 0 To 4
                        V8ValueRecord.ValuesAuthorized(DBX) = V7ValueRecord.ValuesAuthorized(DBX)
                        For DBY = 0 To 32
                            V8ValueRecord.ValueGrades(DBX, DBY) = V7ValueRecord.ValueGrades(DBX, DBY)
                            V8ValueRecord.ValueSpec(DBX, DBY) = V7ValueRecord.ValueSpec(DBX, DBY)
                            ' The old value is a Long in OLE Automation currency form, the amount
                            ' times 10000. For example, 12345000 becomes 1234.5 as a Decimal.
                            V8ValueRecord.ValueVals(DBX, DBY) = Decimal.FromOACurrency(V7ValueRecord.ValueVals(DBX, DBY))
                        Next
                    Next
                    ' Writes one new record for every old record read, with no regrouping.
                    V8ValueDB.AddRec(V8ValueRecord)
                Next
            Catch ex As Exception

            End Try

        Next DBFile

    End Sub
End Class

''' <summary>
''' Holds old and new value database objects, currency value record buffers from both libraries, and
''' the same pair of directory properties as the other converters. It declares no methods of its
''' own.
''' </summary>
Public Class CVValueC

    Dim V8ValueDB As New DBSupportV8.ValueDB
    Dim V7ValueDB As New DBSupportOld.ValueDB
    Dim errSM As ErrorMsg.ErrorMsg
    Dim V8ValueRecord As DBSupportV8.ValueDB.V5CurrencyValueRecord
    Dim V7ValueRecordC As DBSupportOld.ValueDB.V5CurrencyValueRecord


    Private MyOldDirectory As String
    Private MyNewDirectory As String

    ''' <summary>
    ''' Same convention as the other converters: this is a root path that needs a trailing
    ''' backslash.
    ''' </summary>
    Property OldDirectory() As String
        Get
            Return MyOldDirectory
        End Get
        Set(ByVal Value As String)
            MyOldDirectory = Value
        End Set
    End Property
    Property NewDirectory() As String
        Get
            Return MyNewDirectory
        End Get
        Set(ByVal Value As String)
            MyNewDirectory = Value
        End Set
    End Property

End Class
