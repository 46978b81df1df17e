Imports ErrorMsg.ErrorMsg
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.ControlChars
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports DBSupportV8
Imports DBSupportV8.V5DB0
Imports DBSupportV8.V5DB0.V5CB0DBRecord
Imports DBSupportV8.V5DB0.V5CB1DBRecord
Imports DBSupportV8.ValueDB
Imports DBSupportV8.ValueDB.ValueDBRecord
Imports DBSupportV8.CollScreenDB
Imports DBSupportV8.CollScreenDB.CollScreenDBRecord
Imports DBSupportV8.ListFormatDB
Imports DBSupportV8.ListFormatDB.ListFmtDBRecord
Imports DBSupportV8.ComboDB
Imports DBSupportV8.ComboDB.ComboDBRecord
Imports System.ComponentModel
Imports System.Windows.Forms


Partial Public Class DisplayDB
    Inherits DisplayWin.DisplayWin
#Region "Local Variables and Objects"
    ''' <summary>
    ''' This array is declared without bounds, so it is Nothing until a ReDim runs. Reading Length
    ''' or an element before that throws NullReferenceException.
    ''' </summary>
    Private fieldRef() As Long
    ''' <summary>
    ''' String fields start as Nothing. The VB = operator and Len treat that as an empty string, but
    ''' calling an instance member such as Length or Trim on it throws.
    ''' </summary>
    Private CurrentListingFormat As String
    ''' <summary>
    ''' Like the other String fields, CurrentCollectible holds Nothing until assigned, so comparing
    ''' it with = "" is True at first.
    ''' </summary>
    Private CurrentCollectible As String
    ''' <summary>
    ''' Long is 64-bit while mouse coordinates are Integer, so storing them here widens without
    ''' loss.
    ''' </summary>
    Private MouseStartX As Long
    ''' <summary>
    ''' MoveActive and Moving are two separate flags. Setting one never changes the other, so code
    ''' that reads both has to set each of them itself.
    ''' </summary>
    Private MoveActive As Boolean
    Private Moving As Boolean
    ''' <summary>
    ''' MouseStartY pairs with MouseStartX. Subtracting an Integer coordinate from either one gives
    ''' a Long result, which must be narrowed again before it is assigned to an Integer location or
    ''' size.
    ''' </summary>
    Private MouseStartY As Long
    ''' <summary>
    ''' DBComboRecord and the five record fields below it are declared without New, so each one
    ''' holds its type's default value until something is assigned to it.
    ''' </summary>
    Private DBComboRecord As ComboDBRecord
    Private V8CB0Record As V5CB0DBRecord
    Private V8CB1Record As V5CB1DBRecord
    Private V8ListingRecord As ListFmtDBRecord
    Private V8CollDefRecord As CollScreenDBRecord
    Private V8CollHeaderRecord As CBSDBRecord
    ''' <summary>
    ''' gFactor starts at 0.0. Dividing a Double by it with / gives Infinity or NaN instead of
    ''' throwing, and multiplying by it gives 0.
    ''' </summary>
    Private gFactor As Double
    Private MyListingType As String
    ''' <summary>
    ''' MyListingRecNum is a 64-bit Long. Using it as an array index or in an Integer parameter
    ''' narrows it, and a value outside the Integer range throws OverflowException.
    ''' </summary>
    Private MyListingRecNum As Long
    Private MyGblMainDirectory As String
    Private MyGblDataDirectory As String
    Private MyGblComboDirectory As String
    ''' <summary>
    ''' MyUpperLeftX and MyUpperLeftY are Long, but control and form positions are Integer. Each
    ''' assignment from them narrows the value, and a value outside the Integer range throws
    ''' OverflowException.
    ''' </summary>
    Private MyUpperLeftX As Long
    Private MyUpperLeftY As Long
    Private MyDisplayMode As String
    Private MyCollectibleType As String
    Private MyDBFileName As String
    Private MyDBMode As String
    Private MyRecentCollectionName As String
    Private MyRecentCollectionType As String
    ''' <summary>
    ''' MyAddPlace starts at 0, which cannot be told apart from an explicit 0.
    ''' </summary>
    Private MyAddPlace As Long
    Private sMode As String
    ''' <summary>
    ''' MyStartNum and InventoryCodeIndex are Long like the other counters. Indexing an array or
    ''' collection with them narrows them to Integer.
    ''' </summary>
    Private MyStartNum As Long
    Private InventoryCodeIndex As Long
    Private sCollectible As String
    Private sCollSubCategory As String
    Private sCollCategory As String
    Private sCollectName4 As String
    Private sFileName As String
    ''' <summary>
    ''' MyAutoID and MyAutoPrefix are independent fields. A nonzero MyAutoPrefix does not turn on
    ''' MyAutoID.
    ''' </summary>
    Private MyAutoID As Boolean
    Private MyAutoPrefix As Long
    Private MyGroupFolder As String
    Private MyGradeFieldID As String
    Private MyDBExpanded As Boolean
    ''' <summary>
    ''' numFound and nextOne are 32-bit Integer, unlike the Long counters above. Arithmetic that
    ''' mixes them with a Long widens the result to Long.
    ''' </summary>
    Private numFound As Integer
    Private nextOne As Integer
    Private MyPrinterName As String
    ''' <summary>
    ''' Boolean fields start False and numeric fields start 0, so anything read before it is set
    ''' sees those values.
    ''' </summary>
    Private MyAdminMode As Boolean
    ''' <summary>
    ''' AdminItem is a Long that starts at 0, like MyAddPlace.
    ''' </summary>
    Private AdminItem As Long
    ''' <summary>
    ''' MyVersion is a 32-bit Integer and starts at 0.
    ''' </summary>
    Private MyVersion As Integer

    ''' <summary>
    ''' components is Nothing until an instance is assigned. Calling a member on it before then
    ''' throws NullReferenceException.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' These are WithEvents fields, so any Handles clause on them follows the field. Assigning a
    ''' new object moves the handlers to it, and setting the field to Nothing detaches them.
    ''' </summary>
    Friend WithEvents UDSSelect As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UDSDatabase As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UBCopy As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UDSCollectible As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' UltraGrid1 and UltraGrid2 are separate grid instances. Settings made on one do not carry
    ''' over to the other.
    ''' </summary>
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UTreeDB As Infragistics.Win.UltraWinTree.UltraTree
    Friend WithEvents UEGPicValues As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel1 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents UltraGrid2 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UPB2 As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents UPB1 As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents UDSValues As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UCEWanted As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UBPrintDB As Infragistics.Win.Misc.UltraButton
    ''' <summary>
    ''' UGPrintDoc is a print document component. It prints only when its Print method is called or
    ''' when a preview or print dialog drives it.
    ''' </summary>
    Friend WithEvents UGPrintDoc As Infragistics.Win.UltraWinGrid.UltraGridPrintDocument
    Friend WithEvents UGBEnterData As Infragistics.Win.Misc.UltraGroupBox
    ''' <summary>
    ''' UDSCombos, like the other UltraDataSource fields, is a separate data source. Rows added to
    ''' one are not visible through any other.
    ''' </summary>
    Friend WithEvents UDSCombos As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UBClearFields As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBSaveWindow As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBShowPics As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBShowAll As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UGBFindDB As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UBFindDB As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UCEDenomFind As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UTEDateFind As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraButton3 As Infragistics.Win.Misc.UltraButton
    ''' <summary>
    ''' UDSTypeRanges is an UltraDataSource field, kept apart from UDSSelect, UDSDatabase and
    ''' UDSValues.
    ''' </summary>
    Friend WithEvents UDSTypeRanges As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraButton4 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UGBDataAdmin As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UGAdminClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBModify As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraComboEditor1 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UTEADMINDATE As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraTextEditor5 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraTextEditor4 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraTextEditor3 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraTextEditor2 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraTextEditor1 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraTextEditor12 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraTextEditor11 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraTextEditor10 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraTextEditor9 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraTextEditor8 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraTextEditor7 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraTextEditor6 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraButton5 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBNewYear As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UTEProofMintage As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UTEMintage As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel10 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UTEEdge As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UTEEdgeLabel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UTESize As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel13 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UTEWeight As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel12 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UTECoinMetal As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel11 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel14 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UTECountry As Infragistics.Win.UltraWinEditors.UltraTextEditor
    ''' <summary>
    ''' UDSReports is declared last among the WithEvents fields. With Friend access, code elsewhere
    ''' in the same assembly can also read or replace it.
    ''' </summary>
    Friend WithEvents UDSReports As Infragistics.Win.UltraWinDataSource.UltraDataSource
#End Region

    ''' <summary>
    ''' Handlers of these events run one after another on the raising thread before RaiseEvent
    ''' returns. With no subscriber, RaiseEvent does nothing and raises no error.
    ''' </summary>
    Public Event UpdateCollection As UpdateCollectionEventHandler
    ''' <summary>
    ''' UpdateInventoryCode is declared with a delegate type. Its handlers must match that
    ''' delegate's parameter list and receive exactly the arguments passed to RaiseEvent.
    ''' </summary>
    Public Event UpdateInventoryCode As UpdateInventoryCodeEventHandler
    ''' <summary>
    ''' If a SaveWindow handler throws, the remaining handlers do not run and the exception
    ''' propagates to the code that called RaiseEvent.
    ''' </summary>
    Public Event SaveWindow As SaveWindowEventHandler
    ''' <summary>
    ''' Each handler attached with AddHandler stays attached until RemoveHandler is called. This
    ''' object therefore keeps every subscribed handler's target object reachable for as long as it
    ''' lives.
    ''' </summary>
    Public Event RedisplayCurrentCollection As RedisplayCurrentCollectionEventHandler

End Class
