''' <summary>
''' The main window's start and browsing, as it joins the collection to its tree and list.
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' Node walks down one level per path element, matching the text exactly, and recurses until
    ''' one element is left. Single fails when a level has no match or several, so a path such as
    ''' Playlists, Sets, Peak also checks that names are unique at each level.
    ''' </summary>
    Private Shared Function Node(ByVal nodes As TreeNodeCollection, ByVal ParamArray path() As String) As selmelorTreeNode
        Dim found As selmelorTreeNode = nodes.Cast(Of selmelorTreeNode)().Single(Function(n) n.Text = path(0))
        Return If(path.Length = 1, found, Node(found.Nodes, path.Skip(1).ToArray()))
    End Function

    ''' <summary>
    ''' Gives the brightness, from 0 to 1, of every pixel in the area, column by column; callers
    ''' only look at the darkest and lightest values, so the order does not matter.
    ''' </summary>
    Private Shared Function PixelBrightness(ByVal picture As Drawing.Bitmap, ByVal area As Drawing.Rectangle) As List(Of Single)
        Return (From x In Enumerable.Range(area.Left, area.Width) From y In Enumerable.Range(area.Top, area.Height) Select picture.GetPixel(x, y).GetBrightness()).ToList()
    End Function

    <Fact>
    Public Sub OpeningACollectionFillsTheTreeWithItsPlaylists()
        Dim fileName As String = TestCollection.Create()
        Using f As New frmMain
            f.OpenCollection(fileName)
            ' The root nodes come in this order. The playlist folders sit under Playlists, and
            ' Sets holds Peak one level further down.
            Assert.Equal({"Collection", "Artists", "Releases", "Labels", "Genres", "Playlists", "Smart Playlists"}, From n As TreeNode In f.tvNodes.Nodes Select n.Text)
            Assert.Equal({"Warmup", "Sets"}, From n As TreeNode In Node(f.tvNodes.Nodes, "Playlists").Nodes Select n.Text)
            Dim peak As selmelorTreeNode = Node(f.tvNodes.Nodes, "Playlists", "Sets", "Peak")
            Assert.Equal(selmelorTreeNode.TreeNodeType.Playlist, peak.NodeType)
            Assert.Equal("Peak", peak.Playlist.@NAME)
            ' OpenCollection also sets the shared collection that the other tests read.
            Assert.Equal(fileName, collection.FileName)
        End Using
    End Sub

    <Fact>
    Public Sub NodesListTheirTracks()
        Dim fileName As String = TestCollection.Create()
        Using f As New frmMain
            f.OpenCollection(fileName)
            ' Browse nodes end in their track count in brackets, and a track with no artist goes
            ' under "<unknown>". The Collection node lists all four tracks, while a grouping root
            ' such as Artists lists none itself.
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
            ' Columns are added before the collection is opened, so the rows filled later have the
            ' subitems read below.
            f.AddColumns(f.lvTracks)
            f.OpenCollection(fileName)
            Dim done As Boolean
            ' The handler sets done from the DoneAddingItems event, and the check after Pump shows
            ' the list was filled within the pumped messages.
            AddHandler f.DoneAddingItems, Sub() done = True
            f.tvNodes.SelectedNode = Node(f.tvNodes.Nodes, "Playlists", "Warmup")
            Pump()
            Assert.True(done)
            ' Rows keep the playlist's order, Beta before Alpha. Subitem 1 is the title, subitem 2
            ' the artist, and the rating column shows the star count (3 and 5).
            Assert.Equal({"Beta|Bob|3", "Alpha|Ann|5"}, From i As ListViewItem In f.lvTracks.Items Select String.Join("|", i.SubItems(1).Text, i.SubItems(2).Text, i.SubItems(f.lvTracks.RatingColumn).Text))
            ' Each row's Tag is the collection's own element, the same instance, so commands on a
            ' row act on the collection entry.
            Assert.Same(Track("Beta"), f.lvTracks.Items(0).Tag)
        End Using
    End Sub

    <Fact>
    Public Sub TrackCommandsRefillTheTreeAndKeepTheSelectedNode()
        Dim fileName As String = TestCollection.Create()
        Using f As New frmMain
            Assert.NotEqual(IntPtr.Zero, f.Handle)
            Assert.NotEqual(IntPtr.Zero, f.tvNodes.Handle)
            Assert.NotEqual(IntPtr.Zero, f.lvTracks.Handle)
            f.AddColumns(f.lvTracks)
            f.OpenCollection(fileName)
            ' Pumping lets the list fill from the first node, so Gamma's row can be found through
            ' its Tag.
            Pump()
            f.lvTracks.Items.Cast(Of ListViewItem)().Single(Function(i) i.Tag Is Track("Gamma")).Selected = True
            ' Removing Gamma, the only track without an artist, drops "<unknown> (1)" from Artists
            ' when the tree is refilled, and the first node stays selected.
            f.mnuRemove.PerformClick()
            Pump()
            Assert.Equal({"Ann (1)", "Bob (1)", "Dan (1)"}, From n As TreeNode In Node(f.tvNodes.Nodes, "Artists").Nodes Select n.Text)
            Assert.Same(f.tvNodes.Nodes(0), f.tvNodes.SelectedNode)

            ' Techno now counts one track, Delta, since Gamma is gone.
            f.tvNodes.SelectedNode = Node(f.tvNodes.Nodes, "Genres", "Techno (1)")
            Pump()
            f.lvTracks.Items(0).Selected = True
            Dim warmup As ToolStripItem = f.mnuAddToPlaylist.DropDownItems.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "Warmup")
            ' Adding to Warmup appends Delta after Beta and Alpha. The refill keeps Techno
            ' selected, and its list still shows Delta alone.
            warmup.PerformClick()
            Pump()
            Assert.Equal({"Beta", "Alpha", "Delta"}, From t In f.NodeTracks(Node(f.tvNodes.Nodes, "Playlists", "Warmup")) Select t.@TITLE)
            Assert.Same(Node(f.tvNodes.Nodes, "Genres", "Techno (1)"), f.tvNodes.SelectedNode)
            Assert.Equal({"Delta"}, From i As ListViewItem In f.lvTracks.Items Select i.SubItems(1).Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheSelectedNodeIsLightTextOnDarkWithoutTheFocus()
        Dim fileName As String = TestCollection.Create()
        Using f As New frmMain
            Assert.NotEqual(IntPtr.Zero, f.Handle)
            Assert.NotEqual(IntPtr.Zero, f.tvNodes.Handle)
            f.OpenCollection(fileName)
            ' Selecting from code does not give the tree focus, so this checks how a selected node
            ' is drawn in an unfocused tree.
            f.tvNodes.SelectedNode = Node(f.tvNodes.Nodes, "Genres")
            Assert.False(f.tvNodes.Focused)
            Using picture As New Drawing.Bitmap(f.tvNodes.Width, f.tvNodes.Height)
                f.tvNodes.DrawToBitmap(picture, New Drawing.Rectangle(Drawing.Point.Empty, picture.Size))
                ' Inside the node's text box, whose border is the tree's own background.
                Dim row As Drawing.Rectangle = CType(f.tvNodes.SelectedNode, TreeNode).Bounds
                row.Inflate(-1, -1)
                Dim brightness As List(Of Single) = PixelBrightness(picture, row)
                ' A box of a single colour cannot pass both checks; passing needs both a dark and
                ' a light pixel.
                Assert.Contains(brightness, Function(b) b < 0.3)
                Assert.Contains(brightness, Function(b) b > 0.7)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub TheFirstNodeIsReadableOnScreenOnceTheWindowOpens()
        Dim fileName As String = TestCollection.Create()
        ' The main window's Load asks for a file, so its tree opens in a window of its own.
        Using f As New frmMain, host As New Form
            Assert.NotEqual(IntPtr.Zero, f.Handle)
            f.OpenCollection(fileName)
            ' Adding the tree to the host takes it out of frmMain's controls, so it is shown in
            ' the host alone.
            host.Controls.Add(f.tvNodes)
            host.Show()
            ' The shown form gets time to paint before the screen is read.
            Pump(1000)
            Dim row As Drawing.Rectangle = f.tvNodes.RectangleToScreen(CType(f.tvNodes.Nodes(0), TreeNode).Bounds)
            row.Inflate(-1, -1)
            Using picture As New Drawing.Bitmap(row.Width, row.Height), g As Drawing.Graphics = Drawing.Graphics.FromImage(picture)
                ' CopyFromScreen reads what is really on screen, unlike DrawToBitmap, so this
                ' checks the painted result.
                g.CopyFromScreen(row.Location, Drawing.Point.Empty, row.Size)
                Dim brightness As List(Of Single) = PixelBrightness(picture, New Drawing.Rectangle(Drawing.Point.Empty, row.Size))
                ' Its text stands out from the background; a blank box is one colour.
                Assert.InRange(brightness.Max() - brightness.Min(), 0.3, 1)
            End Using
        End Using
    End Sub
End Class
