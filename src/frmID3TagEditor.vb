' Edits the catalogue data of one or more tracks held as XElement entries, and can read or write
' the Id3v2 tags of their audio files. Setting Entries refills the form. FillUI then passes every
' entry through SetData, which keeps a field only where the entries agree and records clashing
' controls in ignoreControls. OK runs ApplyChanges, which renames a single track's file, repoints
' playlist keys and then copies each ticked field into every entry. After that it optionally runs
' WriteTags. Date fields are entered as separate year, month and day boxes, and the whole date
' text is split into them by a TextChanged handler.
Imports TagLib

Public Class frmID3TagEditor

#Region "Ctor"
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Runs after InitializeComponent because it sets properties on designer-created controls.
        InitializeUI()
    End Sub

#End Region


#Region "Public Methods & Functions"
    ''' <summary>
    ''' The setter refills the whole form, so assign only a list with at least one entry, because
    ''' UpdateUI and ApplyChanges read mEntries(0).
    ''' </summary>
    Public Property Entries() As List(Of XElement)
        Get
            Return mEntries
        End Get
        Set(ByVal value As List(Of XElement))
            mEntries = value
            UpdateUI()
        End Set
    End Property

#End Region

#Region "Private Methods & Functions"
    Private Sub InitializeUI()
        tbcCatalogNumber.TextBox.TextAlign = HorizontalAlignment.Center
        tbcTrackNumber.TextBox.TextAlign = HorizontalAlignment.Center
        tbcReleasedDay.TextBox.TextAlign = HorizontalAlignment.Center
        tbcReleasedMonth.TextBox.TextAlign = HorizontalAlignment.Center
        tbcReleasedYear.TextBox.TextAlign = HorizontalAlignment.Center
        tbcPlaycount.TextBox.TextAlign = HorizontalAlignment.Center
        tbcBPM.TextBox.TextAlign = HorizontalAlignment.Center
        tbcLastPlayedYear.TextBox.TextAlign = HorizontalAlignment.Center
        tbcLastPlayedMonth.TextBox.TextAlign = HorizontalAlignment.Center
        tbcLastPlayedDay.TextBox.TextAlign = HorizontalAlignment.Center
        tbcImportedYear.TextBox.TextAlign = HorizontalAlignment.Center
        tbcImportedMonth.TextBox.TextAlign = HorizontalAlignment.Center
        tbcImportedDay.TextBox.TextAlign = HorizontalAlignment.Center

        ' Each list is the distinct, sorted values found across the collection's tracks, with
        ' tracks that lack the attribute dropped. For example, albums "X", "X", "Y" and one with
        ' no album give X, Y.
        cbcReleases.SetItems((From data In collection.Tracks() _
                              Order By data.<ALBUM>.@TITLE _
                              Group By TITLE = data.<ALBUM>.@TITLE Into g = Group _
                              Select TITLE _
                              Where TITLE IsNot Nothing).ToList)
        cbcArtists.SetItems((From data In collection.Tracks() _
                             Order By data.@ARTIST _
                             Group By ARTIST = data.@ARTIST Into g = Group _
                             Select ARTIST _
                             Where ARTIST IsNot Nothing).ToList)
        cbcLabels.SetItems((From data In collection.Tracks() _
                            Order By data.<INFO>.@LABEL _
                            Group By LABEL = data.<INFO>.@LABEL Into g = Group _
                            Select LABEL _
                            Where LABEL IsNot Nothing).ToList)
        cbcGenres.SetItems((From data In collection.Tracks() _
                            Order By data.<INFO>.@GENRE _
                            Group By GENRE = data.<INFO>.@GENRE Into g = Group _
                            Select GENRE _
                            Where GENRE IsNot Nothing).ToList)

        ' Setting the full date text, as FillUI does, fans the value out into the Year, Month and
        ' Day boxes that ApplyChanges reads back.
        AddHandler tbcReleased.TextBox.TextChanged, AddressOf UpdateDateFields
        AddHandler tbcImported.TextBox.TextChanged, AddressOf UpdateDateFields
        AddHandler tbcLastPlayed.TextBox.TextChanged, AddressOf UpdateDateFields

        ' Key
        cbcKey.ListBox.Items.AddRange(New String() {"1A", "1B", "2A", "2B", "3A", "3B", "4A", "4B", "5A", "5B", "6A", "6B", "7A", "7B", "8A", "8B", "9A", "9B", "10A", "10B", "11A", "11B", "12A", "12B"})
    End Sub

    Private Sub UpdateUI()
        ' Each refill starts over, so a field that clashed in an earlier load can be filled again.
        ignoreControls.Clear()

        ' First Deselect all CheckBoxes & Textboxes
        For Each chk In Me.Controls.OfType(Of CheckBox)()
            ' The tag-update box keeps its state across Restore; every other box starts unticked
            ' and is ticked again by SetData.
            If Not chk.Name = chkUpdateTags.Name Then chk.Checked = False
        Next
        ' Text is emptied because SetData treats an empty box as not yet set by any entry.
        For Each tbc In Me.Controls.OfType(Of selmelorTextBoxContainer)()
            tbc.TextBox.Text = ""
        Next
        For Each cbc In Me.Controls.OfType(Of selmelorComboBoxContainer)()
            cbc.TextBox.Text = ""
        Next

        For Each entry As XElement In mEntries
            FillUI(entry)
        Next

        ' Only the first entry's file is checked, so with several tracks the buttons follow that
        ' one file.
        btnReadTags.Enabled = System.IO.File.Exists(NMLFile.GetTrackFileName(mEntries(0), True))
        btnWriteTags.Enabled = btnReadTags.Enabled

        If mEntries.Count = 1 Then
            Dim filePath As String = NMLFile.GetTrackFileName(mEntries(0), True)
            ' For example, a path C:\Music\a.mp3 gives C:\Music, a and mp3; ApplyChanges joins
            ' these parts again to build the new path.
            tbcFilePath.TextBox.Text = System.IO.Path.GetDirectoryName(filePath)
            tbcFileName.TextBox.Text = System.IO.Path.GetFileNameWithoutExtension(filePath)
            tbcFileExtension.TextBox.Text = System.IO.Path.GetExtension(filePath).Replace(".", "")
            tbcFileName.TextBox.ReadOnly = False
        Else
            tbcFilePath.TextBox.Text = "(multiple tracks)"
            tbcFileName.TextBox.ReadOnly = True
        End If
        tbcFileExtension.TextBox.Cursor = Cursors.Arrow
        tbcFileExtension.TextBox.ReadOnly = True
        tbcFilePath.TextBox.Cursor = Cursors.Arrow
        tbcFilePath.TextBox.ReadOnly = True

        ' In test mode every editable control and button is disabled, and only Cancel is
        ' re-enabled so the dialog can still be closed.
        If settings.testMode Then
            For Each ctrl In Me.Controls
                If TypeOf ctrl Is selmelorTextBoxContainer Then CType(ctrl, selmelorTextBoxContainer).Enabled = False
                If TypeOf ctrl Is selmelorComboBoxContainer Then CType(ctrl, selmelorComboBoxContainer).Enabled = False
                If TypeOf ctrl Is Button Then CType(ctrl, Button).Enabled = False
                If TypeOf ctrl Is CheckBox Then CType(ctrl, CheckBox).Enabled = False
            Next
            btnCancel.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Called once per entry. Values that agree across entries survive, and the first differing
    ''' value clears its field.
    ''' </summary>
    Private Sub FillUI(ByVal entry As XElement)
        SetData(tbcTitle, entry.@TITLE)
        SetData(cbcReleases, entry.<ALBUM>.@TITLE)
        SetData(cbcArtists, entry.@ARTIST)
        SetData(tbcRemixer, entry.<INFO>.@REMIXER)
        SetData(tbcProducer, entry.<INFO>.@PRODUCER)
        SetData(tbcComment, entry.<INFO>.@COMMENT)
        SetData(tbcMix, entry.<INFO>.@MIX)
        SetData(cbcLabels, entry.<INFO>.@LABEL)
        SetData(tbcTrackNumber, entry.<ALBUM>.@TRACK)
        SetData(tbcCatalogNumber, entry.<INFO>.@CATALOG_NO)
        SetData(tbcReleased, entry.<INFO>.@RELEASE_DATE)
        SetData(cbcGenres, entry.<INFO>.@GENRE)
        ' RANKING is scaled down by 51 for the rating control. For example, 153 / 51 gives 3, and
        ' ApplyChanges multiplies by 51 again to store 153.
        SetData(rtgRating, CInt(entry.<INFO>.@RANKING) / 51)
        SetData(tbcPlaycount, entry.<INFO>.@PLAYCOUNT)
        SetData(tbcBPM, entry.<TEMPO>.@BPM)
        SetData(tbcLastPlayed, entry.<INFO>.@LAST_PLAYED)
        SetData(cbcKey, entry.<INFO>.@KEY)
        SetData(tbcComment2, entry.<INFO>.@RATING)
        SetData(tbcImported, entry.<INFO>.@IMPORT_DATE)

    End Sub

    ''' <summary>
    ''' Merges one entry's value into a control. The box is filled and its tick set if the box is
    ''' empty, already holds the same text, or force is set. Otherwise the box is cleared, unticked
    ''' and added to ignoreControls, so later entries skip it. For example, genres House, empty,
    ''' House end as House ticked, while House then Techno end blank and unticked. A rating of 0
    ''' counts as empty in the same way.
    ''' </summary>
    Private Sub SetData(ByVal ctrl As Control, ByVal text As String, Optional ByVal force As Boolean = False)
        If ignoreControls.Contains(ctrl) Then Exit Sub

        If text Is Nothing Then text = ""
        If TypeOf ctrl Is selmelorTextBoxContainer Then
            Dim tbc As selmelorTextBoxContainer = CType(ctrl, selmelorTextBoxContainer)
            Dim chk As CheckBox = GetCheckBox(tbc.Name)
            If force OrElse tbc.TextBox.Text = "" OrElse tbc.TextBox.Text = text Then
                tbc.TextBox.Text = text
                chk.Checked = True
            Else
                ignoreControls.Add(ctrl)
                tbc.TextBox.Text = ""
                chk.Checked = False
            End If
        ElseIf TypeOf ctrl Is selmelorComboBoxContainer Then
            Dim tbc As selmelorComboBoxContainer = CType(ctrl, selmelorComboBoxContainer)
            Dim chk As CheckBox = GetCheckBox(tbc.Name)
            If force OrElse tbc.TextBox.Text = "" OrElse tbc.TextBox.Text = text Then
                tbc.TextBox.Text = text
                chk.Checked = True
            Else
                ignoreControls.Add(ctrl)
                tbc.TextBox.Text = ""
                chk.Checked = False
            End If
        ElseIf TypeOf ctrl Is selmelorRating Then
            Dim rating As selmelorRating = CType(ctrl, selmelorRating)
            Dim chk As CheckBox = chkRating
            ' The text arrives as a number; CInt turns it back into the whole-star value the
            ' control holds.
            If force OrElse rating.Value = 0 OrElse rating.Value = CInt(text) Then
                rating.Value = CInt(text)
                chk.Checked = True
            Else
                ignoreControls.Add(ctrl)
                rating.Value = 0
                chk.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps a field control to its tick box by swapping the three-letter prefix for "chk" and
    ''' dropping a trailing s. For example, tbcTitle gives chkTitle and cbcReleases gives
    ''' chkRelease.
    ''' </summary>
    Private Function GetCheckBox(ByVal ctrlName As String) As CheckBox
        Dim chkName As String = String.Concat("chk", ctrlName.Substring(3))
        If chkName.EndsWith("s") Then chkName = chkName.Substring(0, chkName.Length - 1)

        ' Returns Nothing when no control has that name.
        Dim ctrl = From c In Me.Controls.Cast(Of Control)() Where c.Name = chkName
        If ctrl.Count > 0 Then
            Return CType(ctrl.First, CheckBox)
        End If

        Return Nothing
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' A False result means the name was rejected or the rename failed; the dialog then stays
        ' open with the entries untouched.
        If Not ApplyChanges() Then Exit Sub

        ' Tags are written after ApplyChanges, so the entries already carry any new file name when
        ' their paths are resolved.
        If chkUpdateTags.Checked Then WriteTags()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shared handler for the three full-date boxes. The sender is the inner TextBox, and its
    ''' parent container's name selects the part boxes.
    ''' </summary>
    Private Sub UpdateDateFields(ByVal sender As Object, ByVal e As EventArgs)
        Dim tbcContainer As selmelorTextBoxContainer = CType(CType(sender, Windows.Forms.TextBox).Parent, selmelorTextBoxContainer)
        Dim text As String = tbcContainer.TextBox.Text

        If Not text = "" Then
            ' Expects year/month/day order. For example, "2010/5/3" puts 2010, 5 and 3 into the
            ' Year, Month and Day boxes. Clearing the box leaves the parts as they were.
            Dim dateValues() As String = text.Split("/".ToCharArray)
            GetTextBox(tbcContainer.Name, "Year").TextBox.Text = dateValues(0)
            GetTextBox(tbcContainer.Name, "Month").TextBox.Text = dateValues(1)
            GetTextBox(tbcContainer.Name, "Day").TextBox.Text = dateValues(2)
        End If
    End Sub

    ''' <summary>
    ''' Builds a name such as tbcReleased + Year = tbcReleasedYear and returns that container, or
    ''' Nothing.
    ''' </summary>
    Private Function GetTextBox(ByVal prefix As String, ByVal suffix As String) As selmelorTextBoxContainer
        Dim ctrlName As String = String.Concat(prefix, suffix)
        Dim ctrl = From c In Me.Controls.Cast(Of Control)() Where c.Name = ctrlName
        If ctrl.Count > 0 Then
            Return CType(ctrl.First, selmelorTextBoxContainer)
        Else
            Return Nothing
        End If
    End Function

    Private Sub btnRestore_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRestore.Click
        ' Discards unsaved edits by refilling the form from the entries, which ApplyChanges has
        ' not yet changed.
        UpdateUI()
    End Sub

    Private Function ApplyChanges() As Boolean
        ' A single track is renamed before any field is written, so an invalid name or a failed
        ' rename leaves the entries as they were. This is the key its playlist entries hold.
        Dim oldFileName As String = NMLFile.GetTrackFileName(mEntries(0))

        ' Validate FileName
        Dim newFileName = String.Format("{0}.{1}", tbcFileName.TextBox.Text, tbcFileExtension.TextBox.Text)
        ' Rejects any of the characters Windows forbids in file names before anything is touched.
        For Each chr As Char In "\/:*?""<>|"
            If newFileName.Contains(chr) Then
                MsgBox(String.Concat("The file name cannot contain the '", chr, "' character"), MsgBoxStyle.Information, "Invalid File Name")
                Return False
            End If
        Next
        Dim newPath = String.Format("{0}{1}{2}", tbcFilePath.TextBox.Text, System.IO.Path.DirectorySeparatorChar, newFileName)

        ' Rename File in NML, if necessary. With several tracks nothing is renamed, and the
        ' file-name boxes, empty and read-only then, are ignored.
        If mEntries.Count = 1 AndAlso Not mEntries(0).<LOCATION>.@FILE = newFileName Then
            ' Rename File on HDD, if necessary. A name that is taken or a locked file keeps the
            ' dialog open, and the playlists keep the old key.
            Try
                System.IO.File.Move(NMLFile.GetTrackFileName(mEntries(0), True), newPath)
            Catch ex As Exception When TypeOf ex Is System.IO.IOException OrElse TypeOf ex Is UnauthorizedAccessException
                MsgBox(ex.Message, MsgBoxStyle.Information, "Invalid File Name")
                Return False
            End Try

            ' Update Playlist-Info
            For Each trk In From t In collection.Playlists()...<PLAYLIST>...<ENTRY> Where t.<PRIMARYKEY>.@KEY = oldFileName
                ' Playlist keys store the path with each separator written as "/:". For example,
                ' C:\Music\b.mp3 becomes C:/:Music/:b.mp3.
                trk.<PRIMARYKEY>.@KEY = newPath.Replace(System.IO.Path.DirectorySeparatorChar, "/:")
            Next

            ' Only the name part is stored here; the directory is unchanged by a rename.
            mEntries(0).<LOCATION>.@FILE = newFileName
        End If

        ' Only ticked fields are copied, and each one overwrites that field in every entry.
        ' Unticked fields keep each entry's own value, so mixed values survive a multi-track edit.
        For Each entry In mEntries
            If chkTitle.Checked Then entry.@TITLE = tbcTitle.TextBox.Text
            If chkRelease.Checked Then entry.<ALBUM>.@TITLE = cbcReleases.TextBox.Text
            If chkArtist.Checked Then entry.@ARTIST = cbcArtists.TextBox.Text
            If chkRemixer.Checked Then entry.<INFO>.@REMIXER = tbcRemixer.TextBox.Text
            If chkProducer.Checked Then entry.<INFO>.@PRODUCER = tbcProducer.TextBox.Text
            If chkComment.Checked Then entry.<INFO>.@COMMENT = tbcComment.TextBox.Text
            If chkMix.Checked Then entry.<INFO>.@MIX = tbcMix.TextBox.Text
            If chkLabel.Checked Then entry.<INFO>.@LABEL = cbcLabels.TextBox.Text
            If chkTrackNumber.Checked Then entry.<ALBUM>.@TRACK = tbcTrackNumber.TextBox.Text
            If chkCatalogNumber.Checked Then entry.<INFO>.@CATALOG_NO = tbcCatalogNumber.TextBox.Text
            ' Dates are rebuilt from the three part boxes, not from the full-date box, in
            ' year/month/day order.
            If chkReleased.Checked Then entry.<INFO>.@RELEASE_DATE = String.Format("{0}/{1}/{2}", tbcReleasedYear.TextBox.Text, tbcReleasedMonth.TextBox.Text, tbcReleasedDay.TextBox.Text)
            If chkGenre.Checked Then entry.<INFO>.@GENRE = cbcGenres.TextBox.Text
            If chkRating.Checked Then entry.<INFO>.@RANKING = (rtgRating.Value * 51).ToString()
            If chkPlaycount.Checked Then entry.<INFO>.@PLAYCOUNT = tbcPlaycount.TextBox.Text
            If chkBPM.Checked Then entry.<TEMPO>.@BPM = tbcBPM.TextBox.Text
            If chkLastPlayed.Checked Then entry.<INFO>.@LAST_PLAYED = String.Format("{0}/{1}/{2}", tbcLastPlayedYear.TextBox.Text, tbcLastPlayedMonth.TextBox.Text, tbcLastPlayedDay.TextBox.Text)
            If chkKey.Checked Then entry.<INFO>.@KEY = cbcKey.TextBox.Text
            If chkComment2.Checked Then entry.<INFO>.@RATING = tbcComment2.TextBox.Text
            If chkImported.Checked Then entry.<INFO>.@IMPORT_DATE = String.Format("{0}/{1}/{2}", tbcImportedYear.TextBox.Text, tbcImportedMonth.TextBox.Text, tbcImportedDay.TextBox.Text)
        Next

        Return True
    End Function

    Private Sub btnReadTags_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadTags.Click
        ReadTags()
    End Sub

    Private Sub btnWriteTags_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteTags.Click
        WriteTags()
    End Sub

    Private Sub frmID3TagEditor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saved on every close, including Cancel, and restored by the Load handler.
        settings.id3eWindowLocation = Me.Location
        settings.id3eWindowSize = Me.Size
    End Sub

    Private Sub frmID3TagEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Empty settings mean nothing was saved yet, so the designer's position and size are kept.
        If Not settings.id3eWindowLocation.IsEmpty Then Me.Location = settings.id3eWindowLocation
        If Not settings.id3eWindowSize.IsEmpty Then Me.Size = settings.id3eWindowSize
    End Sub

    ''' <summary>
    ''' Overlays tag values onto the form without touching the entries; the values are only stored
    ''' if OK is pressed with the fields ticked. Controls already in ignoreControls stay skipped.
    ''' Force lets a file's value replace what the form shows, so with several files the last file
    ''' that has a tag wins.
    ''' </summary>
    Private Sub ReadTags()
        For Each entry In mEntries
            Dim fileName As String = NMLFile.GetTrackFileName(entry, True)
            If Not System.IO.File.Exists(fileName) Then Continue For

            Dim id3v2Tag As Id3v2.Tag = CType(TagLib.File.Create(fileName).GetTag(TagTypes.Id3v2), Id3v2.Tag)
            ' A file without an Id3v2 tag has nothing to read.
            If id3v2Tag Is Nothing Then Continue For
            SetData(tbcTitle, id3v2Tag.Title, True)
            SetData(cbcReleases, id3v2Tag.Album, True)
            SetData(cbcArtists, id3v2Tag.FirstAlbumArtist, True)
            SetData(cbcGenres, id3v2Tag.FirstGenre, True)
            ' A track number of 0 means unset and is shown as an empty box.
            SetData(tbcTrackNumber, CStr(IIf(id3v2Tag.Track = 0, "", id3v2Tag.Track)), True)
            SetData(tbcBPM, id3v2Tag.BeatsPerMinute, True)
            SetData(tbcComment, id3v2Tag.Comment, True)
            ' The key is merged without force, so a file key that differs from the form's key
            ' clears the key field instead of replacing it.
            Dim frames = From k In id3v2Tag.GetFrames() Where k.FrameId.ToString() = "TKEY"
            If frames.Count > 0 Then
                SetData(cbcKey, frames.First.ToString, False)
            End If

            Dim popularimeterFrames = From f In id3v2Tag.GetFrames() Where TypeOf f Is Id3v2.PopularimeterFrame
            If popularimeterFrames.Count > 0 Then
                Dim frame As Id3v2.PopularimeterFrame = CType(popularimeterFrames(0), Id3v2.PopularimeterFrame)
                ' The popularimeter rating goes through the same division by 51 as RANKING in
                ' FillUI.
                SetData(rtgRating, frame.Rating / 51, True)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes the ticked fields into every existing file's Id3v2 tag and saves each file in turn.
    ''' Entries whose file is missing are skipped.
    ''' </summary>
    Private Sub WriteTags()
        For Each entry In mEntries
            Dim fileName As String = NMLFile.GetTrackFileName(entry, True)
            If Not System.IO.File.Exists(fileName) Then Continue For

            Dim file As TagLib.File = TagLib.File.Create(fileName)
            ' A file without an Id3v2 tag gets one; a file that can hold none (M4A, OGG, WMA) is
            ' left as it is.
            Dim id3v2Tag As Id3v2.Tag = CType(file.GetTag(TagTypes.Id3v2, True), Id3v2.Tag)
            If id3v2Tag Is Nothing Then Continue For

            If chkTitle.Checked Then id3v2Tag.Title = tbcTitle.TextBox.Text
            If chkRelease.Checked Then id3v2Tag.Album = cbcReleases.TextBox.Text
            ' Artist and genre replace the whole list in the tag with a single value; ReadTags
            ' reads back only the first.
            If chkArtist.Checked Then id3v2Tag.AlbumArtists = New String() {cbcArtists.TextBox.Text}
            If chkGenre.Checked Then id3v2Tag.Genres = New String() {cbcGenres.TextBox.Text}
            ' Val reads the leading number, so "7 of 12" gives 7 and an empty box gives 0.
            If chkTrackNumber.Checked Then id3v2Tag.Track = CUInt(CInt(Val(tbcTrackNumber.TextBox.Text)))
            If chkBPM.Checked Then id3v2Tag.BeatsPerMinute = CUInt(CInt(Val(tbcBPM.TextBox.Text)))
            If chkComment.Checked Then id3v2Tag.Comment = tbcComment.TextBox.Text
            ' The key has no typed property, so it is stored as the raw TKEY text frame that
            ' ReadTags looks up.
            If chkKey.Checked Then id3v2Tag.SetTextFrame(ByteVector.FromString("TKEY", StringType.UTF8), New String() {cbcKey.TextBox.Text})
            file.Save()
        Next
    End Sub
#End Region

    ''' <summary>
    ''' The entries being edited. Changes made in ApplyChanges go straight into these XElements.
    ''' </summary>
    Private mEntries As List(Of XElement)
    ''' <summary>
    ''' Controls whose value clashed between entries during the current fill. SetData skips them
    ''' until UpdateUI clears the list.
    ''' </summary>
    Private ignoreControls As New List(Of Control)
End Class
