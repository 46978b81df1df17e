Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The update manager as an unpaid user meets it, opened by the start program on its first-run data:
''' no subscription, mistyped activation codes refused, the purchase page and the web pane.
''' </summary>
Public Class UpdatesTests
    ''' <summary>
    ''' The nine update-now controls, one UPNow and eight UBNow, that must stay hidden while there
    ''' is no subscription.
    ''' </summary>
    Private Shared ReadOnly UpdateNow() As String = {"UPNow0", "UBNow1", "UBNow2", "UBNow3", "UBNow4", "UBNow5", "UBNow6", "UBNow7", "UBNow8"}

    ''' <summary>Answers every message box while it lives (they are modal) and keeps their texts.</summary>
    Friend Class MessageCloser
        Implements IDisposable
        Public ReadOnly Texts As New List(Of String)
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread whenever messages are pumped, including
        ''' inside a message box's own modal loop, so it can close boxes that block the test.
        ''' </summary>
        Private ReadOnly Tick As New Timer With {.Interval = 100}
        Public Sub New()
            AddHandler Tick.Tick, Sub()
                                      ' OpenForms is copied to a list first because closing a form
                                      ' changes the collection during the loop.
                                      For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                          If f.GetType().Name.Contains("MessageBox") Then
                                              ' The box's text is taken by joining every
                                              ' non-public string field of the form, so Saw
                                              ' matches any part of it.
                                              Texts.Add(String.Join(" ", f.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(f)))))
                                              f.Close()
                                          End If
                                      Next
                                  End Sub
            Tick.Start()
        End Sub
        ''' <summary>
        ''' Texts build up over the closer's life, so tests clear them before each step they check.
        ''' </summary>
        Public Function Saw(ByVal words As String) As Boolean
            Return Texts.Any(Function(s) s.Contains(words))
        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Disposing only stops the timer; the kept texts stay readable.
            Tick.Dispose()
        End Sub
    End Class

    Friend Shared Function Part(ByVal form As Object, ByVal name As String) As Object
        ' Designer controls declared WithEvents are properties in VB, so this reads a property by
        ' name rather than searching the control tree.
        Return form.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(form)
    End Function

    ''' <summary>The subscription records in MyData\AutoUpdates.ms8 (none when the file is missing).</summary>
    Private Shared Function SubscriptionRecords(ByVal mainDir As String) As Integer
        ' File.Exists gets the platform separator, while the database object is given the
        ' backslash form.
        If Not File.Exists((mainDir & "MyData\AutoUpdates.ms8").Replace("\"c, Path.DirectorySeparatorChar)) Then Return 0
        Dim db As New DBSupportV8.SubscriptionDB With {.MainDir = mainDir & "MyData\", .FileName = "AutoUpdates", .FileExt = ".ms8"}
        db.DB_SubscriptionDBInit()
        ' Three records are subtracted, so a file holding only those three counts as no
        ' subscriptions.
        Return db.DBInfo.DBNumRecords - 3
    End Function

    Private Shared Sub AssertNoSubscriptionShown(ByVal w As Form)
        Assert.Equal("", CType(Part(w, "ULRenewal"), Control).Text)
        ' Each box's name is passed as the assert message so a failure says which box was ticked.
        For Each box As String In {"UCEUSCoin", "UCEWorldCoin", "UCEUSPaper", "UCEWorldPaper", "UCECanadaValues", "UCECoinQ1", "UCECoinQ4", "UCEPMQ1", "UCEPMQ4"}
            Assert.False(CType(Part(w, box), CheckBox).Checked, box)
        Next
        For Each b As String In UpdateNow
            Assert.False(CType(Part(w, b), Control).Visible, b)
        Next
    End Sub

    <Fact>
    Public Sub FirstRunShowsNoSubscriptionAndHidesUpdateNow()
        Using t As New TestFolder, answer As New MessageCloser
            ' The data folder is placed under Program, and on first run the updates file must not
            ' exist there yet.
            Dim host = StartHost(t, "Program/MyData")
            Assert.False(File.Exists(t.Path & "Program/MyData/AutoUpdates.ms8"))
            Dim w As Form = host.ShowUpdates()
            Assert.True(answer.Saw("You do not have any active subscriptions"))
            AssertNoSubscriptionShown(w)
            Assert.True(CType(Part(w, "UBPurchase"), Control).Enabled)
            Assert.Equal(0, SubscriptionRecords(host.MainDir))
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub MistypedActivationCodesAreRefused()
        Using t As New TestFolder, answer As New MessageCloser
            Directory.CreateDirectory(t.Path & "Program")
            ' A tab-separated product key is written before start; the assert below expects the
            ' customer id 12345 to be read from it.
            File.WriteAllText(t.Path & "Program/Prodkey.txt", "ABCDEFGHIJKLM12345XYZ" & vbTab & "x")
            Dim host = StartHost(t, "Program/MyData")
            Dim w As Form = host.ShowUpdates()
            Assert.Equal(12345L, CLng(w.GetType().GetField("gblCustID", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(w)))
            Dim code As Control = CType(Part(w, "txtActivateCode"), Control)
            Dim activate As Button = CType(Part(w, "UBActivate"), Button)
            ' Wrong length.
            answer.Texts.Clear()
            code.Text = "abc123"
            activate.PerformClick()
            ' DoEvents lets any pending timer tick run, so the refusal's box has been seen before
            ' Texts is checked.
            Application.DoEvents()
            Assert.True(answer.Saw("Invalid activation code"), String.Join("|", answer.Texts))
            Assert.Equal(0, SubscriptionRecords(host.MainDir))
            AssertNoSubscriptionShown(w)
            ' Well formed (23 characters), but its sums don't match the customer id.
            answer.Texts.Clear()
            code.Text = "xxx0000000000000000xx19"
            activate.PerformClick()
            Application.DoEvents()
            ' The joined texts become the failure message, so a wrong box text shows in the test
            ' output.
            Assert.True(answer.Saw("Invalid activation code"), String.Join("|", answer.Texts))
            Assert.Equal(0, SubscriptionRecords(host.MainDir))
            AssertNoSubscriptionShown(w)
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub PurchaseOpensTheBrowserPane()
        Using t As New TestFolder, answer As New MessageCloser
            Dim host = StartHost(t, "Program/MyData")
            Dim w As Form = host.ShowUpdates()
            ' Purchase must show the browse group box filling the form, with its browser visible.
            CType(Part(w, "UBPurchase"), Button).PerformClick()
            Dim pane As Control = CType(Part(w, "UGBBrowse"), Control)
            Assert.True(pane.Visible)
            Assert.Equal(DockStyle.Fill, pane.Dock)
            Assert.True(CType(Part(w, "WebBrowser"), Control).Visible)
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DisplayWebSubShowsAWebHolderOnTheAddress()
        Using t As New TestFolder, answer As New MessageCloser
            Dim host = StartHost(t, "Program/MyData")
            Dim w As Form = host.ShowUpdates()
            ' VB keeps an event's delegate in a hidden field named after the event with Event
            ' appended; invoking it raises DisplayWebSub directly with the form as sender and the
            ' address.
            Dim raise = w.GetType().GetField("DisplayWebSubEvent", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(w)
            CType(raise, [Delegate]).DynamicInvoke(w, "http://example.invalid/update.exe")
            ' Single requires the handler to have opened exactly one WebHolder among the host's
            ' MDI children.
            Dim web = host.MdiChildren.OfType(Of WebHolder.WebHolder).Single()
            Assert.Equal("http://example.invalid/update.exe", web.WebURL)
            Assert.True(web.Visible)
            Assert.True(CType(Part(web, "WebBrowser"), Control).Visible)
            Assert.False(CType(Part(web, "ULCover"), Control).Visible)
            host.Close()
        End Using
    End Sub
End Class
