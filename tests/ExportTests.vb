''' <summary>
''' Exporting playlists through the dialog as the main window fills it.
''' </summary>
Public Class ExportTests

    ''' <summary>
    ''' Export fills the dialog as a user would. OK is disabled when the dialog opens and enabled
    ''' once a playlist, both formats and a folder are set. Relative paths follow the copy option,
    ''' so with copying on the entries become bare file names. After OK the dialog must have hidden
    ''' itself.
    ''' </summary>
    Private Shared Sub Export(ByVal folder As String, ByVal copyTracks As Boolean)
        ' Created first, so the typed destination names an existing folder.
        Directory.CreateDirectory(folder)
        ' The dialog comes from the main window's NewExportDialog, so its list holds that window's
        ' playlists; both are disposed when the Using block ends.
        Using main As New frmMain, f As frmExportPlaylistAs = main.NewExportDialog()
            f.Show()
            Assert.False(f.btnOK.Enabled)
            ' Single fails unless exactly one row is named Warmup, so the list also has to hold
            ' each playlist once.
            f.lvData.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = "Warmup").Checked = True
            f.chkM3U.Checked = True
            f.chkPLS.Checked = True
            f.chkCopyTracks.Checked = copyTracks
            f.chkRelativePaths.Checked = copyTracks
            f.tbcDstFolder.TextBox.Text = folder
            Assert.True(f.btnOK.Enabled)
            f.btnOK.PerformClick()
            Assert.False(f.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub OKWritesTheCheckedPlaylistAsM3UAndPLS()
        TestCollection.Create()
        Dim folder As String = Path.Combine(root, "Export")
        Export(folder, False)
        Dim b As String = Path.Combine(root, "Music", "House", "b.mp3")
        Dim a As String = Path.Combine(root, "Music", "House", "a.mp3")
        ' Blank lines are filtered out, so only content and order count. Beta comes before Alpha,
        ' which is the playlist's order, and each #EXTINF line gives seconds and "Artist - Title".
        Assert.Equal({"#EXTM3U", "#EXTINF:180,Bob - Beta", b, "#EXTINF:200,Ann - Alpha", a}, File.ReadAllLines(Path.Combine(folder, "Warmup.m3u")).Where(Function(l) l <> ""))
        ' PLS entries are numbered from 1, give File, Length and Title each, and end with
        ' Version=2.
        Assert.Equal({"[playlist]", "NumberOfEntries=2", "File1=" & b, "Length1=180", "Title1=Bob - Beta", "File2=" & a, "Length2=200", "Title2=Ann - Alpha", "Version=2"},
                     File.ReadAllLines(Path.Combine(folder, "Warmup.pls")).Where(Function(l) l <> ""))
        ' Peak was never checked, so nothing is written for it.
        Assert.False(File.Exists(Path.Combine(folder, "Peak.m3u")))
    End Sub

    <Fact>
    Public Sub CopiedTracksLieBesideThePlaylistAndAreListedByName()
        TestCollection.Create()
        Export(Path.Combine(root, "Export"), True)
        ' With copying on, the playlist file and its tracks go into a folder named after the
        ' playlist inside the destination.
        Dim folder As String = Path.Combine(root, "Export", "Warmup")
        Assert.True(File.Exists(Path.Combine(folder, "a.mp3")))
        Assert.True(File.Exists(Path.Combine(folder, "b.mp3")))
        Assert.Contains("b.mp3", File.ReadAllLines(Path.Combine(folder, "Warmup.m3u")))
        Assert.Contains("File2=a.mp3", File.ReadAllLines(Path.Combine(folder, "Warmup.pls")))
    End Sub

    <Fact>
    Public Sub TheChoicesComeBackAtTheNextStart()
        TestCollection.Create()
        Dim folder As String = Path.Combine(root, "Export")
        Directory.CreateDirectory(folder)
        Using f As New frmExportPlaylistAs
            f.Show()
            f.chkPLS.Checked = True
            f.chkCopyTracks.Checked = True
            f.tbcDstFolder.TextBox.Text = folder
            f.btnCancel.PerformClick()
        End Using
        ' Saving and then loading the settings stands in for a new start; the choices survive even
        ' though the dialog was cancelled.
        settings.Save()
        settings = AppSettings.Load()
        Using f As New frmExportPlaylistAs
            f.Show()
            ' M3U was never checked, so it comes back unchecked.
            Assert.False(f.chkM3U.Checked)
            Assert.True(f.chkPLS.Checked)
            Assert.True(f.chkCopyTracks.Checked)
            Assert.Equal(folder, f.tbcDstFolder.TextBox.Text)
            ' No playlist is checked yet.
            Assert.False(f.btnOK.Enabled)
        End Using
    End Sub
End Class
