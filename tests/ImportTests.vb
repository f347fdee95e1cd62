''' <summary>
''' Importing a collection kept on another machine through its dialog.
''' </summary>
Public Class ImportTests

    <Fact>
    Public Sub OKWritesTheImportWithAMappedRootAtTheLocalFolder()
        Dim fileName As String = TestCollection.Create()
        ' The test collection as the other machine keeps it, on drive E:.
        Dim other As String = Path.Combine(root, "other.nml")
        File.WriteAllText(other, File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "collection.nml")) _
                          .Replace("KEY=""{ROOT}", "KEY=""E:").Replace("{ROOT}", "").Replace("VOLUME=""""", "VOLUME=""E:"""))
        Dim house As String = Path.Combine(root, "Music", "House") & Path.DirectorySeparatorChar
        Using f As New frmImportCollection
            f.Show()
            ' Browse's file dialog hands back the other collection, whose root folders are listed.
            PrivateField(f, "impCol").SetValue(f, New NMLFile(other))
            CallPrivate(f, "GetSourceFolders")
            Assert.Equal({"E:/Old/", "E:/Music/House/", "E:/Music/Techno/"}, From i As ListViewItem In f.lvData.Items Select i.Text)
            ' Edit's folder dialog hands back the local folder for one of them.
            f.lvData.Items(1).SubItems(1).Text = house
            CType(PrivateField(f, "rootPaths").GetValue(f), Dictionary(Of String, String))("E:/Music/House/") = house
            f.btnOK.PerformClick()
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using

        Dim imported As New NMLFile(fileName)
        Dim alpha As XElement = imported.Tracks().Single(Function(t) t.@TITLE = "Alpha")
        Assert.Equal({"", Key(house)}, {alpha.<LOCATION>.@VOLUME, alpha.<LOCATION>.@DIR})
        Assert.True(File.Exists(NMLFile.GetTrackFileName(alpha, True)))
        Assert.Equal("E:", imported.Tracks().Single(Function(t) t.@TITLE = "Gamma").<LOCATION>.@VOLUME)
        Assert.Equal({Key(house) & "b.mp3", Key(house) & "a.mp3"}, From k In imported.Playlists().Single(Function(p) p.@NAME = "Warmup")...<PRIMARYKEY> Select k.@KEY)
    End Sub
End Class
