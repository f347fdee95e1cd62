Imports System.Xml
Imports System.Xml.Linq
Imports System.IO
Imports TagLib.Id3v2

<Serializable()>
Public Class NMLFile

#Region "class data"
    Private mCollection As XDocument, mFileName As String, mIsModified As Boolean, mVersion As Integer
    Public Const UNKNOWN_ITEM As String = "<unknown>"
    Public Const NML_SUPPORTED_VERSION As Integer = 14
#End Region

#Region "Constructor"

    ''' <summary>
    ''' New Constructor
    ''' </summary>
    ''' <param name="fileName">Full path and file name to load the collection</param>
    ''' <remarks></remarks>
    Public Sub New(fileName As String, Optional masterCollection As NMLFile = Nothing)
        mFileName = fileName
        ' A DOCTYPE in the file makes loading throw. Whitespace-only text is dropped, so the
        ' saved file is re-indented.
        Dim settings As New XmlReaderSettings With {.DtdProcessing = DtdProcessing.Prohibit, .IgnoreWhitespace = True}
        Using reader As XmlReader = XmlReader.Create(mFileName, settings)
            mCollection = XDocument.Load(reader)
        End Using
        'Read the collection version
        mVersion = CInt(mCollection.<NML>.@VERSION)
        ' Only the first FOLDER node named "Smart Playlists" is removed.
        RemoveSmartPlaylists()
    End Sub

    ''' <summary>
    ''' New Constructor
    ''' </summary>
    ''' <param name="fileName">Full path and file name to load the collection</param>
    ''' <remarks></remarks>
    Public Sub New(fileName As String, libraryPath As String, Optional masterCollection As NMLFile = Nothing)
        mFileName = fileName
        mCollection = New XDocument
        ' This document has no COLLECTION or PLAYLISTS element, so Tracks and Playlists return
        ' nothing until they are added.
        Dim root As XElement = <NML VERSION=<%= NML_SUPPORTED_VERSION %>>
                                   <HEAD COMPANY="www.native-instruments.com" PROGRAM="Traktor - Native Instruments"/>
                                   <MUSICFOLDERS></MUSICFOLDERS>
                               </NML>
        mCollection.Add(root)
    End Sub

    ''' <summary>
    ''' Remove all smart playlists.
    ''' </summary>
    Private Sub RemoveSmartPlaylists()
        Dim nodes = From n As XElement In mCollection...<NODE>
                    Where n.@NAME = "Smart Playlists" And n.@TYPE = "FOLDER"
        If nodes.Count > 0 Then
            nodes.First.Remove()
        End If
    End Sub
#End Region

#Region "Properties"

    Public ReadOnly Property Version As Object
        Get
            Return mVersion
        End Get
    End Property

    Public Function Collection() As XDocument
        Return mCollection
    End Function

    Public Property IsModified() As Boolean
        Get
            Return mIsModified
        End Get
        Set(value As Boolean)
            ' The value is ignored: assigning False still marks the collection modified. Only
            ' Save and SaveAs clear the flag.
            mIsModified = True
        End Set
    End Property

#End Region

#Region "Class Functions"
    ''' <summary>
    ''' Get the track file name
    ''' </summary>
    ''' <param name="entry"></param>
    ''' <returns></returns>
    Public Shared Function GetTrackFileName(entry As XElement, Optional toFileSystem As Boolean = False) As String
        ' Keys join VOLUME, DIR and FILE, with "/:" as the separator. VOLUME "C:", DIR
        ' "/:Music/:House/:" and FILE "a.mp3" give "C:/:Music/:House/:a.mp3", or
        ' "C:\Music\House\a.mp3" with toFileSystem.
        Dim ret As String = String.Format("{0}{1}", GetTrackFilePath(entry, toFileSystem), entry.<LOCATION>.@FILE)
        If toFileSystem Then
            ret = ret.Replace("/:", Path.DirectorySeparatorChar)
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Get the track file path
    ''' </summary>
    ''' <param name="entry">an XElement with track data</param>
    ''' <returns></returns>
    Public Shared Function GetTrackFilePath(entry As XElement, Optional toFileSystem As Boolean = False) As String
        Dim ret As String = String.Format("{0}{1}", entry.<LOCATION>.@VOLUME, entry.<LOCATION>.@DIR)
        If toFileSystem Then
            ret = ret.Replace("/:", Path.DirectorySeparatorChar)
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Update the track path including the track in the specified playlist
    ''' </summary>
    ''' <param name="entry">Track template</param>
    ''' <param name="fileSystemPath">The path that has to be included into the track</param>
    ''' <remarks></remarks>
    Public Shared Sub UpdateTrackPath(ByRef entry As XElement, fileSystemPath As String, collection As NMLFile)
        ' The old key must be read before LOCATION is rewritten, because playlist entries
        ' still carry it and are found by it below.
        Dim fileName As String = GetTrackFileName(entry, False)
        'Write new location data
        ' The root
        Dim currentRoot As String = Path.GetPathRoot(fileSystemPath)
        ' "C:\" becomes "C:", matching how VOLUME is stored.
        If currentRoot.EndsWith(Path.DirectorySeparatorChar) Then currentRoot = currentRoot.Substring(0, currentRoot.Length - 1)
        entry.<LOCATION>.@VOLUME = currentRoot
        ' For "C:\Music\House", the leading root "C:\" is cut and a separator prepended, giving
        ' "\Music\House", then "/:Music/:House", and the trailing "/:" is added next. A root of "/"
        ' gives the same form with an empty VOLUME.
        Dim subDirectory As String = String.Concat(Path.DirectorySeparatorChar, Path.GetFullPath(fileSystemPath).Substring(Path.GetPathRoot(fileSystemPath).Length)).Replace(Path.DirectorySeparatorChar, "/:")
        If Not subDirectory.EndsWith("/:") Then subDirectory += "/:"
        entry.<LOCATION>.@DIR = subDirectory
        Dim newFileName As String = GetTrackFileName(entry, False)

        Dim q = From track In collection.Playlists()...<PLAYLIST>.<ENTRY>
                Where track.<PRIMARYKEY>.@KEY = fileName
                Select track
        For Each track In q
            ' The caller's entry stays the collection entry; only the playlist keys change.
            track.<PRIMARYKEY>.@KEY = newFileName
        Next

        collection.IsModified = True
    End Sub

    ''' <summary>
    ''' Get the list of tracks of a specific playlist 
    ''' </summary>
    ''' <param name="playlist">Playlist node</param>
    ''' <returns>An XElement list of tracks of the specified playlist</returns>
    '''  <remarks>
    ''' Need to join with the list of tracks at the collection in order to have the track
    ''' information. Playlist track entries only have key field that matches the one at
    ''' collection track entries
    ''' </remarks>
    Public Function PlaylistTracks(playlist As XElement) As IEnumerable(Of XElement)
        ' Playlist entries only hold PRIMARYKEY KEY. It must equal the collection key in "/:"
        ' form with the same case, so entries without a matching track are dropped.
        Return From pli In playlist...<ENTRY>
               Join e In Me.Tracks()
               On pli...<PRIMARYKEY>.@KEY Equals GetTrackFileName(e, False)
               Select e
    End Function

    ''' <summary>
    ''' Save the collection to file
    ''' </summary>
    ''' <param name="force">Forces the persistence even when the file has no modifications </param>
    ''' <remarks></remarks>
    Public Sub Save(Optional force As Boolean = False)
        If mIsModified OrElse force Then

            ' Backups go to a "Backup" folder next to the collection file.
            Dim backupFolder As String = String.Format("{0}\{1}", Path.GetDirectoryName(mFileName), "Backup")
            Dim backupFile As String = Path.Combine(backupFolder, Me.GetBackupFileName())
            If Not Directory.Exists(backupFolder) Then
                Directory.CreateDirectory(backupFolder)
            End If
            ' Names carry seconds (version 14 and up) or only minutes (13 and below), so saves
            ' within the same second or minute replace the earlier backup.
            If File.Exists(backupFile) Then File.Delete(backupFile)
            ' The file on disk is copied before it is overwritten, so the backup holds the
            ' last saved state. File.Copy will not overwrite, hence the delete above.
            ' A collection made in memory has no file yet, so there is nothing to back up.
            If File.Exists(mFileName) Then File.Copy(mFileName, backupFile)
            mCollection.Save(mFileName)
            ' The written file has no "Smart Playlists" folder, since it was removed at load.
            ' This drops one added since then.
            RemoveSmartPlaylists()
            mIsModified = False
        End If
    End Sub

    ''' <summary>
    ''' Get the name to use in the backup file for this collection file
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetBackupFileName() As String
        Select Case mVersion
            Case Is >= NML_SUPPORTED_VERSION
                Return String.Format("collection_{0:yyyy}y{0:MM}m{0:dd}d_{0:HH}h{0:mm}m{0:ss}s.nml", My.Computer.Clock.LocalTime)
            Case Is <= 13
                Return String.Format("collection{0:yyyy}{0:MM}{0:dd}{0:HH}{0:mm}.nml", My.Computer.Clock.LocalTime)
        End Select
    End Function

    ''' <summary>
    ''' Save a collection to a new file
    ''' </summary>
    ''' <param name="fileName"></param>
    Public Sub SaveAs(fileName As String, Optional force As Boolean = False)
        If mIsModified OrElse force Then
            If File.Exists(fileName) Then File.Delete(fileName)
            mCollection.Save(fileName)
            mIsModified = False
        End If
    End Sub

    ''' <summary>
    ''' Forces a SaveAs
    ''' </summary>
    ''' <param name="fileName"></param>
    Friend Sub ForceSaveAs(fileName As String)
        ' The flag is kept so the forced write does not clear this instance's modified state.
        Dim state As Boolean = mIsModified
        mIsModified = True
        SaveAs(fileName)
        mIsModified = state
    End Sub

    ''' <summary>
    ''' Insert a new track into a playlist
    ''' </summary>
    ''' <param name="playlist">Playlist where the track will be inserted</param>
    ''' <param name="colTrack">Track</param>
    ''' <param name="after">New track will be inserted just after this track</param>
    Public Sub InsertTrack(playlist As XElement, colTrack As XElement, Optional after As XElement = Nothing)
        Dim node As XElement
        If playlist Is Nothing Then
            ' ENTRIES on COLLECTION has to follow the number of tracks, so it is raised with
            ' each insert.
            Me.mCollection...<COLLECTION>(0).Add(colTrack)
            mCollection...<COLLECTION>.@ENTRIES += 1
        Else
            ' The key uses the "/:" form that PlaylistTracks and
            ' CollectionEntryToPlaylistEntry compare against.
            node = <ENTRY><PRIMARYKEY TYPE="TRACK" KEY=<%= GetTrackFileName(colTrack) %>></PRIMARYKEY></ENTRY>
            If after Is Nothing Then
                ' playlist is the NODE element, and its first PLAYLIST child receives the
                ' entry.
                playlist.<PLAYLIST>(0).Add(node)
            Else
                ' after is a collection entry and must already be in this playlist. Otherwise
                ' the lookup returns Nothing and this line throws.
                CollectionEntryToPlaylistEntry(playlist, after).AddAfterSelf(node)
            End If
            playlist...<PLAYLIST>.@ENTRIES += 1
        End If
        mIsModified = True
    End Sub

    ''' <summary>
    ''' Inserta una pista en una lista de reproducción
    ''' </summary>
    ''' <param name="playlist">Lista de reproducción en la que se quiere insertar la canción</param>
    ''' <param name="file">Nombre completo del archivo multimedia</param>
    ''' <param name="after">Entrada de la lista de reproducción después la que se insertará la pista</param>
    Public Sub InsertTrack(playlist As XElement, file As String, Optional after As XElement = Nothing)
        'Obtiene los datos del TAG del archivo especificado
        ' The file's tags taken together, so a file with no Id3v2 tag (FLAC, M4A) is read too.
        Dim tagData As TagLib.Tag = TagLib.File.Create(file).Tag

        'Obtiene datos del archivo multimedia
        Dim fileName = IO.Path.GetFileName(file)
        ' The volume is the path's root without its separator. "D:\Music\a.mp3" gives "/:Music/:"
        ' and volume "D:"; "/home/u/a.mp3" gives "/:home/:u/:" and an empty volume.
        Dim volume = Path.GetPathRoot(file).TrimEnd(Path.DirectorySeparatorChar)
        Dim subdirectory = String.Concat(Path.GetDirectoryName(file).Substring(volume.Length).Replace(Path.DirectorySeparatorChar, "/:"), "/:")

        ' Matching all three location parts case-insensitively reuses an existing collection
        ' entry, so re-adding a file does not duplicate it.
        Dim q = From track In Me.Tracks()
                Where track.<LOCATION>.@DIR.ToLower = subdirectory.ToLower AndAlso track.<LOCATION>.@FILE.ToLower = fileName.ToLower AndAlso track.<LOCATION>.@VOLUME.ToLower = volume.ToLower
                Select track
        Dim entry As XElement
        If q.Count > 0 Then
            entry = q(0)
        Else
            ' ARTIST is filled from the album artist of the tag, not from the performers.
            entry = <ENTRY TITLE=<%= tagData.Title %> ARTIST=<%= tagData.FirstAlbumArtist %>>
                        <LOCATION DIR=<%= subdirectory %> FILE=<%= fileName %> VOLUME=<%= volume %>></LOCATION>
                        <ALBUM TITLE=<%= tagData.Album %>></ALBUM>
                        <INFO GENRE=<%= tagData.FirstGenre %> RANKING="0" IMPORT_DATE=<%= NMLFile.DateToTraktorDate(Now) %>></INFO>
                    </ENTRY>
            ' The track goes into the collection first, because playlist entries only hold a
            ' key that is resolved against collection entries.
            InsertTrack(Nothing, entry)
        End If
        ' There is no duplicate check, so a track already in the playlist gets a second entry.
        InsertTrack(playlist, entry, after)
    End Sub

    ''' <summary>
    ''' Converts a date like month/day/year to an NML file compatible date
    ''' </summary>
    ''' <param name="d"></param>
    ''' <returns></returns>
    ''' <remarks>This method avoids Traktor misinterpretations of dates due to regional config of Windows</remarks>
    Public Shared Function DateToTraktorDate(d As Date) As String
        ' Month and day are not zero-padded, so month 3 and day 5 end in "/3/5".
        Return String.Format("{0}/{1}/{2}", d.Year, d.Month, d.Day)
    End Function

    ''' <summary>
    ''' Converts an NML file compatible date format to an.NET datetime
    ''' </summary>
    ''' <param name="track">XElement with track's data</param>
    ''' <returns></returns>
    ''' <remarks>
    ''' This method avoids Traktor misinterpretations of dates due to regional config of Windows
    ''' 
    ''' track.value(info.release.date) format -> YYYY/M/D
    ''' </remarks>
    Public Shared Function TraktorDateToDate(track As XElement) As Date
        Dim tdate As String = track.<INFO>.@RELEASE_DATE

        ' Missing or slash-less dates return Nothing, which is Date.MinValue, so callers must
        ' test for that value.
        If tdate Is Nothing OrElse tdate = "" OrElse Not tdate.Contains("/") Then
            Return Nothing
        End If
        Dim values() As String = tdate.Split("/"c)

        If values.Length < 3 Then
            Return Nothing
        End If

        ' Parts beyond the third are ignored. Non-numeric or out-of-range parts throw.
        Return New DateTime(CInt(values(0)), CInt(values(1)), CInt(values(2)))
    End Function

    ''' <summary>
    ''' Get the playlist entry given a collection entry
    ''' </summary>
    ''' <param name="playlist">Only needed to avoid multiple coincidences for the same track</param>
    ''' <param name="entry">Collection entry</param>
    ''' <returns>the playlist track entry</returns>
    ''' <remarks></remarks>
    Public Shared Function CollectionEntryToPlaylistEntry(playlist As XElement, entry As XElement) As XElement
        Dim filename = NMLFile.GetTrackFileName(entry, False)
        Dim q = From i In playlist...<PRIMARYKEY>
                Where i.@KEY = filename
                Select i
        If q.Count > 0 Then
            ' Only the first match is returned. Its parent is the ENTRY holding the
            ' PRIMARYKEY.
            Return q.First.Parent
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Get the playlist entry given a collection entry
    ''' </summary>
    ''' <param name="entry">Collection entry</param>
    ''' <returns>the playlist track entry</returns>
    ''' <remarks></remarks>
    Public Function PlaylistEntryToCollectionEntry(entry As XElement) As XElement
        ' A playlist ENTRY holds its track's key in PRIMARYKEY; an entry with a LOCATION child
        ' gives the same key from it.
        Dim fileName As String = If(entry.<PRIMARYKEY>.@KEY, GetTrackFileName(entry)).Replace("/:", Path.DirectorySeparatorChar)
        Dim fname = System.IO.Path.GetFileName(fileName)
        Dim volume = Path.GetPathRoot(fileName).TrimEnd(Path.DirectorySeparatorChar)
        Dim subdirectory = String.Concat(Path.GetDirectoryName(fileName).Substring(volume.Length).Replace(Path.DirectorySeparatorChar, "/:"), "/:")

        Dim q = From track In Me.Tracks()
                Where track.<LOCATION>.@DIR.ToLower = subdirectory.ToLower AndAlso track.<LOCATION>.@FILE.ToLower = fname.ToLower AndAlso track.<LOCATION>.@VOLUME.ToLower = volume.ToLower
                Select track
        If q.Count > 0 Then
            Return q.First
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Delete a track from the collection
    ''' </summary>
    ''' <param name="entry"></param>
    ''' <remarks></remarks>
    Public Sub DeleteTrack(entry As XElement, Optional playlistsNodes As List(Of XElement) = Nothing, Optional playlist As XElement = Nothing)
        If playlist Is Nothing Then
            ' Do the remove
            Dim allPlaylistNodesWithTheFile As List(Of XElement)
            If playlistsNodes Is Nothing Then
                playlistsNodes = Me.GetPlaylistsNodes
            End If
            Dim fileName = GetTrackFileName(entry)
            ' The Parent chain goes from PRIMARYKEY through ENTRY and PLAYLIST up to NODE,
            ' which is what the recursive call expects as playlist.
            allPlaylistNodesWithTheFile = (From element In playlistsNodes...<PRIMARYKEY>
                                           Where element.@KEY = fileName
                                           Select element.Parent.Parent.Parent).ToList()
            For Each playlist In allPlaylistNodesWithTheFile
                ' A failure in one playlist is swallowed so the track is still removed from
                ' the others and from the collection.
                Try
                    ' Remove from playlist
                    DeleteTrack(entry, Nothing, playlist)
                Catch ex As Exception

                End Try
            Next
            ' An entry with no parent throws on Remove. That is swallowed, and ENTRIES is then
            ' left unchanged.
            Try
                entry.Remove()
                mCollection...<COLLECTION>.@ENTRIES -= 1
            Catch
            End Try
        Else
            Dim node As XElement = CollectionEntryToPlaylistEntry(playlist, entry)
            If node IsNot Nothing Then
                node.Remove()
            End If
            playlist...<PLAYLIST>.@ENTRIES -= 1
        End If
        mIsModified = True
    End Sub

    ''' <summary>
    ''' Get a list of the playlist nodes (not the root one, of course. We do not want to select a whole library)
    ''' </summary>
    ''' <returns></returns>
    Public Function GetPlaylistsNodes() As List(Of XElement)
        ' Playlists().@NAME is the NAME of the first NODE, the root. With NODE/SUBNODES/NODE
        ' nesting, a grandparent match selects the root's direct children.
        Return (From element In Playlists()...<NODE>
                Where element.Parent.Parent.@NAME = Playlists().@NAME
                Select element).ToList()
    End Function
