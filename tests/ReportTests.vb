Imports System.Windows.Forms
Imports PdfSharp.Pdf.Content.Objects
Imports Xunit

''' <summary>
''' The collection window's Create PDF job: the report manager of "All Collections (Detailed)",
''' its composer (title page, header text, detail listing), a file name and the Create PDF
''' button; the PDF's text is read back.
''' </summary>
Public Class ReportTests
    Private Shared Sub Click(ByVal w As Form, ByVal name As String)
        w.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(w, New Object() {w, EventArgs.Empty})
    End Sub

    Private Shared Function Part(ByVal w As Form, ByVal name As String) As Control
        Return w.Controls.Find(name, True)(0)
    End Function

    ''' <summary>The strings drawn on the pages (Tj and TJ operands), glyph ids turned back to text by the fonts' ToUnicode maps.</summary>
    Private Shared Function PdfText(ByVal file As String) As String
        Dim all As New Text.StringBuilder, map As New Dictionary(Of Integer, Char)
        For Each page As PdfSharp.Pdf.PdfPage In PdfSharp.Pdf.IO.PdfReader.Open(file, PdfSharp.Pdf.IO.PdfDocumentOpenMode.ReadOnly).Pages
            Dim fonts = page.Resources.Elements.GetDictionary("/Font")
            For Each key As String In fonts.Elements.Keys
                Dim cmap = Text.Encoding.ASCII.GetString(fonts.Elements.GetDictionary(key).Elements.GetDictionary("/ToUnicode").Stream.UnfilteredValue)
                For Each m As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(cmap, "<(\w{4})><\w{4}><(\w{4})>")
                    map(Convert.ToInt32(m.Groups(1).Value, 16)) = ChrW(Convert.ToInt32(m.Groups(2).Value, 16))
                Next
            Next
            Collect(PdfSharp.Pdf.Content.ContentReader.ReadContent(page), map, all)
        Next
        Return all.ToString()
    End Function

    Private Shared Sub Collect(ByVal seq As CSequence, ByVal map As Dictionary(Of Integer, Char), ByVal all As Text.StringBuilder)
        For Each item As CObject In seq
            If TypeOf item Is CString Then
                Dim s = CType(item, CString).Value
                For i = 0 To s.Length - 2 Step 2
                    all.Append(map(AscW(s(i)) * 256 + AscW(s(i + 1))))
                Next
                all.Append(" "c)
            End If
            If TypeOf item Is COperator Then Collect(CType(item, COperator).Operands, map, all)
            If TypeOf item Is CSequence Then Collect(CType(item, CSequence), map, all)
        Next
    End Sub

    <Fact>
    Public Sub CreatePdf()
        Using t As New TestFolder
            Dim culture As New Globalization.CultureInfo("en-US")
            Threading.Thread.CurrentThread.CurrentCulture = culture
            Dim host As New Global.Main.MainWindow(Global.Main.Program.Folder(t.Path & "Program"), Global.Main.Program.Folder(t.Path & "MyData"))
            host.Show()
            Dim db As New DBSupportV8.V5DB0
            db.MainDir = t.Dir & "MyData\My Collections\"
            db.FileName = "My Coins"
            db.FileExt = ".cl8"
            db.DB_V5CB0DBInit()
            For Each coin As String In {"Dollar-Morgan|1881|S", "Dollar-Peace|1922|D"}
                db.ClearRecord()
                Dim r0 As DBSupportV8.V5DB0.V5CB0DBRecord = db.V5CB0DBRec
                r0.DBIS32(3) = coin.Split("|"c)(0)
                r0.DBIS8(1) = coin.Split("|"c)(1)
                r0.DBIS32(14) = coin.Split("|"c)(2)
                r0.DBIL(1) = 1
                db.AddRec(r0, db.V5CB1DBRec)
            Next
            Dim w = host.OpenCollect("My Collections", "All Collections (Detailed)", "")
            Dim until As Date = Now.AddSeconds(8)
            Do While Now < until AndAlso Part(w, "UGBWait").Visible
                Application.DoEvents()
            Loop
            Assert.True(Part(w, "UGBReports").Visible)
            ' The composer: title page and detail listing ticked, the title and header texts typed and
            ' saved (the report needs Header.txt; only the summary and trailer sections show it).
            Click(w, "UBComposer_Click")
            CType(Part(w, "UCETitle"), Infragistics.Win.UltraWinEditors.UltraCheckEditor).Checked = True
            CType(Part(w, "UCEDetail"), Infragistics.Win.UltraWinEditors.UltraCheckEditor).Checked = True
            Click(w, "UBAddContTitle_Click")
            Part(w, "RTBText").Text = "Morgan Dollars of $O"
            Click(w, "UBSaveEdits_Click")
            Click(w, "UBAddContentHeader_Click")
            Part(w, "RTBText").Text = "Inventory"
            Click(w, "UBSaveEdits_Click")
            Part(w, "UNEOwner").Text = "Jo Smith"
            Part(w, "UTEPDFFileName").Text = "Coins"
            Click(w, "UBCreatePDF_Click")
            Dim text = PdfText(t.Path & "Program/Reports/Coins.pdf")
            Assert.Contains("Morgan Dollars of  Jo Smith", text)
            Assert.Contains("Detailed Collection-Listings", text)
            ' Cell texts wrap inside their cells: the pieces of a name follow each other.
            Assert.Contains("Dollar-Morgan", text.Replace(" ", ""))
            Assert.Contains("1881", text)
            Assert.Contains("Dollar-Peace", text.Replace(" ", ""))
            host.Close()
        End Using
    End Sub
End Class
