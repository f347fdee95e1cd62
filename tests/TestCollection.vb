<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test works on its own copy of Data/collection.nml in a new temporary folder, whose path
''' stands in for {ROOT}; a.mp3, b.mp3 and c.mp3 are written there with ID3v2 tags, d.mp3 is
''' missing. The user's settings and trash go into that folder too, and the program's shared state
''' starts afresh.
''' </summary>
Module TestCollection
    Public root As String

    Function Create() As String
        root = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(root, "config"))
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(root, "data"))
        WriteMp3(Path.Combine(root, "Music", "House", "a.mp3"), "Alpha", "Ann")
        WriteMp3(Path.Combine(root, "Music", "House", "b.mp3"), "Beta", "Bob")
        WriteMp3(Path.Combine(root, "Music", "Techno", "c.mp3"), "Gamma", "")
        Dim fileName As String = Path.Combine(root, "collection.nml")
        File.WriteAllText(fileName, File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "collection.nml")).Replace("{ROOT}", Key(root)))
        settings = New AppSettings
        collection = New NMLFile(fileName)
        Return fileName
    End Function

    ''' <summary>
    ''' A path here in the collection's key form: "/tmp/x" gives "/:tmp/:x".
    ''' </summary>
    Function Key(ByVal fileSystemPath As String) As String
        Return fileSystemPath.Replace("/", "/:")
    End Function

    Function Track(ByVal title As String) As XElement
        Return collection.Tracks().Single(Function(t) t.@TITLE = title)
    End Function

    Function Playlist(ByVal name As String) As XElement
        Return collection.Playlists().Single(Function(p) p.@NAME = name)
    End Function

    ''' <summary>
    ''' Twenty silent MPEG-1 layer III frames under an ID3v2 tag.
    ''' </summary>
    Sub WriteMp3(ByVal fileName As String, ByVal title As String, ByVal artist As String)
        Directory.CreateDirectory(Path.GetDirectoryName(fileName))
        Dim frame(416) As Byte
        frame(0) = &HFF : frame(1) = &HFB : frame(2) = &H90 : frame(3) = &H64
        Using stream As FileStream = File.Create(fileName)
            For i As Integer = 1 To 20
                stream.Write(frame, 0, frame.Length)
            Next
        End Using
        Using f As TagLib.File = TagLib.File.Create(fileName)
            Dim tag As TagLib.Tag = f.GetTag(TagLib.TagTypes.Id3v2, True)
            tag.Title = title
            tag.AlbumArtists = {artist}
            tag.Album = "Demo"
            tag.Genres = {"House"}
            f.Save()
        End Using
    End Sub

    ''' <summary>
    ''' A FLAC file with no sound whose Xiph comment holds the title: a file with no Id3v2 tag.
    ''' </summary>
    Sub WriteFlac(ByVal fileName As String, ByVal title As String)
        Directory.CreateDirectory(Path.GetDirectoryName(fileName))
        ' STREAMINFO's 44100 Hz, two channels and 16 bits a sample, big-endian.
        Dim format As ULong = (44100UL << 44) Or (1UL << 41) Or (15UL << 36)
        Using w As New BinaryWriter(File.Create(fileName))
            w.Write("fLaC".ToCharArray()) : w.Write(New Byte() {&H80, 0, 0, 34, &H10, 0, &H10, 0, 0, 0, 0, 0, 0, 0})
            w.Write(BitConverter.GetBytes(format).Reverse().ToArray()) : w.Write(New Byte(15) {})
        End Using
        Using f As TagLib.File = TagLib.File.Create(fileName)
            f.GetTag(TagLib.TagTypes.Xiph, True).Title = title
            f.Save()
        End Using
    End Sub

    ''' <summary>
    ''' Answers each modal dialog or message box with result from inside its own loop, until
    ''' disposed.
    ''' </summary>
    Function Answer(ByVal result As DialogResult) As Timer
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim f As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(o) o.Modal)
                If f IsNot Nothing Then f.DialogResult = result
            End Sub
        timer.Start()
        Return timer
    End Function

    ''' <summary>
    ''' A form's private method or field, for what its handler does with the answer of a file or
    ''' folder dialog that a test cannot give.
    ''' </summary>
    Sub CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object)
        target.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, args)
    End Sub

    Function PrivateField(ByVal target As Object, ByVal name As String) As Reflection.FieldInfo
        Return target.GetType().GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
    End Function

    ''' <summary>
    ''' Lets the form's posted work run, as the program's message loop would.
    ''' </summary>
    Sub Pump(Optional ByVal milliseconds As Integer = 100)
        Dim until As Date = Date.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Date.Now < until
    End Sub
End Module
