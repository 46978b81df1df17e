' Declares the state for a collection display form built on DisplayWin.DisplayWin: the events it
' uses to pass requests up to its host, the delegate signatures those events carry, the private
' fields for records, column indexes, display settings and printing, and the designer-created
' Infragistics and WinForms controls. A host takes part by handling these events. Because the
' class is declared Partial, Visual Basic merges these declarations with every other Partial
' DisplayCollect in the project into one class. All fields start at their type defaults: Nothing
' for strings, arrays and records, 0 for numbers, and False for Booleans.
Imports System.Drawing.Printing

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.Printing
Imports System.ComponentModel

Imports DBSupportV8
Imports DisplayWin
Imports System.Windows.Forms

Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin

    'Events
    Public Event DisplayBrowser As DisplayBrowserEventHandler
    ''' <summary>
    ''' Each event gets its signature from the matching delegate declared below. A host subscribes
    ''' with AddHandler or a WithEvents variable. Raising an event that has no subscribers does
    ''' nothing, so the form works without a listener for any of them.
    ''' </summary>
    Public Event UpdateQuickSearches As UpdateQuickSearchesEventHandler
    Public Event IdentifyCollectible As IdentifyCollectibleEventHandler
    Public Event UpdateDestination As UpdateDestinationEventHandler
    Public Event DisplayValueHistory As DisplayValueHistoryEventHandler
    Public Event UpdateUsers As UpdateUsersEventHandler
    Public Event BigPicture As BigPictureEventHandler
    Public Event PrintLabels As PrintLabelsEventHandler
    Public Event UpdateStatus As UpdateStatusEventHandler
    Public Event RenameCollection As RenameCollectionEventHandler
    Public Event UpdateGrandTotals As UpdateGrandTotalsEventHandler
    Public Event UpdateUBar As UpdateUBarEventHandler
    Public Event UpdateSplitterLocation As UpdateSplitterLocationEventHandler
    Public Event IDCoinAndGrade As IDCoinAndGradeEventHandler
    Public Event AddSubItem As AddSubItemEventHandler
    Public Event UpdateInventoryCode As UpdateInventoryCodeEventHandler
    ''' <summary>
    ''' DisplayBrowserEventHandler, UpdateUBarEventHandler and UpdateInventoryCodeEventHandler take
    ''' no sender argument. A handler shared by several DisplayCollect instances therefore cannot
    ''' tell from the arguments which instance raised one of these three events. The other delegates
    ''' pass the raising object first.
    ''' </summary>
    Public Delegate Sub DisplayBrowserEventHandler(ByVal URL As String)
    Public Delegate Sub UpdateQuickSearchesEventHandler(ByVal sender As Object)
    Public Delegate Sub IdentifyCollectibleEventHandler(ByVal sender As Object, ByVal CollectibleType As String)
    Public Delegate Sub UpdateDestinationEventHandler(ByVal sender As Object, ByVal ItemMenu As String)
    Public Delegate Sub DisplayValueHistoryEventHandler(ByVal sender As Object, ByVal CoinNum As Long, ByVal CollectibleType As String)
    Public Delegate Sub UpdateUsersEventHandler(ByVal sender As Object)
    ''' <summary>
    ''' PictureNum is a Double while CurrentPicture is an Integer. A handler must match these types
    ''' exactly, or it cannot be attached without a relaxed-delegate conversion.
    ''' </summary>
    Public Delegate Sub BigPictureEventHandler(ByVal sender As Object, ByVal PictureFile As String, ByVal PictureNum As Double, ByVal CurrentPicture As Integer, ByVal CollectibleType As String)
    Public Delegate Sub PrintLabelsEventHandler(ByVal sender As Object, ByVal CollectionName As String, ByVal CollectibleType As String)
    Public Delegate Sub UpdateStatusEventHandler(ByVal sender As Object, ByVal CollectionName As String, ByVal CollectibleType As String)
    Public Delegate Sub RenameCollectionEventHandler(ByVal sender As Object, ByVal OldName As String, ByVal NewName As String)
    Public Delegate Sub UpdateGrandTotalsEventHandler(ByVal sender As Object, ByVal CollectionName As String, ByVal CollectibleType As String)
    Public Delegate Sub UpdateUBarEventHandler(ByVal GroupFolder As String, ByVal GroupName As String, ByVal CollectionName As String)
    ''' <summary>
    ''' The handler receives the grid height, whether values are visible, and the form's height and
    ''' width in one call. A listener can work out the splitter position from these arguments alone,
    ''' without reading the form.
    ''' </summary>
    Public Delegate Sub UpdateSplitterLocationEventHandler(ByVal sender As Object, ByVal GridHeight As Integer, ByVal ValuesVisible As Boolean, ByVal FormHeight As Integer, ByVal FormWidth As Integer)
    Public Delegate Sub IDCoinAndGradeEventHandler(ByVal sender As Object, ByVal CoinID As String, ByVal Grade As String, ByVal GradeText As String, ByVal nType As Long)
    Public Delegate Sub AddSubItemEventHandler(ByVal sender As Object)
    Public Delegate Sub UpdateInventoryCodeEventHandler(ByVal UMax As Long)

    'Variables
    Private fieldRef() As Long
    ''' <summary>
    ''' This is a public rectangular two-dimensional String array, so outside code can read or
    ''' replace it directly. It stays Nothing until it is dimensioned, so any index into it before
    ''' then throws.
    ''' </summary>
    Public nPars(,) As String
    Public RealCollectionName As String
    Private CurrentCollectible As String
    Private MouseStartX As Long
    Private MoveActive As Boolean
    Private Moving As Boolean
    Private MouseStartY As Long
    Private MultiSelectActive As Boolean
    Private ShowSubItems As Integer
    Private AddingSubItem As Long
    Private CombosLoaded As Boolean
    Private PendingChange As Boolean
    Private DisableFieldChange As Boolean
    Private nType As Long
    Private FormatCustomizeMode As String
    ''' <summary>
    ''' These temporary records have the same V5DB0 types as V8CB0Record and V8CB1Record below. That
    ''' lets a record be filled or compared in a second buffer without overwriting the main one.
    ''' </summary>
    Private tmpV8CB0Record As V5DB0.V5CB0DBRecord
    Private tmpV8CB1Record As V5DB0.V5CB1DBRecord
    Private OKToLoadCombos As Boolean
    Private DBComboRecord As DBSupportV8.ComboDB.ComboDBRecord
    Private DelayLoad As Boolean
    Private SearchWindowHeight As Long
    Private MyCollectDirection As Long
    Private MyCollectExclude As Boolean
    Private MyTabIndexSetting As Integer
    Private MySearchActive As Boolean

    'sort fields
    Private LotValueIndex As Integer     'lot value (cost*qty usually)
    ''' <summary>
    ''' These are Integers, so any index that is never assigned reads 0. That is also a real first
    ''' position, not a "not found" marker, so code must set every index before it relies on one.
    ''' </summary>
    Private CostIndex As Integer 'cost
    Private QtyIndex As Integer 'qty
    Private MyUnitValueIndex As Integer 'unit value used for summing lots
    Private MyValueInfoIndex As Integer 'value info used for modifying value lots (total)
    Private MyUnitsFieldIndex As Integer 'units field used for formatting counts
    Private MyValueDateIndex As Integer 'date of value (modified date) 
    Private MyValueSourceIndex As Integer
    Private MyItemRecNum As Long
    Private MyWeightIndex As Integer
    Private MyCoinageMetalIndex As Integer
    Private MyBullionValueIndex As Integer
    Private MyCACIndex As Integer
    Private MyValueChangeIndex As Integer
    Private MyDateModifiedIndex As Integer
    Private MyIndexGrade As Integer
    Private MyCoinWorldAskIndex As Integer
    Private MyCDNAskIndex As Integer
    Private MyCDNBidINdex As Integer
    Private MyRealValueIndex As Integer
    Private MyScarceIndex As Integer
    Private sScarce As Boolean
    Private MyBullionWeightIndex As Integer


    ''' <summary>
    ''' The V8 names hold records of V5DB0 types. Code that changes these fields must use the V5DB0
    ''' record layouts, whatever the names suggest.
    ''' </summary>
    Private V8CB0Record As V5DB0.V5CB0DBRecord
    Private V8CB1Record As V5DB0.V5CB1DBRecord

    Private V8ListingRecord As DBSupportV8.ListFormatDB.ListFmtDBRecord
    Private V8CollDefRecord As DBSupportV8.CollScreenDB.CollScreenDBRecord
    Private V8CollDefRecordTemp As DBSupportV8.CollScreenDB.CollScreenDBRecord
    Private V8CollHeaderRecord As CollScreenDB.CBSDBRecord
    Private DBPrefRec As DBSupportV8.Defaults.DefaultDBRecord
    Private MyListingType As String
    Private MyListingRecNum As Long

    'global vars
    Private MyGblMainDirectory As String
    Private MyGblDataDirectory As String
    Private MyGblComboDirectory As String
    Private MyUpperLeftX As Long
    Private MyUpperLeftY As Long
    Private MyDisplayMode As String
    Private MyCollectibleType As String
    Private MyModifyActive As Boolean
    Private MyXFactor As Single
    Private MyYFactor As Single
    Private MyActiveTab As Int32
    Private MyGradeFieldID As String
    Private gblUnits As Integer
    Private MyGrade As String
    Private MyUserName As String
    Private MyUserIndex As Integer
    Private MyInventoryCode As Integer
    Private MyCurrentListingFormat As String
    ''' <summary>
    ''' The existing comment points at this field from the line above. The field is a String and
    ''' stays Nothing until it is assigned.
    ''' </summary>
    Private MyCurrentReportFormat As String      'a (as of 7.07) official container for the collection where report occurs
    Private MyCurrentSearchFormat As String
    Private MyCurrentLFIndex As Integer
    Private gFactor As Double
    Private fixupforV8 As Boolean
    Private CurrentPicture As Integer
    Private ColumnHeads() As String
    Private LoadingGrid As Boolean
    Private DEExtension As String
    ''' <summary>
    ''' This is a Long, the same type as the CoinNum argument of DisplayValueHistoryEventHandler. A
    ''' value stored here can be passed to that event with no narrowing conversion.
    ''' </summary>
    Private gblCurrentCoinNum As Long
    Private gblValueHistory As Boolean

    'used in displaying only specific sets of coins
    Public MyCollectionInfo As DBSupportV8.HistoryDB.CollectionInfo
    Public MyCollectionNum As Integer
    Public MySelectedSearch As String

    ''' <summary>
    ''' One As clause covers all four names, so each is a Decimal, counts included. Sums of money or
    ''' quantities then avoid binary floating-point rounding. They are Public, so a caller can read
    ''' or reset the totals directly.
    ''' </summary>
    Public MyTotalCost, MyTotalValue, MyTotalLots, MyTotalItems As Decimal

    Private MyPrintOrientation As Boolean
    Private MyPrintPageStart As Integer
    Private MyPrintPageStop As Integer
    Private SummaryOnly As Boolean
    Private VirtualCollection As Boolean

    Private MyTextSize As Integer
    Private MyCostType As Integer
    Private MyMonitorDPI As Integer
    ''' <summary>
    ''' DPIScale is a Double while MyMonitorDPI is an Integer. Dividing one by the other in Visual
    ''' Basic with / gives a fractional result rather than a truncated one.
    ''' </summary>
    Private DPIScale As Double

    Private MyGroupFolder As String

    'printing info
    Private HeaderText As String
    Private FooterText As String
    Private IncludeFooter As Boolean
    Private currentPrintPageNumber As Integer
    ''' <summary>
    ''' This holds the page collection of an Infragistics Documents report projection. It is kept as
    ''' a field so it can be reached across separate calls together with currentPrintPageNumber, and
    ''' it is Nothing until it is set.
    ''' </summary>
    Private pages As Infragistics.Documents.Report.Projection.IProjectionPageCollection

    Private ActiveEditPart As String
    Private TestText As String
    Private LastFieldValue As String
    Private CDNGSExists As Boolean

    Private disableSortUpdate As Boolean

    Private MyCalledSearch As Boolean
    Private linkString As String
    Private MyDisableUndo As Boolean

    'printer info for printing labels
    Private MyPrinterName As String
    Private MyVersion As Integer
    Private MySelectedItemNum As Long
    Private MySelectedSearchPar As String
    Private MySelectedSearchMode As String  'Or/And

    ''' <summary>
    ''' These four Integers match the count of the four secondary sort combos UCSecSort1 to
    ''' UCSecSort4 and the four check editors UCESortDir1 to UCESortDir4 declared below.
    ''' </summary>
    Private MyCollectDir1 As Integer
    Private MyCollectDir2 As Integer
    Private MyCollectDir3 As Integer
    Private MyCollectDir4 As Integer
    ''' <summary>
    ''' This is Public, so a host can set it from outside. It defaults to False until it is set.
    ''' </summary>
    Public MyDisableEdits As Boolean

    Private MySearchModes As String

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring a control WithEvents lets methods attach to its events with Handles clauses.
    ''' Assigning a new control to the field moves those handlers to the new instance automatically.
    ''' Friend access limits direct use to this assembly.
    ''' </summary>
    Friend WithEvents UCESpecs As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UCECoinType As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UltraLabel26 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel24 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UBComplete As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UCELandscape As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents TotalsMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcludeFromTotalsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncludeInTotalsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinksMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UGSort As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel30 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel29 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel28 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UCESortDirection As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UltraLabel27 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel18 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UCSecSort4 As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UCSecSort3 As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UCSecSort2 As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UCSecSort1 As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UCMainSort As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UBUpdateSorts As Infragistics.Win.Misc.UltraButton
    ''' <summary>
    ''' An UltraDataSource keeps its rows and columns in memory for an UltraGrid or UltraCombo to
    ''' bind to. Changing its rows changes what every control bound to it shows.
    ''' </summary>
    Friend WithEvents UDSColumnHeads As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UBUpdateGrid As Infragistics.Win.Misc.UltraButton
    Friend WithEvents RTBHelp As System.Windows.Forms.RichTextBox
    Friend WithEvents newCollName As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripTextBox can host typed text directly inside a menu, next to the newCollName menu
    ''' item above.
    ''' </summary>
    Friend WithEvents newCName As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuValChangeHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UGBValChange As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UBCloseValChange As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UGValChange As Infragistics.Win.UltraWinGrid.UltraGrid
    ''' <summary>
    ''' UDSValChange is another in-memory UltraDataSource, declared alongside the UGValChange grid,
    ''' the UGBValChange group box and the UBCloseValChange button.
    ''' </summary>
    Friend WithEvents UDSValChange As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UCESortDir4 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UCESortDir3 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UCESortDir2 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UCESortDir1 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UGBFIndTextInAll As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UCEMatchCase As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    ''' <summary>
    ''' These check editors each expose a Checked state, which the UBFindTextInAll button declared
    ''' below can read when it is clicked.
    ''' </summary>
    Friend WithEvents UCEExcludeStandardFields As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UltraLabel33 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UCEExcludePaths As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UltraLabel34 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UBFindTextInAll As Infragistics.Win.Misc.UltraButton

End Class
