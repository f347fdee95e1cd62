''' <summary>
''' The rules of the collection file that every job rests on.
''' </summary>
Public Class NMLFileTests

    <Fact>
    Public Sub LoadingDropsTheSmartPlaylistsFolder()
        TestCollection.Create()
        ' Loading drops the smart playlist folder together with what lies inside it ("Old Smart"),
        ' while ordinary playlists such as Peak stay.
        Assert.DoesNotContain(collection.Playlists(), Function(p) p.@NAME = "Smart Playlists" OrElse p.@NAME = "Old Smart")
        Assert.Contains(collection.Playlists(), Function(p) p.@NAME = "Peak")
    End Sub

    <Fact>
    Public Sub GetTrackFileNameGivesTheKeyOrTheFile()
        TestCollection.Create()
        Dim a As XElement = Track("Alpha")
        ' Without the second argument the result is the key: the root's key, then the folders and
        ' the file name, each after "/:". With True it is a file system path to a file that
        ' exists.
        Assert.Equal(Key(root) & "/:Music/:House/:a.mp3", NMLFile.GetTrackFileName(a))
        Assert.Equal(Path.Combine(root, "Music", "House", "a.mp3"), NMLFile.GetTrackFileName(a, True))
        Assert.True(File.Exists(NMLFile.GetTrackFileName(a, True)))
    End Sub

    <Fact>
    Public Sub APlaylistEntryLeadsToItsCollectionEntry()
        TestCollection.Create()
        ' Warmup's first entry is Beta, and the element returned is the same instance the
        ' collection holds.
        Assert.Same(Track("Beta"), collection.PlaylistEntryToCollectionEntry(Playlist("Warmup")...<ENTRY>.First()))
    End Sub

    <Fact>
    Public Sub ReleaseDateReadsYearMonthDayOrNothingWhenMissing()
        TestCollection.Create()
        Assert.Equal(New Date(2010, 3, 5), NMLFile.TraktorDateToDate(Track("Alpha")))
        ' A track without a release date gives Date.MinValue rather than failing.
        Assert.Equal(Date.MinValue, NMLFile.TraktorDateToDate(Track("Gamma")))
    End Sub

    <Fact>
    Public Sub UpdateTrackPathPointsTheTrackAndItsPlaylistKeysAtTheNewFolder()
        TestCollection.Create()
        Dim newFolder As String = Path.Combine(root, "Moved", "Techno")
        Dim c As XElement = Track("Gamma")
        NMLFile.UpdateTrackPath(c, newFolder, collection)

        Dim moved As XElement = Track("Gamma")
        ' The volume is cleared and DIR ends in "/:", so the file name follows it directly.
        Assert.Equal("", moved.<LOCATION>.@VOLUME)
        Assert.Equal(Key(newFolder) & "/:", moved.<LOCATION>.@DIR)
        Assert.Equal(Path.Combine(newFolder, "c.mp3"), NMLFile.GetTrackFileName(moved, True))
        ' Peak's key for Gamma moves to the new folder, while Delta's key under Old is left as it
        ' was.
        Assert.Equal({Key(newFolder) & "/:c.mp3", Key(root) & "/:Old/:d.mp3"}, From e In Playlist("Peak")...<PRIMARYKEY> Select e.@KEY)
        ' The change marks the collection modified, so the next Save writes it.
        Assert.True(collection.IsModified)
    End Sub

    <Fact>
    Public Sub InsertTrackAddsACollectionEntryToAPlaylist()
        TestCollection.Create()
        collection.InsertTrack(Playlist("Warmup"), Track("Gamma"))
        ' ENTRIES keeps pace with the entries: Warmup goes from 2 to 3.
        Assert.Equal("3", Playlist("Warmup").<PLAYLIST>.@ENTRIES)
        Assert.Equal({"Beta", "Alpha", "Gamma"}, From t In collection.PlaylistTracks(Playlist("Warmup")) Select t.@TITLE)
        Assert.True(collection.IsModified)
    End Sub

    <Fact>
    Public Sub InsertTrackAfterPlacesTheEntryBehindThatTrack()
        TestCollection.Create()
        ' The third argument is the track to insert after, so Gamma lands between Beta and Alpha.
        collection.InsertTrack(Playlist("Warmup"), Track("Gamma"), Track("Beta"))
        Assert.Equal({"Beta", "Gamma", "Alpha"}, From t In collection.PlaylistTracks(Playlist("Warmup")) Select t.@TITLE)
    End Sub

    <Fact>
    Public Sub InsertTrackOfAFileReadsItsTagAndAddsItToTheCollectionOnce()
        TestCollection.Create()
        Dim fileName As String = Path.Combine(root, "New", "n.mp3")
        WriteMp3(fileName, "Newbie", "Nina")
        collection.InsertTrack(Playlist("Warmup"), fileName)
        collection.InsertTrack(Playlist("Peak"), fileName)

        Dim added As XElement = collection.Tracks().Single(Function(t) t.@TITLE = "Newbie")
        Assert.Equal("Nina", added.@ARTIST)
        Assert.Equal(fileName, NMLFile.GetTrackFileName(added, True))
        ' Two inserts of the same file add one collection entry: 4 tracks become 5, and both
        ' playlists point to it.
        Assert.Equal("5", collection.Collection().<NML>.<COLLECTION>.@ENTRIES)
        Assert.Contains(added, collection.PlaylistTracks(Playlist("Warmup")))
        Assert.Contains(added, collection.PlaylistTracks(Playlist("Peak")))

        ' A file without an Id3v2 tag is read through the tag it has.
        Dim plain As String = Path.Combine(root, "New", "p.flac")
        WriteFlac(plain, "Plain")
        collection.InsertTrack(Playlist("Warmup"), plain)
        ' Plain is appended after Newbie, with its title read from the file's own tag.
        Assert.Equal({"Beta", "Alpha", "Newbie", "Plain"}, From t In collection.PlaylistTracks(Playlist("Warmup")) Select t.@TITLE)
    End Sub

    <Fact>
    Public Sub DeleteTrackFromTheCollectionLeavesNoPlaylistEntry()
        TestCollection.Create()
        ' Alpha goes into Peak as well, so the delete has to clear entries from two playlists.
        collection.InsertTrack(Playlist("Peak"), Track("Alpha"))
        collection.DeleteTrack(Track("Alpha"))

        Assert.DoesNotContain(collection.Tracks(), Function(t) t.@TITLE = "Alpha")
        Assert.Equal("3", collection.Collection().<NML>.<COLLECTION>.@ENTRIES)
        Assert.DoesNotContain(collection.Playlists()...<PRIMARYKEY>, Function(k) k.@KEY.EndsWith("a.mp3"))
        Assert.Equal("1", Playlist("Warmup").<PLAYLIST>.@ENTRIES)
        ' The collection drops from 4 to 3, Warmup from 2 to 1, and Peak returns from 3 to 2.
        Assert.Equal("2", Playlist("Peak").<PLAYLIST>.@ENTRIES)
    End Sub

    <Fact>
    Public Sub DeleteTrackFromAPlaylistKeepsItInTheCollection()
        TestCollection.Create()
        ' Given a playlist, DeleteTrack removes only that playlist's entry and keeps the track in
        ' the collection.
        collection.DeleteTrack(Track("Alpha"), Nothing, Playlist("Warmup"))
        Assert.Equal({"Beta"}, From t In collection.PlaylistTracks(Playlist("Warmup")) Select t.@TITLE)
        Assert.Equal("1", Playlist("Warmup").<PLAYLIST>.@ENTRIES)
        Assert.Contains(collection.Tracks(), Function(t) t.@TITLE = "Alpha")
    End Sub

    <Fact>
    Public Sub SaveBacksUpTheFileFirstAndWritesOnlyWithChanges()
        Dim fileName As String = TestCollection.Create()
        Dim before As String = File.ReadAllText(fileName)
        ' A save with nothing changed writes nothing, so no Backup folder is made.
        collection.Save()
        Assert.False(Directory.Exists(Path.Combine(root, "Backup")))

        collection.DeleteTrack(Track("Gamma"))
        collection.Save()
        ' After a change, the backup holds the text as it was before this save, the file now holds
        ' 3 tracks, and the modified flag is reset.
        Assert.Equal(before, File.ReadAllText(Directory.GetFiles(Path.Combine(root, "Backup")).Single()))
        Assert.Equal(3, New NMLFile(fileName).Tracks().Count())
        Assert.False(collection.IsModified)

        ' A collection made in memory has no file to back up yet, and is written all the same.
        Dim made As String = Path.Combine(root, "made.nml")
        Call New NMLFile(made, root).Save(True)
        ' Read back, the new file reports version 14, the only version the check below accepts.
        Assert.Equal(14, New NMLFile(made).Version)
    End Sub

    <Fact>
    Public Sub CheckCollectionVersionPassesOnlyVersion14()
        Dim fileName As String = TestCollection.Create()
        Assert.True(collection.CheckCollectionVersion(False))
        ' Changing only VERSION from 14 to 15 in the text is enough to fail the check.
        File.WriteAllText(fileName, File.ReadAllText(fileName).Replace("VERSION=""14""", "VERSION=""15"""))
        Assert.False(New NMLFile(fileName).CheckCollectionVersion(False))
    End Sub

    <Fact>
    Public Sub BrowsingCountsTracksByValueWithUnknownForMissingOnes()
        TestCollection.Create()
        ' Groups come sorted by name, "<unknown>" first, each with its track count.
        Assert.Equal({"<unknown> (1)", "Ann (1)", "Bob (1)", "Dan (1)"}, From i In collection.GetArtists() Select String.Format("{0} ({1})", i.Data, i.Count))
        Assert.Equal({"House (2)", "Techno (2)"}, From i In collection.GetGenres() Select String.Format("{0} ({1})", i.Data, i.Count))
    End Sub
End Class
