''' <summary>
''' The tag editor as the main window opens it on the selected tracks.
''' </summary>
Public Class TagEditorTests

    <Fact>
    Public Sub OKWritesTheFieldsRenamesASingleTrackAndItsTag()
        TestCollection.Create()
        Dim alpha As XElement = Track("Alpha")
        Using f As New frmID3TagEditor
            ' Entries is set before Show so the fields are filled from the track.
            f.Entries = New List(Of XElement) From {alpha}
            f.Show()
            f.tbcTitle.TextBox.Text = "Alpha Two"
            f.cbcGenres.TextBox.Text = "Deep House"
            ' Three stars are stored as RANKING 153, as checked below.
            f.rtgRating.Value = 3
            ' The name is typed without an extension, and ".mp3" is kept.
            f.tbcFileName.TextBox.Text = "a2"
            f.btnOK.PerformClick()
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using

        Dim renamed As String = Path.Combine(root, "Music", "House", "a2.mp3")
        Assert.Equal("Alpha Two", alpha.@TITLE)
        Assert.Equal("Deep House", alpha.<INFO>.@GENRE)
        Assert.Equal("153", alpha.<INFO>.@RANKING)
        Assert.Equal(renamed, NMLFile.GetTrackFileName(alpha, True))
        Assert.True(File.Exists(renamed))
        Assert.False(File.Exists(Path.Combine(root, "Music", "House", "a.mp3")))
        ' Warmup's entry follows the rename, so the playlist still lists the track under its new
        ' title.
        Assert.Equal({"Beta", "Alpha Two"}, From t In collection.PlaylistTracks(Playlist("Warmup")) Select t.@TITLE)
        Using tagged As TagLib.File = TagLib.File.Create(renamed)
            Assert.Equal("Alpha Two", tagged.Tag.Title)
        End Using
    End Sub

    <Fact>
    Public Sub ARenameLeavesOtherTracksKeysAndATakenNameChangesNothing()
        TestCollection.Create()
        Dim other As String = Key(root) & "/:Old/:a.mp3"
        ' An entry for a different a.mp3, in Old, is added to Peak, so a rename must change only
        ' the keys of the renamed file.
        Playlist("Peak").<PLAYLIST>(0).Add(<ENTRY><PRIMARYKEY TYPE="TRACK" KEY=<%= other %>/></ENTRY>)
        Dim alpha As XElement = Track("Alpha")
        Using f As New frmID3TagEditor, answering As Timer = Answer(DialogResult.OK)
            f.Entries = New List(Of XElement) From {alpha}
            f.Show()
            ' "b" is Beta's file in the same folder, so OK is refused. Nothing is renamed, and
            ' Warmup's keys stay as they were.
            f.tbcFileName.TextBox.Text = "b"
            f.btnOK.PerformClick()
            Assert.Equal(DialogResult.None, f.DialogResult)
            Assert.Equal("a.mp3", alpha.<LOCATION>.@FILE)
            Assert.Equal({Key(root) & "/:Music/:House/:b.mp3", Key(root) & "/:Music/:House/:a.mp3"}, From k In Playlist("Warmup")...<PRIMARYKEY> Select k.@KEY)

            f.tbcFileName.TextBox.Text = "a2"
            f.btnOK.PerformClick()
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        ' After the rename to a2, Peak's key for the other a.mp3 is still unchanged.
        Assert.Equal(other, Playlist("Peak")...<PRIMARYKEY>.Last().@KEY)
    End Sub

    <Fact>
    Public Sub TagsAreReadFromAndWrittenToAFileWithoutAnId3v2Tag()
        TestCollection.Create()
        Dim fileName As String = Path.Combine(root, "Music", "House", "a.flac")
        WriteFlac(fileName, "Plain")
        Dim alpha As XElement = Track("Alpha")
        ' Pointing Alpha at the flac file makes reading and writing tags go through that file.
        alpha.<LOCATION>.@FILE = "a.flac"
        Using f As New frmID3TagEditor
            f.Entries = New List(Of XElement) From {alpha}
            f.Show()
            f.btnReadTags.PerformClick()
            Assert.Equal("Alpha", f.tbcTitle.TextBox.Text)
            f.tbcTitle.TextBox.Text = "Tagged"
            f.btnWriteTags.PerformClick()
        End Using
        Using tagged As TagLib.File = TagLib.File.Create(fileName)
            ' Writing added an Id3v2 tag, which TagLib reads back.
            Assert.Equal("Tagged", tagged.GetTag(TagLib.TagTypes.Id3v2).Title)
        End Using
    End Sub

    <Fact>
    Public Sub SeveralTracksShareOnlyTheValuesTheyHaveInCommonAndAreNotRenamed()
        TestCollection.Create()
        Dim tracks As New List(Of XElement) From {Track("Alpha"), Track("Beta")}
        Using f As New frmID3TagEditor
            f.Entries = tracks
            f.Show()
            ' The two titles differ, so the title field is blank and its box unchecked. The shared
            ' genre is shown, and the file name is read-only when there are several tracks.
            Assert.Equal("", f.tbcTitle.TextBox.Text)
            Assert.False(f.chkTitle.Checked)
            Assert.Equal("House", f.cbcGenres.TextBox.Text)
            Assert.True(f.tbcFileName.TextBox.ReadOnly)
            f.cbcGenres.TextBox.Text = "Garage"
            f.btnOK.PerformClick()
        End Using
        ' Only the genre changes; titles and file names are kept.
        Assert.Equal({"Alpha|Garage|a.mp3", "Beta|Garage|b.mp3"}, From t In tracks Select String.Join("|", t.@TITLE, t.<INFO>.@GENRE, t.<LOCATION>.@FILE))
    End Sub

    <Fact>
    Public Sub InTestModeOnlyCancelStaysEnabled()
        TestCollection.Create()
        ' In test mode, OK and the fields are disabled while Cancel stays enabled.
        settings.testMode = True
        Using f As New frmID3TagEditor
            f.Entries = New List(Of XElement) From {Track("Beta")}
            f.Show()
            Assert.False(f.btnOK.Enabled)
            Assert.False(f.tbcTitle.Enabled)
            Assert.True(f.btnCancel.Enabled)
        End Using
    End Sub
End Class
