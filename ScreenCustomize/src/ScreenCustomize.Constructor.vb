Imports System.Drawing.Color
Imports System.Drawing
Imports System.Windows.Forms
Partial Public Class ScreenCustomize
    Inherits DisplayWin.DisplayWin

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' VB Collection objects are 1-based, so the first field or combo is item 1, not item 0.
    ''' </summary>
    Public deFields As New Collection
    Public deChildCombos As New Collection
    Private WithEvents deLabels As New Collection

    ''' <summary>
    ''' Upper bound is 4, so each array holds five entries, indexed 0 to 4, kept in step with
    ''' CurrentSortNums.
    ''' </summary>
    Private CurrentSortNames(4) As String
    Private CurrentSortNums(4) As String

    ''' <summary>
    ''' These field initializers run after the base constructor and before InitializeComponent, so
    ''' each window gets its own helpers ready before any designer code runs.
    ''' </summary>
    Dim ErrorMessage As New ErrorMsg.ErrorMsg
    Dim DBCombo As New DBSupportV8.ComboDB
    Dim V8CollectDB As New DBSupportV8.V5DB0
    Dim V8CollDef As New DBSupportV8.CollScreenDB
    Dim DBPrefs As New DBSupportV8.Defaults

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when called from the finalizer, so managed components are released
        ' only on an explicit Dispose.
        If disposing Then
            ' components stays Nothing when the designer created nothing that needs it.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths so the base window always does its own cleanup.
        MyBase.Dispose(disposing)
    End Sub

#End Region

    'Required by the Windows Form Designer

End Class
