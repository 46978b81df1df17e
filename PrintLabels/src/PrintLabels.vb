' Declares the state behind a label-printing window derived from DisplayWin.DisplayWin: database
' helper objects and their current records, design-surface measurements and counters, saved font
' settings, and the Infragistics controls, dialogs and print documents the window uses. The
' constructor runs InitializeComponent and nothing else, so every field below starts at its
' declared initializer or the type default until other members of the class assign it. Dispose
' releases the components container only on an explicit dispose, then always hands off to the base
' window.
Imports System.Drawing.Printing
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports DBSupportV8.CollScreenDB.CollScreenDBRecord
Imports DBSupportV8
Imports DBSupportV8.V5DB0.V5CB0DBRecord
Imports Infragistics.Win.Printing

Partial Public Class PrintLabels
    Inherits DisplayWin.DisplayWin


    ''' <summary>
    ''' Container for components owned by the window; Dispose releases it only when it is not
    ''' Nothing and the call came from an explicit dispose.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Private TestRec As New TestText
    Private MyLeftMargin, MyTopMargin As Double

    ''' <summary>
    ''' Declared WithEvents, so handlers tied to it with Handles clauses follow whatever instance is
    ''' assigned to this field.
    ''' </summary>
    Friend WithEvents UltraPrintDocument1 As Infragistics.Win.Printing.UltraPrintDocument

    ''' <summary>
    ''' Both collections are Microsoft.VisualBasic.Collection objects created with the window, so
    ''' they are never Nothing and their items are indexed from 1, not 0.
    ''' </summary>
    Public deFields As New Collection
    Public deLabels As New Collection

    ''' <summary>
    ''' The database object exists from construction, but its current record below stays Nothing
    ''' until a member of the class assigns one.
    ''' </summary>
    Private V8LabelDB As New ListFormatDB
    Private V8LabelRecord As ListFormatDB.LabelFormatRecord

    ''' <summary>
    ''' Unlike the label and collection records, this record is created up front, so it can be read
    ''' before any lookup fills it.
    ''' </summary>
    Private V8CollDef As New CollScreenDB
    Private V8CollDefRecord As New CollScreenDB.CollScreenDBRecord

    ''' <summary>
    ''' One V5DB0 instance serves the three record fields that follow, each of which is Nothing
    ''' until assigned.
    ''' </summary>
    Private V8CollectDB As New V5DB0
    Private V8CB0Record As V5DB0.V5CB0DBRecord
    Private V8CB1Record As V5DB0.V5CB1DBRecord
    Private V8CollectHeader As V5DB0.CollectHeaderDBRecord

    'FROM DISPLAY Label Printing
    Dim fullPath As String
    ''' <summary>
    ''' Class-level Dim fields are Private; the two start coordinates are Long (64-bit) and start at
    ''' zero, with MoveActive starting False.
    ''' </summary>
    Dim MoveActive As Boolean
    Dim MouseStartX As Long
    Dim MouseStartY As Long
    
    ''' <summary>
    ''' These counters and indexes are value types, so each starts at zero until code in the class
    ''' sets it.
    ''' </summary>
    Dim gblNumDesignObjects As Integer                  'current number of objects on the design screen
    Dim gblCurrentField As Integer                      'Index of the field associated with the current label item
    Dim gblPrtLabelSelect As Long                       'index in list box of the current item, -1 is no current item
    Dim gblMaxPageWidth As Long
    Dim gblMaxPageHeight As Long
    Dim gblNumLoadedObjects As Integer
    Dim gblLastItemPreview As Integer
    ''' <summary>
    ''' A VB array bound of 2 gives three elements, indexes 0 to 1 to 2, so each of these arrays
    ''' holds three Long values starting at zero.
    ''' </summary>
    Dim gblMaxPicX(2) As Long
    Dim gblMaxPicY(2) As Long
    ''' <summary>
    ''' Bound 64 gives 65 flags, indexes 0 through 64, all False when the window is created.
    ''' </summary>
    Dim gblUsedObjects(64) As Boolean                   'object numbers that reference an existing object
    Dim gblDesignScrollY As Long
    ''' <summary>
    ''' Same three-element shape as the maximum-size arrays above, indexes 0 through 2.
    ''' </summary>
    Dim gblPicUpperLeftX(2) As Long
    Dim gblPicUpperLeftY(2) As Long
    Dim gblLabelPageNumber As Long                      'used in enumerating the array of pages that the label traverses
    Dim MyCurrentLabelIndex As Long
    Dim MyCurrentRow As Long
    Dim gblNumReportItems As Long

    ''' <summary>
    ''' A two-dimensional array with bounds 8 and 3 holds 9 times 4, that is 36, Double values, all
    ''' zero at creation.
    ''' </summary>
    Dim PicPars(8, 3) As Double                         'picture input parameters
    '                                                  1=label/record number location
    Dim dePages As New Collection                       'data element for storing the number of label itmes per page, used when printing labels or reports
    Dim gblDesignScaleX As Double                       'pixels per twips horizontally
    Dim gblDesignScaleY As Double                       'pixels per twips vertically
    ''' <summary>
    ''' The virtual height and width are Doubles that start at zero, unlike the Long page maximums
    ''' above.
    ''' </summary>
    Dim gblDesignVirtualHeight As Double
    Dim gblDesignVirtualWidth As Double
    Dim numLastPage As Integer
    Dim numCurrentPage As Integer
    Dim numCurrentLabelItem As Long
    Dim gblCFieldIndex As Integer
    Dim LRow As Integer                                 'incremental rows
    Dim LCol As Integer                                 'incremental col
    ''' <summary>
    ''' Bound 4 gives five string slots, indexes 0 through 4, each Nothing until assigned.
    ''' </summary>
    Dim gblPictureFileNames(4) As String
    Dim LabelFileNum As Long
    Dim XTS As Long
    Dim YTS As Long
    ''' <summary>
    ''' Each name on this line gets its own As clause, so both XI and YI are Long.
    ''' </summary>
    Dim XI As Long, YI As Long
    Dim nPN As Long
    ''' <summary>
    ''' These five fields hold one font description (name, size, bold, italic and colour) as plain
    ''' values rather than a Font object; the size and colour are Long.
    ''' </summary>
    Dim SaveFieldFont As String
    Dim SaveFieldFontSize As Long
    Dim SaveFieldFontBold As Boolean
    Dim SaveFieldFontItalic As Boolean
    Dim SaveFieldFontColor As Long

    ''' <summary>
    ''' Every Friend WithEvents control field from here down can be wired to handlers with Handles
    ''' clauses, and assigning a new control to one of these fields moves those handlers to the new
    ''' instance.
    ''' </summary>
    Friend WithEvents UDSStyleNames As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UDSFields As Infragistics.Win.UltraWinDataSource.UltraDataSource
    ''' <summary>
    ''' The colour and font dialogs are held as fields, so the same dialog objects are reused each
    ''' time they are shown.
    ''' </summary>
    Friend WithEvents ColorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UNEStartColumn As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UNEStartRow As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraLabel18 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UCStyleName As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UCEPictures As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UBDone As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBPrint As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraTabControl1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UGB0 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel17 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UTEStyleName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UBDeleteStyle As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBModifyStyle As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBAddStyle As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UGB1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UBModifySt As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UNEPage As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraLabel9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UCEHeader As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents pbPageUse As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UNEOffsetLeft As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UNESpaceColumn As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UNEOffsetTop As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UNESpaceRow As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UNEColumns As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UNERows As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UNEWidth As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UNEHt As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UGB2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UBPic As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel13 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UNEPicWidth As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraLabel12 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UNEPicLeft As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraLabel11 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UNEPicHeight As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraLabel10 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UNEPicTop As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UOptPicture As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UGB3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UCEIncludeLabel As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UNEFieldHeight As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UNEFieldWidth As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraLabel16 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel15 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel14 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UBFont As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBColor As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBDeleteObject As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBModifyObject As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBAddObject As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UCEFieldNames As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraTabPageControl5 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UGB4 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UBPaperSize As Infragistics.Win.Misc.UltraButton
    ''' <summary>
    ''' UNEPaperHeight and UNEPaperWidth are declared as UltraLabel, not as numeric editors like the
    ''' UNEPageHeight and UNEPageWidth fields beside them.
    ''' </summary>
    Friend WithEvents UNEPaperHeight As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UNEPageHeight As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UNEPaperWidth As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UNEPageWidth As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UOptPage As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UGBLeft As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UGBTop As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pbDesignBack As Infragistics.Win.Misc.UltraGroupBox
    ''' <summary>
    ''' A plain private Long kept among the control fields; it is separate from gblLabelPageNumber,
    ''' numCurrentPage and numLastPage.
    ''' </summary>
    Dim PageNumber As Long
    Friend WithEvents UScrollV As Infragistics.Win.UltraWinScrollBar.UltraScrollBar
    Friend WithEvents pbDesignArea As Infragistics.Win.Misc.UltraGroupBox
    ''' <summary>
    ''' Four picture boxes, numbered 0 to 3, sit on the design area group box.
    ''' </summary>
    Friend WithEvents pbPicture3 As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents pbPicture2 As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents pbPicture1 As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents pbPicture0 As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents UBNext As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBPreview As Infragistics.Win.Misc.UltraButton
    ''' <summary>
    ''' A second UltraPrintDocument besides UltraPrintDocument1, paired with the preview dialog
    ''' UPPLabel declared below.
    ''' </summary>
    Friend WithEvents UPDLabel As Infragistics.Win.Printing.UltraPrintDocument
    Dim MyCurrentCollectible As String
    Friend WithEvents FontDialog As System.Windows.Forms.FontDialog
    Friend WithEvents UPPLabel As Infragistics.Win.Printing.UltraPrintPreviewDialog
    ''' <summary>
    ''' The data directory, inventory code and its active flag start as Nothing, zero and False
    ''' respectively.
    ''' </summary>
    Dim MyGblDataDirectory As String
    Dim MyInventoryCode As Integer
    Dim MyInventoryCodeActive As Boolean

    ''' <summary>
    ''' Calls InitializeComponent and nothing more; no field above is filled from the database here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True, meaning Dispose was called
        ' explicitly, and only if a components container was actually created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, whether or not disposing is True, so the base window always gets to
        ' release its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
