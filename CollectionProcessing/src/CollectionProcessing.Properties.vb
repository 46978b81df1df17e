' Holds the shared state of the CollectionProcessing form, which derives from DisplayWin. That
' state is database helper objects, fixed-size scratch arrays for totals, values, quantities,
' containers and costs, and public properties through which a caller passes settings. The settings
' include printer, paths, spot metal prices, valuation flags and the current collection. Each
' property simply reads or writes a My-prefixed field with no checks. The constructor builds the
' designer controls, and Dispose releases them before handing off to the base form.
Imports System.IO.Path
Imports Microsoft.VisualBasic.FileIO

Partial Public Class CollectionProcessing
    Inherits DisplayWin.DisplayWin


    '   Copied from PublicFunctions for Subroutines called in this module.
    Dim HistoryDB As New DBSupportV8.HistoryDB
    Dim HistoryRecord As New DBSupportV8.HistoryDB.HistoryDBRecord

    Dim V8CollDef As New DBSupportV8.CollScreenDB
    Dim DBEstate As New DBSupportV8.EstateDB
    Dim DBEstateRecord As New DBSupportV8.EstateDB.EstateDBRecord
    Dim DBValue As New DBSupportV8.ValueDB
    Dim DBValueRecord As New DBSupportV8.ValueDB.ValueDBRecord
    ''' <summary>
    ''' DBValueCRecord is a separate record type from DBValueRecord, so code must pick the one
    ''' matching the record layout it reads.
    ''' </summary>
    Dim DBValueCRecord As New DBSupportV8.ValueDB.V5CurrencyValueRecord

    '   Copied here from MainForm to avoid passed parameters.
    Dim ValueDB As New DBSupportV8.ValueDB
    ''' <summary>
    ''' V8CollectDB and V8DatabaseDB are two distinct V5DB0 objects of the same type, not two names
    ''' for one object.
    ''' </summary>
    Dim V8CollectDB As New DBSupportV8.V5DB0
    Dim V8DatabaseDB As New DBSupportV8.V5DB0
    ''' <summary>
    ''' In Visual Basic the bound is the top index, so this array has 11 slots, indexed 0 through
    ''' 10.
    ''' </summary>
    Dim gblGrandTotals(10) As Double
    ''' <summary>
    ''' A bound of 256 gives 257 slots, indexed 0 through 256, and the other temp arrays below use
    ''' the same bound.
    ''' </summary>
    Dim tempValsC(256) As Double
    Dim tempQtys(256) As Long
    Dim tempQtysD(256) As Long
    Dim tempContainers(256) As String
    Dim tempCosts(256) As Double
    ''' <summary>
    ''' ArrayList stores elements as Object, so items read from nextFile and nextDir need a cast
    ''' back to their real type, such as String.
    ''' </summary>
    Dim nextFile As New ArrayList
    Dim nextDir As New ArrayList
    ''' <summary>
    ''' FileIO.FileSystem exposes shared methods, so this instance only gives a short name for
    ''' calling them.
    ''' </summary>
    Dim writer As New Microsoft.VisualBasic.FileIO.FileSystem
    'copied here from MainForm
    Dim DBPrefs As New DBSupportV8.Defaults

    ''' <summary>
    ''' Like every property below, this one stores whatever it is given, including Nothing or an
    ''' empty string, with no validation.
    ''' </summary>
    Public Property PrinterName As String
        Get
            Return MyPrinterName
        End Get
        Set(ByVal value As String)
            MyPrinterName = value
        End Set
    End Property

    Public Property Version As Integer
        Get
            Return MyVersion
        End Get
        Set(ByVal value As Integer)
            MyVersion = value
        End Set
    End Property

    Public Property UserIndex As Integer
        Get
            Return MyUserIndex
        End Get
        Set(ByVal value As Integer)
            MyUserIndex = value
        End Set
    End Property

    Public Property GroupFolder As String
        Get
            Return MyGroupFolder
        End Get
        Set(ByVal value As String)
            MyGroupFolder = value
        End Set
    End Property

    Public Property AltBullionFirst As Boolean
        Get
            Return MyAltBullionFirst
        End Get
        Set(ByVal value As Boolean)
            MyAltBullionFirst = value
        End Set
    End Property

    Public Property ValueUpdateMode As Integer
        Get
            Return MyValueUpdateMode
        End Get
        Set(ByVal value As Integer)
            MyValueUpdateMode = value
        End Set
    End Property

    Public Property CurrentCollectionNum As Integer
        Get
            Return MyCollectionNum
        End Get
        Set(ByVal value As Integer)
            MyCollectionNum = value
        End Set
    End Property

    Public Property CurrentCollectionInfo As DBSupportV8.HistoryDB.CollectionInfo
        Get
            Return MyCollectionInfo
        End Get
        Set(ByVal value As DBSupportV8.HistoryDB.CollectionInfo)
            MyCollectionInfo = value
        End Set
    End Property

    Public Property PrefixMode As Integer
        Get
            Return MyPrefixMode
        End Get
        Set(ByVal value As Integer)
            MyPrefixMode = value
        End Set
    End Property

    ''' <summary>
    ''' StartNum is a Long, so a value above Integer range assigned here is kept whole.
    ''' </summary>
    Public Property StartNum As Long
        Get
            Return MyStartNum
        End Get
        Set(ByVal value As Long)
            MyStartNum = value
        End Set
    End Property

    ''' <summary>
    ''' Spot prices are Doubles, so rounding is left to whatever code formats or sums them.
    ''' </summary>
    Public Property SpotPalladium As Double
        Get
            Return MySpotPalladium
        End Get
        Set(ByVal value As Double)
            MySpotPalladium = value
        End Set
    End Property

    Public Property SpotSilver As Double
        Get
            Return MySpotSilver
        End Get
        Set(ByVal value As Double)
            MySpotSilver = value
        End Set
    End Property

    Public Property SpotGold As Double
        Get
            Return MySpotGold
        End Get
        Set(ByVal value As Double)
            MySpotGold = value
        End Set
    End Property

    Public Property SpotPlatinum As Double
        Get
            Return MySpotPlatinum
        End Get
        Set(ByVal value As Double)
            MySpotPlatinum = value
        End Set
    End Property

    Public Property AltFaceValue As Boolean
        Get
            Return MyAltFaceValue
        End Get
        Set(ByVal value As Boolean)
            MyAltFaceValue = value
        End Set
    End Property

    Public Property AltBullionValue As Boolean
        Get
            Return MyAltBullionValue
        End Get
        Set(ByVal value As Boolean)
            MyAltBullionValue = value
        End Set
    End Property

    Public Property AltLowerValue As Boolean
        Get
            Return MyAltLowerValue
        End Get
        Set(ByVal value As Boolean)
            MyAltLowerValue = value
        End Set
    End Property

    Public Property ProcessFunction As String
        Get
            Return MyProcessFunction
        End Get
        Set(ByVal value As String)
            MyProcessFunction = value
        End Set
    End Property

    Public Property NewPath As String
        Get
            Return MyNewPath
        End Get
        Set(ByVal value As String)
            MyNewPath = value
        End Set
    End Property

    Public Property OldPath As String
        Get
            Return MyOldPath
        End Get
        Set(ByVal value As String)
            MyOldPath = value
        End Set
    End Property

    Public Property CollectibleType As String
        Get
            Return MyCollectibleType
        End Get
        Set(ByVal value As String)
            MyCollectibleType = value
        End Set
    End Property

    Public Property GblMainDirectory As String
        Get
            Return MyGblMainDirectory
        End Get
        Set(ByVal value As String)
            MyGblMainDirectory = value
        End Set
    End Property

    Public Property GblDataDirectory As String
        Get
            Return MyGblDataDirectory
        End Get
        Set(ByVal value As String)
            MyGblDataDirectory = value
        End Set
    End Property

    ''' <summary>
    ''' InitializeComponent must run before any control on the form is used, because it creates the
    ''' controls and the components container.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the components container is left alone, and the base class is
        ' still always called.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
