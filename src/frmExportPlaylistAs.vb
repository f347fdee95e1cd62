' Exports the playlists checked in lvData as M3U and/or PLS files into the chosen folder,
' optionally copying each track file next to the playlist. The OK handler runs the PLS export
' first and then the M3U export. Both read tracks through collection.PlaylistTracks and
' NMLFile.GetTrackFileName and update the shared progress and curPlaylist fields. The Paint
' handler draws those fields inside the pRect strip that the Layout handler computes. Options are
' restored on Load and saved on FormClosing, and UpdateUIState keeps OK enabled only while an
' export can run.
Imports System.IO
Imports System.Xml.Linq

Public Class frmExportPlaylistAs
    ''' <summary>
    ''' Bounds of the progress strip; set in the Layout handler and read in the Paint handler.
    ''' </summary>
    Dim pRect As Rectangle
    ''' <summary>
    ''' Percent (0 to 100) of the playlist currently being written; the export loops set it and
    ''' Paint draws it.
    ''' </summary>
    Dim progress As Integer
    ''' <summary>
    ''' Name of the playlist being written, shown in the progress text.
    ''' </summary>
    Dim curPlaylist As String

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub tbcDstFolder_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcDstFolder.TextChanged
        UpdateUIState()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Cursor = Cursors.WaitCursor
        ' Disabling the form blocks clicks while the export loops call Application.DoEvents, so OK
        ' cannot be pressed again mid-export.
        Enabled = False

        ' PLS runs before M3U; when both are checked, the tracks copied by the PLS pass already
        ' exist, so the M3U pass skips copying them.
        If chkPLS.Checked Then
            ExportAsPLS()
        End If

        If chkM3U.Checked Then
            ExportAsM3U()
        End If

        Cursor = Cursors.Default
        Enabled = True
        ' The export subs' Close is ignored on a disabled form under Mono.
        Close()
    End Sub

    ''' <summary>
    ''' The folder text is saved as typed, even if the folder does not exist.
    ''' </summary>
    Private Sub frmExportPlaylistAs_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        settings.xpasWindowLocation = Me.Location
        settings.xpasWindowSize = Me.Size

        settings.xpasM3U = chkM3U.Checked
        settings.xpasPLS = chkPLS.Checked
        settings.xpasCopy = chkCopyTracks.Checked
        settings.xpasRelative = chkRelativePaths.Checked
        settings.xpasPath = tbcDstFolder.TextBox.Text
    End Sub

    Private Sub frmExportPlaylistAs_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' An empty location or size means nothing was saved yet, so the designer defaults are
        ' kept.
        If Not settings.xpasWindowLocation.IsEmpty Then
            Me.Location = settings.xpasWindowLocation
        End If

        If Not settings.xpasWindowSize.IsEmpty Then
            Me.Size = settings.xpasWindowSize
        End If

        chkM3U.Checked = settings.xpasM3U
        chkPLS.Checked = settings.xpasPLS
        chkCopyTracks.Checked = settings.xpasCopy
        chkRelativePaths.Checked = settings.xpasRelative

        tbcDstFolder.TextBox.Text = settings.xpasPath

        ' Forced off after the restores above, so OK stays disabled until a later folder, format
        ' or item-check change reruns UpdateUIState.
        btnOK.Enabled = False
    End Sub

    Private Sub PlaylistType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkM3U.CheckedChanged, chkPLS.CheckedChanged
        UpdateUIState()
    End Sub

    Private Sub ExportAsM3U()
        Dim NewLine As String = Environment.NewLine
        Dim i As Integer = 1

        For Each lviPlaylist As ListViewItem In lvData.CheckedItems
            ' The track counter restarts at 1 for each playlist, so progress is per playlist.
            i = 1
            ' create destination directory
            Dim strDstPath As String
            ' When copying, each playlist gets its own subfolder named after its item text, and
            ' its playlist file is written there too.
            If chkCopyTracks.Checked Then
                strDstPath = tbcDstFolder.TextBox.Text & Path.DirectorySeparatorChar & lviPlaylist.Text & Path.DirectorySeparatorChar
                Directory.CreateDirectory(strDstPath)
            Else
                strDstPath = tbcDstFolder.TextBox.Text & Path.DirectorySeparatorChar
            End If

            Dim xePlaylist As IEnumerable(Of XElement) = collection.PlaylistTracks(lviPlaylist.Tag)
            ' Enumerates the tracks once to get the total for the percentage; an empty playlist
            ' never enters the loop, so no division by zero occurs.
            Dim iCount As Integer = xePlaylist.Count
            Dim strContent As String
            curPlaylist = lviPlaylist.Text
            strContent = "#EXTM3U" & NewLine & NewLine

            For Each xeTrack As XElement In xePlaylist
                ' Writes the play time from the INFO child followed by "Artist - Title".
                strContent &= String.Format("#EXTINF:{0},{1} - {2}", _
                          xeTrack.<INFO>.@PLAYTIME, _
                          xeTrack.@ARTIST, _
                          xeTrack.@TITLE) & NewLine

                Dim trackFile As String = NMLFile.GetTrackFileName(xeTrack, True)
                If chkCopyTracks.Checked Then
                    ' Only the file name is kept, so two tracks with the same file name from
                    ' different folders map to one target, and only the first is copied.
                    Dim newTrackFile As String = strDstPath & Path.GetFileName(trackFile)
                    If chkRelativePaths.Checked Then
                        ' A bare file name resolves because the .m3u file is written into the same
                        ' folder as the copies.
                        strContent &= Path.GetFileName(newTrackFile) & NewLine & NewLine
                    Else
                        strContent &= newTrackFile & NewLine & NewLine
                    End If
                    ' Missing source files are skipped, and existing copies are not overwritten,
                    ' so re-exporting reuses earlier copies.
                    If File.Exists(trackFile) AndAlso Not File.Exists(newTrackFile) Then
                        File.Copy(trackFile, newTrackFile)
                    End If
                Else
                    strContent &= trackFile & NewLine & NewLine
                End If

                ' VB's / gives a Double that is rounded into the Integer; for example, track 1 of
                ' 3 gives 33.33, which becomes 33.
                progress = (i / iCount) * 100
                Invalidate()
                ' Invalidate only queues a repaint; DoEvents lets Paint run while the loop is
                ' still busy.
                Application.DoEvents()

                i += 1
            Next
            ' WriteAllText replaces any existing playlist file with the same name.
            File.WriteAllText(strDstPath & lviPlaylist.Text & ".m3u", strContent)
        Next
        Me.Close()
    End Sub

    Private Sub ExportAsPLS()
        Dim NewLine As String = Environment.NewLine
        Dim i As Integer = 1

        For Each lviPlaylist As ListViewItem In lvData.CheckedItems
            i = 1
            ' create destination directory
            Dim strDstPath As String
            If chkCopyTracks.Checked Then
                strDstPath = tbcDstFolder.TextBox.Text & Path.DirectorySeparatorChar & lviPlaylist.Text & Path.DirectorySeparatorChar
                Directory.CreateDirectory(strDstPath)
            Else
                strDstPath = tbcDstFolder.TextBox.Text & Path.DirectorySeparatorChar
            End If

            Dim xePlaylist As IEnumerable(Of XElement) = collection.PlaylistTracks(lviPlaylist.Tag)
            Dim iCount As Integer = xePlaylist.Count
            Dim strContent As String
            curPlaylist = lviPlaylist.Text
            strContent = "[playlist]" & NewLine
            ' The entry count is written before the loop, taken from the same count that drives
            ' progress.
            strContent &= "NumberOfEntries=" & iCount.ToString() & NewLine & NewLine

            For Each xeTrack As XElement In xePlaylist
                Dim trackFile As String = NMLFile.GetTrackFileName(xeTrack, True)
                If chkCopyTracks.Checked Then
                    Dim newTrackFile As String = strDstPath & Path.GetFileName(trackFile)
                    If chkRelativePaths.Checked Then
                        ' Entries are numbered from 1 by i, matching the Length and Title keys
                        ' below.
                        strContent &= String.Format("File{0}={1}", i, Path.GetFileName(newTrackFile)) & NewLine
                    Else
                        strContent &= String.Format("File{0}={1}", i, newTrackFile) & NewLine
                    End If
                    If File.Exists(trackFile) AndAlso Not File.Exists(newTrackFile) Then
                        File.Copy(trackFile, newTrackFile)
                    End If
                Else
                    strContent &= String.Format("File{0}={1}", i, trackFile) & NewLine
                End If

                strContent &= String.Format("Length{0}={1}", i, xeTrack.<INFO>.@PLAYTIME) & NewLine
                strContent &= String.Format("Title{0}={1} - {2}", _
                          i, _
                          xeTrack.@ARTIST, _
                          xeTrack.@TITLE) & NewLine & NewLine

                progress = (i / iCount) * 100
                Invalidate()
                Application.DoEvents()

                i += 1
            Next
            ' The trailer is appended last, with no newline after it.
            strContent &= "Version=2"
            File.WriteAllText(strDstPath & lviPlaylist.Text & ".pls", strContent)
        Next
        Me.Close()
    End Sub

    Private Sub UpdateUIState()
        ' All three must hold: the folder exists, at least one format is checked, and at least one
        ' playlist is checked.
        btnOK.Enabled = _
          Directory.Exists(tbcDstFolder.TextBox.Text) AndAlso _
          (chkM3U.Checked OrElse chkPLS.Checked) AndAlso _
          (lvData.CheckedItems.Count > 0)
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Using dlg As New FolderBrowserDialog
            With dlg
                .Description = "Select the folder where you want to save the playlist" & If(lvData.CheckedItems.Count > 1, "s", "")
                .ShowNewFolderButton = True
                ' The current text is preselected only if it is an existing folder.
                If Directory.Exists(tbcDstFolder.TextBox.Text) Then
                    .SelectedPath = tbcDstFolder.TextBox.Text
                End If
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    tbcDstFolder.TextBox.Text = .SelectedPath
                End If
            End With
        End Using
    End Sub

    Private Sub frmExportPlaylistAs_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        With e.Graphics
            ' draw outline rect
            Using pen As New Pen(Color.FromArgb(73, 72, 69))
                .DrawRectangle(pen, pRect)
            End Using

            ' Insets the inner bar 4 px from the left and 3 px from the top, making it 8 px
            ' narrower and 5 px shorter.
            Dim rp As Rectangle = pRect
            rp.X += 4
            rp.Y += 3
            rp.Width -= 8
            rp.Height -= 5

            ' draw solid rect
            rp.Width = CInt((progress / 100) * rp.Width)
            Using brush As New SolidBrush(Color.FromArgb(70, 64, 49))
                .FillRectangle(brush, rp)
            End Using

            ' Text is drawn only once progress is above zero, so an idle form shows only the
            ' outline.
            If progress > 0 Then
                ' draw text
                Using brush As New SolidBrush(Me.ForeColor)
                    Dim format As New StringFormat(StringFormatFlags.NoWrap)
                    format.Alignment = StringAlignment.Near

                    ' rp.X is absolute here (pRect.X + 4), so for pRect.X = 12 the text width
                    ' becomes pRect.Width - 32.
                    rp.Width = pRect.Width - (rp.X * 2)
                    rp.X += 2
                    rp.Y += 3
                    .DrawString(String.Format("Saving '{0}': {1}%", curPlaylist, progress), Me.Font, brush, rp, format)
                End Using
            End If
        End With
    End Sub

    Private Sub frmExportPlaylistAs_Layout(sender As Object, e As LayoutEventArgs) Handles Me.Layout
        ' The progress bar takes the free strip left of the buttons.
        pRect = New Rectangle(lvData.Left, btnCancel.Top, btnCancel.Left - 6 - lvData.Left, btnCancel.Height)
    End Sub

    Private Sub chkCopyTracks_CheckedChanged(sender As Object, e As EventArgs) Handles chkCopyTracks.CheckedChanged
        ' The exports read the relative-paths option only when copying, so it is enabled only
        ' then.
        chkRelativePaths.Enabled = chkCopyTracks.Checked
    End Sub

    Private Sub lvData_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles lvData.ItemChecked
        ' Checking or unchecking a playlist changes whether OK can be enabled.
        UpdateUIState()
    End Sub
End Class
