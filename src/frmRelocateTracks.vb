' Finds tracks in the collection whose files no longer exist on disk, and lets the user name
' folders where those files may now be. On load it works on col, taken from collection.Clone. It
' lists the missing tracks through the owner form and waits for the owner's DoneAddingItems event
' before counting rows. Adding, editing or removing a folder reruns ReCheckItems, which looks for
' each missing track in the listed folders and updates its path in col when the file is found. The
' Paint handler draws progress inside a rectangle computed on Layout, using the progress and
' curItem fields that the recheck sets.
Imports System.IO
Imports System.Xml.Linq
Imports System.Collections.Generic

Public Class frmRelocateTracks
    Private mainForm As frmMain
    ''' <summary>
    ''' Working collection; every path update lands here and reaches collection's file name only
    ''' through OK.
    ''' </summary>
    Private col As NMLFile
    Private isRechecking As Boolean
    ''' <summary>
    ''' Row count of lvTracks, set when the owner reports adding is done; it is the divisor for the
    ''' missing-tracks percentage.
    ''' </summary>
    Private totalItems As Integer
    Private pRect As Rectangle
    ''' <summary>
    ''' Percent of rows passed in the current recheck; the value 0 hides the progress text in Paint.
    ''' </summary>
    Private progress As Integer
    ''' <summary>
    ''' Last row reported during a recheck; its subitems become the progress text.
    ''' </summary>
    Private curItem As ListViewItem

    Private Sub frmRelocateTracks_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        settings.rmtWindowLocation = Me.Location
        settings.rmtWindowSize = Me.Size
        settings.rmtSplit = scPanel.SplitterDistance
        ' The owner keeps raising DoneAddingItems after this form closes, so the handler is
        ' detached here.
        RemoveHandler mainForm.DoneAddingItems, AddressOf DoneAddingItems
    End Sub

    Private Sub frmRelocateTracks_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not settings.rmtWindowLocation.IsEmpty Then Me.Location = settings.rmtWindowLocation
        If Not settings.rmtWindowSize.IsEmpty Then Me.Size = settings.rmtWindowSize
        ' The stored split is tested as a Boolean, so a stored 0 leaves the designer distance in
        ' place.
        If settings.rmtSplit Then scPanel.SplitterDistance = settings.rmtSplit

        col = collection.Clone
        ' A track counts as missing when the file named by GetTrackFileName(entry, True) does not
        ' exist.
        Dim missingTracks As IEnumerable(Of XElement) = (From entry As XElement In col.Tracks() _
                                                         Where Not File.Exists _
                                                              (NMLFile.GetTrackFileName(entry, True)) _
                                                         Select entry)
        mainForm = Me.Owner
        mainForm.AddColumns(lvTracks)
        ' Totals are not read here; they are set in DoneAddingItems when the owner raises it.
        mainForm.AddItems(lvTracks, missingTracks, True)
        AddHandler mainForm.DoneAddingItems, AddressOf DoneAddingItems

        lvFolders.Columns.Add("Name")
        lvFolders.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        SetButtonsState()
    End Sub

    Private Sub DoneAddingItems()
        totalItems = lvTracks.Items.Count
        ' Missing rows are retested against the disk rather than taken from the load query.
        UpdateMissingTracksCount(GetMissingItems.Count)
    End Sub
    Private Sub UpdateMissingTracksCount(ByVal num As Integer)
        ' For example, 250 missing of 1,000 rows shows "Missing Tracks: 250 (25%)".
        lblMissingTracks.Text = String.Format("Missing Tracks: {0:n0} ({1:0}%)", num, (num / totalItems) * 100)
    End Sub

    Private Function GetMissingItems() As List(Of ListViewItem)
        ' Each row's Tag is treated as the track element, the same element that ReCheckItems casts
        ' and updates.
        Return (From i As ListViewItem In lvTracks.Items _
             Where Not File.Exists _
                  (NMLFile.GetTrackFileName(i.Tag, True)) _
             Select i).ToList
    End Function
    Private Sub ReCheckItems()
        ' The query is deferred, so folder texts are re-read for every track; buttons are disabled
        ' so the list cannot change meanwhile.
        Dim newLocations As IEnumerable(Of String) = (From f As ListViewItem In lvFolders.Items Select f.Text)
        Dim missingItems As List(Of ListViewItem) = GetMissingItems()
        Dim itemsLeft As Integer = missingItems.Count
        isRechecking = True
        SetButtonsState()

        Me.Cursor = Cursors.AppStarting
        ' Only the FILE attribute of LOCATION is joined to each folder; the first folder in list
        ' order that holds it wins, and Exit For skips the rest.
        For Each mItem As ListViewItem In missingItems
            For Each newLocation As String In newLocations
                Dim e As XElement = mItem.Tag
                If File.Exists(Path.Combine(newLocation, e.<LOCATION>.@FILE)) Then
                    NMLFile.UpdateTrackPath(e, newLocation, col)
                    itemsLeft -= 1
                    Exit For
                End If
            Next
            ' Rows at index 0, 100, 200 and so on report progress; for example, index 300 of 1,200
            ' rows gives 25. DoEvents lets Paint run while this loop holds the UI thread.
            If mItem.Index Mod 100 = 0 Then
                curItem = mItem
                progress = mItem.Index / lvTracks.Items.Count * 100
                ' The list is redrawn only when the reported row lies within 100 rows below the
                ' top visible row.
                If mItem.Index >= lvTracks.TopItem.Index AndAlso mItem.Index <= lvTracks.TopItem.Index + 100 Then
                    lvTracks.Refresh()
                End If
                UpdateMissingTracksCount(itemsLeft)
                Me.Invalidate()
                Application.DoEvents()
            End If
        Next
        ' The final count is shown, and progress 0 clears the progress text on the next paint.
        UpdateMissingTracksCount(itemsLeft)
        progress = 0
        Me.Invalidate()
        lvTracks.Refresh()
        isRechecking = False
        SetButtonsState()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub SetButtonsState()
        ' Edit and Remove need a selected folder and no recheck in progress.
        Dim hasSelectedFolderItems As Boolean = (lvFolders.SelectedItems.Count > 0) And Not isRechecking
        btnEdit.Enabled = hasSelectedFolderItems
        btnRemove.Enabled = hasSelectedFolderItems
        btnAdd.Enabled = Not isRechecking
        btnOK.Enabled = Not isRechecking
        btnCancel.Enabled = Not isRechecking
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel deletes the file at col.FileName, discarding the working copy.
        File.Delete(col.FileName)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        col.SaveAs(collection.FileName, False)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub lvFolders_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvFolders.SelectedIndexChanged
        SetButtonsState()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Using fbd As New FolderBrowserDialog
            With fbd
                .Description = "Select the new location for the selected folder"
                ' The first selected folder seeds the browser, but every selected row receives the
                ' chosen path.
                .SelectedPath = lvFolders.SelectedItems(0).Text
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    For Each lItem As ListViewItem In lvFolders.SelectedItems
                        ' The trailing separator matches the form that btnAdd passes; Path.Combine
                        ' accepts either form.
                        lItem.Text = .SelectedPath & Path.DirectorySeparatorChar
                    Next
                    lvFolders.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
                    ReCheckItems()
                End If
            End With
        End Using

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Using fbd As New FolderBrowserDialog
            With fbd
                .Description = "Select the new location for the selected folder"
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    AddRecursiveFolders(.SelectedPath & Path.DirectorySeparatorChar)
                    lvFolders.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
                    ReCheckItems()
                End If
            End With
        End Using
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' The first selected row is removed repeatedly because each removal changes SelectedItems.
        Do While lvFolders.SelectedItems.Count > 0
            lvFolders.SelectedItems(0).Remove()
        Loop
        SetButtonsState()

        ReCheckItems()
    End Sub

    Private Sub RemoveEmptyFolders()
        Dim emptyFolders As New List(Of ListViewItem)
        For Each folder As ListViewItem In lvFolders.Items
            Dim dir As New DirectoryInfo(folder.Text)
            If dir.GetFiles.Count = 0 Then emptyFolders.Add(folder)
        Next
        For Each emptyFolder As ListViewItem In emptyFolders
            lvFolders.RemoveItem(emptyFolder)
        Next
    End Sub

    Private Sub AddRecursiveFolders(ByVal folder As String)
        ' An exact text match returns early, which also skips walking that folder's subfolders.
        If (From i As ListViewItem In lvFolders.Items
            Where i.Text = folder
            Select i).Count > 0 Then Return

        Dim folderInfo As New DirectoryInfo(folder)

        Dim hasFiles As Boolean = False
        ' A folder is listed only if it directly holds a file with a supported extension; its
        ' subfolders are walked either way.
        For Each sft As String In supportedFileTypes
            If folderInfo.GetFiles("*." & sft).Count > 0 Then
                hasFiles = True
                Exit For
            End If
        Next
        If hasFiles Then
            lvFolders.Items.Add(folder)
        End If

        For Each f As DirectoryInfo In folderInfo.GetDirectories
            ' A subfolder that may not be read is passed over with its own subfolders.
            Try
                AddRecursiveFolders(f.FullName)
            Catch ex As UnauthorizedAccessException
            End Try
        Next
    End Sub


    Private Sub frmRelocateTracks_Layout(ByVal sender As Object, ByVal e As LayoutEventArgs) Handles Me.Layout
        ' The progress bar takes the free strip left of the buttons.
        pRect = New Rectangle(scPanel.Left, btnCancel.Top, btnCancel.Left - 6 - scPanel.Left, btnCancel.Height)
    End Sub

    Private Sub frmRelocateTracks_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim g As Graphics = e.Graphics
        Using p As New Drawing.Pen(Color.FromArgb(73, 72, 69))
            g.DrawRectangle(p, pRect)
        End Using

        ' The bar is inset 4 pixels left, 3 top, 4 right and 2 bottom, then scaled; a
        ' 408-pixel-wide pRect at progress 25 fills 100 pixels.
        Dim r As Rectangle = pRect
        r.X += 4
        r.Y += 3
        r.Width -= 8
        r.Height -= 5
        r.Width *= (progress / 100)

        Using sb As New SolidBrush(Color.FromArgb(70, 64, 49))

            g.FillRectangle(sb, r)
        End Using
        If progress > 0 Then
            Using sb As New SolidBrush(Me.ForeColor)
                Dim sf As New StringFormat(StringFormatFlags.NoWrap)
                sf.Alignment = StringAlignment.Near
                Dim sR As Rectangle = r
                sR.Width = pRect.Width - sR.X * 2
                sR.X += 2
                sR.Y += 3
                ' Shows the third and then the second column text of curItem, in the column order
                ' set by AddColumns.
                g.DrawString(String.Format(Globalization.CultureInfo.CurrentCulture, "Processing ({2}%): {0} - {1}", curItem.SubItems(2).Text, curItem.SubItems(1).Text, progress), Me.Font, sb, sR, sf)
            End Using
        End If
    End Sub
End Class
