''' <summary>
''' The main window's start and browsing, as it joins the collection to its tree and list.
''' </summary>
Public Class MainWindowTests

    Private Shared Function Node(ByVal nodes As TreeNodeCollection, ByVal ParamArray path() As String) As selmelorTreeNode
        Dim found As selmelorTreeNode = nodes.Cast(Of selmelorTreeNode)().Single(Function(n) n.Text = path(0))
        Return If(path.Length = 1, found, Node(found.Nodes, path.Skip(1).ToArray()))
    End Function

    <Fact>
    Public Sub OpeningACollectionFillsTheTreeWithItsPlaylists()
        Dim fileName As String = TestCollection.Create()
        Using f As New frmMain
            f.OpenCollection(fileName)
            Assert.Equal({"Collection", "Artists", "Releases", "Labels", "Genres", "Playlists", "Smart Playlists"}, From n As TreeNode In f.tvNodes.Nodes Select n.Text)
            Assert.Equal({"Warmup", "Sets"}, From n As TreeNode In Node(f.tvNodes.Nodes, "Playlists").Nodes Select n.Text)
            Dim peak As selmelorTreeNode = Node(f.tvNodes.Nodes, "Playlists", "Sets", "Peak")
            Assert.Equal(selmelorTreeNode.TreeNodeType.Playlist, peak.NodeType)
            Assert.Equal("Peak", peak.Playlist.@NAME)
            Assert.Equal(fileName, collection.FileName)
        End Using
    End Sub

    <Fact>
    Public Sub NodesListTheirTracks()
        Dim fileName As String = TestCollection.Create()
        Using f As New frmMain
            f.OpenCollection(fileName)
            Assert.Equal({"Alpha"}, From t In f.NodeTracks(Node(f.tvNodes.Nodes, "Artists", "Ann (1)")) Select t.@TITLE)
            Assert.Equal({"Gamma"}, From t In f.NodeTracks(Node(f.tvNodes.Nodes, "Artists", "<unknown> (1)")) Select t.@TITLE)
            Assert.Equal({"Gamma", "Delta"}, From t In f.NodeTracks(Node(f.tvNodes.Nodes, "Genres", "Techno (2)")) Select t.@TITLE)
            Assert.Equal(4, f.NodeTracks(Node(f.tvNodes.Nodes, "Collection")).Count())
            Assert.Empty(f.NodeTracks(Node(f.tvNodes.Nodes, "Artists")))
        End Using
    End Sub

    <Fact>
    Public Sub APlaylistNodeListsItsTracksInOrderWithTheirRating()
        Dim fileName As String = TestCollection.Create()
        Using f As New frmMain
            ' Handles let the tree raise AfterSelect and the window run what AddItems posts.
            Assert.NotEqual(IntPtr.Zero, f.Handle)
            Assert.NotEqual(IntPtr.Zero, f.tvNodes.Handle)
            f.AddColumns(f.lvTracks)
            f.OpenCollection(fileName)
            Dim done As Boolean
            AddHandler f.DoneAddingItems, Sub() done = True
            f.tvNodes.SelectedNode = Node(f.tvNodes.Nodes, "Playlists", "Warmup")
            Pump()
            Assert.True(done)
            Assert.Equal({"Beta|Bob|3", "Alpha|Ann|5"}, From i As ListViewItem In f.lvTracks.Items Select String.Join("|", i.SubItems(1).Text, i.SubItems(2).Text, i.SubItems(f.lvTracks.RatingColumn).Text))
            Assert.Same(Track("Beta"), f.lvTracks.Items(0).Tag)
        End Using
    End Sub
End Class
