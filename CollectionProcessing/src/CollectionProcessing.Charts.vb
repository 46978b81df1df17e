' Turns the form's current results into on-screen analysis, a print preview or a chart, all
' through one dispatcher that reads a shared mode string and the form title. Three button handlers
' set the shared MyAnalyzeCaller and MyAnalyzerFunction fields and then call UBAnalyze. In Display
' mode the title is passed to UniversalDataAnalyzer. In Print mode the grid or the visible chart
' is previewed. In Graph mode rows from UDSResults are copied into UDSGraph and one of four charts
' is bound. Clicking a chart hides it, which changes what a later Print of the Buy/Sell or Storage
' titles previews.
Imports DBSupportV8.MainModule
Imports ErrorMsg.MessageBoxes
Imports Infragistics.Win.UltraWinChart
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinGrid

Partial Public Class CollectionProcessing
    Inherits DisplayWin.DisplayWin

#Region " Some common declarations "
    'Windows Form Designer supports Declarations in the body of the class.

    Public Delegate Sub ProcessingCompletedEventHandler()
    Public Delegate Sub UpdateUniqueMaxEventHandler(ByVal UMax As Long)


    ''' <summary>
    ''' This works on the mode in MyAnalyzerFunction ("Display", "Print" or "Graph") and the form
    ''' title. Titles must match the strings below exactly. An unmatched mode or title does nothing
    ''' else; outside "Print" it leaves every chart hidden.
    ''' </summary>
    Private Sub UBAnalyze()
        ' Errors from the Display path and from building chart schemas outside the inner handlers
        ' end up here and are shown as a plain message box.
        Try
            ' Outside printing every chart is hidden first, so at most the one chosen below is shown
            ' afterwards. Printing reads which chart is on screen, so it leaves them as they are.
            If MyAnalyzerFunction <> "Print" Then
                UChart.Visible = False
                UChartLine.Visible = False
                UChartBar.Visible = False
                UChartEstate.Visible = False
            End If

            Select Case MyAnalyzerFunction

                Case "Display"
                    ' Display shows both status labels before handing the form title to
                    ' UniversalDataAnalyzer, which chooses the analysis from that title.
                    ULStatus.Visible = True
                    ULStatus3.Visible = True
                    UniversalDataAnalyzer(Me.Text)

                Case "Print"
                    Try
                        ULStatus.Visible = False
                        ULStatus3.Visible = False
                        ' Only these title groups print; any other title leaves Print with no
                        ' preview and no message.
                        Select Case Me.Text
                            Case "Analysis Tools - Want List", "Collection History and Summary - View History"
                                UltraGrid1.PrintPreview()
                                Exit Sub
                            Case "Analysis Tools - Buy/Sell"
                                ' Buy/Sell prints the bar chart only while it is on screen, else
                                ' the grid; a chart dismissed by clicking it therefore leads to a
                                ' grid preview.
                                If UChartBar.Visible Then
                                    UPPChart.Document = UChartBar.PrintDocument
                                    UPPChart.Show()
                                Else
                                    UltraGrid1.PrintPreview()
                                End If
                                Exit Sub
                            Case "Analysis Tools - Storage"
                                If UChart.Visible Then
                                    UPPChart.Document = UChart.PrintDocument
                                    UPPChart.Show()
                                Else
                                    UltraGrid1.PrintPreview()
                                End If
                                Exit Sub
                        End Select
                    Catch ex As Exception
                        Dim errorMessage As String = ex.Message
                        System.Windows.Forms.MessageBox.Show(errorMessage)

                    End Try

                Case "Graph"
                    ULStatus.Visible = False
                    ULStatus3.Visible = False
                    Select Case Me.Text
                        Case "Analysis Tools - Buy/Sell"
                            Try
                                ' Each chart is made visible before binding so that the catch can
                                ' hide it again; a failed copy or bind leaves no chart and shows
                                ' no message. This branch binds UChartBar without filling
                                ' UDSGraph.
                                UChartBar.Visible = True

                                UChartBar.DataBind()
                            Catch ex As Exception
                                UChartBar.Visible = False
                            End Try
                        Case "Estate Summary"
                            Try
                                UChartEstate.Visible = True
                                ' Only rows are cleared, so UDSGraph keeps whatever columns it
                                ' already has. Column 0 is copied as the label and column 1 as a
                                ' number; Val reads leading digits only, so text that does not
                                ' start with a number becomes 0.
                                UDSGraph.Rows.Clear()
                                For i As Integer = 0 To (UDSResults.Rows.Count - 1)
                                    UDSGraph.Rows.Add()
                                    UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(0, UDSResults.Rows(i).GetCellValue(0))
                                    UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(1, Val(Format(UDSResults.Rows(i).GetCellValue(1), "General Number")))
                                Next i
                                UChartEstate.DataBind()
                            Catch ex As Exception
                                UChartEstate.Visible = False
                            End Try
                        Case "Historical Values"
                            Try
                                UChartLine.Visible = True
                                ' Historical Values rebuilds the UDSGraph schema from scratch: one
                                ' string column "Grades", then one Double column per UDSResults
                                ' column after the first, keyed identically. For example, results
                                ' columns Grade, A, B give graph columns Grades, A, B.
                                UDSGraph.Reset()
                                UDSGraph.Band.Columns.Clear()
                                UDSGraph.Rows.Clear()
                                ' Row 0 is added before any columns exist so that the loops below
                                ' can write into Rows(0) directly.
                                UDSGraph.Rows.Add()
                                UDSGraph.Band.Columns.Add("Grades", GetType(System.String))
                                For i As Integer = 1 To (UDSResults.Band.Columns.Count - 1)
                                    UDSGraph.Band.Columns.Add(UDSResults.Band.Columns(i).Key, GetType(System.Double))
                                Next
                                For i As Integer = 1 To (UDSResults.Band.Columns.Count - 1)
                                    ' Row 0's values are copied raw, without the IsNumeric check
                                    ' applied to later rows; if a cell does not fit a Double
                                    ' column, the catch hides the chart.
                                    UDSGraph.Rows(0).SetCellValue(i, UDSResults.Rows(0).GetCellValue(i))
                                Next
                                ' Index 0 only sets the label of the existing row 0; every later
                                ' results row is appended with its label and values, and
                                ' non-numeric cells are written as 0. Three results rows therefore
                                ' give three graph rows.
                                For i As Integer = 0 To (UDSResults.Rows.Count - 1)
                                    If i = 0 Then
                                        UDSGraph.Rows(i).SetCellValue(0, UDSResults.Rows(i).GetCellValue(0))
                                    Else
                                        UDSGraph.Rows.Add()
                                        UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(0, UDSResults.Rows(i).GetCellValue(0))
                                        For j As Integer = 1 To (UDSResults.Band.Columns.Count - 1)
                                            If IsNumeric(UDSResults.Rows(i).GetCellValue(j)) Then
                                                UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(j, Val(Format(UDSResults.Rows(i).GetCellValue(j), "General Number")))
                                            Else
                                                UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(j, 0)
                                            End If
                                        Next
                                    End If
                                Next
                                UChartLine.DataBind()
                            Catch ex As Exception
                                UChartLine.Visible = False
                            End Try

                        Case "Analysis Tools - Storage"
                            Try
                                UChart.Visible = True
                                ' Storage is filled exactly like Estate Summary but drives UChart,
                                ' the chart that Print checks for this title.
                                UDSGraph.Rows.Clear()
                                For i As Integer = 0 To (UDSResults.Rows.Count - 1)
                                    UDSGraph.Rows.Add()
                                    UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(0, UDSResults.Rows(i).GetCellValue(0))
                                    UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(1, Val(Format(UDSResults.Rows(i).GetCellValue(1), "General Number")))
                                Next i
                                UChart.DataBind()
                            Catch ex As Exception
                                UChart.Visible = False
                            End Try
                        Case "Collection History and Summary - Create History Record", "Collection History and Summary - View History"
                            Try
                                UChartLine.Visible = True
                                ' Collection history uses the same schema rebuild as Historical
                                ' Values, with "Collection" as the label column.
                                UDSGraph.Reset()
                                UDSGraph.Band.Columns.Clear()
                                UDSGraph.Rows.Clear()
                                UDSGraph.Rows.Add()
                                UDSGraph.Band.Columns.Add("Collection", GetType(System.String))
                                For i As Integer = 1 To (UDSResults.Band.Columns.Count - 1)
                                    UDSGraph.Band.Columns.Add(UDSResults.Band.Columns(i).Key, GetType(System.Double))
                                Next
                                For i As Integer = 1 To (UDSResults.Band.Columns.Count - 1)
                                    UDSGraph.Rows(0).SetCellValue(i, UDSResults.Rows(0).GetCellValue(i))
                                Next
                                ' FirstTime makes the first charted detail row overwrite row 0,
                                ' including the values copied just above, instead of appending. If
                                ' no block is charted, row 0 keeps those copied values and an
                                ' empty label.
                                Dim FirstTime As Boolean = True
                                'Search each Collection for the current Account/Deposit

                                For i As Integer = 1 To (UDSResults.Rows.Count - 1) Step 5
                                    ' A block is charted only when a trimmed name in
                                    ' UDSCollections column 0 matches and column 1 is True. Each
                                    ' matching entry adds the block again, so duplicate names
                                    ' duplicate its rows.
                                    For j As Integer = 0 To (UDSCollections.Rows.Count - 1)
                                        If Trim(UDSCollections.Rows(j).GetCellValue(0)) = Trim(UDSResults.Rows(i).GetCellValue(0)) Then
                                            If UDSCollections.Rows(j).GetCellValue(1) = True Then
                                                For k As Integer = (i + 1) To (i + 3)
                                                    Dim DontShowTotal As Boolean = True
                                                    If DontShowTotal = True Then
                                                        If FirstTime = True Then
                                                            FirstTime = False
                                                        Else
                                                            UDSGraph.Rows.Add()
                                                        End If
                                                        ' The label joins the trimmed collection name and
                                                        ' the detail row's first cell with a colon, for
                                                        ' example "Coins:Cost".
                                                        UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(0, Trim(UDSResults.Rows(i).GetCellValue(0)) + ":" + UDSResults.Rows(k).GetCellValue(0))
                                                        For L As Integer = 1 To (UDSResults.Band.Columns.Count - 1)
                                                            If IsNumeric(UDSResults.Rows(k).GetCellValue(L)) Then
                                                                UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(L, Val(Format(UDSResults.Rows(k).GetCellValue(L), "General Number")))
                                                            Else
                                                                UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(L, 0)
                                                            End If
                                                        Next
                                                    End If
                                                Next
                                            End If
                                        End If
                                    Next
                                Next
                                ' A missing row at k, such as a final block with fewer than four
                                ' rows, throws here or above, and the chart is hidden.
                                UChartLine.DataBind()
                            Catch ex As Exception
                                UChartLine.Visible = False
                            End Try
                    End Select

            End Select
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region


#Region " Hide any graphs when they are clicked.  That gets rid of them. "

    ''' <summary>
    ''' Clicking any chart hides it, so the grid beneath shows again; no data is cleared.
    ''' </summary>
    Private Sub UChart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UChart.Click
        UChart.Visible = False
    End Sub

    Private Sub UChartBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UChartBar.Click
        UChartBar.Visible = False
    End Sub

    Private Sub UChartLine_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UChartLine.Click
        UChartLine.Visible = False
    End Sub

    Private Sub UChartEstate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UChartEstate.Click
        UChartEstate.Visible = False
    End Sub

#End Region

#Region "Capture Grid Change Events"
    ''' <summary>
    ''' Each button stores "Other" as the caller and its own mode before dispatching; UBAnalyze
    ''' reads only the mode, together with the form title.
    ''' </summary>
    Private Sub UBDisplayValueChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBDisplayValueChange.Click
        MyAnalyzeCaller = "Other"
        MyAnalyzerFunction = "Display"
        UBAnalyze()
    End Sub

    ''' <summary>
    ''' Print relies on the chart visibility left by an earlier Graph, because UBAnalyze does not
    ''' hide charts in this mode.
    ''' </summary>
    Private Sub UBPrintValueChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBPrintValueCbange.Click
        MyAnalyzeCaller = "Other"
        MyAnalyzerFunction = "Print"
        UBAnalyze()
    End Sub

    ''' <summary>
    ''' Graph hides every chart first and then shows at most the one matching the title, so repeated
    ''' clicks rebuild and rebind that chart.
    ''' </summary>
    Private Sub UBGraphValueChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBGraphValueChange.Click

        MyAnalyzeCaller = "Other"
        MyAnalyzerFunction = "Graph"
        UBAnalyze()
    End Sub
#End Region
End Class
