Imports DisplayWin
Imports System.Windows
Imports System.Windows.Forms
Imports System.IO

''' <summary>
''' Gallery form with a strip of five thumbnails (UPBG1 to UPBG5) and one to three enlarged images
''' below. Load reads ImageMax, ImageMode, StartPic, Captions, FontSize and FontColor only once, so
''' they must be set before the form is shown.
''' </summary>
Public Class DisplayGallery
    Inherits DisplayWin.DisplayWin
    Private MyImageIndex As Integer         ' list control item index (0-based)
    Private MyImageMax As Integer           ' total number of images assigned to this gallery
    Private MyNumBigPics As Integer         ' total number of enlarged images displayed at the bottom of the page
    Private MyCaptions As Int16             ' show captions when 0, Hide when = 1
    Private MyStartPic As Int16             ' Save StartPic value here
    Private MyMode As Int16                 ' display/insert/grading/animate modes of operation
    Private MyFontSize As Int16
    Private MyFontColor As Color
    Private InsertCaps() As String
    Private AnimateActive As Boolean        ' active when animating
    Private ImagePrefix As String = ""          ' the image file prefix
    Private Sequences(7, 1) As Long                 ' up to 8 sequences
    Private AnimateStart As Integer                 ' position where animating was started
    Private AnimateSequence As Integer              ' which sequence is in use
    Private AnimateStep As Int16                    ' how may steps between images

    Private errDG As New ErrorMsg.ErrorMsg    ' declare an instance of the ErrorMsg class

    Private Sub DisplayGallery_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The scroll bar runs five past the last image. ValueChanged loads nothing for positions
        ' above MyImageMax, so those five positions leave the strip unchanged.
        USBGallery.Maximum = MyImageMax + 5

        ' set the shared caption font
        ULSharedCap.ForeColor = MyFontColor
        ' Font throws if MyFontSize is 0 or less, so FontSize must be set to a positive value
        ' before Load.
        ULSharedCap.Font = New Font("Verdana", MyFontSize)

        ' Any other mode leaves ImagePrefix empty and InsertCaps unset, so the scroll handler
        ' loads nothing.
        Select Case MyMode
            Case 0              ' display mode
                ' OVERRIDE DESIGNER PROPERTY SETTING
                MyNumBigPics = 2
                AnimateStep = 1     ' go through pics 1 by 1
                AnimateActive = False
                LoadInsertCaps("InsertCaps.txt")
                ImagePrefix = "ins_"
                ' Setting CheckedIndex can raise ValueChanged, which resets MyNumBigPics from the
                ' checked item, so the two must agree.
                OptNumPics.CheckedIndex = 1

                ' With per-image captions hidden the header is 240 high, so ULSharedCap (top at
                ' 128) shows inside it. At 120 the shared caption falls outside the header.
                ' CBHideCap is hidden too, so the user cannot bring the captions back.
                If MyCaptions = 1 Then                                  ' hide captions
                    CBHideCap.Visible = False
                    ULGalLeft.Visible = False
                    ULGalLeft.Height = 0
                    ULGalMid.Height = 0
                    ULGalRight.Height = 0
                    ULGalMid.Visible = False
                    ULGalRight.Visible = False
                    UltraGroupBox1.Height = 240
                Else
                    UltraGroupBox1.Height = 120
                End If
            Case 1              ' grading mode
                MyNumBigPics = 2
                AnimateActive = False
                AnimateStep = 1     ' go through pics 1 by 1
                LoadInsertCaps("GradingCaps.txt")
                ImagePrefix = "grd_"
                OptNumPics.CheckedIndex = 1

            Case 2              ' animating mode
                MyNumBigPics = 1
                ' Index 0 is the "1 Picture" item, matching MyNumBigPics = 1.
                OptNumPics.CheckedIndex = 0
                AnimateStep = 1     ' go through pics 1 by 1
                AnimateActive = True
                LoadInsertCaps("AnimateCaps.txt")
                ImagePrefix = "ani_"
        End Select

        ' Any load raised by this line runs before LoadImages, so the strip ends up starting at
        ' StartPic.
        USBGallery.Value = 1
        LoadImages(MyStartPic)      ' load the images, starting image
        ReAlignGallery()
        Call UPBG1_Click(UPBG1, e)
    End Sub

#Region "Properties"
    Public Property ImageMax() As Integer
        ' this property defines the number of images in the gallery
        Get
            ImageMax = MyImageMax
        End Get
        Set(ByVal Value As Integer)
            MyImageMax = Value
        End Set
    End Property

    Public Property ImageIndex() As Integer
        ' this property defines the last image item index
        Get
            ImageIndex = MyImageIndex
        End Get
        Set(ByVal Value As Integer)
            MyImageIndex = Value
        End Set
    End Property

    Public Property ImageMode() As Int16
        ' determined the operation mode of the gallery
        '   mode 0 = display
        '   mode 1 = grading
        '   mode 2 = animate (loop through images automatically)
        Get
            ImageMode = MyMode
        End Get
        Set(ByVal Value As Int16)
            MyMode = Value
        End Set
    End Property

    Public Property StartPic() As Int16
        ' startpic 0 = begin with 1st pic of gallery, 1 = begin with 2nd pic ...
        Get
            StartPic = MyStartPic
        End Get
        Set(ByVal Value As Int16)
            MyStartPic = Value
        End Set
    End Property

    Public Property Captions() As Object
        ' show captions = 0, hide captions = 1
        Get
            Captions = MyCaptions
        End Get
        Set(ByVal Value As Object)
            MyCaptions = CShort(Value)
        End Set
    End Property

    Public Property FontSize() As Int16
        Get
            FontSize = MyFontSize
        End Get
        Set(ByVal Value As Int16)
            MyFontSize = Value
        End Set
    End Property

    Public Property FontColor() As Color
        Get
            FontColor = MyFontColor
        End Get
        Set(ByVal Value As Color)
            MyFontColor = Value
        End Set
    End Property
#End Region

#Region "Procedures"
    Private Sub LoadImages(ByVal nPic As Integer)
        ' load the Gallery's images
        Dim FilePre As String = ImagePrefix
        Try
            ' Files are read as MainDir & "binp\" & prefix & three-digit number. For example,
            ' prefix "ins_" and nPic 7 give binp\ins_007.jpg. MainDir must therefore end in a
            ' backslash, and numbers above 999 give four digits.
            UPBG1.Image = Image.FromFile((Trim(MainDir) & "binp\" & FilePre & Format(nPic, "000") & ".jpg").Replace("\", "/"))
            Try
                ' A clipboard that cannot be opened raises an exception. It is swallowed so the
                ' thumbnails still load.
                Clipboard.SetDataObject(UPBG1.Image)            ' SAVE IN CLIPBOARD IN cASE USER WANTS TO COPY IMAGE
            Catch ex As Exception

            End Try
            ' Tag carries the image number, and the click handlers use it as the InsertCaps index.
            UPBG1.Tag = nPic
            ' With Maximum at MyImageMax + 5 and nPic no larger than MyImageMax, all four tests
            ' pass. Past the last file FromFile throws, the outer Catch ends the load, and the
            ' later slots keep their previous images.
            If nPic < USBGallery.Maximum Then
                UPBG2.Image = Image.FromFile((Trim(MainDir) & "binp\" & FilePre & Format(nPic + 1, "000") & ".jpg").Replace("\", "/"))
                UPBG2.Tag = nPic + 1
                If nPic < USBGallery.Maximum - 1 Then
                    UPBG3.Image = Image.FromFile((Trim(MainDir) & "binp\" & FilePre & Format(nPic + 2, "000") & ".jpg").Replace("\", "/"))
                    UPBG3.Tag = nPic + 2
                    If nPic < USBGallery.Maximum - 2 Then
                        UPBG4.Image = Image.FromFile((Trim(MainDir) & "binp\" & FilePre & Format(nPic + 3, "000") & ".jpg").Replace("\", "/"))
                        UPBG4.Tag = nPic + 3
                        If nPic < USBGallery.Maximum - 3 Then
                            UPBG5.Image = Image.FromFile((Trim(MainDir) & "binp\" & FilePre & Format(nPic + 4, "000") & ".jpg").Replace("\", "/"))
                            UPBG5.Tag = nPic + 4
                        End If
                    End If
                End If
            End If
        Catch
        End Try

    End Sub

    Private Sub UPBG1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UPBG1.Click, UPBG2.Click, UPBG3.Click, UPBG4.Click, UPBG5.Click
        ' put enlareged pic into the big image slot
        Dim npic As Integer
        Try
            UPBGalLeft.Image = sender.Image
            Try
                Clipboard.SetDataObject(UPBGalLeft.Image)
            Catch ex As Exception

            End Try

            ' A caption of "--" borrows the caption one entry earlier, then two entries earlier.
            ' The Tag checks keep the index from going below 0.
            ULSharedCap.Text = InsertCaps(sender.Tag)
            If ULSharedCap.Text = "--" And sender.Tag > 0 Then
                ULSharedCap.Text = InsertCaps(sender.Tag - 1)
            End If
            If ULSharedCap.Text = "--" And sender.Tag > 1 Then
                ULSharedCap.Text = InsertCaps(sender.Tag - 2)
            End If
            ' When Captions is 1 the labels are cleared as well as hidden.
            If MyCaptions <> 1 Then
                ULGalLeft.Text = InsertCaps(sender.Tag)
                ULGalMid.Text = InsertCaps(sender.Tag + 1)
                ULGalRight.Text = InsertCaps(sender.Tag + 2)
            Else
                ULGalLeft.Text = ""
                ULGalMid.Text = ""
                ULGalRight.Text = ""
            End If
            npic = sender.tag
            ' The mid and right slots load only within MyImageMax. Otherwise they keep the image
            ' they showed before.
            If (npic + 1) <= MyImageMax Then
                UPBGalMid.Image = Image.FromFile((Trim(MainDir) & "binp\" & ImagePrefix & Format(npic + 1, "000") & ".jpg").Replace("\", "/"))
            End If
            If (npic + 2) <= MyImageMax Then
                UPBGalRight.Image = Image.FromFile((Trim(MainDir) & "binp\" & ImagePrefix & Format(npic + 2, "000") & ".jpg").Replace("\", "/"))
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UPBGalLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UPBGalLeft.Click
        ' copy the enlarged pic to the clipboard
        Try
            Clipboard.SetImage(UPBGalLeft.Image)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UPBGalMid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UPBGalMid.Click
        ' copy the enlarged pic to the clipboard
        Try
            Clipboard.SetImage(UPBGalMid.Image)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UPBGalRight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UPBGalRight.Click
        ' copy the enlarged pic to the clipboard
        Try
            Clipboard.SetImage(UPBGalRight.Image)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DisplayGallery_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' adjusts image size and layout when the window size is changed
        Try
            Call ReAlignGallery()
        Catch ex As Exception
            errDG.DisplayMsg(2, 1)              ' program error
        End Try

    End Sub

    ''' <summary>
    ''' Caption line k of the file is stored at index StartPic + k. InsertCaps.txt loses its 3-digit
    ''' number, so "001Obverse" becomes "Obverse". The other files lose 12 characters, and the next
    ''' 13 name the sequence. Consecutive lines with the same name form one Sequences entry.
    ''' </summary>
    Private Sub LoadInsertCaps(ByVal nameFile As String)
        ' load the insert captions array        CTL42095
        '  the caption files are constructed as follows:
        '   begin with a 3 character sequence number (001, 002, ...)
        '   the sequence number references the image being shown      
        '   followed up to a 32 character caption
        ReDim InsertCaps(MyImageMax + 2)                ' size the captions array
        Dim capIndex, fileNum As Integer                     ' file pointer and control variables
        ' Only the start column is reset. A start of -1 marks an unused slot.
        For capIndex = 0 To 7
            Sequences(capIndex, 0) = -1                    ' preset array
        Next
        Dim nseq As Integer = -1                        ' current sequence structure
        Dim seqName As String = ""

        Try
            capIndex = MyStartPic                          ' used as counter here
            fileNum = 28
            ' File number 28 is fixed, so it must not be open elsewhere while this runs.
            FileOpen(fileNum, Trim(MainDir) & "binp\" & nameFile, OpenMode.Input, , , 1024)
            Do Until EOF(fileNum)
                Select Case nameFile
                    Case "InsertCaps.txt"
                        InsertCaps(capIndex) = LineInput(fileNum)
                        InsertCaps(capIndex) = Mid(InsertCaps(capIndex), 4)
                        capIndex = capIndex + 1
                    Case Else
                        InsertCaps(capIndex) = LineInput(fileNum)        ' read the next caption line
                        InsertCaps(capIndex) = Mid(InsertCaps(capIndex), 13)

                        ' For example, names A, A, A, B read from index 1 close sequence 0 at 3
                        ' when B starts sequence 1 at 4.
                        If seqName <> Mid(InsertCaps(capIndex), 1, 13) Then    ' look for a new sequence name 
                            seqName = Mid(InsertCaps(capIndex), 1, 13)
                            If nseq > -1 Then
                                Sequences(nseq, 1) = capIndex - 1
                            End If
                            ' After eight names, later names reuse slot 7 and overwrite its start.
                            If nseq < 7 Then                                ' up to 8 sequences
                                nseq = nseq + 1
                            End If
                            Sequences(nseq, 0) = capIndex
                        End If
                        capIndex = capIndex + 1
                End Select

                ' Reading stops once index MyImageMax is filled, and extra lines are ignored. If
                ' StartPic exceeds MyImageMax + 2, the first store throws and the error message
                ' is shown.
                If capIndex > MyImageMax Then      ' stop here if all gallery pictures were captioned
                    Exit Do
                End If
            Loop
            If nseq > -1 Then
                Sequences(nseq, 1) = capIndex      ' fix the last sequence entry
            End If
            FileClose(fileNum)
        Catch ex As Exception
            FileClose(fileNum)
            errDG.DisplayMsg(2, 1)              ' program error
        End Try
    End Sub

    ''' <summary>
    ''' Each visible group gets the form width divided by the count. For example, Me.Width 536 with
    ''' 2 pictures gives 268. The picture boxes are squared to the smaller of that and the group
    ''' height (256 at designer size), giving 256. With MyNumBigPics 0, newSize stays 0 and the left
    ''' picture box collapses.
    ''' </summary>
    Private Sub ReAlignGallery()
        ' Adjusts the header group boxes to accomodate the choice of 1,2, or 3 images at the bottom of the page
        Dim newSize As Long
        Try
            GBGalLeft.Visible = True
            If MyNumBigPics > 1 Then
                GBGalMid.Visible = True
            Else
                GBGalMid.Visible = False
            End If
            If MyNumBigPics > 2 Then
                GBGalRight.Visible = True
            Else
                GBGalRight.Visible = False
            End If

            If MyNumBigPics > 0 Then
                GBGalLeft.Width = CInt(Me.Width / MyNumBigPics)
                newSize = GBGalLeft.Width
                If newSize > GBGalLeft.Height Then
                    newSize = GBGalLeft.Height
                End If
            End If
            UPBGalLeft.Width = newSize
            UPBGalLeft.Height = newSize


            If MyNumBigPics > 1 Then
                GBGalMid.Width = CInt(Me.Width / MyNumBigPics)
                UPBGalMid.Width = newSize
                UPBGalMid.Height = newSize
                If MyNumBigPics > 2 Then
                    GBGalRight.Width = CInt(Me.Width / MyNumBigPics)
                    UPBGalRight.Width = newSize
                    UPBGalRight.Height = newSize
                End If
            End If
        Catch ex As Exception
            errDG.DisplayMsg(2, 1)              ' program error
        End Try
    End Sub

    Private Sub OptNumPics_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptNumPics.ValueChanged
        ' adjust positions on parent window
        MyNumBigPics = OptNumPics.Value
        Call ReAlignGallery()
    End Sub

    Private Sub CBHideCap_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBHideCap.CheckedChanged
        Try
            If CBHideCap.CheckState = CheckState.Checked Then
                ULGalLeft.Visible = False
                ULGalMid.Visible = False
                ULGalRight.Visible = False
            Else
                ULGalLeft.Visible = True
                ULGalMid.Visible = True
                ULGalRight.Visible = True
            End If
        Catch ex As Exception
            ULGalLeft.Visible = True
            ULGalMid.Visible = True
            ULGalRight.Visible = True
        End Try
    End Sub

    Private Sub USBGallery_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles USBGallery.ValueChanged
        ' load images
        If ImagePrefix = "" Then Exit Sub
        Try
            If USBGallery.Value <= (USBGallery.Maximum - 5) Then
                Call LoadImages(USBGallery.Value)
            End If
        Catch ex As Exception
            errDG.DisplayMsg(2, 1)              ' program error

        End Try
    End Sub

    ''' <summary>
    ''' Timer1 ticks every 1000 ms while playing. With sequence 10..14, from 14 the value steps to
    ''' 15 and then wraps to 10. Each assignment raises ValueChanged, so a wrap loads the strip
    ''' twice. If setting Value fails, the tick ends without updating the enlarged view.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' increment the Gallery value
        Dim npic As Integer
        Try
            If USBGallery.Value < MyImageMax Then
                USBGallery.Value = USBGallery.Value + AnimateStep
            Else
                USBGallery.Value = Sequences(AnimateSequence, 0)
            End If
            If USBGallery.Value > Sequences(AnimateSequence, 1) Then
                USBGallery.Value = Sequences(AnimateSequence, 0)
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            ' UPBG1 is read after Value changes because ValueChanged has already reloaded the
            ' strip.
            UPBGalLeft.Image = UPBG1.Image
            ULGalLeft.Text = InsertCaps(UPBG1.Tag)
            ULGalMid.Text = InsertCaps(UPBG1.Tag + 1)
            ULGalRight.Text = InsertCaps(UPBG1.Tag + 2)
            npic = UPBG1.Tag
            If (npic + 1) <= MyImageMax Then
                UPBGalMid.Image = Image.FromFile((Trim(MainDir) & "binp\" & ImagePrefix & Format(npic + 1, "000") & ".jpg").Replace("\", "/"))
            End If
            If (npic + 2) <= MyImageMax Then
                UPBGalRight.Image = Image.FromFile((Trim(MainDir) & "binp\" & ImagePrefix & Format(npic + 2, "000") & ".jpg").Replace("\", "/"))
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UBNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UBNext.Click
        ' increment the Gallery value
        Dim npic As Integer
        ' Next stops at MyImageMax, not the scroll maximum. At the end the enlarged view is shown
        ' again unchanged.
        If USBGallery.Value < MyImageMax Then
            USBGallery.Value = USBGallery.Value + AnimateStep
        End If

        Try
            ' Reads the strip that ValueChanged just reloaded.
            UPBGalLeft.Image = UPBG1.Image
            ULGalLeft.Text = InsertCaps(UPBG1.Tag)
            ULGalMid.Text = InsertCaps(UPBG1.Tag + 1)
            ULGalRight.Text = InsertCaps(UPBG1.Tag + 2)
            npic = UPBG1.Tag
            If (npic + 1) <= MyImageMax Then
                UPBGalMid.Image = Image.FromFile((Trim(MainDir) & "binp\" & ImagePrefix & Format(npic + 1, "000") & ".jpg").Replace("\", "/"))
            End If
            If (npic + 2) <= MyImageMax Then
                UPBGalRight.Image = Image.FromFile((Trim(MainDir) & "binp\" & ImagePrefix & Format(npic + 2, "000") & ".jpg").Replace("\", "/"))
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub UBPlay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UBPlay.Click
        ' Begin auto picture change
        Try
            UBStop.Enabled = True
            UBPlay.Enabled = False
            UBNext.Enabled = False
            UBPrev.Enabled = False

            ' Find out which sequencical grouping the current picture belongs to
            AnimateStart = USBGallery.Value
            AnimateSequence = 0

            Dim seqIndex As Integer
            For seqIndex = 0 To 7
                ' The first sequence whose range holds the current position is used. If none does,
                ' sequence 0 plays.
                If AnimateStart >= Sequences(seqIndex, 0) And AnimateStart <= Sequences(seqIndex, 1) Then
                    AnimateSequence = seqIndex
                    Exit For
                End If
            Next

            Timer1.Enabled = True
        Catch ex As Exception
            Timer1.Enabled = False
        End Try

    End Sub

    Private Sub UBPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UBPrev.Click
        Dim npic As Integer
        ' Prev stops at 1, the scroll bar minimum.
        If USBGallery.Value > 1 Then
            USBGallery.Value = USBGallery.Value - AnimateStep
        End If
        Try
            ' Reads the strip that ValueChanged just reloaded.
            UPBGalLeft.Image = UPBG1.Image
            ULGalLeft.Text = InsertCaps(UPBG1.Tag)
            ULGalMid.Text = InsertCaps(UPBG1.Tag + 1)
            ULGalRight.Text = InsertCaps(UPBG1.Tag + 2)
            npic = UPBG1.Tag
            If (npic + 1) <= MyImageMax Then
                UPBGalMid.Image = Image.FromFile((Trim(MainDir) & "binp\" & ImagePrefix & Format(npic + 1, "000") & ".jpg").Replace("\", "/"))
            End If
            If (npic + 2) <= MyImageMax Then
                UPBGalRight.Image = Image.FromFile((Trim(MainDir) & "binp\" & ImagePrefix & Format(npic + 2, "000") & ".jpg").Replace("\", "/"))
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub UBStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UBStop.Click
        ' Stop the image change
        Try
            UBStop.Enabled = False
            UBPlay.Enabled = True
            UBNext.Enabled = True
            UBPrev.Enabled = True
            Timer1.Enabled = False
        Catch ex As Exception
            Timer1.Enabled = False
        End Try

    End Sub

    Private Sub ULSharedCap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ULSharedCap.Click

    End Sub

#End Region

End Class
