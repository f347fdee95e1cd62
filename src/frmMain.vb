''' <summary>
''' The main window: the collection's tree beside the list of the selected node's tracks, and the
''' commands that act on them.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Raised on the UI thread once AddItems has filled its list.
    ''' </summary>
    Public Event DoneAddingItems()

#Region "Start"
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        settings.testMode = My.Application.CommandLineArgs.Contains("-TestMode")
        ' The collection file is the first argument that is not a switch.
        Dim fileName As String = My.Application.CommandLineArgs.FirstOrDefault(Function(a) Not a.StartsWith("-"))
        If fileName Is Nothing Then
            Using dlg As New OpenFileDialog With {.CheckFileExists = True, .DefaultExt = "nml", .Filter = "Traktor Pro Collection (*.nml)|*.nml"}
                If dlg.ShowDialog() <> DialogResult.OK Then
                    Close()
                    Return
                End If
                fileName = dlg.FileName
            End Using
        End If
        AddColumns(lvTracks)
        OpenCollection(fileName)
        collection.CheckCollectionVersion(True)
        Text = String.Format("{0} - {1}", Text, collection.FileName)
    End Sub

    ''' <summary>
    ''' Loads the collection file and fills the tree; smart playlists scan it anew.
    ''' </summary>
    Friend Sub OpenCollection(ByVal fileName As String)
        collection = New NMLFile(fileName)
        For Each spl In settings.smartPlaylists
            spl.Dirtify()
        Next
        FillTree()
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If collection Is Nothing OrElse Not collection.IsModified Then Return
        Select Case MsgBox("The collection has unsaved changes. Save them?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Unsaved Changes")
            Case MsgBoxResult.Yes
                SaveCollection()
            Case MsgBoxResult.Cancel
                e.Cancel = True
        End Select
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        settings.Save()
    End Sub
#End Region

#Region "Tree"
    ''' <summary>
    ''' Builds the tree anew and selects the node that stands where selected, a node of the old
    ''' tree, stood, or else Collection.
    ''' </summary>
    Private Sub FillTree(Optional ByVal selected As selmelorTreeNode = Nothing)
        tvNodes.Nodes.Clear()
        tvNodes.Nodes.Add(New selmelorTreeNode("Collection"))
        AddInfoNodes("Artists", collection.GetArtists(), Function(t) t.@ARTIST)
        AddInfoNodes("Releases", collection.GetReleases(), Function(t) t.<ALBUM>.@TITLE)
        AddInfoNodes("Labels", collection.GetLabels(), Function(t) t.<INFO>.@LABEL)
        AddInfoNodes("Genres", collection.GetGenres(), Function(t) t.<INFO>.@GENRE)

        Dim playlists As New selmelorTreeNode("Playlists", selmelorTreeNode.TreeNodeType.Directory)
        tvNodes.Nodes.Add(playlists)
        mnuAddToPlaylist.DropDownItems.Clear()
        cmsAddToPlaylist.DropDownItems.Clear()
        ' The first NODE is the root folder of the file's playlist tree.
        Dim root As XElement = collection.Playlists().FirstOrDefault()
        If root IsNot Nothing Then
            AddPlaylistNodes(playlists, root)
            AddPlaylistItems(mnuAddToPlaylist, root)
            AddPlaylistItems(cmsAddToPlaylist, root)
        End If

        tvNodes.Nodes.Add(New selmelorTreeNode("Smart Playlists", selmelorTreeNode.TreeNodeType.Directory))
        For Each spl In settings.smartPlaylists
            AddSmartPlaylistNode(spl)
        Next
        tvNodes.SelectedNode = If(tvNodes.GetAllNodes().FirstOrDefault(Function(n) IsSameNode(n, selected)), tvNodes.Nodes(0))
    End Sub

    ''' <summary>
    ''' A node with one child per value, shown as "Data (Count)"; the parent keeps how a track's value
    ''' is read, the child the value.
    ''' </summary>
    Private Sub AddInfoNodes(ByVal text As String, ByVal infos As IEnumerable(Of NMLFile.CollectionInfo), ByVal value As Func(Of XElement, String))
        Dim node As New selmelorTreeNode(text, selmelorTreeNode.TreeNodeType.Directory) With {.Tag = value}
        For Each info In infos
            node.Nodes.Add(New selmelorTreeNode(String.Format("{0} ({1})", info.Data, info.Count)) With {.Tag = info.Data})
        Next
        tvNodes.Nodes.Add(node)
    End Sub

    Private Sub AddPlaylistNodes(ByVal parent As selmelorTreeNode, ByVal folder As XElement)
        For Each n In folder.<SUBNODES>.<NODE>
            If n.@TYPE = "FOLDER" Then
                Dim child As New selmelorTreeNode(n.@NAME, selmelorTreeNode.TreeNodeType.Directory)
                parent.Nodes.Add(child)
                AddPlaylistNodes(child, n)
            ElseIf n.@TYPE = "PLAYLIST" Then
                parent.Nodes.Add(New selmelorTreeNode(n.@NAME, selmelorTreeNode.TreeNodeType.Playlist) With {.Playlist = n})
            End If
        Next
    End Sub

    Private Function AddSmartPlaylistNode(ByVal spl As SmartPlaylist) As selmelorTreeNode
        Dim node As New selmelorTreeNode(spl.Name, selmelorTreeNode.TreeNodeType.SmartPlaylist) With {.SmartPlaylist = spl}
        tvNodes.Nodes(tvNodes.Nodes.Count - 1).Nodes.Add(node)
        Return node
    End Function

    ''' <summary>
    ''' The tracks that a node stands for.
    ''' </summary>
    Friend Function NodeTracks(ByVal node As selmelorTreeNode) As IEnumerable(Of XElement)
        Select Case node.NodeType
            Case selmelorTreeNode.TreeNodeType.Playlist
                Return node.PlaylistEntries
            Case selmelorTreeNode.TreeNodeType.SmartPlaylist
                Return node.SmartPlaylist.Process(collection)
        End Select
        If node.Parent Is Nothing AndAlso node.NodeType = selmelorTreeNode.TreeNodeType.Normal Then Return collection.Tracks()
        If node.Parent IsNot Nothing AndAlso TypeOf node.Parent.Tag Is Func(Of XElement, String) Then
            ' Tracks without a value are listed under UNKNOWN_ITEM.
            Dim value As Func(Of XElement, String) = node.Parent.Tag
            Return From t In collection.Tracks() Where If(value(t) = "", NMLFile.UNKNOWN_ITEM, value(t)) = CStr(node.Tag)
        End If
        Return Enumerable.Empty(Of XElement)()
    End Function

    ''' <summary>
    ''' Whether a node of the refilled tree stands where old stood: the same playlist or smart
    ''' playlist, the same value under Artists and the like (whose count may differ), otherwise the
    ''' same text, under a parent that is the same in turn.
    ''' </summary>
    Private Shared Function IsSameNode(ByVal node As selmelorTreeNode, ByVal old As selmelorTreeNode) As Boolean
        If node Is Nothing OrElse old Is Nothing Then Return node Is old
        Return node.NodeType = old.NodeType AndAlso node.Playlist Is old.Playlist AndAlso node.SmartPlaylist Is old.SmartPlaylist AndAlso
            If(TypeOf old.Tag Is String, Equals(node.Tag, old.Tag), node.Text = old.Text) AndAlso IsSameNode(node.Parent, old.Parent)
    End Function

    Private Sub tvNodes_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles tvNodes.AfterSelect
        ShowTracks()
    End Sub

    Private Function IsSelected(ByVal nodeType As selmelorTreeNode.TreeNodeType) As Boolean
        Return tvNodes.SelectedNode IsNot Nothing AndAlso tvNodes.SelectedNode.NodeType = nodeType
    End Function
#End Region

#Region "Track list"
    Public Sub AddColumns(ByVal lv As selmelorListView)
        For Each header In {"File Name", "Title", "Artist", "Release", "Label", "Genre", "BPM", "Key", "Rating", "Folder"}
            lv.Columns.Add(header, 110)
        Next
        lv.RatingColumn = 8
    End Sub

    ''' <summary>
    ''' Fills lv with one row per ENTRY after the caller has returned, then raises DoneAddingItems.
    ''' </summary>
    Public Sub AddItems(ByVal lv As selmelorListView, ByVal entries As IEnumerable(Of XElement), ByVal clearItems As Boolean)
        BeginInvoke(New MethodInvoker(
            Sub()
                lv.BeginUpdate()
                If clearItems Then lv.Items.Clear()
                lv.Items.AddRange((From t In entries Select CreateItem(t)).ToArray())
                lv.EndUpdate()
                RaiseEvent DoneAddingItems()
            End Sub))
    End Sub

    Private Function CreateItem(ByVal t As XElement) As ListViewItem
        ' RANKING runs from 0 to 255, 51 to a star.
        Dim cells() As String = {t.<LOCATION>.@FILE, t.@TITLE, t.@ARTIST, t.<ALBUM>.@TITLE, t.<INFO>.@LABEL, t.<INFO>.@GENRE, t.<TEMPO>.@BPM, t.<INFO>.@KEY, CInt(Val(t.<INFO>.@RANKING) / 51).ToString(), NMLFile.GetTrackFilePath(t, True)}
        Return New ListViewItem((From c In cells Select If(c, "")).ToArray()) With {.Tag = t}
    End Function

    Private Sub ShowTracks()
        If tvNodes.SelectedNode IsNot Nothing Then AddItems(lvTracks, NodeTracks(tvNodes.SelectedNode), True)
    End Sub

    Private Function SelectedEntries() As List(Of XElement)
        Return (From i As ListViewItem In lvTracks.SelectedItems Select CType(i.Tag, XElement)).ToList()
    End Function

    ''' <summary>
    ''' After tracks change, smart playlists scan again and the tree and list show the new state;
    ''' the selected node stays selected where it still exists, otherwise Collection is.
    ''' </summary>
    Private Sub TracksChanged()
        For Each spl In settings.smartPlaylists
            spl.Dirtify()
        Next
        FillTree(tvNodes.SelectedNode)
    End Sub
