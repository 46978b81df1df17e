' Moves field values between the data entry controls of the collection display and two record
' buffers, V8CB0Record and V8CB1Record. Each value is chosen by a numeric data type code and an
' index into that type's array. GetFieldValue turns a stored value into display text.
' SetFieldValue parses text back into the matching array: numbers go through Val, booleans are the
' words Checked and Not Checked, and unparseable dates become a placeholder date. UpdateTheData
' either clears every control in deFields or loads the record picked in the grid's active row into
' the buffers and fills the controls through GetFieldValue.
#Region "Imports"
Imports VB = Microsoft.VisualBasic
#End Region

Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin

#Region "Variable Declarations"

#End Region

#Region "Data Handling"
    ''' <summary>
    ''' Reads from the buffers that UpdateTheData fills, so a record must be loaded first. Any
    ''' failure, such as an index outside the chosen array, yields an empty string rather than an
    ''' exception.
    ''' </summary>
    Public Function GetFieldValue(ByVal RecNum As Long, ByVal DataType As Long, ByVal DataIndex As Long, ByVal ComboMode As Long) As Object
        'RecNum = MyRec
        '   0 for db0 fields
        '   n>0 for db1 fields - where n = cb1 record number (1 based)
        Try
            ' Starting from an empty string means a type code whose branch sets nothing still
            ' returns empty text.
            GetFieldValue = ""
            Dim i As Integer
            Dim TempString As String

            Select Case DataType
                Case 1, 13 'Long Number
                    ' The General Number format writes numbers without grouping separators, so
                    ' 12345 shows as 12345 rather than with a thousands separator.
                    GetFieldValue = VB.Format(V8CB0Record.DBIL.GetValue(DataIndex), "General Number")
                Case 2 'Integer Number
                    GetFieldValue = VB.Format(V8CB0Record.DBIC.GetValue(DataIndex), "General Number")
                Case 3 'Size 8 string
                    GetFieldValue = Trim(V8CB0Record.DBIS8.GetValue(DataIndex))
                Case 4 'Size 12 String
                    GetFieldValue = Trim(V8CB0Record.DBIS12.GetValue(DataIndex))
                Case 5 'Size 32 string
                    GetFieldValue = Trim(V8CB0Record.DBIS32.GetValue(DataIndex))
                    ' For the units field, only the digit characters are kept and read as a number
                    ' into gblUnits. For example, "12 pcs" gives "12" and so 12, while "box" gives
                    ' an empty string, Val yields 0, and the floor below raises it to 1.
                    If DataIndex = MyUnitsFieldIndex Then
                        TempString = ""
                        For i = 1 To VB.Len(Trim(V8CB0Record.DBIS32.GetValue(DataIndex)))
                            If IsNumeric(Mid(Trim(V8CB0Record.DBIS32.GetValue(DataIndex)), i, 1)) Then
                                TempString = TempString & Mid(Trim(V8CB0Record.DBIS32.GetValue(DataIndex)), i, 1)
                            End If
                        Next i
                        gblUnits = VB.Val(VB.Format(TempString, "General Number"))
                        If gblUnits < 1 Then gblUnits = 1
                    End If
                Case 6 'Size 64 string
                    GetFieldValue = Trim(V8CB0Record.DBIS64.GetValue(DataIndex))
                Case 7 'Size 128 string
                    GetFieldValue = Trim(V8CB0Record.DBIS128.GetValue(DataIndex))
                Case 8 'Size 256 string
                    GetFieldValue = Trim(V8CB0Record.DBIS256.GetValue(DataIndex))
                Case 9 'Size 512
                    GetFieldValue = Trim(V8CB0Record.DBIS512.GetValue(DataIndex))
                ' Type 10 has no branch body, so it returns the empty string set above.
                Case 10
                Case 20 'Size 1024
                    ' Unlike the other sized strings, type 20 is read from the second buffer,
                    ' V8CB1Record.
                    GetFieldValue = Trim(V8CB1Record.DBIS1024.GetValue(DataIndex))
                Case 11 'Size 16 string
                    GetFieldValue = Trim(V8CB0Record.DBIS16.GetValue(DataIndex))
                    ' When this is the inventory code field and DefAutoPrefix is 2, the text is
                    ' replaced by the first long number field, formatted as a whole number.
                    If DataIndex = MyInventoryCode And DBPrefRec.DefAutoPrefix = 2 Then
                        GetFieldValue = VB.Format(V8CB0Record.DBIL(0), "#0")
                    End If
                Case 12 'Date
                    ' Uses the current culture's short date format. UpdateTheData compares this
                    ' text against the placeholder date formatted the same way.
                    GetFieldValue = V8CB0Record.DB0Date.GetValue(DataIndex).ToShortDateString
                Case 14 'Boolean
                    ' The words Checked and Not Checked are what SetFieldValue and the check box
                    ' loader compare against, so they must stay in step.
                    If V8CB0Record.DB0Bool.GetValue(DataIndex) Then
                        GetFieldValue = "Checked"
                    Else
                        GetFieldValue = "Not Checked"
                    End If
                Case 17 'Currency (double)
                    GetFieldValue = VB.Format(V8CB0Record.DBICCalc.GetValue(DataIndex), "General Number")
                Case 30 'Size 32 string (IE)
                    ' Types 30 to 34 read the second buffer. Notes 33 and 34 are single fields, so
                    ' DataIndex plays no part for them.
                    GetFieldValue = Trim(V8CB1Record.DBIEstate32.GetValue(DataIndex))
                Case 31 'Boolean  (IE)
                    If V8CB1Record.IEstateBool.GetValue(DataIndex) Then
                        GetFieldValue = "Checked"
                    Else
                        GetFieldValue = "Not Checked"
                    End If
                Case 32 'Long number  (IE)
                    GetFieldValue = VB.Format(V8CB1Record.IChildren.GetValue(DataIndex), "General Number")
                Case 33 'Short Note (IE)
                    GetFieldValue = Trim(V8CB1Record.DBISNote)
                Case 34 'Long Note (IE)
                    GetFieldValue = Trim(V8CB1Record.DBISNotePlus)
                Case Else
                    GetFieldValue = ""
            End Select
        Catch ex As Exception
            GetFieldValue = ""
        End Try
    End Function

    ''' <summary>
    ''' Only the in-memory buffers are changed here. The type codes mirror those of GetFieldValue,
    ''' so a value written under a code is read back under the same code.
    ''' </summary>
    Public Sub SetFieldValue(ByVal RecNum As Long, ByVal DataType As Long, ByVal DataIndex As Long, ByVal DataText As String, ByVal DataText2 As String)
        'DataText is saved to the field given by DataType and DataIndex.
        Try
            Select Case DataType
                Case 1, 13 'LongNumber
                    ' Val takes the leading number of the text, so "12abc" stores 12 and "abc"
                    ' stores 0. The same parsing is used for types 2, 17 and 32.
                    V8CB0Record.DBIL(DataIndex) = VB.Val(VB.Format(DataText, "General Number"))
                Case 2 'Integer Number
                    V8CB0Record.DBIC(DataIndex) = VB.Val(VB.Format(DataText, "General Number"))
                Case 3 'Size 8 string
                    V8CB0Record.DBIS8(DataIndex) = DataText
                Case 4 'Size 12 String
                    V8CB0Record.DBIS12(DataIndex) = DataText
                Case 5 'Size 32 string
                    V8CB0Record.DBIS32(DataIndex) = DataText
                    ' Applies the same digit-extraction rule to the incoming text, so gblUnits
                    ' follows the latest edit as well as the latest load.
                    If DataIndex = MyUnitsFieldIndex Then
                        Dim TempString As String
                        Dim i As Integer
                        TempString = ""
                        For i = 1 To VB.Len(DataText)
                            If IsNumeric(Mid(DataText, i, 1)) Then
                                TempString = TempString & Mid(DataText, i, 1)
                            End If
                        Next i
                        gblUnits = VB.Val(VB.Format(TempString, "General Number"))
                        If gblUnits < 1 Then gblUnits = 1
                    End If
                Case 6 'size 64 string
                    V8CB0Record.DBIS64(DataIndex) = DataText
                Case 7 'Size 128
                    V8CB0Record.DBIS128(DataIndex) = DataText
                Case 8 'Size 256 string
                    V8CB0Record.DBIS256(DataIndex) = DataText
                Case 9 'Size 512
                    V8CB0Record.DBIS512(DataIndex) = DataText
                Case 20 'Size 1024
                    V8CB1Record.DBIS1024(DataIndex) = DataText
                Case 11 'Size 16 string
                    V8CB0Record.DBIS16(DataIndex) = DataText
                Case 12 'Date
                    Dim TheDate As Date
                    ' Text that is not a date, including an empty string, throws here. That jumps
                    ' to the outer handler, which stores the placeholder date. A cleared date box
                    ' therefore reads back as empty after a load.
                    TheDate = DataText
                    Try
                        V8CB0Record.DB0Date(DataIndex) = DataText
                    Catch ex As Exception
                        ' If the assignment itself fails, the placeholder date is stored as well.
                        V8CB0Record.DB0Date(DataIndex) = "12/30/1899"
                    End Try
                Case 14 'Boolean
                    ' Any text other than exactly "Checked", including "Not Checked" or empty
                    ' text, stores False.
                    If DataText = "Checked" Then
                        V8CB0Record.DB0Bool(DataIndex) = True
                    Else
                        V8CB0Record.DB0Bool(DataIndex) = False
                    End If
                Case 17 'Currency (double)
                    V8CB0Record.DBICCalc(DataIndex) = VB.Val(VB.Format(DataText, "General Number"))
                Case 30 'Size 32 string (IE)
                    V8CB1Record.DBIEstate32(DataIndex) = DataText
                Case 31 'Boolean  (IE)
                    If DataText = "Checked" Then
                        V8CB1Record.IEstateBool(DataIndex) = True
                    Else
                        V8CB1Record.IEstateBool(DataIndex) = False
                    End If
                Case 32 'Long number  (IE)
                    V8CB1Record.IChildren(DataIndex) = VB.Val(VB.Format(DataText, "General Number"))
                Case 33 'Short Note (IE)
                    V8CB1Record.DBISNote = DataText
                Case 34 'Long Note (IE)
                    V8CB1Record.DBISNotePlus = DataText
            End Select
        Catch ex As Exception
            ' Date failures are absorbed by storing the placeholder date. Every other failure is
            ' reported through the silent error message, and the field is left as it was.
            If DataType = 12 Then
                V8CB0Record.DB0Date(DataIndex) = "12/30/1899"
            Else
                ErrorMessage.ErrorCaller = "DisplayCollect:SetFieldValue " & ex.Message
                ErrorMessage.DisplaySilentMsg(1, 0)
            End If
        End Try
    End Sub

#End Region

#Region "Grid Manipulations"
    Private Sub UltraGrid1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UltraGrid1.MouseDown

    End Sub
#End Region

    ''' <summary>
    ''' Mode "C" clears every control. Any other value loads the record chosen in the grid, which
    ''' then needs an active row. Without one, the error is caught and reported below.
    ''' </summary>
    Public Sub UpdateTheData(ByVal Mode As String)
        'Updates the DE fields with data from database.
        Try
            Dim TheDataEntryField As DataEntryBase   'Data Entry Field
            Dim FieldRecord As Long
            Dim DataName As String
            Dim MyRecord As Long
            Dim DeMyImage As DataImage
            Dim DeMyBig As DataEnterBig
            Dim DeCombo As DataCombo
            Dim DeMy As DataEnter
            Dim TheStringDate As String
            Dim MyDateDE As DataDate
            Dim DeMyCheck As DataCheck

            If Mode <> "C" Then ' <> Clear
                ' The grid's second cell holds the file name and its first cell holds the record
                ' number.
                V8CollectDB.FileName = Trim(UltraGrid1.ActiveRow.Cells(1).Text)
                ' The listing type picks the folder and file extension. Database listings use the
                ' standard database folder with .ty8, and all other types use the group's data
                ' folder with .cl8.
                Select Case MyListingType
                    Case "Database"    '3 - Cataloger-SDB
                        V8CollectDB.MainDir = GblMainDirectory & "StdDB\United States Coin\"
                        V8CollectDB.FileExt = ".ty8"
                    Case Else        '1 - Cataloger-Listing 2 - Cataloger-Data
                        V8CollectDB.MainDir = GblDataDirectory & MyGroupFolder & "\"
                        V8CollectDB.FileExt = ".cl8"
                End Select
                ' The database is initialised before the record is fetched. Both buffers are then
                ' copied into the fields that GetFieldValue reads, so this must finish before the
                ' control loop runs.
                V8CollectDB.DB_V5CB0DBInit()
                MyRecord = VB.Val(UltraGrid1.ActiveRow.Cells(0).Text)
                V8CollectDB.DBFileGet(MyRecord)
                V8CB0Record = V8CollectDB.V5CB0DBRec
                V8CB1Record = V8CollectDB.V5CB1DBRec
            Else
                ' The combos are kept from loading while the controls are cleared. The flag is set
                ' back to true after the loop and also in the error handler, so an exception does
                ' not leave it off.
                OKToLoadCombos = False
            End If

            ' Each control carries its kind in MyType, plus the type code and index that say which
            ' buffer field it shows.
            For Each TheDataEntryField In deFields
                FieldRecord = TheDataEntryField.MyRecord
                DataName = TheDataEntryField.MyType
                Select Case DataName
                    ' Image boxes are only cleared here; load mode leaves their image unchanged.
                    Case "ImageBox"
                        DeMyImage = CType(TheDataEntryField, DataImage)
                        If Mode = "C" Then ' => Clear
                            DeMyImage.DataImageBox.Image = ""
                        End If
                    Case "TextBoxBig"
                        DeMyBig = CType(TheDataEntryField, DataEnterBig)
                        If Mode = "C" Then ' => Clear
                            DeMyBig.DataEntry.Text = ""
                        Else
                            DeMyBig.DataEntry.Text = GetFieldValue(MyRecord, TheDataEntryField.MyDataType, TheDataEntryField.MyDataIndex, 0)
                        End If
                    Case "TextBox"
                        DeMy = CType(TheDataEntryField, DataEnter)
                        If Mode = "C" Then ' => Clear
                            DeMy.DataEntry.Text = ""
                        Else
                            DeMy.DataEntry.Text = GetFieldValue(MyRecord, TheDataEntryField.MyDataType, TheDataEntryField.MyDataIndex, 0)
                        End If
                    Case "DateBox"
                        MyDateDE = CType(TheDataEntryField, DataDate)
                        If Mode = "C" Then ' => Clear
                            MyDateDE.DataEntry.Text = ""
                        Else
                            ' A date saved from an empty or invalid entry comes back as the
                            ' placeholder date. The check below turns that into an empty box,
                            ' while any other date text is shown unchanged.
                            TheStringDate = GetFieldValue(MyRecord, TheDataEntryField.MyDataType, TheDataEntryField.MyDataIndex, 0)
                            ' The placeholder date, in the current culture's short date format,
                            ' is shown as an empty box. Other date text is shown as it is.
                            If VB.Len(TheStringDate) > 0 Then
                                If TheStringDate = New Date(1899, 12, 30).ToShortDateString Then
                                    MyDateDE.DataEntry.Text = ""
                                Else
                                    MyDateDE.DataEntry.Text = GetFieldValue(MyRecord, TheDataEntryField.MyDataType, TheDataEntryField.MyDataIndex, 0)
                                End If
                            Else
                                MyDateDE.DataEntry.Text = GetFieldValue(MyRecord, TheDataEntryField.MyDataType, TheDataEntryField.MyDataIndex, 0)
                            End If
                        End If
                    ' Check boxes are cleared, or set from the record in load mode.
                    Case "CheckBox"
                        If Mode = "C" Then ' => Clear
                            DeMyCheck = CType(TheDataEntryField, DataCheck)
                            DeMyCheck.DataEntry.Checked = False
                        Else
                            DeMyCheck = CType(TheDataEntryField, DataCheck)
                            ' The box is ticked only when the stored boolean reads back as the
                            ' word Checked.
                            DeMyCheck.DataEntry.Checked = (CStr(GetFieldValue(MyRecord, TheDataEntryField.MyDataType, TheDataEntryField.MyDataIndex, 0)) = "Checked")
                        End If
                    Case "Combo", "ComboBox", "ComboPlus"
                        DeCombo = CType(TheDataEntryField, DataCombo)
                        If Mode = "C" Then
                            DeCombo.DataEntry.Text = ""
                        Else
                            DeCombo.DataEntry.Text = GetFieldValue(MyRecord, TheDataEntryField.MyDataType, TheDataEntryField.MyDataIndex, 0)
                        End If
                    ' Child combos are only cleared here; load mode leaves their text unchanged.
                    Case "ComboChild"
                        If Mode = "C" Then
                            DeCombo = CType(TheDataEntryField, DataCombo)
                            DeCombo.DataEntry.Text = ""
                        End If
                End Select
            Next
            ' Turns combo loading back on once every control has been cleared or filled.
            OKToLoadCombos = True
        Catch ex As Exception
            OKToLoadCombos = True
            ErrorMessage.ErrorCaller = "DisplayCollect:UpdateTheData " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try
    End Sub
End Class
