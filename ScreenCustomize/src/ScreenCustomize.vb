Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class ScreenCustomize
    Inherits DisplayWin.DisplayWin

#Region " Public Variables "

    '   For the Field
    '       (0)Field Name
    '       (1)Field Display Name
    '       (2)Field Size
    '       (3)Field Type
    '       (4)Field Picture
    '       (5)Text Position
    '       (6)Picture X
    '       (7)Picture Y
    '       (8)Picture Scaled
    '       (9)Picture Height
    '       (10)Picture Width
    '       (11)Field On Tree
    Public nPars(,) As String   'MAXFIELD,11
    'Container for field definitions...

    '   deLabels is an instance level variable used to remember the labels
    '   to delete.  There is a danger in multiple instance usage. should
    '   always put either instance or shared.


#End Region
#Region " Private Variables "

    '       For the Label: (Only used for CollectDef)
    '       (0)Text in Container
    '       (1)Tag Name
    '       (2)Tab Order
    '       (3)Tab 1 = TextDB field, 2 = Picture On Tab, 3 =button, 4 = display of input
    '       (4)Xcoor for label
    '       (5)Ycoor for label
    '       (6)Size of text in label
    '       (7)Font-Name for label
    '       (8)Foreground Color
    '       (9)Background Color
    '       (10)Font-Bold
    '       (11)Font-Italic
    '       (12)Expression Definition
    '       (13)Index of nPars to get field length
    '       (14)Field length returned from nPars
    '       (15)Parameter List placed into array from semicolon separated string.
    '       (16)Calculation
    '       (17)Calc Overflow Indicator
    '       (18)Decimal Position
    '       (19)Picture Name
    '       (20)Picture X Coordinate
    '       (21)Picture Y Coordinate
    '       (22)Picture Width
    '       (23)Picture Height
    '       (24)Picture Stored Scaled
    '       (25)Blank First
    Private DEExtension As String   'Used for the Data Entry Fields
    ''' <summary>
    ''' This stays Nothing until it is assigned. The VB = operator treats Nothing like an empty
    ''' string, but calling a member on it, such as Length, throws.
    ''' </summary>
    Private CurrentCollectible As String
    ''' <summary>
    ''' MouseStartX and MouseStartY are declared apart but form one pair. Mouse coordinates in
    ''' Windows Forms are Integer, so storing them in these 64-bit Long fields only widens them.
    ''' </summary>
    Private MouseStartX As Long
    Private MoveActive As Boolean
    Private Moving As Boolean
    Private MouseStartY As Long
    Dim DBComboRecord As DBSupportV8.ComboDB.ComboDBRecord
    Dim V8CB0Record As DBSupportV8.V5DB0.V5CB0DBRecord
    Dim V8CB1Record As DBSupportV8.V5DB0.V5CB1DBRecord
    Dim V8CollDefRecord As DBSupportV8.CollScreenDB.CollScreenDBRecord
    Dim V8CollDefRecordTemp As DBSupportV8.CollScreenDB.CollScreenDBRecord
    Dim V8CollHeaderRecord As DBSupportV8.CollScreenDB.CBSDBRecord

    Dim DBPrefRec As DBSupportV8.Defaults.DefaultDBRecord
    Dim MyGblMainDirectory As String
    Dim MyGblDataDirectory As String
    Dim MyGblComboDirectory As String
    Dim MyUpperLeftX As Long        '   Pic location scaled for lower info
    Dim MyUpperLeftY As Long
    Dim MyDisplayMode As String
    Dim MyCollectibleType As String
    Dim MyModifyActive As Boolean
    Dim MyXFactor As Single
    Dim MyYFactor As Single
    ''' <summary>
    ''' These Integer fields start at 0 before any assignment. Nothing here separates an unset value
    ''' from a real 0.
    ''' </summary>
    Dim MyActiveTab As Integer
    Dim MyCurrentRec As Integer
    Dim MyCurrentRow As Integer
    Dim MyCurrentLabelIndex As Integer
    Dim MyCurrentFieldIndex As Integer
    Dim fixUpForV8 As Boolean
    Dim gFactor As Double
    Dim IDOffset As Long
    ''' <summary>
    ''' Windows Forms positions controls in pixels, so this twips value must be converted before
    ''' snapping. There are 1440 twips per inch, so at 96 DPI one pixel is 15 twips, and 120 twips
    ''' is an 8 pixel grid.
    ''' </summary>
    Dim AlignGrid As Long   'Determines how close you want to align to the grid measured in twips...


#End Region

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Because these controls are declared WithEvents, assigning a new instance to one of them
    ''' moves its Handles-bound event handlers to the new object. Replacing a control in code keeps
    ''' its handlers only if it is assigned through its field.
    ''' </summary>
    Friend WithEvents UTreeDB As Infragistics.Win.UltraWinTree.UltraTree
    Friend WithEvents UltraTabControl1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UGB0 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UGB1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UGB2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UGB3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraTabPageControl5 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UGB4 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraTabPageControl6 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UGB5 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UDSDataTypes As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UDSCollectible As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UDSComboNames As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UDSOps As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UDSComboRefs As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UGBCustomize As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UBAddPic As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UEGCalc As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel1 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents UCEOp3 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UCEOp2 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UCEOp1 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UCECalc4 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UCECalc3 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UCECalc2 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UCECalc1 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UCComboNames As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UCDataType As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UOptPicNum As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UBChangePic As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UTEPicWidth As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UTEPicLeft As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UTEPicHeight As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel18 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel17 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel16 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel15 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UTEPicTop As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel14 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UCESearch As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UOptTab As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UCELinks As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UltraLabel13 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UTELabel As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel12 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel11 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel10 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UBDeleteField As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBMoveTab As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBModifyField As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBAddField As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UOptDisplayFormat As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UOptSort As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UOptDEObject As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UCCombosToLink As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UBMoveCloser As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBMoveAway As Infragistics.Win.Misc.UltraButton
    Private components As System.ComponentModel.IContainer
    Friend WithEvents UCESafe As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UNEAlignNumber As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UCEDataEntry As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UBNumberUserFields As Infragistics.Win.Misc.UltraButton
    Private MyTextSize As Integer
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents PicturesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToItemDetailTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToMoreDetailTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToBuyAndSellTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#End Region
    ''' <summary>
    ''' This starts at 0 until a version is assigned.
    ''' </summary>
    Private MyVersion As Integer    'What version of the screen is used as the original is to be converted
End Class