#End Region

#Region "Track commands"
    Private Sub SetCommandsState() Handles cmsTracks.Opening, mnuTracks.DropDownOpening
        Dim hasTracks As Boolean = lvTracks.SelectedItems.Count > 0
        For Each item As ToolStripItem In {mnuEditTags, cmsEditTags, mnuAddToPlaylist, cmsAddToPlaylist}
            item.Enabled = hasTracks
        Next
        mnuAddFiles.Enabled = IsSelected(selmelorTreeNode.TreeNodeType.Playlist)
        cmsAddFiles.Enabled = mnuAddFiles.Enabled
        ' Tracks leave a playlist, or with the Collection node the whole collection.
        mnuRemove.Enabled = hasTracks AndAlso (mnuAddFiles.Enabled OrElse tvNodes.SelectedNode Is tvNodes.Nodes(0))
        cmsRemove.Enabled = mnuRemove.Enabled
    End Sub

    Private Sub EditTags_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditTags.Click, cmsEditTags.Click
        Using f As New frmID3TagEditor
            f.Entries = SelectedEntries()
            If f.ShowDialog(Me) = DialogResult.OK Then
                collection.IsModified = True
                TracksChanged()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' A folder becomes an item holding its children, a playlist an item that adds the selected
    ''' tracks to it.
    ''' </summary>
    Private Sub AddPlaylistItems(ByVal parent As selmelorToolStripMenuItem, ByVal folder As XElement)
        For Each n In folder.<SUBNODES>.<NODE>
            Dim item As selmelorToolStripMenuItem = parent.AddDropDownItem(n.@NAME)
            item.ParentItem = parent
            If n.@TYPE = "FOLDER" Then
                AddPlaylistItems(item, n)
            Else
                item.Playlist = n
                AddHandler item.Click, AddressOf AddToPlaylist_Click
            End If
        Next
    End Sub

    Private Sub AddToPlaylist_Click(ByVal sender As Object, ByVal e As EventArgs)
        For Each entry In SelectedEntries()
            collection.InsertTrack(CType(sender, selmelorToolStripMenuItem).Playlist, entry)
        Next
        TracksChanged()
    End Sub

    Private Sub AddFiles_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAddFiles.Click, cmsAddFiles.Click
        Using dlg As New OpenFileDialog
            dlg.Multiselect = True
            dlg.Filter = "Audio Files|" & String.Join(";", From t In supportedFileTypes Select "*." & t)
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
            For Each file In dlg.FileNames
                collection.InsertTrack(tvNodes.SelectedNode.Playlist, file)
            Next
        End Using
        TracksChanged()
    End Sub

    Private Sub RemoveTracks_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuRemove.Click, cmsRemove.Click
        For Each entry In SelectedEntries()
            If IsSelected(selmelorTreeNode.TreeNodeType.Playlist) Then
                collection.DeleteTrack(entry, Nothing, tvNodes.SelectedNode.Playlist)
            Else
                collection.DeleteTrack(entry)
            End If
        Next
        TracksChanged()
    End Sub
