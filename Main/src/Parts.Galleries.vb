Imports System.IO

''' <summary>The picture galleries, the identification gallery and the grading timeline.</summary>
Partial Class MainWindow
    ''' <summary>
    ''' The three picture galleries differ only in mode and file prefix: 0 with "ins_", 1 with
    ''' "grd_" and 2 with "ani_".
    ''' </summary>
    Private Sub AddGalleries()
        AddEntry("Galleries|Picture Gallery", Sub() ShowGallery(0, "ins_"))
        AddEntry("Galleries|Grading Gallery", Sub() ShowGallery(1, "grd_"))
        AddEntry("Galleries|Animated Gallery", Sub() ShowGallery(2, "ani_"))
        For Each view As String In New String() {"Coin Type Identification", "Coin Variety Identification", "Toned Image Gallery"}
            ' Each pass copies the view name into its own variable, so each menu lambda opens its
            ' own view.
            Dim contents As String = view
            AddEntry("Galleries|" & view, Sub() ShowPart(New DisplayHugeGallery.DisplayHugeGallery With {.MainDir = MainDir, .Contents = contents}))
        Next
        AddEntry("Galleries|Grading Timeline", Sub() ShowPart(New DisplayTimeline.DisplayTimeline With {.MainDir = MainDir, .Text = "Grading Timeline"}))
    End Sub

    ''' <summary>A gallery of the MainDir\binp pictures with the prefix of its mode (0 display, 1 grading, 2 animate).</summary>
    Friend Function ShowGallery(ByVal mode As Short, ByVal prefix As String) As Form
        ' ImageMax is the number of files in binp that match the prefix and .jpg. For example, 12
        ' files named grd_*.jpg give 12 for the grading gallery, and no matches give 0.
        Dim count As Integer = Directory.GetFiles(Local(MainDir & "binp"), prefix & "*.jpg").Length
        Return ShowPart(New DisplayGallery.DisplayGallery With {.MainDir = MainDir, .ImageMode = mode, .ImageMax = count,
            .StartPic = 1, .Captions = 0, .FontSize = 10, .FontColor = Color.Navy})
    End Function

    ''' <summary>The collection window's BigPicture: the picture in a window of its own at zoom percent.</summary>
    Friend Sub ShowBigPicture(ByVal sender As Object, ByVal picturePath As String, ByVal zoom As Double, ByVal currentPicture As Integer, ByVal currentCollectible As String)
        ' Image.FromFile keeps the picture file open for as long as the Image is alive.
        Dim picture As Image = Image.FromFile(Local(picturePath))
        ' zoom is a percentage. A 1200 x 800 picture at 50 gives a 600 x 400 box, and the image is
        ' stretched to fill it.
        Dim box As New PictureBox With {.Image = picture, .SizeMode = PictureBoxSizeMode.StretchImage,
            .Size = New Size(CInt(picture.Width * zoom / 100), CInt(picture.Height * zoom / 100))}
        ' The client area is capped at 1000 x 700. A 1200 x 800 picture at 150% becomes an 1800 x
        ' 1200 box inside a 1000 x 700 window, and AutoScroll lets the user scroll over the rest.
        Dim window As New Form With {.Text = Path.GetFileName(picturePath) & " " & zoom & "%", .AutoScroll = True,
            .ClientSize = New Size(Math.Min(box.Width, 1000), Math.Min(box.Height, 700))}
        window.Controls.Add(box)
        ShowPart(window)
    End Sub
End Class