#End Region

#Region "Collection Searches"
    Public Class CollectionInfo
        Private mData As String
        Private mCount As Integer

        Public Property Data As String
            Get
                Return mData
            End Get
            Set(value As String)
                ' Nothing or empty values are stored as UNKNOWN_ITEM, so Data is never empty.
                mData = If(value Is Nothing OrElse value = "", UNKNOWN_ITEM, value)
            End Set
        End Property

        Public Property Count As Integer
            Get
                Return mCount
            End Get
            Set(value As Integer)
                mCount = value
            End Set
        End Property
    End Class

    Public Function Tracks() As Collections.Generic.IEnumerable(Of XElement)
        Return mCollection...<COLLECTION>...<ENTRY>
    End Function

    Public Function MusicFolders() As Collections.Generic.IEnumerable(Of XElement)
        Return mCollection...<MUSICFOLDERS>
    End Function

    Public Function Playlists() As Collections.Generic.IEnumerable(Of XElement)
        Return mCollection...<PLAYLISTS>...<NODE>
    End Function

    ''' <summary>
    ''' Gets a list of the artists
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetArtists() As IEnumerable(Of CollectionInfo)
        ' Ordering before grouping yields groups in sorted order. Missing and empty artists
        ' form separate groups, but both display as UNKNOWN_ITEM.
        Return (From data In Me.Tracks().OrderBy(Function(n) n.@ARTIST)
                Group data By ARTIST = data.@ARTIST Into c = Group
                Select New CollectionInfo With {.Data = c.@ARTIST, .Count = c.Count})
    End Function

    Public Function GetReleases() As IEnumerable(Of CollectionInfo)
        Return (From data In Me.Tracks().OrderBy(Function(n) n.<ALBUM>.@TITLE)
                Group data By TITLE = data.<ALBUM>.@TITLE Into c = Group
                Select New CollectionInfo With {.Data = c.<ALBUM>.@TITLE, .Count = c.Count})
    End Function

    Public Function GetLabels() As IEnumerable(Of CollectionInfo)
        Return (From data In Me.Tracks().OrderBy(Function(n) n.<INFO>.@LABEL)
                Group data By LABEL = data.<INFO>.@LABEL Into c = Group
                Select New CollectionInfo With {.Data = c.<INFO>.@LABEL, .Count = c.Count})
    End Function

    Public Function GetGenres() As IEnumerable(Of CollectionInfo)
        Return (From data In Me.Tracks().OrderBy(Function(n) n.<INFO>.@GENRE)
                Group data By GENRE = data.<INFO>.@GENRE Into c = Group
                Select New CollectionInfo With {.Data = c.<INFO>.@GENRE, .Count = c.Count})
    End Function

#End Region

    Public ReadOnly Property FileName() As String
        Get
            Return mFileName
        End Get
    End Property

    Public Function CheckCollectionVersion(Optional showMessages As Boolean = True) As Boolean
        ' Only exactly version NML_SUPPORTED_VERSION passes.
        If mVersion < NML_SUPPORTED_VERSION Then
            If showMessages Then MsgBox("The collection version is older than the one for which this program was designed. It is highly recomended that you do not continue", MsgBoxStyle.Critical, "Collection version not supported")
            Return False
        ElseIf mVersion > NML_SUPPORTED_VERSION Then
            If showMessages Then MsgBox("The collection version is newer than the one for which this program was designed. It is highly recomended that you do not continue", MsgBoxStyle.Critical, "Collection version not supported")
            Return False
        End If
        Return True
    End Function

    Public Function Clone() As NMLFile
        ' The copy is made by writing to a temp file and reloading it. The clone's FileName is
        ' that temp path, so its Save and backups go to the temp folder.
        Dim tempFileName As String = My.Computer.FileSystem.GetTempFileName
        ForceSaveAs(tempFileName)
        Return New NMLFile(tempFileName)
    End Function
End Class