#End Region

#Region "Smart playlists"
    Private Sub mnuNewSmartPlaylist_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuNewSmartPlaylist.Click
        Dim spl As New SmartPlaylist
        If Not EditSmartPlaylist(spl) Then Return
        settings.smartPlaylists.Add(spl)
        tvNodes.SelectedNode = AddSmartPlaylistNode(spl)
    End Sub

    Private Sub EditSmartPlaylist_Click() Handles cmsEditSmartPlaylist.Click, tvNodes.NodeMouseDoubleClick
        If Not IsSelected(selmelorTreeNode.TreeNodeType.SmartPlaylist) Then Return
        Dim node As selmelorTreeNode = tvNodes.SelectedNode
        If Not EditSmartPlaylist(node.SmartPlaylist) Then Return
        node.SmartPlaylist.Dirtify()
        node.Text = node.SmartPlaylist.Name
        ShowTracks()
    End Sub

    Private Function EditSmartPlaylist(ByVal spl As SmartPlaylist) As Boolean
        Using f As New frmCreateSmartPlaylist
            f.SmartPlaylist = spl
            If f.ShowDialog(Me) <> DialogResult.OK Then Return False
        End Using
        ' The next Save writes the smart playlists into the file.
        collection.IsModified = True
        Return True
    End Function

    ''' <summary>
    ''' Puts a "Smart Playlists" folder with each smart playlist's current tracks into the playlist
    ''' tree, for Save to write; Save removes it from memory again.
    ''' </summary>
    Private Sub AddSmartPlaylistsFolder()
        Dim root As XElement = collection.Playlists().FirstOrDefault()
        If root Is Nothing OrElse settings.smartPlaylists.Count = 0 Then Return
        Dim folder As XElement = <NODE TYPE="FOLDER" NAME="Smart Playlists"><SUBNODES COUNT=<%= settings.smartPlaylists.Count %>></SUBNODES></NODE>
        For Each spl In settings.smartPlaylists
            Dim tracks As List(Of XElement) = spl.Process(collection).ToList()
            folder.<SUBNODES>(0).Add(<NODE TYPE="PLAYLIST" NAME=<%= spl.Name %>>
                                         <PLAYLIST ENTRIES=<%= tracks.Count %> TYPE="LIST" UUID=<%= Guid.NewGuid().ToString("N") %>>
                                             <%= From t In tracks Select <ENTRY><PRIMARYKEY TYPE="TRACK" KEY=<%= NMLFile.GetTrackFileName(t) %>></PRIMARYKEY></ENTRY> %>
                                         </PLAYLIST>
                                     </NODE>)
        Next
        root.<SUBNODES>(0).Add(folder)
    End Sub
