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
            f.xlbBackup.PerformClick()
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
End Class
