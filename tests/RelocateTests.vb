''' <summary>
''' Relocating missing tracks through the dialog that the main window opens.
''' </summary>
Public Class RelocateTests

    <Fact>
    Public Sub OKWritesTheFoundTracksPathsAndTheMainWindowLoadsThem()
        Dim fileName As String = TestCollection.Create()
        Dim found As String = Path.Combine(root, "Found")
        WriteMp3(Path.Combine(found, "d.mp3"), "Delta", "Dan")
        File.Move(Path.Combine(root, "Music", "Techno", "c.mp3"), Path.Combine(found, "c.mp3"))
        Dim label As String = Nothing, ticks As Integer
        Using main As New frmMain, timer As New Timer With {.Interval = 100}
            Assert.NotEqual(IntPtr.Zero, main.Handle)
            main.OpenCollection(fileName)
            ' Acts inside the dialog's own loop once it lists both missing tracks, or after five
            ' seconds, so that the dialog always closes.
            AddHandler timer.Tick,
                Sub()
                    Dim f As frmRelocateTracks = Application.OpenForms.OfType(Of frmRelocateTracks)().FirstOrDefault()
                    ticks += 1
                    If f Is Nothing OrElse (f.lvTracks.Items.Count < 2 AndAlso ticks < 50) Then Return
                    timer.Stop()
                    ' Add's folder dialog hands back the folder, which is listed and searched.
                    CallPrivate(f, "AddRecursiveFolders", found & Path.DirectorySeparatorChar)
                    CallPrivate(f, "ReCheckItems")
                    label = f.lblMissingTracks.Text
                    f.btnOK.PerformClick()
                End Sub
            timer.Start()
            main.mnuRelocate.PerformClick()
        End Using

        Assert.Equal("Missing Tracks: 0 (0%)", label)
        Dim saved As New NMLFile(fileName)
        Assert.Equal(Path.Combine(found, "d.mp3"), NMLFile.GetTrackFileName(saved.Tracks().Single(Function(t) t.@TITLE = "Delta"), True))
        Assert.Equal({Key(found) & "/:c.mp3", Key(found) & "/:d.mp3"}, From k In saved.Playlists().Single(Function(p) p.@NAME = "Peak")...<PRIMARYKEY> Select k.@KEY)
        Assert.Equal(Path.Combine(found, "d.mp3"), NMLFile.GetTrackFileName(Track("Delta"), True))
    End Sub
End Class
