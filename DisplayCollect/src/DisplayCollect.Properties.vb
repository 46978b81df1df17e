' The DisplayCollect form, derived from DisplayWin, exposes its settings, running totals, search
' choices and listing position as public properties that simply read and write per-instance
' fields. The one exception is CurrentInventoryCodeNum, which goes straight to
' DBPrefRec.DefUniqueItemMax. Activation and disposal raise UpdateStatus so a listener can show or
' clear the current collection name and collectible. Loading is deferred: Load only shows a wait
' indicator and starts a one-millisecond timer. The first tick stops the timer, runs
' DisplayCollect_LoadA and hides the indicator, so the real load runs from the message loop after
' Load has returned.
#Region "Imports"
Imports DisplayWin.DisplayWin
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports DisplayCollect.ModuleFunctions
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinPrintPreviewDialog
Imports Infragistics.Documents.Report
Imports Infragistics.Documents.Report.Layout
Imports Infragistics.Documents.Report.Text
Imports Infragistics.Documents.Report.Document
Imports Infragistics.Documents.Excel
#End Region

Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin

#Region "Declarations"

    Public Property Version As Integer
        Get
            Return MyVersion
        End Get
        Set(ByVal Value As Integer)
            MyVersion = Value
        End Set
    End Property
    Public Property PrinterName As String
        Get
            Return MyPrinterName
        End Get
        Set(ByVal Value As String)
            MyPrinterName = Value
        End Set
    End Property

    Public Property DisableUndo As Boolean
        Get
            Return MyDisableUndo
        End Get
        Set(ByVal Value As Boolean)
            MyDisableUndo = Value
        End Set
    End Property
    Public Property DisableEdits As Boolean
        Get
            Return MyDisableEdits
        End Get
        Set(ByVal Value As Boolean)
            MyDisableEdits = Value
        End Set
    End Property
    Public Property MonitorDPI As Integer
        Get
            Return MyMonitorDPI
        End Get
        Set(ByVal Value As Integer)
            MyMonitorDPI = Value
        End Set
    End Property
    Public Property TextSize() As Integer
        Get
            Return MyTextSize
        End Get
        Set(ByVal Value As Integer)
            MyTextSize = Value
        End Set
    End Property
    ''' <summary>
    ''' Orientation is kept as a Boolean rather than an orientation enum, so every reader and writer
    ''' must agree on which value means which page layout.
    ''' </summary>
    Public Property PrintOrientation() As Boolean
        Get
            Return MyPrintOrientation
        End Get
        Set(ByVal Value As Boolean)
            MyPrintOrientation = Value
        End Set
    End Property

    ''' <summary>
    ''' The start and stop pages are stored independently, and nothing here checks that start is not
    ''' greater than stop.
    ''' </summary>
    Public Property PrintPageStop() As Integer
        Get
            Return MyPrintPageStop
        End Get
        Set(ByVal Value As Integer)
            MyPrintPageStop = Value
        End Set
    End Property
    Public Property PrintPageStart() As Integer
        Get
            Return MyPrintPageStart
        End Get
        Set(ByVal Value As Integer)
            MyPrintPageStart = Value
        End Set
    End Property
    ''' <summary>
    ''' This property has no field of its own: reading or writing it goes directly to
    ''' DefUniqueItemMax on DBPrefRec. Assigning it therefore changes the preference record that any
    ''' other code reading DBPrefRec sees.
    ''' </summary>
    Public Property CurrentInventoryCodeNum() As Long
        Get
            Return DBPrefRec.DefUniqueItemMax
        End Get
        Set(ByVal Value As Long)
            DBPrefRec.DefUniqueItemMax = Value
        End Set
    End Property

    ''' <summary>
    ''' The four totals are Decimal even where they count lots or items. Setters store the value as
    ''' given with no recalculation, so each total stays at its last assigned value until some code
    ''' sets it again.
    ''' </summary>
    Public Property TotalLots() As Decimal
        Get
            Return MyTotalLots
        End Get
        Set(ByVal Value As Decimal)
            MyTotalLots = Value
        End Set
    End Property
    Public Property TotalValue() As Decimal
        Get
            Return MyTotalValue
        End Get
        Set(ByVal Value As Decimal)
            MyTotalValue = Value
        End Set
    End Property
    Public Property TotalItems() As Decimal
        Get
            Return MyTotalItems
        End Get
        Set(ByVal Value As Decimal)
            MyTotalItems = Value
        End Set
    End Property
    Public Property TotalCost() As Decimal
        Get
            Return MyTotalCost
        End Get
        Set(ByVal Value As Decimal)
            MyTotalCost = Value
        End Set
    End Property
    Public Property CurrentCollectionNum() As Integer
        Get
            Return MyCollectionNum
        End Get
        Set(ByVal Value As Integer)
            MyCollectionNum = Value
        End Set
    End Property

    Public Property CurrentCollectionInfo As DBSupportV8.HistoryDB.CollectionInfo
        Get
            Return MyCollectionInfo
        End Get
        Set(ByVal Value As DBSupportV8.HistoryDB.CollectionInfo)
            MyCollectionInfo = Value
        End Set
    End Property

    Public Property UserIndex() As Integer
        Get
            Return MyUserIndex
        End Get
        Set(ByVal Value As Integer)
            MyUserIndex = Value
        End Set
    End Property

    ''' <summary>
    ''' SelectedSearch, SelectedSearchPar and SelectedSearchMode are stored separately, and nothing
    ''' here keeps the three consistent with one another.
    ''' </summary>
    Public Property SelectedSearch As String
        Get
            Return MySelectedSearch
        End Get
        Set(ByVal Value As String)
            MySelectedSearch = Value
        End Set
    End Property

    Public Property SelectedSearchPar As String
        Get
            Return MySelectedSearchPar
        End Get
        Set(ByVal Value As String)
            MySelectedSearchPar = Value
        End Set
    End Property

    Public Property SelectedSearchMode As String
        Get
            Return MySelectedSearchMode
        End Get
        Set(ByVal Value As String)
            MySelectedSearchMode = Value
        End Set
    End Property

    Public Property UserName() As String
        Get
            Return MyUserName
        End Get
        Set(ByVal Value As String)
            MyUserName = Value
        End Set
    End Property

    Public Property CollectibleType() As String
        Get
            Return MyCollectibleType
        End Get
        Set(ByVal Value As String)
            MyCollectibleType = Value
        End Set
    End Property

    Public Property DisplayMode() As String
        Get
            Return MyDisplayMode
        End Get
        Set(ByVal Value As String)
            MyDisplayMode = Value
        End Set
    End Property

    ''' <summary>
    ''' The upper-left coordinates are only stored as Long values; assigning them does not move the
    ''' form.
    ''' </summary>
    Public Property UpperLeftX() As Long
        Get
            Return MyUpperLeftX
        End Get
        Set(ByVal Value As Long)
            MyUpperLeftX = Value
        End Set
    End Property
    Public Property UpperLeftY() As Long
        Get
            Return MyUpperLeftY
        End Get
        Set(ByVal Value As Long)
            MyUpperLeftY = Value
        End Set
    End Property

    ''' <summary>
    ''' Directory paths are kept exactly as given, without checking that they exist or normalising a
    ''' trailing separator.
    ''' </summary>
    Public Property GblMainDirectory() As String
        Get
            Return MyGblMainDirectory
        End Get
        Set(ByVal Value As String)
            MyGblMainDirectory = Value
        End Set
    End Property
    Public Property GblDataDirectory() As String
        Get
            Return MyGblDataDirectory
        End Get
        Set(ByVal Value As String)
            MyGblDataDirectory = Value
        End Set
    End Property

    Public Property GroupFolder As String
        Get
            Return MyGroupFolder
        End Get
        Set(ByVal Value As String)
            MyGroupFolder = Value
        End Set
    End Property


    Public Property ListingType() As String
        Get
            Return MyListingType
        End Get
        Set(ByVal Value As String)
            MyListingType = Value
        End Set
    End Property
    Public Property ListingRecNum() As Long
        Get
            Return MyListingRecNum
        End Get
        Set(ByVal Value As Long)
            MyListingRecNum = Value
        End Set
    End Property


    ''' <summary>
    ''' This runs each time the form becomes active, so the status shown by the listener always
    ''' follows the active window. The menu state is reset on every activation as well: only
    ''' mnuUndoCols is enabled, and the add, delete and edit undo items are disabled. Any exception
    ''' from an UpdateStatus handler or a menu update is caught and ignored, so activation
    ''' continues.
    ''' </summary>
    Private Sub DisplayCollect_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            RaiseEvent UpdateStatus(Me, RealCollectionName, CurrentCollectible)
            mnuUndoAdds.Enabled = False
            mnuUndoCols.Enabled = True
            mnuUndoDels.Enabled = False
            MnuUndoEdits.Enabled = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DisplayCollect_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Empty strings for both values let the listener clear the status this form had shown.
        ' Unlike the Activated handler, this call is not inside a Try block, so an exception from
        ' a handler leaves this method.
        RaiseEvent UpdateStatus(Me, "", "")
    End Sub
#End Region

#Region "Load the Collection"
    ''' <summary>
    ''' No data is loaded here; Load only arranges for DisplayCollect_LoadA to run once the message
    ''' loop processes the timer tick.
    ''' </summary>
    Private Sub DisplayCollect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Timer1.Enabled = True
        UGBWait.Visible = True
        ' With a one-millisecond interval, the tick fires as soon as pending messages allow, after
        ' Load has returned.
        Timer1.Interval = 1
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The timer is stopped first so the load runs once per Load. Otherwise the timer would
        ' keep ticking and call DisplayCollect_LoadA again after every interval.
        Timer1.Stop()
        DisplayCollect_LoadA(sender, e)
        ' The wait indicator is hidden only after DisplayCollect_LoadA returns. If that method
        ' throws, this line is not reached and the indicator remains visible.
        UGBWait.Visible = False
    End Sub

#End Region

End Class
