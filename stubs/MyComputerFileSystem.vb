' Stand-in for the Visual Basic run-time's My.Computer.FileSystem, with only the members that the
' program calls through it. Under Mono the run-time's DeleteFile(file, UIOption, RecycleOption, ...)
' throws DirectoryNotFoundException for an existing file, so there a file sent to the recycle bin
' goes to the desktop's trash (the freedesktop trash folder under the user's data home) instead.
' Elsewhere every call hands on to the run-time's own member.
Imports System.IO

Namespace My

    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property FileSystem As TrashFileSystem
            Get
                Return New TrashFileSystem
            End Get
        End Property
    End Class

    Friend Class TrashFileSystem
        Public Function GetTempFileName() As String
            Return FileIO.FileSystem.GetTempFileName()
        End Function

        Public Sub DeleteFile(ByVal file As String, ByVal showUI As FileIO.UIOption, ByVal recycle As FileIO.RecycleOption, ByVal onUserCancel As FileIO.UICancelOption)
            If Not IsRunningMono() Then
                FileIO.FileSystem.DeleteFile(file, showUI, recycle, onUserCancel)
            ElseIf recycle = FileIO.RecycleOption.DeletePermanently Then
                FileIO.FileSystem.DeleteFile(file)
            Else
                MoveToTrash(Path.GetFullPath(file))
            End If
        End Sub

        ''' <summary>
        ''' Moves the file into Trash/files and writes its Trash/info/NAME.trashinfo, with a number
        ''' added to NAME where the trash already holds one.
        ''' </summary>
        Private Sub MoveToTrash(ByVal file As String)
            Dim dataHome As String = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
            If String.IsNullOrEmpty(dataHome) Then dataHome = Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".local", "share")
            Dim trash As String = Path.Combine(dataHome, "Trash")
            Directory.CreateDirectory(Path.Combine(trash, "files"))
            Directory.CreateDirectory(Path.Combine(trash, "info"))

            Dim name As String = Path.GetFileName(file)
            Dim n As Integer = 1
            Do While IO.File.Exists(Path.Combine(trash, "files", name)) OrElse IO.File.Exists(Path.Combine(trash, "info", name & ".trashinfo"))
                n += 1
                name = String.Format("{0}.{1}{2}", Path.GetFileNameWithoutExtension(file), n, Path.GetExtension(file))
            Loop
            IO.File.WriteAllText(Path.Combine(trash, "info", name & ".trashinfo"),
                                 String.Format("[Trash Info]{0}Path={1}{0}DeletionDate={2:yyyy-MM-ddTHH:mm:ss}{0}", vbLf, Uri.EscapeUriString(file), Date.Now))
            IO.File.Move(file, Path.Combine(trash, "files", name))
        End Sub
    End Class
End Namespace
