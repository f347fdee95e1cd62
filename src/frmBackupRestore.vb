Imports System.IO

Public Class frmBackupRestore
    ''' <summary>
    ''' Full path of the folder whose backups are listed; set on each reload and used as the target
    ''' folder by Backup.
    ''' </summary>
    Private backupFolder As String
    Private apeSecondaryProcess As Process
    ' Held here so the timer is not collected before it fires.
    Private myTimer As System.Threading.Timer

    ''' <summary>
    ''' The timer fires once after 500 ms on a worker thread because its period is Infinite, so
    ''' setup runs after the form has loaded.
    ''' </summary>
    Private Sub frmBackupRestore_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        AddHandler tbcSrcBackup.TextBox.TextChanged, AddressOf HandleFolderChanged
        myTimer = New System.Threading.Timer(New System.Threading.TimerCallback(AddressOf Init), Nothing, 500, System.Threading.Timeout.Infinite)
    End Sub
    ''' <summary>
    ''' Runs on the timer's thread, so the control work is passed to the UI thread through Invoke.
    ''' </summary>
    Private Sub Init()
        Me.Invoke(New SafeInvoke(AddressOf SafeInit))
    End Sub
    ''' <summary>
    ''' Columns are added before the folder text is set, because setting the text raises TextChanged
    ''' and fills rows into these three columns.
    ''' </summary>
    Private Sub SafeInit()
        lvBackupFiles.Columns.Add("File Name")
        lvBackupFiles.Columns.Add("Date").TextAlign = HorizontalAlignment.Right
        lvBackupFiles.Columns.Add("Size").TextAlign = HorizontalAlignment.Right

        'default
        Dim info As New System.IO.FileInfo(collection.FileName)
        ' The default folder is "Backup" beside the collection file; assigning it triggers the
        ' first listing.
        tbcSrcBackup.TextBox.Text = Path.Combine(info.DirectoryName, "Backup")
    End Sub
    Private Delegate Sub SafeInvoke()

    Private Sub HandleFolderChanged()
        ' An emptied box names no folder, and the list stays as it was.
        If tbcSrcBackup.TextBox.Text <> "" Then LoadAvailableBackups()
    End Sub

    Private Sub LoadAvailableBackups()
        ' FullName turns a relative path typed into the box into an absolute one.
        Dim folder As DirectoryInfo = New DirectoryInfo(tbcSrcBackup.TextBox.Text)
        backupFolder = folder.FullName

        lvBackupFiles.Items.Clear()

        Dim dataWithUnit As DataWithUnit
        ' A folder that does not exist (yet) lists no backups.
        For Each item In If(folder.Exists, folder.GetFiles("*.nml"), New FileInfo() {})
            With lvBackupFiles.Items.Add(item.Name)
                .SubItems.Add(String.Format("{0:MMM d, yy h:mm:ss tt}", item.CreationTime))
                ' The file length is split into a value and a unit, shown with one decimal place.
                dataWithUnit = ToBytesWithUnits(item.Length)
                .SubItems.Add(String.Format("{0:0.0} {1}", dataWithUnit.value, dataWithUnit.unit))
                ' The FileInfo kept in Tag is what Delete, Test and Restore act on.
                .Tag = item
            End With
        Next

        ' With no rows there is no content to measure, so the columns are sized to their headers.
        If lvBackupFiles.Items.Count = 0 Then
            lvBackupFiles.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
        Else
            lvBackupFiles.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        End If

        ' Sorts ascending on column 1, the Date column.
        lvBackupFiles.SortingColumnIndex = 1
        lvBackupFiles.Sorting = Windows.Forms.SortOrder.Ascending
        lvBackupFiles.Focus()

        ' The rebuilt list has no selection, so the buttons are reset.
        SetButtonsState()
    End Sub

    ''' <summary>
    ''' Restore and Test need exactly one file, while Delete accepts any number.
    ''' </summary>
    Private Sub SetButtonsState()
        Dim anyItemSelected As Boolean = (Not lvBackupFiles.SelectedItems Is Nothing AndAlso lvBackupFiles.SelectedItems.Count >= 1)
        Dim oneItemSelected As Boolean = (Not lvBackupFiles.SelectedItems Is Nothing AndAlso lvBackupFiles.SelectedItems.Count = 1)
        btnRestore.Enabled = oneItemSelected
        btnDelete.Enabled = anyItemSelected
        btnTest.Enabled = oneItemSelected
    End Sub

    Private Sub btnBackup_Click(sender As System.Object, e As System.EventArgs) Handles btnBackup.Click
        Dim newFileName As String = collection.GetBackupFileName()
        ' CreateDirectory does nothing if the folder already exists, so the first backup can go
        ' into a folder that is not there yet.
        Directory.CreateDirectory(backupFolder)
        collection.ForceSaveAs(Path.Combine(backupFolder, newFileName))
        ' Reloads the list so the new backup appears.
        LoadAvailableBackups()
    End Sub

    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        Dim info As FileInfo
        ' Each file gets its own confirmation, and a cancelled one is skipped silently. The reload
        ' afterward shows what remains.
        For Each item In lvBackupFiles.SelectedItems
            info = item.tag
            My.Computer.FileSystem.DeleteFile(info.FullName,
                                              FileIO.UIOption.AllDialogs,
                                              FileIO.RecycleOption.SendToRecycleBin,
                                              FileIO.UICancelOption.DoNothing)
        Next
        LoadAvailableBackups()
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        ' Cancel tells the caller no restore happened; only Restore sets OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub lvBackupFiles_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lvBackupFiles.SelectedIndexChanged
        SetButtonsState()

    End Sub

    Private Sub btnBrowse_Click(sender As System.Object, e As System.EventArgs) Handles btnBrowse.Click
        Using m As New FolderBrowserDialog
            With m
                .Description = "Select Traktor's Backup Folder"
                ' Browsing starts in the folder already shown. On OK, the new text reloads the
                ' list through TextChanged.
                .SelectedPath = tbcSrcBackup.TextBox.Text
                .ShowNewFolderButton = False
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    tbcSrcBackup.TextBox.Text = .SelectedPath
                End If
            End With
        End Using
    End Sub

    Private Sub btnTest_Click(sender As System.Object, e As System.EventArgs) Handles btnTest.Click
        Dim info As New ProcessStartInfo
        ' Starts another copy of this same executable, passing the quoted backup path and the
        ' -TestMode flag.
        info.FileName = System.IO.Path.Combine(My.Application.Info.DirectoryPath, My.Application.Info.AssemblyName + ".exe")
        info.Arguments = """" + CType(lvBackupFiles.SelectedItems.Item(0).Tag, FileInfo).FullName + """ -TestMode"

        apeSecondaryProcess = System.Diagnostics.Process.Start(info)

        ' WaitForExit blocks the UI thread, so the form is disabled until the child exits.
        Me.Enabled = False
        apeSecondaryProcess.WaitForExit()
        Me.Enabled = True
    End Sub

    Private Sub btnRestore_Click(sender As System.Object, e As System.EventArgs) Handles btnRestore.Click
        Using f As New frmConfirmDialog
            f.lblMsg.Text = String.Format("Are you sure you want to use the selected backuped collection as your main collection?{0}{0}If you decide to do so, your current collection will be moved to the Recycle Bin.", Environment.NewLine)
            ' The confirm dialog's list is hidden, so the message takes over its width.
            f.lblMsg.Width += f.lvData.Width
            f.lvData.Visible = False
            f.chkDontShowAgain.Visible = False
            If f.ShowDialog(Me) = System.Windows.Forms.DialogResult.Yes Then
                ' The backup is copied beside the collection first, so a failed copy leaves the
                ' collection in place. The copy takes the collection's name once that is gone; a
                ' cancelled delete keeps the collection and drops the copy.
                Dim backup As FileInfo = lvBackupFiles.SelectedItems.Item(0).Tag
                ' Overwrite is on, so a .restore file left over from an earlier attempt is
                ' replaced.
                Dim copy As FileInfo = backup.CopyTo(collection.FileName & ".restore", True)
                My.Computer.FileSystem.DeleteFile(collection.FileName, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                ' DeleteFile returns without error when the user cancels, so whether the file
                ' still exists is how a cancel is detected.
                If File.Exists(collection.FileName) Then
                    copy.Delete()
                    Return
                End If
                copy.MoveTo(collection.FileName)
                ' OK tells the caller that the collection was replaced.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        End Using

    End Sub

End Class
