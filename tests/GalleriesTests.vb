Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinGrid
Imports Xunit

''' <summary>The galleries and the timeline, opened as the start program's menu opens them.</summary>
Public Class GalleriesTests
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ' A control or component of a form, by its designer name.
    Private Shared Function Part(form As Form, name As String) As Object
        ' If no property has that name, the call fails with a NullReferenceException.
        Return form.GetType().GetProperty(name, Flags).GetValue(form)
    End Function

    ' Calls a form's event handler as the control would.
    Private Shared Sub Raise(form As Form, handler As String, Optional sender As Object = Nothing)
        ' The sender defaults to the form; GalleryThumbnailsMatchThePictures passes the clicked
        ' thumbnail instead.
        form.GetType().GetMethod(handler, Flags).Invoke(form, New Object() {If(sender, form), EventArgs.Empty})
    End Sub

    ' A blank picture whose width tells it apart.
    Friend Shared Sub Picture(file As String, width As Integer)
        ' The folder is created first. Height is always 8, so width alone tells the pictures
        ' apart.
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        Using b As New Bitmap(width, 8)
            b.Save(file, ImageFormat.Jpeg)
        End Using
    End Sub

    Private Shared Function Gallery(dir As TestFolder) As DisplayGallery.DisplayGallery
        For n As Integer = 1 To 3
            ' Writes ins_001 to ins_003 under binp, with widths 11, 12 and 13. The "00" prefix
            ' gives three digits only while n is below 10.
            Picture(Path.Combine(dir.Path, "binp", "ins_00" & n & ".jpg"), 10 + n)
        Next
        ' Each caption line starts with the picture's three-digit number, which is not shown:
        ' "001First" appears as "First".
        File.WriteAllLines(Path.Combine(dir.Path, "binp", "InsertCaps.txt"), {"001First", "002Second", "003Third"})
        Dim g As New DisplayGallery.DisplayGallery With {.MainDir = dir.Dir, .ImageMode = 0, .ImageMax = 3, .StartPic = 1,
            .Captions = 0, .FontSize = 10, .FontColor = Color.Navy}
        g.Show()
        Return g
    End Function

    <Fact>
    Public Sub GalleryThumbnailsMatchThePictures()
        Using dir As New TestFolder, g = Gallery(dir)
            For n As Integer = 1 To 5
                Dim thumb As Image = CType(Part(g, "UPBG" & n), Object).Image
                ' Only three pictures exist, so thumbnail slots 4 and 5 stay empty.
                If n <= 3 Then Assert.Equal(10 + n, thumb.Width) Else Assert.Null(thumb)
            Next
            ' Clicking the first thumbnail, passed as sender, shows caption "First" but puts the
            ' second picture (width 12) in the middle box.
            Raise(g, "UPBG1_Click", Part(g, "UPBG1"))
            Assert.Equal("First", Part(g, "ULSharedCap").Text)
            Assert.Equal(12, CType(Part(g, "UPBGalMid"), Object).Image.Width)
            Clipboard.Clear()
            Raise(g, "UPBGalMid_Click")
            ' Clicking the middle picture puts an image on the cleared clipboard.
            Assert.True(Clipboard.ContainsImage())
        End Using
    End Sub

    <Fact>
    Public Sub GalleryNextAndPreviousStayWithinBounds()
        Using dir As New TestFolder, g = Gallery(dir)
            Dim bar As Object = Part(g, "USBGallery")
            For i As Integer = 1 To 5
                ' Five Next clicks against three pictures stop at 3, and five Prev clicks stop at
                ' 1; the bar never passes either end.
                Raise(g, "UBNext_Click")
            Next
            Assert.Equal(3, bar.Value)
            Assert.Equal("Third", Part(g, "ULGalLeft").Text)
            For i As Integer = 1 To 5
                Raise(g, "UBPrev_Click")
            Next
            Assert.Equal(1, bar.Value)
            Assert.Equal("First", Part(g, "ULGalLeft").Text)
        End Using
    End Sub

    <Fact>
    Public Sub GalleryOpensEnlargedAndNextShowsTheFollowing()
        Using dir As New TestFolder, g = Gallery(dir)
            Assert.Equal({11, 12}, {Part(g, "UPBGalLeft").Image.Width, Part(g, "UPBGalMid").Image.Width})
            Assert.Equal({"First", "Second"}, {Part(g, "ULGalLeft").Text, Part(g, "ULGalMid").Text})
            ' On opening, the left and middle boxes show pictures 1 and 2, and one Next moves both
            ' along by one.
            Raise(g, "UBNext_Click")
            Assert.Equal({12, 13}, {Part(g, "UPBGalLeft").Image.Width, Part(g, "UPBGalMid").Image.Width})
        End Using
    End Sub

    <Fact>
    Public Sub GalleryThreePictureChoiceShowsThree()
        Using dir As New TestFolder, g = Gallery(dir)
            Dim choices = CType(Part(g, "OptNumPics"), Control)
            ' Single fails unless exactly one radio button has that text. The button must also lie
            ' inside its group's client area.
            Dim three = choices.Controls.Cast(Of RadioButton).Single(Function(b) b.Text = "3 Pictures")
            Assert.True(choices.ClientRectangle.Contains(three.Bounds))
            three.PerformClick()
            Dim shown = {"UPBGalLeft", "UPBGalMid", "UPBGalRight"}.Select(Function(n) CType(Part(g, n), PictureBox)).ToList()
            Assert.All(shown, Sub(p) Assert.True(p.Visible))
            Assert.Equal({11, 12, 13}, shown.Select(Function(p) p.Image.Width).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub HugeGalleryOpensOnItsOwnCards()
        Using dir As New TestFolder
            ' Pictures for every card gallery share the Images-Tools folder, and the view in
            ' Contents decides which of them show.
            Dim tools As String = Path.Combine(dir.Path, "StdDB", "United States Coin", "Images-Tools")
            For Each name As String In {"IDT-Dime-Roosevelt-o-n-001", "IDV-Cent-Lincoln-o-n-001", "IDV-Cent-Lincoln-r-n-001", "TON-Dime-Roosevelt-o-n-001"}
                Picture(Path.Combine(tools, name & ".jpg"), 8)
            Next
            ' Each line of the captions file is a code, a tab, then the caption text.
            File.WriteAllLines(Path.Combine(tools, "CDCapsTI.txt"), {"CELM001A" & vbTab & "Memorial: obverse", "CELM001B" & vbTab & "Memorial: reverse"})
            ' The caption of each card, keyed by its picture's name.
            Dim cards = Function(g As Form) CType(Part(g, "UltraDataSource1"), UltraDataSource).Rows.Cast(Of UltraDataRow).ToDictionary(
                Function(r) Path.GetFileNameWithoutExtension(CStr(r.Tag).Replace("\", "/")), Function(r) CStr(r.GetCellValue(1)))
            ' The cards lambda turns each Tag's backslashes into "/" so that
            ' Path.GetFileNameWithoutExtension strips the folder on any platform. ToDictionary
            ' would throw if two cards shared one name.
            Using g As New DisplayHugeGallery.DisplayHugeGallery With {.MainDir = dir.Dir, .Contents = "Coin Variety Identification"}
                g.Show()
                ' The variety view shows the IDV cards with captions from the captions file, and
                ' they are read right after Show.
                Assert.Equal("Memorial: reverse", cards(g)("IDV-Cent-Lincoln-r-n-001"))
                Assert.Equal("Memorial: obverse", cards(g)("IDV-Cent-Lincoln-o-n-001"))
            End Using
            Using g As New DisplayHugeGallery.DisplayHugeGallery With {.MainDir = dir.Dir, .Contents = "Toned Image Gallery"}
                g.Show()
                ' In the toned view, setting the denomination narrows the cards with no button
                ' raised, leaving only the TON dime.
                Part(g, "UCDenom").Text = "Dime"
                Assert.Equal({"TON-Dime-Roosevelt-o-n-001"}, cards(g).Keys.ToArray())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub HugeGalleryFilterKeepsTheMatchingCards()
        Using dir As New TestFolder
            Dim tools As String = Path.Combine(dir.Path, "StdDB", "United States Coin", "Images-Tools")
            For Each name As String In {"IDT-Cent-Lincoln-o-n-001", "IDT-Cent-Lincoln-r-n-001", "IDT-Nickel-Jefferson-o-n-002", "IDT-Cent-Lincoln-o-g-001", "TON-Dime-Roosevelt-o-n-001"}
                Picture(Path.Combine(tools, name & ".jpg"), 8)
            Next
            ' The captions file is empty, so captions come from the names; for example,
            ' "IDT-Nickel-Jefferson-o-n-002" shows as "Nickel-Jefferson Obv".
            File.WriteAllText(Path.Combine(tools, "CDCapsTI.txt"), "")
            Using g As New DisplayHugeGallery.DisplayHugeGallery With {.MainDir = dir.Dir, .Contents = "Coin Type Identification"}
                g.Show()
                Dim cards = CType(Part(g, "UltraDataSource1"), UltraDataSource)
                ' The three cards are the IDT pictures with "n" in their fourth part. The "g"
                ' picture and the TON picture are left out.
                Assert.Equal(3, cards.Rows.Count)
                Part(g, "UCDenom").Text = "Nickel"
                ' Text filters take effect through UltraButton4, while the gallery choice and the
                ' graphics box below apply at once.
                Raise(g, "UltraButton4_Click")
                Assert.Equal(1, cards.Rows.Count)
                Assert.Equal("Nickel-Jefferson Obv", cards.Rows(0).GetCellValue(1))
                Part(g, "UCDenom").Text = ""
                Part(g, "UCType").Text = "Cent-Lincoln"
                Raise(g, "UltraButton4_Click")
                Assert.Equal(2, cards.Rows.Count)
                Part(g, "UCType").Text = ""
                ' Index 2 switches to the toned picture.
                Part(g, "optGallery").CheckedIndex = 2
                Assert.Equal(1, cards.Rows.Count)
                Assert.Equal("Dime-Roosevelt Obv", cards.Rows(0).GetCellValue(1))
                Part(g, "optGallery").CheckedIndex = 0
                ' With graphics checked, only the "g" picture shows.
                Part(g, "UCEGraphics").Checked = True
                Assert.Equal(1, cards.Rows.Count)
                Assert.Equal("Cent-Lincoln Obv", cards.Rows(0).GetCellValue(1))
                Dim grid = CType(Part(g, "UltraGrid1"), UltraGrid)
                grid.ActiveRow = grid.Rows(0)
                ' Clicking the active row shows its caption and its picture.
                Raise(g, "UltraGrid1_Click")
                Assert.Equal("Cent-Lincoln Obv", Part(g, "ULCaption").Text)
                Assert.NotNull(CType(Part(g, "UPBWCPic"), Object).Image)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub TimelineMarkersCarryTheirTooltips()
        Using t As New DisplayTimeline.DisplayTimeline
            t.Show()
            Dim tips As Object = Part(t, "UltraToolTipManager1")
            ' Markers are the child controls whose text starts with "*". There must be 17 of them,
            ' each with a tooltip.
            Dim markers = t.Controls.Cast(Of Control).Where(Function(c) c.Text.StartsWith("*")).ToList()
            Assert.Equal(17, markers.Count)
            Assert.All(markers, Sub(m) Assert.NotEmpty(tips.GetUltraToolTip(m).ToolTipText))
            ' One marker's tooltip is checked word for word.
            Assert.Equal("Photograde by James F. Ruddy is published", tips.GetUltraToolTip(Part(t, "UltraLabel17")).ToolTipText)
        End Using
    End Sub
End Class
