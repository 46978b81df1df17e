''' <summary>
''' The standard catalogue window (DisplayDB). It opens on the collection of the active
''' collection window; its events refresh that window and store the item counter and its own
''' place in the user's preferences.
''' </summary>
Partial Class MainWindow
    ''' <summary>
    ''' Both menu entries open the same window; the Boolean only sets AdminMode, so the
    ''' administration entry gets the admin view.
    ''' </summary>
    Private Sub AddDisplayDB()
        AddEntry("Catalogues|Standard Catalogue", Sub() OpenDisplayDB(False))
        AddEntry("Catalogues|Catalogue Administration", Sub() OpenDisplayDB(True))
    End Sub

    ''' <summary>The user's record in UserPrefs.ms9, read through its own file object.</summary>
    Private Function CatalogPrefs() As DBSupportV8.Defaults
        ' A new Defaults object is built on every call, with MainDir set before DB_DefaultDBInit
        ' and DBFileGet(UserIndex), so each caller reads the user's record afresh rather than
        ' sharing one object.
        Dim prefs As New DBSupportV8.Defaults
        prefs.MainDir = MainDir
        prefs.DB_DefaultDBInit()
        prefs.DBFileGet(UserIndex)
        Return prefs
    End Function

    Public Function OpenDisplayDB(ByVal admin As Boolean) As DisplayDB.DisplayDB
        Dim coll As DisplayCollect.DisplayCollect = ActiveCollect()
        ' rec is read once, when the window opens; saves made later by the handlers below do not
        ' change it.
        Dim rec As DBSupportV8.Defaults.DefaultDBRecord = CatalogPrefs().DefaultDBRec
        Dim db As New DisplayDB.DisplayDB
        db.MainDir = MainDir
        db.GblMainDirectory = MainDir
        db.GblDataDirectory = DataDir
        db.AdminMode = admin
        ' The catalogue starts from the saved item counter, which the UpdateInventoryCode handler
        ' writes back.
        db.StartNum = rec.DefUniqueItemMax
        db.AutoID = rec.DefAutoID
        db.AutoPrefix = rec.DefAutoPrefix
        db.UpperLeftX = rec.DatabaseUL
        db.UpperLeftY = rec.DatabaseTop
        db.DBExpanded = rec.DatabaseExpanded
        db.RecentCollectionName = ""
        ' The catalogue reads its fields through a screen definition: the type last loaded when no collection is open.
        db.RecentCollectionType = CurrentCollectible
        db.GroupFolder = ""
        ' With no active collection window, the name and group stay empty and the type stays
        ' CurrentCollectible.
        If coll IsNot Nothing Then
            db.RecentCollectionName = coll.RealCollectionName
            db.RecentCollectionType = coll.CollectibleType
            db.GroupFolder = coll.GroupFolder
        End If
        ' Both refresh handlers use coll, the collection window that was active when the catalogue
        ' opened, not the one active when the event fires. The IsDisposed check skips the refresh
        ' once that window has closed, and the name argument is ignored.
        AddHandler db.UpdateCollection, Sub(sender As Object, name As String)
                                            If coll IsNot Nothing AndAlso Not coll.IsDisposed Then coll.UpdateCollection()
                                        End Sub
        AddHandler db.RedisplayCurrentCollection, Sub(name As String)
                                                      If coll IsNot Nothing AndAlso Not coll.IsDisposed Then coll.UpdateCollection()
                                                  End Sub
        AddHandler db.UpdateInventoryCode, Sub(max As Long)
                                               ' The record is read again before one field is
                                               ' changed, so values saved by SaveWindow since the
                                               ' window opened are kept rather than replaced by the
                                               ' older copy in rec.
                                               Dim prefs As DBSupportV8.Defaults = CatalogPrefs()
                                               Dim r As DBSupportV8.Defaults.DefaultDBRecord = prefs.DefaultDBRec
                                               r.DefUniqueItemMax = max
                                               prefs.DBFilePut(UserIndex, r)
                                           End Sub
        ' Position, size and expanded state are saved here; the next OpenDisplayDB reads them back
        ' into UpperLeftX, UpperLeftY, DBExpanded and Size.
        AddHandler db.SaveWindow, Sub(ul As Long, ut As Long, uw As Long, uh As Long, expanded As Boolean)
                                      Dim prefs As DBSupportV8.Defaults = CatalogPrefs()
                                      Dim r As DBSupportV8.Defaults.DefaultDBRecord = prefs.DefaultDBRec
                                      r.DatabaseUL = ul
                                      r.DatabaseTop = ut
                                      r.DatabaseWidth = uw
                                      r.DatabaseHeight = uh
                                      r.DatabaseExpanded = expanded
                                      prefs.DBFilePut(UserIndex, r)
                                  End Sub
        ShowPart(db)
        ' The saved size is applied after the window is shown, and only when a width was stored.
        ' For example, 800 and 600 give Size(800, 600), while a zero width keeps the form's own
        ' size.
        If rec.DatabaseWidth > 0 Then db.Size = New Size(CInt(rec.DatabaseWidth), CInt(rec.DatabaseHeight))
        Return db
    End Function
End Class