#End Region

#Region "Collection commands"
    ''' <summary>
    ''' Save copies the file into the Backup folder first; smart playlists go in only with changes to
    ''' write, since Save drops the folder only when it writes.
    ''' </summary>
    Friend Sub SaveCollection()
        If collection.IsModified Then AddSmartPlaylistsFolder()
        collection.Save()
    End Sub

    Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSave.Click
        SaveCollection()
    End Sub

    Private Sub mnuExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExport.Click
        Using f As frmExportPlaylistAs = NewExportDialog()
            f.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' The export dialog with one checkable row per playlist, its Tag the playlist's NODE.
    ''' </summary>
    Friend Function NewExportDialog() As frmExportPlaylistAs
        Dim f As New frmExportPlaylistAs
        f.lvData.Columns.Add("Playlist", f.lvData.Width - 4)
        For Each pl In From p In collection.Playlists() Where p.@TYPE = "PLAYLIST"
            f.lvData.Items.Add(pl.@NAME).Tag = pl
        Next
        Return f
    End Function

    Private Sub mnuRelocate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuRelocate.Click
        ShowAndReload(New frmRelocateTracks)
    End Sub

    Private Sub mnuImport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuImport.Click
        ShowAndReload(New frmImportCollection)
    End Sub

    Private Sub mnuBackupRestore_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuBackupRestore.Click
        ShowAndReload(New frmBackupRestore)
    End Sub

    ''' <summary>
    ''' The dialog answers OK after writing the collection file, which is then loaded again.
    ''' </summary>
    Private Sub ShowAndReload(ByVal f As Form)
        Using f
            If f.ShowDialog(Me) = DialogResult.OK Then OpenCollection(collection.FileName)
        End Using
    End Sub
#End Region
End Class
