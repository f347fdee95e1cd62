' Lets the user pick a Traktor .nml collection, group its track file paths into top-level source
' folders, map each folder to a local folder, and then rewrite the track paths and save the result
' to the file named by collection.FileName. Browsing loads impCol and fills rootPaths, which maps
' each source root to its local root. The list view shows the same pairs, and Edit and Reset keep
' both in step. OK reads rootPaths, so it is only enabled once folders have been listed.
Imports System.Windows.Forms

Public Class frmImportCollection
    Private impCol As NMLFile
    ''' <summary>
    ''' Keys are source roots and values are local roots; a value equal to its key means the folder
    ''' is not remapped, and OK skips it.
    ''' </summary>
    Private rootPaths As New Dictionary(Of String, String)

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        Using dlg As New OpenFileDialog
            With dlg
                .CheckFileExists = True
                .DefaultExt = "nml"
                .Filter = "Traktor Pro Collection (*.nml)|*.nml"
                .Multiselect = False

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    tbcSrcCol.TextBox.Text = .FileName
                    Cursor = Cursors.WaitCursor
                    impCol = New NMLFile(.FileName)
                    impCol.CheckCollectionVersion(True)
                    GetSourceFolders()
                    Cursor = Cursors.Default
                End If
            End With
        End Using
    End Sub

    Private Sub frmImportCollection_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Saved here so the load handler can restore the window where the user left it.
        settings.impcWindowLocation = Location
        settings.impcWindowSize = Size
    End Sub

    Private Sub frmImportCollection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' An empty point or size means nothing has been saved yet, so the designer defaults are
        ' kept.
        If Not settings.impcWindowLocation.IsEmpty Then Location = settings.impcWindowLocation
        If Not settings.impcWindowSize.IsEmpty Then Size = settings.impcWindowSize

        With lvData.Columns
            .Add("Source")
            .Add("Local")
        End With

        ' Nothing is listed yet, so Edit, Reset and OK all start disabled.
        SetButtonsState(False)
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Cursor = Cursors.WaitCursor

        For Each track In impCol.Tracks
            Dim srcPath As String = NMLFile.GetTrackFilePath(track, True)
            ' Roots are never prefixes of one another, so at most one can match. For example, with
            ' C:\Music\ mapped to D:\Tracks\, C:\Music\Rock\a.mp3 becomes D:\Tracks\Rock\a.mp3.
            For Each root In rootPaths
                If root.Key <> root.Value AndAlso srcPath.StartsWith(root.Key) Then
                    NMLFile.UpdateTrackPath(track, srcPath.Replace(root.Key, root.Value), impCol)
                    Exit For
                End If
            Next
        Next

        impCol.IsModified = True
        impCol.SaveAs(collection.FileName, False)

        Cursor = Cursors.Default
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub GetSourceFolders()
        lvData.Items.Clear()
        rootPaths.Clear()

        'Loop through each of the track elements and retrieve the source path of each track, shortest first.
        For Each path In From p In (From t In impCol.Tracks Select NMLFile.GetTrackFilePath(t, True)).Distinct Select p Order By p.Length

            'Check to see if the path has already been added to the listview, or if it is a 
            'sub folder of an already added path.
            Dim found As Boolean = False
            For Each root In rootPaths
                ' Paths arrive shortest first, so every stored root is no longer than path and
                ' Substring stays in range. For example, C:\Music\Rock\x.mp3 is skipped once
                ' C:\Music\ is stored.
                If root.Key = path.Substring(0, root.Key.Length) Then
                    found = True
                    Exit For
                End If
            Next

            If Not found Then
                'add it to the list view and retrieve the next path.
                rootPaths.Add(path, path)
                lvData.Items.Add(path).SubItems.Add(path)
            End If
        Next

        'Resize the listview columns accordingly.
        If lvData.Items.Count = 0 Then
            lvData.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
            SetButtonsState(False)

        Else
            lvData.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
            ' Selecting the first row raises SelectedIndexChanged, which enables the buttons.
            lvData.Items(0).Selected = True
        End If

        CheckLocalPaths()
    End Sub


    Private Sub SetButtonsState(state As Boolean)
        btnEdit.Enabled = state
        btnReset.Enabled = state
        ' OK depends only on there being listed folders, not on a selection.
        btnOK.Enabled = (lvData.Items.Count > 0)

    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Using dlg As New FolderBrowserDialog
            With dlg
                .Description = "Select the local location for the selected folder"
                ' The dialog opens at the first selected source folder, and the chosen folder is
                ' applied to every selected row.
                .SelectedPath = lvData.SelectedItems(0).Text

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    For Each Item As ListViewItem In lvData.SelectedItems
                        ' The trailing separator lets the mapped root take the place of the source
                        ' root in front of the rest of each track path.
                        Item.SubItems(1).Text = .SelectedPath & System.IO.Path.DirectorySeparatorChar
                        rootPaths.Item(Item.Text) = Item.SubItems(1).Text
                    Next

                    lvData.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
                    CheckLocalPaths()
                End If
            End With
        End Using
    End Sub

    Private Sub lvData_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvData.SelectedIndexChanged
        SetButtonsState(lvData.SelectedItems.Count > 0)
    End Sub

    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        For Each Item As ListViewItem In lvData.SelectedItems
            ' Resetting sets the local root back to the source root, which OK treats as unchanged.
            Item.SubItems(1).Text = Item.Text
            rootPaths.Item(Item.Text) = Item.SubItems(1).Text
        Next

        lvData.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        CheckLocalPaths()
    End Sub

    Private Sub CheckLocalPaths()
        For Each Item As ListViewItem In lvData.Items
            ' Local folders that do not exist are shown in red; a sub-item colour only takes
            ' effect when UseItemStyleForSubItems is False.
            If IO.Directory.Exists(Item.SubItems(1).Text) Then
                Item.UseItemStyleForSubItems = True
                Item.SubItems(1).ForeColor = Item.ForeColor
            Else
                Item.UseItemStyleForSubItems = False
                Item.SubItems(1).ForeColor = Color.Red
            End If
        Next

    End Sub


End Class
