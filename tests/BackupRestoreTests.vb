''' <summary>
''' The backups beside the collection, through the Backup &amp; Restore dialog.
''' </summary>
Public Class BackupRestoreTests

    <Fact>
    Public Sub CreateBackupListsACopyAndDeleteSendsItToTheTrash()
        TestCollection.Create()
        Dim backups As String = Path.Combine(root, "Backup")
        Directory.CreateDirectory(backups)
        Using f As New frmBackupRestore
            f.Show()
            ' The dialog fills its list half a second after it opens.
            Pump(2000)
            Assert.Equal(backups, f.tbcSrcBackup.TextBox.Text)
            Assert.Empty(f.lvBackupFiles.Items)

            collection.DeleteTrack(Track("Gamma"))
            f.btnBackup.PerformClick()
            Assert.True(collection.IsModified)
            Dim item As ListViewItem = f.lvBackupFiles.Items.Cast(Of ListViewItem)().Single()
            Assert.Matches("^collection_\d{4}y\d\dm\d\dd_\d\dh\d\dm\d\ds\.nml$", item.Text)
            Assert.Equal(3, New NMLFile(Path.Combine(backups, item.Text)).Tracks().Count())
            Assert.Matches("^\d+\.\d (bytes|KB)$", item.SubItems(2).Text)

            item.Selected = True
            f.btnDelete.PerformClick()
            Assert.Empty(Directory.GetFiles(backups))
            Assert.Empty(f.lvBackupFiles.Items)
            Assert.True(File.Exists(Path.Combine(root, "data", "Trash", "files", item.Text)))
        End Using
    End Sub

    <Fact>
    Public Sub AFolderThatIsNotThereListsNoBackupsUntilCreateBackupMakesIt()
        TestCollection.Create()
        Using f As New frmBackupRestore
            f.Show()
            Pump(2000)
            Assert.Empty(f.lvBackupFiles.Items)
            ' Typed one keystroke at a time, the box names no folder or one that is not there.
            f.tbcSrcBackup.TextBox.Text = ""
            f.tbcSrcBackup.TextBox.Text = Path.Combine(root, "Sav")
            Assert.Empty(f.lvBackupFiles.Items)
            f.btnBackup.PerformClick()
            Assert.Single(Directory.GetFiles(Path.Combine(root, "Sav")))
            Assert.Single(f.lvBackupFiles.Items)
        End Using
    End Sub

    <Fact>
    Public Sub RestoreMakesTheBackupTheCollectionAndAFailedCopyKeepsIt()
        Dim fileName As String = TestCollection.Create()
        collection.DeleteTrack(Track("Gamma"))
        collection.Save()
        Using f As New frmBackupRestore, answering As Timer = Answer(DialogResult.Yes)
            f.Show()
            Pump(2000)
            f.lvBackupFiles.Items(0).Selected = True
            f.btnRestore.PerformClick()
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        Assert.Equal(4, New NMLFile(fileName).Tracks().Count())
        Assert.Equal(3, New NMLFile(Path.Combine(root, "data", "Trash", "files", "collection.nml")).Tracks().Count())

        Using f As New frmBackupRestore, answering As Timer = Answer(DialogResult.Yes)
            f.Show()
            Pump(2000)
            f.lvBackupFiles.Items(0).Selected = True
            File.Delete(CType(f.lvBackupFiles.Items(0).Tag, FileInfo).FullName)
            Assert.ThrowsAny(Of IOException)(Sub() f.btnRestore.PerformClick())
        End Using
        Assert.Equal(4, New NMLFile(fileName).Tracks().Count())
    End Sub
End Class
