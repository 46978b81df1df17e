' Declares the state shared by the DisplayDB form: sort-tracking arrays, database support objects
' and data-entry collections, plus its constructor and disposal on top of DisplayWin.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Partial Public Class DisplayDB
    Inherits DisplayWin.DisplayWin
    ''' <summary>
    ''' An upper bound of 4 gives five slots, indices 0 through 4.
    ''' </summary>
    Private CurrentSortNames(4) As String       'Maintain an array of current sort names
    Private CurrentSortNums(4) As String        'Maintain an array of current sort numbers
    Private errSM As New ErrorMsg.ErrorMsg
    Private DBValue As New DBSupportV8.ValueDB
    Private DBValueRecord As New DBSupportV8.ValueDB.ValueDBRecord
    Private DBValueCRecord As New DBSupportV8.ValueDB.V5CurrencyValueRecord
    ''' <summary>
    ''' Public, so other code can fill these collections directly.
    ''' </summary>
    Public deDataEnterFields As New Collection
    Public deDataEnterLabels As New Collection
    Private DBCombo As New DBSupportV8.ComboDB
    Private V8CollectDB As New DBSupportV8.V5DB0
    Private V8ListingFormat As New DBSupportV8.ListFormatDB
    Private V8CollDef As New DBSupportV8.CollScreenDB
    Private foundTypes(4) As String

    'Required by the Windows Form Designer

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal, never during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base class disposes after this class's own cleanup.
        MyBase.Dispose(disposing)
    End Sub

End Class
