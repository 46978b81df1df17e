' Declares the shared state of a form class derived from DisplayWin: keyed collections of fields,
' child combos, search controls and labels, five-slot sort and group arrays, and one instance of
' each database helper and record. All of these are created by field initializers before the
' constructor body runs. The constructor only builds the designer components, and Dispose releases
' them before handing cleanup to the base class.
Imports VB = Microsoft.VisualBasic


Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin

    ''' <summary>
    ''' VB.Collection indexes from 1 and can also look items up by string key.
    ''' </summary>
    Dim deFields As New VB.Collection

    Dim deChildCombos As New VB.Collection
    'stores child combos added as columns to the ma combo
    Dim deSearchFields As New VB.Collection
    Dim deSearchFieldsB As New VB.Collection
    Private deSearchCombos As New VB.Collection
    Private deSearchLabels As New VB.Collection
    'stores fields drawn in findform for area under childcombo
    Dim deLabels As New VB.Collection

    ''' <summary>
    ''' Each of these arrays holds five entries, indexed 0 through 4.
    ''' </summary>
    Dim CurrentSortNames(4) As String
    Dim CurrentSortNums(4) As String
    Dim CurrentGroupNames(4) As String
    Dim CurrentGroupNums(4) As String


    Dim ErrorMessage As New ErrorMsg.ErrorMsg
    Dim UnDoDB As New DBSupportV8.EditLogDB
    Dim UnDoRecord As New DBSupportV8.EditLogDB.EditLogDBRecord
    Dim V8DatabaseDB As New DBSupportV8.V5DB0
    Dim QRSDB As New DBSupportV8.QuickSearchDB
    Dim QRSRecord0 As New DBSupportV8.QuickSearchDB.QuickRSRecord0
    Dim QRSRecord1 As New DBSupportV8.QuickSearchDB.QuickRSRecord1

    Dim DBValue As New DBSupportV8.ValueDB
    Dim DBValueRecord As New DBSupportV8.ValueDB.ValueDBRecord
    Dim DBValueRecordGS As New DBSupportV8.ValueDB.ValueDBRecord
    Dim DBValueCRecord As New DBSupportV8.ValueDB.V5CurrencyValueRecord
    Dim DBCombo As New DBSupportV8.ComboDB

    'changes for V5DB
    Dim V8UnDoDB As New DBSupportV8.V5DB0
    Dim V8CollectDB As New DBSupportV8.V5DB0
    Dim V8DBDB As New DBSupportV8.V5DB0
    Dim V8CollectHeader As New DBSupportV8.V5DB0.CollectHeaderDBRecord
    Dim V8ListingFormat As New DBSupportV8.ListFormatDB
    Private V8CollDef As New DBSupportV8.CollScreenDB

    Dim DBPrefs As New DBSupportV8.Defaults

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The designer container is disposed only on an explicit Dispose call and only if it was
    ''' created; base cleanup always runs last.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
