' Runs a search over collection data for this form, either within the current collection or across
' every selected collection file. The search button first gathers each non-blank search field into
' the shared nPars table, together with its caption, second field, combo text, tags and sort
' index. A called search hands that table straight to LoadCollection in "SC" mode. Otherwise it
' scans the group data folder for .cl8 files. Each file that is ticked in UDSCollections and whose
' header type equals CurrentCollectible is loaded in "FTA" or "S" mode.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports Microsoft.VisualBasic


Imports System.Drawing.Color
Imports System
Imports System.Collections
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports Infragistics

Imports DisplayWin.GlobalDirectories.GlobalPaths
Imports DBSupportV8.V5DB0
Imports ErrorMsg
Imports DBSupportV8
Imports DBSupportV8.Defaults


Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin


    ''' <summary>
    ''' nPars is filled by column, one column per criterion starting at 1. Rows 1 to 4 hold caption,
    ''' primary text, second text and combo text. Rows 5 and 6 hold the label and field tags, and
    ''' row 7 holds the sort index as a string. Cell (0,0) holds the criterion count.
    ''' </summary>
    Private Sub UBFindCollect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UBFindCollect.Click
        Dim Ctr As Integer
        Dim DirFileSpec As String

        Dim nfilecollection As New ArrayList
        Dim FGVFieldIndex As Integer
        Dim cfieldbox As DataEnter
        Dim cfieldboxB As DataEnter

        Dim ccombo As DataCombo
        Dim cLab As DataLabel
        Dim ParCtr As Integer
        ' Only diagnostic levels above 1 log the start of a search.
        If DBPrefRec.DefDiagMode > 1 Then
            ErrorMessage.ErrorCaller = "Diagnostic-Initiating Search"
            ErrorMessage.DisplaySilentMsg(1, 0)
        End If
        ' A called search returns after loading and never initialises the definition database or
        ' scans files.
        If (MyCalledSearch = True) Then
            ParCtr = 0
            ' The table is sized for every label, but only criteria whose field is non-blank take
            ' a column. For example, with five labels where only fields 2 and 4 are filled,
            ' nPars(0,0)=2, column 1 comes from item 2 and column 2 from item 4.
            ReDim nPars(7, deSearchLabels.Count)
            nPars(0, 0) = 0
            Try
                ' deSearchLabels, deSearchFields, deSearchFieldsB and deSearchCombos are read in
                ' parallel from index 1. A shorter list raises an exception, which is reported by
                ' the Catch below.
                For Ctr = 1 To deSearchLabels.Count
                    cLab = New DataLabel
                    cfieldbox = New DataEnter
                    cfieldboxB = New DataEnter
                    ccombo = New DataCombo
                    cfieldbox = deSearchFields.Item(Ctr)
                    If Trim(cfieldbox.DataEntry.Text) <> "" Then
                        ParCtr += 1
                        nPars(0, 0) = ParCtr
                        nPars(2, ParCtr) = cfieldbox.DataEntry.Text
                        ' The control's Tag is formatted to four digits and read back as a number,
                        ' so a Tag of 12 gives "0012" and then 12.
                        nPars(6, ParCtr) = Val((Format(CType(cfieldbox.DataEntry, System.Windows.Forms.Control).Tag, "0000")))
                        cLab = deSearchLabels.Item(Ctr)
                        nPars(1, ParCtr) = cLab.DataCap.Text
                        ' A sort index of zero or less from GetSortMode is stored as "0".
                        FGVFieldIndex = V8CollDef.GetSortMode(Trim(cLab.DataCap.Text))
                        If FGVFieldIndex > 0 Then
                            nPars(7, ParCtr) = Format(FGVFieldIndex, "0")
                        Else
                            nPars(7, ParCtr) = "0"
                        End If
                        nPars(5, ParCtr) = Val(Format(CType(cLab.DataCap, System.Windows.Forms.Control).Tag, "0000"))
                        cfieldboxB = deSearchFieldsB.Item(Ctr)
                        nPars(3, ParCtr) = cfieldboxB.DataEntry.Text
                        ccombo = deSearchCombos.Item(Ctr)
                        nPars(4, ParCtr) = ccombo.DataEntry.Text
                    End If
                Next Ctr
                LoadCollection("Header", "SC")
            Catch ex As Exception
                ErrorMessage.ErrorCaller = "DisplayCollect:Find " & ex.Message
                ErrorMessage.DisplaySilentMsg(1, 0)
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
            Exit Sub
        End If

        ' The link arrays are recreated with 5, 4, 5 and 4 elements before the definition database
        ' is initialised.
        V8CollDefRecord.CSRLinkFields = New Integer(4) {}
        V8CollDefRecord.CSRLinkOps = New String(3) {}
        V8CollDefRecord.CSRLinkConstant = New Boolean(4) {}
        V8CollDefRecord.CSRLinkFNames = New String(3) {}


        ' An initialisation failure is only logged silently, and the search still continues.
        Try
            V8CollDef.MainDir = MyGblMainDirectory & "Video\"
            V8CollDef.FileName = CurrentCollectible
            V8CollDef.FileExt = DEExtension
            V8CollDef.DB_CollScreenDBInit()
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "DisplayCollect:Find " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try

        ParCtr = 0
        ReDim nPars(7, deSearchLabels.Count)
        nPars(0, 0) = 0
        ' With no collection type chosen, the search stops after nPars has been reset, leaving
        ' zero criteria.
        If UCCollSelect.Text = "" Then
            Exit Sub
        End If
        Try
            For Ctr = 1 To deSearchLabels.Count
                cLab = New DataLabel
                cfieldbox = New DataEnter
                cfieldboxB = New DataEnter
                ccombo = New DataCombo
                cfieldbox = deSearchFields.Item(Ctr)
                If Trim(cfieldbox.DataEntry.Text) <> "" Then
                    ParCtr += 1
                    nPars(0, 0) = ParCtr
                    nPars(2, ParCtr) = cfieldbox.DataEntry.Text
                    nPars(6, ParCtr) = Val((Format(CType(cfieldbox.DataEntry, System.Windows.Forms.Control).Tag, "0000")))
                    cLab = deSearchLabels.Item(Ctr)
                    nPars(1, ParCtr) = cLab.DataCap.Text
                    FGVFieldIndex = V8CollDef.GetSortMode(Trim(cLab.DataCap.Text))
                    If FGVFieldIndex > 0 Then
                        nPars(7, ParCtr) = Format(FGVFieldIndex, "0")
                    Else
                        nPars(7, ParCtr) = "0"
                    End If
                    nPars(5, ParCtr) = Val(Format(CType(cLab.DataCap, System.Windows.Forms.Control).Tag, "0000"))
                    cfieldboxB = deSearchFieldsB.Item(Ctr)
                    nPars(3, ParCtr) = cfieldboxB.DataEntry.Text
                    ccombo = deSearchCombos.Item(Ctr)
                    nPars(4, ParCtr) = ccombo.DataEntry.Text
                End If
            Next Ctr

            ' The file list holds full paths, and the results grid is cleared once before any file
            ' is loaded.
            nfilecollection = System.Collections.ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyGblDataDirectory & MyGroupFolder))
            UDSCollect.Rows.Clear()
            For Ctr = 0 To nfilecollection.Count - 1
                DirFileSpec = My.Computer.FileSystem.GetName((CType(nfilecollection.Item(Ctr), String)))
                ' The extension is compared case-insensitively, so "X.CL8" also qualifies.
                If LCase(Microsoft.VisualBasic.Right(DirFileSpec, 4)) <> ".cl8" Then Continue For
                ' Stripping the extension, as in "Coins.cl8" to "Coins", gives the name that
                ' thisCollectionSelected matches against the grid.
                DirFileSpec = Mid(DirFileSpec, 1, Len(DirFileSpec) - 4)
                If thisCollectionSelected(DirFileSpec) = True Then
                    V8CollectDB.MainDir = Me.GblDataDirectory & MyGroupFolder & "\"
                    V8CollectDB.FileName = DirFileSpec
                    V8CollectDB.FileExt = ".cl8"
                    V8CollectDB.DB_V5CB0DBInit()
                    ' The header must be read before the type check so that only collections of
                    ' the current collectible type are searched.
                    V8CollectDB.DBFileGetHdr()
                    V8CollectHeader = V8CollectDB.CollectHeaderDBRec
                    If Trim(V8CollectHeader.CollectType) = CurrentCollectible Then
                        ULState.Text = "Please Wait - Searching collection - " & DirFileSpec
                        ' Refreshing the label makes the status visible while the loop keeps the
                        ' UI thread busy.
                        Me.ULState.Refresh()
                        Try
                            ' The "Find Text =" choice uses mode "FTA", and every other search
                            ' choice uses "S".
                            If MySelectedSearch = "Find Text =" Then
                                LoadCollection(DirFileSpec, "FTA")

                            Else
                                LoadCollection(DirFileSpec, "S")

                            End If
                            ' A load error in one file is swallowed by the empty Catch, so the
                            ' scan moves on to the next file.
                            UltraGrid1.Refresh()
                        Catch ex As Exception

                        End Try

                    End If

                End If
            Next Ctr

            ULState.Text = ""
            Return

        Catch ex As Exception
            ULState.Text = ""
            ErrorMessage.ErrorCaller = "DisplayCollect:Find " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try


    End Sub

    ''' <summary>
    ''' Returns True when a UDSCollections row has this name in cell 0 and True in cell 1. It
    ''' returns False when no row matches or when reading a cell throws.
    ''' </summary>
    Private Function thisCollectionSelected(ByVal nCName As String) As Boolean
        Dim cfileName As String
        Dim xCell As Boolean
        Dim Ctr As Integer
        Try
            thisCollectionSelected = False
            For Ctr = 0 To UDSCollections.Rows.Count - 1
                xCell = UDSCollections.Rows(Ctr).GetCellValue(1)
                cfileName = UDSCollections.Rows(Ctr).GetCellValue(0)
                ' Because And does not short-circuit, both cells are read for every row until a
                ' match ends the function.
                If UDSCollections.Rows(Ctr).GetCellValue(0) = nCName And UDSCollections.Rows(Ctr).GetCellValue(1) = True Then
                    thisCollectionSelected = True
                    Exit Function
                End If
            Next Ctr

        Catch ex As Exception

        End Try
    End Function


End Class
