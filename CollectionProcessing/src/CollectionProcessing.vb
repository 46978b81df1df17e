Imports System.Drawing
Imports System.IO
Imports System.Globalization  'allow for decimal places
Imports System.Data          'for ADO
Imports System.Data.OleDb    'for ADO
Imports Infragistics.Win

Partial Public Class CollectionProcessing
    Inherits DisplayWin.DisplayWin
#Region "Variable Declarations"

    Private errSM As ErrorMsg.ErrorMsg
    Public MyCollectionInfo As DBSupportV8.HistoryDB.CollectionInfo
    Public MyCollectionNum As Integer 'collection number to process

    Private components As System.ComponentModel.IContainer 'required for designer

    Private V8CollDefRecord As DBSupportV8.CollScreenDB.CollScreenDBRecord
    Private MyGblMainDirectory As String   'main directory, where key files are located
    Private MyGblDataDirectory As String   'directory for reading/writing program data
    Private MyCollectibleType As String    'current collectible  TYPE (coin, banknote, etc)
    Private MyProcessFunction As String   'what function are we performing
    Private MyOldPath As String 'old path to be replaced
    Private MyNewPath As String 'new path to replace it
    Private V8CB0Record As DBSupportV8.V5DB0.V5CB0DBRecord
    Private V8CB1Record As DBSupportV8.V5DB0.V5CB1DBRecord
    Private tmpV8CB0Record As DBSupportV8.V5DB0.V5CB0DBRecord
    Private tmpV8CB1Record As DBSupportV8.V5DB0.V5CB1DBRecord
    Private V8CollectHeader As DBSupportV8.V5DB0.CollectHeaderDBRecord   'header record for totals

    Private gblNumFields As Long  'number of fields to total (based on product code)
    ''' <summary>
    ''' This starts as Nothing until a source is recorded.
    ''' </summary>
    Private gblValueSourceFound As String
    ''' <summary>
    ''' Until it is assigned, this holds Date.MinValue rather than Nothing, so an unset date still
    ''' compares and formats like a real one.
    ''' </summary>
    Private gblValueDate As Date

    Private nFF As Long 'to record counter for wants
    Private minYear As Integer  'start year
    Private maxYear As Integer  'end year

    Private MyInventoryAssignMode As String 'how to distribute inventory across containers

    Private numContainers As Integer  'number of containers

    'define indexes for report manager print file columns
    Private IndexLotValue As Integer
    ''' <summary>
    ''' Every index field starts at 0 until it is assigned. Because 0 is also a valid first column,
    ''' an index that was never set quietly reads column 0 instead of failing.
    ''' </summary>
    Private IndexQty As Integer
    Private IndexLocation As Integer
    Private IndexHSRec As Integer
    Private IndexContainer As Integer
    Private IndexCoinageMetal As Integer
    Private IndexWeight As Integer
    Private IndexDate As Integer
    Private IndexMM As Integer
    Private IndexVariety As Integer
    Private IndexCoinType As Integer
    Private IndexValueInfo As Integer
    Private IndexInventoryCode As Integer
    Private IndexCost As Integer
    Private IndexPurchaseDate As Integer
    Private IndexSaleDate As Integer
    Private IndexSeller As Integer
    Private IndexGrade As Integer
    Private IndexTargetCost As Integer
    Private IndexGradeSought As Integer
    Private IndexProfit As Integer
    Private IndexRealizedProfit As Integer
    Private IndexUnitsofQty As Integer
    Private IndexSold As Integer
    Private IndexHeir As Integer
    Private IndexFB As Integer
    Private IndexUnitCost As Integer
    Private IndexCountry As Integer
    Private IndexSoldAmount As Integer
    Private IndexDenomination As Integer
    Private IndexManualValue As Integer
    Private IndexValueSource As Integer
    Private IndexValueDate As Integer
    Private IndexWant As Integer
    Private IndexUnitValue As Integer
    Private IndexBullionValue As Integer
    Private IndexCertBy As Integer
    Private IndexValueChange As Integer
    Private IndexCumValueChange As Integer
    ''' <summary>
    ''' Like the column indexes, these default to 0, so if they are never assigned they point at the
    ''' first field of a record.
    ''' </summary>
    Private MyCoinWorldAskIndex As Integer    'index of ask price in coinworld data record
    Private MyCDNAskIndex As Integer   'index of site ask price in cdn data record
    Private MyCDNBidINdex As Integer   'index of dealer price in cdn data record
    Private IndexScarce As Integer
    Private sScarce As Boolean
    Private MyCostType As Integer   'cost for common
    Private MyBudget As Double    'inventory budget

    Private V8CollHeaderRecord As DBSupportV8.CollScreenDB.CBSDBRecord

    ''' <summary>
    ''' These scratch values are class fields, so they keep whatever the previous call left in them.
    ''' A loop that expects zero, False or Nothing has to reset them first.
    ''' </summary>
    Private thisQty As Double
    Private nField As Integer
    Private nCont As Integer
    Private FoundCont As Boolean  'flag indicating we found a container
    Private thisCont As String   'value of container
    Private thisVal As Double    'calculated value of metal content
    Private nCC As Integer
    Private CoinFileName As String

    'define for storage graphs
    Friend WithEvents UGBFunctions As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UDSFunctions As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UDSResults As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Private WithEvents UChart As Infragistics.Win.UltraWinChart.UltraChart
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Private MyPrefixMode As Integer    'how to order names: 0- firstname lastname, 1-lastname firstname
    Friend WithEvents UDSGraph As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UPPChart As Infragistics.Win.Printing.UltraPrintPreviewDialog
    Private WithEvents UChartBar As Infragistics.Win.UltraWinChart.UltraChart
    Private WithEvents UChartEstate As Infragistics.Win.UltraWinChart.UltraChart
    Private WithEvents UChartLine As Infragistics.Win.UltraWinChart.UltraChart
    Friend WithEvents UDSCollections As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UDSParameters As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Private MyStartNum As Long    'starting collection to search for
    ''' <summary>
    ''' Spot prices start at 0, so any metal value multiplied from them is 0 until they are loaded.
    ''' For example, 1.5 oz times a spot of 0 gives 0 rather than an error.
    ''' </summary>
    Private MySpotSilver As Double    'spot price of silver
    Private MySpotGold As Double    'spot price of Gold

    Private MySpotPlatinum As Double    'spot price of Platinum
    Private MySpotPalladium As Double    'spot price of palladium
    ''' <summary>
    ''' All four options default to False, so the alternate valuations stay off unless they are
    ''' turned on.
    ''' </summary>
    Private MyAltFaceValue As Boolean    'for banknotes
    Private MyAltBullionValue As Boolean    'for coins
    Private MyAltLowerValue As Boolean    'allows lower of both raw & graded values
    Private MyAltBullionFirst As Boolean    'allows bullion as first choice
    Private AVUCollectibleType As String
    Friend WithEvents UGBChangePath As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UTENewPath As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UTEOldPath As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraButton1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UDSCollectible As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Private gblTotalValue As Double    'used for Estate bar chart
    Private MyGroupFolder As String    'used to access a database in a sub-folder of the primary data folder
    Private CDNGSExists As Boolean    'flag indicating CDNGS file exists in the database
    ''' <summary>
    ''' The Integer default is 0, which is none of the four listed modes. Code that tests for 1 to 4
    ''' finds no single-type update unless this has been set.
    ''' </summary>
    Private MyValueUpdateMode As Integer    'allows for single value update (1=coin, 2=banknote, 3=stamp, 4=currency)

    Private thisText As String
    Private thisLine As String
    ''' <summary>
    ''' StreamWriter buffers its output, so text written here reaches the file only after Flush,
    ''' Close or Dispose. A writer left open also keeps the file locked.
    ''' </summary>
    Private fileBA As StreamWriter
    ''' <summary>
    ''' The same buffering and file lock apply to this writer, so it has to be closed on every exit
    ''' path, including after an exception.
    ''' </summary>
    Private fileExpMob As StreamWriter
    ''' <summary>
    ''' These are running totals for a pass, and as class fields they carry over into the next run
    ''' unless they are zeroed. Weights are Double and item counts are Long, so a count cannot pick
    ''' up a fractional part.
    ''' </summary>
    Private bullionTotalGoldWeight As Double
    Private bullionTotalGoldItems As Long
    Private bullionTotalSilverWeight As Double
    Private bullionTotalSilverItems As Long
    Private bullionTotalPlatinumWeight As Double
    Private bullionTotalPlatinumItems As Long
    Private bullionTotalPalladiumWeight As Double
    Private bullionTotalPalladiumItems As Long
    Private MyUserIndex As Integer    'used to allow multiple users on the same system
    Private DBPrefRec As DBSupportV8.Defaults.DefaultDBRecord

    Friend WithEvents ULStatus As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ULStatus3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UGBStorage As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ULUpdateStorage As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UOptStorage As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UBGraphStorage As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBPrintStorage As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBDisplayStorage As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UGBBuySell As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ULUpdateBuySell As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UBGraphBuySell As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBPrintBuySell As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBDisplayBuySell As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UGBWantList As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ULUpdateWant As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UOptWantList As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UBGraphWantList As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBPrintWantList As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBWantListDisplay As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UTEBudget As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Private MyPrinterName As String
    Friend WithEvents UCEWantOption3 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UCEWantOption2 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UCEWantOption1 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UCEWantOption0 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Private MyVersion As Integer    'used to detemine if running coin or currency version
    Private MyAnalyzeCaller As String  'holds function name that called the Analyzer
    Private MyAnalyzerFunction As String  'which function are we querying for
    Friend WithEvents UCEBSValue As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UCEBSRaw As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UCEBSCert As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents ULBS As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UNEBSValue As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UCEBSGrade As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents ULStore As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UNEStoreValue As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UCEStoreCountry As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UCEStoreValue As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UCEStoreRaw As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UCEStoreCert As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UGBProcess As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UBGraphValueChange As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBPrintValueCbange As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBDisplayValueChange As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBStartProc As Infragistics.Win.Misc.UltraButton
    Private MyAnalyzerInclude As Boolean
#End Region

End Class
