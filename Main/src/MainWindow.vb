Imports System.IO

''' <summary>
''' The MDI main window that hosts the parts: it creates each part, sets the properties its Load
''' reads, shows it as a child and handles the events the parts raise.
''' </summary>
Public Class MainWindow
    Inherits Form

    Public ReadOnly MainDir As String
    Public ReadOnly DataDir As String
    ''' <summary>The user's record in UserPrefs.ms9 (the template is 3, users start at 4).</summary>
    Public UserIndex As Integer = 4
    Friend ReadOnly MainMenu As New MenuStrip
    Friend ReadOnly CollectionsMenu As New ToolStripMenuItem("Collections")
    Private ReadOnly ToolsMenu As New ToolStripMenuItem("Tools")

    Public Sub New(ByVal mainDir As String, ByVal dataDir As String)
        Me.MainDir = mainDir
        Me.DataDir = dataDir
        FirstRun.MakeIfMissing(mainDir, dataDir)
        Text = "Collections"
        IsMdiContainer = True
        Width = 1200
        Height = 850
        Dim windowMenu As New ToolStripMenuItem("Window")
        MainMenu.Items.AddRange(New ToolStripItem() {CollectionsMenu, New ToolStripMenuItem("Print"), New ToolStripMenuItem("Find"), ToolsMenu, windowMenu})
        MainMenu.MdiWindowListItem = windowMenu
        MainMenuStrip = MainMenu
        Controls.Add(MainMenu)
        ListCollections()
        AddParts()
    End Sub

    ''' <summary>Adds a menu entry under Tools (a path like "Calculators|Bullion Calculator").</summary>
    Friend Sub AddEntry(ByVal menuPath As String, ByVal open As Action)
        Dim parent As ToolStripMenuItem = ToolsMenu
        Dim names() As String = menuPath.Split("|"c)
        For i As Integer = 0 To names.Length - 2
            Dim found As ToolStripMenuItem = Nothing
            For Each item As ToolStripItem In parent.DropDownItems
                If item.Text = names(i) Then found = CType(item, ToolStripMenuItem)
            Next
            If found Is Nothing Then
                found = New ToolStripMenuItem(names(i))
                parent.DropDownItems.Add(found)
            End If
            parent = found
        Next
        parent.DropDownItems.Add(names(names.Length - 1), Nothing, Sub() open())
    End Sub

    ''' <summary>Shows a part as a child of this window.</summary>
    Friend Function ShowPart(ByVal part As Form) As Form
        part.MdiParent = Me
        part.Show()
        Return part
    End Function

    ''' <summary>The Collections menu: one submenu a group folder of the data folder, one entry a collection.</summary>
    Friend Sub ListCollections()
        CollectionsMenu.DropDownItems.Clear()
        For Each groupDir As String In Directory.GetDirectories(Local(DataDir))
            Dim group As New ToolStripMenuItem(Path.GetFileName(groupDir))
            For Each file As String In Directory.GetFiles(groupDir, "*.cl8")
                Dim groupName As String = group.Text
                Dim collectionName As String = Path.GetFileNameWithoutExtension(file)
                group.DropDownItems.Add(collectionName, Nothing, Sub() OpenCollection(groupName, collectionName))
            Next
            CollectionsMenu.DropDownItems.Add(group)
        Next
        CollectionsMenu.DropDownItems.Add("New Collection", Nothing, Sub() AddNew("New Collection", Sub(name) FirstRun.NewCollection(DataDir & GroupOfActive() & "\", name)))
        CollectionsMenu.DropDownItems.Add("New Group", Nothing, Sub() AddNew("New Group", Sub(name) Directory.CreateDirectory(Local(DataDir & name & "\History\"))))
    End Sub

    ''' <summary>New Collection (in the active window's group) or New Group (a folder of the data folder, with its History folder): the name from an InputBox; an empty one does nothing.</summary>
    Private Sub AddNew(ByVal title As String, ByVal make As Action(Of String))
        Dim name As String = InputBox("Name:", title)
        If name = "" Then Return
        make(name)
        ListCollections()
    End Sub
End Class
