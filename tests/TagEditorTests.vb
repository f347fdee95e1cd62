''' <summary>
''' The tag editor as the main window opens it on the selected tracks.
''' </summary>
Public Class TagEditorTests

    <Fact>
    Public Sub OKWritesTheFieldsRenamesASingleTrackAndItsTag()
        TestCollection.Create()
        Dim alpha As XElement = Track("Alpha")
        Using f As New frmID3TagEditor
            f.Entries = New List(Of XElement) From {alpha}
            f.Show()
            f.tbcTitle.TextBox.Text = "Alpha Two"
            f.cbcGenres.TextBox.Text = "Deep House"
            f.xfxrRating.Value = 3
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
        Assert.Equal({"Beta", "Alpha Two"}, From t In collection.PlaylistTracks(Playlist("Warmup")) Select t.@TITLE)
        Using tagged As TagLib.File = TagLib.File.Create(renamed)
            Assert.Equal("Alpha Two", tagged.Tag.Title)
        End Using
    End Sub

    <Fact>
    Public Sub SeveralTracksShareOnlyTheValuesTheyHaveInCommonAndAreNotRenamed()
        TestCollection.Create()
        Dim tracks As New List(Of XElement) From {Track("Alpha"), Track("Beta")}
        Using f As New frmID3TagEditor
            f.Entries = tracks
            f.Show()
            Assert.Equal("", f.tbcTitle.TextBox.Text)
            Assert.False(f.chkTitle.Checked)
            Assert.Equal("House", f.cbcGenres.TextBox.Text)
            Assert.True(f.tbcFileName.TextBox.ReadOnly)
            f.cbcGenres.TextBox.Text = "Garage"
            f.btnOK.PerformClick()
        End Using
        Assert.Equal({"Alpha|Garage|a.mp3", "Beta|Garage|b.mp3"}, From t In tracks Select String.Join("|", t.@TITLE, t.<INFO>.@GENRE, t.<LOCATION>.@FILE))
    End Sub

    <Fact>
    Public Sub InTestModeOnlyCancelStaysEnabled()
        TestCollection.Create()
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
